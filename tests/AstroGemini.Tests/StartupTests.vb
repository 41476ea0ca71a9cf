Public Class StartupTests
    Implements IClassFixture(Of StandInAtPowerOn)

    ' Job 4: from power-on the GPS exchange sends the stored site, then Cold Start brings it online.
    <Fact>
    Public Sub PowerOnTakesTheSiteByGpsThenColdStart()
        SaveSetting("AstroGemini", "5.0", "Latitude", "45.5")
        ' 9.9999999 West has minutes that show as 60.000 unless they carry into the degrees.
        SaveSetting("AstroGemini", "5.0", "Longitude", "-9.9999999")
        Dim startup As List(Of String) = WhenShown("FormStartup", Function(f)
                                                                      CType(f, FormStartup).ButtonColdStart.PerformClick()
                                                                      Return "shown"
                                                                  End Function)
        Connect()
        Assert.Single(startup)
        Assert.Equal("+45*30", GeminiGetLx(":Gt#"))
        Assert.Contains(",01000.000,W,", StandIn.Received())
        Assert.Equal("+010*00", GeminiGetLx(":Gg#"))
        Disconnect()
    End Sub
End Class
