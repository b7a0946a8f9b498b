Imports System.Drawing
Imports GeminiTCI

<Collection("app")>
Public Class TcpCatTests
    Implements IDisposable

    Private ReadOnly amp As New StandIn("gemini")
    ''' <summary>
    ''' Connect sets this field and replaces it on each call, so a test that calls Connect twice
    ''' disposes the previous stub itself, since Dispose reaches only the last one.
    ''' </summary>
    Private cat As StandIn

    Public Sub Dispose() Implements IDisposable.Dispose
        cat?.Dispose()
        amp.Dispose()
    End Sub

    ''' <summary>
    ''' Re-inits with TCP CAT at a radio stand-in of that name and waits until the link polls.
    ''' </summary>
    Private Sub Connect(radioName As String, ParamArray extra As String())
        cat = New StandIn("cat", radioName)
        ReInit({"Radio", "Type", "TCPIPCat", "TCPIPCat", "TCPIPCatIP", "127.0.0.1", "TCPIPCat", "TCPIPCatPort", CStr(cat.Port),
                "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", CStr(amp.Port)}.Concat(extra).ToArray())
        ' Both the radio's band and the amplifier's band must read 14MHz, the stub's starting
        ' frequency, before a test goes on.
        Assert.True(WaitFor(Function() M.TCPIPCommState AndAlso M.Gemini.geminiAlive AndAlso M.LblBandRadio.Text = "14MHz" AndAlso M.lblBandGemini.Text = "14MHz"), "no CAT")
    End Sub

    <Fact>
    Public Sub FollowsTheRadioAndSwitchesTheAmplifiersBand()
        Connect("FLEX-6600")
        Assert.True(WaitFor(Function() M.LblRadioname.Text = "FLEX-6600" AndAlso M.LblRadioInterface.Text = "TCPIPCat FLEX-6600"))
        [Do](Sub()
                 Assert.Equal(String.Format("{0:0,000.00}", 14074), M.LblFreqFromRadio.Text)
                 Assert.Equal("USB", M.LblMode.Text)
                 Assert.False(M.LblSplit.Visible)
             End Sub)
        ' Two replies arrive in one line: VFO A at 7074000 Hz and mode 03, which the test expects
        ' to show as CW.
        cat.Send("ZZFA00007074000;ZZMD03;")
        Assert.True(amp.WaitLine("B7MHz"))
        Assert.True(WaitFor(Function() M.LblBandRadio.Text = "7MHz" AndAlso M.LblMode.Text = "CW"))
        ' A frequency answer read only in part is passed over and the polling goes on.
        cat.Send("ZZFA0002;ZZMD00;")
        Assert.True(WaitFor(Function() M.LblMode.Text = "LSB"), "polling stopped")
        ' VFO B at 21074000 together with ZZSW1 makes VFO B active, so split shows and the band
        ' and frequency follow VFO B.
        cat.Send("ZZFB00021074000;ZZSW1;")
        Assert.True(amp.WaitLine("B21MHz"))
        Assert.True(WaitFor(Function() M.LblSplit.Visible AndAlso M.LblFreqFromRadio.Text = String.Format("{0:0,000.00}", 21074)))
    End Sub

    <Fact>
    Public Sub TheRadioNameComesFromSetupElseTheDefault()
        Connect("FLEX-6600", "TCPIPCat", "TCPIPCatRadio", "My rig")
        Assert.True(WaitFor(Function() M.LblRadioname.Text = "My rig"))
        cat.Dispose()
        Connect("")
        Assert.True(WaitFor(Function() M.LblRadioname.Text = "TCPIP Cat"))
    End Sub

    <Fact>
    Public Sub TheAliveTimerReconnectsWhenTheRadioComesBack()
        Connect("FLEX-6600")
        cat.Stop()
        ' The alive check has up to 20 s to notice the loss: the frequency turns DarkOliveGreen
        ' and the connected icon hides.
        Assert.True(WaitFor(Function() M.LblFreqFromRadio.ForeColor = Color.DarkOliveGreen AndAlso Not M.pbRadioConnected.Visible, 20))
        cat.Start()
        cat.Send("ZZFA00018100000;")
        ' Reconnecting can take a while, hence the 30 s wait; the new frequency reaching the
        ' amplifier as B18MHz proves that polling resumed.
        Assert.True(amp.WaitLine("B18MHz", 30))
        Assert.True(WaitFor(Function() M.TCPIPCommState AndAlso M.LblConnState.Text = "CONNECTED"))
    End Sub

    <Fact>
    Public Sub TheRadioIconsCloseAndOpenTheLinkAndHoverShowsTheAddress()
        Connect("FLEX-6600")
        [Do](Sub() Raise(M, "LblRadioInterface_MouseEnter", M.LblRadioInterface, EventArgs.Empty))
        Assert.True(WaitFor(Function() M.LblRadioConnInfo.Text = "127.0.0.1:" & cat.Port AndAlso M.LblRadioConnInfo.ForeColor = Color.LimeGreen), "hover")
        [Do](Sub() Click(M.pbRadioConnected))
        Assert.True(WaitFor(Function() Not M.TCPIPCommState AndAlso M.LblConnState.Text = "NOT CONNECTED" AndAlso M.pbRadioDisconnected.Visible), "not closed")
        ' The first Clear and the one-second wait drop lines still on the way from before the
        ' close. The second Clear and five silent seconds then show that polling has stopped.
        cat.Clear()
        Threading.Thread.Sleep(1000)
        cat.Clear()
        Threading.Thread.Sleep(5000)
        Assert.Empty(cat.Received())
        [Do](Sub() Click(M.pbRadioDisconnected))
        Assert.True(WaitFor(Function() M.TCPIPCommState AndAlso M.LblBandRadio.Text = "14MHz" AndAlso M.LblConnState.Text = "CONNECTED"))
        ' Reopened polling starts with the VFO A and split queries at the head of its line.
        Assert.True(cat.WaitLine(Function(l) l.StartsWith("ZZFA;ZZSW;")))
    End Sub

    <Fact>
    Public Sub ABandPickedByHandStaysWhileTheRadioStaysOnItsFrequency()
        Connect("FLEX-6600")
        [Do](Sub() M.btnBandSelect.PerformClick())
        ' Picking 7MHz by hand sends B7MHz. For the next 1.5 s the radio still reports 14074 kHz,
        ' yet no B14MHz follows; only a frequency change to 14075000 ends the hand pick.
        [Do](Sub() M.cbBandSelect.SelectedItem = "7MHz")
        Assert.True(amp.WaitLine("B7MHz"))
        Assert.True(WaitFor(Function() M.lblBandGemini.Text = "7MHz"))
        amp.Clear()
        Threading.Thread.Sleep(1500)
        Assert.DoesNotContain("B14MHz", amp.Received())
        cat.Send("ZZFA00014075000;")
        Assert.True(amp.WaitLine("B14MHz"))
    End Sub

    ''' <summary>
    ''' Calls one of tcpcat's private reply parsers.
    ''' </summary>
    Private Function Parser(name As String, ParamArray args As Object()) As String
        ' Each call creates a new tcpcat and looks the method up among its non-public instance
        ' members; the result comes back through CStr.
        Return CStr(GetType(tcpcat).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(New tcpcat(), args))
    End Function

    <Fact>
    Public Sub TheReplyParsersFindTheActiveVfoModeAndName()
        ' parseRadioname logs through the running program's logger.
        Start()
        ' parseFrequency returns the 11 digits after ZZFA for "A" or after ZZFB for "B", and ""
        ' when that VFO's answer is missing. It also reads the short FA form.
        Assert.Equal("00014074000", Parser("parseFrequency", "ZZFA00014074000;ZZSW0;ZZSP0;ZZMD01;", "A"))
        Assert.Equal("00021074000", Parser("parseFrequency", "ZZFA00014074000;ZZFB00021074000;", "B"))
        Assert.Equal("", Parser("parseFrequency", "ZZFB00021074000;ZZSW1;", "A"))
        Assert.Equal("00007074000", Parser("parseFrequency", "FA00007074000;", "A"))
        Assert.Equal("LSB", Parser("parseMode", "ZZMD00;"))
        Assert.Equal("DIG", Parser("parseMode", "ZZMD01;ZZMD09;"))
        Assert.Equal("", Parser("parseMode", "ZZMD42;"))
        ' parseActiveVFO turns ZZSW1 into B; with no ZZSW in the reply, it returns the VFO passed
        ' in.
        Assert.Equal("B", Parser("parseActiveVFO", "ZZFA00014074000;ZZSW1;", "A"))
        Assert.Equal("A", Parser("parseActiveVFO", "ZZFA00014074000;", "A"))
        ' The name is the ZZZM text with its surrounding spaces trimmed; without ZZZM the result
        ' is "".
        Assert.Equal("FLEX-6600", Parser("parseRadioname", "ZZFA00014074000;ZZZM FLEX-6600 ;"))
        Assert.Equal("", Parser("parseRadioname", "ZZFA00014074000;"))
    End Sub

End Class
