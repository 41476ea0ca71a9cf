' STAND-IN, not the real thing: a plain stand-in for the telescope mount controller (a device) that
' AstroGemini drives over its serial port. It talks on standard input and output, which socat links
' to a pseudo-terminal named COM1 (see ../../start). It keeps real state: what is set is read back,
' slews and moves change the position it reports, and alt/az, sidereal time and hour angle are
' computed from that position, the site and its clock. What it answers is read from the program's
' code and ../../../shared/gemini-standin.md; "--online" starts it online instead of at power-on.
' Every command it receives is written to standard error, one a line. The focuser commands have
' no answer and nothing reads the focuser back, so they are only traced.
Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.Collections.Concurrent

''' <summary>
''' Runs one loop that takes input bytes from a background reader through a queue, waiting at most
''' 50 ms. Because of that wait, Advance moves the position by elapsed time and Periodic sends GPS
''' queries and hand-controller frames even when no input arrives. Outside a frame, ACK is answered
''' with the state letter, and ':', '&lt;', '&gt;', '$' or 'b' opens a frame that '#' closes ('$' is
''' closed by a line feed). Each closed frame goes to Lx, NativeGet, NativeSet, Nmea or StartMode;
''' NativeGet and NativeSet get it with its last character dropped. The state starts at B (G with
''' --online), becomes b after a checksummed GPRMC line or native 65533/65535, and leaves b only
''' through StartMode.
''' </summary>
Module GeminiStandIn

    Const SiderealDegPerSec As Double = 360.0 / 86164.0905

    Private Output As Stream
    Private ReadOnly Incoming As New BlockingCollection(Of Integer)
    Private State As String = "B"
    Private StateUntil As Date = Date.MaxValue
    Private LastGpsAsk As Date = Date.MinValue
    Private LastUpdate As Date = Date.UtcNow

    ' Clock: the stand-in's UTC is the machine's plus ClockDelta; local time plus UtcOffset is UTC.
    Private ClockDelta As TimeSpan = TimeSpan.Zero
    Private UtcOffset As Integer = 0
    ' Site: latitude north positive, longitude west positive as the LX200 commands take it.
    Private SiteLat As Double = 45.0
    Private SiteLonWest As Double = -9.0
    Private ReadOnly SiteNames() As String = {"Site 1", "Site 2", "Site 3", "Site 4"}
    Private ReadOnly SiteLats() As Double = {45.0, 45.0, 45.0, 45.0}
    Private ReadOnly SiteLons() As Double = {-9.0, -9.0, -9.0, -9.0}

    ' Position (RA hours, Dec degrees), pier side, home (hour angle hours, Dec degrees).
    Private Ra As Double = 0
    Private Dec As Double = 90
    Private Pier As String = "E"
    Private HomeHa As Double = 0
    Private HomeDec As Double = 90
    Private HighPrecision As Boolean = False

    ' Motion: a slew is "goto", "park" or "flip"; ParkState 0 not parked, 1 parked, 2 parking.
    Private SlewKind As String = ""
    Private SlewRa As Double, SlewDec As Double, SlewHa As Double
    Private FlipLeft As Double
    Private ParkState As Integer = 0
    Private Asleep As Boolean = False
    Private MoveN, MoveS, MoveE, MoveW As Boolean
    Private MoveRate As String = "C"
    Private PulseDir As String = ""
    Private PulseUntil As Date = Date.MinValue
    Private SearchUntil As Date = Date.MinValue

    ' Target set with :Sr/:Sd or :Sz/:Sa and named with :ON.
    Private TargetRa As Double, TargetDec As Double
    Private TargetSet As Boolean = False
    Private TargetName As String = ""
    Private AltAzAz As Double, AltAzAlt As Double

    ' Settings reached through native commands.
    Private MountType As Integer = 5
    Private SlewSpeed As Integer = 1000
    Private GotoSpeed As Integer = 800
    Private GuideSpeed As Double = 0.5
    Private CenteringSpeed As Integer = 20
    Private TrackRate As Integer = 131
    Private HandMode As Integer = 161
    Private Alarm As Integer = 181
    Private AlarmTime As String = "00:00:00"
    Private Tvc As Integer = 0
    Private ReadOnly Model As New Dictionary(Of Integer, Integer)
    Private Aligned As Boolean = False
    Private UsingModel As Boolean = False
    Private EastLimit As Double = 114
    Private WestLimit As Double = 114
    Private Brightness As Integer = 4
    Private Precession As Integer = 0

    ' PEC table: one entry per step, 0 none, 1 minus, 8 plus.
    Private ReadOnly Pec(6399) As Integer
    Private PecBits As Integer = 0
    Private PecGain As Integer = 20
    Private TrainingStep As Date = Date.MaxValue
    Private ReadOnly PecStart As Date = Date.UtcNow

    ' Observing log and user catalogue, each read one line at a time.
    Private ReadOnly ObsLog As New List(Of String)
    Private ObsLogRead As Integer = 0
    Private ReadOnly UserCat As New List(Of String)
    Private UserCatRead As Integer = 0

    ' Hand-controller mode.
    Private HcOn As Boolean = False
    Private HcScreen As String = "status"
    Private HcList As MenuNode
    Private HcIndex As Integer = 0
    Private HcBody As String = ""
    Private HcGoto As Boolean = False
    Private HcKey As String = ""
    Private HcMessage As String = ""
    Private LastFrame As Date = Date.UtcNow
    Private ReadOnly Menu As MenuNode = BuildMenu()

    Class MenuNode
        Public Label As String
        Public Parent As MenuNode
        Public ReadOnly Children As New List(Of MenuNode)
        Function Add(ByVal childLabel As String) As MenuNode
            Dim child As New MenuNode With {.Label = childLabel, .Parent = Me}
            Children.Add(child)
            Return child
        End Function
    End Class

    Private Function BuildMenu() As MenuNode
        Dim root As New MenuNode With {.Label = "M E N U"}
        Dim solar As MenuNode = root.Add("Object Database").Add("Solar System")
        For Each body As String In {"Sun (Filter!)", "Mercury", "Venus", "Moon", "Mars", "Jupiter", "Saturn", "Uranus", "Neptune", "Pluto"}
            solar.Add(body)
        Next
        Dim setup As MenuNode = root.Add("Setup")
        setup.Add("Mount Parameters").Add("Set Home Posit.")
        Dim geo As MenuNode = setup.Add("Geogr. Location")
        For Each listName As String In {"Load Site", "Store Site"}
            Dim sites As MenuNode = geo.Add(listName)
            For n As Integer = 1 To 4
                sites.Add("#" & n.ToString)
            Next
        Next
        Return root
    End Function

    Sub Main(ByVal args() As String)
        Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        If Array.IndexOf(args, "--online") >= 0 Then State = "G"
        Ra = Wrap(Sidereal() - HomeHa, 24)
        For id As Integer = 201 To 211
            Model(id) = 0
        Next
        Output = Console.OpenStandardOutput()
        Dim reader As New Thread(AddressOf ReadInput) With {.IsBackground = True}
        reader.Start()
        Dim parser As New StringBuilder
        Dim mode As Char = " "c
        Do
            Dim b As Integer
            If Incoming.TryTake(b, 50) Then
                If b < 0 Then Exit Do
                Advance()
                Dim c As Char = Chr(b)
                If mode = " "c Then
                    Select Case c
                        Case Chr(6) : Send(State & "#")
                        Case ":"c, "<"c, ">"c, "$"c, "b"c
                            mode = c
                            parser.Clear()
                    End Select
                ElseIf (mode = "$"c AndAlso c = vbLf) OrElse (mode <> "$"c AndAlso c = "#"c) Then
                    Dim text As String = parser.ToString()
                    ' Each command received is traced on standard error, one a line.
                    Console.Error.WriteLine(mode & text)
                    Select Case mode
                        Case ":"c : Lx(text)
                        Case "<"c
                            Dim reply As String = NativeGet(text.Substring(0, Math.Max(0, text.Length - 1)))
                            Send(reply & Checksum(reply) & "#")
                        Case ">"c : NativeSet(text.Substring(0, Math.Max(0, text.Length - 1)))
                        Case "$"c : Nmea(text.TrimEnd(vbCr))
                        Case "b"c : StartMode(text)
                    End Select
                    mode = " "c
                Else
                    parser.Append(c)
                End If
            End If
            Advance()
            Periodic()
        Loop
    End Sub

    Private Sub ReadInput()
        Dim input As Stream = Console.OpenStandardInput()
        Do
            Dim b As Integer = input.ReadByte()
            Incoming.Add(b)
            If b < 0 Then Exit Do
        Loop
    End Sub

    ' XOR of the characters, kept to 7 bits, plus 64: the checksum that ends a native reply.
    Private Function Checksum(ByVal text As String) As Char
        Dim sum As Integer = 0
        For Each c As Char In text
            sum = sum Xor Asc(c)
        Next
        Return Chr((sum Mod 128) + 64)
    End Function

    Private Sub Send(ByVal text As String)
        Dim bytes() As Byte = Encoding.GetEncoding(28591).GetBytes(text)
        Output.Write(bytes, 0, bytes.Length)
        Output.Flush()
    End Sub

