' Drives up to four USB HID switch units from one form. Each detected unit gets a hosted control
' from elhost, and every control's path and disconnect events go to shared handlers. Those
' handlers find the unit again by its SerialNumber text, send a SYST:RFPATH command and log the
' call. Commands pass through cmd_Send_event and Common_Func, which write to the device and then
' spin in Wait_For_Result until OnRead stores the reply in Data_Array and lbl_update, or until a
' timeout passes. DisplayDevices must run before UpdateStatus, because it fills counter and the
' SerialNumber keys that UpdateStatus and the handlers depend on, while IgnoreInterupt keeps
' OnChanged from rescanning during a scan already under way.
Imports System.IO

Public Class U1816x_SFP

    ''' <summary>
    ''' One hosted control per ElementHost1 to ElementHost4, in that order. Slot i shows the i-th
    ''' matching device found by DisplayDevices, and its SerialNumber text is the key
    ''' GetDeviceHandle matches later.
    ''' </summary>
    Public elhost() As SwitchesLayout.UserControl3 = {New SwitchesLayout.UserControl3, New SwitchesLayout.UserControl3, New SwitchesLayout.UserControl3, New SwitchesLayout.UserControl3}
    ''' <summary>
    ''' Number of matching devices currently shown, 0 to 4. UpdateStatus and the reset menu loop
    ''' over slots 0 to counter - 1 only.
    ''' </summary>
    Public counter As Integer = 0
    ''' <summary>
    ''' Set by GetDeviceHandle: 1 when a device's key text equals the requested one, otherwise 0.
    ''' Status queries and reset check it before sending.
    ''' </summary>
    Public Found As Integer
    ''' <summary>
    ''' Shared guard: while it is 1, OnChanged returns at once, so a scan in progress is not
    ''' restarted from inside itself.
    ''' </summary>
    Public Shared IgnoreInterupt As Integer = 0

    Private Sub USB_Comm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Raised before connecting, so OnChanged ignores any calls until the first scan below has
        ' finished and lowers it again.
        IgnoreInterupt = 1
        BL_PID = Hex2Dec("B118")
        ConnectToHID(Me)

        ' All four controls share one set of handlers. Each handler tells the units apart by the
        ' sender's SerialNumber, so no per-slot handler is needed.
        ElementHost1.Child = elhost(0)

        AddHandler elhost(0).Path11, AddressOf Me.Path11
        AddHandler elhost(0).Path12, AddressOf Me.Path12
        AddHandler elhost(0).Path13, AddressOf Me.Path13
        AddHandler elhost(0).Path14, AddressOf Me.Path14
        AddHandler elhost(0).Path15, AddressOf Me.Path15
        AddHandler elhost(0).Path16, AddressOf Me.Path16
        AddHandler elhost(0).Path21, AddressOf Me.Path21
        AddHandler elhost(0).Path22, AddressOf Me.Path22
        AddHandler elhost(0).Path23, AddressOf Me.Path23
        AddHandler elhost(0).Path24, AddressOf Me.Path24
        AddHandler elhost(0).Path25, AddressOf Me.Path25
        AddHandler elhost(0).Path26, AddressOf Me.Path26
        AddHandler elhost(0).Disconnect1, AddressOf Me.DisconnectAll1
        AddHandler elhost(0).Disconnect2, AddressOf Me.DisconnectAll2

        ElementHost2.Child = elhost(1)

        AddHandler elhost(1).Path11, AddressOf Me.Path11
        AddHandler elhost(1).Path12, AddressOf Me.Path12
        AddHandler elhost(1).Path13, AddressOf Me.Path13
        AddHandler elhost(1).Path14, AddressOf Me.Path14
        AddHandler elhost(1).Path15, AddressOf Me.Path15
        AddHandler elhost(1).Path16, AddressOf Me.Path16
        AddHandler elhost(1).Path21, AddressOf Me.Path21
        AddHandler elhost(1).Path22, AddressOf Me.Path22
        AddHandler elhost(1).Path23, AddressOf Me.Path23
        AddHandler elhost(1).Path24, AddressOf Me.Path24
        AddHandler elhost(1).Path25, AddressOf Me.Path25
        AddHandler elhost(1).Path26, AddressOf Me.Path26
        AddHandler elhost(1).Disconnect1, AddressOf Me.DisconnectAll1
        AddHandler elhost(1).Disconnect2, AddressOf Me.DisconnectAll2

        ElementHost3.Child = elhost(2)

        AddHandler elhost(2).Path11, AddressOf Me.Path11
        AddHandler elhost(2).Path12, AddressOf Me.Path12
        AddHandler elhost(2).Path13, AddressOf Me.Path13
        AddHandler elhost(2).Path14, AddressOf Me.Path14
        AddHandler elhost(2).Path15, AddressOf Me.Path15
        AddHandler elhost(2).Path16, AddressOf Me.Path16
        AddHandler elhost(2).Path21, AddressOf Me.Path21
        AddHandler elhost(2).Path22, AddressOf Me.Path22
        AddHandler elhost(2).Path23, AddressOf Me.Path23
        AddHandler elhost(2).Path24, AddressOf Me.Path24
        AddHandler elhost(2).Path25, AddressOf Me.Path25
        AddHandler elhost(2).Path26, AddressOf Me.Path26
        AddHandler elhost(2).Disconnect1, AddressOf Me.DisconnectAll1
        AddHandler elhost(2).Disconnect2, AddressOf Me.DisconnectAll2

        ElementHost4.Child = elhost(3)

        AddHandler elhost(3).Path11, AddressOf Me.Path11
        AddHandler elhost(3).Path12, AddressOf Me.Path12
        AddHandler elhost(3).Path13, AddressOf Me.Path13
        AddHandler elhost(3).Path14, AddressOf Me.Path14
        AddHandler elhost(3).Path15, AddressOf Me.Path15
        AddHandler elhost(3).Path16, AddressOf Me.Path16
        AddHandler elhost(3).Path21, AddressOf Me.Path21
        AddHandler elhost(3).Path22, AddressOf Me.Path22
        AddHandler elhost(3).Path23, AddressOf Me.Path23
        AddHandler elhost(3).Path24, AddressOf Me.Path24
        AddHandler elhost(3).Path25, AddressOf Me.Path25
        AddHandler elhost(3).Path26, AddressOf Me.Path26
        AddHandler elhost(3).Disconnect1, AddressOf Me.DisconnectAll1
        AddHandler elhost(3).Disconnect2, AddressOf Me.DisconnectAll2

        ' FileNamePath is the reply file that Common_Func overwrites after every command; it sits
        ' in the program folder under My Documents.
        FileName = write_file_name
        FileNamePath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x\" & FileName
        CloseTxt(FileName)

        ' FileExists is False for a folder path, so CreateDirectory runs here every time; it
        ' leaves an existing folder unchanged.
        If (My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x") = False) Then
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x")
        End If


        ' With hardware, the form stays hidden while the first scan and status read run; only
        ' after both does the loading page close and the guard drop to 0.
        If Simulation = False Then
            Me.Hide()
            IgnoreInterupt = 1
            DisplayDevices()
            UpdateStatus()

            LoadingPage.Close()
            IgnoreInterupt = 0
            Me.Show()

        Else
            DisplayDevices()
            UpdateStatus()
        End If

    End Sub

    Private Sub DisplayDevices()

        ' Simulation shows only the first control, with a fixed label, and touches no hardware.
        If Simulation = True Then
            ToolStripStatusLabel1.Text = "Simulation Mode"
            ElementHost1.Visible = True
            ElementHost2.Visible = False
            ElementHost3.Visible = False
            ElementHost4.Visible = False

            Panel3.Height = 450

            elhost(0).SerialNumber = "U1816x (S/N: MY005)"

        Else
            ToolStripStatusLabel1.Text = "Actual Mode"

            Dim Item As Integer
            Dim ProductString = New String(" "c, 64)
            Dim SerialNumString = New String(" "c, 64)
            ElementHost1.Visible = False
            ElementHost2.Visible = False
            ElementHost3.Visible = False
            ElementHost4.Visible = False
            HID_select = False


            If hidGetItemCount() = 0 Then
                counter = 0
            Else

                ' counter restarts at 0 on every scan, so slots refill from the first one. Slots
                ' at or above the new counter keep their old SerialNumber text but stay hidden and
                ' are not looped over.
                counter = 0

                For Item = 0 To hidGetItemCount() - 1

                    ' DeviceHandle is shared state; after this loop it points at the last
                    ' enumerated item, not at a chosen device, which is why every later send calls
                    ' GetDeviceHandle first.
                    DeviceHandle = hidGetItem(Item)
                    ' Product and serial text are read into 64-character buffers and then routed
                    ' through Label2 and Label3 Text, which is the form they are compared in here
                    ' and in GetDeviceHandle.
                    hidGetProductName(DeviceHandle, ProductString, 64)
                    hidGetSerialNumber(DeviceHandle, SerialNumString, 64)

                    If ((hidGetVendorID(DeviceHandle) = VID_OLD) Or (hidGetVendorID(DeviceHandle) = VID_NEW)) And (hidGetProductID(DeviceHandle) = PID) Then

                        Label2.Visible = True
                        Label3.Visible = True
                        Label2.Text = ProductString
                        Label3.Text = SerialNumString
                        Dim DeviceItem As String
                        ' The key is "product (S/N: serial)", or just the trimmed product when the
                        ' serial text is empty. GetDeviceHandle builds it the same way, so the two
                        ' must stay in step.
                        If Label3.Text = "" Then
                            DeviceItem = Trim(Label2.Text)
                        Else
                            DeviceItem = Trim(Label2.Text & " (S/N: " & Label3.Text & ")")
                        End If
                        Label2.Visible = False
                        Label3.Visible = False

                        ' Only the listed product names fill a slot, and at most four do; a fifth
                        ' match is skipped. Example: three matches give counter 3, the first three
                        ' hosts visible and Panel3 at 1050.
                        If (Label2.Text = "U1816A" Or Label2.Text = "U1816C" Or Label2.Text = "U1816E" Or Label2.Text = "U1816F" Or Label2.Text = "U1816CS40") And counter < 4 Then
                            Select Case counter
                                Case 0
                                    ElementHost1.Visible = True
                                    Panel3.Height = 450
                                Case 1
                                    ElementHost2.Visible = True
                                    Panel3.Height = 750
                                Case 2
                                    ElementHost3.Visible = True
                                    Panel3.Height = 1050
                                Case 3
                                    ElementHost4.Visible = True
                                    Panel3.Height = 1250
                            End Select

                            ' This key is what every later command for this slot uses to find the
                            ' device again.
                            elhost(counter).SerialNumber = DeviceItem

                            counter = counter + 1

                        End If

                    End If
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reads back each switch's current path and marks it on the control. An exception from any
    ''' device stops the loop for all remaining devices and is shown in one message box.
    ''' </summary>
    Public Sub UpdateStatus()

        If Simulation = False Then
            Dim i As Integer
            Try

                If counter > 0 Then

                    For i = 0 To counter - 1

                        If i < 4 Then

                            ' The control's first-switch display is reset before the query, so if
                            ' no device matches or the reply is not 1 to 6, the control is left in
                            ' that state.
                            elhost(i).DisconnectAll1()

                            ' Each query looks the device up again, because the lookup also moves
                            ' DeviceHandle and read notification to that device.
                            GetDeviceHandle(elhost(i).SerialNumber)
                            If Found = 1 Then
                                'write command 1
                                txt_UserInput.Text = "SYST:RFPATH 1?"
                                ' cmd_Send_event returns after the reply or the timeout.
                                ' Common_Func puts the command text in lbl_update before waiting,
                                ' so a timed-out query leaves "SYST:RFPATH 1?" there, which
                                ' matches none of the cases below; a reply of "3" calls Check13.
                                cmd_Send_event()
                                'Result
                                If lbl_update.Text = "1" Then
                                    elhost(i).Check11()
                                ElseIf lbl_update.Text = "2" Then
                                    elhost(i).Check12()
                                ElseIf lbl_update.Text = "3" Then
                                    elhost(i).Check13()
                                ElseIf lbl_update.Text = "4" Then
                                    elhost(i).Check14()
                                ElseIf lbl_update.Text = "5" Then
                                    elhost(i).Check15()
                                ElseIf lbl_update.Text = "6" Then
                                    elhost(i).Check16()
                                End If
                            End If

                            ' Same steps for the second switch, using "SYST:RFPATH 2?" and the
                            ' Check2x methods.
                            elhost(i).DisconnectAll2()

                            GetDeviceHandle(elhost(i).SerialNumber)
                            If Found = 1 Then
                                'write command 2
                                txt_UserInput.Text = "SYST:RFPATH 2?"
                                cmd_Send_event()

                                'Result
                                If lbl_update.Text = "1" Then
                                    elhost(i).Check21()
                                ElseIf lbl_update.Text = "2" Then
                                    elhost(i).Check22()
                                ElseIf lbl_update.Text = "3" Then
                                    elhost(i).Check23()
                                ElseIf lbl_update.Text = "4" Then
                                    elhost(i).Check24()
                                ElseIf lbl_update.Text = "5" Then
                                    elhost(i).Check25()
                                ElseIf lbl_update.Text = "6" Then
                                    elhost(i).Check26()
                                End If
                            End If
                        End If
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Sends the trimmed command in txt_UserInput, waits for the reply, then overwrites the reply
    ''' file with Data_Array. Data_Array is whatever OnRead last stored, so after a timeout the file
    ''' still holds the previous reply.
    ''' </summary>
    Private Sub Common_Func()

        scpi_cmd = Trim(txt_UserInput.Text)
        Write_uController(scpi_cmd)
        ' Writing the command here clears any earlier reply from lbl_update, so stale text from a
        ' previous query cannot match what callers compare against.
        lbl_update.Text = scpi_cmd
        Wait_For_Result()

        ' OnRead writes the raw reply into lbl_update, so this fires only when the reply text
        ' equals this string exactly.
        If (lbl_update.Text = "Hardware error!") Then
            MessageBox.Show("Hardware Error")
        End If

        If (My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x") = False) Then
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x")
        End If

        CloseTxt(FileName)
        ' OpenMode.Output truncates the file, so it holds only the latest reply, written as one
        ' line.
        FileOpen(1, FileNamePath, OpenMode.Output)
        PrintLine(1, Data_Array)
        FileClose(1)
    End Sub

    Private Sub cmd_Send_event()

        ' query_stat records whether the command expects a reply, judged only by a "?" anywhere in
        ' the text; set commands such as "SYST:RFPATH 1,3" leave it False.
        query_stat = False
        If InStr(txt_UserInput.Text, "?") > 0 Then
            query_stat = True
            CloseTxt(write_file_name)
        End If
        Common_Func()
    End Sub

    ''' <summary>
    ''' Closing releases the HID connection and empties the call log by reopening it for output and
    ''' closing it at once, so the log is empty when the form closes.
    ''' </summary>
    Private Sub ThisFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        DisconnectFromHID()

        If My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x\DriverCallLog.txt") Then
            CloseTxt("DriverCallLog.txt")

            FileOpen(5, Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x\DriverCallLog.txt", OpenMode.Output)
            FileClose(5)
        End If

    End Sub

    ''' <summary>
    ''' Plug and unplug calls are accepted and ignored; this form rescans only on load, in OnChanged
    ''' and in PageRefresh.
    ''' </summary>
    Public Sub OnPlugged(ByVal pHandle As Long)
    End Sub

    Public Sub OnUnplugged(ByVal pHandle As Long)
    End Sub

    ''' <summary>
    ''' Rescans only with hardware and when no scan is running. The guard is raised first so nested
    ''' calls return at once, the form is disabled so handlers cannot send mid-scan, and the guard
    ''' drops only after UpdateStatus has finished.
    ''' </summary>
    Public Sub OnChanged()

        If Simulation = False Then
            If IgnoreInterupt = 0 Then
                IgnoreInterupt = 1
                LoadingPage.Show()
                Me.Enabled = False

                DisplayDevices()
                UpdateStatus()

                LoadingPage.Close()
                Me.Enabled = True
                IgnoreInterupt = 0
                Me.Activate()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads from the shared DeviceHandle, not from pHandle. Element 0 of BufferIn is skipped;
    ''' elements 1 to BufferInSize each become one character, so Data_Array always has exactly
    ''' BufferInSize characters.
    ''' </summary>
    Public Sub OnRead(ByVal pHandle As Long)

        Dim ch As Integer
        Dim x As Integer

        If hidRead(DeviceHandle, BufferIn(0)) = True Then

            Data_Array = ""

            For x = 1 To BufferInSize
                ch = BufferIn(x)
                Data_Array = Data_Array & Chr(ch)
            Next x

            lbl_update.Text = Data_Array
            ' Setting this flag ends the loop in Wait_For_Result, which is spinning with DoEvents
            ' while this runs.
            Data_Rd_Successful = True

        End If
    End Sub

    ''' <summary>
    ''' Points DeviceHandle at the device whose key text equals User_Input and turns on read
    ''' notification for it. The InStr test plus equal length amounts to equality: for User_Input
    ''' "P2 (S/N: 7)", the item "2 (S/N: 7)" is contained but shorter, so it is rejected.
    ''' </summary>
    Private Sub GetDeviceHandle(ByVal User_Input As String)

        Dim Item As Integer
        Dim ProductString = New String(" "c, 64)
        Dim SerialNumString = New String(" "c, 64)
        Dim DeviceItem As String

        '------------- To find all the devices available --------------
        If hidGetItemCount() = 0 Then
            Found = 0
        Else
            Found = 0
            For Item = 0 To hidGetItemCount() - 1
                ' DeviceHandle is overwritten for each item; when no key matches, it is left at
                ' the last item while Found stays 0.
                DeviceHandle = hidGetItem(Item)
                hidGetProductName(DeviceHandle, ProductString, 64)
                hidGetSerialNumber(DeviceHandle, SerialNumString, 64)

                ' ---------------
                Label2.Visible = True
                Label3.Visible = True
                Label2.Text = ProductString
                Label3.Text = SerialNumString

                If Label3.Text = "" Then
                    DeviceItem = Trim(Label2.Text)
                Else
                    DeviceItem = Trim(Label2.Text & " (S/N: " & Label3.Text & ")")
                End If
                Label2.Visible = False
                Label3.Visible = False

                '------

                If InStr(User_Input, DeviceItem) > 0 Then
                    If Len(User_Input) = Len(DeviceItem) Then
                        ' Read notification is enabled on the matched device, so OnRead receives
                        ' its replies.
                        hidSetReadNotify(DeviceHandle, True)
                        Found = 1
                        ' In AutoMode the shared found_device flag is also set; both branches stop
                        ' at the first match.
                        If AutoMode = True Then
                            found_device = True
                            Exit For
                        Else
                            Exit For
                        End If
                    End If
                ElseIf ((Item = hidGetItemCount() - 1) And (AutoMode = True)) Then
                    Me.Close()
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Spins until OnRead sets Data_Rd_Successful or LoopTimeExitConfig milliseconds pass. DoEvents
    ''' lets queued messages, including the read notification, run on this thread. The timeout sets
    ''' the same flag, so callers can tell a reply from a timeout only by what lbl_update holds.
    ''' </summary>
    Private Sub Wait_For_Result()

        Dim Start_Time As Long
        Dim End_Time As Long

        Data_Rd_Successful = False
        Start_Time = Now().Ticks

        While Not Data_Rd_Successful
            Application.DoEvents()
            End_Time = Now().Ticks

            ' Ticks count 100 ns, so multiplying by 0.0001 gives milliseconds: 5,000,000 ticks is
            ' 500 ms, which exits when LoopTimeExitConfig is below 500. Abs keeps the test working
            ' if the clock is set back.
            If (System.Math.Abs(End_Time - Start_Time) * 0.0001) > LoopTimeExitConfig Then
                Data_Rd_Successful = True
            End If

        End While
    End Sub

    ''' <summary>
    ''' Appends one line to the call log in the program folder and creates the folder when needed.
    ''' File number 5 is also used by the close handler.
    ''' </summary>
    Private Sub WriteToDriverCallLog(ByVal Log As String)
        CloseTxt("DriverCallLog.txt")

        If (My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x") = False) Then
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x")
        End If

        FileOpen(5, Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x\DriverCallLog.txt", OpenMode.Append)
        PrintLine(5, Log)
        FileClose(5)
    End Sub

    ''' <summary>
    ''' The handlers below share one pattern: look up the sender's device by its SerialNumber, send
    ''' "SYST:RFPATH switch,path", and log "key.RFPATH(switch, path)". sender is late-bound, so it
    ''' must be an object with a SerialNumber member.
    ''' </summary>
    Private Sub Path11(ByVal sender As Object, ByVal e As System.EventArgs)

        If (Simulation = False) Then
            GetDeviceHandle(sender.SerialNumber)
            txt_UserInput.Text = "SYST:RFPATH 1,1"
            cmd_Send_event()
        End If
        ' The log line is written in simulation too, so the call log shows what would have been
        ' sent.
        WriteToDriverCallLog(sender.SerialNumber + ".RFPATH(1, 1)")

    End Sub

    Private Sub Path12(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Simulation = False) Then
            GetDeviceHandle(sender.SerialNumber)
            txt_UserInput.Text = "SYST:RFPATH 1,2"
            cmd_Send_event()
        End If
        WriteToDriverCallLog(sender.SerialNumber + ".RFPATH(1, 2)")
    End Sub

    Private Sub Path13(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Simulation = False) Then
            GetDeviceHandle(sender.SerialNumber)
            txt_UserInput.Text = "SYST:RFPATH 1,3"
            cmd_Send_event()
        End If
        WriteToDriverCallLog(sender.SerialNumber + ".RFPATH(1, 3)")
    End Sub

    Private Sub Path14(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Simulation = False) Then
            GetDeviceHandle(sender.SerialNumber)
            txt_UserInput.Text = "SYST:RFPATH 1,4"
            cmd_Send_event()
        End If
        WriteToDriverCallLog(sender.SerialNumber + ".RFPATH(1, 4)")
    End Sub

    Private Sub Path15(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Simulation = False) Then
            GetDeviceHandle(sender.SerialNumber)
            txt_UserInput.Text = "SYST:RFPATH 1,5"
            cmd_Send_event()
        End If
        WriteToDriverCallLog(sender.SerialNumber + ".RFPATH(1, 5)")
    End Sub

    Private Sub Path16(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Simulation = False) Then
            GetDeviceHandle(sender.SerialNumber)
            txt_UserInput.Text = "SYST:RFPATH 1,6"
            cmd_Send_event()
        End If
        WriteToDriverCallLog(sender.SerialNumber + ".RFPATH(1, 6)")
    End Sub

    Private Sub Path21(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Simulation = False) Then
            GetDeviceHandle(sender.SerialNumber)
            txt_UserInput.Text = "SYST:RFPATH 2,1"
            cmd_Send_event()
        End If
        WriteToDriverCallLog(sender.SerialNumber + ".RFPATH(2, 1)")
    End Sub

    Private Sub Path22(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Simulation = False) Then
            GetDeviceHandle(sender.SerialNumber)
            txt_UserInput.Text = "SYST:RFPATH 2,2"
            cmd_Send_event()
        End If
        WriteToDriverCallLog(sender.SerialNumber + ".RFPATH(2, 2)")
    End Sub

    Private Sub Path23(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Simulation = False) Then
            GetDeviceHandle(sender.SerialNumber)
            txt_UserInput.Text = "SYST:RFPATH 2,3"
            cmd_Send_event()
        End If
        WriteToDriverCallLog(sender.SerialNumber + ".RFPATH(2, 3)")
    End Sub

    Private Sub Path24(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Simulation = False) Then
            GetDeviceHandle(sender.SerialNumber)
            txt_UserInput.Text = "SYST:RFPATH 2,4"
            cmd_Send_event()
        End If
        WriteToDriverCallLog(sender.SerialNumber + ".RFPATH(2, 4)")
    End Sub

    Private Sub Path25(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Simulation = False) Then
            GetDeviceHandle(sender.SerialNumber)
            txt_UserInput.Text = "SYST:RFPATH 2,5"
            cmd_Send_event()
        End If
        WriteToDriverCallLog(sender.SerialNumber + ".RFPATH(2, 5)")
    End Sub

    Private Sub Path26(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Simulation = False) Then
            GetDeviceHandle(sender.SerialNumber)
            txt_UserInput.Text = "SYST:RFPATH 2,6"
            cmd_Send_event()
        End If
        WriteToDriverCallLog(sender.SerialNumber + ".RFPATH(2, 6)")
    End Sub

    ''' <summary>
    ''' Path 0 on switch 1 is the same command the reset menu sends to each device.
    ''' </summary>
    Private Sub DisconnectAll1(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Simulation = False) Then
            GetDeviceHandle(sender.SerialNumber)
            txt_UserInput.Text = "SYST:RFPATH 1,0"
            cmd_Send_event()
        End If
        WriteToDriverCallLog(sender.SerialNumber + ".RFPATH(1, 0)")
    End Sub

    Private Sub DisconnectAll2(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Simulation = False) Then
            GetDeviceHandle(sender.SerialNumber)
            txt_UserInput.Text = "SYST:RFPATH 2,0"
            cmd_Send_event()
        End If
        WriteToDriverCallLog(sender.SerialNumber + ".RFPATH(2, 0)")
    End Sub

    ''' <summary>
    ''' The status text is set even in simulation, where no rescan happens.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If Simulation = False Then
            PageRefresh()
        End If
        ToolStripStatusLabel2.Text = "Refresh - Done"

    End Sub
    ''' <summary>
    ''' Rescans with IgnoreInterupt raised so that its own scan does not trigger OnChanged. The
    ''' form is disabled meanwhile, as in OnChanged.
    ''' </summary>
    Public Sub PageRefresh()
        LoadingPage.Show()

        IgnoreInterupt = 1
        Me.Enabled = False
        DisplayDevices()
        UpdateStatus()
        Me.Enabled = True
        IgnoreInterupt = 0

        LoadingPage.Close()
        ' Show and Activate bring the form back to the front in case it was hidden when this was
        ' called.
        Me.Show()
        Me.Activate()
        Me.Refresh()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' The cycle-count dialog needs hardware, so simulation stops here with a message.
    ''' </summary>
    Private Sub ClearCycleCountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearCycleCountToolStripMenuItem.Click
        If Simulation = True Then
            MessageBox.Show("Simulation mode !!")
            Exit Sub
        End If

        Dim Cycle As CycleCount
        Cycle = New CycleCount
        Cycle.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Opens the connection form before closing this one. Closing then runs ThisFormClosed, which
    ''' releases the HID connection and empties the call log.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click

        Dim Close_Connection As Connect_To_U1810x
        Close_Connection = New Connect_To_U1810x
        Close_Connection.Show()
        Me.Close()

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub DriverCallLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DriverCallLogToolStripMenuItem.Click
        Dim CallLog As DriverCallLog
        CallLog = New DriverCallLog
        CallLog.ShowDialog(Me)
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click

        ' Opens the local help page with the shell's default handler, but only if the file exists.
        If (File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Keysight\U1816x\Help\Default.htm")) Then
            Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Keysight\U1816x\Help\Default.htm")
        Else
            MessageBox.Show("Unable to open the help file")
        End If

    End Sub

    Private Sub OnlineSupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlineSupportToolStripMenuItem.Click
        ' Opens the support page in the default browser.
        Process.Start("http://www.switch-vendor.example/find/usbswitch")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim About As New About
        About.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends path 0 to both switches of every shown device, then resets each control's display and
    ''' logs both calls. The form is disabled meanwhile so the path handlers cannot interleave
    ''' commands; in simulation only the first control is reset and logged.
    ''' </summary>
    Private Sub ResetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetToolStripMenuItem.Click

        Dim i As Integer
        ToolStripStatusLabel2.Text = ""

        If Simulation = False Then
            Me.Enabled = False

            For i = 0 To counter - 1

                GetDeviceHandle(elhost(i).SerialNumber)
                If Found = 1 Then
                    'write command SYST:RFPATH 1,0
                    txt_UserInput.Text = "SYST:RFPATH 1,0"
                    cmd_Send_event()
                End If

                GetDeviceHandle(elhost(i).SerialNumber)
                If Found = 1 Then
                    'write command SYST:RFPATH 2,0
                    txt_UserInput.Text = "SYST:RFPATH 2,0"
                    cmd_Send_event()
                End If

                ' The display reset and log lines run whether or not Found was 1 for this device.
                elhost(i).DisconnectAll1()
                elhost(i).DisconnectAll2()

                WriteToDriverCallLog(elhost(i).SerialNumber + ".RFPATH(1, 0)")
                WriteToDriverCallLog(elhost(i).SerialNumber + ".RFPATH(2, 0)")
            Next
            Me.Enabled = True
        Else
            If Simulation = True Then
                elhost(0).DisconnectAll1()
                elhost(0).DisconnectAll2()

                WriteToDriverCallLog(elhost(0).SerialNumber + ".RFPATH(1, 0)")
                WriteToDriverCallLog(elhost(0).SerialNumber + ".RFPATH(2, 0)")
            End If
        End If

        ToolStripStatusLabel2.Text = "Reset - Done"

    End Sub
    ''' <summary>
    ''' Hides this form and opens the user-defined sequence dialog modally, with this form as owner.
    ''' </summary>
    Private Sub UserDefine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserDefine.Click

        If Simulation = True Then
            Dim a As UserDefinedSeq
            a = New UserDefinedSeq
            Me.Hide()
            a.ShowDialog(Me)
        Else
            Dim a As UserDefinedSeq
            a = New UserDefinedSeq
            Me.Hide()
            a.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' The firmware revision dialog needs a device, so simulation stops here with a message.
    ''' </summary>
    Private Sub FirmwareRevisionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirmwareRevisionToolStripMenuItem.Click
        If Simulation = True Then
            MessageBox.Show("Simulation Mode !!")
            Exit Sub
        End If

        If Simulation = False Then

            Dim FW_Rev As Firmware_Revision
            FW_Rev = New Firmware_Revision
            FW_Rev.ShowDialog()
        End If
    End Sub
    Private Sub UserDefine_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Simulation = True Then
            Dim a As UserDefinedSeq
            a = New UserDefinedSeq
            Me.Hide()
            a.ShowDialog(Me)
        Else
            Dim a As UserDefinedSeq
            a = New UserDefinedSeq
            Me.Hide()
            a.ShowDialog(Me)
        End If
    End Sub
End Class
