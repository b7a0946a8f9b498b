Imports System.Drawing
Imports System.Windows.Forms
Imports GeminiTCI

''' <summary>
''' Joins the "app" collection, so these tests share the one Session fixture and never run alongside
''' the other test classes, since the assembly attribute turns parallel runs off.
''' </summary>
<Collection("app")>
Public Class AmplifierTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test gets its own StandIn,
    ''' which Dispose releases afterwards.
    ''' </summary>
    Private ReadOnly amp As New StandIn("gemini")

    Public Sub Dispose() Implements IDisposable.Dispose
        amp.Dispose()
    End Sub

    ''' <summary>
    ''' Picks a band as the user does: the select button opens the dropdown, then an entry.
    ''' </summary>
    Private Sub PickBand(band As String)
        [Do](Sub() M.btnBandSelect.PerformClick())
        ' Opening the list shows the current band and switches nothing.
        Assert.True(Run(Function() M.cbBandSelect.Visible), "list closed")
        ' Setting SelectedItem raises the combo box's selection events, and that choice is what
        ' sends the band command; for 7MHz that is the line B7MHz.
        [Do](Sub() M.cbBandSelect.SelectedItem = band)
    End Sub

    <Fact>
    Public Sub ShowsTheStatusOfTheAmplifier()
        Connect(amp)
        ' 1234 is the first line the program writes once the link is up; the status lines are sent
        ' only after it, so they reach a connected program.
        Assert.True(amp.WaitLine("1234"))
        ' POWER=350W600 carries the current and the peak watts (350W and 600W, as
        ' GeminiInterfaceTests reads them); the 600 is what the peak labels below show.
        For Each line In {"STATE=OPERATE", "PTT=TX", "POWER=350W600", "VSWR=1.5", "TEMPERATURE=63", "CURRENT=12", "ANTENNA=B"}
            amp.Send(line)
        Next
        ' 63 lies between the default limits 61 and 65 checked in GeminiInterfaceTests, so the
        ' temperature warning is at its middle level, shown yellow.
        Assert.True(WaitFor(Function() M.lblGeminiState.Text = "Transmit" AndAlso M.lblCurrent.Text = "12" AndAlso M.lblAntenna.Text = "B" AndAlso M.LblTemp.ForeColor = Color.Yellow))
        [Do](Sub()
                 Assert.Equal("14MHz", M.lblBandGemini.Text)
                 Assert.Equal("600 W", M.LblPeakHold.Text)
                 Assert.Equal(144, M.pbLevelmeter.Width)
                 Assert.Equal("1.5", M.LblSWR.Text)
                 Assert.Equal("63.0° C", M.LblTemp.Text)
                 Assert.True(M.pbTemp1.Visible)
                 Assert.Equal("(Peak: 63°)", M.LblPeakTemp.Text)
                 Assert.Equal("LOW", M.lblPower.Text)
                 ' From x=136 at SWR 1.0 to the meter's right edge at 3.0: a quarter of the way at 1.5.
                 Assert.Equal(136 + CInt((M.pbSWRMeter.Right - M.pbSWRindicator.Width - 136) / 4), M.pbSWRindicator.Left)
                 Assert.Equal(Color.FromArgb(64, 64, 64), M.BackColor)
             End Sub)
        ' The peak marker and its watts sit at the bar's end until TimerPeakHold puts them back.
        Assert.True(WaitFor(Function() M.pbPeakHold.Left = M.pbLevelmeter.Left + 144 AndAlso M.LblPeakPower.Visible AndAlso M.LblPeakPower.Text = "600"))
        amp.Send("TEMPERATURE=66")
        amp.Send("VSWR=3.5")
        ' 66 is past the default high limit of 65, which gives orange and the second icon; 3.5 is
        ' beyond the meter's 3.0 end, so the indicator stops flush with the meter's right edge.
        Assert.True(WaitFor(Function() M.LblTemp.ForeColor = Color.Orange AndAlso M.pbTemp2.Visible AndAlso M.pbSWRindicator.Right = M.pbSWRMeter.Right))
        Assert.True(WaitFor(Function() M.BackColor = Color.Red))
        ' An answer whose lines come in two TCP segments is read whole.
        amp.Send("PAUSE=100")
        amp.Send("TEMPERATURE=41")
        Assert.True(WaitFor(Function() M.LblTemp.Text = "41.0° C"), "answer in two segments")
    End Sub

    <Fact>
    Public Sub ButtonsAndBandDropdownSendTheirCommands()
        Connect(amp)
        [Do](Sub() M.btnRun.PerformClick())
        Assert.True(amp.WaitLine("R1"))
        Assert.True(WaitFor(Function() M.lblGeminiState.Text = "Receive" AndAlso M.btnStandby.Enabled))
        [Do](Sub() M.btnPWRHigh.PerformClick())
        Assert.True(amp.WaitLine("PH"))
        Assert.True(WaitFor(Function() M.lblPower.Text = "HIGH" AndAlso M.btnPWRMedi.Enabled))
        [Do](Sub() M.btnPWRMedi.PerformClick())
        Assert.True(amp.WaitLine("PM"))
        [Do](Sub() M.btnAntC.PerformClick())
        ' The antenna command carries the band shown at the time: B, the band, a comma and the
        ' antenna, so antenna C on 14MHz gives B14MHz,C.
        Assert.True(amp.WaitLine("B14MHz,C"))
        PickBand("7MHz")
        Assert.True(amp.WaitLine("B7MHz"))
        Assert.True(WaitFor(Function() M.lblBandGemini.Text = "7MHz" AndAlso M.btnStandby.Enabled))
        [Do](Sub() M.btnStandby.PerformClick())
        Assert.True(amp.WaitLine("R0"))
        ' Clearing the received lines makes the next wait for R1 need a new line, not the one the
        ' run button sent earlier.
        amp.Clear()
        [Do](Sub() Click(M.pbStateStandby))
        Assert.True(amp.WaitLine("R1"))
        [Do](Sub() Click(M.pbStateRun))
        Assert.True(amp.WaitLine("R0"))
        Assert.True(WaitFor(Function() M.lblGeminiState.Text = "Standby" AndAlso M.btnPWRmin.Enabled))
        [Do](Sub() M.btnPWRmin.PerformClick())
        Assert.True(amp.WaitLine("PL"))
    End Sub

    <Fact>
    Public Sub AfterTransmitTheLastPeakShowsUntilClicked()
        Connect(amp, "General", "ShowLastPeak", "True")
        amp.Send("STATE=OPERATE")
        Assert.True(WaitFor(Function() M.lblGeminiState.Text = "Receive"))
        amp.Send("POWER=350W600")
        amp.Send("PTT=TX")
        Assert.True(WaitFor(Function() M.lblGeminiState.Text = "Transmit" AndAlso M.LblPeakHold.Text = "600 W"))
        amp.Send("PTT=RX")
        ' With ShowLastPeak on, going back to RX swaps the peak-hold label for a two-line label
        ' holding the last peak, its lines joined by a line feed.
        Assert.True(WaitFor(Function() M.LblTXPeak.Visible AndAlso M.LblTXPeak.Text = "Last peak:" & vbLf & "600 W" AndAlso Not M.LblPeakHold.Visible))
        [Do](Sub() Click(M.LblTXPeak))
        Assert.True(Run(Function() M.LblPeakHold.Visible AndAlso Not M.LblTXPeak.Visible))
    End Sub

    <Fact>
    Public Sub AntennaSwitchAsksFirstWhenConfirmIsOn()
        Connect(amp, "General", "AntConfirm", "1")
        ' Post leaves the click running while its confirmation is open; Answer replies No to that
        ' box and returns its text, which names the antenna.
        Post(Sub() M.btnAntB.PerformClick())
        Assert.Contains("antenna 'B'", Answer(DialogResult.No))
        Post(Sub() M.btnAntB.PerformClick())
        Answer(DialogResult.Yes)
        Assert.True(amp.WaitLine("B14MHz,B"))
        ' The refused first click sent nothing, so the confirmed one accounts for the only antenna
        ' command among all the received lines.
        Assert.Equal(1, amp.Received().Where(Function(l) l.StartsWith("B14MHz,")).Count())
    End Sub

    <Fact>
    Public Sub ABandChangeAppliesTheBandsStoredPowerAndState()
        ' Band 7MHz is stored under the key suffix 40; with HIGH and Receive stored there, picking
        ' that band sends R1 and PH after B7MHz.
        Connect(amp, "Amplifier", "PWR-40", "HIGH", "Amplifier", "State-40", "Receive")
        PickBand("7MHz")
        Assert.True(amp.WaitLine("B7MHz"))
        Assert.True(amp.WaitLine("R1"))
        Assert.True(amp.WaitLine("PH"))
    End Sub

    <Fact>
    Public Sub ATripShowsItsOverlayAndAClickClearsIt()
        Connect(amp)
        amp.Send("TRIP=SWR")
        Assert.True(WaitFor(Function() M.lblTrip.Visible AndAlso M.lblTrip.Text.StartsWith("Trip: SWR")))
        [Do](Sub() Click(M.lblTrip))
        Assert.True(amp.WaitLine("T"))
        Assert.True(WaitFor(Function() Not M.lblTrip.Visible))
    End Sub

    <Fact>
    Public Sub TheLinkDropsWithTheAmplifierAndComesBack()
        Connect(amp)
        amp.Stop()
        Assert.True(WaitFor(Function() Not M.Gemini.geminiAlive AndAlso M.lblGeminiConnection.Text = "RECONNECTING" AndAlso M.audioPAplayed))
        ' While the port refuses, no attempt counts as a live link and the alarm is not re-armed.
        Assert.False(Until(Function() Run(Function() M.Gemini.geminiAlive OrElse M.lblGeminiConnection.Text = "CONNECTED" OrElse Not M.audioPAplayed), 8))
        [Do](Sub()
                 M.extCmdBufferTime = Now
                 ' This command is given while the link is down; PH after the restart shows it
                 ' still reaches the amplifier once the link is back.
                 M.processArguments("/pwrmax")
             End Sub)
        amp.Start()
        Assert.True(amp.WaitLine("PH"))
        Assert.True(amp.WaitLine("1234"))
        Assert.True(WaitFor(Function() M.Gemini.geminiAlive AndAlso M.lblGeminiConnection.Text = "CONNECTED"))
    End Sub

    <Fact>
    Public Sub ThePAIconClosesAndOpensTheLink()
        ' A 50 ms update interval makes the poll frequent, so the varied sleeps below put each
        ' click at a different point of it.
        Connect(amp, "Gemini-TCP", "UpdateIntervall", "50")
        For i = 1 To 10
            ' Clicks land at other points of the amplifier's poll.
            Threading.Thread.Sleep(200 + i * 17)
            [Do](Sub() Click(M.pbGemConnected))
            Assert.True(WaitFor(Function() Not M.Gemini.geminiAlive AndAlso M.lblGeminiConnection.Text = "NOT CONNECTED" AndAlso M.pbGemDisconnected.Visible), "close " & i)
            amp.Clear()
            ' After the first close the pause is 2.5 s, later 300 ms; in neither may a 1234
            ' arrive, so the closed link must not reconnect by itself.
            Threading.Thread.Sleep(If(i = 1, 2500, 300))
            Assert.DoesNotContain("1234", amp.Received())
            [Do](Sub() Click(M.pbGemDisconnected))
            Assert.True(amp.WaitLine("1234"), "open " & i)
            Assert.True(WaitFor(Function() M.Gemini.geminiAlive AndAlso M.lblGeminiConnection.Text = "CONNECTED"))
        Next
    End Sub

    <Fact>
    Public Sub ReInitClosesAllLinksAndStartsAgain()
        Connect(amp)
        ' The core from before the re-init, kept to show that a new object replaces it and that
        ' the old one is left not alive.
        Dim before As GeminiCore = Run(Function() M.Gemini)
        amp.Clear()
        [Do](Sub() M.ToolStripMenuItemReInit.PerformClick())
        Assert.True(amp.WaitLine("1234"))
        Assert.True(WaitFor(Function() M.Gemini IsNot before AndAlso M.Gemini.geminiAlive))
        Assert.False(before.geminiAlive)
    End Sub

    <Fact>
    Public Sub AWordThatIsNoCommandOpensTheHelpWindow()
        Connect(amp)
        ' Without a leading slash the word is no command, so the help window opens; it is closed
        ' again so that later tests do not find it open.
        [Do](Sub() M.processArguments("standby"))
        Assert.True(WaitFor(Function() GeminiTCI.My.MyProject.Forms.help.Visible))
        [Do](Sub() GeminiTCI.My.MyProject.Forms.help.Close())
    End Sub

End Class
