' Steps a user-defined RF switch sequence one grid row at a time, and keeps the grid, the switch
' list and the on-screen switch panels in line with the USB HID switches actually attached.
' ListView1 columns 2 up to the second-last each name one switch. Each switch owns a pair of
' DataGridView1 columns (path 1, then path 2) starting at grid column 1, a final grid column holds
' the wait, and the elhost panels follow the same order. On a step, CheckSwitches first reconciles
' this layout with the enumerated devices; then each switch's row cells become SYST:RFPATH
' commands, which CheckAvailability and Common_Func send, and the matching panel is updated.
' Shared fields Found, DeviceHandle and txt_UserInput carry results and commands between these
' methods.
Partial Public Class UserDefinedSeq
    Inherits System.Windows.Forms.Form


#Region "Step button"
    ''' <summary>
    ''' Executes only the current row of DataGridView1. Buttons are disabled and running is 1 for
    ''' the duration, then restored, so no other run or step can start midway.
    ''' </summary>
    Private Sub Step_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Step_Btn.Click

        UpdateStatus.Text = "Sequence Execution-Step"
        Run_Stop_toggle.Enabled = False
        Disable_Btn()
        Stop_Btn.Enabled = False
        running = 1

        ' Against hardware, disconnected switches are reconciled first; this can delete columns,
        ' so the column counts below are read only afterwards.
        If Simulation = False Then
            CheckSwitches()
        End If

        Dim SwitchPosition, col, cnt, colIndex, port, cntr As Integer
        Dim cmdString, tmpString, SwitchPath As String

        ' Switch columns are ListView indices 2 through col-2: with col = 4 only column 2 is
        ' driven, and with col = 3 the port loop does not run.
        col = ListView1.Columns.Count
        cnt = DataGridView1.Rows.Count
        colIndex = DataGridView1.Columns.Count
        cntr = DataGridView1.CurrentRow.Index

        For port = 2 To col - 2
            tmpString = ListView1.Columns(port).Text
            '------------------------------------------------------------------------------------------------------
            '-------------------------Configure path 1 for the intended switch-------------------------------------
            '------------------------------------------------------------------------------------------------------
            If port = 2 Then
                ' Maps the ListView column to the first of its two grid columns, 2*port-3: port 2
                ' gives 1, 3 gives 3, 4 gives 5, 5 gives 7. Path 2 is the next grid column.
                SwitchPosition = 1
            ElseIf port = 3 Then
                SwitchPosition = 3
            ElseIf port = 4 Then
                SwitchPosition = 5
            ElseIf port = 5 Then
                SwitchPosition = 7
            End If
            SwitchPath = DataGridView1.Rows(cntr).Cells(SwitchPosition).Value
            ' Change relay to user define switch and path
            If Simulation = False Then
                ' Cell text selects the path, e.g. "Port 4" gives SYST:RFPATH 1,4; any other text,
                ' including "Open All", gives 1,0.
                If SwitchPath = "Port 1" Then
                    cmdString = "SYST:RFPATH 1,1"
                ElseIf SwitchPath = "Port 2" Then
                    cmdString = "SYST:RFPATH 1,2"
                ElseIf SwitchPath = "Port 3" Then
                    cmdString = "SYST:RFPATH 1,3"
                ElseIf SwitchPath = "Port 4" Then
                    cmdString = "SYST:RFPATH 1,4"
                ElseIf SwitchPath = "Port 5" Then
                    cmdString = "SYST:RFPATH 1,5"
                ElseIf SwitchPath = "Port 6" Then
                    cmdString = "SYST:RFPATH 1,6"
                Else
                    cmdString = "SYST:RFPATH 1,0"
                End If
                ' Validate switch availability
                CheckAvailability(tmpString, cmdString)
            End If

            ' show relay state on GUI
            For k = 0 To counterActual - 1
                ' Mirrors the chosen path on the panel whose SerialNumber equals this column's
                ' header. This runs in simulation too, so the GUI follows the sequence without
                ' hardware; text other than Port 1–6 or Open All leaves the panel unchanged.
                If elhost(k).SerialNumber = tmpString Then
                    If SwitchPath = "Port 1" Then
                        elhost(k).Check11()
                    ElseIf SwitchPath = "Port 2" Then
                        elhost(k).Check12()
                    ElseIf SwitchPath = "Port 3" Then
                        elhost(k).Check13()
                    ElseIf SwitchPath = "Port 4" Then
                        elhost(k).Check14()
                    ElseIf SwitchPath = "Port 5" Then
                        elhost(k).Check15()
                    ElseIf SwitchPath = "Port 6" Then
                        elhost(k).Check16()
                    ElseIf SwitchPath = "Open All" Then
                        elhost(k).DisconnectAll1()
                    End If
                End If
            Next k

            '------------------------------------------------------------------------------------------------------
            '-------------------------Configure path 2 for the intended switch-------------------------------------
            '------------------------------------------------------------------------------------------------------
            SwitchPath = DataGridView1.Rows(cntr).Cells(SwitchPosition + 1).Value
            ' Change relay to user define switch and path
            If Simulation = False Then
                ' Path 2 of the same switch is read from grid column SwitchPosition + 1 and
                ' produces SYST:RFPATH 2,n, with 2,0 for unmatched text.
                If SwitchPath = "Port 1" Then
                    cmdString = "SYST:RFPATH 2,1"
                ElseIf SwitchPath = "Port 2" Then
                    cmdString = "SYST:RFPATH 2,2"
                ElseIf SwitchPath = "Port 3" Then
                    cmdString = "SYST:RFPATH 2,3"
                ElseIf SwitchPath = "Port 4" Then
                    cmdString = "SYST:RFPATH 2,4"
                ElseIf SwitchPath = "Port 5" Then
                    cmdString = "SYST:RFPATH 2,5"
                ElseIf SwitchPath = "Port 6" Then
                    cmdString = "SYST:RFPATH 2,6"
                Else
                    cmdString = "SYST:RFPATH 2,0"
                End If
                ' Validate switch availability
                CheckAvailability(tmpString, cmdString)
            End If

            ' show relay state on GUI
            For k = 0 To counterActual - 1
                ' Path 2 counterpart of the panel update, using the Check2x methods and
                ' DisconnectAll2.
                If elhost(k).SerialNumber = tmpString Then
                    If SwitchPath = "Port 1" Then
                        elhost(k).Check21()
                    ElseIf SwitchPath = "Port 2" Then
                        elhost(k).Check22()
                    ElseIf SwitchPath = "Port 3" Then
                        elhost(k).Check23()
                    ElseIf SwitchPath = "Port 4" Then
                        elhost(k).Check24()
                    ElseIf SwitchPath = "Port 5" Then
                        elhost(k).Check25()
                    ElseIf SwitchPath = "Port 6" Then
                        elhost(k).Check26()
                    ElseIf SwitchPath = "Open All" Then
                        elhost(k).DisconnectAll2()
                    End If
                End If
            Next k
        Next port

        ' A delay is applied only when the last grid column is the wait column; its cell is taken
        ' as text.
        If DataGridView1.Columns(colIndex - 1).Name = "Wait (mSec)" Then
            cmdString = DataGridView1.Rows(cntr).Cells(colIndex - 1).Value
            ' An empty or "0" wait means no delay on hardware, but in simulation a 25 ms pause is
            ' still taken. Non-numeric text causes no wait at all.
            If cmdString = "" Or cmdString = "0" Then
                If Simulation = True Then
                    Wait_ms(25)
                End If
            ElseIf IsNumeric(cmdString) Then
                ' Numeric text is handed to Wait_ms through implicit conversion, so "500" becomes
                ' 500.
                Wait_ms(cmdString)
            End If
        End If

        ' Selects the next row so the next click runs it, wrapping after the last: with cnt = 5
        ' and cntr = 4 the selection returns to row 0.
        If cntr + 1 < cnt Then
            DataGridView1.CurrentCell = DataGridView1(0, cntr + 1)
        Else
            DataGridView1.CurrentCell = DataGridView1(0, 0)
        End If

        Run_Stop_toggle.Enabled = True
        Enable_Btn()
        Stop_Btn.Enabled = True
        running = 0
    End Sub
