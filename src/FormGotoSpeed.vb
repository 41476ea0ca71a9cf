Option Strict On
Option Explicit On

Public Class FormGotoSpeed

#Region " Finestra "

    Private Sub FormGotoSpeed_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Val takes the leading number of parameter 140's reply; the control accepts only 20 to
        ' 2000, its designer Minimum and Maximum, so a reply outside them shows the nearer one.
        UpDownSpeed.Value = Math.Min(Math.Max(CDec(Val(GeminiGetNative(140, ""))), UpDownSpeed.Minimum), UpDownSpeed.Maximum)

    End Sub
    '
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        '
        Me.Close()
        '
    End Sub
    '
    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click

        GeminiSetNative(140, UpDownSpeed.Value.ToString)
        Me.Close()

    End Sub

#End Region

End Class
