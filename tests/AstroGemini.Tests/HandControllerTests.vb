Public Class HandControllerTests
    Implements IClassFixture(Of StandIn)

    Public Sub New()
        Connect()
        GeminiSetNative(140, "800")
    End Sub

    Private Shared SilentSince As Date

    ''' <summary>
    ''' Runs Goto > Jupiter with the site at a pole; returns the texts the script showed. With
    ''' silent, the mount falls silent when the goto shows, before the Cancel.
    ''' </summary>
    Private Shared Function GotoJupiterFrom(ByVal latitude As String, Optional ByVal cancelOnGoto As Boolean = False, Optional ByVal silent As Boolean = False) As List(Of String)
        GeminiGetLxChar(":St" & latitude & "#")
        Dim texts As New List(Of String)
        Dim script As FormHcScript = AstroGemini.My.MyProject.Forms.FormHcScript
        Dim cancel As New Timer With {.Interval = 200}
        AddHandler cancel.Tick, Sub()
                                    cancel.Stop()
                                    script.ButtonCancel.PerformClick()
                                End Sub
        Dim watch As EventHandler = Sub()
                                        texts.Add(script.TextBoxDisplay.Text)
                                        If cancelOnGoto AndAlso script.TextBoxDisplay.Text.StartsWith("GOTO") Then
                                            If silent Then
                                                StandIn.Signal("STOP")
                                                SilentSince = Now
                                            End If
                                            cancel.Start()
                                        End If
                                    End Sub
        AddHandler script.TextBoxDisplay.TextChanged, watch
        Main.MenuJupiter.PerformClick()
        RemoveHandler script.TextBoxDisplay.TextChanged, watch
        GeminiGetLxChar(":St+45*00#")
        Return texts
    End Function

    ' Job 18: the script walks to Jupiter and goes to it where it is up, and stops on
    ' BELOW HORIZON ! where it is not; both ways out send :HC0#.
    <Fact>
    Public Sub SolarSystemGotoEndsFinishedOrBelowTheHorizon()
        Dim mark As Integer = StandIn.Received().Length
        Dim north As List(Of String) = GotoJupiterFrom("+89*59")
        Dim northAt As String = GeminiGetLx(":GR#") & GeminiGetLx(":GD#")
        Dim south As List(Of String) = GotoJupiterFrom("-89*59")
        Dim up As List(Of String) = If(north.Last() = "F I N I S H E D", north, south)
        Dim down As List(Of String) = If(up Is north, south, north)
        Assert.Equal({"M E N U", "Object Database", "Solar System", "Sun (Filter!)"}, up.Where(Function(t) t <> "").Take(4).ToArray())
        Assert.Contains("Jupiter", up)
        Assert.Equal("F I N I S H E D", up.Last())
        Assert.Equal("BELOW HORIZON !", down.Last())
        Main.SerialPortGemini.Write(":OS#")
        Dim log As New List(Of String)
        Do
            log.Add(GeminiGetLx(":OR#"))
        Loop Until log.Last() = "END"
        Dim gotoLine As String = log.Last(Function(l) l.EndsWith("Jupiter"))
        If up Is north Then Assert.Equal(Mid(gotoLine, 14, 17), northAt)
        Dim trace As String = StandIn.Received().Substring(mark)
        Assert.Equal(2, trace.Split(New String() {":HC1"}, StringSplitOptions.None).Length - 1)
        Assert.Equal(2, trace.Split(New String() {":HC0"}, StringSplitOptions.None).Length - 1)
    End Sub

    ' Job 18: Cancel during the goto stops the script and the slew.
    <Fact>
    Public Sub CancelInterruptsTheGoto()
        Main.SerialPortGemini.Write(":hC#")
        Assert.True(Pump(Function() GeminiGetLxChar(":h?#") = "1", 30))
        GeminiSetNative(140, "20")
        Dim mark As Integer = StandIn.Received().Length
        Dim north As List(Of String) = GotoJupiterFrom("+89*59", True)
        Dim south As List(Of String) = If(north.Last() = "BELOW HORIZON !", GotoJupiterFrom("-89*59", True), north)
        GeminiSetNative(140, "800")
        ' The display ends on the last frame read before the stop: a goto frame or "* Interrupted *".
        Assert.Matches("^(GOTO |\* Interrupted \*)", south.Last())
        Assert.NotEqual("S", GeminiGetLxChar(":Gv#"))
        Dim trace As String = StandIn.Received().Substring(mark).Replace(vbCr, "")
        Assert.Matches(":kA\n:k@\n(:kA\n:k@\n)*:HC0\n", trace)
        ' A mount that falls silent during the goto: Cancel still ends the script, within its
        ' read timeouts; the mount is heard again after 10 s in any case.
        Dim wake As New Timer With {.Interval = 10000}
        AddHandler wake.Tick, Sub()
                                  wake.Stop()
                                  StandIn.Signal("CONT")
                              End Sub
        wake.Start()
        GotoJupiterFrom(If(north.Last() = "BELOW HORIZON !", "-89*59", "+89*59"), True, True)
        Dim took As Double = (Now - SilentSince).TotalSeconds
        wake.Stop()
        StandIn.Signal("CONT")
        ' What the mount answers once heard again is dropped, as the program's next command would.
        Pump(Function() False, 2)
        Main.SerialPortGemini.DiscardInBuffer()
        Assert.True(took < 5, "the script ended " & took & " s after the mount fell silent")
    End Sub

    ' Job 19: Set Park makes the current position home; Park > Home returns there.
    <Fact>
    Public Sub SetParkThenParkHomeReturnsThere()
        Main.SerialPortGemini.Write(":hN#")
        Main.RadioButtonSlewing.Checked = True
        Press(Main.ButtonS, "OnMouseDown")
        Pump(Function() False, 1)
        Press(Main.ButtonS, "OnMouseUp")
        Dim home As String = GeminiGetLx(":GH#") & GeminiGetLx(":GD#")
        Answer(DialogResult.OK)
        Main.MenuSetPark.PerformClick()
        Assert.Contains(":kH" & vbLf & ":k@" & vbLf & ":HC0", StandIn.Received().Replace(vbCr, ""))
        Main.SerialPortGemini.Write(":hW#")
        Press(Main.ButtonE, "OnMouseDown")
        Pump(Function() False, 1)
        Press(Main.ButtonE, "OnMouseUp")
        Assert.NotEqual(home, GeminiGetLx(":GH#") & GeminiGetLx(":GD#"))
        Main.SerialPortGemini.Write(":hP#")
        Assert.True(Pump(Function() GeminiGetLxChar(":h?#") = "1", 30))
        Assert.Equal(home, GeminiGetLx(":GH#") & GeminiGetLx(":GD#"))
        Main.SerialPortGemini.Write(":hW#")
    End Sub

    ' Job 20: the hand-control window shows the display after each key and walks the menus.
    <Fact>
    Public Sub HandControlWindowWalksTheMenus()
        Dim steps As New Queue(Of String)({"M", "S", "S", "W", "S", "close"})
        Dim shown As New List(Of String)
        Dim timer As New Timer With {.Interval = 150}
        Dim waitFor As String = ""
        AddHandler timer.Tick, Sub()
                                   Dim hc As FormHC = Application.OpenForms.OfType(Of FormHC).FirstOrDefault()
                                       If hc IsNot Nothing Then
                                           If hc.TextBoxDisplay.Text = waitFor Then Exit Sub
                                           waitFor = hc.TextBoxDisplay.Text
                                           If steps.Count = 0 Then Exit Sub
                                           shown.Add(waitFor)
                                           Select Case steps.Dequeue()
                                               Case "M"
                                                   Press(hc.ButtonMenu, "OnMouseDown")
                                                   Press(hc.ButtonMenu, "OnMouseUp")
                                               Case "S" : hc.ButtonS.PerformClick()
                                               Case "W" : hc.ButtonW.PerformClick()
                                               Case "close"
                                                   timer.Stop()
                                                   hc.Close()
                                           End Select
                                       End If
                               End Sub
        waitFor = "-"
        Dim mark As Integer = StandIn.Received().Length
        timer.Start()
        Main.MenuHandControl.PerformClick()
        timer.Stop()
        Assert.Equal({"", "M E N U", "Object Database", "Setup", "Mount Parameters", "Geogr. Location"}, shown.ToArray())
        Assert.Matches("^:HC1\n(:k[PBH@]\n)+:HC0\n", StandIn.Received().Substring(mark).Replace(vbCr, ""))
    End Sub

End Class
