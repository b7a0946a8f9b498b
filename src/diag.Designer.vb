<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class diag
	Inherits System.Windows.Forms.Form

	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(diag))
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblGemPowerSetting = New System.Windows.Forms.Label()
        Me.LblGemPTT = New System.Windows.Forms.Label()
        Me.LblGemTrip = New System.Windows.Forms.Label()
        Me.LblGemAntenna = New System.Windows.Forms.Label()
        Me.LblGemState = New System.Windows.Forms.Label()
        Me.LblGemBand = New System.Windows.Forms.Label()
        Me.LblGemSWR = New System.Windows.Forms.Label()
        Me.LblGemTemp = New System.Windows.Forms.Label()
        Me.LblGemCurrentPeak = New System.Windows.Forms.Label()
        Me.LblGemCurrent = New System.Windows.Forms.Label()
        Me.LblGemPWRPeak = New System.Windows.Forms.Label()
        Me.LblGemPWR = New System.Windows.Forms.Label()
        Me.LblPAConnected = New System.Windows.Forms.Label()
        Me.lblRadio = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblRadioType = New System.Windows.Forms.Label()
        Me.LbHeadline = New System.Windows.Forms.Label()
        Me.LbAppversion = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LblGemFirmware = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblUDPSendCount = New System.Windows.Forms.Label()
        Me.TimerUpdateUDPSendCount = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Silver
        Me.Label14.Location = New System.Drawing.Point(22, 190)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(139, 20)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Power setting"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Silver
        Me.Label13.Location = New System.Drawing.Point(22, 370)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 20)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "PTT"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Silver
        Me.Label12.Location = New System.Drawing.Point(22, 390)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 20)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Trip"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Silver
        Me.Label11.Location = New System.Drawing.Point(22, 210)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 20)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Antenna"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Silver
        Me.Label10.Location = New System.Drawing.Point(22, 170)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 20)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "State"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Silver
        Me.Label9.Location = New System.Drawing.Point(22, 230)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 20)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Band"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Silver
        Me.Label8.Location = New System.Drawing.Point(22, 290)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 20)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "SWR"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Silver
        Me.Label7.Location = New System.Drawing.Point(22, 350)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 20)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Temp"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Silver
        Me.Label6.Location = New System.Drawing.Point(22, 330)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(129, 20)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Current peak"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Silver
        Me.Label5.Location = New System.Drawing.Point(22, 310)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 20)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Current"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Silver
        Me.Label4.Location = New System.Drawing.Point(22, 270)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 20)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "PWR peak"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Silver
        Me.Label3.Location = New System.Drawing.Point(22, 250)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 20)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "PWR"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Silver
        Me.Label2.Location = New System.Drawing.Point(22, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(169, 20)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Gemini connected"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Silver
        Me.Label1.Location = New System.Drawing.Point(22, 150)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Radio connected"
        '
        'LblGemPowerSetting
        '
        Me.LblGemPowerSetting.AutoSize = True
        Me.LblGemPowerSetting.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGemPowerSetting.ForeColor = System.Drawing.Color.Lime
        Me.LblGemPowerSetting.Location = New System.Drawing.Point(290, 190)
        Me.LblGemPowerSetting.Name = "LblGemPowerSetting"
        Me.LblGemPowerSetting.Size = New System.Drawing.Size(139, 20)
        Me.LblGemPowerSetting.TabIndex = 41
        Me.LblGemPowerSetting.Text = "Power setting"
        '
        'LblGemPTT
        '
        Me.LblGemPTT.AutoSize = True
        Me.LblGemPTT.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGemPTT.ForeColor = System.Drawing.Color.Lime
        Me.LblGemPTT.Location = New System.Drawing.Point(290, 370)
        Me.LblGemPTT.Name = "LblGemPTT"
        Me.LblGemPTT.Size = New System.Drawing.Size(39, 20)
        Me.LblGemPTT.TabIndex = 40
        Me.LblGemPTT.Text = "PTT"
        '
        'LblGemTrip
        '
        Me.LblGemTrip.AutoSize = True
        Me.LblGemTrip.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGemTrip.ForeColor = System.Drawing.Color.Lime
        Me.LblGemTrip.Location = New System.Drawing.Point(290, 390)
        Me.LblGemTrip.Name = "LblGemTrip"
        Me.LblGemTrip.Size = New System.Drawing.Size(49, 20)
        Me.LblGemTrip.TabIndex = 39
        Me.LblGemTrip.Text = "Trip"
        '
        'LblGemAntenna
        '
        Me.LblGemAntenna.AutoSize = True
        Me.LblGemAntenna.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGemAntenna.ForeColor = System.Drawing.Color.Lime
        Me.LblGemAntenna.Location = New System.Drawing.Point(290, 210)
        Me.LblGemAntenna.Name = "LblGemAntenna"
        Me.LblGemAntenna.Size = New System.Drawing.Size(79, 20)
        Me.LblGemAntenna.TabIndex = 38
        Me.LblGemAntenna.Text = "Antenna"
        '
        'LblGemState
        '
        Me.LblGemState.AutoSize = True
        Me.LblGemState.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGemState.ForeColor = System.Drawing.Color.Lime
        Me.LblGemState.Location = New System.Drawing.Point(290, 170)
        Me.LblGemState.Name = "LblGemState"
        Me.LblGemState.Size = New System.Drawing.Size(59, 20)
        Me.LblGemState.TabIndex = 37
        Me.LblGemState.Text = "State"
        '
        'LblGemBand
        '
        Me.LblGemBand.AutoSize = True
        Me.LblGemBand.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGemBand.ForeColor = System.Drawing.Color.Lime
        Me.LblGemBand.Location = New System.Drawing.Point(290, 230)
        Me.LblGemBand.Name = "LblGemBand"
        Me.LblGemBand.Size = New System.Drawing.Size(49, 20)
        Me.LblGemBand.TabIndex = 36
        Me.LblGemBand.Text = "Band"
        '
        'LblGemSWR
        '
        Me.LblGemSWR.AutoSize = True
        Me.LblGemSWR.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGemSWR.ForeColor = System.Drawing.Color.Lime
        Me.LblGemSWR.Location = New System.Drawing.Point(290, 290)
        Me.LblGemSWR.Name = "LblGemSWR"
        Me.LblGemSWR.Size = New System.Drawing.Size(39, 20)
        Me.LblGemSWR.TabIndex = 35
        Me.LblGemSWR.Text = "SWR"
        '
        'LblGemTemp
        '
        Me.LblGemTemp.AutoSize = True
        Me.LblGemTemp.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGemTemp.ForeColor = System.Drawing.Color.Lime
        Me.LblGemTemp.Location = New System.Drawing.Point(290, 350)
        Me.LblGemTemp.Name = "LblGemTemp"
        Me.LblGemTemp.Size = New System.Drawing.Size(49, 20)
        Me.LblGemTemp.TabIndex = 34
        Me.LblGemTemp.Text = "Temp"
        '
        'LblGemCurrentPeak
        '
        Me.LblGemCurrentPeak.AutoSize = True
        Me.LblGemCurrentPeak.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGemCurrentPeak.ForeColor = System.Drawing.Color.Lime
        Me.LblGemCurrentPeak.Location = New System.Drawing.Point(290, 330)
        Me.LblGemCurrentPeak.Name = "LblGemCurrentPeak"
        Me.LblGemCurrentPeak.Size = New System.Drawing.Size(129, 20)
        Me.LblGemCurrentPeak.TabIndex = 33
        Me.LblGemCurrentPeak.Text = "Current peak"
        '
        'LblGemCurrent
        '
        Me.LblGemCurrent.AutoSize = True
        Me.LblGemCurrent.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGemCurrent.ForeColor = System.Drawing.Color.Lime
        Me.LblGemCurrent.Location = New System.Drawing.Point(290, 310)
        Me.LblGemCurrent.Name = "LblGemCurrent"
        Me.LblGemCurrent.Size = New System.Drawing.Size(79, 20)
        Me.LblGemCurrent.TabIndex = 32
        Me.LblGemCurrent.Text = "Current"
        '
        'LblGemPWRPeak
        '
        Me.LblGemPWRPeak.AutoSize = True
        Me.LblGemPWRPeak.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGemPWRPeak.ForeColor = System.Drawing.Color.Lime
        Me.LblGemPWRPeak.Location = New System.Drawing.Point(290, 270)
        Me.LblGemPWRPeak.Name = "LblGemPWRPeak"
        Me.LblGemPWRPeak.Size = New System.Drawing.Size(89, 20)
        Me.LblGemPWRPeak.TabIndex = 31
        Me.LblGemPWRPeak.Text = "PWR peak"
        '
        'LblGemPWR
        '
        Me.LblGemPWR.AutoSize = True
        Me.LblGemPWR.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGemPWR.ForeColor = System.Drawing.Color.Lime
        Me.LblGemPWR.Location = New System.Drawing.Point(290, 250)
        Me.LblGemPWR.Name = "LblGemPWR"
        Me.LblGemPWR.Size = New System.Drawing.Size(39, 20)
        Me.LblGemPWR.TabIndex = 30
        Me.LblGemPWR.Text = "PWR"
        '
        'LblPAConnected
        '
        Me.LblPAConnected.AutoSize = True
        Me.LblPAConnected.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPAConnected.ForeColor = System.Drawing.Color.Lime
        Me.LblPAConnected.Location = New System.Drawing.Point(290, 110)
        Me.LblPAConnected.Name = "LblPAConnected"
        Me.LblPAConnected.Size = New System.Drawing.Size(69, 20)
        Me.LblPAConnected.TabIndex = 29
        Me.LblPAConnected.Text = "Gemini"
        '
        'lblRadio
        '
        Me.lblRadio.AutoSize = True
        Me.lblRadio.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRadio.ForeColor = System.Drawing.Color.Lime
        Me.lblRadio.Location = New System.Drawing.Point(290, 150)
        Me.lblRadio.Name = "lblRadio"
        Me.lblRadio.Size = New System.Drawing.Size(79, 20)
        Me.lblRadio.TabIndex = 28
        Me.lblRadio.Text = "wait..."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Silver
        Me.Label15.Location = New System.Drawing.Point(22, 130)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(159, 20)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "Radio interface"
        '
        'LblRadioType
        '
        Me.LblRadioType.AutoSize = True
        Me.LblRadioType.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRadioType.ForeColor = System.Drawing.Color.Lime
        Me.LblRadioType.Location = New System.Drawing.Point(290, 130)
        Me.LblRadioType.Name = "LblRadioType"
        Me.LblRadioType.Size = New System.Drawing.Size(39, 20)
        Me.LblRadioType.TabIndex = 43
        Me.LblRadioType.Text = "n/a"
        '
        'LbHeadline
        '
        Me.LbHeadline.AutoSize = True
        Me.LbHeadline.Font = New System.Drawing.Font("Courier New", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbHeadline.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.LbHeadline.Location = New System.Drawing.Point(115, 9)
        Me.LbHeadline.Name = "LbHeadline"
        Me.LbHeadline.Size = New System.Drawing.Size(244, 23)
        Me.LbHeadline.TabIndex = 44
        Me.LbHeadline.Text = "SYSTEM DIAGNOSTICS"
        '
        'LbAppversion
        '
        Me.LbAppversion.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAppversion.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.LbAppversion.Location = New System.Drawing.Point(23, 32)
        Me.LbAppversion.Name = "LbAppversion"
        Me.LbAppversion.Size = New System.Drawing.Size(443, 23)
        Me.LbAppversion.TabIndex = 45
        Me.LbAppversion.Text = "SYSTEM DIAGNOSTICS"
        Me.LbAppversion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Silver
        Me.Label16.Location = New System.Drawing.Point(22, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(159, 20)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "Gemini firmware"
        '
        'LblGemFirmware
        '
        Me.LblGemFirmware.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGemFirmware.ForeColor = System.Drawing.Color.Lime
        Me.LblGemFirmware.Location = New System.Drawing.Point(290, 70)
        Me.LblGemFirmware.Name = "LblGemFirmware"
        Me.LblGemFirmware.Size = New System.Drawing.Size(207, 40)
        Me.LblGemFirmware.TabIndex = 47
        Me.LblGemFirmware.Text = "Firmware"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Silver
        Me.Label17.Location = New System.Drawing.Point(22, 410)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(159, 20)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "UDP Send (Json)"
        '
        'lblUDPSendCount
        '
        Me.lblUDPSendCount.AutoSize = True
        Me.lblUDPSendCount.Font = New System.Drawing.Font("Courier New", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUDPSendCount.ForeColor = System.Drawing.Color.Lime
        Me.lblUDPSendCount.Location = New System.Drawing.Point(290, 410)
        Me.lblUDPSendCount.Name = "lblUDPSendCount"
        Me.lblUDPSendCount.Size = New System.Drawing.Size(39, 20)
        Me.lblUDPSendCount.TabIndex = 49
        Me.lblUDPSendCount.Text = "n/a"
        '
        'diag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(509, 461)
        Me.Controls.Add(Me.lblUDPSendCount)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.LblGemFirmware)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.LbAppversion)
        Me.Controls.Add(Me.LbHeadline)
        Me.Controls.Add(Me.LblRadioType)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.LblGemPowerSetting)
        Me.Controls.Add(Me.LblGemPTT)
        Me.Controls.Add(Me.LblGemTrip)
        Me.Controls.Add(Me.LblGemAntenna)
        Me.Controls.Add(Me.LblGemState)
        Me.Controls.Add(Me.LblGemBand)
        Me.Controls.Add(Me.LblGemSWR)
        Me.Controls.Add(Me.LblGemTemp)
        Me.Controls.Add(Me.LblGemCurrentPeak)
        Me.Controls.Add(Me.LblGemCurrent)
        Me.Controls.Add(Me.LblGemPWRPeak)
        Me.Controls.Add(Me.LblGemPWR)
        Me.Controls.Add(Me.LblPAConnected)
        Me.Controls.Add(Me.lblRadio)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(525, 500)
        Me.Name = "diag"
        Me.Text = "Diagnostic GeminiMultiControl"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents LblGemPowerSetting As Label
    Friend WithEvents LblGemPTT As Label
    Friend WithEvents LblGemTrip As Label
    Friend WithEvents LblGemAntenna As Label
    Friend WithEvents LblGemState As Label
    Friend WithEvents LblGemBand As Label
    Friend WithEvents LblGemSWR As Label
    Friend WithEvents LblGemTemp As Label
    Friend WithEvents LblGemCurrentPeak As Label
    Friend WithEvents LblGemCurrent As Label
    Friend WithEvents LblGemPWRPeak As Label
    Friend WithEvents LblGemPWR As Label
    Friend WithEvents LblPAConnected As Label
    Friend WithEvents lblRadio As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents LblRadioType As Label
    Friend WithEvents LbHeadline As Label
    Friend WithEvents LbAppversion As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents LblGemFirmware As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents lblUDPSendCount As Label
    Friend WithEvents TimerUpdateUDPSendCount As Timer
End Class
