Imports System.IO

Public Class FormSite

    ''' <summary>
    ''' Carica le coordinate attualmente impostate sul Gemini, tanto per
    ''' fare qualcosa mentre la rete neurale della Microsoft pensa al menu.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FormSite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim s As String                     'Buffer per le interLocali di Gemini
        Dim Lat As Double                   'Valore temporaneo della latitudine.
        Dim Lon As Double                   'Valore temporaneo della longitudine.

        'Comportamneto delle voci di menu relative al telescopio.
        If FormGemini.StatusConnect.Text = "Online" Then
            MenuGemini.Enabled = True
            ' The names of the four Gemini memory slots become the captions of the recall menu.
            ' They are queried only when the controller is online.
            s = GeminiGetLx(":GM#")         'Carica le memorie di Gemini
            MenuRecallSite1.Text = Trim$(s)
            s = GeminiGetLx(":GN#")
            MenuRecallSite2.Text = Trim$(s)
            s = GeminiGetLx(":GO#")
            MenuRecallSite3.Text = Trim$(s)
            s = GeminiGetLx(":GP#")
            MenuRecallSite4.Text = Trim$(s)
        Else                                'Disabilita relative voci di menu
            MenuGemini.Enabled = False
        End If

        'Carica i dati attuali di latitudine e longitudine.
        Lat = Val(GetSetting("AstroGemini", "5.0", "Latitude", "0"))
        Lon = Val(GetSetting("AstroGemini", "5.0", "Longitude", "0"))

        ' The stored elevation must lie within -500..5000, the range of UpDownElevation. Assigning
        ' a value outside it throws.
        UpDownElevation.Value = Val(GetSetting("AstroGemini", "5.0", "Elevation", "0"))

        RadioButtonS.Checked = (Lat < 0)    'Imposta i pulsanti radio per Nord - Sud
        RadioButtonN.Checked = Not (Lat < 0)
        Lat = Math.Abs(Lat)                 'Imposta le tre caselle di testo LAT coordinate per la latitudine.
        ' Decimal degrees are split into D/M/S. For example 45.5125 gives 45 degrees, 0.5125*60 =
        ' 30.75 gives 30 minutes, and 0.75*60 = 45.00 seconds.
        UpDownLatDeg.Value = Int(Lat)
        Lat = Lat - Int(Lat)
        Lat = Lat * 60
        UpDownLatMin.Value = Int(Lat)
        Lat = Lat - Int(Lat)
        Lat = Math.Round(Lat * 60, 2)
        ' Rounding the seconds to two places can give 60.00, for example 59.996 s. UpDownLatSec
        ' only allows up to 59.99, so the value is clamped instead of being carried into the
        ' minutes.
        If Lat = 60 Then Lat = 59.99
        UpDownLatSec.Value = Lat

        RadioButtonW.Checked = (Lon < 0)    'Imposta i pulsanti radia per est - ovest.
        RadioButtonE.Checked = Not (Lon < 0)
        Lon = Math.Abs(Lon)                 'Imposta le tre caselle di testo LAT coordinate per la longitudine.
        UpDownLonDeg.Value = Int(Lon)
        Lon = Lon - Int(Lon)
        Lon = Lon * 60
        UpDownLonMin.Value = Int(Lon)
        Lon = Lon - Int(Lon)
        Lon = Math.Round(Lon * 60, 2)
        ' Same clamp as for latitude: rounded seconds of 60.00 would exceed the 59.99 maximum of
        ' UpDownLonSec.
        If Lon = 60 Then Lon = 59.99
        UpDownLonSec.Value = Lon
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Dim Lat As Double
        Dim Lon As Double

        ' Degrees, minutes and seconds become decimal degrees. For example 45 + 30/60 + 45/3600 =
        ' 45.5125. South and West make the value negative.
        Lat = UpDownLatDeg.Value + UpDownLatMin.Value / 60 + UpDownLatSec.Value / 3600
        If RadioButtonS.Checked Then Lat = -Lat

        Lon = UpDownLonDeg.Value + UpDownLonMin.Value / 60 + UpDownLonSec.Value / 3600
        If RadioButtonW.Checked Then Lon = -Lon

        'Genera le variabili di sistema
        SaveSetting("AstroGemini", "5.0", "Latitude", Replace(Lat.ToString, ",", "."))
        SaveSetting("AstroGemini", "5.0", "Longitude", Replace(Lon.ToString, ",", "."))
        SaveSetting("AstroGemini", "5.0", "Elevation", Replace(UpDownElevation.Value.ToString, ",", "."))
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Salva la latitudine e la longitudine correnti in un file di Google Earth.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuSaveSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveSite.Click
        Dim Lat As Double
        Dim Lon As Double       'Latitudine e longitudine da scriivere sul file
        Dim Fn As String        'FileName
        Dim TextLine As String  'Buffer di linea di testo da scrivere sul file di Google Earth.

        Fn = GetSetting("AstroGemini", "5.0", "SitePath", My.Computer.FileSystem.SpecialDirectories.MyDocuments)

        TextLine = ""
        Lat = UpDownLatDeg.Value + UpDownLatMin.Value / 60 + UpDownLatSec.Value / 3600
        If RadioButtonS.Checked Then Lat = -Lat
        Lon = UpDownLonDeg.Value + UpDownLonMin.Value / 60 + UpDownLonSec.Value / 3600
        If RadioButtonW.Checked Then Lon = -Lon

        SaveFileSite.InitialDirectory = Fn
        SaveFileSite.AddExtension = True
        SaveFileSite.AutoUpgradeEnabled = True
        SaveFileSite.DefaultExt = "kml"
        SaveFileSite.Filter = "File di Google Earth|*.kml"
        SaveFileSite.FilterIndex = 1
        SaveFileSite.OverwritePrompt = True
        SaveFileSite.Title = "Scegli dove salvare i dati geografici:"
        SaveFileSite.ValidateNames = True
        SaveFileSite.FileName = ""
        SaveFileSite.ShowDialog()

        'Torna se cancella.
        If SaveFileSite.FileName = "" Then Exit Sub
        TextLine = FileTitle(SaveFileSite.FileName, 3)

        'Costruisce il file di Google Earth
        SaveSetting("AstroGemini", "5.0", "SitePath", SaveFileSite.FileName)
        ' False overwrites any existing file instead of appending to it.
        Dim KmlWriter As New StreamWriter(SaveFileSite.FileName, False)
        KmlWriter.WriteLine("<kml xmlns=""http://www.opengis.net/kml/2.2"" xmlns:gx=""http://www.google.com/kml/ext/2.2"" xmlns:kml=""http://www.opengis.net/kml/2.2"" xmlns:atom=""http://www.w3.org/2005/Atom"">")
        KmlWriter.WriteLine("<Document>")
        KmlWriter.WriteLine("<name>Siti Osservativi di AstroGemini</name>")
        KmlWriter.WriteLine("<Placemark>")
        KmlWriter.WriteLine("<name>" & System.Security.SecurityElement.Escape(TextLine) & "</name>")
        KmlWriter.WriteLine("<Point>")
        'Controllo sulla quota sul livello dei vari mari
        'Google Earth utilizza un modello geoplogico
        'che non corrisponde assolutamente al riail, aqusto in sardegna
        'danno 120 metri di dislivello tra terra e mare e non 2.
        If UpDownElevation.Value = 0 Then
            KmlWriter.WriteLine("<altitudeMode>relativeToGround</altitudeMode>")
        Else
            KmlWriter.WriteLine("<altitudeMode>absolute</altitudeMode>")
        End If
        ' KML orders coordinates as longitude, latitude, altitude, separated by commas. That is
        ' why decimal commas must be turned into dots first.
        KmlWriter.WriteLine("<coordinates>" & Replace(Lon.ToString, ",", ".") & "," & Replace(Lat.ToString, ",", ".") & "," & Replace(UpDownElevation.Value.ToString, ",", ".") & "</coordinates>")
        KmlWriter.WriteLine("</Point>")
        KmlWriter.WriteLine("</Placemark>")
        KmlWriter.WriteLine("</Document>")
        KmlWriter.WriteLine("</kml>")
        KmlWriter.Close()
        KmlWriter.Dispose()
    End Sub

    ''' <summary>
    ''' Legge le informazioni sulla localizzazione dello strumento e le carica
    ''' negli oggetti opportuni
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUpload.Click
        Dim s As String         'Stringa temporanea per le risposte del Gemini.
        Dim Reply As Integer    'Scelta dell'interrogato per confermare l'importazione delle coordinate.

        'Domanda conferma importazione.
        Reply = MsgBox("Vuoi importare le coordinate geografiche attualmente impostate nel Gemini?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Attenzione!")
        ' Only an explicit No stops the import. The controls are then overwritten without touching
        ' the settings until OK.
        If Reply = MsgBoxResult.No Then Exit Sub

        'Legge latitudine e longitudine dal Gemini
        s = GeminiGetLx(":Gt#")
        ' The ":Gt#" reply is read by position: sign at char 1, degrees at chars 2-3, minutes at
        ' chars 5-6. The reply has no seconds, so they are set to 0.
        UpDownLatDeg.Value = Val(Mid$(s, 2, 2))
        UpDownLatMin.Value = Val(Mid$(s, 5, 2))
        UpDownLatSec.Value = 0
        ' If the first char is neither "+" nor "-", both radio buttons end up unchecked.
        RadioButtonN.Checked = (Strings.Left(s, 1) = "+")
        RadioButtonS.Checked = (Strings.Left(s, 1) = "-")

        s = GeminiGetLx(":Gg#")
        ' The longitude reply has three degree digits at chars 2-4 and minutes at chars 6-7.
        UpDownLonDeg.Value = Val(Mid$(s, 2, 3))
        UpDownLonMin.Value = Val(Mid$(s, 6, 2))
        UpDownLonSec.Value = 0
        ' In the Gemini reply "+" means West and "-" means East, the opposite of the sign kept in
        ' the settings.
        RadioButtonW.Checked = (Strings.Left(s, 1) = "+")
        RadioButtonE.Checked = (Strings.Left(s, 1) = "-")

        UpDownElevation.Value = 0
    End Sub

    Private Sub MenuLoadSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLoadSite.Click
        Dim InStrm As StreamReader          'Variabile dello stream di input.
        Dim Fn As String                    'FileName
        Dim Lon As Double                   'Temporaneo della longits
        Dim Lat As Double                   'Temporaneo della latitud
        Dim Header As Boolean               'Flag: True se ha già letto l'intestazione
        Dim TextLine As String              'Buffer di linea letto dal file
        Dim TagText As String               'Buffer temporaneo
        Dim ArrX() As String                'Array delle coordinate estratte

        Fn = GetSetting("AstroGemini", "5.0", "SitePath", My.Computer.FileSystem.SpecialDirectories.MyDocuments)

        OpenFileSite.InitialDirectory = Fn
        OpenFileSite.AddExtension = True
        OpenFileSite.AutoUpgradeEnabled = True
        OpenFileSite.DefaultExt = "kml"
        OpenFileSite.Filter = "File di Google Earth|*.kml"
        OpenFileSite.FilterIndex = 1
        OpenFileSite.CheckFileExists = True
        OpenFileSite.Title = "Seleziona un file con i dati geografici:"
        OpenFileSite.FileName = ""
        OpenFileSite.ShowDialog()

        'Torna se cancella.
        If OpenFileSite.FileName = "" Then Exit Sub

        SaveSetting("AstroGemini", "5.0", "SitePath", OpenFileSite.FileName)
        ' Both lists are cleared so that entries from a previously loaded file are not mixed in.
        Array_SiteNames.Clear()
        Array_Coordinates.Clear()
        InStrm = New StreamReader(OpenFileSite.FileName)
        Header = False
        Do
            If InStrm.EndOfStream Then Exit Do
            ' Tabs are removed and the line trimmed, so indented tags still match. Each tag must
            ' sit on a line of its own.
            TextLine = Trim$(Replace(InStrm.ReadLine, vbTab, ""))
            Select Case LCase(TextLine)
                Case "<placemark>"
                    ' Names and coordinates count only inside a Placemark, so the Document name
                    ' written by MenuSaveSite is not taken as a site.
                    Header = True
                Case "</placemark>"
                    Header = False
                    ' A placemark that gave a name without one-line coordinates, or coordinates
                    ' without a name, loses that entry, so the two lists stay in step.
                    If Array_SiteNames.Count > Array_Coordinates.Count Then Array_SiteNames.RemoveAt(Array_SiteNames.Count - 1)
                    If Array_Coordinates.Count > Array_SiteNames.Count Then Array_Coordinates.RemoveAt(Array_Coordinates.Count - 1)
                Case "</kml>"
                    Exit Do
                Case Else
                    ' This test and the one for coordinates are case-sensitive and need the whole
                    ' element on one line. The Select above matches in lower case.
                    If Header And (Strings.Left(TextLine, 6) = "<name>") Then
                        TagText = TextLine
                        TagText = Replace(TagText, "<NAME>", "", Compare:=vbTextCompare)
                        TagText = Replace(TagText, "</NAME>", "", Compare:=vbTextCompare)
                        TagText = System.Net.WebUtility.HtmlDecode(TagText)
                        Array_SiteNames.Add(TagText)
                    End If
                    If Header And (Strings.Left(TextLine, 13) = "<coordinates>") And (InStr(TextLine, "</coordinates>", CompareMethod.Text) > 0) Then
                        TagText = TextLine
                        TagText = Replace(TagText, "<COORDINATES>", "", Compare:=vbTextCompare)
                        TagText = Replace(TagText, "</COORDINATES>", "", Compare:=vbTextCompare)
                        Array_Coordinates.Add(TagText)
                    End If
            End Select
        Loop

        'Chiude lo stream e lo libera
        InStrm.Close()
        InStrm.Dispose()

        ' With no sites the load stops, with one it is taken directly, and with more FormSiteList
        ' lets the user pick one.
        Select Case Array_SiteNames.Count
            Case 0
                MsgBox("Questo file non contiene delle coordinate.", MsgBoxStyle.Critical, "Operazione annullata.")
                Exit Sub
            Case 1
                G_SiteIndex = 0
            Case Else
                FormSiteList.ShowDialog()
                ' A negative G_SiteIndex means no site was chosen in FormSiteList.
                If G_SiteIndex < 0 Then Exit Sub
        End Select

        ' G_SiteIndex indexes both lists, so they must hold one entry per site in the same order.
        ' The coordinates text is expected as "lon,lat,alt"; without the altitude it is 0.
        ArrX = Split(Array_Coordinates.Item(G_SiteIndex), ",")
        Lon = Val(ArrX(0))
        Lat = Val(ArrX(1))
        If UBound(ArrX) >= 2 Then UpDownElevation.Value = Val(ArrX(2)) Else UpDownElevation.Value = 0

        'Calcola il valore della Latitudine
        RadioButtonS.Checked = (Lat < 0)    'Imposta i pulsanti radio per Nord - Sud
        RadioButtonN.Checked = Not (Lat < 0)
        Lat = Math.Abs(Lat)                 'Imposta le tre caselle di testo LAT coordinate per la latitudine.
        UpDownLatDeg.Value = Int(Lat)
        Lat = Lat - Int(Lat)
        Lat = Lat * 60
        UpDownLatMin.Value = Int(Lat)
        Lat = Lat - Int(Lat)
        Lat = Math.Round(Lat * 60, 2)
        ' Rounded seconds can reach 60.00, which is above the 59.99 maximum of the seconds box, so
        ' they are clamped.
        If Lat = 60 Then Lat = 59.99
        UpDownLatSec.Value = Lat

        'Calcola il valore della longitudine
        RadioButtonW.Checked = (Lon < 0)    'Imposta i pulsanti radia per est - ovest.
        RadioButtonE.Checked = Not (Lon < 0)
        Lon = Math.Abs(Lon)                 'Imposta le tre caselle di testo LAT coordinate per la longitudine.
        UpDownLonDeg.Value = Int(Lon)
        Lon = Lon - Int(Lon)
        Lon = Lon * 60
        UpDownLonMin.Value = Int(Lon)
        Lon = Lon - Int(Lon)
        Lon = Math.Round(Lon * 60, 2)
        ' Same 60.00 clamp for the longitude seconds read from the file.
        If Lon = 60 Then Lon = 59.99
        UpDownLonSec.Value = Lon
    End Sub

    Private Sub MenuRecallSite1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRecallSite1.Click
        Dim s As String         'Stringa temporanea per le risposte del Gemini.
        Dim Lat As Double
        Dim Lon As Double
        Dim Reply As Integer    'Scelta dell'interrogato per confermare il richiamo della memoria.

        'Domanda conferma richiamo della memoria.
        Reply = MsgBox("Le informazioni sulla posizione geografica del Gemini saranno richiamate dalla memoria interna e le impostazioni attuali andranno perse.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Memoria 1: " & MenuRecallSite1.Text)
        If Reply = MsgBoxResult.Cancel Then Exit Sub

        'Va a richiamare la memoria.
        G_HcScript = "recall site 1"
        FormHcScript.ShowDialog()

        'Legge latitudine e longitudine dal Gemini
        s = GeminiGetLx(":Gt#")
        UpDownLatDeg.Value = Val(Mid$(s, 2, 2))
        UpDownLatMin.Value = Val(Mid$(s, 5, 2))
        UpDownLatSec.Value = 0
        RadioButtonN.Checked = (Strings.Left(s, 1) = "+")
        RadioButtonS.Checked = (Strings.Left(s, 1) = "-")

        s = GeminiGetLx(":Gg#")
        UpDownLonDeg.Value = Val(Mid$(s, 2, 3))
        UpDownLonMin.Value = Val(Mid$(s, 6, 2))
        UpDownLonSec.Value = 0
        RadioButtonW.Checked = (Strings.Left(s, 1) = "+")
        RadioButtonE.Checked = (Strings.Left(s, 1) = "-")
        ' The Gemini replies read here carry no elevation, so it is reset to 0.
        UpDownElevation.Value = 0

        Lat = UpDownLatDeg.Value + UpDownLatMin.Value / 60 + UpDownLatSec.Value / 3600
        If RadioButtonS.Checked Then Lat = -Lat

        Lon = UpDownLonDeg.Value + UpDownLonMin.Value / 60 + UpDownLonSec.Value / 3600
        If RadioButtonW.Checked Then Lon = -Lon

        'Genera le variabili di sistema
        SaveSetting("AstroGemini", "5.0", "Latitude", Replace(Lat.ToString, ",", "."))
        SaveSetting("AstroGemini", "5.0", "Longitude", Replace(Lon.ToString, ",", "."))
        SaveSetting("AstroGemini", "5.0", "Elevation", Replace(UpDownElevation.Value.ToString, ",", "."))
    End Sub

    Private Sub MenuRecallSite2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRecallSite2.Click
        Dim s As String         'Stringa temporanea per le risposte del Gemini.
        Dim Lat As Double
        Dim Lon As Double
        Dim Reply As Integer    'Scelta dell'interrogato per confermare il richiamo della memoria.

        'Domanda conferma richiamo della memoria.
        Reply = MsgBox("Le informazioni sulla posizione geografica del Gemini saranno richiamate dalla memoria interna e le impostazioni attuali andranno perse.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Memoria 2: " & MenuRecallSite2.Text)
        If Reply = MsgBoxResult.Cancel Then Exit Sub

        'Va a richiamare la memoria.
        G_HcScript = "recall site 2"
        FormHcScript.ShowDialog()

        'Legge latitudine e longitudine dal Gemini
        s = GeminiGetLx(":Gt#")
        UpDownLatDeg.Value = Val(Mid$(s, 2, 2))
        UpDownLatMin.Value = Val(Mid$(s, 5, 2))
        UpDownLatSec.Value = 0
        RadioButtonN.Checked = (Strings.Left(s, 1) = "+")
        RadioButtonS.Checked = (Strings.Left(s, 1) = "-")

        s = GeminiGetLx(":Gg#")
        UpDownLonDeg.Value = Val(Mid$(s, 2, 3))
        UpDownLonMin.Value = Val(Mid$(s, 6, 2))
        UpDownLonSec.Value = 0
        RadioButtonW.Checked = (Strings.Left(s, 1) = "+")
        RadioButtonE.Checked = (Strings.Left(s, 1) = "-")
        UpDownElevation.Value = 0

        Lat = UpDownLatDeg.Value + UpDownLatMin.Value / 60 + UpDownLatSec.Value / 3600
        If RadioButtonS.Checked Then Lat = -Lat

        Lon = UpDownLonDeg.Value + UpDownLonMin.Value / 60 + UpDownLonSec.Value / 3600
        If RadioButtonW.Checked Then Lon = -Lon

        'Genera le variabili di sistema
        SaveSetting("AstroGemini", "5.0", "Latitude", Replace(Lat.ToString, ",", "."))
        SaveSetting("AstroGemini", "5.0", "Longitude", Replace(Lon.ToString, ",", "."))
        SaveSetting("AstroGemini", "5.0", "Elevation", Replace(UpDownElevation.Value.ToString, ",", "."))
    End Sub

    Private Sub MenuRecallSite3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRecallSite3.Click
        Dim s As String         'Stringa temporanea per le risposte del Gemini.
        Dim Lat As Double
        Dim Lon As Double
        Dim Reply As Integer    'Scelta dell'interrogato per confermare il richiamo della memoria.

        'Domanda conferma richiamo della memoria.
        Reply = MsgBox("Le informazioni sulla posizione geografica del Gemini saranno richiamate dalla memoria interna e le impostazioni attuali andranno perse.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Memoria 3: " & MenuRecallSite3.Text)
        If Reply = MsgBoxResult.Cancel Then Exit Sub

        'Va a richiamare la memoria.
        G_HcScript = "recall site 3"
        FormHcScript.ShowDialog()

        'Legge latitudine e longitudine dal Gemini
        s = GeminiGetLx(":Gt#")
        UpDownLatDeg.Value = Val(Mid$(s, 2, 2))
        UpDownLatMin.Value = Val(Mid$(s, 5, 2))
        UpDownLatSec.Value = 0
        RadioButtonN.Checked = (Strings.Left(s, 1) = "+")
        RadioButtonS.Checked = (Strings.Left(s, 1) = "-")

        s = GeminiGetLx(":Gg#")
        UpDownLonDeg.Value = Val(Mid$(s, 2, 3))
        UpDownLonMin.Value = Val(Mid$(s, 6, 2))
        UpDownLonSec.Value = 0
        RadioButtonW.Checked = (Strings.Left(s, 1) = "+")
        RadioButtonE.Checked = (Strings.Left(s, 1) = "-")
        UpDownElevation.Value = 0

        Lat = UpDownLatDeg.Value + UpDownLatMin.Value / 60 + UpDownLatSec.Value / 3600
        If RadioButtonS.Checked Then Lat = -Lat

        Lon = UpDownLonDeg.Value + UpDownLonMin.Value / 60 + UpDownLonSec.Value / 3600
        If RadioButtonW.Checked Then Lon = -Lon

        'Genera le variabili di sistema
        SaveSetting("AstroGemini", "5.0", "Latitude", Replace(Lat.ToString, ",", "."))
        SaveSetting("AstroGemini", "5.0", "Longitude", Replace(Lon.ToString, ",", "."))
        SaveSetting("AstroGemini", "5.0", "Elevation", Replace(UpDownElevation.Value.ToString, ",", "."))
    End Sub

    Private Sub MenuRecallSite4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRecallSite4.Click
        Dim s As String         'Stringa temporanea per le risposte del Gemini.
        Dim Lat As Double
        Dim Lon As Double
        Dim Reply As Integer    'Scelta dell'interrogato per confermare il richiamo della memoria.

        'Domanda conferma richiamo della memoria.
        Reply = MsgBox("Le informazioni sulla posizione geografica del Gemini saranno richiamate dalla memoria interna e le impostazioni attuali andranno perse.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Memoria 4: " & MenuRecallSite4.Text)
        If Reply = MsgBoxResult.Cancel Then Exit Sub

        'Va a richiamare la memoria.
        G_HcScript = "recall site 4"
        FormHcScript.ShowDialog()

        'Legge latitudine e longitudine dal Gemini
        s = GeminiGetLx(":Gt#")
        UpDownLatDeg.Value = Val(Mid$(s, 2, 2))
        UpDownLatMin.Value = Val(Mid$(s, 5, 2))
        UpDownLatSec.Value = 0
        RadioButtonN.Checked = (Strings.Left(s, 1) = "+")
        RadioButtonS.Checked = (Strings.Left(s, 1) = "-")

        s = GeminiGetLx(":Gg#")
        UpDownLonDeg.Value = Val(Mid$(s, 2, 3))
        UpDownLonMin.Value = Val(Mid$(s, 6, 2))
        UpDownLonSec.Value = 0
        RadioButtonW.Checked = (Strings.Left(s, 1) = "+")
        RadioButtonE.Checked = (Strings.Left(s, 1) = "-")
        UpDownElevation.Value = 0

        Lat = UpDownLatDeg.Value + UpDownLatMin.Value / 60 + UpDownLatSec.Value / 3600
        If RadioButtonS.Checked Then Lat = -Lat

        Lon = UpDownLonDeg.Value + UpDownLonMin.Value / 60 + UpDownLonSec.Value / 3600
        If RadioButtonW.Checked Then Lon = -Lon

        'Genera le variabili di sistema
        SaveSetting("AstroGemini", "5.0", "Latitude", Replace(Lat.ToString, ",", "."))
        SaveSetting("AstroGemini", "5.0", "Longitude", Replace(Lon.ToString, ",", "."))
        SaveSetting("AstroGemini", "5.0", "Elevation", Replace(UpDownElevation.Value.ToString, ",", "."))
    End Sub

    Private Sub MenuStoreSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStoreSite.Click
        Dim s As String         'Stringa temporanea per le risposte del Gemini.
        Dim Lat As Double
        Dim Lon As Double
        Dim Latx As String      'Latitudine da inviare al Gemini
        Dim Lonx As String      'Longitudine da inviare al Gemini
        Dim Reply As Integer    'Scelta dell'interrogato per confermare la memorizzazione sul Gemini.

        Reply = MsgBox("Le coordinate attuali verranno inviate al Gemini ed in seguito memorizzate.", vbCritical + vbOKCancel + vbQuestion, "Memorizzazione sul Gemini.")
        If Reply = vbCancel Then Exit Sub

        'Invia le coordinate a Gemini.
        Lat = UpDownLatDeg.Value + UpDownLatMin.Value / 60 + UpDownLatSec.Value / 3600
        If RadioButtonS.Checked Then Lat = -Lat

        Lon = UpDownLonDeg.Value + UpDownLonMin.Value / 60 + UpDownLonSec.Value / 3600
        If RadioButtonW.Checked Then Lon = -Lon

        'Genera le variabili di sistema
        SaveSetting("AstroGemini", "5.0", "Latitude", Replace(Lat.ToString, ",", "."))
        SaveSetting("AstroGemini", "5.0", "Longitude", Replace(Lon.ToString, ",", "."))
        SaveSetting("AstroGemini", "5.0", "Elevation", Replace(UpDownElevation.Value.ToString, ",", "."))
        If Lat < 0 Then
            Latx = "-"
        Else
            Latx = "+"
        End If
        Lat = Math.Abs(Lat)
        ' Builds sign, two-digit degrees, "*" and whole minutes. For example 45.5125 gives "+45",
        ' then 0.5125*60 = 30.75, which rounds to "*31". Seconds are not sent. The rounding to
        ' whole minutes comes first, so that 59.5 minutes or more carry into the degrees.
        Lat = Math.Round(Lat * 60, MidpointRounding.AwayFromZero) / 60
        Latx = Latx & Format(Int(Lat), "00")
        Lat = Lat - Int(Lat)
        Lat = Lat * 60
        Latx = Latx & "*" & Format(Lat, "00")
        If Lon < 0 Then
            ' The Gemini takes west longitudes as positive, so the sign is reversed here. This
            ' matches the reading side, where "+" checks RadioButtonW.
            Lonx = "+"
        Else
            Lonx = "-"
        End If
        Lon = Math.Abs(Lon)
        ' Longitude uses three degree digits. For example 9.19 East gives "-009", then 0.19*60 =
        ' 11.4, which becomes "*11".
        Lon = Math.Round(Lon * 60, MidpointRounding.AwayFromZero) / 60
        Lonx = Lonx & Format(Int(Lon), "000")
        Lon = Lon - Int(Lon)
        Lon = Lon * 60
        Lonx = Lonx & "*" & Format(Lon, "00")

        ' The coordinates must be set on the Gemini before FormStoreSite runs, because that dialog
        ' stores the Gemini's current site into a slot.
        s = GeminiGetLxChar(":Sg" & Lonx & "#")
        s = GeminiGetLxChar(":St" & Latx & "#")

        'Carica il sito.
        FormStoreSite.ShowDialog()

        'Carica le memorie di Gemini
        s = GeminiGetLx(":GM#")
        MenuRecallSite1.Text = Trim$(s)
        s = GeminiGetLx(":GN#")
        MenuRecallSite2.Text = Trim$(s)
        s = GeminiGetLx(":GO#")
        MenuRecallSite3.Text = Trim$(s)
        s = GeminiGetLx(":GP#")
        MenuRecallSite4.Text = Trim$(s)
    End Sub


End Class
