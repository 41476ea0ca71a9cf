''' <summary>
''' Loads the saved FindArea setting into the up-down control when the form opens; OK stores the
''' current value and passes it to GeminiGetLxChar, while Cancel closes without either step.
''' </summary>
Public Class FormMeander

    Private Sub FormMeander_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        UpDownFindArea.Value = Val(GetSetting("AstroGemini", "5.0", "FindArea", "5"))
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        SaveSetting("AstroGemini", "5.0", "FindArea", UpDownFindArea.Value.ToString())
        ' A value of 5, for example, builds the string :MF5#.
        GeminiGetLxChar(":MF" & UpDownFindArea.Value.ToString() & "#")
        Me.Close()
    End Sub

End Class
