Imports System.Drawing
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports GeminiTCI

''' <summary>
''' This class is in the same collection as the others, so it never runs in parallel with them
''' against the shared program.
''' </summary>
<Collection("app")>
Public Class UdpTests
    Implements IDisposable

    Private ReadOnly amp As New StandIn("gemini")
    ''' <summary>
    ''' Each test instance gets one port: the program listens on it for reports, and in the output
    ''' tests it sends to it.
    ''' </summary>
    Private ReadOnly port As Integer = StandIn.FreePort()

    Public Sub Dispose() Implements IDisposable.Dispose
        amp.Dispose()
    End Sub

    Private Shared Function Xml(radioNr As String, txFreq As String, mode As String) As String
        ' TXFreq counts tens of hertz, as the tests read it: 707400 is shown as 7074 with two
        ' decimals, on band 7MHz.
        Return "<?xml version=""1.0"" encoding=""utf-8""?><RadioInfo><StationName>DXLog</StationName><RadioNr>" & radioNr &
               "</RadioNr><TXFreq>" & txFreq & "</TXFreq><Mode>" & mode & "</Mode></RadioInfo>"
    End Function

    ''' <summary>
    ''' Sends a logger's station report to the program's UDP port, as a logger broadcasts it.
    ''' </summary>
    Private Sub Report(radioNr As String, txFreq As String, Optional mode As String = "USB")
        ' The XML is sent as ASCII bytes from a fresh client to the loopback address.
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(Xml(radioNr, txFreq, mode))
        Using c As New UdpClient()
            c.Send(bytes, bytes.Length, "127.0.0.1", port)
        End Using
    End Sub

    Private Sub Listen(ParamArray extra As String())
        ReInit({"Radio", "Type", "UDP", "UDP", "UDPIP", "127.0.0.1", "UDP", "UDPPort", CStr(port), "UDP", "UDPRadioNr", "1",
                "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", CStr(amp.Port)}.Concat(extra).ToArray())
        ' Waits for the UDP client to exist and for the amplifier to be alive on 14MHz, so any
        ' later band lines come from the reports.
        Assert.True(WaitFor(Function() M.RUDPClient IsNot Nothing AndAlso M.Gemini.geminiAlive AndAlso M.lblBandGemini.Text = "14MHz"), "not listening")
    End Sub

    <Fact>
    Public Sub ReportsOfTheChosenRadioShowAndSwitchTheBand()
        Listen()
        ' The radio 2 report must be skipped because UDPRadioNr is 1, which is why no B21MHz ever
        ' reaches the amplifier.
        Report("2", "2107400")
        Report("1", "707400", "CW")
        Assert.True(amp.WaitLine("B7MHz"))
        Assert.True(WaitFor(Function() M.LblFreqFromRadio.Text = String.Format("{0:0,000.00}", 7074) AndAlso M.LblBandRadio.Text = "7MHz" AndAlso
                                M.LblMode.Text = "CW" AndAlso M.LblConnState.Text = "LISTENING"))
        Assert.DoesNotContain("B21MHz", amp.Received())
    End Sub

    <Fact>
    Public Sub TheLinkIsLostAfterTwelveSecondsWithoutReportsAndBackWithTheNext()
        Listen()
        Report("1", "1407400")
        Assert.True(WaitFor(Function() M.UDPCommState AndAlso M.LblConnState.Text = "LISTENING" AndAlso M.pbRadioConnected.Visible))
        ' With no report after the first, the link drops within 25 s: the frequency turns
        ' DarkOliveGreen and the disconnected icon shows.
        Assert.True(WaitFor(Function() Not M.UDPCommState AndAlso M.pbRadioDisconnected.Visible AndAlso M.LblFreqFromRadio.ForeColor = Color.DarkOliveGreen, 25))
        Report("1", "1407400")
        Assert.True(WaitFor(Function() M.UDPCommState AndAlso M.LblConnState.Text = "LISTENING" AndAlso M.LblBandRadio.Text = "14MHz", 10))
    End Sub

    <Fact>
    Public Sub AnotherRadioNumberInTheComboIsFollowedAndReInitBindsThePortAgain()
        Listen()
        Assert.True(Run(Function() M.cbSelectUDPRadio.Visible AndAlso CStr(M.cbSelectUDPRadio.SelectedItem) = "1"))
        Dim shown = Function(freq As Double, band As String) WaitFor(Function() M.LblFreqFromRadio.Text = String.Format("{0:0,000.00}", freq) AndAlso M.LblBandRadio.Text = band)
        Report("1", "2107400")
        Assert.True(amp.WaitLine("B21MHz"))
        Assert.True(shown(21074, "21MHz"))
        ' After Re-Init and after a pick in the combo, a report as the last one is shown again.
        [Do](Sub() M.ToolStripMenuItemReInit.PerformClick())
        ' Both the UDP client and the amplifier must be back before the next report, because
        ' Re-Init binds the port anew.
        Assert.True(WaitFor(Function() M.RUDPClient IsNot Nothing AndAlso M.Gemini.geminiAlive AndAlso M.lblBandGemini.Text = "21MHz" AndAlso M.LblBandRadio.Text = "n/a"))
        Report("1", "2107400")
        Assert.True(shown(21074, "21MHz"))
        [Do](Sub() M.cbSelectUDPRadio.SelectedItem = "2")
        ' Choosing radio 2 resets the band to n/a until a report for radio 2 arrives.
        Assert.True(Run(Function() M.LblBandRadio.Text = "n/a"))
        Report("2", "2107400")
        Assert.True(shown(21074, "21MHz"))
        Report("2", "2807400")
        Assert.True(amp.WaitLine("B28MHz"))
    End Sub

    <Fact>
    Public Sub TheAmplifierTakesTheReportedBandAtLogOn()
        ' The amplifier is stopped before Re-Init, so the band can reach it only at log-on; Start
        ' reuses the same port the settings name.
        amp.Stop()
        ReInit("Radio", "Type", "UDP", "UDP", "UDPIP", "127.0.0.1", "UDP", "UDPPort", CStr(port), "UDP", "UDPRadioNr", "1",
               "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", CStr(amp.Port))
        Assert.True(WaitFor(Function() M.RUDPClient IsNot Nothing))
        Report("1", "707400")
        Assert.True(WaitFor(Function() M.LblBandRadio.Text = "7MHz"))
        amp.Start()
        Assert.True(amp.WaitLine("B7MHz"))
    End Sub

    <Fact>
    Public Sub ReadUDPXmlSkipsOtherRadiosAndReportsWithoutFrequencyAndTextBeforeTheXml()
        Listen()
        [Do](Sub()
                 ' Resets oldFreq before reports are fed in directly; the second argument to
                 ' ReadUDPXml is the chosen radio.
                 udplisten.oldFreq = ""
                 ' Text before the XML is skipped: 181000 gives 1.8MHz.
                 udplisten.ReadUDPXml("N1MM>" & Xml("1", "181000", "CW"), "1")
                 Assert.Equal("1.8MHz", M.LblBandRadio.Text)
                 udplisten.ReadUDPXml(Xml("3", "2810000", "CW"), "1")
                 Assert.Equal("1.8MHz", M.LblBandRadio.Text)
                 ' A report without a frequency changes neither band nor mode, so CW stays even
                 ' though the report says USB.
                 udplisten.ReadUDPXml(Xml("1", "", "USB"), "1")
                 Assert.Equal("1.8MHz", M.LblBandRadio.Text)
                 Assert.Equal("CW", M.LblMode.Text)
                 ' With "3" as the chosen radio, the same radio-3 report is now taken, and 2810000
                 ' gives 28MHz.
                 udplisten.ReadUDPXml(Xml("3", "2810000", "CW"), "3")
                 Assert.Equal("28MHz", M.LblBandRadio.Text)
             End Sub)
    End Sub

    ''' <summary>
    ''' Datagrams that reach a listener on the port within the time.
    ''' </summary>
    Private Shared Function Receive(listener As UdpClient, seconds As Double) As List(Of String)
        Dim got As New List(Of String)
        Dim until As Date = Now.AddSeconds(seconds)
        ' The 200 ms timeout makes Receive throw a SocketException when no datagram arrives, which
        ' is swallowed; this lets the loop check the deadline at least that often.
        listener.Client.ReceiveTimeout = 200
        While Now < until
            Try
                Dim from As New IPEndPoint(IPAddress.Any, 0)
                got.Add(Encoding.ASCII.GetString(listener.Receive(from)))
            Catch ex As SocketException
            End Try
        End While
        Return got
    End Function

    <Fact>
    Public Sub TheOutputSendsTheStatusAsJsonAndTheConnectionStateEverySecond()
        ' The listener binds the port before Re-Init, so the program's first datagrams are caught.
        Using listener As New UdpClient(port)
            ReInit("Radio", "Type", "None", "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", CStr(amp.Port),
                   "UDPOut", "Enabled", "1", "UDPOut", "IP", "127.0.0.1", "UDPOut", "Port", CStr(port))
            Assert.True(WaitFor(Function() M.Gemini.geminiAlive))
            Dim got = Receive(listener, 2.5)
            Assert.Contains(got, Function(d) d.Contains("""band"":""14MHz""") AndAlso d.Contains("""state"":""Standby"""))
            ' With radio type None, the state datagram reports the radio as not connected and the
            ' amplifier as connected.
            Assert.Contains(got, Function(d) d = "{""radio_connected"":false,""pa_connected"":true}")
            ' Hovering swaps the label to the target address and port, and leaving restores
            ' "UDP-Out".
            [Do](Sub() Raise(M, "lblUDPOutput_MouseEnter", M.lblUDPOutput, EventArgs.Empty))
            Assert.Equal("127.0.0.1:" & port, Run(Function() M.lblUDPOutput.Text))
            [Do](Sub() Raise(M, "lblUDPOutput_MouseLeave", M.lblUDPOutput, EventArgs.Empty))
            Assert.Equal("UDP-Out", Run(Function() M.lblUDPOutput.Text))
        End Using
    End Sub

    <Fact>
    Public Sub AnInvalidOutputAddressTurnsTheLabelRedAndSendsNothing()
        Using listener As New UdpClient(port)
            ReInit("Radio", "Type", "None", "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", CStr(amp.Port),
                   "UDPOut", "Enabled", "1", "UDPOut", "IP", "127.0.0.300", "UDPOut", "Port", CStr(port))
            Assert.True(WaitFor(Function() M.Gemini.geminiAlive))
            Assert.True(Run(Function() M.lblUDPOutput.ForeColor = Color.Red AndAlso Not M.UDPSendActive))
            ' 1.5 s of receiving with nothing arriving shows that no datagram was sent.
            Assert.Empty(Receive(listener, 1.5))
        End Using
    End Sub


    <Fact>
    Public Sub ClosingTheProgramSendsBothFlagsFalse()
        Using listener As New UdpClient(port),
              app As New App("Radio", "Type", "None", "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", CStr(amp.Port),
                             "UDPOut", "Enabled", "1", "UDPOut", "IP", "127.0.0.1", "UDPOut", "Port", CStr(port))
            ' The first process is kept so the test can wait for its exit once /exit reaches it
            ' through a second start.
            Dim running = app.Start()
            Assert.True(amp.WaitLine("1234"))
            Assert.Contains("{""radio_connected"":false,""pa_connected"":true}", Receive(listener, 1.5))
            app.Start("/exit")
            ' The last state datagram, sent on closing, has both flags false.
            Assert.Contains("{""radio_connected"":false,""pa_connected"":false}", Receive(listener, 5))
            Assert.True(running.WaitForExit(10000))
        End Using
    End Sub
End Class
