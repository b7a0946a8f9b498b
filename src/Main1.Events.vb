' Handles the main form's user events and timers: clicks on connection, alarm, state and
' temperature controls, menu items, and timers that poll TCI VFOs, flash the background on high
' SWR, check UDP liveness and blink the UDP-send LED. Many handlers copy a changed text, color or
' enabled state from a main-form control onto the matching control of the mini form, and onto
' mini100 when mini100Enabled is set, so those forms follow the main form without polling. The
' counter fields below are shared between timer ticks. The UDP check reports the link as lost once
' UDPLastReceive is more than 12 seconds old.
#Region "IMPORTS"
Imports System.Net.Http
Imports System.Net.WebSockets
Imports System.Threading
Imports Newtonsoft.Json
Imports OmniRig


#End Region

Partial Public Class Main1
    Inherits System.Windows.Forms.Form

#Region "INITVARS"
    ''' <summary>
    ''' Radio number passed to TCI.StartListen when the listener watchdog restarts listening.
    ''' </summary>
    Public TCIRadioNr As String
    ''' <summary>
    ''' AlarmRadio and AlarmGemini hold the same state that the alarm icons persist as the
    ''' AudioRadioLost and AudioPALost settings.
    ''' </summary>
    Public AlarmRadio As Boolean
    Public AlarmGemini As Boolean
    ''' <summary>
    ''' Counts TimerUDPAlive ticks; the liveness test only runs from the third tick on, which gives
    ''' a start-up grace period.
    ''' </summary>
    Public UDPTimerSeconds As Integer
    ''' <summary>
    ''' Time of the last UDP receive; the alive timer compares it with DateTime.Now in whole
    ''' seconds.
    ''' </summary>
    Public UDPLastReceive As DateTime
    ''' <summary>
    ''' Gates the hover behaviour of lblUDPOutput. The address and port below are only shown while
    ''' it is True.
    ''' </summary>
    Public UDPSendActive As Boolean
    Public UDPIPSend As System.Net.IPAddress
    Public UDPPortSend As Int16
    ''' <summary>
    ''' Counts TimerTCIQuery ticks; it is reset to 0 when that timer stops itself, so each restart
    ''' begins a fresh cycle.
    ''' </summary>
    Dim TimerTCIQuerySeconds As Int16
    ''' <summary>
    ''' Counts high-SWR flash ticks; reset to 0 when the flash timer stops.
    ''' </summary>
    Public TimerFlashHighSWRTicks As Int16

    'vars used fo moving the form when borders are undefined
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    ''' <summary>
    ''' ReleaseCapture followed by SendMessage with WM_NCLBUTTONDOWN and wParam 2 (HTCAPTION) makes
    ''' Windows treat a mouse press as a press on the title bar, so the borderless form can be
    ''' dragged.
    ''' </summary>
    Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Declared WithEvents so that the Handles clauses further down can bind to these controls.
    ''' </summary>
    Friend WithEvents pbAlarmGeminiOff As PictureBox
    Friend WithEvents pbAlarmRadioOff As PictureBox
    Friend WithEvents lblGeminiConnInfo As Label
    Friend WithEvents LblRadioConnInfo As Label
    Friend WithEvents pbStateRun As PictureBox
    Friend WithEvents pbStateStandby As PictureBox
    Friend WithEvents lblUDPOutput As Label
    Friend WithEvents LblUDPLed As Label

#End Region

