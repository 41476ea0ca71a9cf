''' <summary>
''' Edits native parameter 200. On load its reply is parsed with Val into the up-down control. OK
''' writes the control's value back and closes, and Cancel closes without writing.
''' </summary>
Public Class FormTvc
    Private Sub FormTvc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        UpDownTvc.Value = Val(GeminiGetNative(200, ""))

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Close()
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        GeminiSetNative(200, UpDownTvc.Value.ToString)
        Close()

    End Sub
End Class
