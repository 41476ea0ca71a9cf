<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSite
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.UpDownElevation = New System.Windows.Forms.NumericUpDown
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RadioButtonW = New System.Windows.Forms.RadioButton
        Me.RadioButtonE = New System.Windows.Forms.RadioButton
        Me.UpDownLonSec = New System.Windows.Forms.NumericUpDown
        Me.UpDownLonMin = New System.Windows.Forms.NumericUpDown
        Me.UpDownLonDeg = New System.Windows.Forms.NumericUpDown
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButtonS = New System.Windows.Forms.RadioButton
        Me.RadioButtonN = New System.Windows.Forms.RadioButton
        Me.UpDownLatSec = New System.Windows.Forms.NumericUpDown
        Me.UpDownLatMin = New System.Windows.Forms.NumericUpDown
        Me.UpDownLatDeg = New System.Windows.Forms.NumericUpDown
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.OpenFileSite = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileSite = New System.Windows.Forms.SaveFileDialog
        Me.MenuStripSite = New System.Windows.Forms.MenuStrip
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSaveSite = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuLoadSite = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuGemini = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuUpload = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStoreSite = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuRecallSite = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuRecallSite1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuRecallSite2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuRecallSite3 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuRecallSite4 = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox5.SuspendLayout()
        CType(Me.UpDownElevation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.UpDownLonSec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownLonMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownLonDeg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.UpDownLatSec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownLatMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownLatDeg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStripSite.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.UpDownElevation)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 133)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(223, 47)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Quota"
        '
        'UpDownElevation
        '
        Me.UpDownElevation.Location = New System.Drawing.Point(6, 16)
        Me.UpDownElevation.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.UpDownElevation.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.UpDownElevation.Name = "UpDownElevation"
        Me.UpDownElevation.Size = New System.Drawing.Size(210, 20)
        Me.UpDownElevation.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButtonW)
        Me.GroupBox3.Controls.Add(Me.RadioButtonE)
        Me.GroupBox3.Controls.Add(Me.UpDownLonSec)
        Me.GroupBox3.Controls.Add(Me.UpDownLonMin)
        Me.GroupBox3.Controls.Add(Me.UpDownLonDeg)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 80)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(223, 47)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Longitudine"
        '
        'RadioButtonW
        '
        Me.RadioButtonW.AutoSize = True
        Me.RadioButtonW.Location = New System.Drawing.Point(168, 26)
        Me.RadioButtonW.Name = "RadioButtonW"
        Me.RadioButtonW.Size = New System.Drawing.Size(53, 17)
        Me.RadioButtonW.TabIndex = 4
        Me.RadioButtonW.Text = "Ovest"
        Me.RadioButtonW.UseVisualStyleBackColor = True
        '
        'RadioButtonE
        '
        Me.RadioButtonE.AutoSize = True
        Me.RadioButtonE.Checked = True
        Me.RadioButtonE.Location = New System.Drawing.Point(168, 11)
        Me.RadioButtonE.Name = "RadioButtonE"
        Me.RadioButtonE.Size = New System.Drawing.Size(40, 17)
        Me.RadioButtonE.TabIndex = 3
        Me.RadioButtonE.TabStop = True
        Me.RadioButtonE.Text = "Est"
        Me.RadioButtonE.UseVisualStyleBackColor = True
        '
        'UpDownLonSec
        '
        Me.UpDownLonSec.DecimalPlaces = 2
        Me.UpDownLonSec.Location = New System.Drawing.Point(108, 16)
        Me.UpDownLonSec.Maximum = New Decimal(New Integer() {5999, 0, 0, 131072})
        Me.UpDownLonSec.Name = "UpDownLonSec"
        Me.UpDownLonSec.Size = New System.Drawing.Size(54, 20)
        Me.UpDownLonSec.TabIndex = 2
        '
        'UpDownLonMin
        '
        Me.UpDownLonMin.Location = New System.Drawing.Point(57, 16)
        Me.UpDownLonMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.UpDownLonMin.Name = "UpDownLonMin"
        Me.UpDownLonMin.Size = New System.Drawing.Size(45, 20)
        Me.UpDownLonMin.TabIndex = 1
        '
        'UpDownLonDeg
        '
        Me.UpDownLonDeg.Location = New System.Drawing.Point(6, 16)
        Me.UpDownLonDeg.Maximum = New Decimal(New Integer() {179, 0, 0, 0})
        Me.UpDownLonDeg.Name = "UpDownLonDeg"
        Me.UpDownLonDeg.Size = New System.Drawing.Size(45, 20)
        Me.UpDownLonDeg.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButtonS)
        Me.GroupBox2.Controls.Add(Me.RadioButtonN)
        Me.GroupBox2.Controls.Add(Me.UpDownLatSec)
        Me.GroupBox2.Controls.Add(Me.UpDownLatMin)
        Me.GroupBox2.Controls.Add(Me.UpDownLatDeg)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(223, 47)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Latitudine"
        '
        'RadioButtonS
        '
        Me.RadioButtonS.AutoSize = True
        Me.RadioButtonS.Location = New System.Drawing.Point(168, 26)
        Me.RadioButtonS.Name = "RadioButtonS"
        Me.RadioButtonS.Size = New System.Drawing.Size(44, 17)
        Me.RadioButtonS.TabIndex = 4
        Me.RadioButtonS.Text = "Sud"
        Me.RadioButtonS.UseVisualStyleBackColor = True
        '
        'RadioButtonN
        '
        Me.RadioButtonN.AutoSize = True
        Me.RadioButtonN.Checked = True
        Me.RadioButtonN.Location = New System.Drawing.Point(168, 11)
        Me.RadioButtonN.Name = "RadioButtonN"
        Me.RadioButtonN.Size = New System.Drawing.Size(48, 17)
        Me.RadioButtonN.TabIndex = 3
        Me.RadioButtonN.TabStop = True
        Me.RadioButtonN.Text = "Nord"
        Me.RadioButtonN.UseVisualStyleBackColor = True
        '
        'UpDownLatSec
        '
        Me.UpDownLatSec.DecimalPlaces = 2
        Me.UpDownLatSec.Location = New System.Drawing.Point(108, 16)
        Me.UpDownLatSec.Maximum = New Decimal(New Integer() {5999, 0, 0, 131072})
        Me.UpDownLatSec.Name = "UpDownLatSec"
        Me.UpDownLatSec.Size = New System.Drawing.Size(54, 20)
        Me.UpDownLatSec.TabIndex = 2
        '
        'UpDownLatMin
        '
        Me.UpDownLatMin.Location = New System.Drawing.Point(57, 16)
        Me.UpDownLatMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.UpDownLatMin.Name = "UpDownLatMin"
        Me.UpDownLatMin.Size = New System.Drawing.Size(45, 20)
        Me.UpDownLatMin.TabIndex = 1
        '
        'UpDownLatDeg
        '
        Me.UpDownLatDeg.Location = New System.Drawing.Point(6, 16)
        Me.UpDownLatDeg.Maximum = New Decimal(New Integer() {89, 0, 0, 0})
        Me.UpDownLatDeg.Name = "UpDownLatDeg"
        Me.UpDownLatDeg.Size = New System.Drawing.Size(45, 20)
        Me.UpDownLatDeg.TabIndex = 0
        '
        'ButtonOk
        '
        Me.ButtonOk.Location = New System.Drawing.Point(241, 157)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOk.TabIndex = 5
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(241, 128)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Annulla"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'OpenFileSite
        '
        Me.OpenFileSite.FileName = "OpenFileDialog1"
        '
        'MenuStripSite
        '
        Me.MenuStripSite.AllowMerge = False
        Me.MenuStripSite.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuGemini})
        Me.MenuStripSite.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripSite.Name = "MenuStripSite"
        Me.MenuStripSite.Size = New System.Drawing.Size(328, 24)
        Me.MenuStripSite.TabIndex = 0
        Me.MenuStripSite.Text = "MenuStrip1"
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSaveSite, Me.MenuLoadSite})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Size = New System.Drawing.Size(35, 20)
        Me.MenuFile.Text = "File"
        '
        'MenuSaveSite
        '
        Me.MenuSaveSite.Name = "MenuSaveSite"
        Me.MenuSaveSite.Size = New System.Drawing.Size(213, 22)
        Me.MenuSaveSite.Text = "Salva le coordinate su file..."
        '
        'MenuLoadSite
        '
        Me.MenuLoadSite.Name = "MenuLoadSite"
        Me.MenuLoadSite.Size = New System.Drawing.Size(213, 22)
        Me.MenuLoadSite.Text = "Carica le coordinate da file..."
        '
        'MenuGemini
        '
        Me.MenuGemini.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuUpload, Me.MenuStoreSite, Me.MenuRecallSite})
        Me.MenuGemini.Name = "MenuGemini"
        Me.MenuGemini.Size = New System.Drawing.Size(50, 20)
        Me.MenuGemini.Text = "Gemini"
        '
        'MenuUpload
        '
        Me.MenuUpload.Name = "MenuUpload"
        Me.MenuUpload.Size = New System.Drawing.Size(197, 22)
        Me.MenuUpload.Text = "Leggi le coordinate attuali"
        '
        'MenuStoreSite
        '
        Me.MenuStoreSite.Name = "MenuStoreSite"
        Me.MenuStoreSite.Size = New System.Drawing.Size(197, 22)
        Me.MenuStoreSite.Text = "Salva in una memoria..."
        '
        'MenuRecallSite
        '
        Me.MenuRecallSite.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuRecallSite1, Me.MenuRecallSite2, Me.MenuRecallSite3, Me.MenuRecallSite4})
        Me.MenuRecallSite.Name = "MenuRecallSite"
        Me.MenuRecallSite.Size = New System.Drawing.Size(197, 22)
        Me.MenuRecallSite.Text = "Richiama dalla memoria"
        '
        'MenuRecallSite1
        '
        Me.MenuRecallSite1.Name = "MenuRecallSite1"
        Me.MenuRecallSite1.Size = New System.Drawing.Size(101, 22)
        Me.MenuRecallSite1.Text = "Sito 1"
        '
        'MenuRecallSite2
        '
        Me.MenuRecallSite2.Name = "MenuRecallSite2"
        Me.MenuRecallSite2.Size = New System.Drawing.Size(101, 22)
        Me.MenuRecallSite2.Text = "Sito 2"
        '
        'MenuRecallSite3
        '
        Me.MenuRecallSite3.Name = "MenuRecallSite3"
        Me.MenuRecallSite3.Size = New System.Drawing.Size(101, 22)
        Me.MenuRecallSite3.Text = "Sito 3"
        '
        'MenuRecallSite4
        '
        Me.MenuRecallSite4.Name = "MenuRecallSite4"
        Me.MenuRecallSite4.Size = New System.Drawing.Size(101, 22)
        Me.MenuRecallSite4.Text = "Sito 4"
        '
        'FormSite
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(328, 194)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.MenuStripSite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MenuStripSite
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSite"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Coordinate geografiche:"
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.UpDownElevation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.UpDownLonSec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownLonMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownLonDeg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.UpDownLatSec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownLatMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownLatDeg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStripSite.ResumeLayout(False)
        Me.MenuStripSite.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents UpDownElevation As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonW As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonE As System.Windows.Forms.RadioButton
    Friend WithEvents UpDownLonSec As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownLonMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownLonDeg As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonS As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonN As System.Windows.Forms.RadioButton
    Friend WithEvents UpDownLatSec As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownLatMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownLatDeg As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents OpenFileSite As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileSite As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuStripSite As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLoadSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuGemini As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuUpload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRecallSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRecallSite1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRecallSite2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRecallSite3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRecallSite4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStoreSite As System.Windows.Forms.ToolStripMenuItem
End Class
