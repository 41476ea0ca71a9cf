' Moves PEC data and the user catalog between the controller and files, running one of four jobs
' chosen by G_FileAction when the form loads. Each job runs from a timer tick, so the form is
' already shown when the blocking transfer starts. Each tick turns its timer off, loops over
' controller commands while calling DoEvents so the progress bar repaints, then closes the form.
' Every job works on G_FileName, which must be set before the form opens, and stores it as the
' last path used.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Threading.Thread
Imports System.IO

Public Class FormSaveLoad

    ''' <summary>
    ''' The PEC file holds the total byte count from command 27, then the reply to command 502, then
    ''' one line per run. Each run comes from the reply to command 511 at the current offset, shaped
    ''' "code;length". Codes 0, 1 and 8 are written as "=", "-" and "+" before the length. The
    ''' offset then moves on by that length, and the loop ends only when it lands exactly on the
    ''' total. Example: a total of 6400 and the reply "0;100" at offset 0 write "=100", and the next
    ''' request is at offset 100.
    ''' </summary>
    Private Sub TimerSavePec_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSavePec.Tick
        Dim ValueReceived As String
        Dim ValueSplit() As String
        Dim BytesToRecord As Integer
        Dim OutputFile As StreamWriter
        Dim PecDataPath As String = GetSetting("AstroGemini", "5.0", "PecDataPath", _
                                              My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        Dim NumBytes As Integer
        Dim CorrentByte As Integer

        Me.Cursor = Cursors.WaitCursor
        ' The timer is turned off before the loop because DoEvents inside it would otherwise let
        ' the same tick run again.
        TimerSavePec.Enabled = False

        SaveSetting("AstroGemini", "5.0", "PecDataPath", G_FileName)
        OutputFile = New StreamWriter(G_FileName, False)
        NumBytes = Val(GeminiGetNative(27, ""))
        OutputFile.WriteLine(NumBytes.ToString)
        OutputFile.WriteLine(GeminiGetNative(502, ""))
        ProgressBarSaveLoad.Maximum = NumBytes
        CorrentByte = 0

        While True
            System.Windows.Forms.Application.DoEvents()
            ProgressBarSaveLoad.Value = CorrentByte
            ValueReceived = GeminiGetNative(511, CorrentByte.ToString)
            ValueSplit = Split(ValueReceived, ";")
            BytesToRecord = Val(ValueSplit(1))
            Select Case ValueSplit(0)
                Case "0"
                    OutputFile.WriteLine("=" & BytesToRecord.ToString)
                Case "1"
                    OutputFile.WriteLine("-" & BytesToRecord.ToString)
                Case "8"
                    OutputFile.WriteLine("+" & BytesToRecord.ToString)
            End Select
            CorrentByte = CorrentByte + BytesToRecord
            If CorrentByte = NumBytes Then Exit While
        End While

        OutputFile.Close()
        OutputFile.Dispose()
        Me.Cursor = Cursors.Default
        Beep()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only a matching value of G_FileAction starts a timer; any other value leaves the form open
    ''' with no work running.
    ''' </summary>
    Private Sub FormSaveLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ProgressBarSaveLoad.Value = 0
        Select Case G_FileAction
            Case "SavePec"
                Me.Text = "Salvataggio dei dati PEC su file..."
                TimerSavePec.Enabled = True
            Case "LoadPec"
                Me.Text = "Caricamento dei dati PEC nel Gemini..."
                TimerLoadPec.Enabled = True
            Case "SaveGuc"
                Me.Text = "Salvo il catalogo utente su file..."
                TimerSaveGuc.Enabled = True
            Case "LoadGuc"
                Me.Text = "Carico da un file il catalogo utente..."
                TimerLoadGuc.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Loading goes ahead only when the file's first line equals the byte count that command 27
    ''' reports now, so a file with a different size is refused. In each run line, the first
    ''' character picks the code and the rest gives the length. Each run is sent with command 511 as
    ''' "code;offset;length". Any other first character stops the load with a message.
    ''' </summary>
    Private Sub TimerLoadPec_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerLoadPec.Tick
        Dim BytesToRecord As Integer
        Dim ValueRead As String
        Dim InputFile As StreamReader
        Dim BytesNumber As Integer
        Dim CorrentByte As Integer
        Dim TempValue As Integer

        TimerLoadPec.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        SaveSetting("AstroGemini", "5.0", "PecDataPath", G_FileName)
        InputFile = New StreamReader(G_FileName)

        BytesNumber = Val(GeminiGetNative(27, ""))
        ProgressBarSaveLoad.Maximum = BytesNumber

        If BytesNumber = Val(InputFile.ReadLine) Then

            ' This reads the second line, the command 502 reply stored by the save, so that the
            ' run lines come next; its value is not sent.
            BytesToRecord = InputFile.ReadLine
            CorrentByte = 0
            While True
                System.Windows.Forms.Application.DoEvents()
                ProgressBarSaveLoad.Value = CorrentByte
                ValueRead = InputFile.ReadLine
                TempValue = Val(Mid(ValueRead, 2))
                Select Case Strings.Left(ValueRead, 1)
                    Case "="
                        GeminiSetNative(511, "0;" & CorrentByte.ToString & ";" & TempValue.ToString)
                    Case "+"
                        GeminiSetNative(511, "8;" & CorrentByte.ToString & ";" & TempValue.ToString)
                    Case "-"
                        GeminiSetNative(511, "1;" & CorrentByte.ToString & ";" & TempValue.ToString)
                    Case Else 'Se non corrisponde a nulla di cio descritto allora qualcosaa e` andato storto.
                        MsgBox("Si è verificato un problema nel caricamento dei dati.", MsgBoxStyle.Critical, "Operazione non riuscita.")
                        Exit While
                End Select
                CorrentByte = CorrentByte + TempValue
                If CorrentByte = BytesNumber Then Exit While
            End While

            InputFile.Close()
            InputFile.Dispose()
            ' Pending input is dropped and half a second waited, so bytes left over from the
            ' writes are not read as the reply to command 509.
            FormGemini.SerialPortGemini.DiscardInBuffer()
            Sleep(500)
            ' When PecStatus_Data is false, 32 is added to the value read with command 509 and the
            ' sum is written back.
            If Not PecStatus_Data Then
                TempValue = Val(AstroGemini.GeminiGetNative(509, ""))
                TempValue = TempValue + 32
                AstroGemini.GeminiSetNative(509, TempValue.ToString)
            End If
        Else
            MsgBox("Questi dati PEC sembra siano stati acquisiti da una diversa montatura.", MsgBoxStyle.Critical, "Operazione annullata.")
        End If

        InputFile.Close()
        InputFile.Dispose()
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    ''' <summary>
    ''' ":Os#" starts the catalog dump. Each ":Or#" then returns one entry until "END", and every
    ''' entry is written with a trailing "#". The bar runs as a marquee because the number of
    ''' entries is not known in advance.
    ''' </summary>
    Private Sub TimerSaveGuc_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSaveGuc.Tick
        Dim CatalogEntry As String
        Dim OutputFile As StreamWriter

        TimerSaveGuc.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ProgressBarSaveLoad.Style = ProgressBarStyle.Marquee

        SaveSetting("AstroGemini", "5.0", "UserCatPath", G_FileName)
        OutputFile = New StreamWriter(G_FileName, False)

        'Avvio il trasferimento.
        FormGemini.SerialPortGemini.Write(":Os#")
        Do
            System.Windows.Forms.Application.DoEvents()
            CatalogEntry = GeminiGetLx(":Or#")
            If CatalogEntry = "END" Then 'Se vero fine trasmissioni.
                Exit Do
            End If
            OutputFile.WriteLine(CatalogEntry & "#")
        Loop

        OutputFile.Close()
        OutputFile.Dispose()
        ProgressBarSaveLoad.Style = ProgressBarStyle.Blocks
        Me.Cursor = Cursors.Default
        Beep()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each file line is sent unchanged after ":Od", so lines must already end in "#" as the save
    ''' writes them. The bar's maximum is the file length in bytes, and each line steps by its
    ''' length plus 2 for a CR LF break. Example: a 20-character line advances the bar by 22.
    ''' </summary>
    Private Sub TimerLoadGuc_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerLoadGuc.Tick
        Dim InputFile As StreamReader

        TimerLoadGuc.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ProgressBarSaveLoad.Maximum = GetFileInfo(G_FileName).Length 'Lunghezza del file in Bytes.

        FormGemini.SerialPortGemini.Write(":Oc#")
        SaveSetting("AstroGemini", "5.0", "UserCatPath", G_FileName)
        InputFile = New StreamReader(G_FileName)
        While InputFile.EndOfStream = False
            System.Windows.Forms.Application.DoEvents()
            Dim CorrentRow As String = InputFile.ReadLine
            ProgressBarSaveLoad.Step = Len(CorrentRow) + 2
            ProgressBarSaveLoad.PerformStep()
            FormGemini.SerialPortGemini.Write(":Od" & CorrentRow)
        End While

        InputFile.Close()
        InputFile.Dispose()
        Me.Cursor = Cursors.Default
        Beep()
        Me.Close()
    End Sub

End Class
