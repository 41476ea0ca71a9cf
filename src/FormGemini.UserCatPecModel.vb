' Menu and button handlers on the main form move the Gemini's user catalogue, PEC data and model
' parameters between the mount and files. The save and load handlers follow one pattern. They read
' a default folder with GetSetting and reset the shared MySaveFile or MyOpenFile dialog. Then they
' put the chosen path and an action tag in G_FileName and G_FileAction and show FormSaveLoad. The
' PEC buttons and the PEC clear send nothing themselves and only set G_NextAction. Most handlers
' switch TimerCheckStatus off while their modal dialogs are open and back on at the end.
Option Explicit On
Option Strict On

Partial Public Class FormGemini
    Inherits System.Windows.Forms.Form

#Region " Gestione Menu file per Caricare e Salvare delle liste catalogo "

    Private Sub MenuUserCatSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUserCatSave.Click

        ' GetSetting returns the stored UserCatPath, or the user's Documents folder when none has
        ' been saved; it is used only as the dialog's starting folder.
        Dim ConfigPath As String = GetSetting("AstroGemini", "5.0", "UserCatPath", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        Dim MyReadLine As String = ""
        ' A Windows Forms timer keeps ticking inside a modal dialog's message loop, so it is
        ' switched off here and back on at the end of the handler, on every path.
        TimerCheckStatus.Enabled = False
        MySaveFile.InitialDirectory = ConfigPath
        MySaveFile.AddExtension = True
        MySaveFile.AutoUpgradeEnabled = True
        MySaveFile.DefaultExt = "guc"
        MySaveFile.Filter = "Cataloghi utente di Gemini|*.guc"
        MySaveFile.FilterIndex = 1
        MySaveFile.OverwritePrompt = True
        MySaveFile.Title = "Scegli dove salvare il catalogo utente:"
        MySaveFile.ValidateNames = True
        ' Clearing FileName matters because the dialog result is never checked: an empty name
        ' after ShowDialog is what marks a cancelled dialog.
        MySaveFile.FileName = ""
        ' Controlla se ci sono elementi nel catalogo utente
        SerialPortGemini.Write(":Os#")
        MyReadLine = GeminiGetLx(":Or#")
        ' A reply of END is taken as an empty catalogue, and then no file dialog is shown at all.
        If (MyReadLine = "END") Then
            MsgBox("Non è possibile creare il file perché il catalogo utente del Gemini è vuoto.", MsgBoxStyle.Critical, "Operazione annullata.")
        Else
            MySaveFile.ShowDialog()
            ' Controlla se è stato scelto il nome del file
            If Not (MySaveFile.FileName = "") Then
                ' Visualizza la finestra delle operazioni sui file
                G_FileName = MySaveFile.FileName
                ' The four file handlers differ only in this tag (SaveGuc, LoadGuc, SavePec or
                ' LoadPec), set together with G_FileName just before FormSaveLoad opens.
                G_FileAction = "SaveGuc"
                FormSaveLoad.ShowDialog()
            End If
        End If
        TimerCheckStatus.Enabled = True

    End Sub
    '
    Private Sub MenuUserCatLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUserCatLoad.Click

        Dim ConfigPath As String = GetSetting("AstroGemini", "5.0", "UserCatPath", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        ' The warning comes before the timer is touched, so Cancel can leave with Exit Sub and
        ' nothing needs restoring.
        Dim res As Integer = MsgBox("Il catalogo caricato sostituirà ogni eventuale catalogo utente già presente nel Gemini.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, "Attenzione!")
        If (res = MsgBoxResult.Cancel) Then Exit Sub
        TimerCheckStatus.Enabled = False
        MyOpenFile.InitialDirectory = ConfigPath
        MyOpenFile.AddExtension = True
        MyOpenFile.AutoUpgradeEnabled = True
        MyOpenFile.DefaultExt = "guc"
        MyOpenFile.Filter = "Cataloghi utente di Gemini|*.guc"
        MyOpenFile.FilterIndex = 1
        MyOpenFile.CheckFileExists = True
        MyOpenFile.Title = "Seleziona il catalogo utente da caricare:"
        MyOpenFile.FileName = ""
        MyOpenFile.ShowDialog()
        ' Controlla se è stato scelto il nome del file
        If Not (MyOpenFile.FileName = "") Then
            ' Visualizza la finestra delle operazioni sui file
            G_FileName = MyOpenFile.FileName
            G_FileAction = "LoadGuc"
            FormSaveLoad.ShowDialog()
        End If
        TimerCheckStatus.Enabled = True

    End Sub
    '
    Private Sub MenuUserCatClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUserCatClear.Click

        Dim res As Integer = MsgBox("Tutte le voci del catalogo utente saranno eliminate dal Gemini.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, "Attenzione!")
        If (res = MsgBoxResult.Cancel) Then Exit Sub
        ' Once confirmed, the clear command goes straight to the port, unlike the PEC clear, which
        ' is only queued in G_NextAction.
        SerialPortGemini.Write(":Oc#")

    End Sub
    '
    Private Sub MenuUserCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUserCat.Click

        TimerCheckStatus.Enabled = False
        FormUserCat.ShowDialog()
        TimerCheckStatus.Enabled = True

    End Sub

#End Region

#Region " Gestione Menu file per Caricare e Salvare dati PEC "

    Private Sub ButtonPecStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPecStart.Click

        ' Only records the request in G_NextAction, so the text must stay exactly as written for
        ' the code that reads it; a second click before it is read just writes the same value
        ' again.
        G_NextAction = "start pec"

    End Sub
    '
    Private Sub ButtonPecStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPecStop.Click

        G_NextAction = "stop pec"

    End Sub
    '
    Private Sub ButtonStartTraining_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartTraining.Click

        G_NextAction = "start training"

    End Sub
    '
    Private Sub ButtonStopTraining_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStopTraining.Click

        G_NextAction = "stop training"

    End Sub
    '
    Private Sub MenuSavePec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSavePec.Click

        ' PecDataPath is a separate setting, so PEC files and user catalogues keep their own
        ' default folders.
        Dim ConfigPath As String = GetSetting("AstroGemini", "5.0", "PecDataPath", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        TimerCheckStatus.Enabled = False
        ' MySaveFile is shared with the catalogue save, so every property, including filter and
        ' extension, is set again here; the title is set only once the save is allowed.
        MySaveFile.InitialDirectory = ConfigPath
        MySaveFile.AddExtension = True
        MySaveFile.AutoUpgradeEnabled = True
        MySaveFile.DefaultExt = "pec"
        MySaveFile.Filter = "Dati PEC del Gemini|*.pec"
        MySaveFile.FilterIndex = 1
        MySaveFile.OverwritePrompt = True
        MySaveFile.ValidateNames = True
        MySaveFile.FileName = ""
        ' Controlla se ci sono dati nel PEC
        If PecStatus_Data Then
            MySaveFile.Title = "Scegli dove salvare i dati del PEC:"
            MySaveFile.ShowDialog()
            ' Controlla se è stato scelto il nome del file
            If Not (MySaveFile.FileName = "") Then
                ' Visualizza la finestra delle operazioni sui file
                G_FileName = MySaveFile.FileName
                G_FileAction = "SavePec"
                FormSaveLoad.ShowDialog()
            End If
        Else
            MsgBox("Sul Gemini non sono presenti dati PEC da salvare su file.", MsgBoxStyle.Critical, "Operazione annullata.")
        End If
        TimerCheckStatus.Enabled = True

    End Sub
    '
    Private Sub MenuLoadPec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLoadPec.Click

        Dim ConfigPath As String = GetSetting("AstroGemini", "5.0", "PecDataPath", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        TimerCheckStatus.Enabled = False
        MyOpenFile.InitialDirectory = ConfigPath
        MyOpenFile.AddExtension = True
        MyOpenFile.AutoUpgradeEnabled = True
        MyOpenFile.DefaultExt = "pec"
        MyOpenFile.Filter = "Dati PEC del Gemini|*.pec"
        MyOpenFile.FilterIndex = 1
        MyOpenFile.Title = "Seleziona un file con i dati PEC da inviare al Gemini:"
        MyOpenFile.ValidateNames = True
        MyOpenFile.FileName = ""
        MyOpenFile.ShowDialog()
        ' Controlla se è stato scelto il nome del file
        If Not (MyOpenFile.FileName = "") Then
            ' Visualizza la finestra delle operazioni sui file
            G_FileName = MyOpenFile.FileName
            G_FileAction = "LoadPec"
            FormSaveLoad.ShowDialog()
        End If
        TimerCheckStatus.Enabled = True

    End Sub
    '
    Private Sub MenuClearPec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuClearPec.Click

        Dim res As Integer = MsgBox("Questa operazione cancellerà dal Gemini sia i dati principali che quelli di backup.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, "Attenzione!")
        If (res = MsgBoxResult.Cancel) Then Exit Sub
        G_NextAction = "clear pec"

    End Sub

#End Region

#Region " Gestione Menu file per la visualizzazione dei parametri del Modello "

    Private Sub MenuShowModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuShowModel.Click

        TimerCheckStatus.Enabled = False
        FormModel.ShowDialog()
        TimerCheckStatus.Enabled = True

    End Sub
    '
    Private Sub MenuModelReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuModelReset.Click

        Dim res As Integer
        TimerCheckStatus.Enabled = False
        res = MsgBox("Questa operazione riporterà il modello alla situazione iniziale impostandone a zero tutti i parametri.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, "Attenzione!")
        ' Here the timer went off before the prompt, so the Cancel branch must switch it back on
        ' itself before Exit Sub.
        If (res = MsgBoxResult.Cancel) Then
            TimerCheckStatus.Enabled = True
            Exit Sub
        End If
        ' Writes "0" to native parameters 201 to 209 and then 211, one GeminiSetNative call each,
        ' in ascending order.
        GeminiSetNative(201, "0")
        GeminiSetNative(202, "0")
        GeminiSetNative(203, "0")
        GeminiSetNative(204, "0")
        GeminiSetNative(205, "0")
        GeminiSetNative(206, "0")
        GeminiSetNative(207, "0")
        GeminiSetNative(208, "0")
        GeminiSetNative(209, "0")
        GeminiSetNative(211, "0")
        TimerCheckStatus.Enabled = True

    End Sub

#End Region

End Class
