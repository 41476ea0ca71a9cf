#Region "Imports"
Imports System.Threading
#End Region

Partial Public Class FormGemini
    Inherits System.Windows.Forms.Form

#Region "Private Subs"

#Region "AllDisable"
    ''' <summary>
    ''' Puts the form in the disconnected state. Readouts show "-", every LED goes black, and
    ''' Settings is the only menu left enabled. Keep its lists in step with AllEnable.
    ''' </summary>
    Private Sub AllDisable()

        'Disabilito tutte le funzioni
        StatusDec.Text = "-"
        StatusAr.Text = "-"
        StatusAzm.Text = "-"
        StatusAlt.Text = "-"
        StatusSideralTime.Text = "-"
        StatusHourAngle.Text = "-"
        StatusPier.Text = "-"

        GroupBoxHandMode.Enabled = False
        GroupBoxManual.Enabled = False
        GroupBoxFocus.Enabled = False
        GroupStatus.Enabled = False
        GroupBoxTrack.Enabled = False
        GroupBoxVelocity.Enabled = False
        GroupBoxPec.Enabled = False

        MenuRefraction.Enabled = False
        MenuPrecession.Enabled = False
        MenuTracking.Enabled = False
        MenuMeridianFlip.Enabled = False
        MenuFind.Enabled = False
        MenuGotoSpeed.Enabled = False
        MenuDisplay.Enabled = False
        MenuModel.Enabled = False
        MenuTvc.Enabled = False
        MenuSetPark.Enabled = False
        MenuInfoSoftLevel.Enabled = False
        MenuAlarm.Enabled = False
        MenuHandControl.Enabled = False
        MenuGoto.Enabled = False
        MenuObsLog.Enabled = False
        MenuObsLogClear.Enabled = False
        MenuUserCatSave.Enabled = False
        MenuUserCatLoad.Enabled = False
        MenuUserCatClear.Enabled = False
        MenuLoadPec.Enabled = False
        MenuSavePec.Enabled = False
        MenuClearPec.Enabled = False
        MenuLimitsShow.Enabled = False
        MenuLimitsSet.Enabled = False
        MenuFirmware.Enabled = False

        PictureBoxAlign.Image = ImageListLed.Images("LedBlack")
        PictureBoxModel.Image = ImageListLed.Images("LedBlack")
        PictureBoxLimits.Image = ImageListLed.Images("LedBlack")
        PictureBoxJ2K.Image = ImageListLed.Images("LedBlack")
        PictureBoxTrack.Image = ImageListLed.Images("LedBlack")
        PictureBoxCentering.Image = ImageListLed.Images("LedBlack")
        PictureBoxGuiding.Image = ImageListLed.Images("LedBlack")
        PictureBoxNoTracking.Image = ImageListLed.Images("LedBlack")
        PictureBoxSlewing.Image = ImageListLed.Images("LedBlack")
        PictureBoxTracking.Image = ImageListLed.Images("LedBlack")
        PictureBoxPecActive.Image = ImageListLed.Images("LedBlack")
        PictureBoxPecBackup.Image = ImageListLed.Images("LedBlack")
        PictureBoxPecData.Image = ImageListLed.Images("LedBlack")
        PictureBoxPecTraining.Image = ImageListLed.Images("LedBlack")

        ' Settings (port choice) is enabled only while disconnected. AllEnable turns it off again.
        MenuSettings.Enabled = True

    End Sub
#End Region

#Region "AllEnable"
    ''' <summary>
    ''' Mirror of AllDisable for the connected state. A control added to one list should be added to
    ''' the other.
    ''' </summary>
    Private Sub AllEnable()

        GroupBoxManual.Enabled = True
        GroupBoxFocus.Enabled = True
        GroupStatus.Enabled = True
        GroupBoxTrack.Enabled = True
        GroupBoxVelocity.Enabled = True
        GroupBoxHandMode.Enabled = True
        GroupBoxPec.Enabled = True
        MenuRefraction.Enabled = True
        MenuPrecession.Enabled = True
        MenuTracking.Enabled = True
        MenuMeridianFlip.Enabled = True
        MenuFind.Enabled = True
        MenuGotoSpeed.Enabled = True
        MenuDisplay.Enabled = True
        MenuModel.Enabled = True
        MenuTvc.Enabled = True
        MenuSetPark.Enabled = True
        MenuInfoSoftLevel.Enabled = True
        MenuAlarm.Enabled = True
        MenuHandControl.Enabled = True
        MenuGoto.Enabled = True
        MenuObsLog.Enabled = True
        MenuObsLogClear.Enabled = True
        MenuUserCatSave.Enabled = True
        MenuUserCatLoad.Enabled = True
        MenuUserCatClear.Enabled = True
        MenuLoadPec.Enabled = True
        MenuSavePec.Enabled = True
        MenuClearPec.Enabled = True
        MenuLimitsShow.Enabled = True
        MenuLimitsSet.Enabled = True
        MenuFirmware.Enabled = True
        MenuSettings.Enabled = False

    End Sub
