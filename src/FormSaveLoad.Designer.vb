<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSaveLoad
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ProgressBarSaveLoad = New System.Windows.Forms.ProgressBar
        Me.TimerSavePec = New System.Windows.Forms.Timer(Me.components)
        Me.TimerLoadPec = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSaveGuc = New System.Windows.Forms.Timer(Me.components)
        Me.TimerLoadGuc = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'ProgressBarSaveLoad
        '
        Me.ProgressBarSaveLoad.Location = New System.Drawing.Point(12, 12)
        Me.ProgressBarSaveLoad.Name = "ProgressBarSaveLoad"
        Me.ProgressBarSaveLoad.Size = New System.Drawing.Size(297, 23)
        Me.ProgressBarSaveLoad.TabIndex = 0
        '
        'TimerSavePec
        '
        Me.TimerSavePec.Interval = 250
        '
        'TimerLoadPec
        '
        Me.TimerLoadPec.Interval = 250
        '
        'TimerSaveGuc
        '
        Me.TimerSaveGuc.Interval = 250
        '
        'TimerLoadGuc
        '
        Me.TimerLoadGuc.Interval = 250
        '
        'FormSaveLoad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(321, 47)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgressBarSaveLoad)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormSaveLoad"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FormSaveLoad"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProgressBarSaveLoad As System.Windows.Forms.ProgressBar
    Friend WithEvents TimerSavePec As System.Windows.Forms.Timer
    Friend WithEvents TimerLoadPec As System.Windows.Forms.Timer
    Friend WithEvents TimerSaveGuc As System.Windows.Forms.Timer
    Friend WithEvents TimerLoadGuc As System.Windows.Forms.Timer
End Class
