''' <summary>
''' Reads an alarm on/off flag and a time through the Gemini helpers on load and lets the user edit
''' them. On OK, it sends the time first and then the flag.
''' </summary>
Public Class FormAlarm
    Private Sub FormAlarm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CheckBoxAlarm.Checked = (GeminiGetNative(180, "") = "182")
        Dim ora As String = GeminiGetLx(":GE#")
        ' The reply is read as fixed-width hh:mm:ss, so "07:30:15" gives 7, 30 and 15. A short
        ' reply makes Val yield 0.
        UpDownHour.Value = Val(Mid(ora, 1, 2))
        UpDownMinute.Value = Val(Mid(ora, 4, 2))
        UpDownSecond.Value = Val(Mid(ora, 7, 2))

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Close()
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        ' Format pads each field, so 7:5:0 is sent as ":SE07:05:00#", the layout the load step
        ' parses.
        GeminiGetLxChar(":SE" & Format(UpDownHour.Value, "00") & ":" & Format(UpDownMinute.Value, "00") & ":" & Format(UpDownSecond.Value, "00") & "#")
        If (CheckBoxAlarm.Checked) Then
            GeminiSetNative(182, "")
        Else
            GeminiSetNative(181, "")
        End If
        Close()
    End Sub
End Class
