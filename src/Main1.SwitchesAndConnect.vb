' Turns user choices into Gemini commands: antenna selections and power levels become short
' command strings sent through Gemini.writeTCP. It also starts and retries the Gemini, TCI and
' TCP/IP CAT connections. TCI address and port are read from stored settings for the device named
' in usedTCIDevice. The icon label shows "RECONNECTING" when previousGeminiState or
' previousTCIState is "1", and "CONNECTING" otherwise. All five methods catch their own exceptions
' and log them only when debug is True, so with debug off a failure leaves no trace beyond what
' the connection icons show.
Imports System.Deployment.Application
Imports System.Diagnostics
Imports System.Reflection
Imports System.Runtime.Remoting.Contexts
Imports System.Security.Permissions
Imports System.Windows.Threading

Imports System.Math
Imports System.Media
Imports System.Net.Sockets
Imports GeminiTCI.ExtendedTransceiverInfo
Imports GeminiTCI.WSJTXProtocol
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions.Regex
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers


Partial Public Class Main1
    Inherits Form


    ''' <summary>
    ''' Nothing is sent unless ant is non-empty and Gemini.geminiAlive is True. When antconfirm is
    ''' set, answering No returns before any command goes out. The command carries the current
    ''' GeminiBand, so ant "B" yields "B" &amp; GeminiBand &amp; ",B".
    ''' </summary>
    Public Async Sub switchAntenna(ant As String)
        Try
            If ant <> "" And Gemini.geminiAlive = True Then
                If antconfirm = True Then
                    Dim result As DialogResult = MessageBox.Show("Do you want to switch to antenna '" & ant & "'", "Confirm", MessageBoxButtons.YesNo)
                    If result = DialogResult.Cancel Then
                        MessageBox.Show("Cancel pressed")
                    ElseIf result = DialogResult.No Then
                        Exit Sub
                    End If
                End If

                ' Only "A", "B" and "C" produce a command. Any other non-empty value sends nothing
                ' but still writes the debug line below.
                Select Case ant
                    Case "A"
                        Await Gemini.writeTCP("B" & GeminiBand & ",A", False, "A")
                    Case "B"
                        Await Gemini.writeTCP("B" & GeminiBand & ",B", False, "A")
                    Case "C"
                        Await Gemini.writeTCP("B" & GeminiBand & ",C", False, "A")
                End Select
                If debug = True Then
                    Main1.appLogger.writeDebug("Main1: Antenna-Switch sent to Gemini. Antenna " & ant, LogLevel.Debug)
                End If
            End If
        Catch ex As Exception
            If debug = True Then
                Main1.appLogger.writeDebug("Main1: switchAntenna - EXCEPTION: " & ex.Message, LogLevel.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' The names "min", "med" and "max" map to "PL", "PM" and "PH", and any other value sends
    ''' nothing. pwr is an Object compared against strings, so these comparisons are late-bound.
    ''' </summary>
    Public Async Sub switchPower(pwr As Object)
        Try
            If pwr <> "" And Gemini.geminiAlive = True Then


                Select Case pwr
                    Case "min"
                        Await Gemini.writeTCP("PL", False, "P")
                    Case "med"
                        Await Gemini.writeTCP("PM", False, "P")
                    Case "max"
                        Await Gemini.writeTCP("PH", False, "P")
                End Select
                If debug = True Then
                    Main1.appLogger.writeDebug("Main1: Powerlevel-Switch sent to Gemini. Powerlevel " & pwr, LogLevel.Debug)
                End If
            End If
        Catch ex As Exception
            If debug = True Then
                Main1.appLogger.writeDebug("Main1: switchPower - EXCEPTION: " & ex.Message, LogLevel.Error)
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Each tick adds one to GeminiTimerSeconds, redraws the icons and makes one connection
    ''' attempt.
    ''' </summary>
    Private Async Sub TimerGeminiReconnect_Tick(sender As Object, e As EventArgs)
        Try
            'count reconnect time
            GeminiTimerSeconds += 1

            If previousGeminiState = "1" Then
                drawGeminiConnIcons(False, "RECONNECTING", True)
            Else
                drawGeminiConnIcons(False, "CONNECTING", True)
            End If

            ' The attempt is awaited inside the Try, so a failure is caught and logged here rather
            ' than escaping this Async Sub event handler.
            Await Gemini.OpenConnection()

        Catch ex As Exception
            If debug = True Then
                appLogger.writeDebug("Main1: TimerGeminiReconnect_Tick - EXCEPTION: " & ex.Message, LogLevel.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Picks the settings keys for usedTCIDevice: "TCI3" reads TCIaddressDev3 and TCIportDev3, and
    ''' any unrecognised value falls back to the TCI1 keys. It sets the shared TCIRadioNr,
    ''' defaulting to "1". The returned Task completes normally even on failure, because exceptions
    ''' are only logged.
    ''' </summary>
    Public Async Function connectToTCI() As Task
        Try
            Dim addrtouse As String
            Dim porttouse As String
            Select Case usedTCIDevice
                Case "TCI1"
                    addrtouse = GetSetting(appname, "TCI", "TCIaddress", "")
                    porttouse = GetSetting(appname, "TCI", "TCIport", "")
                Case "TCI2"
                    addrtouse = GetSetting(appname, "TCI", "TCIaddressDev2", "")
                    porttouse = GetSetting(appname, "TCI", "TCIportDev2", "")
                Case "TCI3"
                    addrtouse = GetSetting(appname, "TCI", "TCIaddressDev3", "")
                    porttouse = GetSetting(appname, "TCI", "TCIportDev3", "")
                Case Else
                    addrtouse = GetSetting(appname, "TCI", "TCIaddress", "")
                    porttouse = GetSetting(appname, "TCI", "TCIport", "")
            End Select


            TCIRadioNr = GetSetting(appname, "TCI", "TCIRadio", "")
            If TCIRadioNr = "" Then TCIRadioNr = "1"


            'Port Config
            If addrtouse = "" OrElse porttouse = "" Then
                ' Returns without opening anything; an awaiting caller sees an ordinary
                ' completion, not an error.
                MsgBox("Missing ip/port for TCI. Please check settings!")
                Exit Function
            Else
                If debug = True Then
                    Main1.appLogger.writeDebug("Main: connectToTCI: openConnection", LogLevel.Debug)
                End If
                ' A link opened here, also after a device switch, is not one the user closed.
                TCI.connectionClosedByUser = False
                Await TCI.OpenConnection(addrtouse, porttouse, TCIRadioNr)
            End If

        Catch ex As Exception
            If debug = True Then
                Main1.appLogger.writeDebug("Main1: connectToTCIAsync - EXCEPTION: " & ex.Message, LogLevel.Error)
            End If
        End Try
    End Function

    ''' <summary>
    ''' Uses the same per-device settings lookup as connectToTCI. The radio number stays in a local
    ''' rather than updating TCIRadioNr, and the link is reopened through TCI.reConnect instead of
    ''' TCI.OpenConnection.
    ''' </summary>
    Private Async Sub reconnectTCI()
        Try
            If previousTCIState = "1" Then
                drawTCIConnIcons(False, "RECONNECTING", True)
            Else
                drawTCIConnIcons(False, "CONNECTING", True)
            End If
            'Port Config
            Dim addrtouse As String, porttouse As String
            Dim radiotouse As String
            ' The keys of the device in use, as connectToTCI picks them (TCI1 for any other).
            Dim dev As String = If(usedTCIDevice = "TCI2", "Dev2", If(usedTCIDevice = "TCI3", "Dev3", ""))
            addrtouse = GetSetting(appname, "TCI", "TCIaddress" & dev, "")
            porttouse = GetSetting(appname, "TCI", "TCIport" & dev, "")
            radiotouse = GetSetting(appname, "TCI", "TCIRadio", "")
            If radiotouse = "" Then radiotouse = "1"


            If addrtouse = "" Or porttouse = "" Then
                MsgBox("Missing ip/port for TCI. Please check settings!")
                Exit Sub
            Else
                If debug = True Then
                    Main1.appLogger.writeDebug("Main: reconnectTCI: TCI.reconnect", LogLevel.Debug)
                End If
                Await TCI.reConnect(addrtouse, porttouse, radiotouse)
            End If
        Catch ex As Exception
            If debug = True Then
                Main1.appLogger.writeDebug("Main1: reconnectTCI - EXCEPTION: " & ex.Message, LogLevel.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns a Task, unlike the Async Sub handlers above, so callers can wait for the CAT start
    ''' before going on.
    ''' </summary>
    Private Async Function connectToTCPIPCat() As Task
        Try
            If debug = True Then
                Main1.appLogger.writeDebug("Main1: connectToTCPIPCat, calling tcpcat.main", LogLevel.Debug)
            End If
            ' Any exception from tcpcat.main ends here and is logged.
            Await tcpcat.main(False)
        Catch ex As Exception
            If debug = True Then
                Main1.appLogger.writeDebug("Main1: connectToTCPIPCat - EXCEPTION: " & ex.Message, LogLevel.Error)
            End If
        End Try
    End Function

End Class
