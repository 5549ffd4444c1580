Public Class SequenceFileTests

    Private ReadOnly SequenceFolder As String = Path.Combine(ProgramFolder, "Sequence")

    Private Sub SaveSequences(ParamArray names() As String)
        Directory.CreateDirectory(SequenceFolder)
        For Each saved As String In Directory.GetFiles(SequenceFolder)
            File.Delete(saved)
        Next
        For Each name As String In names
            File.WriteAllText(Path.Combine(SequenceFolder, name), "U1816A (S/N: MY001)" & vbCrLf & "1,Port 1,Open All,25" & vbCrLf & vbCrLf)
        Next
    End Sub

    Private Shared Function Listed(ByVal list As ListBox) As String()
        Return list.Items.Cast(Of FileInfo)().Select(Function(saved) saved.Name).OrderBy(Function(name) name).ToArray()
    End Function

    <Fact>
    Public Sub DeleteRemovesTheChosenSequenceOnlyWhenConfirmed()
        SaveSequences("first", "second")
        Using dialog As New Delete_File
            dialog.Show()
            Assert.Equal({"first", "second"}, Listed(dialog.ListBox1))
            dialog.ListBox1.SelectedIndex = dialog.ListBox1.Items.Cast(Of FileInfo)().ToList().FindIndex(Function(saved) saved.Name = "first")
            AnswerMessageBox(Sub() dialog.Delete_Btn.PerformClick(), DialogResult.No)
            Assert.True(File.Exists(Path.Combine(SequenceFolder, "first")))
            AnswerMessageBox(Sub() dialog.Delete_Btn.PerformClick(), DialogResult.Yes)
            Assert.False(File.Exists(Path.Combine(SequenceFolder, "first")))
            Assert.Equal({"second"}, Listed(dialog.ListBox1))
        End Using
    End Sub

    <Theory>
    <InlineData("", "Please key in the file name.")>
    <InlineData("my.seq", "A file name cannot contain any of the following character: .\/:*?"" <> ")>
    Public Sub SaveRefusesAnEmptyOrForbiddenName(ByVal name As String, ByVal message As String)
        SaveSequences()
        Using dialog As New Save_As
            dialog.Show()
            dialog.TextBox1.Text = name
            Assert.Equal(message, AnswerMessageBox(Sub() dialog.Save_Btn.PerformClick(), DialogResult.OK))
            Assert.True(dialog.Visible)
            Assert.Empty(Directory.GetFiles(SequenceFolder))
        End Using
    End Sub

    <Fact>
    Public Sub RecallListsTheSequencesAndStaysOpenWithNoneChosen()
        SaveSequences("first", "second")
        Dim dialog As New Recall
        dialog.Show()
        Assert.Equal({"first", "second"}, Listed(dialog.ListBox1))
        dialog.OK_Btn.PerformClick()
        Assert.True(dialog.Visible)
        ' Dispose, not Close: closing runs Recall_FormClosed, which names UserDefinedSeq, a type
        ' that cannot load under Mono.
        dialog.Dispose()
    End Sub

End Class
