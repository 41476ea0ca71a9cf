''' <summary>
''' Lets the user rename one of four stored site slots. On load it reads the four names with the
''' :GM#, :GN#, :GO# and :GP# queries onto the radio buttons and selects the first. Each button's
''' CheckedChanged handler copies that button's name into the edit box. OK sets G_HcScript to "store
''' site N" for the checked slot, shows FormHcScript modally, and then sends the edited name with
''' the slot's :SM, :SN, :SO or :SP command.
''' </summary>
Public Class FormStoreSite
    Private Sub FormStoreSite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim s As String

        s = GeminiGetLx(":GM#")
        RadioSite1.Text = Trim(s)
        s = GeminiGetLx(":GN#")
        RadioSite2.Text = Trim(s)
        s = GeminiGetLx(":GO#")
        RadioSite3.Text = Trim(s)
        s = GeminiGetLx(":GP#")
        RadioSite4.Text = Trim(s)

        RadioSite1.Checked = True

        TextSiteName.Text = RadioSite1.Text

    End Sub

    Private Sub RadioSite1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioSite1.CheckedChanged
        TextSiteName.Text = RadioSite1.Text

    End Sub

    Private Sub RadioSite2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioSite2.CheckedChanged
        TextSiteName.Text = RadioSite2.Text
    End Sub

    Private Sub RadioSite3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioSite3.CheckedChanged
        TextSiteName.Text = RadioSite3.Text
    End Sub

    Private Sub RadioSite4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioSite4.CheckedChanged
        TextSiteName.Text = RadioSite4.Text
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click

        ' If no button is checked, NumSite stays 0, so the script reads "store site 0" and no
        ' Select Case branch sends a name.
        Dim NumSite As Integer = 0

        If RadioSite1.Checked = True Then
            NumSite = 1
        End If
        If RadioSite2.Checked = True Then
            NumSite = 2
        End If
        If RadioSite3.Checked = True Then
            NumSite = 3
        End If
        If RadioSite4.Checked = True Then
            NumSite = 4
        End If

        G_HcScript = "store site " & NumSite.ToString

        ' ShowDialog blocks until FormHcScript closes, so the name is sent only after the script
        ' step.
        FormHcScript.ShowDialog()

        Dim SiteName As String

        SiteName = Trim(TextSiteName.Text)

        ' A blank or whitespace-only name sends no set command.
        If SiteName <> "" Then
            Select Case NumSite
                Case 1
                    GeminiGetLxChar(":SM" & SiteName & "#")
                Case 2
                    GeminiGetLxChar(":SN" & SiteName & "#")
                Case 3
                    GeminiGetLxChar(":SO" & SiteName & "#")
                Case 4
                    GeminiGetLxChar(":SP" & SiteName & "#")
            End Select
        End If

        Close()

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Close()
    End Sub
End Class
