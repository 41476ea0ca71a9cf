''' <summary>
''' Lets the user choose an entry read from IC.txt and publishes its name and coordinates through
''' the shared G_ globals. Load fills the combo box and the Coordinates list in step, so one index
''' addresses both. The last choice is saved on every close and restored on load.
''' </summary>
Public Class FormIC
    Dim Coordinates As New ArrayList

    Private Sub FormIC_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        SaveSetting("AstroGemini", "5.0", "IC", CStr(ComboBoxStarName.SelectedItem))
    End Sub

    Private Sub FormIC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim InputFile As New IO.StreamReader("IC.txt")
        Dim InputLine As String
        ComboBoxStarName.Items.Clear()
        Coordinates.Clear()

        Do
            InputLine = InputFile.ReadLine
            ' A line reading END stops the list early, so text after it is never loaded.
            If InputLine Is Nothing OrElse InputLine = "END" Then Exit Do
            ComboBoxStarName.Items.Add(Trim(Strings.Left(InputLine, 15)))
            Coordinates.Add(Mid(InputLine, 16))
        Loop
        InputFile.Close()
        ComboBoxStarName.SelectedItem = GetSetting("AstroGemini", "5.0", "IC", "IC1")
        ' A saved name that the file no longer holds selects the first entry instead of none.
        If ComboBoxStarName.SelectedIndex < 0 AndAlso ComboBoxStarName.Items.Count > 0 Then ComboBoxStarName.SelectedIndex = 0
    End Sub
    Private Sub ButtonGoTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGoTo.Click
        G_ObjectName = CType(ComboBoxStarName.SelectedItem, String)
        ' Characters 1 to 8 of the coordinate text become G_ObjectAr, and the rest, from character
        ' 9, becomes G_ObjectDec.
        G_ObjectAr = Mid(CType(Coordinates(ComboBoxStarName.SelectedIndex), String), 1, 8)
        G_ObjectDec = Mid(CType(Coordinates(ComboBoxStarName.SelectedIndex), String), 9)
        G_NextAction = "goto object"
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub
End Class