#End Region

#Region "GeminiQueringGps"
    ''' <summary>
    ''' Runs the GPS handshake on the open port. It switches to 4800 baud, waits for the
    ''' controller's request, answers with one RMC sentence, then goes back to the 9600 baud
    ''' settings that MenuConnect_Click uses. It blocks the UI for up to the read timeout.
    ''' </summary>
    Private Sub GeminiQueringGps()

        ' Call Gemini per richiesta coordinate via GPS
        ' da usarsi solo all'atto della connessione con Gemini

        ' --------- VARIABILI DI FORMATO LINEA NMEA ----------------------

        Dim NmeaCommand As String
        Dim LatDeg As String ' Gradi Latitute
        Dim LatMin As String ' Minuti Latitute
        Dim LatNS As String ' N o S
        Dim LonDeg As String ' Gradi Longitude
        Dim LonMin As String ' Minuti Longitude
        Dim LonEW As String ' E o V
        Dim NmeaResponse As String ' Risposta NMEA

        ' Definisco il valore iniziale della linea NMEA
        NmeaCommand = "$GPRMC,"

        ' ------------ SERIAL PORT SETTING ------------------

        SerialPortGemini.Close()
        ' The NMEA exchange runs at 4800 baud, the usual NMEA 0183 rate. The 30 s timeout gives
        ' the controller time to send its request after the port opens.
        SerialPortGemini.BaudRate = 4800
        SerialPortGemini.ReadTimeout = 30000
        ' WriteLine ends the sentence with this NewLine, and NMEA sentences end in CR LF.
        SerialPortGemini.NewLine = vbCrLf

        ' ------------ SERIAL PORT SETTING ------------------

        ' Parametri comuni per il Site (coordinate da inviare a Gemini)
        ' N.B. "UTC" non corrisponde necessariamente a "GhmT"
        '      pertanto non flaggo nulla per quanto attiene il fuso orario

        ' Elaboro Latitudine da inviare a Gemini

        Dim LatDegDecimal As Double
        ' Val reads a leading number with a dot decimal whatever the culture. A missing or
        ' non-numeric setting gives 0, which is the equator and the prime meridian.
        LatDegDecimal = Val(GetSetting("AstroGemini", "5.0", "Latitude", "0"))
        If LatDegDecimal < 0.0 Then
            LatNS = ",S"
        Else
            LatNS = ",N"
        End If
        LatDegDecimal = Math.Abs(LatDegDecimal)
        ' Rounded first to the thousandths of a minute that are sent, so that a value that would
        ' show as 60.000 minutes carries into the degrees.
        LatDegDecimal = Math.Round(LatDegDecimal * 60000, MidpointRounding.AwayFromZero) / 60000
        LatDeg = Format(Int(LatDegDecimal), "00")
        LatDegDecimal = LatDegDecimal - Int(LatDegDecimal)
        LatDegDecimal = LatDegDecimal * 60
        ' Example: 45.5 gives LatDeg "45" and 0.5 * 60 = 30, so LatMin "30.000", sent as
        ' "4530.000,N". Format follows the current culture and may write "30,000", so the comma is
        ' replaced with the dot NMEA requires.
        LatMin = Replace(Format(LatDegDecimal, "00.000"), ",", ".")

        ' Elaboro Longitudine da inviare a Gemini

        Dim LonDegDecimal As Double
        LonDegDecimal = Val(GetSetting("AstroGemini", "5.0", "Longitude", "0"))
        If LonDegDecimal < 0.0 Then
            LonEW = ",W"
        Else
            LonEW = ",E"
        End If
        LonDegDecimal = Math.Abs(LonDegDecimal)
        LonDegDecimal = Math.Round(LonDegDecimal * 60000, MidpointRounding.AwayFromZero) / 60000
        ' Longitude degrees are padded to three digits (dddmm.mmm), latitude to two. Example:
        ' -9.25 gives ",W", "009" and 0.25 * 60 = 15, so "00915.000,W".
        LonDeg = Format(Int(LonDegDecimal), "000")
        LonDegDecimal = LonDegDecimal - Int(LonDegDecimal)
        LonDegDecimal = LonDegDecimal * 60
        LonMin = Replace(Format(LonDegDecimal, "00.000"), ",", ".")

        ' ------------ MAIN PROGRAM ------------------

        ' Apro porta seriale
        SerialPortGemini.Open()

        ' Imposto un buffer di ritorno

        Try
            ' Lets pending UI messages run once before ReadLine blocks for up to 30 s.
            My.Application.DoEvents()
            NmeaResponse = SerialPortGemini.ReadLine()
        Catch TimeOutEx As TimeoutException
            ' Only a timeout is caught. It leaves a response that never matches, so nothing is
            ' sent, and the port is still switched back to 9600 below. Any other exception
            ' propagates and leaves the port at 4800 baud.
            NmeaResponse = "TimeOut"
        End Try

        ' Controllo ricezione dei dati di richiesta coordinate

        If NmeaResponse = "$CCGPQ,RMC" Then

            ' Invio coordinate coordinate a Gemini

            ' Ora fissa (funzione poi posizionata all'inizio di questa sub)

            NmeaCommand = NmeaCommand + Format(TimeZoneInfo.ConvertTimeToUtc(Now), "HHmmss")
            ' RMC fields in order: UTC time, status A (valid), lat, N/S, lon, E/W, speed, course,
            ' date, magnetic variation, E/W. The trailing "*" marks where NmeaCheckSum stops and
            ' appends the hex checksum.
            NmeaCommand = NmeaCommand + ",A,"

            ' Latitudine

            NmeaCommand = NmeaCommand + LatDeg + LatMin + LatNS + ","

            ' Longitudine

            NmeaCommand = NmeaCommand + LonDeg + LonMin + LonEW

            ' Velocità sol e track

            NmeaCommand = NmeaCommand + ",000.0,000.0,"

            ' Data (funzione poi posizionata all'inizio di questa sub)

            NmeaCommand = NmeaCommand + Format(TimeZoneInfo.ConvertTimeToUtc(Now), "ddMMyy")

            ' Parametro finale

            NmeaCommand = NmeaCommand + ",000.0,W*"

            'Send

            SerialPortGemini.WriteLine(NmeaCheckSum(NmeaCommand))

        End If

        ' Chiudo la porta seriale

        SerialPortGemini.Close()

        ' Applico i parametri di settaggio porta comune

        SerialPortGemini.BaudRate = 9600
        ' These must match the settings MenuConnect_Click applies, since later status polling
        ' expects 9600 baud and a 500 ms timeout.
        SerialPortGemini.ReadTimeout = 500
        SerialPortGemini.Open()
        ' Drops any GPS traffic left over, so the first status read does not see it.
        SerialPortGemini.DiscardInBuffer()

    End Sub
#End Region

#Region "NmeaCheckSum Function"
    ''' <summary>
    ''' Appends the NMEA checksum: the XOR of every character after "$" up to the first "*", as two
    ''' uppercase hex digits. Example: "$AB*" gives 0x41 Xor 0x42 = 0x03, returning "$AB*03". The
    ''' input should already end in "*". Without one, every character is XORed and the digits follow
    ''' with no separator.
    ''' </summary>
    Private Function NmeaCheckSum(ByVal NmeaLine As String) As String

        'Function used to calculate a checksum for any NMEA Line

        Dim ch As Char                                  'NmeaLine character
        Dim i As Integer                                'index to count the NmeaLine characters
        Dim CheckSum As Integer                         'XOR cumulative calculation of the CheckSum value

        For i = 0 To NmeaLine.Length - 1

            ch = NmeaLine.Chars(i)

            Select Case ch

                Case "$"c
                    'Skip the start character

                Case "*"c
                    'Exit because is the end of the cumulative calculation

                    Exit For

                Case Else
                    ' Starting from 0, both branches give the same running XOR.
                    If CheckSum = 0 Then

                        ' Convert.ToByte throws OverflowException for a character above U+00FF, so
                        ' the line must stay within single-byte characters.
                        CheckSum = Convert.ToByte(ch)

                    Else

                        CheckSum = CheckSum Xor Convert.ToByte(ch)

                    End If

            End Select

        Next

        'Return the NmeaLine with a Checsum in a two hex format characters

        Return NmeaLine & CheckSum.ToString("X2")

    End Function
#End Region

#End Region

#Region "Form Subs"

#Region "MenuQuitClick"
    Private Sub MenuQuit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuQuit.Click

        ' ----------------------------------------------------
        ' FUNZIONALITA': Close Form: Same of Clicking Esc
        ' CALLED BY: MenuQuit
        ' ----------------------------------------------------

        Me.Close()

    End Sub
#End Region

#Region "FormGemini_FormClosed"
    ''' <summary>
    ''' Runs after FormClosing has allowed the close. It clears the shared Connected flag and stores
    ''' the window position and speeds for the next FormGemini_Load.
    ''' </summary>
    Private Sub FormGemini_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        ' ----------------------------------------------------------
        ' FUNZIONALITA': Close Form and Store Settings
        ' CALLED BY: MENU'S (sender)
        ' ----------------------------------------------------------

        SaveSetting("AstroLink", "AstroGemini", "Connected", "0")
        SaveSetting("AstroGemini", "5.0", "WindowTop", Me.Top.ToString)
        SaveSetting("AstroGemini", "5.0", "WindowLeft", Me.Left.ToString)

        ' If no manual-mode button is checked, the previously stored ManualMode is left unchanged.
        If Me.RadioButtonGuiding.Checked = True Then
            SaveSetting("AstroGemini", "5.0", "ManualMode", "G")
        End If
        If Me.RadioButtonCentering.Checked = True Then
            SaveSetting("AstroGemini", "5.0", "ManualMode", "C")
        End If
        If Me.RadioButtonSlewing.Checked = True Then
            SaveSetting("AstroGemini", "5.0", "ManualMode", "S")
        End If

        If RadioFocusFast.Checked = True Then
            SaveSetting("AstroGemini", "5.0", "FocusSpeed", "F")
        ElseIf RadioFocusMid.Checked = True Then
            ' Anything other than Fast or Mid is stored as "S", including the case where no focus
            ' button is checked.
            SaveSetting("AstroGemini", "5.0", "FocusSpeed", "M")
        Else : SaveSetting("AstroGemini", "5.0", "FocusSpeed", "S")
        End If

    End Sub
#End Region

#Region "FormGemini_FormClosing"
    ''' <summary>
    ''' MenuConnect.Checked is the connection state. Cancelling keeps the form and the port open.
    ''' </summary>
    Private Sub FormGemini_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        Dim AnsValue As Integer

        ' ------------------------------------------------------------------------------
        ' FUNZIONALITA': Verifica di comunicazioni attive al momento della chiusura
        '                del form. Se connessioni attive chiede conferma all'utente.
        ' ------------------------------------------------------------------------------

        If MenuConnect.Checked = True Then

            AnsValue = MsgBox("La connessione al Gemini è attualmente attiva." + vbCrLf +
                              "Se si conferma la chiusura di AstroGemini la connessione verrà chiusa.",
                              MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question,
                              "Connessione attiva.")
            If AnsValue = MsgBoxResult.Cancel Then

                e.Cancel = True

            Else

                ' The status timer is stopped before the port closes, so no tick runs against a
                ' closed port.
                TimerCheckStatus.Enabled = False

                SerialPortGemini.Close()

            End If

        End If

    End Sub
