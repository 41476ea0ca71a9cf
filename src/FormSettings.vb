''' <summary>
''' Loads telescope optics, mount type and serial port choices from the per-user settings store
''' under the "AstroGemini", "5.0" section into the form's controls, and writes them back under the
''' same keys when OK is pressed. The port list is built by probing COM1 to COM64 on FormGemini's
''' SerialPortGemini and keeping only the names that open. Cancel closes without saving.
''' </summary>
Public Class FormSettings

    Private Sub FormSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        Dim MountIndex As Integer

        ' Telescopio base:
        UpDownFocalLen.Value = Val(GetSetting("AstroGemini", "5.0", "FocalLen", "400"))
        UpDownDiameter.Value = Val(GetSetting("AstroGemini", "5.0", "Diameter", "40"))
        UpDownObstruction.Value = Val(GetSetting("AstroGemini", "5.0", "Obstruction", "0"))

        ' Seleziona il tipo di montatura indicato nel registro di sistema:
        MountIndex = Val(GetSetting("AstroGemini", "5.0", "Mount", "5"))
        ComboBoxMountType.SelectedIndex = MountIndex

        ' Restituisce l'elenco delle porte seriali:
        ComboBoxPort.Items.Clear()
        ' With Resume Next, a failed Open only sets Err instead of throwing. Resetting Err.Number
        ' before each Open keeps a failure left from the previous port or from Close from hiding a
        ' port that opens.
        On Error Resume Next
        For I = 1 To 64
            FormGemini.SerialPortGemini.PortName = "COM" & I.ToString
            Err.Number = 0
            FormGemini.SerialPortGemini.Open()
            If Err.Number = 0 Then
                ComboBoxPort.Items.Add("COM" & I.ToString)
            End If
            ' Each probed port is closed again, but the shared port's PortName is left as "COM64"
            ' after the loop.
            FormGemini.SerialPortGemini.Close()
        Next
        On Error GoTo 0

        ' Nel caso non fosse presente nessuna porta seriale:
        If ComboBoxPort.Items.Count = 0 Then
            ' With no ports found, OK saves an empty port name.
            ComboBoxPort.Enabled = False
        Else
            ComboBoxPort.SelectedIndex = 0

            ' Seleziona la porta indicata nel registro di sistema:
            ComboBoxPort.SelectedItem = GetSetting("AstroGemini", "5.0", "PortName", "")
            ComboBoxPort.Enabled = True
        End If
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click

        If ComboBoxPort.Items.Count = 0 Then
            SaveSetting("AstroGemini", "5.0", "PortName", "")
        Else
            SaveSetting("AstroGemini", "5.0", "PortName", CType(Me.ComboBoxPort.SelectedItem, String))
        End If

        ' The index is saved as text and read back with Val on the next load.
        SaveSetting("AstroGemini", "5.0", "Mount", ComboBoxMountType.SelectedIndex.ToString)
        SaveSetting("AstroGemini", "5.0", "FocalLen", UpDownFocalLen.Value.ToString)
        SaveSetting("AstroGemini", "5.0", "Diameter", UpDownDiameter.Value.ToString)
        SaveSetting("AstroGemini", "5.0", "Obstruction", UpDownObstruction.Value.ToString)

        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

End Class
