''' <summary>
''' Lists objects read from M.txt in a combo box and, on Go To, copies the chosen name and
''' coordinates into the shared G_ variables and sets G_NextAction before closing. Load fills the
''' combo items and Coordinates in step and reselects the last saved name, and every close saves the
''' current selection.
''' </summary>
Public Class FormMessier

    Private Coordinates As New ArrayList()

    Private Sub FormMessier_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Runs after both Go To and Cancel, since each of them closes the form.
        SaveSetting("AstroGemini", "5.0", "Messier", CType(ComboBoxStarName.SelectedItem, String))
    End Sub
    Private Sub FormMessier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim InputFile As New System.IO.StreamReader("M.txt")
        Dim InputLine As String
        ComboBoxStarName.Items.Clear()
        Coordinates.Clear()

        Do
            InputLine = InputFile.ReadLine()
            If InputLine Is Nothing OrElse (InputLine = "END") Then Exit Do
            ' Columns 1-15 hold the name, column 16 onward the coordinates; Coordinates must keep
            ' the same indexes as the combo items.
            ComboBoxStarName.Items.Add(Trim(Microsoft.VisualBasic.Left(InputLine, 15)))
            Coordinates.Add(Mid(InputLine, 16))
        Loop

        InputFile.Close()
        ComboBoxStarName.SelectedItem = GetSetting("AstroGemini", "5.0", "Messier", "M1")
        ' A saved name that the file no longer holds selects the first entry instead of none.
        If ComboBoxStarName.SelectedIndex < 0 AndAlso ComboBoxStarName.Items.Count > 0 Then ComboBoxStarName.SelectedIndex = 0
    End Sub
    Private Sub ButtonGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoTo.Click
        G_ObjectName = CType(ComboBoxStarName.SelectedItem, String)
        ' Coordinate text starts at file column 16, so its first eight characters (file columns 16
        ' to 23) become G_ObjectAr and the rest, from file column 24, becomes G_ObjectDec.
        G_ObjectAr = Mid(CType(Coordinates(ComboBoxStarName.SelectedIndex), String), 1, 8)
        G_ObjectDec = Mid(CType(Coordinates(ComboBoxStarName.SelectedIndex), String), 9)
        G_NextAction = "goto object"
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub
End Class
