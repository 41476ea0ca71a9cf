' Handles the main form's buttons, menus and clock timer for driving a Gemini mount over
' SerialPortGemini. Each handler does one or more of three things: it writes short command strings
' to the port, directly or through GeminiSetNative, GeminiGetNative, GeminiGetLx and
' GeminiGetLxChar; it records a request in the shared G_NextAction or G_HcScript variables before
' or instead of opening a modal form; or it stores a choice in the AstroLink/AstroGemini registry
' section with SaveSetting. Handlers that query the port or open command dialogs usually switch
' TimerCheckStatus off first and back on afterwards. Hold-to-move controls are split across
' MouseDown, which picks a rate and sends a move command, and MouseUp, which sends the paired :Q
' or :FQ command.
Imports System
Imports System.IO.Ports
Imports System.Threading

Imports Microsoft.Win32

Partial Public Class FormGemini
    Inherits System.Windows.Forms.Form

#Region "Buttons and Menus"

    ''' <summary>
    ''' FormPark is modal, so G_ParkMode is read only after the user closes it. Only "cwd" and
    ''' "home" set G_NextAction. Any other value leaves G_NextAction as it was, so cancelling the
    ''' dialog queues nothing new.
    ''' </summary>
    Private Sub ButtonPark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPark.Click
        FormPark.ShowDialog()
        Select Case G_ParkMode
            Case "cwd"
                G_NextAction = "park cwd"
            Case "home"
                G_NextAction = "park home"
        End Select
    End Sub

    ''' <summary>
    ''' Each checked rate radio button sends its rate command before the move command, so the rate
    ''' is in effect when motion starts. If no rate button is checked, only :Me# is sent and the
    ''' mount keeps whatever rate it had. The same pattern repeats for W, S and N.
    ''' </summary>
    Private Sub ButtonE_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonE.MouseDown
        If RadioButtonGuiding.Checked Then SerialPortGemini.Write(":RG#")
        If RadioButtonCentering.Checked Then SerialPortGemini.Write(":RC#")
        If RadioButtonSlewing.Checked Then SerialPortGemini.Write(":RS#")
        SerialPortGemini.Write(":Me#")
    End Sub

    ''' <summary>
    ''' Sent on release to pair with the :Me# from MouseDown. Without it, the east motion started on
    ''' press would not be followed by its :Q command.
    ''' </summary>
    Private Sub ButtonE_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonE.MouseUp
        SerialPortGemini.Write(":Qe#")
    End Sub

    ''' <summary>
    ''' Same as the east button but with :Mw#. The rate command is still written before the move
    ''' command.
    ''' </summary>
    Private Sub ButtonW_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonW.MouseDown
        If RadioButtonGuiding.Checked Then SerialPortGemini.Write(":RG#")
        If RadioButtonCentering.Checked Then SerialPortGemini.Write(":RC#")
        If RadioButtonSlewing.Checked Then SerialPortGemini.Write(":RS#")
        SerialPortGemini.Write(":Mw#")
    End Sub

    Private Sub ButtonW_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonW.MouseUp
        SerialPortGemini.Write(":Qw#")
    End Sub

    ''' <summary>
    ''' Same structure with :Ms#. Its MouseUp partner sends :Qs#.
    ''' </summary>
    Private Sub ButtonS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonS.MouseDown
        If RadioButtonGuiding.Checked Then SerialPortGemini.Write(":RG#")
        If RadioButtonCentering.Checked Then SerialPortGemini.Write(":RC#")
        If RadioButtonSlewing.Checked Then SerialPortGemini.Write(":RS#")
        SerialPortGemini.Write(":Ms#")
    End Sub

    Private Sub ButtonS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonS.MouseUp
        SerialPortGemini.Write(":Qs#")
    End Sub

    ''' <summary>
    ''' Same structure with :Mn#. Its MouseUp partner sends :Qn#.
    ''' </summary>
    Private Sub ButtonN_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonN.MouseDown
        If RadioButtonGuiding.Checked Then SerialPortGemini.Write(":RG#")
        If RadioButtonCentering.Checked Then SerialPortGemini.Write(":RC#")
        If RadioButtonSlewing.Checked Then SerialPortGemini.Write(":RS#")
        SerialPortGemini.Write(":Mn#")
    End Sub

    Private Sub ButtonN_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonN.MouseUp
        SerialPortGemini.Write(":Qn#")
    End Sub

    ''' <summary>
    ''' While G_FirstLoop is set, value changes are ignored, so values set during startup are not
    ''' sent back to the mount.
    ''' </summary>
    Private Sub UpDownGuiding_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownGuiding.ValueChanged
        If G_FirstLoop Then Exit Sub
        Dim stringa As String = UpDownGuiding.Value.ToString
        ' Decimal.ToString uses the current culture, so on a comma locale 0.5 becomes "0,5". The
        ' replace turns it into "0.5" before it goes to native command 150.
        stringa = Replace(stringa, ",", ".")
        Call GeminiSetNative(150, stringa)
        ' Only the guide rate is persisted here. It is stored scaled by C_OneTrack and with the
        ' same comma-to-dot fix, so the registry value does not depend on the locale.
        SaveSetting("AstroLink", "AstroGemini", "GuideRate", Replace((UpDownGuiding.Value * C_OneTrack).ToString, ",", "."))
    End Sub

    Private Sub UpDownCentering_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownCentering.ValueChanged
        If G_FirstLoop Then Exit Sub
        ' The value is sent as Decimal.ToString gives it, with no comma replacement. Startup
        ' changes are skipped the same way through G_FirstLoop.
        Call GeminiSetNative(170, UpDownCentering.Value.ToString)
    End Sub

    Private Sub UpDownSlewing_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownSlewing.ValueChanged
        If G_FirstLoop Then Exit Sub
        Call GeminiSetNative(120, UpDownSlewing.Value.ToString)
    End Sub

    ''' <summary>
    ''' A WinForms timer keeps ticking during ShowDialog's message loop. Disabling TimerCheckStatus
    ''' keeps its status check from running while the speed dialog is open. The same disable, show,
    ''' re-enable sequence wraps the other command dialogs below.
    ''' </summary>
    Private Sub MenuGotoSpeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuGotoSpeed.Click
        TimerCheckStatus.Enabled = False
        FormGotoSpeed.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    Private Sub MenuModelAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuModelAdd.Click
        ' Answering No leaves G_NextAction untouched. Only Yes records "model add"; this handler
        ' sends nothing to the port itself.
        Beep()
        Dim scelta As Integer
        scelta = MsgBox("Vuoi aggiungere la stella attuale al modello del Gemini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Modifica del modello.")
        If scelta = MsgBoxResult.No Then Exit Sub
        G_NextAction = "model add"
    End Sub

    Private Sub MenuModelSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuModelSync.Click
        ' Like MenuModelAdd, this only records "model sync" in G_NextAction after a Yes answer.
        Beep()
        Dim scelta As Integer
        scelta = MsgBox("Vuoi sincronizzare il modello con la stella attuale?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Modifica del modello.")
        If scelta = MsgBoxResult.No Then Exit Sub
        G_NextAction = "model sync"
    End Sub

    ''' <summary>
    ''' Each of the nine MenuDisplay handlers sends :SB followed by its own digit (0 to 8). It then
    ''' sets Checked so exactly one of the nine items shows as selected. Adding a tenth item means
    ''' updating all nine handlers.
    ''' </summary>
    Private Sub MenuDisplay0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDisplay0.Click
        SerialPortGemini.Write(":SB0#")
        MenuDisplay0.Checked = True
        MenuDisplay1.Checked = False
        MenuDisplay2.Checked = False
        MenuDisplay3.Checked = False
        MenuDisplay4.Checked = False
        MenuDisplay5.Checked = False
        MenuDisplay6.Checked = False
        MenuDisplay7.Checked = False
        MenuDisplay8.Checked = False
    End Sub

    Private Sub MenuDisplay1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDisplay1.Click
        SerialPortGemini.Write(":SB1#")
        MenuDisplay0.Checked = False
        MenuDisplay1.Checked = True
        MenuDisplay2.Checked = False
        MenuDisplay3.Checked = False
        MenuDisplay4.Checked = False
        MenuDisplay5.Checked = False
        MenuDisplay6.Checked = False
        MenuDisplay7.Checked = False
        MenuDisplay8.Checked = False
    End Sub

    ''' <summary>
    ''' Digit 2 variant. The menu checks are set by hand rather than through a shared group.
    ''' </summary>
    Private Sub MenuDisplay2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDisplay2.Click
        SerialPortGemini.Write(":SB2#")
        MenuDisplay0.Checked = False
        MenuDisplay1.Checked = False
        MenuDisplay2.Checked = True
        MenuDisplay3.Checked = False
        MenuDisplay4.Checked = False
        MenuDisplay5.Checked = False
        MenuDisplay6.Checked = False
        MenuDisplay7.Checked = False
        MenuDisplay8.Checked = False
    End Sub

    Private Sub MenuDisplay3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDisplay3.Click
        SerialPortGemini.Write(":SB3#")
        MenuDisplay0.Checked = False
        MenuDisplay1.Checked = False
        MenuDisplay2.Checked = False
        MenuDisplay3.Checked = True
        MenuDisplay4.Checked = False
        MenuDisplay5.Checked = False
        MenuDisplay6.Checked = False
        MenuDisplay7.Checked = False
        MenuDisplay8.Checked = False
    End Sub

    ''' <summary>
    ''' Digit 4 variant. Like the others, it sends the command without waiting for any reply.
    ''' </summary>
    Private Sub MenuDisplay4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDisplay4.Click
        SerialPortGemini.Write(":SB4#")
        MenuDisplay0.Checked = False
        MenuDisplay1.Checked = False
        MenuDisplay2.Checked = False
        MenuDisplay3.Checked = False
        MenuDisplay4.Checked = True
        MenuDisplay5.Checked = False
        MenuDisplay6.Checked = False
        MenuDisplay7.Checked = False
        MenuDisplay8.Checked = False
    End Sub

    Private Sub MenuDisplay5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDisplay5.Click
        SerialPortGemini.Write(":SB5#")
        MenuDisplay0.Checked = False
        MenuDisplay1.Checked = False
        MenuDisplay2.Checked = False
        MenuDisplay3.Checked = False
        MenuDisplay4.Checked = False
        MenuDisplay5.Checked = True
        MenuDisplay6.Checked = False
        MenuDisplay7.Checked = False
        MenuDisplay8.Checked = False
    End Sub

    Private Sub MenuDisplay6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDisplay6.Click
        SerialPortGemini.Write(":SB6#")
        MenuDisplay0.Checked = False
        MenuDisplay1.Checked = False
        MenuDisplay2.Checked = False
        MenuDisplay3.Checked = False
        MenuDisplay4.Checked = False
        MenuDisplay5.Checked = False
        MenuDisplay6.Checked = True
        MenuDisplay7.Checked = False
        MenuDisplay8.Checked = False
    End Sub

    Private Sub MenuDisplay7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDisplay7.Click
        SerialPortGemini.Write(":SB7#")
        MenuDisplay0.Checked = False
        MenuDisplay1.Checked = False
        MenuDisplay2.Checked = False
        MenuDisplay3.Checked = False
        MenuDisplay4.Checked = False
        MenuDisplay5.Checked = False
        MenuDisplay6.Checked = False
        MenuDisplay7.Checked = True
        MenuDisplay8.Checked = False
    End Sub

    ''' <summary>
    ''' Digit 8 variant. This is the last of the nine; MenuDisplay8 is the only item left checked.
    ''' </summary>
    Private Sub MenuDisplay8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDisplay8.Click
        SerialPortGemini.Write(":SB8#")
        MenuDisplay0.Checked = False
        MenuDisplay1.Checked = False
        MenuDisplay2.Checked = False
        MenuDisplay3.Checked = False
        MenuDisplay4.Checked = False
        MenuDisplay5.Checked = False
        MenuDisplay6.Checked = False
        MenuDisplay7.Checked = False
        MenuDisplay8.Checked = True
    End Sub

    ''' <summary>
    ''' Same timer pause around the modal FormTvc.
    ''' </summary>
    Private Sub MenuTvc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTvc.Click
        TimerCheckStatus.Enabled = False
        FormTvc.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    ''' <summary>
    ''' OK/Cancel prompt: only OK continues. The work is done inside FormHcScript using the "set
    ''' home" script name.
    ''' </summary>
    Private Sub MenuSetPark_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSetPark.Click
        Dim scelta As Integer
        scelta = MsgBox("La posizione attuale del telescopio diventerà la nuova posizione di Home.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "Definizione della posizione di Home.")
        If scelta = MsgBoxResult.Cancel Then Exit Sub
        TimerCheckStatus.Enabled = False
        ' The script name is assigned before ShowDialog, so it is already in G_HcScript when the
        ' dialog opens.
        G_HcScript = "set home"
        FormHcScript.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    ''' <summary>
    ''' The speed command is chosen by an If/ElseIf chain. If neither the fast nor the mid radio
    ''' button is checked, :FS# is sent by default. The speed is written before :F+# so it applies
    ''' to the movement that follows.
    ''' </summary>
    Private Sub ButtonFocusIn_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonFocusIn.MouseDown
        If RadioFocusFast.Checked Then
            SerialPortGemini.Write(":FF#")
        ElseIf RadioFocusMid.Checked Then
            SerialPortGemini.Write(":FM#")
        Else
            SerialPortGemini.Write(":FS#")
        End If
        SerialPortGemini.Write(":F+#")
    End Sub

    ''' <summary>
    ''' Mirror of ButtonFocusIn with :F-#. The speed selection logic is identical.
    ''' </summary>
    Private Sub ButtonFocusOut_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonFocusOut.MouseDown
        If RadioFocusFast.Checked Then
            SerialPortGemini.Write(":FF#")
        ElseIf RadioFocusMid.Checked Then
            SerialPortGemini.Write(":FM#")
        Else
            SerialPortGemini.Write(":FS#")
        End If
        SerialPortGemini.Write(":F-#")
    End Sub

    ''' <summary>
    ''' One handler serves both focus buttons' MouseUp, so releasing either one sends the same :FQ#
    ''' command.
    ''' </summary>
    Private Sub ButtonFocus_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonFocusIn.MouseUp, ButtonFocusOut.MouseUp
        SerialPortGemini.Write(":FQ#")
    End Sub

    ''' <summary>
    ''' Same timer pause around the modal FormAlarm.
    ''' </summary>
    Private Sub MenuAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAlarm.Click
        TimerCheckStatus.Enabled = False
        FormAlarm.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    ''' <summary>
    ''' Now() has local Kind, so ConvertTimeToUtc shifts it by the local zone's offset. Both labels
    ''' are formatted with DateFormat.LongTime, which shows the time only.
    ''' </summary>
    Private Sub TimerClock_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerClock.Tick
        StatusLT.Text = "LT: " & FormatDateTime(Now(), DateFormat.LongTime)
        StatusUT.Text = "UT: " & FormatDateTime((TimeZoneInfo.ConvertTimeToUtc(Now())), DateFormat.LongTime)
    End Sub

    ''' <summary>
    ''' Same timer pause around the modal FormHC.
    ''' </summary>
    Private Sub MenuHandControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHandControl.Click
        TimerCheckStatus.Enabled = False
        FormHC.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    ''' <summary>
    ''' Delegates to MenuConnect through PerformClick, so the button and the menu share a single
    ''' connect handler.
    ''' </summary>
    Private Sub ButtonConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConnect.Click
        MenuConnect.PerformClick()
    End Sub

    ''' <summary>
    ''' Each planet and Moon/Sun item follows the same steps: pause the status timer, put a "goto
    ''' ..." script name in G_HcScript, show FormHcScript modally, then resume the timer.
    ''' </summary>
    Private Sub MenuMoon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMoon.Click
        TimerCheckStatus.Enabled = False
        G_HcScript = "goto moon"
        FormHcScript.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    Private Sub MenuSaturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaturn.Click
        TimerCheckStatus.Enabled = False
        G_HcScript = "goto saturn"
        FormHcScript.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    Private Sub MenuSun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSun.Click
        TimerCheckStatus.Enabled = False
        G_HcScript = "goto sun"
        FormHcScript.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    Private Sub MenuMercury_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMercury.Click
        TimerCheckStatus.Enabled = False
        G_HcScript = "goto mercury"
        FormHcScript.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    ''' <summary>
    ''' Same goto pattern with the "goto venus" script name.
    ''' </summary>
    Private Sub MenuVenus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVenus.Click
        TimerCheckStatus.Enabled = False
        G_HcScript = "goto venus"
        FormHcScript.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    Private Sub MenuMars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMars.Click
        TimerCheckStatus.Enabled = False
        G_HcScript = "goto mars"
        FormHcScript.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    Private Sub MenuJupiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuJupiter.Click
        TimerCheckStatus.Enabled = False
        G_HcScript = "goto jupiter"
        FormHcScript.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    Private Sub MenuUranus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUranus.Click
        TimerCheckStatus.Enabled = False
        G_HcScript = "goto uranus"
        FormHcScript.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    ''' <summary>
    ''' Same goto pattern. The string must match exactly as written, since G_HcScript is a plain
    ''' string.
    ''' </summary>
    Private Sub MenuNeptune_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNeptune.Click
        TimerCheckStatus.Enabled = False
        G_HcScript = "goto neptune"
        FormHcScript.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    Private Sub MenuPluto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPluto.Click
        TimerCheckStatus.Enabled = False
        G_HcScript = "goto pluto"
        FormHcScript.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    ''' <summary>
    ''' The catalog dialogs, from here down to SAO, are shown without pausing TimerCheckStatus,
    ''' unlike the command dialogs above.
    ''' </summary>
    Private Sub MenuBrightStars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBrightStars.Click
        FormBrightStars.ShowDialog()
    End Sub

    Private Sub MenuMessier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMessier.Click
        FormMessier.ShowDialog()
    End Sub

    Private Sub MenuNGC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNGC.Click
        FormNGC.ShowDialog()
    End Sub

    Private Sub MenuIC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuIC.Click
        FormIC.ShowDialog()
    End Sub

    Private Sub MenuSh2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSh2.Click
        FormSh2.ShowDialog()
    End Sub

    Private Sub MenuLBN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLBN.Click
        FormLBN.ShowDialog()
    End Sub

    Private Sub MenuLDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLDN.Click
        FormLDN.ShowDialog()
    End Sub

    Private Sub MenuPN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPN.Click
        FormPN.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same catalog pattern for FormWDS.
    ''' </summary>
    Private Sub MenuWDS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuWDS.Click
        FormWDS.ShowDialog()
    End Sub

    Private Sub MenuSAO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSAO.Click
        FormSAO.ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes only the registry value "Tracking" = "1"; this handler sends nothing to the port.
    ''' </summary>
    Private Sub ButtonWake_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWake.Click
        SaveSetting("AstroLink", "AstroGemini", "Tracking", "1")
    End Sub

    ''' <summary>
    ''' Counterpart of ButtonWake: stores "0" under the same key.
    ''' </summary>
    Private Sub ButtonSleep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSleep.Click
        SaveSetting("AstroLink", "AstroGemini", "Tracking", "0")
    End Sub

    ''' <summary>
    ''' The timer is turned back on, and "set geo" recorded, only when StatusConnect reads exactly
    ''' "Online". Otherwise TimerCheckStatus stays disabled after FormSite closes.
    ''' </summary>
    Private Sub MenuGeo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuGeo.Click
        TimerCheckStatus.Enabled = False
        FormSite.ShowDialog()
        If StatusConnect.Text = "Online" Then
            G_NextAction = "set geo"
            TimerCheckStatus.Enabled = True
        End If
    End Sub

    Private Sub MenuInfoSoftLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInfoSoftLevel.Click
        TimerCheckStatus.Enabled = False
        Dim Temp As String = ""
        Dim Date1, Date2, Model, Version As String
        ' Four separate GeminiGetLx queries are made in sequence while the status timer is off, so
        ' their replies do not mix with status polling.
        Model = GeminiGetLx(":GVP#")
        Version = GeminiGetLx(":GVN#")
        Date1 = GeminiGetLx(":GVD#")
        Date2 = GeminiGetLx(":GVT#")
        ' Date1 is sliced as month = chars 1-2, day = chars 4-5, year = chars 7-10, so it must
        ' follow an MM?DD?YYYY layout. Val returns 0 for non-numeric text, and DateSerial then
        ' builds a date from those zeros rather than throwing.
        Dim DataRelease As Date = DateSerial(CInt(Val(Mid$(Date1, 7, 4))), CInt(Val(Mid$(Date1, 1, 2))), CInt(Val(Mid$(Date1, 4, 2))))
        Temp = "Prodotto: " & Model & vbCrLf
        Temp = Temp & "Versione: " & Version & vbCrLf
        ' Date2 is appended as raw text, without parsing.
        Temp = Temp & "Rilascio: " & FormatDateTime(DataRelease, vbLongDate) & " - " & Date2
        MsgBox(Temp, vbInformation, "Info su Losmandy Gemini System:")
        TimerCheckStatus.Enabled = True
    End Sub

    Private Sub MenuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAbout.Click
        ' The version shown comes from My.Application.Info, so it follows the assembly's version
        ' and needs no separate update. The rest of the text is fixed.
        Dim Temp As String = "AstroGemini " & My.Application.Info.Version.ToString & vbCrLf
        Temp &= "Copyright 2010 by Luca Bianchi" & vbCrLf
        Temp &= "http://www.stargazer.example/astrogemini"
        MsgBox(Temp, vbInformation, "Info su AstroGemini:")
    End Sub

    Private Sub MenuSearchX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSearchX.Click
        ' Cancel exits before the timer is touched, so polling is never interrupted in that case.
        Dim Temp As Integer = MsgBox("La montatura inizierà uno spostamento ad X di 5 minuti d'arco ad un quarto della velocità di centratura.", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Movimento di ricerca.")
        If Temp = MsgBoxResult.Cancel Then Exit Sub
        TimerCheckStatus.Enabled = False
        ' The single-character reply from GeminiGetLxChar is discarded. The result is not checked.
        GeminiGetLxChar(":MF0#")
        TimerCheckStatus.Enabled = True
    End Sub

    ''' <summary>
    ''' FormMeander is shown first, then G_NextAction is set to "search meander" for the duration of
    ''' FormSlew. It is reset to "" afterwards so the request does not outlive the slew dialog.
    ''' </summary>
    Private Sub MenuSearchMeander_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSearchMeander.Click
        TimerCheckStatus.Enabled = False
        FormMeander.ShowDialog()
        G_NextAction = "search meander"
        FormSlew.ShowDialog()
        G_NextAction = ""
        TimerCheckStatus.Enabled = True
    End Sub

    Private Sub MenuMeridianFlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMeridianFlip.Click
        TimerCheckStatus.Enabled = False
        Dim Temp As Integer
        ' On Cancel the timer must be re-enabled here, because it was switched off before the
        ' prompt was shown.
        Temp = MsgBox("La montatura sarà spostata per effettuare il salto del meridiano.", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Salto del meridiano.")
        If Temp = MsgBoxResult.Cancel Then
            TimerCheckStatus.Enabled = True
            Exit Sub
        End If

        Dim retour As String
        ' Only the reply "TimeOut" leads on to the slew dialog. Any other reply discards pending
        ' input bytes and reports that the flip could not be done.
        retour = GeminiGetLx(":Mf#")
        If retour <> "TimeOut" Then
            SerialPortGemini.DiscardInBuffer()
            MsgBox("Non è stato possibile effettuare il salto del meridiano.", MsgBoxStyle.Critical, "Operazione annullata.")
            TimerCheckStatus.Enabled = True
            Exit Sub
        Else
            ' G_NextAction holds "meridian flip" only while FormSlew is open. It is cleared on
            ' return, the same way as the meander search.
            G_NextAction = "meridian flip"
            FormSlew.ShowDialog()
            G_NextAction = ""
            TimerCheckStatus.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The tracking-rate menus only store a code under "TrackingRate" and send nothing to the port.
    ''' The codes are 0 here, 3 King, 1 Moon, 2 Sun and 4 None; they are not in menu order.
    ''' </summary>
    Private Sub MenuTrackSideral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTrackSideral.Click
        SaveSetting("AstroLink", "AstroGemini", "TrackingRate", "0")
    End Sub

    Private Sub MenuTrackKing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTrackKing.Click
        SaveSetting("AstroLink", "AstroGemini", "TrackingRate", "3")
    End Sub

    Private Sub MenuTrackMoon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTrackMoon.Click
        SaveSetting("AstroLink", "AstroGemini", "TrackingRate", "1")
    End Sub

    Private Sub MenuTrackSun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTrackSun.Click
        SaveSetting("AstroLink", "AstroGemini", "TrackingRate", "2")
    End Sub

    ''' <summary>
    ''' Code "4" completes the TrackingRate set, which runs from 0 to 4.
    ''' </summary>
    Private Sub MenuTrackNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTrackNone.Click
        SaveSetting("AstroLink", "AstroGemini", "TrackingRate", "4")
    End Sub

    ''' <summary>
    ''' Native commands 161, 162 and 163 are sent with an empty argument from Click handlers. They
    ''' fire on user clicks, not on CheckedChanged.
    ''' </summary>
    Private Sub RadioVisualMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioVisualMode.Click
        GeminiSetNative(161, "")
    End Sub

    Private Sub RadioPhotoMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioPhotoMode.Click
        GeminiSetNative(162, "")
    End Sub

    Private Sub RadioAllSpeeds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioAllSpeeds.Click
        GeminiSetNative(163, "")
    End Sub

    Private Sub MenuLimitsShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLimitsShow.Click
        TimerCheckStatus.Enabled = False
        ' The two limit replies are made readable by replacing "d" with "° " and appending "'".
        ' For example, a reply of "95d30" is shown as "95° 30'".
        Dim Limit1 As String = GeminiGetNative(221, "")
        Dim Limit2 As String = GeminiGetNative(222, "")
        Dim Temp As String = "Limite sul lato Est: "
        Temp &= Replace(Limit1, "d", "° ") & "'" & vbCrLf
        Temp &= "Limite sul lato Ovest: "
        Temp &= Replace(Limit2, "d", "° ") & "'"
        MsgBox(Temp, vbInformation, "Limiti attuali:")
        TimerCheckStatus.Enabled = True
    End Sub

    Private Sub MenuReboot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuReboot.Click
        Dim scelta As Integer
        scelta = MsgBox("Il software interno del Gemini verrà riavviato.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "Attenzione!")
        If scelta = MsgBoxResult.Cancel Then Exit Sub
        ' Sent only after the user confirms with OK. Nothing is read back, and the status timer is
        ' not paused.
        GeminiSetNative(65535, "")
    End Sub

    Private Sub MenuRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRestart.Click
        Dim scelta As Integer
        scelta = MsgBox("Il software interno del Gemini verrà riavviato ed il modello attuale sarà cancellato.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "Attenzione!")
        If scelta = MsgBoxResult.Cancel Then Exit Sub
        ' Same confirmation flow as MenuReboot, but with native command 65533.
        GeminiSetNative(65533, "")
    End Sub

    Private Sub MenuHgm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHgm.Click
        Dim scelta As Integer
        scelta = MsgBox("Verranno ripristinati i parametri predefiniti per una montatura Losmandy quindi il Gemini sarà riavviato.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "Attenzione!")
        If scelta = MsgBoxResult.Cancel Then Exit Sub
        ' The defaults command 43690 and then 65533 are sent with a 500 ms Thread.Sleep between
        ' them. The sleep runs on the UI thread, so the form is unresponsive for that half second.
        GeminiSetNative(43690, "")
        Thread.Sleep(500)
        GeminiSetNative(65533, "")
    End Sub

    Private Sub MenuMi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMi.Click
        Dim scelta As Integer
        scelta = MsgBox("Verranno ripristinati i parametri predefiniti per una montatura Mountain Instruments quindi il Gemini sarà riavviato.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "Attenzione!")
        If scelta = MsgBoxResult.Cancel Then Exit Sub
        ' Same two-step sequence as MenuHgm, but starting with 43691 instead of 43690.
        GeminiSetNative(43691, "")
        Thread.Sleep(500)
        GeminiSetNative(65533, "")
    End Sub

    Private Sub MenuLimitsSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLimitsSet.Click
        Dim Limit As String
        Dim Temp As String = "La posizione attuale sarà impostata come limite per il lato "
        ' The prompt names East only when the SideOfPier setting is exactly "E". An empty or
        ' missing value, or any other text, reads as West.
        If GetSetting("AstroLink", "AstroGemini", "SideOfPier", "") = "E" Then
            Temp &= "Est."
        Else
            Temp &= "Ovest."
        End If
        Dim scelta As Integer
        scelta = MsgBox(Temp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "Attenzione!")
        If scelta = MsgBoxResult.Cancel Then Exit Sub
        TimerCheckStatus.Enabled = False
        ' Command 220 is sent before both limits are read back. This way the dialog that follows
        ' shows the values after the change, formatted the same way as in MenuLimitsShow.
        GeminiSetNative(220, "")
        Limit = GeminiGetNative(221, "")
        Dim Limit2 As String = GeminiGetNative(222, "")
        Temp = "Limite sul lato Est: "
        Temp &= Replace(Limit, "d", "° ") & "'" & vbCrLf
        Temp &= "Limite sul lato Ovest: "
        Temp &= Replace(Limit2, "d", "° ") & "'"
        MsgBox(Temp, vbInformation, "Limiti attuali:")
        TimerCheckStatus.Enabled = True
    End Sub

    ''' <summary>
    ''' The command depends on two settings. Local equatorial sends :p1# without refraction and :p3#
    ''' with it; J2000 (below) sends :p0# and :p2#. A missing DoesRefraction value defaults to "0",
    ''' meaning no refraction.
    ''' </summary>
    Private Sub MenuEqLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEqLoc.Click
        SaveSetting("AstroLink", "AstroGemini", "EquatorialSystem", "1")
        MenuEqLoc.Checked = True
        MenuEqJ2k.Checked = False
        If GetSetting("AstroLink", "AstroGemini", "DoesRefraction", "0") = "0" Then
            SerialPortGemini.Write(":p1#")
        Else
            SerialPortGemini.Write(":p3#")
        End If
    End Sub

    ''' <summary>
    ''' Stores "2" under EquatorialSystem and flips the two menu checks, so only one of the pair
    ''' appears selected.
    ''' </summary>
    Private Sub MenuEqJ2k_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEqJ2k.Click
        SaveSetting("AstroLink", "AstroGemini", "EquatorialSystem", "2")
        MenuEqLoc.Checked = False
        MenuEqJ2k.Checked = True
        If GetSetting("AstroLink", "AstroGemini", "DoesRefraction", "0") = "0" Then
            SerialPortGemini.Write(":p0#")
        Else
            SerialPortGemini.Write(":p2#")
        End If
    End Sub

    ''' <summary>
    ''' Writes "0" when Checked is true at the time this handler runs, and "1" otherwise. The result
    ''' depends on whether Checked has already toggled before Click fires.
    ''' </summary>
    Private Sub MenuRefraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRefraction.Click
        If MenuRefraction.Checked Then
            SaveSetting("AstroLink", "AstroGemini", "SetRefraction", "0")
        Else
            SaveSetting("AstroLink", "AstroGemini", "SetRefraction", "1")
        End If
    End Sub

    ''' <summary>
    ''' Same timer pause around the modal FormObservingLog.
    ''' </summary>
    Private Sub MenuObsLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuObsLog.Click
        TimerCheckStatus.Enabled = False
        FormObservingLog.ShowDialog()
        TimerCheckStatus.Enabled = True
    End Sub

    Private Sub MenuObsLogClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuObsLogClear.Click
        Dim scelta As Integer
        scelta = MsgBox("Questa operazione cancellerà tutte le voci dal diario osservativo del Gemini.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "Svuotamento del diario osservativo.")
        If scelta = MsgBoxResult.Cancel Then Exit Sub
        ' The completion message is shown right after writing :OC#, without reading any reply from
        ' the port.
        SerialPortGemini.Write(":OC#")
        MsgBox("Il diario osservativo del Gemini è stato svuotato.", vbInformation, "Operazione completata.")
    End Sub

#End Region

End Class
