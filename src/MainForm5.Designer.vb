<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm5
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm5))
        Me.ButtonRow = New System.Windows.Forms.TableLayoutPanel()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ProfileCombo = New System.Windows.Forms.ComboBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.ModeGroup = New System.Windows.Forms.GroupBox()
        Me.FixedValue = New System.Windows.Forms.NumericUpDown()
        Me.AutoRadio = New System.Windows.Forms.RadioButton()
        Me.FixedRadio = New System.Windows.Forms.RadioButton()
        Me.ValueGroup = New System.Windows.Forms.GroupBox()
        Me.ValueCaption = New System.Windows.Forms.Label()
        Me.StepCombo = New System.Windows.Forms.ComboBox()
        Me.LimitValue = New System.Windows.Forms.NumericUpDown()
        Me.CustomRadio = New System.Windows.Forms.RadioButton()
        Me.ListRadio = New System.Windows.Forms.RadioButton()
        Me.RememberCheck = New System.Windows.Forms.CheckBox()
        Me.ProfileGroup = New System.Windows.Forms.GroupBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.AxisGroup = New System.Windows.Forms.GroupBox()
        Me.PovButton = New System.Windows.Forms.Button()
        Me.PovBox = New System.Windows.Forms.TextBox()
        Me.PovCaption = New System.Windows.Forms.Label()
        Me.AxisCaption = New System.Windows.Forms.Label()
        Me.Input0Check = New System.Windows.Forms.CheckBox()
        Me.AusButton = New System.Windows.Forms.Button()
        Me.AusBox = New System.Windows.Forms.TextBox()
        Me.HaltButton = New System.Windows.Forms.Button()
        Me.HaltBox = New System.Windows.Forms.TextBox()
        Me.Function0Button = New System.Windows.Forms.Button()
        Me.AxisRadioOne = New System.Windows.Forms.RadioButton()
        Me.AxisRadioTwo = New System.Windows.Forms.RadioButton()
        Me.AxisButton = New System.Windows.Forms.Button()
        Me.AxisBox = New System.Windows.Forms.TextBox()
        Me.Function0Box = New System.Windows.Forms.TextBox()
        Me.LightBox = New System.Windows.Forms.TextBox()
        Me.LightButton = New System.Windows.Forms.Button()
        Me.FunctionGroup = New System.Windows.Forms.GroupBox()
        Me.FunctionCaption = New System.Windows.Forms.Label()
        Me.InputCaption = New System.Windows.Forms.Label()
        Me.Input8Check = New System.Windows.Forms.CheckBox()
        Me.Input7Check = New System.Windows.Forms.CheckBox()
        Me.Input6Check = New System.Windows.Forms.CheckBox()
        Me.Input5Check = New System.Windows.Forms.CheckBox()
        Me.Input4Check = New System.Windows.Forms.CheckBox()
        Me.Input3Check = New System.Windows.Forms.CheckBox()
        Me.Input2Check = New System.Windows.Forms.CheckBox()
        Me.Input1Check = New System.Windows.Forms.CheckBox()
        Me.Function8Button = New System.Windows.Forms.Button()
        Me.Function7Button = New System.Windows.Forms.Button()
        Me.Function6Button = New System.Windows.Forms.Button()
        Me.Function5Button = New System.Windows.Forms.Button()
        Me.Function4Button = New System.Windows.Forms.Button()
        Me.Function3Button = New System.Windows.Forms.Button()
        Me.Function2Button = New System.Windows.Forms.Button()
        Me.Function8Box = New System.Windows.Forms.TextBox()
        Me.Function7Box = New System.Windows.Forms.TextBox()
        Me.Function6Box = New System.Windows.Forms.TextBox()
        Me.Function5Box = New System.Windows.Forms.TextBox()
        Me.Function4Box = New System.Windows.Forms.TextBox()
        Me.Function3Box = New System.Windows.Forms.TextBox()
        Me.Function2Box = New System.Windows.Forms.TextBox()
        Me.Function1Box = New System.Windows.Forms.TextBox()
        Me.Function1Button = New System.Windows.Forms.Button()
        Me.StartGroup = New System.Windows.Forms.GroupBox()
        Me.StartButton = New System.Windows.Forms.Button()
        Me.StartBox = New System.Windows.Forms.TextBox()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.HintLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ButtonRow.SuspendLayout()
        Me.ModeGroup.SuspendLayout()
        CType(Me.FixedValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ValueGroup.SuspendLayout()
        CType(Me.LimitValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProfileGroup.SuspendLayout()
        Me.AxisGroup.SuspendLayout()
        Me.FunctionGroup.SuspendLayout()
        Me.StartGroup.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonRow
        '
        Me.ButtonRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRow.ColumnCount = 2
        Me.ButtonRow.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonRow.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonRow.Controls.Add(Me.OkButton, 0, 0)
        Me.ButtonRow.Controls.Add(Me.CancelButton, 1, 0)
        Me.ButtonRow.Location = New System.Drawing.Point(273, 473)
        Me.ButtonRow.Name = "TableLayoutPanel1"
        Me.ButtonRow.RowCount = 1
        Me.ButtonRow.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonRow.Size = New System.Drawing.Size(146, 29)
        Me.ButtonRow.TabIndex = 0
        '
        'OkButton
        '
        Me.OkButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OkButton.Location = New System.Drawing.Point(3, 3)
        Me.OkButton.Name = "OK_Button"
        Me.OkButton.Size = New System.Drawing.Size(67, 23)
        Me.OkButton.TabIndex = 0
        Me.OkButton.Text = "Übernehmen"
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(76, 3)
        Me.CancelButton.Name = "Cancel_Button"
        Me.CancelButton.Size = New System.Drawing.Size(67, 23)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.Text = "Abbrechen"
        '
        'ProfileCombo
        '
        Me.ProfileCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProfileCombo.FormattingEnabled = True
        Me.ProfileCombo.Location = New System.Drawing.Point(6, 19)
        Me.ProfileCombo.Name = "ComboBox1"
        Me.ProfileCombo.Size = New System.Drawing.Size(260, 21)
        Me.ProfileCombo.TabIndex = 1
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(191, 46)
        Me.SaveButton.Name = "Button1"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Löschen"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'EditButton
        '
        Me.EditButton.Location = New System.Drawing.Point(6, 46)
        Me.EditButton.Name = "Button2"
        Me.EditButton.Size = New System.Drawing.Size(75, 23)
        Me.EditButton.TabIndex = 3
        Me.EditButton.Text = "Hinzufügen"
        Me.EditButton.UseVisualStyleBackColor = True
        '
        'ModeGroup
        '
        Me.ModeGroup.Controls.Add(Me.FixedValue)
        Me.ModeGroup.Controls.Add(Me.AutoRadio)
        Me.ModeGroup.Controls.Add(Me.FixedRadio)
        Me.ModeGroup.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ModeGroup.Location = New System.Drawing.Point(12, 12)
        Me.ModeGroup.Name = "GroupBox1"
        Me.ModeGroup.Size = New System.Drawing.Size(136, 78)
        Me.ModeGroup.TabIndex = 4
        Me.ModeGroup.TabStop = False
        Me.ModeGroup.Text = "Intervall (ms)"
        '
        'FixedValue
        '
        Me.FixedValue.Enabled = False
        Me.FixedValue.Location = New System.Drawing.Point(48, 20)
        Me.FixedValue.Maximum = New Decimal(New Integer() {103, 0, 0, 0})
        Me.FixedValue.Name = "NumericUpDown1"
        Me.FixedValue.Size = New System.Drawing.Size(46, 20)
        Me.FixedValue.TabIndex = 2
        '
        'AutoRadio
        '
        Me.AutoRadio.AutoSize = True
        Me.AutoRadio.Location = New System.Drawing.Point(7, 46)
        Me.AutoRadio.Name = "RadioButton2"
        Me.AutoRadio.Size = New System.Drawing.Size(87, 17)
        Me.AutoRadio.TabIndex = 1
        Me.AutoRadio.TabStop = True
        Me.AutoRadio.Text = "Deaktiviert"
        Me.AutoRadio.UseVisualStyleBackColor = True
        '
        'FixedRadio
        '
        Me.FixedRadio.AutoSize = True
        Me.FixedRadio.Location = New System.Drawing.Point(7, 20)
        Me.FixedRadio.Name = "RadioButton1"
        Me.FixedRadio.Size = New System.Drawing.Size(35, 17)
        Me.FixedRadio.TabIndex = 0
        Me.FixedRadio.TabStop = True
        Me.FixedRadio.Text = "An"
        Me.FixedRadio.UseVisualStyleBackColor = True
        '
        'ValueGroup
        '
        Me.ValueGroup.Controls.Add(Me.ValueCaption)
        Me.ValueGroup.Controls.Add(Me.StepCombo)
        Me.ValueGroup.Controls.Add(Me.LimitValue)
        Me.ValueGroup.Controls.Add(Me.CustomRadio)
        Me.ValueGroup.Controls.Add(Me.ListRadio)
        Me.ValueGroup.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ValueGroup.Location = New System.Drawing.Point(154, 13)
        Me.ValueGroup.Name = "GroupBox2"
        Me.ValueGroup.Size = New System.Drawing.Size(265, 78)
        Me.ValueGroup.TabIndex = 5
        Me.ValueGroup.TabStop = False
        Me.ValueGroup.Text = "Smoothing"
        '
        'ValueCaption
        '
        Me.ValueCaption.AutoSize = True
        Me.ValueCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueCaption.Location = New System.Drawing.Point(144, 22)
        Me.ValueCaption.Name = "Label2"
        Me.ValueCaption.Size = New System.Drawing.Size(42, 13)
        Me.ValueCaption.TabIndex = 60
        Me.ValueCaption.Text = "Tastatur"
        '
        'StepCombo
        '
        Me.StepCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StepCombo.FormattingEnabled = True
        Me.StepCombo.Location = New System.Drawing.Point(192, 19)
        Me.StepCombo.MaxLength = 4
        Me.StepCombo.Name = "ComboBox2"
        Me.StepCombo.Size = New System.Drawing.Size(58, 21)
        Me.StepCombo.TabIndex = 59
        '
        'LimitValue
        '
        Me.LimitValue.Location = New System.Drawing.Point(92, 19)
        Me.LimitValue.Maximum = New Decimal(New Integer() {103, 0, 0, 0})
        Me.LimitValue.Name = "NumericUpDown2"
        Me.LimitValue.Size = New System.Drawing.Size(46, 20)
        Me.LimitValue.TabIndex = 5
        '
        'CustomRadio
        '
        Me.CustomRadio.AutoSize = True
        Me.CustomRadio.Location = New System.Drawing.Point(6, 45)
        Me.CustomRadio.Name = "RadioButton3"
        Me.CustomRadio.Size = New System.Drawing.Size(132, 17)
        Me.CustomRadio.TabIndex = 4
        Me.CustomRadio.TabStop = True
        Me.CustomRadio.Text = "Schrittweise erhöhen"
        Me.CustomRadio.UseVisualStyleBackColor = True
        '
        'ListRadio
        '
        Me.ListRadio.AutoSize = True
        Me.ListRadio.Location = New System.Drawing.Point(6, 20)
        Me.ListRadio.Name = "RadioButton4"
        Me.ListRadio.Size = New System.Drawing.Size(35, 17)
        Me.ListRadio.TabIndex = 3
        Me.ListRadio.TabStop = True
        Me.ListRadio.Text = "An"
        Me.ListRadio.UseVisualStyleBackColor = True
        '
        'RememberCheck
        '
        Me.RememberCheck.AutoSize = True
        Me.RememberCheck.Location = New System.Drawing.Point(12, 480)
        Me.RememberCheck.Name = "CheckBox1"
        Me.RememberCheck.Size = New System.Drawing.Size(198, 17)
        Me.RememberCheck.TabIndex = 6
        Me.RememberCheck.Text = "Achsen abweichend zurückstellen"
        Me.RememberCheck.UseVisualStyleBackColor = True
        '
        'ProfileGroup
        '
        Me.ProfileGroup.Controls.Add(Me.ResetButton)
        Me.ProfileGroup.Controls.Add(Me.ProfileCombo)
        Me.ProfileGroup.Controls.Add(Me.EditButton)
        Me.ProfileGroup.Controls.Add(Me.SaveButton)
        Me.ProfileGroup.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ProfileGroup.Location = New System.Drawing.Point(12, 96)
        Me.ProfileGroup.Name = "GroupBox3"
        Me.ProfileGroup.Size = New System.Drawing.Size(280, 89)
        Me.ProfileGroup.TabIndex = 7
        Me.ProfileGroup.TabStop = False
        Me.ProfileGroup.Text = "Profil"
        '
        'ResetButton
        '
        Me.ResetButton.Location = New System.Drawing.Point(87, 46)
        Me.ResetButton.Name = "Button5"
        Me.ResetButton.Size = New System.Drawing.Size(75, 23)
        Me.ResetButton.TabIndex = 8
        Me.ResetButton.Text = "Ändern"
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'AxisGroup
        '
        Me.AxisGroup.Controls.Add(Me.PovButton)
        Me.AxisGroup.Controls.Add(Me.PovBox)
        Me.AxisGroup.Controls.Add(Me.PovCaption)
        Me.AxisGroup.Controls.Add(Me.AxisCaption)
        Me.AxisGroup.Controls.Add(Me.Input0Check)
        Me.AxisGroup.Controls.Add(Me.AusButton)
        Me.AxisGroup.Controls.Add(Me.AusBox)
        Me.AxisGroup.Controls.Add(Me.HaltButton)
        Me.AxisGroup.Controls.Add(Me.HaltBox)
        Me.AxisGroup.Controls.Add(Me.Function0Button)
        Me.AxisGroup.Controls.Add(Me.AxisRadioOne)
        Me.AxisGroup.Controls.Add(Me.AxisRadioTwo)
        Me.AxisGroup.Controls.Add(Me.AxisButton)
        Me.AxisGroup.Controls.Add(Me.AxisBox)
        Me.AxisGroup.Controls.Add(Me.Function0Box)
        Me.AxisGroup.Controls.Add(Me.LightBox)
        Me.AxisGroup.Controls.Add(Me.LightButton)
        Me.AxisGroup.Enabled = False
        Me.AxisGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AxisGroup.Location = New System.Drawing.Point(12, 191)
        Me.AxisGroup.Name = "GroupBox4"
        Me.AxisGroup.Size = New System.Drawing.Size(203, 274)
        Me.AxisGroup.TabIndex = 8
        Me.AxisGroup.TabStop = False
        Me.AxisGroup.Text = "Geschwindigkeit (km/h)"
        '
        'PovButton
        '
        Me.PovButton.Location = New System.Drawing.Point(6, 93)
        Me.PovButton.Name = "ButtonPOV"
        Me.PovButton.Size = New System.Drawing.Size(73, 23)
        Me.PovButton.TabIndex = 28
        Me.PovButton.Text = "POV"
        Me.PovButton.UseVisualStyleBackColor = True
        '
        'PovBox
        '
        Me.PovBox.Location = New System.Drawing.Point(84, 95)
        Me.PovBox.Name = "POV"
        Me.PovBox.ReadOnly = True
        Me.PovBox.Size = New System.Drawing.Size(51, 20)
        Me.PovBox.TabIndex = 27
        Me.PovBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PovCaption
        '
        Me.PovCaption.AutoSize = True
        Me.PovCaption.Location = New System.Drawing.Point(6, 134)
        Me.PovCaption.Name = "Label4"
        Me.PovCaption.Size = New System.Drawing.Size(63, 13)
        Me.PovCaption.TabIndex = 26
        Me.PovCaption.Text = "Gegenteil"
        '
        'AxisCaption
        '
        Me.AxisCaption.AutoSize = True
        Me.AxisCaption.Location = New System.Drawing.Point(81, 134)
        Me.AxisCaption.Name = "Label3"
        Me.AxisCaption.Size = New System.Drawing.Size(34, 13)
        Me.AxisCaption.TabIndex = 25
        Me.AxisCaption.Text = "Positiv"
        '
        'Input0Check
        '
        Me.Input0Check.AutoSize = True
        Me.Input0Check.Location = New System.Drawing.Point(141, 184)
        Me.Input0Check.Name = "I0"
        Me.Input0Check.Size = New System.Drawing.Size(56, 17)
        Me.Input0Check.TabIndex = 23
        Me.Input0Check.Text = "Invert."
        Me.Input0Check.UseVisualStyleBackColor = True
        '
        'AusButton
        '
        Me.AusButton.Location = New System.Drawing.Point(6, 238)
        Me.AusButton.Name = "ButtonAUS"
        Me.AusButton.Size = New System.Drawing.Size(72, 23)
        Me.AusButton.TabIndex = 22
        Me.AusButton.Text = "AUS"
        Me.AusButton.UseVisualStyleBackColor = True
        '
        'AusBox
        '
        Me.AusBox.Location = New System.Drawing.Point(84, 240)
        Me.AusBox.Name = "AUS"
        Me.AusBox.ReadOnly = True
        Me.AusBox.Size = New System.Drawing.Size(51, 20)
        Me.AusBox.TabIndex = 21
        Me.AusBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HaltButton
        '
        Me.HaltButton.Location = New System.Drawing.Point(6, 209)
        Me.HaltButton.Name = "ButtonHalt"
        Me.HaltButton.Size = New System.Drawing.Size(72, 23)
        Me.HaltButton.TabIndex = 20
        Me.HaltButton.Text = "Halt"
        Me.HaltButton.UseVisualStyleBackColor = True
        '
        'HaltBox
        '
        Me.HaltBox.Location = New System.Drawing.Point(84, 211)
        Me.HaltBox.Name = "Halt"
        Me.HaltBox.ReadOnly = True
        Me.HaltBox.Size = New System.Drawing.Size(51, 20)
        Me.HaltBox.TabIndex = 19
        Me.HaltBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Function0Button
        '
        Me.Function0Button.Location = New System.Drawing.Point(6, 180)
        Me.Function0Button.Name = "ButtonF0"
        Me.Function0Button.Size = New System.Drawing.Size(72, 23)
        Me.Function0Button.TabIndex = 13
        Me.Function0Button.Text = "F0"
        Me.Function0Button.UseVisualStyleBackColor = True
        '
        'AxisRadioOne
        '
        Me.AxisRadioOne.AutoSize = True
        Me.AxisRadioOne.Location = New System.Drawing.Point(7, 43)
        Me.AxisRadioOne.Name = "RadioButton6"
        Me.AxisRadioOne.Size = New System.Drawing.Size(93, 17)
        Me.AxisRadioOne.TabIndex = 16
        Me.AxisRadioOne.TabStop = True
        Me.AxisRadioOne.Text = "Invert."
        Me.AxisRadioOne.UseVisualStyleBackColor = True
        '
        'AxisRadioTwo
        '
        Me.AxisRadioTwo.AutoSize = True
        Me.AxisRadioTwo.Location = New System.Drawing.Point(7, 20)
        Me.AxisRadioTwo.Name = "RadioButton5"
        Me.AxisRadioTwo.Size = New System.Drawing.Size(98, 17)
        Me.AxisRadioTwo.TabIndex = 15
        Me.AxisRadioTwo.TabStop = True
        Me.AxisRadioTwo.Text = "Invert."
        Me.AxisRadioTwo.UseVisualStyleBackColor = True
        '
        'AxisButton
        '
        Me.AxisButton.Location = New System.Drawing.Point(6, 64)
        Me.AxisButton.Name = "ButtonAchse"
        Me.AxisButton.Size = New System.Drawing.Size(73, 23)
        Me.AxisButton.TabIndex = 14
        Me.AxisButton.Text = "Achse"
        Me.AxisButton.UseVisualStyleBackColor = True
        '
        'AxisBox
        '
        Me.AxisBox.Location = New System.Drawing.Point(84, 66)
        Me.AxisBox.Name = "Axis"
        Me.AxisBox.ReadOnly = True
        Me.AxisBox.Size = New System.Drawing.Size(51, 20)
        Me.AxisBox.TabIndex = 0
        Me.AxisBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Function0Box
        '
        Me.Function0Box.Location = New System.Drawing.Point(84, 182)
        Me.Function0Box.Name = "F0"
        Me.Function0Box.ReadOnly = True
        Me.Function0Box.Size = New System.Drawing.Size(51, 20)
        Me.Function0Box.TabIndex = 12
        Me.Function0Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LightBox
        '
        Me.LightBox.Location = New System.Drawing.Point(84, 153)
        Me.LightBox.Name = "L"
        Me.LightBox.ReadOnly = True
        Me.LightBox.Size = New System.Drawing.Size(51, 20)
        Me.LightBox.TabIndex = 11
        Me.LightBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LightButton
        '
        Me.LightButton.Location = New System.Drawing.Point(6, 151)
        Me.LightButton.Name = "ButtonLicht"
        Me.LightButton.Size = New System.Drawing.Size(72, 23)
        Me.LightButton.TabIndex = 10
        Me.LightButton.Text = "F7"
        Me.LightButton.UseVisualStyleBackColor = True
        '
        'FunctionGroup
        '
        Me.FunctionGroup.Controls.Add(Me.FunctionCaption)
        Me.FunctionGroup.Controls.Add(Me.InputCaption)
        Me.FunctionGroup.Controls.Add(Me.Input8Check)
        Me.FunctionGroup.Controls.Add(Me.Input7Check)
        Me.FunctionGroup.Controls.Add(Me.Input6Check)
        Me.FunctionGroup.Controls.Add(Me.Input5Check)
        Me.FunctionGroup.Controls.Add(Me.Input4Check)
        Me.FunctionGroup.Controls.Add(Me.Input3Check)
        Me.FunctionGroup.Controls.Add(Me.Input2Check)
        Me.FunctionGroup.Controls.Add(Me.Input1Check)
        Me.FunctionGroup.Controls.Add(Me.Function8Button)
        Me.FunctionGroup.Controls.Add(Me.Function7Button)
        Me.FunctionGroup.Controls.Add(Me.Function6Button)
        Me.FunctionGroup.Controls.Add(Me.Function5Button)
        Me.FunctionGroup.Controls.Add(Me.Function4Button)
        Me.FunctionGroup.Controls.Add(Me.Function3Button)
        Me.FunctionGroup.Controls.Add(Me.Function2Button)
        Me.FunctionGroup.Controls.Add(Me.Function8Box)
        Me.FunctionGroup.Controls.Add(Me.Function7Box)
        Me.FunctionGroup.Controls.Add(Me.Function6Box)
        Me.FunctionGroup.Controls.Add(Me.Function5Box)
        Me.FunctionGroup.Controls.Add(Me.Function4Box)
        Me.FunctionGroup.Controls.Add(Me.Function3Box)
        Me.FunctionGroup.Controls.Add(Me.Function2Box)
        Me.FunctionGroup.Controls.Add(Me.Function1Box)
        Me.FunctionGroup.Controls.Add(Me.Function1Button)
        Me.FunctionGroup.Enabled = False
        Me.FunctionGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FunctionGroup.Location = New System.Drawing.Point(221, 191)
        Me.FunctionGroup.Name = "GroupBox5"
        Me.FunctionGroup.Size = New System.Drawing.Size(198, 274)
        Me.FunctionGroup.TabIndex = 9
        Me.FunctionGroup.TabStop = False
        Me.FunctionGroup.Text = "Tasten"
        '
        'FunctionCaption
        '
        Me.FunctionCaption.AutoSize = True
        Me.FunctionCaption.Location = New System.Drawing.Point(60, 17)
        Me.FunctionCaption.Name = "Label6"
        Me.FunctionCaption.Size = New System.Drawing.Size(34, 13)
        Me.FunctionCaption.TabIndex = 26
        Me.FunctionCaption.Text = "Positiv"
        '
        'InputCaption
        '
        Me.InputCaption.AutoSize = True
        Me.InputCaption.Location = New System.Drawing.Point(6, 16)
        Me.InputCaption.Name = "Label5"
        Me.InputCaption.Size = New System.Drawing.Size(48, 13)
        Me.InputCaption.TabIndex = 24
        Me.InputCaption.Text = "Gegenteil"
        '
        'Input8Check
        '
        Me.Input8Check.AutoSize = True
        Me.Input8Check.Location = New System.Drawing.Point(119, 242)
        Me.Input8Check.Name = "I8"
        Me.Input8Check.Size = New System.Drawing.Size(56, 17)
        Me.Input8Check.TabIndex = 23
        Me.Input8Check.Text = "Invert."
        Me.Input8Check.UseVisualStyleBackColor = True
        '
        'Input7Check
        '
        Me.Input7Check.AutoSize = True
        Me.Input7Check.Location = New System.Drawing.Point(119, 213)
        Me.Input7Check.Name = "I7"
        Me.Input7Check.Size = New System.Drawing.Size(56, 17)
        Me.Input7Check.TabIndex = 22
        Me.Input7Check.Text = "Invert."
        Me.Input7Check.UseVisualStyleBackColor = True
        '
        'Input6Check
        '
        Me.Input6Check.AutoSize = True
        Me.Input6Check.Location = New System.Drawing.Point(119, 184)
        Me.Input6Check.Name = "I6"
        Me.Input6Check.Size = New System.Drawing.Size(56, 17)
        Me.Input6Check.TabIndex = 21
        Me.Input6Check.Text = "Invert."
        Me.Input6Check.UseVisualStyleBackColor = True
        '
        'Input5Check
        '
        Me.Input5Check.AutoSize = True
        Me.Input5Check.Location = New System.Drawing.Point(119, 155)
        Me.Input5Check.Name = "I5"
        Me.Input5Check.Size = New System.Drawing.Size(56, 17)
        Me.Input5Check.TabIndex = 20
        Me.Input5Check.Text = "Invert."
        Me.Input5Check.UseVisualStyleBackColor = True
        '
        'Input4Check
        '
        Me.Input4Check.AutoSize = True
        Me.Input4Check.Location = New System.Drawing.Point(119, 126)
        Me.Input4Check.Name = "I4"
        Me.Input4Check.Size = New System.Drawing.Size(56, 17)
        Me.Input4Check.TabIndex = 19
        Me.Input4Check.Text = "Invert."
        Me.Input4Check.UseVisualStyleBackColor = True
        '
        'Input3Check
        '
        Me.Input3Check.AutoSize = True
        Me.Input3Check.Location = New System.Drawing.Point(119, 97)
        Me.Input3Check.Name = "I3"
        Me.Input3Check.Size = New System.Drawing.Size(56, 17)
        Me.Input3Check.TabIndex = 18
        Me.Input3Check.Text = "Invert."
        Me.Input3Check.UseVisualStyleBackColor = True
        '
        'Input2Check
        '
        Me.Input2Check.AutoSize = True
        Me.Input2Check.Location = New System.Drawing.Point(119, 68)
        Me.Input2Check.Name = "I2"
        Me.Input2Check.Size = New System.Drawing.Size(56, 17)
        Me.Input2Check.TabIndex = 17
        Me.Input2Check.Text = "Invert."
        Me.Input2Check.UseVisualStyleBackColor = True
        '
        'Input1Check
        '
        Me.Input1Check.AutoSize = True
        Me.Input1Check.Location = New System.Drawing.Point(119, 39)
        Me.Input1Check.Name = "I1"
        Me.Input1Check.Size = New System.Drawing.Size(56, 17)
        Me.Input1Check.TabIndex = 16
        Me.Input1Check.Text = "Invert."
        Me.Input1Check.UseVisualStyleBackColor = True
        '
        'Function8Button
        '
        Me.Function8Button.Location = New System.Drawing.Point(5, 238)
        Me.Function8Button.Name = "ButtonF8"
        Me.Function8Button.Size = New System.Drawing.Size(51, 23)
        Me.Function8Button.TabIndex = 15
        Me.Function8Button.Text = "F8"
        Me.Function8Button.UseVisualStyleBackColor = True
        '
        'Function7Button
        '
        Me.Function7Button.Location = New System.Drawing.Point(5, 209)
        Me.Function7Button.Name = "ButtonF7"
        Me.Function7Button.Size = New System.Drawing.Size(51, 23)
        Me.Function7Button.TabIndex = 14
        Me.Function7Button.Text = "F7"
        Me.Function7Button.UseVisualStyleBackColor = True
        '
        'Function6Button
        '
        Me.Function6Button.Location = New System.Drawing.Point(5, 180)
        Me.Function6Button.Name = "ButtonF6"
        Me.Function6Button.Size = New System.Drawing.Size(51, 23)
        Me.Function6Button.TabIndex = 13
        Me.Function6Button.Text = "F6"
        Me.Function6Button.UseVisualStyleBackColor = True
        '
        'Function5Button
        '
        Me.Function5Button.Location = New System.Drawing.Point(5, 151)
        Me.Function5Button.Name = "ButtonF5"
        Me.Function5Button.Size = New System.Drawing.Size(51, 23)
        Me.Function5Button.TabIndex = 12
        Me.Function5Button.Text = "F5"
        Me.Function5Button.UseVisualStyleBackColor = True
        '
        'Function4Button
        '
        Me.Function4Button.Location = New System.Drawing.Point(5, 122)
        Me.Function4Button.Name = "ButtonF4"
        Me.Function4Button.Size = New System.Drawing.Size(51, 23)
        Me.Function4Button.TabIndex = 11
        Me.Function4Button.Text = "F4"
        Me.Function4Button.UseVisualStyleBackColor = True
        '
        'Function3Button
        '
        Me.Function3Button.Location = New System.Drawing.Point(5, 93)
        Me.Function3Button.Name = "ButtonF3"
        Me.Function3Button.Size = New System.Drawing.Size(51, 23)
        Me.Function3Button.TabIndex = 10
        Me.Function3Button.Text = "F3"
        Me.Function3Button.UseVisualStyleBackColor = True
        '
        'Function2Button
        '
        Me.Function2Button.Location = New System.Drawing.Point(5, 64)
        Me.Function2Button.Name = "ButtonF2"
        Me.Function2Button.Size = New System.Drawing.Size(51, 23)
        Me.Function2Button.TabIndex = 9
        Me.Function2Button.Text = "F2"
        Me.Function2Button.UseVisualStyleBackColor = True
        '
        'Function8Box
        '
        Me.Function8Box.Location = New System.Drawing.Point(62, 240)
        Me.Function8Box.Name = "F8"
        Me.Function8Box.ReadOnly = True
        Me.Function8Box.Size = New System.Drawing.Size(51, 20)
        Me.Function8Box.TabIndex = 8
        Me.Function8Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Function7Box
        '
        Me.Function7Box.Location = New System.Drawing.Point(62, 211)
        Me.Function7Box.Name = "F7"
        Me.Function7Box.ReadOnly = True
        Me.Function7Box.Size = New System.Drawing.Size(51, 20)
        Me.Function7Box.TabIndex = 7
        Me.Function7Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Function6Box
        '
        Me.Function6Box.Location = New System.Drawing.Point(62, 182)
        Me.Function6Box.Name = "F6"
        Me.Function6Box.ReadOnly = True
        Me.Function6Box.Size = New System.Drawing.Size(51, 20)
        Me.Function6Box.TabIndex = 6
        Me.Function6Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Function5Box
        '
        Me.Function5Box.Location = New System.Drawing.Point(62, 153)
        Me.Function5Box.Name = "F5"
        Me.Function5Box.ReadOnly = True
        Me.Function5Box.Size = New System.Drawing.Size(51, 20)
        Me.Function5Box.TabIndex = 5
        Me.Function5Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Function4Box
        '
        Me.Function4Box.Location = New System.Drawing.Point(62, 124)
        Me.Function4Box.Name = "F4"
        Me.Function4Box.ReadOnly = True
        Me.Function4Box.Size = New System.Drawing.Size(51, 20)
        Me.Function4Box.TabIndex = 4
        Me.Function4Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Function3Box
        '
        Me.Function3Box.Location = New System.Drawing.Point(62, 95)
        Me.Function3Box.Name = "F3"
        Me.Function3Box.ReadOnly = True
        Me.Function3Box.Size = New System.Drawing.Size(51, 20)
        Me.Function3Box.TabIndex = 3
        Me.Function3Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Function2Box
        '
        Me.Function2Box.Location = New System.Drawing.Point(62, 66)
        Me.Function2Box.Name = "F2"
        Me.Function2Box.ReadOnly = True
        Me.Function2Box.Size = New System.Drawing.Size(51, 20)
        Me.Function2Box.TabIndex = 2
        Me.Function2Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Function1Box
        '
        Me.Function1Box.Location = New System.Drawing.Point(62, 37)
        Me.Function1Box.Name = "F1"
        Me.Function1Box.ReadOnly = True
        Me.Function1Box.Size = New System.Drawing.Size(51, 20)
        Me.Function1Box.TabIndex = 1
        Me.Function1Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Function1Button
        '
        Me.Function1Button.Location = New System.Drawing.Point(5, 35)
        Me.Function1Button.Name = "ButtonF1"
        Me.Function1Button.Size = New System.Drawing.Size(51, 23)
        Me.Function1Button.TabIndex = 0
        Me.Function1Button.Text = "F1"
        Me.Function1Button.UseVisualStyleBackColor = True
        '
        'StartGroup
        '
        Me.StartGroup.Controls.Add(Me.StartButton)
        Me.StartGroup.Controls.Add(Me.StartBox)
        Me.StartGroup.Enabled = False
        Me.StartGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StartGroup.Location = New System.Drawing.Point(298, 97)
        Me.StartGroup.Name = "GroupBox6"
        Me.StartGroup.Size = New System.Drawing.Size(121, 88)
        Me.StartGroup.TabIndex = 10
        Me.StartGroup.TabStop = False
        Me.StartGroup.Text = ""
        '
        'StartButton
        '
        Me.StartButton.Location = New System.Drawing.Point(13, 45)
        Me.StartButton.Name = "ButtonSTART"
        Me.StartButton.Size = New System.Drawing.Size(86, 23)
        Me.StartButton.TabIndex = 16
        Me.StartButton.Text = "F0"
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'StartBox
        '
        Me.StartBox.Location = New System.Drawing.Point(13, 19)
        Me.StartBox.Name = "START"
        Me.StartBox.ReadOnly = True
        Me.StartBox.Size = New System.Drawing.Size(86, 20)
        Me.StartBox.TabIndex = 15
        Me.StartBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HintLabel})
        Me.StatusBar.Location = New System.Drawing.Point(0, 509)
        Me.StatusBar.Name = "StatusStrip1"
        Me.StatusBar.Size = New System.Drawing.Size(427, 22)
        Me.StatusBar.TabIndex = 11
        Me.StatusBar.Text = "StatusStrip1"
        '
        'HintLabel
        '
        Me.HintLabel.Name = "HinweisLabel"
        Me.HintLabel.Size = New System.Drawing.Size(55, 17)
        Me.HintLabel.Text = "Hinweis.."
        '
        'MainForm5
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(427, 531)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.StartGroup)
        Me.Controls.Add(Me.FunctionGroup)
        Me.Controls.Add(Me.AxisGroup)
        Me.Controls.Add(Me.ProfileGroup)
        Me.Controls.Add(Me.RememberCheck)
        Me.Controls.Add(Me.ValueGroup)
        Me.Controls.Add(Me.ModeGroup)
        Me.Controls.Add(Me.ButtonRow)
        Me.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Konfiguration"
        Me.ButtonRow.ResumeLayout(False)
        Me.ModeGroup.ResumeLayout(False)
        Me.ModeGroup.PerformLayout()
        CType(Me.FixedValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ValueGroup.ResumeLayout(False)
        Me.ValueGroup.PerformLayout()
        CType(Me.LimitValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProfileGroup.ResumeLayout(False)
        Me.AxisGroup.ResumeLayout(False)
        Me.AxisGroup.PerformLayout()
        Me.FunctionGroup.ResumeLayout(False)
        Me.FunctionGroup.PerformLayout()
        Me.StartGroup.ResumeLayout(False)
        Me.StartGroup.PerformLayout()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonRow As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ProfileCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents ModeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FixedRadio As System.Windows.Forms.RadioButton
    Friend WithEvents FixedValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents AutoRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ValueGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LimitValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents CustomRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ListRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ValueCaption As System.Windows.Forms.Label
    Friend WithEvents StepCombo As System.Windows.Forms.ComboBox
    Friend WithEvents RememberCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ProfileGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents AxisGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FunctionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AxisBox As System.Windows.Forms.TextBox
    Friend WithEvents Function2Button As System.Windows.Forms.Button
    Friend WithEvents Function8Box As System.Windows.Forms.TextBox
    Friend WithEvents Function7Box As System.Windows.Forms.TextBox
    Friend WithEvents Function6Box As System.Windows.Forms.TextBox
    Friend WithEvents Function5Box As System.Windows.Forms.TextBox
    Friend WithEvents Function4Box As System.Windows.Forms.TextBox
    Friend WithEvents Function3Box As System.Windows.Forms.TextBox
    Friend WithEvents Function2Box As System.Windows.Forms.TextBox
    Friend WithEvents Function1Box As System.Windows.Forms.TextBox
    Friend WithEvents Function1Button As System.Windows.Forms.Button
    Friend WithEvents Function8Button As System.Windows.Forms.Button
    Friend WithEvents Function7Button As System.Windows.Forms.Button
    Friend WithEvents Function6Button As System.Windows.Forms.Button
    Friend WithEvents Function5Button As System.Windows.Forms.Button
    Friend WithEvents Function4Button As System.Windows.Forms.Button
    Friend WithEvents Function3Button As System.Windows.Forms.Button
    Friend WithEvents Function0Button As System.Windows.Forms.Button
    Friend WithEvents Function0Box As System.Windows.Forms.TextBox
    Friend WithEvents LightBox As System.Windows.Forms.TextBox
    Friend WithEvents LightButton As System.Windows.Forms.Button
    Friend WithEvents AxisRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents AxisRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents AxisButton As System.Windows.Forms.Button
    Friend WithEvents HaltButton As System.Windows.Forms.Button
    Friend WithEvents HaltBox As System.Windows.Forms.TextBox
    Friend WithEvents AusButton As System.Windows.Forms.Button
    Friend WithEvents AusBox As System.Windows.Forms.TextBox
    Friend WithEvents StartGroup As System.Windows.Forms.GroupBox
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents StartBox As System.Windows.Forms.TextBox
    Friend WithEvents Input8Check As System.Windows.Forms.CheckBox
    Friend WithEvents Input7Check As System.Windows.Forms.CheckBox
    Friend WithEvents Input6Check As System.Windows.Forms.CheckBox
    Friend WithEvents Input5Check As System.Windows.Forms.CheckBox
    Friend WithEvents Input4Check As System.Windows.Forms.CheckBox
    Friend WithEvents Input3Check As System.Windows.Forms.CheckBox
    Friend WithEvents Input2Check As System.Windows.Forms.CheckBox
    Friend WithEvents Input1Check As System.Windows.Forms.CheckBox
    Friend WithEvents Input0Check As System.Windows.Forms.CheckBox
    Friend WithEvents AxisCaption As System.Windows.Forms.Label
    Friend WithEvents PovCaption As System.Windows.Forms.Label
    Friend WithEvents FunctionCaption As System.Windows.Forms.Label
    Friend WithEvents InputCaption As System.Windows.Forms.Label
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents HintLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PovButton As System.Windows.Forms.Button
    Friend WithEvents PovBox As System.Windows.Forms.TextBox

End Class
