' Lists stars from a fixed-width text file and keeps the last chosen name in the registry between
' runs. Go To passes the chosen star's name and coordinate text to shared globals with a pending
' action, then closes.
Imports System.IO

Public Class FormBrightStars
    ''' <summary>
    ''' Filled in step with the combo items, so a combo index addresses the matching coordinate
    ''' text.
    ''' </summary>
    Private Coordinates As New ArrayList

    Private Sub FormBrightStars_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveSetting("AstroGemini", "5.0", "BrightStar", ComboBoxStarName.SelectedItem)
    End Sub

    Private Sub FormBrightStars_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim myFile As New StreamReader("BrightStars.txt")
        Dim currLine As String

        ComboBoxStarName.Items.Clear()
        Coordinates.Clear()
        Do
            currLine = myFile.ReadLine
            ' Reading stops at end of file or at a line that is exactly END, and anything after it
            ' is ignored.
            If currLine Is Nothing OrElse currLine = "END" Then Exit Do
            ' Columns 1–15 hold the trimmed name, and everything from column 16 on is the
            ' coordinate text.
            ComboBoxStarName.Items.Add(Trim(Microsoft.VisualBasic.Left(currLine, 15)))
            Coordinates.Add(Mid(currLine, 16))
        Loop
        myFile.Close()
        ComboBoxStarName.SelectedItem = GetSetting("AstroGemini", "5.0", "BrightStar", "Polaris")
        ' A saved name that the file no longer holds selects the first entry instead of none.
        If ComboBoxStarName.SelectedIndex < 0 AndAlso ComboBoxStarName.Items.Count > 0 Then ComboBoxStarName.SelectedIndex = 0
    End Sub

    Private Sub ButtonGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoTo.Click
        G_ObjectName = ComboBoxStarName.SelectedItem
        ' The first 8 characters become G_ObjectAr and the rest become G_ObjectDec, so
        ' "12:34:56+12:34:56" splits into "12:34:56" and "+12:34:56".
        G_ObjectAr = Mid(Coordinates(ComboBoxStarName.SelectedIndex), 1, 8)
        G_ObjectDec = Mid(Coordinates(ComboBoxStarName.SelectedIndex), 9)
        ' The form only records the target and this action string and sends nothing itself.
        G_NextAction = "goto object"
        Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Close()
    End Sub
End Class
