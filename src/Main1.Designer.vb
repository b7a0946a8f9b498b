Partial Class Main1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main1))
        Me.LblFreqFromRadio = New System.Windows.Forms.Label()
        Me.LabelTXRX = New System.Windows.Forms.Label()
        Me.LblConnState = New System.Windows.Forms.Label()
        Me.LabelDataReceivedAt = New System.Windows.Forms.Label()
        Me.receivedTxt = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lbGemini = New System.Windows.Forms.RichTextBox()
        Me.lblGeminiState = New System.Windows.Forms.Label()
        Me.lblLastQuery = New System.Windows.Forms.Label()
        Me.geminiErrors = New System.Windows.Forms.RichTextBox()
        Me.lblGeminiConnection = New System.Windows.Forms.Label()
        Me.BackgroundWorkerGemini = New System.ComponentModel.BackgroundWorker()
        Me.lblBandGemini = New System.Windows.Forms.Label()
        Me.btnPWRmin = New System.Windows.Forms.Button()
        Me.pnlActions = New System.Windows.Forms.Panel()
        Me.pbStateStandby = New System.Windows.Forms.PictureBox()
        Me.pbStateRun = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnPWRHigh = New System.Windows.Forms.Button()
        Me.lblPowerOut = New System.Windows.Forms.Label()
        Me.lblPower = New System.Windows.Forms.Label()
        Me.btnStandby = New System.Windows.Forms.Button()
        Me.lblPowerOutPeak = New System.Windows.Forms.Label()
        Me.lblWriteRetries = New System.Windows.Forms.Label()
        Me.LblBandRadio = New System.Windows.Forms.Label()
        Me.btnPWRMedi = New System.Windows.Forms.Button()
        Me.LblRadioname = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblTemp = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblSWR = New System.Windows.Forms.Label()
        Me.lblAntenna = New System.Windows.Forms.Label()
        Me.btnAntA = New System.Windows.Forms.Button()
        Me.btnAntB = New System.Windows.Forms.Button()
        Me.btnAntC = New System.Windows.Forms.Button()
        Me.lblReconnects = New System.Windows.Forms.Label()
        Me.TimerTCIAlive = New System.Windows.Forms.Timer(Me.components)
        Me.lblTCITimer = New System.Windows.Forms.Label()
        Me.TimerGeminiReconnect = New System.Windows.Forms.Timer(Me.components)
        Me.lblCurrent = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pbPowerLevelFrame = New System.Windows.Forms.PictureBox()
        Me.TimerPeakHold = New System.Windows.Forms.Timer(Me.components)
        Me.pbPowerPeak = New System.Windows.Forms.PictureBox()
        Me.LblPeakHold = New System.Windows.Forms.Label()
        Me.lblCurrentPeak = New System.Windows.Forms.Label()
        Me.LblRadioInterface = New System.Windows.Forms.Label()
        Me.LblGeminiModel = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlwaysOnTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TempToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemReInit = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbGemConnected = New System.Windows.Forms.PictureBox()
        Me.pbGemDisconnected = New System.Windows.Forms.PictureBox()
        Me.pbRadioDisconnected = New System.Windows.Forms.PictureBox()
        Me.pbRadioConnected = New System.Windows.Forms.PictureBox()
        Me.TimerRadioConnFlash = New System.Windows.Forms.Timer(Me.components)
        Me.TimerGeminiFlash = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbTemp0 = New System.Windows.Forms.PictureBox()
        Me.pbTemp1 = New System.Windows.Forms.PictureBox()
        Me.pbTemp2 = New System.Windows.Forms.PictureBox()
        Me.lblTrip = New System.Windows.Forms.Label()
        Me.TimerConnectDelay = New System.Windows.Forms.Timer(Me.components)
        Me.rtTCIDebug = New System.Windows.Forms.RichTextBox()
        Me.LblPeakTemp = New System.Windows.Forms.Label()
        Me.btnBandSelect = New System.Windows.Forms.Button()
        Me.cbBandSelect = New System.Windows.Forms.ComboBox()
        Me.lblCommDetails = New System.Windows.Forms.Label()
        Me.rtTCPCatdebug = New System.Windows.Forms.RichTextBox()
        Me.TimerTCPIPAlive = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblMeter0 = New System.Windows.Forms.Label()
        Me.LblMeter1250 = New System.Windows.Forms.Label()
        Me.LblMeter250 = New System.Windows.Forms.Label()
        Me.LblMeter500 = New System.Windows.Forms.Label()
        Me.LblMeter750 = New System.Windows.Forms.Label()
        Me.LblMeter1000 = New System.Windows.Forms.Label()
        Me.pbLevel250 = New System.Windows.Forms.PictureBox()
        Me.pbLevelmeter = New System.Windows.Forms.PictureBox()
        Me.pbLevel500 = New System.Windows.Forms.PictureBox()
        Me.pbLevel750 = New System.Windows.Forms.PictureBox()
        Me.pbLevel1000 = New System.Windows.Forms.PictureBox()
        Me.pbLevel0 = New System.Windows.Forms.PictureBox()
        Me.pbLevel1250 = New System.Windows.Forms.PictureBox()
        Me.pbPeakHold = New System.Windows.Forms.PictureBox()
        Me.LblPeakPower = New System.Windows.Forms.Label()
        Me.TimerDelayedGeminiConnect = New System.Windows.Forms.Timer(Me.components)
        Me.pbSWRFrame = New System.Windows.Forms.PictureBox()
        Me.pbSWRMeter = New System.Windows.Forms.PictureBox()
        Me.pbSWRindicator = New System.Windows.Forms.PictureBox()
        Me.pbSWRMeterDim = New System.Windows.Forms.PictureBox()
        Me.LblSplit = New System.Windows.Forms.Label()
        Me.TimerTCIQuery = New System.Windows.Forms.Timer(Me.components)
        Me.TimerFlashHighSWR = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LblRadioConnInfo = New System.Windows.Forms.Label()
        Me.lblGeminiConnInfo = New System.Windows.Forms.Label()
        Me.pbAlarmGeminiOn = New System.Windows.Forms.PictureBox()
        Me.pbAlarmRadioOn = New System.Windows.Forms.PictureBox()
        Me.pbAlarmGeminiOff = New System.Windows.Forms.PictureBox()
        Me.pbAlarmRadioOff = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblMode = New System.Windows.Forms.Label()
        Me.LblTXPeak = New System.Windows.Forms.Label()
        Me.pbLevelMeterDim = New System.Windows.Forms.PictureBox()
        Me.TimerUDPAlive = New System.Windows.Forms.Timer(Me.components)
        Me.TCIListenerWatchDog = New System.Windows.Forms.Timer(Me.components)
        Me.lblUDPOutput = New System.Windows.Forms.Label()
        Me.LblUDPLed = New System.Windows.Forms.Label()
        Me.TimerUDPSendLED = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnRun = New System.Windows.Forms.Button()
        Me.pbDonate = New System.Windows.Forms.PictureBox()
        Me.lblCallsign = New System.Windows.Forms.Label()
        Me.TimerUDPSendState = New System.Windows.Forms.Timer(Me.components)
        Me.cbSelectUDPRadio = New System.Windows.Forms.ComboBox()
        Me.pnlActions.SuspendLayout()
        CType(Me.pbStateStandby, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbStateRun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPowerLevelFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPowerPeak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.pbGemConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbGemDisconnected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbRadioDisconnected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbRadioConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTemp0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTemp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTemp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLevel250, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLevelmeter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLevel500, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLevel750, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLevel1000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLevel0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLevel1250, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPeakHold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSWRFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSWRMeter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSWRindicator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSWRMeterDim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.pbAlarmGeminiOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAlarmRadioOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAlarmGeminiOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAlarmRadioOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLevelMeterDim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDonate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblFreqFromRadio
        '
        Me.LblFreqFromRadio.BackColor = System.Drawing.Color.Transparent
        Me.LblFreqFromRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFreqFromRadio.ForeColor = System.Drawing.Color.DarkOliveGreen
        Me.LblFreqFromRadio.Location = New System.Drawing.Point(101, 118)
        Me.LblFreqFromRadio.Name = "LblFreqFromRadio"
        Me.LblFreqFromRadio.Size = New System.Drawing.Size(135, 31)
        Me.LblFreqFromRadio.TabIndex = 1
        Me.LblFreqFromRadio.Text = "LblFreqFromRadio"
        Me.LblFreqFromRadio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblFreqFromRadio.UseCompatibleTextRendering = True
        '
        'LabelTXRX
        '
        Me.LabelTXRX.AutoSize = True
        Me.LabelTXRX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTXRX.Location = New System.Drawing.Point(268, 469)
        Me.LabelTXRX.Name = "LabelTXRX"
        Me.LabelTXRX.Size = New System.Drawing.Size(109, 24)
        Me.LabelTXRX.TabIndex = 2
        Me.LabelTXRX.Text = "LabelTXRX"
        Me.LabelTXRX.Visible = False
        '
        'LblConnState
        '
        Me.LblConnState.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblConnState.ForeColor = System.Drawing.Color.White
        Me.LblConnState.Location = New System.Drawing.Point(58, 23)
        Me.LblConnState.Name = "LblConnState"
        Me.LblConnState.Size = New System.Drawing.Size(150, 20)
        Me.LblConnState.TabIndex = 5
        Me.LblConnState.Text = "LblConnState"
        '
        'LabelDataReceivedAt
        '
        Me.LabelDataReceivedAt.AutoSize = True
        Me.LabelDataReceivedAt.Location = New System.Drawing.Point(256, 540)
        Me.LabelDataReceivedAt.Name = "LabelDataReceivedAt"
        Me.LabelDataReceivedAt.Size = New System.Drawing.Size(39, 13)
        Me.LabelDataReceivedAt.TabIndex = 6
        Me.LabelDataReceivedAt.Text = "Label2"
        Me.LabelDataReceivedAt.Visible = False
        '
        'receivedTxt
        '
        Me.receivedTxt.FormattingEnabled = True
        Me.receivedTxt.Location = New System.Drawing.Point(653, 429)
        Me.receivedTxt.Name = "receivedTxt"
        Me.receivedTxt.Size = New System.Drawing.Size(331, 173)
        Me.receivedTxt.TabIndex = 7
        Me.receivedTxt.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(10, 453)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 46)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "TCI connect"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'lbGemini
        '
        Me.lbGemini.Location = New System.Drawing.Point(514, 422)
        Me.lbGemini.Name = "lbGemini"
        Me.lbGemini.Size = New System.Drawing.Size(438, 96)
        Me.lbGemini.TabIndex = 17
        Me.lbGemini.Text = ""
        Me.lbGemini.Visible = False
        '
        'lblGeminiState
        '
        Me.lblGeminiState.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGeminiState.BackColor = System.Drawing.Color.Black
        Me.lblGeminiState.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGeminiState.ForeColor = System.Drawing.Color.Red
        Me.lblGeminiState.Location = New System.Drawing.Point(342, 85)
        Me.lblGeminiState.Name = "lblGeminiState"
        Me.lblGeminiState.Size = New System.Drawing.Size(112, 24)
        Me.lblGeminiState.TabIndex = 20
        Me.lblGeminiState.Text = "lblGeminiState"
        '
        'lblLastQuery
        '
        Me.lblLastQuery.AutoSize = True
        Me.lblLastQuery.Location = New System.Drawing.Point(509, 589)
        Me.lblLastQuery.Name = "lblLastQuery"
        Me.lblLastQuery.Size = New System.Drawing.Size(96, 13)
        Me.lblLastQuery.TabIndex = 22
        Me.lblLastQuery.Text = "lblReconnectTimer"
        Me.lblLastQuery.Visible = False
        '
        'geminiErrors
        '
        Me.geminiErrors.Location = New System.Drawing.Point(642, 28)
        Me.geminiErrors.Name = "geminiErrors"
        Me.geminiErrors.Size = New System.Drawing.Size(438, 61)
        Me.geminiErrors.TabIndex = 23
        Me.geminiErrors.Text = ""
        Me.geminiErrors.Visible = False
        '
        'lblGeminiConnection
        '
        Me.lblGeminiConnection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGeminiConnection.AutoSize = True
        Me.lblGeminiConnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGeminiConnection.ForeColor = System.Drawing.Color.White
        Me.lblGeminiConnection.Location = New System.Drawing.Point(296, 23)
        Me.lblGeminiConnection.Name = "lblGeminiConnection"
        Me.lblGeminiConnection.Size = New System.Drawing.Size(156, 17)
        Me.lblGeminiConnection.TabIndex = 24
        Me.lblGeminiConnection.Text = "lblGeminiConnection"
        '
        'lblBandGemini
        '
        Me.lblBandGemini.AutoSize = True
        Me.lblBandGemini.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBandGemini.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.lblBandGemini.Location = New System.Drawing.Point(104, 184)
        Me.lblBandGemini.Name = "lblBandGemini"
        Me.lblBandGemini.Size = New System.Drawing.Size(125, 20)
        Me.lblBandGemini.TabIndex = 29
        Me.lblBandGemini.Text = "lblBandGemini"
        Me.lblBandGemini.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPWRmin
        '
        Me.btnPWRmin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPWRmin.BackColor = System.Drawing.Color.Silver
        Me.btnPWRmin.FlatAppearance.BorderSize = 0
        Me.btnPWRmin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPWRmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPWRmin.Location = New System.Drawing.Point(285, 165)
        Me.btnPWRmin.Name = "btnPWRmin"
        Me.btnPWRmin.Size = New System.Drawing.Size(55, 25)
        Me.btnPWRmin.TabIndex = 30
        Me.btnPWRmin.Text = "MIN"
        Me.btnPWRmin.UseVisualStyleBackColor = False
        '
        'pnlActions
        '
        Me.pnlActions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlActions.BackColor = System.Drawing.Color.Black
        Me.pnlActions.Controls.Add(Me.pbStateStandby)
        Me.pnlActions.Controls.Add(Me.pbStateRun)
        Me.pnlActions.Controls.Add(Me.Label16)
        Me.pnlActions.Controls.Add(Me.Label8)
        Me.pnlActions.Controls.Add(Me.Label15)
        Me.pnlActions.Location = New System.Drawing.Point(277, 83)
        Me.pnlActions.Name = "pnlActions"
        Me.pnlActions.Size = New System.Drawing.Size(185, 165)
        Me.pnlActions.TabIndex = 118
        '
        'pbStateStandby
        '
        Me.pbStateStandby.BackgroundImage = CType(resources.GetObject("pbStateStandby.BackgroundImage"), System.Drawing.Image)
        Me.pbStateStandby.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbStateStandby.Location = New System.Drawing.Point(38, 26)
        Me.pbStateStandby.Name = "pbStateStandby"
        Me.pbStateStandby.Size = New System.Drawing.Size(112, 28)
        Me.pbStateStandby.TabIndex = 69
        Me.pbStateStandby.TabStop = False
        Me.pbStateStandby.Visible = False
        '
        'pbStateRun
        '
        Me.pbStateRun.BackgroundImage = CType(resources.GetObject("pbStateRun.BackgroundImage"), System.Drawing.Image)
        Me.pbStateRun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbStateRun.Location = New System.Drawing.Point(38, 26)
        Me.pbStateRun.Name = "pbStateRun"
        Me.pbStateRun.Size = New System.Drawing.Size(112, 28)
        Me.pbStateRun.TabIndex = 68
        Me.pbStateRun.TabStop = False
        Me.pbStateRun.Visible = False
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Black
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DimGray
        Me.Label16.Location = New System.Drawing.Point(5, 60)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 20)
        Me.Label16.TabIndex = 67
        Me.Label16.Text = "PWR:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Black
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(5, 113)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 20)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "Ant:"
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Black
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DimGray
        Me.Label15.Location = New System.Drawing.Point(5, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(58, 20)
        Me.Label15.TabIndex = 66
        Me.Label15.Text = "State:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnPWRHigh
        '
        Me.btnPWRHigh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPWRHigh.BackColor = System.Drawing.Color.Silver
        Me.btnPWRHigh.FlatAppearance.BorderSize = 0
        Me.btnPWRHigh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPWRHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPWRHigh.Location = New System.Drawing.Point(399, 165)
        Me.btnPWRHigh.Name = "btnPWRHigh"
        Me.btnPWRHigh.Size = New System.Drawing.Size(55, 25)
        Me.btnPWRHigh.TabIndex = 31
        Me.btnPWRHigh.Text = "HIGH"
        Me.btnPWRHigh.UseVisualStyleBackColor = False
        '
        'lblPowerOut
        '
        Me.lblPowerOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPowerOut.Location = New System.Drawing.Point(378, 521)
        Me.lblPowerOut.Name = "lblPowerOut"
        Me.lblPowerOut.Size = New System.Drawing.Size(136, 38)
        Me.lblPowerOut.TabIndex = 32
        Me.lblPowerOut.Text = "lblPowerOut"
        Me.lblPowerOut.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPowerOut.Visible = False
        '
        'lblPower
        '
        Me.lblPower.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPower.BackColor = System.Drawing.Color.Black
        Me.lblPower.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPower.ForeColor = System.Drawing.Color.SlateGray
        Me.lblPower.Location = New System.Drawing.Point(342, 141)
        Me.lblPower.Name = "lblPower"
        Me.lblPower.Size = New System.Drawing.Size(105, 22)
        Me.lblPower.TabIndex = 33
        Me.lblPower.Text = "lblPower"
        '
        'btnStandby
        '
        Me.btnStandby.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStandby.BackColor = System.Drawing.Color.Silver
        Me.btnStandby.FlatAppearance.BorderSize = 0
        Me.btnStandby.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStandby.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStandby.Location = New System.Drawing.Point(368, 109)
        Me.btnStandby.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStandby.Name = "btnStandby"
        Me.btnStandby.Size = New System.Drawing.Size(85, 28)
        Me.btnStandby.TabIndex = 34
        Me.btnStandby.Text = "Standby"
        Me.btnStandby.UseVisualStyleBackColor = False
        '
        'lblPowerOutPeak
        '
        Me.lblPowerOutPeak.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPowerOutPeak.Location = New System.Drawing.Point(469, 493)
        Me.lblPowerOutPeak.Name = "lblPowerOutPeak"
        Me.lblPowerOutPeak.Size = New System.Drawing.Size(136, 37)
        Me.lblPowerOutPeak.TabIndex = 35
        Me.lblPowerOutPeak.Text = "lblPowerpeak"
        Me.lblPowerOutPeak.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPowerOutPeak.Visible = False
        '
        'lblWriteRetries
        '
        Me.lblWriteRetries.AutoSize = True
        Me.lblWriteRetries.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWriteRetries.ForeColor = System.Drawing.Color.Red
        Me.lblWriteRetries.Location = New System.Drawing.Point(683, 554)
        Me.lblWriteRetries.Name = "lblWriteRetries"
        Me.lblWriteRetries.Size = New System.Drawing.Size(63, 20)
        Me.lblWriteRetries.TabIndex = 36
        Me.lblWriteRetries.Text = "Label5"
        Me.lblWriteRetries.Visible = False
        '
        'LblBandRadio
        '
        Me.LblBandRadio.AutoSize = True
        Me.LblBandRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBandRadio.ForeColor = System.Drawing.Color.DarkOliveGreen
        Me.LblBandRadio.Location = New System.Drawing.Point(104, 154)
        Me.LblBandRadio.Name = "LblBandRadio"
        Me.LblBandRadio.Size = New System.Drawing.Size(122, 20)
        Me.LblBandRadio.TabIndex = 37
        Me.LblBandRadio.Text = "LblBandRadio"
        '
        'btnPWRMedi
        '
        Me.btnPWRMedi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPWRMedi.BackColor = System.Drawing.Color.Silver
        Me.btnPWRMedi.FlatAppearance.BorderSize = 0
        Me.btnPWRMedi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPWRMedi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPWRMedi.Location = New System.Drawing.Point(342, 165)
        Me.btnPWRMedi.Name = "btnPWRMedi"
        Me.btnPWRMedi.Size = New System.Drawing.Size(55, 25)
        Me.btnPWRMedi.TabIndex = 38
        Me.btnPWRMedi.Text = "MED"
        Me.btnPWRMedi.UseVisualStyleBackColor = False
        '
        'LblRadioname
        '
        Me.LblRadioname.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRadioname.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.LblRadioname.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblRadioname.Location = New System.Drawing.Point(5, 124)
        Me.LblRadioname.Name = "LblRadioname"
        Me.LblRadioname.Size = New System.Drawing.Size(111, 20)
        Me.LblRadioname.TabIndex = 39
        Me.LblRadioname.Text = "LblRadioname"
        Me.LblRadioname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(5, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 20)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Band Gemini"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblTemp
        '
        Me.LblTemp.AutoSize = True
        Me.LblTemp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTemp.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.LblTemp.Location = New System.Drawing.Point(105, 219)
        Me.LblTemp.Name = "LblTemp"
        Me.LblTemp.Size = New System.Drawing.Size(72, 18)
        Me.LblTemp.TabIndex = 41
        Me.LblTemp.Text = "LblTemp"
        '
        'Label6
        '
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label6.Location = New System.Drawing.Point(5, 218)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 20)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "PA Temp"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(5, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 20)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "SWR"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblSWR
        '
        Me.LblSWR.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSWR.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.LblSWR.Location = New System.Drawing.Point(72, 87)
        Me.LblSWR.Margin = New System.Windows.Forms.Padding(0)
        Me.LblSWR.Name = "LblSWR"
        Me.LblSWR.Size = New System.Drawing.Size(34, 20)
        Me.LblSWR.TabIndex = 44
        Me.LblSWR.Text = "LblSWR"
        Me.LblSWR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAntenna
        '
        Me.lblAntenna.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAntenna.BackColor = System.Drawing.Color.Black
        Me.lblAntenna.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAntenna.ForeColor = System.Drawing.Color.SlateGray
        Me.lblAntenna.Location = New System.Drawing.Point(324, 193)
        Me.lblAntenna.Name = "lblAntenna"
        Me.lblAntenna.Size = New System.Drawing.Size(131, 24)
        Me.lblAntenna.TabIndex = 46
        Me.lblAntenna.Text = "lblAntenna"
        '
        'btnAntA
        '
        Me.btnAntA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAntA.BackColor = System.Drawing.Color.Silver
        Me.btnAntA.FlatAppearance.BorderSize = 0
        Me.btnAntA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAntA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAntA.ForeColor = System.Drawing.Color.Black
        Me.btnAntA.Location = New System.Drawing.Point(285, 219)
        Me.btnAntA.Name = "btnAntA"
        Me.btnAntA.Size = New System.Drawing.Size(55, 25)
        Me.btnAntA.TabIndex = 47
        Me.btnAntA.Text = "A"
        Me.btnAntA.UseVisualStyleBackColor = False
        '
        'btnAntB
        '
        Me.btnAntB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAntB.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAntB.BackColor = System.Drawing.Color.Silver
        Me.btnAntB.FlatAppearance.BorderSize = 0
        Me.btnAntB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAntB.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAntB.ForeColor = System.Drawing.Color.Black
        Me.btnAntB.Location = New System.Drawing.Point(342, 219)
        Me.btnAntB.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAntB.Name = "btnAntB"
        Me.btnAntB.Size = New System.Drawing.Size(55, 25)
        Me.btnAntB.TabIndex = 48
        Me.btnAntB.Text = "B"
        Me.btnAntB.UseVisualStyleBackColor = False
        '
        'btnAntC
        '
        Me.btnAntC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAntC.BackColor = System.Drawing.Color.Silver
        Me.btnAntC.FlatAppearance.BorderSize = 0
        Me.btnAntC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAntC.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAntC.ForeColor = System.Drawing.Color.Black
        Me.btnAntC.Location = New System.Drawing.Point(399, 219)
        Me.btnAntC.Name = "btnAntC"
        Me.btnAntC.Size = New System.Drawing.Size(55, 25)
        Me.btnAntC.TabIndex = 49
        Me.btnAntC.Text = "C"
        Me.btnAntC.UseVisualStyleBackColor = False
        '
        'lblReconnects
        '
        Me.lblReconnects.AutoSize = True
        Me.lblReconnects.ForeColor = System.Drawing.Color.Cyan
        Me.lblReconnects.Location = New System.Drawing.Point(380, 415)
        Me.lblReconnects.Name = "lblReconnects"
        Me.lblReconnects.Size = New System.Drawing.Size(75, 13)
        Me.lblReconnects.TabIndex = 50
        Me.lblReconnects.Text = "lblReconnects"
        Me.lblReconnects.Visible = False
        '
        'TimerTCIAlive
        '
        Me.TimerTCIAlive.Interval = 2000
        '
        'lblTCITimer
        '
        Me.lblTCITimer.AutoSize = True
        Me.lblTCITimer.Location = New System.Drawing.Point(15, 415)
        Me.lblTCITimer.Name = "lblTCITimer"
        Me.lblTCITimer.Size = New System.Drawing.Size(60, 13)
        Me.lblTCITimer.TabIndex = 51
        Me.lblTCITimer.Text = "lblTCITimer"
        Me.lblTCITimer.Visible = False
        '
        'TimerGeminiReconnect
        '
        Me.TimerGeminiReconnect.Interval = 2000
        '
        'lblCurrent
        '
        Me.lblCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrent.Location = New System.Drawing.Point(430, 562)
        Me.lblCurrent.Name = "lblCurrent"
        Me.lblCurrent.Size = New System.Drawing.Size(136, 27)
        Me.lblCurrent.TabIndex = 53
        Me.lblCurrent.Text = "lblCurrent"
        Me.lblCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCurrent.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(232, 453)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 20)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "Label9"
        Me.Label9.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(233, 493)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 56
        Me.Label10.Text = "Label10"
        Me.Label10.Visible = False
        '
        'pbPowerLevelFrame
        '
        Me.pbPowerLevelFrame.BackColor = System.Drawing.Color.Black
        Me.pbPowerLevelFrame.Location = New System.Drawing.Point(12, 30)
        Me.pbPowerLevelFrame.Name = "pbPowerLevelFrame"
        Me.pbPowerLevelFrame.Size = New System.Drawing.Size(298, 31)
        Me.pbPowerLevelFrame.TabIndex = 57
        Me.pbPowerLevelFrame.TabStop = False
        '
        'pbPowerPeak
        '
        Me.pbPowerPeak.BackColor = System.Drawing.Color.Yellow
        Me.pbPowerPeak.Location = New System.Drawing.Point(12, 30)
        Me.pbPowerPeak.Name = "pbPowerPeak"
        Me.pbPowerPeak.Size = New System.Drawing.Size(2, 30)
        Me.pbPowerPeak.TabIndex = 59
        Me.pbPowerPeak.TabStop = False
        Me.pbPowerPeak.Visible = False
        '
        'LblPeakHold
        '
        Me.LblPeakHold.AutoSize = True
        Me.LblPeakHold.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPeakHold.ForeColor = System.Drawing.Color.Olive
        Me.LblPeakHold.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPeakHold.Location = New System.Drawing.Point(309, 28)
        Me.LblPeakHold.Margin = New System.Windows.Forms.Padding(0)
        Me.LblPeakHold.Name = "LblPeakHold"
        Me.LblPeakHold.Size = New System.Drawing.Size(133, 37)
        Me.LblPeakHold.TabIndex = 60
        Me.LblPeakHold.Text = "1250 W"
        '
        'lblCurrentPeak
        '
        Me.lblCurrentPeak.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentPeak.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.lblCurrentPeak.Location = New System.Drawing.Point(105, 249)
        Me.lblCurrentPeak.Name = "lblCurrentPeak"
        Me.lblCurrentPeak.Size = New System.Drawing.Size(136, 23)
        Me.lblCurrentPeak.TabIndex = 61
        Me.lblCurrentPeak.Text = "lblCurrentPeak"
        Me.lblCurrentPeak.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblRadioInterface
        '
        Me.LblRadioInterface.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblRadioInterface.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRadioInterface.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.LblRadioInterface.Location = New System.Drawing.Point(58, 3)
        Me.LblRadioInterface.Name = "LblRadioInterface"
        Me.LblRadioInterface.Size = New System.Drawing.Size(170, 18)
        Me.LblRadioInterface.TabIndex = 64
        Me.LblRadioInterface.Text = "lblRadioInterface"
        Me.LblRadioInterface.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGeminiModel
        '
        Me.LblGeminiModel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblGeminiModel.AutoSize = True
        Me.LblGeminiModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGeminiModel.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.LblGeminiModel.Location = New System.Drawing.Point(298, 4)
        Me.LblGeminiModel.Name = "LblGeminiModel"
        Me.LblGeminiModel.Size = New System.Drawing.Size(63, 17)
        Me.LblGeminiModel.TabIndex = 65
        Me.LblGeminiModel.Text = "Gemini:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Black
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.DiagToolStripMenuItem, Me.AlwaysOnTopToolStripMenuItem, Me.MiniToolStripMenuItem, Me.TempToolStripMenuItem, Me.ToolStripMenuItemReInit, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(468, 24)
        Me.MenuStrip1.TabIndex = 68
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.BackColor = System.Drawing.Color.Black
        Me.SettingsToolStripMenuItem.Enabled = False
        Me.SettingsToolStripMenuItem.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'DiagToolStripMenuItem
        '
        Me.DiagToolStripMenuItem.Enabled = False
        Me.DiagToolStripMenuItem.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.DiagToolStripMenuItem.Name = "DiagToolStripMenuItem"
        Me.DiagToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.DiagToolStripMenuItem.Text = "Diag"
        '
        'AlwaysOnTopToolStripMenuItem
        '
        Me.AlwaysOnTopToolStripMenuItem.Enabled = False
        Me.AlwaysOnTopToolStripMenuItem.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.AlwaysOnTopToolStripMenuItem.Name = "AlwaysOnTopToolStripMenuItem"
        Me.AlwaysOnTopToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.AlwaysOnTopToolStripMenuItem.Text = "On top"
        '
        'MiniToolStripMenuItem
        '
        Me.MiniToolStripMenuItem.Enabled = False
        Me.MiniToolStripMenuItem.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.MiniToolStripMenuItem.Name = "MiniToolStripMenuItem"
        Me.MiniToolStripMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.MiniToolStripMenuItem.Text = "Mini-View"
        '
        'TempToolStripMenuItem
        '
        Me.TempToolStripMenuItem.Enabled = False
        Me.TempToolStripMenuItem.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TempToolStripMenuItem.Name = "TempToolStripMenuItem"
        Me.TempToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
        Me.TempToolStripMenuItem.Text = "Temp History"
        '
        'ToolStripMenuItemReInit
        '
        Me.ToolStripMenuItemReInit.Enabled = False
        Me.ToolStripMenuItemReInit.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripMenuItemReInit.Name = "ToolStripMenuItemReInit"
        Me.ToolStripMenuItemReInit.Size = New System.Drawing.Size(54, 20)
        Me.ToolStripMenuItemReInit.Text = "Re-Init"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Enabled = False
        Me.AboutToolStripMenuItem.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'pbGemConnected
        '
        Me.pbGemConnected.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbGemConnected.BackgroundImage = CType(resources.GetObject("pbGemConnected.BackgroundImage"), System.Drawing.Image)
        Me.pbGemConnected.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbGemConnected.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbGemConnected.Location = New System.Drawing.Point(260, 7)
        Me.pbGemConnected.Name = "pbGemConnected"
        Me.pbGemConnected.Size = New System.Drawing.Size(30, 29)
        Me.pbGemConnected.TabIndex = 69
        Me.pbGemConnected.TabStop = False
        Me.pbGemConnected.Visible = False
        '
        'pbGemDisconnected
        '
        Me.pbGemDisconnected.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbGemDisconnected.BackgroundImage = CType(resources.GetObject("pbGemDisconnected.BackgroundImage"), System.Drawing.Image)
        Me.pbGemDisconnected.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbGemDisconnected.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbGemDisconnected.Location = New System.Drawing.Point(260, 7)
        Me.pbGemDisconnected.Name = "pbGemDisconnected"
        Me.pbGemDisconnected.Size = New System.Drawing.Size(30, 29)
        Me.pbGemDisconnected.TabIndex = 72
        Me.pbGemDisconnected.TabStop = False
        Me.pbGemDisconnected.Visible = False
        '
        'pbRadioDisconnected
        '
        Me.pbRadioDisconnected.BackgroundImage = CType(resources.GetObject("pbRadioDisconnected.BackgroundImage"), System.Drawing.Image)
        Me.pbRadioDisconnected.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbRadioDisconnected.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbRadioDisconnected.Location = New System.Drawing.Point(22, 7)
        Me.pbRadioDisconnected.Name = "pbRadioDisconnected"
        Me.pbRadioDisconnected.Size = New System.Drawing.Size(30, 29)
        Me.pbRadioDisconnected.TabIndex = 73
        Me.pbRadioDisconnected.TabStop = False
        Me.pbRadioDisconnected.Visible = False
        '
        'pbRadioConnected
        '
        Me.pbRadioConnected.BackgroundImage = CType(resources.GetObject("pbRadioConnected.BackgroundImage"), System.Drawing.Image)
        Me.pbRadioConnected.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbRadioConnected.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbRadioConnected.Location = New System.Drawing.Point(22, 7)
        Me.pbRadioConnected.Name = "pbRadioConnected"
        Me.pbRadioConnected.Size = New System.Drawing.Size(30, 29)
        Me.pbRadioConnected.TabIndex = 74
        Me.pbRadioConnected.TabStop = False
        Me.pbRadioConnected.Visible = False
        '
        'TimerRadioConnFlash
        '
        Me.TimerRadioConnFlash.Interval = 500
        '
        'TimerGeminiFlash
        '
        Me.TimerGeminiFlash.Interval = 500
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label2.Location = New System.Drawing.Point(5, 251)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 20)
        Me.Label2.TabIndex = 76
        Me.Label2.Text = "Current"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(5, 154)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 20)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Band Radio"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbTemp0
        '
        Me.pbTemp0.BackgroundImage = CType(resources.GetObject("pbTemp0.BackgroundImage"), System.Drawing.Image)
        Me.pbTemp0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbTemp0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbTemp0.Location = New System.Drawing.Point(69, 210)
        Me.pbTemp0.Name = "pbTemp0"
        Me.pbTemp0.Size = New System.Drawing.Size(40, 40)
        Me.pbTemp0.TabIndex = 78
        Me.pbTemp0.TabStop = False
        Me.pbTemp0.Visible = False
        '
        'pbTemp1
        '
        Me.pbTemp1.BackgroundImage = CType(resources.GetObject("pbTemp1.BackgroundImage"), System.Drawing.Image)
        Me.pbTemp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbTemp1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbTemp1.Location = New System.Drawing.Point(69, 210)
        Me.pbTemp1.Name = "pbTemp1"
        Me.pbTemp1.Size = New System.Drawing.Size(40, 40)
        Me.pbTemp1.TabIndex = 79
        Me.pbTemp1.TabStop = False
        Me.pbTemp1.Visible = False
        '
        'pbTemp2
        '
        Me.pbTemp2.BackgroundImage = CType(resources.GetObject("pbTemp2.BackgroundImage"), System.Drawing.Image)
        Me.pbTemp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbTemp2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbTemp2.Location = New System.Drawing.Point(69, 210)
        Me.pbTemp2.Name = "pbTemp2"
        Me.pbTemp2.Size = New System.Drawing.Size(40, 40)
        Me.pbTemp2.TabIndex = 80
        Me.pbTemp2.TabStop = False
        Me.pbTemp2.Visible = False
        '
        'lblTrip
        '
        Me.lblTrip.BackColor = System.Drawing.Color.Red
        Me.lblTrip.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTrip.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrip.ForeColor = System.Drawing.Color.White
        Me.lblTrip.Location = New System.Drawing.Point(0, 24)
        Me.lblTrip.Name = "lblTrip"
        Me.lblTrip.Size = New System.Drawing.Size(34, 36)
        Me.lblTrip.TabIndex = 82
        Me.lblTrip.Text = "Label3"
        Me.lblTrip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTrip.Visible = False
        '
        'rtTCIDebug
        '
        Me.rtTCIDebug.Location = New System.Drawing.Point(639, 92)
        Me.rtTCIDebug.Name = "rtTCIDebug"
        Me.rtTCIDebug.Size = New System.Drawing.Size(441, 546)
        Me.rtTCIDebug.TabIndex = 83
        Me.rtTCIDebug.Text = ""
        Me.rtTCIDebug.Visible = False
        '
        'LblPeakTemp
        '
        Me.LblPeakTemp.AutoSize = True
        Me.LblPeakTemp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblPeakTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPeakTemp.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.LblPeakTemp.Location = New System.Drawing.Point(166, 219)
        Me.LblPeakTemp.Name = "LblPeakTemp"
        Me.LblPeakTemp.Size = New System.Drawing.Size(51, 18)
        Me.LblPeakTemp.TabIndex = 85
        Me.LblPeakTemp.Text = "Label3"
        '
        'btnBandSelect
        '
        Me.btnBandSelect.BackColor = System.Drawing.Color.Silver
        Me.btnBandSelect.FlatAppearance.BorderSize = 0
        Me.btnBandSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBandSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBandSelect.ForeColor = System.Drawing.Color.Black
        Me.btnBandSelect.Location = New System.Drawing.Point(199, 180)
        Me.btnBandSelect.Margin = New System.Windows.Forms.Padding(0)
        Me.btnBandSelect.Name = "btnBandSelect"
        Me.btnBandSelect.Size = New System.Drawing.Size(69, 26)
        Me.btnBandSelect.TabIndex = 86
        Me.btnBandSelect.Text = "select"
        Me.btnBandSelect.UseVisualStyleBackColor = False
        '
        'cbBandSelect
        '
        Me.cbBandSelect.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbBandSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbBandSelect.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.cbBandSelect.FormattingEnabled = True
        Me.cbBandSelect.Items.AddRange(New Object() {"472kHz", "1.8MHz", "3.5MHz", "5MHz", "7MHz", "10MHz", "14MHz", "18MHz", "21MHz", "24MHz", "28MHz", "50MHz"})
        Me.cbBandSelect.Location = New System.Drawing.Point(107, 180)
        Me.cbBandSelect.Name = "cbBandSelect"
        Me.cbBandSelect.Size = New System.Drawing.Size(90, 26)
        Me.cbBandSelect.TabIndex = 87
        Me.cbBandSelect.Visible = False
        '
        'lblCommDetails
        '
        Me.lblCommDetails.AutoSize = True
        Me.lblCommDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCommDetails.ForeColor = System.Drawing.Color.Yellow
        Me.lblCommDetails.Location = New System.Drawing.Point(206, 67)
        Me.lblCommDetails.Name = "lblCommDetails"
        Me.lblCommDetails.Size = New System.Drawing.Size(104, 17)
        Me.lblCommDetails.TabIndex = 88
        Me.lblCommDetails.Text = "lblCommDetails"
        Me.lblCommDetails.Visible = False
        '
        'rtTCPCatdebug
        '
        Me.rtTCPCatdebug.Location = New System.Drawing.Point(100, 442)
        Me.rtTCPCatdebug.MaximumSize = New System.Drawing.Size(547, 371)
        Me.rtTCPCatdebug.Name = "rtTCPCatdebug"
        Me.rtTCPCatdebug.Size = New System.Drawing.Size(441, 151)
        Me.rtTCPCatdebug.TabIndex = 92
        Me.rtTCPCatdebug.Text = ""
        Me.rtTCPCatdebug.Visible = False
        '
        'TimerTCPIPAlive
        '
        Me.TimerTCPIPAlive.Interval = 4000
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Violet
        Me.Label3.Location = New System.Drawing.Point(208, 576)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 94
        Me.Label3.Text = "Label3"
        Me.Label3.Visible = False
        '
        'LblMeter0
        '
        Me.LblMeter0.AutoSize = True
        Me.LblMeter0.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblMeter0.Location = New System.Drawing.Point(8, 63)
        Me.LblMeter0.Name = "LblMeter0"
        Me.LblMeter0.Size = New System.Drawing.Size(13, 13)
        Me.LblMeter0.TabIndex = 95
        Me.LblMeter0.Text = "0"
        '
        'LblMeter1250
        '
        Me.LblMeter1250.AutoSize = True
        Me.LblMeter1250.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblMeter1250.Location = New System.Drawing.Point(284, 63)
        Me.LblMeter1250.Name = "LblMeter1250"
        Me.LblMeter1250.Size = New System.Drawing.Size(31, 13)
        Me.LblMeter1250.TabIndex = 96
        Me.LblMeter1250.Text = "1250"
        '
        'LblMeter250
        '
        Me.LblMeter250.AutoSize = True
        Me.LblMeter250.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblMeter250.Location = New System.Drawing.Point(62, 64)
        Me.LblMeter250.Name = "LblMeter250"
        Me.LblMeter250.Size = New System.Drawing.Size(25, 13)
        Me.LblMeter250.TabIndex = 97
        Me.LblMeter250.Text = "250"
        '
        'LblMeter500
        '
        Me.LblMeter500.AutoSize = True
        Me.LblMeter500.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblMeter500.Location = New System.Drawing.Point(122, 63)
        Me.LblMeter500.Name = "LblMeter500"
        Me.LblMeter500.Size = New System.Drawing.Size(25, 13)
        Me.LblMeter500.TabIndex = 98
        Me.LblMeter500.Text = "500"
        '
        'LblMeter750
        '
        Me.LblMeter750.AutoSize = True
        Me.LblMeter750.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblMeter750.Location = New System.Drawing.Point(181, 63)
        Me.LblMeter750.Name = "LblMeter750"
        Me.LblMeter750.Size = New System.Drawing.Size(25, 13)
        Me.LblMeter750.TabIndex = 99
        Me.LblMeter750.Text = "750"
        '
        'LblMeter1000
        '
        Me.LblMeter1000.AutoSize = True
        Me.LblMeter1000.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblMeter1000.Location = New System.Drawing.Point(232, 63)
        Me.LblMeter1000.Name = "LblMeter1000"
        Me.LblMeter1000.Size = New System.Drawing.Size(31, 13)
        Me.LblMeter1000.TabIndex = 100
        Me.LblMeter1000.Text = "1000"
        '
        'pbLevel250
        '
        Me.pbLevel250.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pbLevel250.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbLevel250.Location = New System.Drawing.Point(72, 30)
        Me.pbLevel250.Margin = New System.Windows.Forms.Padding(0)
        Me.pbLevel250.Name = "pbLevel250"
        Me.pbLevel250.Size = New System.Drawing.Size(1, 33)
        Me.pbLevel250.TabIndex = 101
        Me.pbLevel250.TabStop = False
        '
        'pbLevelmeter
        '
        Me.pbLevelmeter.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pbLevelmeter.BackgroundImage = CType(resources.GetObject("pbLevelmeter.BackgroundImage"), System.Drawing.Image)
        Me.pbLevelmeter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbLevelmeter.Location = New System.Drawing.Point(11, 30)
        Me.pbLevelmeter.Margin = New System.Windows.Forms.Padding(0)
        Me.pbLevelmeter.Name = "pbLevelmeter"
        Me.pbLevelmeter.Size = New System.Drawing.Size(300, 30)
        Me.pbLevelmeter.TabIndex = 103
        Me.pbLevelmeter.TabStop = False
        '
        'pbLevel500
        '
        Me.pbLevel500.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pbLevel500.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbLevel500.Location = New System.Drawing.Point(133, 30)
        Me.pbLevel500.Margin = New System.Windows.Forms.Padding(0)
        Me.pbLevel500.Name = "pbLevel500"
        Me.pbLevel500.Size = New System.Drawing.Size(1, 33)
        Me.pbLevel500.TabIndex = 104
        Me.pbLevel500.TabStop = False
        '
        'pbLevel750
        '
        Me.pbLevel750.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pbLevel750.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbLevel750.Location = New System.Drawing.Point(192, 30)
        Me.pbLevel750.Margin = New System.Windows.Forms.Padding(0)
        Me.pbLevel750.Name = "pbLevel750"
        Me.pbLevel750.Size = New System.Drawing.Size(1, 33)
        Me.pbLevel750.TabIndex = 105
        Me.pbLevel750.TabStop = False
        '
        'pbLevel1000
        '
        Me.pbLevel1000.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pbLevel1000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbLevel1000.Location = New System.Drawing.Point(247, 30)
        Me.pbLevel1000.Margin = New System.Windows.Forms.Padding(0)
        Me.pbLevel1000.Name = "pbLevel1000"
        Me.pbLevel1000.Size = New System.Drawing.Size(1, 33)
        Me.pbLevel1000.TabIndex = 106
        Me.pbLevel1000.TabStop = False
        '
        'pbLevel0
        '
        Me.pbLevel0.BackColor = System.Drawing.Color.DimGray
        Me.pbLevel0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbLevel0.Location = New System.Drawing.Point(11, 30)
        Me.pbLevel0.Margin = New System.Windows.Forms.Padding(0)
        Me.pbLevel0.Name = "pbLevel0"
        Me.pbLevel0.Size = New System.Drawing.Size(2, 33)
        Me.pbLevel0.TabIndex = 107
        Me.pbLevel0.TabStop = False
        '
        'pbLevel1250
        '
        Me.pbLevel1250.BackColor = System.Drawing.Color.DimGray
        Me.pbLevel1250.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbLevel1250.Location = New System.Drawing.Point(308, 30)
        Me.pbLevel1250.Margin = New System.Windows.Forms.Padding(0)
        Me.pbLevel1250.Name = "pbLevel1250"
        Me.pbLevel1250.Size = New System.Drawing.Size(2, 33)
        Me.pbLevel1250.TabIndex = 108
        Me.pbLevel1250.TabStop = False
        '
        'pbPeakHold
        '
        Me.pbPeakHold.BackColor = System.Drawing.Color.SteelBlue
        Me.pbPeakHold.Location = New System.Drawing.Point(11, 31)
        Me.pbPeakHold.Name = "pbPeakHold"
        Me.pbPeakHold.Size = New System.Drawing.Size(3, 28)
        Me.pbPeakHold.TabIndex = 109
        Me.pbPeakHold.TabStop = False
        Me.pbPeakHold.Visible = False
        '
        'LblPeakPower
        '
        Me.LblPeakPower.BackColor = System.Drawing.Color.Transparent
        Me.LblPeakPower.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPeakPower.ForeColor = System.Drawing.Color.Gold
        Me.LblPeakPower.Location = New System.Drawing.Point(14, 31)
        Me.LblPeakPower.Name = "LblPeakPower"
        Me.LblPeakPower.Size = New System.Drawing.Size(40, 18)
        Me.LblPeakPower.TabIndex = 111
        Me.LblPeakPower.Text = "Label4"
        Me.LblPeakPower.Visible = False
        '
        'pbSWRFrame
        '
        Me.pbSWRFrame.BackColor = System.Drawing.Color.Black
        Me.pbSWRFrame.Location = New System.Drawing.Point(109, 84)
        Me.pbSWRFrame.Name = "pbSWRFrame"
        Me.pbSWRFrame.Size = New System.Drawing.Size(163, 25)
        Me.pbSWRFrame.TabIndex = 112
        Me.pbSWRFrame.TabStop = False
        '
        'pbSWRMeter
        '
        Me.pbSWRMeter.BackgroundImage = CType(resources.GetObject("pbSWRMeter.BackgroundImage"), System.Drawing.Image)
        Me.pbSWRMeter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbSWRMeter.Location = New System.Drawing.Point(111, 85)
        Me.pbSWRMeter.Name = "pbSWRMeter"
        Me.pbSWRMeter.Size = New System.Drawing.Size(160, 23)
        Me.pbSWRMeter.TabIndex = 113
        Me.pbSWRMeter.TabStop = False
        Me.pbSWRMeter.Visible = False
        '
        'pbSWRindicator
        '
        Me.pbSWRindicator.BackColor = System.Drawing.Color.White
        Me.pbSWRindicator.Location = New System.Drawing.Point(136, 85)
        Me.pbSWRindicator.Name = "pbSWRindicator"
        Me.pbSWRindicator.Size = New System.Drawing.Size(2, 23)
        Me.pbSWRindicator.TabIndex = 114
        Me.pbSWRindicator.TabStop = False
        '
        'pbSWRMeterDim
        '
        Me.pbSWRMeterDim.BackgroundImage = CType(resources.GetObject("pbSWRMeterDim.BackgroundImage"), System.Drawing.Image)
        Me.pbSWRMeterDim.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbSWRMeterDim.Location = New System.Drawing.Point(111, 85)
        Me.pbSWRMeterDim.Name = "pbSWRMeterDim"
        Me.pbSWRMeterDim.Size = New System.Drawing.Size(160, 23)
        Me.pbSWRMeterDim.TabIndex = 115
        Me.pbSWRMeterDim.TabStop = False
        Me.pbSWRMeterDim.Visible = False
        '
        'LblSplit
        '
        Me.LblSplit.BackColor = System.Drawing.Color.Red
        Me.LblSplit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LblSplit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSplit.ForeColor = System.Drawing.Color.White
        Me.LblSplit.Location = New System.Drawing.Point(233, 133)
        Me.LblSplit.Margin = New System.Windows.Forms.Padding(0)
        Me.LblSplit.Name = "LblSplit"
        Me.LblSplit.Size = New System.Drawing.Size(40, 14)
        Me.LblSplit.TabIndex = 116
        Me.LblSplit.Text = "SPLIT"
        Me.LblSplit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblSplit.Visible = False
        '
        'TimerFlashHighSWR
        '
        Me.TimerFlashHighSWR.Interval = 500
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblCommDetails)
        Me.Panel1.Controls.Add(Me.LblRadioConnInfo)
        Me.Panel1.Controls.Add(Me.lblGeminiConnInfo)
        Me.Panel1.Controls.Add(Me.pbAlarmGeminiOn)
        Me.Panel1.Controls.Add(Me.pbAlarmRadioOn)
        Me.Panel1.Controls.Add(Me.pbAlarmGeminiOff)
        Me.Panel1.Controls.Add(Me.pbAlarmRadioOff)
        Me.Panel1.Controls.Add(Me.pbRadioConnected)
        Me.Panel1.Controls.Add(Me.pbRadioDisconnected)
        Me.Panel1.Controls.Add(Me.LblRadioInterface)
        Me.Panel1.Controls.Add(Me.LblConnState)
        Me.Panel1.Controls.Add(Me.pbGemDisconnected)
        Me.Panel1.Controls.Add(Me.pbGemConnected)
        Me.Panel1.Controls.Add(Me.LblGeminiModel)
        Me.Panel1.Controls.Add(Me.lblGeminiConnection)
        Me.Panel1.Location = New System.Drawing.Point(0, 277)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(468, 47)
        Me.Panel1.TabIndex = 119
        '
        'LblRadioConnInfo
        '
        Me.LblRadioConnInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRadioConnInfo.ForeColor = System.Drawing.Color.White
        Me.LblRadioConnInfo.Location = New System.Drawing.Point(58, 23)
        Me.LblRadioConnInfo.Name = "LblRadioConnInfo"
        Me.LblRadioConnInfo.Size = New System.Drawing.Size(179, 20)
        Me.LblRadioConnInfo.TabIndex = 124
        Me.LblRadioConnInfo.Text = "Label11"
        Me.LblRadioConnInfo.Visible = False
        '
        'lblGeminiConnInfo
        '
        Me.lblGeminiConnInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGeminiConnInfo.BackColor = System.Drawing.Color.Black
        Me.lblGeminiConnInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGeminiConnInfo.ForeColor = System.Drawing.Color.White
        Me.lblGeminiConnInfo.Location = New System.Drawing.Point(298, 23)
        Me.lblGeminiConnInfo.Name = "lblGeminiConnInfo"
        Me.lblGeminiConnInfo.Size = New System.Drawing.Size(164, 17)
        Me.lblGeminiConnInfo.TabIndex = 123
        Me.lblGeminiConnInfo.Text = "lblGeminiConnInfo"
        Me.lblGeminiConnInfo.Visible = False
        '
        'pbAlarmGeminiOn
        '
        Me.pbAlarmGeminiOn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbAlarmGeminiOn.BackgroundImage = CType(resources.GetObject("pbAlarmGeminiOn.BackgroundImage"), System.Drawing.Image)
        Me.pbAlarmGeminiOn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbAlarmGeminiOn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbAlarmGeminiOn.Location = New System.Drawing.Point(243, 7)
        Me.pbAlarmGeminiOn.Name = "pbAlarmGeminiOn"
        Me.pbAlarmGeminiOn.Size = New System.Drawing.Size(15, 15)
        Me.pbAlarmGeminiOn.TabIndex = 92
        Me.pbAlarmGeminiOn.TabStop = False
        Me.pbAlarmGeminiOn.Visible = False
        '
        'pbAlarmRadioOn
        '
        Me.pbAlarmRadioOn.BackgroundImage = CType(resources.GetObject("pbAlarmRadioOn.BackgroundImage"), System.Drawing.Image)
        Me.pbAlarmRadioOn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbAlarmRadioOn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbAlarmRadioOn.Location = New System.Drawing.Point(4, 7)
        Me.pbAlarmRadioOn.Name = "pbAlarmRadioOn"
        Me.pbAlarmRadioOn.Size = New System.Drawing.Size(15, 15)
        Me.pbAlarmRadioOn.TabIndex = 91
        Me.pbAlarmRadioOn.TabStop = False
        Me.pbAlarmRadioOn.Visible = False
        '
        'pbAlarmGeminiOff
        '
        Me.pbAlarmGeminiOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbAlarmGeminiOff.BackgroundImage = CType(resources.GetObject("pbAlarmGeminiOff.BackgroundImage"), System.Drawing.Image)
        Me.pbAlarmGeminiOff.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbAlarmGeminiOff.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbAlarmGeminiOff.Location = New System.Drawing.Point(243, 7)
        Me.pbAlarmGeminiOff.Name = "pbAlarmGeminiOff"
        Me.pbAlarmGeminiOff.Size = New System.Drawing.Size(15, 15)
        Me.pbAlarmGeminiOff.TabIndex = 90
        Me.pbAlarmGeminiOff.TabStop = False
        Me.pbAlarmGeminiOff.Visible = False
        '
        'pbAlarmRadioOff
        '
        Me.pbAlarmRadioOff.BackgroundImage = CType(resources.GetObject("pbAlarmRadioOff.BackgroundImage"), System.Drawing.Image)
        Me.pbAlarmRadioOff.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbAlarmRadioOff.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbAlarmRadioOff.Location = New System.Drawing.Point(4, 7)
        Me.pbAlarmRadioOff.Name = "pbAlarmRadioOff"
        Me.pbAlarmRadioOff.Size = New System.Drawing.Size(15, 15)
        Me.pbAlarmRadioOff.TabIndex = 89
        Me.pbAlarmRadioOff.TabStop = False
        Me.pbAlarmRadioOff.Visible = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.Label4.Location = New System.Drawing.Point(44, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 20)
        Me.Label4.TabIndex = 120
        Me.Label4.Text = "1:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMode
        '
        Me.LblMode.BackColor = System.Drawing.Color.LawnGreen
        Me.LblMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMode.Location = New System.Drawing.Point(233, 119)
        Me.LblMode.Margin = New System.Windows.Forms.Padding(0)
        Me.LblMode.Name = "LblMode"
        Me.LblMode.Size = New System.Drawing.Size(40, 14)
        Me.LblMode.TabIndex = 121
        Me.LblMode.Text = "mode"
        Me.LblMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMode.Visible = False
        '
        'LblTXPeak
        '
        Me.LblTXPeak.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblTXPeak.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTXPeak.ForeColor = System.Drawing.Color.Olive
        Me.LblTXPeak.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblTXPeak.Location = New System.Drawing.Point(313, 27)
        Me.LblTXPeak.Margin = New System.Windows.Forms.Padding(0)
        Me.LblTXPeak.Name = "LblTXPeak"
        Me.LblTXPeak.Size = New System.Drawing.Size(133, 37)
        Me.LblTXPeak.TabIndex = 122
        Me.LblTXPeak.Text = "LblTXPeak"
        Me.LblTXPeak.Visible = False
        '
        'pbLevelMeterDim
        '
        Me.pbLevelMeterDim.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pbLevelMeterDim.BackgroundImage = CType(resources.GetObject("pbLevelMeterDim.BackgroundImage"), System.Drawing.Image)
        Me.pbLevelMeterDim.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbLevelMeterDim.Location = New System.Drawing.Point(11, 30)
        Me.pbLevelMeterDim.Margin = New System.Windows.Forms.Padding(0)
        Me.pbLevelMeterDim.Name = "pbLevelMeterDim"
        Me.pbLevelMeterDim.Size = New System.Drawing.Size(300, 30)
        Me.pbLevelMeterDim.TabIndex = 123
        Me.pbLevelMeterDim.TabStop = False
        '
        'TimerUDPAlive
        '
        Me.TimerUDPAlive.Interval = 3000
        '
        'TCIListenerWatchDog
        '
        Me.TCIListenerWatchDog.Interval = 500
        '
        'lblUDPOutput
        '
        Me.lblUDPOutput.AutoSize = True
        Me.lblUDPOutput.BackColor = System.Drawing.Color.Transparent
        Me.lblUDPOutput.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUDPOutput.ForeColor = System.Drawing.Color.DimGray
        Me.lblUDPOutput.Location = New System.Drawing.Point(200, 255)
        Me.lblUDPOutput.Name = "lblUDPOutput"
        Me.lblUDPOutput.Size = New System.Drawing.Size(57, 13)
        Me.lblUDPOutput.TabIndex = 124
        Me.lblUDPOutput.Text = "UDP-Out"
        '
        'LblUDPLed
        '
        Me.LblUDPLed.BackColor = System.Drawing.Color.OliveDrab
        Me.LblUDPLed.Location = New System.Drawing.Point(257, 256)
        Me.LblUDPLed.Name = "LblUDPLed"
        Me.LblUDPLed.Size = New System.Drawing.Size(10, 10)
        Me.LblUDPLed.TabIndex = 126
        '
        'btnRun
        '
        Me.btnRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRun.BackColor = System.Drawing.Color.Silver
        Me.btnRun.FlatAppearance.BorderSize = 0
        Me.btnRun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRun.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRun.Location = New System.Drawing.Point(285, 109)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(82, 28)
        Me.btnRun.TabIndex = 28
        Me.btnRun.Text = "Run"
        Me.btnRun.UseVisualStyleBackColor = False
        '
        'pbDonate
        '
        Me.pbDonate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbDonate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbDonate.Image = CType(resources.GetObject("pbDonate.Image"), System.Drawing.Image)
        Me.pbDonate.Location = New System.Drawing.Point(285, 251)
        Me.pbDonate.Name = "pbDonate"
        Me.pbDonate.Size = New System.Drawing.Size(166, 22)
        Me.pbDonate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbDonate.TabIndex = 142
        Me.pbDonate.TabStop = False
        '
        'lblCallsign
        '
        Me.lblCallsign.BackColor = System.Drawing.Color.Transparent
        Me.lblCallsign.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCallsign.ForeColor = System.Drawing.Color.Gold
        Me.lblCallsign.Location = New System.Drawing.Point(285, 251)
        Me.lblCallsign.Name = "lblCallsign"
        Me.lblCallsign.Size = New System.Drawing.Size(169, 23)
        Me.lblCallsign.TabIndex = 143
        Me.lblCallsign.Text = "Label11"
        Me.lblCallsign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCallsign.Visible = False
        '
        'TimerUDPSendState
        '
        Me.TimerUDPSendState.Interval = 1000
        '
        'cbSelectUDPRadio
        '
        Me.cbSelectUDPRadio.BackColor = System.Drawing.Color.DimGray
        Me.cbSelectUDPRadio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSelectUDPRadio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbSelectUDPRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSelectUDPRadio.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.cbSelectUDPRadio.FormattingEnabled = True
        Me.cbSelectUDPRadio.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.cbSelectUDPRadio.Location = New System.Drawing.Point(47, 123)
        Me.cbSelectUDPRadio.Name = "cbSelectUDPRadio"
        Me.cbSelectUDPRadio.Size = New System.Drawing.Size(40, 23)
        Me.cbSelectUDPRadio.TabIndex = 144
        Me.cbSelectUDPRadio.Visible = False
        '
        'Main1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(468, 326)
        Me.Controls.Add(Me.cbSelectUDPRadio)
        Me.Controls.Add(Me.lblCallsign)
        Me.Controls.Add(Me.pbDonate)
        Me.Controls.Add(Me.LblUDPLed)
        Me.Controls.Add(Me.lblUDPOutput)
        Me.Controls.Add(Me.pbLevelmeter)
        Me.Controls.Add(Me.LblSplit)
        Me.Controls.Add(Me.LblTXPeak)
        Me.Controls.Add(Me.LblMode)
        Me.Controls.Add(Me.lblTrip)
        Me.Controls.Add(Me.pbSWRMeterDim)
        Me.Controls.Add(Me.pbSWRindicator)
        Me.Controls.Add(Me.pbSWRMeter)
        Me.Controls.Add(Me.LblPeakPower)
        Me.Controls.Add(Me.pbPeakHold)
        Me.Controls.Add(Me.pbLevel250)
        Me.Controls.Add(Me.pbLevel1250)
        Me.Controls.Add(Me.pbLevel0)
        Me.Controls.Add(Me.pbLevel1000)
        Me.Controls.Add(Me.pbLevel750)
        Me.Controls.Add(Me.pbLevel500)
        Me.Controls.Add(Me.LblMeter1000)
        Me.Controls.Add(Me.LblMeter750)
        Me.Controls.Add(Me.LblMeter500)
        Me.Controls.Add(Me.LblMeter250)
        Me.Controls.Add(Me.LblMeter1250)
        Me.Controls.Add(Me.LblMeter0)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbBandSelect)
        Me.Controls.Add(Me.btnBandSelect)
        Me.Controls.Add(Me.LblPeakTemp)
        Me.Controls.Add(Me.pbTemp2)
        Me.Controls.Add(Me.pbTemp1)
        Me.Controls.Add(Me.pbTemp0)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblCurrentPeak)
        Me.Controls.Add(Me.LblPeakHold)
        Me.Controls.Add(Me.pbPowerPeak)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblCurrent)
        Me.Controls.Add(Me.lblTCITimer)
        Me.Controls.Add(Me.lblReconnects)
        Me.Controls.Add(Me.btnAntC)
        Me.Controls.Add(Me.btnAntB)
        Me.Controls.Add(Me.btnAntA)
        Me.Controls.Add(Me.lblAntenna)
        Me.Controls.Add(Me.LblSWR)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LblTemp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnPWRMedi)
        Me.Controls.Add(Me.LblBandRadio)
        Me.Controls.Add(Me.lblWriteRetries)
        Me.Controls.Add(Me.lblPowerOutPeak)
        Me.Controls.Add(Me.btnStandby)
        Me.Controls.Add(Me.lblPower)
        Me.Controls.Add(Me.lblPowerOut)
        Me.Controls.Add(Me.btnPWRHigh)
        Me.Controls.Add(Me.btnPWRmin)
        Me.Controls.Add(Me.lblBandGemini)
        Me.Controls.Add(Me.btnRun)
        Me.Controls.Add(Me.geminiErrors)
        Me.Controls.Add(Me.lblLastQuery)
        Me.Controls.Add(Me.lblGeminiState)
        Me.Controls.Add(Me.lbGemini)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.receivedTxt)
        Me.Controls.Add(Me.LabelDataReceivedAt)
        Me.Controls.Add(Me.LabelTXRX)
        Me.Controls.Add(Me.LblFreqFromRadio)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.rtTCIDebug)
        Me.Controls.Add(Me.rtTCPCatdebug)
        Me.Controls.Add(Me.pnlActions)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LblRadioname)
        Me.Controls.Add(Me.pbLevelMeterDim)
        Me.Controls.Add(Me.pbPowerLevelFrame)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pbSWRFrame)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(482, 361)
        Me.Name = "Main1"
        Me.ShowInTaskbar = False
        Me.Text = "Gemini Multi Control @N0CALL"
        Me.pnlActions.ResumeLayout(False)
        Me.pnlActions.PerformLayout()
        CType(Me.pbStateStandby, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbStateRun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPowerLevelFrame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPowerPeak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.pbGemConnected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbGemDisconnected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbRadioDisconnected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbRadioConnected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTemp0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTemp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTemp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLevel250, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLevelmeter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLevel500, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLevel750, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLevel1000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLevel0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLevel1250, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPeakHold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSWRFrame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSWRMeter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSWRindicator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSWRMeterDim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pbAlarmGeminiOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAlarmRadioOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAlarmGeminiOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAlarmRadioOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLevelMeterDim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDonate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
