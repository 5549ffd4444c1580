''' <summary>
''' Reads and clears stored cycle counters on up to four matching HID devices, showing each device
''' in its own group box with a six-row list. On load it enumerates devices through HIDDLLInterface
''' and keeps those whose vendor ID, product ID and product name match. For each kept device it
''' sends two ALLCYCLE queries through Setup.Write_uController and fills the next free slot in
''' order. Every query waits in Wait_For_Result until Setup.Data_Rd_Successful turns True or a
''' timeout blanks Setup.Data_Array, and every reply is read from that shared field. The eight
''' button handlers confirm, send a MEMCLC command to the device whose rebuilt caption equals the
''' group box text, append that command to a log file, then re-read both counters and rebuild that
''' box's list. Loading sets U1816x_SFP.IgnoreInterupt to 1, and closing sets it back to 0 and
''' refreshes the owner form.
''' </summary>
Public Class CycleCount


    ''' <summary>
    ''' Number of matching devices given a slot so far during load. It picks the group box (0 to 3),
    ''' and once it reaches 4 no further device is queried.
    ''' </summary>
    Public counter As Integer = 0
    ''' <summary>
    ''' Raw comma-separated replies to the two ALLCYCLE queries. The button handlers overwrite them
    ''' on every refresh.
    ''' </summary>
    Private CycleCount1 As String
    Private CycleCount2 As String
    ''' <summary>
    ''' Split replies used by the button handlers. The load handler declares local arrays with the
    ''' same names, so load never writes these fields.
    ''' </summary>
    Private CycleCountSW1() As String
    Private CycleCountSW2() As String
    ''' <summary>
    ''' Six rows rebuilt before every fill, one per index 1 to 6. Each is a new object, so a row
    ''' added to one list is not reused in another.
    ''' </summary>
    Private item11 As ListViewItem
    Private item12 As ListViewItem
    Private item13 As ListViewItem
    Private item14 As ListViewItem
    Private item15 As ListViewItem
    Private item16 As ListViewItem
    ''' <summary>
    ''' ReadCycleCount sets this to 1 only when it sent its query to a matching device, and resets
    ''' it to 0 at the start of every call. After two calls in a row it therefore reflects only the
    ''' second.
    ''' </summary>
    Private Found As Integer

    ''' <summary>
    ''' Runs once when the form opens. It walks every HID device, asks each qualifying one for both
    ''' counter sets, and places the results into slots 1 to 4 in enumeration order, growing the
    ''' form for each filled slot.
    ''' </summary>
    Private Sub CycleCount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Item As Integer

        Dim DeviceItem As String
        Dim ProductName As String
        Dim SerialNumber As String

        ' The 64-space strings are the buffers the DLL writes the product name and serial into,
        ' matching the length 64 passed alongside them.
        ProductName = New String(" ", 64)
        SerialNumber = New String(" ", 64)

        Setup.HID_select = False

        ' Held at 1 for as long as this form is open. FormClosed puts it back to 0.
        U1816x_SFP.IgnoreInterupt = 1

        ' counter starts at 0 whether or not any device is present, so an empty device list leaves
        ' every group box hidden.
        If HIDDLLInterface.hidGetItemCount = 0 Then
            counter = 0
        Else
            counter = 0
            For Item = 0 To HIDDLLInterface.hidGetItemCount - 1
                ' Setup.DeviceHandle is shared state: Write_uController and the read that follows
                ' act on whichever handle was stored here last.
                Setup.DeviceHandle = HIDDLLInterface.hidGetItem(Item)
                HIDDLLInterface.hidGetProductName(Setup.DeviceHandle, ProductName, 64)
                HIDDLLInterface.hidGetSerialNumber(Setup.DeviceHandle, SerialNumber, 64)

                ' A device goes on only if its vendor ID equals Setup.VID_OLD or Setup.VID_NEW and
                ' its product ID equals Setup.PID. VB's Or and And do not short-circuit, so the
                ' vendor ID is fetched twice.
                If (HIDDLLInterface.hidGetVendorID(Setup.DeviceHandle) = Setup.VID_OLD Or HIDDLLInterface.hidGetVendorID(Setup.DeviceHandle) = Setup.VID_NEW) And HIDDLLInterface.hidGetProductID(Setup.DeviceHandle) = Setup.PID Then
                    ' The labels serve as scratch text for building the caption and testing the
                    ' name. They are shown only while they hold the values and hidden again right
                    ' after.
                    LabelPN.Visible = True
                    LabelSN.Visible = True

                    LabelPN.Text = ProductName
                    LabelSN.Text = SerialNumber

                    ' With no serial the caption is the product name alone. Otherwise name U1816A
                    ' with serial 123 gives "U1816A (S/N: 123)". EraseCycleCount and
                    ' ReadCycleCount rebuild the caption the same way and match on it, so the
                    ' format must stay identical in all three places.
                    If LabelSN.Text = "" Then
                        DeviceItem = Trim(LabelPN.Text)
                    Else
                        DeviceItem = Trim(LabelPN.Text & " (S/N: " & LabelSN.Text & ")")
                    End If

                    LabelPN.Visible = False
                    LabelSN.Visible = False

                    ' Only these five product names get a slot, and only while fewer than four
                    ' slots are used. Later matching devices are skipped without being queried.
                    If (LabelPN.Text = "U1816A" Or LabelPN.Text = "U1816C" Or LabelPN.Text = "U1816E" Or LabelPN.Text = "U1816F" Or LabelPN.Text = "U1816CS40") And counter < 4 Then

                        ' Read notification is switched on for this handle before any command is
                        ' written, as in the other two device loops.
                        HIDDLLInterface.hidSetReadNotify(Setup.DeviceHandle, True)

                        ' The two queries run strictly one after the other, each followed by its
                        ' own wait. Both replies land in the single Setup.Data_Array, so the first
                        ' must be copied out before the second is sent.
                        Call Setup.Write_uController("SYST:ALLCYCLE 1?")
                        Wait_For_Result()
                        CycleCount1 = Setup.Data_Array
                        Dim CycleCountSW1() As String = CycleCount1.Split(",")

                        Call Setup.Write_uController("SYST:ALLCYCLE 2?")
                        Wait_For_Result()
                        CycleCount2 = Setup.Data_Array
                        Dim CycleCountSW2() As String = CycleCount2.Split(",")


                        ' A timed-out reply is empty, and splitting it gives one element. Both
                        ' replies must therefore have exactly six fields, e.g. "5,0,12,3,9,1",
                        ' before any row is built. Otherwise this slot's group box stays hidden.
                        If CycleCountSW1.Count = 6 And CycleCountSW2.Count = 6 Then


                            ' Each row has an empty first column, then the index 1 to 6, then
                            ' field n of the first reply and field n of the second.
                            item11 = New ListViewItem(New String() {"", "1", CycleCountSW1(0), CycleCountSW2(0)})
                            item12 = New ListViewItem(New String() {"", "2", CycleCountSW1(1), CycleCountSW2(1)})
                            item13 = New ListViewItem(New String() {"", "3", CycleCountSW1(2), CycleCountSW2(2)})
                            item14 = New ListViewItem(New String() {"", "4", CycleCountSW1(3), CycleCountSW2(3)})
                            item15 = New ListViewItem(New String() {"", "5", CycleCountSW1(4), CycleCountSW2(4)})
                            item16 = New ListViewItem(New String() {"", "6", CycleCountSW1(5), CycleCountSW2(5)})

                            ' counter selects the box and list. The form height is set, not added
                            ' to, giving 242, 435, 632 or 831 pixels for one to four slots.
                            Select Case counter
                                Case 0
                                    GroupBox1.Visible = True
                                    GroupBox1.Text = DeviceItem
                                    ListView1.Items.Add(item11)
                                    ListView1.Items.Add(item12)
                                    ListView1.Items.Add(item13)
                                    ListView1.Items.Add(item14)
                                    ListView1.Items.Add(item15)
                                    ListView1.Items.Add(item16)

                                    Me.Size = New Size(Me.Size.Width, 242)

                                Case 1
                                    GroupBox2.Visible = True
                                    GroupBox2.Text = DeviceItem
                                    ListView2.Items.Add(item11)
                                    ListView2.Items.Add(item12)
                                    ListView2.Items.Add(item13)
                                    ListView2.Items.Add(item14)
                                    ListView2.Items.Add(item15)
                                    ListView2.Items.Add(item16)

                                    Me.Size = New Size(Me.Size.Width, 435)

                                Case 2
                                    GroupBox3.Visible = True
                                    GroupBox3.Text = DeviceItem
                                    ListView3.Items.Add(item11)
                                    ListView3.Items.Add(item12)
                                    ListView3.Items.Add(item13)
                                    ListView3.Items.Add(item14)
                                    ListView3.Items.Add(item15)
                                    ListView3.Items.Add(item16)

                                    Me.Size = New Size(Me.Size.Width, 632)

                                Case 3
                                    GroupBox4.Visible = True
                                    GroupBox4.Text = DeviceItem
                                    ListView4.Items.Add(item11)
                                    ListView4.Items.Add(item12)
                                    ListView4.Items.Add(item13)
                                    ListView4.Items.Add(item14)
                                    ListView4.Items.Add(item15)
                                    ListView4.Items.Add(item16)

                                    Me.Size = New Size(Me.Size.Width, 831)


                            End Select


                        End If

                        ' counter advances even when the six-field check failed. A device with a
                        ' bad reply therefore uses up one of the four slots and leaves it hidden,
                        ' and the next device goes to the following slot.
                        counter = counter + 1
                    End If

                End If

            Next


        End If
    End Sub

    ''' <summary>
    ''' Blocks the caller until a reply is flagged or the time limit passes. It calls DoEvents on
    ''' each pass, so window messages, including clicks, are processed while it waits.
    ''' </summary>
    Private Sub Wait_For_Result()
        Dim start, endStamp As Long
        Dim elapsed As Double


        ' Clearing the flag first means only a reply or timeout arriving after this point can end
        ' the loop.
        Setup.Data_Rd_Successful = False
        ' DateTime ticks are 100 ns units, so they give a fine-grained start stamp.
        start = Now.Ticks
        ' The loop ends only once Setup.Data_Rd_Successful becomes True, either through code run
        ' during DoEvents or through the timeout branch below.
        Do Until Setup.Data_Rd_Successful = True
            Application.DoEvents()
            endStamp = Now.Ticks
            ' 100 × 0.000001 = 0.0001 ms per tick, so 3,000,000 ticks → 300 ms. Math.Abs keeps the
            ' value positive if the clock steps backwards.
            elapsed = 100 * 0.000001 * Math.Abs(endStamp - start)  'Convert ticks to ms
            ' LoopTimeExitConfig is compared in the same millisecond units as elapsed.
            If elapsed > LoopTimeExitConfig Then    'Timeout at 300ms
                ' A timeout sets the same flag as a reply and leaves Setup.Data_Array empty, so
                ' no earlier reply is taken for this one.
                Setup.Data_Rd_Successful = True
                Setup.Data_Array = ""

            End If


        Loop

    End Sub

    ''' <summary>
    ''' Walks all HID devices and finds the one whose rebuilt caption equals serialNo. It sends that
    ''' device command and waits for the reply without reading it. If no device matches, nothing is
    ''' sent and no error is raised.
    ''' </summary>
    Private Sub EraseCycleCount(ByVal serialNo As String, ByVal command As String)
        Dim Item As Integer
        Dim DeviceItem As String
        Dim ProductName As String
        Dim SerialNumber As String

        ProductName = New String(" ", 64)
        SerialNumber = New String(" ", 64)

        ' With no devices attached, the routine does nothing, not even touch the labels.
        If HIDDLLInterface.hidGetItemCount <> 0 Then

            For Item = 0 To HIDDLLInterface.hidGetItemCount - 1
                ' Setup.DeviceHandle is left on the last device visited. After an early exit this
                ' is the matched device.
                Setup.DeviceHandle = HIDDLLInterface.hidGetItem(Item)
                HIDDLLInterface.hidGetProductName(Setup.DeviceHandle, ProductName, 64)
                HIDDLLInterface.hidGetSerialNumber(Setup.DeviceHandle, SerialNumber, 64)

                ' Unlike the load handler, the labels are filled before the vendor test. They are
                ' hidden again after the loop.
                LabelPN.Visible = True
                LabelSN.Visible = True

                LabelPN.Text = ProductName
                LabelSN.Text = SerialNumber

                If (HIDDLLInterface.hidGetVendorID(Setup.DeviceHandle) = Setup.VID_OLD Or HIDDLLInterface.hidGetVendorID(Setup.DeviceHandle) = Setup.VID_NEW) And HIDDLLInterface.hidGetProductID(Setup.DeviceHandle) = Setup.PID Then
                    If (LabelPN.Text = "U1816A" Or LabelPN.Text = "U1816C" Or LabelPN.Text = "U1816E" Or LabelPN.Text = "U1816F" Or LabelPN.Text = "U1816CS40") Then

                        ' The caption is rebuilt exactly as in CycleCount_Load so that it can be
                        ' compared with a group box text set there.
                        If LabelSN.Text = "" Then
                            DeviceItem = Trim(LabelPN.Text)
                        Else
                            DeviceItem = Trim(LabelPN.Text & " (S/N: " & LabelSN.Text & ")")
                        End If

                        ' InStr returns the 1-based position or 0, and 0 equals False, so this
                        ' passes when DeviceItem occurs in serialNo. With equal lengths the only
                        ' possible position is 1, which makes the pair an exact match. E.g.
                        ' "U1816A" inside "U1816A (S/N: 7)" passes InStr but fails the length
                        ' test. An empty serialNo finds nothing.
                        If InStr(serialNo, DeviceItem) <> False Then
                            If Len(serialNo) = Len(DeviceItem) Then

                                ' Read notification is switched on for this handle before the
                                ' command is written, as on load.
                                HIDDLLInterface.hidSetReadNotify(Setup.DeviceHandle, True)

                                Call Setup.Write_uController(command)
                                Wait_For_Result()
                                ' The search stops at the first match. If two devices share a
                                ' caption, only the first in enumeration order gets the command.
                                Exit For
                            End If

                        End If

                        LabelPN.Visible = False
                        LabelSN.Visible = False

                    End If

                End If

            Next
            ' The labels are hidden again here because the loop may have left them visible after
            ' an early exit or a non-matching device.
            LabelPN.Visible = False
            LabelSN.Visible = False
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Uses the same search as EraseCycleCount, but sets Found on a match and returns
    ''' Setup.Data_Array. With no match it returns Setup.Data_Array as the last exchange left it, so
    ''' callers must check Found rather than the text.
    ''' </summary>
    Private Function ReadCycleCount(ByVal serialNo As String, ByVal Command As String) As String
        Dim Item As Integer
        Dim DeviceItem As String
        Dim ProductName As String
        Dim SerialNumber As String

        ProductName = New String(" ", 64)
        SerialNumber = New String(" ", 64)
        ' Found is cleared on every call, so a stale 1 from an earlier read cannot survive a
        ' failed search.
        Found = 0

        If HIDDLLInterface.hidGetItemCount <> 0 Then

            For Item = 0 To HIDDLLInterface.hidGetItemCount - 1
                Setup.DeviceHandle = HIDDLLInterface.hidGetItem(Item)
                HIDDLLInterface.hidGetProductName(Setup.DeviceHandle, ProductName, 64)
                HIDDLLInterface.hidGetSerialNumber(Setup.DeviceHandle, SerialNumber, 64)

                LabelPN.Visible = True
                LabelSN.Visible = True

                LabelPN.Text = ProductName
                LabelSN.Text = SerialNumber

                If (HIDDLLInterface.hidGetVendorID(Setup.DeviceHandle) = Setup.VID_OLD Or HIDDLLInterface.hidGetVendorID(Setup.DeviceHandle) = Setup.VID_NEW) And HIDDLLInterface.hidGetProductID(Setup.DeviceHandle) = Setup.PID Then
                    If (LabelPN.Text = "U1816A" Or LabelPN.Text = "U1816C" Or LabelPN.Text = "U1816E" Or LabelPN.Text = "U1816F" Or LabelPN.Text = "U1816CS40") Then

                        If LabelSN.Text = "" Then
                            DeviceItem = Trim(LabelPN.Text)
                        Else
                            DeviceItem = Trim(LabelPN.Text & " (S/N: " & LabelSN.Text & ")")
                        End If

                        ' Same exact-match test as in EraseCycleCount: the substring test plus
                        ' equal length.
                        If InStr(serialNo, DeviceItem) <> False Then
                            If Len(serialNo) = Len(DeviceItem) Then

                                HIDDLLInterface.hidSetReadNotify(Setup.DeviceHandle, True)

                                Call Setup.Write_uController(Command)
                                Wait_For_Result()
                                ' Found is set only after the command was sent and the wait
                                ' finished. A timeout still counts as found, with an empty reply.
                                Found = 1
                                Exit For
                            End If

                        End If

                        LabelPN.Visible = False
                        LabelSN.Visible = False

                    End If

                End If

            Next
            LabelPN.Visible = False
            LabelSN.Visible = False
        End If
        ' This is the reply text, or an empty string after a timeout, or leftover text when
        ' nothing matched.
        Return (Setup.Data_Array)
    End Function


    ''' <summary>
    ''' Clears and re-reads the first counter set of the device in slot 1. The other seven handlers
    ''' follow the same steps with their own group box, list and MEMCLC number.
    ''' </summary>
    Private Sub SN1SW1_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SN1SW1_Btn.Click
        Dim resp As DialogResult

        ' Button2 (No) is the default, so pressing Enter does not erase.
        resp = MessageBox.Show("Erase the cycle count permanently?", "Clear Cycle Count", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If resp = DialogResult.Yes Then

            ' Disabling the form keeps further clicks out while Wait_For_Result runs DoEvents, so
            ' a second erase cannot start mid-exchange.
            Me.Enabled = False

            ' The group box caption is the device key. A slot never filled has an empty caption
            ' and matches no device.
            Call EraseCycleCount(GroupBox1.Text, "SYST:MEMCLC 1")

            ' Setup.CloseTxt is called with the log name before file number 5 opens that file for
            ' append.
            Setup.CloseTxt("DriverCallLog.txt")
            ' The log folder is created when missing. CreateDirectory does nothing if the folder
            ' already exists.
            If My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x") = False Then
                Call IO.Directory.CreateDirectory((Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x"))
            End If

            ' Appends one line such as "HID U1816A (S/N: 7),SYST:MEMCLC 1". It is written even
            ' when no device matched the caption.
            FileOpen(5, Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x" & "\" & "DriverCallLog.txt", OpenMode.Append)
            PrintLine(5, "HID " & GroupBox1.Text & "," & "SYST:MEMCLC 1")
            FileClose(5)

            ' Both counter sets are re-read, not only the one cleared, so both columns of the list
            ' reflect the device after the erase.
            CycleCount1 = ReadCycleCount(GroupBox1.Text, "SYST:ALLCYCLE 1?")
            CycleCount2 = ReadCycleCount(GroupBox1.Text, "SYST:ALLCYCLE 2?")

            ' Found comes from the second read only. If the device vanished between the two reads,
            ' this branch reports it disconnected.
            If Found = 1 Then


                ' VB treats a String compared with Nothing as equal when the string is empty. This
                ' therefore also catches the empty text a timeout leaves in either reply.
                If Not (CycleCount1 = Nothing Or CycleCount2 = Nothing) Then


                    CycleCountSW1 = CycleCount1.Split(",")
                    CycleCountSW2 = CycleCount2.Split(",")

                    ' Unless both replies have six fields, the list keeps its old rows unchanged.
                    If CycleCountSW1.Count = 6 And CycleCountSW2.Count = 6 Then

                        item11 = New ListViewItem(New String() {"", "1", CycleCountSW1(0), CycleCountSW2(0)})
                        item12 = New ListViewItem(New String() {"", "2", CycleCountSW1(1), CycleCountSW2(1)})
                        item13 = New ListViewItem(New String() {"", "3", CycleCountSW1(2), CycleCountSW2(2)})
                        item14 = New ListViewItem(New String() {"", "4", CycleCountSW1(3), CycleCountSW2(3)})
                        item15 = New ListViewItem(New String() {"", "5", CycleCountSW1(4), CycleCountSW2(4)})
                        item16 = New ListViewItem(New String() {"", "6", CycleCountSW1(5), CycleCountSW2(5)})

                        ' The list is cleared first so that the six new rows replace the old ones
                        ' rather than following them.
                        ListView1.Items.Clear()

                        ListView1.Items.Add(item11)
                        ListView1.Items.Add(item12)
                        ListView1.Items.Add(item13)
                        ListView1.Items.Add(item14)
                        ListView1.Items.Add(item15)
                        ListView1.Items.Add(item16)


                    End If
                End If

            Else
                ' The message is shown only for a slot that once held a device. An empty caption
                ' fails silently.
                If GroupBox1.Text <> "" Then
                    MessageBox.Show(GroupBox1.Text & " has been disconnected ....")
                End If
            End If
            ' The form is re-enabled on every path inside the Yes branch. Answering No never
            ' disables it.
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same steps as SN1SW1_Btn_Click, targeting the slot-1 device but sending MEMCLC 2. Both
    ''' columns are still refreshed afterwards.
    ''' </summary>
    Private Sub SN1SW2_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SN1SW2_Btn.Click
        Dim resp As DialogResult

        resp = MessageBox.Show("Erase the cycle count permanently?", "Clear Cycle Count", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If resp = DialogResult.Yes Then


            Me.Enabled = False
            ' The caption of GroupBox1 again selects the device, so both buttons of a slot act on
            ' the same device.
            Call EraseCycleCount(GroupBox1.Text, "SYST:MEMCLC 2")

            Setup.CloseTxt("DriverCallLog.txt")
            If My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x") = False Then
                Call IO.Directory.CreateDirectory((Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x"))
            End If

            FileOpen(5, Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x" & "\" & "DriverCallLog.txt", OpenMode.Append)
            ' The logged command text must match the one sent to EraseCycleCount two lines above
            ' so the log reflects what was written.
            PrintLine(5, "HID " & GroupBox1.Text & "," & "SYST:MEMCLC 2")
            FileClose(5)

            CycleCount1 = ReadCycleCount(GroupBox1.Text, "SYST:ALLCYCLE 1?")
            CycleCount2 = ReadCycleCount(GroupBox1.Text, "SYST:ALLCYCLE 2?")

            If Found = 1 Then

                If Not (CycleCount1 = Nothing Or CycleCount2 = Nothing) Then

                    CycleCountSW1 = CycleCount1.Split(",")
                    CycleCountSW2 = CycleCount2.Split(",")

                    If CycleCountSW1.Count = 6 And CycleCountSW2.Count = 6 Then

                        item11 = New ListViewItem(New String() {"", "1", CycleCountSW1(0), CycleCountSW2(0)})
                        item12 = New ListViewItem(New String() {"", "2", CycleCountSW1(1), CycleCountSW2(1)})
                        item13 = New ListViewItem(New String() {"", "3", CycleCountSW1(2), CycleCountSW2(2)})
                        item14 = New ListViewItem(New String() {"", "4", CycleCountSW1(3), CycleCountSW2(3)})
                        item15 = New ListViewItem(New String() {"", "5", CycleCountSW1(4), CycleCountSW2(4)})
                        item16 = New ListViewItem(New String() {"", "6", CycleCountSW1(5), CycleCountSW2(5)})


                        ListView1.Items.Clear()

                        ListView1.Items.Add(item11)
                        ListView1.Items.Add(item12)
                        ListView1.Items.Add(item13)
                        ListView1.Items.Add(item14)
                        ListView1.Items.Add(item15)
                        ListView1.Items.Add(item16)


                    End If
                End If

            Else
                If GroupBox1.Text <> "" Then
                    MessageBox.Show(GroupBox1.Text & " has been disconnected ....")
                End If
            End If
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Slot-2 version of the erase, using GroupBox2 and ListView2 and sending MEMCLC 1.
    ''' </summary>
    Private Sub SN2SW1_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SN2SW1_Btn.Click
        Dim resp As DialogResult

        resp = MessageBox.Show("Erase the cycle count permanently?", "Clear Cycle Count", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If resp = DialogResult.Yes Then


            Me.Enabled = False

            ' If slot 2 was never filled, its caption is empty, no command is sent and no message
            ' appears.
            Call EraseCycleCount(GroupBox2.Text, "SYST:MEMCLC 1")

            Setup.CloseTxt("DriverCallLog.txt")
            If My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x") = False Then
                Call IO.Directory.CreateDirectory((Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x"))
            End If

            FileOpen(5, Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x" & "\" & "DriverCallLog.txt", OpenMode.Append)
            PrintLine(5, "HID " & GroupBox2.Text & "," & "SYST:MEMCLC 1")
            FileClose(5)

            CycleCount1 = ReadCycleCount(GroupBox2.Text, "SYST:ALLCYCLE 1?")
            CycleCount2 = ReadCycleCount(GroupBox2.Text, "SYST:ALLCYCLE 2?")

            ' Found again reflects only the second ReadCycleCount call.
            If Found = 1 Then

                If Not (CycleCount1 = Nothing Or CycleCount2 = Nothing) Then

                    CycleCountSW1 = CycleCount1.Split(",")
                    CycleCountSW2 = CycleCount2.Split(",")
                    If CycleCountSW1.Count = 6 And CycleCountSW2.Count = 6 Then
                        item11 = New ListViewItem(New String() {"", "1", CycleCountSW1(0), CycleCountSW2(0)})
                        item12 = New ListViewItem(New String() {"", "2", CycleCountSW1(1), CycleCountSW2(1)})
                        item13 = New ListViewItem(New String() {"", "3", CycleCountSW1(2), CycleCountSW2(2)})
                        item14 = New ListViewItem(New String() {"", "4", CycleCountSW1(3), CycleCountSW2(3)})
                        item15 = New ListViewItem(New String() {"", "5", CycleCountSW1(4), CycleCountSW2(4)})
                        item16 = New ListViewItem(New String() {"", "6", CycleCountSW1(5), CycleCountSW2(5)})


                        ' Only ListView2 is rebuilt. The other slots keep what load or earlier
                        ' clicks put there.
                        ListView2.Items.Clear()

                        ListView2.Items.Add(item11)
                        ListView2.Items.Add(item12)
                        ListView2.Items.Add(item13)
                        ListView2.Items.Add(item14)
                        ListView2.Items.Add(item15)
                        ListView2.Items.Add(item16)

                    End If
                End If

            Else
                If GroupBox2.Text <> "" Then
                    MessageBox.Show(GroupBox2.Text & " has been disconnected ....")
                End If
            End If
            Me.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Slot-2 version sending MEMCLC 2, with the same confirm, log, re-read and rebuild order.
    ''' </summary>
    Private Sub SN2SW2_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SN2SW2_Btn.Click
        Dim resp As DialogResult

        resp = MessageBox.Show("Erase the cycle count permanently?", "Clear Cycle Count", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If resp = DialogResult.Yes Then


            Me.Enabled = False
            Call EraseCycleCount(GroupBox2.Text, "SYST:MEMCLC 2")

            Setup.CloseTxt("DriverCallLog.txt")
            If My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x") = False Then
                Call IO.Directory.CreateDirectory((Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x"))
            End If

            FileOpen(5, Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x" & "\" & "DriverCallLog.txt", OpenMode.Append)
            PrintLine(5, "HID " & GroupBox2.Text & "," & "SYST:MEMCLC 2")
            FileClose(5)

            CycleCount1 = ReadCycleCount(GroupBox2.Text, "SYST:ALLCYCLE 1?")
            ' Each read does its own device search, so two more full enumerations happen after the
            ' erase.
            CycleCount2 = ReadCycleCount(GroupBox2.Text, "SYST:ALLCYCLE 2?")

            If Found = 1 Then

                If Not (CycleCount1 = Nothing Or CycleCount2 = Nothing) Then

                    CycleCountSW1 = CycleCount1.Split(",")
                    CycleCountSW2 = CycleCount2.Split(",")

                    If CycleCountSW1.Count = 6 And CycleCountSW2.Count = 6 Then
                        item11 = New ListViewItem(New String() {"", "1", CycleCountSW1(0), CycleCountSW2(0)})
                        item12 = New ListViewItem(New String() {"", "2", CycleCountSW1(1), CycleCountSW2(1)})
                        item13 = New ListViewItem(New String() {"", "3", CycleCountSW1(2), CycleCountSW2(2)})
                        item14 = New ListViewItem(New String() {"", "4", CycleCountSW1(3), CycleCountSW2(3)})
                        item15 = New ListViewItem(New String() {"", "5", CycleCountSW1(4), CycleCountSW2(4)})
                        item16 = New ListViewItem(New String() {"", "6", CycleCountSW1(5), CycleCountSW2(5)})


                        ListView2.Items.Clear()

                        ListView2.Items.Add(item11)
                        ListView2.Items.Add(item12)
                        ListView2.Items.Add(item13)
                        ListView2.Items.Add(item14)
                        ListView2.Items.Add(item15)
                        ListView2.Items.Add(item16)

                    End If
                End If

            Else
                If GroupBox2.Text <> "" Then
                    MessageBox.Show(GroupBox2.Text & " has been disconnected ....")
                End If

            End If
            Me.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Slot-3 version using GroupBox3 and ListView3 and sending MEMCLC 1.
    ''' </summary>
    Private Sub SN3SW1_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SN3SW1_Btn.Click
        Dim resp As DialogResult

        resp = MessageBox.Show("Erase the cycle count permanently?", "Clear Cycle Count", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If resp = DialogResult.Yes Then


            Me.Enabled = False

            Call EraseCycleCount(GroupBox3.Text, "SYST:MEMCLC 1")

            Setup.CloseTxt("DriverCallLog.txt")
            If My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x") = False Then
                Call IO.Directory.CreateDirectory((Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x"))
            End If

            FileOpen(5, Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x" & "\" & "DriverCallLog.txt", OpenMode.Append)
            PrintLine(5, "HID " & GroupBox3.Text & "," & "SYST:MEMCLC 1")
            FileClose(5)

            CycleCount1 = ReadCycleCount(GroupBox3.Text, "SYST:ALLCYCLE 1?")
            CycleCount2 = ReadCycleCount(GroupBox3.Text, "SYST:ALLCYCLE 2?")

            If Found = 1 Then

                ' An empty reply in either read leaves ListView3 as it was.
                If Not (CycleCount1 = Nothing Or CycleCount2 = Nothing) Then

                    CycleCountSW1 = CycleCount1.Split(",")
                    CycleCountSW2 = CycleCount2.Split(",")

                    If CycleCountSW1.Count = 6 And CycleCountSW2.Count = 6 Then
                        item11 = New ListViewItem(New String() {"", "1", CycleCountSW1(0), CycleCountSW2(0)})
                        item12 = New ListViewItem(New String() {"", "2", CycleCountSW1(1), CycleCountSW2(1)})
                        item13 = New ListViewItem(New String() {"", "3", CycleCountSW1(2), CycleCountSW2(2)})
                        item14 = New ListViewItem(New String() {"", "4", CycleCountSW1(3), CycleCountSW2(3)})
                        item15 = New ListViewItem(New String() {"", "5", CycleCountSW1(4), CycleCountSW2(4)})
                        item16 = New ListViewItem(New String() {"", "6", CycleCountSW1(5), CycleCountSW2(5)})

                        ListView3.Items.Clear()

                        ListView3.Items.Add(item11)
                        ListView3.Items.Add(item12)
                        ListView3.Items.Add(item13)
                        ListView3.Items.Add(item14)
                        ListView3.Items.Add(item15)
                        ListView3.Items.Add(item16)


                    End If
                End If

            Else
                If GroupBox3.Text <> "" Then
                    MessageBox.Show(GroupBox3.Text & " has been disconnected ....")
                End If
            End If
            Me.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Slot-3 version sending MEMCLC 2.
    ''' </summary>
    Private Sub SN3SW2_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SN3SW2_Btn.Click
        Dim resp As DialogResult

        resp = MessageBox.Show("Erase the cycle count permanently?", "Clear Cycle Count", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If resp = DialogResult.Yes Then


            Me.Enabled = False
            Call EraseCycleCount(GroupBox3.Text, "SYST:MEMCLC 2")
            Setup.CloseTxt("DriverCallLog.txt")
            If My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x") = False Then
                Call IO.Directory.CreateDirectory((Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x"))
            End If

            FileOpen(5, Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x" & "\" & "DriverCallLog.txt", OpenMode.Append)
            PrintLine(5, "HID " & GroupBox3.Text & "," & "SYST:MEMCLC 2")
            FileClose(5)

            CycleCount1 = ReadCycleCount(GroupBox3.Text, "SYST:ALLCYCLE 1?")
            CycleCount2 = ReadCycleCount(GroupBox3.Text, "SYST:ALLCYCLE 2?")

            If Found = 1 Then

                If Not (CycleCount1 = Nothing Or CycleCount2 = Nothing) Then

                    CycleCountSW1 = CycleCount1.Split(",")
                    CycleCountSW2 = CycleCount2.Split(",")

                    If CycleCountSW1.Count = 6 And CycleCountSW2.Count = 6 Then
                        item11 = New ListViewItem(New String() {"", "1", CycleCountSW1(0), CycleCountSW2(0)})
                        item12 = New ListViewItem(New String() {"", "2", CycleCountSW1(1), CycleCountSW2(1)})
                        item13 = New ListViewItem(New String() {"", "3", CycleCountSW1(2), CycleCountSW2(2)})
                        item14 = New ListViewItem(New String() {"", "4", CycleCountSW1(3), CycleCountSW2(3)})
                        item15 = New ListViewItem(New String() {"", "5", CycleCountSW1(4), CycleCountSW2(4)})
                        item16 = New ListViewItem(New String() {"", "6", CycleCountSW1(5), CycleCountSW2(5)})

                        ' Clearing before adding keeps the list at exactly six rows.
                        ListView3.Items.Clear()

                        ListView3.Items.Add(item11)
                        ListView3.Items.Add(item12)
                        ListView3.Items.Add(item13)
                        ListView3.Items.Add(item14)
                        ListView3.Items.Add(item15)
                        ListView3.Items.Add(item16)

                    End If
                End If

            Else
                If GroupBox3.Text <> "" Then
                    MessageBox.Show(GroupBox3.Text & " has been disconnected ....")
                End If

            End If
            Me.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Slot-4 version using GroupBox4 and ListView4 and sending MEMCLC 1.
    ''' </summary>
    Private Sub SN4SW1_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SN4SW1_Btn.Click
        Dim resp As DialogResult

        resp = MessageBox.Show("Erase the cycle count permanently?", "Clear Cycle Count", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If resp = DialogResult.Yes Then


            Me.Enabled = False

            Call EraseCycleCount(GroupBox4.Text, "SYST:MEMCLC 1")

            Setup.CloseTxt("DriverCallLog.txt")
            If My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x") = False Then
                Call IO.Directory.CreateDirectory((Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x"))
            End If

            FileOpen(5, Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x" & "\" & "DriverCallLog.txt", OpenMode.Append)
            PrintLine(5, "HID " & GroupBox4.Text & "," & "SYST:MEMCLC 1")
            FileClose(5)

            CycleCount1 = ReadCycleCount(GroupBox4.Text, "SYST:ALLCYCLE 1?")
            CycleCount2 = ReadCycleCount(GroupBox4.Text, "SYST:ALLCYCLE 2?")

            ' A zero here means the second read found no device with this caption.
            If Found = 1 Then

                If Not (CycleCount1 = Nothing Or CycleCount2 = Nothing) Then

                    CycleCountSW1 = CycleCount1.Split(",")
                    CycleCountSW2 = CycleCount2.Split(",")

                    If CycleCountSW1.Count = 6 And CycleCountSW2.Count = 6 Then
                        item11 = New ListViewItem(New String() {"", "1", CycleCountSW1(0), CycleCountSW2(0)})
                        item12 = New ListViewItem(New String() {"", "2", CycleCountSW1(1), CycleCountSW2(1)})
                        item13 = New ListViewItem(New String() {"", "3", CycleCountSW1(2), CycleCountSW2(2)})
                        item14 = New ListViewItem(New String() {"", "4", CycleCountSW1(3), CycleCountSW2(3)})
                        item15 = New ListViewItem(New String() {"", "5", CycleCountSW1(4), CycleCountSW2(4)})
                        item16 = New ListViewItem(New String() {"", "6", CycleCountSW1(5), CycleCountSW2(5)})

                        ListView4.Items.Clear()

                        ListView4.Items.Add(item11)
                        ListView4.Items.Add(item12)
                        ListView4.Items.Add(item13)
                        ListView4.Items.Add(item14)
                        ListView4.Items.Add(item15)
                        ListView4.Items.Add(item16)


                    End If
                End If

            Else
                If GroupBox4.Text <> "" Then
                    MessageBox.Show(GroupBox4.Text & " has been disconnected ....")
                End If

            End If
            Me.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Slot-4 version sending MEMCLC 2.
    ''' </summary>
    Private Sub SN4SW2_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SN4SW2_Btn.Click
        Dim resp As DialogResult

        resp = MessageBox.Show("Erase the cycle count permanently?", "Clear Cycle Count", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If resp = DialogResult.Yes Then

            Me.Enabled = False

            Call EraseCycleCount(GroupBox4.Text, "SYST:MEMCLC 2")
            Setup.CloseTxt("DriverCallLog.txt")
            If My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x") = False Then
                Call IO.Directory.CreateDirectory((Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x"))
            End If

            FileOpen(5, Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Agilent U1816x" & "\" & "DriverCallLog.txt", OpenMode.Append)
            ' The log line is appended before the re-read, so it is recorded even if the device no
            ' longer answers.
            PrintLine(5, "HID " & GroupBox4.Text & "," & "SYST:MEMCLC 2")
            FileClose(5)

            CycleCount1 = ReadCycleCount(GroupBox4.Text, "SYST:ALLCYCLE 1?")
            CycleCount2 = ReadCycleCount(GroupBox4.Text, "SYST:ALLCYCLE 2?")

            If Found = 1 Then

                If Not (CycleCount1 = Nothing Or CycleCount2 = Nothing) Then

                    CycleCountSW1 = CycleCount1.Split(",")
                    CycleCountSW2 = CycleCount2.Split(",")

                    If CycleCountSW1.Count = 6 And CycleCountSW2.Count = 6 Then
                        item11 = New ListViewItem(New String() {"", "1", CycleCountSW1(0), CycleCountSW2(0)})
                        item12 = New ListViewItem(New String() {"", "2", CycleCountSW1(1), CycleCountSW2(1)})
                        item13 = New ListViewItem(New String() {"", "3", CycleCountSW1(2), CycleCountSW2(2)})
                        item14 = New ListViewItem(New String() {"", "4", CycleCountSW1(3), CycleCountSW2(3)})
                        item15 = New ListViewItem(New String() {"", "5", CycleCountSW1(4), CycleCountSW2(4)})
                        item16 = New ListViewItem(New String() {"", "6", CycleCountSW1(5), CycleCountSW2(5)})

                        ListView4.Items.Clear()

                        ListView4.Items.Add(item11)
                        ListView4.Items.Add(item12)
                        ListView4.Items.Add(item13)
                        ListView4.Items.Add(item14)
                        ListView4.Items.Add(item15)
                        ListView4.Items.Add(item16)

                    End If
                End If

            Else
                If GroupBox4.Text <> "" Then
                    MessageBox.Show(GroupBox4.Text & " has been disconnected ....")
                End If

            End If
            Me.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Restores U1816x_SFP.IgnoreInterupt to 0 and asks the owner to refresh. The form must be
    ''' shown with a U1816x_SFP as its owner, since Me.Owner is assigned to that type and then
    ''' called.
    ''' </summary>
    Private Sub CycleCount_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        U1816x_SFP.IgnoreInterupt = 0

        Dim ownerForm As U1816x_SFP

        ownerForm = Me.Owner
        ownerForm.PageRefresh()

    End Sub


End Class
