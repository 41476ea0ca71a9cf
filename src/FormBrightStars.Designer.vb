<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBrightStars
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
        Me.ComboBoxStarName = New System.Windows.Forms.ComboBox()
        Me.ButtonGoTo = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ComboBoxStarName
        '
        Me.ComboBoxStarName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStarName.FormattingEnabled = True
        Me.ComboBoxStarName.Location = New System.Drawing.Point(12, 27)
        Me.ComboBoxStarName.Name = "ComboBoxStarName"
        Me.ComboBoxStarName.Size = New System.Drawing.Size(187, 21)
        Me.ComboBoxStarName.TabIndex = 0
        '
        'ButtonGoTo
        '
        Me.ButtonGoTo.Location = New System.Drawing.Point(217, 41)
        Me.ButtonGoTo.Name = "ButtonGoTo"
        Me.ButtonGoTo.Size = New System.Drawing.Size(70, 23)
        Me.ButtonGoTo.TabIndex = 2
        Me.ButtonGoTo.Text = "Punta"
        Me.ButtonGoTo.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(217, 12)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(70, 23)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Annulla"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormBrightStars
        '
        Me.AcceptButton = Me.ButtonGoTo
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(299, 76)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonGoTo)
        Me.Controls.Add(Me.ComboBoxStarName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormBrightStars"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stelle di calibrazione:"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboBoxStarName As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonGoTo As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
