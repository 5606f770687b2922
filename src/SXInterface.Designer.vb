<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SXInterface
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    'Each box is saved under its Name as the key of the text section.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.SX0 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SX1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.SX2 = New System.Windows.Forms.TextBox
        Me.MonitorSX0 = New System.Windows.Forms.CheckBox
        Me.MonitorSX1 = New System.Windows.Forms.CheckBox
        Me.MonitorSX2 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.SX = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Command = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.CPU = New System.Windows.Forms.TextBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "SX0"
        '
        'SX0
        '
        Me.SX0.Location = New System.Drawing.Point(90, 12)
        Me.SX0.Name = "SX0"
        Me.SX0.Size = New System.Drawing.Size(150, 20)
        Me.SX0.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "SX1"
        '
        'SX1
        '
        Me.SX1.Location = New System.Drawing.Point(90, 38)
        Me.SX1.Name = "SX1"
        Me.SX1.Size = New System.Drawing.Size(150, 20)
        Me.SX1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "SX2"
        '
        'SX2
        '
        Me.SX2.Location = New System.Drawing.Point(90, 64)
        Me.SX2.Name = "SX2"
        Me.SX2.Size = New System.Drawing.Size(150, 20)
        Me.SX2.TabIndex = 2
        '
        'MonitorSX0
        '
        Me.MonitorSX0.Location = New System.Drawing.Point(15, 90)
        Me.MonitorSX0.Name = "MonitorSX0"
        Me.MonitorSX0.AutoSize = True
        Me.MonitorSX0.Text = "SX0 Monitor"
        Me.MonitorSX0.TabIndex = 3
        '
        'MonitorSX1
        '
        Me.MonitorSX1.Location = New System.Drawing.Point(15, 116)
        Me.MonitorSX1.Name = "MonitorSX1"
        Me.MonitorSX1.AutoSize = True
        Me.MonitorSX1.Text = "SX1 Monitor"
        Me.MonitorSX1.TabIndex = 4
        '
        'MonitorSX2
        '
        Me.MonitorSX2.Location = New System.Drawing.Point(15, 142)
        Me.MonitorSX2.Name = "MonitorSX2"
        Me.MonitorSX2.AutoSize = True
        Me.MonitorSX2.Text = "SX2 Monitor"
        Me.MonitorSX2.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 171)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "SX"
        '
        'SX
        '
        Me.SX.Location = New System.Drawing.Point(90, 168)
        Me.SX.Name = "SX"
        Me.SX.Size = New System.Drawing.Size(150, 20)
        Me.SX.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 197)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Command"
        '
        'Command
        '
        Me.Command.Location = New System.Drawing.Point(90, 194)
        Me.Command.Name = "Command"
        Me.Command.Size = New System.Drawing.Size(150, 20)
        Me.Command.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 223)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "CPU"
        '
        'CPU
        '
        Me.CPU.Location = New System.Drawing.Point(90, 220)
        Me.CPU.Name = "CPU"
        Me.CPU.Size = New System.Drawing.Size(150, 20)
        Me.CPU.TabIndex = 8
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(84, 254)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 9
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(165, 254)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 10
        Me.Cancel_Button.Text = "Abbrechen"
        '
        'SXInterface
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(252, 289)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SX0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SX1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.SX2)
        Me.Controls.Add(Me.MonitorSX0)
        Me.Controls.Add(Me.MonitorSX1)
        Me.Controls.Add(Me.MonitorSX2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.SX)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Command)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CPU)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SXInterface"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SX0 Interface"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SX0 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SX1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SX2 As System.Windows.Forms.TextBox
    Friend WithEvents MonitorSX0 As System.Windows.Forms.CheckBox
    Friend WithEvents MonitorSX1 As System.Windows.Forms.CheckBox
    Friend WithEvents MonitorSX2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents SX As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Command As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CPU As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
