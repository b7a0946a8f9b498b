' Builds and runs the main window. On load it reads the debug flags, handles a single command-line
' argument, restores the window position and calls initApp. initApp creates fresh TCI, Gemini and
' tcpcat objects, loads per-band power and state settings with GetSetting, fills labels and
' tooltips, and prepares the optional UDP state sender. It then starts TimerConnectDelay, whose
' tick starts the radio link named by commType and then TimerDelayedGeminiConnect, so the radio
' link is started before the amplifier connection is opened. ResetVariables returns the shared
' state to defaults and relies on initApp to rebuild the objects it clears, while OmniRig events
' are filtered by rig number and marshalled onto the UI thread.
Imports System.Net
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports OmniRig
Imports Newtonsoft.Json
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Reflection

Partial Public Class Main1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created once with the form and again at the start of initApp, so code running after
    ''' ResetVariables must not use it until initApp has run.
    ''' </summary>
    Public TCI As New TCICore()
    ''' <summary>
    ''' Replaced by a new instance in initApp, and TimerDelayedGeminiConnect_Tick opens its
    ''' connection.
    ''' </summary>
    Public Gemini As New GeminiCore()

    ''' <summary>
    ''' Because the field is WithEvents, each new assignment moves this form's Handles methods from
    ''' the old object to the new one.
    ''' </summary>
    Private WithEvents tcpcat As New tcpcat

    ''' <summary>
    ''' Connection flags for each radio link type, reset to False by ResetVariables.
    ''' </summary>
    Public diagActive As Boolean = False
    Public TCICommState As Boolean = False
    Public OmniRigCommState As Boolean = False
    Public TCPIPCommState As Boolean = False
    Public UDPCommState As Boolean = False
    Dim GeminiCommState As Boolean = False
    ''' <summary>
    ''' Cleared by ResetVariables and meant to mark the end of level-meter setup, which initApp
    ''' starts through initLevelmeter.
    ''' </summary>
    Public InitLevelMeterFinished As Boolean = False
    Dim RadioCommState As Boolean = False

    ''' <summary>
    ''' Kept False while RestorePosition moves the window during load, and set back to True only
    ''' through a posted call once loading ends.
    ''' </summary>
    Dim allowSavePos As Boolean = False


    Dim highSWR As Boolean = False


    ' Define a field to hold the main background color
    Private mainBackgroundColor As Color = Color.FromArgb(64, 64, 64) ' Dark grey color for the main background

    ''' <summary>
    ''' The designer call must come first so every control that initApp touches exists.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Returns the module-wide settings, buffers and link state to their start values. It also sets
    ''' TCI and tcpcat to Nothing, which is why initApp creates both again before using them. Timers
    ''' are not stopped here, and Gemini is left untouched.
    ''' </summary>
    Public Sub ResetVariables()
        appLogger.writeDebug("Main1: ResetVariables()", LogLevel.Debug)
        ' Leaves TCI as Nothing until initApp assigns a new instance, so any call on it before
        ' then throws.
        Me.TCI = Nothing
        InitLevelMeterFinished = False
        ' Assigning Nothing to the WithEvents field unhooks this form's handlers from the old
        ' tcpcat instance.
        Me.tcpcat = Nothing
        TCIRadioNr = ""
        freqBandOverride = 0
        extCmdBuffer = ""
        extCmdBufferTime = Nothing
        highSWRLevel = 0
        mini100Enabled = False
        antconfirm = False
        ' 100 is the same default that initApp uses when the GeminiPwrFactor setting is empty or
        ' zero.
        pwrfactor = 100
        tempautostart = False
        pwr630 = ""
        pwr160 = ""
        pwr80 = ""
        pwr60 = ""
        pwr40 = ""
        pwr30 = ""
        pwr20 = ""
        pwr17 = ""
        pwr15 = ""
        pwr12 = ""
        pwr10 = ""
        pwr6 = ""
        pwr4 = ""
        state630 = ""
        state160 = ""
        state80 = ""
        state60 = ""
        state40 = ""
        state30 = ""
        state20 = ""
        state17 = ""
        state15 = ""
        state12 = ""
        state10 = ""
        state6 = ""
        state4 = ""
        lastStateAmp = ""
        stateSwitchedFromSettings = False
        currentStateAmp = ""
        AlarmRadio = False
        AlarmGemini = False
        useFahrenheit = False
        miniView = False
        debug = False
        debugfile = ""
        diagActive = False
        TCITimerSeconds = 0
        TCPIPTimerSeconds = 0
        UDPTimerSeconds = 0
        TCICommState = False
        OmniRigCommState = False
        TCPIPCommState = False
        UDPCommState = False
        ' Every UDP receive and send setting is cleared together here, so a new initApp run must
        ' read them again from the settings.
        UDPPort = 0
        UDPIP = Nothing
        UDPLastReceive = Nothing
        RUDPClient = Nothing
        UDPRadioNr = ""
        commType = ""
        OurRigNo = 0
        disableUpdatesCheck = False
        UseOmniRig = False
        previousGeminiState = ""
        previousTCIState = ""
        previousTCPIPState = ""
        usedTCIDevice = ""
        RadioBand = ""
        TimerTCIAliveSeconds = 0
        Timer1Seconds = 0
        UDPSendActive = False
        UDPIPSend = Nothing
        UDPPortSend = 0
    End Sub

    ''' <summary>
    ''' Assigned by StartOmniRig rather than here. Being WithEvents, its StatusChange and
    ''' ParamsChange events reach the handlers at the end of this class.
    ''' </summary>
    Public WithEvents OmniRigEngine As OmniRigX

    ''' <summary>
    ''' Load-time entry point. The logger must exist before anything else logs, and an argument
    ''' asking to exit stops the load before initApp runs.
    ''' </summary>
    Sub Main_Load(sender As Object, e As EventArgs) Handles Me.Load
        DarkModeHelper.UseImmersiveDarkMode(Handle, True) 'dark titlebar in win

        ' Puts the product name and version from the assembly into the title bar.
        Me.Text = Application.ProductName + " @N0CALL (V " + Application.ProductVersion + ")"


        ' The Debug setting counts only when it is stored as exactly "1", while DebugConsole must
        ' be exactly "True".
        debug = (GetSetting(appname, "General", "Debug", "") = "1")
        debugconsole = (GetSetting(appname, "General", "DebugConsole", "") = "True")
        appLogger = New Logger(debug, debugconsole) '<---this needs to be done here, other calls get empty if not
        appLogger.writeDebug("Application started", LogLevel.Info)
        Try
            Try
                ' Only a single argument is looked at. With none, or with two or more, nothing is
                ' buffered.
                If My.Application.CommandLineArgs.Count = 1 Then
                    Dim str As String = My.Application.CommandLineArgs(0)
                    ' InStr returns 0 when the text is absent, so a match anywhere in the argument
                    ' counts. For example, "-exit" and "x/exit" both exit.
                    If InStr(str, "/exit") > 0 Or InStr(str, "-exit") > 0 Then
                        appLogger.writeDebug("main_load, received argument=" & str & ". we exit application", LogLevel.Debug)
                        Application.Exit()
                        Exit Sub
                    Else
                        ' Any other argument is kept with its arrival time in extCmdBuffer, for
                        ' use once the app is running.
                        extCmdBuffer = str
                        extCmdBufferTime = Date.Now
                        appLogger.writeDebug("main_load, received argument=" & str & ". we put it into buffer", LogLevel.Debug)
                    End If
                End If
            Catch ex2 As Exception
                ' Ignore
            End Try

            ' The custom renderer is applied to the menu bar before the version check and initApp
            ' run.
            MenuStrip1.Renderer = New helper.MyRenderer()

            disableUpdatesCheck = (GetSetting(appname, "General", "DisableCheckUpdates", "") = "1")
            If Not disableUpdatesCheck Then
                'check version -------------
                appLogger.writeDebug("Main1: calling checkVersion", LogLevel.Debug)
                ' The version check is started without being awaited, so it runs alongside the
                ' rest of the load.
                updater.CheckVersionAsync()
            End If

            allowSavePos = False
            ' allowSavePos stays False while the saved position is applied.
            RestorePosition(Me, appname)

            ' Set it back to true after setting the position
            BeginInvoke(Sub() allowSavePos = True)


            ' Runs inside the outer Try, so any exception from initApp that escapes its own
            ' handler is shown through the load-error message box.
            initApp()

        Catch ex As Exception
            MsgBox("Error loading program. Exception: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Uses reflection to stop every instance field, public or private, whose declared type is
    ''' exactly the Forms Timer. Fields of a derived type, and timers from other namespaces, are not
    ''' matched.
    ''' </summary>
    Private Sub StopAllTimers()
        Try
            ' Loop through all fields in the form
            If (debug) Then appLogger.writeDebug("Main1: StopAllTimers()", LogLevel.Debug)
            For Each field As FieldInfo In Me.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                ' Check if the field is a Timer
                If field.FieldType Is GetType(System.Windows.Forms.Timer) Then
                    ' Get the value of the field
                    Dim tmr As System.Windows.Forms.Timer = DirectCast(field.GetValue(Me), System.Windows.Forms.Timer)
                    ' A timer field that was never assigned returns Nothing and is skipped.
                    If tmr IsNot Nothing Then
                        ' Stop the timer
                        tmr.Stop()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox("Exception on StopAllTimers() ex=" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the whole UI and link state, and is safe to call again after ResetVariables because
    ''' it first replaces the TCI, Gemini and tcpcat objects. If commType is not recognised, it
    ''' opens Setup and returns before the connect timer starts, so nothing connects.
    ''' </summary>
    Public Sub initApp()
        Try
            ' Fresh objects replace anything that ResetVariables cleared or an earlier run left
            ' behind.
            TCI = New TCICore()
            Gemini = New GeminiCore()
            Me.tcpcat = New tcpcat()

            debug = (GetSetting(appname, "General", "Debug", "") = "1")
            debugconsole = (GetSetting(appname, "General", "DebugConsole", "") = "True")
            ' On a second run the logger already exists, so only its debug flag is updated.
            If appLogger Is Nothing Then
                appLogger = New Logger(debug, debugconsole) '<---this needs to be done here, other calls get empty if not
            Else
                appLogger.SetDebug(debug)
            End If

            If debug Then ReadINIForDebug()
            CheckDonationKey()

            ' The model string sets the label text and decides whether the extra band entry
            ' appears in cbBandSelect.
            geminiModel = GetSetting(appname, "Amplifier", "GeminiModel")
            ' The 70MHz entry is offered only for the DX1200 model, once, and is removed for any
            ' other model.
            If (geminiModel = "DX1200") Then
                ' The Contains check stops the entry from being added twice when initApp runs
                ' again.
                If Not cbBandSelect.Items.Contains("70MHz") Then cbBandSelect.Items.Add("70MHz")
            Else
                If (cbBandSelect.Items.Contains("70MHz")) Then
                    cbBandSelect.Items.Remove("70MHz")
                End If
            End If

            LblGeminiModel.Text = "Gemini " + geminiModel

            Try
                ' If the stored text cannot be converted to a number, the conversion throws and
                ' the threshold falls back to 2.0.
                highSWRLevel = GetSetting(appname, "Amplifier", "GeminiHighSWR")
            Catch ex As Exception
                highSWRLevel = 2.0
            End Try

            ' mini100Enabled is only ever set to True here, so a stale True from an earlier run is
            ' cleared only by ResetVariables.
            If (GetSetting(appname, "General", "Mini100") = "True") Then mini100Enabled = True

            If (GetSetting(appname, "General", "AntConfirm") = "1") Then
                antconfirm = True
            Else
                antconfirm = False
            End If

            ' tempautostart is likewise only set to True here, and TimerConnectDelay_Tick reads it
            ' to open the temperature view.
            If (GetSetting(appname, "Amplifier", "TempAutostart") = "1") Then
                tempautostart = True
            End If

            If (GetSetting(appname, "General", "DisableCheckUpdates") = "1") Then
                disableUpdatesCheck = True
            Else
                disableUpdatesCheck = False
            End If

            ' Each alarm flag drives a pair of pictures: the On picture is shown when the alarm is
            ' enabled and the Off picture otherwise, so exactly one is visible.
            If (GetSetting(appname, "General", "AudioRadioLost") = "True") Then
                AlarmRadio = True
                pbAlarmRadioOff.Visible = False
                pbAlarmRadioOn.Visible = True
            Else
                AlarmRadio = False
                pbAlarmRadioOff.Visible = True
                pbAlarmRadioOn.Visible = False
            End If

            If (GetSetting(appname, "General", "AudioPALost") = "True") Then
                AlarmGemini = True
                pbAlarmGeminiOff.Visible = False
                pbAlarmGeminiOn.Visible = True
            Else
                AlarmGemini = False
                pbAlarmGeminiOff.Visible = True
                pbAlarmGeminiOn.Visible = False
            End If

            ' The level meter bar starts with zero width until readings arrive.
            pbLevelmeter.Width = 0

            Dim freqFont As String = GetSetting(appname, "General", "FreqFontSize")
            ' Defaults used when no font size has been saved are 15 for the frequency display and
            ' 11 for the radio name.
            If freqFont = "" Then freqFont = 15
            Dim radiosFont As String = GetSetting(appname, "General", "RadioFontSize")
            If radiosFont = "" Then radiosFont = 11


            ' Get the set value
            Dim tempPwrFactor As String = GetSetting(appname, "Amplifier", "GeminiPwrFactor")

            ' Check for empty string or zero and assign default value
            If tempPwrFactor = "" Or tempPwrFactor = "0" Then
                ' Zero is treated as unset, so "0" becomes 100, while "80" becomes 80. Text that
                ' cannot be converted throws, which skips the rest of initApp and lands in its
                ' catch.
                pwrfactor = 100
            Else
                ' Convert string to long
                pwrfactor = CLng(tempPwrFactor)
            End If

            pwr630 = GetSetting(appname, "Amplifier", "PWR-630")
            pwr160 = GetSetting(appname, "Amplifier", "PWR-160")
            pwr80 = GetSetting(appname, "Amplifier", "PWR-80")
            pwr60 = GetSetting(appname, "Amplifier", "PWR-60")
            pwr40 = GetSetting(appname, "Amplifier", "PWR-40")
            pwr30 = GetSetting(appname, "Amplifier", "PWR-30")
            pwr20 = GetSetting(appname, "Amplifier", "PWR-20")
            pwr17 = GetSetting(appname, "Amplifier", "PWR-17")
            pwr15 = GetSetting(appname, "Amplifier", "PWR-15")
            pwr12 = GetSetting(appname, "Amplifier", "PWR-12")
            pwr10 = GetSetting(appname, "Amplifier", "PWR-10")
            pwr6 = GetSetting(appname, "Amplifier", "PWR-6")
            pwr4 = GetSetting(appname, "Amplifier", "PWR-4")

            ' A stored band power of "STB" is changed to "none", both in memory and in the
            ' settings, so the change is made only once. The same step is repeated for each band
            ' below.
            If (pwr630 = "STB") Then
                pwr630 = "none"
                SaveSetting(appname, "Amplifier", "PWR-630", "none")
            End If

            If (pwr160 = "STB") Then
                pwr160 = "none"
                SaveSetting(appname, "Amplifier", "PWR-160", "none")
            End If
            If (pwr80 = "STB") Then
                pwr80 = "none"
                SaveSetting(appname, "Amplifier", "PWR-80", "none")
            End If
            If (pwr60 = "STB") Then
                pwr60 = "none"
                SaveSetting(appname, "Amplifier", "PWR-60", "none")
            End If
            If (pwr40 = "STB") Then
                pwr40 = "none"
                SaveSetting(appname, "Amplifier", "PWR-40", "none")
            End If
            If (pwr30 = "STB") Then
                pwr30 = "none"
                SaveSetting(appname, "Amplifier", "PWR-30", "none")
            End If
            If (pwr20 = "STB") Then
                pwr20 = "none"
                SaveSetting(appname, "Amplifier", "PWR-20", "none")
            End If
            If (pwr17 = "STB") Then
                pwr17 = "none"
                SaveSetting(appname, "Amplifier", "PWR-17", "none")
            End If

            If (pwr15 = "STB") Then
                pwr15 = "none"
                SaveSetting(appname, "Amplifier", "PWR-15", "none")
            End If

            If (pwr12 = "STB") Then
                pwr12 = "none"
                SaveSetting(appname, "Amplifier", "PWR-12", "none")
            End If
            If (pwr10 = "STB") Then
                pwr10 = "none"
                SaveSetting(appname, "Amplifier", "PWR-10", "none")
            End If
            If (pwr6 = "STB") Then
                pwr6 = "none"
                SaveSetting(appname, "Amplifier", "PWR-6", "none")
            End If
            If (pwr4 = "STB") Then
                pwr4 = "none"
                SaveSetting(appname, "Amplifier", "PWR-4", "none")
            End If


            ' The per-band amplifier states are read as stored, with no translation.
            state630 = GetSetting(appname, "Amplifier", "State-630")
            state160 = GetSetting(appname, "Amplifier", "State-160")
            state80 = GetSetting(appname, "Amplifier", "State-80")
            state60 = GetSetting(appname, "Amplifier", "State-60")
            state40 = GetSetting(appname, "Amplifier", "State-40")
            state30 = GetSetting(appname, "Amplifier", "State-30")
            state20 = GetSetting(appname, "Amplifier", "State-20")
            state17 = GetSetting(appname, "Amplifier", "State-17")
            state15 = GetSetting(appname, "Amplifier", "State-15")
            state12 = GetSetting(appname, "Amplifier", "State-12")
            state10 = GetSetting(appname, "Amplifier", "State-10")
            state6 = GetSetting(appname, "Amplifier", "State-6")
            state4 = GetSetting(appname, "Amplifier", "State-4")

            ' The frequency label uses the DSEG7 seven-segment font at the configured size.
            LblFreqFromRadio.Font = CustomFont.GetInstance(freqFont, FontStyle.Bold + FontStyle.Italic, "DSEG7")
            LblRadioname.Font = New Font(LblRadioname.Font.FontFamily, radiosFont)

            LblFreqFromRadio.Text = String.Format("{0:00,000.00}", 0)

            ' Both connection labels show CONNECTING until the links report their state.
            LblConnState.Text = "CONNECTING"
            lblGeminiConnection.Text = "CONNECTING"
            LblConnState.ForeColor = Color.Yellow

            ' Initialize UI components
            LblFreqFromRadio.Text = "0"
            LblPeakHold.Text = "0"
            LabelTXRX.Text = "n/a"
            lblPowerOutPeak.Text = "0"
            lblGeminiState.Text = "n/a"
            lblPower.Text = "n/a"
            lblBandGemini.Text = "n/a"
            LblBandRadio.Text = "n/a"
            lblAntenna.Text = "n/a"
            LblSWR.Text = "1.0"
            lblCurrent.Text = "n/a"
            lblCurrentPeak.Text = "n/a"
            LblRadioname.Text = "n/a"
            LblTemp.Text = "n/a"
            LblPeakTemp.Text = ""
            lblCommDetails.Text = ""

            If (GetSetting(appname, "Amplifier", "UseFahrenheit") = "1") Then
                useFahrenheit = True
            Else
                useFahrenheit = False
            End If

            'set timeout according to users setup
            Gemini.initTimouts()
            ' commType picks the radio branch below and the link that TimerConnectDelay_Tick
            ' starts.
            commType = GetSetting(appname, "Radio", "Type")
            If (debug) Then appLogger.writeDebug("Main1: commType from settings=" + commType, LogLevel.Debug)

            'set tooltips
            Dim ttPeakTemp As New ToolTip() With {
    .ShowAlways = True
}
            ttPeakTemp.SetToolTip(LblPeakTemp, "Click, to reset peak temp")

            Dim ttGemConnected As New ToolTip() With {
    .ShowAlways = True
}
            ttGemConnected.SetToolTip(pbGemConnected, "Click, to disconnect Gemini-PA")


            Dim ttGemDisconnected As New ToolTip() With {
    .ShowAlways = True
}
            ttGemDisconnected.SetToolTip(pbGemDisconnected, "Click, to connect Gemini-PA")

            Dim ttRadioConnected As New ToolTip() With {
    .ShowAlways = True
}

            Dim ttRadioDisconnected As New ToolTip() With {
    .ShowAlways = True
}


            Dim ttAlarmGemini As New ToolTip() With {
    .ShowAlways = True
}
            ttAlarmGemini.SetToolTip(pbAlarmGeminiOn, "Auditable alarm is on. Click to turn off.")

            Dim ttAlarmGeminiOff As New ToolTip() With {
    .ShowAlways = True
}
            ttAlarmGeminiOff.SetToolTip(pbAlarmGeminiOff, "Auditable alarm is off. Click to turn on.")

            Dim ttAlarmRadio As New ToolTip() With {
    .ShowAlways = True
}
            ttAlarmRadio.SetToolTip(pbAlarmRadioOn, "Auditable alarm is on. Click to turn off.")


            Dim ttAlarmRadioOff As New ToolTip() With {
    .ShowAlways = True
}
            ttAlarmRadioOff.SetToolTip(pbAlarmRadioOff, "Auditable alarm is off. Click to turn on.")


            Dim ttPeakclick As New ToolTip() With {
    .ShowAlways = True
}
            ttPeakclick.SetToolTip(LblTXPeak, "Click to clear")

            cbSelectUDPRadio.Visible = False

            ' Each branch sets the interface label and tooltips for its link type. OmniRig also
            ' works out which rig number to follow.
            If (commType = "OmniRig") Then
                'OmniRig

                ttRadioConnected.SetToolTip(pbRadioConnected, "Click, to open OmniRig-Dialog")
                ttRadioDisconnected.SetToolTip(pbRadioDisconnected, "Click, to open OmniRig-Dialog")
                LblRadioInterface.Text = "OmniRig"
                'get our rig nr. from registry. If cell is empty, use Rig1
                Dim tmpRig As String = GetSetting(appname, "Omnirig", "RigNr")
                ' An empty RigNr setting means rig 1. Otherwise the stored text is converted to a
                ' number for OurRigNo.
                If (tmpRig = "") Then
                    OurRigNo = 1
                Else
                    OurRigNo = tmpRig
                End If

            ElseIf (commType = "TCI") Then
                ttRadioConnected.SetToolTip(pbRadioConnected, "Click, to disconnect TCI")
                ttRadioDisconnected.SetToolTip(pbRadioDisconnected, "Click, to connect to TCI")
                LblRadioInterface.Text = "TCI"
                ' TCI starts on device TCI1, and clicking LblRadioInterface switches between
                ' devices 1 and 2.
                usedTCIDevice = "TCI1"  'default, check TCI code when connected and switch device if necxessary
                LblRadioInterface.Cursor = Cursors.Hand
                drawTCIConnIcons(False, "CONNECTING", True)
                ttPeakclick.ShowAlways = True
                ttPeakclick.SetToolTip(LblRadioInterface, "Click, to switch between Device 1 and 2")
            ElseIf (commType = "UDP") Then
                LblRadioInterface.Text = "UDP"
                LblRadioname.Text = "UDP"
                drawUDPConnIcons(False, "CONNECTING", True)
                ' The UDP radio selector is shown only in UDP mode. It was hidden just above, so
                ' every other mode keeps it hidden.
                cbSelectUDPRadio.Visible = True

            ElseIf (commType = "TCPIPCat") Then
                ttRadioConnected.SetToolTip(pbRadioConnected, "Click, to disconnect TCPIPCat")
                ttRadioDisconnected.SetToolTip(pbRadioDisconnected, "Click, to connect to TCPIPCat")
                'TCPIP-Cat (only tested for BBox Winkeyer3, 4 and Rigblaster PRO43D interface yet) at 19200bps 
                LblRadioInterface.Text = "TCPIP-Cat"
                drawTCPIPConnIcons(False, "CONNECTING", True)

            ElseIf (commType = "None") Then
                ttRadioConnected.SetToolTip(pbRadioConnected, "No radio selected")
                ttRadioDisconnected.SetToolTip(pbRadioDisconnected, "No radio selected")
                LblRadioInterface.Text = "NONE"
                LblFreqFromRadio.Text = "n/a"
                LblFreqFromRadio.ForeColor = Color.DarkGreen
                LblBandRadio.ForeColor = Color.DarkGreen
                LblConnState.Text = "- - -"
                LblConnState.ForeColor = Color.DimGray
                LblRadioname.Text = "No radio interface"

                If (mini100Enabled) Then
                    mini100.pbNoRadio.Visible = True
                End If
            Else
                ' An empty or unknown type opens Setup and leaves initApp here, skipping the
                ' amplifier setup, the UDP sender, the level meter and the connect timer.
                If (debug) Then appLogger.writeDebug("Main1: commType from settings is empty => open setup" + commType, LogLevel.Debug)
                Setup.Show()

                Exit Sub
            End If

            switchGeminiButtons("offline", "", "")

            'trayhelper
            trayhelper.Visible = False
            ' Show loads the tray helper form, and Visible is forced back to False so the form
            ' does not stay on screen.
            trayhelper.Show()
            trayhelper.Visible = False
            drawGeminiConnIcons(False, "CONNECTING", True)

            'UDP sender
            If GetSetting(appname, "UDPOut", "Enabled") = "1" Then
                Dim UDPIPSendS As String = ""
                Dim UDPIPPortS As String = ""

                Try
                    UDPSendActive = True

                    lblUDPOutput.ForeColor = Color.LawnGreen

                    UDPIPSendS = GetSetting(appname, "UDPOut", "IP")
                    UDPIPPortS = GetSetting(appname, "UDPOut", "Port")

                    If (debug) Then appLogger.writeDebug("Main1: Send UDP is enabled. Checking IP " & UDPIPSendS & " port " & UDPIPPortS & " now...", LogLevel.Debug)

                    ' If either the address or the port fails its check, the sender is turned off
                    ' and the label turns red before any parsing is tried.
                    If (Not IsIPAddressValid(UDPIPSendS) Or Not isValidPort(UDPIPPortS)) Then
                        If (debug) Then appLogger.writeDebug("Main1: Send UDP Invalid IP or port! IP=" & UDPIPSendS & " Port=" & UDPIPPortS, LogLevel.Error)
                        lblUDPOutput.ForeColor = Color.Red
                        UDPSendActive = False
                    End If


                    If (UDPSendActive) Then

                        UDPIPSend = System.Net.IPAddress.Parse(UDPIPSendS)
                        UDPPortSend = CInt(UDPIPPortS)

                        If (debug) Then appLogger.writeDebug("Main1: Send UDP active. Try to connect. IP=" & UDPIPSend.ToString() & " Port=" & UDPPortSend.ToString(), LogLevel.Info)

                        ' The connect call runs only after both values have been checked and
                        ' parsed. Any exception here turns the sender off and stops its state
                        ' timer.
                        UDPSend.connect(UDPIPSend, UDPPortSend)
                    End If

                Catch ex As Exception
                    UDPSendActive = False
                    lblUDPOutput.ForeColor = Color.Red
                    TimerUDPSendState.Stop()
                    If (debug) Then appLogger.writeDebug("Main1: Send UDP: EXCEPTION !!! IP=" & UDPIPSendS & " Port=" & UDPIPPortS & " msg=" & ex.Message, LogLevel.Error)
                End Try

            Else
                UDPSendActive = False
                lblUDPOutput.ForeColor = Color.DimGray
                TimerUDPSendState.Stop()
            End If


            If (debug) Then appLogger.writeDebug("Main1: init Levelmeter", LogLevel.Debug)

            ' The level meter is set up before the connect timer starts, so readings from the
            ' links have a meter to draw on.
            initLevelmeter()

            'back to init connection to TCI/Gemini with delay

            If (debug) Then appLogger.writeDebug("Main1: starting connect delay timer", LogLevel.Debug)

            ' The links are not connected here. The delay timer's tick starts them, which lets the
            ' form finish loading first.
            TimerConnectDelay.Start()

        Catch ex As Exception
            MsgBox("Exception on initApp() ex=" + ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Starts the radio link that commType names, the UDP state sender and the windows chosen for
    ''' startup, enables the menus, then connects the amplifier.
    ''' </summary>
    Private Sub TimerConnectDelay_Tick(sender As Object, e As EventArgs) Handles TimerConnectDelay.Tick
        ' Stopping the timer first makes this a one-shot, so the links are started only once.
        TimerConnectDelay.Stop()
        ' The links' connect calls run on while their listeners live, so they are not awaited.
        Select Case commType
            Case "TCI"
                connectToTCI()
            Case "OmniRig"
                StartOmniRig()
            Case "UDP"
                startUDPListener()
            Case "TCPIPCat"
                connectToTCPIPCat()
        End Select
        If UDPSendActive Then TimerUDPSendState.Start()
        ' The temperature view opens automatically only when TempAutostart was "1" in initApp.
        If tempautostart Then ShowTemp()
        ' When MiniStartup is saved as "True", the mini view is opened through the same handler as
        ' its menu item.
        If GetSetting(appname, "General", "MiniStartup", "") = "True" Then MiniToolStripMenuItem_Click(Me, EventArgs.Empty)
        ' Every top-level menu item is enabled once the links have been started.
        For Each item As ToolStripItem In MenuStrip1.Items
            item.Enabled = True
        Next
        ' The amplifier connection is opened by a second timer, so it begins only after the radio
        ' link has been started.
        TimerDelayedGeminiConnect.Start()
    End Sub

    ''' <summary>
    ''' The timer is stopped before the await. While the connection opens, the message loop keeps
    ''' running and could otherwise raise this tick again and open a second connection.
    ''' </summary>
    Private Async Sub TimerDelayedGeminiConnect_Tick(sender As Object, e As EventArgs) Handles TimerDelayedGeminiConnect.Tick
        TimerDelayedGeminiConnect.Stop()
        Await Gemini.OpenConnection()
    End Sub

    ''' <summary>
    ''' Draws a one-pixel grey vertical line down the horizontal centre of the panel. Integer
    ''' division means a width of 201 gives x = 100.
    ''' </summary>
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        Dim x As Integer = Panel1.Width \ 2
        Dim y1 As Integer = 0
        Dim y2 As Integer = Panel1.Height
        ' The Using block disposes the pen after every paint.
        Using pen1 As New System.Drawing.Pen(Color.Gray, 1) ' The "1" represents the thickness of the line

        ' Vertical line
        e.Graphics.DrawLine(pen1, x, y1, x, y2)
        End Using
    End Sub

    ''' <summary>
    ''' OmniRig raises this event for every rig it manages, so only changes for OurRigNo are shown.
    ''' Invoke runs ShowRigStatus on the UI thread and waits for it to finish.
    ''' </summary>
    Private Sub OmniRigEngine_StatusChange(ByVal RigNumber As Long) Handles OmniRigEngine.StatusChange
        Try
            If (RigNumber = OurRigNo) Then
                Me.Invoke(New ShowRigStatusDelegate(AddressOf ShowRigStatus))
            End If

        Catch ex As Exception
            ' Exceptions are swallowed and are logged only when debug is on.
            If (debug) Then appLogger.writeDebug("Main1: OmniRigEngie_StatusChange - EXCEPTION: " & ex.Message, LogLevel.Error)

        End Try

    End Sub


    ''' <summary>
    ''' Like StatusChange, this reacts only to OurRigNo. The Params value is not passed on, because
    ''' ShowRigParams reads the current state itself.
    ''' </summary>
    Private Sub OmniRigEngine_ParamsChange(ByVal RigNumber As Long, ByVal Params As Long) Handles OmniRigEngine.ParamsChange
        Try

            ' The same rig-number filter keeps changes from other OmniRig rigs off the display.
            If (RigNumber = OurRigNo) Then
                Me.Invoke(New ShowRigParamsDelegate(AddressOf ShowRigParams))
            End If
        Catch ex As Exception
            If (debug) Then appLogger.writeDebug("Main1: OmniRigEngie_ParamsChange - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try

    End Sub

End Class
