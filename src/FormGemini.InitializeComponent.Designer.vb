Partial Class FormGemini
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGemini))
        Me.MenuStripGemini = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuUserCatSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuUserCatLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuUserCatClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuSavePec = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLoadPec = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuClearPec = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuGeo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuGemini = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuConnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuTracking = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTrackSideral = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTrackKing = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTrackMoon = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTrackSun = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTrackNone = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTrackLoop = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTrackCustom = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuGotoSpeed = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTvc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuDisplay = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDisplay0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDisplay1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDisplay2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDisplay3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDisplay4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDisplay5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDisplay6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuDisplay7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDisplay8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAlarm = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHandControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuMeridianFlip = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSearchX = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSearchMeander = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuSetPark = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLimitsSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLimitsShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuPrecession = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEqLoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEqJ2k = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRefraction = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuGoto = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSolarSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSun = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuMercury = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuVenus = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuMoon = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuMars = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuJupiter = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSaturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuUranus = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNeptune = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuPluto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuBrightStars = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuMessier = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNGC = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuIC = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSh2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLBN = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLDN = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuPN = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuWDS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSAO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuUserCat = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuModel = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuModelAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuModelSync = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuShowModel = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuModelReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFirmware = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuReboot = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRestart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuHgm = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuMi = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuInfoSoftLevel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuObsLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuObsLogClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerialPortGemini = New System.IO.Ports.SerialPort(Me.components)
        Me.TimerCheckStatus = New System.Windows.Forms.Timer(Me.components)
        Me.StatusPier = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusDec = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusAlt = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.StatusHourAngle = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusUT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ButtonPark = New System.Windows.Forms.Button()
        Me.ButtonE = New System.Windows.Forms.Button()
        Me.ButtonW = New System.Windows.Forms.Button()
        Me.ButtonN = New System.Windows.Forms.Button()
        Me.ButtonS = New System.Windows.Forms.Button()
        Me.RadioButtonGuiding = New System.Windows.Forms.RadioButton()
        Me.RadioButtonCentering = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSlewing = New System.Windows.Forms.RadioButton()
        Me.UpDownCentering = New System.Windows.Forms.NumericUpDown()
        Me.UpDownGuiding = New System.Windows.Forms.NumericUpDown()
        Me.UpDownSlewing = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxManual = New System.Windows.Forms.GroupBox()
        Me.GroupBoxFocus = New System.Windows.Forms.GroupBox()
        Me.ButtonFocusOut = New System.Windows.Forms.Button()
        Me.ButtonFocusIn = New System.Windows.Forms.Button()
        Me.RadioFocusSlow = New System.Windows.Forms.RadioButton()
        Me.RadioFocusMid = New System.Windows.Forms.RadioButton()
        Me.RadioFocusFast = New System.Windows.Forms.RadioButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusConnect = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusAr = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusAzm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusSideralTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimerClock = New System.Windows.Forms.Timer(Me.components)
        Me.ImageListLed = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupStatus = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBoxJ2K = New System.Windows.Forms.PictureBox()
        Me.PictureBoxLimits = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBoxModel = New System.Windows.Forms.PictureBox()
        Me.PictureBoxAlign = New System.Windows.Forms.PictureBox()
        Me.ButtonSleep = New System.Windows.Forms.Button()
        Me.GroupBoxTrack = New System.Windows.Forms.GroupBox()
        Me.ButtonWake = New System.Windows.Forms.Button()
        Me.PictureBoxTrack = New System.Windows.Forms.PictureBox()
        Me.GroupBoxVelocity = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBoxSlewing = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBoxCentering = New System.Windows.Forms.PictureBox()
        Me.PictureBoxGuiding = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBoxTracking = New System.Windows.Forms.PictureBox()
        Me.PictureBoxNoTracking = New System.Windows.Forms.PictureBox()
        Me.GroupBoxHandMode = New System.Windows.Forms.GroupBox()
        Me.RadioAllSpeeds = New System.Windows.Forms.RadioButton()
        Me.RadioPhotoMode = New System.Windows.Forms.RadioButton()
        Me.RadioVisualMode = New System.Windows.Forms.RadioButton()
        Me.MyOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.MySaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.ButtonConnect = New System.Windows.Forms.Button()
        Me.GroupBoxPec = New System.Windows.Forms.GroupBox()
        Me.ButtonStartTraining = New System.Windows.Forms.Button()
        Me.ButtonStopTraining = New System.Windows.Forms.Button()
        Me.ButtonPecStart = New System.Windows.Forms.Button()
        Me.ButtonPecStop = New System.Windows.Forms.Button()
        Me.LabelPecCounter = New System.Windows.Forms.Label()
        Me.ProgressBarPec = New System.Windows.Forms.ProgressBar()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBoxPecTraining = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBoxPecBackup = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PictureBoxPecData = New System.Windows.Forms.PictureBox()
        Me.PictureBoxPecActive = New System.Windows.Forms.PictureBox()
        Me.MenuStripGemini.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        CType(Me.UpDownCentering, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownGuiding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownSlewing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxManual.SuspendLayout()
        Me.GroupBoxFocus.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupStatus.SuspendLayout()
        CType(Me.PictureBoxJ2K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxLimits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxModel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxAlign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxTrack.SuspendLayout()
        CType(Me.PictureBoxTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxVelocity.SuspendLayout()
        CType(Me.PictureBoxSlewing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxCentering, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxGuiding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxTracking, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxNoTracking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxHandMode.SuspendLayout()
        Me.GroupBoxPec.SuspendLayout()
        CType(Me.PictureBoxPecTraining, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxPecBackup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxPecData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxPecActive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStripGemini
        '
        Me.MenuStripGemini.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuGemini, Me.MenuGoto, Me.MenuModel, Me.MenuFirmware, Me.MenuInfo})
        Me.MenuStripGemini.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripGemini.Name = "MenuStripGemini"
        Me.MenuStripGemini.Size = New System.Drawing.Size(491, 24)
        Me.MenuStripGemini.TabIndex = 0
        Me.MenuStripGemini.Text = "MenuStrip1"
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuUserCatSave, Me.MenuUserCatLoad, Me.MenuUserCatClear, Me.ToolStripMenuItem12, Me.MenuSavePec, Me.MenuLoadPec, Me.MenuClearPec, Me.ToolStripMenuItem16, Me.MenuGeo, Me.MenuSettings, Me.ToolStripMenuItem14, Me.MenuQuit})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Size = New System.Drawing.Size(35, 20)
        Me.MenuFile.Text = "File"
        '
        'MenuUserCatSave
        '
        Me.MenuUserCatSave.Enabled = False
        Me.MenuUserCatSave.Name = "MenuUserCatSave"
        Me.MenuUserCatSave.Size = New System.Drawing.Size(199, 22)
        Me.MenuUserCatSave.Text = "Salva catalogo utente..."
        '
        'MenuUserCatLoad
        '
        Me.MenuUserCatLoad.Enabled = False
        Me.MenuUserCatLoad.Name = "MenuUserCatLoad"
        Me.MenuUserCatLoad.Size = New System.Drawing.Size(199, 22)
        Me.MenuUserCatLoad.Text = "Carica catalogo utente..."
        '
        'MenuUserCatClear
        '
        Me.MenuUserCatClear.Enabled = False
        Me.MenuUserCatClear.Name = "MenuUserCatClear"
        Me.MenuUserCatClear.Size = New System.Drawing.Size(199, 22)
        Me.MenuUserCatClear.Text = "Cancella catalogo utente"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(196, 6)
        '
        'MenuSavePec
        '
        Me.MenuSavePec.Enabled = False
        Me.MenuSavePec.Name = "MenuSavePec"
        Me.MenuSavePec.Size = New System.Drawing.Size(199, 22)
        Me.MenuSavePec.Text = "Salva i dati del PEC..."
        '
        'MenuLoadPec
        '
        Me.MenuLoadPec.Enabled = False
        Me.MenuLoadPec.Name = "MenuLoadPec"
        Me.MenuLoadPec.Size = New System.Drawing.Size(199, 22)
        Me.MenuLoadPec.Text = "Carica i dati del PEC..."
        '
        'MenuClearPec
        '
        Me.MenuClearPec.Enabled = False
        Me.MenuClearPec.Name = "MenuClearPec"
        Me.MenuClearPec.Size = New System.Drawing.Size(199, 22)
        Me.MenuClearPec.Text = "Cancella i dati del PEC..."
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(196, 6)
        '
        'MenuGeo
        '
        Me.MenuGeo.Name = "MenuGeo"
        Me.MenuGeo.Size = New System.Drawing.Size(199, 22)
        Me.MenuGeo.Text = "Coordinate geografiche..."
        '
        'MenuSettings
        '
        Me.MenuSettings.Name = "MenuSettings"
        Me.MenuSettings.Size = New System.Drawing.Size(199, 22)
        Me.MenuSettings.Text = "Impostazioni..."
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(196, 6)
        '
        'MenuQuit
        '
        Me.MenuQuit.Name = "MenuQuit"
        Me.MenuQuit.Size = New System.Drawing.Size(199, 22)
        Me.MenuQuit.Text = "Esci da AstroGemini"
        '
        'MenuGemini
        '
        Me.MenuGemini.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuConnect, Me.ToolStripMenuItem2, Me.MenuTracking, Me.MenuGotoSpeed, Me.MenuTvc, Me.ToolStripMenuItem10, Me.MenuDisplay, Me.MenuAlarm, Me.MenuHandControl, Me.ToolStripMenuItem8, Me.MenuMeridianFlip, Me.MenuFind, Me.ToolStripMenuItem9, Me.MenuSetPark, Me.MenuLimitsSet, Me.MenuLimitsShow, Me.ToolStripMenuItem7, Me.MenuPrecession, Me.MenuRefraction})
        Me.MenuGemini.Name = "MenuGemini"
        Me.MenuGemini.Size = New System.Drawing.Size(50, 20)
        Me.MenuGemini.Text = "Gemini"
        '
        'MenuConnect
        '
        Me.MenuConnect.Name = "MenuConnect"
        Me.MenuConnect.Size = New System.Drawing.Size(201, 22)
        Me.MenuConnect.Text = "Connessione"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(198, 6)
        '
        'MenuTracking
        '
        Me.MenuTracking.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTrackSideral, Me.MenuTrackKing, Me.MenuTrackMoon, Me.MenuTrackSun, Me.MenuTrackNone, Me.MenuTrackLoop, Me.MenuTrackCustom})
        Me.MenuTracking.Enabled = False
        Me.MenuTracking.Name = "MenuTracking"
        Me.MenuTracking.Size = New System.Drawing.Size(201, 22)
        Me.MenuTracking.Text = "Velocità di inseguimento"
        '
        'MenuTrackSideral
        '
        Me.MenuTrackSideral.Name = "MenuTrackSideral"
        Me.MenuTrackSideral.Size = New System.Drawing.Size(164, 22)
        Me.MenuTrackSideral.Text = "Siderale"
        '
        'MenuTrackKing
        '
        Me.MenuTrackKing.Name = "MenuTrackKing"
        Me.MenuTrackKing.Size = New System.Drawing.Size(164, 22)
        Me.MenuTrackKing.Text = "King"
        '
        'MenuTrackMoon
        '
        Me.MenuTrackMoon.Name = "MenuTrackMoon"
        Me.MenuTrackMoon.Size = New System.Drawing.Size(164, 22)
        Me.MenuTrackMoon.Text = "Lunare"
        '
        'MenuTrackSun
        '
        Me.MenuTrackSun.Name = "MenuTrackSun"
        Me.MenuTrackSun.Size = New System.Drawing.Size(164, 22)
        Me.MenuTrackSun.Text = "Solare"
        '
        'MenuTrackNone
        '
        Me.MenuTrackNone.Name = "MenuTrackNone"
        Me.MenuTrackNone.Size = New System.Drawing.Size(164, 22)
        Me.MenuTrackNone.Text = "Terrestre"
        '
        'MenuTrackLoop
        '
        Me.MenuTrackLoop.Enabled = False
        Me.MenuTrackLoop.Name = "MenuTrackLoop"
        Me.MenuTrackLoop.Size = New System.Drawing.Size(164, 22)
        Me.MenuTrackLoop.Text = "Anello chiuso"
        '
        'MenuTrackCustom
        '
        Me.MenuTrackCustom.Enabled = False
        Me.MenuTrackCustom.Name = "MenuTrackCustom"
        Me.MenuTrackCustom.Size = New System.Drawing.Size(164, 22)
        Me.MenuTrackCustom.Text = "Definita dall'utente"
        '
        'MenuGotoSpeed
        '
        Me.MenuGotoSpeed.Enabled = False
        Me.MenuGotoSpeed.Name = "MenuGotoSpeed"
        Me.MenuGotoSpeed.Size = New System.Drawing.Size(201, 22)
        Me.MenuGotoSpeed.Text = "Velocità di puntamento..."
        '
        'MenuTvc
        '
        Me.MenuTvc.Enabled = False
        Me.MenuTvc.Name = "MenuTvc"
        Me.MenuTvc.Size = New System.Drawing.Size(201, 22)
        Me.MenuTvc.Text = "Valore del TVC..."
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(198, 6)
        '
        'MenuDisplay
        '
        Me.MenuDisplay.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuDisplay0, Me.MenuDisplay1, Me.MenuDisplay2, Me.MenuDisplay3, Me.MenuDisplay4, Me.MenuDisplay5, Me.MenuDisplay6, Me.ToolStripMenuItem1, Me.MenuDisplay7, Me.MenuDisplay8})
        Me.MenuDisplay.Enabled = False
        Me.MenuDisplay.Name = "MenuDisplay"
        Me.MenuDisplay.Size = New System.Drawing.Size(201, 22)
        Me.MenuDisplay.Text = "Luminosità del display"
        '
        'MenuDisplay0
        '
        Me.MenuDisplay0.Name = "MenuDisplay0"
        Me.MenuDisplay0.Size = New System.Drawing.Size(162, 22)
        Me.MenuDisplay0.Text = "100%"
        '
        'MenuDisplay1
        '
        Me.MenuDisplay1.Name = "MenuDisplay1"
        Me.MenuDisplay1.Size = New System.Drawing.Size(162, 22)
        Me.MenuDisplay1.Text = "53%"
        '
        'MenuDisplay2
        '
        Me.MenuDisplay2.Name = "MenuDisplay2"
        Me.MenuDisplay2.Size = New System.Drawing.Size(162, 22)
        Me.MenuDisplay2.Text = "40%"
        '
        'MenuDisplay3
        '
        Me.MenuDisplay3.Name = "MenuDisplay3"
        Me.MenuDisplay3.Size = New System.Drawing.Size(162, 22)
        Me.MenuDisplay3.Text = "27%"
        '
        'MenuDisplay4
        '
        Me.MenuDisplay4.Name = "MenuDisplay4"
        Me.MenuDisplay4.Size = New System.Drawing.Size(162, 22)
        Me.MenuDisplay4.Text = "20%"
        '
        'MenuDisplay5
        '
        Me.MenuDisplay5.Name = "MenuDisplay5"
        Me.MenuDisplay5.Size = New System.Drawing.Size(162, 22)
        Me.MenuDisplay5.Text = "13%"
        '
        'MenuDisplay6
        '
        Me.MenuDisplay6.Name = "MenuDisplay6"
        Me.MenuDisplay6.Size = New System.Drawing.Size(162, 22)
        Me.MenuDisplay6.Text = "6.6%"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(159, 6)
        '
        'MenuDisplay7
        '
        Me.MenuDisplay7.Name = "MenuDisplay7"
        Me.MenuDisplay7.Size = New System.Drawing.Size(162, 22)
        Me.MenuDisplay7.Text = "Spento"
        '
        'MenuDisplay8
        '
        Me.MenuDisplay8.Name = "MenuDisplay8"
        Me.MenuDisplay8.Size = New System.Drawing.Size(162, 22)
        Me.MenuDisplay8.Text = "Verifica del display"
        '
        'MenuAlarm
        '
        Me.MenuAlarm.Enabled = False
        Me.MenuAlarm.Name = "MenuAlarm"
        Me.MenuAlarm.Size = New System.Drawing.Size(201, 22)
        Me.MenuAlarm.Text = "Allarme..."
        '
        'MenuHandControl
        '
        Me.MenuHandControl.Enabled = False
        Me.MenuHandControl.Name = "MenuHandControl"
        Me.MenuHandControl.Size = New System.Drawing.Size(201, 22)
        Me.MenuHandControl.Text = "Controllo manuale..."
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(198, 6)
        '
        'MenuMeridianFlip
        '
        Me.MenuMeridianFlip.Enabled = False
        Me.MenuMeridianFlip.Name = "MenuMeridianFlip"
        Me.MenuMeridianFlip.Size = New System.Drawing.Size(201, 22)
        Me.MenuMeridianFlip.Text = "Salto del meridiano"
        '
        'MenuFind
        '
        Me.MenuFind.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSearchX, Me.MenuSearchMeander})
        Me.MenuFind.Enabled = False
        Me.MenuFind.Name = "MenuFind"
        Me.MenuFind.Size = New System.Drawing.Size(201, 22)
        Me.MenuFind.Text = "Ricerca"
        '
        'MenuSearchX
        '
        Me.MenuSearchX.Name = "MenuSearchX"
        Me.MenuSearchX.Size = New System.Drawing.Size(177, 22)
        Me.MenuSearchX.Text = "Spostamento ad X"
        '
        'MenuSearchMeander
        '
        Me.MenuSearchMeander.Name = "MenuSearchMeander"
        Me.MenuSearchMeander.Size = New System.Drawing.Size(177, 22)
        Me.MenuSearchMeander.Text = "Ricerca nei dintorni..."
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(198, 6)
        '
        'MenuSetPark
        '
        Me.MenuSetPark.Enabled = False
        Me.MenuSetPark.Name = "MenuSetPark"
        Me.MenuSetPark.Size = New System.Drawing.Size(201, 22)
        Me.MenuSetPark.Text = "Imposta la posizione Home"
        '
        'MenuLimitsSet
        '
        Me.MenuLimitsSet.Enabled = False
        Me.MenuLimitsSet.Name = "MenuLimitsSet"
        Me.MenuLimitsSet.Size = New System.Drawing.Size(201, 22)
        Me.MenuLimitsSet.Text = "Imposta uno dei limiti"
        '
        'MenuLimitsShow
        '
        Me.MenuLimitsShow.Enabled = False
        Me.MenuLimitsShow.Name = "MenuLimitsShow"
        Me.MenuLimitsShow.Size = New System.Drawing.Size(201, 22)
        Me.MenuLimitsShow.Text = "Visualizza i limiti attuali..."
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(198, 6)
        '
        'MenuPrecession
        '
        Me.MenuPrecession.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEqLoc, Me.MenuEqJ2k})
        Me.MenuPrecession.Enabled = False
        Me.MenuPrecession.Name = "MenuPrecession"
        Me.MenuPrecession.Size = New System.Drawing.Size(201, 22)
        Me.MenuPrecession.Text = "Sistema di coordinate"
        '
        'MenuEqLoc
        '
        Me.MenuEqLoc.Name = "MenuEqLoc"
        Me.MenuEqLoc.Size = New System.Drawing.Size(160, 22)
        Me.MenuEqLoc.Text = "Locali apparenti"
        '
        'MenuEqJ2k
        '
        Me.MenuEqJ2k.Name = "MenuEqJ2k"
        Me.MenuEqJ2k.Size = New System.Drawing.Size(160, 22)
        Me.MenuEqJ2k.Text = "Standard J2000.0"
        '
        'MenuRefraction
        '
        Me.MenuRefraction.Enabled = False
        Me.MenuRefraction.Name = "MenuRefraction"
        Me.MenuRefraction.Size = New System.Drawing.Size(201, 22)
        Me.MenuRefraction.Text = "Calcolo della rifrazione"
        '
        'MenuGoto
        '
        Me.MenuGoto.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSolarSystem, Me.ToolStripMenuItem4, Me.MenuBrightStars, Me.ToolStripMenuItem5, Me.MenuMessier, Me.MenuNGC, Me.MenuIC, Me.MenuSh2, Me.MenuLBN, Me.MenuLDN, Me.MenuPN, Me.MenuWDS, Me.MenuSAO, Me.ToolStripMenuItem15, Me.MenuUserCat})
        Me.MenuGoto.Enabled = False
        Me.MenuGoto.Name = "MenuGoto"
        Me.MenuGoto.Size = New System.Drawing.Size(47, 20)
        Me.MenuGoto.Text = "Punta"
        '
        'MenuSolarSystem
        '
        Me.MenuSolarSystem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSun, Me.MenuMercury, Me.MenuVenus, Me.MenuMoon, Me.MenuMars, Me.MenuJupiter, Me.MenuSaturn, Me.MenuUranus, Me.MenuNeptune, Me.MenuPluto})
        Me.MenuSolarSystem.Name = "MenuSolarSystem"
        Me.MenuSolarSystem.Size = New System.Drawing.Size(182, 22)
        Me.MenuSolarSystem.Text = "Sistema Solare"
        '
        'MenuSun
        '
        Me.MenuSun.Name = "MenuSun"
        Me.MenuSun.Size = New System.Drawing.Size(115, 22)
        Me.MenuSun.Text = "Sole"
        '
        'MenuMercury
        '
        Me.MenuMercury.Name = "MenuMercury"
        Me.MenuMercury.Size = New System.Drawing.Size(115, 22)
        Me.MenuMercury.Text = "Mercurio"
        '
        'MenuVenus
        '
        Me.MenuVenus.Name = "MenuVenus"
        Me.MenuVenus.Size = New System.Drawing.Size(115, 22)
        Me.MenuVenus.Text = "Venere"
        '
        'MenuMoon
        '
        Me.MenuMoon.Name = "MenuMoon"
        Me.MenuMoon.Size = New System.Drawing.Size(115, 22)
        Me.MenuMoon.Text = "Luna"
        '
        'MenuMars
        '
        Me.MenuMars.Name = "MenuMars"
        Me.MenuMars.Size = New System.Drawing.Size(115, 22)
        Me.MenuMars.Text = "Marte"
        '
        'MenuJupiter
        '
        Me.MenuJupiter.Name = "MenuJupiter"
        Me.MenuJupiter.Size = New System.Drawing.Size(115, 22)
        Me.MenuJupiter.Text = "Giove"
        '
        'MenuSaturn
        '
        Me.MenuSaturn.Name = "MenuSaturn"
        Me.MenuSaturn.Size = New System.Drawing.Size(115, 22)
        Me.MenuSaturn.Text = "Saturno"
        '
        'MenuUranus
        '
        Me.MenuUranus.Name = "MenuUranus"
        Me.MenuUranus.Size = New System.Drawing.Size(115, 22)
        Me.MenuUranus.Text = "Urano"
        '
        'MenuNeptune
        '
        Me.MenuNeptune.Name = "MenuNeptune"
        Me.MenuNeptune.Size = New System.Drawing.Size(115, 22)
        Me.MenuNeptune.Text = "Nettuno"
        '
        'MenuPluto
        '
        Me.MenuPluto.Name = "MenuPluto"
        Me.MenuPluto.Size = New System.Drawing.Size(115, 22)
        Me.MenuPluto.Text = "Plutone"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(179, 6)
        '
        'MenuBrightStars
        '
        Me.MenuBrightStars.Name = "MenuBrightStars"
        Me.MenuBrightStars.Size = New System.Drawing.Size(182, 22)
        Me.MenuBrightStars.Text = "Stelle di calibrazione..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(179, 6)
        '
        'MenuMessier
        '
        Me.MenuMessier.Name = "MenuMessier"
        Me.MenuMessier.Size = New System.Drawing.Size(182, 22)
        Me.MenuMessier.Text = "Catalogo di Messier..."
        '
        'MenuNGC
        '
        Me.MenuNGC.Name = "MenuNGC"
        Me.MenuNGC.Size = New System.Drawing.Size(182, 22)
        Me.MenuNGC.Text = "Catalogo NGC..."
        '
        'MenuIC
        '
        Me.MenuIC.Name = "MenuIC"
        Me.MenuIC.Size = New System.Drawing.Size(182, 22)
        Me.MenuIC.Text = "Catalogo IC..."
        '
        'MenuSh2
        '
        Me.MenuSh2.Name = "MenuSh2"
        Me.MenuSh2.Size = New System.Drawing.Size(182, 22)
        Me.MenuSh2.Text = "Catalogo Sh2..."
        '
        'MenuLBN
        '
        Me.MenuLBN.Name = "MenuLBN"
        Me.MenuLBN.Size = New System.Drawing.Size(182, 22)
        Me.MenuLBN.Text = "Catalogo LBN..."
        '
        'MenuLDN
        '
        Me.MenuLDN.Name = "MenuLDN"
        Me.MenuLDN.Size = New System.Drawing.Size(182, 22)
        Me.MenuLDN.Text = "Catalogo LDN..."
        '
        'MenuPN
        '
        Me.MenuPN.Name = "MenuPN"
        Me.MenuPN.Size = New System.Drawing.Size(182, 22)
        Me.MenuPN.Text = "Catalogo PN..."
        '
        'MenuWDS
        '
        Me.MenuWDS.Name = "MenuWDS"
        Me.MenuWDS.Size = New System.Drawing.Size(182, 22)
        Me.MenuWDS.Text = "Catalogo WDS..."
        '
        'MenuSAO
        '
        Me.MenuSAO.Name = "MenuSAO"
        Me.MenuSAO.Size = New System.Drawing.Size(182, 22)
        Me.MenuSAO.Text = "Catalogo SAO..."
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(179, 6)
        '
        'MenuUserCat
        '
        Me.MenuUserCat.Name = "MenuUserCat"
        Me.MenuUserCat.Size = New System.Drawing.Size(182, 22)
        Me.MenuUserCat.Text = "Catalogo utente..."
        '
        'MenuModel
        '
        Me.MenuModel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuModelAdd, Me.MenuModelSync, Me.ToolStripMenuItem17, Me.MenuShowModel, Me.MenuModelReset})
        Me.MenuModel.Enabled = False
        Me.MenuModel.Name = "MenuModel"
        Me.MenuModel.Size = New System.Drawing.Size(55, 20)
        Me.MenuModel.Text = "Modello"
        '
        'MenuModelAdd
        '
        Me.MenuModelAdd.Name = "MenuModelAdd"
        Me.MenuModelAdd.Size = New System.Drawing.Size(164, 22)
        Me.MenuModelAdd.Text = "Aggiungi una stella"
        '
        'MenuModelSync
        '
        Me.MenuModelSync.Name = "MenuModelSync"
        Me.MenuModelSync.Size = New System.Drawing.Size(164, 22)
        Me.MenuModelSync.Text = "Sincronizza"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(161, 6)
        '
        'MenuShowModel
        '
        Me.MenuShowModel.Name = "MenuShowModel"
        Me.MenuShowModel.Size = New System.Drawing.Size(164, 22)
        Me.MenuShowModel.Text = "Dati del modello..."
        '
        'MenuModelReset
        '
        Me.MenuModelReset.Name = "MenuModelReset"
        Me.MenuModelReset.Size = New System.Drawing.Size(164, 22)
        Me.MenuModelReset.Text = "Azzera il modello"
        '
        'MenuFirmware
        '
        Me.MenuFirmware.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuReboot, Me.MenuRestart, Me.ToolStripMenuItem3, Me.MenuHgm, Me.MenuMi})
        Me.MenuFirmware.Enabled = False
        Me.MenuFirmware.Name = "MenuFirmware"
        Me.MenuFirmware.Size = New System.Drawing.Size(63, 20)
        Me.MenuFirmware.Text = "Firmware"
        '
        'MenuReboot
        '
        Me.MenuReboot.Name = "MenuReboot"
        Me.MenuReboot.Size = New System.Drawing.Size(245, 22)
        Me.MenuReboot.Text = "Riavvia"
        '
        'MenuRestart
        '
        Me.MenuRestart.Name = "MenuRestart"
        Me.MenuRestart.Size = New System.Drawing.Size(245, 22)
        Me.MenuRestart.Text = "Riavvia con un nuovo modello"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(242, 6)
        '
        'MenuHgm
        '
        Me.MenuHgm.Name = "MenuHgm"
        Me.MenuHgm.Size = New System.Drawing.Size(245, 22)
        Me.MenuHgm.Text = "Ripristina per Losmandy"
        '
        'MenuMi
        '
        Me.MenuMi.Name = "MenuMi"
        Me.MenuMi.Size = New System.Drawing.Size(245, 22)
        Me.MenuMi.Text = "Ripristina per Mountain Instruments"
        '
        'MenuInfo
        '
        Me.MenuInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuAbout, Me.MenuInfoSoftLevel, Me.ToolStripMenuItem13, Me.MenuObsLog, Me.MenuObsLogClear})
        Me.MenuInfo.Name = "MenuInfo"
        Me.MenuInfo.Size = New System.Drawing.Size(78, 20)
        Me.MenuInfo.Text = "Informazioni"
        '
        'MenuAbout
        '
        Me.MenuAbout.Name = "MenuAbout"
        Me.MenuAbout.Size = New System.Drawing.Size(243, 22)
        Me.MenuAbout.Text = "Info su AstroGemini..."
        '
        'MenuInfoSoftLevel
        '
        Me.MenuInfoSoftLevel.Enabled = False
        Me.MenuInfoSoftLevel.Name = "MenuInfoSoftLevel"
        Me.MenuInfoSoftLevel.Size = New System.Drawing.Size(243, 22)
        Me.MenuInfoSoftLevel.Text = "Info su Losmandy Gemini System..."
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(240, 6)
        '
        'MenuObsLog
        '
        Me.MenuObsLog.Enabled = False
        Me.MenuObsLog.Name = "MenuObsLog"
        Me.MenuObsLog.Size = New System.Drawing.Size(243, 22)
        Me.MenuObsLog.Text = "Diario osservativo..."
        '
        'MenuObsLogClear
        '
        Me.MenuObsLogClear.Enabled = False
        Me.MenuObsLogClear.Name = "MenuObsLogClear"
        Me.MenuObsLogClear.Size = New System.Drawing.Size(243, 22)
        Me.MenuObsLogClear.Text = "Svuota il diario osservativo"
        '
        'SerialPortGemini
        '
        Me.SerialPortGemini.ReadTimeout = 500
        '
        'StatusPier
        '
        Me.StatusPier.AutoSize = False
        Me.StatusPier.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusPier.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.StatusPier.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusPier.Name = "StatusPier"
        Me.StatusPier.Size = New System.Drawing.Size(98, 19)
        Me.StatusPier.Text = "-"
        '
        'StatusDec
        '
        Me.StatusDec.AutoSize = False
        Me.StatusDec.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusDec.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.StatusDec.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusDec.Name = "StatusDec"
        Me.StatusDec.Size = New System.Drawing.Size(98, 19)
        Me.StatusDec.Text = "-"
        '
        'StatusAlt
        '
        Me.StatusAlt.AutoSize = False
        Me.StatusAlt.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusAlt.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.StatusAlt.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusAlt.Name = "StatusAlt"
        Me.StatusAlt.Size = New System.Drawing.Size(98, 19)
        Me.StatusAlt.Text = "-"
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusPier, Me.StatusDec, Me.StatusAlt, Me.StatusHourAngle, Me.StatusUT})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 302)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(491, 22)
        Me.StatusStrip2.SizingGrip = False
        Me.StatusStrip2.TabIndex = 10
        Me.StatusStrip2.Text = "StatusStrip1"
        '
        'StatusHourAngle
        '
        Me.StatusHourAngle.AutoSize = False
        Me.StatusHourAngle.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusHourAngle.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.StatusHourAngle.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusHourAngle.Name = "StatusHourAngle"
        Me.StatusHourAngle.Size = New System.Drawing.Size(98, 19)
        Me.StatusHourAngle.Text = "-"
        '
        'StatusUT
        '
        Me.StatusUT.AutoSize = False
        Me.StatusUT.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusUT.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.StatusUT.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusUT.Name = "StatusUT"
        Me.StatusUT.Size = New System.Drawing.Size(98, 19)
        Me.StatusUT.Text = "UT: 00:00:00"
        '
        'ButtonPark
        '
        Me.ButtonPark.Location = New System.Drawing.Point(35, 47)
        Me.ButtonPark.Name = "ButtonPark"
        Me.ButtonPark.Size = New System.Drawing.Size(23, 23)
        Me.ButtonPark.TabIndex = 4
        Me.ButtonPark.Text = "P"
        Me.ButtonPark.UseVisualStyleBackColor = True
        '
        'ButtonE
        '
        Me.ButtonE.Location = New System.Drawing.Point(64, 47)
        Me.ButtonE.Name = "ButtonE"
        Me.ButtonE.Size = New System.Drawing.Size(23, 23)
        Me.ButtonE.TabIndex = 2
        Me.ButtonE.Text = "E"
        Me.ButtonE.UseVisualStyleBackColor = True
        '
        'ButtonW
        '
        Me.ButtonW.Location = New System.Drawing.Point(6, 47)
        Me.ButtonW.Name = "ButtonW"
        Me.ButtonW.Size = New System.Drawing.Size(23, 23)
        Me.ButtonW.TabIndex = 0
        Me.ButtonW.Text = "W"
        Me.ButtonW.UseVisualStyleBackColor = True
        '
        'ButtonN
        '
        Me.ButtonN.Location = New System.Drawing.Point(35, 18)
        Me.ButtonN.Name = "ButtonN"
        Me.ButtonN.Size = New System.Drawing.Size(23, 23)
        Me.ButtonN.TabIndex = 1
        Me.ButtonN.Text = "N"
        Me.ButtonN.UseVisualStyleBackColor = True
        '
        'ButtonS
        '
        Me.ButtonS.Location = New System.Drawing.Point(35, 76)
        Me.ButtonS.Name = "ButtonS"
        Me.ButtonS.Size = New System.Drawing.Size(23, 23)
        Me.ButtonS.TabIndex = 3
        Me.ButtonS.Text = "S"
        Me.ButtonS.UseVisualStyleBackColor = True
        '
        'RadioButtonGuiding
        '
        Me.RadioButtonGuiding.AutoSize = True
        Me.RadioButtonGuiding.Checked = True
        Me.RadioButtonGuiding.Location = New System.Drawing.Point(150, 22)
        Me.RadioButtonGuiding.Name = "RadioButtonGuiding"
        Me.RadioButtonGuiding.Size = New System.Drawing.Size(53, 17)
        Me.RadioButtonGuiding.TabIndex = 8
        Me.RadioButtonGuiding.TabStop = True
        Me.RadioButtonGuiding.Text = "Guida"
        Me.RadioButtonGuiding.UseVisualStyleBackColor = True
        '
        'RadioButtonCentering
        '
        Me.RadioButtonCentering.AutoSize = True
        Me.RadioButtonCentering.Location = New System.Drawing.Point(150, 51)
        Me.RadioButtonCentering.Name = "RadioButtonCentering"
        Me.RadioButtonCentering.Size = New System.Drawing.Size(74, 17)
        Me.RadioButtonCentering.TabIndex = 9
        Me.RadioButtonCentering.Text = "Centratura"
        Me.RadioButtonCentering.UseVisualStyleBackColor = True
        '
        'RadioButtonSlewing
        '
        Me.RadioButtonSlewing.AutoSize = True
        Me.RadioButtonSlewing.Location = New System.Drawing.Point(150, 80)
        Me.RadioButtonSlewing.Name = "RadioButtonSlewing"
        Me.RadioButtonSlewing.Size = New System.Drawing.Size(87, 17)
        Me.RadioButtonSlewing.TabIndex = 10
        Me.RadioButtonSlewing.Text = "Spostamento"
        Me.RadioButtonSlewing.UseVisualStyleBackColor = True
        '
        'UpDownCentering
        '
        Me.UpDownCentering.Location = New System.Drawing.Point(93, 49)
        Me.UpDownCentering.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UpDownCentering.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownCentering.Name = "UpDownCentering"
        Me.UpDownCentering.Size = New System.Drawing.Size(54, 20)
        Me.UpDownCentering.TabIndex = 6
        Me.UpDownCentering.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'UpDownGuiding
        '
        Me.UpDownGuiding.DecimalPlaces = 1
        Me.UpDownGuiding.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.UpDownGuiding.Location = New System.Drawing.Point(93, 20)
        Me.UpDownGuiding.Maximum = New Decimal(New Integer() {8, 0, 0, 65536})
        Me.UpDownGuiding.Minimum = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.UpDownGuiding.Name = "UpDownGuiding"
        Me.UpDownGuiding.Size = New System.Drawing.Size(54, 20)
        Me.UpDownGuiding.TabIndex = 5
        Me.UpDownGuiding.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'UpDownSlewing
        '
        Me.UpDownSlewing.Location = New System.Drawing.Point(93, 78)
        Me.UpDownSlewing.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.UpDownSlewing.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.UpDownSlewing.Name = "UpDownSlewing"
        Me.UpDownSlewing.Size = New System.Drawing.Size(54, 20)
        Me.UpDownSlewing.TabIndex = 7
        Me.UpDownSlewing.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'GroupBoxManual
        '
        Me.GroupBoxManual.Controls.Add(Me.UpDownSlewing)
        Me.GroupBoxManual.Controls.Add(Me.UpDownGuiding)
        Me.GroupBoxManual.Controls.Add(Me.UpDownCentering)
        Me.GroupBoxManual.Controls.Add(Me.RadioButtonSlewing)
        Me.GroupBoxManual.Controls.Add(Me.RadioButtonCentering)
        Me.GroupBoxManual.Controls.Add(Me.RadioButtonGuiding)
        Me.GroupBoxManual.Controls.Add(Me.ButtonS)
        Me.GroupBoxManual.Controls.Add(Me.ButtonN)
        Me.GroupBoxManual.Controls.Add(Me.ButtonW)
        Me.GroupBoxManual.Controls.Add(Me.ButtonE)
        Me.GroupBoxManual.Controls.Add(Me.ButtonPark)
        Me.GroupBoxManual.Enabled = False
        Me.GroupBoxManual.Location = New System.Drawing.Point(12, 27)
        Me.GroupBoxManual.Name = "GroupBoxManual"
        Me.GroupBoxManual.Size = New System.Drawing.Size(240, 107)
        Me.GroupBoxManual.TabIndex = 1
        Me.GroupBoxManual.TabStop = False
        Me.GroupBoxManual.Text = "Controllo manuale"
        '
        'GroupBoxFocus
        '
        Me.GroupBoxFocus.Controls.Add(Me.ButtonFocusOut)
        Me.GroupBoxFocus.Controls.Add(Me.ButtonFocusIn)
        Me.GroupBoxFocus.Controls.Add(Me.RadioFocusSlow)
        Me.GroupBoxFocus.Controls.Add(Me.RadioFocusMid)
        Me.GroupBoxFocus.Controls.Add(Me.RadioFocusFast)
        Me.GroupBoxFocus.Enabled = False
        Me.GroupBoxFocus.Location = New System.Drawing.Point(371, 27)
        Me.GroupBoxFocus.Name = "GroupBoxFocus"
        Me.GroupBoxFocus.Size = New System.Drawing.Size(107, 78)
        Me.GroupBoxFocus.TabIndex = 3
        Me.GroupBoxFocus.TabStop = False
        Me.GroupBoxFocus.Text = "Fuocheggiatore"
        '
        'ButtonFocusOut
        '
        Me.ButtonFocusOut.Location = New System.Drawing.Point(6, 46)
        Me.ButtonFocusOut.Name = "ButtonFocusOut"
        Me.ButtonFocusOut.Size = New System.Drawing.Size(33, 23)
        Me.ButtonFocusOut.TabIndex = 1
        Me.ButtonFocusOut.Text = "Out"
        Me.ButtonFocusOut.UseVisualStyleBackColor = True
        '
        'ButtonFocusIn
        '
        Me.ButtonFocusIn.Location = New System.Drawing.Point(6, 19)
        Me.ButtonFocusIn.Name = "ButtonFocusIn"
        Me.ButtonFocusIn.Size = New System.Drawing.Size(33, 23)
        Me.ButtonFocusIn.TabIndex = 0
        Me.ButtonFocusIn.Text = "In"
        Me.ButtonFocusIn.UseVisualStyleBackColor = True
        '
        'RadioFocusSlow
        '
        Me.RadioFocusSlow.AutoSize = True
        Me.RadioFocusSlow.Location = New System.Drawing.Point(45, 55)
        Me.RadioFocusSlow.Name = "RadioFocusSlow"
        Me.RadioFocusSlow.Size = New System.Drawing.Size(52, 17)
        Me.RadioFocusSlow.TabIndex = 4
        Me.RadioFocusSlow.TabStop = True
        Me.RadioFocusSlow.Text = "Lento"
        Me.RadioFocusSlow.UseVisualStyleBackColor = True
        '
        'RadioFocusMid
        '
        Me.RadioFocusMid.AutoSize = True
        Me.RadioFocusMid.Checked = True
        Me.RadioFocusMid.Location = New System.Drawing.Point(45, 36)
        Me.RadioFocusMid.Name = "RadioFocusMid"
        Me.RadioFocusMid.Size = New System.Drawing.Size(54, 17)
        Me.RadioFocusMid.TabIndex = 3
        Me.RadioFocusMid.TabStop = True
        Me.RadioFocusMid.Text = "Medio"
        Me.RadioFocusMid.UseVisualStyleBackColor = True
        '
        'RadioFocusFast
        '
        Me.RadioFocusFast.AutoSize = True
        Me.RadioFocusFast.Location = New System.Drawing.Point(45, 17)
        Me.RadioFocusFast.Name = "RadioFocusFast"
        Me.RadioFocusFast.Size = New System.Drawing.Size(58, 17)
        Me.RadioFocusFast.TabIndex = 2
        Me.RadioFocusFast.TabStop = True
        Me.RadioFocusFast.Text = "Veloce"
        Me.RadioFocusFast.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusConnect, Me.StatusAr, Me.StatusAzm, Me.StatusSideralTime, Me.StatusLT})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 280)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(491, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 9
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusConnect
        '
        Me.StatusConnect.AutoSize = False
        Me.StatusConnect.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusConnect.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.StatusConnect.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusConnect.Name = "StatusConnect"
        Me.StatusConnect.Size = New System.Drawing.Size(98, 19)
        Me.StatusConnect.Text = "-"
        '
        'StatusAr
        '
        Me.StatusAr.AutoSize = False
        Me.StatusAr.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusAr.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.StatusAr.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusAr.Name = "StatusAr"
        Me.StatusAr.Size = New System.Drawing.Size(98, 19)
        Me.StatusAr.Text = "-"
        '
        'StatusAzm
        '
        Me.StatusAzm.AutoSize = False
        Me.StatusAzm.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusAzm.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.StatusAzm.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusAzm.Name = "StatusAzm"
        Me.StatusAzm.Size = New System.Drawing.Size(98, 19)
        Me.StatusAzm.Text = "-"
        '
        'StatusSideralTime
        '
        Me.StatusSideralTime.AutoSize = False
        Me.StatusSideralTime.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusSideralTime.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.StatusSideralTime.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusSideralTime.Name = "StatusSideralTime"
        Me.StatusSideralTime.Size = New System.Drawing.Size(98, 19)
        Me.StatusSideralTime.Text = "-"
        '
        'StatusLT
        '
        Me.StatusLT.AutoSize = False
        Me.StatusLT.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLT.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.StatusLT.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusLT.Name = "StatusLT"
        Me.StatusLT.Size = New System.Drawing.Size(98, 19)
        Me.StatusLT.Text = "LT: 00:00:00"
        '
        'TimerClock
        '
        Me.TimerClock.Interval = 1000
        '
        'ImageListLed
        '
        Me.ImageListLed.ImageStream = CType(resources.GetObject("ImageListLed.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListLed.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListLed.Images.SetKeyName(0, "LedBlack")
        Me.ImageListLed.Images.SetKeyName(1, "LedRed")
        Me.ImageListLed.Images.SetKeyName(2, "LedYellow")
        Me.ImageListLed.Images.SetKeyName(3, "LedGreen")
        Me.ImageListLed.Images.SetKeyName(4, "LedBlue")
        '
        'GroupStatus
        '
        Me.GroupStatus.Controls.Add(Me.Label3)
        Me.GroupStatus.Controls.Add(Me.Label4)
        Me.GroupStatus.Controls.Add(Me.PictureBoxJ2K)
        Me.GroupStatus.Controls.Add(Me.PictureBoxLimits)
        Me.GroupStatus.Controls.Add(Me.Label2)
        Me.GroupStatus.Controls.Add(Me.Label1)
        Me.GroupStatus.Controls.Add(Me.PictureBoxModel)
        Me.GroupStatus.Controls.Add(Me.PictureBoxAlign)
        Me.GroupStatus.Enabled = False
        Me.GroupStatus.Location = New System.Drawing.Point(258, 27)
        Me.GroupStatus.Name = "GroupStatus"
        Me.GroupStatus.Size = New System.Drawing.Size(107, 107)
        Me.GroupStatus.TabIndex = 2
        Me.GroupStatus.TabStop = False
        Me.GroupStatus.Text = "Status del Gemini"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "J2000.0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Limiti"
        '
        'PictureBoxJ2K
        '
        Me.PictureBoxJ2K.ErrorImage = Nothing
        Me.PictureBoxJ2K.Image = CType(resources.GetObject("PictureBoxJ2K.Image"), System.Drawing.Image)
        Me.PictureBoxJ2K.InitialImage = Nothing
        Me.PictureBoxJ2K.Location = New System.Drawing.Point(5, 85)
        Me.PictureBoxJ2K.Name = "PictureBoxJ2K"
        Me.PictureBoxJ2K.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxJ2K.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxJ2K.TabIndex = 19
        Me.PictureBoxJ2K.TabStop = False
        '
        'PictureBoxLimits
        '
        Me.PictureBoxLimits.ErrorImage = Nothing
        Me.PictureBoxLimits.Image = CType(resources.GetObject("PictureBoxLimits.Image"), System.Drawing.Image)
        Me.PictureBoxLimits.InitialImage = Nothing
        Me.PictureBoxLimits.Location = New System.Drawing.Point(5, 63)
        Me.PictureBoxLimits.Name = "PictureBoxLimits"
        Me.PictureBoxLimits.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxLimits.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxLimits.TabIndex = 18
        Me.PictureBoxLimits.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Modello"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Allineamento"
        '
        'PictureBoxModel
        '
        Me.PictureBoxModel.ErrorImage = Nothing
        Me.PictureBoxModel.Image = CType(resources.GetObject("PictureBoxModel.Image"), System.Drawing.Image)
        Me.PictureBoxModel.InitialImage = Nothing
        Me.PictureBoxModel.Location = New System.Drawing.Point(5, 41)
        Me.PictureBoxModel.Name = "PictureBoxModel"
        Me.PictureBoxModel.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxModel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxModel.TabIndex = 15
        Me.PictureBoxModel.TabStop = False
        '
        'PictureBoxAlign
        '
        Me.PictureBoxAlign.ErrorImage = Nothing
        Me.PictureBoxAlign.Image = CType(resources.GetObject("PictureBoxAlign.Image"), System.Drawing.Image)
        Me.PictureBoxAlign.InitialImage = Nothing
        Me.PictureBoxAlign.Location = New System.Drawing.Point(5, 19)
        Me.PictureBoxAlign.Name = "PictureBoxAlign"
        Me.PictureBoxAlign.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxAlign.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxAlign.TabIndex = 14
        Me.PictureBoxAlign.TabStop = False
        '
        'ButtonSleep
        '
        Me.ButtonSleep.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSleep.ImageIndex = 0
        Me.ButtonSleep.Location = New System.Drawing.Point(27, 16)
        Me.ButtonSleep.Name = "ButtonSleep"
        Me.ButtonSleep.Size = New System.Drawing.Size(71, 23)
        Me.ButtonSleep.TabIndex = 1
        Me.ButtonSleep.Text = "Ferma"
        Me.ButtonSleep.UseVisualStyleBackColor = True
        '
        'GroupBoxTrack
        '
        Me.GroupBoxTrack.Controls.Add(Me.ButtonWake)
        Me.GroupBoxTrack.Controls.Add(Me.PictureBoxTrack)
        Me.GroupBoxTrack.Controls.Add(Me.ButtonSleep)
        Me.GroupBoxTrack.Enabled = False
        Me.GroupBoxTrack.Location = New System.Drawing.Point(371, 190)
        Me.GroupBoxTrack.Name = "GroupBoxTrack"
        Me.GroupBoxTrack.Size = New System.Drawing.Size(107, 48)
        Me.GroupBoxTrack.TabIndex = 7
        Me.GroupBoxTrack.TabStop = False
        Me.GroupBoxTrack.Text = "Tracking"
        '
        'ButtonWake
        '
        Me.ButtonWake.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonWake.ImageIndex = 0
        Me.ButtonWake.Location = New System.Drawing.Point(27, 16)
        Me.ButtonWake.Name = "ButtonWake"
        Me.ButtonWake.Size = New System.Drawing.Size(71, 23)
        Me.ButtonWake.TabIndex = 0
        Me.ButtonWake.Text = "Avvia"
        Me.ButtonWake.UseVisualStyleBackColor = True
        Me.ButtonWake.Visible = False
        '
        'PictureBoxTrack
        '
        Me.PictureBoxTrack.ErrorImage = Nothing
        Me.PictureBoxTrack.Image = CType(resources.GetObject("PictureBoxTrack.Image"), System.Drawing.Image)
        Me.PictureBoxTrack.InitialImage = Nothing
        Me.PictureBoxTrack.Location = New System.Drawing.Point(5, 19)
        Me.PictureBoxTrack.Name = "PictureBoxTrack"
        Me.PictureBoxTrack.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxTrack.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxTrack.TabIndex = 20
        Me.PictureBoxTrack.TabStop = False
        '
        'GroupBoxVelocity
        '
        Me.GroupBoxVelocity.Controls.Add(Me.Label9)
        Me.GroupBoxVelocity.Controls.Add(Me.PictureBoxSlewing)
        Me.GroupBoxVelocity.Controls.Add(Me.Label5)
        Me.GroupBoxVelocity.Controls.Add(Me.Label6)
        Me.GroupBoxVelocity.Controls.Add(Me.PictureBoxCentering)
        Me.GroupBoxVelocity.Controls.Add(Me.PictureBoxGuiding)
        Me.GroupBoxVelocity.Controls.Add(Me.Label7)
        Me.GroupBoxVelocity.Controls.Add(Me.Label8)
        Me.GroupBoxVelocity.Controls.Add(Me.PictureBoxTracking)
        Me.GroupBoxVelocity.Controls.Add(Me.PictureBoxNoTracking)
        Me.GroupBoxVelocity.Enabled = False
        Me.GroupBoxVelocity.Location = New System.Drawing.Point(258, 140)
        Me.GroupBoxVelocity.Name = "GroupBoxVelocity"
        Me.GroupBoxVelocity.Size = New System.Drawing.Size(107, 129)
        Me.GroupBoxVelocity.TabIndex = 5
        Me.GroupBoxVelocity.TabStop = False
        Me.GroupBoxVelocity.Text = "Velocità"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 109)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Spostamento"
        '
        'PictureBoxSlewing
        '
        Me.PictureBoxSlewing.ErrorImage = Nothing
        Me.PictureBoxSlewing.Image = CType(resources.GetObject("PictureBoxSlewing.Image"), System.Drawing.Image)
        Me.PictureBoxSlewing.InitialImage = Nothing
        Me.PictureBoxSlewing.Location = New System.Drawing.Point(5, 107)
        Me.PictureBoxSlewing.Name = "PictureBoxSlewing"
        Me.PictureBoxSlewing.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxSlewing.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxSlewing.TabIndex = 22
        Me.PictureBoxSlewing.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Centratura"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Guida"
        '
        'PictureBoxCentering
        '
        Me.PictureBoxCentering.ErrorImage = Nothing
        Me.PictureBoxCentering.Image = CType(resources.GetObject("PictureBoxCentering.Image"), System.Drawing.Image)
        Me.PictureBoxCentering.InitialImage = Nothing
        Me.PictureBoxCentering.Location = New System.Drawing.Point(5, 85)
        Me.PictureBoxCentering.Name = "PictureBoxCentering"
        Me.PictureBoxCentering.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxCentering.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxCentering.TabIndex = 19
        Me.PictureBoxCentering.TabStop = False
        '
        'PictureBoxGuiding
        '
        Me.PictureBoxGuiding.ErrorImage = Nothing
        Me.PictureBoxGuiding.Image = CType(resources.GetObject("PictureBoxGuiding.Image"), System.Drawing.Image)
        Me.PictureBoxGuiding.InitialImage = Nothing
        Me.PictureBoxGuiding.Location = New System.Drawing.Point(5, 63)
        Me.PictureBoxGuiding.Name = "PictureBoxGuiding"
        Me.PictureBoxGuiding.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxGuiding.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxGuiding.TabIndex = 18
        Me.PictureBoxGuiding.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Inseguimento"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Motori fermi"
        '
        'PictureBoxTracking
        '
        Me.PictureBoxTracking.ErrorImage = Nothing
        Me.PictureBoxTracking.Image = CType(resources.GetObject("PictureBoxTracking.Image"), System.Drawing.Image)
        Me.PictureBoxTracking.InitialImage = Nothing
        Me.PictureBoxTracking.Location = New System.Drawing.Point(5, 41)
        Me.PictureBoxTracking.Name = "PictureBoxTracking"
        Me.PictureBoxTracking.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxTracking.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxTracking.TabIndex = 15
        Me.PictureBoxTracking.TabStop = False
        '
        'PictureBoxNoTracking
        '
        Me.PictureBoxNoTracking.ErrorImage = Nothing
        Me.PictureBoxNoTracking.Image = CType(resources.GetObject("PictureBoxNoTracking.Image"), System.Drawing.Image)
        Me.PictureBoxNoTracking.InitialImage = Nothing
        Me.PictureBoxNoTracking.Location = New System.Drawing.Point(5, 19)
        Me.PictureBoxNoTracking.Name = "PictureBoxNoTracking"
        Me.PictureBoxNoTracking.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxNoTracking.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxNoTracking.TabIndex = 14
        Me.PictureBoxNoTracking.TabStop = False
        '
        'GroupBoxHandMode
        '
        Me.GroupBoxHandMode.Controls.Add(Me.RadioAllSpeeds)
        Me.GroupBoxHandMode.Controls.Add(Me.RadioPhotoMode)
        Me.GroupBoxHandMode.Controls.Add(Me.RadioVisualMode)
        Me.GroupBoxHandMode.Enabled = False
        Me.GroupBoxHandMode.Location = New System.Drawing.Point(371, 111)
        Me.GroupBoxHandMode.Name = "GroupBoxHandMode"
        Me.GroupBoxHandMode.Size = New System.Drawing.Size(107, 73)
        Me.GroupBoxHandMode.TabIndex = 6
        Me.GroupBoxHandMode.TabStop = False
        Me.GroupBoxHandMode.Text = "Pulsantiera"
        '
        'RadioAllSpeeds
        '
        Me.RadioAllSpeeds.AutoCheck = False
        Me.RadioAllSpeeds.AutoSize = True
        Me.RadioAllSpeeds.Location = New System.Drawing.Point(6, 53)
        Me.RadioAllSpeeds.Name = "RadioAllSpeeds"
        Me.RadioAllSpeeds.Size = New System.Drawing.Size(75, 17)
        Me.RadioAllSpeeds.TabIndex = 2
        Me.RadioAllSpeeds.Text = "All Speeds"
        Me.RadioAllSpeeds.UseVisualStyleBackColor = True
        '
        'RadioPhotoMode
        '
        Me.RadioPhotoMode.AutoCheck = False
        Me.RadioPhotoMode.AutoSize = True
        Me.RadioPhotoMode.Location = New System.Drawing.Point(6, 34)
        Me.RadioPhotoMode.Name = "RadioPhotoMode"
        Me.RadioPhotoMode.Size = New System.Drawing.Size(83, 17)
        Me.RadioPhotoMode.TabIndex = 1
        Me.RadioPhotoMode.Text = "Photo Mode"
        Me.RadioPhotoMode.UseVisualStyleBackColor = True
        '
        'RadioVisualMode
        '
        Me.RadioVisualMode.AutoCheck = False
        Me.RadioVisualMode.AutoSize = True
        Me.RadioVisualMode.Location = New System.Drawing.Point(6, 15)
        Me.RadioVisualMode.Name = "RadioVisualMode"
        Me.RadioVisualMode.Size = New System.Drawing.Size(83, 17)
        Me.RadioVisualMode.TabIndex = 0
        Me.RadioVisualMode.Text = "Visual Mode"
        Me.RadioVisualMode.UseVisualStyleBackColor = True
        '
        'MyOpenFile
        '
        Me.MyOpenFile.FileName = "OpenFileDialog1"
        '
        'ButtonConnect
        '
        Me.ButtonConnect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonConnect.ImageIndex = 1
        Me.ButtonConnect.ImageList = Me.ImageListLed
        Me.ButtonConnect.Location = New System.Drawing.Point(371, 244)
        Me.ButtonConnect.Name = "ButtonConnect"
        Me.ButtonConnect.Size = New System.Drawing.Size(107, 25)
        Me.ButtonConnect.TabIndex = 8
        Me.ButtonConnect.Text = "Connessione"
        Me.ButtonConnect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonConnect.UseVisualStyleBackColor = True
        '
        'GroupBoxPec
        '
        Me.GroupBoxPec.Controls.Add(Me.ButtonStartTraining)
        Me.GroupBoxPec.Controls.Add(Me.ButtonStopTraining)
        Me.GroupBoxPec.Controls.Add(Me.ButtonPecStart)
        Me.GroupBoxPec.Controls.Add(Me.ButtonPecStop)
        Me.GroupBoxPec.Controls.Add(Me.LabelPecCounter)
        Me.GroupBoxPec.Controls.Add(Me.ProgressBarPec)
        Me.GroupBoxPec.Controls.Add(Me.Label10)
        Me.GroupBoxPec.Controls.Add(Me.PictureBoxPecTraining)
        Me.GroupBoxPec.Controls.Add(Me.Label12)
        Me.GroupBoxPec.Controls.Add(Me.PictureBoxPecBackup)
        Me.GroupBoxPec.Controls.Add(Me.Label13)
        Me.GroupBoxPec.Controls.Add(Me.Label14)
        Me.GroupBoxPec.Controls.Add(Me.PictureBoxPecData)
        Me.GroupBoxPec.Controls.Add(Me.PictureBoxPecActive)
        Me.GroupBoxPec.Enabled = False
        Me.GroupBoxPec.Location = New System.Drawing.Point(12, 140)
        Me.GroupBoxPec.Name = "GroupBoxPec"
        Me.GroupBoxPec.Size = New System.Drawing.Size(240, 129)
        Me.GroupBoxPec.TabIndex = 4
        Me.GroupBoxPec.TabStop = False
        Me.GroupBoxPec.Text = "Correzione dell'errore periodico"
        '
        'ButtonStartTraining
        '
        Me.ButtonStartTraining.Location = New System.Drawing.Point(128, 45)
        Me.ButtonStartTraining.Name = "ButtonStartTraining"
        Me.ButtonStartTraining.Size = New System.Drawing.Size(106, 23)
        Me.ButtonStartTraining.TabIndex = 6
        Me.ButtonStartTraining.Text = "Avvia il training"
        Me.ButtonStartTraining.UseVisualStyleBackColor = True
        '
        'ButtonStopTraining
        '
        Me.ButtonStopTraining.Location = New System.Drawing.Point(128, 45)
        Me.ButtonStopTraining.Name = "ButtonStopTraining"
        Me.ButtonStopTraining.Size = New System.Drawing.Size(106, 23)
        Me.ButtonStopTraining.TabIndex = 8
        Me.ButtonStopTraining.Text = "Ferma il training"
        Me.ButtonStopTraining.UseVisualStyleBackColor = True
        Me.ButtonStopTraining.Visible = False
        '
        'ButtonPecStart
        '
        Me.ButtonPecStart.Location = New System.Drawing.Point(128, 16)
        Me.ButtonPecStart.Name = "ButtonPecStart"
        Me.ButtonPecStart.Size = New System.Drawing.Size(106, 23)
        Me.ButtonPecStart.TabIndex = 5
        Me.ButtonPecStart.Text = "Attiva PEC"
        Me.ButtonPecStart.UseVisualStyleBackColor = True
        '
        'ButtonPecStop
        '
        Me.ButtonPecStop.Location = New System.Drawing.Point(128, 16)
        Me.ButtonPecStop.Name = "ButtonPecStop"
        Me.ButtonPecStop.Size = New System.Drawing.Size(106, 23)
        Me.ButtonPecStop.TabIndex = 7
        Me.ButtonPecStop.Text = "Disattiva PEC"
        Me.ButtonPecStop.UseVisualStyleBackColor = True
        Me.ButtonPecStop.Visible = False
        '
        'LabelPecCounter
        '
        Me.LabelPecCounter.Location = New System.Drawing.Point(93, 87)
        Me.LabelPecCounter.Name = "LabelPecCounter"
        Me.LabelPecCounter.Size = New System.Drawing.Size(142, 16)
        Me.LabelPecCounter.TabIndex = 4
        Me.LabelPecCounter.Text = "0 - 0"
        Me.LabelPecCounter.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ProgressBarPec
        '
        Me.ProgressBarPec.Location = New System.Drawing.Point(5, 106)
        Me.ProgressBarPec.Maximum = 25600
        Me.ProgressBarPec.Name = "ProgressBarPec"
        Me.ProgressBarPec.Size = New System.Drawing.Size(229, 17)
        Me.ProgressBarPec.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBarPec.TabIndex = 26
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 87)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Training"
        '
        'PictureBoxPecTraining
        '
        Me.PictureBoxPecTraining.ErrorImage = Nothing
        Me.PictureBoxPecTraining.Image = CType(resources.GetObject("PictureBoxPecTraining.Image"), System.Drawing.Image)
        Me.PictureBoxPecTraining.InitialImage = Nothing
        Me.PictureBoxPecTraining.Location = New System.Drawing.Point(5, 85)
        Me.PictureBoxPecTraining.Name = "PictureBoxPecTraining"
        Me.PictureBoxPecTraining.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxPecTraining.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxPecTraining.TabIndex = 22
        Me.PictureBoxPecTraining.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(24, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Backup disponibile"
        '
        'PictureBoxPecBackup
        '
        Me.PictureBoxPecBackup.ErrorImage = Nothing
        Me.PictureBoxPecBackup.Image = CType(resources.GetObject("PictureBoxPecBackup.Image"), System.Drawing.Image)
        Me.PictureBoxPecBackup.InitialImage = Nothing
        Me.PictureBoxPecBackup.Location = New System.Drawing.Point(5, 63)
        Me.PictureBoxPecBackup.Name = "PictureBoxPecBackup"
        Me.PictureBoxPecBackup.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxPecBackup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxPecBackup.TabIndex = 18
        Me.PictureBoxPecBackup.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(24, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Dati disponibili"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(24, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "PEC attivo"
        '
        'PictureBoxPecData
        '
        Me.PictureBoxPecData.ErrorImage = Nothing
        Me.PictureBoxPecData.Image = CType(resources.GetObject("PictureBoxPecData.Image"), System.Drawing.Image)
        Me.PictureBoxPecData.InitialImage = Nothing
        Me.PictureBoxPecData.Location = New System.Drawing.Point(5, 41)
        Me.PictureBoxPecData.Name = "PictureBoxPecData"
        Me.PictureBoxPecData.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxPecData.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxPecData.TabIndex = 15
        Me.PictureBoxPecData.TabStop = False
        '
        'PictureBoxPecActive
        '
        Me.PictureBoxPecActive.ErrorImage = Nothing
        Me.PictureBoxPecActive.Image = CType(resources.GetObject("PictureBoxPecActive.Image"), System.Drawing.Image)
        Me.PictureBoxPecActive.InitialImage = Nothing
        Me.PictureBoxPecActive.Location = New System.Drawing.Point(5, 19)
        Me.PictureBoxPecActive.Name = "PictureBoxPecActive"
        Me.PictureBoxPecActive.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxPecActive.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxPecActive.TabIndex = 14
        Me.PictureBoxPecActive.TabStop = False
        '
        'FormGemini
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(491, 324)
        Me.Controls.Add(Me.GroupBoxPec)
        Me.Controls.Add(Me.GroupBoxHandMode)
        Me.Controls.Add(Me.GroupBoxVelocity)
        Me.Controls.Add(Me.GroupBoxTrack)
        Me.Controls.Add(Me.GroupStatus)
        Me.Controls.Add(Me.ButtonConnect)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBoxFocus)
        Me.Controls.Add(Me.GroupBoxManual)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Controls.Add(Me.MenuStripGemini)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStripGemini
        Me.MaximizeBox = False
        Me.Name = "FormGemini"
        Me.Text = "AstroGemini 5"
        Me.MenuStripGemini.ResumeLayout(False)
        Me.MenuStripGemini.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        CType(Me.UpDownCentering, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownGuiding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownSlewing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxManual.ResumeLayout(False)
        Me.GroupBoxManual.PerformLayout()
        Me.GroupBoxFocus.ResumeLayout(False)
        Me.GroupBoxFocus.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupStatus.ResumeLayout(False)
        Me.GroupStatus.PerformLayout()
        CType(Me.PictureBoxJ2K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxLimits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxModel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxAlign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxTrack.ResumeLayout(False)
        Me.GroupBoxTrack.PerformLayout()
        CType(Me.PictureBoxTrack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxVelocity.ResumeLayout(False)
        Me.GroupBoxVelocity.PerformLayout()
        CType(Me.PictureBoxSlewing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxCentering, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxGuiding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxTracking, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxNoTracking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxHandMode.ResumeLayout(False)
        Me.GroupBoxHandMode.PerformLayout()
        Me.GroupBoxPec.ResumeLayout(False)
        Me.GroupBoxPec.PerformLayout()
        CType(Me.PictureBoxPecTraining, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxPecBackup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxPecData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxPecActive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