#Region "Clock and sky"
    Private Function Utc() As Date
        Return Date.UtcNow + ClockDelta
    End Function

    Private Function LocalTime() As Date
        Return Utc().AddHours(-UtcOffset)
    End Function

    Private Sub SetLocal(ByVal local As Date)
        ClockDelta = local.AddHours(UtcOffset) - Date.UtcNow
    End Sub

    Private Function DaysSinceJ2000() As Double
        Return (Utc() - New Date(2000, 1, 1, 12, 0, 0)).TotalDays
    End Function

    Private Function Sidereal() As Double
        Return Wrap(18.697374558 + 24.06570982441908 * DaysSinceJ2000() - SiteLonWest / 15.0, 24)
    End Function

    Private Function Wrap(ByVal value As Double, ByVal range As Double) As Double
        value = value Mod range
        If value < 0 Then value += range
        Return value
    End Function

    Private Function Rad(ByVal degrees As Double) As Double
        Return degrees * Math.PI / 180.0
    End Function

    Private Function Deg(ByVal radians As Double) As Double
        Return radians * 180.0 / Math.PI
    End Function

    ' Altitude and azimuth (north through east) of an RA/Dec at the current sidereal time.
    Private Sub AltAz(ByVal raHours As Double, ByVal decDeg As Double, ByRef alt As Double, ByRef az As Double)
        Dim h As Double = Rad((Sidereal() - raHours) * 15)
        Dim phi As Double = Rad(SiteLat), d As Double = Rad(decDeg)
        alt = Deg(Math.Asin(Math.Sin(phi) * Math.Sin(d) + Math.Cos(phi) * Math.Cos(d) * Math.Cos(h)))
        az = Wrap(Deg(Math.Atan2(-Math.Cos(d) * Math.Sin(h), Math.Sin(d) * Math.Cos(phi) - Math.Cos(d) * Math.Sin(phi) * Math.Cos(h))), 360)
    End Sub

    Private Sub RaDecOf(ByVal altDeg As Double, ByVal azDeg As Double, ByRef raHours As Double, ByRef decDeg As Double)
        Dim phi As Double = Rad(SiteLat), a As Double = Rad(altDeg), z As Double = Rad(azDeg)
        decDeg = Deg(Math.Asin(Math.Sin(phi) * Math.Sin(a) + Math.Cos(phi) * Math.Cos(a) * Math.Cos(z)))
        Dim h As Double = Deg(Math.Atan2(-Math.Sin(z) * Math.Cos(a), Math.Cos(phi) * Math.Sin(a) - Math.Sin(phi) * Math.Cos(a) * Math.Cos(z)))
        raHours = Wrap(Sidereal() - h / 15, 24)
    End Sub

    Private Function Altitude(ByVal raHours As Double, ByVal decDeg As Double) As Double
        Dim alt, az As Double
        AltAz(raHours, decDeg, alt, az)
        Return alt
    End Function

    ' Hour angle in hours, -12 to 12.
    Private Function HourAngle(ByVal raHours As Double) As Double
        Return Wrap(Sidereal() - raHours + 12, 24) - 12
    End Function

    ' Sexagesimal text such as "+45*30:15", "05:35.2" or "-009*15" to a number.
    Private Function ParseSexagesimal(ByVal text As String) As Double
        text = text.Trim()
        Dim sign As Double = 1
        If text.StartsWith("-") Then sign = -1
        text = text.TrimStart("+"c, "-"c)
        Dim parts() As String = text.Split(New Char() {"*"c, ":"c, "'"c, "d"c, Chr(223)}, StringSplitOptions.RemoveEmptyEntries)
        Dim value As Double = 0, unit As Double = 1
        For Each part As String In parts
            value += Val(part) * unit
            unit /= 60
        Next
        Return sign * value
    End Function

    ' Degrees or hours as "DD?MM:SS" (or "DD?MM" / "HH:MM.T" in low precision).
    Private Function Sexagesimal(ByVal value As Double, ByVal digits As Integer, ByVal sep As String, ByVal signed As Boolean, ByVal high As Boolean, Optional ByVal isTime As Boolean = False) As String
        Dim sign As String = If(value < 0, "-", "+")
        Dim total As Long = CLng(Math.Round(Math.Abs(value) * If(high, 3600, If(isTime, 600, 60))))
        Dim text As String
        If high Then
            text = (total \ 3600).ToString(New String("0"c, digits)) & sep & ((total \ 60) Mod 60).ToString("00") & ":" & (total Mod 60).ToString("00")
        ElseIf isTime Then
            text = (total \ 600).ToString(New String("0"c, digits)) & sep & ((total \ 10) Mod 60).ToString("00") & "." & (total Mod 10).ToString()
        Else
            text = (total \ 60).ToString(New String("0"c, digits)) & sep & (total Mod 60).ToString("00")
        End If
        Return If(signed, sign, "") & text
    End Function

    Private Function RaText(ByVal hours As Double, Optional ByVal high As Boolean = True) As String
        Dim wrapped As Double = Wrap(hours, 24)
        If high AndAlso Math.Round(wrapped * 3600) >= 86400 Then wrapped = 0
        Return Sexagesimal(wrapped, 2, ":", False, high, True)
    End Function

    Private Function DecText(ByVal degrees As Double, Optional ByVal high As Boolean = True) As String
        Return Sexagesimal(degrees, 2, "*", True, high)
    End Function
