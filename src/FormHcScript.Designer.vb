<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHcScript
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
        Me.components = New System.ComponentModel.Container
        Me.TextBoxDisplay = New System.Windows.Forms.TextBox
        Me.TimerScript = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TextBoxDisplay
        '
        Me.TextBoxDisplay.BackColor = System.Drawing.Color.DarkRed
        Me.TextBoxDisplay.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDisplay.ForeColor = System.Drawing.Color.Red
        Me.TextBoxDisplay.Location = New System.Drawing.Point(1, 1)
        Me.TextBoxDisplay.MaxLength = 16
        Me.TextBoxDisplay.Name = "TextBoxDisplay"
        Me.TextBoxDisplay.ReadOnly = True
        Me.TextBoxDisplay.Size = New System.Drawing.Size(209, 26)
        Me.TextBoxDisplay.TabIndex = 1
        Me.TextBoxDisplay.TabStop = False
        Me.TextBoxDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TimerScript
        '
        Me.TimerScript.Interval = 50
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(68, 33)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Annulla"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormHcScript
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(210, 61)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.TextBoxDisplay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormHcScript"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Emulazione della pulsantiera..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxDisplay As System.Windows.Forms.TextBox
    Friend WithEvents TimerScript As System.Windows.Forms.Timer
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
