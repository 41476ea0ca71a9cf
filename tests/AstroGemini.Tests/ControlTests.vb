''' <summary>
''' Exercises the main window's hand controls, dialogs and menus while connected, checking each
''' effect by querying the controller directly or by reading the command text StandIn received.
''' xUnit builds a new instance for each test, so the constructor's Connect starts each test online,
''' while the one StandIn fixture is shared across the class. Dialogs are driven by OkOn, which
''' registers a handler that sets fields and presses a named button, and by Answer for message
''' boxes. Pump waits until a condition holds or a limit passes and returns whether it held. Several
''' tests end by undoing what they changed, so the next one starts from the same controller state.
''' </summary>
Public Class ControlTests
    Implements IClassFixture(Of StandIn)

    ''' <summary>
    ''' Runs before each test, because xUnit constructs the class once per test.
    ''' </summary>
    Public Sub New()
        Connect()
    End Sub

    ''' <summary>
    ''' Finds the button by name anywhere in the form's control tree and clicks it after setUp has
    ''' run. An unknown name makes the (0) index throw. The returned list is the one WhenShown
    ''' fills.
    ''' </summary>
    Private Shared Function OkOn(ByVal typeName As String, ByVal setUp As Action(Of Form), ByVal okName As String) As List(Of String)
        Return WhenShown(typeName, Function(f)
                                       setUp(f)
                                       CType(f.Controls.Find(okName, True)(0), Button).PerformClick()
                                       Return ""
                                   End Function)
    End Function

    ' Job 5: N moves north at the chosen rate while held; the up-downs set the speeds.
    <Fact>
    Public Sub ManualMotionMovesAtTheChosenRate()
        ' Setting the up-down writes native 170 at once, with no poll in between, as the next line
        ' checks.
        Main.UpDownCentering.Value = 200
        Assert.Equal("200", GeminiGetNative(170))
        Main.RadioButtonCentering.Checked = True
        Dim before As Double = Declination()
        ' Near the pole a push north could run past 90 instead of showing as a rise. For example,
        ' from 89.0 a move of up to 1.5 degrees would go beyond 90, so the mount is first slewed
        ' south.
        If before > 85 Then
            Main.RadioButtonSlewing.Checked = True
            Press(Main.ButtonS, "OnMouseDown")
            ' A condition that never holds turns Pump into a plain wait of the given length.
            Pump(Function() False, 2)
            Press(Main.ButtonS, "OnMouseUp")
            Main.RadioButtonCentering.Checked = True
            before = Declination()
        End If
        Press(Main.ButtonN, "OnMouseDown")
        Pump(Function() False, 1)
        Press(Main.ButtonN, "OnMouseUp")
        Dim moved As Double = Declination() - before
        ' 200 times the sidereal rate is 0.84 degrees a second.
        Assert.InRange(moved, 0.5, 1.5)
        ' Carriage returns are dropped so the expected centering-rate then move-north pair matches
        ' with bare line feeds.
        Assert.Contains(":RC" & vbLf & ":Mn" & vbLf, StandIn.Received().Replace(vbCr, ""))
        Main.UpDownCentering.Value = 20
    End Sub

    ' Job 6: the focuser runs in and out at the chosen speed until released.
    <Fact>
    Public Sub FocuserRunsAtTheChosenSpeed()
        ' Down and up with no wait between them still send start and stop. The expected stream is
        ' slow, in, stop, fast, out, stop.
        Main.RadioFocusSlow.Checked = True
        Press(Main.ButtonFocusIn, "OnMouseDown")
        Press(Main.ButtonFocusIn, "OnMouseUp")
        Main.RadioFocusFast.Checked = True
        Press(Main.ButtonFocusOut, "OnMouseDown")
        Press(Main.ButtonFocusOut, "OnMouseUp")
        Assert.Contains(":FS" & vbLf & ":F+" & vbLf & ":FQ" & vbLf & ":FF" & vbLf & ":F-" & vbLf & ":FQ" & vbLf, StandIn.Received().Replace(vbCr, ""))
    End Sub

    ' Job 7: Park > Home follows the slew dialog until parked; Cancel queues nothing.
    <Fact>
    Public Sub ParkHomeEndsParkedAndCancelQueuesNothing()
        ' Cancel must leave nothing queued in G_NextAction.
        OkOn("FormPark", Sub(f) f.Tag = Nothing, "ButtonCancel")
        Main.ButtonPark.PerformClick()
        Assert.Equal("", G_NextAction)
        ' The slew handler is registered before Home so that the dialog's showing is counted. The
        ' wait also needs the dialog closed and AtPark published as 1.
        Dim slew As List(Of String) = WhenShown("FormSlew", Function(f) "shown")
        OkOn("FormPark", Sub(f) f.Tag = Nothing, "ButtonHome")
        Main.ButtonPark.PerformClick()
        Assert.True(Pump(Function() slew.Count = 1 AndAlso Not IsOpen("FormSlew") AndAlso GetSetting("AstroLink", "AstroGemini", "AtPark", "") = "1", 30))
        Assert.Equal("1", GeminiGetLxChar(":h?#"))
        ' Takes the mount out of park so later tests do not start parked.
        Main.SerialPortGemini.Write(":hW#")
    End Sub

    ' Job 8: Sleep turns the tracking LED red and Wake green; the rate menu selects the rate.
    <Fact>
    Public Sub SleepWakeAndTrackingRate()
        ' Sleep and Wake swap which of the two buttons is visible, so visibility marks when each
        ' one took effect.
        Main.ButtonSleep.PerformClick()
        Assert.True(Pump(Function() Main.ButtonWake.Visible, 10))
        Assert.Equal("Red", Led(Main.PictureBoxTrack))
        Assert.Equal("0", GetSetting("AstroLink", "AstroGemini", "isTracking", ""))
        Main.ButtonWake.PerformClick()
        Assert.True(Pump(Function() Main.ButtonSleep.Visible, 10))
        Assert.Equal("Green", Led(Main.PictureBoxTrack))
        Main.MenuTrackKing.PerformClick()
        Assert.True(Pump(Function() Main.MenuTrackKing.Checked, 10))
        ' King rate reads back as native 130 = 132 and is published as tracking rate 3. The
        ' sidereal click that follows puts the rate back for later tests.
        Assert.Equal("132", GeminiGetNative(130))
        Assert.Equal("3", GetSetting("AstroLink", "AstroGemini", "GetTrackingRate", ""))
        Main.MenuTrackSideral.PerformClick()
        Assert.True(Pump(Function() Main.MenuTrackSideral.Checked, 10))
    End Sub

    ' Job 9: the hand-controller mode radios and the display brightness menu.
    <Fact>
    Public Sub HandControllerModeAndBrightness()
        Main.RadioPhotoMode.PerformClick()
        Assert.Equal("162", GeminiGetNative(160))
        ' A poll runs before the radio is checked, so the check covers the state after it is read
        ' back, not just the click.
        NextPoll()
        Assert.True(Main.RadioPhotoMode.Checked)
        Main.MenuDisplay7.PerformClick()
        Assert.Equal("7", GeminiGetLx(":GB#"))
        Assert.True(Main.MenuDisplay7.Checked AndAlso Not Main.MenuDisplay4.Checked)
    End Sub

    ' Job 10: goto speed, TVC and alarm dialogs show again what was set in them.
    <Fact>
    Public Sub GotoSpeedTvcAndAlarmKeepTheirValues()
        ' Each OkOn answers the next showing of its form, so it must be registered before the
        ' matching menu click.
        OkOn("FormGotoSpeed", Sub(f) CType(f, FormGotoSpeed).UpDownSpeed.Value = 1500, "ButtonOk")
        Main.MenuGotoSpeed.PerformClick()
        OkOn("FormTvc", Sub(f) CType(f, FormTvc).UpDownTvc.Value = 42, "ButtonOk")
        Main.MenuTvc.PerformClick()
        OkOn("FormAlarm", Sub(f)
                              Dim a As FormAlarm = CType(f, FormAlarm)
                              a.UpDownHour.Value = 21 : a.UpDownMinute.Value = 30 : a.UpDownSecond.Value = 5
                              a.CheckBoxAlarm.Checked = True
                          End Sub, "ButtonOk")
        Main.MenuAlarm.PerformClick()
        Dim shown As New List(Of String)
        ' Reopening with Cancel records what each dialog loads, without changing anything.
        OkOn("FormGotoSpeed", Sub(f) shown.Add(CType(f, FormGotoSpeed).UpDownSpeed.Value.ToString), "ButtonCancel")
        Main.MenuGotoSpeed.PerformClick()
        OkOn("FormTvc", Sub(f) shown.Add(CType(f, FormTvc).UpDownTvc.Value.ToString), "ButtonCancel")
        Main.MenuTvc.PerformClick()
        OkOn("FormAlarm", Sub(f)
                              Dim a As FormAlarm = CType(f, FormAlarm)
                              ' Decimal values join without padding, so 5 seconds appears as 5,
                              ' giving "21:30:5 True".
                              shown.Add(a.UpDownHour.Value & ":" & a.UpDownMinute.Value & ":" & a.UpDownSecond.Value & " " & a.CheckBoxAlarm.Checked)
                          End Sub, "ButtonCancel")
        Main.MenuAlarm.PerformClick()
        Assert.Equal({"1500", "42", "21:30:5 True"}, shown.ToArray())
        ' A speed outside the dialog's 20 to 2000 opens at the nearer limit.
        GeminiSetNative(140, "5")
        OkOn("FormGotoSpeed", Sub(f) shown.Add(CType(f, FormGotoSpeed).UpDownSpeed.Value.ToString), "ButtonCancel")
        Main.MenuGotoSpeed.PerformClick()
        ' 1500 is written back before the assertion, so a failure still leaves the usual speed in
        ' place.
        GeminiSetNative(140, "1500")
        Assert.Equal("20", shown.Last())
    End Sub

    ' Job 11: add star needs a target; sync on it; show, edit and reset the parameters.
    <Fact>
    Public Sub ModelAddSyncShowEditAndReset()
        ' Both boxes are answered Yes, and the second one holds the no-star message checked
        ' further down.
        Dim result As List(Of String) = Answer(DialogResult.Yes, 2)
        Main.MenuModelSync.PerformClick()
        Assert.True(Pump(Function() result.Count = 2, 10))
        ' Declination is clamped to -20..+80 and rounded to whole degrees. For example, 85.3 gives
        ' +80*00:00, -42 gives -20*00:00 and 12.6 gives +13*00:00.
        Dim dec As String = Format(Math.Min(80, Math.Max(-20, Declination())), "+00;-00") & "*00:00"
        ' The target gets the RA from :GS#, the name Vega and the declination above, and Add star
        ' then uses that target.
        GeminiGetLxChar(":Sr" & GeminiGetLx(":GS#") & "#")
        Main.SerialPortGemini.Write(":ONVega#")
        GeminiGetLxChar(":Sd" & dec & "#")
        Dim added As List(Of String) = Answer(DialogResult.Yes, 2)
        Main.MenuModelAdd.PerformClick()
        Assert.True(Pump(Function() added.Count = 2, 10))
        Assert.Contains("Non è stato definita alcuna stella", result(1))
        ' The added star's name becomes the box caption.
        Assert.Equal("Vega|La stella definita è stata aggiunta al modello.", added(1))
        Dim shown As New List(Of String)
        OkOn("FormModel", Sub(f)
                              Dim m As FormModel = CType(f, FormModel)
                              ' The value shown before editing is recorded but not asserted.
                              ' Setting 120 and pressing OK must write native 201.
                              shown.Add(m.UpDownModelA.Value.ToString)
                              m.UpDownModelA.Value = 120
                          End Sub, "ButtonOk")
        Main.MenuShowModel.PerformClick()
        Assert.Equal("120", GeminiGetNative(201))
        Answer(DialogResult.OK)
        Main.MenuModelReset.PerformClick()
        ' Reset sets the parameter back to 0 and leaves the low two bits of native 99 set.
        Assert.Equal("0", GeminiGetNative(201))
        Assert.True((Val(GeminiGetNative(99)) And 3) = 3)
    End Sub

    ' Job 12: Limits Set on the current side, then Show reports it.
    <Fact>
    Public Sub LimitsSetThenShow()
        ' A poll first, so that SideOfPier is current when it picks which limit to compare.
        NextPoll()
        Dim side As String = GetSetting("AstroLink", "AstroGemini", "SideOfPier", "")
        Dim setBox As List(Of String) = Answer(DialogResult.OK, 2)
        Main.MenuLimitsSet.PerformClick()
        Assert.True(Pump(Function() setBox.Count = 2, 10))
        Dim shown As List(Of String) = Answer(DialogResult.OK)
        Main.MenuLimitsShow.PerformClick()
        ' Native 221 is read for the east side and 222 for the west. A reply such as 114d30
        ' becomes 114° 30'.
        Dim limit As String = Replace(GeminiGetNative(If(side = "E", 221, 222)), "d", "° ") & "'"
        Assert.Contains(If(side = "E", "Limite sul lato Est: ", "Limite sul lato Ovest: ") & limit, shown(0))
        ' Set's confirmation and Show's report must be the same text.
        Assert.Equal(setBox(1), shown(0))
    End Sub

    ' Job 13: firmware information, and a reboot that passes through the start-up dialog.
    <Fact>
    Public Sub FirmwareInformationAndReboot()
        Dim info As List(Of String) = Answer(DialogResult.OK)
        Main.MenuInfoSoftLevel.PerformClick()
        Assert.Contains("Prodotto: " & GeminiGetLx(":GVP#"), info(0))
        Assert.Contains("Versione: " & GeminiGetLx(":GVN#"), info(0))
        ' After the warm start below, native 140 is expected to read 800 rather than the 600 set
        ' here.
        OkOn("FormGotoSpeed", Sub(f) CType(f, FormGotoSpeed).UpDownSpeed.Value = 600, "ButtonOk")
        Main.MenuGotoSpeed.PerformClick()
        Answer(DialogResult.OK)
        Main.MenuHgm.PerformClick()
        ' This handler is registered after the click because the start-up dialog appears later,
        ' while Pump is waiting.
        Dim startup As List(Of String) = WhenShown("FormStartup", Function(f)
                                                                      CType(f, FormStartup).ButtonWarmStart.PerformClick()
                                                                      Return "shown"
                                                                  End Function)
        Assert.True(Pump(Function() startup.Count = 1 AndAlso Main.StatusConnect.Text = "Online" AndAlso Not G_FirstLoop, 30))
        Assert.Equal("800", GeminiGetNative(140))
        Assert.Contains(">43690:", StandIn.Received())
        Answer(DialogResult.OK)
        Main.MenuReboot.PerformClick()
        ' Same pattern after Reboot, answered with warm restart this time. The wait again needs
        ' the first pass to have finished.
        startup = WhenShown("FormStartup", Function(f)
                                               CType(f, FormStartup).ButtonWarmRestart.PerformClick()
                                               Return "shown"
                                           End Function)
        Assert.True(Pump(Function() startup.Count = 1 AndAlso Main.StatusConnect.Text = "Online" AndAlso Not G_FirstLoop, 30))
    End Sub

    ' Job 14: X search, and a meander search followed by the slew dialog.
    <Fact>
    Public Sub SearchPatterns()
        Answer(DialogResult.OK)
        Main.MenuSearchX.PerformClick()
        ' During the X search :Gv# answers C, and :Q# then stops the search.
        Assert.Equal("C", GeminiGetLxChar(":Gv#"))
        Main.SerialPortGemini.Write(":Q#")
        ' The handler records :Gv# while the slew dialog is open, so the list holds the state
        ' during the meander. Once the dialog is closed the state must differ.
        Dim slew As List(Of String) = WhenShown("FormSlew", Function(f) GeminiGetLxChar(":Gv#"))
        OkOn("FormMeander", Sub(f) CType(f, FormMeander).UpDownFindArea.Value = 2, "ButtonOk")
        Main.MenuSearchMeander.PerformClick()
        Assert.Equal({"C"}, slew.ToArray())
        Assert.NotEqual("C", GeminiGetLxChar(":Gv#"))
        ' The find area typed into the dialog is saved to the settings.
        Assert.Equal("2", GetSetting("AstroGemini", "5.0", "FindArea", ""))
    End Sub

    ' Job 15: meridian flip with the slew dialog, its refusal when parked; precession, refraction.
    <Fact>
    Public Sub MeridianFlipPrecessionAndRefraction()
        ' The side of pier from :Gm# is compared before and after the flip.
        Dim side As String = GeminiGetLx(":Gm#")
        Answer(DialogResult.OK)
        Main.MenuMeridianFlip.PerformClick()
        Assert.NotEqual(side, GeminiGetLx(":Gm#"))
        ' Once parked through :hP#, the flip is refused, and the second box carries the refusal.
        Main.SerialPortGemini.Write(":hP#")
        Assert.True(Pump(Function() GeminiGetLxChar(":h?#") = "1", 20))
        Dim refused As List(Of String) = Answer(DialogResult.OK, 2)
        Main.MenuMeridianFlip.PerformClick()
        Assert.True(Pump(Function() refused.Count = 2, 10))
        Assert.Equal("Operazione annullata.|Non è stato possibile effettuare il salto del meridiano.", refused(1))
        ' Takes the mount out of park before the precession and refraction checks.
        Main.SerialPortGemini.Write(":hW#")
        Main.MenuEqLoc.PerformClick()
        ' Local clears bit 32 of native 99, and J2000 sets it again.
        Assert.Equal(0, Val(GeminiGetNative(99)) And 32)
        Main.MenuEqJ2k.PerformClick()
        Assert.Equal(32, Val(GeminiGetNative(99)) And 32)
        Main.MenuRefraction.PerformClick()
        Assert.True(Pump(Function() Main.MenuRefraction.Checked, 10))
        Assert.Equal("1", GetSetting("AstroLink", "AstroGemini", "DoesRefraction", ""))
        ' Turning refraction on sends a :p2 command. The second click turns it off again for later
        ' tests.
        Assert.Contains(":p2", StandIn.Received())
        Main.MenuRefraction.PerformClick()
        Assert.True(Pump(Function() Not Main.MenuRefraction.Checked, 10))
    End Sub

    ' Job 16: the About box.
    <Fact>
    Public Sub AboutBox()
        Dim box As List(Of String) = Answer(DialogResult.OK)
        Main.MenuAbout.PerformClick()
        Assert.StartsWith("Info su AstroGemini:|AstroGemini 5.0.0.0", box(0))
    End Sub

End Class
