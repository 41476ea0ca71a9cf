Imports System.IO

Public Class DataTests
    Implements IClassFixture(Of StandIn)

    ''' <summary>
    ''' Runs before each test, since xUnit builds a new instance per test, so every transfer starts
    ''' with a connection.
    ''' </summary>
    Public Sub New()
        Connect()
    End Sub

    ''' <summary>Runs one file transfer of FormSaveLoad, as the File menu does after its file dialog.</summary>
    Private Shared Sub Transfer(ByVal action As String, ByVal fileName As String)
        ' The status timer is stopped while ShowDialog blocks and restarted when it returns, so no
        ' poll runs during the transfer.
        Main.TimerCheckStatus.Enabled = False
        ' File name and action are set before ShowDialog because they are all the dialog is given.
        G_FileName = fileName
        G_FileAction = action
        AstroGemini.My.MyProject.Forms.FormSaveLoad.ShowDialog()
        Main.TimerCheckStatus.Enabled = True
    End Sub

    ' Job 22: training completes, the table saves to a .pec file, and loads back after a clear.
    <Fact>
    Public Sub PecTrainingSaveClearAndLoad()
        ' The first file receives the trained table, and the second receives the same table saved
        ' again after clear and load.
        Dim first As String = Path.GetTempFileName()
        Dim second As String = Path.GetTempFileName()
        Dim box As List(Of String) = Answer(DialogResult.OK)
        ' With no PEC data yet, Save PEC gives a refusal instead of a file.
        Main.MenuSavePec.PerformClick()
        Assert.Equal("Operazione annullata.|Sul Gemini non sono presenti dati PEC da salvare su file.", box(0))
        Main.ButtonStartTraining.PerformClick()
        ' The training LED turns red while training runs, then both training and data LEDs turn
        ' green when it is done.
        Assert.True(Pump(Function() Led(Main.PictureBoxPecTraining) = "Red", 10))
        Assert.True(Pump(Function() Led(Main.PictureBoxPecTraining) = "Green" AndAlso Led(Main.PictureBoxPecData) = "Green", 20))
        Transfer("SavePec", first)
        Dim lines() As String = File.ReadAllLines(first)
        ' The first line must equal native 27, the value the other-mount test shows being compared
        ' on load.
        Assert.Equal(GeminiGetNative(27), lines(0))
        ' From the third line on, each entry is a sign character and a number. The numbers must
        ' sum to 6400, and at least one entry must be +.
        Assert.Equal(6400, lines.Skip(2).Sum(Function(l) CInt(l.Substring(1))))
        Assert.Contains(lines.Skip(2), Function(l) l.StartsWith("+"))
        Answer(DialogResult.OK)
        Main.MenuClearPec.PerformClick()
        ' Clearing turns the data LED black, so the load below is what turns it green again.
        Assert.True(Pump(Function() Led(Main.PictureBoxPecData) = "Black", 10))
        Transfer("LoadPec", first)
        Assert.True(Pump(Function() Led(Main.PictureBoxPecData) = "Green", 10))
        Transfer("SavePec", second)
        ' Saving after the round trip must reproduce the first file line for line.
        Assert.Equal(lines, File.ReadAllLines(second))
        ' Playback on and off shows on the active LED.
        Main.ButtonPecStart.PerformClick()
        Assert.True(Pump(Function() Led(Main.PictureBoxPecActive) = "Green", 10))
        Main.ButtonPecStop.PerformClick()
        Assert.True(Pump(Function() Led(Main.PictureBoxPecActive) = "Black", 10))
    End Sub

    ' Job 22, its error path: a file from a mount with another table length is refused.
    <Fact>
    Public Sub PecFileFromAnotherMountIsRefused()
        Dim other As String = Path.GetTempFileName()
        ' 12800 on the first line differs from this mount's table length, so the whole load is
        ' refused.
        File.WriteAllLines(other, {"12800", "20", "=12800"})
        Dim box As List(Of String) = Answer(DialogResult.OK)
        Transfer("LoadPec", other)
        Assert.Equal("Operazione annullata.|Questi dati PEC sembra siano stati acquisiti da una diversa montatura.", box(0))
        ' No command built from the file's values may reach StandIn.
        Assert.DoesNotContain(">511:0;0;12800", StandIn.Received())
    End Sub

    ' Job 21: a .guc loads, browses and goes to a row, saves back the same, and clears.
    <Fact>
    Public Sub UserCatalogueLoadBrowseSaveAndClear()
        Dim guc As String = Path.GetTempFileName()
        Dim saved As String = Path.GetTempFileName()
        ' Rows hold name, RA and Dec ending in #, and loading then saving must give them back
        ' unchanged.
        Dim rows() As String = {"Mizar,13:23:55,+54*55:31#", "Kochab,14:50:42,+74*09:19#"}
        File.WriteAllLines(guc, rows)
        Transfer("LoadGuc", guc)
        Transfer("SaveGuc", saved)
        Assert.Equal(rows, File.ReadAllLines(saved))
        Dim listed As List(Of String) = WhenShown("FormUserCat", Function(f)
                                                                     Dim u As FormUserCat = CType(f, FormUserCat)
                                                                     ' Picking Kochab and Go To must leave the mount at
                                                                     ' its RA and Dec once the slew dialog closes.
                                                                     u.ComboBoxStarName.SelectedItem = "Kochab"
                                                                     u.ButtonGoTo.PerformClick()
                                                                     Return u.ComboBoxStarName.Items.Count.ToString
                                                                 End Function)
        Main.MenuUserCat.PerformClick()
        Assert.Equal("2", listed(0))
        Assert.True(Pump(Function() GeminiGetLx(":GR#") = "14:50:42" AndAlso Not IsOpen("FormSlew"), 30))
        Assert.Equal("+74*09:19", GeminiGetLx(":GD#"))
        Answer(DialogResult.OK)
        Main.MenuUserCatClear.PerformClick()
        ' After Clear, Save and browse each show one refusal, in that order.
        Dim empty As List(Of String) = Answer(DialogResult.OK, 2)
        Main.MenuUserCatSave.PerformClick()
        Main.MenuUserCat.PerformClick()
        Assert.Equal({"Operazione annullata.|Non è possibile creare il file perché il catalogo utente del Gemini è vuoto.",
                      "Operazione annullata.|Il catalogo utente è vuoto."}, empty.ToArray())
    End Sub

    ' Job 23: the observing log lists the controller's events with their dates, and clears.
    <Fact>
    Public Sub ObservingLogShowsTheEventsAndClears()
        ' The warm-start handler is set up before the native write that brings up the start-up
        ' dialog, so the log gains a warm-start event.
        Dim startup As List(Of String) = WhenShown("FormStartup", Function(f)
                                                                      CType(f, FormStartup).ButtonWarmStart.PerformClick()
                                                                      Return ""
                                                                  End Function)
        GeminiSetNative(65533)
        Assert.True(Pump(Function() startup.Count = 1 AndAlso Main.StatusConnect.Text = "Online" AndAlso Not G_FirstLoop, 30))
        ' :GS# is the LX200 sidereal-time query, so Deneb is placed on the meridian. :MS# then
        ' slews there and :CM# syncs, which logs a GoTo and a sync.
        Dim target As String = GeminiGetLx(":GS#")
        GeminiGetLxChar(":Sr" & target & "#")
        Main.SerialPortGemini.Write(":ONDeneb#")
        GeminiGetLxChar(":Sd+45*16:49#")
        GeminiGetLx(":MS#")
        GeminiGetLx(":CM#")
        Dim items As New List(Of String)
        ' readLog clears the list first, so the second read shows only what remains after the log
        ' is cleared.
        Dim readLog As Action = Sub()
                                    items.Clear()
                                    WhenShown("FormObservingLog", Function(f)
                                                                      ' Waits for the title before copying the items, then
                                                                      ' closes the form so the menu click can return.
                                                                      Pump(Function() f.Text = "Diario osservativo del Gemini:", 5)
                                                                      For Each item As Object In CType(f, FormObservingLog).ListBoxObsLog.Items
                                                                          items.Add(CStr(item))
                                                                      Next
                                                                      f.Close()
                                                                      Return ""
                                                                  End Function)
                                    Main.MenuObsLog.PerformClick()
                                End Sub
        readLog()
        ' Each expected line starts with today's date in this format and ends with the event text.
        ' The GoTo line pads the name to a fixed width.
        Dim today As String = Format(Now, "ddd dd MMM yyyy")
        Assert.Contains(items, Function(i) i.StartsWith(today) AndAlso i.EndsWith(" - Avvio in modalità Warm Start"))
        Assert.Contains(items, Function(i) i.StartsWith(today) AndAlso i.EndsWith(" - GoTo Deneb               (RA: " & target & " Dec: +45*16:49)"))
        Assert.Contains(items, Function(i) i.StartsWith(today) AndAlso i.EndsWith(" - Sincronizzazione del modello"))
        Dim cleared As List(Of String) = Answer(DialogResult.OK, 2)
        Main.MenuObsLogClear.PerformClick()
        ' The second box is the completion message.
        Assert.Equal("Operazione completata.|Il diario osservativo del Gemini è stato svuotato.", cleared(1))
        readLog()
        Assert.Empty(items)
    End Sub

End Class
