''' <summary>
''' Drives the main window through the settings dialog, connecting, polling, quitting and the
''' mount-type check, with one StandIn fixture shared by the class's tests. Each dialog is answered
''' by a handler registered before the click that opens it: WhenShown for a named form, and Answer
''' for message boxes, whose captured text reads as caption|text. Results are read back from saved
''' settings, the status bar and direct queries to the controller. Settings are shared between
''' tests, so each test ends with the baseline values back in place (PortName COM1, Mount 5).
''' </summary>
Public Class ConnectionTests
    Implements IClassFixture(Of StandIn)

    ' Job 2: Settings lists the ports that open, and saves port, mount and telescope.
    <Fact>
    Public Sub SettingsListsTheOpenPortAndSavesTheValues()
        ' Clearing the saved port first means the COM1 read back below can only have been written
        ' by the dialog's OK.
        SaveSetting("AstroGemini", "5.0", "PortName", "")
        Dim ports As New List(Of String)
        WhenShown("FormSettings", Function(f)
                                      Dim s As FormSettings = CType(f, FormSettings)
                                      For Each item As Object In s.ComboBoxPort.Items
                                          ports.Add(CStr(item))
                                      Next
                                      ' The handler fills every field and presses OK while the
                                      ' dialog is open, and the values chosen here are the ones
                                      ' asserted after the menu click returns.
                                      s.ComboBoxPort.SelectedItem = "COM1"
                                      s.ComboBoxMountType.SelectedIndex = 3
                                      s.UpDownFocalLen.Value = 1200
                                      s.UpDownDiameter.Value = 150
                                      s.UpDownObstruction.Value = 30
                                      s.ButtonOk.PerformClick()
                                      Return ""
                                  End Function)
        Main.Show()
        Main.MenuSettings.PerformClick()
        Assert.Contains("COM1", ports)
        Assert.Equal("COM1", GetSetting("AstroGemini", "5.0", "PortName", ""))
        ' The mount combo's selected index, not its text, is what gets saved: index 3 is stored as
        ' "3".
        Assert.Equal("3", GetSetting("AstroGemini", "5.0", "Mount", ""))
        Assert.Equal("1200", GetSetting("AstroGemini", "5.0", "FocalLen", ""))
        Assert.Equal("150", GetSetting("AstroGemini", "5.0", "Diameter", ""))
        Assert.Equal("30", GetSetting("AstroGemini", "5.0", "Obstruction", ""))
        ' Puts back mount 5, the value the mismatch test also restores, so later Connect calls
        ' meet no mount prompt.
        SaveSetting("AstroGemini", "5.0", "Mount", "5")
    End Sub

    ' Job 3, its error path: no port chosen gives a message and stays disconnected.
    <Fact>
    Public Sub ConnectWithoutAPortShowsAMessage()
        SaveSetting("AstroGemini", "5.0", "PortName", "")
        Dim box As List(Of String) = Answer(DialogResult.OK)
        Main.Show()
        Main.MenuConnect.PerformClick()
        Assert.Contains("Non è stata definita una porta", box(0))
        Assert.False(Main.MenuConnect.Checked)
        ' Restores a port so the other tests' Connect has one to open.
        SaveSetting("AstroGemini", "5.0", "PortName", "COM1")
    End Sub

    ' Job 3: online, the poll shows the controller's values and the first pass sets it up.
    <Fact>
    Public Sub ConnectedPollShowsTheControllerAndDisconnectClearsIt()
        Connect()
        Assert.Equal("RA: " & GeminiGetLx(":GR#"), Main.StatusAr.Text)
        Assert.Matches("^Dec: [+-]\d\d\*\d\d:\d\d$", Main.StatusDec.Text)
        Assert.Matches("^Alt: [+-]\d\d\*\d\d:\d\d$", Main.StatusAlt.Text)
        Assert.Matches("^Azm: \d\d\d\*\d\d:\d\d$", Main.StatusAzm.Text)
        Assert.Matches("^ST: \d\d:\d\d:\d\d$", Main.StatusSideralTime.Text)
        Assert.Matches("^HA: \d\d:\d\d:\d\d$", Main.StatusHourAngle.Text)
        Assert.Matches("^Pier: [EW]$", Main.StatusPier.Text)
        ' First pass: high precision asked for, speeds read, clock and precession sent.
        Assert.True(GeminiGetLxHighPrecision())
        Assert.Equal(Val(GeminiGetNative(120)), Main.UpDownSlewing.Value)
        Assert.Equal(Val(GeminiGetNative(170)), Main.UpDownCentering.Value)
        Assert.Equal(Format(Now, "MM/dd/yy"), GeminiGetLx(":GC#"))
        ' Bit 32 of native 99 is the bit the local and J2000 menus toggle in ControlTests, so this
        ' confirms the first pass set it.
        Assert.Equal("32", (Val(GeminiGetNative(99)) And 32).ToString)
        ' Only the image types are compared, so this proves that an image is shown, not which LED
        ' it is.
        Assert.Same(Main.ImageListLed.Images("LedGreen").GetType(), Main.PictureBoxTrack.Image.GetType())
        Assert.Equal("LedGreen", Main.ButtonConnect.ImageKey)
        Assert.Equal("1", GetSetting("AstroLink", "AstroGemini", "Connected", ""))
        ' A controller silent for a poll shows Offline; when it answers again the window is usable.
        StandIn.Signal("STOP")
        Dim offline As Boolean = Pump(Function() Main.StatusConnect.Text = "Offline", 10)
        StandIn.Signal("CONT")
        Assert.True(offline)
        ' Waiting for G_FirstLoop to drop as well means the first pass after reconnecting has
        ' finished before the controls are checked.
        Assert.True(Pump(Function() Main.StatusConnect.Text = "Online" AndAlso Not G_FirstLoop, 20))
        Assert.True(Main.GroupBoxManual.Enabled AndAlso Main.MenuGotoSpeed.Enabled)
        Disconnect()
        Assert.Equal("-", Main.StatusAr.Text)
        Assert.Equal("LedRed", Main.ButtonConnect.ImageKey)
        Assert.True(Main.MenuSettings.Enabled)
    End Sub

    ' Job 3: quitting while connected asks first; Cancel keeps the window and the connection.
    <Fact>
    Public Sub QuitWhileConnectedAsksFirst()
        Connect()
        Dim box As List(Of String) = Answer(DialogResult.Cancel)
        Main.MenuQuit.PerformClick()
        Assert.StartsWith("Connessione attiva.|La connessione al Gemini è attualmente attiva.", box(0))
        Assert.True(Main.Visible)
        Assert.True(Main.SerialPortGemini.IsOpen)
        Disconnect()
    End Sub

    ' Job 3: a mount type that differs from the controller's sets it and restarts the controller.
    <Fact>
    Public Sub MountMismatchSetsTheTypeAndRestarts()
        SaveSetting("AstroGemini", "5.0", "Mount", "2")
        Dim box As List(Of String) = Answer(DialogResult.OK)
        Dim startup As List(Of String) = WhenShown("FormStartup", Function(f)
                                                                      ' Warm restart answers the start-up dialog that the
                                                                      ' mismatch brings up, and Assert.Single confirms it
                                                                      ' appeared exactly once.
                                                                      CType(f, FormStartup).ButtonWarmRestart.PerformClick()
                                                                      Return f.Text
                                                                  End Function)
        Connect()
        Assert.Contains("Il modello di montatura è cambiato.", box(0))
        Assert.Single(startup)
        ' Native 0 now reads 2, the mount saved at the start of the test.
        Assert.Equal("2", GeminiGetNative(0))
        Disconnect()
        SaveSetting("AstroGemini", "5.0", "Mount", "5")
    End Sub
End Class
