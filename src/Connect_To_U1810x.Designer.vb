<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Connect_To_U1810x
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Connect_To_U1810x))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txt_UserInput = New System.Windows.Forms.TextBox
        Me.lbl_update = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Cancel_Btn = New System.Windows.Forms.Button
        Me.Actual_Btn = New System.Windows.Forms.RadioButton
        Me.Ok_Btn = New System.Windows.Forms.Button
        Me.Simulation_RB = New System.Windows.Forms.RadioButton
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.txt_UserInput)
        Me.Panel1.Controls.Add(Me.lbl_update)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(-4, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(328, 281)
        Me.Panel1.TabIndex = 15
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Mobile_Launch_logo1
        Me.PictureBox1.Location = New System.Drawing.Point(43, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(247, 67)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'txt_UserInput
        '
        Me.txt_UserInput.Location = New System.Drawing.Point(113, 57)
        Me.txt_UserInput.Name = "txt_UserInput"
        Me.txt_UserInput.Size = New System.Drawing.Size(100, 20)
        Me.txt_UserInput.TabIndex = 43
        Me.txt_UserInput.Visible = False
        '
        'lbl_update
        '
        Me.lbl_update.AutoSize = True
        Me.lbl_update.Location = New System.Drawing.Point(163, 61)
        Me.lbl_update.Name = "lbl_update"
        Me.lbl_update.Size = New System.Drawing.Size(0, 13)
        Me.lbl_update.TabIndex = 42
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(187, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 21)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "DC - 67 GHz"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(43, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(252, 21)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "USB Dual SP6T Coaxial Switch"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(43, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 21)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "U1816x "
        '
        'Cancel_Btn
        '
        Me.Cancel_Btn.Location = New System.Drawing.Point(189, 225)
        Me.Cancel_Btn.Name = "Cancel_Btn"
        Me.Cancel_Btn.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Btn.TabIndex = 14
        Me.Cancel_Btn.Text = "Cancel"
        Me.Cancel_Btn.UseVisualStyleBackColor = True
        '
        'Actual_Btn
        '
        Me.Actual_Btn.AutoSize = True
        Me.Actual_Btn.Font = New System.Drawing.Font("Franklin Gothic Book", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Actual_Btn.Location = New System.Drawing.Point(189, 167)
        Me.Actual_Btn.Name = "Actual_Btn"
        Me.Actual_Btn.Size = New System.Drawing.Size(66, 21)
        Me.Actual_Btn.TabIndex = 11
        Me.Actual_Btn.TabStop = True
        Me.Actual_Btn.Text = "Actual"
        Me.Actual_Btn.UseVisualStyleBackColor = True
        '
        'Ok_Btn
        '
        Me.Ok_Btn.Location = New System.Drawing.Point(106, 225)
        Me.Ok_Btn.Name = "Ok_Btn"
        Me.Ok_Btn.Size = New System.Drawing.Size(75, 23)
        Me.Ok_Btn.TabIndex = 13
        Me.Ok_Btn.Text = "Ok"
        Me.Ok_Btn.UseVisualStyleBackColor = True
        '
        'Simulation_RB
        '
        Me.Simulation_RB.AutoSize = True
        Me.Simulation_RB.Font = New System.Drawing.Font("Franklin Gothic Book", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Simulation_RB.Location = New System.Drawing.Point(64, 167)
        Me.Simulation_RB.Name = "Simulation_RB"
        Me.Simulation_RB.Size = New System.Drawing.Size(99, 21)
        Me.Simulation_RB.TabIndex = 10
        Me.Simulation_RB.TabStop = True
        Me.Simulation_RB.Text = "Simulation "
        Me.Simulation_RB.UseVisualStyleBackColor = True
        '
        'Connect_To_U1810x
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(324, 276)
        Me.Controls.Add(Me.Cancel_Btn)
        Me.Controls.Add(Me.Actual_Btn)
        Me.Controls.Add(Me.Ok_Btn)
        Me.Controls.Add(Me.Simulation_RB)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(340, 315)
        Me.MinimumSize = New System.Drawing.Size(340, 315)
        Me.Name = "Connect_To_U1810x"
        Me.Text = "Connect To U1816x"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Cancel_Btn As System.Windows.Forms.Button
    Friend WithEvents Actual_Btn As System.Windows.Forms.RadioButton
    Friend WithEvents Ok_Btn As System.Windows.Forms.Button
    Friend WithEvents Simulation_RB As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_UserInput As System.Windows.Forms.TextBox
    Friend WithEvents lbl_update As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
