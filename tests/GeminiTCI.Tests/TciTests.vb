Imports System.Drawing
Imports System.Windows.Forms
Imports GeminiTCI

''' <summary>
''' xUnit runs the classes of one collection one after another, which these tests need because they
''' all drive the same running program.
''' </summary>
<Collection("app")>
Public Class TciTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so both stubs start on fresh free ports before
    ''' every test, and Dispose stops them afterwards.
    ''' </summary>
    Private ReadOnly amp As New StandIn("gemini")
    Private ReadOnly tci As New StandIn("tci", "SunSDR")

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The next Re-Init would stop a split query cycle halfway and leave its tick count, so that
        ' the next split change asks for nothing.
        WaitFor(Function() Not M.TimerTCIQuery.Enabled)
        tci.Dispose()
        amp.Dispose()
    End Sub

    ''' <summary>
    ''' Re-inits with TCI at the stand-in and the amplifier connected, and waits for the radio's
    ''' state.
    ''' </summary>
    Private Sub Connect(ParamArray extra As String())
        ReInit({"Radio", "Type", "TCI", "TCI", "TCIaddress", "127.0.0.1", "TCI", "TCIport", CStr(tci.Port),
                "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", CStr(amp.Port)}.Concat(extra).ToArray())
        ' Besides the link and the radio name from the stub, the wait covers the amplifier being
        ' alive with a known band and the query timer being idle. Tests therefore begin only after
        ' the startup query cycle has finished.
        Assert.True(WaitFor(Function() M.TCICommState AndAlso M.LblRadioname.Text = "SunSDR" AndAlso M.Gemini.geminiAlive AndAlso M.lblBandGemini.Text <> "n/a" AndAlso
                                Not M.TimerTCIQuery.Enabled), "no TCI")
    End Sub

    <Fact>
    Public Sub FollowsTheRadioAndSwitchesTheAmplifiersBand()
        Connect("Amplifier", "PWR-40", "HIGH", "Amplifier", "State-40", "Receive")
        ' The queries after the connect go out while the link listens.
        Assert.True(tci.WaitLine("VFO:0,1;"), "no queries")
        [Do](Sub()
                 Assert.Equal("14MHz", M.LblBandRadio.Text)
                 Assert.Equal("USB", M.LblMode.Text)
                 Assert.Equal("RX", M.LabelTXRX.Text)
                 Assert.Equal("TCI SunSDR", M.LblRadioInterface.Text)
                 Assert.Equal("CONNECTED", M.LblConnState.Text)
                 Assert.False(M.LblSplit.Visible)
             End Sub)
        ' This line is receiver 0, VFO A, in hertz: 7074000 is band 7MHz and appears in the
        ' frequency label as 7074 with two decimals.
        tci.Send("vfo:0,0,7074000;")
        Assert.True(amp.WaitLine("B7MHz"))
        Assert.True(amp.WaitLine("PH"))
        Assert.True(amp.WaitLine("R1"))
        tci.Send("trx:0,true;")
        tci.Send("modulation:0,cw;")
        Assert.True(WaitFor(Function() M.LabelTXRX.Text = "TX" AndAlso M.LblMode.Text = "CW" AndAlso M.LblBandRadio.Text = "7MHz" AndAlso M.LblFreqFromRadio.Text = FormatNumber(7074, 2)))
    End Sub

    <Fact>
    Public Sub WithSplitOnTheTransmitVfoDecidesTheBand()
        Connect()
        ' VFO B is set first while split is still off. Enabling split makes VFO B the transmit
        ' VFO, so the band becomes 21MHz; disabling split returns to VFO A on 14MHz.
        tci.Send("vfo:0,1,21074000;")
        tci.Send("split_enable:0,true;")
        Assert.True(amp.WaitLine("B21MHz"))
        Assert.True(WaitFor(Function() M.LblSplit.Visible AndAlso M.LblBandRadio.Text = "21MHz"))
        tci.Send("split_enable:0,false;")
        Assert.True(amp.WaitLine("B14MHz"))
    End Sub

    <Fact>
    Public Sub OnlyOurReceiversSplitAndTransmitCountAndTransmitShowsUntilItEnds()
        Connect()
        tci.Send("vfo:0,1,21074000;")
        tci.Send("split_enable:0,true;")
        Assert.True(amp.WaitLine("B21MHz"))
        ' The test waits for the query cycle after the split change to end before clearing, so
        ' later amplifier lines come only from what follows.
        Assert.True(WaitFor(Function() Not M.TimerTCIQuery.Enabled))
        amp.Clear()
        ' These two lines address receiver 1 and must be ignored. The receiver-0 mode change sent
        ' after them marks that they have been processed.
        tci.Send("split_enable:1,false;")
        tci.Send("trx:1,true;")
        tci.Send("modulation:0,cw;")
        Assert.True(WaitFor(Function() M.LblMode.Text = "CW"))
        Assert.True(Run(Function() M.LblSplit.Visible AndAlso M.LabelTXRX.Text = "RX" AndAlso M.LblFreqFromRadio.ForeColor = Color.LawnGreen))
        tci.Send("trx:0,true;")
        tci.Send("modulation:0,usb;")
        Assert.True(WaitFor(Function() M.LblMode.Text = "USB" AndAlso M.LabelTXRX.Text = "TX"))
        ' Transmitting turns the frequency Tomato, and ending the transmission returns it to
        ' LawnGreen.
        Assert.Equal(Color.Tomato, Run(Function() M.LblFreqFromRadio.ForeColor))
        tci.Send("trx:0,false;")
        Assert.True(WaitFor(Function() M.LabelTXRX.Text = "RX" AndAlso M.LblFreqFromRadio.ForeColor = Color.LawnGreen))
        ' The absence of any B14MHz line means the ignored receiver-1 split change never dropped
        ' the band back to VFO A.
        Assert.DoesNotContain("B14MHz", amp.Received())
    End Sub

    <Fact>
    Public Sub TheAmplifierTakesTheRadiosBandAtLogOn()
        ' This is sent before Connect, so the stub already holds 7074000 when the program logs on;
        ' B7MHz must therefore come from the state read at connect.
        tci.Send("vfo:0,0,7074000;")
        Connect()
        Assert.True(amp.WaitLine("B7MHz"))
    End Sub

    <Fact>
    Public Sub RadioTwoListensToReceiverOne()
        ' Radio 2 follows receiver 1, which the stub starts on 7MHz. Lines for receiver 0
        ' (21074000, split off, trx) must change nothing, and B21MHz never reaching the amplifier
        ' confirms this.
        Connect("TCI", "TCIRadio", "2")
        Assert.True(WaitFor(Function() M.LblBandRadio.Text = "7MHz"))
        tci.Send("vfo:0,0,21074000;")
        tci.Send("vfo:1,0,3574000;")
        Assert.True(amp.WaitLine("B3.5MHz"))
        tci.Send("vfo:1,1,28074000;")
        tci.Send("split_enable:1,true;")
        Assert.True(amp.WaitLine("B28MHz"))
        tci.Send("split_enable:0,false;")
        tci.Send("trx:0,true;")
        ' This receiver-1 mode change marks that the receiver-0 lines before it have been read.
        tci.Send("modulation:1,cw;")
        Assert.True(WaitFor(Function() M.LblMode.Text = "CW"))
        Assert.True(Run(Function() M.LblSplit.Visible AndAlso M.LabelTXRX.Text = "RX"))
        Assert.False(amp.Received().Contains("B21MHz"))
    End Sub

    <Fact>
    Public Sub TheAliveTimerReconnectsWhenTheServerComesBack()
        Connect()
        tci.Stop()
        Assert.True(WaitFor(Function() Not M.TCICommState AndAlso M.LblConnState.Text = "RECONNECTING"))
        tci.Start()
        ' The greeting is the line the program sends on connect, as printed by the stub. Seeing it
        ' within 20 s shows the alive timer reconnected without help.
        Assert.True(tci.WaitLine("Here is GeminiTCI by N0CALL. Nice to see you again.", 20))
        Assert.True(WaitFor(Function() M.TCICommState AndAlso M.LblBandRadio.Text = "14MHz"))
    End Sub

    <Fact>
    Public Sub TheRadioIconsCloseAndOpenTheLink()
        Connect()
        [Do](Sub() Click(M.pbRadioConnected))
        Assert.True(WaitFor(Function() Not M.TCICommState AndAlso M.pbRadioDisconnected.Visible AndAlso M.LblFreqFromRadio.Text = "0"))
        ' Clearing and then 5 s of silence from the stub, with the alive timer off, show that a
        ' link closed by hand is not reopened on its own.
        tci.Clear()
        Threading.Thread.Sleep(5000)
        Assert.Empty(tci.Received())
        Assert.False(Run(Function() M.TimerTCIAlive.Enabled))
        [Do](Sub() Click(M.pbRadioDisconnected))
        Assert.True(tci.WaitLine("Here is GeminiTCI by N0CALL. Nice to see you again."))
        Assert.True(WaitFor(Function() M.TCICommState AndAlso M.LblBandRadio.Text = "14MHz"))
    End Sub

    <Fact>
    Public Sub TheInterfaceLabelAndCommandsMoveToTheOtherDevices()
        Using dev2 As New StandIn("tci", "Dev2"), dev3 As New StandIn("tci", "Dev3")
            Connect("TCI", "TCIaddressDev2", "127.0.0.1", "TCI", "TCIportDev2", CStr(dev2.Port), "TCI", "TCIaddressDev3", "127.0.0.1", "TCI", "TCIportDev3", CStr(dev3.Port))
            ' Clicking the interface label moves to the next device, Dev2 (TCI2); /switchtci then
            ' moves on to Dev3, and /switchtci2 picks Dev2 directly.
            [Do](Sub() Click(M.LblRadioInterface))
            Assert.True(WaitFor(Function() M.LblRadioname.Text = "Dev2" AndAlso M.usedTCIDevice = "TCI2"))
            [Do](Sub() M.processArguments("/switchtci"))
            Assert.True(WaitFor(Function() M.LblRadioname.Text = "Dev3" AndAlso M.TCICommState))
            [Do](Sub() Raise(M, "LblRadioInterface_MouseEnter", M.LblRadioInterface, EventArgs.Empty))
            Assert.True(WaitFor(Function() M.LblRadioConnInfo.Visible AndAlso M.LblRadioConnInfo.Text = "127.0.0.1:" & dev3.Port))
            [Do](Sub() M.processArguments("/switchtci2"))
            Assert.True(WaitFor(Function() M.LblRadioname.Text = "Dev2" AndAlso M.usedTCIDevice = "TCI2"))
        End Using
    End Sub

    <Fact>
    Public Sub AfterASwitchTheDeviceInUseIsKeptAliveAndReopened()
        Using dev2 As New StandIn("tci", "Dev2")
            Connect("TCI", "TCIaddressDev2", "127.0.0.1", "TCI", "TCIportDev2", CStr(dev2.Port))
            ' After a switch, the device expected back is the switched-to device, both after
            ' losing it and after closing it by hand; the first stub must receive nothing on
            ' reopen.
            [Do](Sub() M.processArguments("/switchtci2"))
            Assert.True(WaitFor(Function() M.LblRadioname.Text = "Dev2" AndAlso M.TCICommState), "no switch")
            dev2.Stop()
            Assert.True(WaitFor(Function() Not M.TCICommState AndAlso M.LblConnState.Text = "RECONNECTING"), "no loss")
            dev2.Start()
            Assert.True(dev2.WaitLine("Here is GeminiTCI by N0CALL. Nice to see you again.", 20), "no reconnect")
            Assert.True(WaitFor(Function() M.TCICommState AndAlso M.LblRadioname.Text = "Dev2"), "not back")
            ' The rest of the server's state on connect is read first.
            Threading.Thread.Sleep(500)
            [Do](Sub() Click(M.pbRadioConnected))
            Assert.True(WaitFor(Function() Not M.TCICommState AndAlso M.pbRadioDisconnected.Visible), "no close")
            dev2.Clear()
            tci.Clear()
            [Do](Sub() Click(M.pbRadioDisconnected))
            Assert.True(dev2.WaitLine("Here is GeminiTCI by N0CALL. Nice to see you again."), "not reopened")
            Assert.Empty(tci.Received())
        End Using
    End Sub

    <Fact>
    Public Sub ParseTciTakesOnlyItsReceiverAndTransmitVfoAndBandsItKnows()
        ' There is no radio link here: parseTCI is fed lines directly, with the radio number as
        ' its second argument, where "1" follows receiver 0 and "2" follows receiver 1.
        ReInit("Radio", "Type", "None", "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", CStr(amp.Port))
        Assert.True(WaitFor(Function() M.Gemini.geminiAlive AndAlso M.lblBandGemini.Text = "14MHz"))
        [Do](Sub()
                 TCIinterface.parseTCI("split_enable:0,false;", "1")
                 TCIinterface.parseTCI("vfo:0,0,3650000;", "1")
                 Assert.Equal("3.5MHz", M.LblBandRadio.Text)
                 ' A receiver-1 line for radio 1, and a VFO B change while split is off, both
                 ' leave the band on 3.5MHz.
                 TCIinterface.parseTCI("vfo:1,0,7100000;", "1")
                 TCIinterface.parseTCI("vfo:0,1,7100000;", "1")
                 Assert.Equal("3.5MHz", M.LblBandRadio.Text)
                 TCIinterface.parseTCI("vfo:1,0,10120000;", "2")
                 Assert.Equal("10MHz", M.LblBandRadio.Text)
                 ' With split on, the VFO A change is ignored and the VFO B change to 18100000
                 ' sets 18MHz.
                 TCIinterface.parseTCI("split_enable:0,true;", "1")
                 TCIinterface.parseTCI("vfo:0,0,7100000;", "1")
                 Assert.Equal("10MHz", M.LblBandRadio.Text)
                 TCIinterface.parseTCI("vfo:0,1,18100000;", "1")
                 Assert.Equal("18MHz", M.LblBandRadio.Text)
                 TCIinterface.parseTCI("split_enable:0,false;", "1")
                 TCIinterface.parseTCI("vfo:0,0,15000000;", "1")
                 ' 15000000 falls in no known band, so the band label empties while the frequency
                 ' still shows.
                 Assert.Equal("", M.LblBandRadio.Text)
                 Assert.Equal(FormatNumber(15000, 2), M.LblFreqFromRadio.Text)
             End Sub)
        Assert.True(amp.WaitLine("B18MHz"))
        Threading.Thread.Sleep(500)
        ' Band lines go out only on a band change, giving 3.5, 10 and 18 in that order; 7MHz was
        ' never taken and 15 MHz produces no line. The sleep lets any extra line arrive before
        ' this exact comparison.
        Assert.Equal({"B3.5MHz", "B10MHz", "B18MHz"}, amp.Received().Where(Function(l) l.StartsWith("B")).ToArray())
    End Sub

End Class