#End Region

#Region "Motion"
    Private Function Tracking() As Boolean
        Return Not Asleep AndAlso TrackRate <> 135 AndAlso ParkState = 0
    End Function

    Private Function RateDegPerSec(ByVal rate As String) As Double
        Select Case rate
            Case "G" : Return GuideSpeed * SiderealDegPerSec
            Case "S" : Return SlewSpeed * SiderealDegPerSec
            Case Else : Return CenteringSpeed * SiderealDegPerSec
        End Select
    End Function

    Private Sub Advance()
        Dim now As Date = Date.UtcNow
        Dim dt As Double = (now - LastUpdate).TotalSeconds
        LastUpdate = now
        If dt <= 0 Then Exit Sub
        If State = "S" AndAlso now >= StateUntil Then State = "G"
        If SlewKind = "" AndAlso Not Tracking() Then Ra = Wrap(Ra + dt * 1.0027379 / 3600, 24)
        Dim rate As Double = RateDegPerSec(MoveRate) * dt
        If MoveN Then Dec = Math.Min(90, Dec + rate)
        If MoveS Then Dec = Math.Max(-90, Dec - rate)
        If MoveE Then Ra = Wrap(Ra + rate / 15, 24)
        If MoveW Then Ra = Wrap(Ra - rate / 15, 24)
        If now < PulseUntil Then
            Dim guide As Double = RateDegPerSec("G") * dt
            Select Case PulseDir
                Case "n" : Dec = Math.Min(90, Dec + guide)
                Case "s" : Dec = Math.Max(-90, Dec - guide)
                Case "e" : Ra = Wrap(Ra + guide / 15, 24)
                Case "w" : Ra = Wrap(Ra - guide / 15, 24)
            End Select
        End If
        Dim slewStep As Double = GotoSpeed / 20.0 * dt
        Select Case SlewKind
            Case "flip"
                FlipLeft -= slewStep
                If FlipLeft <= 0 Then
                    SlewKind = ""
                    Pier = If(Pier = "E", "W", "E")
                End If
            Case "goto", "park"
                If SlewKind = "park" Then SlewRa = Wrap(Sidereal() - SlewHa, 24)
                Dim dRa As Double = (Wrap(SlewRa - Ra + 12, 24) - 12) * 15
                Dim dDec As Double = SlewDec - Dec
                If Math.Abs(dRa) <= slewStep AndAlso Math.Abs(dDec) <= slewStep Then
                    Ra = SlewRa
                    Dec = SlewDec
                    If SlewKind = "park" Then
                        ParkState = 1
                    Else
                        Pier = If(HourAngle(Ra) >= 0, "E", "W")
                    End If
                    SlewKind = ""
                    If HcGoto Then
                        HcGoto = False
                        HcShow("finished")
                    End If
                Else
                    Ra = Wrap(Ra + Math.Sign(dRa) * Math.Min(Math.Abs(dRa), slewStep) / 15, 24)
                    Dec += Math.Sign(dDec) * Math.Min(Math.Abs(dDec), slewStep)
                End If
        End Select
        If (PecBits And 16) <> 0 AndAlso now >= TrainingStep Then
            PecBits = (PecBits And Not (16 Or 8)) Or 4
            TrainingStep = now.AddSeconds(4)
        ElseIf (PecBits And 4) <> 0 AndAlso now >= TrainingStep Then
            ' Training done: the table holds what was measured over one worm turn.
            Dim phase As Double = (now - PecStart).TotalSeconds
            For i As Integer = 0 To Pec.Length - 1
                Dim wave As Double = Math.Sin(2 * Math.PI * i / Pec.Length + phase) + 0.4 * Math.Sin(6 * Math.PI * i / Pec.Length)
                Pec(i) = If(wave > 0.6, 8, If(wave < -0.6, 1, 0))
            Next
            PecBits = (PecBits - 4) Or 8 Or 32
            TrainingStep = Date.MaxValue
        End If
    End Sub

    Private Sub StartSlew(ByVal raHours As Double, ByVal decDeg As Double, ByVal name As String)
        StopAll()
        ParkState = 0
        SlewKind = "goto"
        SlewRa = raHours
        SlewDec = decDeg
        LogEvent("G", raHours, decDeg, name)
    End Sub

    Private Sub StartPark(ByVal ha As Double, ByVal decDeg As Double, ByVal name As String)
        StopAll()
        SlewKind = "park"
        SlewHa = ha
        SlewDec = decDeg
        ParkState = 2
        LogEvent("G", Wrap(Sidereal() - ha, 24), decDeg, name)
    End Sub

    Private Sub StopAll()
        If SlewKind = "park" Then ParkState = 0
        SlewKind = ""
        MoveN = False : MoveS = False : MoveE = False : MoveW = False
        PulseUntil = Date.MinValue
        SearchUntil = Date.MinValue
        HcGoto = False
    End Sub

    Private Function MotionChar() As String
        If SlewKind <> "" Then Return "S"
        If Date.UtcNow < SearchUntil Then Return "C"
        If Date.UtcNow < PulseUntil Then Return "G"
        If MoveN OrElse MoveS OrElse MoveE OrElse MoveW Then Return MoveRate
        Return If(Tracking(), "T", "N")
    End Function

    ' Angle of the RA axis from the counterweight-down position, in degrees.
    Private Function AxisAngle() As Double
        Return 90 + Math.Abs(HourAngle(Ra)) * 15
    End Function

    Private Function LimitText(ByVal degrees As Double) As String
        Dim minutes As Integer = CInt(Math.Round(degrees * 60))
        Return (minutes \ 60).ToString("000") & "d" & (minutes Mod 60).ToString("00")
    End Function
