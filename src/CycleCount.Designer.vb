<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CycleCount
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CycleCount))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.Port_col = New System.Windows.Forms.ColumnHeader
        Me.Switch1_col = New System.Windows.Forms.ColumnHeader
        Me.Switch2_col = New System.Windows.Forms.ColumnHeader
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SN1SW2_Btn = New System.Windows.Forms.Button
        Me.SN1SW1_Btn = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.LabelPN = New System.Windows.Forms.Label
        Me.LabelSN = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ListView3 = New System.Windows.Forms.ListView
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.SN3SW2_Btn = New System.Windows.Forms.Button
        Me.SN3SW1_Btn = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.SN2SW2_Btn = New System.Windows.Forms.Button
        Me.SN2SW1_Btn = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ListView4 = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.SN4SW2_Btn = New System.Windows.Forms.Button
        Me.SN4SW1_Btn = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListView1)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.LabelPN)
        Me.GroupBox1.Controls.Add(Me.LabelSN)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 194)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.Port_col, Me.Switch1_col, Me.Switch2_col})
        Me.ListView1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.Location = New System.Drawing.Point(20, 17)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(290, 140)
        Me.ListView1.TabIndex = 5
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.DisplayIndex = 3
        Me.ColumnHeader1.Width = 0
        '
        'Port_col
        '
        Me.Port_col.DisplayIndex = 0
        Me.Port_col.Text = "Port"
        Me.Port_col.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Port_col.Width = 76
        '
        'Switch1_col
        '
        Me.Switch1_col.DisplayIndex = 1
        Me.Switch1_col.Text = "Switch 1"
        Me.Switch1_col.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Switch1_col.Width = 105
        '
        'Switch2_col
        '
        Me.Switch2_col.DisplayIndex = 2
        Me.Switch2_col.Text = "Switch 2"
        Me.Switch2_col.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Switch2_col.Width = 105
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SN1SW2_Btn)
        Me.Panel1.Controls.Add(Me.SN1SW1_Btn)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(20, 156)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(290, 35)
        Me.Panel1.TabIndex = 42
        '
        'SN1SW2_Btn
        '
        Me.SN1SW2_Btn.Location = New System.Drawing.Point(197, 7)
        Me.SN1SW2_Btn.Name = "SN1SW2_Btn"
        Me.SN1SW2_Btn.Size = New System.Drawing.Size(75, 23)
        Me.SN1SW2_Btn.TabIndex = 2
        Me.SN1SW2_Btn.Text = "Switch 2"
        Me.SN1SW2_Btn.UseVisualStyleBackColor = True
        '
        'SN1SW1_Btn
        '
        Me.SN1SW1_Btn.Location = New System.Drawing.Point(92, 7)
        Me.SN1SW1_Btn.Name = "SN1SW1_Btn"
        Me.SN1SW1_Btn.Size = New System.Drawing.Size(75, 23)
        Me.SN1SW1_Btn.TabIndex = 1
        Me.SN1SW1_Btn.Text = "Switch 1"
        Me.SN1SW1_Btn.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Demi", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Clear Cycle"
        '
        'LabelPN
        '
        Me.LabelPN.AutoSize = True
        Me.LabelPN.Location = New System.Drawing.Point(195, 86)
        Me.LabelPN.Name = "LabelPN"
        Me.LabelPN.Size = New System.Drawing.Size(39, 13)
        Me.LabelPN.TabIndex = 40
        Me.LabelPN.Text = "Label2"
        Me.LabelPN.Visible = False
        '
        'LabelSN
        '
        Me.LabelSN.AutoSize = True
        Me.LabelSN.Location = New System.Drawing.Point(119, 86)
        Me.LabelSN.Name = "LabelSN"
        Me.LabelSN.Size = New System.Drawing.Size(39, 13)
        Me.LabelSN.TabIndex = 41
        Me.LabelSN.Text = "Label3"
        Me.LabelSN.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ListView3)
        Me.GroupBox3.Controls.Add(Me.Panel3)
        Me.GroupBox3.Location = New System.Drawing.Point(21, 398)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(330, 194)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Visible = False
        '
        'ListView3
        '
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.ListView3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView3.Location = New System.Drawing.Point(20, 17)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(290, 140)
        Me.ListView3.TabIndex = 5
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.DisplayIndex = 3
        Me.ColumnHeader10.Width = 0
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.DisplayIndex = 0
        Me.ColumnHeader11.Text = "Port"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader11.Width = 76
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.DisplayIndex = 1
        Me.ColumnHeader12.Text = "Switch 1"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader12.Width = 105
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.DisplayIndex = 2
        Me.ColumnHeader13.Text = "Switch 2"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader13.Width = 105
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.SN3SW2_Btn)
        Me.Panel3.Controls.Add(Me.SN3SW1_Btn)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Location = New System.Drawing.Point(20, 156)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(290, 35)
        Me.Panel3.TabIndex = 42
        '
        'SN3SW2_Btn
        '
        Me.SN3SW2_Btn.Location = New System.Drawing.Point(197, 11)
        Me.SN3SW2_Btn.Name = "SN3SW2_Btn"
        Me.SN3SW2_Btn.Size = New System.Drawing.Size(75, 23)
        Me.SN3SW2_Btn.TabIndex = 2
        Me.SN3SW2_Btn.Text = "Switch 2"
        Me.SN3SW2_Btn.UseVisualStyleBackColor = True
        '
        'SN3SW1_Btn
        '
        Me.SN3SW1_Btn.Location = New System.Drawing.Point(92, 11)
        Me.SN3SW1_Btn.Name = "SN3SW1_Btn"
        Me.SN3SW1_Btn.Size = New System.Drawing.Size(75, 23)
        Me.SN3SW1_Btn.TabIndex = 1
        Me.SN3SW1_Btn.Text = "Switch 1"
        Me.SN3SW1_Btn.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Franklin Gothic Demi", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 15)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Clear Cycle"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ListView2)
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Location = New System.Drawing.Point(21, 202)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(330, 194)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'ListView2
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17})
        Me.ListView2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView2.Location = New System.Drawing.Point(20, 17)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(290, 140)
        Me.ListView2.TabIndex = 5
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.DisplayIndex = 3
        Me.ColumnHeader14.Width = 0
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.DisplayIndex = 0
        Me.ColumnHeader15.Text = "Port"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader15.Width = 76
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.DisplayIndex = 1
        Me.ColumnHeader16.Text = "Switch 1"
        Me.ColumnHeader16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader16.Width = 105
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.DisplayIndex = 2
        Me.ColumnHeader17.Text = "Switch 2"
        Me.ColumnHeader17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader17.Width = 105
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.SN2SW2_Btn)
        Me.Panel4.Controls.Add(Me.SN2SW1_Btn)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Location = New System.Drawing.Point(20, 156)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(290, 35)
        Me.Panel4.TabIndex = 42
        '
        'SN2SW2_Btn
        '
        Me.SN2SW2_Btn.Location = New System.Drawing.Point(197, 11)
        Me.SN2SW2_Btn.Name = "SN2SW2_Btn"
        Me.SN2SW2_Btn.Size = New System.Drawing.Size(75, 23)
        Me.SN2SW2_Btn.TabIndex = 2
        Me.SN2SW2_Btn.Text = "Switch 2"
        Me.SN2SW2_Btn.UseVisualStyleBackColor = True
        '
        'SN2SW1_Btn
        '
        Me.SN2SW1_Btn.Location = New System.Drawing.Point(92, 11)
        Me.SN2SW1_Btn.Name = "SN2SW1_Btn"
        Me.SN2SW1_Btn.Size = New System.Drawing.Size(75, 23)
        Me.SN2SW1_Btn.TabIndex = 1
        Me.SN2SW1_Btn.Text = "Switch 1"
        Me.SN2SW1_Btn.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Franklin Gothic Demi", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 15)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Clear Cycle"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ListView4)
        Me.GroupBox4.Controls.Add(Me.Panel2)
        Me.GroupBox4.Location = New System.Drawing.Point(21, 598)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(330, 194)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Visible = False
        '
        'ListView4
        '
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView4.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView4.Location = New System.Drawing.Point(20, 17)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(290, 140)
        Me.ListView4.TabIndex = 5
        Me.ListView4.UseCompatibleStateImageBehavior = False
        Me.ListView4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.DisplayIndex = 3
        Me.ColumnHeader2.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.DisplayIndex = 0
        Me.ColumnHeader3.Text = "Port"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 76
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.DisplayIndex = 1
        Me.ColumnHeader4.Text = "Switch 1"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 105
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.DisplayIndex = 2
        Me.ColumnHeader5.Text = "Switch 2"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 105
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.SN4SW2_Btn)
        Me.Panel2.Controls.Add(Me.SN4SW1_Btn)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(20, 156)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(290, 35)
        Me.Panel2.TabIndex = 42
        '
        'SN4SW2_Btn
        '
        Me.SN4SW2_Btn.Location = New System.Drawing.Point(197, 11)
        Me.SN4SW2_Btn.Name = "SN4SW2_Btn"
        Me.SN4SW2_Btn.Size = New System.Drawing.Size(75, 23)
        Me.SN4SW2_Btn.TabIndex = 2
        Me.SN4SW2_Btn.Text = "Switch 2"
        Me.SN4SW2_Btn.UseVisualStyleBackColor = True
        '
        'SN4SW1_Btn
        '
        Me.SN4SW1_Btn.Location = New System.Drawing.Point(92, 11)
        Me.SN4SW1_Btn.Name = "SN4SW1_Btn"
        Me.SN4SW1_Btn.Size = New System.Drawing.Size(75, 23)
        Me.SN4SW1_Btn.TabIndex = 1
        Me.SN4SW1_Btn.Text = "Switch 1"
        Me.SN4SW1_Btn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Demi", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Clear Cycle"
        '
        'CycleCount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(411, 209)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CycleCount"
        Me.Text = "Cycle Count"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Port_col As System.Windows.Forms.ColumnHeader
    Friend WithEvents Switch1_col As System.Windows.Forms.ColumnHeader
    Friend WithEvents Switch2_col As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabelSN As System.Windows.Forms.Label
    Friend WithEvents LabelPN As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SN1SW2_Btn As System.Windows.Forms.Button
    Friend WithEvents SN1SW1_Btn As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents SN3SW2_Btn As System.Windows.Forms.Button
    Friend WithEvents SN3SW1_Btn As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents SN2SW2_Btn As System.Windows.Forms.Button
    Friend WithEvents SN2SW1_Btn As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SN4SW2_Btn As System.Windows.Forms.Button
    Friend WithEvents SN4SW1_Btn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
