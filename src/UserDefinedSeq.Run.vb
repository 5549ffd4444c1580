' Runs a user-built table of switch settings against up to four attached switch units, and finds
' those units over USB HID. The Run/Pause toggle handler walks the grid row by row. For each unit
' it turns the two combo-box cells into path commands, which it sends only when not simulating,
' and mirrors each choice on the matching elhost display. It then waits the row's delay, and
' repeats the table for the requested number of passes. The fields run_pause_stop (1 run, 0 pause,
' 2 stop), running, pause_Done, PauseCheck and LastState are shared with the Stop button and with
' later toggle clicks, and are read only between rows. The refresh handler enumerates HID devices
' and registers each new matching unit as a ListView column, a pair of grid columns and a visible
' host. It then reads back the unit's current paths so the display matches the hardware.
Partial Public Class UserDefinedSeq
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Serves as both Run and Pause, depending on the toggle's new Checked state. Only the call
    ''' that finds running = 0 executes the sequence; later clicks just change run_pause_stop, which
    ''' the loop below reads.
    ''' </summary>
    Private Sub Run_Stop_toggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run_Stop_toggle.Click 'RUN/PAUSE toggle button
        ' A repeat count of 0, or text that is no number, cancels the run after the warning.
        If Val(Me.Repeat_TxtBox.Text) = 0 And Me.Repeat_TxtBox.Text <> "" Then
            MessageBox.Show("Number of Loop cannot be 0 .", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Unchecking the toggle keeps it looking idle, so the next click is again read as Run.
            Run_Stop_toggle.Checked = False
            Exit Sub
        End If

        ' Checked means Run was pressed. Unchecking during a run enters this handler again, and
        ' that call only sets the state to 0, so the running loop pauses at its next row. Run
        ' pressed again before the loop sees the pause sets it back to 1, and the loop goes on.
        If Run_Stop_toggle.Checked = True Then
            Disable_Btn()
            run_pause_stop = 1
            Me.Stop_Btn.Focus()
        ElseIf Run_Stop_toggle.Checked = False Then
            run_pause_stop = 0
        End If

        ' The running flag keeps a second click from starting a nested run while one is in
        ' progress. Such clicks only update run_pause_stop.
        If run_pause_stop = 1 And running = 0 Then
            ' PauseCheck is cleared so that a pause caught inside an earlier run's row loop is not
            ' mistaken for one in this run.
            PauseCheck = 0
            running = 1
            If Simulation = False Then
                CheckSwitches()
            End If
            UpdateStatus.Text = "Sequence Execution-Running"
            Dim Command As String
            Dim startRow, totrow, totcol, totcol2, ComPort, j, m, n, i As Integer
            Dim Switchvalue As String
            Dim Loop_value, loop1, loop2 As Integer
            ' Empty text or "1" means one pass. Other text gives the number it starts with.
            If Me.Repeat_TxtBox.Text = "" Or Me.Repeat_TxtBox.Text = "1" Then
                loop_value = 1
            Else

                ' Val reads the leading number and the Integer takes it rounded. For example, "3x"
                ' gives 3 passes, and "2.7" gives 2.7, stored as 3.
                loop_value = Val(Me.Repeat_TxtBox.Text)
            End If
            ' The first pass starts at the selected row, not at row 0. Later passes start at row
            ' 0, because startRow is reset after each completed pass.
            startRow = DataGridView1.CurrentRow.Index
            totrow = Me.DataGridView1.Rows.Count
            totcol = Me.DataGridView1.Columns.Count
            ' Refresh inserts the device columns into ListView1 from index 2 onward. The j loop
            ' below (2 to totcol2 - 2) visits those columns and leaves out the last one.
            totcol2 = Me.ListView1.Columns.Count

            'reset counter
            If pause_Done = 0 Then
                Me.Counter_Display.Text = "0"
                Me.Time_TxtBox.Text = "00:00"
                ' Subtracting Now from Now gives a TimeSpan of about zero, which starts the
                ' elapsed-time total afresh.
                Me.TotalTime = System.DateTime.Now - System.DateTime.Now
                loop1 = 0
            Else
                startRow = LastState
                ' The counter shows completed passes, so it is also the 0-based index of the pass
                ' to resume. For example, counter "2" with 5 repeats runs loop2 = 2, 3 and 4,
                ' which is three more passes.
                loop1 = Me.Counter_Display.Text
            End If
            ' Timing restarts for each run segment, so time spent paused is not added to
            ' TotalTime.
            Me.TimeStart = System.DateTime.Now
            For loop2 = loop1 To loop_value - 1 'counter
                For i = startRow To totrow - 1 ' looping rows
                    ' The state is checked once per row, so Pause or Stop takes effect only after
                    ' the current row's commands and wait have finished.
                    If run_pause_stop = 1 Then

                        Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(0, i)
                        For j = 2 To totcol2 - 2
                            Dim Instr_Name As String
                            Instr_Name = ListView1.Columns(j).Text
                            ' Maps each device column to its first grid column: j = 2, 3, 4, 5
                            ' gives columns 1, 3, 5, 7. The device's second switch is the next
                            ' column. This matches the column pairs that Refresh inserts for
                            ' devices 1 to 4.
                            If j = 2 Then
                                ComPort = 1
                            ElseIf j = 3 Then
                                ComPort = 3
                            ElseIf j = 4 Then
                                ComPort = 5
                            ElseIf j = 5 Then
                                ComPort = 7
                            End If
                            ' CStr of an empty cell gives "". Like "Open All" and any other text,
                            ' it falls through to the "1,0" command.
                            Switchvalue = CStr(Me.DataGridView1.Rows.Item(i).Cells(ComPort).Value)
                            If Simulation = False Then
                                If Switchvalue = "Port 1" Then
                                    Command = "SYST:RFPATH 1,1"
                                ElseIf Switchvalue = "Port 2" Then
                                    Command = "SYST:RFPATH 1,2"
                                ElseIf Switchvalue = "Port 3" Then
                                    Command = "SYST:RFPATH 1,3"
                                ElseIf Switchvalue = "Port 4" Then
                                    Command = "SYST:RFPATH 1,4"
                                ElseIf Switchvalue = "Port 5" Then
                                    Command = "SYST:RFPATH 1,5"
                                ElseIf Switchvalue = "Port 6" Then
                                    Command = "SYST:RFPATH 1,6"
                                Else
                                    Command = "SYST:RFPATH 1,0"
                                End If

                                ' The command goes out together with the ListView column text,
                                ' which Refresh set to the same DeviceItem string that it stored
                                ' in the host's SerialNumber.
                                CheckAvailability(Instr_Name, Command)
                            End If
                            ' This display update runs in simulation too, so the on-screen
                            ' switches follow the table even with no hardware attached.
                            For m = 0 To counterActual - 1
                                If elhost(m).SerialNumber = Instr_Name Then
                                    If Switchvalue = "Port 1" Then
                                        elhost(m).Check11()

                                    ElseIf Switchvalue = "Port 2" Then
                                        elhost(m).Check12()

                                    ElseIf Switchvalue = "Port 3" Then
                                        elhost(m).Check13()

                                    ElseIf Switchvalue = "Port 4" Then
                                        elhost(m).Check14()

                                    ElseIf Switchvalue = "Port 5" Then
                                        elhost(m).Check15()

                                    ElseIf Switchvalue = "Port 6" Then
                                        elhost(m).Check16()

                                    ElseIf Switchvalue = "Open All" Then
                                        elhost(m).DisconnectAll1()

                                    End If

                                End If

                            Next

                            ' The second switch of the same device uses the next grid column and
                            ' the "2," form of the command.
                            Switchvalue = CStr(Me.DataGridView1.Rows.Item(i).Cells(ComPort + 1).Value)
                            If Simulation = False Then
                                If Switchvalue = "Port 1" Then
                                    Command = "SYST:RFPATH 2,1"
                                ElseIf Switchvalue = "Port 2" Then
                                    Command = "SYST:RFPATH 2,2"
                                ElseIf Switchvalue = "Port 3" Then
                                    Command = "SYST:RFPATH 2,3"
                                ElseIf Switchvalue = "Port 4" Then
                                    Command = "SYST:RFPATH 2,4"
                                ElseIf Switchvalue = "Port 5" Then
                                    Command = "SYST:RFPATH 2,5"
                                ElseIf Switchvalue = "Port 6" Then
                                    Command = "SYST:RFPATH 2,6"
                                Else
                                    Command = "SYST:RFPATH 2,0"
                                End If
                                CheckAvailability(Instr_Name, Command)
                            End If
                            For n = 0 To counterActual - 1
                                If elhost(n).SerialNumber = Instr_Name Then
                                    If Switchvalue = "Port 1" Then
                                        elhost(n).Check21()
                                    ElseIf Switchvalue = "Port 2" Then
                                        elhost(n).Check22()
                                    ElseIf Switchvalue = "Port 3" Then
                                        elhost(n).Check23()
                                    ElseIf Switchvalue = "Port 4" Then
                                        elhost(n).Check24()
                                    ElseIf Switchvalue = "Port 5" Then
                                        elhost(n).Check25()
                                    ElseIf Switchvalue = "Port 6" Then
                                        elhost(n).Check26()
                                    ElseIf Switchvalue = "Open All" Then
                                        elhost(n).DisconnectAll2()
                                    End If
                                End If
                            Next
                        Next
                        ' A row waits only when the last grid column is named exactly "Wait
                        ' (mSec)". An empty cell waits 25 ms in simulation and not at all with
                        ' hardware. Text that is not numeric causes no wait.
                        If Me.DataGridView1.Columns(totcol - 1).Name = "Wait (mSec)" Then
                            Command = CStr(Me.DataGridView1.Rows.Item(i).Cells(totcol - 1).Value)
                            If Command = "" Then
                                If Simulation = True Then Wait_ms(25)
                            ElseIf IsNumeric(Command) Then
                                If Simulation = True And Command = "0" Then

                                    Wait_ms(25)

                                Else
                                    Wait_ms(CLng(Command))
                                End If
                            End If
                        End If
                    ElseIf run_pause_stop = 0 Then
                        ' On pause, row i has not been executed yet. LastState records it as the
                        ' resume point, and PauseCheck tells the code after the row loop that the
                        ' pause came mid-pass.
                        Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(0, i)
                        Me.LastState = i
                        PauseCheck = 1
                        Exit For
                    ElseIf run_pause_stop = 2 Then
                        ' On stop, the selection and resume point go back to the first row.
                        Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(0, 0)
                        Me.LastState = 0
                        Exit For
                    End If

                Next
                ' Adds the time since the last TimeStart to the running total after every pass,
                ' including a pass cut short.
                Me.TimeStop = System.DateTime.Now

                Me.TimeDifference = Me.TimeStop.Subtract(Me.TimeStart)
                Me.TotalTime += Me.TimeDifference


                ' Only the minutes and seconds fields are formatted, so 1 h 2 min 5 s shows as
                ' 02:05.
                Me.Time_TxtBox.Text = System.String.Format("{0:00}:{1:00}", Me.TotalTime.Minutes, Me.TotalTime.Seconds)
                Me.TimeStart = System.DateTime.Now

                ' A full pass finished while still running. The next pass starts at row 0 even if
                ' this one began mid-table, and the counter shows passes done.
                If run_pause_stop = 1 Then
                    Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(0, 0)
                    startRow = DataGridView1.CurrentRow.Index
                    Me.Counter_Display.Text = CStr(loop2 + 1)
                ElseIf run_pause_stop = 0 Then
                    If PauseCheck <> 0 Then
                        Exit For
                    End If
                    ' A VB For loop that runs to the end leaves its counter one past the limit.
                    ' For example, with 5 rows, i is 5 here, so this is true only when the pause
                    ' arrived after the last row.
                    If i = totrow Then
                        Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(0, 0)

                        Me.LastState = 0

                        Me.Counter_Display.Text = CStr(loop2 + 1)
                    End If
                    ' A pause that arrives after the last row of the final pass is treated as
                    ' completion. Setting the state back to 1 makes the code below report Done
                    ' instead of Pause.
                    If loop2 = loop_value - 1 Then
                        run_pause_stop = 1
                        Me.Counter_Display.Text = CStr(loop2 + 1)
                    Else
                        Me.Counter_Display.Text = CStr(loop2 + 1)
                    End If
                    Exit For
                ElseIf run_pause_stop = 2 Then
                    ' Stop case. The pass is counted only if all its rows had run. The outer loop
                    ' is left either way.
                    If i = totrow Then
                        Me.Counter_Display.Text = CStr(loop2 + 1)
                    Else
                        Exit For
                    End If
                    Exit For

                End If


                Wait_ms(1) 'this is to refresh the form to get the stop event and change state
            Next
            ' The final state decides what the next Run does. Done and Stop clear pause_Done, so
            ' it starts fresh. Pause sets it to 1, so it resumes at LastState. After Done,
            ' run_pause_stop is also returned to 0.
            If run_pause_stop = 1 Then
                Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(0, 0)
                UpdateStatus.Text = "Sequence Execution-Done"
                pause_Done = 0
                run_pause_stop = 0
            ElseIf run_pause_stop = 0 Then
                UpdateStatus.Text = "Sequence Execution-Pause"
                pause_Done = 1
            ElseIf run_pause_stop = 2 Then
                UpdateStatus.Text = "Sequence Execution-Stop"
                pause_Done = 0
                Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(0, 0)
            End If
            Me.Run_Stop_toggle.Checked = False

            Enable_Btn()
            ' Clearing running lets the next Run click start the sequence loop again.
            running = 0
        ElseIf run_pause_stop = 0 Then

        End If
    End Sub

    ''' <summary>
    ''' While running, Stop only sets state 2, which the loop acts on at its next row check. When
    ''' paused or idle, it clears pause_Done so the next Run starts from the beginning instead of
    ''' resuming.
    ''' </summary>
    Private Sub Stop_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stop_Btn.Click
        UpdateStatus.Text = "Sequence Execution-Stop"

        If run_pause_stop = 1 Then
            run_pause_stop = 2
        ElseIf run_pause_stop = 0 Or run_pause_stop = 2 Then
            pause_Done = 0
            Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(1, 0)
        End If

    End Sub

