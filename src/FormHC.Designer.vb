<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHC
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
        Me.components = New System.ComponentModel.Container()
        Me.TextBoxDisplay = New System.Windows.Forms.TextBox()
        Me.TimerDisplay = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonN = New System.Windows.Forms.Button()
        Me.ButtonW = New System.Windows.Forms.Button()
        Me.ButtonS = New System.Windows.Forms.Button()
        Me.ButtonE = New System.Windows.Forms.Button()
        Me.ButtonMenu = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBoxDisplay
        '
        Me.TextBoxDisplay.BackColor = System.Drawing.Color.DarkRed
        Me.TextBoxDisplay.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDisplay.ForeColor = System.Drawing.Color.Red
        Me.TextBoxDisplay.Location = New System.Drawing.Point(2, 2)
        Me.TextBoxDisplay.MaxLength = 16
        Me.TextBoxDisplay.Name = "TextBoxDisplay"
        Me.TextBoxDisplay.ReadOnly = True
        Me.TextBoxDisplay.Size = New System.Drawing.Size(209, 26)
        Me.TextBoxDisplay.TabIndex = 5
        Me.TextBoxDisplay.TabStop = False
        Me.TextBoxDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TimerDisplay
        '
        '
        'ButtonN
        '
        Me.ButtonN.Location = New System.Drawing.Point(95, 37)
        Me.ButtonN.Name = "ButtonN"
        Me.ButtonN.Size = New System.Drawing.Size(23, 23)
        Me.ButtonN.TabIndex = 1
        Me.ButtonN.Text = "N"
        Me.ButtonN.UseVisualStyleBackColor = True
        '
        'ButtonW
        '
        Me.ButtonW.Location = New System.Drawing.Point(124, 66)
        Me.ButtonW.Name = "ButtonW"
        Me.ButtonW.Size = New System.Drawing.Size(23, 23)
        Me.ButtonW.TabIndex = 2
        Me.ButtonW.Text = "W"
        Me.ButtonW.UseVisualStyleBackColor = True
        '
        'ButtonS
        '
        Me.ButtonS.Location = New System.Drawing.Point(95, 95)
        Me.ButtonS.Name = "ButtonS"
        Me.ButtonS.Size = New System.Drawing.Size(23, 23)
        Me.ButtonS.TabIndex = 3
        Me.ButtonS.Text = "S"
        Me.ButtonS.UseVisualStyleBackColor = True
        '
        'ButtonE
        '
        Me.ButtonE.Location = New System.Drawing.Point(66, 66)
        Me.ButtonE.Name = "ButtonE"
        Me.ButtonE.Size = New System.Drawing.Size(23, 23)
        Me.ButtonE.TabIndex = 0
        Me.ButtonE.Text = "E"
        Me.ButtonE.UseVisualStyleBackColor = True
        '
        'ButtonMenu
        '
        Me.ButtonMenu.Location = New System.Drawing.Point(66, 138)
        Me.ButtonMenu.Name = "ButtonMenu"
        Me.ButtonMenu.Size = New System.Drawing.Size(81, 23)
        Me.ButtonMenu.TabIndex = 4
        Me.ButtonMenu.Text = "MENU"
        Me.ButtonMenu.UseVisualStyleBackColor = True
        '
        'FormHC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(212, 173)
        Me.Controls.Add(Me.ButtonMenu)
        Me.Controls.Add(Me.ButtonE)
        Me.Controls.Add(Me.ButtonS)
        Me.Controls.Add(Me.ButtonW)
        Me.Controls.Add(Me.ButtonN)
        Me.Controls.Add(Me.TextBoxDisplay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormHC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pulsantiera Virtuale"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxDisplay As System.Windows.Forms.TextBox
    Friend WithEvents TimerDisplay As System.Windows.Forms.Timer
    Friend WithEvents ButtonN As System.Windows.Forms.Button
    Friend WithEvents ButtonW As System.Windows.Forms.Button
    Friend WithEvents ButtonS As System.Windows.Forms.Button
    Friend WithEvents ButtonE As System.Windows.Forms.Button
    Friend WithEvents ButtonMenu As System.Windows.Forms.Button
End Class
