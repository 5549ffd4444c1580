' Restores a saved switch sequence into the form. Recall reads a comma-separated file whose first
' line lists instrument serial numbers and whose later lines are sequence rows, then rebuilds the
' header table (Table1) and the editable sequence grid (Table2) to match. Outside simulation, it
' then checks that each listed instrument is present. Missing instruments go through the
' Lost_Connection dialog, which can drop, keep or swap them, and the remaining instruments are
' queried for their current RF path so the SP6TControl panels show it. GetDeviceHandle is the
' lookup Recall uses for that query, leaving DeviceHandle and the shared Found flag set for the
' matching HID device, while the menu and button handlers open helper dialogs or close the form.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Math


Partial Public Class UserDefinedSeq
    Inherits System.Windows.Forms.Form

    '------To import form 1 material--------
    '----------------------------------------

    Public Sub Recall(ByVal RecallFileName As String)

        Dim linedata() As String
        Dim datametric() As String
        ' Both status labels keep these texts until the end of the method, where they are reset on
        ' the normal and invalid-format paths alike.
        ToolStripStatusLabel2.Text = "Please do not plug or unplug any USB devicecs"
        UpdateStatus.Text = "Recall-In progress"

        ' All four indicators are hidden first and re-shown only for serials found in the header
        ' line, so a file with fewer instruments than the previous recall leaves the extra
        ' indicators hidden.
        Instr1.Visible = False
        Instr2.Visible = False
        Instr3.Visible = False
        Instr4.Visible = False

        ' list1 and counterActual track the instruments loaded from the file, in file order. Both
        ' are rebuilt from scratch here and reduced later if an instrument is dropped.
        list1.Clear()
        counterActual = 0

        ' Both grids lose their columns so the layout can be rebuilt for the new instrument count.
        Table2.Columns.Clear()
        Table1.Columns.Clear()

        ' The file is always looked up in a fixed Sequence subfolder under the user's Documents
        ' folder.
        RecallFileName = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\Agilent U1816x\Sequence\" + RecallFileName
        linedata = File.ReadAllLines(RecallFileName)

        ' The first line is the header: comma-separated serial numbers, one per instrument.
        Dim firstline As String = linedata(0)
        Dim metricline() As String = firstline.Split(",")
        Dim i, metriccount As Integer
        i = 0
        metriccount = metricline.Count

        ' An empty first field, such as from a blank first line, rejects the file. No other part
        ' of the format is validated before the grids are filled.
        If metricline(0) = "" Then
            MessageBox.Show("Invalid Format")
        Else

            ' Width is shared between all header entries plus two extra slots. For example, two
            ' serials give 746 / 4 = 186.5, which the Integer assignment rounds to the even value
            ' 186.
            Dim colWidth As Integer = (746 / (metriccount + 2))
            ' Table1 layout: index 0 is a 30-pixel blank, index 1 a colWidth blank, then one
            ' column per serial from index 2, then one trailing blank. The availability loop below
            ' reads serials from index 2 up to Count - 2 and depends on this layout.
            Table1.Columns.Add("", 30, HorizontalAlignment.Center)
            Table1.Columns.Add("", colWidth, HorizontalAlignment.Center)
            Dim serial As String
            For Each serial In metricline
                ' Only the first four serials are used. Later entries are skipped but still
                ' counted in colWidth, and i ends as the number of instruments loaded.
                If i < 4 Then

                    Table1.Columns.Add(serial, colWidth, HorizontalAlignment.Center)
                    list1.Add(serial)
                    If i = 0 Then
                        Instr1.Visible = True
                    ElseIf i = 1 Then
                        Instr2.Visible = True
                    ElseIf i = 2 Then
                        Instr3.Visible = True
                    ElseIf i = 3 Then
                        Instr4.Visible = True
                    End If
                    ' SP6TControl(i) is bound to the i-th serial, so panel i matches Table1 column
                    ' i + 2 and the port pair in Table2 columns 2i+1 and 2i+2.
                    SP6TControl(i).SerialNumber = serial
                    i = i + 1
                    counterActual += 1
                End If
            Next

            Table1.Columns.Add("", colWidth, HorizontalAlignment.Center)

            ' Table2 layout: column 0 is Sequence, then two port combo columns per instrument
            ' (Switch 1 and Switch 2), then a Wait column last. The removal and highlight code
            ' below relies on this ordering.
            Table2.Columns.Add("Sequence", "Sequence")
            Table2.Columns(0).Width = colWidth + 1
            Table2.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable

            If i = 0 Then
                Table2.Columns.Add("Wait (mSec)", "Wait (mSec)")
                Table2.Columns(1).Width = colWidth - 32
                Table2.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

            ElseIf i = 1 Then

                ' Each combo column offers Port 1 to Port 6 plus Open All. A cell value from the
                ' file outside this list makes the DataGridView raise its DataError event.
                Dim column1 As DataGridViewComboBoxColumn
                column1 = New DataGridViewComboBoxColumn
                Dim column2 As DataGridViewComboBoxColumn
                column2 = New DataGridViewComboBoxColumn


                With column1
                    .HeaderText = "Switch 1"
                    ' Name encodes instrument then switch, so Switch 11 is instrument 1, switch 1,
                    ' while HeaderText repeats for every instrument.
                    .Name = "Switch 11"
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Width = (colWidth / 2)
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column2
                    .HeaderText = "Switch 2"
                    .Name = "Switch 12"
                    .Width = (colWidth / 2)
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With


                Table2.Columns.Add(column1)
                Table2.Columns.Add(column2)

                Table2.Columns.Add("Wait (mSec)", "Wait (mSec)")
                ' Wait sits at index 2 × instruments + 1, here 3, and is 32 pixels narrower than
                ' colWidth.
                Table2.Columns(3).Width = colWidth - 32
                Table2.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable

            ElseIf i = 2 Then

                Dim column1 As DataGridViewComboBoxColumn
                column1 = New DataGridViewComboBoxColumn
                Dim column2 As DataGridViewComboBoxColumn
                column2 = New DataGridViewComboBoxColumn
                Dim column3 As DataGridViewComboBoxColumn
                column3 = New DataGridViewComboBoxColumn
                Dim column4 As DataGridViewComboBoxColumn
                column4 = New DataGridViewComboBoxColumn

                With column1
                    .HeaderText = "Switch 1"
                    .Name = "Switch 11"
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Width = (colWidth / 2)
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column2
                    .HeaderText = "Switch 2"
                    .Name = "Switch 12"
                    ' From two instruments on, each Switch 2 column is one pixel wider. With
                    ' colWidth 186 the pair is 93 and 94 pixels.
                    .Width = (colWidth / 2) + 1
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column3
                    .HeaderText = "Switch 1"
                    .Name = "Switch 21"
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Width = (colWidth / 2)
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column4
                    .HeaderText = "Switch 2"
                    .Name = "Switch 22"
                    .Width = (colWidth / 2) + 1
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With


                Table2.Columns.Add(column1)
                Table2.Columns.Add(column2)
                Table2.Columns.Add(column3)
                Table2.Columns.Add(column4)
                Table2.Columns.Add("Wait (mSec)", "Wait (mSec)")
                ' With two instruments, Wait sits at index 5.
                Table2.Columns(5).Width = colWidth - 32
                Table2.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable

            ElseIf i = 3 Then

                Dim column1 As DataGridViewComboBoxColumn
                column1 = New DataGridViewComboBoxColumn
                Dim column2 As DataGridViewComboBoxColumn
                column2 = New DataGridViewComboBoxColumn
                Dim column3 As DataGridViewComboBoxColumn
                column3 = New DataGridViewComboBoxColumn
                Dim column4 As DataGridViewComboBoxColumn
                column4 = New DataGridViewComboBoxColumn
                Dim column5 As DataGridViewComboBoxColumn
                column5 = New DataGridViewComboBoxColumn
                Dim column6 As DataGridViewComboBoxColumn
                column6 = New DataGridViewComboBoxColumn

                With column1
                    .HeaderText = "Switch 1"
                    .Name = "Switch 11"
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Width = (colWidth / 2)
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column2
                    .HeaderText = "Switch 2"
                    .Name = "Switch 12"
                    .Width = (colWidth / 2) + 1
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column3
                    .HeaderText = "Switch 1"
                    .Name = "Switch 21"
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Width = (colWidth / 2)
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column4
                    .HeaderText = "Switch 2"
                    .Name = "Switch 22"
                    .Width = (colWidth / 2) + 1
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column5
                    .HeaderText = "Switch 1"
                    .Name = "Switch 31"
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Width = (colWidth / 2)
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column6
                    .HeaderText = "Switch 2"
                    .Name = "Switch 32"
                    .Width = (colWidth / 2) + 1
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With


                Table2.Columns.Add(column1)
                Table2.Columns.Add(column2)
                Table2.Columns.Add(column3)
                Table2.Columns.Add(column4)
                Table2.Columns.Add(column5)
                Table2.Columns.Add(column6)
                Table2.Columns.Add("Wait (mSec)", "Wait (mSec)")
                ' With three instruments, Wait sits at index 7.
                Table2.Columns(7).Width = colWidth - 32
                Table2.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable

            ElseIf i = 4 Then
                Dim column1 As DataGridViewComboBoxColumn
                column1 = New DataGridViewComboBoxColumn
                Dim column2 As DataGridViewComboBoxColumn
                column2 = New DataGridViewComboBoxColumn
                Dim column3 As DataGridViewComboBoxColumn
                column3 = New DataGridViewComboBoxColumn
                Dim column4 As DataGridViewComboBoxColumn
                column4 = New DataGridViewComboBoxColumn
                Dim column5 As DataGridViewComboBoxColumn
                column5 = New DataGridViewComboBoxColumn
                Dim column6 As DataGridViewComboBoxColumn
                column6 = New DataGridViewComboBoxColumn
                Dim column7 As DataGridViewComboBoxColumn
                column7 = New DataGridViewComboBoxColumn
                Dim column8 As DataGridViewComboBoxColumn
                column8 = New DataGridViewComboBoxColumn

                With column1
                    .HeaderText = "Switch 1"
                    .Name = "Switch 11"
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Width = (colWidth / 2)
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column2
                    .HeaderText = "Switch 2"
                    .Name = "Switch 12"
                    .Width = (colWidth / 2) + 1
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column3
                    .HeaderText = "Switch 1"
                    .Name = "Switch 21"
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Width = (colWidth / 2)
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column4
                    .HeaderText = "Switch 2"
                    .Name = "Switch 22"
                    .Width = (colWidth / 2) + 1
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column5
                    .HeaderText = "Switch 1"
                    .Name = "Switch 31"
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Width = (colWidth / 2)
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column6
                    .HeaderText = "Switch 2"
                    .Name = "Switch 32"
                    .Width = (colWidth / 2) + 1
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column7
                    .HeaderText = "Switch 1"
                    .Name = "Switch 41"
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Width = (colWidth / 2)
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                With column8
                    .HeaderText = "Switch 2"
                    .Name = "Switch 42"
                    .Width = (colWidth / 2) + 1
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Items.Add("Port 1")
                    .Items.Add("Port 2")
                    .Items.Add("Port 3")
                    .Items.Add("Port 4")
                    .Items.Add("Port 5")
                    .Items.Add("Port 6")
                    .Items.Add("Open All")
                End With

                Table2.Columns.Add(column1)
                Table2.Columns.Add(column2)
                Table2.Columns.Add(column3)
                Table2.Columns.Add(column4)
                Table2.Columns.Add(column5)
                Table2.Columns.Add(column6)
                Table2.Columns.Add(column7)
                Table2.Columns.Add(column8)
                Table2.Columns.Add("Wait (mSec)", "Wait (mSec)")
                ' With four instruments, Wait sits at index 9, after the eight port columns.
                Table2.Columns(9).Width = colWidth - 32
                Table2.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
            End If

            Dim secondline As String = linedata(1)
            datametric = secondline.Split(",")
            Table2.Rows.Add(datametric)
            Dim line As Integer
            For line = 2 To (linedata.Length - 2)
                secondline = linedata(line)
                datametric = secondline.Split(",")
                Table2.Rows.Add(datametric)

            Next

            Dim TargetSerialNumber As String
            ' In simulation no hardware is checked, and all four panels are cleared whatever the
            ' instrument count.
            If Simulation Then
                SP6TControl(0).DisconnectAll1()
                SP6TControl(0).DisconnectAll2()
                SP6TControl(1).DisconnectAll1()
                SP6TControl(1).DisconnectAll2()
                SP6TControl(2).DisconnectAll1()
                SP6TControl(2).DisconnectAll2()
                SP6TControl(3).DisconnectAll1()
                SP6TControl(3).DisconnectAll2()
            ElseIf Simulation = False Then
                ' column_count includes the two leading blanks and the trailing blank, so k visits
                ' only serial columns 2 to column_count - 2.
                Dim column_count As Integer = Table1.Columns.Count

                Dim k As Integer = 2


                ' k advances only when an instrument is kept. After a removal, the next serial
                ' shifts into index k and is checked on the next pass.
                While k < column_count - 1

                    TargetSerialNumber = Table1.Columns(k).Text
                    ' CheckAvailability reports through the shared Found field, and 0 is treated
                    ' as not located.
                    CheckAvailability(TargetSerialNumber)

                    If Found = 0 Then
                        ' Lost_Connection_SN hands the missing serial to the dialog before it
                        ' opens.
                        Lost_Connection_SN = TargetSerialNumber
                        Dim dlgResult As DialogResult
                        Dim lostConnectionForm As New Lost_Connection
                        dlgResult = lostConnectionForm.ShowDialog()

                        ' No drops the instrument, Cancel keeps it highlighted, and Yes replaces
                        ' it with Swap_SN. Any other result leaves k unchanged, so the same serial
                        ' is checked again.
                        If dlgResult = DialogResult.No Then

                            'Remove disconnected SFP from the table
                            Table1.Columns.RemoveAt(k)
                            ' Removing index 2n+1 twice deletes both port columns of instrument n
                            ' = k - 2, because the second column shifts down into the same index.
                            ' For example, k = 3 removes Table2 columns 3 and 4.
                            If k = 2 Then
                                Table2.Columns.RemoveAt(1)
                                Table2.Columns.RemoveAt(1)
                            ElseIf k = 3 Then
                                Table2.Columns.RemoveAt(3)
                                Table2.Columns.RemoveAt(3)
                            ElseIf k = 4 Then
                                Table2.Columns.RemoveAt(5)
                                Table2.Columns.RemoveAt(5)
                            ElseIf k = 5 Then
                                Table2.Columns.RemoveAt(7)
                                Table2.Columns.RemoveAt(7)
                            End If

                            RearrangeTable()

                            ' disconnectedSFP holds the count before removal, so it selects the
                            ' highest-numbered indicator to hide. With three instruments, Instr3
                            ' is hidden whichever one was dropped.
                            If list1.Contains(TargetSerialNumber) Then
                                Dim actual_count As Integer = list1.Count
                                Dim disconnectedSFP As Integer
                                disconnectedSFP = list1.Count
                                For z As Integer = 0 To actual_count - 1

                                    If elhost(z).SerialNumber = TargetSerialNumber Then
                                        list1.Remove(TargetSerialNumber)
                                        counterActual -= 1
                                        If disconnectedSFP = 1 Then
                                            Instr1.Visible = False
                                        ElseIf disconnectedSFP = 2 Then
                                            Instr2.Visible = False
                                        ElseIf disconnectedSFP = 3 Then
                                            Instr3.Visible = False
                                        ElseIf disconnectedSFP = 4 Then
                                            Instr4.Visible = False
                                        End If
                                        ' Panels from k - 2 onward take the serial of the next
                                        ' elhost entry and are cleared. For example, k = 2 with
                                        ' three instruments runs c = 1 and 2, so panels 0 and 1
                                        ' take elhost(1) and elhost(2).
                                        For c As Integer = k - 1 To disconnectedSFP - 1
                                            SP6TControl(c - 1).SerialNumber = elhost(c).SerialNumber
                                            SP6TControl(c - 1).DisconnectAll1()
                                            SP6TControl(c - 1).DisconnectAll2()
                                        Next

                                        ' Only the first elhost match is processed.
                                        Exit For

                                    End If

                                Next
                            End If

                            ' The loop bound is re-read after a removal, taken here from
                            ' ListView1's column count.
                            column_count = ListView1.Columns.Count

                        ElseIf dlgResult = DialogResult.Cancel Then
                            If k = 2 Then
                                ' Cancel keeps the instrument but colors its port pair light blue,
                                ' using the same 2n+1 and 2n+2 mapping as the removal branch.
                                Table2.Columns(1).DefaultCellStyle.BackColor = Color.LightBlue
                                Table2.Columns(2).DefaultCellStyle.BackColor = Color.LightBlue
                            ElseIf k = 3 Then
                                Table2.Columns(3).DefaultCellStyle.BackColor = Color.LightBlue
                                Table2.Columns(4).DefaultCellStyle.BackColor = Color.LightBlue
                            ElseIf k = 4 Then
                                Table2.Columns(5).DefaultCellStyle.BackColor = Color.LightBlue
                                Table2.Columns(6).DefaultCellStyle.BackColor = Color.LightBlue
                            ElseIf k = 5 Then
                                Table2.Columns(7).DefaultCellStyle.BackColor = Color.LightBlue
                                Table2.Columns(8).DefaultCellStyle.BackColor = Color.LightBlue
                            End If
                            k = k + 1
                        ElseIf dlgResult = DialogResult.Yes Then
                            ' Yes renames the header to Swap_SN and rebinds panel k - 2 only if it
                            ' still held the old serial. It also replaces the serial in list1 at
                            ' the same index, so order is kept.
                            Table1.Columns(k).Text = Swap_SN
                            If SP6TControl(k - 2).SerialNumber = TargetSerialNumber Then
                                SP6TControl(k - 2).SerialNumber = Swap_SN
                            End If
                            If list1.Contains(TargetSerialNumber) Then
                                Dim index As Integer = list1.IndexOf(TargetSerialNumber)
                                list1.Item(index) = Swap_SN
                            End If
                            k = k + 1
                        End If
                    Else
                        k = k + 1
                    End If


                End While

                'Check SP6T posistion after recall
                Dim r As Integer
                ' Runs over the instruments still counted, in panel order. Each panel is cleared
                ' first, so a failed lookup leaves both of its switches shown open.
                For r = 0 To counterActual - 1
                    SP6TControl(r).DisconnectAll1()
                    SP6TControl(r).DisconnectAll2()
                    ' GetDeviceHandle selects the device whose display string equals the panel's
                    ' SerialNumber and sets Found to 1 only on an exact match.
                    GetDeviceHandle(SP6TControl(r).SerialNumber)
                    If Found = 1 Then
                        ' The query goes to the device selected above. Wait_For_Result leaves the
                        ' reply in Data_Array, which is shown through Path_update and compared as
                        ' text.
                        Write_uController("SYST:RFPATH 1?")
                        Wait_For_Result()
                        Path_update.Visible = True
                        Path_update.Text = Data_Array
                        LabelSN.Visible = False

                        ' Replies 1 to 6 check the matching port of switch 1, and 0 opens it. Any
                        ' other reply leaves the switch as cleared above.
                        If Path_update.Text = "1" Then
                            SP6TControl(r).Check11()
                        ElseIf Path_update.Text = "2" Then
                            SP6TControl(r).Check12()
                        ElseIf Path_update.Text = "3" Then
                            SP6TControl(r).Check13()
                        ElseIf Path_update.Text = "4" Then
                            SP6TControl(r).Check14()
                        ElseIf Path_update.Text = "5" Then
                            SP6TControl(r).Check15()
                        ElseIf Path_update.Text = "6" Then
                            SP6TControl(r).Check16()
                        ElseIf Path_update.Text = "0" Then
                            SP6TControl(r).DisconnectAll1()
                        End If

                        ' Switch 2 is queried and mapped the same way, to the Check2x methods.
                        Write_uController("SYST:RFPATH 2?")
                        Wait_For_Result()
                        Path_update.Visible = True
                        Path_update.Text = Data_Array
                        LabelSN.Visible = False

                        If Path_update.Text = "1" Then
                            SP6TControl(r).Check21()
                        ElseIf Path_update.Text = "2" Then
                            SP6TControl(r).Check22()
                        ElseIf Path_update.Text = "3" Then
                            SP6TControl(r).Check23()
                        ElseIf Path_update.Text = "4" Then
                            SP6TControl(r).Check24()
                        ElseIf Path_update.Text = "5" Then
                            SP6TControl(r).Check25()
                        ElseIf Path_update.Text = "6" Then
                            SP6TControl(r).Check26()
                        ElseIf Path_update.Text = "0" Then
                            SP6TControl(r).DisconnectAll2()
                        End If
                    End If
                    ' Path_update is hidden after each instrument, whether or not the device was
                    ' found.
                    Path_update.Visible = False
                Next
            End If
        End If
        ' Reached on both the invalid-format and the normal path.
        ToolStripStatusLabel2.Text = ""
        UpdateStatus.Text = "Recall-Done"
    End Sub

    ''' <summary>
    ''' Searches the HID device list for an entry whose display string equals User_Input. On a match
    ''' it enables read notification, sets Found to 1 and leaves DeviceHandle on that device.
    ''' Otherwise Found stays 0 and DeviceHandle holds the last handle enumerated, or is untouched
    ''' when no device is listed.
    ''' </summary>
    Public Sub GetDeviceHandle(ByVal User_Input As String)
        Dim j As Integer
        Dim ProductString As String
        Dim SerialString As String
        Dim DeviceItem As String

        ' Fixed 64-character buffers receive the HID strings, and each call is told the same
        ' length.
        ProductString = New String(" "c, 64)
        SerialString = New String(" "c, 64)

        If (hidGetItemCount() = 0) Then ' If no instrument is connected   
            Found = 0
        Else
            Found = 0
            ' The loop bound calls hidGetItemCount again, and the For reads it once when the loop
            ' starts.
            For j = 0 To hidGetItemCount() - 1


                DeviceHandle = hidGetItem(j)
                hidGetProductName(DeviceHandle, ProductString, 64)
                hidGetSerialNumber(DeviceHandle, SerialString, 64)

                ' The labels hold the product and serial strings while the display string is
                ' built, and are hidden again before the comparison.
                SNLabel.Visible = True
                PNLabel.Visible = True
                PNLabel.Text = ProductString
                SNLabel.Text = SerialString

                ' The display string is the product name alone when no serial was read, otherwise
                ' "product (S/N: serial)", trimmed of outer spaces.
                If SNLabel.Text = "" Then

                    DeviceItem = Trim(PNLabel.Text)
                Else
                    DeviceItem = Trim(PNLabel.Text + " (S/N: " + SNLabel.Text + ")")
                End If


                PNLabel.Visible = False
                SNLabel.Visible = False

                ' InStr > 0 plus equal length amounts to an exact match: the device string must
                ' occur in User_Input and be as long as it.
                If InStr(User_Input, DeviceItem) > 0 Then
                    If Len(User_Input) = Len(DeviceItem) Then
                        hidSetReadNotify(DeviceHandle, True)

                        Found = 1
                        ' In AutoMode found_device is also set, and both paths stop at the first
                        ' match.
                        If AutoMode = False Then
                            Exit For
                        Else
                            found_device = True
                            Exit For
                        End If

                    End If
                End If


            Next

        End If

    End Sub


    ''' <summary>
    ''' Outside simulation the cycle-count dialog opens modally; in simulation a message is shown
    ''' instead.
    ''' </summary>
    Private Sub CycleCountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CycleCountToolStripMenuItem.Click
        If Simulation = True Then
            MessageBox.Show("Simulation mode !!")
        Else
            Dim cycleCountForm As New DisplayCycleCount
            cycleCountForm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' The About form is shown modally, and this handler returns when it closes.
    ''' </summary>
    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        Dim aboutForm As New About
        aboutForm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Closes only this form.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns to the main screen by closing this form, the same as Exit.
    ''' </summary>
    Private Sub BackMain_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackMain_Btn.Click
        Me.Close()
    End Sub

End Class