#End Region

#Region "Common function for writing SCPI command to the switch"
    ''' <summary>
    ''' Looks for the attached HID switch whose description equals serialNo and sends Command to it,
    ''' stopping at the first match. Found ends as 1 only when the command was sent; with no HID
    ''' devices it stays 0 and nothing is sent.
    ''' </summary>
    Private Sub CheckAvailability(ByVal serialNo As String, ByVal Command As String)
        Dim index As Integer
        ' 64-character buffers match the length passed to the name and serial calls.
        Dim resultProduct As String = New String(" ", 64)
        Dim resultSNO As String = New String(" ", 64)
        Found = 0
        If hidGetItemCount() = 0 Then Exit Sub

        For index = 0 To (hidGetItemCount() - 1)
            DeviceHandle = hidGetItem(index)
            '-------------------------Step 1 - Obtain the USB Device-------------------------------
            hidGetProductName(DeviceHandle, resultProduct, 64)
            hidGetSerialNumber(DeviceHandle, resultSNO, 64)
            '-------------------------Step 2 - Toggle Label visible=True------------------------------------------
            LabelPN.Visible = True
            LabelSN.Visible = True
            '-------------------------Step3 - Update the Product Name---------------
            LabelPN.Text = resultProduct
            ' A device is considered only with one of the two accepted vendor IDs, the expected
            ' product ID and a listed product name. The name is compared through LabelPN.Text, so
            ' the label also acts as a working variable.
            If ((hidGetVendorID(DeviceHandle) = VID_OLD Or hidGetVendorID(DeviceHandle) = VID_NEW) And hidGetProductID(DeviceHandle) = PID) And ((LabelPN.Text = "U1816A") Or (LabelPN.Text = "U1816C") Or (LabelPN.Text = "U1816E") Or (LabelPN.Text = "U1816F") Or (LabelPN.Text = "U1816CS40")) Then
                '-------------------------Update the Serial Number-----------------------
                LabelSN.Text = resultSNO
                Dim DeviceItem As String

                ' add the switch SER NO next to the primary PN
                If LabelSN.Text = "" Then
                    DeviceItem = Trim(LabelPN.Text)
                Else
                    DeviceItem = Trim(LabelPN.Text & " (S/N: " & LabelSN.Text & ")")
                End If

                ' InStr finding DeviceItem inside serialNo with equal lengths means the strings
                ' are identical, so a header whose serial merely contains another one does not
                ' match.
                If (InStr(serialNo, DeviceItem)) <> 0 AndAlso Len(serialNo) = Len(DeviceItem) Then
                    ' The command is passed through txt_UserInput because Common_Func reads it
                    ' from there.
                    hidSetReadNotify(DeviceHandle, True)
                    txt_UserInput.Text = Command
                    Common_Func()
                    Found = 1
                    Exit For
                Else
                    ' Hides the labels for a rejected candidate, so they stay shown only for the
                    ' matched device.
                    LabelPN.Visible = False
                    LabelSN.Visible = False
                End If
            End If
        Next index
    End Sub

    ''' <summary>
    ''' Sends the trimmed text of txt_UserInput, waits for the reply and shows it in
    ''' ReturnData_txtBox; a "Hardware error!" reply is also shown in a message box. Callers fill
    ''' txt_UserInput first, as CheckAvailability does after selecting DeviceHandle.
    ''' </summary>
    Private Sub Common_Func()
        scpi_cmd = Trim(txt_UserInput.Text)
        Write_uController(scpi_cmd)

        ' The reply is read from Data_Array only after Wait_For_Result returns, so write, wait,
        ' then read must stay in this order.
        Wait_For_Result()
        ReturnData_txtBox.Text = Data_Array

        If ReturnData_txtBox.Text = "Hardware error!" Then
            MessageBox.Show("Hardware Error!")
        End If
    End Sub
