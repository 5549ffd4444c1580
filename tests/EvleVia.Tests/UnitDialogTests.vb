''' <summary>
''' Checks what the cycle count and firmware revision windows show for units connected through
''' ConnectUnits and ConnectedWindow. Each unit is chosen by setting DeviceHandle from hidGetItem
''' before writing to it. DisconnectFromHID runs inside the Using block, before the connection
''' window is disposed.
''' </summary>
Public Class UnitDialogTests

    Private Shared Function Row(ByVal list As ListView, ByVal index As Integer) As String()
        ' Trailing NUL characters are cut from each cell so that zero-filled replies compare equal
        ' to plain text.
        Return list.Items(index).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(cell) cell.Text.TrimEnd(ControlChars.NullChar)).ToArray()
    End Function

    <Fact>
    Public Sub CycleCountShowsEachUnitsCountsInItsOwnBox()
        ConnectUnits(TwoUnits)
        Using window As Connect_To_U1810x = ConnectedWindow()
            DeviceHandle = hidGetItem(0)
            ' Both writes go to the first unit, so the row for 3 shows 2 in its second column.
            Write_uController("SYST:RFPATH 1,3")
            Write_uController("SYST:RFPATH 1,3")
            DeviceHandle = hidGetItem(1)
            ' This one write goes to the second unit, so it shows only in ListView2's row for 5,
            ' in the last column.
            Write_uController("SYST:RFPATH 2,5")
            Using view As New DisplayCycleCount
                view.Show()
                Assert.Equal("U1816A (S/N: MY001)", view.GroupBox1.Text)
                Assert.Equal({"", "3", "2", "0"}, Row(view.ListView1, 2))
                Assert.Equal({"", "5", "0", "0"}, Row(view.ListView1, 4))
                Assert.Equal("U1816C (S/N: MY002)", view.GroupBox2.Text)
                Assert.Equal({"", "5", "0", "1"}, Row(view.ListView2, 4))
                ' Only two units are connected, so the third box stays hidden.
                Assert.False(view.GroupBox3.Visible)
            End Using
            DisconnectFromHID()
            ' Units that give no answer show no counts, not the last reply.
            Using view As New DisplayCycleCount
                view.Show()
                Assert.Equal(0, view.ListView1.Items.Count)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub FirmwareRevisionListsEachListedModelsRevision()
        ConnectUnits("U1816A, MY001, 2A8D, A018, 1.02", "U1817A, MY002, 2A8D, A018, 2.00", "U1816F, MY5400103456, 957, A018, 1.05")
        Using window As Connect_To_U1810x = ConnectedWindow()
            Using view As New Firmware_Revision
                view.Show()
                ' The first label is left out of the compared rows.
                Dim rows = view.Panel1.Controls.OfType(Of Label)().Skip(1).Select(Function(cell) cell.Text.TrimEnd(ControlChars.NullChar))
                ' Labels alternate serial and revision, and the U1817A unit has no pair among
                ' them.
                Assert.Equal({"S/N: MY001 : ", "1.02", "S/N: MY5400103456 : ", "1.05"}, rows)
            End Using
            DisconnectFromHID()
        End Using
    End Sub

End Class
