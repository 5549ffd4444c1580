' Lets the user build a sequence table and save it to a file: each instrument gets two switch
' columns offering Port 1 to Port 6 or Open All, and each row ends with a wait in milliseconds.
' CreateTable sizes a checkbox list view of instrument names and the grid for NoInstr instruments,
' and AddLine and AddRow build rows with 2 + 2 × counterActual cells, so counterActual must equal
' the NoInstr used for the layout. Adding and deleting rows keeps the first column numbered by
' position and sets SaveRequire, which the closing handler checks before asking to save. SaveAs
' writes the instrument names and all grid rows as comma-separated text. Wait_For_Result polls the
' shared Setup read flag while still processing window messages.
Partial Public Class UserDefinedSeq
    Inherits System.Windows.Forms.Form

    ''''''''''''''''''''''''
    '   User Define Form
    ''''''''''''''''''''''''
    Private Sub CreateTable(ByVal NoInstr As Integer)
        '''''''''''''''''''''''''''''''''
        '   Listview thing
        '''''''''''''''''''''''''''''''''
        Dim Width As Integer
        ' Adds columns to both controls for NoInstr instruments. Only 0 to 4 get instrument
        ' columns: any other value leaves the list view with its three fixed columns and the grid
        ' with only the Sequence column.
        ListView1.View = View.Details
        ListView1.CheckBoxes = True
        ' The / operator gives a Double, and storing it in an Integer rounds to nearest with ties
        ' to even. NoInstr 2 gives 746/4 = 186.5 → 186, NoInstr 3 gives 149.2 → 149, and NoInstr 4
        ' gives 124.33 → 124. The "+ 2" leaves room for the two non-instrument columns.
        Width = 746 / (NoInstr + 2)
        ' Narrow first column, where CheckBoxes draws each item's box in Details view; a blank
        ' column of the common width follows it.
        ListView1.Columns.Add("", 30, HorizontalAlignment.Center)
        ListView1.Columns.Add("", Width, HorizontalAlignment.Center)
        If NoInstr = 1 Then
            ' Header texts come from list1, which must hold at least NoInstr names.
            ListView1.Columns.Add(list1(0), Width, HorizontalAlignment.Center)
        ElseIf NoInstr = 2 Then
            ListView1.Columns.Add(list1(0), Width, HorizontalAlignment.Center)
            ListView1.Columns.Add(list1(1), Width, HorizontalAlignment.Center)
        ElseIf NoInstr = 3 Then
            ListView1.Columns.Add(list1(0), Width, HorizontalAlignment.Center)
            ListView1.Columns.Add(list1(1), Width, HorizontalAlignment.Center)
            ListView1.Columns.Add(list1(2), Width, HorizontalAlignment.Center)
        ElseIf NoInstr = 4 Then
            ListView1.Columns.Add(list1(0), Width, HorizontalAlignment.Center)
            ListView1.Columns.Add(list1(1), Width, HorizontalAlignment.Center)
            ListView1.Columns.Add(list1(2), Width, HorizontalAlignment.Center)
            ListView1.Columns.Add(list1(3), Width, HorizontalAlignment.Center)
        End If
        ' Trailing blank column. SaveAs reads names only from column 2 up to the second-to-last
        ' column, which skips these blank columns.
        ListView1.Columns.Add("", Width, HorizontalAlignment.Center)
        '''''''''''''''''''''''''''''''''''
        '    Table thing
        '''''''''''''''''''''''''''''''''''
        DataGridView1.Columns.Add("Sequence", "Sequence")
        ' The Sequence column is one pixel wider than the common width.
        DataGridView1.Columns(0).Width = Width + 1
        ' Every grid column is made NotSortable so header clicks cannot reorder rows. The
        ' renumbering in AddRow and Delete_Button_Click compares each Sequence value with its row
        ' index and relies on rows staying in sequence order.
        DataGridView1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        If NoInstr = 0 Then
            DataGridView1.Columns.Add("Wait (mSec)", "Wait (mSec)")
            ' The Wait column is 32 pixels narrower than the common width in every layout.
            DataGridView1.Columns(1).Width = Width - 32
            DataGridView1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        ElseIf NoInstr = 1 Then
            ' Column names are unique per instrument ("Switch 11", "Switch 12", "Switch 21" …),
            ' but each pair repeats the header texts "Switch 1" and "Switch 2". Switch cells sit
            ' at columns 1 to 2 × NoInstr, and Wait comes last.
            DataGridView1.Columns.Add("Switch 11", "Switch 1")
            DataGridView1.Columns.Add("Switch 12", "Switch 2")
            DataGridView1.Columns.Add("Wait (mSec)", "Wait (mSec)")
            ' Width/2 is a Double that rounds into the Integer Width property: 249/2 = 124.5
            ' becomes 124 for both columns.
            DataGridView1.Columns(1).Width = Width / 2
            DataGridView1.Columns(2).Width = Width / 2
            DataGridView1.Columns(3).Width = Width - 32
            DataGridView1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        ElseIf NoInstr = 2 Then
            DataGridView1.Columns.Add("Switch 11", "Switch 1")
            DataGridView1.Columns.Add("Switch 12", "Switch 2")
            DataGridView1.Columns.Add("Switch 21", "Switch 1")
            DataGridView1.Columns.Add("Switch 22", "Switch 2")
            DataGridView1.Columns.Add("Wait (mSec)", "Wait (mSec)")
            DataGridView1.Columns(1).Width = Width / 2
            ' Alternating Width/2 and Width/2 + 1 makes a pair span about one instrument column.
            ' With NoInstr 2, 186/2 = 93 and 94; with NoInstr 4, 124/2 = 62 and 63.
            DataGridView1.Columns(2).Width = Width / 2 + 1
            DataGridView1.Columns(3).Width = Width / 2
            DataGridView1.Columns(4).Width = Width / 2 + 1
            DataGridView1.Columns(5).Width = Width - 32
            DataGridView1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        ElseIf NoInstr = 3 Then
            DataGridView1.Columns.Add("Switch 11", "Switch 1")
            DataGridView1.Columns.Add("Switch 12", "Switch 2")
            DataGridView1.Columns.Add("Switch 21", "Switch 1")
            DataGridView1.Columns.Add("Switch 22", "Switch 2")
            DataGridView1.Columns.Add("Switch 31", "Switch 1")
            DataGridView1.Columns.Add("Switch 32", "Switch 2")
            DataGridView1.Columns.Add("Wait (mSec)", "Wait (mSec)")
            DataGridView1.Columns(1).Width = Width / 2
            DataGridView1.Columns(2).Width = Width / 2 + 1
            DataGridView1.Columns(3).Width = Width / 2
            DataGridView1.Columns(4).Width = Width / 2 + 1
            DataGridView1.Columns(5).Width = Width / 2
            DataGridView1.Columns(6).Width = Width / 2 + 1
            DataGridView1.Columns(7).Width = Width - 32
            DataGridView1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
        ElseIf NoInstr = 4 Then
            DataGridView1.Columns.Add("Switch 11", "Switch 1")
            DataGridView1.Columns.Add("Switch 12", "Switch 2")
            DataGridView1.Columns.Add("Switch 21", "Switch 1")
            DataGridView1.Columns.Add("Switch 22", "Switch 2")
            DataGridView1.Columns.Add("Switch 31", "Switch 1")
            DataGridView1.Columns.Add("Switch 32", "Switch 2")
            DataGridView1.Columns.Add("Switch 41", "Switch 1")
            DataGridView1.Columns.Add("Switch 42", "Switch 2")
            DataGridView1.Columns.Add("Wait (mSec)", "Wait (mSec)")
            DataGridView1.Columns(1).Width = Width / 2
            DataGridView1.Columns(2).Width = Width / 2 + 1
            DataGridView1.Columns(3).Width = Width / 2
            DataGridView1.Columns(4).Width = Width / 2 + 1
            DataGridView1.Columns(5).Width = Width / 2
            DataGridView1.Columns(6).Width = Width / 2 + 1
            DataGridView1.Columns(7).Width = Width / 2
            DataGridView1.Columns(8).Width = Width / 2 + 1
            DataGridView1.Columns(9).Width = Width - 32
            DataGridView1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
        End If
    End Sub
    ''' <summary>
    ''' Builds one default row and always appends it at the end, numbered "1" no matter what rows
    ''' already exist. AddRow, by contrast, inserts below the current row and renumbers.
    ''' </summary>
    Private Sub AddLine()
        Dim row As New DataGridViewRow()
        Dim counter As New DataGridViewTextBoxCell()
        ' All eight combo cells are built every time, but only the first 2 × counterActual go into
        ' the row.
        Dim comboxbox1 As New DataGridViewComboBoxCell()
        Dim combobox2 As New DataGridViewComboBoxCell()
        Dim combobox3 As New DataGridViewComboBoxCell()
        Dim combobox4 As New DataGridViewComboBoxCell()
        Dim combobox5 As New DataGridViewComboBoxCell()
        Dim combobox6 As New DataGridViewComboBoxCell()
        Dim combobox7 As New DataGridViewComboBoxCell()
        Dim combobox8 As New DataGridViewComboBoxCell()
        Dim time As New DataGridViewTextBoxCell()

        counter.Value = "1"
        ' The default wait is 25, in the unit the "Wait (mSec)" header names.
        time.Value = 25

        comboxbox1.Items.Add("Port 1")
        comboxbox1.Items.Add("Port 2")
        comboxbox1.Items.Add("Port 3")
        comboxbox1.Items.Add("Port 4")
        comboxbox1.Items.Add("Port 5")
        comboxbox1.Items.Add("Port 6")
        comboxbox1.Items.Add("Open All")
        ' The default must be one of the cell's Items. A combo cell whose value is not in its list
        ' raises the grid's DataError when drawn.
        comboxbox1.Value = "Open All"
        combobox2.Items.Add("Port 1")
        combobox2.Items.Add("Port 2")
        combobox2.Items.Add("Port 3")
        combobox2.Items.Add("Port 4")
        combobox2.Items.Add("Port 5")
        combobox2.Items.Add("Port 6")
        combobox2.Items.Add("Open All")
        combobox2.Value = "Open All"
        combobox3.Items.Add("Port 1")
        combobox3.Items.Add("Port 2")
        combobox3.Items.Add("Port 3")
        combobox3.Items.Add("Port 4")
        combobox3.Items.Add("Port 5")
        combobox3.Items.Add("Port 6")
        combobox3.Items.Add("Open All")
        combobox3.Value = "Open All"
        combobox4.Items.Add("Port 1")
        combobox4.Items.Add("Port 2")
        combobox4.Items.Add("Port 3")
        combobox4.Items.Add("Port 4")
        combobox4.Items.Add("Port 5")
        combobox4.Items.Add("Port 6")
        combobox4.Items.Add("Open All")
        combobox4.Value = "Open All"
        combobox5.Items.Add("Port 1")
        combobox5.Items.Add("Port 2")
        combobox5.Items.Add("Port 3")
        combobox5.Items.Add("Port 4")
        combobox5.Items.Add("Port 5")
        combobox5.Items.Add("Port 6")
        combobox5.Items.Add("Open All")
        combobox5.Value = "Open All"
        combobox6.Items.Add("Port 1")
        combobox6.Items.Add("Port 2")
        combobox6.Items.Add("Port 3")
        combobox6.Items.Add("Port 4")
        combobox6.Items.Add("Port 5")
        combobox6.Items.Add("Port 6")
        combobox6.Items.Add("Open All")
        combobox6.Value = "Open All"
        combobox7.Items.Add("Port 1")
        combobox7.Items.Add("Port 2")
        combobox7.Items.Add("Port 3")
        combobox7.Items.Add("Port 4")
        combobox7.Items.Add("Port 5")
        combobox7.Items.Add("Port 6")
        combobox7.Items.Add("Open All")
        combobox7.Value = "Open All"
        combobox8.Items.Add("Port 1")
        combobox8.Items.Add("Port 2")
        combobox8.Items.Add("Port 3")
        combobox8.Items.Add("Port 4")
        combobox8.Items.Add("Port 5")
        combobox8.Items.Add("Port 6")
        combobox8.Items.Add("Open All")
        combobox8.Value = "Open All"

        ' Cells must be added in column order: Sequence, then the switch pairs, then Wait. If
        ' counterActual is outside 1 to 4, the row holds only Sequence and Wait, which matches the
        ' NoInstr 0 layout.
        row.Cells.Add(counter)
        If counterActual = 1 Then
            row.Cells.Add(comboxbox1)
            row.Cells.Add(combobox2)
        ElseIf counterActual = 2 Then
            row.Cells.Add(comboxbox1)
            row.Cells.Add(combobox2)
            row.Cells.Add(combobox3)
            row.Cells.Add(combobox4)
        ElseIf counterActual = 3 Then
            row.Cells.Add(comboxbox1)
            row.Cells.Add(combobox2)
            row.Cells.Add(combobox3)
            row.Cells.Add(combobox4)
            row.Cells.Add(combobox5)
            row.Cells.Add(combobox6)
        ElseIf counterActual = 4 Then
            row.Cells.Add(comboxbox1)
            row.Cells.Add(combobox2)
            row.Cells.Add(combobox3)
            row.Cells.Add(combobox4)
            row.Cells.Add(combobox5)
            row.Cells.Add(combobox6)
            row.Cells.Add(combobox7)
            row.Cells.Add(combobox8)
        End If
        row.Cells.Add(time)
        DataGridView1.Rows.Add(row)
    End Sub
    ''' <summary>
    ''' Blocks its caller until Setup.Data_Rd_Successful becomes True or the time limit passes.
    ''' Because DoEvents processes queued window messages, other event handlers can run inside this
    ''' loop, including any that set the flag.
    ''' </summary>
    Private Sub Wait_For_Result()
        Dim t_start As Long
        Dim t_end As Long
        ' The flag is cleared first so that a result left over from an earlier read cannot end
        ' this wait at once.
        Setup.Data_Rd_Successful = False
        ' Now.Ticks follows the wall clock. Math.Abs makes a backwards clock change count as
        ' elapsed time rather than as a negative value.
        t_start = Now.Ticks
        Do Until Setup.Data_Rd_Successful = True
            Application.DoEvents()
            t_end = Now.Ticks
            ' Ticks are 100 ns, so 0.0001 * ticks is milliseconds. The wait gives up after 300 ms
            ' (3,000,000 ticks). On timeout the flag is forced to True, so it is always True on
            ' return and does not show whether a result arrived; Data_Array is emptied, so no
            ' earlier reply is read as this one.
            If (0.0001 * Math.Abs(t_end - t_start) > Setup.LoopTimeExitConfig) Then
                Setup.Data_Rd_Successful = True
                Setup.Data_Array = ""
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Lets the form close only when running is 0; running 1 cancels the close with a warning, and
    ''' any other value skips both branches and closes with no prompt.
    ''' </summary>
    Private Sub ModifyUserDefinedSeq_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If running = 0 Then
            ' run_pause_stop is reset before any prompt, so it stays 0 even if the user later
            ' cancels the close.
            run_pause_stop = 0
            If SaveRequire = 1 Then
                ' Only a pending change (SaveRequire = 1) triggers the Yes/No/Cancel prompt;
                ' otherwise the form closes at once.
                Dim result = MessageBox.Show("Do you want to save the changes?", "Save Sequence", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If result = DialogResult.Yes Then
                    Dim savesequence = New Save_As()
                    ' Save_As runs modally with this form as owner. Closing goes on whatever the
                    ' user does in that dialog, because e.Cancel is left unset.
                    savesequence.ShowDialog(Me)
                    ' IgnoreInterupt is reached through the type name and reset to 0 on every path
                    ' that lets the form close.
                    U1816x_SFP.IgnoreInterupt = 0
                    Me.Enabled = False

                    Dim callback As U1816x_SFP
                    ' Requires the form to have been shown with a U1816x_SFP as Owner. Any other
                    ' owner makes CType throw, and no owner leaves callback as Nothing before
                    ' PageRefresh is called.
                    callback = CType(Owner, U1816x_SFP)
                    callback.PageRefresh()
                ElseIf result = DialogResult.No Then
                    U1816x_SFP.IgnoreInterupt = 0
                    Me.Enabled = False
                    Dim callback As U1816x_SFP
                    callback = CType(Owner, U1816x_SFP)
                    callback.PageRefresh()
                ElseIf result = DialogResult.Cancel Then
                    ' Cancel keeps the form open with SaveRequire still 1, so the next close asks
                    ' again.
                    e.Cancel = True
                End If
            Else
                U1816x_SFP.IgnoreInterupt = 0
                Me.Enabled = False
                Dim callback As U1816x_SFP
                callback = CType(Owner, U1816x_SFP)
                callback.PageRefresh()
            End If
        ElseIf running = 1 Then
            MessageBox.Show("Program is running", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
        End If
    End Sub
    Private Sub Add_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add_Btn.Click
        AddRow()
        ' Marking the table as changed makes the closing handler offer to save.
        SaveRequire = 1
    End Sub
    ''' <summary>
    ''' Inserts a default row just below the current row and then shifts the numbers of the rows
    ''' after it. It needs a current row whenever the grid is not empty.
    ''' </summary>
    Private Sub AddRow()
        Dim row As New DataGridViewRow()
        Dim counter As New DataGridViewTextBoxCell()
        Dim comboxbox1 As New DataGridViewComboBoxCell()
        Dim combobox2 As New DataGridViewComboBoxCell()
        Dim combobox3 As New DataGridViewComboBoxCell()
        Dim combobox4 As New DataGridViewComboBoxCell()
        Dim combobox5 As New DataGridViewComboBoxCell()
        Dim combobox6 As New DataGridViewComboBoxCell()
        Dim combobox7 As New DataGridViewComboBoxCell()
        Dim combobox8 As New DataGridViewComboBoxCell()
        Dim time As New DataGridViewTextBoxCell()

        ' An empty grid gives the string "1". Otherwise the value is the integer CurrentRow.Index
        ' + 1, the current row's own number, which the loop below corrects once the row is in
        ' place.
        If DataGridView1.Rows.Count = 0 Then
            counter.Value = "1"
        Else
            counter.Value = DataGridView1.CurrentRow.Index + 1
        End If
        time.Value = 25

        comboxbox1.Items.Add("Port 1")
        comboxbox1.Items.Add("Port 2")
        comboxbox1.Items.Add("Port 3")
        comboxbox1.Items.Add("Port 4")
        comboxbox1.Items.Add("Port 5")
        comboxbox1.Items.Add("Port 6")
        comboxbox1.Items.Add("Open All")
        comboxbox1.Value = "Open All"
        combobox2.Items.Add("Port 1")
        combobox2.Items.Add("Port 2")
        combobox2.Items.Add("Port 3")
        combobox2.Items.Add("Port 4")
        combobox2.Items.Add("Port 5")
        combobox2.Items.Add("Port 6")
        combobox2.Items.Add("Open All")
        combobox2.Value = "Open All"
        combobox3.Items.Add("Port 1")
        combobox3.Items.Add("Port 2")
        combobox3.Items.Add("Port 3")
        combobox3.Items.Add("Port 4")
        combobox3.Items.Add("Port 5")
        combobox3.Items.Add("Port 6")
        combobox3.Items.Add("Open All")
        combobox3.Value = "Open All"
        combobox4.Items.Add("Port 1")
        combobox4.Items.Add("Port 2")
        combobox4.Items.Add("Port 3")
        combobox4.Items.Add("Port 4")
        combobox4.Items.Add("Port 5")
        combobox4.Items.Add("Port 6")
        combobox4.Items.Add("Open All")
        combobox4.Value = "Open All"
        combobox5.Items.Add("Port 1")
        combobox5.Items.Add("Port 2")
        combobox5.Items.Add("Port 3")
        combobox5.Items.Add("Port 4")
        combobox5.Items.Add("Port 5")
        combobox5.Items.Add("Port 6")
        combobox5.Items.Add("Open All")
        combobox5.Value = "Open All"
        combobox6.Items.Add("Port 1")
        combobox6.Items.Add("Port 2")
        combobox6.Items.Add("Port 3")
        combobox6.Items.Add("Port 4")
        combobox6.Items.Add("Port 5")
        combobox6.Items.Add("Port 6")
        combobox6.Items.Add("Open All")
        combobox6.Value = "Open All"
        combobox7.Items.Add("Port 1")
        combobox7.Items.Add("Port 2")
        combobox7.Items.Add("Port 3")
        combobox7.Items.Add("Port 4")
        combobox7.Items.Add("Port 5")
        combobox7.Items.Add("Port 6")
        combobox7.Items.Add("Open All")
        combobox7.Value = "Open All"
        combobox8.Items.Add("Port 1")
        combobox8.Items.Add("Port 2")
        combobox8.Items.Add("Port 3")
        combobox8.Items.Add("Port 4")
        combobox8.Items.Add("Port 5")
        combobox8.Items.Add("Port 6")
        combobox8.Items.Add("Open All")
        combobox8.Value = "Open All"

        row.Cells.Add(counter)
        If counterActual = 1 Then
            row.Cells.Add(comboxbox1)
            row.Cells.Add(combobox2)
        ElseIf counterActual = 2 Then
            row.Cells.Add(comboxbox1)
            row.Cells.Add(combobox2)
            row.Cells.Add(combobox3)
            row.Cells.Add(combobox4)
        ElseIf counterActual = 3 Then
            row.Cells.Add(comboxbox1)
            row.Cells.Add(combobox2)
            row.Cells.Add(combobox3)
            row.Cells.Add(combobox4)
            row.Cells.Add(combobox5)
            row.Cells.Add(combobox6)
        ElseIf counterActual = 4 Then
            row.Cells.Add(comboxbox1)
            row.Cells.Add(combobox2)
            row.Cells.Add(combobox3)
            row.Cells.Add(combobox4)
            row.Cells.Add(combobox5)
            row.Cells.Add(combobox6)
            row.Cells.Add(combobox7)
            row.Cells.Add(combobox8)
        End If
        row.Cells.Add(time)

        If DataGridView1.Rows.Count = 0 Then
            DataGridView1.Rows.Add(row)
        ElseIf DataGridView1.CurrentRow.Index >= 0 Then
            DataGridView1.Rows.Insert(DataGridView1.CurrentRow.Index + 1, row)
            Dim temp As Integer = DataGridView1.CurrentRow.Index
            ' The loop counter i is not used; temp walks the row indexes from the current row to
            ' the last row.
            For i = temp To DataGridView1.RowCount - 1

                ' A row at index k whose number is k is moved to k + 1; the Object-to-String =
                ' compares numerically, so integer 2 matches "2". For rows 1, 2, 3 with row 0
                ' current, the new row gets 1 at index 1, giving 1, 1, 2, 3. Indexes 1 to 3 then
                ' match and become 2, 3, 4, so the result is 1, 2, 3, 4.
                If DataGridView1.Rows(temp).Cells(0).Value = Convert.ToString(temp) Then
                    DataGridView1.Rows(temp).Cells(0).Value = temp + 1
                End If
                temp = temp + 1
            Next
        End If
    End Sub
    Private Sub Delete_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete_Button.Click

        ' Needs a current row, and never removes the last remaining row, so the grid always keeps
        ' at least one row.
        If DataGridView1.CurrentRow.Index >= 0 AndAlso DataGridView1.Rows.Count > 1 Then

            Dim temp As Integer = DataGridView1.CurrentRow.Index
            DataGridView1.Rows.RemoveAt(DataGridView1.CurrentRow.Index)
            For i = temp To DataGridView1.RowCount - 1

                ' After the removal, a row at index k still holding its old number k + 2 becomes k
                ' + 1. For 1, 2, 3, 4 with index 1 deleted, the grid holds 1, 3, 4; then 3 becomes
                ' 2 and 4 becomes 3.
                If DataGridView1.Rows(temp).Cells(0).Value = Convert.ToString(temp + 2) Then
                    DataGridView1.Rows(temp).Cells(0).Value = temp + 1
                End If
                temp = temp + 1
            Next
        End If
        SaveRequire = 1
    End Sub
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim SaveSequence = New Save_As()
        SaveSequence.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Writes Table1's instrument names as a header line, then every Table2 row as comma-separated
    ''' values, to fileName in the Sequence folder under My Documents. Afterwards SaveRequire is
    ''' cleared.
    ''' </summary>
    Sub SaveAs(ByVal fileName As String)
        Dim file As System.IO.StreamWriter

        ' CreateDirectory also creates the parent folder when it is missing.
        If (System.IO.Directory.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\Agilent U1816x\Sequence")) Then
        Else
            System.IO.Directory.CreateDirectory(System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\Agilent U1816x\Sequence")
        End If

        ' A column count of three or fewer means no instrument names, which matches the three
        ' fixed columns CreateTable gives the list view.
        If Table1.Columns.Count <= 3 Then
            MessageBox.Show("Nothing to save")
        Else
            ' Moving the current cell ends editing of the cell being edited, so its value is
            ' committed before the rows are read. The indexer needs Table2 to have at least one
            ' row.
            Table2.CurrentCell = Table2(0, 0)
            Dim Instrument As Integer = Table1.Columns.Count()
            Dim RowCount As Integer = Table2.Rows.Count()
            Dim ColumnCount As Integer = Table2.ColumnCount()
            Dim x As String
            x = ""

            ' Header names are read from column 2 up to Count − 2. With 5 columns (two
            ' instruments), the loop adds column 2 and a comma, then column 3 follows, giving
            ' "name1,name2".
            For ColumnIndex As Integer = 2 To Instrument - 3
                x = x & Table1.Columns(ColumnIndex).Text & ","
            Next
            x = x & Table1.Columns(Instrument - 2).Text
            x = x & vbCrLf

            ' Each row becomes one line of cell values in column order, for example "1,Port 1,Open
            ' All,25". A cell whose Value is Nothing adds an empty field.
            For RowIndex As Integer = 0 To RowCount - 1
                For CellIndex As Integer = 0 To ColumnCount - 2
                    x = x & Table2.Rows(RowIndex).Cells(CellIndex).Value & ","
                Next
                x = x & Table2.Rows(RowIndex).Cells(ColumnCount - 1).Value
                x = x & vbCrLf
            Next

            ' fileName is joined to the folder exactly as given, with no extension added.
            ' StreamWriter replaces any file that already has that name.
            fileName = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\Agilent U1816x\Sequence\" & fileName
            file = New System.IO.StreamWriter(fileName)
            ' x already ends with vbCrLf, so WriteLine leaves one empty line at the end of the
            ' file.
            file.WriteLine(x)
            file.Close()
        End If
        ' SaveRequire is cleared on both paths, including after "Nothing to save".
        SaveRequire = 0
    End Sub
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Dim DeleteSequence = New Delete_File()
        DeleteSequence.ShowDialog(Me)
    End Sub
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click

        Dim Result As DialogResult
        ' The No button is the default, so pressing Enter keeps the sequence.
        Result = MessageBox.Show("Clear all the sequence?", "Clear All Sequence", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        If Result = DialogResult.Yes Then
            Dim temp As Integer = 1
            ' Rows are removed from the last index down, so every index left to visit stays valid.
            For index As Integer = DataGridView1.Rows.Count - 1 To 0 Step -1
                DataGridView1.Rows.RemoveAt(index)
            Next
            ' On the now empty grid, AddRow appends a single row numbered "1". SaveRequire is left
            ' as it was.
            AddRow()
        End If
    End Sub
    ''' <summary>
    ''' Locks editing and navigation but leaves Run_Stop_toggle as it is, so that control keeps
    ''' whatever state it had.
    ''' </summary>
    Private Sub Disable_Btn()
        Repeat_TxtBox.Enabled = False
        Step_Btn.Enabled = False
        Add_Btn.Enabled = False
        Delete_Button.Enabled = False
        PictureBox_Refresh.Enabled = False
        BackMain_Btn.Enabled = False
        MenuStrip1.Enabled = False
        DataGridView1.Enabled = False
    End Sub
    ''' <summary>
    ''' Unlike Disable_Btn, this method also enables Run_Stop_toggle.
    ''' </summary>
    Private Sub Enable_Btn()
        Repeat_TxtBox.Enabled = True
        Step_Btn.Enabled = True
        Add_Btn.Enabled = True
        Delete_Button.Enabled = True
        PictureBox_Refresh.Enabled = True
        BackMain_Btn.Enabled = True
        MenuStrip1.Enabled = True
        Run_Stop_toggle.Enabled = True
        DataGridView1.Enabled = True
    End Sub

End Class
