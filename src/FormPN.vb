Imports System.IO

''' <summary>
''' Lets the user pick a planetary nebula and sets the global target used by the goto.
''' </summary>
Public Class FormPN

    Private Coordinates As New ArrayList

    Private Sub FormPN_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveSetting("AstroGemini", "5.0", "PN", ComboBoxStarName.SelectedItem)
    End Sub

    Private Sub FormPN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim InputFile As StreamReader
        Dim InputLine As String

        ' PN.txt is opened from the current directory and its list must end with a line reading
        ' exactly "END".
        InputFile = New StreamReader("PN.txt")

        'Annullo la lista.
        ComboBoxStarName.Items.Clear()
        Coordinates.Clear()

        Do 'Continuo a leggere...
            InputLine = InputFile.ReadLine
            If InputLine = "END" Then
                Exit Do
            End If
            ComboBoxStarName.Items.Add(Trim(Strings.Left(InputLine, 15)))
            ' Coordinates stays index-aligned with the combo items; characters 1-15 hold the name,
            ' the rest the coordinates.
            Coordinates.Add(Mid(InputLine, 16))
        Loop 'Fine lettura della lista.
        InputFile.Close()

        ComboBoxStarName.SelectedItem = GetSetting("AstroGemini", "5.0", "PN", "0000-068")
        ' A saved name that the file no longer holds selects the first entry instead of none.
        If ComboBoxStarName.SelectedIndex < 0 AndAlso ComboBoxStarName.Items.Count > 0 Then ComboBoxStarName.SelectedIndex = 0
    End Sub

    Private Sub ButtonGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoTo.Click
        G_ObjectName = ComboBoxStarName.SelectedItem
        ' In the data part, characters 1-8 are right ascension and character 9 onward is
        ' declination.
        G_ObjectAr = Mid(Coordinates(ComboBoxStarName.SelectedIndex), 1, 8)
        G_ObjectDec = Mid(Coordinates(ComboBoxStarName.SelectedIndex), 9)
        G_NextAction = "goto object"
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

End Class
