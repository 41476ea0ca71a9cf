''' <summary>
''' Shows an animated window while the mount is busy and polls the mount on each timer tick. Each
''' tick moves a back-and-forth animation one frame and closes the form once the acknowledgement is
''' no longer "G". It also turns a pending "AbortSlew" setting into a ":Q#" stop command. It then
''' copies the position readouts into settings and FormGemini's status bar, and closes when the
''' operation named by G_NextAction reports it is done. Closing, by any path, clears the "Slewing"
''' setting and stops the timer.
''' </summary>
Public Class FormSlew

    ''' <summary>
    ''' Current frame index into ImageListSlew; AniSlewStep is +1 or -1 and gives the direction of
    ''' travel.
    ''' </summary>
    Dim AniSlew As Integer
    Dim AniSlewStep As Integer

    Private Sub FormSlew_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        SaveSetting("AstroLink", "AstroGemini", "Slewing", "0")
        TimerSlew.Enabled = False

    End Sub

    Private Sub FormSlew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AniSlew = 0
        AniSlewStep = 1
        TimerSlew.Enabled = True

    End Sub

    Private Sub TimerSlew_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSlew.Tick

        ' From 0 going up the frames run 1..7; reaching 8 turns back to 6 and down to 0; reaching
        ' -1 turns up to 1, so ImageListSlew needs images 0 to 7.
        AniSlew = AniSlew + AniSlewStep
        If AniSlew = 8 Then
            AniSlew = 6
            AniSlewStep = -1
        End If

        If AniSlew = -1 Then
            AniSlew = 1
            AniSlewStep = 1
        End If

        PictureBoxSlew.Image = ImageListSlew.Images(AniSlew)

        If GeminiAck() <> "G" Then 'si è fermato
            Me.Close()
        End If

        ' The flag is cleared before ":Q#" is written, so one request sends one stop.
        If GetSetting("AstroLink", "AstroGemini", "AbortSlew", "0") = "1" Then
            SaveSetting("AstroLink", "AstroGemini", "AbortSlew", "0")
            FormGemini.SerialPortGemini.Write(":Q#")
        End If

        'STATUS BAR
        Dim GeminiReply As String

        'Leggi AR
        GeminiReply = GeminiGetLx(":GR#")
        SaveSetting("AstroLink", "AstroGemini", "RightAscension", GeminiReply)
        FormGemini.StatusAr.Text = "RA: " & GeminiReply


        'Leggi Dec
        GeminiReply = GeminiGetLx(":GD#")
        SaveSetting("AstroLink", "AstroGemini", "Declination", GeminiReply)
        FormGemini.StatusDec.Text = "Dec: " & GeminiReply

        'Leggi Alt
        GeminiReply = GeminiGetLx(":GA#")
        SaveSetting("AstroLink", "AstroGemini", "Altitude", GeminiReply)
        FormGemini.StatusAlt.Text = "Alt: " & GeminiReply

        'Leggi Azm
        GeminiReply = GeminiGetLx(":GZ#")
        SaveSetting("AstroLink", "AstroGemini", "Azimuth", GeminiReply)
        FormGemini.StatusAzm.Text = "Azm: " & GeminiReply

        'Leggi ST
        GeminiReply = GeminiGetLx(":GS#")
        SaveSetting("AstroLink", "AstroGemini", "SideralTime", GeminiReply)
        FormGemini.StatusSideralTime.Text = "ST: " & GeminiReply

        'Leggi Side
        GeminiReply = GeminiGetLx(":Gm#")
        SaveSetting("AstroLink", "AstroGemini", "SideOfPier", GeminiReply)
        FormGemini.StatusPier.Text = "Pier: " & GeminiReply

        'Leggi HA
        GeminiReply = GeminiGetLx(":GH#")
        ' Unlike the readings above, the hour angle is shown but not saved to settings.
        FormGemini.StatusHourAngle.Text = "HA: " & GeminiReply

        'Leggi Status
        GeminiReply = GeminiGetLxChar(":h?#")
        ' GemStatus_Goto, tested below, is read after this call.
        GeminiGetStatus()


        ' Actions not listed here leave the window open until the acknowledgement check closes it.
        Select Case G_NextAction

            Case "park cwd", "park home", "park astrolink"

                GeminiReply = GeminiGetLxChar(":h?#")

                ' A reply of "2" means parking is still in progress; any other reply ends the
                ' wait.
                If GeminiReply = "2" Then  'Guarda se ha finito il PARK
                    'Non ha ancora finito.....
                Else
                    Me.Close()

                End If

            Case "goto object", "goto astrolink", "meridian flip"

                If GemStatus_Goto = True Then  'Guarda se ha finito il GOTO
                    'Non ha ancora finito....
                Else
                    Me.Close()

                End If

            Case "search meander"
                GeminiReply = GeminiGetLxChar(":Gv#")

                ' The search counts as running only while ":Gv#" answers "C".
                If GeminiReply <> "C" Then  'Guarda se ha finito la ricerca
                    Me.Close()
                End If
        End Select

    End Sub

    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click

        ' Sends the same stop command as the AbortSlew path, but directly from this form.
        FormGemini.SerialPortGemini.Write(":Q#")

    End Sub
End Class