''' <summary>
''' In simulation, no devices are probed: only the status text changes and SaveRequire is set. With
''' hardware, the form is disabled until enumeration finishes.
''' </summary>
Private Sub PictureBox_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Refresh.Click
        'Buffer for Serial Number String 
        Dim SerialNumber_String As String
        Dim Item As Integer
        'Buffer for Product String 
        Dim Product_String As String
        Dim DeviceItem As String
        Dim Switch_Index As Integer
        Dim i As Integer
        Dim DGVComboBoxColumn1, DGVComboBoxColumn2 As DataGridViewComboBoxColumn
        UpdateStatus.Text = "Refresh-progress"
        If Simulation = True Then
        Else
            ToolStripStatusLabel2.Text = "Please do not plug or unplug any USB devicecs"
            Me.Enabled = False
            CheckSwitches()
            ' The strings are pre-sized to the 64 characters passed as the buffer length to the
            ' HID name and serial calls.
            SerialNumber_String = New String(" "c, 64)
            Product_String = New String(" "c, 64)
            If hidGetItemCount() = 0 Then
            Else

                For Item = 0 To hidGetItemCount() - 1
                    DeviceHandle = hidGetItem(Item)

                    hidGetProductName(DeviceHandle, Product_String, 64)
                    hidGetSerialNumber(DeviceHandle, SerialNumber_String, 64)

                    ' A device is accepted only if it matches either of the two vendor IDs and the
                    ' product ID. Other HID devices are skipped.
                    If ((hidGetVendorID(DeviceHandle) = VID_OLD) Or (hidGetVendorID(DeviceHandle) = VID_NEW)) And hidGetProductID(DeviceHandle) = PID Then

                        LabelPN.Visible = True
                        LabelSN.Visible = True
                        LabelPN.Text = Product_String
                        LabelSN.Text = SerialNumber_String
                        ' The display key is the product name alone, or the name plus its serial
                        ' number. For example, name "P" with serial "42" gives "P (S/N: 42)". This
                        ' string ties the ListView column, list1 and the host's SerialNumber
                        ' together.
                        If LabelSN.Text = "" Then
                            DeviceItem = Trim(LabelPN.Text)
                        Else
                            DeviceItem = Trim((LabelPN.Text + " (S/N: " + LabelSN.Text + ")"))
                        End If
                        LabelPN.Visible = False
                        LabelSN.Visible = False
                        If LabelPN.Text = "U1816A" Or LabelPN.Text = "U1816C" Or LabelPN.Text = "U1816E" Or LabelPN.Text = "U1816F" Or LabelPN.Text = "U1816CS40" Then
                            ' counterActual is both the number of registered devices and the index
                            ' of the next free elhost slot, so at most four devices are ever
                            ' added. A device already in list1 takes the resync branch below
                            ' instead.
                            If list1.Contains(DeviceItem) = False And counterActual < 4 Then
                                Select Case counterActual
                                    Case 0
                                        Me.ElementHost1.Visible = True
                                    Case 1
                                        Me.ElementHost2.Visible = True
                                    Case 2
                                        Me.ElementHost3.Visible = True
                                    Case 3
                                        Me.ElementHost4.Visible = True
                                End Select
                                hidSetReadNotify(DeviceHandle, True)
                                elhost(counterActual).SerialNumber = DeviceItem
                                ' Both displays are opened first, so a path reply of "0" or any
                                ' unexpected reply leaves them shown as open.
                                elhost(counterActual).DisconnectAll1()
                                elhost(counterActual).DisconnectAll2()
                                ' The answer arrives in Data_Array after Wait_For_Result. A reply
                                ' from "1" to "6" selects that port on the display, and "0" opens
                                ' all.
                                Write_uController("SYST:RFPATH 1?")

                                Wait_For_Result()
                                Me.Path_update.Visible = True
                                Me.Path_update.Text = Data_Array
                                If Me.Path_update.Text = "1" Then
                                    elhost(counterActual).Check11()
                                ElseIf Me.Path_update.Text = "2" Then
                                    elhost(counterActual).Check12()
                                ElseIf Me.Path_update.Text = "3" Then
                                    elhost(counterActual).Check13()
                                ElseIf Me.Path_update.Text = "4" Then
                                    elhost(counterActual).Check14()
                                ElseIf Me.Path_update.Text = "5" Then
                                    elhost(counterActual).Check15()
                                ElseIf Me.Path_update.Text = "6" Then
                                    elhost(counterActual).Check16()
                                ElseIf Me.Path_update.Text = "0" Then
                                    elhost(counterActual).DisconnectAll1()
                                End If
                                Write_uController("SYST:RFPATH 2?")

                                Wait_For_Result()
                                Me.Path_update.Visible = True
                                Me.Path_update.Text = Data_Array
                                If Me.Path_update.Text = "1" Then
                                    elhost(counterActual).Check21()
                                ElseIf Me.Path_update.Text = "2" Then
                                    elhost(counterActual).Check22()
                                ElseIf Me.Path_update.Text = "3" Then
                                    elhost(counterActual).Check23()
                                ElseIf Me.Path_update.Text = "4" Then
                                    elhost(counterActual).Check24()
                                ElseIf Me.Path_update.Text = "5" Then
                                    elhost(counterActual).Check25()
                                ElseIf Me.Path_update.Text = "6" Then
                                    elhost(counterActual).Check26()
                                ElseIf Me.Path_update.Text = "0" Then
                                    elhost(counterActual).DisconnectAll2()
                                End If
                                Me.Path_update.Visible = False
                                ' The count is raised only after the old value has served as the
                                ' slot index. For the new count n, the ListView column goes in at
                                ' index n + 1, so the first device lands at 2.
                                counterActual = counterActual + 1
                                list1.Add(DeviceItem)
                                Me.ListView1.Columns.Insert(counterActual + 1, DeviceItem, 40, System.Windows.Forms.HorizontalAlignment.Center)
                                DGVComboBoxColumn1 = New DataGridViewComboBoxColumn()
                                DGVComboBoxColumn2 = New DataGridViewComboBoxColumn()

                                ' Device n gets grid columns 2n - 1 and 2n, named "Switch n1" and
                                ' "Switch n2". For example, n = 3 gives columns 5 and 6. This is
                                ' the pairing the run loop reads through ComPort.
                                If counterActual = 1 Then
                                    With DGVComboBoxColumn1
                                        .HeaderText = "Switch 1"
                                        .Name = "Switch 11"
                                        .SortMode = DataGridViewColumnSortMode.NotSortable
                                        .Items.Add("Port 1")
                                        .Items.Add("Port 2")
                                        .Items.Add("Port 3")
                                        .Items.Add("Port 4")
                                        .Items.Add("Port 5")
                                        .Items.Add("Port 6")
                                        .Items.Add("Open All")
                                    End With
                                    With DGVComboBoxColumn2
                                        .HeaderText = "Switch 2"
                                        .Name = "Switch 12"
                                        .SortMode = DataGridViewColumnSortMode.NotSortable
                                        .Items.Add("Port 1")
                                        .Items.Add("Port 2")
                                        .Items.Add("Port 3")
                                        .Items.Add("Port 4")
                                        .Items.Add("Port 5")
                                        .Items.Add("Port 6")
                                        .Items.Add("Open All")
                                    End With

                                    ' The new columns start as "Open All" in every existing row,
                                    ' so older sequences keep that device open until edited.
                                    Me.DataGridView1.Columns.Insert(1, DGVComboBoxColumn1)
                                    Me.DataGridView1.Columns.Insert(2, DGVComboBoxColumn2)
                                    For i = 0 To DataGridView1.Rows.Count - 1
                                        Me.DataGridView1.Rows.Item(i).Cells(1).Value = "Open All"
                                        Me.DataGridView1.Rows.Item(i).Cells(2).Value = "Open All"
                                    Next
                                ElseIf counterActual = 2 Then
                                    With DGVComboBoxColumn1
                                        .HeaderText = "Switch 1"
                                        .Name = "Switch 21"
                                        .SortMode = DataGridViewColumnSortMode.NotSortable
                                        .Items.Add("Port 1")
                                        .Items.Add("Port 2")
                                        .Items.Add("Port 3")
                                        .Items.Add("Port 4")
                                        .Items.Add("Port 5")
                                        .Items.Add("Port 6")
                                        .Items.Add("Open All")
                                    End With
                                    With DGVComboBoxColumn2
                                        .HeaderText = "Switch 2"
                                        .Name = "Switch 22"
                                        .SortMode = DataGridViewColumnSortMode.NotSortable
                                        .Items.Add("Port 1")
                                        .Items.Add("Port 2")
                                        .Items.Add("Port 3")
                                        .Items.Add("Port 4")
                                        .Items.Add("Port 5")
                                        .Items.Add("Port 6")
                                        .Items.Add("Open All")
                                    End With
                                    Me.DataGridView1.Columns.Insert(3, DGVComboBoxColumn1)
                                    Me.DataGridView1.Columns.Insert(4, DGVComboBoxColumn2)
                                    For i = 0 To DataGridView1.Rows.Count - 1
                                        Me.DataGridView1.Rows.Item(i).Cells(3).Value = "Open All"
                                        Me.DataGridView1.Rows.Item(i).Cells(4).Value = "Open All"
                                    Next
                                ElseIf counterActual = 3 Then
                                    With DGVComboBoxColumn1
                                        .HeaderText = "Switch 1"
                                        .Name = "Switch 31"
                                        .SortMode = DataGridViewColumnSortMode.NotSortable
                                        .Items.Add("Port 1")
                                        .Items.Add("Port 2")
                                        .Items.Add("Port 3")
                                        .Items.Add("Port 4")
                                        .Items.Add("Port 5")
                                        .Items.Add("Port 6")
                                        .Items.Add("Open All")
                                    End With
                                    With DGVComboBoxColumn2
                                        .HeaderText = "Switch 2"
                                        .Name = "Switch 32"
                                        .SortMode = DataGridViewColumnSortMode.NotSortable
                                        .Items.Add("Port 1")
                                        .Items.Add("Port 2")
                                        .Items.Add("Port 3")
                                        .Items.Add("Port 4")
                                        .Items.Add("Port 5")
                                        .Items.Add("Port 6")
                                        .Items.Add("Open All")
                                    End With
                                    Me.DataGridView1.Columns.Insert(5, DGVComboBoxColumn1)
                                    Me.DataGridView1.Columns.Insert(6, DGVComboBoxColumn2)
                                    For i = 0 To DataGridView1.Rows.Count - 1
                                        Me.DataGridView1.Rows.Item(i).Cells(5).Value = "Open All"
                                        Me.DataGridView1.Rows.Item(i).Cells(6).Value = "Open All"
                                    Next
                                ElseIf counterActual = 4 Then
                                    With DGVComboBoxColumn1
                                        .HeaderText = "Switch 1"
                                        .Name = "Switch 41"
                                        .SortMode = DataGridViewColumnSortMode.NotSortable
                                        .Items.Add("Port 1")
                                        .Items.Add("Port 2")
                                        .Items.Add("Port 3")
                                        .Items.Add("Port 4")
                                        .Items.Add("Port 5")
                                        .Items.Add("Port 6")
                                        .Items.Add("Open All")
                                    End With
                                    With DGVComboBoxColumn2
                                        .HeaderText = "Switch 2"
                                        .Name = "Switch 42"
                                        .SortMode = DataGridViewColumnSortMode.NotSortable
                                        .Items.Add("Port 1")
                                        .Items.Add("Port 2")
                                        .Items.Add("Port 3")
                                        .Items.Add("Port 4")
                                        .Items.Add("Port 5")
                                        .Items.Add("Port 6")
                                        .Items.Add("Open All")
                                    End With
                                    Me.DataGridView1.Columns.Insert(7, DGVComboBoxColumn1)
                                    Me.DataGridView1.Columns.Insert(8, DGVComboBoxColumn2)
                                    For i = 0 To DataGridView1.Rows.Count - 1
                                        Me.DataGridView1.Rows.Item(i).Cells(7).Value = "Open All"
                                        Me.DataGridView1.Rows.Item(i).Cells(8).Value = "Open All"
                                    Next
                                End If
                                RearrangeTable()
                            ElseIf list1.Contains(DeviceItem) = True Then   'if list contain the Serial number then only skew the port selection
                                Switch_Index = list1.IndexOf(DeviceItem)
                                elhost(Switch_Index).DisconnectAll1()
                                elhost(Switch_Index).DisconnectAll2()
                                hidSetReadNotify(DeviceHandle, True)
                                Write_uController("SYST:RFPATH 1?")

                                Wait_For_Result()
                                Me.Path_update.Visible = True
                                Me.Path_update.Text = Data_Array
                                If Me.Path_update.Text = "1" Then
                                    elhost(Switch_Index).Check11()
                                ElseIf Me.Path_update.Text = "2" Then
                                    elhost(Switch_Index).Check12()
                                ElseIf Me.Path_update.Text = "3" Then
                                    elhost(Switch_Index).Check13()
                                ElseIf Me.Path_update.Text = "4" Then
                                    elhost(Switch_Index).Check14()
                                ElseIf Me.Path_update.Text = "5" Then
                                    elhost(Switch_Index).Check15()
                                ElseIf Me.Path_update.Text = "6" Then
                                    elhost(Switch_Index).Check16()
                                ElseIf Me.Path_update.Text = "0" Then
                                    elhost(Switch_Index).DisconnectAll1()
                                End If
                                Write_uController("SYST:RFPATH 2?")

                                Wait_For_Result()
                                Me.Path_update.Visible = True
                                Me.Path_update.Text = Data_Array
                                If Me.Path_update.Text = "1" Then
                                    elhost(Switch_Index).Check21()
                                ElseIf Me.Path_update.Text = "2" Then
                                    elhost(Switch_Index).Check22()
                                ElseIf Me.Path_update.Text = "3" Then
                                    elhost(Switch_Index).Check23()
                                ElseIf Me.Path_update.Text = "4" Then
                                    elhost(Switch_Index).Check24()
                                ElseIf Me.Path_update.Text = "5" Then
                                    elhost(Switch_Index).Check25()
                                ElseIf Me.Path_update.Text = "6" Then
                                    elhost(Switch_Index).Check26()
                                ElseIf Me.Path_update.Text = "0" Then
                                    elhost(Switch_Index).DisconnectAll2()
                                End If
                                Me.Path_update.Visible = False
                            End If
                        End If
                    End If
                Next

            End If

            ' Re-enables the form once enumeration is over, whether or not any devices were found.
            Me.Enabled = True
            ToolStripStatusLabel2.Text = ""
        End If
        UpdateStatus.Text = "Refresh-Done"
        ' SaveRequire is set after every refresh, including in simulation.
        Me.SaveRequire = 1
    End Sub
 

End Class
