Partial Class UserDefinedSeq
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserDefinedSeq))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.USB_Switch = New System.Windows.Forms.Label()
        Me.LabelSN = New System.Windows.Forms.Label()
        Me.LabelPN = New System.Windows.Forms.Label()
        Me.ReturnData_txtBox = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ElementHost4 = New System.Windows.Forms.Integration.ElementHost()
        Me.ElementHost3 = New System.Windows.Forms.Integration.ElementHost()
        Me.ElementHost2 = New System.Windows.Forms.Integration.ElementHost()
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.DisplaySwitch = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Repeat_TxtBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Delete_Button = New System.Windows.Forms.Button()
        Me.Add_Btn = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Run_Stop_toggle = New System.Windows.Forms.CheckBox()
        Me.Step_Btn = New System.Windows.Forms.Button()
        Me.Stop_Btn = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BackMain_Btn = New System.Windows.Forms.Button()
        Me.PictureBox_Refresh = New System.Windows.Forms.PictureBox()
        Me.Time_TxtBox = New System.Windows.Forms.TextBox()
        Me.Counter_Display = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Path_update = New System.Windows.Forms.TextBox()
        Me.txt_UserInput = New System.Windows.Forms.TextBox()
        Me.Counter_Label = New System.Windows.Forms.Label()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.UpdateStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CycleCountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Help1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox_Refresh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.StatusStrip)
        Me.Panel1.Controls.Add(Me.MenuStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(852, 746)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(852, 700)
        Me.Panel2.TabIndex = 59
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.USB_Switch)
        Me.Panel6.Controls.Add(Me.LabelSN)
        Me.Panel6.Controls.Add(Me.LabelPN)
        Me.Panel6.Controls.Add(Me.ReturnData_txtBox)
        Me.Panel6.ForeColor = System.Drawing.Color.Black
        Me.Panel6.Location = New System.Drawing.Point(29, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(777, 41)
        Me.Panel6.TabIndex = 58
        '
        'USB_Switch
        '
        Me.USB_Switch.AutoSize = True
        Me.USB_Switch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.USB_Switch.Location = New System.Drawing.Point(240, 10)
        Me.USB_Switch.Name = "USB_Switch"
        Me.USB_Switch.Size = New System.Drawing.Size(323, 20)
        Me.USB_Switch.TabIndex = 44
        Me.USB_Switch.Text = "U1816x USB Dual SP6T Coaxial Switch"
        '
        'LabelSN
        '
        Me.LabelSN.AutoSize = True
        Me.LabelSN.Location = New System.Drawing.Point(321, 13)
        Me.LabelSN.Name = "LabelSN"
        Me.LabelSN.Size = New System.Drawing.Size(39, 13)
        Me.LabelSN.TabIndex = 52
        Me.LabelSN.Text = "Label3"
        Me.LabelSN.Visible = False
        '
        'LabelPN
        '
        Me.LabelPN.AutoSize = True
        Me.LabelPN.Location = New System.Drawing.Point(274, 13)
        Me.LabelPN.Name = "LabelPN"
        Me.LabelPN.Size = New System.Drawing.Size(39, 13)
        Me.LabelPN.TabIndex = 59
        Me.LabelPN.Text = "Label3"
        Me.LabelPN.Visible = False
        '
        'ReturnData_txtBox
        '
        Me.ReturnData_txtBox.Location = New System.Drawing.Point(255, 10)
        Me.ReturnData_txtBox.Name = "ReturnData_txtBox"
        Me.ReturnData_txtBox.Size = New System.Drawing.Size(100, 20)
        Me.ReturnData_txtBox.TabIndex = 59
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.ElementHost4)
        Me.Panel5.Controls.Add(Me.ElementHost3)
        Me.Panel5.Controls.Add(Me.ElementHost2)
        Me.Panel5.Controls.Add(Me.ElementHost1)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Location = New System.Drawing.Point(29, 525)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(777, 1002)
        Me.Panel5.TabIndex = 57
        '
        'ElementHost4
        '
        Me.ElementHost4.Enabled = False
        Me.ElementHost4.Location = New System.Drawing.Point(22, 753)
        Me.ElementHost4.Name = "ElementHost4"
        Me.ElementHost4.Size = New System.Drawing.Size(734, 235)
        Me.ElementHost4.TabIndex = 54
        Me.ElementHost4.Text = "ElementHost4"
        Me.ElementHost4.Child = Nothing
        '
        'ElementHost3
        '
        Me.ElementHost3.Enabled = False
        Me.ElementHost3.Location = New System.Drawing.Point(22, 512)
        Me.ElementHost3.Name = "ElementHost3"
        Me.ElementHost3.Size = New System.Drawing.Size(734, 235)
        Me.ElementHost3.TabIndex = 53
        Me.ElementHost3.Text = "ElementHost3"
        Me.ElementHost3.Child = Nothing
        '
        'ElementHost2
        '
        Me.ElementHost2.Enabled = False
        Me.ElementHost2.Location = New System.Drawing.Point(22, 271)
        Me.ElementHost2.Name = "ElementHost2"
        Me.ElementHost2.Size = New System.Drawing.Size(734, 235)
        Me.ElementHost2.TabIndex = 52
        Me.ElementHost2.Text = "ElementHost2"
        Me.ElementHost2.Child = Nothing
        '
        'ElementHost1
        '
        Me.ElementHost1.Enabled = False
        Me.ElementHost1.Location = New System.Drawing.Point(22, 30)
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Size = New System.Drawing.Size(734, 235)
        Me.ElementHost1.TabIndex = 51
        Me.ElementHost1.Text = "ElementHost1"
        Me.ElementHost1.Child = Nothing
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(18, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(194, 18)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Switch Status (Display Only)"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.DataGridView1)
        Me.Panel3.Controls.Add(Me.ListView1)
        Me.Panel3.Controls.Add(Me.DisplaySwitch)
        Me.Panel3.Controls.Add(Me.GroupBox2)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Location = New System.Drawing.Point(29, 50)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(777, 469)
        Me.Panel3.TabIndex = 56
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(14, 80)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView1.RowHeadersWidth = 30
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.Size = New System.Drawing.Size(746, 274)
        Me.DataGridView1.TabIndex = 45
        '
        'ListView1
        '
        Me.ListView1.AutoArrange = False
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.Location = New System.Drawing.Point(14, 59)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Scrollable = False
        Me.ListView1.Size = New System.Drawing.Size(746, 297)
        Me.ListView1.TabIndex = 44
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'DisplaySwitch
        '
        Me.DisplaySwitch.AutoSize = True
        Me.DisplaySwitch.Checked = True
        Me.DisplaySwitch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DisplaySwitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisplaySwitch.Location = New System.Drawing.Point(35, 442)
        Me.DisplaySwitch.Name = "DisplaySwitch"
        Me.DisplaySwitch.Size = New System.Drawing.Size(129, 20)
        Me.DisplaySwitch.TabIndex = 43
        Me.DisplaySwitch.Text = "Display Switches"
        Me.DisplaySwitch.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Repeat_TxtBox)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Delete_Button)
        Me.GroupBox2.Controls.Add(Me.Add_Btn)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox2.Location = New System.Drawing.Point(413, 363)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(347, 74)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sequence Programming"
        '
        'Repeat_TxtBox
        '
        Me.Repeat_TxtBox.Location = New System.Drawing.Point(269, 30)
        Me.Repeat_TxtBox.MaxLength = 3
        Me.Repeat_TxtBox.Name = "Repeat_TxtBox"
        Me.Repeat_TxtBox.Size = New System.Drawing.Size(64, 22)
        Me.Repeat_TxtBox.TabIndex = 40
        Me.Repeat_TxtBox.Text = "1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(221, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 16)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Loop :"
        '
        'Delete_Button
        '
        Me.Delete_Button.Location = New System.Drawing.Point(126, 28)
        Me.Delete_Button.Name = "Delete_Button"
        Me.Delete_Button.Size = New System.Drawing.Size(75, 27)
        Me.Delete_Button.TabIndex = 38
        Me.Delete_Button.Text = "Delete"
        Me.Delete_Button.UseVisualStyleBackColor = True
        '
        'Add_Btn
        '
        Me.Add_Btn.Location = New System.Drawing.Point(22, 28)
        Me.Add_Btn.Name = "Add_Btn"
        Me.Add_Btn.Size = New System.Drawing.Size(75, 27)
        Me.Add_Btn.TabIndex = 37
        Me.Add_Btn.Text = "Add"
        Me.Add_Btn.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Run_Stop_toggle)
        Me.GroupBox1.Controls.Add(Me.Step_Btn)
        Me.GroupBox1.Controls.Add(Me.Stop_Btn)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 363)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(347, 74)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sequence Execution"
        '
        'Run_Stop_toggle
        '
        Me.Run_Stop_toggle.Appearance = System.Windows.Forms.Appearance.Button
        Me.Run_Stop_toggle.AutoSize = True
        Me.Run_Stop_toggle.Location = New System.Drawing.Point(134, 28)
        Me.Run_Stop_toggle.Name = "Run_Stop_toggle"
        Me.Run_Stop_toggle.Size = New System.Drawing.Size(85, 26)
        Me.Run_Stop_toggle.TabIndex = 42
        Me.Run_Stop_toggle.Text = "Run/Pause"
        Me.Run_Stop_toggle.UseVisualStyleBackColor = True
        '
        'Step_Btn
        '
        Me.Step_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Step_Btn.Location = New System.Drawing.Point(21, 28)
        Me.Step_Btn.Name = "Step_Btn"
        Me.Step_Btn.Size = New System.Drawing.Size(75, 27)
        Me.Step_Btn.TabIndex = 39
        Me.Step_Btn.Text = "Step"
        Me.Step_Btn.UseVisualStyleBackColor = True
        '
        'Stop_Btn
        '
        Me.Stop_Btn.Location = New System.Drawing.Point(251, 28)
        Me.Stop_Btn.Name = "Stop_Btn"
        Me.Stop_Btn.Size = New System.Drawing.Size(75, 27)
        Me.Stop_Btn.TabIndex = 41
        Me.Stop_Btn.Text = "Stop"
        Me.Stop_Btn.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.BackMain_Btn)
        Me.Panel4.Controls.Add(Me.PictureBox_Refresh)
        Me.Panel4.Controls.Add(Me.Time_TxtBox)
        Me.Panel4.Controls.Add(Me.Counter_Display)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.Path_update)
        Me.Panel4.Controls.Add(Me.txt_UserInput)
        Me.Panel4.Controls.Add(Me.Counter_Label)
        Me.Panel4.Location = New System.Drawing.Point(14, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(746, 48)
        Me.Panel4.TabIndex = 40
        '
        'BackMain_Btn
        '
        Me.BackMain_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.BackMain_Btn.Location = New System.Drawing.Point(10, 9)
        Me.BackMain_Btn.Name = "BackMain_Btn"
        Me.BackMain_Btn.Size = New System.Drawing.Size(105, 23)
        Me.BackMain_Btn.TabIndex = 45
        Me.BackMain_Btn.Text = "<< Main Panel"
        Me.BackMain_Btn.UseVisualStyleBackColor = True
        '
        'PictureBox_Refresh
        '
        Me.PictureBox_Refresh.BackgroundImage = My.Resources.Resources.Refresh
        Me.PictureBox_Refresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox_Refresh.Location = New System.Drawing.Point(697, 6)
        Me.PictureBox_Refresh.Name = "PictureBox_Refresh"
        Me.PictureBox_Refresh.Size = New System.Drawing.Size(33, 29)
        Me.PictureBox_Refresh.TabIndex = 58
        Me.PictureBox_Refresh.TabStop = False
        '
        'Time_TxtBox
        '
        Me.Time_TxtBox.BackColor = System.Drawing.Color.Navy
        Me.Time_TxtBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Time_TxtBox.ForeColor = System.Drawing.Color.White
        Me.Time_TxtBox.Location = New System.Drawing.Point(508, 9)
        Me.Time_TxtBox.Name = "Time_TxtBox"
        Me.Time_TxtBox.ReadOnly = True
        Me.Time_TxtBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Time_TxtBox.Size = New System.Drawing.Size(56, 22)
        Me.Time_TxtBox.TabIndex = 51
        Me.Time_TxtBox.Text = "00:00"
        '
        'Counter_Display
        '
        Me.Counter_Display.BackColor = System.Drawing.Color.Navy
        Me.Counter_Display.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Counter_Display.ForeColor = System.Drawing.Color.White
        Me.Counter_Display.Location = New System.Drawing.Point(261, 9)
        Me.Counter_Display.Name = "Counter_Display"
        Me.Counter_Display.ReadOnly = True
        Me.Counter_Display.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Counter_Display.Size = New System.Drawing.Size(56, 22)
        Me.Counter_Display.TabIndex = 50
        Me.Counter_Display.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(360, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(156, 16)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Elapsed Time (min:sec) :"
        '
        'Path_update
        '
        Me.Path_update.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Path_update.Location = New System.Drawing.Point(15, 10)
        Me.Path_update.Name = "Path_update"
        Me.Path_update.Size = New System.Drawing.Size(100, 20)
        Me.Path_update.TabIndex = 47
        Me.Path_update.Visible = False
        '
        'txt_UserInput
        '
        Me.txt_UserInput.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txt_UserInput.Location = New System.Drawing.Point(533, 10)
        Me.txt_UserInput.Name = "txt_UserInput"
        Me.txt_UserInput.Size = New System.Drawing.Size(100, 20)
        Me.txt_UserInput.TabIndex = 46
        Me.txt_UserInput.Visible = False
        '
        'Counter_Label
        '
        Me.Counter_Label.AutoSize = True
        Me.Counter_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Counter_Label.Location = New System.Drawing.Point(198, 12)
        Me.Counter_Label.Name = "Counter_Label"
        Me.Counter_Label.Size = New System.Drawing.Size(60, 16)
        Me.Counter_Label.TabIndex = 30
        Me.Counter_Label.Text = "Counter :"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdateStatus, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel1})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 724)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(852, 22)
        Me.StatusStrip.TabIndex = 58
        '
        'UpdateStatus
        '
        Me.UpdateStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.UpdateStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateStatus.Name = "UpdateStatus"
        Me.UpdateStatus.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.UpdateStatus.Size = New System.Drawing.Size(4, 17)
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.Red
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(833, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgramToolStripMenuItem, Me.UtilityToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(852, 24)
        Me.MenuStrip1.TabIndex = 53
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ProgramToolStripMenuItem
        '
        Me.ProgramToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.SaveToolStripMenuItem, Me.RecallToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ExportToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ProgramToolStripMenuItem.Name = "ProgramToolStripMenuItem"
        Me.ProgramToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ProgramToolStripMenuItem.Text = "Program"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'RecallToolStripMenuItem
        '
        Me.RecallToolStripMenuItem.Name = "RecallToolStripMenuItem"
        Me.RecallToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.RecallToolStripMenuItem.Text = "Recall"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.ExportToolStripMenuItem.Text = "Export"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.ExitToolStripMenuItem.Text = "Close"
        '
        'UtilityToolStripMenuItem
        '
        Me.UtilityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CycleCountToolStripMenuItem})
        Me.UtilityToolStripMenuItem.Name = "UtilityToolStripMenuItem"
        Me.UtilityToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.UtilityToolStripMenuItem.Text = "Utility "
        '
        'CycleCountToolStripMenuItem
        '
        Me.CycleCountToolStripMenuItem.Name = "CycleCountToolStripMenuItem"
        Me.CycleCountToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.CycleCountToolStripMenuItem.Text = "Cycle Count"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Help1ToolStripMenuItem, Me.OnlineSupportToolStripMenuItem, Me.AboutToolStripMenuItem1})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'Help1ToolStripMenuItem
        '
        Me.Help1ToolStripMenuItem.Name = "Help1ToolStripMenuItem"
        Me.Help1ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.Help1ToolStripMenuItem.Text = "Help"
        '
        'OnlineSupportToolStripMenuItem
        '
        Me.OnlineSupportToolStripMenuItem.Name = "OnlineSupportToolStripMenuItem"
        Me.OnlineSupportToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.OnlineSupportToolStripMenuItem.Text = "Online Support"
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(154, 22)
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'UserDefinedSeq
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(852, 746)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "UserDefinedSeq"
        Me.Text = "U1816x User Defined Sequence"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox_Refresh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