#Region "Events"

    ''' <summary>
    ''' Click on the radio-connected icon: closes the TCI or TCP CAT link, or opens the OmniRig
    ''' dialog, depending on commType.
    ''' </summary>
    Private Sub pbRadioConnected_Click(sender As Object, e As EventArgs) Handles pbRadioConnected.Click
        Try
            'user has clicked connected-icon   
            Select Case commType
                Case "TCI"
                    appLogger.writeDebug("Main: TCI - User closed connection")
                    ' The flag is set before closeConnection so the reconnect logic sees the close
                    ' as deliberate, the same way the Exit menu uses
                    ' Gemini.connectionClosedByUser.
                    TCI.connectionClosedByUser = True
                    TCI.closeConnection()
                    ' After closing, the frequency display resets to "0" and the band to "n/a".
                    LblFreqFromRadio.Text = "0"
                    LblBandRadio.Text = "n/a"
                    LblMode.Visible = False
                Case "TCPIPCat"
                    appLogger.writeDebug("Main: TCPIPCat - User closed connection")
                    tcpcat.connectionClosedByUser = True
                    tcpcat.closeConnection()
                    LblFreqFromRadio.Text = "0"
                    LblBandRadio.Text = "n/a"
                    LblMode.Visible = False
                    ' TCP CAT also dims frequency and band to DarkOliveGreen, the same colors the
                    ' UDP timer uses for a lost link.
                    LblFreqFromRadio.ForeColor = Color.DarkOliveGreen
                    LblBandRadio.ForeColor = Color.DarkOliveGreen
                Case "OmniRig"
                    LblMode.Visible = False
                    ' Exit Sub here also skips the diag update below. For OmniRig the link is not
                    ' closed; only its settings dialog is shown.
                    If OmniRigEngine Is Nothing Then Exit Sub
                    OmniRigEngine.DialogVisible = True

                Case "None"
                Case Else
            End Select
            ' The diag window is only updated after it was opened from the menu, which sets
            ' diagActive.
            If diagActive Then
                diag.lblRadio.Text = "not connected"
                diag.lblRadio.ForeColor = Color.Orange
            End If
        Catch ex As Exception
            appLogger.writeDebug("Main1: pbRadioConnected.Click - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    Private Sub DiagToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiagToolStripMenuItem.Click
        ' diagActive is set before Show so that the other handlers start writing to diag. Nothing
        ' in this code clears it.
        diagActive = True
        diag.Show()
    End Sub

    Private Sub AlwaysOnTopToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlwaysOnTopToolStripMenuItem.Click
        ' Toggles TopMost on the main, setup and diag forms together. The menu item's color shows
        ' the state: LightSkyBlue when on, WhiteSmoke when off.
        If Me.TopMost Then
            Me.TopMost = False
            setup.TopMost = False
            diag.TopMost = False
            AlwaysOnTopToolStripMenuItem.ForeColor = Color.WhiteSmoke
        Else
            Me.TopMost = True
            setup.TopMost = True
            diag.TopMost = True
            AlwaysOnTopToolStripMenuItem.ForeColor = Color.LightSkyBlue
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        About.Show()
    End Sub

    ''' <summary>
    ''' Each start of TimerTCIQuery gives two query rounds. On ticks 1 and 2 it sends four vfo
    ''' requests, one for each combination of the arguments 0 and 1, so 8 requests in all. On tick 3
    ''' it resets the counter and stops.
    ''' </summary>
    Private Sub TimerTCIQuery_Tick(sender As Object, e As EventArgs) Handles TimerTCIQuery.Tick
        Try
            TimerTCIQuerySeconds += 1
            If TimerTCIQuerySeconds >= 3 Then
                TimerTCIQuerySeconds = 0
                TimerTCIQuery.Stop()
            Else
                TCI.sendTci("vfo:0,0;")
                TCI.sendTci("vfo:0,1;")
                TCI.sendTci("vfo:1,0;")
                TCI.sendTci("vfo:1,1;")
            End If
        Catch ex As Exception
            appLogger.writeDebug("Main1: TimerTCIQuery - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Ticks 1 to 5 toggle the background, and tick 6 restores it and stops. Starting from
    ''' mainBackgroundColor this gives red, normal, red, normal, red, then normal, so three red
    ''' flashes. Each change is also copied to mini by Main1_BackColorChanged.
    ''' </summary>
    Private Sub TimerFlashHighSWR_Tick(sender As Object, e As EventArgs) Handles TimerFlashHighSWR.Tick
        Try
            'blink backgroundcolor and forecolor for high SWR mode
            TimerFlashHighSWRTicks += 1
            If TimerFlashHighSWRTicks < 6 Then
                If BackColor = mainBackgroundColor Then
                    BackColor = Color.Red
                Else
                    BackColor = mainBackgroundColor
                End If
            Else
                BackColor = mainBackgroundColor
                TimerFlashHighSWRTicks = 0
                TimerFlashHighSWR.Stop()
            End If
        Catch ex As Exception
            appLogger.writeDebug("Main1: TimerFlashHighSWR - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The alarm on/off pictures sit as a pair: clicking the On picture disables the alarm, stores
    ''' "False" as a string via SaveSetting, and swaps which picture is visible. The Off handler
    ''' does the reverse.
    ''' </summary>
    Private Sub pbAlarmRadioOn_Click(sender As Object, e As EventArgs) Handles pbAlarmRadioOn.Click
        Try
            SaveSetting(appname, "General", "AudioRadioLost", "False")
            pbAlarmRadioOff.Visible = True
            pbAlarmRadioOn.Visible = False
            AlarmRadio = False
        Catch ex As Exception
            appLogger.writeDebug("Main1: pbAlarmRadioOn.Click - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    Private Sub pbAlarmRadioOff_Click(sender As Object, e As EventArgs) Handles pbAlarmRadioOff.Click
        Try
            SaveSetting(appname, "General", "AudioRadioLost", "True")
            pbAlarmRadioOff.Visible = False
            pbAlarmRadioOn.Visible = True
            AlarmRadio = True
        Catch ex As Exception
            appLogger.writeDebug("Main1: pbAlarmRadioOff.Click - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same on/off pattern for the amplifier alarm, stored under the AudioPALost key.
    ''' </summary>
    Private Sub pbAlarmGeminiOn_Click(sender As Object, e As EventArgs) Handles pbAlarmGeminiOn.Click
        Try
            SaveSetting(appname, "General", "AudioPALost", "False")
            pbAlarmGeminiOff.Visible = True
            pbAlarmGeminiOn.Visible = False
            AlarmGemini = False
        Catch ex As Exception
            appLogger.writeDebug("Main1: pbAlarmGeminiOn.Click - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    Private Sub pbAlarmGeminiOff_Click(sender As Object, e As EventArgs) Handles pbAlarmGeminiOff.Click
        Try
            SaveSetting(appname, "General", "AudioPALost", "True")
            pbAlarmGeminiOff.Visible = False
            pbAlarmGeminiOn.Visible = True
            AlarmGemini = True
        Catch ex As Exception
            appLogger.writeDebug("Main1: pbAlarmGeminiOff.Click - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the TX peak label hides it and shows the peak-hold label in its place.
    ''' </summary>
    Private Sub LblTXPeak_Click(sender As Object, e As EventArgs) Handles LblTXPeak.Click
        Try
            LblPeakHold.Visible = True
            LblTXPeak.Visible = False
        Catch ex As Exception
            appLogger.writeDebug("Main1: LblTXPeak.Click - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' While the pointer is over the model label, the connection label is replaced by address:port
    ''' from the saved settings. The color shows geminiAlive at the moment of entry and is not
    ''' refreshed while hovering; errors are ignored.
    ''' </summary>
    Private Sub LblGeminiModel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblGeminiModel.MouseEnter
        Try
            lblGeminiConnection.Visible = False
            lblGeminiConnInfo.Visible = True
            lblGeminiConnInfo.Text = GetSetting(appname, "Amplifier", "GeminiAddress", "") & ":" & GetSetting(appname, "Amplifier", "GeminiPort", "")
            If Gemini.geminiAlive Then
                lblGeminiConnInfo.ForeColor = Color.LimeGreen
            Else
                lblGeminiConnInfo.ForeColor = Color.Orange
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restores the connection label hidden by MouseEnter.
    ''' </summary>
    Private Sub LblGeminiModel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblGeminiModel.MouseLeave
        Try
            lblGeminiConnection.Visible = True
            lblGeminiConnInfo.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Hides the radio connection info and shows the connection-state label again.
    ''' </summary>
    Private Sub LblRadioInterface_MouseLeave(sender As Object, e As EventArgs) Handles LblRadioInterface.MouseLeave
        Try
            LblConnState.Visible = True
            LblRadioConnInfo.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each mirror handler below copies one property to the same-named control on mini when it
    ''' changes. Any code that updates the main form therefore updates mini too, provided mini
    ''' already exists.
    ''' </summary>
    Private Sub btnRun_BackColorChanged(sender As Object, e As EventArgs) Handles btnRun.BackColorChanged
        mini.btnRun.BackColor = btnRun.BackColor
    End Sub

    Private Sub btnRun_EnabledChanged(sender As Object, e As EventArgs) Handles btnRun.EnabledChanged
        mini.btnRun.Enabled = btnRun.Enabled
    End Sub

    Private Sub btnRun_ForeColorChanged(sender As Object, e As EventArgs) Handles btnRun.ForeColorChanged
        mini.btnRun.ForeColor = btnRun.ForeColor
    End Sub

    ''' <summary>
    ''' Peak hold is copied as-is to mini, and also to mini100 when it is enabled.
    ''' </summary>
    Private Sub LblPeakHold_TextChanged(sender As Object, e As EventArgs) Handles LblPeakHold.TextChanged
        mini.LbllPeakHold.Text = LblPeakHold.Text
        If mini100Enabled Then mini100.LblPeakHold.Text = LblPeakHold.Text
    End Sub

    Private Sub LblSWR_TextChanged(sender As Object, e As EventArgs) Handles LblSWR.TextChanged
        mini.LblSWR.Text = LblSWR.Text
        ' mini gets the raw text while mini100 gets a prefix; for example "1.5" becomes "SWR: 1.5"
        ' on mini100.
        If mini100Enabled Then mini100.LblSWR.Text = "SWR: " & LblSWR.Text
    End Sub

    Private Sub btnStandby_BackColorChanged(sender As Object, e As EventArgs) Handles btnStandby.BackColorChanged
        mini.btnStandby.BackColor = btnStandby.BackColor
    End Sub

    Private Sub btnStandby_ForeColorChanged(sender As Object, e As EventArgs) Handles btnStandby.ForeColorChanged
        mini.btnStandby.ForeColor = btnStandby.ForeColor
    End Sub

    Private Sub btnStandby_EnabledChanged(sender As Object, e As EventArgs) Handles btnStandby.EnabledChanged
        mini.btnStandby.Enabled = btnStandby.Enabled
    End Sub

    Private Sub btnPWRmin_BackColorChanged(sender As Object, e As EventArgs) Handles btnPWRmin.BackColorChanged
        mini.btnPWRmin.BackColor = btnPWRmin.BackColor
    End Sub

    Private Sub btnPWRmin_ForeColorChanged(sender As Object, e As EventArgs) Handles btnPWRmin.ForeColorChanged
        mini.btnPWRmin.ForeColor = btnPWRmin.ForeColor
    End Sub

    Private Sub btnPWRmin_EnabledChanged(sender As Object, e As EventArgs) Handles btnPWRmin.EnabledChanged
        mini.btnPWRmin.Enabled = btnPWRmin.Enabled
    End Sub

    Private Sub btnPWRMedi_BackColorChanged(sender As Object, e As EventArgs) Handles btnPWRMedi.BackColorChanged
        mini.btnPWRmedi.BackColor = btnPWRMedi.BackColor
    End Sub

    Private Sub btnPWRMedi_ForeColorChanged(sender As Object, e As EventArgs) Handles btnPWRMedi.ForeColorChanged
        mini.btnPWRmedi.ForeColor = btnPWRMedi.ForeColor
    End Sub

    Private Sub btnPWRMedi_EnabledChanged(sender As Object, e As EventArgs) Handles btnPWRMedi.EnabledChanged
        mini.btnPWRmedi.Enabled = btnPWRMedi.Enabled
    End Sub

    Private Sub btnPWRHigh_BackColorChanged(sender As Object, e As EventArgs) Handles btnPWRHigh.BackColorChanged
        mini.btnPWRHigh.BackColor = btnPWRHigh.BackColor
    End Sub

    Private Sub btnPWRHigh_ForeColorChanged(sender As Object, e As EventArgs) Handles btnPWRHigh.ForeColorChanged
        mini.btnPWRHigh.ForeColor = btnPWRHigh.ForeColor
    End Sub

    Private Sub btnPWRHigh_EnabledChanged(sender As Object, e As EventArgs) Handles btnPWRHigh.EnabledChanged
        mini.btnPWRHigh.Enabled = btnPWRHigh.Enabled
    End Sub

    Private Sub btnAntA_BackColorChanged(sender As Object, e As EventArgs) Handles btnAntA.BackColorChanged
        mini.btnAntA.BackColor = btnAntA.BackColor
    End Sub

    Private Sub btnAntA_ForeColorChanged(sender As Object, e As EventArgs) Handles btnAntA.ForeColorChanged
        mini.btnAntA.ForeColor = btnAntA.ForeColor
    End Sub

    Private Sub btnAntA_EnabledChanged(sender As Object, e As EventArgs) Handles btnAntA.EnabledChanged
        mini.btnAntA.Enabled = btnAntA.Enabled
    End Sub

    Private Sub btnAntB_BackColorChanged(sender As Object, e As EventArgs) Handles btnAntB.BackColorChanged
        mini.btnAntB.BackColor = btnAntB.BackColor
    End Sub

    Private Sub btnAntB_ForeColorChanged(sender As Object, e As EventArgs) Handles btnAntB.ForeColorChanged
        mini.btnAntB.ForeColor = btnAntB.ForeColor
    End Sub

    Private Sub btnAntB_EnabledChanged(sender As Object, e As EventArgs) Handles btnAntB.EnabledChanged
        mini.btnAntB.Enabled = btnAntB.Enabled
    End Sub

    Private Sub btnAntC_BackColorChanged(sender As Object, e As EventArgs) Handles btnAntC.BackColorChanged
        mini.btnAntC.BackColor = btnAntC.BackColor
    End Sub

    Private Sub btnAntC_ForeColorChanged(sender As Object, e As EventArgs) Handles btnAntC.ForeColorChanged
        mini.btnAntC.ForeColor = btnAntC.ForeColor
    End Sub

    Private Sub btnAntC_EnabledChanged(sender As Object, e As EventArgs) Handles btnAntC.EnabledChanged
        mini.btnAntC.Enabled = btnAntC.Enabled
    End Sub

    Private Sub LblTemp_ForeColorChanged(sender As Object, e As EventArgs) Handles LblTemp.ForeColorChanged
    End Sub

    Private Sub LblTemp_TextChanged(sender As Object, e As EventArgs) Handles LblTemp.TextChanged
        mini.LblTemp.Text = LblTemp.Text
        If mini100Enabled Then mini100.LblTemp.Text = LblTemp.Text
    End Sub

    Private Sub lblBandGemini_ForeColorChanged(sender As Object, e As EventArgs) Handles lblBandGemini.ForeColorChanged
        mini.lblBandGemini.ForeColor = lblBandGemini.ForeColor
    End Sub

    Private Sub lblBandGemini_TextChanged(sender As Object, e As EventArgs) Handles lblBandGemini.TextChanged
        mini.lblBandGemini.Text = lblBandGemini.Text
        ' mini100 gets the band with a prefix; for example "20m" becomes "Band: 20m".
        If mini100Enabled Then mini100.LblBandGemini.Text = "Band: " & lblBandGemini.Text
    End Sub

    ''' <summary>
    ''' The text color of the connection label becomes the background of mini's LblPAConn, so mini
    ''' shows the state as a colored block.
    ''' </summary>
    Private Sub lblGeminiConnection_ForeColorChanged(sender As Object, e As EventArgs) Handles lblGeminiConnection.ForeColorChanged
        mini.LblPAConn.BackColor = lblGeminiConnection.ForeColor
    End Sub

    ''' <summary>
    ''' The same color-to-block mapping is used for the radio connection state.
    ''' </summary>
    Private Sub LblConnState_ForeColorChanged(sender As Object, e As EventArgs) Handles LblConnState.ForeColorChanged
        mini.lblRadioConn.BackColor = LblConnState.ForeColor
    End Sub

    ''' <summary>
    ''' Hides the main form only when MiniHideMain is stored as exactly "True". When mini100 is
    ''' enabled it is shown instead of mini.
    ''' </summary>
    Private Sub MiniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MiniToolStripMenuItem.Click
        Try
            If GetSetting(appname, "General", "MiniHideMain", "") = "True" Then
                Me.Hide()
            End If

            If mini100Enabled Then
                mini100.Show()
                mini100.BringToFront()
            Else
                mini.Show()
                mini.BringToFront()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The background is copied only to mini, so the high-SWR flash also flashes mini.
    ''' </summary>
    Private Sub Main1_BackColorChanged(sender As Object, e As EventArgs) Handles Me.BackColorChanged
        mini.BackColor = BackColor
    End Sub

    ''' <summary>
    ''' The SWR color goes to both mini's SWR value and its caption label.
    ''' </summary>
    Private Sub LblSWR_ForeColorChanged(sender As Object, e As EventArgs) Handles LblSWR.ForeColorChanged
        mini.Label1.ForeColor = LblSWR.ForeColor
        mini.LblSWR.ForeColor = LblSWR.ForeColor
    End Sub

    Private Sub LblPeakHold_ForeColorChanged(sender As Object, e As EventArgs) Handles LblPeakHold.ForeColorChanged
        mini.LbllPeakHold.ForeColor = LblPeakHold.ForeColor
    End Sub

    Private Sub Mini100ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        mini100.Show()
    End Sub

    ''' <summary>
    ''' Power and state text go only to mini100, power with a "PWR: " prefix.
    ''' </summary>
    Private Sub lblPower_TextChanged(sender As Object, e As EventArgs) Handles lblPower.TextChanged
        If mini100Enabled Then mini100.LblPWR.Text = "PWR: " & lblPower.Text
    End Sub

    Private Sub lblGeminiState_TextChanged(sender As Object, e As EventArgs) Handles lblGeminiState.TextChanged
        If mini100Enabled Then mini100.LblState.Text = lblGeminiState.Text
    End Sub

    ''' <summary>
    ''' The Run picture is visible while running, so clicking it switches to standby. The pictures
    ''' are swapped only after switchStandby returns, so an exception leaves them as they were.
    ''' </summary>
    Private Sub pbStateRun_Click(sender As Object, e As EventArgs) Handles pbStateRun.Click
        Try
            switchStandby("standby")
            pbStateRun.Visible = False
            pbStateStandby.Visible = True
        Catch ex As Exception
            appLogger.writeDebug("Main1: btnStandby - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The reverse of pbStateRun_Click: switches to run, then swaps the pictures.
    ''' </summary>
    Private Sub pbStateStandby_Click(sender As Object, e As EventArgs) Handles pbStateStandby.Click
        Try
            switchStandby("run")
            pbStateStandby.Visible = False
            pbStateRun.Visible = True
        Catch ex As Exception
            appLogger.writeDebug("Main: Gemini btnRun - EXCEPTION: ", LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the interface label calls switchTCIDevice with an empty string.
    ''' </summary>
    Private Sub LblRadioInterface_Click(sender As Object, e As EventArgs) Handles LblRadioInterface.Click
        switchTCIDevice("")
    End Sub

    ''' <summary>
    ''' Shows the radio-lost balloon through trayhelper's tray icon; the argument to ShowBalloonTip
    ''' is a timeout in milliseconds.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        trayhelper.tray.BalloonTipText = "Connection to radio lost"
        trayhelper.tray.BalloonTipTitle = "Radio"
        trayhelper.tray.ShowBalloonTip(5)
    End Sub

    ''' <summary>
    ''' The taskbar button is removed once the form has first been shown.
    ''' </summary>
    Private Sub Main1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.ShowInTaskbar = False
    End Sub

    ''' <summary>
    ''' From tick 3 on, DateDiff counts whole-second boundaries since UDPLastReceive. For example, a
    ''' last receive at 10:00:00 still counts as connected at 10:00:12 (12 seconds), and as lost at
    ''' 10:00:13 (13 seconds, more than 12).
    ''' </summary>
    Private Sub TimerUDPAlive_Tick(sender As Object, e As EventArgs) Handles TimerUDPAlive.Tick
        Try
            'this timer checks if udp is alive or not
            If debug And UDPTimerSeconds = 0 Then appLogger.writeDebug("Main1: TimerUDPAlive: started")
            UDPTimerSeconds += 1
            If UDPTimerSeconds > 2 Then
                ' The active log line is written every third tick, for example at ticks 3, 6 and
                ' 9. The last-receive line below is written on every tick from tick 3 on.
                If UDPTimerSeconds Mod 3 = 0 Then appLogger.writeDebug("Main1: TimerUDPAlive: active. Ticks=" & UDPTimerSeconds)
                Dim TimeElapsed As Long = DateDiff(DateInterval.Second, UDPLastReceive, DateTime.Now)
                appLogger.writeDebug("Main1: TimerUDPAlive: last receive=" & UDPLastReceive.ToLocalTime)

                If TimeElapsed > 12 Then
                    'UDP signal is lost; inform user & set all colors/leds to OFF
                    'reset oldfreq (so we can react on first new value after return; not doing this results in ignoring the first new value that comes by
                    udplisten.oldFreq = ""
                    ' Arguments are the LED state, the status text and whether to flash.
                    drawUDPConnIcons(False, "NOT CONNECTED", True)
                    UDPCommState = False
                    'Flash labels of VFA
                    LblFreqFromRadio.ForeColor = Color.DarkOliveGreen
                    LblBandRadio.ForeColor = Color.DarkOliveGreen
                    LblMode.Visible = False

                    'play sound only if not done before
                    If Not audioRadioplayed Then
                        helper.playSound("audioRadioLost")
                        audioRadioplayed = True
                    End If

                    If diagActive Then
                        diag.lblRadio.Text = "not connected"
                        diag.lblRadio.ForeColor = Color.Orange
                    End If

                    'Start UDP connection flash timer
                    TimerRadioConnFlash.Start()
                    appLogger.writeDebug("Main1: TimerUDPAlive: UDP NOT ALIVE")
                Else
                    'we do have a UDP connection; stop flash timer and ledon
                    TimerRadioConnFlash.Stop()
                    drawUDPConnIcons(True, "LISTENING", False)
                    'flash VFO on again
                    LblFreqFromRadio.ForeColor = Color.LawnGreen
                    LblBandRadio.ForeColor = Color.LawnGreen

                    audioRadioplayed = False
                    UDPCommState = True
                    If diagActive Then
                        diag.lblRadio.Text = "connected"
                        diag.lblRadio.ForeColor = Color.Lime
                    End If
                End If
            End If

        Catch ex As Exception
            appLogger.writeDebug("Main1: TimerUDPAlive - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    Private Sub TCIListenerWatchDog_Tick(sender As Object, e As EventArgs)
        ' Restarts the TCI listener only when the WebSocket is open and no listener is marked as
        ' running. Wait(1000) blocks the calling thread for up to a second and returns without
        ' cancelling the task if it has not finished.
        If TCI.getWSState = WebSocketState.Open And TCI.listenerRunning = False Then
            'start listeneing only if not running already
            TCI.StartListen(TCIRadioNr).Wait(1000)
        End If
    End Sub

    ''' <summary>
    ''' Sets Gemini.connectionClosedByUser before Close, so the amplifier connection is treated as
    ''' closed on purpose.
    ''' </summary>
    Private Sub MenuItemExit_Click(sender As Object, e As EventArgs)
        'user selected Exit from menu
        appLogger.writeDebug("Menu: Exit Application")

        'close connection
        'user wants to close connection; set flag TRUE so reconnect loop knows what to do
        Gemini.connectionClosedByUser = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the left button starts the drag. Releasing the mouse capture first lets Windows take
    ''' over the move.
    ''' </summary>
    Private Sub MenuItemMove_mousedown(sender As Object, e As MouseEventArgs)
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, 2, 0)
        End If
    End Sub

    ''' <summary>
    ''' Shows the temperature form, restores it if it was minimized, and brings it to the front. The
    ''' temperature labels, pictures and menu item below all call it.
    ''' </summary>
    Public Sub ShowTemp()
        'setting temp to show
        temp.Show()
        temp.WindowState() = FormWindowState.Normal
        temp.BringToFront()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As Object, ByVal e As EventArgs)
        ShowTemp()
    End Sub

    Private Sub LblTemp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblTemp.Click
        ShowTemp()
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        ShowTemp()
    End Sub

    Private Sub pbTemp2_Click(sender As Object, e As EventArgs) Handles pbTemp2.Click
        ShowTemp()
    End Sub

    Private Sub pbTemp1_Click(sender As Object, e As EventArgs) Handles pbTemp1.Click
        ShowTemp()
    End Sub

    Private Sub pbTemp0_Click(sender As Object, e As EventArgs) Handles pbTemp0.Click
        ShowTemp()
    End Sub

    Private Sub TempToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TempToolStripMenuItem.Click
        ShowTemp()
    End Sub


    ''' <summary>
    ''' Each tick swaps the LED between LimeGreen and OliveDrab. Any other starting color turns
    ''' LimeGreen first.
    ''' </summary>
    Private Sub TimerUDPSendLED_Tick(sender As Object, e As EventArgs) Handles TimerUDPSendLED.Tick
        'used to flash the UDP-Send indicator

        If LblUDPLed.BackColor = Color.LimeGreen Then
            LblUDPLed.BackColor = Color.OliveDrab
        Else
            LblUDPLed.BackColor = Color.LimeGreen
        End If
    End Sub

    ''' <summary>
    ''' While UDP send is active, hovering shows the target as address:port and moves the label 45
    ''' pixels left to fit the longer text. MouseLeave moves it back by the same amount under the
    ''' same condition.
    ''' </summary>
    Private Sub lblUDPOutput_MouseEnter(sender As Object, e As EventArgs) Handles lblUDPOutput.MouseEnter
        If UDPSendActive Then
            lblUDPOutput.Text = UDPIPSend.ToString & ":" & UDPPortSend
            lblUDPOutput.Left = lblUDPOutput.Left - 45
        End If
    End Sub

    Private Sub lblUDPOutput_MouseLeave(sender As Object, e As EventArgs) Handles lblUDPOutput.MouseLeave
        ' Restores the short caption and undoes the 45-pixel shift made on MouseEnter.
        If UDPSendActive Then
            lblUDPOutput.Text = "UDP-Out"
            lblUDPOutput.Left = lblUDPOutput.Left + 45
        End If
    End Sub
#End Region

End Class
