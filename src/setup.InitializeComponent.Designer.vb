Partial Class setup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(setup))
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbTCIPort = New System.Windows.Forms.TextBox()
        Me.tbTCIIP = New System.Windows.Forms.TextBox()
        Me.gbTCI = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.tbTCIIPDev3 = New System.Windows.Forms.TextBox()
        Me.tbTCIPortDev3 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.tbTCIIPDev2 = New System.Windows.Forms.TextBox()
        Me.tbTCIPortDev2 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbTCIRadio2 = New System.Windows.Forms.RadioButton()
        Me.rbTCIRadio1 = New System.Windows.Forms.RadioButton()
        Me.gbTCPCat = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cbTCPCatAllowKenwood = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tbTCPCatRadio = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbTCPCatIP = New System.Windows.Forms.TextBox()
        Me.tbTCPCatPort = New System.Windows.Forms.TextBox()
        Me.gbUDP = New System.Windows.Forms.GroupBox()
        Me.ebUDPRadioNr = New System.Windows.Forms.NumericUpDown()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.tbUDPIP = New System.Windows.Forms.TextBox()
        Me.tbUDPPort = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.cbFahrenheit = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.numTempMed = New System.Windows.Forms.NumericUpDown()
        Me.numTempHigh = New System.Windows.Forms.NumericUpDown()
        Me.tbAntB = New System.Windows.Forms.TextBox()
        Me.tbAntC = New System.Windows.Forms.TextBox()
        Me.tbAntA = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.numHighSWR = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cbGeminiModel = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblms = New System.Windows.Forms.Label()
        Me.numUpdateIntervall = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.numTCPreadDelay = New System.Windows.Forms.NumericUpDown()
        Me.numTCPreadTO = New System.Windows.Forms.NumericUpDown()
        Me.numTCPsendTO = New System.Windows.Forms.NumericUpDown()
        Me.numTCPconnectTO = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbGeminiPort = New System.Windows.Forms.TextBox()
        Me.tbGeminiIP = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSaveAndClose = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbUseUDP = New System.Windows.Forms.RadioButton()
        Me.rbUseNone = New System.Windows.Forms.RadioButton()
        Me.rbUseTCPCat = New System.Windows.Forms.RadioButton()
        Me.rbUseTCI = New System.Windows.Forms.RadioButton()
        Me.rbUseOmniRig = New System.Windows.Forms.RadioButton()
        Me.gbOmniRig = New System.Windows.Forms.GroupBox()
        Me.rbOmniRigNr2 = New System.Windows.Forms.RadioButton()
        Me.rbOmniRigNr1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.numRadioFontSize = New System.Windows.Forms.NumericUpDown()
        Me.cbDisableCheckUpdates = New System.Windows.Forms.CheckBox()
        Me.lblPwrFactor = New System.Windows.Forms.Label()
        Me.numPwrFactor = New System.Windows.Forms.NumericUpDown()
        Me.cbAntConfirm = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.numFreqFontSize = New System.Windows.Forms.NumericUpDown()
        Me.cbLastPeak = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cbDebugConsole = New System.Windows.Forms.CheckBox()
        Me.pbSelectDebugPath = New System.Windows.Forms.PictureBox()
        Me.tbDebugPath = New System.Windows.Forms.TextBox()
        Me.cbDebug = New System.Windows.Forms.CheckBox()
        Me.pbSelectAudioGemini = New System.Windows.Forms.PictureBox()
        Me.pbSelectAudioRadio = New System.Windows.Forms.PictureBox()
        Me.tbAudioPAConnectionLost = New System.Windows.Forms.TextBox()
        Me.tbAudioRadioConnectionLost = New System.Windows.Forms.TextBox()
        Me.cbAudioPAConnectionLost = New System.Windows.Forms.CheckBox()
        Me.cbAudioRadioConnectionLost = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabAmplifier = New System.Windows.Forms.TabPage()
        Me.TabRadio = New System.Windows.Forms.TabPage()
        Me.TabMini = New System.Windows.Forms.TabPage()
        Me.numMiniHeight = New System.Windows.Forms.NumericUpDown()
        Me.numMiniWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cbMini100 = New System.Windows.Forms.CheckBox()
        Me.cbMiniOnTop = New System.Windows.Forms.CheckBox()
        Me.cbMiniHideMain = New System.Windows.Forms.CheckBox()
        Me.cbMiniExitApp = New System.Windows.Forms.CheckBox()
        Me.cbMiniStartup = New System.Windows.Forms.CheckBox()
        Me.TabMisc = New System.Windows.Forms.TabPage()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.cbState4 = New System.Windows.Forms.ComboBox()
        Me.cbState6 = New System.Windows.Forms.ComboBox()
        Me.cbState10 = New System.Windows.Forms.ComboBox()
        Me.cbState12 = New System.Windows.Forms.ComboBox()
        Me.cbState15 = New System.Windows.Forms.ComboBox()
        Me.cbState17 = New System.Windows.Forms.ComboBox()
        Me.cbState20 = New System.Windows.Forms.ComboBox()
        Me.cbState30 = New System.Windows.Forms.ComboBox()
        Me.cbState40 = New System.Windows.Forms.ComboBox()
        Me.cbState60 = New System.Windows.Forms.ComboBox()
        Me.cbState80 = New System.Windows.Forms.ComboBox()
        Me.cbState160 = New System.Windows.Forms.ComboBox()
        Me.cbState630 = New System.Windows.Forms.ComboBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cb60 = New System.Windows.Forms.ComboBox()
        Me.cb40 = New System.Windows.Forms.ComboBox()
        Me.cb30 = New System.Windows.Forms.ComboBox()
        Me.cb20 = New System.Windows.Forms.ComboBox()
        Me.cb17 = New System.Windows.Forms.ComboBox()
        Me.cb15 = New System.Windows.Forms.ComboBox()
        Me.cb12 = New System.Windows.Forms.ComboBox()
        Me.cb10 = New System.Windows.Forms.ComboBox()
        Me.cb6 = New System.Windows.Forms.ComboBox()
        Me.cb4 = New System.Windows.Forms.ComboBox()
        Me.cb80 = New System.Windows.Forms.ComboBox()
        Me.cb160 = New System.Windows.Forms.ComboBox()
        Me.cb630 = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.tbUDPOutPort = New System.Windows.Forms.TextBox()
        Me.tbUDPOutAddress = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.cbUDPOut = New System.Windows.Forms.CheckBox()
        Me.gbTCI.SuspendLayout()
        Me.gbTCPCat.SuspendLayout()
        Me.gbUDP.SuspendLayout()
        CType(Me.ebUDPRadioNr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.numTempMed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTempHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHighSWR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUpdateIntervall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTCPreadDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTCPreadTO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTCPsendTO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTCPconnectTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.gbOmniRig.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numRadioFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPwrFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFreqFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSelectDebugPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSelectAudioGemini, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSelectAudioRadio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabAmplifier.SuspendLayout()
        Me.TabRadio.SuspendLayout()
        Me.TabMini.SuspendLayout()
        CType(Me.numMiniHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMiniWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMisc.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(5, 73)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 17)
        Me.Label12.TabIndex = 68
        Me.Label12.Text = "Port"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 17)
        Me.Label11.TabIndex = 67
        Me.Label11.Text = "IP Address"
        '
        'tbTCIPort
        '
        Me.tbTCIPort.Location = New System.Drawing.Point(91, 72)
        Me.tbTCIPort.Name = "tbTCIPort"
        Me.tbTCIPort.Size = New System.Drawing.Size(102, 23)
        Me.tbTCIPort.TabIndex = 65
        '
        'tbTCIIP
        '
        Me.tbTCIIP.Location = New System.Drawing.Point(91, 44)
        Me.tbTCIIP.Name = "tbTCIIP"
        Me.tbTCIIP.Size = New System.Drawing.Size(102, 23)
        Me.tbTCIIP.TabIndex = 64
        '
        'gbTCI
        '
        Me.gbTCI.Controls.Add(Me.Label37)
        Me.gbTCI.Controls.Add(Me.tbTCIIPDev3)
        Me.gbTCI.Controls.Add(Me.tbTCIPortDev3)
        Me.gbTCI.Controls.Add(Me.Label36)
        Me.gbTCI.Controls.Add(Me.tbTCIIPDev2)
        Me.gbTCI.Controls.Add(Me.tbTCIPortDev2)
        Me.gbTCI.Controls.Add(Me.Label35)
        Me.gbTCI.Controls.Add(Me.Label1)
        Me.gbTCI.Controls.Add(Me.rbTCIRadio2)
        Me.gbTCI.Controls.Add(Me.rbTCIRadio1)
        Me.gbTCI.Controls.Add(Me.Label11)
        Me.gbTCI.Controls.Add(Me.Label12)
        Me.gbTCI.Controls.Add(Me.tbTCIIP)
        Me.gbTCI.Controls.Add(Me.tbTCIPort)
        Me.gbTCI.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTCI.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.gbTCI.Location = New System.Drawing.Point(3, 86)
        Me.gbTCI.Name = "gbTCI"
        Me.gbTCI.Size = New System.Drawing.Size(411, 148)
        Me.gbTCI.TabIndex = 69
        Me.gbTCI.TabStop = False
        Me.gbTCI.Text = "TCI Settings"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(307, 22)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(71, 17)
        Me.Label37.TabIndex = 78
        Me.Label37.Text = "Device 3"
        '
        'tbTCIIPDev3
        '
        Me.tbTCIIPDev3.Location = New System.Drawing.Point(306, 44)
        Me.tbTCIIPDev3.Name = "tbTCIIPDev3"
        Me.tbTCIIPDev3.Size = New System.Drawing.Size(102, 23)
        Me.tbTCIIPDev3.TabIndex = 76
        '
        'tbTCIPortDev3
        '
        Me.tbTCIPortDev3.Location = New System.Drawing.Point(306, 72)
        Me.tbTCIPortDev3.Name = "tbTCIPortDev3"
        Me.tbTCIPortDev3.Size = New System.Drawing.Size(102, 23)
        Me.tbTCIPortDev3.TabIndex = 77
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(200, 22)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(71, 17)
        Me.Label36.TabIndex = 75
        Me.Label36.Text = "Device 2"
        '
        'tbTCIIPDev2
        '
        Me.tbTCIIPDev2.Location = New System.Drawing.Point(199, 44)
        Me.tbTCIIPDev2.Name = "tbTCIIPDev2"
        Me.tbTCIIPDev2.Size = New System.Drawing.Size(102, 23)
        Me.tbTCIIPDev2.TabIndex = 73
        '
        'tbTCIPortDev2
        '
        Me.tbTCIPortDev2.Location = New System.Drawing.Point(199, 72)
        Me.tbTCIPortDev2.Name = "tbTCIPortDev2"
        Me.tbTCIPortDev2.Size = New System.Drawing.Size(102, 23)
        Me.tbTCIPortDev2.TabIndex = 74
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(92, 22)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(71, 17)
        Me.Label35.TabIndex = 72
        Me.Label35.Text = "Device 1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 17)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Radio"
        '
        'rbTCIRadio2
        '
        Me.rbTCIRadio2.AutoSize = True
        Me.rbTCIRadio2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTCIRadio2.Location = New System.Drawing.Point(91, 120)
        Me.rbTCIRadio2.Name = "rbTCIRadio2"
        Me.rbTCIRadio2.Size = New System.Drawing.Size(75, 21)
        Me.rbTCIRadio2.TabIndex = 70
        Me.rbTCIRadio2.TabStop = True
        Me.rbTCIRadio2.Text = "Radio 2"
        Me.rbTCIRadio2.UseVisualStyleBackColor = True
        '
        'rbTCIRadio1
        '
        Me.rbTCIRadio1.AutoSize = True
        Me.rbTCIRadio1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTCIRadio1.Location = New System.Drawing.Point(91, 99)
        Me.rbTCIRadio1.Name = "rbTCIRadio1"
        Me.rbTCIRadio1.Size = New System.Drawing.Size(75, 21)
        Me.rbTCIRadio1.TabIndex = 69
        Me.rbTCIRadio1.TabStop = True
        Me.rbTCIRadio1.Text = "Radio 1"
        Me.rbTCIRadio1.UseVisualStyleBackColor = True
        '
        'gbTCPCat
        '
        Me.gbTCPCat.Controls.Add(Me.Label19)
        Me.gbTCPCat.Controls.Add(Me.cbTCPCatAllowKenwood)
        Me.gbTCPCat.Controls.Add(Me.Label18)
        Me.gbTCPCat.Controls.Add(Me.tbTCPCatRadio)
        Me.gbTCPCat.Controls.Add(Me.Label17)
        Me.gbTCPCat.Controls.Add(Me.Label15)
        Me.gbTCPCat.Controls.Add(Me.Label16)
        Me.gbTCPCat.Controls.Add(Me.tbTCPCatIP)
        Me.gbTCPCat.Controls.Add(Me.tbTCPCatPort)
        Me.gbTCPCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTCPCat.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.gbTCPCat.Location = New System.Drawing.Point(3, 86)
        Me.gbTCPCat.Name = "gbTCPCat"
        Me.gbTCPCat.Size = New System.Drawing.Size(411, 148)
        Me.gbTCPCat.TabIndex = 72
        Me.gbTCPCat.TabStop = False
        Me.gbTCPCat.Text = "TCPIP Cat Settings"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Khaki
        Me.Label19.Location = New System.Drawing.Point(6, 115)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(234, 26)
        Me.Label19.TabIndex = 73
        Me.Label19.Text = "Currently only ZZFA; is implemented. If you need" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "other commands, please" &
    " contact me."
        '
        'cbTCPCatAllowKenwood
        '
        Me.cbTCPCatAllowKenwood.AutoSize = True
        Me.cbTCPCatAllowKenwood.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTCPCatAllowKenwood.Location = New System.Drawing.Point(215, 95)
        Me.cbTCPCatAllowKenwood.Name = "cbTCPCatAllowKenwood"
        Me.cbTCPCatAllowKenwood.Size = New System.Drawing.Size(42, 17)
        Me.cbTCPCatAllowKenwood.TabIndex = 72
        Me.cbTCPCatAllowKenwood.Text = "yes"
        Me.cbTCPCatAllowKenwood.UseVisualStyleBackColor = True
        Me.cbTCPCatAllowKenwood.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(5, 96)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(203, 13)
        Me.Label18.TabIndex = 71
        Me.Label18.Text = "Thetis: Allow Kenwood Al Command used"
        Me.Label18.Visible = False
        '
        'tbTCPCatRadio
        '
        Me.tbTCPCatRadio.Location = New System.Drawing.Point(91, 65)
        Me.tbTCPCatRadio.Name = "tbTCPCatRadio"
        Me.tbTCPCatRadio.Size = New System.Drawing.Size(102, 23)
        Me.tbTCPCatRadio.TabIndex = 70
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 71)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 17)
        Me.Label17.TabIndex = 69
        Me.Label17.Text = "Radioname"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(4, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 17)
        Me.Label15.TabIndex = 67
        Me.Label15.Text = "IP Address"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 17)
        Me.Label16.TabIndex = 68
        Me.Label16.Text = "Port"
        '
        'tbTCPCatIP
        '
        Me.tbTCPCatIP.Location = New System.Drawing.Point(91, 19)
        Me.tbTCPCatIP.Name = "tbTCPCatIP"
        Me.tbTCPCatIP.Size = New System.Drawing.Size(102, 23)
        Me.tbTCPCatIP.TabIndex = 64
        '
        'tbTCPCatPort
        '
        Me.tbTCPCatPort.Location = New System.Drawing.Point(91, 42)
        Me.tbTCPCatPort.Name = "tbTCPCatPort"
        Me.tbTCPCatPort.Size = New System.Drawing.Size(102, 23)
        Me.tbTCPCatPort.TabIndex = 65
        '
        'gbUDP
        '
        Me.gbUDP.Controls.Add(Me.ebUDPRadioNr)
        Me.gbUDP.Controls.Add(Me.Label52)
        Me.gbUDP.Controls.Add(Me.Label55)
        Me.gbUDP.Controls.Add(Me.Label56)
        Me.gbUDP.Controls.Add(Me.tbUDPIP)
        Me.gbUDP.Controls.Add(Me.tbUDPPort)
        Me.gbUDP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbUDP.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.gbUDP.Location = New System.Drawing.Point(206, 251)
        Me.gbUDP.Name = "gbUDP"
        Me.gbUDP.Size = New System.Drawing.Size(208, 101)
        Me.gbUDP.TabIndex = 74
        Me.gbUDP.TabStop = False
        Me.gbUDP.Text = "UDP Settings"
        '
        'ebUDPRadioNr
        '
        Me.ebUDPRadioNr.Location = New System.Drawing.Point(91, 72)
        Me.ebUDPRadioNr.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.ebUDPRadioNr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ebUDPRadioNr.Name = "ebUDPRadioNr"
        Me.ebUDPRadioNr.Size = New System.Drawing.Size(41, 23)
        Me.ebUDPRadioNr.TabIndex = 70
        Me.ebUDPRadioNr.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(7, 73)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(60, 17)
        Me.Label52.TabIndex = 69
        Me.Label52.Text = "RadioNr"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(4, 20)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(76, 17)
        Me.Label55.TabIndex = 67
        Me.Label55.Text = "IP Address"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(6, 45)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(34, 17)
        Me.Label56.TabIndex = 68
        Me.Label56.Text = "Port"
        '
        'tbUDPIP
        '
        Me.tbUDPIP.Location = New System.Drawing.Point(91, 19)
        Me.tbUDPIP.Name = "tbUDPIP"
        Me.tbUDPIP.Size = New System.Drawing.Size(102, 23)
        Me.tbUDPIP.TabIndex = 64
        '
        'tbUDPPort
        '
        Me.tbUDPPort.Location = New System.Drawing.Point(91, 42)
        Me.tbUDPPort.Name = "tbUDPPort"
        Me.tbUDPPort.Size = New System.Drawing.Size(102, 23)
        Me.tbUDPPort.TabIndex = 65
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label81)
        Me.GroupBox2.Controls.Add(Me.Label80)
        Me.GroupBox2.Controls.Add(Me.cbFahrenheit)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Label64)
        Me.GroupBox2.Controls.Add(Me.Label63)
        Me.GroupBox2.Controls.Add(Me.numTempMed)
        Me.GroupBox2.Controls.Add(Me.numTempHigh)
        Me.GroupBox2.Controls.Add(Me.tbAntB)
        Me.GroupBox2.Controls.Add(Me.tbAntC)
        Me.GroupBox2.Controls.Add(Me.tbAntA)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.numHighSWR)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.cbGeminiModel)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.lblms)
        Me.GroupBox2.Controls.Add(Me.numUpdateIntervall)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.numTCPreadDelay)
        Me.GroupBox2.Controls.Add(Me.numTCPreadTO)
        Me.GroupBox2.Controls.Add(Me.numTCPsendTO)
        Me.GroupBox2.Controls.Add(Me.numTCPconnectTO)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.tbGeminiPort)
        Me.GroupBox2.Controls.Add(Me.tbGeminiIP)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Gainsboro
        Me.GroupBox2.Location = New System.Drawing.Point(10, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(404, 340)
        Me.GroupBox2.TabIndex = 70
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Gemini Amplifier"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(318, 95)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(17, 17)
        Me.Label81.TabIndex = 114
        Me.Label81.Text = "C"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(318, 43)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(17, 17)
        Me.Label80.TabIndex = 113
        Me.Label80.Text = "C"
        '
        'cbFahrenheit
        '
        Me.cbFahrenheit.AutoSize = True
        Me.cbFahrenheit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFahrenheit.Location = New System.Drawing.Point(274, 132)
        Me.cbFahrenheit.Name = "cbFahrenheit"
        Me.cbFahrenheit.Size = New System.Drawing.Size(122, 21)
        Me.cbFahrenheit.TabIndex = 112
        Me.cbFahrenheit.Text = "use Fahrenheit"
        Me.cbFahrenheit.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.LightGray
        Me.Button2.Location = New System.Drawing.Point(336, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(59, 23)
        Me.Button2.TabIndex = 111
        Me.Button2.Text = "default"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.LightGray
        Me.Button1.Location = New System.Drawing.Point(336, 92)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(59, 23)
        Me.Button1.TabIndex = 110
        Me.Button1.Text = "default"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(271, 77)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(111, 13)
        Me.Label64.TabIndex = 109
        Me.Label64.Text = "Temp Warning Yellow"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(272, 25)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(100, 13)
        Me.Label63.TabIndex = 108
        Me.Label63.Text = "Temp Warning Red"
        '
        'numTempMed
        '
        Me.numTempMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numTempMed.Location = New System.Drawing.Point(276, 93)
        Me.numTempMed.Name = "numTempMed"
        Me.numTempMed.Size = New System.Drawing.Size(40, 21)
        Me.numTempMed.TabIndex = 107
        Me.numTempMed.Value = New Decimal(New Integer() {61, 0, 0, 0})
        '
        'numTempHigh
        '
        Me.numTempHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numTempHigh.Location = New System.Drawing.Point(276, 41)
        Me.numTempHigh.Name = "numTempHigh"
        Me.numTempHigh.Size = New System.Drawing.Size(41, 21)
        Me.numTempHigh.TabIndex = 106
        '
        'tbAntB
        '
        Me.tbAntB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAntB.Location = New System.Drawing.Point(122, 283)
        Me.tbAntB.Name = "tbAntB"
        Me.tbAntB.Size = New System.Drawing.Size(100, 20)
        Me.tbAntB.TabIndex = 104
        '
        'tbAntC
        '
        Me.tbAntC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAntC.Location = New System.Drawing.Point(122, 305)
        Me.tbAntC.Name = "tbAntC"
        Me.tbAntC.Size = New System.Drawing.Size(100, 20)
        Me.tbAntC.TabIndex = 105
        '
        'tbAntA
        '
        Me.tbAntA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAntA.Location = New System.Drawing.Point(122, 261)
        Me.tbAntA.Name = "tbAntA"
        Me.tbAntA.Size = New System.Drawing.Size(100, 20)
        Me.tbAntA.TabIndex = 103
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(98, 306)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 17)
        Me.Label25.TabIndex = 102
        Me.Label25.Text = "C"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(98, 262)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 17)
        Me.Label27.TabIndex = 101
        Me.Label27.Text = "A"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(98, 284)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 17)
        Me.Label26.TabIndex = 100
        Me.Label26.Text = "B"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(12, 262)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(66, 34)
        Me.Label24.TabIndex = 99
        Me.Label24.Text = "Antenna-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "labels"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(224, 49)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(41, 26)
        Me.Label28.TabIndex = 78
        Me.Label28.Text = "Default" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9100"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(125, 106)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 17)
        Me.Label23.TabIndex = 77
        Me.Label23.Text = "1 :"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(225, 107)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(40, 17)
        Me.Label22.TabIndex = 76
        Me.Label22.Text = "SWR"
        '
        'numHighSWR
        '
        Me.numHighSWR.DecimalPlaces = 1
        Me.numHighSWR.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numHighSWR.Location = New System.Drawing.Point(149, 104)
        Me.numHighSWR.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numHighSWR.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numHighSWR.Name = "numHighSWR"
        Me.numHighSWR.Size = New System.Drawing.Size(74, 23)
        Me.numHighSWR.TabIndex = 75
        Me.numHighSWR.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(10, 107)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(105, 17)
        Me.Label21.TabIndex = 74
        Me.Label21.Text = "SWR warning >"
        '
        'cbGeminiModel
        '
        Me.cbGeminiModel.FormattingEnabled = True
        Me.cbGeminiModel.Items.AddRange(New Object() {"HF-1K", "DX1200"})
        Me.cbGeminiModel.Location = New System.Drawing.Point(123, 77)
        Me.cbGeminiModel.Name = "cbGeminiModel"
        Me.cbGeminiModel.Size = New System.Drawing.Size(100, 24)
        Me.cbGeminiModel.TabIndex = 73
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(10, 80)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(46, 17)
        Me.Label20.TabIndex = 72
        Me.Label20.Text = "Model"
        '
        'lblms
        '
        Me.lblms.AutoSize = True
        Me.lblms.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblms.Location = New System.Drawing.Point(226, 134)
        Me.lblms.Name = "lblms"
        Me.lblms.Size = New System.Drawing.Size(26, 17)
        Me.lblms.TabIndex = 71
        Me.lblms.Text = "ms"
        '
        'numUpdateIntervall
        '
        Me.numUpdateIntervall.Location = New System.Drawing.Point(123, 132)
        Me.numUpdateIntervall.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numUpdateIntervall.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numUpdateIntervall.Name = "numUpdateIntervall"
        Me.numUpdateIntervall.Size = New System.Drawing.Size(100, 23)
        Me.numUpdateIntervall.TabIndex = 70
        Me.numUpdateIntervall.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 17)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "Updateintervall"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(226, 238)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(26, 17)
        Me.Label14.TabIndex = 68
        Me.Label14.Text = "ms"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(226, 213)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 17)
        Me.Label13.TabIndex = 67
        Me.Label13.Text = "ms"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(226, 187)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 17)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "ms"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(226, 162)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(26, 17)
        Me.Label9.TabIndex = 65
        Me.Label9.Text = "ms"
        '
        'numTCPreadDelay
        '
        Me.numTCPreadDelay.Location = New System.Drawing.Point(155, 236)
        Me.numTCPreadDelay.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numTCPreadDelay.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numTCPreadDelay.Name = "numTCPreadDelay"
        Me.numTCPreadDelay.Size = New System.Drawing.Size(67, 23)
        Me.numTCPreadDelay.TabIndex = 64
        Me.numTCPreadDelay.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'numTCPreadTO
        '
        Me.numTCPreadTO.Location = New System.Drawing.Point(155, 211)
        Me.numTCPreadTO.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.numTCPreadTO.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numTCPreadTO.Name = "numTCPreadTO"
        Me.numTCPreadTO.Size = New System.Drawing.Size(67, 23)
        Me.numTCPreadTO.TabIndex = 63
        Me.numTCPreadTO.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'numTCPsendTO
        '
        Me.numTCPsendTO.Location = New System.Drawing.Point(155, 186)
        Me.numTCPsendTO.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.numTCPsendTO.Minimum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numTCPsendTO.Name = "numTCPsendTO"
        Me.numTCPsendTO.Size = New System.Drawing.Size(67, 23)
        Me.numTCPsendTO.TabIndex = 62
        Me.numTCPsendTO.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'numTCPconnectTO
        '
        Me.numTCPconnectTO.Location = New System.Drawing.Point(155, 161)
        Me.numTCPconnectTO.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.numTCPconnectTO.Minimum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numTCPconnectTO.Name = "numTCPconnectTO"
        Me.numTCPconnectTO.Size = New System.Drawing.Size(67, 23)
        Me.numTCPconnectTO.TabIndex = 61
        Me.numTCPconnectTO.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 239)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 17)
        Me.Label7.TabIndex = 60
        Me.Label7.Text = "TCP read delay"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 163)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(139, 17)
        Me.Label6.TabIndex = 59
        Me.Label6.Text = "TCP connect timeout"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 213)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 17)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "TCP read timeout"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 187)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 17)
        Me.Label4.TabIndex = 57
        Me.Label4.Text = "TCP send timout"
        '
        'tbGeminiPort
        '
        Me.tbGeminiPort.Location = New System.Drawing.Point(123, 51)
        Me.tbGeminiPort.Name = "tbGeminiPort"
        Me.tbGeminiPort.Size = New System.Drawing.Size(100, 23)
        Me.tbGeminiPort.TabIndex = 56
        '
        'tbGeminiIP
        '
        Me.tbGeminiIP.Location = New System.Drawing.Point(123, 25)
        Me.tbGeminiIP.Name = "tbGeminiIP"
        Me.tbGeminiIP.Size = New System.Drawing.Size(100, 23)
        Me.tbGeminiIP.TabIndex = 55
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 17)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Port"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 17)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "IP Address"
        '
        'btnSaveAndClose
        '
        Me.btnSaveAndClose.BackColor = System.Drawing.Color.LightGreen
        Me.btnSaveAndClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSaveAndClose.FlatAppearance.BorderSize = 0
        Me.btnSaveAndClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveAndClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveAndClose.ForeColor = System.Drawing.Color.Black
        Me.btnSaveAndClose.Location = New System.Drawing.Point(180, 399)
        Me.btnSaveAndClose.Name = "btnSaveAndClose"
        Me.btnSaveAndClose.Size = New System.Drawing.Size(163, 28)
        Me.btnSaveAndClose.TabIndex = 71
        Me.btnSaveAndClose.Text = "save and close"
        Me.btnSaveAndClose.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Salmon
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(112, 399)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(60, 28)
        Me.btnClose.TabIndex = 72
        Me.btnClose.Text = "cancel"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbUseUDP)
        Me.GroupBox3.Controls.Add(Me.rbUseNone)
        Me.GroupBox3.Controls.Add(Me.rbUseTCPCat)
        Me.GroupBox3.Controls.Add(Me.rbUseTCI)
        Me.GroupBox3.Controls.Add(Me.rbUseOmniRig)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox3.Location = New System.Drawing.Point(3, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(411, 75)
        Me.GroupBox3.TabIndex = 73
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Radio connection"
        '
        'rbUseUDP
        '
        Me.rbUseUDP.AutoSize = True
        Me.rbUseUDP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUseUDP.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbUseUDP.Location = New System.Drawing.Point(290, 25)
        Me.rbUseUDP.Name = "rbUseUDP"
        Me.rbUseUDP.Size = New System.Drawing.Size(55, 21)
        Me.rbUseUDP.TabIndex = 7
        Me.rbUseUDP.TabStop = True
        Me.rbUseUDP.Text = "UDP"
        Me.rbUseUDP.UseVisualStyleBackColor = True
        '
        'rbUseNone
        '
        Me.rbUseNone.AutoSize = True
        Me.rbUseNone.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUseNone.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbUseNone.Location = New System.Drawing.Point(169, 46)
        Me.rbUseNone.Name = "rbUseNone"
        Me.rbUseNone.Size = New System.Drawing.Size(60, 21)
        Me.rbUseNone.TabIndex = 6
        Me.rbUseNone.TabStop = True
        Me.rbUseNone.Text = "None"
        Me.rbUseNone.UseVisualStyleBackColor = True
        '
        'rbUseTCPCat
        '
        Me.rbUseTCPCat.AutoSize = True
        Me.rbUseTCPCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUseTCPCat.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbUseTCPCat.Location = New System.Drawing.Point(18, 25)
        Me.rbUseTCPCat.Name = "rbUseTCPCat"
        Me.rbUseTCPCat.Size = New System.Drawing.Size(86, 21)
        Me.rbUseTCPCat.TabIndex = 5
        Me.rbUseTCPCat.TabStop = True
        Me.rbUseTCPCat.Text = "TCPIPCat"
        Me.rbUseTCPCat.UseVisualStyleBackColor = True
        '
        'rbUseTCI
        '
        Me.rbUseTCI.AutoSize = True
        Me.rbUseTCI.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUseTCI.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbUseTCI.Location = New System.Drawing.Point(169, 25)
        Me.rbUseTCI.Name = "rbUseTCI"
        Me.rbUseTCI.Size = New System.Drawing.Size(47, 21)
        Me.rbUseTCI.TabIndex = 3
        Me.rbUseTCI.TabStop = True
        Me.rbUseTCI.Text = "TCI"
        Me.rbUseTCI.UseVisualStyleBackColor = True
        '
        'rbUseOmniRig
        '
        Me.rbUseOmniRig.AutoSize = True
        Me.rbUseOmniRig.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUseOmniRig.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbUseOmniRig.Location = New System.Drawing.Point(18, 46)
        Me.rbUseOmniRig.Name = "rbUseOmniRig"
        Me.rbUseOmniRig.Size = New System.Drawing.Size(80, 21)
        Me.rbUseOmniRig.TabIndex = 4
        Me.rbUseOmniRig.TabStop = True
        Me.rbUseOmniRig.Text = "OmniRig"
        Me.rbUseOmniRig.UseVisualStyleBackColor = True
        '
        'gbOmniRig
        '
        Me.gbOmniRig.Controls.Add(Me.rbOmniRigNr2)
        Me.gbOmniRig.Controls.Add(Me.rbOmniRigNr1)
        Me.gbOmniRig.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbOmniRig.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.gbOmniRig.Location = New System.Drawing.Point(3, 251)
        Me.gbOmniRig.Name = "gbOmniRig"
        Me.gbOmniRig.Size = New System.Drawing.Size(191, 80)
        Me.gbOmniRig.TabIndex = 74
        Me.gbOmniRig.TabStop = False
        Me.gbOmniRig.Text = "OmniRig Settings"
        '
        'rbOmniRigNr2
        '
        Me.rbOmniRigNr2.AutoSize = True
        Me.rbOmniRigNr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOmniRigNr2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbOmniRigNr2.Location = New System.Drawing.Point(19, 44)
        Me.rbOmniRigNr2.Name = "rbOmniRigNr2"
        Me.rbOmniRigNr2.Size = New System.Drawing.Size(59, 21)
        Me.rbOmniRigNr2.TabIndex = 1
        Me.rbOmniRigNr2.TabStop = True
        Me.rbOmniRigNr2.Text = "Rig 2"
        Me.rbOmniRigNr2.UseVisualStyleBackColor = True
        '
        'rbOmniRigNr1
        '
        Me.rbOmniRigNr1.AutoSize = True
        Me.rbOmniRigNr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOmniRigNr1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbOmniRigNr1.Location = New System.Drawing.Point(19, 21)
        Me.rbOmniRigNr1.Name = "rbOmniRigNr1"
        Me.rbOmniRigNr1.Size = New System.Drawing.Size(59, 21)
        Me.rbOmniRigNr1.TabIndex = 0
        Me.rbOmniRigNr1.TabStop = True
        Me.rbOmniRigNr1.Text = "Rig 1"
        Me.rbOmniRigNr1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label53)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Controls.Add(Me.numRadioFontSize)
        Me.GroupBox1.Controls.Add(Me.cbDisableCheckUpdates)
        Me.GroupBox1.Controls.Add(Me.lblPwrFactor)
        Me.GroupBox1.Controls.Add(Me.numPwrFactor)
        Me.GroupBox1.Controls.Add(Me.cbAntConfirm)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.numFreqFontSize)
        Me.GroupBox1.Controls.Add(Me.cbLastPeak)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.cbDebugConsole)
        Me.GroupBox1.Controls.Add(Me.pbSelectDebugPath)
        Me.GroupBox1.Controls.Add(Me.tbDebugPath)
        Me.GroupBox1.Controls.Add(Me.cbDebug)
        Me.GroupBox1.Controls.Add(Me.pbSelectAudioGemini)
        Me.GroupBox1.Controls.Add(Me.pbSelectAudioRadio)
        Me.GroupBox1.Controls.Add(Me.tbAudioPAConnectionLost)
        Me.GroupBox1.Controls.Add(Me.tbAudioRadioConnectionLost)
        Me.GroupBox1.Controls.Add(Me.cbAudioPAConnectionLost)
        Me.GroupBox1.Controls.Add(Me.cbAudioRadioConnectionLost)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox1.Location = New System.Drawing.Point(10, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(407, 350)
        Me.GroupBox1.TabIndex = 75
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Misc settings"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(203, 266)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(81, 17)
        Me.Label53.TabIndex = 101
        Me.Label53.Text = "(default 11)"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(8, 265)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(139, 17)
        Me.Label54.TabIndex = 100
        Me.Label54.Text = "RadioName Fontsize"
        '
        'numRadioFontSize
        '
        Me.numRadioFontSize.Location = New System.Drawing.Point(152, 263)
        Me.numRadioFontSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numRadioFontSize.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numRadioFontSize.Name = "numRadioFontSize"
        Me.numRadioFontSize.Size = New System.Drawing.Size(45, 23)
        Me.numRadioFontSize.TabIndex = 99
        Me.numRadioFontSize.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'cbDisableCheckUpdates
        '
        Me.cbDisableCheckUpdates.AutoSize = True
        Me.cbDisableCheckUpdates.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDisableCheckUpdates.Location = New System.Drawing.Point(212, 318)
        Me.cbDisableCheckUpdates.Name = "cbDisableCheckUpdates"
        Me.cbDisableCheckUpdates.Size = New System.Drawing.Size(189, 21)
        Me.cbDisableCheckUpdates.TabIndex = 98
        Me.cbDisableCheckUpdates.Text = "disable check for updates"
        Me.cbDisableCheckUpdates.UseVisualStyleBackColor = True
        '
        'lblPwrFactor
        '
        Me.lblPwrFactor.AutoSize = True
        Me.lblPwrFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPwrFactor.Location = New System.Drawing.Point(70, 318)
        Me.lblPwrFactor.Name = "lblPwrFactor"
        Me.lblPwrFactor.Size = New System.Drawing.Size(118, 15)
        Me.lblPwrFactor.TabIndex = 97
        Me.lblPwrFactor.Text = "Pwr correction factor"
        '
        'numPwrFactor
        '
        Me.numPwrFactor.Location = New System.Drawing.Point(11, 316)
        Me.numPwrFactor.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.numPwrFactor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPwrFactor.Name = "numPwrFactor"
        Me.numPwrFactor.Size = New System.Drawing.Size(53, 23)
        Me.numPwrFactor.TabIndex = 96
        Me.numPwrFactor.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'cbAntConfirm
        '
        Me.cbAntConfirm.AutoSize = True
        Me.cbAntConfirm.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAntConfirm.Location = New System.Drawing.Point(10, 288)
        Me.cbAntConfirm.Name = "cbAntConfirm"
        Me.cbAntConfirm.Size = New System.Drawing.Size(227, 21)
        Me.cbAntConfirm.TabIndex = 95
        Me.cbAntConfirm.Text = "enable ant-change confirmation"
        Me.cbAntConfirm.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(203, 240)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(81, 17)
        Me.Label34.TabIndex = 94
        Me.Label34.Text = "(default 15)"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(8, 239)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(129, 17)
        Me.Label33.TabIndex = 93
        Me.Label33.Text = "Main-Freq Fontsize"
        '
        'numFreqFontSize
        '
        Me.numFreqFontSize.Location = New System.Drawing.Point(152, 237)
        Me.numFreqFontSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numFreqFontSize.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numFreqFontSize.Name = "numFreqFontSize"
        Me.numFreqFontSize.Size = New System.Drawing.Size(45, 23)
        Me.numFreqFontSize.TabIndex = 92
        Me.numFreqFontSize.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'cbLastPeak
        '
        Me.cbLastPeak.AutoSize = True
        Me.cbLastPeak.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLastPeak.Location = New System.Drawing.Point(10, 211)
        Me.cbLastPeak.Name = "cbLastPeak"
        Me.cbLastPeak.Size = New System.Drawing.Size(167, 21)
        Me.cbLastPeak.TabIndex = 91
        Me.cbLastPeak.Text = "show last peak after tx"
        Me.cbLastPeak.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(8, 125)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(172, 13)
        Me.Label30.TabIndex = 90
        Me.Label30.Text = "(if empty, inbuilt sound will be used)"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(8, 64)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(172, 13)
        Me.Label29.TabIndex = 89
        Me.Label29.Text = "(if empty, inbuilt sound will be used)"
        '
        'cbDebugConsole
        '
        Me.cbDebugConsole.AutoSize = True
        Me.cbDebugConsole.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDebugConsole.Location = New System.Drawing.Point(51, 192)
        Me.cbDebugConsole.Name = "cbDebugConsole"
        Me.cbDebugConsole.Size = New System.Drawing.Size(167, 21)
        Me.cbDebugConsole.TabIndex = 88
        Me.cbDebugConsole.Text = "enable console output"
        Me.cbDebugConsole.UseVisualStyleBackColor = True
        '
        'pbSelectDebugPath
        '
        Me.pbSelectDebugPath.BackgroundImage = CType(resources.GetObject("pbSelectDebugPath.BackgroundImage"), System.Drawing.Image)
        Me.pbSelectDebugPath.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbSelectDebugPath.Location = New System.Drawing.Point(270, 168)
        Me.pbSelectDebugPath.Name = "pbSelectDebugPath"
        Me.pbSelectDebugPath.Size = New System.Drawing.Size(25, 25)
        Me.pbSelectDebugPath.TabIndex = 79
        Me.pbSelectDebugPath.TabStop = False
        '
        'tbDebugPath
        '
        Me.tbDebugPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDebugPath.Location = New System.Drawing.Point(9, 170)
        Me.tbDebugPath.Name = "tbDebugPath"
        Me.tbDebugPath.Size = New System.Drawing.Size(259, 20)
        Me.tbDebugPath.TabIndex = 78
        '
        'cbDebug
        '
        Me.cbDebug.AutoSize = True
        Me.cbDebug.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDebug.Location = New System.Drawing.Point(9, 151)
        Me.cbDebug.Name = "cbDebug"
        Me.cbDebug.Size = New System.Drawing.Size(137, 21)
        Me.cbDebug.TabIndex = 76
        Me.cbDebug.Text = "enable debug log"
        Me.cbDebug.UseVisualStyleBackColor = True
        '
        'pbSelectAudioGemini
        '
        Me.pbSelectAudioGemini.BackgroundImage = CType(resources.GetObject("pbSelectAudioGemini.BackgroundImage"), System.Drawing.Image)
        Me.pbSelectAudioGemini.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbSelectAudioGemini.Location = New System.Drawing.Point(270, 102)
        Me.pbSelectAudioGemini.Name = "pbSelectAudioGemini"
        Me.pbSelectAudioGemini.Size = New System.Drawing.Size(25, 25)
        Me.pbSelectAudioGemini.TabIndex = 75
        Me.pbSelectAudioGemini.TabStop = False
        '
        'pbSelectAudioRadio
        '
        Me.pbSelectAudioRadio.BackgroundImage = CType(resources.GetObject("pbSelectAudioRadio.BackgroundImage"), System.Drawing.Image)
        Me.pbSelectAudioRadio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbSelectAudioRadio.Location = New System.Drawing.Point(270, 41)
        Me.pbSelectAudioRadio.Name = "pbSelectAudioRadio"
        Me.pbSelectAudioRadio.Size = New System.Drawing.Size(25, 25)
        Me.pbSelectAudioRadio.TabIndex = 74
        Me.pbSelectAudioRadio.TabStop = False
        '
        'tbAudioPAConnectionLost
        '
        Me.tbAudioPAConnectionLost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAudioPAConnectionLost.Location = New System.Drawing.Point(9, 104)
        Me.tbAudioPAConnectionLost.Name = "tbAudioPAConnectionLost"
        Me.tbAudioPAConnectionLost.Size = New System.Drawing.Size(259, 20)
        Me.tbAudioPAConnectionLost.TabIndex = 70
        '
        'tbAudioRadioConnectionLost
        '
        Me.tbAudioRadioConnectionLost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAudioRadioConnectionLost.Location = New System.Drawing.Point(9, 43)
        Me.tbAudioRadioConnectionLost.Name = "tbAudioRadioConnectionLost"
        Me.tbAudioRadioConnectionLost.Size = New System.Drawing.Size(259, 20)
        Me.tbAudioRadioConnectionLost.TabIndex = 12
        '
        'cbAudioPAConnectionLost
        '
        Me.cbAudioPAConnectionLost.AutoSize = True
        Me.cbAudioPAConnectionLost.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAudioPAConnectionLost.Location = New System.Drawing.Point(9, 85)
        Me.cbAudioPAConnectionLost.Name = "cbAudioPAConnectionLost"
        Me.cbAudioPAConnectionLost.Size = New System.Drawing.Size(237, 21)
        Me.cbAudioPAConnectionLost.TabIndex = 73
        Me.cbAudioPAConnectionLost.Text = "play sound on PA connection lost"
        Me.cbAudioPAConnectionLost.UseVisualStyleBackColor = True
        '
        'cbAudioRadioConnectionLost
        '
        Me.cbAudioRadioConnectionLost.AutoSize = True
        Me.cbAudioRadioConnectionLost.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAudioRadioConnectionLost.Location = New System.Drawing.Point(9, 24)
        Me.cbAudioRadioConnectionLost.Name = "cbAudioRadioConnectionLost"
        Me.cbAudioRadioConnectionLost.Size = New System.Drawing.Size(251, 21)
        Me.cbAudioRadioConnectionLost.TabIndex = 72
        Me.cbAudioRadioConnectionLost.Text = "play sound on radio connection lost"
        Me.cbAudioRadioConnectionLost.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabAmplifier)
        Me.TabControl1.Controls.Add(Me.TabRadio)
        Me.TabControl1.Controls.Add(Me.TabMini)
        Me.TabControl1.Controls.Add(Me.TabMisc)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(13, 9)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(428, 384)
        Me.TabControl1.TabIndex = 76
        '
        'TabAmplifier
        '
        Me.TabAmplifier.BackColor = System.Drawing.Color.DimGray
        Me.TabAmplifier.Controls.Add(Me.GroupBox2)
        Me.TabAmplifier.Location = New System.Drawing.Point(4, 22)
        Me.TabAmplifier.Name = "TabAmplifier"
        Me.TabAmplifier.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAmplifier.Size = New System.Drawing.Size(420, 358)
        Me.TabAmplifier.TabIndex = 0
        Me.TabAmplifier.Text = "Amplifier"
        '
        'TabRadio
        '
        Me.TabRadio.BackColor = System.Drawing.Color.DimGray
        Me.TabRadio.Controls.Add(Me.gbUDP)
        Me.TabRadio.Controls.Add(Me.GroupBox3)
        Me.TabRadio.Controls.Add(Me.gbTCPCat)
        Me.TabRadio.Controls.Add(Me.gbOmniRig)
        Me.TabRadio.Controls.Add(Me.gbTCI)
        Me.TabRadio.Location = New System.Drawing.Point(4, 22)
        Me.TabRadio.Name = "TabRadio"
        Me.TabRadio.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRadio.Size = New System.Drawing.Size(420, 358)
        Me.TabRadio.TabIndex = 1
        Me.TabRadio.Text = "Radio"
        '
        'TabMini
        '
        Me.TabMini.BackColor = System.Drawing.Color.DimGray
        Me.TabMini.Controls.Add(Me.numMiniHeight)
        Me.TabMini.Controls.Add(Me.numMiniWidth)
        Me.TabMini.Controls.Add(Me.Label32)
        Me.TabMini.Controls.Add(Me.Label31)
        Me.TabMini.Controls.Add(Me.cbMini100)
        Me.TabMini.Controls.Add(Me.cbMiniOnTop)
        Me.TabMini.Controls.Add(Me.cbMiniHideMain)
        Me.TabMini.Controls.Add(Me.cbMiniExitApp)
        Me.TabMini.Controls.Add(Me.cbMiniStartup)
        Me.TabMini.ForeColor = System.Drawing.Color.Gainsboro
        Me.TabMini.Location = New System.Drawing.Point(4, 22)
        Me.TabMini.Name = "TabMini"
        Me.TabMini.Size = New System.Drawing.Size(420, 358)
        Me.TabMini.TabIndex = 3
        Me.TabMini.Text = "Mini-View"
        '
        'numMiniHeight
        '
        Me.numMiniHeight.Location = New System.Drawing.Point(248, 151)
        Me.numMiniHeight.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numMiniHeight.Minimum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.numMiniHeight.Name = "numMiniHeight"
        Me.numMiniHeight.Size = New System.Drawing.Size(57, 20)
        Me.numMiniHeight.TabIndex = 8
        Me.numMiniHeight.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'numMiniWidth
        '
        Me.numMiniWidth.Location = New System.Drawing.Point(92, 151)
        Me.numMiniWidth.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numMiniWidth.Minimum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.numMiniWidth.Name = "numMiniWidth"
        Me.numMiniWidth.Size = New System.Drawing.Size(57, 20)
        Me.numMiniWidth.TabIndex = 7
        Me.numMiniWidth.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(160, 154)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(84, 13)
        Me.Label32.TabIndex = 6
        Me.Label32.Text = "Mini-View height"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(11, 154)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(80, 13)
        Me.Label31.TabIndex = 5
        Me.Label31.Text = "Mini-View width"
        '
        'cbMini100
        '
        Me.cbMini100.AutoSize = True
        Me.cbMini100.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMini100.Location = New System.Drawing.Point(14, 190)
        Me.cbMini100.Name = "cbMini100"
        Me.cbMini100.Size = New System.Drawing.Size(121, 21)
        Me.cbMini100.TabIndex = 4
        Me.cbMini100.Text = "use ""100"" style"
        Me.cbMini100.UseVisualStyleBackColor = True
        '
        'cbMiniOnTop
        '
        Me.cbMiniOnTop.AutoSize = True
        Me.cbMiniOnTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMiniOnTop.Location = New System.Drawing.Point(14, 116)
        Me.cbMiniOnTop.Name = "cbMiniOnTop"
        Me.cbMiniOnTop.Size = New System.Drawing.Size(176, 21)
        Me.cbMiniOnTop.TabIndex = 3
        Me.cbMiniOnTop.Text = "Mini-View always on top"
        Me.cbMiniOnTop.UseVisualStyleBackColor = True
        '
        'cbMiniHideMain
        '
        Me.cbMiniHideMain.AutoSize = True
        Me.cbMiniHideMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMiniHideMain.Location = New System.Drawing.Point(14, 48)
        Me.cbMiniHideMain.Name = "cbMiniHideMain"
        Me.cbMiniHideMain.Size = New System.Drawing.Size(278, 21)
        Me.cbMiniHideMain.TabIndex = 2
        Me.cbMiniHideMain.Text = "Hide main app when mini-view is started"
        Me.cbMiniHideMain.UseVisualStyleBackColor = True
        '
        'cbMiniExitApp
        '
        Me.cbMiniExitApp.AutoSize = True
        Me.cbMiniExitApp.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMiniExitApp.Location = New System.Drawing.Point(14, 80)
        Me.cbMiniExitApp.Name = "cbMiniExitApp"
        Me.cbMiniExitApp.Size = New System.Drawing.Size(291, 21)
        Me.cbMiniExitApp.TabIndex = 1
        Me.cbMiniExitApp.Text = "Close application when mini-view is closed"
        Me.cbMiniExitApp.UseVisualStyleBackColor = True
        '
        'cbMiniStartup
        '
        Me.cbMiniStartup.AutoSize = True
        Me.cbMiniStartup.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMiniStartup.Location = New System.Drawing.Point(14, 16)
        Me.cbMiniStartup.Name = "cbMiniStartup"
        Me.cbMiniStartup.Size = New System.Drawing.Size(186, 21)
        Me.cbMiniStartup.TabIndex = 0
        Me.cbMiniStartup.Text = "Start mini-view on startup"
        Me.cbMiniStartup.UseVisualStyleBackColor = True
        '
        'TabMisc
        '
        Me.TabMisc.BackColor = System.Drawing.Color.DimGray
        Me.TabMisc.Controls.Add(Me.GroupBox1)
        Me.TabMisc.Location = New System.Drawing.Point(4, 22)
        Me.TabMisc.Name = "TabMisc"
        Me.TabMisc.Size = New System.Drawing.Size(420, 358)
        Me.TabMisc.TabIndex = 2
        Me.TabMisc.Text = "Misc"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.DimGray
        Me.TabPage1.Controls.Add(Me.Label67)
        Me.TabPage1.Controls.Add(Me.Label68)
        Me.TabPage1.Controls.Add(Me.Label69)
        Me.TabPage1.Controls.Add(Me.Label70)
        Me.TabPage1.Controls.Add(Me.Label71)
        Me.TabPage1.Controls.Add(Me.Label72)
        Me.TabPage1.Controls.Add(Me.Label73)
        Me.TabPage1.Controls.Add(Me.Label74)
        Me.TabPage1.Controls.Add(Me.Label75)
        Me.TabPage1.Controls.Add(Me.Label76)
        Me.TabPage1.Controls.Add(Me.Label77)
        Me.TabPage1.Controls.Add(Me.Label78)
        Me.TabPage1.Controls.Add(Me.Label79)
        Me.TabPage1.Controls.Add(Me.cbState4)
        Me.TabPage1.Controls.Add(Me.cbState6)
        Me.TabPage1.Controls.Add(Me.cbState10)
        Me.TabPage1.Controls.Add(Me.cbState12)
        Me.TabPage1.Controls.Add(Me.cbState15)
        Me.TabPage1.Controls.Add(Me.cbState17)
        Me.TabPage1.Controls.Add(Me.cbState20)
        Me.TabPage1.Controls.Add(Me.cbState30)
        Me.TabPage1.Controls.Add(Me.cbState40)
        Me.TabPage1.Controls.Add(Me.cbState60)
        Me.TabPage1.Controls.Add(Me.cbState80)
        Me.TabPage1.Controls.Add(Me.cbState160)
        Me.TabPage1.Controls.Add(Me.cbState630)
        Me.TabPage1.Controls.Add(Me.Label66)
        Me.TabPage1.Controls.Add(Me.Label65)
        Me.TabPage1.Controls.Add(Me.Label51)
        Me.TabPage1.Controls.Add(Me.cb60)
        Me.TabPage1.Controls.Add(Me.cb40)
        Me.TabPage1.Controls.Add(Me.cb30)
        Me.TabPage1.Controls.Add(Me.cb20)
        Me.TabPage1.Controls.Add(Me.cb17)
        Me.TabPage1.Controls.Add(Me.cb15)
        Me.TabPage1.Controls.Add(Me.cb12)
        Me.TabPage1.Controls.Add(Me.cb10)
        Me.TabPage1.Controls.Add(Me.cb6)
        Me.TabPage1.Controls.Add(Me.cb4)
        Me.TabPage1.Controls.Add(Me.cb80)
        Me.TabPage1.Controls.Add(Me.cb160)
        Me.TabPage1.Controls.Add(Me.cb630)
        Me.TabPage1.Controls.Add(Me.Label50)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.Label48)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.Label40)
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.ForeColor = System.Drawing.Color.Gainsboro
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(420, 358)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "Band Settings"
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(241, 334)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(50, 15)
        Me.Label67.TabIndex = 58
        Me.Label67.Text = "4m"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(241, 312)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(50, 15)
        Me.Label68.TabIndex = 57
        Me.Label68.Text = "6m"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(241, 290)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(50, 15)
        Me.Label69.TabIndex = 56
        Me.Label69.Text = "10m"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(241, 268)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(50, 15)
        Me.Label70.TabIndex = 55
        Me.Label70.Text = "12m"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(241, 246)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(50, 15)
        Me.Label71.TabIndex = 54
        Me.Label71.Text = "15m"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(241, 224)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(50, 15)
        Me.Label72.TabIndex = 53
        Me.Label72.Text = "17m"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(241, 202)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(50, 15)
        Me.Label73.TabIndex = 52
        Me.Label73.Text = "20m"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(241, 180)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(50, 15)
        Me.Label74.TabIndex = 51
        Me.Label74.Text = "30m"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(241, 158)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(50, 15)
        Me.Label75.TabIndex = 50
        Me.Label75.Text = "40m"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(241, 136)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(50, 15)
        Me.Label76.TabIndex = 49
        Me.Label76.Text = "60m"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(241, 114)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(50, 15)
        Me.Label77.TabIndex = 48
        Me.Label77.Text = "80m"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(241, 89)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(50, 15)
        Me.Label78.TabIndex = 47
        Me.Label78.Text = "160m"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(241, 67)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(50, 15)
        Me.Label79.TabIndex = 46
        Me.Label79.Text = "630m"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbState4
        '
        Me.cbState4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbState4.FormattingEnabled = True
        Me.cbState4.Items.AddRange(New Object() {"none", "Standby", "Receive"})
        Me.cbState4.Location = New System.Drawing.Point(151, 329)
        Me.cbState4.Name = "cbState4"
        Me.cbState4.Size = New System.Drawing.Size(86, 21)
        Me.cbState4.TabIndex = 45
        Me.cbState4.Text = "none"
        '
        'cbState6
        '
        Me.cbState6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbState6.FormattingEnabled = True
        Me.cbState6.Items.AddRange(New Object() {"none", "Standby", "Receive"})
        Me.cbState6.Location = New System.Drawing.Point(151, 307)
        Me.cbState6.Name = "cbState6"
        Me.cbState6.Size = New System.Drawing.Size(86, 21)
        Me.cbState6.TabIndex = 44
        Me.cbState6.Text = "none"
        '
        'cbState10
        '
        Me.cbState10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbState10.FormattingEnabled = True
        Me.cbState10.Items.AddRange(New Object() {"none", "Standby", "Receive"})
        Me.cbState10.Location = New System.Drawing.Point(151, 285)
        Me.cbState10.Name = "cbState10"
        Me.cbState10.Size = New System.Drawing.Size(86, 21)
        Me.cbState10.TabIndex = 43
        Me.cbState10.Text = "none"
        '
        'cbState12
        '
        Me.cbState12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbState12.FormattingEnabled = True
        Me.cbState12.Items.AddRange(New Object() {"none", "Standby", "Receive"})
        Me.cbState12.Location = New System.Drawing.Point(151, 263)
        Me.cbState12.Name = "cbState12"
        Me.cbState12.Size = New System.Drawing.Size(86, 21)
        Me.cbState12.TabIndex = 42
        Me.cbState12.Text = "none"
        '
        'cbState15
        '
        Me.cbState15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbState15.FormattingEnabled = True
        Me.cbState15.Items.AddRange(New Object() {"none", "Standby", "Receive"})
        Me.cbState15.Location = New System.Drawing.Point(151, 241)
        Me.cbState15.Name = "cbState15"
        Me.cbState15.Size = New System.Drawing.Size(86, 21)
        Me.cbState15.TabIndex = 41
        Me.cbState15.Text = "none"
        '
        'cbState17
        '
        Me.cbState17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbState17.FormattingEnabled = True
        Me.cbState17.Items.AddRange(New Object() {"none", "Standby", "Receive"})
        Me.cbState17.Location = New System.Drawing.Point(151, 219)
        Me.cbState17.Name = "cbState17"
        Me.cbState17.Size = New System.Drawing.Size(86, 21)
        Me.cbState17.TabIndex = 40
        Me.cbState17.Text = "none"
        '
        'cbState20
        '
        Me.cbState20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbState20.FormattingEnabled = True
        Me.cbState20.Items.AddRange(New Object() {"none", "Standby", "Receive"})
        Me.cbState20.Location = New System.Drawing.Point(151, 197)
        Me.cbState20.Name = "cbState20"
        Me.cbState20.Size = New System.Drawing.Size(86, 21)
        Me.cbState20.TabIndex = 39
        Me.cbState20.Text = "none"
        '
        'cbState30
        '
        Me.cbState30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbState30.FormattingEnabled = True
        Me.cbState30.Items.AddRange(New Object() {"none", "Standby", "Receive"})
        Me.cbState30.Location = New System.Drawing.Point(151, 175)
        Me.cbState30.Name = "cbState30"
        Me.cbState30.Size = New System.Drawing.Size(86, 21)
        Me.cbState30.TabIndex = 38
        Me.cbState30.Text = "none"
        '
        'cbState40
        '
        Me.cbState40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbState40.FormattingEnabled = True
        Me.cbState40.Items.AddRange(New Object() {"none", "Standby", "Receive"})
        Me.cbState40.Location = New System.Drawing.Point(151, 153)
        Me.cbState40.Name = "cbState40"
        Me.cbState40.Size = New System.Drawing.Size(86, 21)
        Me.cbState40.TabIndex = 37
        Me.cbState40.Text = "none"
        '
        'cbState60
        '
        Me.cbState60.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbState60.FormattingEnabled = True
        Me.cbState60.Items.AddRange(New Object() {"none", "Standby", "Receive"})
        Me.cbState60.Location = New System.Drawing.Point(151, 131)
        Me.cbState60.Name = "cbState60"
        Me.cbState60.Size = New System.Drawing.Size(86, 21)
        Me.cbState60.TabIndex = 36
        Me.cbState60.Text = "none"
        '
        'cbState80
        '
        Me.cbState80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbState80.FormattingEnabled = True
        Me.cbState80.Items.AddRange(New Object() {"none", "Standby", "Receive"})
        Me.cbState80.Location = New System.Drawing.Point(151, 109)
        Me.cbState80.Name = "cbState80"
        Me.cbState80.Size = New System.Drawing.Size(86, 21)
        Me.cbState80.TabIndex = 35
        Me.cbState80.Text = "none"
        '
        'cbState160
        '
        Me.cbState160.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbState160.FormattingEnabled = True
        Me.cbState160.Items.AddRange(New Object() {"none", "Standby", "Receive"})
        Me.cbState160.Location = New System.Drawing.Point(151, 87)
        Me.cbState160.Name = "cbState160"
        Me.cbState160.Size = New System.Drawing.Size(86, 21)
        Me.cbState160.TabIndex = 34
        Me.cbState160.Text = "none"
        '
        'cbState630
        '
        Me.cbState630.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbState630.FormattingEnabled = True
        Me.cbState630.Items.AddRange(New Object() {"none", "Standby", "Receive"})
        Me.cbState630.Location = New System.Drawing.Point(151, 65)
        Me.cbState630.Name = "cbState630"
        Me.cbState630.Size = New System.Drawing.Size(86, 21)
        Me.cbState630.TabIndex = 33
        Me.cbState630.Text = "none"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(148, 46)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(67, 13)
        Me.Label66.TabIndex = 32
        Me.Label66.Text = "AMP-State"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(61, 46)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(71, 13)
        Me.Label65.TabIndex = 31
        Me.Label65.Text = "PWR-Level"
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(2, 3)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(412, 41)
        Me.Label51.TabIndex = 30
        Me.Label51.Text = "With these settings, you can select which power-level / amp-state should be used " &
    "for each band. 'none' means no change on band-change."
        '
        'cb60
        '
        Me.cb60.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb60.FormattingEnabled = True
        Me.cb60.Items.AddRange(New Object() {"none", "LOW", "MED", "HIGH"})
        Me.cb60.Location = New System.Drawing.Point(61, 131)
        Me.cb60.Name = "cb60"
        Me.cb60.Size = New System.Drawing.Size(60, 21)
        Me.cb60.TabIndex = 29
        Me.cb60.Text = "none"
        '
        'cb40
        '
        Me.cb40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb40.FormattingEnabled = True
        Me.cb40.Items.AddRange(New Object() {"none", "LOW", "MED", "HIGH"})
        Me.cb40.Location = New System.Drawing.Point(61, 153)
        Me.cb40.Name = "cb40"
        Me.cb40.Size = New System.Drawing.Size(60, 21)
        Me.cb40.TabIndex = 28
        Me.cb40.Text = "none"
        '
        'cb30
        '
        Me.cb30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb30.FormattingEnabled = True
        Me.cb30.Items.AddRange(New Object() {"none", "LOW", "MED", "HIGH"})
        Me.cb30.Location = New System.Drawing.Point(61, 175)
        Me.cb30.Name = "cb30"
        Me.cb30.Size = New System.Drawing.Size(60, 21)
        Me.cb30.TabIndex = 27
        Me.cb30.Text = "none"
        '
        'cb20
        '
        Me.cb20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb20.FormattingEnabled = True
        Me.cb20.Items.AddRange(New Object() {"none", "LOW", "MED", "HIGH"})
        Me.cb20.Location = New System.Drawing.Point(61, 197)
        Me.cb20.Name = "cb20"
        Me.cb20.Size = New System.Drawing.Size(60, 21)
        Me.cb20.TabIndex = 26
        Me.cb20.Text = "none"
        '
        'cb17
        '
        Me.cb17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb17.FormattingEnabled = True
        Me.cb17.Items.AddRange(New Object() {"none", "LOW", "MED", "HIGH"})
        Me.cb17.Location = New System.Drawing.Point(61, 219)
        Me.cb17.Name = "cb17"
        Me.cb17.Size = New System.Drawing.Size(60, 21)
        Me.cb17.TabIndex = 25
        Me.cb17.Text = "none"
        '
        'cb15
        '
        Me.cb15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb15.FormattingEnabled = True
        Me.cb15.Items.AddRange(New Object() {"none", "LOW", "MED", "HIGH"})
        Me.cb15.Location = New System.Drawing.Point(61, 241)
        Me.cb15.Name = "cb15"
        Me.cb15.Size = New System.Drawing.Size(60, 21)
        Me.cb15.TabIndex = 24
        Me.cb15.Text = "none"
        '
        'cb12
        '
        Me.cb12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb12.FormattingEnabled = True
        Me.cb12.Items.AddRange(New Object() {"none", "LOW", "MED", "HIGH"})
        Me.cb12.Location = New System.Drawing.Point(61, 263)
        Me.cb12.Name = "cb12"
        Me.cb12.Size = New System.Drawing.Size(60, 21)
        Me.cb12.TabIndex = 23
        Me.cb12.Text = "none"
        '
        'cb10
        '
        Me.cb10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb10.FormattingEnabled = True
        Me.cb10.Items.AddRange(New Object() {"none", "LOW", "MED", "HIGH"})
        Me.cb10.Location = New System.Drawing.Point(61, 285)
        Me.cb10.Name = "cb10"
        Me.cb10.Size = New System.Drawing.Size(60, 21)
        Me.cb10.TabIndex = 22
        Me.cb10.Text = "none"
        '
        'cb6
        '
        Me.cb6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb6.FormattingEnabled = True
        Me.cb6.Items.AddRange(New Object() {"none", "LOW", "MED", "HIGH"})
        Me.cb6.Location = New System.Drawing.Point(61, 307)
        Me.cb6.Name = "cb6"
        Me.cb6.Size = New System.Drawing.Size(60, 21)
        Me.cb6.TabIndex = 21
        Me.cb6.Text = "none"
        '
        'cb4
        '
        Me.cb4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb4.FormattingEnabled = True
        Me.cb4.Items.AddRange(New Object() {"none", "LOW", "MED", "HIGH"})
        Me.cb4.Location = New System.Drawing.Point(61, 329)
        Me.cb4.Name = "cb4"
        Me.cb4.Size = New System.Drawing.Size(60, 21)
        Me.cb4.TabIndex = 20
        Me.cb4.Text = "none"
        '
        'cb80
        '
        Me.cb80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb80.FormattingEnabled = True
        Me.cb80.Items.AddRange(New Object() {"none", "LOW", "MED", "HIGH"})
        Me.cb80.Location = New System.Drawing.Point(61, 109)
        Me.cb80.Name = "cb80"
        Me.cb80.Size = New System.Drawing.Size(60, 21)
        Me.cb80.TabIndex = 19
        Me.cb80.Text = "none"
        '
        'cb160
        '
        Me.cb160.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb160.FormattingEnabled = True
        Me.cb160.Items.AddRange(New Object() {"none", "LOW", "MED", "HIGH"})
        Me.cb160.Location = New System.Drawing.Point(61, 87)
        Me.cb160.Name = "cb160"
        Me.cb160.Size = New System.Drawing.Size(60, 21)
        Me.cb160.TabIndex = 18
        Me.cb160.Text = "none"
        '
        'cb630
        '
        Me.cb630.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb630.FormattingEnabled = True
        Me.cb630.Items.AddRange(New Object() {"none", "LOW", "MED", "HIGH"})
        Me.cb630.Location = New System.Drawing.Point(61, 65)
        Me.cb630.Name = "cb630"
        Me.cb630.Size = New System.Drawing.Size(60, 21)
        Me.cb630.TabIndex = 17
        Me.cb630.Text = "none"
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(11, 334)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(50, 15)
        Me.Label50.TabIndex = 12
        Me.Label50.Text = "70 MHz"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(11, 312)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(50, 15)
        Me.Label49.TabIndex = 11
        Me.Label49.Text = "50 MHz"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(11, 290)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(50, 15)
        Me.Label48.TabIndex = 10
        Me.Label48.Text = "28MHz"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(11, 268)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(50, 15)
        Me.Label47.TabIndex = 9
        Me.Label47.Text = "24 MHz"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(11, 246)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(50, 15)
        Me.Label46.TabIndex = 8
        Me.Label46.Text = "21 MHz"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(11, 224)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(50, 15)
        Me.Label45.TabIndex = 7
        Me.Label45.Text = "18 MHz"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(11, 202)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(50, 15)
        Me.Label44.TabIndex = 6
        Me.Label44.Text = "14 MHz"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(11, 180)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(50, 15)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "10 MHz"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(11, 158)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(50, 15)
        Me.Label42.TabIndex = 4
        Me.Label42.Text = "7 MHz"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(11, 136)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(50, 15)
        Me.Label41.TabIndex = 3
        Me.Label41.Text = "5 MHz"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(11, 114)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(50, 15)
        Me.Label40.TabIndex = 2
        Me.Label40.Text = "3,5 MHz"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(11, 89)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(50, 15)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "1,8 MHz"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(11, 67)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(50, 15)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "472 kHz"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.DimGray
        Me.TabPage2.Controls.Add(Me.Label62)
        Me.TabPage2.Controls.Add(Me.TextBox1)
        Me.TabPage2.Controls.Add(Me.Label61)
        Me.TabPage2.Controls.Add(Me.Label60)
        Me.TabPage2.Controls.Add(Me.Label57)
        Me.TabPage2.Controls.Add(Me.tbUDPOutPort)
        Me.TabPage2.Controls.Add(Me.tbUDPOutAddress)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.Label59)
        Me.TabPage2.Controls.Add(Me.cbUDPOut)
        Me.TabPage2.ForeColor = System.Drawing.Color.Gainsboro
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(420, 358)
        Me.TabPage2.TabIndex = 5
        Me.TabPage2.Text = "UDP Output"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(78, 130)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(129, 13)
        Me.Label62.TabIndex = 87
        Me.Label62.Text = "A typical output would be:"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.DimGray
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.AliceBlue
        Me.TextBox1.Location = New System.Drawing.Point(213, 130)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(139, 222)
        Me.TextBox1.TabIndex = 86
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(210, 83)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(92, 13)
        Me.Label61.TabIndex = 85
        Me.Label61.Text = "Default  127.0.0.1"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(56, 38)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(341, 26)
        Me.Label60.TabIndex = 84
        Me.Label60.Text = "With this option GMC broadcasts all Germini-Data via UDP to the given" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "UDP-Port. " &
    "The output format is Json."
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(210, 107)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(71, 13)
        Me.Label57.TabIndex = 83
        Me.Label57.Text = "Default  9110"
        '
        'tbUDPOutPort
        '
        Me.tbUDPOutPort.Location = New System.Drawing.Point(102, 104)
        Me.tbUDPOutPort.Name = "tbUDPOutPort"
        Me.tbUDPOutPort.Size = New System.Drawing.Size(100, 20)
        Me.tbUDPOutPort.TabIndex = 82
        '
        'tbUDPOutAddress
        '
        Me.tbUDPOutAddress.Location = New System.Drawing.Point(102, 81)
        Me.tbUDPOutAddress.Name = "tbUDPOutAddress"
        Me.tbUDPOutAddress.Size = New System.Drawing.Size(100, 20)
        Me.tbUDPOutAddress.TabIndex = 81
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(23, 105)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(34, 17)
        Me.Label58.TabIndex = 80
        Me.Label58.Text = "Port"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(23, 81)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(76, 17)
        Me.Label59.TabIndex = 79
        Me.Label59.Text = "IP Address"
        '
        'cbUDPOut
        '
        Me.cbUDPOut.AutoSize = True
        Me.cbUDPOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUDPOut.Location = New System.Drawing.Point(26, 17)
        Me.cbUDPOut.Name = "cbUDPOut"
        Me.cbUDPOut.Size = New System.Drawing.Size(181, 20)
        Me.cbUDPOut.TabIndex = 0
        Me.cbUDPOut.Text = "Output Amp Data via UDP"
        Me.cbUDPOut.UseVisualStyleBackColor = True
        '
        'setup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(454, 435)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSaveAndClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(470, 474)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(470, 474)
        Me.Name = "setup"
        Me.Text = "Settings GeminiMultiControl"
        Me.gbTCI.ResumeLayout(False)
        Me.gbTCI.PerformLayout()
        Me.gbTCPCat.ResumeLayout(False)
        Me.gbTCPCat.PerformLayout()
        Me.gbUDP.ResumeLayout(False)
        Me.gbUDP.PerformLayout()
        CType(Me.ebUDPRadioNr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.numTempMed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTempHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHighSWR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUpdateIntervall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTCPreadDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTCPreadTO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTCPsendTO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTCPconnectTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbOmniRig.ResumeLayout(False)
        Me.gbOmniRig.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numRadioFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPwrFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFreqFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSelectDebugPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSelectAudioGemini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSelectAudioRadio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabAmplifier.ResumeLayout(False)
        Me.TabRadio.ResumeLayout(False)
        Me.TabMini.ResumeLayout(False)
        Me.TabMini.PerformLayout()
        CType(Me.numMiniHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMiniWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMisc.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
