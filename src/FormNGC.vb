Imports System.Math
Imports System.IO
''' <summary>
''' Each combo item and its entry in Coordinates share the same index, which is how the Go To button
''' finds the coordinates.
''' </summary>
Public Class FormNGC
    Dim Coordinates As New ArrayList
    Private Sub FormNGC_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveSetting("AstroGemini", "5.0", "NGC", ComboBoxStarName.SelectedItem)
    End Sub
    Private Sub FormNGC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim InputFile As New StreamReader("NGC.txt")
        Dim InputLine As String
        ComboBoxStarName.Items.Clear()
        Coordinates.Clear()
        Do
            InputLine = InputFile.ReadLine
            ' Reading stops at end of file or at a line reading "END"; any lines after it are
            ' ignored.
            If InputLine Is Nothing OrElse InputLine = "END" Then Exit Do
            ' Columns 1-15 hold the name and everything from column 16 on holds the coordinates.
            ComboBoxStarName.Items.Add(Trim(Microsoft.VisualBasic.Left(InputLine, 15)))
            Coordinates.Add(Microsoft.VisualBasic.Mid(InputLine, 16))
        Loop
        InputFile.Close()
        ComboBoxStarName.SelectedItem = GetSetting("AstroGemini", "5.0", "NGC", "NGC1")
        ' A saved name that the file no longer holds selects the first entry instead of none.
        If ComboBoxStarName.SelectedIndex < 0 AndAlso ComboBoxStarName.Items.Count > 0 Then ComboBoxStarName.SelectedIndex = 0
    End Sub
    Private Sub ButtonGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoTo.Click
        G_ObjectName = ComboBoxStarName.SelectedItem
        ' The first 8 characters of the stored tail are the RA and the rest is the Dec.
        G_ObjectAr = Mid(Coordinates.Item(ComboBoxStarName.SelectedIndex), 1, 8)
        G_ObjectDec = Mid(Coordinates.Item(ComboBoxStarName.SelectedIndex), 9)
        ' Only this button sets G_NextAction; Cancel leaves it unchanged.
        G_NextAction = "goto object"
        Me.Close()
    End Sub
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub


End Class
