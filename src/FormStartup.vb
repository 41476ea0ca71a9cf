''' <summary>
''' Sends cold start, warm start or warm restart commands to the mount from three buttons. A timer
''' started on load polls the mount with this form's own GeminiAck, which writes the ACK character
''' (code 6) and reads the reply up to "#". The form closes itself once that reply is no longer "b".
''' </summary>
Public Class FormStartup

    Private Function GeminiAck() As String

        FormGemini.SerialPortGemini.Write(ChrW(6))

        Try
            ' ReadTo returns the text before "#"; a timeout yields "TimeOut", which is not "b", so
            ' the timer then closes the form.
            GeminiAck = FormGemini.SerialPortGemini.ReadTo("#")
        Catch ex As TimeoutException
            GeminiAck = "TimeOut"
        End Try

        ' Leftover input is dropped so the next poll reads only its own reply.
        FormGemini.SerialPortGemini.DiscardInBuffer()

    End Function


    Private Sub ButtonColdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonColdStart.Click

        FormGemini.SerialPortGemini.Write("bC#")


    End Sub

    Private Sub ButtonWarmStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWarmStart.Click

        FormGemini.SerialPortGemini.Write("bW#")

    End Sub

    Private Sub ButtonWarmRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWarmRestart.Click

        FormGemini.SerialPortGemini.Write("bR#")


    End Sub

    Private Sub FormStartup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TimerCheckStatus.Enabled = True

    End Sub

    Private Sub TimerCheckStatus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheckStatus.Tick

        If GeminiAck() <> "b" Then
            TimerCheckStatus.Enabled = False
            Me.Close()
        End If


    End Sub
End Class
