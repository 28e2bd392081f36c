''' <summary>
''' Builds a reorderable list from the captioned GroupBoxes in Main.TableLayoutPanel1 and writes the
''' new order back to Main. The Up and Down buttons (or Ctrl+Up and Ctrl+Down) move the selected
''' items, and each move sets the shared edited flag. After every change, refreshgroups splits the
''' list into groups of five. On Button3 (or Escape), if anything moved, it calls Main.deleteall and
''' then Main.addfile with each item's Tag, in list order.
''' </summary>
Public Class ordereditor

    Dim edited As Boolean = False

    Private Sub ordereditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each cont As Control In Main.TableLayoutPanel1.Controls
            If TypeOf cont Is GroupBox Then
                If cont.Text <> "" Then
                    Dim itm As New ListViewItem
                    ' The Tag of the box's first child is kept so that Button3 can pass it back to
                    ' Main.addfile.
                    itm.Tag = cont.Controls(0).Tag
                    itm.Text = cont.Text
                    ListView1.Items.Add(itm)
                    If TypeOf cont.Controls(0) Is PictureBox Then
                        ImageList1.Images.Add(CType(cont.Controls(0), PictureBox).Image)
                        itm.ImageIndex = ImageList1.Images.Count - 1
                    Else
                        ' Boxes without a picture show whatever image ImageList1 already holds at
                        ' index 0.
                        itm.ImageIndex = 0
                    End If
                End If
            End If
        Next
        refreshgroups()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        Button1.Enabled = ListView1.SelectedItems.Count > 0
        Button2.Enabled = ListView1.SelectedItems.Count > 0
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        edited = True
        For Each itm As ListViewItem In ListView1.SelectedItems
            If itm.Index > 0 Then
                Dim i As Integer = itm.Index
                ListView1.Items.Remove(itm)
                ' Removing the item and reinserting it at i - 1 swaps it with the item above. An
                ' item at index 0 stays where it is.
                ListView1.Items.Insert(i - 1, itm)
                itm.Selected = True
            End If
        Next
        refreshgroups()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        edited = True
        ' Selected items are moved bottom-first. With items 2 and 3 selected, 3 goes to 4 and then
        ' 2 goes to 3. In top-first order, 2 would swap with 3 and 3 would then be pushed back
        ' down.
        Dim reversed As New List(Of ListViewItem)
        For Each itm As ListViewItem In ListView1.SelectedItems
            reversed.Insert(0, itm)
        Next

        For Each itm As ListViewItem In reversed
            If itm.Index < ListView1.Items.Count - 1 Then
                Dim i As Integer = itm.Index
                ListView1.Items.Remove(itm)
                ListView1.Items.Insert(i + 1, itm)
                itm.Selected = True
            End If
        Next
        refreshgroups()
    End Sub

    Private Sub ordereditor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close by the user with unsaved moves asks for confirmation. Answering No cancels
        ' the close.
        If e.CloseReason = CloseReason.UserClosing And edited Then
            If MsgBox("Don't save position modifications ?", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If edited Then
            Main.deleteall()
            For Each itm As ListViewItem In ListView1.Items
                Main.addfile(itm.Tag, Nothing, False)
            Next
            ' Resetting edited before Close keeps FormClosing from asking again.
            edited = False
        End If
        Me.Close()
    End Sub

    Sub refreshgroups()
        ListView1.Groups.Clear()
        For i As Double = 0 To Int((ListView1.Items.Count - 1) / 5)
            Dim group As New ListViewGroup
            group.Header = "Line " & i + 1
            ListView1.Groups.Add(group)
        Next

        For Each itm As ListViewItem In ListView1.Items
            itm.Group = ListView1.Groups.Item(CInt(Int(itm.Index / 5)))
        Next
    End Sub

    Private Sub ListView1_KeyDown(sender As Object, e As KeyEventArgs) Handles ListView1.KeyDown
        If e.Control Then
            If e.KeyCode = Keys.Up Then
                Button1.PerformClick()
            ElseIf e.KeyCode = Keys.Down Then
                Button2.PerformClick()
            End If
        End If

        ' Escape is checked apart from Ctrl, so it saves any moves and closes whether or not Ctrl
        ' is held.
        If e.KeyCode = Keys.Escape Then
            Button3.PerformClick()
        End If
    End Sub
End Class
