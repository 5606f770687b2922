''' <summary>
''' Checks the bus monitor windows, their address buttons, the receive log and the bit panel. Each
''' test opens the main window, usually connected, opens a monitor from its menu item, and compares
''' grid cells or text with what was written to the bus. A monitor shows 112 addresses as four grids
''' of 28 rows, so row r of grid k holds address 28 × (k − 1) + r; for example, 60 is row 4 of the
''' third grid. Closing the main window in Finally also closes the windows opened from it.
''' </summary>
Public Class MonitorTests

    ''' <summary>
    ''' Calls the protected OnCellContentClick for column 0 of the row, as a click on that address
    ''' button would.
    ''' </summary>
    Private Shared Sub ClickAddress(ByVal grid As DataGridView, ByVal row As Integer)
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {New DataGridViewCellEventArgs(0, row)})
    End Sub

    ''' <summary>The SX1 and SX2 monitors allowed, as the main window reads them at load.</summary>
    Private Shared Sub AllowAllMonitors()
        ' Passed as prepare, so the settings exist before the main window reads them at load.
        Dim texts As New XmlDataStore.TextSection
        texts.SetText("MonitorSX1", "1")
        texts.SetText("MonitorSX2", "1")
    End Sub

    <Fact>
    Public Sub MonitorMenusOpenTheirBusesAndForceReplacingOnOneAndTwo()
        Dim main As MainForm3 = OpenMainOffline()
        Try
            Assert.True(main.MonitorSX0ToolStripMenuItem.Enabled)
            ' Offline, only SX0 is offered; SX1 needs the setting.
            Assert.False(main.MonitorSX1ToolStripMenuItem.Enabled)
            main.Close()
            main = OpenMain(AddressOf AllowAllMonitors)
            Assert.True(main.MonitorSX2ToolStripMenuItem.Enabled)
            main.MonitorSX0ToolStripMenuItem.PerformClick()
            Dim monitor0 As MainForm = OpenForm(Of MainForm)()
            ' SX0 has its options group enabled with RadioButton1; SX2 has it disabled with
            ' RadioButton2 and no Button4.
            Assert.Equal("Moduladresse: 0", monitor0.Text)
            Assert.True(monitor0.GroupBox1.Enabled)
            Assert.True(monitor0.RadioButton1.Checked)
            main.MonitorSX2ToolStripMenuItem.PerformClick()
            Dim monitor2 As MainForm = OpenForm(Of MainForm)()
            Assert.Equal("Moduladresse: 2", monitor2.Text)
            Assert.False(monitor2.GroupBox1.Enabled)
            Assert.True(monitor2.RadioButton2.Checked)
            Assert.False(monitor2.Button4.Visible)
        Finally
            main.Close()
        End Try
        ' Closing the main window also closed both monitors.
        Assert.Empty(Application.OpenForms.OfType(Of MainForm)())
    End Sub

    <Fact>
    Public Sub AllAddressesShowAndFollowWritesLive()
        Dim main As MainForm3 = OpenMain()
        Try
            ' Written before the monitor opens, so the value must already show at load: row 27 of
            ' the fourth grid is 3 × 28 + 27 = 111.
            Bus.SendWrite(111, 0, 9)
            main.MonitorSX0ToolStripMenuItem.PerformClick()
            Dim monitor As MainForm = OpenForm(Of MainForm)()
            Assert.All({monitor.DataGridView1, monitor.DataGridView2, monitor.DataGridView3, monitor.DataGridView4}, Sub(grid) Assert.Equal(28, grid.Rows.Count))
            Assert.Equal(27, CInt(monitor.DataGridView1(0, 27).Value))
            Assert.Equal(55, CInt(monitor.DataGridView2(0, 27).Value))
            Assert.Equal(83, CInt(monitor.DataGridView3(0, 27).Value))
            Assert.Equal(111, CInt(monitor.DataGridView4(0, 27).Value))
            Assert.Equal(9, CInt(monitor.DataGridView4(1, 27).Value))
            Bus.SendWrite(60, 0, 5)
            Assert.Equal(5, CInt(monitor.DataGridView3(1, 4).Value))
            ' Column 2 shows the bits with the highest first: 5 reads "00000101".
            Assert.Equal("00000101", monitor.DataGridView3(2, 4).Value)
            Bus.SendWrite(60, 1, 7)
            ' A write on bus 1 leaves the bus 0 grid unchanged.
            Assert.Equal(5, CInt(monitor.DataGridView3(1, 4).Value))

            Call New XmlDataStore.PathSection().SetPath("LSB", "1")
            Bus.SendWrite(61, 0, 5)
            ' The LSB setting does not change a live update; after the redraw below, 60's value 5
            ' reads "10100000".
            Assert.Equal("00000101", monitor.DataGridView3(2, 5).Value)
            ' A write from another thread while the full redraw runs shows at its own address.
            Dim writeDuringRedraw As DataGridViewCellEventHandler = Nothing
            ' The handler removes itself first so that it fires only once, then writes 99 to
            ' address 5 from another thread at row 10 of the first grid.
            writeDuringRedraw = Sub(sender, e)
                                    If e.RowIndex = 10 AndAlso e.ColumnIndex = 2 Then
                                        RemoveHandler monitor.DataGridView1.CellValueChanged, writeDuringRedraw
                                        Dim writer As New Threading.Thread(Sub() Bus.SendWrite(5, 0, 99))
                                        writer.Start()
                                        writer.Join(300)
                                    End If
                                End Sub
            AddHandler monitor.DataGridView1.CellValueChanged, writeDuringRedraw
            monitor.Button2.PerformClick()
            WaitFor(Function() CInt(monitor.DataGridView1(1, 5).Value) = 99, "address 5")
            Assert.Equal("10100000", monitor.DataGridView3(2, 4).Value)
            ' Button2 runs the redraw and shows START; a second click shows STOP.
            Assert.Equal("Modus: START", monitor.ToolStripStatusLabel1.Text)
            monitor.Button2.PerformClick()
            Assert.Equal("Modus: STOP", monitor.ToolStripStatusLabel1.Text)

            monitor.Button3.PerformClick()
            ' Button3 clears bus 0, including 60 and 111, while bus 1 keeps 7, and the grid shows
            ' 0.
            Assert.Equal(0, Bus.ReadValue(60, 0))
            Assert.Equal(0, Bus.ReadValue(111, 0))
            Assert.Equal(7, Bus.ReadValue(60, 1))
            Assert.Equal(0, CInt(monitor.DataGridView3(1, 4).Value))
            monitor.Button1.PerformClick()
            ' Button1 closes the monitor and disposes it.
            Assert.True(monitor.IsDisposed)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AddressButtonsOpenLokreglerOrWeichenstellpult()
        Dim main As MainForm3 = OpenMain(AddressOf AllowAllMonitors)
        Try
            main.MonitorSX0ToolStripMenuItem.PerformClick()
            Dim monitor0 As MainForm = OpenForm(Of MainForm)()
            ClickAddress(monitor0.DataGridView2, 5)
            Dim regler As MainForm2 = OpenForm(Of MainForm2)()
            ' Row 5 of the second grid is 28 + 5 = 33, opened as a loco control.
            Assert.Equal(33, regler.GetSelectedValue())
            regler.Close()
            monitor0.RadioButton2.PerformClick()
            ' With RadioButton2 the same buttons open a bit panel: row 1 of the third grid is 57.
            ClickAddress(monitor0.DataGridView3, 1)
            Dim pult As BitSettingsForm = OpenForm(Of BitSettingsForm)()
            Assert.Equal("Weichenstellpult SX0 - 57", pult.Text)
            pult.Close()
            ClickAddress(monitor0.DataGridView4, 20)
            ' Address 104 opens nothing on SX0, but on SX1 it opens the panel.
            Assert.Empty(Application.OpenForms.OfType(Of BitSettingsForm)())

            main.MonitorSX1ToolStripMenuItem.PerformClick()
            Dim monitor1 As MainForm = OpenForm(Of MainForm)()
            ClickAddress(monitor1.DataGridView4, 20)
            pult = OpenForm(Of BitSettingsForm)()
            Assert.Equal("Weichenstellpult SX1 - 104", pult.Text)
            pult.Close()
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReceiveLogShowsWritesOfItsBusExceptAddress111()
        Dim main As MainForm3 = OpenMain()
        Try
            main.MonitorSX0ToolStripMenuItem.PerformClick()
            Dim monitor As MainForm = OpenForm(Of MainForm)()
            ClickOn(monitor.Button4)
            Dim log As MonitorForm = OpenForm(Of MonitorForm)()
            ' The log keeps receiving after its monitor is closed.
            monitor.Close()
            Dim writer As New Threading.Thread(Sub() Bus.SendWrite(12, 0, 5))
            writer.Start()
            ' The write from another thread has to arrive too; Pump lets the queued updates reach
            ' the text box.
            writer.Join(300)
            Bus.SendWrite(14, 0, 6)
            Pump(100)
            Bus.SendWrite(111, 0, 1)
            Bus.SendWrite(13, 1, 5)
            Assert.Contains("CID = 12:5:00000101", log.TextBox1.Text)
            Assert.Contains("CID = 14:6", log.TextBox1.Text)
            Assert.DoesNotContain("CID = 111", log.TextBox1.Text)
            ' 111 and writes on bus 1 are left out of the log.
            Assert.DoesNotContain("CID = 13", log.TextBox1.Text)
            log.Close()
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WeichenstellpultShowsAndWritesTheBitsOfItsAddress()
        Dim main As MainForm3 = OpenMain()
        Try
            main.NeueWeichenstellpultToolStripMenuItem.PerformClick()
            Dim pult As BitSettingsForm = OpenForm(Of BitSettingsForm)()
            pult.NumericUpDown1.Value = 40
            ClickOn(pult.CheckBox3)
            ' CheckBox3 sets value 4 and CheckBox8 adds &H80; unticking 3 leaves &H80.
            Assert.Equal(4, Bus.ReadValue(40, 0))
            Assert.True(pult.CheckBox3.Checked)
            ClickOn(pult.CheckBox8)
            Assert.Equal(&H84, Bus.ReadValue(40, 0))
            ClickOn(pult.CheckBox3)
            Assert.Equal(&H80, Bus.ReadValue(40, 0))
            Bus.SendWrite(40, 0, 1)
            ' A write of 1 ticks only CheckBox1; writes to bus 1 or to address 41 leave the panel
            ' unchanged.
            Assert.True(pult.CheckBox1.Checked)
            Assert.False(pult.CheckBox8.Checked)
            Bus.SendWrite(40, 1, &HFF)
            Bus.SendWrite(41, 0, &HFF)
            Assert.False(pult.CheckBox2.Checked)
            pult.Close()
        Finally
            main.Close()
        End Try
    End Sub

End Class
