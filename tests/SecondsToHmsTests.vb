''' <summary>
''' Checks player.secondstohms: fields are zero-padded, thousandths truncate rather than round
''' (5.9996 gives 05:999), negatives get a leading minus, and hours may pass 99.
''' </summary>
Public Class SecondsToHmsTests
    <Theory>
    <InlineData(3725.5, False, "01:02:05")>
    <InlineData(3725.5, True, "01:02:05:500")>
    <InlineData(-3725.5, True, "-01:02:05:500")>
    <InlineData(5.9996, True, "00:00:05:999")>
    <InlineData(0.9995, True, "00:00:00:999")>
    <InlineData(360000, False, "100:00:00")>
    Sub SplitsSecondsIntoPaddedFields(seconds As Double, thousandths As Boolean, expected As String)
        Run(Sub() Assert.Equal(expected, Forms.player.secondstohms(seconds, thousandths)))
    End Sub
End Class
