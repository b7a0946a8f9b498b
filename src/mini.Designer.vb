Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mini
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mini))
        Me.btnRun = New System.Windows.Forms.Button()
        Me.btnStandby = New System.Windows.Forms.Button()
        Me.btnAntA = New System.Windows.Forms.Button()
        Me.btnAntB = New System.Windows.Forms.Button()
        Me.btnAntC = New System.Windows.Forms.Button()
        Me.btnPWRmin = New System.Windows.Forms.Button()
        Me.btnPWRmedi = New System.Windows.Forms.Button()
        Me.btnPWRHigh = New System.Windows.Forms.Button()
        Me.LbllPeakHold = New System.Windows.Forms.Label()
        Me.LblSWR = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblBandGemini = New System.Windows.Forms.Label()
        Me.LblTemp = New System.Windows.Forms.Label()
        Me.lblRadioConn = New System.Windows.Forms.Label()
        Me.LblPAConn = New System.Windows.Forms.Label()
        Me.pbMove = New System.Windows.Forms.PictureBox()
        Me.pbExit = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbSwitchFullView = New System.Windows.Forms.PictureBox()
        Me.lblTrip = New System.Windows.Forms.Label()
        Me.cbBandSelect = New System.Windows.Forms.ComboBox()
        Me.LblTXPeak = New System.Windows.Forms.Label()
        Me.pnLevel = New System.Windows.Forms.Panel()
        Me.pnLevelBackgrund = New System.Windows.Forms.Panel()
        Me.pnLevelPeak = New System.Windows.Forms.Panel()
        Me.pbResize = New System.Windows.Forms.PictureBox()
        Me.lblSize = New System.Windows.Forms.Label()
        CType(Me.pbMove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSwitchFullView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnLevelBackgrund.SuspendLayout()
        CType(Me.pbResize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnRun
        '
        Me.btnRun.BackColor = System.Drawing.Color.DimGray
        Me.btnRun.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRun.FlatAppearance.BorderSize = 0
        Me.btnRun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRun.Location = New System.Drawing.Point(4, 49)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(86, 23)
        Me.btnRun.TabIndex = 0
        Me.btnRun.Text = "Run"
        Me.btnRun.UseVisualStyleBackColor = False
        '
        'btnStandby
        '
        Me.btnStandby.BackColor = System.Drawing.Color.DimGray
        Me.btnStandby.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStandby.FlatAppearance.BorderSize = 0
        Me.btnStandby.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStandby.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStandby.Location = New System.Drawing.Point(92, 49)
        Me.btnStandby.Name = "btnStandby"
        Me.btnStandby.Size = New System.Drawing.Size(81, 23)
        Me.btnStandby.TabIndex = 1
        Me.btnStandby.Text = "Standby"
        Me.btnStandby.UseVisualStyleBackColor = False
        '
        'btnAntA
        '
        Me.btnAntA.BackColor = System.Drawing.Color.DimGray
        Me.btnAntA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAntA.FlatAppearance.BorderSize = 0
        Me.btnAntA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAntA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAntA.Location = New System.Drawing.Point(4, 99)
        Me.btnAntA.Name = "btnAntA"
        Me.btnAntA.Size = New System.Drawing.Size(55, 23)
        Me.btnAntA.TabIndex = 2
        Me.btnAntA.Text = "Ant A"
        Me.btnAntA.UseVisualStyleBackColor = False
        '
        'btnAntB
        '
        Me.btnAntB.BackColor = System.Drawing.Color.DimGray
        Me.btnAntB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAntB.FlatAppearance.BorderSize = 0
        Me.btnAntB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAntB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAntB.Location = New System.Drawing.Point(61, 99)
        Me.btnAntB.Name = "btnAntB"
        Me.btnAntB.Size = New System.Drawing.Size(55, 23)
        Me.btnAntB.TabIndex = 3
        Me.btnAntB.Text = "Ant B"
        Me.btnAntB.UseVisualStyleBackColor = False
        '
        'btnAntC
        '
        Me.btnAntC.BackColor = System.Drawing.Color.DimGray
        Me.btnAntC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAntC.FlatAppearance.BorderSize = 0
        Me.btnAntC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAntC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAntC.Location = New System.Drawing.Point(118, 99)
        Me.btnAntC.Name = "btnAntC"
        Me.btnAntC.Size = New System.Drawing.Size(55, 23)
        Me.btnAntC.TabIndex = 4
        Me.btnAntC.Text = "Ant C"
        Me.btnAntC.UseVisualStyleBackColor = False
        '
        'btnPWRmin
        '
        Me.btnPWRmin.BackColor = System.Drawing.Color.DimGray
        Me.btnPWRmin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPWRmin.FlatAppearance.BorderSize = 0
        Me.btnPWRmin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPWRmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPWRmin.Location = New System.Drawing.Point(4, 74)
        Me.btnPWRmin.Name = "btnPWRmin"
        Me.btnPWRmin.Size = New System.Drawing.Size(55, 23)
        Me.btnPWRmin.TabIndex = 5
        Me.btnPWRmin.Text = "Min"
        Me.btnPWRmin.UseVisualStyleBackColor = False
        '
        'btnPWRmedi
        '
        Me.btnPWRmedi.BackColor = System.Drawing.Color.DimGray
        Me.btnPWRmedi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPWRmedi.FlatAppearance.BorderSize = 0
        Me.btnPWRmedi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPWRmedi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPWRmedi.Location = New System.Drawing.Point(61, 74)
        Me.btnPWRmedi.Name = "btnPWRmedi"
        Me.btnPWRmedi.Size = New System.Drawing.Size(55, 23)
        Me.btnPWRmedi.TabIndex = 6
        Me.btnPWRmedi.Text = "Med"
        Me.btnPWRmedi.UseVisualStyleBackColor = False
        '
        'btnPWRHigh
        '
        Me.btnPWRHigh.BackColor = System.Drawing.Color.DimGray
        Me.btnPWRHigh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPWRHigh.FlatAppearance.BorderSize = 0
        Me.btnPWRHigh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPWRHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPWRHigh.Location = New System.Drawing.Point(118, 74)
        Me.btnPWRHigh.Name = "btnPWRHigh"
        Me.btnPWRHigh.Size = New System.Drawing.Size(55, 23)
        Me.btnPWRHigh.TabIndex = 7
        Me.btnPWRHigh.Text = "High"
        Me.btnPWRHigh.UseVisualStyleBackColor = False
        '
        'LbllPeakHold
        '
        Me.LbllPeakHold.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbllPeakHold.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbllPeakHold.ForeColor = System.Drawing.Color.Gold
        Me.LbllPeakHold.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LbllPeakHold.Location = New System.Drawing.Point(4, 2)
        Me.LbllPeakHold.Margin = New System.Windows.Forms.Padding(0)
        Me.LbllPeakHold.Name = "LbllPeakHold"
        Me.LbllPeakHold.Size = New System.Drawing.Size(86, 22)
        Me.LbllPeakHold.TabIndex = 123
        Me.LbllPeakHold.Text = "lblpeakhold"
        '
        'LblSWR
        '
        Me.LblSWR.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LblSWR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSWR.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.LblSWR.Location = New System.Drawing.Point(98, 3)
        Me.LblSWR.Margin = New System.Windows.Forms.Padding(0)
        Me.LblSWR.Name = "LblSWR"
        Me.LblSWR.Size = New System.Drawing.Size(29, 20)
        Me.LblSWR.TabIndex = 124
        Me.LblSWR.Text = "LblSWR"
        Me.LblSWR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.Label1.Location = New System.Drawing.Point(76, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 20)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "1:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBandGemini
        '
        Me.lblBandGemini.AutoSize = True
        Me.lblBandGemini.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBandGemini.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBandGemini.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.lblBandGemini.Location = New System.Drawing.Point(4, 28)
        Me.lblBandGemini.Name = "lblBandGemini"
        Me.lblBandGemini.Size = New System.Drawing.Size(112, 17)
        Me.lblBandGemini.TabIndex = 126
        Me.lblBandGemini.Text = "lblBandGemini"
        Me.lblBandGemini.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblTemp
        '
        Me.LblTemp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LblTemp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTemp.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.LblTemp.Location = New System.Drawing.Point(67, 29)
        Me.LblTemp.Name = "LblTemp"
        Me.LblTemp.Size = New System.Drawing.Size(60, 18)
        Me.LblTemp.TabIndex = 127
        Me.LblTemp.Text = "LblTemp"
        Me.LblTemp.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRadioConn
        '
        Me.lblRadioConn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRadioConn.BackColor = System.Drawing.Color.DimGray
        Me.lblRadioConn.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRadioConn.ForeColor = System.Drawing.Color.Black
        Me.lblRadioConn.Location = New System.Drawing.Point(127, 27)
        Me.lblRadioConn.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRadioConn.Name = "lblRadioConn"
        Me.lblRadioConn.Size = New System.Drawing.Size(19, 19)
        Me.lblRadioConn.TabIndex = 128
        Me.lblRadioConn.Text = "Ra"
        Me.lblRadioConn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblPAConn
        '
        Me.LblPAConn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblPAConn.BackColor = System.Drawing.Color.DimGray
        Me.LblPAConn.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPAConn.ForeColor = System.Drawing.Color.Black
        Me.LblPAConn.Location = New System.Drawing.Point(149, 27)
        Me.LblPAConn.Margin = New System.Windows.Forms.Padding(0)
        Me.LblPAConn.Name = "LblPAConn"
        Me.LblPAConn.Size = New System.Drawing.Size(19, 19)
        Me.LblPAConn.TabIndex = 129
        Me.LblPAConn.Text = "PA"
        Me.LblPAConn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbMove
        '
        Me.pbMove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbMove.BackgroundImage = CType(resources.GetObject("pbMove.BackgroundImage"), System.Drawing.Image)
        Me.pbMove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbMove.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.pbMove.Location = New System.Drawing.Point(125, 1)
        Me.pbMove.Name = "pbMove"
        Me.pbMove.Size = New System.Drawing.Size(23, 21)
        Me.pbMove.TabIndex = 131
        Me.pbMove.TabStop = False
        '
        'pbExit
        '
        Me.pbExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbExit.BackgroundImage = CType(resources.GetObject("pbExit.BackgroundImage"), System.Drawing.Image)
        Me.pbExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbExit.Location = New System.Drawing.Point(150, 1)
        Me.pbExit.Name = "pbExit"
        Me.pbExit.Size = New System.Drawing.Size(20, 20)
        Me.pbExit.TabIndex = 132
        Me.pbExit.TabStop = False
        Me.pbExit.Visible = False
        '
        'pbSwitchFullView
        '
        Me.pbSwitchFullView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbSwitchFullView.BackgroundImage = CType(resources.GetObject("pbSwitchFullView.BackgroundImage"), System.Drawing.Image)
        Me.pbSwitchFullView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbSwitchFullView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbSwitchFullView.Location = New System.Drawing.Point(149, 2)
        Me.pbSwitchFullView.Name = "pbSwitchFullView"
        Me.pbSwitchFullView.Size = New System.Drawing.Size(20, 20)
        Me.pbSwitchFullView.TabIndex = 133
        Me.pbSwitchFullView.TabStop = False
        Me.pbSwitchFullView.Visible = False
        '
        'lblTrip
        '
        Me.lblTrip.BackColor = System.Drawing.Color.Red
        Me.lblTrip.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTrip.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrip.ForeColor = System.Drawing.Color.White
        Me.lblTrip.Location = New System.Drawing.Point(0, 0)
        Me.lblTrip.Name = "lblTrip"
        Me.lblTrip.Size = New System.Drawing.Size(34, 36)
        Me.lblTrip.TabIndex = 134
        Me.lblTrip.Text = "Label3"
        Me.lblTrip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTrip.Visible = False
        '
        'cbBandSelect
        '
        Me.cbBandSelect.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbBandSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbBandSelect.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.cbBandSelect.FormattingEnabled = True
        Me.cbBandSelect.Items.AddRange(New Object() {"472kHz", "1.8MHz", "3.5MHz", "5MHz", "7MHz", "10MHz", "14MHz", "18MHz", "21MHz", "24MHz", "28MHz", "50MHz"})
        Me.cbBandSelect.Location = New System.Drawing.Point(3, 24)
        Me.cbBandSelect.Name = "cbBandSelect"
        Me.cbBandSelect.Size = New System.Drawing.Size(75, 23)
        Me.cbBandSelect.TabIndex = 135
        Me.cbBandSelect.Visible = False
        '
        'LblTXPeak
        '
        Me.LblTXPeak.BackColor = System.Drawing.Color.Transparent
        Me.LblTXPeak.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblTXPeak.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTXPeak.ForeColor = System.Drawing.Color.Olive
        Me.LblTXPeak.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblTXPeak.Location = New System.Drawing.Point(4, 5)
        Me.LblTXPeak.Margin = New System.Windows.Forms.Padding(0)
        Me.LblTXPeak.Name = "LblTXPeak"
        Me.LblTXPeak.Size = New System.Drawing.Size(82, 22)
        Me.LblTXPeak.TabIndex = 136
        Me.LblTXPeak.Text = "LblTXPeak"
        Me.LblTXPeak.Visible = False
        '
        'pnLevel
        '
        Me.pnLevel.BackColor = System.Drawing.Color.Gold
        Me.pnLevel.Location = New System.Drawing.Point(6, 23)
        Me.pnLevel.Name = "pnLevel"
        Me.pnLevel.Size = New System.Drawing.Size(80, 3)
        Me.pnLevel.TabIndex = 137
        '
        'pnLevelBackgrund
        '
        Me.pnLevelBackgrund.BackColor = System.Drawing.Color.Black
        Me.pnLevelBackgrund.Controls.Add(Me.pnLevelPeak)
        Me.pnLevelBackgrund.Location = New System.Drawing.Point(6, 23)
        Me.pnLevelBackgrund.Name = "pnLevelBackgrund"
        Me.pnLevelBackgrund.Size = New System.Drawing.Size(80, 3)
        Me.pnLevelBackgrund.TabIndex = 138
        '
        'pnLevelPeak
        '
        Me.pnLevelPeak.BackColor = System.Drawing.Color.DarkGoldenrod
        Me.pnLevelPeak.Location = New System.Drawing.Point(0, 0)
        Me.pnLevelPeak.Name = "pnLevelPeak"
        Me.pnLevelPeak.Size = New System.Drawing.Size(80, 3)
        Me.pnLevelPeak.TabIndex = 139
        Me.pnLevelPeak.Visible = False
        '
        'pbResize
        '
        Me.pbResize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbResize.BackColor = System.Drawing.Color.Transparent
        Me.pbResize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.pbResize.Image = Global.GeminiTCI.My.Resources.Resources.resizegrab
        Me.pbResize.Location = New System.Drawing.Point(169, 115)
        Me.pbResize.Name = "pbResize"
        Me.pbResize.Size = New System.Drawing.Size(10, 10)
        Me.pbResize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbResize.TabIndex = 139
        Me.pbResize.TabStop = False
        '
        'lblSize
        '
        Me.lblSize.BackColor = System.Drawing.Color.LightBlue
        Me.lblSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSize.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblSize.Location = New System.Drawing.Point(61, 3)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(100, 23)
        Me.lblSize.TabIndex = 140
        Me.lblSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSize.Visible = False
        '
        'mini
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(180, 127)
        Me.Controls.Add(Me.lblSize)
        Me.Controls.Add(Me.pnLevelBackgrund)
        Me.Controls.Add(Me.pnLevel)
        Me.Controls.Add(Me.LblTXPeak)
        Me.Controls.Add(Me.cbBandSelect)
        Me.Controls.Add(Me.lblTrip)
        Me.Controls.Add(Me.pbSwitchFullView)
        Me.Controls.Add(Me.pbExit)
        Me.Controls.Add(Me.pbMove)
        Me.Controls.Add(Me.LblPAConn)
        Me.Controls.Add(Me.lblRadioConn)
        Me.Controls.Add(Me.LblTemp)
        Me.Controls.Add(Me.lblBandGemini)
        Me.Controls.Add(Me.LblSWR)
        Me.Controls.Add(Me.LbllPeakHold)
        Me.Controls.Add(Me.btnPWRHigh)
        Me.Controls.Add(Me.btnPWRmedi)
        Me.Controls.Add(Me.btnPWRmin)
        Me.Controls.Add(Me.btnAntC)
        Me.Controls.Add(Me.btnAntB)
        Me.Controls.Add(Me.btnAntA)
        Me.Controls.Add(Me.btnStandby)
        Me.Controls.Add(Me.btnRun)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pbResize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(180, 127)
        Me.Name = "mini"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Gemini-Mini"
        CType(Me.pbMove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSwitchFullView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnLevelBackgrund.ResumeLayout(False)
        CType(Me.pbResize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnRun As Button
    Friend WithEvents btnStandby As Button
    Friend WithEvents btnAntA As Button
    Friend WithEvents btnAntB As Button
    Friend WithEvents btnAntC As Button
    Friend WithEvents btnPWRmin As Button
    Friend WithEvents btnPWRmedi As Button
    Friend WithEvents btnPWRHigh As Button
    Friend WithEvents LbllPeakHold As Label
    Friend WithEvents LblSWR As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblBandGemini As Label
    Friend WithEvents LblTemp As Label
    Friend WithEvents lblRadioConn As Label
    Friend WithEvents LblPAConn As Label
    Friend WithEvents pbMove As PictureBox
    Friend WithEvents pbExit As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents pbSwitchFullView As PictureBox
    Friend WithEvents lblTrip As Label
    Friend WithEvents cbBandSelect As ComboBox
    Friend WithEvents LblTXPeak As Label
    Friend WithEvents pnLevel As Panel
    Friend WithEvents pnLevelBackgrund As Panel
    Friend WithEvents pnLevelPeak As Panel
    Friend WithEvents pbResize As PictureBox
    Friend WithEvents lblSize As Label
End Class
