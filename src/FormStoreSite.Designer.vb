<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormStoreSite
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
        Me.RadioSite4 = New System.Windows.Forms.RadioButton
        Me.RadioSite3 = New System.Windows.Forms.RadioButton
        Me.RadioSite2 = New System.Windows.Forms.RadioButton
        Me.RadioSite1 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TextSiteName = New System.Windows.Forms.TextBox
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioSite4)
        Me.GroupBox1.Controls.Add(Me.RadioSite3)
        Me.GroupBox1.Controls.Add(Me.RadioSite2)
        Me.GroupBox1.Controls.Add(Me.RadioSite1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(198, 113)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Memoria"
        '
        'RadioSite4
        '
        Me.RadioSite4.AutoSize = True
        Me.RadioSite4.Location = New System.Drawing.Point(6, 88)
        Me.RadioSite4.Name = "RadioSite4"
        Me.RadioSite4.Size = New System.Drawing.Size(52, 17)
        Me.RadioSite4.TabIndex = 3
        Me.RadioSite4.Text = "Sito 4"
        Me.RadioSite4.UseVisualStyleBackColor = True
        '
        'RadioSite3
        '
        Me.RadioSite3.AutoSize = True
        Me.RadioSite3.Location = New System.Drawing.Point(6, 65)
        Me.RadioSite3.Name = "RadioSite3"
        Me.RadioSite3.Size = New System.Drawing.Size(52, 17)
        Me.RadioSite3.TabIndex = 2
        Me.RadioSite3.Text = "Sito 3"
        Me.RadioSite3.UseVisualStyleBackColor = True
        '
        'RadioSite2
        '
        Me.RadioSite2.AutoSize = True
        Me.RadioSite2.Location = New System.Drawing.Point(6, 42)
        Me.RadioSite2.Name = "RadioSite2"
        Me.RadioSite2.Size = New System.Drawing.Size(52, 17)
        Me.RadioSite2.TabIndex = 1
        Me.RadioSite2.Text = "Sito 2"
        Me.RadioSite2.UseVisualStyleBackColor = True
        '
        'RadioSite1
        '
        Me.RadioSite1.AutoSize = True
        Me.RadioSite1.Checked = True
        Me.RadioSite1.Location = New System.Drawing.Point(6, 19)
        Me.RadioSite1.Name = "RadioSite1"
        Me.RadioSite1.Size = New System.Drawing.Size(52, 17)
        Me.RadioSite1.TabIndex = 0
        Me.RadioSite1.TabStop = True
        Me.RadioSite1.Text = "Sito 1"
        Me.RadioSite1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextSiteName)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 131)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(198, 43)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Nome da assegnare"
        '
        'TextSiteName
        '
        Me.TextSiteName.Location = New System.Drawing.Point(6, 16)
        Me.TextSiteName.MaxLength = 15
        Me.TextSiteName.Name = "TextSiteName"
        Me.TextSiteName.Size = New System.Drawing.Size(186, 20)
        Me.TextSiteName.TabIndex = 0
        '
        'ButtonOk
        '
        Me.ButtonOk.Location = New System.Drawing.Point(135, 190)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOk.TabIndex = 3
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(54, 190)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Annulla"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormStoreSite
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(224, 225)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormStoreSite"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Salva le coordinate nel Gemini"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RadioSite4 As RadioButton
    Friend WithEvents RadioSite3 As RadioButton
    Friend WithEvents RadioSite2 As RadioButton
    Friend WithEvents RadioSite1 As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TextSiteName As TextBox
    Friend WithEvents ButtonOk As Button
    Friend WithEvents ButtonCancel As Button
End Class
