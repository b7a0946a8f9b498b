' Turns external command strings and antenna button clicks into calls to the switching routines,
' checks the TCI link on a timer and reconnects it, and keeps the connection indicators in step
' for each radio link type and for the Gemini link. Every indicator change is drawn on the main
' form and, only when mini100Enabled is set, on the mini100 form. The draw*ConnIcons methods set
' RadioCommState or GeminiCommState and start or stop a flash timer. The flash timer ticks then
' toggle the status label until the matching alive or comm-state flag turns true. previousTCIState
' and previousTCPIPState equal to "1" select RECONNECTING wording over CONNECTING.
Imports System.Threading
Imports Newtonsoft
Imports Newtonsoft.Json

Partial Public Class Main1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a command that arrived while Gemini.geminiAlive was false. Only one string is kept, so
    ''' a newer command overwrites an older one that has not been handled yet.
    ''' </summary>
    Public extCmdBuffer As String
    ''' <summary>
    ''' Guards every access to the mini100 form in this file, so mini100 controls are only touched
    ''' when this flag is set.
    ''' </summary>
    Public mini100Enabled As Boolean
    ''' <summary>
    ''' Tick counter for TimerTCIAlive. It is reset to 0 when it reaches 2, so the TCI probe runs on
    ''' every second tick.
    ''' </summary>
    Public TCITimerSeconds As Integer
    ''' <summary>
    ''' Latch so the radio-lost sound plays only once per loss. It is cleared again only when a
    ''' failed probe finds previousTCIState other than "1".
    ''' </summary>
    Public audioRadioplayed As Boolean
    ''' <summary>
    ''' Only "cyclestate" reads this. The exact value "Receive" means the next state is standby.
    ''' </summary>
    Public GeminiState As String
    ''' <summary>
    ''' Selects the branch in TimerRadioConnFlash_Tick and is shown as the prefix of
    ''' LblRadioInterface in drawOmnirigConnIcons.
    ''' </summary>
    Public commType As String
    ''' <summary>
    ''' The value "1" means the TCI link was up before. It decides the lost-radio sound in the alive
    ''' timer and the RECONNECTING wording in drawTCIConnIcons.
    ''' </summary>
    Public previousTCIState As String
    ''' <summary>
    ''' Same role as previousTCIState, but read only by drawTCPIPConnIcons.
    ''' </summary>
    Public previousTCPIPState As String

    ''' <summary>
    ''' Parses one command argument: it needs a slash or dash somewhere, removes every slash and
    ''' dash, and matches what remains against fixed names. Example: "/pwrmax" becomes "pwrmax" and
    ''' calls switchPower("max"); "--run" and "ru/n" both become "run".
    ''' </summary>
    Public Sub processArguments(s As String)
        Try
            ' In VB a Nothing string compares equal to "", so both null and empty input return
            ' here without opening help.
            If s = "" Then
                Return
            End If

            ' Only rejects input that contains neither character anywhere, so "run/" passes this
            ' check.
            If s.IndexOf("/") = -1 And s.IndexOf("-") = -1 Then
                If debug Then
                    appLogger.writeDebug("Main1: received external command - wrong syntax (/ or -)", LogLevel.Debug)
                End If
                help.Show()
                help.BringToFront()
                Return
            End If

            If debug Then
                appLogger.writeDebug("Main1: processArguments: string command: " + s, LogLevel.Debug)
            End If

            'we have to wait for Gemini, otherwise Gemini sends standby after Connection (Standby is default)
            If Gemini.geminiAlive = False Then
                ' Buffered before any parsing, so even an unknown command is stored silently
                ' instead of opening help.
                extCmdBuffer = s
                If debug Then
                    appLogger.writeDebug("Main1: received external command - gemini not alive. we throw it into cmd-buffer", LogLevel.Debug)
                End If
                Return
            End If

            ' Replace removes all occurrences, not just a leading prefix, so dashes inside a word
            ' are removed too.
            Dim realCmd As String = s.Replace("/", "")
            realCmd = realCmd.Replace("-", "")

            Select Case realCmd
                Case "standby"
                    switchStandby("standby")
                Case "run"
                    switchStandby("run")
                Case "cyclestate"
                    ' Any other value, including Nothing, falls through to "run".
                    If GeminiState = "Receive" Then
                        switchStandby("standby")
                    Else
                        switchStandby("run")
                    End If
                Case "pwrmin"
                    switchPower("min")
                Case "pwrmed"
                    switchPower("med")
                Case "pwrmax"
                    switchPower("max")
                Case "anta"
                    switchAntenna("A")
                Case "antb"
                    switchAntenna("B")
                Case "antc"
                    switchAntenna("C")
                Case "trip"
                    ' The test trip covers the whole main form and the mini form by sizing each
                    ' label to its form. The mini100 label only gets text and visibility, with no
                    ' resize.
                    lblTrip.Text = "Trip: TEST FROM CMD INTERFACE" & vbLf & "Click to clear trip"
                    lblTrip.Width = Me.Width
                    lblTrip.Height = Me.Height
                    lblTrip.Visible = True
                    lblTrip.BringToFront()

                    mini.lblTrip.Text = "Trip: TEST FROM CMD INTERFACE" & vbLf & "Click to clear trip"
                    mini.lblTrip.Width = mini.Width
                    mini.lblTrip.Height = mini.Height
                    mini.lblTrip.Visible = True
                    mini.lblTrip.BringToFront()

                    If mini100Enabled Then
                        mini100.LblTrip.Text = "Trip: TEST FROM CMD INTERFACE" & vbLf & "Click to clear trip"
                        mini100.LblTrip.Visible = True
                        mini100.LblTrip.BringToFront()
                    End If

                Case "exit"
                    Application.Exit()
                Case "switchtci1"
                    switchTCIDevice("1")
                Case "switchtci2"
                    switchTCIDevice("2")
                Case "switchtci3"
                    switchTCIDevice("3")
                Case "switchtci"
                    switchTCIDevice("")
                ' These three names are accepted but do nothing here. Listing them keeps them out
                ' of Case Else, so they do not open the help window.
                Case "reset"
                    'do nothing
                Case "miniview"
                    'do nothing

                Case "mainview"
                    'do nothing
                Case Else
                    If debug Then
                        appLogger.writeDebug("Main1: received external command - no routine found for " & realCmd, LogLevel.Debug)
                    End If

                    ' An unrecognised command opens help, the same as the syntax error above.
                    help.Show()
                    help.BringToFront()
            End Select
        Catch ex As Exception
            ' Exceptions are swallowed and only logged when debug is on, so a failing switch
            ' routine leaves no visible trace otherwise.
            If debug Then
                appLogger.writeDebug("Main1: processArguments - EXCEPTION: " & ex.Message, LogLevel.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The three antenna buttons call switchAntenna with the same letters that the anta, antb and
    ''' antc commands use.
    ''' </summary>
    Private Sub btnAntA_Click(sender As Object, e As EventArgs) Handles btnAntA.Click
        Try
            If debug Then
                appLogger.writeDebug("Main1: Button 'Antenna A' clicked", LogLevel.Debug)
            End If
            switchAntenna("A")
        Catch ex As Exception
            If debug Then
                appLogger.writeDebug("Main1: btnAntA - EXCEPTION: " & ex.Message, LogLevel.Error)
            End If
        End Try
    End Sub

    Private Sub btnAntB_Click(sender As Object, e As EventArgs) Handles btnAntB.Click
        Try
            If debug Then
                appLogger.writeDebug("Main1: Button 'Antenna B' clicked", LogLevel.Debug)
            End If
            switchAntenna("B")
        Catch ex As Exception
            If debug Then
                appLogger.writeDebug("Main1: btnAntB - EXCEPTION: " & ex.Message, LogLevel.Error)
            End If
        End Try
    End Sub

    Private Sub btnAntC_Click(sender As Object, e As EventArgs) Handles btnAntC.Click
        Try
            If debug Then
                appLogger.writeDebug("Main1: Button 'Antenna C' clicked", LogLevel.Debug)
            End If
            switchAntenna("C")
        Catch ex As Exception
            If debug Then
                appLogger.writeDebug("Main1: btnAntC - EXCEPTION: " & ex.Message, LogLevel.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Counts TimerPeakHold ticks since the peak marker was last set. It is reset to 0 only when
    ''' the hold expires.
    ''' </summary>
    Public timerPeakHoldTicks As Short

    ''' <summary>
    ''' Example: tick 1 raises the counter to 1 and does nothing else. Tick 2 reaches 2, resets the
    ''' counter to 0 and probes TCI.
    ''' </summary>
    Private Sub TimerTCIAlive_Tick(sender As Object, e As EventArgs) Handles TimerTCIAlive.Tick
        Try
            TCITimerSeconds += 1

            If TCITimerSeconds >= 2 Then
                TCITimerSeconds = 0
                ' Always writes the constant "2", not the live counter.
                Me.lblTCITimer.Text = "2"

                If debug Then
                    appLogger.writeDebug("Main: TimerTCIAlive active", LogLevel.Debug)
                End If

                'check status of tci
                If TCI.sendTci("ISALIVE? (Gemini Multi Control)") = False Then
                    ' A False result from sendTci is treated as the link being down.
                    If debug Then
                        appLogger.writeDebug("Main: TimerTCIAlive: TCI not alive!", LogLevel.Error)
                    End If
                    If diagActive Then
                        diag.lblRadio.Text = "not connected"
                        diag.lblRadio.ForeColor = Color.Orange
                    End If

                    ' The link was up before, so this is a loss. The sound plays once, then the
                    ' method either gives up when the user closed the link or shows reconnecting.
                    If previousTCIState = "1" Then
                        If audioRadioplayed = False Then
                            playSound("audioRadioLost")
                            audioRadioplayed = True
                        End If
                        If TCI.connectionClosedByUser Then
                            If debug Then
                                appLogger.writeDebug("Main: TimerTCIAlive: Connection closed by user. Stop Timer.", LogLevel.Debug)
                            End If
                            ' Stopping the timer ends all probing. Nothing in this file restarts
                            ' it.
                            TimerTCIAlive.Stop()
                            drawTCIConnIcons(False, "NOT CONNECTED", False)
                            Exit Sub
                        Else
                            drawTCIConnIcons(False, "RECONNECTING", True)
                        End If

                    Else
                        ' The link was never up, so the sound latch is cleared. drawTCIConnIcons
                        ' picks its wording from previousTCIState when connecting is True, so the
                        ' text argument is not what gets shown.
                        audioRadioplayed = False
                        drawTCIConnIcons(False, "CONNECTING", True)
                    End If
                    ' A reconnect is attempted on every failed probe unless the user closed the
                    ' connection.
                    If Not TCI.connectionClosedByUser Then
                        If debug Then
                            appLogger.writeDebug("Main: TimerTCIAlive: try reconnectTCI", LogLevel.Debug)
                        End If
                        reconnectTCI()
                    End If
                Else
                    ' A successful probe only updates the diag label. It does not redraw the main
                    ' icons or change previousTCIState.
                    If diagActive Then
                        diag.lblRadio.Text = "connected"
                        diag.lblRadio.ForeColor = Color.Lime
                    End If
                End If
            End If
        Catch ex As Exception
            If debug Then
                appLogger.writeDebug("Main1: TimerTCIAlive - EXCEPTION: " & ex.Message, LogLevel.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The hold expires on the 11th tick, because the test is greater than 10. Expiry returns the
    ''' marker to Left 11 and the label to Left 14, hides the label, clears peakhold and stops the
    ''' timer.
    ''' </summary>
    Public Sub TimerPeakHold_Tick(sender As Object, e As EventArgs) Handles TimerPeakHold.Tick
        Try
            timerPeakHoldTicks += 1

            If timerPeakHoldTicks > 10 Then
                pbPeakHold.Left = 11
                LblPeakPower.Left = 14
                LblPeakPower.Visible = False
                peakhold = 0
                timerPeakHoldTicks = 0
                TimerPeakHold.Stop()
            End If
        Catch ex As Exception
            appLogger.writeDebug("Main1: TimerPeakHold - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only shows the setup form and has no exception handling of its own.
    ''' </summary>
    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click
        setup.Show()
    End Sub

    ''' <summary>
    ''' When connected, the label always reads CONNECTED in green and text is ignored. When
    ''' disconnected, text is used, or OFFLINE if text is empty.
    ''' </summary>
    Public Sub drawOmnirigConnIcons(connected As Boolean, text As String)
        Try
            If connected Then
                RadioCommState = True
                If TimerRadioConnFlash.Enabled Then
                    TimerRadioConnFlash.Stop()
                End If
                LblConnState.Visible = True
                LblConnState.Text = "CONNECTED"
                LblConnState.ForeColor = Color.LimeGreen
                pbRadioConnected.Visible = True
                pbRadioDisconnected.Visible = False
                ' Shows commType followed by Rig.RigType while connected, and commType alone while
                ' disconnected.
                LblRadioInterface.Text = commType & " " & Rig.RigType
                If mini100Enabled Then
                    mini100.pbLEDRadioOK.Visible = True
                    mini100.pbLEDRadioNOK.Visible = False
                End If
            Else
                RadioCommState = False
                ' TimerRadioConnFlash_Tick does nothing special for "Omnirig", so the flashing
                ' started here only stops when this method is called with connected True.
                If Not TimerRadioConnFlash.Enabled Then
                    TimerRadioConnFlash.Start()
                End If
                If text <> "" Then
                    LblConnState.Text = text
                Else
                    LblConnState.Text = "OFFLINE"
                End If
                LblConnState.ForeColor = Color.Orange
                pbRadioConnected.Visible = False
                pbRadioDisconnected.Visible = True
                LblRadioInterface.Text = commType
                If mini100Enabled Then
                    mini100.pbLEDRadioOK.Visible = False
                    mini100.pbLEDRadioNOK.Visible = True
                End If
            End If
        Catch ex As Exception
            ' Any exception leaves the radio marked as not connected.
            RadioCommState = False
            appLogger.writeDebug("Main1: drawOmnirigConnIcons - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' When connected with an empty text, the previous label text is kept. When disconnected, the
    ''' frequency and band labels are blanked and LblMode is hidden.
    ''' </summary>
    Public Sub drawTCIConnIcons(connected As Boolean, text As String, connecting As Boolean)
        Try
            If connected Then
                RadioCommState = True
                If TimerRadioConnFlash.Enabled Then
                    TimerRadioConnFlash.Stop()
                End If

                LblConnState.Visible = True
                pbRadioConnected.Visible = True
                pbRadioDisconnected.Visible = False
                LblConnState.ForeColor = Color.LimeGreen

                ' An empty text keeps whatever LblConnState showed before, for example a leftover
                ' RECONNECTING.
                If text <> "" Then
                    LblConnState.Text = text
                End If

                LblMode.Visible = True

                If mini100Enabled Then
                    mini100.pbLEDRadioOK.Visible = True
                    mini100.pbLEDRadioNOK.Visible = False
                End If
            Else
                RadioCommState = False
                If Not TimerRadioConnFlash.Enabled Then
                    TimerRadioConnFlash.Start()
                End If

                'empty labels
                LblFreqFromRadio.Text = "0"
                LblBandRadio.Text = "n/a"

                pbRadioConnected.Visible = False
                pbRadioDisconnected.Visible = True

                LblMode.Visible = False

                If mini100Enabled Then
                    mini100.pbLEDRadioOK.Visible = False
                    mini100.pbLEDRadioNOK.Visible = True
                End If

                ' While connecting the wording comes from previousTCIState, not from text: "1"
                ' shows RECONNECTING, anything else shows CONNECTING.
                If connecting Then
                    If previousTCIState = "1" Then
                        LblConnState.Text = "RECONNECTING"
                    Else
                        LblConnState.Text = "CONNECTING"
                    End If

                    LblConnState.ForeColor = Color.Yellow
                Else
                    ' Not connecting: text is shown as given, so an empty string leaves the label
                    ' blank.
                    LblConnState.Text = text
                    LblConnState.ForeColor = Color.Orange
                End If
            End If
        Catch ex As Exception
            RadioCommState = False
            appLogger.writeDebug("Main1: drawTCIConnIcons - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the TCI and UDP versions, the disconnected path never starts TimerRadioConnFlash and
    ''' never hides LblMode. Frequency and band are blanked only when not connecting.
    ''' </summary>
    Public Sub drawTCPIPConnIcons(connected As Boolean, text As String, connecting As Boolean)
        Try
            If connected Then
                RadioCommState = True
                If TimerRadioConnFlash.Enabled Then
                    TimerRadioConnFlash.Stop()
                End If

                LblConnState.Visible = True
                pbRadioConnected.Visible = True
                pbRadioDisconnected.Visible = False
                LblConnState.ForeColor = Color.LimeGreen

                If text <> "" Then
                    LblConnState.Text = text
                End If

                If mini100Enabled Then
                    mini100.pbLEDRadioOK.Visible = True
                    mini100.pbLEDRadioNOK.Visible = False
                End If
            Else
                RadioCommState = False

                If mini100Enabled Then
                    mini100.pbLEDRadioOK.Visible = False
                    mini100.pbLEDRadioNOK.Visible = True
                End If

                pbRadioConnected.Visible = False
                pbRadioDisconnected.Visible = True
                If connecting Then
                    ' The wording comes from previousTCPIPState, not from text. "1" gives
                    ' RECONNECTING and anything else gives CONNECTING.
                    If previousTCPIPState = "1" Then
                        LblConnState.Text = "RECONNECTING"
                    Else
                        LblConnState.Text = "CONNECTING"
                    End If

                    LblConnState.ForeColor = Color.Yellow
                Else
                    'empty labels
                    LblFreqFromRadio.Text = "0"
                    LblBandRadio.Text = "n/a"


                    LblConnState.Text = text
                    LblConnState.ForeColor = Color.Orange
                End If
            End If
        Catch ex As Exception
            RadioCommState = False
            appLogger.writeDebug("Main1: drawTCPIPConnIcons - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' text is only used when connected. When disconnected and not connecting, only the colour
    ''' changes and the previous LblConnState text stays.
    ''' </summary>
    Public Sub drawUDPConnIcons(connected As Boolean, text As String, connecting As Boolean)
        Try
            If connected Then
                RadioCommState = True
                If TimerRadioConnFlash.Enabled Then
                    TimerRadioConnFlash.Stop()
                End If

                LblConnState.Visible = True
                pbRadioConnected.Visible = True
                pbRadioDisconnected.Visible = False
                LblConnState.ForeColor = Color.LimeGreen

                If text <> "" Then
                    LblConnState.Text = text
                End If

                If mini100Enabled Then
                    mini100.pbLEDRadioOK.Visible = True
                    mini100.pbLEDRadioNOK.Visible = False
                End If
            Else
                RadioCommState = False
                If Not TimerRadioConnFlash.Enabled Then
                    TimerRadioConnFlash.Start()
                End If

                'empty labels
                LblFreqFromRadio.Text = "0"
                LblBandRadio.Text = "n/a"

                pbRadioConnected.Visible = False
                pbRadioDisconnected.Visible = True

                LblMode.Visible = False

                If mini100Enabled Then
                    mini100.pbLEDRadioOK.Visible = False
                    mini100.pbLEDRadioNOK.Visible = True
                End If

                If connecting Then
                    ' Always CONNECTING. The UDP path has no previous-state field to select
                    ' RECONNECTING.
                    LblConnState.Text = "CONNECTING"
                    LblConnState.ForeColor = Color.Yellow
                Else
                    LblConnState.ForeColor = Color.Orange
                End If
            End If
        Catch ex As Exception
            RadioCommState = False
            appLogger.writeDebug("Main1: drawUDPConnIcons - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Uses its own state flag, label, icons and flash timer, separate from the radio indicators. A
    ''' non-empty text replaces the label in both branches, and an empty text keeps the old one.
    ''' </summary>
    Public Sub drawGeminiConnIcons(connected As Boolean, text As String, connecting As Boolean)
        Try
            If connected Then
                GeminiCommState = True
                If TimerGeminiFlash.Enabled Then
                    TimerGeminiFlash.Stop()
                End If
                lblGeminiConnection.Visible = True

                pbGemConnected.Visible = True
                pbGemDisconnected.Visible = False

                lblGeminiConnection.ForeColor = Color.LimeGreen

                If text <> "" Then
                    lblGeminiConnection.Text = text
                End If

                If mini100Enabled Then
                    mini100.pbLEDPAOK.Visible = True
                    mini100.pbLEDPANOK.Visible = False
                End If
            Else
                GeminiCommState = False

                ' No flashing after a user-initiated disconnect. The icons and LEDs still switch
                ' to disconnected below.
                If Gemini.connectionClosedByUser = False Then
                    If Not TimerGeminiFlash.Enabled Then
                        TimerGeminiFlash.Start()
                    End If
                End If

                If mini100Enabled Then
                    mini100.pbLEDPAOK.Visible = False
                    mini100.pbLEDPANOK.Visible = True
                End If

                pbGemConnected.Visible = False
                pbGemDisconnected.Visible = True
                If connecting Then
                    lblGeminiConnection.ForeColor = Color.Yellow
                Else
                    lblGeminiConnection.ForeColor = Color.Orange
                End If

                If text <> "" Then
                    lblGeminiConnection.Text = text
                End If
            End If
        Catch ex As Exception
            GeminiCommState = False
            appLogger.writeDebug("Main1: drawGeminiConnIcons - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Delegates the click to Click_pbGemConnected.
    ''' </summary>
    Private Sub pbGemConnected_Click(sender As Object, e As EventArgs) Handles pbGemConnected.Click
        Click_pbGemConnected()
    End Sub

    ''' <summary>
    ''' For TCI, UDP and TCPIPCat, the first tick that finds the matching comm-state flag true stops
    ''' the timer and leaves the label visible. Otherwise each tick toggles visibility.
    ''' </summary>
    Private Sub TimerRadioConnFlash_Tick(sender As Object, e As EventArgs) Handles TimerRadioConnFlash.Tick
        Try
            Select Case commType
                Case "TCI"
                    If TCICommState Then
                        LblConnState.Visible = True
                        TimerRadioConnFlash.Stop()
                    End If
                Case "UDP"
                    If UDPCommState Then
                        LblConnState.Visible = True
                        TimerRadioConnFlash.Stop()
                    End If
                Case "Omnirig"
                    'do nothing
                Case "TCPIPCat"
                    If TCPIPCommState Then
                        LblConnState.Visible = True
                        TimerRadioConnFlash.Stop()
                    End If
                Case "None"
                    'do nothing
                Case Else
                    'do nothing
            End Select

            ' The stop check runs first, so the label is not toggled back to hidden on the tick
            ' that stops the timer.
            If TimerRadioConnFlash.Enabled Then
                LblConnState.Visible = Not LblConnState.Visible
            End If

        Catch ex As Exception
            appLogger.writeDebug("Main1: TimerRadioConnFlash - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the radio flash, keyed on Gemini.geminiAlive. The label ends visible once
    ''' Gemini is alive.
    ''' </summary>
    Private Sub TimerGeminiFlash_Tick(sender As Object, e As EventArgs) Handles TimerGeminiFlash.Tick
        Try
            If Gemini.geminiAlive Then
                lblGeminiConnection.Visible = True
                TimerGeminiFlash.Stop()
            End If

            If TimerGeminiFlash.Enabled Then
                lblGeminiConnection.Visible = Not lblGeminiConnection.Visible
            End If
        Catch ex As Exception
            appLogger.writeDebug("Main1: TimerGeminiFlash - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

End Class
