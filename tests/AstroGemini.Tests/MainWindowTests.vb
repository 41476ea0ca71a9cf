''' <summary>
''' Starts the main window from stored settings and reads back its status bar, menus, connection
''' LED, position, radio buttons and coordinate-system menu. A second test opens the settings dialog
''' and reads whether its port list is enabled. Both tests work through the shared Main form, which
''' the first one closes and shows again.
''' </summary>
Public Class MainWindowTests

    ' Job 1: the main window is made by the program's own My.Forms, as My.MyApplication does it.
    <Fact>
    Public Sub StartShowsTheDisconnectedWindowAndTheClock()
        ' After Close, Main returns a new form from My.Forms, so the settings saved next are the
        ' ones it loads.
        Main.Close()
        SaveSetting("AstroGemini", "5.0", "ManualMode", "S")
        SaveSetting("AstroGemini", "5.0", "FocusSpeed", "F")
        SaveSetting("AstroGemini", "5.0", "WindowLeft", "40")
        SaveSetting("AstroLink", "AstroGemini", "EquatorialSystem", "1")
        Dim form As FormGemini = Main
        form.Show()
        ' The UT clock may take a moment to fill, so the test pumps messages for up to 3 s.
        Assert.True(Pump(Function() form.StatusUT.Text.StartsWith("UT: "), 3))
        Assert.Equal("-", form.StatusAr.Text)
        Assert.True(form.MenuSettings.Enabled)
        Assert.False(form.MenuGoto.Enabled)
        Assert.Equal("LedRed", form.ImageListLed.Images.Keys(form.ButtonConnect.ImageIndex))
        Assert.Equal(40, form.Left)
        Assert.True(form.RadioButtonSlewing.Checked)
        Assert.True(form.RadioFocusFast.Checked)
        Assert.True(form.MenuEqLoc.Checked)
        Assert.False(form.MenuEqJ2k.Checked)
        Assert.StartsWith("LT: ", form.StatusLT.Text)
        ' Restores the coordinate system to "2" so that later tests do not start with "1".
        SaveSetting("AstroLink", "AstroGemini", "EquatorialSystem", "2")
        form.Close()
    End Sub

    ' Job 2, its error path: with no port at all the list is disabled.
    <Fact>
    Public Sub SettingsWithoutAnyPortDisablesTheList()
        ' The dialog is modal, so the watcher is armed before the click and closes the form
        ' itself.
        Dim enabled As List(Of String) = WhenShown("FormSettings", Function(f)
                                                                       Dim state As String = CType(f, FormSettings).ComboBoxPort.Enabled.ToString
                                                                       f.Close()
                                                                       Return state
                                                                   End Function)
        Main.Show()
        Main.MenuSettings.PerformClick()
        Assert.Equal("False", enabled(0))
    End Sub

End Class
