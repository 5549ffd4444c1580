''' <summary>
''' Lists the files in the Sequence folder under My Documents and passes the chosen file's name to
''' the owning UserDefinedSeq form. OK sets a flag before closing. FormClosed reads that flag, so
''' Cancel or the close box pass nothing back.
''' </summary>
Public Class Recall
    ''' <summary>
    ''' Set to 1 only by OK with a selection; any other close leaves it 0.
    ''' </summary>
    Private FormClose As Integer = 0
    Private Sub OK_Btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Btn.Click
        ' SelectedIndex is -1 when nothing is chosen, so OK then does nothing and the form stays
        ' open.
        If ListBox1.SelectedIndex > -1 Then
            FormClose = 1
            Me.Close()

        End If

    End Sub
    Private Sub Cancel_Btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Btn.Click
        Me.Close()
    End Sub
    Private Sub Recall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If System.IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x\Sequence") Then
            Dim DirInfo As New System.IO.DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x\Sequence")
            Dim FilesList As System.IO.FileInfo() = DirInfo.GetFiles
            Dim File As System.IO.FileInfo
            For Each File In FilesList
                ' Items are FileInfo objects, so FormClosed reads Name, the file name without its
                ' folder.
                ListBox1.Items.Add(File)
            Next
        Else
            ' A newly created folder has no files, so the list stays empty.
            System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x\Sequence")


        End If


    End Sub

    Private Sub Recall_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If FormClose = 1 Then
            ' The owner is cast directly, so this form must be shown with a UserDefinedSeq as
            ' owner.
            Dim ClsUserDefined As UserDefinedSeq = Me.Owner
            ClsUserDefined.Recall(ListBox1.SelectedItem.Name)

        End If
    End Sub
End Class
