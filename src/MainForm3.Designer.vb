<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist nur mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Private components As System.ComponentModel.IContainer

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

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm3))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FensterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NeuerLokreglerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NeueWeichenstellpultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.JToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InterfaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZentraleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllgemeinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GamepadJoystickToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProgrammierungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LokdecoderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SX2LokdecoderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DCCLokdecoderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SXBusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MonitorSX0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MonitorSX1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MonitorSX2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.StatusStrip1.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(152, 233)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 31)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Führer"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(32, 233)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(114, 31)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Fahrt"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 280)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(388, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(170, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.ToolTipText = "ToolStripStatusLabel2"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel3.Enabled = False
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(26, 17)
        Me.ToolStripStatusLabel3.Text = "SX0"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BackColor = System.Drawing.Color.GreenYellow
        Me.ToolStripStatusLabel4.Enabled = False
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(26, 17)
        Me.ToolStripStatusLabel4.Text = "SX1"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Enabled = False
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(26, 17)
        Me.ToolStripStatusLabel5.Text = "SX2"
        '
        'TrackBar1
        '
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.Location = New System.Drawing.Point(14, 14)
        Me.TrackBar1.Maximum = 31
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TrackBar1.Size = New System.Drawing.Size(45, 197)
        Me.TrackBar1.TabIndex = 1
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(71, 68)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(49, 17)
        Me.CheckBox1.TabIndex = 5
        Me.CheckBox1.Text = "Licht"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(161, 68)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(67, 17)
        Me.CheckBox2.TabIndex = 6
        Me.CheckBox2.Text = "Funktion"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(154, 36)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {103, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(50, 20)
        Me.NumericUpDown1.TabIndex = 7
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(71, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Adresse SXBus"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox1.Location = New System.Drawing.Point(71, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(165, 52)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fahrtrichtung"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(45, 18)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 14
        Me.Button5.Text = "Wechseln"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(107, 21)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RadioButton2.Size = New System.Drawing.Size(52, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Rück"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(6, 21)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(52, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Voll"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.TrackBar1)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox2.Location = New System.Drawing.Point(273, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(65, 234)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fahrstufe"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(14, 206)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(35, 20)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(71, 91)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "Licht"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(161, 91)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "Funktion"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FensterToolStripMenuItem, Me.OptionenToolStripMenuItem, Me.ProgrammierungToolStripMenuItem, Me.SXBusToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(388, 24)
        Me.MenuStrip1.TabIndex = 19
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FensterToolStripMenuItem
        '
        Me.FensterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuerLokreglerToolStripMenuItem, Me.NeueWeichenstellpultToolStripMenuItem, Me.JToolStripMenuItem})
        Me.FensterToolStripMenuItem.Name = "FensterToolStripMenuItem"
        Me.FensterToolStripMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.FensterToolStripMenuItem.Text = "Programm"
        '
        'NeuerLokreglerToolStripMenuItem
        '
        Me.NeuerLokreglerToolStripMenuItem.Name = "NeuerLokreglerToolStripMenuItem"
        Me.NeuerLokreglerToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.NeuerLokreglerToolStripMenuItem.Text = "Neuer Lokregler"
        '
        'NeueWeichenstellpultToolStripMenuItem
        '
        Me.NeueWeichenstellpultToolStripMenuItem.Name = "NeueWeichenstellpultToolStripMenuItem"
        Me.NeueWeichenstellpultToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.NeueWeichenstellpultToolStripMenuItem.Text = "Neues Weichenstellpult"
        '
        'JToolStripMenuItem
        '
        Me.JToolStripMenuItem.Enabled = False
        Me.JToolStripMenuItem.Name = "JToolStripMenuItem"
        Me.JToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.JToolStripMenuItem.Text = "Joystick"
        '
        'OptionenToolStripMenuItem
        '
        Me.OptionenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InterfaceToolStripMenuItem, Me.ZentraleToolStripMenuItem, Me.AllgemeinToolStripMenuItem, Me.GamepadJoystickToolStripMenuItem})
        Me.OptionenToolStripMenuItem.Name = "OptionenToolStripMenuItem"
        Me.OptionenToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
        Me.OptionenToolStripMenuItem.Text = "Optionen"
        '
        'InterfaceToolStripMenuItem
        '
        Me.InterfaceToolStripMenuItem.Name = "InterfaceToolStripMenuItem"
        Me.InterfaceToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.InterfaceToolStripMenuItem.Text = "SX0 Interface"
        '
        'ZentraleToolStripMenuItem
        '
        Me.ZentraleToolStripMenuItem.Name = "ZentraleToolStripMenuItem"
        Me.ZentraleToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ZentraleToolStripMenuItem.Text = "Zentrale"
        '
        'AllgemeinToolStripMenuItem
        '
        Me.AllgemeinToolStripMenuItem.Name = "AllgemeinToolStripMenuItem"
        Me.AllgemeinToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AllgemeinToolStripMenuItem.Text = "Allgemein"
        '
        'GamepadJoystickToolStripMenuItem
        '
        Me.GamepadJoystickToolStripMenuItem.Name = "GamepadJoystickToolStripMenuItem"
        Me.GamepadJoystickToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.GamepadJoystickToolStripMenuItem.Text = "Gamepad/Joystick"
        '
        'ProgrammierungToolStripMenuItem
        '
        Me.ProgrammierungToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LokdecoderToolStripMenuItem, Me.SX2LokdecoderToolStripMenuItem, Me.DCCLokdecoderToolStripMenuItem})
        Me.ProgrammierungToolStripMenuItem.Name = "ProgrammierungToolStripMenuItem"
        Me.ProgrammierungToolStripMenuItem.Size = New System.Drawing.Size(110, 20)
        Me.ProgrammierungToolStripMenuItem.Text = "Programmer"
        '
        'LokdecoderToolStripMenuItem
        '
        Me.LokdecoderToolStripMenuItem.Name = "LokdecoderToolStripMenuItem"
        Me.LokdecoderToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.LokdecoderToolStripMenuItem.Text = "SX0 Lokdecoder"
        '
        'SX2LokdecoderToolStripMenuItem
        '
        Me.SX2LokdecoderToolStripMenuItem.Enabled = False
        Me.SX2LokdecoderToolStripMenuItem.Name = "SX2LokdecoderToolStripMenuItem"
        Me.SX2LokdecoderToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.SX2LokdecoderToolStripMenuItem.Text = "SX2 Lokdecoder"
        '
        'DCCLokdecoderToolStripMenuItem
        '
        Me.DCCLokdecoderToolStripMenuItem.Enabled = False
        Me.DCCLokdecoderToolStripMenuItem.Name = "DCCLokdecoderToolStripMenuItem"
        Me.DCCLokdecoderToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.DCCLokdecoderToolStripMenuItem.Text = "DCC Lokdecoder"
        '
        'SXBusToolStripMenuItem
        '
        Me.SXBusToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MonitorSX0ToolStripMenuItem, Me.MonitorSX1ToolStripMenuItem, Me.MonitorSX2ToolStripMenuItem, Me.ResetToolStripMenuItem})
        Me.SXBusToolStripMenuItem.Name = "SXBusToolStripMenuItem"
        Me.SXBusToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.SXBusToolStripMenuItem.Text = "Monitor"
        '
        'MonitorSX0ToolStripMenuItem
        '
        Me.MonitorSX0ToolStripMenuItem.Name = "MonitorSX0ToolStripMenuItem"
        Me.MonitorSX0ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.MonitorSX0ToolStripMenuItem.Text = "SX0 Monitor"
        '
        'MonitorSX1ToolStripMenuItem
        '
        Me.MonitorSX1ToolStripMenuItem.Enabled = False
        Me.MonitorSX1ToolStripMenuItem.Name = "MonitorSX1ToolStripMenuItem"
        Me.MonitorSX1ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.MonitorSX1ToolStripMenuItem.Text = "SX1 Monitor"
        '
        'MonitorSX2ToolStripMenuItem
        '
        Me.MonitorSX2ToolStripMenuItem.Enabled = False
        Me.MonitorSX2ToolStripMenuItem.Name = "MonitorSX2ToolStripMenuItem"
        Me.MonitorSX2ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.MonitorSX2ToolStripMenuItem.Text = "SX2 Monitor"
        '
        'ResetToolStripMenuItem
        '
        Me.ResetToolStripMenuItem.Name = "ResetToolStripMenuItem"
        Me.ResetToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ResetToolStripMenuItem.Text = "Reset"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfoToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.InfoToolStripMenuItem.Text = "Info..."
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(161, 178)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 20
        Me.Button6.Text = "Alle aus"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(71, 178)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 21
        Me.Button7.Text = "Halt"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'MainForm3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 302)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "MainForm3"
        Me.RightToLeftLayout = True
        Me.Text = "SX - Führer"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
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
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FensterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeuerLokreglerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeueWeichenstellpultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgrammierungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LokdecoderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SX2LokdecoderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SXBusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonitorSX0ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents OptionenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonitorSX1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonitorSX2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents InterfaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZentraleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GamepadJoystickToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DCCLokdecoderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents AllgemeinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
