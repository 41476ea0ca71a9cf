Imports System.IO
Imports System.Reflection

Public Class SiteTests
    Implements IClassFixture(Of StandIn)

    Public Sub New()
        Connect()
    End Sub

    ''' <summary>Answers the next showing of a file dialog (Mono's) with the given file.</summary>
    Private Shared Sub ChooseFile(ByVal dialog As FileDialog, ByVal fileName As String)
        ' The timer polls every 100 ms because the dialog only exists once the menu click has
        ' shown it modally. ChooseFile must therefore be called before that click.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' The dialog's form is read from a private field. Until it is
                                   ' visible the tick does nothing.
                                   Dim form As Form = CType(GetType(CommonDialog).GetField("form", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), Form)
                                   If form Is Nothing OrElse Not form.Visible Then Exit Sub
                                   ' The timer stops first, so each call answers exactly one
                                   ' dialog.
                                   timer.Stop()
                                   CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), ComboBox).Text = fileName
                                   ' Invokes the dialog's private handler as a click on its open
                                   ' or save button, with the file name already typed in.
                                   GetType(FileDialog).GetMethod("OnClickOpenSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dialog, New Object() {Nothing, EventArgs.Empty})
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Seconds are left out of the text. For example, 45°45′ N, 9°15′ E at 120 m gives "45 45N 9
    ''' 15E 120".
    ''' </summary>
    Private Shared Function Shown(ByVal site As FormSite) As String
        Return site.UpDownLatDeg.Value & " " & site.UpDownLatMin.Value & If(site.RadioButtonN.Checked, "N ", "S ") &
               site.UpDownLonDeg.Value & " " & site.UpDownLonMin.Value & If(site.RadioButtonE.Checked, "E ", "W ") & site.UpDownElevation.Value
    End Function

    ''' <summary>
    ''' Builds a one-point KML placemark with each tag on its own line. Its coordinates are
    ''' longitude, latitude and an optional altitude.
    ''' </summary>
    Private Shared Function Placemark(ByVal name As String, ByVal coordinates As String) As String
        Return "<Placemark>" & vbLf & "<name>" & name & "</name>" & vbLf & "<Point>" & vbLf & "<coordinates>" & coordinates & "</coordinates>" & vbLf & "</Point>" & vbLf & "</Placemark>"
    End Function

    ' Job 24: a typed site saves to .kml and loads back; two placemarks ask which, none gives a
    ' message; closing online sends the site to the controller.
    <Fact>
    Public Sub SiteSavesLoadsAndIsSentOnClose()
        ' Uses a fresh name that does not exist yet, whereas GetTempFileName creates an empty
        ' file.
        Dim kml As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".kml")
        Dim two As String = Path.GetTempFileName()
        File.WriteAllText(two, "<kml>" & vbLf & Placemark("Uno", "7.5,44.25,300") & vbLf & Placemark("Due", "-3.75,40.5,650") & vbLf & "</kml>")
        Dim none As String = Path.GetTempFileName()
        File.WriteAllText(none, "<kml>" & vbLf & "<Document>" & vbLf & "</Document>" & vbLf & "</kml>")
        ' A path, whose coordinates take several lines, is no site; a point may have no altitude.
        Dim odd As String = Path.GetTempFileName()
        File.WriteAllText(odd, "<kml>" & vbLf & "<Placemark>" & vbLf & "<name>Percorso</name>" & vbLf & "<LineString>" & vbLf & "<coordinates>" & vbLf &
                          "9.1,45.4,0 9.2,45.5,0" & vbLf & "</coordinates>" & vbLf & "</LineString>" & vbLf & "</Placemark>" & vbLf &
                          Placemark("Uno", "7.5,44.25,300") & vbLf & Placemark("Campo", "-3.75,40.5") & vbLf & "</kml>")
        Dim listed As New List(Of String)
        ' Records the names the list offers, then picks the second one.
        Dim pickSecond As Func(Of Form, String) = Function(l)
                                                      Dim list As FormSiteList = CType(l, FormSiteList)
                                                      listed.Add(String.Join(",", list.ComboBoxSites.Items.Cast(Of String)))
                                                      list.ComboBoxSites.SelectedIndex = 1
                                                      list.ButtonOk.PerformClick()
                                                      Return ""
                                                  End Function
        Dim seen As New List(Of String)
        Dim messages As List(Of String) = Nothing
        WhenShown("FormSite", Function(f)
                                  Dim site As FormSite = CType(f, FormSite)
                                  site.UpDownLatDeg.Value = 45 : site.UpDownLatMin.Value = 45 : site.UpDownLatSec.Value = 0 : site.RadioButtonN.Checked = True
                                  site.UpDownLonDeg.Value = 9 : site.UpDownLonMin.Value = 15 : site.UpDownLonSec.Value = 0 : site.RadioButtonE.Checked = True
                                  site.UpDownElevation.Value = 120
                                  ChooseFile(site.SaveFileSite, kml)
                                  site.MenuSaveSite.PerformClick()
                                  ' The latitude is changed so that the load which follows must
                                  ' bring back 45 for the first recorded site.
                                  site.UpDownLatDeg.Value = 10
                                  ChooseFile(site.OpenFileSite, kml)
                                  site.MenuLoadSite.PerformClick()
                                  seen.Add(Shown(site))
                                  ChooseFile(site.OpenFileSite, two)
                                  ' Armed before the load because the site list opens modally.
                                  WhenShown("FormSiteList", pickSecond)
                                  site.MenuLoadSite.PerformClick()
                                  seen.Add(Shown(site))
                                  ChooseFile(site.OpenFileSite, odd)
                                  WhenShown("FormSiteList", pickSecond)
                                  site.MenuLoadSite.PerformClick()
                                  seen.Add(Shown(site))
                                  ChooseFile(site.OpenFileSite, none)
                                  ' The file with no placemark is expected to raise a single
                                  ' message, answered with OK.
                                  messages = Answer(DialogResult.OK)
                                  site.MenuLoadSite.PerformClick()
                                  ' Reloads the saved file so the dialog closes on the typed site.
                                  ChooseFile(site.OpenFileSite, kml)
                                  site.MenuLoadSite.PerformClick()
                                  site.ButtonOk.PerformClick()
                                  Return ""
                              End Function)
        Main.MenuGeo.PerformClick()
        ' "Due" is at -3.75,40.5,650, which gives 3°45′ W and 40°30′ N at 650. "Campo" has no
        ' altitude and reads 0.
        Assert.Equal({"45 45N 9 15E 120", "40 30N 3 45W 650", "40 30N 3 45W 0"}, seen.ToArray())
        ' The multi-line path in the third file is not offered; only "Uno" and "Campo" are.
        Assert.Equal({"Uno,Due", "Uno,Campo"}, listed.ToArray())
        Assert.Equal({"Operazione annullata.|Questo file non contiene delle coordinate."}, messages.ToArray())
        ' The latitude is stored as decimal degrees: 45 + 45/60 = 45.75.
        Assert.Equal("45.75", GetSetting("AstroGemini", "5.0", "Latitude", ""))
        NextPoll()
        NextPoll()
        Assert.Equal("+45*45", GeminiGetLx(":Gt#"))
        ' The east longitude of 9°15′ is read back with a minus sign.
        Assert.Equal("-009*15", GeminiGetLx(":Gg#"))
    End Sub

    ' Job 24: minutes that round to 60 carry into the degrees, both when the site is stored in a
    ' memory and when the closed dialog has it sent.
    <Fact>
    Public Sub MinutesThatRoundToSixtyCarryIntoTheDegrees()
        ' Only the commands received after this point are checked.
        Dim mark As Integer = StandIn.Received().Length
        WhenShown("FormSite", Function(f)
                                  Dim site As FormSite = CType(f, FormSite)
                                  ' 59′45″ is 59.75′, which rounds to 60′ and so becomes 46°00′ N.
                                  ' In the same way 9°59′45″ E becomes 10°00′.
                                  site.UpDownLatDeg.Value = 45 : site.UpDownLatMin.Value = 59 : site.UpDownLatSec.Value = 45 : site.RadioButtonN.Checked = True
                                  site.UpDownLonDeg.Value = 9 : site.UpDownLonMin.Value = 59 : site.UpDownLonSec.Value = 45 : site.RadioButtonE.Checked = True
                                  ' The message box and the store dialog are both answered before
                                  ' the store menu is clicked, and the store dialog is cancelled.
                                  Answer(DialogResult.OK)
                                  WhenShown("FormStoreSite", Function(s)
                                                                 CType(s, FormStoreSite).ButtonCancel.PerformClick()
                                                                 Return ""
                                                             End Function)
                                  site.MenuStoreSite.PerformClick()
                                  site.ButtonOk.PerformClick()
                                  Return ""
                              End Function)
        Main.MenuGeo.PerformClick()
        NextPoll()
        NextPoll()
        ' The trace is split into lines, and only the :St and :Sg commands are kept.
        Dim sent() As String = StandIn.Received().Substring(mark).Replace(vbCr, "").Split(vbLf(0)).Where(Function(l) l.StartsWith(":St") OrElse l.StartsWith(":Sg")).ToArray()
        ' Two pairs are expected, each :Sg followed by :St, both with the carried values.
        Assert.Equal({":Sg-010*00", ":St+46*00", ":Sg-010*00", ":St+46*00"}, sent)
    End Sub

    ' Job 24: store into a memory with a name, recall it later, and import from the controller.
    <Fact>
    Public Sub MemoriesStoreRecallAndImport()
        Dim names As New List(Of String)
        Dim seen As New List(Of String)
        WhenShown("FormSite", Function(f)
                                  Dim site As FormSite = CType(f, FormSite)
                                  site.UpDownLatDeg.Value = 41 : site.UpDownLatMin.Value = 54 : site.UpDownLatSec.Value = 0 : site.RadioButtonN.Checked = True
                                  site.UpDownLonDeg.Value = 12 : site.UpDownLonMin.Value = 30 : site.UpDownLonSec.Value = 0 : site.RadioButtonE.Checked = True
                                  Answer(DialogResult.OK)
                                  WhenShown("FormStoreSite", Function(s)
                                                                 Dim store As FormStoreSite = CType(s, FormStoreSite)
                                                                 ' Stores the site into memory 2 under the name
                                                                 ' "Roma".
                                                                 store.RadioSite2.Checked = True
                                                                 store.TextSiteName.Text = "Roma"
                                                                 store.ButtonOk.PerformClick()
                                                                 Return ""
                                                             End Function)
                                  site.MenuStoreSite.PerformClick()
                                  ' The recall menu item for memory 2 now shows the stored name.
                                  names.Add(site.MenuRecallSite2.Text)
                                  ' The controller's site is changed directly, so that Upload
                                  ' brings in values that differ from the typed ones. The positive
                                  ' longitude +020 is shown as 20 W.
                                  GeminiGetLxChar(":St+10*00#")
                                  GeminiGetLxChar(":Sg+020*00#")
                                  ' The upload's confirmation box is answered with Yes.
                                  Answer(DialogResult.Yes)
                                  site.MenuUpload.PerformClick()
                                  seen.Add(Shown(site))
                                  Answer(DialogResult.OK)
                                  ' Recalling memory 2 restores 41°54′ N, 12°30′ E, with elevation
                                  ' 0.
                                  site.MenuRecallSite2.PerformClick()
                                  seen.Add(Shown(site))
                                  ' Cancel closes the dialog, yet the controller is still expected
                                  ' to report the recalled latitude afterwards.
                                  site.ButtonCancel.PerformClick()
                                  Return ""
                              End Function)
        Main.MenuGeo.PerformClick()
        Assert.Equal("Roma", names(0))
        Assert.Equal({"10 0N 20 0W 0", "41 54N 12 30E 0"}, seen.ToArray())
        Assert.Equal("+41*54", GeminiGetLx(":Gt#"))
        ' The stored name reached the controller as :SNRoma.
        Assert.Contains(":SNRoma", StandIn.Received())
    End Sub

End Class