#End Region
#Region "Check for Switches connected"
    ''' <summary>
    ''' Presence-only overload with the same enumeration and matching rules, but it sends nothing.
    ''' It only sets Found to 1 when a device equal to serialNo is attached, and to 0 otherwise;
    ''' CheckSwitches relies on it.
    ''' </summary>
    Private Sub CheckAvailability(ByVal serialNo As String)
        Dim index As Integer
        Dim resultProduct As String = New String(" ", 64)
        Dim resultSNO As String = New String(" ", 64)
        Found = 0
        ' With no HID devices every switch is reported as missing.
        If hidGetItemCount() = 0 Then Exit Sub
        For index = 0 To (hidGetItemCount() - 1)
            DeviceHandle = hidGetItem(index)
            hidGetProductName(DeviceHandle, resultProduct, 64)
            hidGetSerialNumber(DeviceHandle, resultSNO, 64)
            LabelPN.Visible = True
            LabelSN.Visible = True
            LabelPN.Text = resultProduct
            If ((hidGetVendorID(DeviceHandle) = VID_OLD Or hidGetVendorID(DeviceHandle) = VID_NEW) And hidGetProductID(DeviceHandle) = PID) And ((LabelPN.Text = "U1816A") Or (LabelPN.Text = "U1816C") Or (LabelPN.Text = "U1816E") Or (LabelPN.Text = "U1816F") Or (LabelPN.Text = "U1816CS40")) Then
                LabelSN.Text = resultSNO
                Dim DeviceItem As String

                ' add the switch SER NO next to the primary PN
                If LabelSN.Text = "" Then
                    DeviceItem = Trim(LabelPN.Text)
                Else
                    DeviceItem = Trim(LabelPN.Text & " (S/N: " & LabelSN.Text & ")")
                End If

                If (InStr(serialNo, DeviceItem)) <> 0 AndAlso Len(serialNo) = Len(DeviceItem) Then
                    Found = 1
                    Exit For
                Else
                    LabelPN.Visible = False
                    LabelSN.Visible = False
                End If
            End If
        Next index
    End Sub
#End Region

#Region "Re-Arrange Table according to number of available switches"
    ''' <summary>
    ''' Spreads 746 pixels over ListView columns 1 to col-1 and splits each switch's share across
    ''' its two grid columns. Assigning the Double quotient to Integer rounds. For example, with col
    ''' = 4, 746/3 = 248.67 gives width 249; grid column 0 then gets 250, the path pair 124 and 126
    ''' (halves round to even), and the wait column 217.
    ''' </summary>
    Private Sub RearrangeTable()
        Dim col As Integer
        Dim width As Integer
        col = ListView1.Columns.Count
        width = (746 / (col - 1))
        ' Only col values 3 to 7 are handled; other counts keep the ListView widths unchanged.
        If col = 3 Then
            ListView1.Columns(1).Width = width
            ListView1.Columns(2).Width = width
        ElseIf col = 4 Then
            ListView1.Columns(1).Width = width
            ListView1.Columns(2).Width = width
            ListView1.Columns(3).Width = width
        ElseIf col = 5 Then
            ListView1.Columns(1).Width = width
            ListView1.Columns(2).Width = width
            ListView1.Columns(3).Width = width
            ListView1.Columns(4).Width = width
        ElseIf col = 6 Then
            ListView1.Columns(1).Width = width
            ListView1.Columns(2).Width = width
            ListView1.Columns(3).Width = width
            ListView1.Columns(4).Width = width
            ListView1.Columns(5).Width = width
        ElseIf col = 7 Then
            ListView1.Columns(1).Width = width
            ListView1.Columns(2).Width = width
            ListView1.Columns(3).Width = width
            ListView1.Columns(4).Width = width
            ListView1.Columns(5).Width = width
            ListView1.Columns(6).Width = width
        End If

        DataGridView1.Columns(0).Width = width + 1

        ' The grid is column 0, one pair per switch, then a last column sized width - 32, i.e.
        ' 2*(col-3)+2 columns.
        If col = 3 Then
            DataGridView1.Columns(1).Width = width - 32
        ElseIf col = 4 Then
            DataGridView1.Columns(1).Width = width / 2
            DataGridView1.Columns(2).Width = width / 2 + 1
            DataGridView1.Columns(3).Width = width - 32
        ElseIf col = 5 Then
            DataGridView1.Columns(1).Width = width / 2
            DataGridView1.Columns(2).Width = width / 2 + 1
            DataGridView1.Columns(3).Width = width / 2
            DataGridView1.Columns(4).Width = width / 2 + 1
            DataGridView1.Columns(5).Width = width - 32
        ElseIf col = 6 Then
            DataGridView1.Columns(1).Width = width / 2
            DataGridView1.Columns(2).Width = width / 2 + 1
            DataGridView1.Columns(3).Width = width / 2
            DataGridView1.Columns(4).Width = width / 2 + 1
            DataGridView1.Columns(5).Width = width / 2
            DataGridView1.Columns(6).Width = width / 2 + 1
            DataGridView1.Columns(7).Width = width - 32
        ElseIf col = 7 Then
            DataGridView1.Columns(1).Width = width / 2
            DataGridView1.Columns(2).Width = width / 2 + 1
            DataGridView1.Columns(3).Width = width / 2
            DataGridView1.Columns(4).Width = width / 2 + 1
            DataGridView1.Columns(5).Width = width / 2
            DataGridView1.Columns(6).Width = width / 2 + 1
            ' The extra 0.5 makes no difference when width is even: here width is 124, and 62.5
            ' rounds to even, giving 62, the same as width/2.
            DataGridView1.Columns(7).Width = width / 2 + 0.5
            DataGridView1.Columns(8).Width = width / 2 + 1
            DataGridView1.Columns(9).Width = width - 32
        End If
    End Sub

#End Region
#Region "Check for Connected Switches"
    ''' <summary>
    ''' Checks each switch named in ListView columns 2 to col-2 against the attached devices. For a
    ''' missing switch the user chooses: Yes removes it from the ListView, the grid, list1 and the
    ''' panels, while No keeps it and shades its grid pair light blue. Switches that are present get
    ''' white columns.
    ''' </summary>
    Private Sub CheckSwitches()
        Dim col, port, result As Integer
        Dim tmpString As String
        col = ListView1.Columns.Count

        port = 2
        ' A While loop is used because a deletion shifts the next switch into the same index. So
        ' port advances only when a column is kept, and col is re-read after a deletion.
        While port < (col - 1)
            tmpString = ListView1.Columns(port).Text
            CheckAvailability(tmpString)

            If Found = 0 Then
                ' The default button is No, so pressing Enter keeps the entry.
                result = MessageBox.Show(tmpString & " has been disconnected." & vbNewLine & "Delete this entry?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                If result = DialogResult.Yes Then
                    ListView1.Columns.RemoveAt(port)

                    ' Removing index 2*port-3 twice drops both of the switch's grid columns, since
                    ' the second shifts into place; port 3 removes grid columns 3 and 4.
                    If port = 2 Then
                        DataGridView1.Columns.RemoveAt(1)
                        DataGridView1.Columns.RemoveAt(1)
                    ElseIf port = 3 Then
                        DataGridView1.Columns.RemoveAt(3)
                        DataGridView1.Columns.RemoveAt(3)
                    ElseIf port = 4 Then
                        DataGridView1.Columns.RemoveAt(5)
                        DataGridView1.Columns.RemoveAt(5)
                    ElseIf port = 5 Then
                        DataGridView1.Columns.RemoveAt(7)
                        DataGridView1.Columns.RemoveAt(7)
                    End If

                    RearrangeTable()

                    ' Panels are compacted only if list1 still names this switch.
                    If list1.Contains(tmpString) Then
                        Dim totalSw As Integer = list1.Count
                        Dim AvailSw As Integer = list1.Count
                        For i = 0 To totalSw - 1
                            If elhost(i).SerialNumber = tmpString Then
                                list1.Remove(tmpString)
                                ' counterActual bounds the panel loops in Step_Btn_Click, so it
                                ' must drop along with list1.
                                counterActual = counterActual - 1

                                ' AvailSw is the count before removal, so the highest-numbered
                                ' ElementHost is hidden and the later panels are shifted down
                                ' instead.
                                If AvailSw = 1 Then
                                    ElementHost1.Visible = False
                                ElseIf AvailSw = 2 Then
                                    ElementHost2.Visible = False
                                ElseIf AvailSw = 3 Then
                                    ElementHost3.Visible = False
                                ElseIf AvailSw = 4 Then
                                    ElementHost4.Visible = False
                                End If

                                ' Panel index is port-2, so starting at cnt = port-1 overwrites
                                ' the removed panel with the next one, copying its serial and both
                                ' paths. With three panels and port 2, panel 1 goes to 0 and panel
                                ' 2 to 1.
                                For cnt = port - 1 To AvailSw - 1
                                    elhost(cnt - 1).SerialNumber = elhost(cnt).SerialNumber

                                    ' SelectedPath1 values 1 to 6 map to Check11–Check16 and 0 to
                                    ' DisconnectAll1; any other value leaves the target panel as
                                    ' it was.
                                    If elhost(cnt).SelectedPath1() = 1 Then
                                        elhost(cnt - 1).Check11()
                                    ElseIf elhost(cnt).SelectedPath1() = 2 Then
                                        elhost(cnt - 1).Check12()
                                    ElseIf elhost(cnt).SelectedPath1() = 3 Then
                                        elhost(cnt - 1).Check13()
                                    ElseIf elhost(cnt).SelectedPath1() = 4 Then
                                        elhost(cnt - 1).Check14()
                                    ElseIf elhost(cnt).SelectedPath1() = 5 Then
                                        elhost(cnt - 1).Check15()
                                    ElseIf elhost(cnt).SelectedPath1() = 6 Then
                                        elhost(cnt - 1).Check16()
                                    ElseIf elhost(cnt).SelectedPath1() = 0 Then
                                        elhost(cnt - 1).DisconnectAll1()
                                    End If

                                    ' Same copy for path 2.
                                    If elhost(cnt).SelectedPath2() = 1 Then
                                        elhost(cnt - 1).Check21()
                                    ElseIf elhost(cnt).SelectedPath2() = 2 Then
                                        elhost(cnt - 1).Check22()
                                    ElseIf elhost(cnt).SelectedPath2() = 3 Then
                                        elhost(cnt - 1).Check23()
                                    ElseIf elhost(cnt).SelectedPath2() = 4 Then
                                        elhost(cnt - 1).Check24()
                                    ElseIf elhost(cnt).SelectedPath2() = 5 Then
                                        elhost(cnt - 1).Check25()
                                    ElseIf elhost(cnt).SelectedPath2() = 6 Then
                                        elhost(cnt - 1).Check26()
                                    ElseIf elhost(cnt).SelectedPath2() = 0 Then
                                        elhost(cnt - 1).DisconnectAll2()
                                    End If
                                Next
                                Exit For
                            End If
                        Next
                    End If

                    col = ListView1.Columns.Count
                ElseIf result = DialogResult.No Then
                    ' Light blue marks a disconnected switch the user kept, using the same
                    ' 2*port-3 grid pairing.
                    If port = 2 Then
                        DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightBlue
                        DataGridView1.Columns(2).DefaultCellStyle.BackColor = Color.LightBlue
                    ElseIf port = 3 Then
                        DataGridView1.Columns(3).DefaultCellStyle.BackColor = Color.LightBlue
                        DataGridView1.Columns(4).DefaultCellStyle.BackColor = Color.LightBlue
                    ElseIf port = 4 Then
                        DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.LightBlue
                        DataGridView1.Columns(6).DefaultCellStyle.BackColor = Color.LightBlue
                    ElseIf port = 5 Then
                        DataGridView1.Columns(7).DefaultCellStyle.BackColor = Color.LightBlue
                        DataGridView1.Columns(8).DefaultCellStyle.BackColor = Color.LightBlue
                    End If
                    port += 1
                End If
            Else
                ' A switch found attached has its pair set to white, clearing any earlier
                ' light-blue marking.
                If port = 2 Then
                    DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.White
                    DataGridView1.Columns(2).DefaultCellStyle.BackColor = Color.White
                ElseIf port = 3 Then
                    DataGridView1.Columns(3).DefaultCellStyle.BackColor = Color.White
                    DataGridView1.Columns(4).DefaultCellStyle.BackColor = Color.White
                ElseIf port = 4 Then
                    DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.White
                    DataGridView1.Columns(6).DefaultCellStyle.BackColor = Color.White
                ElseIf port = 5 Then
                    DataGridView1.Columns(7).DefaultCellStyle.BackColor = Color.White
                    DataGridView1.Columns(8).DefaultCellStyle.BackColor = Color.White
                End If
                port += 1
            End If
        End While

    End Sub
#End Region
End Class
