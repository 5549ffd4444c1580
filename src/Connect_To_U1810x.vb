Imports EvleVia.HIDDLLInterface
Public Class Connect_To_U1810x
    ''' <summary>
    ''' Copies the radio-button choice into Setup.Simulation before the main form is created and
    ''' shown, so that form sees the chosen mode. LoadingPage is shown only for real hardware. This
    ''' form is hidden first and closed last, after U1816x_SFP is already showing.
    ''' </summary>
    Private Sub Ok_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Btn.Click
        If (Simulation_RB.Checked = True) Then Setup.Simulation = True Else Setup.Simulation = False
        Dim U1816x_Instance As New U1816x_SFP
        Me.Hide()
        If Setup.Simulation = False Then LoadingPage.Show()
        U1816x_Instance.Show()
        Me.Close()
    End Sub

    Private Sub Cancel_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Btn.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Returns True only for a later copy of this program in the same Windows session. If processes
    ''' A and B share a name and session and A started first, B gets True and A gets False. A lone
    ''' instance always gets False.
    ''' </summary>
    Private Function AlreadyRunning() As Boolean

        Dim aProc As Process
        Dim procName As String
        Dim appcount As Integer
        Dim i As Integer

        aProc = Diagnostics.Process.GetCurrentProcess()
        procName = aProc.ProcessName

        'Get list of all instances of this application.
        Dim procs() As Process = Process.GetProcessesByName(procName)

        'Count how many are in the same session ID.
        appcount = 0
        For i = 0 To procs.Length - 1
            If procs(i).SessionId = aProc.SessionId Then
                appcount = appcount + 1
            End If
        Next i

        'If multiples instances are in the same session, return True.
        If appcount = 1 Then
            Return False
        End If

        'Make sure we do not close the oldest one.
        For i = 0 To procs.Length - 1
            ' The current process is in procs too, but its StartTime is never less than itself, so
            ' only an earlier sibling can make this True.
            If (procs(i).SessionId = aProc.SessionId) AndAlso (procs(i).StartTime < aProc.StartTime) Then
                Return True
            End If
        Next i

        AlreadyRunning = False

    End Function


    ''' <summary>
    ''' Command() holds the command-line arguments. A non-empty value switches to automation mode.
    ''' In that mode the form connects to HID, runs either a "LIST &lt;model&gt;" or an "HID
    ''' &lt;device&gt;,&lt;command&gt;" request, and writes the result or an error to the output
    ''' file under My Documents. It then closes. Empty arguments mean an interactive start, which
    ''' only checks for a duplicate instance.
    ''' </summary>
    Private Sub Connect_To_U1810x_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Setup.Command_Input = Command()

        Setup.AutoMode = False

        If Setup.Command_Input <> "" Then
            Try
                Dim s_input_split() As String
                Dim s_input_model As String
                Dim idx_begin As Integer

                Dim find_model_stat As Boolean
                Setup.found_device = False
                Setup.AutoMode = True
                ConnectToHID(Me)
                Setup.FileName = Setup.write_file_name
                Setup.FileNamePath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x" & "\" & Setup.FileName
                Call CloseTxt(Setup.FileName) ' close file if it is opened by other module.
                ' FileExists is used on a folder path here, and CreateDirectory does nothing when
                ' the folder already exists, so the folder is present either way.
                If Not My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x") Then
                    IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x")
                End If

                ' display connected switches
                s_input_model = "LIST "
                ' The trailing space lets a bare "LIST" match too. It then splits into one element
                ' and takes the syntax-error branch.
                If InStr(1, UCase(Trim(Setup.Command_Input)) & " ", s_input_model) = 1 Then
                    find_model_stat = False

                    ' Runs of spaces are collapsed so the model lands in element 1. For example,
                    ' "list   u1816a" becomes "list u1816a", and "U1816A" is passed on.
                    While (InStr(Setup.Command_Input, "  ") > 0)
                        Setup.Command_Input = Replace(Setup.Command_Input, "  ", " ")
                    End While
                    s_input_split = Split(Setup.Command_Input, " ")
                    If s_input_split.Length > 1 Then
                        Call AutoModeDisplayDevices(UCase(Trim(s_input_split(1))))
                    Else
                        Call CloseTxt(Setup.FileName)
                        FileOpen(8, Setup.FileNamePath, OpenMode.Output)
                        PrintLine(8, "Syntax error: missing model information!")
                        FileClose(8)
                    End If
                    Me.Close()
                    Exit Sub
                End If

                ' Send SCPI command to hardware.
                s_input_model = "HID "
                ' Example: "HID U1816A(S/N:MY1),*IDN?" leaves "U1816A(S/N:MY1),*IDN?". The text
                ' before the first comma names the device and "*IDN?" becomes the command. Input
                ' with no comma makes s_input_split(1) throw, which ends in "Syntax error!".
                If InStr(1, UCase(Setup.Command_Input), s_input_model) = 1 Then
                    find_model_stat = True
                    Setup.Command_Input = Trim(Mid(Setup.Command_Input, Len(s_input_model) + 1))

                    s_input_split = Split(Setup.Command_Input, ",")

                    Setup.AutoMode_HID = Trim(UCase(s_input_split(0)))
                    Me.txt_UserInput.Text = Trim(s_input_split(1))

                    ' A command with its own commas would be cut by Split, so the whole remainder
                    ' after the first comma is taken instead.
                    If s_input_split.Length > 2 Then
                        idx_begin = InStr(Setup.Command_Input, ",")
                        Me.txt_UserInput.Text = Trim(Mid(Setup.Command_Input, idx_begin + 1))
                    End If
                    ' Normalises the device text to the "name (S/N: serial)" form that
                    ' GetDeviceHandle builds. "U1816A(S/N:MY1)" becomes "U1816A(S/N: MY1)" here
                    ' and "U1816A (S/N: MY1)" below.
                    idx_begin = InStr(Setup.AutoMode_HID, "(S/N:")
                    If Asc(Mid(Setup.AutoMode_HID, idx_begin + 5, 1)) <> Asc(" ") Then
                        Setup.AutoMode_HID = Replace(Setup.AutoMode_HID, "S/N:", "S/N: ")
                    End If
                    ' A bare product name, for a unit without a serial number, has no "(". A "("
                    ' as the first character makes Mid throw, and the Catch writes "Syntax error!".
                    idx_begin = InStr(Setup.AutoMode_HID, "(")
                    If idx_begin <> 0 AndAlso Asc(Mid(Setup.AutoMode_HID, idx_begin - 1, 1)) <> Asc(" ") Then
                        Setup.AutoMode_HID = Replace(Setup.AutoMode_HID, "(", " (")
                    End If


                    While (InStr(Setup.AutoMode_HID, "  ") > 0)
                        Setup.AutoMode_HID = Replace(Setup.AutoMode_HID, "  ", " ")
                    End While

                End If

                ' From here on the form stays invisible. Every outcome either sends the command or
                ' writes an error line, and the form then closes.
                Me.Visible = False
                'Search USB HID
                If find_model_stat = True Then
                    ' look for the device based on user input
                    Call GetDeviceHandle(Setup.AutoMode_HID)
                    ' found_device is set only by GetDeviceHandle on an exact match in automation
                    ' mode.
                    If (Setup.found_device = False) Then
                        Call CloseTxt(Setup.FileName)
                        FileOpen(6, Setup.FileNamePath, OpenMode.Output)
                        PrintLine(6, "Syntax error: wrong information for [USB Product Info] or [USB Serial Number]!")
                        FileClose(6)
                    Else
                        Call cmd_Send_event()
                    End If
                Else
                    Call CloseTxt(Setup.FileName)
                    FileOpen(9, Setup.FileNamePath, OpenMode.Output)
                    PrintLine(9, "Syntax error!")
                    FileClose(9)
                End If
                Me.Close()
            Catch ex As Exception
                Call CloseTxt(Setup.FileName)
                FileOpen(9, Setup.FileNamePath, OpenMode.Output)
                PrintLine(9, "Syntax error!")
                FileClose(9)
                Me.Close()
            End Try
        Else
            Dim appAlreadyRunning As Boolean = AlreadyRunning()
            If appAlreadyRunning = True Then
                MessageBox.Show("U1816x SFP already running", "U1816x SFP already running", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
            End If
            Setup.AutoMode = False
        End If
    End Sub

    ''' <summary>
    ''' Called when a HID read is notified. hidRead fills BufferIn from index 0, and bytes
    ''' 1..BufferInSize are turned into characters in Data_Array. Setting Data_Rd_Successful is what
    ''' ends the polling loop in Wait_For_Result.
    ''' </summary>
    Public Sub OnRead(ByVal pHandle As Int64)
        Dim i As Int32
        If (HIDDLLInterface.hidRead(Setup.DeviceHandle, Setup.BufferIn(0))) = True Then
            'here code occur after reading with no error
            Setup.Data_Array = ""
            For i = 1 To Setup.BufferInSize
                Setup.Data_Array = Setup.Data_Array & Chr(Setup.BufferIn(i))
            Next
            Me.lbl_update.Text = Setup.Data_Array
            Setup.Data_Rd_Successful = True
        End If
    End Sub

    Public Sub OnPlugged(ByVal pHandle As Int64)

    End Sub

    Public Sub OnUnplugged(ByVal pHandle As Int64)

    End Sub
    Public Sub OnChanged()

    End Sub

    ''' <summary>
    ''' Walks every connected HID device and builds its label as "name (S/N: serial)", or the bare
    ''' name when the serial is empty. It stops at the first label that equals User_Input.
    ''' Setup.DeviceHandle keeps the handle of the last device visited, so on success it is the
    ''' matched device.
    ''' </summary>
    Private Sub GetDeviceHandle(ByVal User_Input As String)
        'Get connected HID device handle and internal name. 
        Dim i As Integer

        Dim HIDName As New String(" ", 64)
        Dim SerialNum As New String(" ", 64)

        Dim local_usb_model_sn As String
        If hidGetItemCount() <> 0 Then
            For i = 0 To hidGetItemCount() - 1
                Setup.DeviceHandle = hidGetItem(i)
                Call hidGetProductName(Setup.DeviceHandle, HIDName, 64)
                Call hidGetSerialNumber(Setup.DeviceHandle, SerialNum, 64)

                Me.Label2.Visible = True
                Me.Label3.Visible = True
                Me.Label2.Text = HIDName
                Me.Label3.Text = SerialNum
                If (Me.Label3.Text = "") Then
                    local_usb_model_sn = Trim(Me.Label2.Text)
                Else
                    local_usb_model_sn = Trim(Me.Label2.Text & " (S/N: " & Me.Label3.Text & ")")
                End If
                Me.Label2.Visible = False
                Me.Label3.Visible = False

                ' InStr finds the label inside the input, and equal lengths then mean the two
                ' strings are identical. "U1816A" alone therefore does not match "U1816A (S/N:
                ' MY1)".
                If InStr(User_Input, local_usb_model_sn) Then
                    If (Len(User_Input) <> Len(local_usb_model_sn)) Then
                        GoTo loop_exit
                    End If

                    ' Read notification is enabled only for the matched device, so OnRead fires
                    ' for its replies.
                    HIDDLLInterface.hidSetReadNotify(Setup.DeviceHandle, True)
                    If Setup.AutoMode = True Then Setup.found_device = True
                    Exit Sub
                End If
                ' On the last device with no match in automation mode, the form is closed.
                If (i = hidGetItemCount() - 1) And Setup.AutoMode = True Then Me.Close()
