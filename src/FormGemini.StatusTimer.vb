' Polls the mount over SerialPortGemini on each TimerCheckStatus tick, mirrors what it reads into
' the form and into registry settings, and carries out requests that other code leaves behind as
' settings under "AstroLink\AstroGemini". The reply to Globali.GeminiAck picks the path. Only "G"
' goes on to read positions and status flags and, once per connection, the first-pass setup. After
' that it handles the setting flags in a fixed order, each cleared as it is acted on so that it
' runs once. Last comes the one-shot G_NextAction dispatch. G_FirstLoop, G_NextAction,
' G_OldCenteringSpeed, G_OldSlewSpeed and the registry keys are the state that ties ticks, and the
' other forms, to this handler. The tick ends by either re-arming the timer or tearing down the
' connection, depending on MenuConnect.
Imports System.Threading
Imports System.IO.Ports

Partial Public Class FormGemini
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One tick does a full round trip of serial reads and writes on the UI thread. Every
    ''' GeminiGetLx, GeminiGetLxChar and GeminiGetNative call, each Thread.Sleep and each ShowDialog
    ''' below adds directly to the time the form is unresponsive.
    ''' </summary>
    Private Sub TimerCheckStatus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheckStatus.Tick
        ' These locals hold values only within one tick. Nothing survives to the next tick except
        ' the G_ and status globals, the form controls and the registry settings.
        Dim resultLx As String
        Dim sTmp As String
        Dim tmpLong As Integer
        Dim tmpDouble As Double
        Dim strSwap As String
        Dim dateFromGem As Date
        Dim hrsToGem As Integer
        Dim strTmp As String
        Dim varSet As String
        Dim dtNow As Date
        Dim strLonDms As String
        Dim strLatDms As String
        Dim userLat As Double
        Dim userLong As Double


        ' The timer stays off for the whole tick because several branches open modal dialogs and
        ' block on serial replies. Re-entry is prevented only by this. It is turned back on only
        ' by the mount check that restarts the Gemini, or at the bottom when MenuConnect is still
        ' checked.
        TimerCheckStatus.Enabled = False
        ' The acknowledge reply is compared as an exact, case-sensitive string. "B" and "b" are
        ' different branches, and any other reply, including an empty one, falls through to the
        ' offline branch.
        Dim res As String = Globali.GeminiAck()

        Select Case res
            ' Every branch except "G" stores Connected as "0" and sets G_FirstLoop back to True.
            ' The next "G" reply therefore repeats the first-pass setup from scratch.
            Case "B"
                Call AllDisable()
                SaveSetting("AstroLink", "AstroGemini", "Connected", "0")
                G_FirstLoop = True

                StatusConnect.Text = "Startup"
                FormStartup.Close()

                GeminiQueringGps()

            Case "b"
                Call AllDisable()
                SaveSetting("AstroLink", "AstroGemini", "Connected", "0")
                G_FirstLoop = True

                StatusConnect.Text = "Waiting"
                Beep()
                ' ShowDialog blocks this tick until FormStartup is closed. The timer stays off for
                ' the whole time, so no later tick can run the Close calls in the other branches
                ' while the dialog is open.
                FormStartup.ShowDialog()

            Case "S"
                Call AllDisable()
                SaveSetting("AstroLink", "AstroGemini", "Connected", "0")
                G_FirstLoop = True

                StatusConnect.Text = "Cold Start"
                FormStartup.Close()

            Case "G"
                SaveSetting("AstroLink", "AstroGemini", "Connected", "1")
                StatusConnect.Text = "Online"
                FormStartup.Close()

                ' GeminiGetLxHighPrecision is asked only on the first online tick. The
                ' short-circuit AndAlso skips the query on later ticks. Because ":U#" goes out
                ' before the position reads that follow, those reads already see its effect.
                If G_FirstLoop = True AndAlso GeminiGetLxHighPrecision() = False Then SerialPortGemini.Write(":U#")

                ' Each position reply is stored unparsed, exactly as GeminiGetLx returns it, both
                ' in the registry and in the status bar. Readers of RightAscension, Declination
                ' and the rest get the mount's own text format.
                resultLx = GeminiGetLx(":GR#")
                SaveSetting("AstroLink", "AstroGemini", "RightAscension", resultLx)
                StatusAr.Text = "RA: " & resultLx

                resultLx = GeminiGetLx(":GD#")
                SaveSetting("AstroLink", "AstroGemini", "Declination", resultLx)
                StatusDec.Text = "Dec: " & resultLx

                resultLx = GeminiGetLx(":GA#")
                SaveSetting("AstroLink", "AstroGemini", "Altitude", resultLx)
                StatusAlt.Text = "Alt: " & resultLx

                resultLx = GeminiGetLx(":GZ#")
                SaveSetting("AstroLink", "AstroGemini", "Azimuth", resultLx)
                StatusAzm.Text = "Azm: " & resultLx

                resultLx = GeminiGetLx(":GS#")
                SaveSetting("AstroLink", "AstroGemini", "SideralTime", resultLx)
                StatusSideralTime.Text = "ST: " & resultLx

                resultLx = GeminiGetLx(":Gm#")
                SaveSetting("AstroLink", "AstroGemini", "SideOfPier", resultLx)
                StatusPier.Text = "Pier: " & resultLx

                ' The hour angle is shown only on the status bar and is not saved as a setting,
                ' unlike the six values above it.
                resultLx = GeminiGetLx(":GH#")
                StatusHourAngle.Text = "HA: " & resultLx

                resultLx = GeminiGetNative(160, "")
                ' The three Checked assignments are independent comparisons. A native 160 reply
                ' other than "161", "162" or "163" leaves all three radio buttons unchecked.
                RadioVisualMode.Checked = (resultLx = "161")
                RadioPhotoMode.Checked = (resultLx = "162")
                RadioAllSpeeds.Checked = (resultLx = "163")

                ' Maximum is set before Value on purpose. A ProgressBar throws
                ' ArgumentOutOfRangeException when Value exceeds Maximum, so a larger counter must
                ' not meet a stale, smaller limit. The label shows both numbers, for example "120
                ' - 500".
                G_PecMax = Val(GeminiGetNative(27, ""))
                ProgressBarPec.Maximum = G_PecMax
                resultLx = GeminiGetNative(501, "")
                ProgressBarPec.Value = CInt(Val(resultLx))
                LabelPecCounter.Text = resultLx & " - " & G_PecMax.ToString

                resultLx = GeminiGetLxChar(":Gv#")
                ' Exactly one of the five LEDs is lit for each known reply. Any other character,
                ' such as an empty read, leaves all five images as the previous tick set them.
                Select Case resultLx
                    Case "N"
                        PictureBoxNoTracking.Image = ImageListLed.Images("LedGreen")
                        PictureBoxTracking.Image = ImageListLed.Images("LedBlack")
                        PictureBoxGuiding.Image = ImageListLed.Images("LedBlack")
                        PictureBoxCentering.Image = ImageListLed.Images("LedBlack")
                        PictureBoxSlewing.Image = ImageListLed.Images("LedBlack")
                    Case "T"
                        PictureBoxNoTracking.Image = ImageListLed.Images("LedBlack")
                        PictureBoxTracking.Image = ImageListLed.Images("LedGreen")
                        PictureBoxGuiding.Image = ImageListLed.Images("LedBlack")
                        PictureBoxCentering.Image = ImageListLed.Images("LedBlack")
                        PictureBoxSlewing.Image = ImageListLed.Images("LedBlack")
                    Case "G"
                        PictureBoxNoTracking.Image = ImageListLed.Images("LedBlack")
                        PictureBoxTracking.Image = ImageListLed.Images("LedBlack")
                        PictureBoxGuiding.Image = ImageListLed.Images("LedGreen")
                        PictureBoxCentering.Image = ImageListLed.Images("LedBlack")
                        PictureBoxSlewing.Image = ImageListLed.Images("LedBlack")
                    Case "C"
                        PictureBoxNoTracking.Image = ImageListLed.Images("LedBlack")
                        PictureBoxTracking.Image = ImageListLed.Images("LedBlack")
                        PictureBoxGuiding.Image = ImageListLed.Images("LedBlack")
                        PictureBoxCentering.Image = ImageListLed.Images("LedGreen")
                        PictureBoxSlewing.Image = ImageListLed.Images("LedBlack")
                    Case "S"
                        PictureBoxNoTracking.Image = ImageListLed.Images("LedBlack")
                        PictureBoxTracking.Image = ImageListLed.Images("LedBlack")
                        PictureBoxGuiding.Image = ImageListLed.Images("LedBlack")
                        PictureBoxCentering.Image = ImageListLed.Images("LedBlack")
                        PictureBoxSlewing.Image = ImageListLed.Images("LedGreen")
                End Select

                resultLx = GeminiGetLxChar(":h?#")
                ' Only the exact reply "1" counts as parked. Anything else, including a failed
                ' read, stores AtPark as "0".
                If resultLx = "1" Then
                    SaveSetting("AstroLink", "AstroGemini", "AtPark", "1")
                Else
                    SaveSetting("AstroLink", "AstroGemini", "AtPark", "0")
                End If

                ' The reply "191" switches the form to its sleep look: the Wake button is shown,
                ' Sleep is hidden and isTracking is stored as "0". Every other reply gives the
                ' opposite state.
                If GeminiGetNative(190, "") = "191" Then
                    ButtonSleep.Visible = False
                    SaveSetting("AstroLink", "AstroGemini", "isTracking", "0")
                    PictureBoxTrack.Image = ImageListLed.Images("LedRed")
                    ButtonWake.Visible = True
                Else
                    ButtonWake.Visible = False
                    SaveSetting("AstroLink", "AstroGemini", "isTracking", "1")
                    PictureBoxTrack.Image = ImageListLed.Images("LedGreen")
                    ButtonSleep.Visible = True
                End If

                ' GeminiGetStatus has to run first, because it refreshes the GemStatus_ flags that
                ' are tested right after. GeminiPecStatus does the same for the PecStatus_ flags.
                ' The Limits and J2000 LEDs are inverted: they turn green when their flag is
                ' False.
                GeminiGetStatus()
                If GemStatus_Aligned = True Then
                    PictureBoxAlign.Image = ImageListLed.Images("LedGreen")
                Else
                    PictureBoxAlign.Image = ImageListLed.Images("LedRed")
                End If
                If GemStatus_UsingModel = True Then
                    PictureBoxModel.Image = ImageListLed.Images("LedGreen")
                Else
                    PictureBoxModel.Image = ImageListLed.Images("LedRed")
                End If
                If GemStatus_Limits = False Then
                    PictureBoxLimits.Image = ImageListLed.Images("LedGreen")
                Else
                    PictureBoxLimits.Image = ImageListLed.Images("LedRed")
                End If
                If GemStatus_J2000 = False Then
                    PictureBoxJ2K.Image = ImageListLed.Images("LedGreen")
                Else
                    PictureBoxJ2K.Image = ImageListLed.Images("LedRed")
                End If
                GeminiPecStatus()

                ' Start and Stop are never visible together, so the PEC buttons always offer the
                ' opposite of the current state. The "start pec" and "stop pec" actions at the end
                ' depend on this.
                If PecStatus_Active = True Then
                    PictureBoxPecActive.Image = ImageListLed.Images("LedGreen")
                    ButtonPecStart.Visible = False
                    ButtonPecStop.Visible = True
                Else
                    PictureBoxPecActive.Image = ImageListLed.Images("LedBlack")
                    ButtonPecStop.Visible = False
                    ButtonPecStart.Visible = True
                End If

                ' This controls Enabled, not Visible. Without PEC data the Start button may still
                ' be shown, but it is greyed out.
                If PecStatus_Data = True Then
                    PictureBoxPecData.Image = ImageListLed.Images("LedGreen")
                    ButtonPecStart.Enabled = True
                Else
                    PictureBoxPecData.Image = ImageListLed.Images("LedBlack")
                    ButtonPecStart.Enabled = False
                End If


                If PecStatus_Backup = True Then
                    PictureBoxPecBackup.Image = ImageListLed.Images("LedGreen")
                Else
                    PictureBoxPecBackup.Image = ImageListLed.Images("LedBlack")
                End If

                ' The branches are tested in order of precedence. A completed flag wins even if
                ' the progress or will-start flags are also set. Yellow means will start and red
                ' means in progress, and in both cases only Stop Training is offered.
                If PecStatus_TrainComplete = True Then
                    PictureBoxPecTraining.Image = ImageListLed.Images("LedGreen")
                    ButtonStopTraining.Visible = False
                    ButtonStartTraining.Visible = True
                ElseIf PecStatus_TrainProgress = True Then
                    PictureBoxPecTraining.Image = ImageListLed.Images("LedRed")
                    ButtonStartTraining.Visible = False
                    ButtonStopTraining.Visible = True
                ElseIf PecStatus_TrainWillStart = True Then
                    PictureBoxPecTraining.Image = ImageListLed.Images("LedYellow")
                    ButtonStartTraining.Visible = False
                    ButtonStopTraining.Visible = True
                Else
                    PictureBoxPecTraining.Image = ImageListLed.Images("LedBlack")
                    ButtonStopTraining.Visible = False
                    ButtonStartTraining.Visible = True
                End If

                If G_FirstLoop = True Then

                    ' AllEnable runs before the mount-type check. When that check forces a
                    ' restart, the controls are left enabled, but the next non-"G" acknowledge
                    ' disables them again.
                    AllEnable()

                    ' The reply from native 0 is converted for a numeric comparison with the
                    ' stored Mount setting. The setting defaults to "5" when it is missing. The
                    ' restart path that follows leaves the sub with G_FirstLoop still True, and it
                    ' also skips the MenuConnect check at the bottom, so the whole first-pass
                    ' block runs again on a later "G" tick.
                    If GeminiGetNative(0, "") <> Val(GetSetting("astroGemini", "5.0", "Mount", "5")) Then
                        GeminiSetNative(Val(GetSetting("astroGemini", "5.0", "Mount", "5")), "")
                        MsgBox("Per poter impostare la montatura Gemini verrà riavviato.", MsgBoxStyle.Exclamation, "Il modello di montatura è cambiato.")
                        GeminiSetNative(65533, "")
                        TimerCheckStatus.Enabled = True
                        Exit Sub
                    Else

                        ' NumericUpDown.Value throws ArgumentOutOfRangeException for values
                        ' outside the control's Minimum and Maximum. The native readings must
                        ' therefore fall within the ranges configured on these three controls.
                        UpDownGuiding.Value = Val(GeminiGetNative(150, ""))
                        UpDownCentering.Value = Val(GeminiGetNative(170, ""))
                        UpDownSlewing.Value = Val(GeminiGetNative(120, ""))
                        ' These speeds are captured once per connection, and the abort slew
                        ' request below restores them.
                        G_OldCenteringSpeed = UpDownCentering.Value
                        G_OldSlewSpeed = UpDownSlewing.Value
                        ' The stored rate is the guiding multiplier times C_OneTrack. Any comma
                        ' produced by the current culture is replaced with a dot, because Val,
                        ' which reads SetGuideRate further down, only accepts a dot as the decimal
                        ' separator.
                        SaveSetting("AstroLink", "AstroGemini", "GuideRate", Replace((UpDownGuiding.Value * C_OneTrack).ToString, ",", "."))

                        resultLx = GeminiGetLx(":GB#")
                        ' Exactly one display menu item is checked for each reply from "0" to "8".
                        ' Any other reply leaves the menu as it was.
                        Select Case resultLx
                            Case "0"
                                MenuDisplay0.Checked = True
                                MenuDisplay1.Checked = False
                                MenuDisplay2.Checked = False
                                MenuDisplay3.Checked = False
                                MenuDisplay4.Checked = False
                                MenuDisplay5.Checked = False
                                MenuDisplay6.Checked = False
                                MenuDisplay7.Checked = False
                                MenuDisplay8.Checked = False
                            Case "1"
                                MenuDisplay0.Checked = False
                                MenuDisplay1.Checked = True
                                MenuDisplay2.Checked = False
                                MenuDisplay3.Checked = False
                                MenuDisplay4.Checked = False
                                MenuDisplay5.Checked = False
                                MenuDisplay6.Checked = False
                                MenuDisplay7.Checked = False
                                MenuDisplay8.Checked = False
                            Case "2"
                                MenuDisplay0.Checked = False
                                MenuDisplay1.Checked = False
                                MenuDisplay2.Checked = True
                                MenuDisplay3.Checked = False
                                MenuDisplay4.Checked = False
                                MenuDisplay5.Checked = False
                                MenuDisplay6.Checked = False
                                MenuDisplay7.Checked = False
                                MenuDisplay8.Checked = False
                            Case "3"
                                MenuDisplay0.Checked = False
                                MenuDisplay1.Checked = False
                                MenuDisplay2.Checked = False
                                MenuDisplay3.Checked = True
                                MenuDisplay4.Checked = False
                                MenuDisplay5.Checked = False
                                MenuDisplay6.Checked = False
                                MenuDisplay7.Checked = False
                                MenuDisplay8.Checked = False
                            Case "4"
                                MenuDisplay0.Checked = False
                                MenuDisplay1.Checked = False
                                MenuDisplay2.Checked = False
                                MenuDisplay3.Checked = False
                                MenuDisplay4.Checked = True
                                MenuDisplay5.Checked = False
                                MenuDisplay6.Checked = False
                                MenuDisplay7.Checked = False
                                MenuDisplay8.Checked = False
                            Case "5"
                                MenuDisplay0.Checked = False
                                MenuDisplay1.Checked = False
                                MenuDisplay2.Checked = False
                                MenuDisplay3.Checked = False
                                MenuDisplay4.Checked = False
                                MenuDisplay5.Checked = True
                                MenuDisplay6.Checked = False
                                MenuDisplay7.Checked = False
                                MenuDisplay8.Checked = False
                            Case "6"
                                MenuDisplay0.Checked = False
                                MenuDisplay1.Checked = False
                                MenuDisplay2.Checked = False
                                MenuDisplay3.Checked = False
                                MenuDisplay4.Checked = False
                                MenuDisplay5.Checked = False
                                MenuDisplay6.Checked = True
                                MenuDisplay7.Checked = False
                                MenuDisplay8.Checked = False
                            Case "7"
                                MenuDisplay0.Checked = False
                                MenuDisplay1.Checked = False
                                MenuDisplay2.Checked = False
                                MenuDisplay3.Checked = False
                                MenuDisplay4.Checked = False
                                MenuDisplay5.Checked = False
                                MenuDisplay6.Checked = False
                                MenuDisplay7.Checked = True
                                MenuDisplay8.Checked = False
                            Case "8"
                                MenuDisplay0.Checked = False
                                MenuDisplay1.Checked = False
                                MenuDisplay2.Checked = False
                                MenuDisplay3.Checked = False
                                MenuDisplay4.Checked = False
                                MenuDisplay5.Checked = False
                                MenuDisplay6.Checked = False
                                MenuDisplay7.Checked = False
                                MenuDisplay8.Checked = True
                        End Select

                        ' The longer timeout applies only to the three time and date set commands.
                        ' Afterwards it is put back to 500, which means the rest of the tick
                        ' always reads with 500 whatever the value was before.
                        SerialPortGemini.ReadTimeout = 2000
                        ' Format with "zz" gives the PC's UTC offset as a sign and two hour
                        ' digits. That sign is flipped before ":SG" is sent, so a PC at "+02"
                        ' sends ":SG-02#". A result with no leading sign is passed through
                        ' unchanged.
                        sTmp = Format(Now, "zz")
                        strSwap = Mid(sTmp, 1, 1)
                        If strSwap = "+" Then
                            sTmp = "-" & Mid(sTmp, 2, 2)
                        ElseIf strSwap = "-" Then
                            sTmp = "+" & Mid(sTmp, 2, 2)
                        End If
                        resultLx = GeminiGetLxChar(":SG" & sTmp & "#")
                        resultLx = GeminiGetLxChar(":SL" & Format(Now, "HH:mm:ss") & "#")
                        resultLx = GeminiGetLx(":SC" & Format(Now, "MM/dd/yy") & "#")
                        SerialPortGemini.ReadTimeout = 500

                        ' Four codes cover the two settings: J2000 without refraction sends
                        ' ":p0#", J2000 with refraction ":p2#", non-J2000 without refraction
                        ' ":p1#", and non-J2000 with refraction ":p3#". The same table is used
                        ' again for the SetRefraction request below.
                        If MenuEqJ2k.Checked = True Then
                            If GetSetting("AstroLink", "AstroGemini", "DoesRefraction", "0") = "0" Then
                                SerialPortGemini.Write(":p0#")
                            Else
                                SerialPortGemini.Write(":p2#")
                            End If
                        Else
                            If GetSetting("AstroLink", "AstroGemini", "DoesRefraction", "0") = "0" Then
                                SerialPortGemini.Write(":p1#")
                            Else
                                SerialPortGemini.Write(":p3#")
                            End If
                        End If
                        ' The green connect LED is set only at the end of a successful first pass.
                        ' A mount-type mismatch returns earlier and leaves it unchanged.
                        ButtonConnect.ImageKey = "LedGreen"

                    End If

                    ' Clearing the flag here ends the once-per-connection work. Everything below
                    ' runs on every online tick.
                    G_FirstLoop = False
                End If

                varSet = GetSetting("AstroLink", "AstroGemini", "SetRefraction", "")
                ' An empty or missing SetRefraction value means no request. Only "0" and "1" are
                ' acted on, and any other value is left in the registry untouched.
                Select Case varSet
                    Case "0"
                        ' The request is cleared first, and DoesRefraction keeps the choice so
                        ' that the first-pass setup above reapplies it after a reconnect.
                        SaveSetting("AstroLink", "AstroGemini", "SetRefraction", "")
                        MenuRefraction.Checked = False
                        If MenuEqJ2k.Checked = True Then
                            SerialPortGemini.Write(":p0#")
                        Else
                            SerialPortGemini.Write(":p1#")
                        End If
                        SaveSetting("AstroLink", "AstroGemini", "DoesRefraction", "0")
                    Case "1"
                        SaveSetting("AstroLink", "AstroGemini", "SetRefraction", "")
                        MenuRefraction.Checked = True
                        If MenuEqJ2k.Checked = True Then
                            SerialPortGemini.Write(":p2#")
                        Else
                            SerialPortGemini.Write(":p3#")
                        End If
                        SaveSetting("AstroLink", "AstroGemini", "DoesRefraction", "1")
                End Select

                'pulseguide
                sTmp = GetSetting("AstroLink", "AstroGemini", "PulseGuide", "")
                ' The PulseGuide value is sent unchanged after ":Mg". Its characters from the
                ' second one on are read as a number of milliseconds, so "e250" sends ":Mge250#"
                ' and blocks the tick for 350 ms. IsPulseGuiding reads "1" for other readers only
                ' during that sleep.
                If sTmp <> "" Then
                    SaveSetting("AstroLink", "AstroGemini", "IsPulseGuiding", "1")
                    SerialPortGemini.Write(":Mg" & sTmp & "#")
                    SaveSetting("AstroLink", "AstroGemini", "PulseGuide", "")
                    Thread.Sleep(Val(Mid(sTmp, 2)) + 100)
                    SaveSetting("AstroLink", "AstroGemini", "IsPulseGuiding", "0")
                End If

                'guide rate
                tmpDouble = Val(GetSetting("AstroLink", "AstroGemini", "SetGuideRate", "0"))
                ' Zero or a missing value means no request. The requested rate is turned back into
                ' a multiple of C_OneTrack, rounded to one decimal and clamped to 0.2 through 0.8.
                ' A ratio of 0.93 becomes 0.9 and is then clamped to 0.8, and 0.1 is raised to
                ' 0.2.
                If tmpDouble > 0 Then
                    SaveSetting("AstroLink", "AstroGemini", "SetGuideRate", "0")
                    tmpDouble = Math.Round(tmpDouble / C_OneTrack, 1)
                    If tmpDouble < 0.2 Then tmpDouble = 0.2
                    If tmpDouble > 0.8 Then tmpDouble = 0.8
                    UpDownGuiding.Value = tmpDouble
                End If

                'abort slew
                If GetSetting("AstroLink", "AstroGemini", "AbortSlew", "0") = "1" Then
                    ' The flag is reset before ":Q#" is written, so a failing write does not
                    ' repeat the abort on every tick. The speeds restored are the ones captured
                    ' during the first pass of this connection.
                    SaveSetting("AstroLink", "AstroGemini", "AbortSlew", "0")
                    SerialPortGemini.Write(":Q#")
                    UpDownCentering.Value = G_OldCenteringSpeed
                    UpDownSlewing.Value = G_OldSlewSpeed
                End If

                'directional slewing
                varSet = GetSetting("AstroLink", "AstroGemini", "Move", "")
                ' Each direction clears Move before anything else and calls SetAscomSpeed before
                ' writing its move command. Values other than N, S, E and W are left in the
                ' setting and ignored.
                If varSet = "N" Then
                    SaveSetting("AstroLink", "AstroGemini", "Move", "")
                    SetAscomSpeed()
                    SerialPortGemini.Write(":Mn#")
                ElseIf varSet = "S" Then
                    SaveSetting("AstroLink", "AstroGemini", "Move", "")
                    SetAscomSpeed()
                    SerialPortGemini.Write(":Ms#")
                ElseIf varSet = "E" Then
                    SaveSetting("AstroLink", "AstroGemini", "Move", "")
                    SetAscomSpeed()
                    SerialPortGemini.Write(":Me#")
                ElseIf varSet = "W" Then
                    SaveSetting("AstroLink", "AstroGemini", "Move", "")
                    SetAscomSpeed()
                    SerialPortGemini.Write(":Mw#")
                End If

                'set tracking rate
                varSet = GetSetting("AstroLink", "AstroGemini", "TrackingRate", "")
                ' Codes 0-4 map to natives 131, 133, 134, 132 and 135. The read-back below uses
                ' the same pairs, so the published GetTrackingRate round-trips. Natives 135-137
                ' publish "".
                If varSet = "0" Then
                    ' The tick blocks for 1800 ms after code "1" and for 900 ms after code "2",
                    ' before the read-back with native 130 below. The other codes do not wait.
                    GeminiSetNative(131, "")
                ElseIf varSet = "1" Then
                    GeminiSetNative(133, "")
                    Thread.Sleep(1800)
                ElseIf varSet = "2" Then
                    GeminiSetNative(134, "")
                    Thread.Sleep(900)
                ElseIf varSet = "3" Then
                    GeminiSetNative(132, "")
                ElseIf varSet = "4" Then
                    GeminiSetNative(135, "")
                End If
                ' TrackingRate is cleared on every online tick, whether or not a request was
                ' present, so an unknown code is simply discarded.
                SaveSetting("AstroLink", "AstroGemini", "TrackingRate", "")

                'get the tracking rate
                resultLx = GeminiGetNative(130, "")
                ' The rate is read back on every tick, not only after a change. The menu therefore
                ' also follows changes made at the mount itself. A reply outside 131 to 137 leaves
                ' both the menu and GetTrackingRate unchanged.
                Select Case resultLx
                    Case "131"
                        SaveSetting("AstroLink", "AstroGemini", "GetTrackingRate", "0")
                        MenuTrackSideral.Checked = True
                        MenuTrackKing.Checked = False
                        MenuTrackMoon.Checked = False
                        MenuTrackSun.Checked = False
                        MenuTrackNone.Checked = False
                        MenuTrackLoop.Checked = False
                        MenuTrackCustom.Checked = False
                    Case "132"
                        SaveSetting("AstroLink", "AstroGemini", "GetTrackingRate", "3")
                        MenuTrackSideral.Checked = False
                        MenuTrackKing.Checked = True
                        MenuTrackMoon.Checked = False
                        MenuTrackSun.Checked = False
                        MenuTrackNone.Checked = False
                        MenuTrackLoop.Checked = False
                        MenuTrackCustom.Checked = False
                    Case "133"
                        SaveSetting("AstroLink", "AstroGemini", "GetTrackingRate", "1")
                        MenuTrackSideral.Checked = False
                        MenuTrackKing.Checked = False
                        MenuTrackMoon.Checked = True
                        MenuTrackSun.Checked = False
                        MenuTrackNone.Checked = False
                        MenuTrackLoop.Checked = False
                        MenuTrackCustom.Checked = False
                    Case "134"
                        SaveSetting("AstroLink", "AstroGemini", "GetTrackingRate", "2")
                        MenuTrackSideral.Checked = False
                        MenuTrackKing.Checked = False
                        MenuTrackMoon.Checked = False
                        MenuTrackSun.Checked = True
                        MenuTrackNone.Checked = False
                        MenuTrackLoop.Checked = False
                        MenuTrackCustom.Checked = False
                    Case "135"
                        SaveSetting("AstroLink", "AstroGemini", "GetTrackingRate", "")
                        MenuTrackSideral.Checked = False
                        MenuTrackKing.Checked = False
                        MenuTrackMoon.Checked = False
                        MenuTrackSun.Checked = False
                        MenuTrackNone.Checked = True
                        MenuTrackLoop.Checked = False
                        MenuTrackCustom.Checked = False
                    Case "136"
                        SaveSetting("AstroLink", "AstroGemini", "GetTrackingRate", "")
                        MenuTrackSideral.Checked = False
                        MenuTrackKing.Checked = False
                        MenuTrackMoon.Checked = False
                        MenuTrackSun.Checked = False
                        MenuTrackNone.Checked = False
                        MenuTrackLoop.Checked = True
                        MenuTrackCustom.Checked = False
                    Case "137"
                        SaveSetting("AstroLink", "AstroGemini", "GetTrackingRate", "")
                        MenuTrackSideral.Checked = False
                        MenuTrackKing.Checked = False
                        MenuTrackMoon.Checked = False
                        MenuTrackSun.Checked = False
                        MenuTrackNone.Checked = False
                        MenuTrackLoop.Checked = False
                        MenuTrackCustom.Checked = True
                End Select

                ' "-1" is the idle value and also the default when the setting is missing. "0"
                ' sends ":hN#" and "1" sends ":hW#", and both reset the setting to "-1" so the
                ' command goes out only once.
                Select Case GetSetting("AstroLink", "AstroGemini", "Tracking", "-1")
                    Case "0"
                        SaveSetting("AstroLink", "AstroGemini", "Tracking", "-1")
                        SerialPortGemini.Write(":hN#")
                    Case "1"
                        SaveSetting("AstroLink", "AstroGemini", "Tracking", "-1")
                        SerialPortGemini.Write(":hW#")
                End Select

                ' A SetPark request does not talk to the mount here. It hands the script name "set
                ' home" to FormHcScript through G_HcScript and waits for that modal form to close.
                If GetSetting("AstroLink", "AstroGemini", "SetPark", "0") = "1" Then
                    SaveSetting("AstroLink", "AstroGemini", "SetPark", "0")
                    G_HcScript = "set home"
                    FormHcScript.ShowDialog()
                End If

                If GetSetting("AstroLink", "AstroGemini", "SlewToTarget", "0") = "1" Then
                    SaveSetting("AstroLink", "AstroGemini", "SlewToTarget", "0")
                    ' The target is set in three steps: right ascension, then a name written with
                    ' no reply read, then declination. If the registry values are missing,
                    ' "00:00:00" and "+90:00:00" are used. The slew command goes out only when the
                    ' declination reply is exactly "1".
                    resultLx = GeminiGetLxChar(":Sr" & GetSetting("AstroLink", "AstroGemini", "TargetRightAscension", "00:00:00") & "#")
                    SerialPortGemini.Write(":ONAstroLink#")
                    resultLx = GeminiGetLxChar(":Sd" & GetSetting("AstroLink", "AstroGemini", "TargetDeclination", "+90:00:00") & "#")
                    If resultLx = "1" Then
                        resultLx = GeminiGetLx(":MS#")
                        SaveSetting("AstroLink", "AstroGemini", "Slewing", "1")
                        G_NextAction = "goto astrolink"
                        FormSlew.ShowDialog()
                    End If
                End If

                ' This has the same structure as the equatorial slew above, using azimuth and
                ' altitude instead, with defaults "000:00:00" and "45:00:00". The slew command
                ' here is ":MA#".
                If GetSetting("AstroLink", "AstroGemini", "SlewToAltAz", "0") = "1" Then
                    SaveSetting("AstroLink", "AstroGemini", "SlewToAltAz", "0")
                    resultLx = GeminiGetLxChar(":Sz" & GetSetting("AstroLink", "AstroGemini", "TargetAzimuth", "000:00:00") & "#")
                    SerialPortGemini.Write(":ONAstroLink#")
                    resultLx = GeminiGetLxChar(":Sa" & GetSetting("AstroLink", "AstroGemini", "TargetAltitude", "45:00:00") & "#")
                    If resultLx = "1" Then
                        resultLx = GeminiGetLx(":MA#")
                        SaveSetting("AstroLink", "AstroGemini", "Slewing", "1")
                        G_NextAction = "goto astrolink"
                        FormSlew.ShowDialog()
                    End If
                End If

                ' Unlike the slew requests, Sync checks neither coordinate reply. The flag is
                ' cleared after the coordinates are sent and before ":CM#" goes out.
                If GetSetting("AstroLink", "AstroGemini", "Sync", "0") = "1" Then
                    resultLx = GeminiGetLxChar(":Sr" & GetSetting("AstroLink", "AstroGemini", "TargetRightAscension", "00:00:00") & "#")
                    SerialPortGemini.Write(":ONAstroLink#")
                    resultLx = GeminiGetLxChar(":Sd" & GetSetting("AstroLink", "AstroGemini", "TargetDeclination", "+90:00:00") & "#")
                    SaveSetting("AstroLink", "AstroGemini", "Sync", "0")
                    resultLx = GeminiGetLx(":CM#")
                End If

                If GetSetting("AstroLink", "AstroGemini", "MeridianFlip", "0") = "1" Then
                    SaveSetting("AstroLink", "AstroGemini", "MeridianFlip", "0")
                    resultLx = GeminiGetLx(":Mf#")
                    If resultLx = "TimeOut" Then
                        SaveSetting("AstroLink", "AstroGemini", "Slewing", "1")
                        G_NextAction = "meridian flip"
                        FormSlew.ShowDialog()
                    End If
                End If

                If GetSetting("AstroLink", "AstroGemini", "Park", "0") = "1" Then
                    SaveSetting("AstroLink", "AstroGemini", "Park", "0")
                    SaveSetting("AstroLink", "AstroGemini", "AtPark", "0")
                    SerialPortGemini.Write(":hP#")
                    SaveSetting("AstroLink", "AstroGemini", "Slewing", "1")
                    ' "park astrolink" matches no case in the Select below, and G_NextAction is
                    ' cleared at the end of the online branch after FormSlew returns.
                    G_NextAction = "park astrolink"
                    FormSlew.ShowDialog()
                End If

                ' FindHome uses the same path as Park but writes ":hC#". In both cases AtPark is
                ' reset to "0" before the motion starts, and Slewing is set to "1" for FormSlew.
                If GetSetting("AstroLink", "AstroGemini", "FindHome", "0") = "1" Then
                    SaveSetting("AstroLink", "AstroGemini", "FindHome", "0")
                    SaveSetting("AstroLink", "AstroGemini", "AtPark", "0")
                    SerialPortGemini.Write(":hC#")
                    SaveSetting("AstroLink", "AstroGemini", "Slewing", "1")
                    G_NextAction = "park astrolink"
                    FormSlew.ShowDialog()
                End If

                ' The Gemini date reply is rebuilt with its first two fields swapped and a
                ' two-digit year expanded, so "03/15/24" becomes "15/03/2024" and years "50" and
                ' above become 19xx. CDate parses this using the current culture's date order. The
                ' hour value from ":GG#" is then added, so a local 22:00 with a reply of -2 is
                ' stored as 20:00 UTC.
                If GetSetting("AstroLink", "AstroGemini", "GetUtc", "") = "FromGemini" Then
                    SaveSetting("AstroLink", "AstroGemini", "GetUtc", "")
                    resultLx = GeminiGetLx(":GC#")
                    strTmp = Mid(resultLx, 4, 2) & "/" & Mid(resultLx, 1, 2) & "/"
                    If Val(Mid(resultLx, 7, 2)) < 50 Then
                        strTmp = strTmp & "20" & Mid(resultLx, 7, 2)
                    Else
                        strTmp = strTmp & "19" & Mid(resultLx, 7, 2)
                    End If
                    resultLx = GeminiGetLx(":GL#")
                    strTmp = strTmp & " " & resultLx
                    dateFromGem = CDate(strTmp)
                    hrsToGem = CInt(Val(GeminiGetLx(":GG#")))
                    dateFromGem = DateAdd(DateInterval.Hour, hrsToGem, dateFromGem)
                    SaveSetting("AstroLink", "AstroGemini", "UTC", Format(dateFromGem, "dd/MM/yyyy HH:mm:ss"))
                ElseIf GetSetting("AstroLink", "AstroGemini", "GetUtc", "") = "FromPC" Then
                    SaveSetting("AstroLink", "AstroGemini", "GetUtc", "")
                    dtNow = CDate(GetSetting("AstroLink", "AstroGemini", "UTC", "01/01/2000 00:00:00"))
                    ' This does the reverse of the FromGemini branch. The stored UTC plus the PC
                    ' offset gives local time, so 20:00 with "+02" becomes 22:00 before :SL and :SC
                    ' are sent.
                    dtNow = DateAdd(DateInterval.Hour, Val(Format(Now, "zz")), dtNow)
                    SerialPortGemini.ReadTimeout = 2000
                    sTmp = Format(Now, "zz")
                    strSwap = Mid(sTmp, 1, 1)
                    If strSwap = "+" Then
                        sTmp = "-" & Mid(sTmp, 2, 2)
                    ElseIf strSwap = "-" Then
                        sTmp = "+" & Mid(sTmp, 2, 2)
                    End If
                    resultLx = GeminiGetLxChar(":SG" & sTmp & "#")
                    resultLx = GeminiGetLxChar(":SL" & Format(dtNow, "HH:mm:ss") & "#")
                    resultLx = GeminiGetLx(":SC" & Format(dtNow, "MM/dd/yy") & "#")
                    SerialPortGemini.ReadTimeout = 500
                End If

                ' The flag only chooses the "set geo" action. The actual work happens in the
                ' Select below during the same tick, because G_NextAction is not read anywhere in
                ' between.
                If GetSetting("AstroLink", "AstroGemini", "SetGeoPosition", "0") = "1" Then
                    SaveSetting("AstroLink", "AstroGemini", "SetGeoPosition", "0")
                    G_NextAction = "set geo"
                End If

                ' G_NextAction is consumed exactly once. It is cleared right after this Select
                ' whether or not a case matched, so an unknown action is dropped rather than
                ' retried.
                Select Case G_NextAction
                    Case "park home"
                        SerialPortGemini.Write(":hP#")
                        SaveSetting("AstroLink", "AstroGemini", "AtPark", "0")
                        SaveSetting("AstroLink", "AstroGemini", "Slewing", "1")
                        FormSlew.ShowDialog()
                    Case "park cwd"
                        SerialPortGemini.Write(":hC#")
                        SaveSetting("AstroLink", "AstroGemini", "AtPark", "0")
                        SaveSetting("AstroLink", "AstroGemini", "Slewing", "1")
                        FormSlew.ShowDialog()
                    ' The two model actions differ only in the command sent, ":Cm#" or ":CM#". The
                    ' reply "No object!" produces an error box, and any other reply is shown as
                    ' the title of the confirmation box.
                    Case "model add"
                        resultLx = GeminiGetLx(":Cm#")
                        If resultLx = "No object!" Then
                            MsgBox("Non è stato definita alcuna stella da aggiungere al modello.", MsgBoxStyle.Critical, "Operazione annullata.")
                        Else
                            MsgBox("La stella definita è stata aggiunta al modello.", MsgBoxStyle.Information, resultLx)
                        End If
                    Case "model sync"
                        resultLx = GeminiGetLx(":CM#")
                        If resultLx = "No object!" Then
                            MsgBox("Non è stato definita alcuna stella per sincronizzare il modello.", MsgBoxStyle.Critical, "Operazione annullata.")
                        Else
                            MsgBox("Il modello è stato sincronizzato sulla stella definita.", MsgBoxStyle.Information, resultLx)
                        End If
                    ' The target comes from G_ObjectAr, G_ObjectDec and G_ObjectName, and the name
                    ' is also sent with ":ON". Only a declination reply of "0" blocks the slew and
                    ' shows the below-horizon message. Every other reply starts it.
                    Case "goto object"
                        resultLx = GeminiGetLxChar(":Sr" & G_ObjectAr & "#")
                        SerialPortGemini.Write(":ON" & G_ObjectName & "#")
                        resultLx = GeminiGetLxChar(":Sd" & G_ObjectDec & "#")
                        If resultLx = "0" Then
                            MsgBox("L'oggetto indicato si trova sotto all'orizzonte.", MsgBoxStyle.Critical, "Impossibile puntare " & G_ObjectName & ".")
                        Else
                            resultLx = GeminiGetLx(":MS#")
                            SaveSetting("AstroLink", "AstroGemini", "Slewing", "1")
                            FormSlew.ShowDialog()
                        End If
                    ' The coordinates are built as sign, degrees, "*" and minutes. Latitude keeps
                    ' its sign and uses two degree digits. Longitude has its sign inverted and
                    ' uses three digits. For example, a longitude of 9.1875 rounds to 551 minutes
                    ' and is sent as ":Sg-009*11#".
                    Case "set geo"
                        userLat = Val(GetSetting("AstroGemini", "5.0", "Latitude", "0"))
                        userLong = Val(GetSetting("AstroGemini", "5.0", "Longitude", "0"))
                        If userLat < 0 Then strLatDms = "-" Else strLatDms = "+"
                        userLat = Math.Abs(userLat)
                        ' Rounded to whole minutes first, so that 59.5 minutes or more carry into the
                        ' degrees: 45.9975 becomes "+46*00", not "+45*60".
                        userLat = Math.Round(userLat * 60, MidpointRounding.AwayFromZero) / 60
                        strLatDms = strLatDms & Format(Int(userLat), "00")
                        userLat = userLat - Int(userLat)
                        userLat = userLat * 60
                        strLatDms = strLatDms & "*" & Format(userLat, "00")

                        ' A negative stored longitude is sent with "+" and a positive one with
                        ' "-". This is the reverse of the latitude rule above.
                        If userLong < 0 Then strLonDms = "+" Else strLonDms = "-"
                        userLong = Math.Abs(userLong)
                        userLong = Math.Round(userLong * 60, MidpointRounding.AwayFromZero) / 60
                        strLonDms = strLonDms & Format(Int(userLong), "000")
                        userLong = userLong - Int(userLong)
                        userLong = userLong * 60
                        strLonDms = strLonDms & "*" & Format(userLong, "00")
                        resultLx = GeminiGetLxChar(":Sg" & strLonDms & "#")
                        resultLx = GeminiGetLxChar(":St" & strLatDms & "#")
                    Case "start pec"
                        ' Native 509 is read, adjusted and written back. Adding or subtracting 1
                        ' toggles the PEC active bit. This relies on Start being shown only while
                        ' PEC is inactive and Stop only while it is active, as set from the PEC status above.
                        tmpLong = Val(GeminiGetNative(509, "")) + 1
                        GeminiSetNative(509, tmpLong.ToString)
                    ' Stopping subtracts the 1 that starting added. "clear pec" instead writes 0,
                    ' which resets every part of native 509 at once.
                    Case "stop pec"
                        tmpLong = Val(GeminiGetNative(509, "")) - 1
                        GeminiSetNative(509, tmpLong.ToString)
                    Case "clear pec"
                        GeminiSetNative(509, "0")
                    ' Starting training adds 16. Stopping subtracts 16 when the will-start flag is
                    ' set, or 4 when training is in progress. If neither flag is set, nothing is
                    ' written.
                    Case "start training"
                        tmpLong = Val(GeminiGetNative(509, "")) + 16
                        GeminiSetNative(509, tmpLong.ToString)
                    Case "stop training"
                        If PecStatus_TrainWillStart = True Then
                            tmpLong = Val(GeminiGetNative(509, "")) - 16
                            GeminiSetNative(509, tmpLong.ToString)
                        ElseIf PecStatus_TrainProgress = True Then
                            tmpLong = Val(GeminiGetNative(509, "")) - 4
                            GeminiSetNative(509, tmpLong.ToString)
                        End If
                End Select

                G_NextAction = ""

            ' Any acknowledge reply not matched above, including an empty or failed read, is
            ' treated as offline. The connection setting, the controls and G_FirstLoop are reset
            ' in the same way as in the startup branches.
            Case Else
                SaveSetting("AstroLink", "AstroGemini", "Connected", "0")
                StatusConnect.Text = "Offline"
                Call AllDisable()
                G_FirstLoop = True
                FormStartup.Close()

        End Select

        ' This runs after every branch except the early return on a mount-type mismatch.
        ' Unchecking MenuConnect closes the port and leaves the timer off. Otherwise the timer is
        ' re-armed so the next poll can start.
        If MenuConnect.Checked = False Then
            SaveSetting("AstroLink", "AstroGemini", "Connected", "0")
            StatusConnect.Text = "-"
            Call AllDisable()
            SerialPortGemini.Close()
            G_FirstLoop = True
            ButtonConnect.ImageKey = "LedRed"
        Else
            TimerCheckStatus.Enabled = True
        End If

    End Sub

End Class
