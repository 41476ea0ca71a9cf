<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormSettings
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
    'Può essere modificata mediante Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboBoxPort = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ComboBoxMountType = New System.Windows.Forms.ComboBox
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.UpDownObstruction = New System.Windows.Forms.NumericUpDown
        Me.UpDownDiameter = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.UpDownFocalLen = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.UpDownObstruction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownDiameter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownFocalLen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBoxPort)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(223, 47)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Porta di connessione al Gemini"
        '
        'ComboBoxPort
        '
        Me.ComboBoxPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPort.FormattingEnabled = True
        Me.ComboBoxPort.Location = New System.Drawing.Point(6, 16)
        Me.ComboBoxPort.Name = "ComboBoxPort"
        Me.ComboBoxPort.Size = New System.Drawing.Size(211, 21)
        Me.ComboBoxPort.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ComboBoxMountType)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 65)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(223, 47)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Modello della montatura"
        '
        'ComboBoxMountType
        '
        Me.ComboBoxMountType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMountType.FormattingEnabled = True
        Me.ComboBoxMountType.Items.AddRange(New Object() {"Personalizzata", "Losmandy GM-8", "Losmandy G-11", "Losmandy HGM-200", "Mountain Instruments MI-250", "Losmandy HGM Titan", "Losmandy HGM Titan 50"})
        Me.ComboBoxMountType.Location = New System.Drawing.Point(6, 16)
        Me.ComboBoxMountType.Name = "ComboBoxMountType"
        Me.ComboBoxMountType.Size = New System.Drawing.Size(211, 21)
        Me.ComboBoxMountType.TabIndex = 0
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(79, 228)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "Annulla"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOk
        '
        Me.ButtonOk.Location = New System.Drawing.Point(160, 228)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOk.TabIndex = 4
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.UpDownObstruction)
        Me.GroupBox6.Controls.Add(Me.UpDownDiameter)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.UpDownFocalLen)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 119)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(223, 103)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Telescopio"
        '
        'UpDownObstruction
        '
        Me.UpDownObstruction.Location = New System.Drawing.Point(124, 68)
        Me.UpDownObstruction.Name = "UpDownObstruction"
        Me.UpDownObstruction.Size = New System.Drawing.Size(92, 20)
        Me.UpDownObstruction.TabIndex = 5
        '
        'UpDownDiameter
        '
        Me.UpDownDiameter.Location = New System.Drawing.Point(124, 42)
        Me.UpDownDiameter.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.UpDownDiameter.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UpDownDiameter.Name = "UpDownDiameter"
        Me.UpDownDiameter.Size = New System.Drawing.Size(92, 20)
        Me.UpDownDiameter.TabIndex = 3
        Me.UpDownDiameter.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Ostruzione (%):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Diametro:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Lunghezza focale:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UpDownFocalLen
        '
        Me.UpDownFocalLen.Location = New System.Drawing.Point(124, 16)
        Me.UpDownFocalLen.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.UpDownFocalLen.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UpDownFocalLen.Name = "UpDownFocalLen"
        Me.UpDownFocalLen.Size = New System.Drawing.Size(92, 20)
        Me.UpDownFocalLen.TabIndex = 1
        Me.UpDownFocalLen.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'FormSettings
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(247, 264)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Impostazioni di AstroGemini:"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.UpDownObstruction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownDiameter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownFocalLen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxPort As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxMountType As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UpDownFocalLen As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownObstruction As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownDiameter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