#End Region

#Region "Commands"
    Private Sub Lx(ByVal cmd As String)
        Dim arg As String
        Select Case True
            Case cmd = "GR" : Send(RaText(Ra, HighPrecision) & "#")
            Case cmd = "GD" : Send(DecText(Dec, HighPrecision) & "#")
            Case cmd = "GA", cmd = "GZ"
                Dim alt, az As Double
                AltAz(Ra, Dec, alt, az)
                If cmd = "GA" Then
                    Send(DecText(alt, HighPrecision) & "#")
                Else
                    Send(Sexagesimal(az, 3, "*", False, HighPrecision) & "#")
                End If
            Case cmd = "GS" : Send(RaText(Sidereal()) & "#")
            Case cmd = "GH" : Send(RaText(HourAngle(Ra)) & "#")
            Case cmd = "Gm" : Send(Pier & "#")
            Case cmd = "P" : Send(If(HighPrecision, "HIGH PRECISION", "LOW  PRECISION"))
            Case cmd = "U" : HighPrecision = Not HighPrecision
            Case cmd = "Gv" : Send(MotionChar())
            Case cmd = "h?" : Send(ParkState.ToString)
            Case cmd = "hP" : StartPark(HomeHa, HomeDec, "HomePosition")
            Case cmd = "hC" : StartPark(6, If(SiteLat >= 0, 90, -90), "CWD_Position")
            Case cmd = "hN" : Asleep = True
            Case cmd = "hW"
                Asleep = False
                ParkState = If(ParkState = 1, 0, ParkState)
            Case cmd = "GB" : Send(Brightness.ToString & "#")
            Case cmd.StartsWith("SB") : Brightness = CInt(Val(cmd.Substring(2)))
            Case cmd.StartsWith("SG")
                UtcOffset = CInt(Val(cmd.Substring(2).Replace("+", "")))
                Send("1")
            Case cmd.StartsWith("SL")
                Dim t As TimeSpan = TimeSpan.Parse(cmd.Substring(2))
                SetLocal(LocalTime().Date + t)
                Send("1")
            Case cmd.StartsWith("SC")
                Dim p() As String = cmd.Substring(2).Split("/"c)
                SetLocal(New Date(2000 + CInt(p(2)), CInt(p(0)), CInt(p(1))) + LocalTime().TimeOfDay)
                Send("1Updating        planetary data#")
            Case cmd = "GC" : Send(LocalTime().ToString("MM\/dd\/yy") & "#")
            Case cmd = "GL" : Send(LocalTime().ToString("HH:mm:ss") & "#")
            Case cmd = "GG" : Send(If(UtcOffset < 0, "-", "+") & Math.Abs(UtcOffset).ToString("00") & "#")
            Case cmd.StartsWith("St")
                SiteLat = ParseSexagesimal(cmd.Substring(2))
                Send("1")
            Case cmd.StartsWith("Sg")
                SiteLonWest = ParseSexagesimal(cmd.Substring(2))
                Send("1")
            Case cmd = "Gt" : Send(DecText(SiteLat, False) & "#")
            Case cmd = "Gg" : Send(Sexagesimal(SiteLonWest, 3, "*", True, False) & "#")
            Case cmd = "GM", cmd = "GN", cmd = "GO", cmd = "GP"
                Send(SiteNames("MNOP".IndexOf(cmd(1))) & "#")
            Case cmd.Length > 2 AndAlso cmd(0) = "S"c AndAlso "MNOP".IndexOf(cmd(1)) >= 0
                SiteNames("MNOP".IndexOf(cmd(1))) = cmd.Substring(2)
                Send("1")
            Case cmd.StartsWith("Sr")
                TargetRa = ParseSexagesimal(cmd.Substring(2))
                Send("1")
            Case cmd.StartsWith("Sd")
                TargetDec = ParseSexagesimal(cmd.Substring(2))
                TargetSet = Altitude(TargetRa, TargetDec) >= 0
                Send(If(TargetSet, "1", "0"))
            Case cmd.StartsWith("Sz")
                AltAzAz = ParseSexagesimal(cmd.Substring(2))
                Send("1")
            Case cmd.StartsWith("Sa")
                AltAzAlt = ParseSexagesimal(cmd.Substring(2))
                Send("1")
            Case cmd.StartsWith("ON") : TargetName = cmd.Substring(2)
            Case cmd = "MS"
                If TargetSet Then
                    StartSlew(TargetRa, TargetDec, TargetName)
                    Send("0#")
                Else
                    Send("1Object below horizon#")
                End If
            Case cmd = "MA"
                RaDecOf(AltAzAlt, AltAzAz, TargetRa, TargetDec)
                TargetSet = True
                StartSlew(TargetRa, TargetDec, TargetName)
                Send("0#")
            Case cmd = "Mf"
                If ParkState <> 0 OrElse SlewKind <> "" Then
                    Send("1Flip not possible#")
                Else
                    StopAll()
                    SlewKind = "flip"
                    FlipLeft = 180
                    LogEvent("F", Ra, Dec, "")
                End If
            Case cmd.StartsWith("MF")
                ' Search pattern: an X of 5' at a quarter of the centering speed, or a meander over
                ' the given arc-minutes at the centering speed; it ends where it started.
                Dim area As Double = Val(cmd.Substring(2))
                Dim speed As Double = RateDegPerSec("C") * If(area = 0, 0.25, 1)
                SearchUntil = Date.UtcNow.AddSeconds(4 * If(area = 0, 5, area) / 60 / speed)
                Send("1")
            Case cmd = "CM", cmd = "Cm"
                If Not TargetSet Then
                    Send("No object!#")
                Else
                    If cmd = "Cm" Then
                        Model(205) = Math.Max(-65535, Math.Min(65535, Model(205) + CInt((Wrap(TargetRa - Ra + 12, 24) - 12) * 54000)))
                        Model(206) = Math.Max(-65535, Math.Min(65535, Model(206) + CInt((TargetDec - Dec) * 3600)))
                        Aligned = True
                        UsingModel = True
                    End If
                    LogEvent(If(cmd = "CM", "P", "A"), TargetRa, TargetDec, TargetName)
                    Ra = TargetRa
                    Dec = TargetDec
                    Send(TargetName & "#")
                End If
            Case cmd = "Mn" : MoveN = True
            Case cmd = "Ms" : MoveS = True
            Case cmd = "Me" : MoveE = True
            Case cmd = "Mw" : MoveW = True
            Case cmd = "Qn" : MoveN = False
            Case cmd = "Qs" : MoveS = False
            Case cmd = "Qe" : MoveE = False
            Case cmd = "Qw" : MoveW = False
            Case cmd = "Q" : StopAll()
            Case cmd = "RG" : MoveRate = "G"
            Case cmd = "RC" : MoveRate = "C"
            Case cmd = "RS" : MoveRate = "S"
            Case cmd.StartsWith("Mg") AndAlso cmd.Length > 3
                PulseDir = cmd.Substring(2, 1)
                PulseUntil = Date.UtcNow.AddMilliseconds(Val(cmd.Substring(3)))
            Case cmd.Length = 2 AndAlso cmd(0) = "p"c : Precession = CInt(Val(cmd.Substring(1)))
            Case cmd = "GE" : Send(AlarmTime & "#")
            Case cmd.StartsWith("SE")
                AlarmTime = cmd.Substring(2)
                Send("1")
            ' The product name, version, date and time are fixed strings here, the same on every
            ' run, rather than anything read from a controller's firmware.
            Case cmd = "GVP" : Send("Gemini stand-in#")
            Case cmd = "GVN" : Send("1.0#")
            Case cmd = "GVD" : Send("12/01/2026#")
            Case cmd = "GVT" : Send("12:00:00#")
            Case cmd = "OS" : ObsLogRead = 0
            Case cmd = "OR"
                Send(If(ObsLogRead < ObsLog.Count, ObsLog(ObsLogRead), "END") & "#")
                ObsLogRead += 1
            Case cmd = "OC" : ObsLog.Clear()
            Case cmd = "Os" : UserCatRead = 0
            Case cmd = "Or"
                Send(If(UserCatRead < UserCat.Count, UserCat(UserCatRead), "END") & "#")
                UserCatRead += 1
            Case cmd.StartsWith("Od") : UserCat.Add(cmd.Substring(2))
            Case cmd = "Oc" : UserCat.Clear()
            Case cmd = "HC1"
                HcOn = True
                Send("1")
            Case cmd = "HC0"
                HcOn = False
                Send("0")
            Case cmd.Length = 2 AndAlso cmd(0) = "k"c
                arg = cmd.Substring(1)
                If arg = "@" Then
                    HcRelease()
                Else
                    HcKey = arg
                    If HcScreen = "status" Then
                        MoveRate = "C"
                        MoveN = (arg = "D") : MoveS = (arg = "B") : MoveW = (arg = "H") : MoveE = (arg = "A")
                    End If
                End If
        End Select
    End Sub

    Private Function NativeGet(ByVal text As String) As String
        Dim colon As Integer = text.IndexOf(":"c)
        Dim id As Integer = CInt(Val(text.Substring(0, colon)))
        Dim param As String = text.Substring(colon + 1)
        Select Case id
            Case 0 : Return MountType.ToString
            Case 27 : Return Pec.Length.ToString
            Case 99
                Return ((If(Aligned, 1, 0)) + If(UsingModel, 2, 0) + If(TargetSet, 4, 0) + If(SlewKind = "goto" OrElse SlewKind = "flip", 8, 0) _
                    + If(AxisAngle() > If(Pier = "E", EastLimit, WestLimit), 16, 0) + If(Precession = 0 OrElse Precession = 2, 32, 0)).ToString
            Case 120 : Return SlewSpeed.ToString
            Case 130 : Return TrackRate.ToString
            Case 140 : Return GotoSpeed.ToString
            Case 150 : Return GuideSpeed.ToString("0.0", Globalization.CultureInfo.InvariantCulture)
            Case 160 : Return HandMode.ToString
            Case 170 : Return CenteringSpeed.ToString
            Case 180 : Return Alarm.ToString
            Case 190 : Return If(Tracking(), "192", "191")
            Case 200 : Return Tvc.ToString
            Case 201 To 211 : Return Model(id).ToString
            Case 221 : Return LimitText(EastLimit)
            Case 222 : Return LimitText(WestLimit)
            Case 501 : Return (CLng((Date.UtcNow - PecStart).TotalSeconds * Pec.Length / 240) Mod Pec.Length).ToString
            Case 502 : Return PecGain.ToString
            Case 509 : Return PecBits.ToString
            Case 511
                Dim start As Integer = CInt(Val(param))
                Dim count As Integer = 1
                Do While start + count < Pec.Length AndAlso Pec(start + count) = Pec(start)
                    count += 1
                Loop
                Return Pec(start).ToString & ";" & count.ToString
        End Select
        Return ""
    End Function

    Private Sub NativeSet(ByVal text As String)
        Dim colon As Integer = text.IndexOf(":"c)
        Dim id As Integer = CInt(Val(text.Substring(0, colon)))
        Dim value As String = text.Substring(colon + 1)
        Select Case id
            Case 0 To 6 : MountType = id
            Case 120 : SlewSpeed = CInt(Val(value))
            Case 131 To 137 : TrackRate = id
            Case 140 : GotoSpeed = CInt(Val(value))
            Case 150 : GuideSpeed = Val(value)
            Case 161 To 163 : HandMode = id
            Case 170 : CenteringSpeed = CInt(Val(value))
            Case 181, 182 : Alarm = id
            Case 200 : Tvc = CInt(Val(value))
            Case 201 To 211 : Model(id) = CInt(Val(value))
            Case 220
                If Pier = "E" Then EastLimit = AxisAngle() Else WestLimit = AxisAngle()
            Case 509
                Dim bits As Integer = CInt(Val(value))
                If (bits And 16) <> 0 AndAlso (PecBits And 16) = 0 Then TrainingStep = Date.UtcNow.AddSeconds(1)
                If (bits And 32) = 0 Then Array.Clear(Pec, 0, Pec.Length)
                PecBits = bits
            Case 511
                Dim p() As String = value.Split(";"c)
                For i As Integer = CInt(Val(p(1))) To Math.Min(Pec.Length, CInt(Val(p(1))) + CInt(Val(p(2)))) - 1
                    Pec(i) = CInt(Val(p(0)))
                Next
            Case 43690, 43691
                ' Mount defaults: speeds, rates and the model go back to their power-on values.
                SlewSpeed = 1000 : GotoSpeed = 800 : GuideSpeed = 0.5 : CenteringSpeed = 20
                TrackRate = 131 : Tvc = 0
                For i As Integer = 201 To 211
                    Model(i) = 0
                Next
            Case 65533, 65535
                StopAll()
                State = "b"
        End Select
    End Sub

    Private Sub StartMode(ByVal text As String)
        If State <> "b" OrElse text.Length < 1 Then Exit Sub
        StopAll()
        ParkState = 0
        Asleep = False
        Select Case text
            Case "C"
                For i As Integer = 201 To 211
                    Model(i) = 0
                Next
                Aligned = False
                UsingModel = False
                Ra = Wrap(Sidereal() - HomeHa, 24)
                Dec = HomeDec
                State = "S"
                StateUntil = Date.UtcNow.AddSeconds(2)
            Case "W"
                Aligned = False
                Ra = Wrap(Sidereal() - HomeHa, 24)
                Dec = HomeDec
                State = "G"
            Case Else
                State = "G"
        End Select
        LogEvent(text.Substring(0, 1), Ra, Dec, "")
    End Sub

    ' The GPS answer: $GPRMC,hhmmss,A,ddmm.mmm,N,dddmm.mmm,E,speed,course,ddmmyy,...*hh
    Private Sub Nmea(ByVal line As String)
        If State <> "B" OrElse Not line.StartsWith("GPRMC,") Then Exit Sub
        Dim star As Integer = line.LastIndexOf("*"c)
        If star < 0 Then Exit Sub
        Dim sum As Integer = 0
        For Each c As Char In line.Substring(0, star)
            sum = sum Xor Asc(c)
        Next
        If sum.ToString("X2") <> line.Substring(star + 1).Trim() Then Exit Sub
        Dim f() As String = line.Substring(0, star).Split(","c)
        Dim lat As Double = Val(f(3).Substring(0, 2)) + Val(f(3).Substring(2)) / 60
        Dim lon As Double = Val(f(5).Substring(0, 3)) + Val(f(5).Substring(3)) / 60
        SiteLat = If(f(4) = "S", -lat, lat)
        SiteLonWest = If(f(6) = "W", lon, -lon)
        Dim t As String = f(1), d As String = f(9)
        Dim gpsUtc As New Date(2000 + CInt(d.Substring(4, 2)), CInt(d.Substring(2, 2)), CInt(d.Substring(0, 2)),
                               CInt(t.Substring(0, 2)), CInt(t.Substring(2, 2)), CInt(t.Substring(4, 2)))
        ClockDelta = gpsUtc - Date.UtcNow
        State = "b"
    End Sub

    Private Sub LogEvent(ByVal letter As String, ByVal raHours As Double, ByVal decDeg As Double, ByVal name As String)
        ObsLog.Add(LocalTime().ToString("yyMMddHHmmss") & letter & RaText(raHours) & DecText(decDeg) & name)
    End Sub

    Private Sub Periodic()
        If State = "B" AndAlso (Date.UtcNow - LastGpsAsk).TotalSeconds >= 1 Then
            LastGpsAsk = Date.UtcNow
            Send("$CCGPQ,RMC" & vbCrLf)
        End If
        If HcOn AndAlso HcKey = "" AndAlso (HcScreen = "object" OrElse HcScreen = "goto") AndAlso (Date.UtcNow - LastFrame).TotalMilliseconds >= 600 Then
            SendFrame()
        End If
    End Sub
