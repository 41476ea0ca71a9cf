' Fills a combo box with object names read from Sh2.txt and, on GoTo, passes the chosen name and
' its coordinates to the shared G_ variables. It then sets G_NextAction to "goto object" and
' closes. The selected name is saved under the "Sh2" key whenever the form closes and restored on
' the next load.
Imports System.IO

Public Class FormSh2

    ''' <summary>
    ''' Coordinates holds one entry per combo item at the same index, because both are cleared and
    ''' filled together in Load.
    ''' </summary>
    Private Coordinates As New ArrayList

    Private Sub FormSh2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This runs on every close, whether by GoTo, Cancel or the window's close box.
        SaveSetting("AstroGemini", "5.0", "Sh2", CType(ComboBoxStarName.SelectedItem, String))
    End Sub

    Private Sub FormSh2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim f As StreamReader
        Dim line As String

        ' Each line holds a name in its first 15 characters and coordinates from character 16. A
        ' line reading exactly "END" ends the list.
        f = New StreamReader("Sh2.txt")
        ComboBoxStarName.Items.Clear()
        Coordinates.Clear()
        Do
            line = f.ReadLine()
            If line = "END" Then Exit Do
            ComboBoxStarName.Items.Add(Trim(Strings.Left(line, 15)))
            Coordinates.Add(Mid$(line, 16))
        Loop
        f.Close()

        ComboBoxStarName.SelectedItem = GetSetting("AstroGemini", "5.0", "Sh2", "Sh2-001")
        ' A saved name that the file no longer holds selects the first entry instead of none.
        If ComboBoxStarName.SelectedIndex < 0 AndAlso ComboBoxStarName.Items.Count > 0 Then ComboBoxStarName.SelectedIndex = 0
    End Sub

    Private Sub ButtonGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoTo.Click
        G_ObjectName = CType(ComboBoxStarName.SelectedItem, String)
        ' The first 8 characters of the coordinate text are taken as right ascension and the rest
        ' as declination. In the file these are columns 16 to 23 and 24 onward.
        G_ObjectAr = Mid$(CType(Coordinates(ComboBoxStarName.SelectedIndex), String), 1, 8)
        G_ObjectDec = Mid$(CType(Coordinates(ComboBoxStarName.SelectedIndex), String), 9)

        G_NextAction = "goto object"
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

End Class
