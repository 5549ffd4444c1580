''' <summary>
''' Opened by UserDefinedSeq.Recall for a unit of the recalled sequence that is not connected
''' (Setup.Lost_Connection_SN). Swap closes with Yes and the chosen unit in Setup.Swap_SN, Remove
''' closes with No to drop the missing unit from the sequence, and Keep or the close box closes
''' with Cancel to keep it.
''' </summary>
Public Class Lost_Connection

    ''' <summary>
    ''' Offers the connected units of the listed models, as "PN (S/N: SN)", that the sequence does
    ''' not already hold.
    ''' </summary>
    Private Sub Lost_Connection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim ProductString As String = New String(" ", 64)
        Dim SerialString As String = New String(" ", 64)
        Dim DeviceItem As String

        Label1.Text = Lost_Connection_SN & " is not connected."

        For i = 0 To hidGetItemCount() - 1
            DeviceHandle = hidGetItem(i)
            hidGetProductName(DeviceHandle, ProductString, 64)
            hidGetSerialNumber(DeviceHandle, SerialString, 64)
            If (hidGetVendorID(DeviceHandle) = VID_OLD Or hidGetVendorID(DeviceHandle) = VID_NEW) And hidGetProductID(DeviceHandle) = PID Then
                If ProductString = "U1816A" Or ProductString = "U1816C" Or ProductString = "U1816E" Or ProductString = "U1816F" Or ProductString = "U1816CS40" Then
                    If SerialString = "" Then
                        DeviceItem = Trim(ProductString)
                    Else
                        DeviceItem = Trim(ProductString & " (S/N: " & SerialString & ")")
                    End If
                    If Not UserDefinedSeq.list1.Contains(DeviceItem) Then
                        ListBox1.Items.Add(DeviceItem)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub Swap_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Swap_Btn.Click
        If ListBox1.SelectedIndex > -1 Then
            Swap_SN = ListBox1.SelectedItem.ToString
            Me.DialogResult = DialogResult.Yes
        Else
            MessageBox.Show("Please select the unit to swap in.")
        End If
    End Sub

End Class
