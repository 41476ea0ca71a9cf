<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAlarm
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
    'Non modificarla nell'editor del codice
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.UpDownHour = New System.Windows.Forms.NumericUpDown()
        Me.UpDownMinute = New System.Windows.Forms.NumericUpDown()
        Me.UpDownSecond = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxAlarm = New System.Windows.Forms.CheckBox()
        CType(Me.UpDownHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(101, 52)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Annulla"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOk
        '
        Me.ButtonOk.Location = New System.Drawing.Point(182, 52)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOk.TabIndex = 5
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'UpDownHour
        '
        Me.UpDownHour.Location = New System.Drawing.Point(12, 12)
        Me.UpDownHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.UpDownHour.Name = "UpDownHour"
        Me.UpDownHour.Size = New System.Drawing.Size(45, 20)
        Me.UpDownHour.TabIndex = 0
        '
        'UpDownMinute
        '
        Me.UpDownMinute.Location = New System.Drawing.Point(63, 12)
        Me.UpDownMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.UpDownMinute.Name = "UpDownMinute"
        Me.UpDownMinute.Size = New System.Drawing.Size(45, 20)
        Me.UpDownMinute.TabIndex = 1
        '
        'UpDownSecond
        '
        Me.UpDownSecond.Location = New System.Drawing.Point(114, 12)
        Me.UpDownSecond.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.UpDownSecond.Name = "UpDownSecond"
        Me.UpDownSecond.Size = New System.Drawing.Size(45, 20)
        Me.UpDownSecond.TabIndex = 2
        '
        'CheckBoxAlarm
        '
        Me.CheckBoxAlarm.AutoSize = True
        Me.CheckBoxAlarm.Location = New System.Drawing.Point(165, 14)
        Me.CheckBoxAlarm.Name = "CheckBoxAlarm"
        Me.CheckBoxAlarm.Size = New System.Drawing.Size(92, 18)
        Me.CheckBoxAlarm.TabIndex = 3
        Me.CheckBoxAlarm.Text = "Allarme attivo"
        Me.CheckBoxAlarm.UseCompatibleTextRendering = True
        Me.CheckBoxAlarm.UseVisualStyleBackColor = True
        '
        'FormAlarm
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(269, 88)
        Me.Controls.Add(Me.CheckBoxAlarm)
        Me.Controls.Add(Me.UpDownSecond)
        Me.Controls.Add(Me.UpDownMinute)
        Me.Controls.Add(Me.UpDownHour)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAlarm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Impostazioni dell'allarme:"
        CType(Me.UpDownHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownSecond, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents UpDownHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownSecond As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxAlarm As System.Windows.Forms.CheckBox
End Class
