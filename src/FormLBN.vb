Public Class FormLBN
    Dim BrightStars As New ArrayList

    Private Sub FormBrightStars_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        SaveSetting("AstroGemini", "5.0", "LBN", CStr(ComboBoxStarName.SelectedItem))
    End Sub

    Private Sub FormBrightStars_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim File As New IO.StreamReader("LBN.txt")
        Dim S1 As String
        Dim R1 As String
        ComboBoxStarName.Items.Clear()
        BrightStars.Clear()

        ' Stops at end of file or at a line that is exactly END.
        Do
            R1 = File.ReadLine
            If R1 Is Nothing OrElse R1 = "END" Then Exit Do
            ' Columns 1-15 hold the name, trimmed so the saved setting matches it.
            S1 = Trim(Strings.Left(R1, 15))
            ComboBoxStarName.Items.Add(S1)
            ' Kept at the same index as its name, which SelectedIndex relies on.
            BrightStars.Add(Mid(R1, 16))
        Loop
        File.Close()
        ComboBoxStarName.SelectedItem = GetSetting("AstroGemini", "5.0", "LBN", "LBN1")
        ' A saved name that the file no longer holds selects the first entry instead of none.
        If ComboBoxStarName.SelectedIndex < 0 AndAlso ComboBoxStarName.Items.Count > 0 Then ComboBoxStarName.SelectedIndex = 0
    End Sub
    Private Sub ButtonGoTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGoTo.Click
        G_ObjectName = CType(ComboBoxStarName.SelectedItem, String)
        ' Characters 1-8 are RA and the rest Dec, i.e. line columns 16-23 and 24 onward.
        G_ObjectAr = Mid(CType(BrightStars(ComboBoxStarName.SelectedIndex), String), 1, 8)
        G_ObjectDec = Mid(CType(BrightStars(ComboBoxStarName.SelectedIndex), String), 9)
        G_NextAction = "goto object"
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub
End Class
