<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Lost_Connection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Lost_Connection))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Swap_Btn = New System.Windows.Forms.Button()
        Me.Remove_Btn = New System.Windows.Forms.Button()
        Me.Keep_Btn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Swap in a connected unit:"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(24, 60)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(352, 121)
        Me.ListBox1.TabIndex = 2
        '
        'Swap_Btn
        '
        Me.Swap_Btn.Location = New System.Drawing.Point(139, 195)
        Me.Swap_Btn.Name = "Swap_Btn"
        Me.Swap_Btn.Size = New System.Drawing.Size(75, 23)
        Me.Swap_Btn.TabIndex = 3
        Me.Swap_Btn.Text = "Swap"
        Me.Swap_Btn.UseVisualStyleBackColor = True
        '
        'Remove_Btn
        '
        Me.Remove_Btn.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Remove_Btn.Location = New System.Drawing.Point(220, 195)
        Me.Remove_Btn.Name = "Remove_Btn"
        Me.Remove_Btn.Size = New System.Drawing.Size(75, 23)
        Me.Remove_Btn.TabIndex = 4
        Me.Remove_Btn.Text = "Remove"
        Me.Remove_Btn.UseVisualStyleBackColor = True
        '
        'Keep_Btn
        '
        Me.Keep_Btn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Keep_Btn.Location = New System.Drawing.Point(301, 195)
        Me.Keep_Btn.Name = "Keep_Btn"
        Me.Keep_Btn.Size = New System.Drawing.Size(75, 23)
        Me.Keep_Btn.TabIndex = 5
        Me.Keep_Btn.Text = "Keep"
        Me.Keep_Btn.UseVisualStyleBackColor = True
        '
        'Lost_Connection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Keep_Btn
        Me.ClientSize = New System.Drawing.Size(400, 234)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Swap_Btn)
        Me.Controls.Add(Me.Remove_Btn)
        Me.Controls.Add(Me.Keep_Btn)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Lost_Connection"
        Me.Text = "Lost Connection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Swap_Btn As System.Windows.Forms.Button
    Friend WithEvents Remove_Btn As System.Windows.Forms.Button
    Friend WithEvents Keep_Btn As System.Windows.Forms.Button
End Class
