' Part of the Main1 form that ties radio band changes to per-band settings, reads the rig through
' OmniRig, starts the UDP listener, saves window geometry and handles the power and standby
' buttons. SelectRig picks Rig1 or Rig2 and refreshes the display through ShowRigStatus and
' ShowRigParams. ShowRigParams derives a band from the TX frequency and calls switchBand when it
' differs from GeminiBand. switchBandPower and switchBandState look up the band's stored pwr* or
' state* string and pass a mapped command to switchPower or switchStandby. The shared flag
' stateSwitchedFromSettings and lastStateAmp let a state forced by one band's setting be undone on
' the next band that has no setting.
Imports Newtonsoft.Json
Imports System.Runtime.InteropServices
Imports System.Threading.Thread
Imports System.Reflection
Imports System.Math
Imports System.Threading
Imports OmniRig
Imports System.Net.Sockets
Imports System.Net

Partial Public Class Main1
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    ' general
    Public Const appname As String = "GeminiMultiControl"

    ''' <summary>
    ''' Per-band power settings, read by getPowerForBand. switchBandPower acts only on "LOW", "MED"
    ''' or "HIGH"; an empty, Nothing or "none" value leaves the power unchanged.
    ''' </summary>
    Public pwr630, pwr160, pwr80, pwr60, pwr40, pwr30, pwr20, pwr17, pwr15, pwr12, pwr10, pwr6, pwr4 As String
    ''' <summary>
    ''' Per-band state settings, read by getStateForBand. switchBandState acts only on "Standby" or
    ''' "Receive"; any other value lets it restore lastStateAmp instead.
    ''' </summary>
    Public state630, state160, state80, state60, state40, state30, state20, state17, state15, state12, state10, state6, state4 As String
    ''' <summary>
    ''' Passed back to switchStandby by switchBandState when it restores a state, so it must hold a
    ''' value switchStandby accepts.
    ''' </summary>
    Public lastStateAmp As String
    ''' <summary>
    ''' Set to True when a band setting forced the state and cleared after one restore, so
    ''' lastStateAmp is reapplied only once after each forced switch.
    ''' </summary>
    Public stateSwitchedFromSettings As Boolean

    Public debug As Boolean

    ' UDP
    Public UDPPort As Integer                                       ' portnumber
    Public UDPIP As IPAddress                                       ' ip for listener
    ''' <summary>
    ''' Created by startUDPListener and bound to the local UDPPort.
    ''' </summary>
    Public RUDPClient As UdpClient                                  ' client object
    ''' <summary>
    ''' Radio number kept as a string so it can be matched directly against the combo box items; it
    ''' defaults to "1" when nothing is saved.
    ''' </summary>
    Public UDPRadioNr As String
    ''' <summary>
    ''' Compared with the band derived from the rig frequency in ShowRigParams; a non-empty mismatch
    ''' triggers switchBand.
    ''' </summary>
    Public GeminiBand As String

    ' OmniRig
    Public OurRigNo As Integer
    ''' <summary>
    ''' Set by SelectRig to Rig1 or Rig2 and cleared by StopOmniRig. While it is Nothing,
    ''' ShowRigStatus and ShowRigParams show the offline state.
    ''' </summary>
    Public Rig As OmniRig.RigX
    Private Const PM_SPLITON As Integer = &H8000
    Private Const PM_TX As Integer = &H400000
    ''' <summary>
    ''' The band last derived from the rig's TX frequency, which can be empty when the frequency
    ''' maps to no band.
    ''' </summary>
    Public RadioBand As String

    ' Logfile
    Public Shared appLogger As Logger
    Public debugfile As String
    Public debugconsole As Boolean

    ' state
    Public usedTCIDevice, previousGeminiState, geminiModel, firmware, currentStateAmp, GeminiAntenna As String
    Public TCPIPTimerSeconds, Timer1Seconds, TimerTCIAliveSeconds, GeminiTimerSeconds As Integer
    Public useFahrenheit, disableUpdatesCheck, audioPAplayed, antconfirm, tempautostart, miniView, UseOmniRig As Boolean
    Public pwrfactor As Long
    Public highSWRLevel, powerlevel, peakhold As Double
    Public extCmdBufferTime As DateTime

    ' Controls
    Friend WithEvents TimerUDPAlive As System.Windows.Forms.Timer
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents cbSelectUDPRadio As System.Windows.Forms.ComboBox

#End Region

    Private Sub stopUDPListener()
        If debug = True Then appLogger.writeDebug("Main1: stopUDPListener")
    End Sub

    ''' <summary>
    ''' Reads the port, IP and radio number from the saved settings. An empty IP or port shows a
    ''' message and stops before any socket is created. Otherwise it binds the client, starts the
    ''' alive timer and starts the listener. Any exception in that part is caught and is only logged
    ''' when debug is on.
    ''' </summary>
    Private Sub startUDPListener()
        If debug = True Then appLogger.writeDebug("Main1: startUDPListener")

        ' get settings to start udp
        Dim portSetting = GetSetting(appname, "UDP", "UDPPort", "")
        Dim ipSetting = GetSetting(appname, "UDP", "UDPIP", "")
        Me.UDPRadioNr = GetSetting(appname, "UDP", "UDPRadioNr", "")
        If Me.UDPRadioNr = "" Then Me.UDPRadioNr = "1"
        Me.cbSelectUDPRadio.SelectedItem = Me.UDPRadioNr
        ' The next report is shown even when its frequency equals the last one.
        udplisten.oldFreq = ""

        ' Or evaluates both sides, which is harmless here because both are plain string
        ' comparisons.
        If ipSetting = "" Or portSetting = "" Then
            MsgBox("Missing ip/port for UDP. Please check settings!")
            Exit Sub
        End If

        ' init listener
        If debug = True Then appLogger.writeDebug("Main1: startUDPListener IP=" + ipSetting + " Port=" + portSetting + " RadioNr=" + Me.UDPRadioNr)
        Try
            ' Implicit string-to-Integer conversion; a non-numeric port setting throws here and
            ' lands in the Catch, so no client or timer is started.
            Me.UDPPort = portSetting
            Me.UDPIP = IPAddress.Parse(ipSetting)
            ' Binding fails with an exception if the local port is already in use; the IP parsed
            ' above plays no part in this bind.
            Me.RUDPClient = New UdpClient(Me.UDPPort)

            ' run listener
            If debug = True Then appLogger.writeDebug("Main1: startUDPListener run udplistener async")
            Me.TimerUDPAlive.Start()
            ' Wait(1) blocks for at most one millisecond, so the UI thread returns at once while
            ' the listener task keeps running.
            udpListener().Wait(1)

        Catch ex As Exception
            If debug = True Then appLogger.writeDebug("Main1: startUDPListener - EXCEPTION: " + ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Dropping both references makes later calls of ShowRigStatus and ShowRigParams take their
    ''' Nothing branches, and SelectRig returns early until a new engine is assigned.
    ''' </summary>
    Private Sub StopOmniRig()
        Try
            Me.Rig = Nothing
            Me.OmniRigEngine = Nothing
            ' freq
            Me.LblFreqFromRadio.ForeColor = Color.DarkOliveGreen
            ' band
            Me.LblBandRadio.ForeColor = Color.DarkOliveGreen
        Catch ex As Exception
            If debug = True Then appLogger.writeDebug("Main: StopOmniRig - EXCEPTION: ", LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns without doing anything when there is no engine. A number other than 1 or 2 still
    ''' updates OurRigNo but keeps the previous Rig, and both display refreshes still run.
    ''' </summary>
    Private Sub SelectRig(ByVal NewRigNo As Integer)
        Try
            If Me.OmniRigEngine Is Nothing Then Exit Sub
            OurRigNo = NewRigNo
            ' setting rigno
            Select Case NewRigNo
                Case 1
                    Me.Rig = Me.OmniRigEngine.Rig1
                Case 2
                    Me.Rig = Me.OmniRigEngine.Rig2
            End Select
            ShowRigStatus()
            ShowRigParams()
        Catch ex As Exception
            If debug = True Then appLogger.writeDebug("Main: SelectRig (OmniRig) - EXCEPTION: ", LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Classifies the rig by substring search on StatusStr. Three known failure texts mark it
    ''' offline and clear OmniRigCommState; any other text, including an empty one, counts as
    ''' connected.
    ''' </summary>
    Private Sub ShowRigStatus()
        Try

            If Me.Rig Is Nothing Then
                drawOmnirigConnIcons(False, "OFFLINE")
                Me.lblCommDetails.Text = "No additional info from Omnirig"
                Me.LblFreqFromRadio.ForeColor = Color.DarkOliveGreen
                Me.LblBandRadio.ForeColor = Color.DarkOliveGreen
                Exit Sub
            End If

            ' InStr returns the 1-based position or 0 when the text is absent, so "> 0" means the
            ' status contains the phrase.
            If InStr(Me.Rig.StatusStr, "not configured") > 0 Then
                Me.lblCommDetails.Text = Me.Rig.StatusStr + " (" + Me.Rig.RigType + ")"
                drawOmnirigConnIcons(False, "OFFLINE")
                OmniRigCommState = False
            ElseIf InStr(Me.Rig.StatusStr, "Port is not available") > 0 Then
                Me.lblCommDetails.Text = Me.Rig.StatusStr + " (" + Me.Rig.RigType + ")"
                drawOmnirigConnIcons(False, "OFFLINE")
                OmniRigCommState = False
            ElseIf InStr(Me.Rig.StatusStr, "Rig is not responding") > 0 Then
                Me.lblCommDetails.Text = Me.Rig.StatusStr + " (" + Me.Rig.RigType + ")"
                drawOmnirigConnIcons(False, "OFFLINE")
                OmniRigCommState = False
            Else
                Me.LblRadioname.Text = Me.Rig.RigType
                Me.lblCommDetails.Text = ""
                drawOmnirigConnIcons(True, "CONNECTED")
                Me.LblFreqFromRadio.ForeColor = Color.LawnGreen
                Me.LblBandRadio.ForeColor = Color.LawnGreen
                OmniRigCommState = True
            End If
        Catch ex As Exception
            If debug = True Then appLogger.writeDebug("Main: ShowRigStatus (OmniRig) - EXCEPTION: ", LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes TX colour, split flag, mode, frequency and band from the current rig, and starts a
    ''' band switch when the rig's band no longer matches GeminiBand.
    ''' </summary>
    Private Sub ShowRigParams()
        Try
            ' frequence
            If Me.Rig Is Nothing Then
                Me.lblCommDetails.Text = "Omnirig is not installed"
                drawOmnirigConnIcons(False, "OFFLINE")
                Me.LblFreqFromRadio.ForeColor = Color.DarkOliveGreen
                Me.LblBandRadio.ForeColor = Color.DarkOliveGreen
                Exit Sub
            End If

            ' highlight frequency in red while transmitting
            If Me.Rig.Tx = RigParamX.PM_TX Then
                Me.LblFreqFromRadio.ForeColor = Color.Tomato
            Else
                Me.LblFreqFromRadio.ForeColor = Color.LawnGreen
            End If

            ' Split
            If Me.Rig.Split = RigParamX.PM_SPLITON Then
                Me.LblSplit.Visible = True
            Else
                Me.LblSplit.Visible = False
            End If

            ' mode
            Me.LblMode.Visible = True
            ' A mode outside this list leaves the label showing the previous mode text.
            If Me.Rig.Mode = RigParamX.PM_SSB_U Then
                Me.LblMode.Text = "USB"
            ElseIf Me.Rig.Mode = RigParamX.PM_SSB_L Then
                Me.LblMode.Text = "LSB"
            ElseIf Me.Rig.Mode = RigParamX.PM_FM Then
                Me.LblMode.Text = "FM"
            ElseIf Me.Rig.Mode = RigParamX.PM_CW_L Or Me.Rig.Mode = RigParamX.PM_CW_U Then
                Me.LblMode.Text = "CW"
            ElseIf Me.Rig.Mode = RigParamX.PM_DIG_L Or Me.Rig.Mode = RigParamX.PM_DIG_U Then
                Me.LblMode.Text = "Data"
            ElseIf Me.Rig.Mode = RigParamX.PM_AM Then
                Me.LblMode.Text = "AM"
            End If

            ' set vfo-a frequence
            Me.LblFreqFromRadio.Text = String.Format("{0:0,000.00}", Me.Rig.GetTxFrequency / 1000)

            ' set vfo-a band (needed to switch band in K3S if changed via omnirig/software)
            Dim rigBand = helper.getBand(Me.Rig.GetTxFrequency / 1000)
            Me.RadioBand = rigBand

            ' Both conditions are needed: without the empty check, tuning outside any band would
            ' call switchBand with "".
            If rigBand <> Me.GeminiBand And rigBand <> "" Then
                If debug = True Then appLogger.writeDebug("Main: OmniRig-Band (" & rigBand & ") <> Gemini-Band (" & Me.GeminiBand & "). Initiate band-switch")              ' ey, we have toggled vfo and band did change!!!
                switchBand(rigBand)
            End If
            ' The label is set after switchBand so it shows the rig band even if the switch throws
            ' and the Catch takes over.
            Me.LblBandRadio.Text = rigBand

        Catch ex As Exception
            If debug = True Then appLogger.writeDebug("Main: ShowRigParams (OmniRig) - EXCEPTION: ", LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Declared without a return type, so the function returns Object; callers receive the rig type
    ''' or the "- - -" placeholder.
    ''' </summary>
    Private Function OmniRigGetTRXName()
        Try
            If Me.OmniRigEngine Is Nothing Then
                OmniRigGetTRXName = "- - -"
                Exit Function
            End If
            ' This reads the rig OurRigNo holds (Rig1 for any number but 2). It returns "- - -"
            ' when the engine is missing or the call fails.
            OmniRigGetTRXName = If(OurRigNo = 2, Me.OmniRigEngine.Rig2, Me.OmniRigEngine.Rig1).RigType
        Catch ex As Exception
            If debug = True Then appLogger.writeDebug("Main: OmniRigGetTRXName - EXCEPTION: ", LogLevel.Error)
            OmniRigGetTRXName = "- - -"
        End Try
    End Function


    ''' <summary>
    ''' Reads geometry from the section "Geometry-" plus the form name. Each missing key falls back
    ''' to the form's current RestoreBounds, so a first run keeps the designer size. Bounds are
    ''' applied before WindowState, so a maximized form still has its normal size to return to. A
    ''' stored value that CInt cannot convert makes the Catch end the method silently, possibly
    ''' after the bounds were already applied.
    ''' </summary>
    Public Sub RestorePosition(frm As System.Windows.Forms.Form, appn As String)
        Dim sect As String
        Try
            sect = ("Geometry-" + frm.Name)

            With frm

                ' restore previous form size and position
                .SetBounds(CInt(GetSetting(appn, sect, "Left",
                                                        frm.RestoreBounds.Left.ToString)),
                        CInt(GetSetting(appn, sect, "Top",
                                                        frm.RestoreBounds.Top.ToString)),
                        CInt(GetSetting(appn, sect, "Width",
                                                        frm.RestoreBounds.Width.ToString)),
                        CInt(GetSetting(appn, sect, "Height",
                                                        frm.RestoreBounds.Height.ToString)))

                ' restore the window state
                .WindowState = CType(GetSetting(appn, sect, "WindowState",
                                                        CStr(frm.WindowState)), FormWindowState)

                ' get onTop Setting
                If GetSetting(appn, sect, "OnTop", "") = "True" Then
                    frm.TopMost = True
                Else
                    frm.TopMost = False
                End If

            End With

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Writes to the same section that RestorePosition reads. When the form is minimized or
    ''' maximized it stores RestoreBounds instead of the live bounds, so the next start restores the
    ''' normal-size window rather than the maximized or minimized geometry. Errors are swallowed.
    ''' </summary>
    Public Sub SavePosition(frm As System.Windows.Forms.Form, app_name As String)

        Dim sect As String

        Try

            sect = ("Geometry-" + frm.Name)

            With frm
                ' CStr of the enum writes its numeric value, for example "0" for Normal, which
                ' RestorePosition converts back with CType.
                SaveSetting(app_name, sect, "WindowState", CStr(.WindowState))
                ' save whether form is "Always on Top"
                SaveSetting(app_name, sect, "OnTop", CStr(.TopMost))

                If .WindowState = FormWindowState.Normal Then

                    ' save form size and position
                    SaveSetting(app_name, sect, "Left", CStr(.Left))
                    SaveSetting(app_name, sect, "Top", CStr(.Top))
                    SaveSetting(app_name, sect, "Width", CStr(.Width))
                    SaveSetting(app_name, sect, "Height", CStr(.Height))

                Else

                    ' save form "restored" (normal) size and position
                    SaveSetting(app_name, sect, "Left", CStr(.RestoreBounds.Left))
                    SaveSetting(app_name, sect, "Top", CStr(.RestoreBounds.Top))
                    SaveSetting(app_name, sect, "Width", CStr(.RestoreBounds.Width))
                    SaveSetting(app_name, sect, "Height", CStr(.RestoreBounds.Height))
                End If

            End With

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends "run" to switchStandby; exceptions are only logged when debug is on.
    ''' </summary>
    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        Try
            If debug = True Then appLogger.writeDebug("Main1: Button 'Run' clicked")
            switchStandby("run")
        Catch ex As Exception
            If debug = True Then appLogger.writeDebug("Main: Gemini btnRun - EXCEPTION: ", LogLevel.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Maps the band's stored setting to a switchPower command: "LOW" to "min", "MED" to "med" and
    ''' "HIGH" to "max". CStr turns a Nothing field into "", so unset bands, "none" and any other
    ''' text cause no switch. For example, with pwr20 = "MED", band "14MHz" sends "med".
    ''' </summary>
    Public Sub switchBandPower(band As String)
        If band = "" Then Exit Sub
        Dim bandPower = CStr(getPowerForBand(band))                                   ' get the power for given band
        If debug = True Then appLogger.writeDebug("Main1: Power for new band " + band + " is: " + bandPower)

        If bandPower <> "" And bandPower <> "none" Then
            If bandPower = "LOW" Then
                If debug = True Then appLogger.writeDebug("Main1: switching Power LOW for new band " + band)
                switchPower("min")
            ElseIf bandPower = "MED" Then
                If debug = True Then appLogger.writeDebug("Main1: switching Power MED for new band " + band)
                switchPower("med")
            ElseIf bandPower = "HIGH" Then
                If debug = True Then appLogger.writeDebug("Main1: switching Power HIGH for new band " + band)
                switchPower("max")
            End If
        End If
    End Sub

    ' Restore state when changing band
    Public Sub switchBandState(band As String)
        ' Sets the flag before switching, so lastStateAmp may later be restored by the else branch
        ' below. Example: with state20 = "Standby" and state40 = "none", moving to "14MHz" forces
        ' standby, and then moving to "7MHz" sends lastStateAmp back to switchStandby once and
        ' clears the flag.
        If band = "" Then Exit Sub
        Dim bandState = CStr(getStateForBand(band))                                  ' get the state for given band
        If debug = True Then appLogger.writeDebug("Main1: State for new band " + band + " is: " + bandState)

        If bandState <> "" And bandState <> "none" Then
            If bandState = "Standby" Then
                If debug = True Then appLogger.writeDebug("Main1: switching State Standby for new band " + band)
                Me.stateSwitchedFromSettings = True
                switchStandby("standby")
            ElseIf bandState = "Receive" Then
                If debug = True Then appLogger.writeDebug("Main1: switching State Receive for new band " + band)
                Me.stateSwitchedFromSettings = True
                switchStandby("receive")
            End If
        Else
            ' Both conditions are needed: the flag limits restoring to after a forced switch, and
            ' the empty check avoids sending "" to switchStandby.
            If lastStateAmp <> "" And Me.stateSwitchedFromSettings = True Then
                If debug = True Then appLogger.writeDebug("Main1: restoring state (band " + band + "): " + Me.lastStateAmp, 3)
                switchStandby(Me.lastStateAmp)
                Me.stateSwitchedFromSettings = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns Object (no declared type) holding the pwr* field for an exact band label such as
    ''' "14MHz" mapped to pwr20. An empty or unknown label returns "", which switchBandPower treats
    ''' as no change.
    ''' </summary>
    Function getPowerForBand(band As String)
        If band = "" Then
            getPowerForBand = ""
            Exit Function
        End If
        Select Case band
            Case "472kHz"
                getPowerForBand = pwr630
            Case "1.8MHz"
                getPowerForBand = pwr160
            Case "3.5MHz"
                getPowerForBand = pwr80
            Case "5MHz"
                getPowerForBand = pwr60
            Case "7MHz"
                getPowerForBand = pwr40
            Case "10MHz"
                getPowerForBand = pwr30
            Case "14MHz"
                getPowerForBand = pwr20
            Case "18MHz"
                getPowerForBand = pwr17
            Case "21MHz"
                getPowerForBand = pwr15
            Case "24MHz"
                getPowerForBand = pwr12
            Case "28MHz"
                getPowerForBand = pwr10
            Case "50MHz"
                getPowerForBand = pwr6
            Case "70MHz"
                getPowerForBand = pwr4
            Case Else
                getPowerForBand = ""                                              ' last default, no further settings
        End Select
    End Function

    ''' <summary>
    ''' Same band-label mapping as getPowerForBand but over the state* fields. An empty or unknown
    ''' label returns "", which sends switchBandState into its restore branch.
    ''' </summary>
    Function getStateForBand(band As String)
        If band = "" Then
            getStateForBand = ""
            Exit Function
        End If
        Select Case band
            Case "472kHz"
                getStateForBand = state630
            Case "1.8MHz"
                getStateForBand = state160
            Case "3.5MHz"
                getStateForBand = state80
            Case "5MHz"
                getStateForBand = state60
            Case "7MHz"
                getStateForBand = state40
            Case "10MHz"
                getStateForBand = state30
            Case "14MHz"
                getStateForBand = state20
            Case "18MHz"
                getStateForBand = state17
            Case "21MHz"
                getStateForBand = state15
            Case "24MHz"
                getStateForBand = state12
            Case "28MHz"
                getStateForBand = state10
            Case "50MHz"
                getStateForBand = state6
            Case "70MHz"
                getStateForBand = state4
            Case Else
                getStateForBand = ""                                              ' last default, no further settings
        End Select
    End Function

    ''' <summary>
    ''' The power and standby button handlers differ only in the command they pass. Each catches its
    ''' own exception and logs the message only when debug is on.
    ''' </summary>
    Private Sub btnPWRmin_Click(sender As Object, e As EventArgs) Handles btnPWRmin.Click
        Try
            If debug = True Then appLogger.writeDebug("Main1: Button 'Power min' clicked")
            switchPower("min")                                                  ' switch power low
        Catch ex As Exception
            If debug = True Then appLogger.writeDebug("Main1: btnPWRMin - EXCEPTION: " + ex.Message, LogLevel.Error)
        End Try
    End Sub

    Private Sub btnPWRHigh_Click(sender As Object, e As EventArgs) Handles btnPWRHigh.Click
        Try
            If debug = True Then appLogger.writeDebug("Main1: Button 'Power max' clicked")
            switchPower("max")                                                          ' switch power full
        Catch ex As Exception
            If debug = True Then appLogger.writeDebug("Main1: btnPWRHigh - EXCEPTION: " + ex.Message, LogLevel.Error)
        End Try
    End Sub

    Private Sub btnStandby_Click(sender As Object, e As EventArgs) Handles btnStandby.Click
        Try
            If debug = True Then appLogger.writeDebug("Main1: Button 'Standby' clicked")
            switchStandby("standby")                                                          ' switch to standby
        Catch ex As Exception
            If debug = True Then appLogger.writeDebug("Main1: btnStandby - EXCEPTION: " + ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The medium-power button sends "med", the same command switchBandPower uses for a "MED" band
    ''' setting.
    ''' </summary>
    Private Sub btnPWRMedi_Click(sender As Object, e As EventArgs) Handles btnPWRMedi.Click
        Try
            If debug = True Then appLogger.writeDebug("Main1: Button 'Power med' clicked")
            switchPower("med")                                                          ' switch power medium
        Catch ex As Exception
            If debug = True Then appLogger.writeDebug("Main1: btnPWRMed - EXCEPTION: " + ex.Message, LogLevel.Error)
        End Try
    End Sub

End Class
