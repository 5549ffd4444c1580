Module Setup
    Public Const BufferInSize As Integer = 64
    Public Const BufferOutSize As Integer = 64
    Public Const EEPROM_size As Integer = &H2000
    ''' <summary>
    ''' Index 0 holds the report ID and 1 to 64 hold the payload, because VB array bounds are
    ''' inclusive and this gives 65 bytes.
    ''' </summary>
    Public BufferIn(BufferInSize) As Byte
    Public BufferOut(BufferOutSize) As Byte
    ''' <summary>
    ''' Each value is converted from hex once at module load, e.g. "2A8D" becomes 10893.
    ''' </summary>
    Public VID_OLD As Integer = Hex2Dec("957")
    Public VID_NEW As Integer = Hex2Dec("2A8D")
    Public PID As Integer = Hex2Dec("A018")
    Public DeviceHandle As Integer
    Public DeviceHandleBackup As Integer
    Public HID_select As Boolean
    Public AutoMode As Boolean
    Public Data_Rd_Successful As Boolean
    Public scpi_cmd As String
    Public Command_Input As String
    Public Const write_file_name As String = "QueryData.txt"
    Public Const log_file_name As String = "Log.txt"
    Public query_stat As Boolean
    Public Const LoopTimeExitConfig As Long = 300
    Public Data_Array As String
    Public AutoMode_HID As String
    Public HID_selection As String
    Public BL_PID As Integer
    Public FileName As String
    Public FileNamePath As String
    Public Abort_stat As Boolean
    Public EEPROM_Data() As String
    Public found_device As Boolean
    Public ASCII_stat As Boolean
    Public timer_mode As Boolean = False
    Public Simulation As Boolean
    Public Lost_Connection_SN As String
    Public Swap_SN As String
    Public Sub Write_uController(ByVal scpi_input As String)

        Dim input_byte As String
        Dim i As Integer  'ByVal for input SCPI string and i as index
        Dim Input_length As Integer

        Input_length = Len(scpi_input)    'To measure the input string length
        
        BufferOut(0) = 0                    'The first byte is report ID=0
        i = 1
        Do

            input_byte = Mid(scpi_input, i, 1)      'Byte by byte data
            ' Only the first 64 characters are sent, and the zero fill stops bytes from an
            ' earlier, longer command from staying in the report.
            If i < Input_length + 1 Then
                BufferOut(i) = Asc(input_byte)      'Load the input string into the byte array
            Else
                BufferOut(i) = 0                    'Clear the rest of byte to zero
            End If
            i = i + 1
        Loop While i <= BufferOutSize   'End of array (BufferOut is 0 to 64)

        hidWrite(DeviceHandle, BufferOut(0))

    End Sub    'This is the lowest level function to write to uController for all other Write_uController subprogram

    ''' <summary>
    ''' Invalid characters are dropped before parsing, so "0x1F" parses as "01F" and gives 31. An
    ''' input with no hex digits left throws a FormatException, and more than 16 digits overflows
    ''' Long.
    ''' </summary>
    Public Function Hex2Dec(ByVal InputHex As String) As Long

        Dim HexCheckResult As String
        HexCheckResult = HexCheck(InputHex)         'Call HexCheck function to clean the input string before processing
        Hex2Dec = Long.Parse(HexCheckResult, Globalization.NumberStyles.AllowHexSpecifier)
        'End of conversion

    End Function   'Convert hex digit into decimal digit

    Public HexCheckErr As Integer
    Public Function HexCheck(ByVal InputHex As String) As String

        ' The error count is a shared field that each call resets, so read it straight after the
        ' call.
        HexCheckErr = 0                 'Clear HexCheckErr numbers

        Dim InputHexTemp As String
        Dim HexBuf As String
        InputHexTemp = ""

        Dim LenInputHex, i As Integer
        LenInputHex = Len(InputHex)

        For i = 1 To LenInputHex
            HexBuf = UCase(Mid(InputHex, i, 1))
            If IsNumeric(HexBuf) Then   'Different conditional loop to eliminate invalid digit and character
                InputHexTemp = InputHexTemp + HexBuf
            ElseIf HexBuf = "A" Or HexBuf = "B" Or HexBuf = "C" Or HexBuf = "D" Or HexBuf = "E" Or HexBuf = "F" Then
                InputHexTemp = InputHexTemp + HexBuf
            Else
                HexCheckErr = HexCheckErr + 1
            End If
        Next i

        HexCheck = Trim(InputHexTemp)    'Trim away unwanted blank
        'End of conversion

    End Function   'To remove invalid character from the input hex string and trim away unwanted blank

    Public DecCheckErr As Integer
    ''' <summary>
    ''' Sign and decimal characters are dropped along with letters, e.g. "12a3" gives "123" with
    ''' DecCheckErr = 1.
    ''' </summary>
    Public Function DecCheck(ByVal InputDec As String) As String

        DecCheckErr = 0      'Clear DecCheckErr numbers

        Dim InputDecTemp As String
        Dim DecBuf As String
        InputDecTemp = ""

        Dim LenInputDec, i As Integer
        LenInputDec = Len(InputDec)

        For i = 1 To LenInputDec
            DecBuf = Mid(InputDec, i, 1)
            If IsNumeric(DecBuf) Then   'Different conditional loop to eliminate invalid digit and character
                InputDecTemp = InputDecTemp + DecBuf
            Else
                DecCheckErr = DecCheckErr + 1
            End If
        Next i

        DecCheck = Trim(InputDecTemp)    'Trim away unwanted blank
        'End of conversion

    End Function    'To remove invalid character from the input decimal string and trim away unwanted blank

    ''' <summary>
    ''' The name must match exactly, without ".exe", and every matching process is killed.
    ''' </summary>
    Public Sub CloseApp(ByVal strApplicationTitle As String)

        For Each clsProcess As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses
            If clsProcess.ProcessName = strApplicationTitle Then
                clsProcess.Kill()
            End If
        Next

    End Sub      'To kill process by App name

    Public Sub CloseTxt(ByVal strFileTitle As String)

        For Each clsProcess As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses
            ' InStr returns a position, so any nonzero value counts as a match, and an empty title
            ' matches every Notepad window that has a title.
            If clsProcess.ProcessName = "notepad" AndAlso InStr(clsProcess.MainWindowTitle, strFileTitle) Then
                clsProcess.Kill()
            End If
        Next

    End Sub 'To kill notepad.exe process

    ''' <summary>
    ''' There are 10,000,000 ticks per second. DoEvents lets other UI events run during the busy
    ''' wait, and zero or a negative value returns at once.
    ''' </summary>
    Public Sub Wait(ByVal wait_seconds As Long)

        Dim Start, Finish As Double
        Start = Now.Ticks
        Finish = Now.Ticks

        Do While ((0.0000001 * (Finish - Start)) < wait_seconds)
            System.Windows.Forms.Application.DoEvents()            '1 sec = 10,000,000 ticks
            Finish = Now.Ticks
        Loop
    End Sub         'This subroutine will wait until the period expires

    Public Sub Wait_ms(ByVal wait_ms As Long)

        Dim Start, Finish As Long
        Start = Now.Ticks
        Finish = Now.Ticks

        ' Multiplying ticks by 0.0001 gives milliseconds, so 250 ms is 2,500,000 ticks.
        Do While 0.0001 * (Finish - Start) < wait_ms
            System.Windows.Forms.Application.DoEvents()            '1 sec = 10,000,000 ticks
            Finish = Now.Ticks
        Loop
    End Sub

    ''' <summary>
    ''' This keeps the last 2*num_byte characters or pads zeros on the left, e.g. ("1A2B3",2) gives
    ''' "A2B3" and ("F",2) gives "000F".
    ''' </summary>
    Public Function hexstr_last_n_byte(ByVal InputHex As String, ByVal num_byte As Integer) As String

        Dim InputHexTemp As String
        InputHexTemp = InputHex

        InputHexTemp = StrReverse(InputHexTemp)

        If Len(InputHexTemp) >= 2 * num_byte Then
            InputHexTemp = Mid(InputHexTemp, 1, 2 * num_byte)
        Else
            InputHexTemp = InputHexTemp + StrDup(2 * num_byte - Len(InputHexTemp), "0")
        End If

        hexstr_last_n_byte = StrReverse(InputHexTemp)

    End Function

End Module
