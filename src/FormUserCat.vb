Public Class FormUserCat

    Private Ar As New ArrayList
    Private Dec As New ArrayList

    Private Sub FormUserCat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim s As String

        ' :Os# restarts the listing and each :Or# returns the next entry or END. This first read
        ' only tests for an empty catalogue. A read that times out ends the listing as END does.
        FormGemini.SerialPortGemini.Write(":Os#")
        s = GeminiGetLx(":Or#")
        If s <> "END" And s <> "TimeOut" Then
            ComboBoxStarName.Items.Clear()
            Ar.Clear()
            Dec.Clear()

            ' Restarted so that the entry used up by the test is listed too.
            FormGemini.SerialPortGemini.Write(":Os#")
            Do
                s = GeminiGetLx(":Or#")
                If s = "END" Or s = "TimeOut" Then Exit Do

                Dim Item() As String
                Item = Split(s, ",")

                ' Ar and Dec stay parallel to the unsorted combo items, so the indices match.
                ComboBoxStarName.Items.Add(Item(0))
                Ar.Add(Item(1))
                Dec.Add(Item(2))
            Loop

            ComboBoxStarName.SelectedIndex = 0

        Else
            MsgBox("Il catalogo utente è vuoto.", MsgBoxStyle.Critical, "Operazione annullata.")
            Close()
        End If


    End Sub

    Private Sub ButtonGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoTo.Click

        G_ObjectName = CType(ComboBoxStarName.SelectedItem, String)
        G_ObjectAr = CStr(Ar(ComboBoxStarName.SelectedIndex))
        G_ObjectDec = CStr(Dec(ComboBoxStarName.SelectedIndex))

        G_NextAction = "goto object"

        Close()

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Close()
    End Sub
End Class
