Option Explicit On
Imports System
Imports System.Runtime
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles
Imports System.Net.Http
Imports Newtonsoft.Json
Imports System.Threading.Tasks
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Media


Partial Public Class Main1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because the handler returns at each Await, the timer keeps ticking while OpenConnection is
    ''' pending. Every tick checks geminiAlive again and may start another attempt.
    ''' </summary>
    Private Async Sub Timer1_Tick(sender As Object, e As EventArgs) Handles TimerGeminiReconnect.Tick
        Try
            appLogger.writeDebug("Main1: TimerGeminiReconnect: started", LogLevel.Debug)
            Timer1Seconds += 1
            lblReconnects.Text = Timer1Seconds
            If Not Gemini.geminiAlive Then                      ' Gemini connection lost? Check every second
                appLogger.writeDebug("Main1: TimerGeminiReconnect: geminiAlive is false", LogLevel.Debug)
                ' audioPAplayed limits the sound to once per outage and is cleared only when
                ' geminiAlive is true. An empty previousGeminiState means no earlier state, so the
                ' first start stays silent.
                If Not audioPAplayed And previousGeminiState <> "" Then
                    helper.playSound("audioPALost")             ' PA unplugged sound only if previous state was connected
                    audioPAplayed = True
                End If
                If previousGeminiState = "1" Then
                    drawGeminiConnIcons(False, "RECONNECTING", True)
                Else
                    drawGeminiConnIcons(False, "CONNECTING", True)
                End If

                appLogger.writeDebug("Main1: TimerGeminiReconnect: calling OpenConnection", LogLevel.Debug)
                Await Gemini.OpenConnection()                     ' Make gemini (re)connection
            Else
                audioPAplayed = False                       ' Gemini is online
                drawGeminiConnIcons(True, "CONNECTED", False)
                appLogger.writeDebug("Main1: TimerGeminiReconnect: geminiAlive = true, stop timer", LogLevel.Debug)
                TimerGeminiReconnect.Stop()                 ' Stop the timer as the connection is made
            End If

        Catch ex As Exception
            Main1.appLogger.writeDebug("Main1: TimerGeminiReconnect - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub


    Public Async Sub Click_pbGemConnected()
        Try
            drawGeminiConnIcons(False, "NOT CONNECTED", False)
            appLogger.writeDebug("Main: Gemini - user closed connection...stop TimerGeminiReconnect and TimerGeminiFlash", LogLevel.Debug)
            TimerGeminiReconnect.Stop()
            TimerGeminiFlash.Stop()
            switchGeminiButtons("offline", "", "")
            ' The flag is set before awaiting closeConnection, so it is already true while the
            ' close is in progress.
            Gemini.connectionClosedByUser = True        ' Distinguish between user closed connection and lost connection due to i.e. provider problem, pc doing updates etc.
            appLogger.writeDebug("Main: Gemini closing connection now", LogLevel.Debug)
            Await Gemini.closeConnection()              ' Close connection to Gemini
            If diagActive Then
                diag.LblPAConnected.Text = "not connected"
                diag.LblPAConnected.ForeColor = Color.Orange
                diag.geminiNotAlive()
            End If
        Catch ex As Exception
            Main1.appLogger.writeDebug("Main1: GemConnected click - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    Private Async Sub pbGemDisconnected_Click(sender As Object, e As EventArgs) Handles pbGemDisconnected.Click
        Try
            appLogger.writeDebug("Main: Gemini - user clicked connect", LogLevel.Debug)
            ' While the reconnect timer runs, this click cancels reconnecting instead of
            ' connecting.
            If TimerGeminiReconnect.Enabled Then    ' Only if timer is actually running, if not there is no need to close connection
                appLogger.writeDebug("Main: Gemini - reconnect timer running, we stop now", LogLevel.Debug)
                Gemini.connectionClosedByUser = True
                TimerGeminiReconnect.Stop()
                Await Gemini.closeConnection()      ' Close connection to Gemini as we stop reconnecting from now
                TimerGeminiReconnect.Stop()
                TimerGeminiFlash.Stop()
            Else
                ' This is set without running initLevelmeter, so writeTCP observes the level meter
                ' as soon as a manual connect starts.
                initLevelMeterFinished = True
                If previousGeminiState = "1" Then
                    drawGeminiConnIcons(False, "RECONNECTING", True)
                Else
                    drawGeminiConnIcons(False, "CONNECTING", True)
                End If
                ' This must run before connectionClosedByUser is reset below, because it reads the
                ' old value. It makes the next failed attempt skip the PA-lost sound.
                If Gemini.connectionClosedByUser Then audioPAplayed = True     ' If it is already connected and we start reconnect after the user closed the connection, user disables sound of PA unplugged
                appLogger.writeDebug("Main: Gemini - call OpenConnection()", LogLevel.Debug)
                Gemini.connectionClosedByUser = False                          ' User opens the connection again, reset the variable in case it was set
                Await Gemini.OpenConnection()                                  ' Open the connection
            End If
        Catch ex As Exception
            Main1.appLogger.writeDebug("Main1: GemDisConnected click - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub


    Private Async Sub lblTrip_Click(sender As Object, e As EventArgs) Handles lblTrip.Click
        Try
            Await Gemini.writeTCP("T", False, "T")  'Reset track (trip) to 0
            ' The label is hidden only when writeTCP completes. If it throws, the label stays
            ' visible.
            lblTrip.Visible = False
        Catch ex As Exception
            appLogger.writeDebug("Main1: lbTrip click - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    Public Async function initLevelmeter() as Task(Of Boolean)
        ' Function does not use return value. It is here to await a Task as talking to Gemini is also a Task and Await is not allowed within a Sub
        try
        Await Task.Delay(100)      ' Wait for graphs to be drawn
        ' Starting from width 0, this stops at 300 after 30 steps of about 16 ms, roughly half a
        ' second.
        While pbLevelmeter.Width <= 290         ' draw levelmeter
            Await Task.Delay(16)
            pbLevelmeter.Width += 10
        End While
        ' From 300 it takes 30 steps back down to 0.
        While pbLevelmeter.Width > 0
            Await Task.Delay(16)
            pbLevelmeter.Width -= 10
        End While
        initLevelMeterFinished = true   ' We use this in writeTCP to start observing levelmeter output
        return True ' Levelmeter drawn
        catch ex as exception
            appLogger.writeDebug("Main1: initLevelmeter async - EXCEPTION: " & ex.Message, LogLevel.Error)
            ' On failure initLevelMeterFinished is left unchanged, but callers still get True.
            Return true ' Even if something is wrong we do not want to hang the programm
        End try
        
    End Function


    Private Async Sub reconnectTCPIPCat()
        Try

            If previousTCPIPState = "1" Then   ' if the state was set to connected but we lost a connection we reconnect and try to startup
                Await tcpcat.main(True)
            Else
                Await tcpcat.main(False)        ' First try to startup
            End If
        Catch ex As Exception
            appLogger.writeDebug("Main1: reconnectTCPIPCat - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    Public Async Sub TimerTCPIPAlive_Tick(sender As Object, e As EventArgs) Handles TimerTCPIPAlive.Tick
        Try
            If debug And TCPIPTimerSeconds = 0 Then
                appLogger.writeDebug("Main1: TimerTCPIPAlive: started", LogLevel.Debug)
            End If

            TCPIPTimerSeconds += 1

            ' The first two ticks only count. From the third tick on, isAlive is checked on every
            ' tick, and the Mod 3 test only thins out the log.
            If TCPIPTimerSeconds > 2 Then
                If TCPIPTimerSeconds Mod 3 = 0 Then
                    appLogger.writeDebug("Main1: TimerTCPIPAlive: active. Ticks=" & TCPIPTimerSeconds, LogLevel.Debug)
                End If
                If Not Await tcpcat.isAlive() Then        ' This is done every 3 seconds if no connection and once at timer expiration
                    LblFreqFromRadio.ForeColor = Color.DarkOliveGreen
                    LblBandRadio.ForeColor = Color.DarkOliveGreen
                    LblMode.Visible = False
                    ' The radio-lost sound plays once per outage, and only after a connected state
                    ' ("1"). A successful check clears audioRadioplayed again.
                    If Not audioRadioplayed And previousTCPIPState = "1" Then
                        helper.playSound("audioRadioLost")
                        audioRadioplayed = True
                    End If
                    If diagActive Then
                        diag.lblRadio.Text = "not connected"
                        diag.lblRadio.ForeColor = Color.Orange
                    End If
                    TimerRadioConnFlash.Start()
                    appLogger.writeDebug("Main1: TimerTCPIPAlive: reconnectTCPIPCat", LogLevel.Debug)
                    ' This call is not awaited. The tick ends while the reconnect runs, and a
                    ' later tick calls it again if isAlive is still false.
                    reconnectTCPIPCat()
                Else
                    audioRadioplayed = False
                    TimerRadioConnFlash.Stop()    ' Stop the flashing of the led to show we have a connection with TCP/IP
                    drawTCPIPConnIcons(True, "CONNECTED", False)
                    LblFreqFromRadio.ForeColor = Color.LawnGreen
                    LblBandRadio.ForeColor = Color.LawnGreen
                    ' The listener starts only once while listenerActive is true, although this
                    ' branch runs on every alive tick.
                    If Not tcpcat.listenerActive Then
                        appLogger.writeDebug("Main1: TimerTCPIPAlive: startListener", LogLevel.Debug)
                        tcpcat.startListener()    ' start the TCP/IP listner for unsolicited updates incoming
                    End If
                    If diagActive Then
                        diag.lblRadio.Text = "connected"
                        diag.lblRadio.ForeColor = Color.Lime
                    End If
                End If
            End If

        Catch ex As Exception
            appLogger.writeDebug("Main1: TimerTCPIPAlive - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

End Class
