<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormModel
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.UpDownModelA = New System.Windows.Forms.NumericUpDown
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.UpDownModelE = New System.Windows.Forms.NumericUpDown
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.UpDownModelNP = New System.Windows.Forms.NumericUpDown
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.UpDownModelNE = New System.Windows.Forms.NumericUpDown
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.UpDownModelIH = New System.Windows.Forms.NumericUpDown
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.UpDownModelID = New System.Windows.Forms.NumericUpDown
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.UpDownModelFR = New System.Windows.Forms.NumericUpDown
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.UpDownModelFD = New System.Windows.Forms.NumericUpDown
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.UpDownModelCF = New System.Windows.Forms.NumericUpDown
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.UpDownModelTF = New System.Windows.Forms.NumericUpDown
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.UpDownModelA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.UpDownModelE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.UpDownModelNP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.UpDownModelNE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.UpDownModelIH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.UpDownModelID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.UpDownModelFR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.UpDownModelFD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.UpDownModelCF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.UpDownModelTF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.UpDownModelA)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(79, 47)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "A"
        '
        'UpDownModelA
        '
        Me.UpDownModelA.Location = New System.Drawing.Point(6, 19)
        Me.UpDownModelA.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.UpDownModelA.Minimum = New Decimal(New Integer() {65535, 0, 0, -2147483648})
        Me.UpDownModelA.Name = "UpDownModelA"
        Me.UpDownModelA.Size = New System.Drawing.Size(67, 20)
        Me.UpDownModelA.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.UpDownModelE)
        Me.GroupBox2.Location = New System.Drawing.Point(97, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(79, 47)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "E"
        '
        'UpDownModelE
        '
        Me.UpDownModelE.Location = New System.Drawing.Point(6, 19)
        Me.UpDownModelE.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.UpDownModelE.Minimum = New Decimal(New Integer() {65535, 0, 0, -2147483648})
        Me.UpDownModelE.Name = "UpDownModelE"
        Me.UpDownModelE.Size = New System.Drawing.Size(67, 20)
        Me.UpDownModelE.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.UpDownModelNP)
        Me.GroupBox3.Location = New System.Drawing.Point(182, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(79, 47)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "NP"
        '
        'UpDownModelNP
        '
        Me.UpDownModelNP.Location = New System.Drawing.Point(6, 19)
        Me.UpDownModelNP.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.UpDownModelNP.Minimum = New Decimal(New Integer() {65535, 0, 0, -2147483648})
        Me.UpDownModelNP.Name = "UpDownModelNP"
        Me.UpDownModelNP.Size = New System.Drawing.Size(67, 20)
        Me.UpDownModelNP.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.UpDownModelNE)
        Me.GroupBox4.Location = New System.Drawing.Point(267, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(79, 47)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "NE"
        '
        'UpDownModelNE
        '
        Me.UpDownModelNE.Location = New System.Drawing.Point(6, 19)
        Me.UpDownModelNE.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.UpDownModelNE.Minimum = New Decimal(New Integer() {65535, 0, 0, -2147483648})
        Me.UpDownModelNE.Name = "UpDownModelNE"
        Me.UpDownModelNE.Size = New System.Drawing.Size(67, 20)
        Me.UpDownModelNE.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.UpDownModelIH)
        Me.GroupBox5.Location = New System.Drawing.Point(352, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(79, 47)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "IH"
        '
        'UpDownModelIH
        '
        Me.UpDownModelIH.Location = New System.Drawing.Point(6, 19)
        Me.UpDownModelIH.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.UpDownModelIH.Minimum = New Decimal(New Integer() {65535, 0, 0, -2147483648})
        Me.UpDownModelIH.Name = "UpDownModelIH"
        Me.UpDownModelIH.Size = New System.Drawing.Size(67, 20)
        Me.UpDownModelIH.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.UpDownModelID)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 65)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(79, 47)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "ID"
        '
        'UpDownModelID
        '
        Me.UpDownModelID.Location = New System.Drawing.Point(6, 19)
        Me.UpDownModelID.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.UpDownModelID.Minimum = New Decimal(New Integer() {65535, 0, 0, -2147483648})
        Me.UpDownModelID.Name = "UpDownModelID"
        Me.UpDownModelID.Size = New System.Drawing.Size(67, 20)
        Me.UpDownModelID.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.UpDownModelFR)
        Me.GroupBox7.Location = New System.Drawing.Point(97, 65)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(79, 47)
        Me.GroupBox7.TabIndex = 6
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "FR"
        '
        'UpDownModelFR
        '
        Me.UpDownModelFR.Location = New System.Drawing.Point(6, 19)
        Me.UpDownModelFR.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.UpDownModelFR.Minimum = New Decimal(New Integer() {65535, 0, 0, -2147483648})
        Me.UpDownModelFR.Name = "UpDownModelFR"
        Me.UpDownModelFR.Size = New System.Drawing.Size(67, 20)
        Me.UpDownModelFR.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.UpDownModelFD)
        Me.GroupBox8.Location = New System.Drawing.Point(182, 65)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(79, 47)
        Me.GroupBox8.TabIndex = 7
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "FD"
        '
        'UpDownModelFD
        '
        Me.UpDownModelFD.Location = New System.Drawing.Point(6, 19)
        Me.UpDownModelFD.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.UpDownModelFD.Minimum = New Decimal(New Integer() {65535, 0, 0, -2147483648})
        Me.UpDownModelFD.Name = "UpDownModelFD"
        Me.UpDownModelFD.Size = New System.Drawing.Size(67, 20)
        Me.UpDownModelFD.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.UpDownModelCF)
        Me.GroupBox9.Location = New System.Drawing.Point(267, 65)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(79, 47)
        Me.GroupBox9.TabIndex = 8
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "CF"
        '
        'UpDownModelCF
        '
        Me.UpDownModelCF.Location = New System.Drawing.Point(6, 19)
        Me.UpDownModelCF.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.UpDownModelCF.Minimum = New Decimal(New Integer() {65535, 0, 0, -2147483648})
        Me.UpDownModelCF.Name = "UpDownModelCF"
        Me.UpDownModelCF.Size = New System.Drawing.Size(67, 20)
        Me.UpDownModelCF.TabIndex = 0
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.UpDownModelTF)
        Me.GroupBox10.Location = New System.Drawing.Point(352, 65)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(79, 47)
        Me.GroupBox10.TabIndex = 9
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "TF"
        '
        'UpDownModelTF
        '
        Me.UpDownModelTF.Location = New System.Drawing.Point(6, 19)
        Me.UpDownModelTF.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.UpDownModelTF.Minimum = New Decimal(New Integer() {65535, 0, 0, -2147483648})
        Me.UpDownModelTF.Name = "UpDownModelTF"
        Me.UpDownModelTF.Size = New System.Drawing.Size(67, 20)
        Me.UpDownModelTF.TabIndex = 0
        '
        'ButtonOk
        '
        Me.ButtonOk.Location = New System.Drawing.Point(356, 118)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOk.TabIndex = 11
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(271, 118)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 10
        Me.ButtonCancel.Text = "Annulla"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormModel
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(443, 153)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormModel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dati del modello:"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.UpDownModelA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.UpDownModelE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.UpDownModelNP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.UpDownModelNE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.UpDownModelIH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.UpDownModelID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.UpDownModelFR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.UpDownModelFD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.UpDownModelCF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.UpDownModelTF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents UpDownModelA As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents UpDownModelE As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents UpDownModelNP As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents UpDownModelNE As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents UpDownModelIH As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents UpDownModelID As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents UpDownModelFR As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents UpDownModelFD As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents UpDownModelCF As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents UpDownModelTF As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
