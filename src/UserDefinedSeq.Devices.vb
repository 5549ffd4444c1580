' Finds the connected switch devices when the form loads and shows each one, with its current RF
' path states, in one of four hosted controls. The load handler resets the shared device list and
' counter, links form controls to shared variables and attaches the four hosted controls before it
' calls DisplayDevices. DisplayDevices either adds one simulated device or scans HID devices,
' accepting at most four of the listed models and querying both RF paths of each. Afterwards the
' accepted device count goes to CreateTable, and AddLine runs.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Data
Imports System.Media
Partial Public Class UserDefinedSeq
    Inherits System.Windows.Forms.Form

    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Counter_Label As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label

    ''' <summary>
    ''' Being Shared, this list outlives the form instance. It holds one display string per accepted
    ''' device, in the same order as the hosted controls.
    ''' </summary>
    Public Shared list1 As New ArrayList
    Public Shared SaveRequire As Integer = 0

    Private Sub ModifyUserDefinedSeq_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SaveRequire = 1
        U1816x_SFP.IgnoreInterupt = 1
        counterActual = 0
        ' Clearing here and zeroing counterActual must come before DisplayDevices, which only
        ' appends; otherwise reopening the form would repeat earlier entries.
        list1.Clear()
        Table1 = ListView1
        Table2 = DataGridView1

        SNLabel = LabelSN
        PNLabel = LabelPN

        ' The index into elhost matches both the ElementHost number minus one and the
        ' counterActual value at which that host is shown.
        ElementHost1.Child = elhost(0)
        ElementHost2.Child = elhost(1)
        ElementHost3.Child = elhost(2)
        ElementHost4.Child = elhost(3)

        DisplayDevices()
    End Sub
    Private Sub DisplayDevices()
        Dim total_devices As Integer
        Dim r_device As String
        Dim s_device As String
        Dim DeviceItem As String = ""

        If Setup.Simulation = True Then

            ToolStripStatusLabel1.Text = "Simulation Mode"
            ElementHost1.Visible = True
            ElementHost2.Visible = False
            ElementHost3.Visible = False
            ElementHost4.Visible = False
            ' Simulation always yields exactly one entry and a count of 1, so CreateTable receives
            ' 1.
            elhost(0).SerialNumber = "U1816x (S/N: MY001)"
            list1.Add("U1816x (S/N: MY001)")
            counterActual = 1
        Else
            ToolStripStatusLabel1.Text = "Actual Mode"
            ' Both buffers are 64 characters, matching the length passed to the product-name and
            ' serial-number calls that fill them.
            r_device = New String(" "c, 64)
            s_device = New String(" "c, 64)
            ElementHost1.Visible = False
            ElementHost2.Visible = False
            ElementHost3.Visible = False
            ElementHost4.Visible = False
            HID_select = False
            ' With no HID devices the count stays 0 and all four hosts stay hidden.
            If HIDDLLInterface.hidGetItemCount() = 0 Then
                counterActual = 0
            Else
                counterActual = 0
                For total_devices = 0 To HIDDLLInterface.hidGetItemCount() - 1
                    DeviceHandle = HIDDLLInterface.hidGetItem(total_devices)
                    HIDDLLInterface.hidGetProductName(DeviceHandle, r_device, 64)
                    HIDDLLInterface.hidGetSerialNumber(DeviceHandle, s_device, 64)
                    ' A device qualifies by either vendor ID plus the single product ID; the name
                    ' filter below is applied separately.
                    If ((HIDDLLInterface.hidGetVendorID(DeviceHandle) = VID_OLD) Or HIDDLLInterface.hidGetVendorID(DeviceHandle) = VID_NEW) And HIDDLLInterface.hidGetProductID(DeviceHandle) = PID Then
                        LabelPN.Visible = True
                        LabelSN.Visible = True
                        LabelPN.Text = r_device
                        LabelSN.Text = s_device
                        ' Product "U1816A" with serial "ABC" gives "U1816A (S/N: ABC)"; with an
                        ' empty serial only "U1816A" is kept.
                        If LabelSN.Text = "" Then
                            DeviceItem = Trim(LabelPN.Text)
                        Else
                            DeviceItem = Trim(LabelPN.Text & " (S/N: " & LabelSN.Text & ")")
                        End If
                        LabelPN.Visible = False
                        LabelSN.Visible = False
                        ' Only these five model names are accepted, and only while fewer than four
                        ' hosts are used; a fifth matching device is skipped and never added to
                        ' list1.
                        If (LabelPN.Text = "U1816A" Or LabelPN.Text = "U1816C" Or LabelPN.Text = "U1816E" Or LabelPN.Text = "U1816F" Or LabelPN.Text = "U1816CS40") And counterActual < 4 Then
                            HIDDLLInterface.hidSetReadNotify(DeviceHandle, True)
                            Select Case counterActual
                                Case 0
                                    ElementHost1.Visible = True
                                Case 1
                                    ElementHost2.Visible = True
                                Case 2
                                    ElementHost3.Visible = True
                                Case 3
                                    ElementHost4.Visible = True
                            End Select

                            elhost(counterActual).SerialNumber = DeviceItem

                            ' Fetch Path 1 switches' status
                            Setup.Write_uController("SYST:RFPATH 1?")
                            Call Wait_For_Result()
                            Path_update.Visible = True

                            Path_update.Text = Setup.Data_Array

                            LabelSN.Visible = False

                            If Path_update.Text = "1" Then
                                elhost(counterActual).Check11()
                            ElseIf Path_update.Text = "2" Then
                                elhost(counterActual).Check12()
                            ElseIf Path_update.Text = "3" Then
                                elhost(counterActual).Check13()
                            ElseIf Path_update.Text = "4" Then
                                elhost(counterActual).Check14()
                            ElseIf Path_update.Text = "5" Then
                                elhost(counterActual).Check15()
                            ElseIf Path_update.Text = "6" Then
                                elhost(counterActual).Check16()
                            ElseIf Path_update.Text = "0" Then
                                elhost(counterActual).DisconnectAll1()
                            End If

                            ' Fetch Path 2 switches' status
                            Setup.Write_uController("SYST:RFPATH 2?")
                            Call Wait_For_Result()
                            Path_update.Visible = True

                            Path_update.Text = Setup.Data_Array

                            LabelSN.Visible = False

                            If Path_update.Text = "1" Then
                                elhost(counterActual).Check21()
                            ElseIf Path_update.Text = "2" Then
                                elhost(counterActual).Check22()
                            ElseIf Path_update.Text = "3" Then
                                elhost(counterActual).Check23()
                            ElseIf Path_update.Text = "4" Then
                                elhost(counterActual).Check24()
                            ElseIf Path_update.Text = "5" Then
                                elhost(counterActual).Check25()
                            ElseIf Path_update.Text = "6" Then
                                elhost(counterActual).Check26()
                            ElseIf Path_update.Text = "0" Then
                                elhost(counterActual).DisconnectAll2()
                            End If
                            ' The counter advances only after both path queries, so every
                            ' elhost(counterActual) call above targets the current device, and
                            ' each list1 index equals its host index.
                            counterActual = counterActual + 1
                            list1.Add(DeviceItem)
                        End If
                    End If
                Next
            End If
        End If
        ' Receives the number of accepted devices: 0 to 4 in actual mode, or 1 in simulation.
        CreateTable(counterActual)
        AddLine()
    End Sub

End Class