loop_exit:
            Next
        End If
    End Sub

    ''' <summary>
    ''' A "?" marks a query, and the output file is closed before the exchange starts.
    ''' </summary>
    Private Sub cmd_Send_event()

        Setup.query_stat = False
        If InStr(1, Me.txt_UserInput.Text, "?") <> 0 Then
            Setup.query_stat = True
            Call CloseTxt(Setup.write_file_name)
        End If
        Call Common_Func()
    End Sub
    ''' <summary>
    ''' Sends the trimmed command, then waits for a reply or a timeout. It then overwrites the
    ''' output file with Data_Array. After a timeout, Data_Array still holds whatever it held
    ''' before, and that value is what gets written.
    ''' </summary>
    Private Sub Common_Func()

        'Put data (a command string + terminator) into BufferIN.
        Setup.scpi_cmd = Trim(txt_UserInput.Text)
        Call Setup.Write_uController(Setup.scpi_cmd)

        Me.lbl_update.Text = Setup.scpi_cmd
        Call Wait_For_Result()
        ' lbl_update is replaced by OnRead with the device's reply, so this checks the reply text.
        If Me.lbl_update.Text = "Hardware error!" Then
            MessageBox.Show("Hardware Error")
        End If
        If Not My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x") Then
            IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x")
        End If
        Call CloseTxt(Setup.FileName)
        FileOpen(1, Setup.FileNamePath, OpenMode.Output)
        PrintLine(1, Setup.Data_Array)
        FileClose(1)
    End Sub
    ''' <summary>
    ''' Pumps the message loop so the read notification can run OnRead. Ticks are 100 ns, so 0.0001
    ''' × ticks gives milliseconds. With LoopTimeExitConfig at 5000, the loop exits after 50,000,000
    ''' ticks. A timeout sets the same flag as a real read, so callers cannot tell the two apart.
    ''' </summary>
    Private Sub Wait_For_Result()
        Dim t_start As Long
        Dim t_end As Long
        Setup.Data_Rd_Successful = False
        t_start = Now.Ticks
        While Setup.Data_Rd_Successful = False
            Application.DoEvents()
            t_end = Now.Ticks
            If (0.0001 * (Math.Abs(t_end - t_start))) > Setup.LoopTimeExitConfig Then
                Setup.Data_Rd_Successful = True
            End If
        End While
    End Sub

    ''' <summary>
    ''' Recreates the output file and appends one label per device whose vendor ID is VID_OLD or
    ''' VID_NEW, whose product ID is PID, and whose product name equals user_defined_model. The
    ''' caller upper-cases the model, but the product name is compared as reported. When nothing
    ''' matches, the file is left empty.
    ''' </summary>
    Private Sub AutoModeDisplayDevices(ByVal user_defined_model As String)
        Dim i As Integer
        Dim HIDName As New String(" ", 64)
        Dim SerialNum As New String(" ", 64)

        Dim local_usb_model_sn As String

        Me.Visible = False
        Setup.FileName = Setup.write_file_name
        Setup.FileNamePath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x" & "\" & Setup.FileName
        Call CloseTxt(Setup.FileName)
        If My.Computer.FileSystem.FileExists(Setup.FileNamePath) = True Then My.Computer.FileSystem.DeleteFile(Setup.FileNamePath)

        If Not My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x") Then
            IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x")
        End If

        FileOpen(7, Setup.FileNamePath, OpenMode.Append)

        For i = 0 To hidGetItemCount() - 1
            Setup.DeviceHandle = hidGetItem(i)
            Call hidGetProductName(Setup.DeviceHandle, HIDName, 64)
            Call hidGetSerialNumber(Setup.DeviceHandle, SerialNum, 64)

            If ((hidGetVendorID(Setup.DeviceHandle) = Setup.VID_OLD) Or (hidGetVendorID(Setup.DeviceHandle) = Setup.VID_NEW)) And (hidGetProductID(Setup.DeviceHandle) = Setup.PID) Then
                Me.Label2.Visible = True
                Me.Label3.Visible = True

                Me.Label2.Text = HIDName
                Me.Label3.Text = SerialNum
                If (Me.Label3.Text = "") Then
                    local_usb_model_sn = Trim(Me.Label2.Text)
                Else
                    local_usb_model_sn = Trim(Me.Label2.Text & " (S/N: " & Me.Label3.Text & ")")
                End If
                Me.Label2.Visible = False
                Me.Label3.Visible = False

                If ((Me.Label2.Text = user_defined_model) And (Len(Me.Label2.Text) = Len(user_defined_model))) Then
                    PrintLine(7, local_usb_model_sn)
                End If
            End If
        Next

        FileClose(7)
    End Sub

    ''' <summary>
    ''' One handler serves both radio buttons, so the button caption follows whichever is checked.
    ''' </summary>
    Private Sub Simulation_RB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Simulation_RB.CheckedChanged, Actual_Btn.CheckedChanged
        If (Simulation_RB.Checked = True) Then
            Ok_Btn.Text = "Simulate"
        Else
            Ok_Btn.Text = "Connect"
        End If
    End Sub

    ''' <summary>
    ''' In this form, ConnectToHID is called only in automation mode, so only that mode disconnects
    ''' here.
    ''' </summary>
    Private Sub Connect_To_U1810x_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Setup.AutoMode = True Then Call DisconnectFromHID()
    End Sub
End Class
