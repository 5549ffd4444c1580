''' <summary>
''' Builds a window that lists each attached HID device matching the vendor IDs, product ID and
''' product names, with its serial number and firmware revision. The load handler scans the devices,
''' makes an " S/N: ..." key for each match and calls GetFirmwareRevision with that key.
''' GetFirmwareRevision scans the devices again until it finds the same key, then sends
''' "SYST:FWREV?". It waits through Wait_For_Result and converts the read buffer into text. The keys
''' and revisions are collected in two parallel lists and then drawn as pairs of labels on Panel1.
''' LabelPN is shared as a scratch holder for each device's product name.
''' </summary>
Public Class Firmware_Revision
    Private Sub Firmware_Revision_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i, x, j, m As Integer
        Dim DeviceItem_Sn As String
        Dim Row As Integer = 0
        ' Both buffers are pre-filled with 64 spaces, the same length passed to hidGetProductName
        ' and hidGetSerialNumber, which write into them.
        Dim DeviceString As String = New String(" ", 64)
        Dim SerialNumberString As String = New String(" ", 64)
        Dim DeviceSerialNumber_List As New ArrayList
        Dim Revision_List As New ArrayList
        Dim Revision As String
        Dim s_x As Integer
        ' A device is listed only if it has the old or new vendor ID, the product ID and one of
        ' the listed product names. Each match runs a second full scan in GetFirmwareRevision.
        If hidGetItemCount() <> 0 Then
            For j = 0 To hidGetItemCount - 1
                DeviceHandle = hidGetItem(j)
                hidGetProductName(DeviceHandle, DeviceString, 64)
                hidGetSerialNumber(DeviceHandle, SerialNumberString, 64)
                ' LabelPN only carries the product name for the comparison below, and it is hidden
                ' again at the end of each pass.
                Me.LabelPN.Visible = True
                LabelPN.Text = DeviceString
                If (hidGetVendorID(DeviceHandle) = VID_OLD Or hidGetVendorID(DeviceHandle) = VID_NEW) And hidGetProductID(DeviceHandle) = PID Then
                    If LabelPN.Text = "U1816A" Or LabelPN.Text = "U1816C" Or LabelPN.Text = "U1816E" Or LabelPN.Text = "U1816F" Or LabelPN.Text = "U1816CS40" Then
                        ' Trim removes the leading space and any trailing space padding, so the
                        ' key reads like "S/N: " followed by the serial. GetFirmwareRevision
                        ' rebuilds it the same way to match.
                        DeviceItem_Sn = Trim(" S/N: " & SerialNumberString)
                        DeviceSerialNumber_List.Add(DeviceItem_Sn)
                        Revision = GetFirmwareRevision(DeviceItem_Sn)
                        ' Both lists grow together, so the same index Row pairs a serial with its
                        ' revision below.
                        Revision_List.Add(Revision)
                    End If
                End If
                Me.LabelPN.Visible = False
            Next
        End If

        ' Serial labels sit at x 70 and revision labels at x 180, and both rows start at y 40. i
        ' and s_x always step together by 40, so the third device's row is drawn at y 120.
        x = 70
        i = 40
        m = 180
        s_x = 40

        For Each Item In DeviceSerialNumber_List
            Dim newLabelA = New Label()
            Dim newLabelB = New Label()

            newLabelA.Location = New System.Drawing.Point(x, i)
            newLabelA.Text = Item + " : "
            newLabelA.BackColor = System.Drawing.Color.AliceBlue
            newLabelA.Size = New System.Drawing.Size(120, 20)
            newLabelA.BorderStyle = Windows.Forms.BorderStyle.None
            newLabelA.TextAlign = ContentAlignment.MiddleCenter

            newLabelB.Location = New System.Drawing.Point(m, s_x)
            ' Row counts For Each passes, so it picks the revision added with the same serial.
            newLabelB.Text = Revision_List.Item(Row)
            newLabelB.BackColor = System.Drawing.Color.LightSteelBlue
            newLabelB.ForeColor = System.Drawing.Color.Black
            newLabelB.Size = New System.Drawing.Size(120, 20)
            newLabelB.TextAlign = ContentAlignment.MiddleRight

            Me.Panel1.Controls.Add(newLabelA)
            Me.Panel1.Controls.Add(newLabelB)
            i = i + 40
            s_x = s_x + 40
            Row = Row + 1
        Next

    End Sub
    '*****************************************************************************************************************
    ' This function reads the firmware revision of the device with the given serial number
    '*****************************************************************************************************************
    Private Function GetFirmwareRevision(ByVal User_Input As String) As String
        Dim i As Integer
        Dim x As Integer
        Dim DeviceItem_Sn As String
        Dim DeviceString As String = New String(" ", 64)
        Dim SerialNumberString As String = New String(" ", 64)

        ' Data_Array is shared state, so it is cleared first; if no device matches or the read
        ' fails, an empty string is returned.
        Data_Array = ""
        For i = 0 To hidGetItemCount() - 1
            DeviceHandle = hidGetItem(i)
            hidGetProductName(DeviceHandle, DeviceString, 64)
            hidGetSerialNumber(DeviceHandle, SerialNumberString, 64)
            Me.LabelPN.Visible = True
            LabelPN.Text = DeviceString
            If (hidGetVendorID(DeviceHandle) = VID_OLD Or hidGetVendorID(DeviceHandle) = VID_NEW) And hidGetProductID(DeviceHandle) = PID Then
                If LabelPN.Text = "U1816A" Or LabelPN.Text = "U1816C" Or LabelPN.Text = "U1816E" Or LabelPN.Text = "U1816F" Or LabelPN.Text = "U1816CS40" Then
                    DeviceItem_Sn = Trim(" S/N: " & SerialNumberString)

                    ' Requiring containment plus equal length means the two keys must be
                    ' identical.
                    If InStr(User_Input, DeviceItem_Sn) <> 0 AndAlso Len(User_Input) = Len(DeviceItem_Sn) Then
                        ' Read notify is enabled before the command is sent, and the wait runs
                        ' before hidRead polls for the reply.
                        hidSetReadNotify(DeviceHandle, True)
                        Write_uController("SYST:FWREV?")
                        Wait_For_Result()

                        If Not hidRead(DeviceHandle, BufferIn(0)) Then
                            Exit For
                        Else
                            Data_Array = ""
                            ' The loop starts at index 1, so BufferIn(0) never becomes part of the
                            ' returned text.
                            For x = 1 To BufferInSize
                                Data_Array = Data_Array & Chr(BufferIn(x))
                            Next
                            Exit For

                        End If
                    End If
                End If
            End If
            Me.LabelPN.Visible = False
        Next



        Return Data_Array
    End Function

    '*****************************************************************************
    'Function to wait for the command to be successfully written into the device
    '*****************************************************************************    
    Private Sub Wait_For_Result()
        Dim Start_Time As Long
        Dim End_Time As Long
        Dim Elapsed_ms As Double
        ' DoEvents keeps the window responsive while waiting. In the code shown, the flag becomes
        ' True only when the timeout passes.
        Data_Rd_Successful = False
        Start_Time = Now.Ticks
        While Data_Rd_Successful = False
            System.Windows.Forms.Application.DoEvents()
            End_Time = Now.Ticks
            ' Ticks are 100 ns units, so multiplying by 0.0001 gives milliseconds; for example,
            ' 2,500,000 ticks is 250 ms. Math.Abs keeps the value non-negative if the clock steps
            ' back.
            Elapsed_ms = Math.Abs(((End_Time - Start_Time) * 0.0001))
            If Elapsed_ms > LoopTimeExitConfig Then
                Data_Rd_Successful = True
            End If
        End While
    End Sub

    ''' <summary>
    ''' The button simply closes this window.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
