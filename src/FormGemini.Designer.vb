<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGemini
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents MenuStripGemini As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialPortGemini As System.IO.Ports.SerialPort
    Friend WithEvents TimerCheckStatus As System.Windows.Forms.Timer
    Friend WithEvents MenuGemini As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuConnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuGotoSpeed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTvc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDisplay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDisplay0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDisplay1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDisplay2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDisplay3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDisplay4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDisplay5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDisplay6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuDisplay7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDisplay8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuModel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuModelAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuModelSync As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusPier As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusDec As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusAlt As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents ButtonPark As System.Windows.Forms.Button
    Friend WithEvents ButtonE As System.Windows.Forms.Button
    Friend WithEvents ButtonW As System.Windows.Forms.Button
    Friend WithEvents ButtonN As System.Windows.Forms.Button
    Friend WithEvents ButtonS As System.Windows.Forms.Button
    Friend WithEvents RadioButtonGuiding As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCentering As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSlewing As System.Windows.Forms.RadioButton
    Friend WithEvents UpDownCentering As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownGuiding As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownSlewing As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxManual As System.Windows.Forms.GroupBox
    Friend WithEvents MenuSetPark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBoxFocus As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonFocusOut As System.Windows.Forms.Button
    Friend WithEvents ButtonFocusIn As System.Windows.Forms.Button
    Friend WithEvents RadioFocusSlow As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFocusMid As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFocusFast As System.Windows.Forms.RadioButton
    Friend WithEvents MenuInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusConnect As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusAr As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusAzm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusHourAngle As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusSideralTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusUT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuAlarm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerClock As System.Windows.Forms.Timer
    Friend WithEvents MenuHandControl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonConnect As System.Windows.Forms.Button
    Friend WithEvents ImageListLed As System.Windows.Forms.ImageList
    Friend WithEvents MenuGoto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSolarSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMercury As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVenus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMoon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMars As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuJupiter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuUranus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNeptune As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPluto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBrightStars As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMessier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNGC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuIC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSh2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLBN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLDN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuWDS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSAO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupStatus As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBoxAlign As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxJ2K As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxLimits As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxModel As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonSleep As System.Windows.Forms.Button
    Friend WithEvents GroupBoxTrack As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBoxTrack As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonWake As System.Windows.Forms.Button
    Friend WithEvents GroupBoxVelocity As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxSlewing As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxCentering As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxGuiding As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxTracking As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxNoTracking As System.Windows.Forms.PictureBox
    Friend WithEvents MenuGeo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuInfoSoftLevel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSearchX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSearchMeander As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMeridianFlip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTracking As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTrackSideral As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTrackKing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTrackMoon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTrackSun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTrackNone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTrackLoop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTrackCustom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBoxHandMode As System.Windows.Forms.GroupBox
    Friend WithEvents RadioAllSpeeds As System.Windows.Forms.RadioButton
    Friend WithEvents RadioPhotoMode As System.Windows.Forms.RadioButton
    Friend WithEvents RadioVisualMode As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuPrecession As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEqLoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEqJ2k As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRefraction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuObsLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuObsLogClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuUserCatSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuUserCatLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MyOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MySaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuUserCatClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuUserCat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBoxPec As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxPecTraining As System.Windows.Forms.PictureBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxPecBackup As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxPecData As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxPecActive As System.Windows.Forms.PictureBox
    Friend WithEvents LabelPecCounter As System.Windows.Forms.Label
    Friend WithEvents ProgressBarPec As System.Windows.Forms.ProgressBar
    Friend WithEvents ButtonPecStop As System.Windows.Forms.Button
    Friend WithEvents ButtonPecStart As System.Windows.Forms.Button
    Friend WithEvents ButtonStartTraining As System.Windows.Forms.Button
    Friend WithEvents ButtonStopTraining As System.Windows.Forms.Button
    Friend WithEvents MenuSavePec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLoadPec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuClearPec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuShowModel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuModelReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLimitsShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuLimitsSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFirmware As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuReboot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRestart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuHgm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMi As System.Windows.Forms.ToolStripMenuItem

End Class
