''' <summary>Requests a telescope driver leaves under AstroLink\AstroGemini, and what is published there.</summary>
Public Class DriverTests
    Implements IClassFixture(Of StandIn)

    ''' <summary>
    ''' Connects before each test, since xUnit makes a fresh instance for each one.
    ''' </summary>
    Public Sub New()
        Connect()
    End Sub

    ''' <summary>
    ''' Writes name and value pairs in order; for example, ("Park", "1") stores Park = 1. An odd
    ''' count makes pairs(i + 1) run past the end.
    ''' </summary>
    Private Shared Sub Request(ByVal ParamArray pairs() As String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            SaveSetting("AstroLink", "AstroGemini", pairs(i), pairs(i + 1))
        Next
    End Sub

    ''' <summary>
    ''' An absent key comes back as an empty string.
    ''' </summary>
    Private Shared Function Published(ByVal key As String) As String
        Return GetSetting("AstroLink", "AstroGemini", key, "")
    End Function

    ' Job 25: slew to target and to alt-az, sync, meridian flip, park, find home, abort.
    <Fact>
    Public Sub MotionRequests()
        ' The handler reads Slewing while the slew dialog is open, so it should read 1 then and 0
        ' after the slew.
        Dim slewing As List(Of String) = WhenShown("FormSlew", Function(f) Published("Slewing"))
        ' The target RA is the sidereal time from :GS#, placing the target on the meridian.
        Request("TargetRightAscension", GeminiGetLx(":GS#"), "TargetDeclination", "+50*30:00", "SlewToTarget", "1")
        Assert.True(Pump(Function() slewing.Count = 1 AndAlso Not IsOpen("FormSlew"), 30))
        NextPoll()
        Assert.Equal("1", slewing(0))
        Assert.Equal("0", Published("Slewing"))
        ' The published RA must equal the target RA stored under the request key.
        Assert.Equal(GetSetting("AstroLink", "AstroGemini", "TargetRightAscension"), Published("RightAscension"))
        Assert.Equal("+50*30:00", Published("Declination"))
        Request("TargetAzimuth", "180:00:00", "TargetAltitude", "+30*00:00", "SlewToAltAz", "1")
        ' Once handled, the request key reads 0, and the wait uses that as its signal, as it does
        ' for Park and FindHome.
        Assert.True(Pump(Function() Published("SlewToAltAz") = "0" AndAlso Not IsOpen("FormSlew"), 30))
        NextPoll()
        ' xUnit's precision argument of 1 compares the values to one decimal place.
        Assert.Equal(30, Degrees(Published("Altitude")), 1)
        Assert.Equal(180, Degrees(Published("Azimuth")), 1)
        Request("TargetRightAscension", GeminiGetLx(":GR#"), "TargetDeclination", "+30*00:00", "Sync", "1")
        NextPoll()
        Assert.Equal("+30*00:00", GeminiGetLx(":GD#"))
        Dim side As String = GeminiGetLx(":Gm#")
        Request("MeridianFlip", "1")
        NextPoll()
        Assert.True(Pump(Function() Not IsOpen("FormSlew"), 30))
        Assert.NotEqual(side, GeminiGetLx(":Gm#"))
        Request("Park", "1")
        Assert.True(Pump(Function() Published("Park") = "0" AndAlso Not IsOpen("FormSlew"), 30))
        NextPoll()
        Assert.Equal("1", Published("AtPark"))
        Request("Tracking", "1", "FindHome", "1")
        Assert.True(Pump(Function() Published("FindHome") = "0" AndAlso Not IsOpen("FormSlew"), 30))
        NextPoll()
        ' After Find Home, AtPark still reads 1 and :GH# reads 06:00:00.
        Assert.Equal("1", Published("AtPark"))
        Assert.Equal("06:00:00", GeminiGetLx(":GH#"))
        Request("Tracking", "1")
        ' Moving at speed 0.5 sets native 120 to 120. Abort restores the 700 held by the up-down,
        ' and the up-down itself stays unchanged.
        Main.UpDownSlewing.Value = 700
        Request("MoveSpeed", "0.5", "Move", "E")
        NextPoll()
        Assert.Equal("120", GeminiGetNative(120))
        Request("AbortSlew", "1")
        NextPoll()
        Assert.Equal(700D, Main.UpDownSlewing.Value)
        Assert.Equal("700", GeminiGetNative(120))
        ' Slew rate, then move east, any number of lines, and finally :Q.
        Assert.Matches(":RS\n:Me\n(.*\n)*:Q\n", StandIn.Received().Replace(vbCr, ""))
    End Sub

    ' Job 26: the controller's clock to and from the driver, the site and refraction.
    <Fact>
    Public Sub TimeSiteAndRefractionRequests()
        Request("GetUtc", "FromGemini")
        NextPoll()
        ' UTC is published as dd/MM/yyyy HH:mm:ss and must be within five seconds of the PC clock.
        Dim utc As Date = Date.ParseExact(Published("UTC"), "dd/MM/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        Assert.InRange((utc - Date.UtcNow).TotalSeconds, -5, 5)
        Request("UTC", "01/02/2025 10:20:30", "GetUtc", "FromPC")
        NextPoll()
        ' The requested day/month/year comes back from :GC# as month/day/two-digit year. Only
        ' "10:2" of the time is checked, leaving room for the seconds that pass.
        Assert.Equal("02/01/25", GeminiGetLx(":GC#"))
        Assert.StartsWith("10:2", GeminiGetLx(":GL#"))
        ' -33.5 becomes -33*30 and 151.25 becomes -151*15: the half and quarter degrees show as 30
        ' and 15 minutes, and longitude comes back with its sign flipped.
        SaveSetting("AstroGemini", "5.0", "Latitude", "-33.5")
        SaveSetting("AstroGemini", "5.0", "Longitude", "151.25")
        Request("SetGeoPosition", "1")
        NextPoll()
        NextPoll()
        Assert.Equal("-33*30", GeminiGetLx(":Gt#"))
        Assert.Equal("-151*15", GeminiGetLx(":Gg#"))
        Request("SetRefraction", "1")
        NextPoll()
        Assert.Equal("1", Published("DoesRefraction"))
        Assert.Contains(":p2", StandIn.Received())
        Request("SetRefraction", "0")
        NextPoll()
        Assert.Equal("0", Published("DoesRefraction"))
        ' Puts the site back to 45 and 9 for later tests.
        SaveSetting("AstroGemini", "5.0", "Latitude", "45")
        SaveSetting("AstroGemini", "5.0", "Longitude", "9")
        Request("SetGeoPosition", "1")
        NextPoll()
    End Sub

    ' Job 27: pulse guiding, guide rate, tracking rate, sleep and wake, and set park.
    <Fact>
    Public Sub GuidingAndTrackingRequests()
        Request("PulseGuide", "n500")
        NextPoll()
        Assert.Contains(":Mgn500", StandIn.Received())
        Assert.Equal("0", Published("IsPulseGuiding"))
        Request("SetGuideRate", "0.0125")
        NextPoll()
        Assert.Equal("0.8", GeminiGetNative(150))
        ' 0.0125 sets native 150 to 0.8, and the published guide rate is 0.8 times C_OneTrack,
        ' compared to six places.
        Assert.Equal(0.8 * C_OneTrack, Val(Published("GuideRate")), 6)
        Request("TrackingRate", "1")
        NextPoll()
        NextPoll()
        Assert.Equal("1", Published("GetTrackingRate"))
        ' Rate 1 reads back as native 130 = 133 and GetTrackingRate 1.
        Assert.Equal("133", GeminiGetNative(130))
        Request("TrackingRate", "0")
        Request("Tracking", "0")
        NextPoll()
        NextPoll()
        Assert.Equal("0", Published("isTracking"))
        Assert.Equal("Red", Led(Main.PictureBoxTrack))
        Request("Tracking", "1")
        NextPoll()
        NextPoll()
        Assert.Equal("1", Published("isTracking"))
        ' Only text received after this mark is matched, so earlier commands cannot satisfy the
        ' pattern.
        Dim mark As Integer = StandIn.Received().Length
        Request("SetPark", "1")
        NextPoll()
        ' Expected sequence: :HC1, then one or more :k commands, then :HC0.
        Assert.Matches(":HC1\n(:k.\n)+:HC0\n", StandIn.Received().Substring(mark).Replace(vbCr, ""))
    End Sub

    ' Job 28: the state published on each online poll.
    <Fact>
    Public Sub PublishedState()
        ' A poll first, so the published values are fresh.
        NextPoll()
        Assert.Equal("1", Published("Connected"))
        Assert.Equal(GeminiGetLx(":GD#"), Published("Declination"))
        Assert.Equal(GeminiGetLx(":Gm#"), Published("SideOfPier"))
        Assert.Matches("^\d\d:\d\d:\d\d$", Published("RightAscension"))
        Assert.Matches("^[+-]\d\d\*\d\d:\d\d$", Published("Altitude"))
        Assert.Matches("^\d\d\d\*\d\d:\d\d$", Published("Azimuth"))
        Assert.Matches("^\d\d:\d\d:\d\d$", Published("SideralTime"))
        Assert.Equal("0", Published("AtPark"))
        Assert.Equal("1", Published("isTracking"))
        Assert.Equal("0", Published("GetTrackingRate"))
        Assert.Equal(Val(GeminiGetNative(150)) * C_OneTrack, Val(Published("GuideRate")), 6)
        Assert.Equal("0", Published("Slewing"))
        Disconnect()
        ' Connected drops to 0 on disconnect, and Connect restores the link for the tests that
        ' follow.
        Assert.Equal("0", Published("Connected"))
        Connect()
    End Sub

End Class
