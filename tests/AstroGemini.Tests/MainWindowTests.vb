Imports AstroGemini

Public Class MainWindowTests

    ' Job 1: the main window is made by the program's own My.Forms, as My.MyApplication does it.
    <Fact>
    Public Sub StartShowsTheDisconnectedWindowAndTheClock()
        SaveSetting("AstroGemini", "5.0", "ManualMode", "S")
        SaveSetting("AstroGemini", "5.0", "FocusSpeed", "F")
        Dim form As FormGemini = AstroGemini.My.MyProject.Forms.FormGemini
        form.Show()
        Dim until As Date = Now.AddSeconds(3)
        Do While form.StatusUT.Text.StartsWith("UT: ") = False AndAlso Now < until
            Application.DoEvents()
        Loop
        Assert.Equal("-", form.StatusAr.Text)
        Assert.True(form.MenuSettings.Enabled)
        Assert.Equal("LedRed", form.ImageListLed.Images.Keys(form.ButtonConnect.ImageIndex))
        Assert.True(form.RadioButtonSlewing.Checked)
        Assert.True(form.RadioFocusFast.Checked)
        Assert.StartsWith("LT: ", form.StatusLT.Text)
        Assert.StartsWith("UT: ", form.StatusUT.Text)
        form.Close()
    End Sub

End Class
