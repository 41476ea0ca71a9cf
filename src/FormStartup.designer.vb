<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormStartup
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ButtonColdStart = New System.Windows.Forms.Button
        Me.ButtonWarmStart = New System.Windows.Forms.Button
        Me.ButtonWarmRestart = New System.Windows.Forms.Button
        Me.TimerCheckStatus = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'ButtonColdStart
        '
        Me.ButtonColdStart.Location = New System.Drawing.Point(12, 12)
        Me.ButtonColdStart.Name = "ButtonColdStart"
        Me.ButtonColdStart.Size = New System.Drawing.Size(90, 23)
        Me.ButtonColdStart.TabIndex = 0
        Me.ButtonColdStart.Text = "Cold Start"
        Me.ButtonColdStart.UseVisualStyleBackColor = True
        '
        'ButtonWarmStart
        '
        Me.ButtonWarmStart.Location = New System.Drawing.Point(108, 12)
        Me.ButtonWarmStart.Name = "ButtonWarmStart"
        Me.ButtonWarmStart.Size = New System.Drawing.Size(90, 23)
        Me.ButtonWarmStart.TabIndex = 1
        Me.ButtonWarmStart.Text = "Warm Start"
        Me.ButtonWarmStart.UseVisualStyleBackColor = True
        '
        'ButtonWarmRestart
        '
        Me.ButtonWarmRestart.Location = New System.Drawing.Point(204, 12)
        Me.ButtonWarmRestart.Name = "ButtonWarmRestart"
        Me.ButtonWarmRestart.Size = New System.Drawing.Size(90, 23)
        Me.ButtonWarmRestart.TabIndex = 2
        Me.ButtonWarmRestart.Text = "Warm Restart"
        Me.ButtonWarmRestart.UseVisualStyleBackColor = True
        '
        'TimerCheckStatus
        '
        Me.TimerCheckStatus.Interval = 1000
        '
        'FormStartup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(306, 49)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonWarmRestart)
        Me.Controls.Add(Me.ButtonWarmStart)
        Me.Controls.Add(Me.ButtonColdStart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormStartup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modalità d'avvio:"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonColdStart As System.Windows.Forms.Button
    Friend WithEvents ButtonWarmStart As System.Windows.Forms.Button
    Friend WithEvents ButtonWarmRestart As System.Windows.Forms.Button
    Friend WithEvents TimerCheckStatus As System.Windows.Forms.Timer
End Class
