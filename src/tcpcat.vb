' Connects to a radio's CAT interface over TCP, keeps polling it for frequency, active VFO and
' mode, shows the results on Main1 and asks Main1 to switch bands when the radio's band changes.
' main reads the IP and port from the program settings and calls connect, which opens a fresh
' TcpClient with a 3 s limit. main then takes the stream, sends one ZZFA; and, after 2 s, runs
' tcpListenerActive, which loops until a write fails or an exception occurs. The listener sends
' one combined query through writeTCP on each pass and hands the reply text to the parse
' functions. tcpClient1, networkStream1, Main1.TCPIPCommState and Main1.TimerTCPIPAlive are shared
' by every path; each failure path in main starts the timer, and closeConnection stops it.
Imports System.Net.Sockets

Public Class tcpcat
    ''' <summary>
    ''' Set False by the listener when writeTCP reports "ERROR", just before the listener throws out
    ''' of its loop.
    ''' </summary>
    Public tcpipcatAlive As Boolean
    ''' <summary>
    ''' True while tcpListenerActive is running; reset to False on each way out of it.
    ''' </summary>
    Public listenerActive As Boolean
    ''' <summary>
    ''' Read only in the listener's Catch, where it chooses between a normal-stop message and a
    ''' crash message.
    ''' </summary>
    Public connectionClosedByUser As Boolean
    ''' <summary>
    ''' Replaced with a new client by connect on every attempt and set to Nothing by
    ''' closeConnection, so callers such as isAlive must allow for Nothing.
    ''' </summary>
    Public tcpClient1 As New TcpClient
    Private portStr As String
    ''' <summary>
    ''' Cached radio name; the listener only looks it up while this is empty, so it is fetched once
    ''' per instance.
    ''' </summary>
    Private radioname As String = ""
    Private port As Integer
    Private delay As Int16 = 0
    Private delayStr As String
    ''' <summary>
    ''' Obtained in main, or lazily in isAlive, and passed to every writeTCP call.
    ''' </summary>
    Public networkStream1 As NetworkStream
    Private returndata1 As String
    Private vfoStr As String = ""
    Private vfoDouble As Double
    Private band As String
    Private fName As String
    Private errStr As String
    Private IPStr As String = ""

    ''' <summary>
    ''' Win32 INI-file routines imported from kernel32 with ANSI string marshalling.
    ''' </summary>
    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Returns the mode text for the ZZMD answer in a reply, or "" when there is none. The
    ''' parameter has no type, so Split and Replace are late-bound calls. For example,
    ''' "ZZFA00014200000;ZZSW0;ZZSP0;ZZMD01;" leaves "01", which maps to "USB".
    ''' </summary>
    Private Function parseMode(Str)
        Dim modeA As String = ""
        Dim modeStr As String = ""

        Try
            If Str <> "" And InStr(Str, "ZZMD") > 0 Then
                If InStr(Str, ";") > 0 Then
                    ' When several pieces contain ZZMD, the last one wins. The empty piece after a
                    ' trailing ";" does not match.
                    For Each substring In Str.split(";")
                        If InStr(substring, "ZZMD") > 0 Then
                            modeStr = substring.replace("ZZMD", "")
                        End If
                    Next
                Else
                    modeStr = Str.replace("ZZMD", "")
                End If
            End If
            If modeStr <> "" Then
                Select Case modeStr
                    Case "00"
                        modeA = "LSB"
                    Case "01"
                        modeA = "USB"
                    Case "02"
                        modeA = "DSB"
                    ' Two codes share CW, and 07 and 09 share DIG. Codes not listed, or a code
                    ' with trailing text, give "".
                    Case "03", "04"
                        modeA = "CW"
                    Case "05"
                        modeA = "FM"
                    Case "06"
                        modeA = "AM"
                    Case "07", "09"
                        modeA = "DIG"
                    Case "08"
                        modeA = "SPEC"
                    Case "10"
                        modeA = "SAM"
                    Case "11"
                        modeA = "DRM"
                    Case Else
                        modeA = ""

                End Select
            End If
            Return modeA
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Starts from the caller's previous value, so a reply without a ZZSP answer keeps it. ZZSP0
    ''' clears it to "" and ZZSP1 sets it to "1"; the last matching piece wins. A reply with no ";"
    ''' is not examined and also returns oldSplit.
    ''' </summary>
    Private Function parseSplit(Str, oldSplit)
        Dim Split As String = oldSplit
        If Str <> "" Then
            If InStr(Str, ";") > 0 Then
                For Each substring In Str.split(";")
                    If InStr(substring, "ZZSP0") > 0 Then
                        Split = ""
                    ElseIf InStr(substring, "ZZSP1") > 0 Then
                        Split = "1"
                    End If
                Next
            End If
        End If

        Return Split
    End Function
    ''' <summary>
    ''' ZZSW0 means VFO A and ZZSW1 means VFO B. Any other reply returns oldVFO unchanged, so a poll
    ''' whose reply lacks the switch answer does not flip the VFO. For example,
    ''' "ZZFB00007100000;ZZSW1;" gives "B".
    ''' </summary>
    Private Function parseActiveVFO(Str, oldVFO)
        Dim activeVfo As String = oldVFO
        Try
            If Str <> "" Then
                If InStr(Str, ";") > 0 Then
                    For Each substring In Str.split(";")
                        If InStr(substring, "ZZSW0") > 0 Then
                            activeVfo = "A"
                        ElseIf InStr(substring, "ZZSW1") > 0 Then
                            activeVfo = "B"
                        End If
                    Next
                Else
                    If InStr(Str, "ZZSW0") > 0 Then
                        activeVfo = "A"
                    ElseIf InStr(Str, "ZZSW1") > 0 Then
                        activeVfo = "B"
                    End If
                End If
            End If
            Return activeVfo
        Catch ex As Exception
            Return activeVfo
        End Try

    End Function
    ''' <summary>
    ''' Returns the trimmed text after ZZZM, so "ZZZMMyRadio ;" gives "MyRadio". It returns "" for
    ''' empty input, for input without ZZZM, or on an exception.
    ''' </summary>
    Private Function parseRadioname(Str)
        Main1.appLogger.writeDebug("TCPIPCat: parseRadioname input=" & Str, LogLevel.Debug)
        Dim retval As String = ""
        If Str = "" Then
            Return ""
        End If
        Try
            If InStr(Str, ";") > 0 Then
                ' Unlike parseMode, the first matching piece is returned immediately.
                For Each substring In Str.split(";")
                    If InStr(substring, "ZZZM") > 0 Then
                        retval = substring.replace("ZZZM", "")
                        Main1.appLogger.writeDebug("TCPIPCat: parseRadioname output=" & retval, LogLevel.Debug)
                        Return retval.Trim
                    End If
                Next
            Else
                If InStr(Str, "ZZZM") > 0 Then
                    retval = Str.Replace("ZZZM", "")
                    Main1.appLogger.writeDebug("TCPIPCat: parseRadioname output=" & retval, LogLevel.Debug)

                    Return retval.Trim
                End If
            End If
        Catch ex As Exception
            Return ""
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' vfo is the letter "A" or "B". The result is the 11-digit frequency string in Hz, or "" when
    ''' the reply has no usable answer for that VFO.
    ''' </summary>
    Private Function parseFrequency(Str, vfo)
        Dim VFOStr As String = ""
        Dim freqStr As String = ""
        If Str = "" Then
            Return ""
        End If
        ' "ZZFA" also contains "FA", so the first test alone decides for both reply forms.
        If (InStr(Str, "F" & vfo) = 0) And (InStr(Str, "ZZF" & vfo) = 0) Then ' reject everything (informs only) besides frequency infos
            Return ""
        End If

        If InStr(Str, ";") > 0 Then
            For Each substring In Str.split(";")
                VFOStr = substring.replace("ZZ", "")
                If InStr(VFOStr, "F" & vfo) > 0 AndAlso VFOStr.Length >= 13 Then
                    ' Removing every "ZZ" first lets both "ZZFA..." and "FA..." replies match. The
                    ' two letters after that are skipped and the next 11 digits are the frequency
                    ' in Hz. For example, "ZZFA00014200000" becomes "FA00014200000", which yields
                    ' "00014200000". A matching piece shorter than 13 characters, such as a reply
                    ' read only in part, is passed over. If several pieces match, the last one
                    ' wins.
                    freqStr = VFOStr.Substring(2, 11)
                End If
            Next
        Else
            ' A reply without ";" follows the same rule as a single piece.
            VFOStr = Str.Replace("ZZ", "")
            If InStr(VFOStr, "F" & vfo) > 0 AndAlso VFOStr.Length >= 13 Then freqStr = VFOStr.Substring(2, 11)

        End If


        Return freqStr
    End Function
    ''' <summary>
    ''' Generic extractor. It returns parseLength characters that follow the position
    ''' parseStr.Length in the first ";" piece that contains parseStr. For example,
    ''' ("ZZFA00014200000;", "ZZFA", 11) gives "00014200000". Empty input and an empty parseStr both
    ''' give "", and so does a reply where nothing matches.
    ''' </summary>
    Private Function parseReturndata(ByVal returndata As String, ByVal parseStr As String, ByVal parseLength As Integer)
        If parseStr = "" Then
            Return ""
        End If
        If returndata = "" Or returndata Is Nothing Then
            Return ""
        End If
        ' NUL characters are removed before splitting so they cannot end up inside a returned
        ' value.
        returndata = returndata.Replace(Convert.ToChar(0), "")
        Dim len As Integer = parseStr.Length ' get position for parser
        Dim pieces() As String = returndata.Split(";") ' split returndata
        Dim retVal As String
        'loop through pieces
        For Each piece As String In pieces
            piece = piece.Replace(Chr(Keys.LineFeed), "") ' extract linefeed
            piece = piece.Replace(";", "") ' extract Semicolon
            If piece.IndexOf(parseStr) > -1 Then ' check if parseStr is found
                retVal = piece.Substring(len, parseLength) ' get value and return it
                Return retVal
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Tears down the link. TCPIPCommState is cleared first, so a listener that checks it sees the
    ''' disconnect. Errors while closing are swallowed, so the timer is stopped and the icons are
    ''' redrawn in every case.
    ''' </summary>
    Public Sub closeConnection()
        Try
            Main1.TCPIPCommState = False
            ' A client the radio has already dropped has no stream, but is still closed below.
            If tcpClient1.Connected Then tcpClient1.GetStream().Close()
            tcpClient1.Close()
            tcpClient1.Dispose()
            ' From here on, isAlive returns False until connect creates a new client.
            tcpClient1 = Nothing
        Catch ex As Exception
        End Try
        ' Stopping the alive timer here keeps it from running again after a deliberate close.
        If Main1.TimerTCPIPAlive.Enabled = True Then
            Main1.TimerTCPIPAlive.Stop()
        End If

        Main1.drawTCPIPConnIcons(False, "NOT CONNECTED", False)
    End Sub
    ''' <summary>
    ''' Probe used to check the link. It fails on a missing client or socket, on a disconnected
    ''' client, on a stream that cannot be fetched, or on a stream that cannot read. Otherwise it
    ''' sends ZZFA; and returns True.
    ''' </summary>
    Public Async Function isAlive() As Task(Of Boolean)
        If tcpClient1 Is Nothing Then
            Return False
        End If
        If tcpClient1.Client Is Nothing Then
            Return False
        End If
        If tcpClient1.Connected = False Then
            Return False

        Else
            If networkStream1 Is Nothing Then
                Try
                    networkStream1 = tcpClient1.GetStream()
                Catch ex As Exception
                    Return False
                End Try
            End If
            ' networkStream1 can be left over from an earlier connection, so CanRead is checked
            ' even when the stream was not fetched just now.
            If networkStream1.CanRead = False Then
                Return False
            End If
            Try
                ' read is False, so writeTCP returns without waiting for the radio's reply.
                Dim retval As String = Await writeTCP(tcpClient1, networkStream1, "ZZFA;", False)
            Catch ex As Exception
                Return False
            End Try
        End If
        Return True
    End Function
    ''' <summary>
    ''' Each call discards the previous client and builds a new one with 5 s send and receive
    ''' timeouts. It returns True only if ConnectAsync completes without error within 3 s.
    ''' </summary>
    Public Async Function connect(ipstr As String, port As Integer, reconnect As Boolean) As Task(Of Boolean)
        Dim connectResult As Boolean
        Dim myTask As System.Threading.Tasks.Task

        Main1.appLogger.writeDebug("TCPIPCat: connect", LogLevel.Debug)
        Main1.drawTCPIPConnIcons(False, "CONNECTING", True)
        Try

            tcpClient1 = New TcpClient()
            tcpClient1.SendTimeout = 5000
            tcpClient1.ReceiveTimeout = 5000
            myTask = tcpClient1.ConnectAsync(ipstr, port)
            Dim cancelTask As Threading.Tasks.Task
            cancelTask = Task.Delay(3000) 'wait 3s
            ' WhenAny finishes with whichever task ends first. If the 3 s delay wins, the client
            ' is closed and False is returned.
            If (Await Task.WhenAny(myTask, cancelTask) IsNot myTask) Then
                'Timeout occured!
                Debug.WriteLine("connect timeout!")
                tcpClient1.Close()
                Main1.appLogger.writeDebug("TCPIPCat: connect: timeout", LogLevel.Error)
                Return False
            End If
            ' Awaiting the finished task rethrows a connect failure, such as a refused connection
            ' or an unknown host, into the Catch, which closes the client and returns False.
            Await myTask
            Main1.appLogger.writeDebug("TCPIPCat: connect: connection successful", LogLevel.Info)
            connectResult = True

        Catch ex As Exception
            Main1.appLogger.writeDebug("TCPIPCat: EXCEPTION in connect - " & ex.Message, LogLevel.Error)
            tcpClient1.Close()
            connectResult = False
        End Try

        Return connectResult
    End Function
    ''' <summary>
    ''' Runs one connection attempt from stored settings. On success it awaits the listener, so the
    ''' returned task does not finish until the listener's loop ends.
    ''' </summary>
    Public Async Function main(reconnect As Boolean) As Task
        Dim ipstr, portstr As String
        Main1.appLogger.writeDebug("TCPIPCat: main", LogLevel.Debug)

        '****** DECLARE VARS ... *********
        ipstr = GetSetting("GeminiMultiControl", "TCPIPCat", "TCPIPCatIP", "")
        ' VB GetSetting reads the per-user program settings and returns "" when a key is absent.
        portstr = GetSetting("GeminiMultiControl", "TCPIPCat", "TCPIPCatPort", "")
        ' With no address this returns without starting TimerTCPIPAlive, so no later attempt is
        ' scheduled from here.
        If ipstr = "" Or portstr = "" Then
            MsgBox("Missing ip/port for TCPIP Cat. Please check settings!")
            Exit Function
        End If
        port = CType(portstr, Integer)
        Main1.appLogger.writeDebug("TCPIPCat: ip=" & ipstr & " port=" & portstr, LogLevel.Debug)

        ''' Connect to server using ipaddress and port number
        Main1.appLogger.writeDebug("TCPIPCat: calling connect. reconnect=" & reconnect, LogLevel.Debug)
        Dim connectResult As Boolean = Await connect(ipstr, port, reconnect)
        If connectResult Then
            Main1.appLogger.writeDebug("TCPIPCat: connect returned true", LogLevel.Info)
            Main1.TCPIPCommState = True
        Else
            Main1.appLogger.writeDebug("TCPIPCat: connect returned false", LogLevel.Error)
            Main1.TCPIPCommState = False
        End If
        ' On failure the alive timer is started, unless it is already running, and main returns.
        If Main1.TCPIPCommState = False Then
            If Main1.TimerTCPIPAlive.Enabled = False Then
                Main1.appLogger.writeDebug("TCPIPCat: TCPIPCommstate = false, start TimerTCPIPAlive", LogLevel.Debug)
                Main1.TimerTCPIPAlive.Start()
            End If
            Exit Function
        End If
        Main1.appLogger.writeDebug("TCPIPCat: getStream", LogLevel.Debug)
        Try
            networkStream1 = tcpClient1.GetStream()
        Catch ex As Exception
            Main1.drawTCPIPConnIcons(False, "CONNECTING", True)
            Main1.TCPIPCommState = False
            If Main1.TimerTCPIPAlive.Enabled = False Then
                Main1.appLogger.writeDebug("TCPIPCatEXCEPTION in main: " & ex.Message & ". Start TimerTCPIPAlive", LogLevel.Error)
                Main1.TimerTCPIPAlive.Start()
            End If
            Exit Function
        End Try

        ' Both directions are needed, because every poll writes a query and then reads its answer.
        If networkStream1.CanWrite And networkStream1.CanRead Then
            Main1.appLogger.writeDebug("TCPIPCat: stream can read and write", LogLevel.Info)
            Main1.drawTCPIPConnIcons(True, "CONNECTED", False)
            Main1.TCPIPCommState = True
            main1.LblFreqFromRadio.ForeColor = Color.LawnGreen
            main1.LblBandRadio.ForeColor = Color.LawnGreen
            ' previousTCPIPState is only set to "1" while it is still empty; an existing value is
            ' kept.
            If main1.previousTCPIPState = "" Then main1.previousTCPIPState = "1"
            If Main1.TimerTCPIPAlive.Enabled = False Then
                Main1.appLogger.writeDebug("TCPIPCat: start TimerTCPIPAlive", LogLevel.Debug)
                Main1.TimerTCPIPAlive.Start()
            End If
            Main1.appLogger.writeDebug("TCPIPCat: write ZZFA;", LogLevel.Debug)
            ' First query; its reply is kept in returndata1 and is not parsed here.
            returndata1 = Await writeTCP(tcpClient1, networkStream1, "ZZFA;", True)
            ' start threat for tcpipcat-supportlistener
            Main1.appLogger.writeDebug("TCPIPCat: start active listener in 2s", LogLevel.Debug)
            ' The 2 s pause comes before the polling loop starts.
            Await Task.Delay(2000)
            Await tcpListenerActive()
        Else
            If Not networkStream1.CanRead Then
                Main1.appLogger.writeDebug("TCPIPCat: stream cannot read. close tcpclient and start TimerTCPIPAlive", LogLevel.Error)
                tcpClient1.Close()
                Main1.drawTCPIPConnIcons(False, "CONNECTING", True)
                Main1.TCPIPCommState = False
                If Main1.TimerTCPIPAlive.Enabled = False Then
                    Main1.TimerTCPIPAlive.Start()
                End If
            ElseIf Not networkStream1.CanWrite Then
                Main1.appLogger.writeDebug("TCPIPCat: stream cannot write. close tcpclient and start TimerTCPIPAlive", LogLevel.Error)
                tcpClient1.Close()
                Main1.drawTCPIPConnIcons(False, "CONNECTING", True)
                Main1.TCPIPCommState = False
                If Main1.TimerTCPIPAlive.Enabled = False Then
                    Main1.TimerTCPIPAlive.Start()
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Async Sub, so callers cannot await it. It waits 100 ms and then runs the listener. The
    ''' listener catches its own exceptions.
    ''' </summary>
    Public Async Sub startListener()
        Dim t As System.Threading.Tasks.Task
        t = Task.Delay(100)
        Await t
        t = tcpListenerActive()
        Await t
    End Sub

    ''' <summary>
    ''' Polling loop. It needs TCPIPCommState True, tcpClient1 connected and networkStream1 set, as
    ''' main arranges. It runs until writeTCP returns "ERROR" or anything throws.
    ''' </summary>
    Private Async Function tcpListenerActive() As Task
        Main1.appLogger.writeDebug("TCPIPCat: active listener started", LogLevel.Debug)
        Dim activeVFO As String

        listenerActive = True

        If Main1.TCPIPCommState = False Then
            Main1.appLogger.writeDebug("TCPIPCat: active listener. tcpipcommstate=false. exit listener", LogLevel.Error)
            listenerActive = False
            Exit Function
        End If
        ' Start on A. Each pass then updates this from the ZZSW answer, and the next query asks
        ' for ZZFB instead of ZZFA when B is active.
        activeVFO = "A" ' set default to vfoA on all radios
        Dim msg As String = ""
        Try
            Dim myTask As System.Threading.Tasks.Task
            ' Declared once outside the polling loop and starting at 0. This allows at most 6
            ' ZZZM; requests over the whole run of the listener.
            Dim counter As Int16
            Dim resultStr As String

            If tcpClient1.Connected Then
                Dim receiveBuffer As New ArraySegment(Of Byte)(New Byte(1023) {})
                Do
                    ' The 20 ms await between polls sets the polling rate.
                    myTask = Task.Delay(20)
                    Await myTask
                    resultStr = ""
                    ' get radioname
                    If radioname = "" Then
                        ' A name saved in settings takes priority over asking the radio.
                        radioname = GetSetting("GeminiMultiControl", "TCPIPCat", "TCPIPCatRadio", "")
                        If radioname = "" Then
                            ' send "read" command to get it from the cat interface
                            Do While radioname = "" And counter < 6
                                counter += 1
                                resultStr = Await writeTCP(tcpClient1, networkStream1, "ZZZM;", True)
                                Dim retVal As Object = parseRadioname(resultStr)
                                If retVal <> "" Then
                                    radioname = retVal
                                End If
                            Loop
                            ' Only the last ZZZM; reply is checked for a failed write.
                            If resultStr = "ERROR" Then
                                tcpipcatAlive = False
                                Throw New System.Exception("Error writeTCP")
                            End If
                            If radioname = "" Then
                                Main1.appLogger.writeDebug("TCPIPCat: active listener. unable to read radioname from cat. radioname in settings is empty. using default", LogLevel.Debug)
                                ' Fallback name used when neither the settings nor the radio
                                ' supply one.
                                radioname = "TCPIP Cat"
                                Main1.LblRadioname.Text = radioname
                                Main1.LblRadioInterface.Text = Main1.commType & " " & radioname
                            Else
                                Main1.appLogger.writeDebug("TCPIPCat: active listener. using radioname from cat", LogLevel.Debug)
                                Main1.LblRadioname.Text = radioname
                                Main1.LblRadioInterface.Text = Main1.commType & " " & radioname
                            End If
                        Else
                            Main1.appLogger.writeDebug("TCPIPCat: active listener. using radioname from setup", LogLevel.Debug)
                            Main1.LblRadioname.Text = radioname
                            Main1.LblRadioInterface.Text = Main1.commType & " " & radioname
                        End If
                    End If
                    networkStream1.Flush()
                    'receive data from server into buffer
                    Dim writeResult As String = Await writeTCP(tcpClient1, networkStream1, "ZZF" & activeVFO _
                             & ";ZZSW;ZZSP;ZZMD;", True)
                    resultStr = writeResult
                    ' Throwing turns a failed write into the normal exit path through the Catch
                    ' below.
                    If resultStr = "ERROR" Then
                        tcpipcatAlive = False
                        Throw New System.Exception("Error writeTCP")
                    End If

                    vfoStr = parseFrequency(resultStr, activeVFO)
                    If vfoStr <> "" Then
                        If Double.TryParse(vfoStr, vfoDouble) Then
                            ' Hz to kHz. "00014200000" parses to 14200000, which is 14200 kHz, and
                            ' displays as "14,200.00" under a culture that groups digits with
                            ' commas.
                            vfoStr = String.Format("{0:0,000.00}", vfoDouble / 1000)
                            Main1.LblFreqFromRadio.Text = vfoStr
                            band = helper.getBand(vfoDouble / 1000)
                            Main1.LblBandRadio.Text = band
                            ' check if Band has changed and initiate band switch
                            If band <> Main1.GeminiBand Then
                                If Main1.freqBandOverride <> vfoDouble / 1000 Then
                                    Main1.appLogger.writeDebug("TCPIPCat: TCPIPCat-band (" & band & ") <> Gemini-Band (" & Main1.GeminiBand & "). Initiate band-switch", LogLevel.Debug)

                                    Main1.switchBand(band)
                                End If
                            End If

                        End If
                    End If

                    Dim modeStr As String
                    ' lblMode
                    modeStr = parseMode(resultStr)
                    ' An empty mode result leaves the label showing its last value.
                    If modeStr <> "" Then
                        If Not Main1.LblMode.Visible Then Main1.LblMode.Visible = True
                        Main1.LblMode.Text = modeStr
                    End If

                    ' get active vfo
                    activeVFO = parseActiveVFO(resultStr, activeVFO)
                    ' LblSplit follows the active VFO: it is shown whenever the last ZZSW answer
                    ' selected B.
                    If Not activeVFO = "A" Then
                        Main1.LblSplit.Visible = True
                    Else
                        Main1.LblSplit.Visible = False
                    End If
                Loop
            End If
        Catch ex As Exception
            ' Every exception ends the listener; only the log text differs between a user close
            ' and other causes.
            If connectionClosedByUser Then
                Main1.appLogger.writeDebug("TCPIPCat: active listener stopped. Connection closed by user", LogLevel.Debug)
            Else
                Main1.appLogger.writeDebug("TCPIPCat: Active listener crashed. EXCEPTION " & ex.Message, LogLevel.Error)
                Main1.appLogger.writeDebug("TCPIPCat: TimerTCPIPAlive takes over", LogLevel.Debug)
            End If
            listenerActive = False
        End Try
    End Function

    ''' <summary>
    ''' Reads whatever bytes the radio has sent unprompted every 100 ms, without sending queries. It
    ''' parses the active VFO, the frequency and the band from those bytes, and runs while the
    ''' stream can read.
    ''' </summary>
    Private Async Function tcpListenerPassiveOBSOLETE() As Task
        Dim activeVFO As String
        activeVFO = "A" ' set default to vfoA on all radios
        listenerActive = True
        If Main1.TCPIPCommState = False Then
            listenerActive = False
            Exit Function
        End If

        ' get radioname
        radioname = GetSetting("GeminiMultiControl", "TCPIPCat", "TCPIPCatRadio", "")
        Main1.LblRadioname.Text = radioname
        Main1.LblRadioInterface.Text &= " " & radioname
        Dim myTask As System.Threading.Tasks.Task
        Do While networkStream1.CanRead
            myTask = Task.Delay(100)
            Await myTask

            Dim receiveBuffer As New ArraySegment(Of Byte)(New Byte(1023) {})
            Dim bytes As Int16

            ' read stream buffer
            Do
                Dim str As String = ""
                bytes = tcpClient1.Available
                ' VB array bounds are inclusive, so this array has bytes + 1 elements; only the
                ' first bytes are filled and decoded.
                Dim bytecontent(bytes) As Byte

                If bytes > 0 Then
                    networkStream1.Read(bytecontent, 0, bytes)
                    ' Translate byte array into chars
                    str = System.Text.Encoding.ASCII.GetString(bytecontent, 0, bytes)
                    activeVFO = parseActiveVFO(str, activeVFO)
                    vfoStr = parseFrequency(str, activeVFO)
                    ''' shift freq by factor 1000 to get khz
                    vfoStr = String.Format("{0:0,000.00}", CType(vfoStr, Double) / 1000)
                    ' get band
                    band = helper.getBand(CType(vfoStr, Double))
                    Main1.LblBandRadio.Text = band
                    If band <> Main1.GeminiBand And band <> "" Then
                        Main1.appLogger.writeDebug("TCPIPCat: TCPIPCat-band (" & band & ") <> Gemini-Band (" & Main1.GeminiBand & "). Initiate band-switch", LogLevel.Debug)
                        Main1.switchBand(band)
                    End If
                End If
                Main1.LblFreqFromRadio.Text = vfoStr
            Loop While bytes > 0
        Loop

    End Function

    ''' <summary>
    ''' Sends catStr as ASCII. With read True it waits 5 ms and returns only the bytes already
    ''' received, or "" if none have arrived. It returns "" when read is False, and "ERROR" when the
    ''' stream cannot read or write or any exception occurs. The listener treats "ERROR" as a lost
    ''' link.
    ''' </summary>
    Public Async Function writeTCP(TcpClient As TcpClient, NetworkStream As NetworkStream, catStr As String, read As Boolean) As Task(Of String)
        Try
            If Not NetworkStream.CanWrite Or Not NetworkStream.CanRead Then
                Main1.appLogger.writeDebug("TCPIPCat: writeTCP '" & catStr & "'. stream cannot read or write", LogLevel.Error)
                Return "ERROR"
            End If

            Dim sendBuffer As Byte() = System.Text.Encoding.ASCII.GetBytes(catStr)
            Await NetworkStream.WriteAsync(sendBuffer, 0, sendBuffer.Length)
            ' Wait 5ms to give command-reply a chance to land in receive-buffer
            If read Then
                Dim myTask As System.Threading.Tasks.Task
                myTask = Task.Delay(5)
                Await myTask
                ' Available counts bytes received but not yet read. Part of an answer that arrives
                ' after the 5 ms stays buffered and comes back with a later call's reply, which is
                ' why the parsers scan every ";" piece.
                Dim length As Integer = TcpClient.Available
                If length = 0 Then
                    Return ""
                End If
                Dim buffer(length - 1) As Byte
                Await NetworkStream.ReadAsync(buffer, 0, length)
                Return System.Text.Encoding.ASCII.GetString(buffer, 0, length)
            Else
                Return ""
            End If

        Catch ex As Exception
            Main1.appLogger.writeDebug("TCPIPCat: writeTCP '" & catStr & "'. EXCEPTION " & ex.Message, LogLevel.Error)
            Return "ERROR"
        End Try

    End Function
End Class
