Imports System.Drawing
Imports System.Windows.Forms
Imports GeminiTCI

<Collection("app")>
Public Class MiniViewTests
    Implements IDisposable

    ''' <summary>
    ''' Created afresh for each test and released in Dispose.
    ''' </summary>
    Private ReadOnly amp As New StandIn("gemini")

    ''' <summary>
    ''' Each read goes through My.Forms, which makes a new default instance once the old one was
    ''' closed and disposed.
    ''' </summary>
    Private ReadOnly Property Mini As mini
        Get
            Return GeminiTCI.My.MyProject.Forms.mini
        End Get
    End Property

    Private ReadOnly Property Mini100 As mini100
        Get
            Return GeminiTCI.My.MyProject.Forms.mini100
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        [Do](Sub()
                 ' Closing the mini view would close the program when MiniExitApp is on.
                 For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is mini OrElse TypeOf x Is mini100).ToList()
                     f.Hide()
                 Next
                 ' Temperature windows opened by a click on the temperature label are closed so
                 ' none carries over to the next test.
                 For Each f In Application.OpenForms.OfType(Of temp).ToList()
                     f.Close()
                 Next
                 M.Show()
             End Sub)
        amp.Dispose()
    End Sub

    <Fact>
    Public Sub TheMiniViewMirrorsTheMainWindowAndItsControlsAct()
        ' With MiniHideMain on, opening the mini view hides the other window, as the wait below
        ' checks.
        Connect(amp, "General", "MiniHideMain", "True")
        [Do](Sub() M.MiniToolStripMenuItem.PerformClick())
        Assert.True(WaitFor(Function() Mini.Visible AndAlso Not M.Visible))
        [Do](Sub()
                 Assert.Equal(M.lblBandGemini.Text, Mini.lblBandGemini.Text)
                 Assert.Equal(M.LblTemp.Text, Mini.LblTemp.Text)
                 Assert.Equal(M.LblSWR.Text, Mini.LblSWR.Text)
                 Assert.Equal(M.LblPeakHold.Text, Mini.LbllPeakHold.Text)
                 ' The mini view shows the connection colour as the back colour of its LblPAConn.
                 Assert.Equal(M.lblGeminiConnection.ForeColor, Mini.LblPAConn.BackColor)
                 Assert.Equal(M.btnStandby.BackColor, Mini.btnStandby.BackColor)
                 ' Standby stays disabled until the amplifier is in Receive, which the run button
                 ' below brings about.
                 Assert.False(Mini.btnStandby.Enabled)
             End Sub)
        [Do](Sub() Mini.btnRun.PerformClick())
        Assert.True(amp.WaitLine("R1"))
        Assert.True(WaitFor(Function() Mini.btnStandby.Enabled AndAlso Not Mini.btnRun.Enabled AndAlso Mini.btnRun.BackColor = M.btnRun.BackColor))
        [Do](Sub() Mini.btnPWRHigh.PerformClick())
        Assert.True(amp.WaitLine("PH"))
        amp.Send("TEMPERATURE=62")
        ' 62 lies in the default middle range, from 61 up to 65, hence yellow.
        Assert.True(WaitFor(Function() Mini.LblTemp.Text = "62.0° C" AndAlso Mini.LblTemp.ForeColor = Color.Yellow))
        [Do](Sub() Click(Mini.lblBandGemini))
        Assert.True(Run(Function() Mini.cbBandSelect.Visible))
        [Do](Sub() Mini.cbBandSelect.SelectedItem = "7MHz")
        Assert.True(amp.WaitLine("B7MHz"))
        Assert.True(WaitFor(Function() Mini.lblBandGemini.Text = "7MHz"))
        ' The /trip argument shows the trip overlay without any TRIP line from the amplifier; a
        ' click on it still sends T.
        [Do](Sub() M.processArguments("/trip"))
        Assert.True(Run(Function() Mini.lblTrip.Visible))
        [Do](Sub() Click(Mini.lblTrip))
        Assert.True(amp.WaitLine("T"))
        Assert.True(WaitFor(Function() Not Mini.lblTrip.Visible))
        ' Cleared so that the second wait for T needs a new line, not the first trip's.
        amp.Clear()
        amp.Send("TRIP=SWR")
        Assert.True(WaitFor(Function() Mini.lblTrip.Visible AndAlso Mini.lblTrip.Text.StartsWith("Trip: SWR")))
        [Do](Sub() Click(Mini.lblTrip))
        Assert.True(amp.WaitLine("T"))
        Assert.True(WaitFor(Function() Not Mini.lblTrip.Visible))
        [Do](Sub() Click(Mini.LblTemp))
        Assert.True(WaitFor(Function() GeminiTCI.My.MyProject.Forms.temp.Visible))
        ' A mouse-down cannot be performed like a click, so its handler is raised by name with the
        ' left button at 0,0.
        [Do](Sub() Raise(Mini, "pbSwitchFullView_mousedown", Mini.pbSwitchFullView, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        Assert.True(WaitFor(Function() M.Visible AndAlso Not Mini.Visible))
    End Sub

    <Fact>
    Public Sub MiniStartupOpensTheMiniViewAndItsExitButtonSwitchesToFullViewOnARightClick()
        ' MiniStartup opens the mini view at start; with MiniExitApp on, the mini view shows the
        ' exit button in place of the switch button.
        Connect(amp, "General", "MiniStartup", "True", "General", "MiniExitApp", "True")
        Assert.True(WaitFor(Function() Mini.Visible AndAlso Mini.pbExit.Visible AndAlso Not Mini.pbSwitchFullView.Visible))
        ' A right button on the exit picture switches to the full view instead of exiting.
        [Do](Sub() Raise(Mini, "pbExit_MouseDown", Mini.pbExit, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
        Assert.True(WaitFor(Function() M.Visible AndAlso Not Mini.Visible))
    End Sub

    <Fact>
    Public Sub Mini100MirrorsTheAmplifierAndTheLeds()
        ' With Mini100 on, the same menu item opens the mini100 form instead of mini.
        Connect(amp, "General", "Mini100", "True")
        [Do](Sub() M.MiniToolStripMenuItem.PerformClick())
        Assert.True(WaitFor(Function() Mini100.Visible))
        For Each line In {"STATE=OPERATE", "PTT=TX", "POWER=350W600", "VSWR=1.5", "TEMPERATURE=41", "ANTENNA=B", "TRIP=SWR"}
            amp.Send(line)
        Next
        Assert.True(WaitFor(Function() Mini100.LblState.Text = "Transmit" AndAlso Mini100.LblAnt.Text = "Ant: B" AndAlso Mini100.LblTrip.Visible))
        [Do](Sub()
                 ' No power command was sent, so the level is still LOW.
                 Assert.Equal("PWR: LOW", Mini100.LblPWR.Text)
                 Assert.Equal("Band: 14MHz", Mini100.LblBandGemini.Text)
                 Assert.Equal("SWR: 1.5", Mini100.LblSWR.Text)
                 Assert.Equal("41.0° C", Mini100.LblTemp.Text)
                 Assert.Equal("600 W", Mini100.LblPeakHold.Text)
                 Assert.StartsWith("Trip: SWR", Mini100.LblTrip.Text)
                 Assert.True(Mini100.pbNoRadio.Visible)
             End Sub)
        ' The LEDs follow the link: stopping amp lights the not-OK LED, and starting it again
        ' brings the OK LED back.
        amp.Stop()
        Assert.True(WaitFor(Function() Mini100.pbLEDPANOK.Visible AndAlso Not Mini100.pbLEDPAOK.Visible))
        amp.Start()
        Assert.True(WaitFor(Function() Mini100.pbLEDPAOK.Visible AndAlso Not Mini100.pbLEDPANOK.Visible))
    End Sub

End Class
