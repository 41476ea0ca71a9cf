Public Class FormMessier

    Private BrightStars As New ArrayList()

    Private Sub FormBrightStars_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        SaveSetting("AstroGemini", "5.0", "Messier", CType(ComboBoxStarName.SelectedItem, String))
    End Sub
    Private Sub FormBrightStars_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rreader As New System.IO.StreamReader("M.txt")
        Dim strl As String
        ComboBoxStarName.Items.Clear()
        BrightStars.Clear()

        Do
            strl = rreader.ReadLine()
            ' Reading stops at end of file or at a line that is exactly "END".
            If strl Is Nothing OrElse (strl = "END") Then Exit Do
            ' Columns 1-15 hold the name, column 16 onward the coordinates; BrightStars must keep
            ' the same indexes as the combo items.
            ComboBoxStarName.Items.Add(Trim(Microsoft.VisualBasic.Left(strl, 15)))
            BrightStars.Add(Mid(strl, 16))
        Loop

        rreader.Close()
        ComboBoxStarName.SelectedItem = GetSetting("AstroGemini", "5.0", "Messier", "M1")
        ' A saved name that the file no longer holds selects the first entry instead of none.
        If ComboBoxStarName.SelectedIndex < 0 AndAlso ComboBoxStarName.Items.Count > 0 Then ComboBoxStarName.SelectedIndex = 0
    End Sub
    Private Sub ButtonGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoTo.Click
        G_ObjectName = CType(ComboBoxStarName.SelectedItem, String)
        ' First 8 characters of the coordinates are right ascension, the rest declination.
        G_ObjectAr = Mid(CType(BrightStars(ComboBoxStarName.SelectedIndex), String), 1, 8)
        G_ObjectDec = Mid(CType(BrightStars(ComboBoxStarName.SelectedIndex), String), 9)
        G_NextAction = "goto object"
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub
End Class
