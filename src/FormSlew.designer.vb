<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSlew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSlew))
        Me.ButtonStop = New System.Windows.Forms.Button
        Me.PictureBoxSlew = New System.Windows.Forms.PictureBox
        Me.ImageListSlew = New System.Windows.Forms.ImageList(Me.components)
        Me.TimerSlew = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBoxSlew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonStop
        '
        Me.ButtonStop.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonStop.Location = New System.Drawing.Point(50, 39)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(75, 23)
        Me.ButtonStop.TabIndex = 0
        Me.ButtonStop.Text = "Stop"
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'PictureBoxSlew
        '
        Me.PictureBoxSlew.ErrorImage = Nothing
        Me.PictureBoxSlew.Image = CType(resources.GetObject("PictureBoxSlew.Image"), System.Drawing.Image)
        Me.PictureBoxSlew.InitialImage = Nothing
        Me.PictureBoxSlew.Location = New System.Drawing.Point(12, 12)
        Me.PictureBoxSlew.Name = "PictureBoxSlew"
        Me.PictureBoxSlew.Size = New System.Drawing.Size(148, 15)
        Me.PictureBoxSlew.TabIndex = 1
        Me.PictureBoxSlew.TabStop = False
        '
        'ImageListSlew
        '
        Me.ImageListSlew.ImageStream = CType(resources.GetObject("ImageListSlew.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListSlew.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListSlew.Images.SetKeyName(0, "slew-1.gif")
        Me.ImageListSlew.Images.SetKeyName(1, "slew-2.gif")
        Me.ImageListSlew.Images.SetKeyName(2, "slew-3.gif")
        Me.ImageListSlew.Images.SetKeyName(3, "slew-4.gif")
        Me.ImageListSlew.Images.SetKeyName(4, "slew-5.gif")
        Me.ImageListSlew.Images.SetKeyName(5, "slew-6.gif")
        Me.ImageListSlew.Images.SetKeyName(6, "slew-7.gif")
        Me.ImageListSlew.Images.SetKeyName(7, "slew-8.gif")
        '
        'TimerSlew
        '
        Me.TimerSlew.Interval = 1000
        '
        'FormSlew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonStop
        Me.ClientSize = New System.Drawing.Size(174, 74)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBoxSlew)
        Me.Controls.Add(Me.ButtonStop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormSlew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Spostamento..."
        CType(Me.PictureBoxSlew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonStop As System.Windows.Forms.Button
    Friend WithEvents PictureBoxSlew As System.Windows.Forms.PictureBox
    Friend WithEvents ImageListSlew As System.Windows.Forms.ImageList
    Friend WithEvents TimerSlew As System.Windows.Forms.Timer
End Class
