' Keeps one websocket link to a TCI server and mirrors its state in the main form's indicators.
' OpenConnection and reConnect each build a fresh socket, open it through Connect, then send
' through sendTci and run StartListen, whose receive loop hands every received chunk to parseTCI
' until the socket leaves the Open state. When a connect fails, a send finds the socket not open,
' or the server sends a close, the form's alive timer is started so it can retry; connecting and
' receiving stop it again. The socket field ws is shared by all methods, replaced on each connect
' and left Nothing by closeConnection.
Imports System.Net
Imports System.Net.WebSockets
Imports System.Threading
Imports System.Text

Public Class TCICore
    ''' <summary>
    ''' When True, the catch blocks of OpenConnection and reConnect leave the alive timer stopped,
    ''' so no retry follows the failure.
    ''' </summary>
    Public connectionClosedByUser As Boolean
    ''' <summary>
    ''' Set True when StartListen finds the socket open, and False once its receive loop ends
    ''' without an exception.
    ''' </summary>
    Public listenerRunning As Boolean

    ''' <summary>
    ''' Replaced by a new ClientWebSocket in OpenConnection and reConnect, since a ClientWebSocket
    ''' that was closed or aborted cannot connect again.
    ''' </summary>
    Private ws As New ClientWebSocket()
    ' The last send queued. A websocket takes one send at a time, so each waits for the one before.
    Private sending As Task = Task.FromResult(True)

    ''' <summary>
    ''' Returns the socket state, or VariantType.Null when reading it throws, as it does once
    ''' closeConnection has set ws to Nothing.
    ''' </summary>
    Public Function getWSState() As Object
        Try
            Return ws.State
        Catch ex As Exception
            Return VariantType.Null
        End Try
    End Function

    ''' <summary>
    ''' Queues txt as one UTF-8 text frame when the socket is open and returns True at once; the
    ''' send finishes later, so True means queued, not delivered. When the socket is not open it
    ''' sends nothing, shows a connecting or reconnecting icon, clears tcidevice, starts the alive
    ''' timer and returns False.
    ''' </summary>
    Public Function sendTci(ByVal txt As String) As Boolean
        If ws.State = WebSocketState.Open Then
            Dim success As Boolean = True
            Dim buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(txt)
            Dim segment As New ArraySegment(Of Byte)(buffer)
            ' The lambda captures this local rather than ws, so a queued send still goes to the
            ' socket that was current when it was queued, even if ws is replaced before it runs.
            Dim socket As ClientWebSocket = ws
            ' ContinueWith yields a task of a task; Unwrap makes sending finish only when
            ' SendAsync itself finishes, so the next call waits for this frame. The continuation
            ' runs whether the previous send succeeded or faulted.
            sending = sending.ContinueWith(Function(t) socket.SendAsync(segment, WebSocketMessageType.Text, True, CancellationToken.None)).Unwrap()
            success = True
            With Main1
                .drawTCIConnIcons(True, "CONNECTED", False)
                ' update the previoous state to show reconnecting
                If .previousTCIState = "" Then

                    .previousTCIState = "1"
                End If
                .TCICommState = True
                .LblFreqFromRadio.ForeColor = Color.LawnGreen
                .LblBandRadio.ForeColor = Color.LawnGreen
                ' Traffic going out shows the link works, so any retry pending on the alive timer
                ' is cancelled.
                If .TimerTCIAlive.Enabled Then
                    .TimerTCIAlive.Stop()
                End If
            End With
            Return True
        Else
            With Main1
                If .previousTCIState = "1" Then
                    .drawTCIConnIcons(False, "RECONNECTING", True)
                Else
                    .drawTCIConnIcons(False, "CONNECTING", True)
                End If
                .TCICommState = False
                .LblFreqFromRadio.ForeColor = Color.DarkOliveGreen
                .LblBandRadio.ForeColor = Color.DarkOliveGreen
            End With
            TCIinterface.tcidevice = ""
            If Not Main1.TimerTCIAlive.Enabled Then
                Main1.TimerTCIAlive.Start()
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' Aborts the socket instead of closing it gracefully, so a pending ReceiveAsync in StartListen
    ''' fails at once and the listener ends in the catch of whichever method awaited it. The alive
    ''' timer is stopped here, so no retry is scheduled.
    ''' </summary>
    Public Sub closeConnection()
        With Main1
            .TCICommState = False
            .LblFreqFromRadio.ForeColor = Color.DarkOliveGreen
            .LblBandRadio.ForeColor = Color.DarkOliveGreen
            ' A ws that is already Nothing throws on Abort and the error is swallowed, so a second
            ' call still resets the indicators.
            Try
                ws.Abort()
                ws = Nothing
            Catch ex As Exception
            End Try

            If .TimerTCIAlive.Enabled Then
                .TimerTCIAlive.Stop()
            End If
            Main1.appLogger.writeDebug("TCI: Connection closed")
            .drawTCIConnIcons(False, "NOT CONNECTED", False)
        End With

    End Sub




    ''' <summary>
    ''' Set by reConnect for its whole run, including the listening phase, and checked there to skip
    ''' overlapping calls.
    ''' </summary>
    Public Property isTCIConnecting() As Boolean
        Get
            Return _isTCIConnecting
        End Get
        Set(ByVal value As Boolean)
            _isTCIConnecting = value
        End Set
    End Property

    Private _isTCIConnecting As Boolean = False

    ''' <summary>
    ''' Opens the socket currently in ws and turns the indicators green once the handshake finishes.
    ''' A failed connect throws out to the caller's catch and leaves the indicators in the
    ''' connecting state. The caller must have placed a fresh socket in ws first.
    ''' </summary>
    Public Async Function Connect(ip, port, radionr) As Task
        Main1.appLogger.writeDebug($"TCI: Connect async")
        With Main1
            .TCICommState = False
            .LblFreqFromRadio.ForeColor = Color.DarkOliveGreen
            .LblBandRadio.ForeColor = Color.DarkOliveGreen

            Dim hoststr As String = "ws://" + ip + ":" + port
            Main1.appLogger.writeDebug($"TCI: Connect async: hoststr={hoststr}")
            Dim serverUri As Uri = New Uri(hoststr)
            Main1.drawTCIConnIcons(False, "CONNECTING", True)
            ' ServicePointManager.SecurityProtocol is a process-wide setting, so this affects more
            ' than this socket.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
            Await ws.ConnectAsync(serverUri, CancellationToken.None)

            Main1.drawTCIConnIcons(True, "CONNECTED", False)
            ' update the previoous state to show reconnecting in case of a later reconnect
            If Main1.previousTCIState = "" Then
                Main1.previousTCIState = "1"
            End If
            .LblFreqFromRadio.ForeColor = Color.LawnGreen
            .LblBandRadio.ForeColor = Color.LawnGreen
            .TCICommState = True

        End With

    End Function
    ''' <summary>
    ''' Full first connect: resets the indicators, builds a fresh socket and connects. When the
    ''' socket is open it greets the server, starts the listener, asks for split and both VFO
    ''' states, then waits for the listener to end. The returned task therefore stays pending for
    ''' the whole life of the link, and an exception from the connect or from the receive loop lands
    ''' in the catch below.
    ''' </summary>
    Public Async Function OpenConnection(ByVal ip As String, ByVal port As String, ByVal radionr As String) As Task

        With Main1
            Try
                Main1.appLogger.writeDebug("TCI: openConnection")
                ' Stop alive timer early
                If .TimerTCIAlive.Enabled Then
                    .TimerTCIAlive.Stop()
                End If

                .LblFreqFromRadio.ForeColor = Color.DarkOliveGreen
                .LblBandRadio.ForeColor = Color.DarkOliveGreen
                If .diagActive Then
                    diag.lblRadio.Text = "not connected"
                    diag.lblRadio.ForeColor = Color.Orange
                End If

                ' define new websocket
                ws = New ClientWebSocket()
                ' ws was replaced just above, so Connect always opens a socket that has never been
                ' used.
                Await Connect(ip, port, radionr)

                If ws.State = WebSocketState.Open Then
                    Main1.appLogger.writeDebug("TCI: openConnection. websocket is open", LogLevel.Info)
                    sendTci("Here is GeminiTCI by N0CALL. Nice to see you!")
                    .drawTCIConnIcons(True, "CONNECTED", False)
                    If .diagActive Then
                        diag.lblRadio.Text = "connected"
                        diag.lblRadio.ForeColor = Color.Lime
                    End If
                    ' update the previoous state to show reconnecting in case of a later reconnect
                    If .previousTCIState = "" Then
                        .previousTCIState = "1"
                    End If
                    ' set the connection indicators
                    .TCICommState = True
                    .LblFreqFromRadio.ForeColor = Color.LawnGreen
                    .LblBandRadio.ForeColor = Color.LawnGreen
                    ' in case we come from a timer start not needed anymore
                    If .TimerTCIAlive.Enabled Then
                        .TimerTCIAlive.Stop()
                        Main1.appLogger.writeDebug("TCI: openConnection. Stopping TimerTCIAlive", LogLevel.Debug)
                    End If

                    Main1.appLogger.writeDebug("TCI: openConnection. Start Listener")

                    ' The listener runs until the socket closes; the queries below go out while it
                    ' listens.
                    Dim listening As Task = StartListen(radionr)

                    'I'm passing this because both sub receiver should be on at same time
                    Dim receiver = If(radionr = "1" OrElse radionr = "", "0", "1")
                    ' With radionr "2" the receiver is "1", giving SPLIT_ENABLE:1; then VFO:1,0;
                    ' and VFO:1,1;, while radionr "1" or empty uses receiver 0. These sends go
                    ' through sendTci's queue, so they follow the greeting in order.
                    sendTci("SPLIT_ENABLE:" + receiver + ";")
                    sendTci("VFO:" + receiver + ",0;")
                    sendTci("VFO:" + receiver + ",1;")
                    ' Waiting here keeps OpenConnection running until the receive loop stops, so a
                    ' receive exception reaches the catch below.
                    Await listening

                Else
                    Main1.appLogger.writeDebug("TCI: openConnection. websocket is NOT open", LogLevel.Error)
                    ' The socket is not open, so this sends nothing; sendTci only switches to the
                    ' connecting indicators and starts the alive timer.
                    sendTci("Here is GeminiTCI by N0CALL. I want to talk with you :-)")
                    .drawTCIConnIcons(False, If(.previousTCIState = "1", "RECONNECTING", "CONNECTING"), True)
                    .TCICommState = False
                    tcidevice = ""
                    If .diagActive Then
                        diag.lblRadio.Text = "not connected"
                        diag.lblRadio.ForeColor = Color.Orange
                    End If
                    If Not .TimerTCIAlive.Enabled Then
                        .TimerTCIAlive.Start()
                        Main1.appLogger.writeDebug("TCI: openConnection. Starting TimerTCIAlive", LogLevel.Debug)
                    End If
                End If
            Catch ex As Exception
                Main1.appLogger.writeDebug("TCI: openConnection EXCEPTION: " + ex.Message, LogLevel.Error)
                ' A close by the user also ends the listener here; it is not reconnected.
                If Not .TimerTCIAlive.Enabled AndAlso Not connectionClosedByUser Then
                    .TimerTCIAlive.Start()
                    Main1.appLogger.writeDebug("TCI: openConnection. Starting TimerTCIAlive from CATCH", LogLevel.Debug)
                End If
            End Try
        End With

    End Function

    ''' <summary>
    ''' If the socket is not open, it only shows the connecting state, starts the alive timer and
    ''' returns. Otherwise it marks the link live and reads until the socket leaves the Open state,
    ''' logging each chunk to receivedTxt and passing it to parseTCI with radionr.
    ''' </summary>
    Public Async Function StartListen(ByVal radionr) As Task
        With Main1
            If ws.State <> WebSocketState.Open Then
                If .previousTCIState = "1" Then
                    .drawTCIConnIcons(False, "RECONNECTING", True)
                Else
                    .drawTCIConnIcons(False, "CONNECTING", True)
                End If
                .TCICommState = False
                .LblFreqFromRadio.ForeColor = Color.DarkOliveGreen
                .LblBandRadio.ForeColor = Color.DarkOliveGreen
                tcidevice = ""

                If .diagActive Then
                    diag.lblRadio.Text = "not connected"
                    diag.lblRadio.ForeColor = Color.Orange
                End If
                If Not .TimerTCIAlive.Enabled Then
                    'Wait while alive timer try to reconnect
                    .TimerTCIAlive.Start()
                End If
            Else
                listenerRunning = True
                .drawTCIConnIcons(True, "CONNECTED", False)
                ' update the previous status to Reconnecting in case of a reconnect
                If .previousTCIState = "" Then
                    .previousTCIState = "1"
                End If
                .TCICommState = True
                .LblFreqFromRadio.ForeColor = Color.LawnGreen
                .LblBandRadio.ForeColor = Color.LawnGreen
                If .TimerTCIAlive.Enabled Then
                    .TimerTCIAlive.Stop()
                End If
                If .diagActive Then
                    diag.lblRadio.Text = "connected"
                    diag.lblRadio.ForeColor = Color.Lime
                End If
            End If

            ' Listen for incoming messages
            While ws.State = WebSocketState.Open
                If .diagActive Then
                    diag.lblRadio.Text = "connected"
                    diag.lblRadio.ForeColor = Color.Lime
                End If
                .TCICommState = True
                .LblBandRadio.ForeColor = Color.LawnGreen

                ' Define a buffer for receiving messages
                Dim buffer As New ArraySegment(Of Byte)(New Byte(1023) {})
                Do
                    ' Each receive refills the array from its start, overwriting the previous
                    ' chunk.
                    Dim result As WebSocketReceiveResult = Await ws.ReceiveAsync(New ArraySegment(Of Byte)(buffer.Array), CancellationToken.None)
                    ' Check if the message is a close request
                    If result.MessageType = WebSocketMessageType.Close Then
                        ' update the previoous state to show reconnecting 
                        If .previousTCIState = "1" Then
                            .drawTCIConnIcons(False, "RECONNECTING", True)
                        Else
                            .drawTCIConnIcons(False, "CONNECTING", True)
                        End If
                        .TCICommState = False
                        .LblFreqFromRadio.ForeColor = Color.DarkOliveGreen
                        .LblBandRadio.ForeColor = Color.DarkOliveGreen
                        tcidevice = ""
                        ' The lost-link sound plays only when this close is what starts the timer,
                        ' so a close while a retry is already scheduled stays silent.
                        If Not .TimerTCIAlive.Enabled Then
                            'Start alive timer to try to reconnect
                            .TimerTCIAlive.Start()
                            playSound("audioRadioLost")
                            .audioRadioplayed = True
                        End If
                        ' Control returns to the While, whose check fails because a received close
                        ' takes the socket out of the Open state, so the listener ends.
                        Exit Do
                    Else
                        ' Process the received message

                        .TCICommState = True

                        .LblBandRadio.ForeColor = Color.LawnGreen

                        ' Incoming data shows the link is up, so a pending retry is cancelled.
                        If .TimerTCIAlive.Enabled Then
                            .TimerTCIAlive.Stop()
                        End If
                        ' Only result.Count bytes are decoded; the rest of the array may still
                        ' hold older data.
                        Dim message As String = Encoding.UTF8.GetString(buffer.Array, 0, result.Count)
                        .receivedTxt.Items.Add(message)
                        parseTCI(message, radionr)
                        message = ""
                        If result.EndOfMessage Then
                            'exit the inner loop
                            Exit Do
                        End If

                    End If
                Loop
            End While
            listenerRunning = False
        End With
    End Function


    ''' <summary>
    ''' Retry path, skipped while another reconnect is running. Otherwise it disposes the old
    ''' socket, connects a new one and, once open, greets the server and listens. isTCIConnecting is
    ''' cleared in Finally only after StartListen returns, so every further call is skipped while
    ''' the link is being listened to. A connect that fails or a listener exception restarts the
    ''' alive timer unless the user closed the link.
    ''' </summary>
    Public Async Function reConnect _
        (ByVal ip As String, ByVal port As String, ByVal radionr As String) As Task
        ' this is the use case from alive timer
        With Main1

            'TCI reconnect was triggering twice, which caused a visual screen bug.
            If isTCIConnecting Then
                Main1.appLogger.writeDebug("TCI: reConnect skipped – already connecting")
            Else
                isTCIConnecting = True
                Try
                    Main1.appLogger.writeDebug("TCI: reConnect")
                    If .TimerTCIAlive.Enabled Then
                        .TimerTCIAlive.Stop()
                    End If

                    ' The ?. operator covers a ws left Nothing by closeConnection.
                    ws?.Dispose()
                    ws = New ClientWebSocket()
                    .TCICommState = False
                    Await Connect(ip, port, radionr)

                    If ws.State = WebSocketState.Open Then
                        .TCICommState = True
                        Main1.appLogger.writeDebug("TCI: reConnect: websocket is open", LogLevel.Info)
                        .LblFreqFromRadio.ForeColor = Color.LawnGreen
                        .LblBandRadio.ForeColor = Color.LawnGreen
                        ' Unlike OpenConnection, this path sends no split or VFO queries after the
                        ' greeting.
                        sendTci("Here is GeminiTCI by N0CALL. Nice to see you again.")
                        Await StartListen(radionr)
                    Else
                        ' restart the alive timer to try again
                        .TimerTCIAlive.Start()
                    End If
                Catch ex As Exception
                    Main1.appLogger.writeDebug("TCI: reConnect EXCEPTION: " & ex.Message, LogLevel.Error)
                    ' restart the alive timer to try again, unless the user closed the link
                    If Not connectionClosedByUser Then .TimerTCIAlive.Start()
                Finally
                    isTCIConnecting = False
                End Try
            End If
        End With
    End Function

End Class
