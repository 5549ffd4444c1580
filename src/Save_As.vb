''' <summary>
''' Checks a typed sequence name and asks the owning form to save under it, first asking before it
''' replaces an existing file of that name in the Sequence folder under My Documents. The owner is
''' called late-bound through CObj, so it must offer a SaveAs method taking the name. The form
''' closes after that call or on Cancel. Another button opens the folder in Explorer and creates it
''' first if needed.
''' </summary>
Public Class Save_As

    Private Sub Save_Btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Save_Btn.Click
        ' An empty name blocks saving, and the form stays open for another try.
        If TextBox1.Text = "" Then
            MessageBox.Show("Please key in the file name.")
            Exit Sub
        End If
        ' Rejects path separators, reserved characters and the dot, so the name cannot point
        ' outside the Sequence folder or carry an extension.
        If TextBox1.Text.Contains("\") Or TextBox1.Text.Contains("/") Or TextBox1.Text.Contains(":") Or _
            TextBox1.Text.Contains("*") Or TextBox1.Text.Contains("?") Or TextBox1.Text.Contains("<") Or _
            TextBox1.Text.Contains(">") Or TextBox1.Text.Contains("|") Or TextBox1.Text.Contains(".") Or _
            TextBox1.Text.Contains("""") Then
            MessageBox.Show("A file name cannot contain any of the following character: .\/:*?"" <> ")
            Exit Sub
        End If
        Dim s As String = TextBox1.Text
        Dim sTemp() As String = s.Split(CChar("."))

        ' No extension is appended, so the check only matches a file whose whole name equals the
        ' typed text, e.g. "Run1" but not "Run1.txt".
        Dim Path As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & _
            "\Agilent U1816x\Sequence\" & sTemp(0)

        If System.IO.File.Exists(Path) Then
            Dim r As New Windows.Forms.DialogResult
            ' Button2 (No) is the default, so pressing Enter keeps the existing file.
            r = MessageBox.Show("'" & sTemp(0) & "' has exist.Replace it? ", "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, _
                             MessageBoxDefaultButton.Button2)

            ' On No nothing happens and the form stays open so the name can be changed.
            If r = Windows.Forms.DialogResult.Yes Then
                CObj(Owner).SaveAs(sTemp(0))
                Me.Close()
            ElseIf (r = Windows.Forms.DialogResult.No) Then

            End If
        Else
            CObj(Owner).SaveAs(sTemp(0))
            Me.Close()
        End If
    End Sub

    Private Sub OpenPath_Btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenPath_Btn.Click
        If System.IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x\Sequence") Then
            System.Diagnostics.Process.Start("explorer.exe", Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x\Sequence")
        Else
            ' Creating the folder first means Explorer is always handed a folder that exists.
            System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x\Sequence")
            System.Diagnostics.Process.Start("explorer.exe", Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x\Sequence")
        End If
    End Sub
    Private Sub Cancel_Btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Btn.Click
        Me.Close()
    End Sub
End Class
