' Lets the user pick a file from the Sequence folder under their Documents folder and delete it
' after a Yes/No confirmation. On load, the list box is filled with FileInfo entries from that
' folder, or the folder is created if it is absent. The delete button passes the selected entry's
' Name to deleteFile, then rebuilds the list from disk.
Imports System.IO

Public Class Delete_File

    Private Sub Delete_File_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Lists FileInfo objects. deleteFile joins the selected file's bare name onto this folder.
        If (Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Agilent U1816x\Sequence")) Then
            'Get the files in the directory

            Dim di As New IO.DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Agilent U1816x\Sequence")
            Dim aryFi As IO.FileInfo() = di.GetFiles()
            Dim fi As IO.FileInfo

            For Each fi In aryFi
                Me.ListBox1.Items.Add(fi)
            Next
        Else
            ' When the folder is missing it is only created, so the list starts empty.
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Agilent U1816x\Sequence")

        End If
    End Sub

    Private Sub Delete_Btn_Click(sender As System.Object, e As System.EventArgs) Handles Delete_Btn.Click
        If ListBox1.SelectedIndex > -1 Then

            ' Button2 (No) is the default button, so pressing Enter does not delete anything.
            Dim result As DialogResult = MessageBox.Show("Are you sure you want to delete '" & ListBox1.SelectedItem.ToString & "' ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If result = DialogResult.Yes Then
                ' SelectedItem is typed Object, so .Name is resolved late-bound on the stored
                ' FileInfo and gives the bare file name.
                deleteFile(ListBox1.SelectedItem.Name)
                ' The list is cleared and re-read from disk rather than having one item removed,
                ' so it matches what actually remains in the folder.
                ListBox1.Items.Clear()
                Dim di As New IO.DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Agilent U1816x\Sequence")
                Dim aryFi As IO.FileInfo() = di.GetFiles()
                Dim fi As IO.FileInfo

                For Each fi In aryFi
                    Me.ListBox1.Items.Add(fi)
                Next
            End If
        End If

    End Sub

    Private Sub Cancel_Btn_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Btn.Click
        Me.Close()
    End Sub

    Sub deleteFile(ByVal fileName As String)
        Dim filePath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Agilent U1816x\Sequence\" & fileName

        ' With this existence check, a file that is already gone is skipped without an exception.
        If System.IO.File.Exists(filePath) = True Then
            System.IO.File.Delete(filePath)
        End If
    End Sub

End Class
