Imports System.IO

Public Class GotoTests
    Implements IClassFixture(Of StandIn)

    Public Sub New()
        Connect()
    End Sub

    ''' <summary>
    ''' Arms a one-shot watcher for the catalogue form and returns its result list at once. The list
    ''' is filled only when the form shows, so Pick has to come before the menu click that opens the
    ''' form and blocks until it closes. The watcher selects `name`, unless it is empty, and then
    ''' presses `buttonName`.
    ''' </summary>
    Private Shared Function Pick(ByVal formName As String, ByVal name As String, ByVal buttonName As String) As List(Of String)
        Return WhenShown(formName, Function(f)
                                       Dim combo As ComboBox = CType(f.Controls.Find("ComboBoxStarName", True)(0), ComboBox)
                                       ' The text is captured before any change, so it reports the
                                       ' entry the form opened on and the size of its list, e.g.
                                       ' "M81 of 110".
                                       Dim shown As String = CStr(combo.SelectedItem) & " of " & combo.Items.Count
                                       If name <> "" Then combo.SelectedItem = name
                                       CType(f.Controls.Find(buttonName, True)(0), Button).PerformClick()
                                       Return shown
                                   End Function)
    End Function

    ' Job 17: Go To queues the goto; the slew dialog follows it to the object; the pick is kept.
    <Fact>
    Public Sub CatalogueGotoEndsAtTheObject()
        ' The M81 row of M.txt gives the expected values. Characters 16 to 23 are compared with
        ' the :GR# reply, and the rest of the row with the :GD# reply.
        Dim line As String = File.ReadAllLines("M.txt").First(Function(l) l.StartsWith("M81 "))
        ' Registered first so that the slew dialog is caught whenever it appears. Its list reaches
        ' one item when the dialog shows.
        Dim slew As List(Of String) = WhenShown("FormSlew", Function(f) "shown")
        Pick("FormMessier", "M81", "ButtonGoTo")
        Main.MenuMessier.PerformClick()
        ' Waits up to 30 s for the slew dialog to have appeared and then closed again.
        Assert.True(Pump(Function() slew.Count = 1 AndAlso Not IsOpen("FormSlew"), 30))
        Assert.Equal(Mid(line, 16, 8), GeminiGetLx(":GR#"))
        Assert.Equal(Mid(line, 24), GeminiGetLx(":GD#"))
        ' The bit of weight 8 in the native 99 reply must be clear.
        Assert.Equal(0, Val(GeminiGetNative(99)) And 8)
        Main.SerialPortGemini.Write(":OS#")
        Dim log As New List(Of String)
        Do
            log.Add(GeminiGetLx(":OR#"))
        Loop Until log.Last() = "END"
        ' One log line, from its 13th character on, must be "G", then the catalogue coordinates,
        ' then the name.
        Assert.Contains(log, Function(l) Mid(l, 13) = "G" & Mid(line, 16) & "M81")
        ' Reopening with an empty name and Cancel leaves the selection untouched, so the form
        ' shows which entry it kept.
        Dim again As List(Of String) = Pick("FormMessier", "", "ButtonCancel")
        Main.MenuMessier.PerformClick()
        Assert.Equal("M81 of 110", again(0))
    End Sub

    ' Job 17, its error path: an object below the horizon gives the message and no slew.
    <Fact>
    Public Sub ObjectBelowTheHorizonGivesAMessage()
        ' The message box is answered with OK, and its "caption|text" is recorded.
        Dim box As List(Of String) = Answer(DialogResult.OK)
        Pick("FormBrightStars", "Acrux", "ButtonGoTo")
        Main.MenuBrightStars.PerformClick()
        Assert.True(Pump(Function() box.Count = 1, 10))
        Assert.Equal("Impossibile puntare Acrux.|L'oggetto indicato si trova sotto all'orizzonte.", box(0))
        Assert.NotEqual("S", GeminiGetLxChar(":Gv#"))
    End Sub

    ' Job 17: every catalogue form reads its file and opens on its default entry.
    <Fact>
    Public Sub EveryCatalogueOpensOnItsDefault()
        ' Each menu item maps to three strings: the form's type name, its setting key and the
        ' entry it must open on.
        Dim forms As New Dictionary(Of ToolStripMenuItem, String()) From {
            {Main.MenuBrightStars, {"FormBrightStars", "BrightStar", "Polaris"}}, {Main.MenuMessier, {"FormMessier", "Messier", "M1"}},
            {Main.MenuNGC, {"FormNGC", "NGC", "NGC1"}}, {Main.MenuIC, {"FormIC", "IC", "IC1"}},
            {Main.MenuSh2, {"FormSh2", "Sh2", "Sh2-001"}}, {Main.MenuLBN, {"FormLBN", "LBN", "LBN1"}},
            {Main.MenuLDN, {"FormLDN", "LDN", "LDN2"}}, {Main.MenuPN, {"FormPN", "PN", "0000-068"}},
            {Main.MenuWDS, {"FormWDS", "WDS", "00000+3852"}}, {Main.MenuSAO, {"FormSAO", "SAO", "SAO000106"}}}
        For Each entry As KeyValuePair(Of ToolStripMenuItem, String()) In forms
            Try
                ' DeleteSetting throws ArgumentException when nothing is stored, so a catalogue
                ' that was never used passes here too.
                DeleteSetting("AstroGemini", "5.0", entry.Value(1))
            Catch ex As ArgumentException
            End Try
            Dim shown As List(Of String) = Pick(entry.Value(0), "", "ButtonCancel")
            entry.Key.PerformClick()
            ' The file name comes from the form name without "Form": "FormNGC" gives NGC.txt and
            ' "FormMessier" gives M.txt. The list is expected to hold one item fewer than the file
            ' has lines.
            Dim count As Integer = File.ReadAllLines(Mid(entry.Value(0), 5).Replace("Messier", "M") & ".txt").Length - 1
            Assert.Equal(entry.Value(2) & " of " & count, shown(0))
        Next
        ' A saved name that the file no longer holds: the first entry is selected, Go To takes it
        ' (the goto itself is not started) and closing keeps it.
        SaveSetting("AstroGemini", "5.0", "BrightStar", "Nessuna")
        Dim first As String = File.ReadAllLines("BrightStars.txt")(0)
        Dim picked As List(Of String) = WhenShown("FormBrightStars", Function(f)
                                                                       CType(f, FormBrightStars).ButtonGoTo.PerformClick()
                                                                       ' G_NextAction is cleared straight after Go To, and
                                                                       ' only then are the name and coordinates that Go To
                                                                       ' set read.
                                                                       G_NextAction = ""
                                                                       Return G_ObjectName & " " & G_ObjectAr
                                                                   End Function)
        Main.MenuBrightStars.PerformClick()
        ' The expected value is the first row's name, trimmed from its first 15 characters, then
        ' the 8 characters from the 16th.
        Assert.Equal(Trim(Strings.Left(first, 15)) & " " & Mid(first, 16, 8), picked(0))
        ' The unknown saved name "Nessuna" has been replaced by the first entry's name.
        Assert.Equal(Trim(Strings.Left(first, 15)), GetSetting("AstroGemini", "5.0", "BrightStar", ""))
    End Sub

End Class
