Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports GeminiTCI.getJSON
Imports Newtonsoft.Json
Imports OmniRig
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Security.AccessControl
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Main1
    Inherits System.Windows.Forms.Form

    Private Async Function udpListener() As Task
        Try
            Do
                ' The loop has no exit condition; it ends only when an exception is thrown, such
                ' as when the client is closed, and the catch then logs it and stops listening.
                ' ReadUDPXml catches its own errors, so a bad report does not end it.
                Dim udpResponse As UdpReceiveResult = Await RUDPClient.ReceiveAsync()
                ' ASCII decoding turns any byte above 127 into "?".
                Dim data As String = System.Text.Encoding.ASCII.GetString(udpResponse.Buffer)
                If debug Then appLogger.writeDebug("Main1: udplistener received data", LogLevel.Debug)
                udplisten.ReadUDPXml(data, UDPRadioNr)
            Loop
        Catch ex As Exception
            If debug Then appLogger.writeDebug("Main1: udplistener stopped - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Function

    Private Function CreateOmniRigEngine() As Object
        Return CreateObject("OmniRig.OmniRigX")
    End Function

    Private Async Function CreateOmniRigEngineAsync(timeout As Integer) As Task(Of Object)
        Dim cts As New CancellationTokenSource()
        Dim cToken As CancellationToken = cts.Token
        Dim omniRigEngineTask As Task(Of Object) = Task.Run(AddressOf CreateOmniRigEngine, cToken)
        Dim timeoutTask As Task = Task.Delay(timeout, cToken)
        ' If the timeout wins, cancelling only stops the engine task if it has not started yet; a
        ' creation call already running is not interrupted, and its result is dropped.
        Dim firstFinished = Await Task.WhenAny(omniRigEngineTask, timeoutTask)
        If firstFinished Is timeoutTask Then
            If debug Then appLogger.writeDebug("Main1 - CreateOmniRigEngineAsync. Timed out after " & timeout & "ms", LogLevel.Error)
            cts.Cancel()
            Return Nothing
        Else
            If debug Then appLogger.writeDebug("Main1 - CreateOmniRigEngineAsync. OmniRigEngine successfully created", LogLevel.Info)
            Return Await omniRigEngineTask
        End If

    End Function

    Private Async Sub StartOmniRig()
        Try
            ' if OmniRig is already running, don't try again
            Dim retries As Integer = 0
            If OmniRigEngine IsNot Nothing Then
                If debug Then appLogger.writeDebug("Main: StartOmniRig - already created - exit StartOmniRig()", LogLevel.Debug)
                Exit Sub
            Else
                If debug Then appLogger.writeDebug("Main: StartOmniRig - try to create OmniRig object", LogLevel.Debug)
                ' First attempt waits 3000 ms, each retry 2000 ms; with six retries the worst case
                ' is 3000 + 6 × 2000 = 15000 ms before giving up.
                OmniRigEngine = Await CreateOmniRigEngineAsync(3000)
                ' retry up to 5 times. OmniRig can be unreliable
                Do While (retries < 6) And OmniRigEngine Is Nothing
                    retries = retries + 1
                    OmniRigEngine = Await CreateOmniRigEngineAsync(2000)
                    If debug Then appLogger.writeDebug("Main: StartOmniRig - try to create OmniRig object. retries=" & retries, LogLevel.Debug)
                Loop

            End If

            If OmniRigEngine Is Nothing Then
                If debug Then appLogger.writeDebug("Main: StartOmniRig -Unable to start Omnirig. We tried 5x", LogLevel.Error)
            ElseIf OmniRigEngine.InterfaceVersion < 257 Then      '<1.10
                If debug Then appLogger.writeDebug("Main: StartOmniRig - wrong OmniRig version. 1.1 - 1.99 needed", LogLevel.Debug)
            ElseIf OmniRigEngine.InterfaceVersion > 665 Then        '>1.99
                If debug Then appLogger.writeDebug("Main: StartOmniRig - wrong OmniRig version. 1.1 - 1.99 needed", LogLevel.Debug)
            Else
                SelectRig(OurRigNo)
                LblFreqFromRadio.ForeColor = Color.LawnGreen
                LblBandRadio.ForeColor = Color.LawnGreen
                Exit Sub
            End If

            ' nothing chosen or wrong rig chosen or not running with admin rights OR Omnirig not installed
            If debug Then appLogger.writeDebug("Main: StartOmniRig ERROR creating OmniRig object. Not installed, wrong number or running with admin-rights", LogLevel.Error)
            ' Clearing a rejected engine lets a later StartOmniRig call try again instead of
            ' leaving at the already-created check.
            OmniRigEngine = Nothing
            lblCommDetails.Text = "OmniRig not installed or has a wrong version number!"
            drawOmnirigConnIcons(False, "OFFLINE / ERROR")
            LblFreqFromRadio.ForeColor = Color.DarkOliveGreen
            LblBandRadio.ForeColor = Color.DarkOliveGreen
        Catch ex As Exception
            If debug Then appLogger.writeDebug("Main: StartOmniRig - EXCEPTION: ", LogLevel.Error)
        End Try
    End Sub
    '##########################################################
    'AREA X---------exit/new mode code
    '##########################################################


    Private Async Sub Main1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Async Sub handler: the form does not wait, so everything after the first Await runs
        ' after the handler has returned.
        Try

            ' save screen last location
            SavePosition(Me, appname)
            ' Sent before the first Await, which the closing program may not live to return from.
            If UDPSendActive Then
                Dim json As String = getJSON.ConvertStringToJson(New Dictionary(Of String, Object) From {
                    {"radio_connected", False}, {"pa_connected", False}
                                      })
                UDPSend.sendTxt(json)
            End If
            If debug Then appLogger.writeDebug("Main1: Form closed. Application closed", LogLevel.Debug)

            ' Hide the tray icon so it does not stay after the process exits.
            trayhelper.tray.Visible = False

            ' Set before closeConnection is awaited, so the close is already flagged as
            ' user-initiated while it runs.
            Gemini.connectionClosedByUser = True
            Await Gemini.closeConnection()
        Catch
        End Try
    End Sub



    ' ########### SWITCH STANDBY MODE - YES OR NO
    Public Async Sub switchStandby(ByVal action)
        Try
            ' Anything other than "standby", in any letter case, sends R1 and switches to operate.
            If LCase(action) = "standby" Then
                If debug Then appLogger.writeDebug("Main1: Mode-Switch R0 sent to Gemini. Mode STANDBY", LogLevel.Debug)
                Await Gemini.writeTCP("R0", , "R")

            Else
                If debug Then appLogger.writeDebug("Main1: Mode-Switch R1 sent to Gemini. Mode RUN", LogLevel.Debug)
                Await Gemini.writeTCP("R1", , "R")
            End If
        Catch ex As Exception
            If debug Then appLogger.writeDebug("Main1: switchStandby - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub


    '============   band change / switch
    Public Async Sub switchBand(ByVal band As String)
        Try
            If band <> "" Then

                ' get state depending on band change from settings or not
                Dim state As String = currentStateAmp 'which Standby mode (Receive - Standby) was activated
                ' An empty amp state is stored as "receive".
                If state = "" Then state = "receive"

                ' store the current state if NOT comes form Settings change and not for RX TCI calls
                If Not stateSwitchedFromSettings Then
                    If debug Then appLogger.writeDebug("Main1: sending Band-Switch Gemini (" & band & "). Storing old amp state: " & state, 3)
                    ' The old state is stored even when the amp is not alive and no band command
                    ' is sent.
                    lastStateAmp = state
                End If

                ' band switch only when amp not is unplugged
                If Gemini.geminiAlive Then
                    Await Gemini.writeTCP("B" & band, , "B")
                    If debug Then appLogger.writeDebug("Main1: Band-Switch sent to Gemini. Band " & band, LogLevel.Debug)

                    ' Band state and power are updated only after the command was written; if
                    ' writeTCP throws, neither runs.
                    switchBandState(band)
                    switchBandPower(band)
                End If
            End If
        Catch ex As Exception
            If debug Then appLogger.writeDebug("Main1: switchBand - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

End Class
