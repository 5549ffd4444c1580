' Handles input on the UserDefinedSeq form: toggling the display panels, locking ListView column
' widths, opening the support page and the local help, and allowing only digits in the repeat box
' and one grid column. Both the panel toggle and the digit filter read the shared counterActual
' value. For the grid, counterActual picks the numeric column (0→1, 1→3, 2→5, 3→7). That column is
' checked when the editor is shown and again on every key press.
Partial Public Class UserDefinedSeq
    Inherits System.Windows.Forms.Form

    Private Sub DisplaySwitch_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles DisplaySwitch.CheckedChanged
        If DisplaySwitch.Checked = False Then
            Me.Panel5.Visible = False
            ElementHost1.Visible = False
            ElementHost2.Visible = False
            ElementHost3.Visible = False
            ElementHost4.Visible = False

        ElseIf DisplaySwitch.Checked = True Then
            Panel5.Visible = True
            ' With counterActual = 2, the loop runs for x = 0 and 1 and shows only ElementHost1
            ' and ElementHost2; the other hosts are not touched here. Values above 3 show all
            ' four.
            For x As Integer = 0 To counterActual - 1
                Select Case x
                    Case 0
                        ElementHost1.Visible = True
                    Case 1
                        ElementHost2.Visible = True
                    Case 2
                        ElementHost3.Visible = True
                    Case 3
                        ElementHost4.Visible = True
                End Select
            Next
        End If
    End Sub

    Private Sub ListView1_ColumnWidthChanging(sender As System.Object, e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging
        ' Resetting NewWidth to the current width and cancelling the change stops the user from
        ' resizing any column.
        e.NewWidth = ListView1.Columns(e.ColumnIndex).Width
        e.Cancel = True
    End Sub

    Private Sub OnlineSupportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OnlineSupportToolStripMenuItem.Click

        ' Opens the support page through the shell, so it appears in the default browser.
        System.Diagnostics.Process.Start("http://www.keysight.com/find/usbswitch")

    End Sub

    Private Sub Help1ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Help1ToolStripMenuItem.Click
        ' The help page is looked for under Program Files; if it is absent, a message is shown
        ' instead of calling Process.Start on a missing file.
        If System.IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Keysight\U1816x\Help\Default.htm") = True Then
            System.Diagnostics.Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Keysight\U1816x\Help\Default.htm")
        Else
            MessageBox.Show("Unable to open the help file")
        End If
    End Sub

    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        Dim tempCheck As Integer
        ' The column is 2 × counterActual + 1; for example, 2 gives column 5. Any value outside
        ' 0–3 leaves tempCheck at 0, which makes column 0 the checked one.
        If counterActual = 0 Then
            tempCheck = 1
        ElseIf counterActual = 1 Then
            tempCheck = 3
        ElseIf counterActual = 2 Then
            tempCheck = 5
        ElseIf counterActual = 3 Then
            tempCheck = 7
        End If

        ' TryCast gives Nothing instead of throwing when the editing control is not a TextBox.
        Dim tx As TextBox = TryCast(e.Control, TextBox)
        If DataGridView1.CurrentCell.ColumnIndex = tempCheck Then
            ' Attached only when editing the numeric column, once: the grid reuses this TextBox.
            ' The key handler checks the column again, since this TextBox may still be subscribed
            ' while other columns are edited.
            RemoveHandler tx.KeyPress, AddressOf tx_KeyPress
            AddHandler tx.KeyPress, AddressOf tx_KeyPress
        End If

    End Sub

    Private Sub tx_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim tempCheck As Integer
        If counterActual = 0 Then
            tempCheck = 1
        ElseIf counterActual = 1 Then
            tempCheck = 3
        ElseIf counterActual = 2 Then
            tempCheck = 5
        ElseIf counterActual = 3 Then
            tempCheck = 7
        End If

        ' The column is recomputed on each key press, so a change to counterActual takes effect
        ' without the editor being shown again.
        If DataGridView1.CurrentCell.ColumnIndex = tempCheck Then
            ' If the Enter(13) or character other then number, it will be handled
            If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
                ' Setting Handled drops the key. Char.IsNumber also accepts Unicode numerals other
                ' than 0–9.
                e.Handled = True
            End If

        End If

    End Sub

    Private Sub Repeat_TxtBox_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Repeat_TxtBox.KeyPress

        ' If character less than 0 or more than 9 or not equal to Back Space will be handled
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            ' Only typed keys pass through this filter. Backspace stays allowed so digits can be
            ' erased.
            e.Handled = True
        End If
    End Sub

End Class
