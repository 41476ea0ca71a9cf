' Loads a list of double stars from WDS.txt into the combo box and, on GoTo, copies the chosen
' star's name and coordinate text into the shared G_Object fields before closing. The chosen name
' is stored in the AstroGemini settings on close and reselected on the next load.
Imports System.IO
''' <summary>
''' Combo items and Coordinates are filled in step, so one index serves both.
''' </summary>
Public Class FormWDS
    Dim Coordinates As New ArrayList

    Private Sub FormWDS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveSetting("AstroGemini", "5.0", "WDS", CStr(ComboBoxStarName.SelectedItem))
    End Sub

    Private Sub FormWDS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DataRecord As String
        Dim InStream As StreamReader

        InStream = New StreamReader("WDS.txt")
        ComboBoxStarName.Items.Clear()
        Coordinates.Clear()
        Do
            DataRecord = InStream.ReadLine
            ' A Nothing result ends the read at end of file, and a line that is exactly "END"
            ' stops it early, so any lines after that marker are ignored.
            If DataRecord Is Nothing OrElse DataRecord = "END" Then
                Exit Do
            End If
            ComboBoxStarName.Items.Add(Trim(Microsoft.VisualBasic.Left(DataRecord, 15)))
            ' Columns 1–15 hold the padded name and everything from column 16 is the coordinate
            ' text, so a record shorter than 16 characters adds an empty coordinate entry.
            Coordinates.Add(Mid(DataRecord, 16))
        Loop
        InStream.Close()
        ComboBoxStarName.SelectedItem = GetSetting("AstroGemini", "5.0", "WDS", "00000+3852")
        ' A saved name that the file no longer holds selects the first entry instead of none.
        If ComboBoxStarName.SelectedIndex < 0 AndAlso ComboBoxStarName.Items.Count > 0 Then ComboBoxStarName.SelectedIndex = 0
    End Sub

    Private Sub ButtonGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoTo.Click
        If ComboBoxStarName.SelectedIndex < 0 Then
            Exit Sub
        End If
        G_ObjectName = ComboBoxStarName.SelectedItem
        ' The first 8 characters of the coordinate text become right ascension and the untrimmed
        ' remainder becomes declination.
        G_ObjectAr = Mid(Coordinates.Item(ComboBoxStarName.SelectedIndex), 1, 8)
        G_ObjectDec = Mid(Coordinates.Item(ComboBoxStarName.SelectedIndex), 9)
        G_NextAction = "goto object"
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

End Class