#End Region

#Region "FormGemini_Load"
    ''' <summary>
    ''' Restores position, manual mode, focus speed and equatorial options from the registry, then
    ''' starts the clock.
    ''' </summary>
    Private Sub FormGemini_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' --------------------------------------------------------------------------------
        ' FUNZIONALITA': Caricamento Form.
        ' Ripristino posizione, impostazioni utente, status iniziali
        ' --------------------------------------------------------------------------------

        Dim FocusSpeedCode As String

        ' Verifica chiusura o mancata connessione precedente

        SaveSetting("AstroLink", "AstroGemini", "Connected", "0")

        ' Elaborazione settings utente

        Me.Top = Val(GetSetting("AstroGemini", "5.0", "WindowTop", "0"))
        ' With no stored value the window opens at 0,0.
        Me.Left = Val(GetSetting("AstroGemini", "5.0", "WindowLeft", "0"))

        ' Carico versione dell'assembly nella title bar della finestra
        ' con la sintassi <Titolo> <vm>.<vn> (esempio AstroGemini 5.0)

        Me.Text = "AstroGemini " & My.Application.Info.Version.ToString

        ' Carico modalita' manuale su ultima uscita
        ' N.B. verrà poi assunta per precauzione come modalità G
        '      al primo caricamento dopo power on del Gemini, previa
        '      verifica. Tale settaggio viene fatto in dopo la connessione
        '      stessa (vds)

        Me.RadioButtonGuiding.Checked = GetSetting("AstroGemini", "5.0", "ManualMode", "C") = "G"
        ' Each button is checked only if the stored code matches exactly. An unknown code leaves
        ' all three unchecked.
        Me.RadioButtonCentering.Checked = GetSetting("AstroGemini", "5.0", "ManualMode", "C") = "C"
        Me.RadioButtonSlewing.Checked = GetSetting("AstroGemini", "5.0", "ManualMode", "C") = "S"

        ' Carico velocita' di focus su ultima uscita

        FocusSpeedCode = GetSetting("AstroGemini", "5.0", "FocusSpeed", "M")

        ' An unknown code leaves all focus buttons unchecked, and FormClosed then stores "S".
        Select Case FocusSpeedCode
            Case "F"
                Me.RadioFocusFast.Checked = True
            Case "M"
                Me.RadioFocusMid.Checked = True
            Case "S"
                Me.RadioFocusSlow.Checked = True
        End Select

        ''''''''''''''''''' MODALITA' PRECESSIONE ED ELABORAZIONI EFEMERIDI ''''''''''''''''

        Me.MenuEqLoc.Checked = GetSetting("AstroLink", "AstroGemini", "EquatorialSystem", "2") = "1"
        ' The default "2" checks J2000 and leaves local equatorial unchecked. Any other stored
        ' value leaves both unchecked.
        Me.MenuEqJ2k.Checked = (GetSetting("AstroLink", "AstroGemini", "EquatorialSystem", "2") = "2")
        Me.MenuRefraction.Checked = GetSetting("AstroLink", "AstroGemini", "DoesRefraction", "0") = "1"

        ' Start Clock

        Me.TimerClock.Enabled = True

    End Sub
#End Region

#End Region

#Region "Connection Subs"

#Region "MenuSettingsClick"
    Private Sub MenuSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSettings.Click

        ' -------------------------------------
        ' FUNZIONALITA': Settings
        ' CALLED BY: MENU'S (SENDER)
        ' -------------------------------------

        FormSettings.ShowDialog()

    End Sub
#End Region

#Region "MenuConnectClick"
    ''' <summary>
    ''' Toggles the connection flag. Connecting needs a configured port name and a successful Open.
    ''' On failure it exits with the menu left unchecked.
    ''' </summary>
    Private Sub MenuConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuConnect.Click

        ' An empty string here means no port has been chosen in Settings.
        Dim PortName As String = GetSetting("AstroGemini", "5.0", "PortName", "")

        ' --------------------------------------
        ' FUNZIONALITA': Porta connessione
        ' CALLED BY: ButtonConnect,Menu'(Sender)
        ' --------------------------------------

        If MenuConnect.Checked = True Then

            ' Disconnessione

            MenuConnect.Checked = False
            ButtonConnect.ImageKey = "LedYellow"

        Else

            ' Verifico se la porta è settata

            If PortName = "" Then

                MsgBox("Non è stata definita una porta a cui è collegato il Gemini." + vbCrLf +
                        "Scegli la porta corretta nelle impostazioni di AstroGemini.", MsgBoxStyle.Critical, "Operazione annullata.")
                Exit Sub

            End If

            SerialPortGemini.PortName = PortName
            SerialPortGemini.BaudRate = 9600

            ' Provo ad aprire la porta

            On Error Resume Next

            ' Err is reset so an earlier error number cannot be taken for a failure of this Open.
            Err.Number = 0

            SerialPortGemini.Open()

            ' Verifico se ha successo, Err=0

            If Err.Number <> 0 Then

                MsgBox("Impossibile aprire una comunicazione con la porta indicata." + vbCrLf +
                       "Scegli la porta corretta nelle impostazioni di AstroGemini.", MsgBoxStyle.Critical, "Operazione annullata.")
                ' Error trapping is restored before leaving so later code reports its own errors.
                On Error GoTo 0
                Exit Sub

            End If

            On Error GoTo 0

            ' Connessa

            MenuConnect.Checked = True
            ButtonConnect.ImageKey = "LedYellow"

            ' Drops any bytes already waiting, so the first status read starts clean.
            SerialPortGemini.DiscardInBuffer()
            ' Status reads give up after 500 ms instead of blocking the UI.
            SerialPortGemini.ReadTimeout = 500

            ' Re-inizializzo posizione, modalita', costellazione e velocità
            ' associati allo status dell'ultima uscita

            TimerCheckStatus.Enabled = True

        End If

    End Sub
#End Region

#End Region

End Class
