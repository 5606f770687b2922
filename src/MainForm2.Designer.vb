<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm2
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm2))
		Me.TrackBar1 = New System.Windows.Forms.TrackBar()
		Me.CheckBox1 = New System.Windows.Forms.CheckBox()
		Me.CheckBox2 = New System.Windows.Forms.CheckBox()
		Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.Button5 = New System.Windows.Forms.Button()
		Me.RadioButton2 = New System.Windows.Forms.RadioButton()
		Me.RadioButton1 = New System.Windows.Forms.RadioButton()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.TextBox1 = New System.Windows.Forms.TextBox()
		Me.Button3 = New System.Windows.Forms.Button()
		Me.Button4 = New System.Windows.Forms.Button()
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
		Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.Button6 = New System.Windows.Forms.Button()
		Me.Button7 = New System.Windows.Forms.Button()
		CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.StatusStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'TrackBar1
		'
		Me.TrackBar1.AutoSize = False
		Me.TrackBar1.Location = New System.Drawing.Point(14, 14)
		Me.TrackBar1.Maximum = 31
		Me.TrackBar1.Name = ""
		Me.TrackBar1.Orientation = System.Windows.Forms.Orientation.Vertical
		Me.TrackBar1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TrackBar1.Size = New System.Drawing.Size(45, 197)
		Me.TrackBar1.TabIndex = 1
		Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.TopLeft
		'
		'CheckBox1
		'
		Me.CheckBox1.AutoSize = True
		Me.CheckBox1.Location = New System.Drawing.Point(12, 47)
		Me.CheckBox1.Name = ""
		Me.CheckBox1.Size = New System.Drawing.Size(49, 17)
		Me.CheckBox1.TabIndex = 5
		Me.CheckBox1.Text = "Solo"
		Me.CheckBox1.UseVisualStyleBackColor = True
		'
		'CheckBox2
		'
		Me.CheckBox2.AutoSize = True
		Me.CheckBox2.Location = New System.Drawing.Point(100, 47)
		Me.CheckBox2.Name = ""
		Me.CheckBox2.Size = New System.Drawing.Size(67, 17)
		Me.CheckBox2.TabIndex = 6
		Me.CheckBox2.Text = "Enabled"
		Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.CheckBox2.UseVisualStyleBackColor = True
		'
		'NumericUpDown1
		'
		Me.NumericUpDown1.Location = New System.Drawing.Point(95, 7)
		Me.NumericUpDown1.Maximum = New Decimal(New Integer() {103, 0, 0, 0})
		Me.NumericUpDown1.Name = ""
		Me.NumericUpDown1.Size = New System.Drawing.Size(50, 20)
		Me.NumericUpDown1.TabIndex = 7
		Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(12, 9)
		Me.Label1.Name = ""
		Me.Label1.Size = New System.Drawing.Size(77, 13)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "Channel"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.Button5)
		Me.GroupBox1.Controls.Add(Me.RadioButton2)
		Me.GroupBox1.Controls.Add(Me.RadioButton1)
		Me.GroupBox1.ForeColor = System.Drawing.SystemColors.InfoText
		Me.GroupBox1.Location = New System.Drawing.Point(12, 99)
		Me.GroupBox1.Name = ""
		Me.GroupBox1.Size = New System.Drawing.Size(163, 48)
		Me.GroupBox1.TabIndex = 10
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Type"
		'
		'Button5
		'
		Me.Button5.Location = New System.Drawing.Point(44, 16)
		Me.Button5.Name = ""
		Me.Button5.Size = New System.Drawing.Size(75, 23)
		Me.Button5.TabIndex = 14
		Me.Button5.Text = "Change"
		Me.Button5.UseVisualStyleBackColor = True
		'
		'RadioButton2
		'
		Me.RadioButton2.AutoSize = True
		Me.RadioButton2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RadioButton2.Location = New System.Drawing.Point(105, 19)
		Me.RadioButton2.Name = ""
		Me.RadioButton2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.RadioButton2.Size = New System.Drawing.Size(52, 17)
		Me.RadioButton2.TabIndex = 1
		Me.RadioButton2.TabStop = True
		Me.RadioButton2.Text = "Servo"
		Me.RadioButton2.UseVisualStyleBackColor = True
		'
		'RadioButton1
		'
		Me.RadioButton1.AutoSize = True
		Me.RadioButton1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RadioButton1.Location = New System.Drawing.Point(6, 19)
		Me.RadioButton1.Name = ""
		Me.RadioButton1.Size = New System.Drawing.Size(52, 17)
		Me.RadioButton1.TabIndex = 0
		Me.RadioButton1.TabStop = True
		Me.RadioButton1.Text = "Relay"
		Me.RadioButton1.UseVisualStyleBackColor = True
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.TrackBar1)
		Me.GroupBox2.Controls.Add(Me.TextBox1)
		Me.GroupBox2.ForeColor = System.Drawing.SystemColors.InfoText
		Me.GroupBox2.Location = New System.Drawing.Point(197, 12)
		Me.GroupBox2.Name = ""
		Me.GroupBox2.Size = New System.Drawing.Size(65, 237)
		Me.GroupBox2.TabIndex = 11
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Value"
		'
		'TextBox1
		'
		Me.TextBox1.Location = New System.Drawing.Point(14, 211)
		Me.TextBox1.Name = ""
		Me.TextBox1.ReadOnly = True
		Me.TextBox1.Size = New System.Drawing.Size(35, 20)
		Me.TextBox1.TabIndex = 3
		Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Button3
		'
		Me.Button3.Location = New System.Drawing.Point(12, 70)
		Me.Button3.Name = ""
		Me.Button3.Size = New System.Drawing.Size(75, 23)
		Me.Button3.TabIndex = 12
		Me.Button3.Text = "Solo"
		Me.Button3.UseVisualStyleBackColor = True
		'
		'Button4
		'
		Me.Button4.Location = New System.Drawing.Point(100, 70)
		Me.Button4.Name = ""
		Me.Button4.Size = New System.Drawing.Size(75, 23)
		Me.Button4.TabIndex = 13
		Me.Button4.Text = "Enabled"
		Me.Button4.UseVisualStyleBackColor = True
		'
		'StatusStrip1
		'
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
		Me.StatusStrip1.Location = New System.Drawing.Point(0, 258)
		Me.StatusStrip1.Name = ""
		Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
		Me.StatusStrip1.Size = New System.Drawing.Size(276, 22)
		Me.StatusStrip1.TabIndex = 15
		Me.StatusStrip1.Text = ""
		'
		'ToolStripStatusLabel1
		'
		Me.ToolStripStatusLabel1.Name = ""
		Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(121, 17)
		Me.ToolStripStatusLabel1.Text = ""
		'
		'Button1
		'
		Me.Button1.Location = New System.Drawing.Point(12, 218)
		Me.Button1.Name = ""
		Me.Button1.Size = New System.Drawing.Size(115, 31)
		Me.Button1.TabIndex = 16
		Me.Button1.Text = "Manual Pulse"
		Me.Button1.UseVisualStyleBackColor = True
		'
		'Button6
		'
		Me.Button6.Location = New System.Drawing.Point(100, 153)
		Me.Button6.Name = ""
		Me.Button6.Size = New System.Drawing.Size(75, 23)
		Me.Button6.TabIndex = 21
		Me.Button6.Text = "Pulse ON"
		Me.Button6.UseVisualStyleBackColor = True
		'
		'Button7
		'
		Me.Button7.Location = New System.Drawing.Point(12, 153)
		Me.Button7.Name = ""
		Me.Button7.Size = New System.Drawing.Size(75, 23)
		Me.Button7.TabIndex = 22
		Me.Button7.Text = "Pulse OFF"
		Me.Button7.UseVisualStyleBackColor = True
		'
		'MainForm2
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(276, 280)
		Me.Controls.Add(Me.Button7)
		Me.Controls.Add(Me.Button6)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.StatusStrip1)
		Me.Controls.Add(Me.Button4)
		Me.Controls.Add(Me.Button3)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.NumericUpDown1)
		Me.Controls.Add(Me.CheckBox2)
		Me.Controls.Add(Me.CheckBox1)
		Me.Controls.Add(Me.GroupBox2)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.HelpButton = True
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MaximumSize = New System.Drawing.Size(378, 330)
		Me.Name = ""
		Me.RightToLeftLayout = True
		Me.Text = ""
		CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.StatusStrip1.ResumeLayout(False)
		Me.StatusStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
	Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
	Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents Button4 As System.Windows.Forms.Button
	Friend WithEvents Button5 As System.Windows.Forms.Button
	Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
	Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents Button6 As System.Windows.Forms.Button
	Friend WithEvents Button7 As System.Windows.Forms.Button
	Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
