''' <summary>
''' Text size in pixels, in the label's own font and style, changed in steps of 2 by the arrow keys.
''' </summary>
Public Class remaining
    Dim sizetext As Integer = 100
    Private Sub remaining_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub remaining_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Up Then
            sizetext += 2
            Label1.Font = New Font(Label1.Font.FontFamily, sizetext, Label1.Font.Style, Label1.Font.Unit)
        ElseIf e.KeyCode = Keys.Down AndAlso sizetext > 2 Then
            sizetext -= 2
            Label1.Font = New Font(Label1.Font.FontFamily, sizetext, Label1.Font.Style, Label1.Font.Unit)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the menu check and the saved setting in step once the window is closed.
    ''' </summary>
    Private Sub remaining_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Main.RemainingScreenToolStripMenuItem.Checked = False
        My.Settings.remainingscreen = False
    End Sub
End Class
