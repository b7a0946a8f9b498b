' Keeps one TCP session to the amplifier. It reads timing values from the registry settings,
' connects with a time limit, logs on, and then polls the device in a loop. Each reading is pushed
' onto the main form, the mini forms and the diag form, and onto a UDP JSON sender when that is
' enabled. initTimouts must run before connect, because connect and the listener use its timeout
' and interval fields. login must reach GetStream before writeTCP is used, because networkStream
' is only set there. geminiAlive is the shared stop signal, and many failure paths hand recovery
' to Main1.TimerGeminiReconnect, most of them only when connectionClosedByUser is false.
Imports System.Diagnostics
Imports System.Text
Imports System.Threading
Imports System.Net.Sockets
Imports System.Globalization
Imports System.IO
Public Class GeminiCore
    ''' <summary>
    ''' Set from outside when the user closes the link. connect, OpenConnection and the listener
    ''' check it, and when it is set they neither go on connecting nor start the reconnect timer, so
    ''' a manual close stays closed.
    ''' </summary>
    Public connectionClosedByUser As Boolean
    ''' <summary>
    ''' Custom antenna names are read once, when the instance is created. connect turns them into
    ''' antAName to antCName, so a changed setting only shows after the next connect.
    ''' </summary>
    Public antANameSetting As String = GetSetting("GeminiMultiControl", "Amplifier", "GeminiAntA", "")
    Public antBNameSetting As String = GetSetting("GeminiMultiControl", "Amplifier", "GeminiAntB", "")
    Public antCNameSetting As String = GetSetting("GeminiMultiControl", "Amplifier", "GeminiAntC", "")
    Public NeedsRestart As Boolean = False
    ''' <summary>
    ''' Display labels built in connect. With no stored name the label is the letter alone;
    ''' otherwise it is the name followed by the letter in parentheses, e.g. setting "Yagi" for A
    ''' gives "Yagi (A)".
    ''' </summary>
    Public antAName As String
    Public antBName As String
    Public antCName As String
    ''' <summary>
    ''' The listener compares this with the exact text "True". Any other value, including an empty
    ''' one, turns off the last-peak label switching.
    ''' </summary>
    Public showLastPeak As String = GetSetting("GeminiMultiControl", "General", "ShowLastPeak", "")
    Public tcpClient As TcpClient      'Get the IP/Port and Create a TCP Client
    ''' <summary>
    ''' Taken from tcpClient in login and reused by every writeTCP call, so writeTCP depends on a
    ''' login that got as far as GetStream.
    ''' </summary>
    Public networkStream As NetworkStream
    ''' <summary>
    ''' Shared run flag. It is set true just before login and cleared by writeTCP on any failure, by
    ''' closeConnection and by the listener's error paths; the listener checks it on each pass and
    ''' exits when it is false.
    ''' </summary>
    Public geminiAlive As Boolean = False
    Public client As TcpClient
    Public connectTimer As System.Threading.Timer
    Private errStr As String
    Private IPStr As String
    Private PortStr As String
    Private portnr As Integer
    Private fName As String    'use if needed for a File Reading or Writing Functions
    ''' <summary>
    ''' Holds the last raw reply from writeTCP. It is shared by readFirmware and the listener.
    ''' </summary>
    Private returndata As String = ""
    Private isreconnecting As Boolean
    ''' <summary>
    ''' Poll pause and TCP timeouts, all in milliseconds. initTimouts fills them, and they stay 0
    ''' until it has run.
    ''' </summary>
    Public updateIntervall As Integer
    Public gemTCPconnectTO As Integer
    Public gemTCPreadTO As Integer
    Public gemTCPreadDelay As Integer
    Public gemTCPsendTO As Integer
    Public ReconnectAttempts As Integer
    ''' <summary>
    ''' Reset at the start of every connect attempt, together with socketexception and
    ''' TimeoutObject. socketexception receives any exception caught in connect.
    ''' </summary>
    Public IsConnectionSuccessful As Boolean = False
    Public socketexception As Exception
    Public TimeoutObject As New ManualResetEvent(False)
    'init Timouts-----------------------------------------
    Public Sub initTimouts()
        ' Each timing value comes from the registry. An empty setting takes its default, and a
        ' stored one is raised to a floor: interval at least 50, connect 500, read 1000, send 500.
        ' The read delay is clamped to 50..500, e.g. a stored 800 becomes 500 and 20 becomes 50.
        Try
            Dim connect_timeout As String = GetSetting("GeminiMultiControl", "Gemini-TCP", "TCPconnectTimeout", "")
            Dim read_timeout As String = GetSetting("GeminiMultiControl", "Gemini-TCP", "TCPreadTimeout", "")
            Dim send_timeout As String = GetSetting("GeminiMultiControl", "Gemini-TCP", "TCPsendTimeout", "")
            Dim read_delay As String = GetSetting("GeminiMultiControl", "Gemini-TCP", "TCPreadDelay", "")
            Dim updIntv As String = GetSetting("GeminiMultiControl", "Gemini-TCP", "UpdateIntervall", "")
            If updIntv = "" Then
                updateIntervall = 100
                Main1.appLogger.writeDebug("Gemini: connect: initTimeouts: No value 'UpdateIntervall' from settings, using default (100 ms)", LogLevel.Debug)
            Else
                ' CInt throws on non-numeric text. The catch then only logs, and every value after
                ' the failing one keeps its previous content, which is 0 on a first run.
                updateIntervall = CInt(updIntv)
                If updateIntervall < 50 Then updateIntervall = 50
            End If
            If connect_timeout = "" Then
                gemTCPconnectTO = 500
                Main1.appLogger.writeDebug("Gemini: connect: initTimeouts: No value 'ConnectTimeout' from settings, using default (500 ms)", LogLevel.Debug)
            Else
                gemTCPconnectTO = CInt(connect_timeout)
                If gemTCPconnectTO < 500 Then gemTCPconnectTO = 500
            End If
            If read_timeout = "" Then
                gemTCPreadTO = 1000
                Main1.appLogger.writeDebug("Gemini: connect: initTimeouts: No value 'ReadTimeout' from settings, using default (500 ms)", LogLevel.Debug)
            Else
                gemTCPreadTO = CInt(read_timeout)
                If gemTCPreadTO < 1000 Then gemTCPreadTO = 1000
            End If
            If send_timeout = "" Then
                gemTCPsendTO = 500
                Main1.appLogger.writeDebug("Gemini: connect: initTimeouts: No value 'SendTimeout' from settings, using default (500 ms)", LogLevel.Debug)
            Else
                gemTCPsendTO = CInt(send_timeout)
                If gemTCPsendTO < 500 Then gemTCPsendTO = 500
            End If
            If read_delay = "" Then
                gemTCPreadDelay = 100
                Main1.appLogger.writeDebug("Gemini: connect-initTimeouts. No value 'ReadDelay' from settings, using default (100 ms)", LogLevel.Debug)
            Else
                ' Min caps the value at 500 and Max lifts it to 50, so e.g. 300 passes unchanged.
                gemTCPreadDelay = Math.Max(50, Math.Min(500, CInt(read_delay)))
            End If
        Catch ex As Exception
            Main1.appLogger.writeDebug("Gemini: initTimouts - EXCEPTION", LogLevel.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Re-entrancy guard for connect. It stays true for the whole time connect awaits StartListen,
    ''' so further connect calls are skipped while the listener runs.
    ''' </summary>
    Private isConnecting As Boolean = False
#Region "reader"
    ''' <summary>
    ''' Closes the stream and the client and drops the reference, swallowing every error, so it can
    ''' run on a half-open or already failed client. Afterwards writeTCP sees Nothing and returns
    ''' ERROR.
    ''' </summary>
    Private Sub SafeCloseTcpClient()
        Try
            If tcpClient IsNot Nothing Then
                ' The stream is only requested from a connected client, because GetStream on an
                ' unconnected TcpClient throws.
                If tcpClient.Connected Then
                    Try
                        tcpClient.GetStream().Close()
                    Catch
                        ' ignorieren
                    End Try
                End If
                tcpClient.Close()
                tcpClient = Nothing
            End If
        Catch
            ' Fehler beim Schließen ignorieren
        End Try
    End Sub
#End Region
#Region "connect + logon"
    ''' <summary>
    ''' Opens the TCP link with a time limit, logs on, replays recent buffered external commands and
    ''' then awaits the listener, so the returned task only completes when polling stops. A timeout,
    ''' a refused connect or a failed logon ends the attempt and leaves recovery to
    ''' TimerGeminiReconnect.
    ''' </summary>
    Public Async Function connect(ip As String, port As Integer, timeoutMSec As Integer) As Task
        If isConnecting Then
            Main1.appLogger.writeDebug("Gemini: connect: already connecting, skipping", LogLevel.Debug)
            Exit Function
        End If
        Main1.appLogger.writeDebug("Gemini: connect: connecting now", LogLevel.Debug)
        isConnecting = True
        Try
            ' The labels are rebuilt on every attempt, from the settings read when the instance
            ' was created.
            If antANameSetting = "" Then antAName = "A" Else antAName = antANameSetting + " (A)"
            If antBNameSetting = "" Then antBName = "B" Else antBName = antBNameSetting + " (B)"
            If antCNameSetting = "" Then antCName = "C" Else antCName = antCNameSetting + " (C)"
            Main1.appLogger.writeDebug("Gemini: connect: antenna names read & set in GUI", LogLevel.Debug)
            If connectionClosedByUser = True Then
                Main1.appLogger.writeDebug("Gemini: connect: connection closed by User...exiting", LogLevel.Debug)
                ' A user close also stops the reconnect timer here, so it stops firing.
                Main1.drawGeminiConnIcons(False, "NOT CONNECTED", False)
                If Main1.TimerGeminiReconnect.Enabled = True Then Main1.TimerGeminiReconnect.Stop()
                Exit Function
            End If
            ' fortfahren mit normalem Verbindungsaufbau...
            Main1.appLogger.writeDebug("Gemini: connect: connection NOT closed by User...continue", LogLevel.Debug)
            Main1.appLogger.writeDebug("Gemini: connect: creating & connecting tcpclient", LogLevel.Debug)
            socketexception = Nothing
            IsConnectionSuccessful = False
            ' Each attempt gets a fresh client. The send and read timeouts from initTimouts apply
            ' to blocking send and receive on it.
            TimeoutObject.Reset()
            tcpClient = New TcpClient()
            tcpClient.SendTimeout = gemTCPsendTO
            tcpClient.ReceiveTimeout = gemTCPreadTO
            ' Races the connect against a delay of timeoutMSec. WhenAny returns whichever task
            ' ends first and does not cancel the other one.
            Dim connectTask = tcpClient.ConnectAsync(ip, port)
            Dim timeoutTask = Task.Delay(timeoutMSec)
            Dim completedTask = Await Task.WhenAny(connectTask, timeoutTask)
            ' A refused or failed connect ends the attempt the same way as the timeout.
            If completedTask Is timeoutTask OrElse Not tcpClient.Connected Then
                Main1.appLogger.writeDebug("Gemini: connect: TIMEOUT or not connected", LogLevel.Error)
                SafeCloseTcpClient()
                If Not connectTask.IsCompleted Then Main1.appLogger.writeDebug("Gemini: connect: connectTask still running after timeout – will ignore", LogLevel.Debug)
                ' Waits another timeoutMSec before starting the reconnect timer. A failed attempt
                ' therefore takes about twice the timeout, e.g. about 1000 ms with the 500 ms
                ' default.
                Await Task.Delay(timeoutMSec)
                If Not Main1.TimerGeminiReconnect.Enabled And connectionClosedByUser = False Then Main1.TimerGeminiReconnect.Start()
                Main1.appLogger.writeDebug("Gemini: connect: Timeout. Starting TimerGeminiReconnect and exit.", LogLevel.Error)
                Exit Function
            End If
            ' IsConnectionSuccessful is only informational here; login decides success.
            If tcpClient.Connected Then
                IsConnectionSuccessful = True
                Main1.appLogger.writeDebug("Gemini: connect: tcpclient connected", LogLevel.Info)
            End If
            geminiAlive = True        '2025-06-12 set to true, so "login" can send/receory data
            ' Reset as soon as the TCP link is up, before the logon result is known.
            ReconnectAttempts = 0
            ' login writes on the raw stream itself and sets networkStream, which writeTCP and the
            ' listener then rely on.
            Dim retVal = Await login()
            If retVal = False Then
                geminiAlive = False
                Main1.appLogger.writeDebug("Gemini: connect: login failed", LogLevel.Error)
                ' closeConnection also clears tcpClient and draws the icons as not connected
                ' before the timer is started.
                Await closeConnection()           'close might not be neccessary, but maybe some UDPsend is running in background
                If Not Main1.TimerGeminiReconnect.Enabled Then Main1.TimerGeminiReconnect.Start()
                Exit Function
            End If
            Main1.appLogger.writeDebug("Gemini: connect: login OK", LogLevel.Info)
            ' The radio's band that arrived before the log-on.
            If Main1.RadioBand <> "" Then Main1.switchBand(Main1.RadioBand)
            'clear buffer & cancel any not executed tasks
            If Main1.extCmdBuffer <> "" Then
                ' Commands that arrived while disconnected are replayed only if they were buffered
                ' at most 30 seconds ago. For example, one buffered 12 s ago runs, while one 45 s
                ' old is dropped. In both cases the buffer and its time are cleared.
                Try
                    Dim diffTime As TimeSpan = Now.Subtract(Main1.extCmdBufferTime)
                    If diffTime.TotalSeconds <= 30 Then
                        ' The buffer is copied and cleared before processArguments runs, so the
                        ' command is not replayed on a later connect even if processing throws.
                        Dim sav_extCmdBuffer As String = Main1.extCmdBuffer
                        Main1.extCmdBuffer = ""
                        Main1.extCmdBufferTime = New DateTime
                        Main1.processArguments(sav_extCmdBuffer)
                    Else
                        Main1.extCmdBuffer = ""
                        Main1.extCmdBufferTime = New DateTime
                    End If
                Catch ex As Exception
                    Main1.appLogger.writeDebug("Gemini: EXCEPTION processing external args: " + ex.Message, LogLevel.Error)
                End Try
            End If
            Main1.appLogger.writeDebug("Gemini: connect: login OK - start Listener", LogLevel.Debug)
            Main1.drawGeminiConnIcons(True, "CONNECTED", False)
            ' An empty previous state becomes "1" here. That later makes the listener's error
            ' paths draw RECONNECTING instead of CONNECTING.
            If Main1.previousGeminiState = "" Then Main1.previousGeminiState = "1"
            ' Awaiting here keeps connect, and with it isConnecting, alive until the listener
            ' ends.
            Await StartListen()
        Catch ex As Exception
            ' Any exception in the sequence is only logged and the client closed; this path does
            ' not start the reconnect timer itself.
            socketexception = ex
            Main1.appLogger.writeDebug("Gemini: connect: EXCEPTION: " + ex.Message, LogLevel.Error)
            SafeCloseTcpClient()
        Finally
            isConnecting = False
        End Try
    End Function
    ''' <summary>
    ''' login in the Gemini-TCP and get the firmware version
    ''' </summary>
    Public Async Function login() As Task(Of Boolean)
        ' Logs on by writing the fixed password line, then does a single read. The logon counts as
        ' accepted only if the reply contains the expected banner text, and the version between
        ' the first two '@' characters goes to Main1.firmware.
        Dim readBytes As Int32 = 0
        Main1.appLogger.writeDebug("Gemini:login start & sending password", LogLevel.Debug)
        Dim writeBytes = Encoding.ASCII.GetBytes("1234" + vbLf)   'Translate the passed message into ASCII and store it as a Byte array.
        Dim max_write_try As Integer = 3
        Dim try_counter As Integer = 0
        ' Up to three write attempts, with a one-second pause between them. A successful write
        ' leaves the loop before the counter is raised, so try_counter reaches 3 only when all
        ' three attempts failed.
        Do While try_counter < max_write_try
            Try
                ' The stream obtained here is kept in the field for writeTCP.
                networkStream = tcpClient.GetStream()
                If networkStream.CanWrite Then
                    Main1.appLogger.writeDebug("Gemini:login: networkStream can write (try " + (try_counter + 1).ToString + ")", LogLevel.Debug)
                    Await networkStream.WriteAsync(writeBytes, 0, writeBytes.Length)
                    Exit Do
                Else
                    Main1.appLogger.writeDebug("Gemini:login: networkStream cannot write (try " + (try_counter + 1).ToString + ")", LogLevel.Error)
                End If
            Catch ex As Exception
                Main1.appLogger.writeDebug("Gemini: login WriteAsync EXCEPTION (try " + (try_counter + 1).ToString + "): " + ex.Message, LogLevel.Error)
            End Try
            try_counter += 1
            If try_counter < max_write_try Then Await Task.Delay(1000)
        Loop
        If try_counter >= max_write_try Then
            Main1.appLogger.writeDebug("Gemini: login - max write retries reached. Login not successful.", LogLevel.Error)
            Return False
        End If
        ' redim our buffer to the length of the Byte array 
        ' to recieve the final "\n"
        ReDim writeBytes(256)
        ' The send buffer is reused as a 257-byte receive buffer, since ReDim sets the upper bound
        ' to 256. Only what this one read returns is examined.
        Try
            ' The read delay gives the device time to answer. ReadAsync still waits for data if
            ' none has arrived yet.
            Await Task.Delay(gemTCPreadDelay)
            readBytes = Await networkStream.ReadAsync(writeBytes, 0, writeBytes.Length) 'Do an asynchronous read from the network stream
            Dim returnStr As String = Encoding.ASCII.GetString(writeBytes, 0, readBytes)  'Get the returned data back as a string
            Main1.appLogger.writeDebug("Gemini: login: received data: " + returnStr, LogLevel.Info)

            ' Extract firmware from login response
            If returnStr.Contains("DxShop Gemini") Then
                ' Extract just the firmware version part
                Dim startPos As Integer = returnStr.IndexOf("@"c)
                ' For a reply "...@X@..." startPos is the first '@' and firmwarePart becomes "X".
                ' With no '@' startPos is -1, the second search starts at 0 and finds nothing, and
                ' the check below skips extraction; with a single '@' endPos is -1, with the same
                ' result.
                Dim endPos As Integer = returnStr.IndexOf("@"c, startPos + 1)
                If startPos >= 0 AndAlso endPos > startPos Then
                    Dim firmwarePart As String = returnStr.Substring(startPos + 1, endPos - startPos - 1)
                    ' firmwarePart should now contain just the version number
                    Main1.firmware = firmwarePart
                    Main1.appLogger.writeDebug("Gemini: login: extracted firmware: " + firmwarePart, LogLevel.Debug)
                End If
                ' A banner without a parsable version still counts as a successful logon.
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Main1.appLogger.writeDebug("Gemini: login: exception on read stream: " + ex.Message, LogLevel.Error)
            Return False
        End Try
    End Function
#End Region
#Region "other functions"
    ''' <summary>
    ''' Read Firmware Version of Gemini PA
    ''' </summary>
    ''' <remarks></remarks>
    Public Async Function readFirmware() As Task
        ' Queries the device with "Z" and keeps the last '@'-separated field that starts with
        ' "Version", e.g. "...@Version 1.2@..." gives "Version 1.2". With no such field, or a
        ' reply of 10 characters or fewer such as "ERROR", Main1.firmware becomes "unknown".
        Main1.appLogger.writeDebug("Gemini: readFirmware...", LogLevel.Debug)
        Try
            ' The call goes through Main1.Gemini rather than Me, so it uses the instance the main
            ' form holds.
            returndata = Await Main1.Gemini.writeTCP("Z", True, "Z")
            Main1.appLogger.writeDebug("Gemini: readFirmware: raw returndata = [" + returndata + "]", LogLevel.Debug)
            Dim firmware As String = "unknown"
            Dim field As String
            If returndata.Length > 10 AndAlso InStr(returndata, "@Version") > 0 Then
                Dim rr() As String = returndata.Split("@"c)
                For Each field In rr
                    If (field.Length >= 7 And Left(field, 7) = "Version") Then firmware = field
                Next
            End If
            Main1.firmware = firmware
            Main1.appLogger.writeDebug("Gemini: readFirmware: " + firmware, LogLevel.Info)
        Catch ex As Exception
            Main1.appLogger.writeDebug("Gemini: readFirmware: " + ex.Message, LogLevel.Error)
        End Try
    End Function

    ''' <summary>
    ''' OpenConnection: connects to Gemini-TCP
    ''' </summary>
    ''' <remarks></remarks>
    Public Async Function OpenConnection() As Task
        ' Reads address and port from the settings on every call and hands them to connect with
        ' the configured connect timeout. A user close, or a missing address or port, ends the
        ' call before any network activity.
        Try
            ' These locals shadow the class fields of the same names, so those fields are not
            ' updated here; portnr is.
            Dim IPStr, PortStr As String
            Main1.appLogger.writeDebug("Gemini: openConnection", LogLevel.Debug)
            If connectionClosedByUser = True Then
                Main1.appLogger.writeDebug("Gemini: openConnection: connection closed by user...exiting", LogLevel.Debug)
                If Main1.TimerGeminiFlash.Enabled = True Then Main1.TimerGeminiFlash.Stop()
                Main1.drawGeminiConnIcons(False, "NOT CONNECTED", False)
                Exit Function
            Else
                Main1.appLogger.writeDebug("Gemini: openConnection: connection NOT closed by user...continue", LogLevel.Debug)
                IPStr = GetSetting("GeminiMultiControl", "Amplifier", "GeminiAddress", "")
                PortStr = GetSetting("GeminiMultiControl", "Amplifier", "GeminiPort", "")
                Main1.appLogger.writeDebug("Gemini: openConnection: ip=" + IPStr + " port=" + PortStr, LogLevel.Debug)
                If IPStr = "" OrElse PortStr = "" Then
                    ' Missing settings only show the message box; no reconnect timer is started
                    ' from here.
                    MsgBox("Please check IP-Address and port for Gemini in Setup!")
                    Exit Function
                End If
                ' A non-numeric port throws, which the catch below logs, and connect is not called.
                portnr = CInt(PortStr)
                Main1.appLogger.writeDebug("Gemini: openConnection: call connect()", LogLevel.Debug)
                Await connect(IPStr, portnr, gemTCPconnectTO)
            End If
        Catch ex As Exception
            Main1.appLogger.writeDebug("Gemini: OpenConnection - EXCEPTION: " + ex.Message, LogLevel.Error)
        End Try
    End Function
    ''' <summary>
    ''' Starts the Listener "S" to get parameters from Gemini
    ''' </summary>
    Public Async Function StartListen() As Task
        ' Polls the device every updateIntervall ms while the client is connected. Each pass sends
        ' "S", parses the status into GeminiInterface.gem and updates labels, meters and peaks,
        ' then sends "P" to get the power setting. The peak and previous-value locals live for the
        ' whole loop, so they carry over between passes.
        Try
            Dim statusOld, bandOld, pwrOld, AntennaOld As String
            Dim powerPeak, powerlevel As Double
            Dim statusNew, Antenna As String
            Dim swrpeak, refpowerdouble, refpowerpeakdouble, tempdouble As Double
            ' Empty previous values mark the first pass, so the change logging and the last-peak
            ' handling skip that pass.
            statusOld = ""
            AntennaOld = ""
            bandOld = ""
            pwrOld = ""
            Dim tempPT As Integer
            Dim swr As Double
            Dim current, currentpeak, strTemp, PWR, powerLevelReply As String
            Main1.appLogger.writeDebug("Gemini: Listener started", LogLevel.Info)
            ' With the en-US culture, CDbl and CStr below use '.' as the decimal separator
            ' whatever the system locale is.
            System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-us")
            ' Besides Connected turning false, the loop ends through the geminiAlive check and the
            ' ERROR replies below. Each pass first sleeps updateIntervall ms.
            Do While tcpClient.Connected
                Await Task.Delay(updateIntervall)
                If geminiAlive = False Then
                    If connectionClosedByUser = True Then
                        Main1.appLogger.writeDebug("Gemini: Listener: geminiAlive is false, exit Listener", LogLevel.Debug)
                    Else
                        Main1.appLogger.writeDebug("Gemini: Listener: geminiAlive is false, exit Listener. start TimerGeminiReconnect", LogLevel.Debug)
                        If Main1.TimerGeminiReconnect.Enabled = False And connectionClosedByUser = False Then Main1.TimerGeminiReconnect.Start()
                    End If
                    Exit Function                                       'exit
                End If
                ' writeTCP waits up to 500 ms per attempt and resends up to 20 times, so a silent
                ' device can hold this pass for about ten seconds before ERROR arrives.
                returndata = Await writeTCP("S", True, "S")
                If returndata = "ERROR" OrElse returndata = "" Then                   'Problem with Gemini
                    Main1.appLogger.writeDebug("Gemini: Listener: bad returndata for 'S'. exit listener. starting TimerGeminiReconnect", LogLevel.Error)
                    Main1.lbGemini.Text = "no data from listener"
                    geminiAlive = False                       'stop toggeling this bit
                    ' The icon is redrawn only when the user did not close the link. A
                    ' previousGeminiState of "1" selects RECONNECTING, and anything else selects
                    ' CONNECTING.
                    If connectionClosedByUser = False Then
                        If Main1.previousGeminiState = "1" Then Main1.drawGeminiConnIcons(False, "RECONNECTING", True) Else Main1.drawGeminiConnIcons(False, "CONNECTING", True)
                    End If
                    If Main1.TimerGeminiReconnect.Enabled = False And connectionClosedByUser = False Then
                        Main1.TimerGeminiReconnect.Start()
                    End If
                    Exit Function
                End If
                ' Parsing runs on a thread-pool thread; the fields it fills in GeminiInterface.gem
                ' are read after the await.
                Await Task.Run(Function() GeminiInterface.parseReturndata(returndata, "S"))
                'state
                statusNew = GeminiInterface.gem.state
                Main1.currentStateAmp = statusNew
                Main1.lblGeminiState.Text = statusNew
                Main1.GeminiState = statusNew
                ' Trip
                Dim newTrip As String = GeminiInterface.gem.trip
                ' The trip overlay is shown whenever the reported trip is neither empty nor "none"
                ' in any letter case; this loop never hides it.
                If newTrip <> "" And LCase(newTrip) <> "none" Then
                    Main1.lblTrip.Text = "Trip: " + newTrip + vbLf + "Click to clear trip"
                    Main1.lblTrip.Width = Main1.Width
                    Main1.lblTrip.Height = Main1.Height
                    Main1.lblTrip.Visible = True
                    Main1.lblTrip.BringToFront()
                    mini.lblTrip.Text = "Trip: " + newTrip + vbLf + "Click to clear trip"
                    mini.lblTrip.Width = mini.Width
                    mini.lblTrip.Height = mini.Height
                    mini.lblTrip.Visible = True
                    mini.lblTrip.BringToFront()
                    If Main1.mini100Enabled = True Then
                        mini100.LblTrip.Text = "Trip: " + newTrip + vbLf + "Click to clear trip"
                        mini100.LblTrip.Visible = True
                        mini100.LblTrip.BringToFront()
                    End If
                End If
                If statusNew = "Transmit" Then
                    Main1.lblGeminiState.ForeColor = Color.Tomato
                End If
                ' Last-peak handling runs only on a real state change after the first pass. A
                ' switch to "Transmit" shows the live peak-hold label and resets powerPeak to 0
                ' and swrpeak to 1. A change from Transmit to Receive shows the held peak.
                If statusNew <> statusOld And statusOld <> "" Then      'only appear on change Rx->TX, not if program restarted
                    Main1.appLogger.writeDebug("Gemini (READ): Status is: " + statusNew, LogLevel.Debug)
                    If Me.showLastPeak = "True" Then
                        If statusNew = "Transmit" Then
                            Main1.LblPeakHold.Visible = True
                            Main1.LblTXPeak.Visible = False
                            If mini.Visible = True Then
                                mini.LbllPeakHold.Visible = True
                                mini.LblTXPeak.Visible = False
                                mini.pnLevelPeak.Visible = False
                            End If
                            If mini100.Visible = True Then
                                mini100.LblPeakHold.Visible = True
                                mini100.LblTXPeak.Visible = False
                                mini100.pnLevelPeak.Visible = False
                            End If
                            'reset peak to 0 if switched to TX
                            powerPeak = 0
                            swrpeak = 1
                        End If
                        If statusNew = "Receive" And statusOld = "Transmit" Then
                            Main1.LblTXPeak.Text = "Last peak:" + vbLf + CStr(powerPeak) + " W"
                            Main1.LblTXPeak.Visible = True
                            Main1.LblPeakHold.Visible = False
                            If mini.Visible = True Then
                                mini.LblTXPeak.Text = "Pk: " + CStr(powerPeak) + " W"
                                mini.LblTXPeak.Visible = True
                                mini.LbllPeakHold.Visible = False
                                mini.pnLevelPeak.Visible = True
                                ' The peak bar width is the background width scaled by
                                ' powerPeak/1250. For example, a 250-pixel background and a 600 W
                                ' peak give 0.2 × 600 = 120 pixels.
                                Dim relPEAK As Double = mini.pnLevelBackgrund.Width / 1250
                                mini.pnLevelPeak.Width = relPEAK * powerPeak
                            End If
                            If mini100.Visible = True Then
                                mini100.LblTXPeak.Text = "Pk: " + CStr(powerPeak) + " W"
                                mini100.LblTXPeak.Visible = True
                                mini100.LblPeakHold.Visible = False
                                mini100.pnLevelPeak.Visible = True
                                Dim relPEAK As Double = mini100.pnLevelBackground.Width / 1250
                                mini100.pnLevelPeak.Width = relPEAK * powerPeak
                            End If
                        End If
                    End If
                End If
                statusOld = statusNew
                Main1.lblBandGemini.Text = GeminiInterface.gem.band
                Main1.GeminiBand = GeminiInterface.gem.band
                If bandOld <> GeminiInterface.gem.band AndAlso bandOld <> "" Then
                    Main1.appLogger.writeDebug("Gemini (READ): Band is: " + GeminiInterface.gem.band, LogLevel.Debug)
                End If
                bandOld = GeminiInterface.gem.band
                'power, swr, temp--------------------------------------------------------------------------
                PWR = GeminiInterface.gem.powerpeak
                ' Power is the peak reading with its 'W' removed, scaled by pwrfactor percent
                ' unless pwrfactor is 0 or 100. For example, "800W" with pwrfactor 90 gives
                ' round(800 × 90 / 100) = 720.
                If Main1.pwrfactor = 0 Or Main1.pwrfactor = 100 Then
                    powerlevel = CDbl(PWR.Replace("W", ""))
                Else
                    powerlevel = Math.Round(CDbl(PWR.Replace("W", "")) * Main1.pwrfactor / 100, 0)
                End If
                GeminiInterface.gem.powerdouble = powerlevel
                Main1.powerlevel = powerlevel
                ' powerPeak only rises between switches to transmit. The live value is written to
                ' the peak-hold label on every pass.
                If powerlevel > powerPeak Then powerPeak = powerlevel
                Main1.LblPeakHold.Text = CStr(powerlevel) + " W"
                GeminiInterface.gem.powerpeakdouble = powerPeak
                If Main1.InitLevelMeterFinished = True Then helper.drawLevelMeter(powerlevel)
                ' The SWR needle is drawn only for a non-zero reading; a zero reading puts the
                ' indicator at a fixed position.
                If GeminiInterface.gem.vswr > 0 Then helper.drawSWRMeter(GeminiInterface.gem.vswr) Else Main1.pbSWRindicator.Left = 136

                swr = GeminiInterface.gem.vswr
                ' A zero VSWR is stored as 1 in gem.swr while vswr itself stays 0. swrpeak starts
                ' at 0 until the first switch to transmit sets it to 1.
                If swr = 0 Then GeminiInterface.gem.swr = 1 Else GeminiInterface.gem.swr = swr
                If swr > swrpeak Then swrpeak = swr
                GeminiInterface.gem.swrpeak = swrpeak
                ' Reflected power is forced to 0 when either forward power or VSWR is 0, so
                ' getReflectedPower is only called with both values non-zero.
                If powerlevel = 0 Or GeminiInterface.gem.vswr = 0 Then
                    GeminiInterface.gem.refpowerdouble = 0
                Else
                    refpowerdouble = helper.getReflectedPower(powerlevel, GeminiInterface.gem.vswr)
                    GeminiInterface.gem.refpowerdouble = refpowerdouble
                End If
                If GeminiInterface.gem.powerpeakdouble = 0 Or GeminiInterface.gem.vswr = 0 Then
                    GeminiInterface.gem.refpowerpeakdouble = 0
                Else
                    refpowerpeakdouble = helper.getReflectedPower(GeminiInterface.gem.powerpeakdouble, GeminiInterface.gem.vswr)
                    GeminiInterface.gem.refpowerpeakdouble = refpowerpeakdouble
                End If
                'temp
                strTemp = GeminiInterface.gem.temp
                ' The temperature text must be numeric, because CInt and CDbl throw otherwise and
                ' the catch below then ends the listener. CInt rounds, so 41.6 becomes 42 for the
                ' peak comparison.
                tempPT = CInt(strTemp)           'temp in Celsius
                tempdouble = CDbl(strTemp)
                GeminiInterface.gem.tempdouble = tempdouble
                ' GeminiPeakTemp lives on Main1 and only increases, so it survives reconnects. The
                ' label is refreshed only when the value rises.
                If tempPT > Main1.GeminiPeakTemp Then
                    Main1.GeminiPeakTemp = tempPT
                    If Main1.useFahrenheit = True Then
                        Main1.LblPeakTemp.Text = "(Peak: " + CStr(helper.CelsiusToFahrenheit(Main1.GeminiPeakTemp)) + "°" + ")"
                    Else
                        Main1.LblPeakTemp.Text = "(Peak: " + CStr(Main1.GeminiPeakTemp) + "°" + ")"
                    End If
                End If                              'print peak temp as well
                If Main1.useFahrenheit = True Then
                    Main1.LblTemp.Text = GeminiInterface.gem.Tempfahrenheit.ToString("F1") + "°" + " F"
                Else
                    Main1.LblTemp.Text = GeminiInterface.gem.tempdouble.ToString("F1") + "°" + " C"
                End If
                'SWR 0.0, clear reflected power (display PA is in Standby)
                If GeminiInterface.gem.vswr = 0 Then
                    ' The custom format "1.0" has no integer digit placeholder, so a zero reading
                    ' shows as "1.0", matching the 1 stored in gem.swr.
                    Main1.LblSWR.Text = GeminiInterface.gem.vswr.ToString("1.0")
                Else
                    Main1.LblSWR.Text = GeminiInterface.gem.vswr.ToString("0.0")
                End If
                'Antenna----------------------------------------------------------------------------
                Antenna = GeminiInterface.gem.antenna
                Main1.GeminiAntenna = Antenna
                ' A letter other than A, B or C leaves the antenna label and antennalabel as they
                ' were on the previous pass.
                Select Case Antenna
                    Case "A"
                        Main1.lblAntenna.Text = Me.antAName
                        GeminiInterface.gem.antennalabel = Me.antAName
                    Case "B"
                        Main1.lblAntenna.Text = Me.antBName
                        GeminiInterface.gem.antennalabel = Me.antBName
                    Case "C"
                        Main1.lblAntenna.Text = Me.antCName
                        GeminiInterface.gem.antennalabel = Me.antCName
                End Select
                If Main1.mini100Enabled = True Then mini100.LblAnt.Text = "Ant: " + Antenna
                If AntennaOld <> Antenna Then
                    If AntennaOld <> "" Then
                        Main1.appLogger.writeDebug("Gemini (READ): Ant port is: " + Antenna, LogLevel.Debug)
                    End If
                    AntennaOld = Antenna
                End If
                '---------------------------------------------------------------------------------------------
                current = GeminiInterface.gem.current
                Main1.lblCurrent.Text = current
                currentpeak = GeminiInterface.gem.currentpeak
                Main1.lblCurrentPeak.Text = currentpeak
                ' The power setting needs a second request, with the same ERROR handling as for
                ' "S".
                returndata = Await writeTCP("P", True, "P")
                PWR = ""
                If returndata = "ERROR" OrElse returndata = "" Then                   'Problem with Gemini
                    Main1.appLogger.writeDebug("Gemini: Listener: bad returndata for 'P'. exit listener. Starting TimerGeminiReconnect", LogLevel.Error)
                    Main1.lbGemini.Text = "no data from listener"
                    geminiAlive = False                       'stop toggeling this bit
                    If connectionClosedByUser = False Then
                        If Main1.previousGeminiState = "1" Then Main1.drawGeminiConnIcons(False, "RECONNECTING", True) Else Main1.drawGeminiConnIcons(False, "CONNECTING", True)
                    End If
                    If Main1.TimerGeminiReconnect.Enabled = False And connectionClosedByUser = False Then
                        Main1.TimerGeminiReconnect.Start()
                    End If
                    Exit Function
                End If
                'This shows the PWR index as L/M/H, but does NOT show Watts
                If returndata.IndexOf("P" & vbLf) > -1 Then
                    ' The second line of the reply is the setting, e.g. "P\nPH\n" gives "PH" and
                    ' PWR "H". Any other answer leaves PWR empty, which skips switchGeminiButtons
                    ' below.
                    powerLevelReply = returndata.Split(vbLf)(1)
                    Select Case powerLevelReply
                        Case "PH"
                            PWR = "H"
                            Main1.lblPower.Text = "HIGH"
                            GeminiInterface.gem.powersetting = "HIGH"
                        Case "PM"
                            PWR = "M"
                            Main1.lblPower.Text = "MEDIUM"
                            GeminiInterface.gem.powersetting = "MEDIUM"
                        Case "PL"
                            PWR = "L"
                            Main1.lblPower.Text = "LOW"
                            GeminiInterface.gem.powersetting = "LOW"
                    End Select
                    If pwrOld <> PWR Then
                        If pwrOld <> "" Then
                            Main1.appLogger.writeDebug("Gemini (READ): PWR state is: " + GeminiInterface.gem.powersetting, LogLevel.Debug)
                        End If
                        pwrOld = PWR
                    End If
                End If
                'showing details on form 'diag'
                If Main1.diagActive = True Then
                    ' The raw gem fields are mirrored to the diag form only while it is active.
                    diag.LblGemState.Text = GeminiInterface.gem.state
                    If geminiAlive = True Then
                        diag.LblPAConnected.Text = "connected"
                        diag.LblPAConnected.ForeColor = Color.Lime
                    Else
                        diag.LblPAConnected.Text = "not connected"
                        diag.LblPAConnected.ForeColor = Color.Orange
                    End If
                    diag.LblGemAntenna.Text = GeminiInterface.gem.antenna
                    diag.LblGemBand.Text = GeminiInterface.gem.band
                    diag.LblGemCurrent.Text = GeminiInterface.gem.current
                    diag.LblGemCurrentPeak.Text = GeminiInterface.gem.currentpeak
                    diag.LblGemPowerSetting.Text = GeminiInterface.gem.powersetting
                    diag.LblGemPTT.Text = GeminiInterface.gem.ptt
                    diag.LblGemPWR.Text = GeminiInterface.gem.power
                    diag.LblGemPWRPeak.Text = GeminiInterface.gem.powerpeak
                    diag.LblGemSWR.Text = CStr(GeminiInterface.gem.vswr)
                    diag.LblGemTemp.Text = GeminiInterface.gem.temp
                    diag.LblGemTrip.Text = GeminiInterface.gem.trip
                End If
                ' Buttons are switched only when a valid power setting arrived in this pass, since
                ' the call needs state, antenna and power together.
                If PWR <> "" Then Main1.switchGeminiButtons(statusNew, Antenna, PWR) 'Set (Slow-Fast)
                If Main1.UDPSendActive = True Then                        'check if udp is activated
                    Try
                        ' A failure in building or sending the JSON turns UDP sending off instead
                        ' of ending the listener.
                        UDPSend.sendTxt(getJSON.getJSONObj(GeminiInterface.gem))
                    Catch ex As Exception
                        Main1.appLogger.writeDebug("Gemini: StartListen getJson/sendJson EXCEPTION msg=" + ex.Message, LogLevel.Error)
                        Main1.UDPSendActive = False
                    End Try
                End If
            Loop
        Catch ex As Exception
            ' Any exception in a pass, including a conversion error in a reading, ends the
            ' listener with the same icon and reconnect handling as a bad reply.
            Main1.appLogger.writeDebug("Gemini: StartListen - EXCEPTION msg=" + ex.Message, LogLevel.Error)
            Main1.appLogger.writeDebug("Gemini: StartListen: Exception. starting TimerGeminiReconnect", LogLevel.Info)
            geminiAlive = False
            If connectionClosedByUser = False Then
                If Main1.previousGeminiState = "1" Then Main1.drawGeminiConnIcons(False, "RECONNECTING", True) Else Main1.drawGeminiConnIcons(False, "CONNECTING", True)
            End If
            If Main1.TimerGeminiReconnect.Enabled = False And connectionClosedByUser = False Then Main1.TimerGeminiReconnect.Start()
            Exit Function
        End Try
    End Function
#End Region
#Region "write/close/receive"
    ''' <summary>
    ''' Tears the link down step by step, each step in its own Try so one failure does not skip the
    ''' later ones, then drops the reference and draws the disconnected icons. geminiAlive is
    ''' cleared first, so the listener and writeTCP stop at their next check.
    ''' </summary>
    Public Async Function closeConnection() As Task
        Main1.appLogger.writeDebug("Gemini: closeConnection, set geminiAlive to false", LogLevel.Debug)
        geminiAlive = False                       ' stop subs to read+write
        Try
            If tcpClient?.Client IsNot Nothing Then
                ' Disconnect(False) shuts the socket down without keeping it for reuse.
                tcpClient.Client.Disconnect(False)
                Main1.appLogger.writeDebug("Gemini: closeConnection. tcpClient.Client disconnected", LogLevel.Debug)
            End If
        Catch ex As Exception
            Main1.appLogger.writeDebug("Gemini: EXCEPTION in closeConnection() TCPClient.client.disconnect: " + ex.Message, LogLevel.Error)
        End Try
        Try
            If tcpClient?.Client IsNot Nothing Then
                tcpClient.Client.Close()
                Main1.appLogger.writeDebug("Gemini: closeConnection. tcpClient.Client closed", LogLevel.Debug)
            End If
        Catch ex As Exception
            Main1.appLogger.writeDebug("Gemini: EXCEPTION in closeConnection() TCPClient.client.close: " + ex.Message, LogLevel.Error)
        End Try
        Try
            If tcpClient IsNot Nothing AndAlso tcpClient.Connected Then
                tcpClient.GetStream().Close()
                Main1.appLogger.writeDebug("Gemini: closeConnection. tcpClient.GetStream closed", LogLevel.Debug)
            End If
        Catch ex As Exception
            Main1.appLogger.writeDebug("Gemini: EXCEPTION in closeConnection() GetStream.Close: " + ex.Message, LogLevel.Error)
        End Try
        Try
            tcpClient?.Close()
            Main1.appLogger.writeDebug("Gemini: closeConnection. tcpClient closed", LogLevel.Debug)
        Catch ex As Exception
            Main1.appLogger.writeDebug("Gemini: EXCEPTION in closeConnection() tcpClient.close: " + ex.Message, LogLevel.Error)
        End Try
        Try
            tcpClient?.Dispose()
            Main1.appLogger.writeDebug("Gemini: closeConnection. tcpClient disposed", LogLevel.Debug)
        Catch ex As Exception
            Main1.appLogger.writeDebug("Gemini: EXCEPTION in closeConnection() TCPClient.Dispose: " + ex.Message, LogLevel.Error)
        End Try
        ' While tcpClient is Nothing, writeTCP returns ERROR at once until connect creates a new
        ' client.
        tcpClient = Nothing
        Main1.appLogger.writeDebug("Gemini: closeConnection: closed", LogLevel.Info)
        Main1.drawGeminiConnIcons(False, "NOT CONNECTED", False)
        Await Task.Delay(50)
    End Function
    ''' <summary>
    'write data to TCP Stream (Gemini-PA), read TCP Stream
    ''' </summary>
    ''' <param name="catStr">pass a string into the function</param>
    ''' <returns>this function returns a string from TCP</returns>
    Public Async Function writeTCP(catStr As String, Optional read As Boolean = False, Optional readSuffix As String = "") As Task(Of String)
        ' Sends one command line. When read is True it polls up to 500 ms for a reply and resends
        ' the command if none is accepted. It returns the raw reply, "" when no read was asked
        ' for, or "ERROR" with geminiAlive cleared on any failure.
        If tcpClient Is Nothing Then
            geminiAlive = False
            Main1.appLogger.writeDebug("Gemini: writeTCP: set geminiAlive to false, tcpClient nothing", LogLevel.Error)
            Return "ERROR"
        End If
        If tcpClient.Client Is Nothing Then
            geminiAlive = False
            Main1.appLogger.writeDebug("Gemini: writeTCP: set geminiAlive to false, tcpClient.client nothing", LogLevel.Error)
            Return "ERROR"
        End If
        If tcpClient.Client.Connected = False Then
            geminiAlive = False
            Return "ERROR"
        End If

        If networkStream.CanWrite = False Or networkStream.CanRead = False Then
            Main1.appLogger.writeDebug("Gemini: writeTCP: set geminiAlive to false, networkStream cannot read or write", LogLevel.Error)
            geminiAlive = False
            Return "ERROR"
        End If
        ' Every command ends with LF, e.g. "S" is sent as "S\n".
        catStr += vbLf
        Dim writeBytes = System.Text.Encoding.ASCII.GetBytes(catStr)
        ' Counts resends after a read window has expired. Writes happen for counts 0 to 20, so at
        ' most 21 writes and about 10.5 s pass before ERROR.
        Dim retryCount As Int16 = 0
        Try
            Do While True
                ' The current count is shown on the main form on every attempt.
                Main1.lblWriteRetries.Text = CStr(retryCount)
                If retryCount > 20 Then
                    Main1.appLogger.writeDebug("Gemini: writeTCP: set geminiAlive to false, 20 retries reached. catStr=" + catStr, LogLevel.Error)
                    geminiAlive = False
                    Return "ERROR"
                End If
                Await networkStream.WriteAsync(writeBytes, 0, writeBytes.Length)
                If read = True Then
                    Dim s As New Stopwatch
                    s.Start()

                    Dim sb As New StringBuilder
                    Do
                        ' Only bytes that are already available are read, so this read has data
                        ' waiting; the 5 ms delay below paces the polling.
                        If tcpClient.Available > 0 Then
                            Dim known As Integer = tcpClient.Available
                            Dim buffer(known - 1) As Byte
                            Await networkStream.ReadAsync(buffer, 0, known)
                            sb.Append(Encoding.ASCII.GetString(buffer, 0, known))
                            ' A reply is accepted only once it holds both its lines (the letter
                            ' and the answer, each ending in LF) and starts with the expected
                            ' letter. Example: "S" needs a reply beginning with "S".
                            If sb.ToString().Split(CChar(vbLf)).Length < 3 Then
                                ' Continue Do jumps to the loop condition and skips the delay. The
                                ' partial text stays in sb so the next chunk is appended to it.
                                Continue Do
                            End If
                            ' readSuffix must be non-empty when read is True; an empty one throws
                            ' here and the catch returns ERROR. A reply with a different first
                            ' character keeps this attempt waiting until its 500 ms run out.
                            If sb(0) <> readSuffix(0) Then
                                Continue Do
                            End If

                            Return sb.ToString

                        End If
                        Await Task.Delay(5)
                    Loop While s.ElapsedMilliseconds < 500
                Else
                    ' Write-only calls return right after the write, with no reply check.
                    Return ""
                End If
                ' A 500 ms window without an accepted reply leads to a resend, and sb starts empty
                ' again for the new attempt.
                retryCount += 1
            Loop

        Catch ex As Exception
            ' Any exception while writing or reading, for example on a closed stream, is handled
            ' as a lost link: icons, geminiAlive and the reconnect timer are updated here.
            Main1.appLogger.writeDebug("Gemini: writeTCP (catStr=" + catStr + "): cannot write to stream. " + ex.Message, LogLevel.Error)
            Main1.appLogger.writeDebug("Gemini: writeTCP (catStr=" + catStr + "): starting reconnect timer", LogLevel.Debug)
            Main1.drawGeminiConnIcons(False, "NOT CONNECTED", False)
            geminiAlive = False
            If Main1.TimerGeminiReconnect.Enabled = False And connectionClosedByUser = False Then Main1.TimerGeminiReconnect.Start()
            errStr = "cannot write to networkstream"
            Return "ERROR"
        End Try
    End Function
#End Region
End Class
