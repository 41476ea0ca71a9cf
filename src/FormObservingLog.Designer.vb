<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormObservingLog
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
        Me.ListBoxObsLog = New System.Windows.Forms.ListBox
        Me.TimerReadLog = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'ListBoxObsLog
        '
        Me.ListBoxObsLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListBoxObsLog.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxObsLog.FormattingEnabled = True
        Me.ListBoxObsLog.IntegralHeight = False
        Me.ListBoxObsLog.ItemHeight = 15
        Me.ListBoxObsLog.Location = New System.Drawing.Point(0, 2)
        Me.ListBoxObsLog.Name = "ListBoxObsLog"
        Me.ListBoxObsLog.ScrollAlwaysVisible = True
        Me.ListBoxObsLog.Size = New System.Drawing.Size(551, 294)
        Me.ListBoxObsLog.TabIndex = 0
        '
        'TimerReadLog
        '
        Me.TimerReadLog.Interval = 250
        '
        'FormObservingLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 296)
        Me.Controls.Add(Me.ListBoxObsLog)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormObservingLog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Diario osservativo del Gemini:"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBoxObsLog As System.Windows.Forms.ListBox
    Friend WithEvents TimerReadLog As System.Windows.Forms.Timer
End Class