#End Region

#Region "Hand controller"
    Private Function Entry() As MenuNode
        Return HcList.Children(HcIndex)
    End Function

    Private Function EntryLabel(ByVal node As MenuNode) As String
        If node.Label.StartsWith("#") Then Return node.Label & " " & SiteNames(CInt(node.Label.Substring(1)) - 1)
        Return node.Label
    End Function

    Private Sub HcShow(ByVal screen As String)
        HcScreen = screen
        If HcOn Then SendFrame()
    End Sub

    Private Sub HcRelease()
        Dim key As String = HcKey
        HcKey = ""
        If HcScreen = "status" Then
            MoveN = False : MoveS = False : MoveE = False : MoveW = False
        End If
        If key = "P" Then
            HcScreen = "title"
        Else
            Select Case HcScreen
                Case "title"
                    If key = "H" OrElse key = "B" Then
                        HcList = Menu : HcIndex = 0 : HcScreen = "list"
                    ElseIf key = "D" Then
                        HcList = Menu : HcIndex = Menu.Children.Count - 1 : HcScreen = "list"
                    ElseIf key = "A" Then
                        HcScreen = "status"
                    End If
                Case "list"
                    Select Case key
                        Case "D" : HcIndex = (HcIndex + HcList.Children.Count - 1) Mod HcList.Children.Count
                        Case "B" : HcIndex = (HcIndex + 1) Mod HcList.Children.Count
                        Case "A"
                            If HcList.Parent Is Nothing Then
                                HcScreen = "title"
                            Else
                                HcIndex = HcList.Parent.Children.IndexOf(HcList)
                                HcList = HcList.Parent
                            End If
                        Case "H" : HcRun(Entry())
                    End Select
                Case "object"
                    If key = "H" Then HcScreen = "confirm"
                    If key = "A" Then HcScreen = "list"
                Case "confirm"
                    If key = "A" Then
                        HcScreen = "object"
                    ElseIf key = "H" Then
                        Dim bodyRa, bodyDec As Double
                        BodyPosition(HcBody, bodyRa, bodyDec)
                        If Altitude(bodyRa, bodyDec) < 0 Then
                            HcScreen = "below"
                        Else
                            TargetName = HcBody
                            StartSlew(bodyRa, bodyDec, HcBody)
                            HcGoto = True
                            HcScreen = "goto"
                        End If
                    End If
                Case "goto"
                    If key = "A" Then
                        StopAll()
                        HcScreen = "interrupted"
                    End If
                Case Else
                    If key = "A" Then HcScreen = "list"
            End Select
        End If
        If HcOn Then SendFrame()
    End Sub

    Private Sub HcRun(ByVal node As MenuNode)
        If node.Children.Count > 0 Then
            HcList = node
            HcIndex = 0
        ElseIf node.Parent.Label = "Solar System" Then
            HcBody = node.Label
            HcScreen = "object"
        ElseIf node.Label = "Set Home Posit." Then
            HomeHa = HourAngle(Ra)
            HomeDec = Dec
            HcMessage = "Home Position set"
            HcScreen = "message"
        Else
            Dim n As Integer = CInt(node.Label.Substring(1)) - 1
            If node.Parent.Label = "Load Site" Then
                SiteLat = SiteLats(n) : SiteLonWest = SiteLons(n)
                HcMessage = "Site loaded"
            Else
                SiteLats(n) = SiteLat : SiteLons(n) = SiteLonWest
                HcMessage = "Site stored"
            End If
            HcScreen = "message"
        End If
    End Sub

    Private Sub SendFrame()
        Dim text As String
        Select Case HcScreen
            Case "title" : text = "M E N U"
            Case "list" : text = HcList.Label & vbCrLf & EntryLabel(Entry())
            Case "object"
                Dim bodyRa, bodyDec As Double
                BodyPosition(HcBody, bodyRa, bodyDec)
                text = HcBody & vbCrLf & "RA " & RaText(bodyRa) & " DE " & DecText(bodyDec, False)
            Case "confirm" : text = HcBody & vbCrLf & "CONFIRM?"
            Case "goto" : text = HcBody & vbCrLf & "GOTO " & RaText(Ra) & " " & DecText(Dec, False)
            Case "finished" : text = "F I N I S H E D"
            Case "interrupted" : text = "* Interrupted *"
            Case "below" : text = "BELOW HORIZON !"
            Case "message" : text = HcMessage
            Case Else : text = "RA " & RaText(Ra) & vbCrLf & "DE " & DecText(Dec)
        End Select
        Send(text & Chr(25))
        LastFrame = Date.UtcNow
    End Sub

    ' Approximate geocentric RA (hours) and Dec (degrees) of a solar-system body now: Keplerian
    ' elements with their century rates for the planets, and a few terms for the Moon.
    Private Sub BodyPosition(ByVal body As String, ByRef raHours As Double, ByRef decDeg As Double)
        Dim d As Double = DaysSinceJ2000()
        Dim x, y, z As Double
        If body = "Moon" Then
            Dim lon As Double = Rad(218.316 + 13.176396 * d + 6.289 * Math.Sin(Rad(134.963 + 13.064993 * d)))
            Dim lat As Double = Rad(5.128 * Math.Sin(Rad(93.272 + 13.22935 * d)))
            x = Math.Cos(lat) * Math.Cos(lon) : y = Math.Cos(lat) * Math.Sin(lon) : z = Math.Sin(lat)
        Else
            Dim ex, ey, ez As Double
            Heliocentric("Earth", d, ex, ey, ez)
            If body.StartsWith("Sun") Then
                x = -ex : y = -ey : z = -ez
            Else
                Heliocentric(body, d, x, y, z)
                x -= ex : y -= ey : z -= ez
            End If
        End If
        Dim eps As Double = Rad(23.43928)
        Dim ye As Double = y * Math.Cos(eps) - z * Math.Sin(eps)
        Dim ze As Double = y * Math.Sin(eps) + z * Math.Cos(eps)
        raHours = Wrap(Deg(Math.Atan2(ye, x)) / 15, 24)
        decDeg = Deg(Math.Atan2(ze, Math.Sqrt(x * x + ye * ye)))
    End Sub

    Private Sub Heliocentric(ByVal body As String, ByVal d As Double, ByRef x As Double, ByRef y As Double, ByRef z As Double)
        ' a, e, I, L, longitude of perihelion, longitude of node, each with its rate per century.
        Dim el() As Double
        Select Case body
            Case "Mercury" : el = {0.38709927, 0.00000037, 0.20563593, 0.00001906, 7.00497902, -0.00594749, 252.2503235, 149472.67411175, 77.45779628, 0.16047689, 48.33076593, -0.12534081}
            Case "Venus" : el = {0.72333566, 0.0000039, 0.00677672, -0.00004107, 3.39467605, -0.0007889, 181.9790995, 58517.81538729, 131.60246718, 0.00268329, 76.67984255, -0.27769418}
            Case "Mars" : el = {1.52371034, 0.00001847, 0.0933941, 0.00007882, 1.84969142, -0.00813131, -4.55343205, 19140.30268499, -23.94362959, 0.44441088, 49.55953891, -0.29257343}
            Case "Jupiter" : el = {5.202887, -0.00011607, 0.04838624, -0.00013253, 1.30439695, -0.00183714, 34.39644051, 3034.74612775, 14.72847983, 0.21252668, 100.47390909, 0.20469106}
            Case "Saturn" : el = {9.53667594, -0.0012506, 0.05386179, -0.00050991, 2.48599187, 0.00193609, 49.95424423, 1222.49362201, 92.59887831, -0.41897216, 113.66242448, -0.28867794}
            Case "Uranus" : el = {19.18916464, -0.00196176, 0.04725744, -0.00004397, 0.77263783, -0.00242939, 313.23810451, 428.48202785, 170.9542763, 0.40805281, 74.01692503, 0.04240589}
            Case "Neptune" : el = {30.06992276, 0.00026291, 0.00859048, 0.00005105, 1.77004347, 0.00035372, -55.12002969, 218.45945325, 44.96476227, -0.32241464, 131.78422574, -0.00508664}
            Case "Pluto" : el = {39.48211675, -0.00031596, 0.2488273, 0.0000517, 17.14001206, 0.00004818, 238.92903833, 145.20780515, 224.06891629, -0.04062942, 110.30393684, -0.01183482}
            Case Else : el = {1.00000261, 0.00000562, 0.01671123, -0.00004392, -0.00001531, -0.01294668, 100.46457166, 35999.37244981, 102.93768193, 0.32327364, 0, 0}
        End Select
        Dim t As Double = d / 36525.0
        Dim a As Double = el(0) + el(1) * t, e As Double = el(2) + el(3) * t
        Dim inc As Double = Rad(el(4) + el(5) * t), l As Double = el(6) + el(7) * t
        Dim peri As Double = el(8) + el(9) * t, node As Double = Rad(el(10) + el(11) * t)
        Dim m As Double = Rad(Wrap(l - peri, 360)), w As Double = Rad(peri) - node
        Dim ecc As Double = m
        For i As Integer = 1 To 10
            ecc = m + e * Math.Sin(ecc)
        Next
        Dim xp As Double = a * (Math.Cos(ecc) - e), yp As Double = a * Math.Sqrt(1 - e * e) * Math.Sin(ecc)
        x = (Math.Cos(w) * Math.Cos(node) - Math.Sin(w) * Math.Sin(node) * Math.Cos(inc)) * xp + (-Math.Sin(w) * Math.Cos(node) - Math.Cos(w) * Math.Sin(node) * Math.Cos(inc)) * yp
        y = (Math.Cos(w) * Math.Sin(node) + Math.Sin(w) * Math.Cos(node) * Math.Cos(inc)) * xp + (-Math.Sin(w) * Math.Sin(node) + Math.Cos(w) * Math.Cos(node) * Math.Cos(inc)) * yp
        z = Math.Sin(w) * Math.Sin(inc) * xp + Math.Cos(w) * Math.Sin(inc) * yp
    End Sub
#End Region

End Module
