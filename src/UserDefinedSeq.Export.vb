' Writes the switch sequence in DataGridView1 to a user-chosen text file as one RFPATH command
' line per set cell, using switch names from the ListView1 column headers. It also opens the
' Recall dialog after copying the element hosts into the members it assigns, and looks up a name
' among the Table1 column headers.
Imports System.IO
Imports SwitchesLayout
Imports System.Windows.Forms.Integration
Partial Public Class UserDefinedSeq
    Inherits System.Windows.Forms.Form

    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        Dim str As String
        Dim stream1 As Stream
        Dim sfd1 As New System.Windows.Forms.SaveFileDialog()
        Dim StrVisaName As String = ""
        Dim StrVisaState As String = ""
        sfd1.Filter = "txt files (*.txt)|*.txt"  'storage as a text format
        sfd1.FilterIndex = 2

        sfd1.RestoreDirectory = True
        ' Nothing is written unless the user confirms the save dialog; cancelling leaves no file.
        If sfd1.ShowDialog() = DialogResult.OK Then
            stream1 = sfd1.OpenFile()

            ' Moving the current cell commits any cell still being edited so its value is read
            ' below; this needs the grid to have at least one row and column.
            DataGridView1.CurrentCell = DataGridView1.Item(0, 0)
            Using reader As New StreamWriter(stream1) 'create new text file
                ' Each row yields up to eight lines, written in column order; for example, "Port
                ' 3" in column 4 writes the column 3 header name followed by ".RFPATH(2,3)".
                For i = 0 To DataGridView1.RowCount - 1
                    ' Grid columns 1 to 8 pair up per switch: odd columns send state 1 and even
                    ' columns state 2 to the switch named in ListView1 header 2, 3, 4 or 5. The
                    ' first and last grid columns are never exported.
                    For j = 1 To DataGridView1.ColumnCount - 2

                        If j = 1 Then
                            StrVisaState = "1"               'Sw1 1
                            StrVisaName = ListView1.Columns(2).Text
                        ElseIf j = 2 Then
                            StrVisaState = "2"              'Sw1 2
                            StrVisaName = ListView1.Columns(2).Text
                        ElseIf j = 3 Then
                            StrVisaState = "1"
                            StrVisaName = ListView1.Columns(3).Text
                        ElseIf j = 4 Then
                            StrVisaState = "2"
                            StrVisaName = ListView1.Columns(3).Text
                        ElseIf j = 5 Then
                            StrVisaState = "1"
                            StrVisaName = ListView1.Columns(4).Text
                        ElseIf j = 6 Then
                            StrVisaState = "2"
                            StrVisaName = ListView1.Columns(4).Text
                        ElseIf j = 7 Then
                            StrVisaState = "1"
                            StrVisaName = ListView1.Columns(5).Text
                        ElseIf j = 8 Then
                            StrVisaState = "2"
                            StrVisaName = ListView1.Columns(5).Text
                        End If

                        ' An empty cell gives Nothing, which matches none of the texts below, so
                        ' that cell writes no line.
                        str = CStr(DataGridView1.Rows(i).Cells(j).Value)

                        ''Export switches description
                        If str = "Port 1" Then
                            reader.WriteLine(StrVisaName + ".RFPATH(" + StrVisaState + ",1)")
                        ElseIf str = "Port 2" Then
                            reader.WriteLine(StrVisaName + ".RFPATH(" + StrVisaState + ",2)")
                        ElseIf str = "Port 3" Then
                            reader.WriteLine(StrVisaName + ".RFPATH(" + StrVisaState + ",3)")
                        ElseIf str = "Port 4" Then
                            reader.WriteLine(StrVisaName + ".RFPATH(" + StrVisaState + ",4)")
                        ElseIf str = "Port 5" Then
                            reader.WriteLine(StrVisaName + ".RFPATH(" + StrVisaState + ",5)")
                        ElseIf str = "Port 6" Then
                            reader.WriteLine(StrVisaName + ".RFPATH(" + StrVisaState + ",6)")
                        ElseIf str = "Open All" Then
                            ' "Open All" is sent as port number 0, next to the numbered ports 1 to
                            ' 6.
                            reader.WriteLine(StrVisaName + ".RFPATH(" + StrVisaState + ",0)")
                        End If
                    Next
                Next
            End Using
            ' Disposing the writer at End Using already closes this stream, so this Close has no
            ' further effect.
            If stream1 IsNot Nothing Then
                stream1.Close()
            End If
        End If
    End Sub
   
    Private Sub RecallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecallToolStripMenuItem.Click
        pause_Done = 0                        'new datafile
        SP6TControl = elhost                  'transfer to recall form
        Instr1 = ElementHost1
        Instr2 = ElementHost2
        Instr3 = ElementHost3
        Instr4 = ElementHost4
        ' ShowDialog with this form as owner blocks until Recall closes, so the assignments above
        ' are in place before it opens.
        Dim recall As New Recall
        recall.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Returns True as an Object on the first header whose text exactly equals Name, using a
    ''' case-sensitive compare, and Nothing if none match or Table1 has no columns.
    ''' </summary>
    Public Function CheckTableSwitch(ByVal Name As String) As Object    'To check the any changing in switch operations'''
        Dim i As Integer
        For i = 0 To Table1.Columns.Count - 1               ' Match the sequence name
            If Table1.Columns(i).Text.Equals(Name) Then
                Return True
            End If
        Next i                                              'Not found, return nothing
        Return Nothing
    End Function

End Class
