''' <summary>
''' On load, scans every HID device and keeps those whose vendor ID is VID_OLD or VID_NEW and whose
''' product ID is PID. For up to four of them whose product name is a listed U1816 model, it asks
''' for two comma-separated cycle-count replies and waits for each with Wait_For_Result. When both
''' replies have six fields, the values fill six list rows in one of four group-box slots. The
''' counter picks the slot and the form height. Wait_For_Result shares the Data_Rd_Successful flag
''' and Data_Array with the rest of the program.
''' </summary>
Public Class DisplayCycleCount
    ''' <summary>
    ''' Counts the matching-model devices handled so far, capped at four by the load loop, and
    ''' doubles as the index of the next slot.
    ''' </summary>
    Public counter As Integer = 0
    Dim CycleCount1 As String
    Dim CycleCount2 As String
    Dim CycleCountSW1() As String
    Dim CycleCountSW2() As String
    Dim item11 As ListViewItem
    Dim item12 As ListViewItem
    Dim item13 As ListViewItem
    Dim item14 As ListViewItem
    Dim item15 As ListViewItem
    Dim item16 As ListViewItem
    Dim Found As Integer
    Private Sub DisplayCycleCount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim CycleCountSW1() As String
        Dim CycleCountSW2() As String
        Dim i As Integer
        Dim product As String
        Dim serial_no As String
        ' Both buffers are pre-sized to 64 spaces, matching the 64 passed as the buffer length to
        ' the name and serial calls.
        product = New String(" "c, 64)
        serial_no = New String(" "c, 64)
        HID_select = False

        ' The counter ends up zero in both branches, so an empty device list simply leaves every
        ' slot hidden.
        If (hidGetItemCount() = 0) Then
            counter = 0
        Else
            counter = 0
            For i = 0 To hidGetItemCount() - 1
                DeviceHandle = hidGetItem(i)           'Read handle of HID for present instance
                hidGetProductName(DeviceHandle, product, 64)
                hidGetSerialNumber(DeviceHandle, serial_no, 64)
                If ((hidGetVendorID(DeviceHandle) = VID_OLD Or hidGetVendorID(DeviceHandle) = VID_NEW) And hidGetProductID(DeviceHandle) = PID) Then
                    ' The labels briefly hold the name and serial to build the caption. For
                    ' example, product U1816A with serial MY123 gives "U1816A (S/N: MY123)"; an
                    ' empty serial gives just the name.
                    LabelPN.Visible = True
                    LabelSN.Visible = True
                    LabelPN.Text = product
                    LabelSN.Text = serial_no
                    Dim DeviceItem As String
                    If LabelSN.Text = "" Then
                        DeviceItem = Trim(LabelPN.Text)
                    Else
                        DeviceItem = Trim(LabelPN.Text + " (S/N: " + LabelSN.Text + ")")
                    End If
                    LabelPN.Visible = False
                    LabelSN.Visible = False
                    ' The check counter < 4 stops a fifth or later matching device from being
                    ' queried, because only four slots exist.
                    If (LabelPN.Text = "U1816A" Or LabelPN.Text = "U1816C" Or LabelPN.Text = "U1816E" Or LabelPN.Text = "U1816F" Or LabelPN.Text = "U1816CS40") And counter < 4 Then
                        ' Read notification is switched on for this handle before the first query
                        ' is written.
                        hidSetReadNotify(DeviceHandle, True)
                        Write_uController("SYST:ALLCYCLE 1?")
                        Wait_For_Result()
                        ' Data_Array is read straight after the wait. After a timeout it is empty,
                        ' so splitting it yields a single field.
                        CycleCount1 = Data_Array
                        CycleCountSW1 = CycleCount1.Split(","c)
                        Write_uController("SYST:ALLCYCLE 2?")
                        Wait_For_Result()
                        CycleCount2 = Data_Array
                        CycleCountSW2 = CycleCount2.Split(","c)

                        ' Rows are built only when both replies split into exactly six fields. For
                        ' example, "5,0,12,3,7,1" gives six fields, while a timed-out empty reply
                        ' gives one and is skipped.
                        If CycleCountSW1.Count = 6 And CycleCountSW2.Count = 6 Then
                            ' Each row has a blank first column and the row number 1 to 6,
                            ' followed by that position's value from the first and the second
                            ' reply.
                            item11 = New ListViewItem(New String() {"", "1", CycleCountSW1(0), CycleCountSW2(0)})
                            item12 = New ListViewItem(New String() {"", "2", CycleCountSW1(1), CycleCountSW2(1)})
                            item13 = New ListViewItem(New String() {"", "3", CycleCountSW1(2), CycleCountSW2(2)})
                            item14 = New ListViewItem(New String() {"", "4", CycleCountSW1(3), CycleCountSW2(3)})
                            item15 = New ListViewItem(New String() {"", "5", CycleCountSW1(4), CycleCountSW2(4)})
                            item16 = New ListViewItem(New String() {"", "6", CycleCountSW1(5), CycleCountSW2(5)})
                            ' Each slot shows its group box and grows the form to 242, 435, 632 or
                            ' 831 pixels high, so the earlier slots stay in view.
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
                                    Me.Size = New System.Drawing.Size(Me.Size.Width, 242)
                                Case 1
                                    GroupBox2.Visible = True
                                    GroupBox2.Text = DeviceItem
                                    ListView2.Items.Add(item11)
                                    ListView2.Items.Add(item12)
                                    ListView2.Items.Add(item13)
                                    ListView2.Items.Add(item14)
                                    ListView2.Items.Add(item15)
                                    ListView2.Items.Add(item16)
                                    Me.Size = New System.Drawing.Size(Me.Size.Width, 435)
                                Case 2
                                    GroupBox3.Visible = True
                                    GroupBox3.Text = DeviceItem
                                    ListView3.Items.Add(item11)
                                    ListView3.Items.Add(item12)
                                    ListView3.Items.Add(item13)
                                    ListView3.Items.Add(item14)
                                    ListView3.Items.Add(item15)
                                    ListView3.Items.Add(item16)
                                    Me.Size = New System.Drawing.Size(Me.Size.Width, 632)
                                Case 3
                                    GroupBox4.Visible = True
                                    GroupBox4.Text = DeviceItem
                                    ListView4.Items.Add(item11)
                                    ListView4.Items.Add(item12)
                                    ListView4.Items.Add(item13)
                                    ListView4.Items.Add(item14)
                                    ListView4.Items.Add(item15)
                                    ListView4.Items.Add(item16)
                                    Me.Size = New System.Drawing.Size(Me.Size.Width, 831)
                            End Select
                        End If
                        ' The counter increments even when the counts were malformed. That slot
                        ' then stays hidden, and the next device fills the following slot.
                        counter = counter + 1
                    End If
                End If
            Next i
        End If
    End Sub


    ''' <summary>
    ''' Clears the shared flag first, so a True value left over from the previous query cannot end
    ''' the wait early.
    ''' </summary>
    Private Sub Wait_For_Result()
        Dim t1, t2 As Long
        Data_Rd_Successful = False
        t1 = Now.Ticks
        While Not (Data_Rd_Successful)
            ' DoEvents keeps processing queued window messages on each pass, so the form stays
            ' responsive while the loop spins.
            Application.DoEvents()
            t2 = Now.Ticks
            ' Ticks are 100 ns, so 0.0001 * ticks gives milliseconds. For example, 3,000,000 ticks
            ' is 300 ms, which is the cap. Past the cap the flag is forced True and Data_Array is
            ' emptied, so the caller finds no counts.
            If 0.0001 * Math.Abs(t2 - t1) > LoopTimeExitConfig Then
                Data_Rd_Successful = True
                Data_Array = ""
            End If
        End While
    End Sub


End Class
