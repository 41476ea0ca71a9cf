' Reads the mount's observing log over the serial port and lists each entry as a formatted line,
' keeping the window size between sessions. Load only restores the size, shows a busy title and
' cursor, and starts TimerReadLog. The timer's tick turns the timer off, sends ":OS#", then asks
' for records with ":OR#" through GeminiGetLx until the reply is "END". Each record is decoded
' into a date, a time and an event code, and GoTo events get their destination from
' GeminiDestination.
Imports System.Math
Public Class FormObservingLog
    Private Sub FormObservingLog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveSetting("AstroGemini", "5.0", "ObservingLogWidth", Me.Width.ToString)
        SaveSetting("AstroGemini", "5.0", "ObservingLogHeight", Me.Height.ToString)
    End Sub
    Private Sub FormObservingLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Val turns a stored value that is not a number into 0; the defaults apply only when no
        ' value has been saved.
        Me.Width = Val(GetSetting("AstroGemini", "5.0", "ObservingLogWidth", "560"))
        Me.Height = Val(GetSetting("AstroGemini", "5.0", "ObservingLogHeight", "320"))
        Me.Text = "Lettura dei dati dal Gemini in corso..."
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        ListBoxObsLog.Items.Clear()
        TimerReadLog.Enabled = True
    End Sub
    Private Sub TimerReadLog_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerReadLog.Tick
        Dim GemLogLine As String
        Dim GemLogLineDate As Date
        Dim GemLogLineTime As Date
        Dim ObservingLogString As String
        ' Disabling the timer first makes the read run once. The loop holds the UI thread until
        ' "END" arrives.
        TimerReadLog.Enabled = False
        FormGemini.SerialPortGemini.Write(":OS#")
        Do
            GemLogLine = GeminiGetLx(":OR#")
            If GemLogLine = "END" Then Exit Do
            ' Characters 1-6 are two-digit year, month and day, and 7-12 are hours, minutes and
            ' seconds.
            GemLogLineDate = DateSerial(Val(Mid(GemLogLine, 1, 2)), Val(Mid(GemLogLine, 3, 2)), Val(Mid(GemLogLine, 5, 2)))
            GemLogLineTime = TimeSerial(Val(Mid(GemLogLine, 7, 2)), Val(Mid(GemLogLine, 9, 2)), Val(Mid(GemLogLine, 11, 2)))
            ObservingLogString = Format(GemLogLineDate, "ddd dd MMM yyyy") & " - " & Format(GemLogLineTime, "HH:mm:ss") & " - "
            ' Character 13 is the event code. An unknown code is shown as it was received rather
            ' than skipped.
            Select Case Mid(GemLogLine, 13, 1)
                Case "G"
                    ObservingLogString = ObservingLogString & "GoTo "
                    ObservingLogString = ObservingLogString & GeminiDestination(GemLogLine)
                Case "P"
                    ObservingLogString = ObservingLogString & "Sincronizzazione del modello"
                Case "A"
                    ObservingLogString = ObservingLogString & "Aggiunta di un punto al modello"
                Case "F"
                    ObservingLogString = ObservingLogString & "Salto del meridiano"
                Case "R"
                    ObservingLogString = ObservingLogString & "Avvio in modalità Warm Restart"
                Case "C"
                    ObservingLogString = ObservingLogString & "Avvio in modalità Cold Start"
                Case "W"
                    ObservingLogString = ObservingLogString & "Avvio in modalità Warm Start"
                Case "O"
                    ObservingLogString = ObservingLogString & "Spegnimento del Gemini"
                Case Else
                    ObservingLogString = ObservingLogString & "Comando sconosciuto = " & Mid(GemLogLine, 13, 1)
            End Select
            ListBoxObsLog.Items.Add(ObservingLogString)
        Loop
        Me.Text = "Diario osservativo del Gemini:"
        Me.Cursor = Windows.Forms.Cursors.Default
    End Sub
    Private Function GeminiDestination(ByVal GemLogLine As String) As String
        Dim GemString As String
        ' The destination name starts at character 31. Characters 14-21 hold RA and 22-30 hold
        ' Dec.
        GemString = Trim(Mid(GemLogLine, 31))
        Select Case GemString
            Case ""
                GeminiDestination = ""
            Case "CWD_Position"
                GeminiDestination = "CWD Parking"
            Case "HomePosition"
                GeminiDestination = "Home Parking"
            Case "PC Object"
                GeminiDestination = "PC Order            (RA: " & Mid(GemLogLine, 14, 8) & " Dec: " & Mid(GemLogLine, 22, 9) & ")"
            Case "AstroLink"
                GeminiDestination = "AstroLink Order     (RA: " & Mid(GemLogLine, 14, 8) & " Dec: " & Mid(GemLogLine, 22, 9) & ")"
            Case Else
                ' The name is padded or cut to 20 characters, the width of the "PC Order" and
                ' "AstroLink Order" labels, so the coordinates line up.
                GeminiDestination = Microsoft.VisualBasic.Left(GemString & Space(20), 20) & "(RA: " & Mid(GemLogLine, 14, 8) & " Dec: " & Mid(GemLogLine, 22, 9) & ")"
        End Select
    End Function
End Class
