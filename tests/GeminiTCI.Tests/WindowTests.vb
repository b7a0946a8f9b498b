Imports System.Drawing
Imports System.Net
Imports System.Text
Imports System.Windows.Forms
Imports GeminiTCI

<Collection("app")>
Public Class WindowTests
    Implements IDisposable

    Private ReadOnly amp As New StandIn("gemini")

    Private ReadOnly Property Forms As Object
        Get
            Return GeminiTCI.My.MyProject.Forms
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        [Do](Sub()
                 ' ToList copies the list first, because closing a form removes it from OpenForms
                 ' while it is being enumerated; the namespace filter leaves message boxes and
                 ' other library forms alone.
                 For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot M AndAlso x.Visible AndAlso x.GetType().Namespace = "GeminiTCI").ToList()
                     f.Close()
                 Next
                 ' Several tests switch on-top modes; without this reset a later test would start
                 ' with a topmost main window.
                 M.TopMost = False
                 M.Show()
             End Sub)
        amp.Dispose()
    End Sub

    <Fact>
    Public Sub TempHistoryGathersTheTemperatureColoursItAndKeepsItsSwitches()
        Connect(amp, "Amplifier", "TempAutostart", "1", "Amplifier", "TempHistoryMinutes", "30", "Amplifier", "TempWarnHigh", "60", "Amplifier", "TempWarnMed", "50")
        Dim t As temp = Nothing
        Assert.True(WaitFor(Function()
                                t = GeminiTCI.My.MyProject.Forms.temp
                                Return t.Visible
                            End Function))
        ' The spin box must show the stored 30 minutes, not a default.
        Assert.Equal(30D, Run(Function() t.numHistory.Value))
        ' Two points prove the chart keeps a history rather than one reading.
        Assert.True(WaitFor(Function() t.Chart1.Series(0).Points.Count >= 2))
        Assert.True(Run(Function() t.Chart1.Series(0).Points.All(Function(p) p.Color = Color.LimeGreen)))
        amp.Send("TEMPERATURE=90")
        ' 90 is above TempWarnHigh 60, so the newest point turns red and the label no longer reads
        ' 35.0° C.
        Assert.True(WaitFor(Function() t.Chart1.Series(0).Points.Last().Color = Color.Red AndAlso t.lblCurrTemp.Text <> "35.0° C"))
        [Do](Sub() t.numHistory.Value = 5)
        ' Changing the spin box must write the new minutes back to the settings.
        Assert.True(WaitFor(Function() GetSetting(AppName, "Amplifier", "TempHistoryMinutes", "") = "5"))
        [Do](Sub()
                 ' Each menu item toggles: on-top goes from off to on and stores "1", autostart
                 ' goes from on to off and stores an empty value.
                 t.OnTopMenuitem.PerformClick()
                 t.AutostartMenuItem.PerformClick()
                 Assert.True(t.TopMost)
                 Assert.Equal("1", GetSetting(AppName, "General", "TempOnTop", ""))
                 Assert.Equal("", GetSetting(AppName, "Amplifier", "TempAutostart", ""))
                 t.Close()
             End Sub)
        [Do](Sub() M.TempToolStripMenuItem.PerformClick())
        ' Reopened from the main menu, the window must take the stored on-top switch.
        Assert.True(WaitFor(Function() GeminiTCI.My.MyProject.Forms.temp.Visible AndAlso GeminiTCI.My.MyProject.Forms.temp.TopMost))
        ' In Fahrenheit the default warning levels (65 and 61 °C) are converted too: 35 °C is green.
        [Do](Sub() GeminiTCI.My.MyProject.Forms.temp.Close())
        ' Returning to 35 before reconnecting makes the Fahrenheit run start from a known reading.
        amp.Send("TEMPERATURE=35")
        Assert.True(WaitFor(Function() M.LblTemp.Text = "35.0° C"))
        Connect(amp, "Amplifier", "TempAutostart", "1", "Amplifier", "UseFahrenheit", "1")
        Assert.True(WaitFor(Function()
                                t = GeminiTCI.My.MyProject.Forms.temp
                                Return t.Visible AndAlso t.Chart1.Series(0).Points.Count >= 2
                            End Function))
        ' 35 °C × 9/5 + 32 = 95 °F, below the converted defaults (149 and about 141.8 °F), so
        ' every point stays green.
        Assert.True(Run(Function() t.lblCurrTemp.Text = "95.0° F" AndAlso t.Chart1.Series(0).Points.All(Function(p) p.Color = Color.LimeGreen)), "Fahrenheit")
    End Sub

    <Fact>
    Public Sub DiagnosticsShowFirmwareRadioAndTheAmplifiersFields()
        ' A free port gives UDP output somewhere to send without a listener, so only the send
        ' counter is checked.
        Dim port As Integer = StandIn.FreePort()
        Connect(amp, "UDPOut", "Enabled", "1", "UDPOut", "IP", "127.0.0.1", "UDPOut", "Port", CStr(port))
        [Do](Sub() M.DiagToolStripMenuItem.PerformClick())
        Dim d As diag = Nothing
        Assert.True(WaitFor(Function()
                                d = GeminiTCI.My.MyProject.Forms.diag
                                Return d.Visible
                            End Function))
        [Do](Sub()
                 ' Firmware and radio labels come from the log-on and the "None" radio type set by
                 ' Connect.
                 Assert.Equal("1.06", d.LblGemFirmware.Text)
                 Assert.Equal("None", d.LblRadioType.Text)
                 Assert.Equal("n/a", d.lblRadio.Text)
             End Sub)
        amp.Send("ANTENNA=C")
        Assert.True(WaitFor(Function() d.LblGemBand.Text = "14MHz" AndAlso d.LblGemState.Text = "Standby" AndAlso d.LblGemAntenna.Text = "C" AndAlso d.LblPAConnected.Text = "connected"))
        ' The counter is read before waiting so that only packets sent while the diagnostics
        ' window is open count.
        Dim sent As Long = UDPSend.sendcount
        Assert.True(WaitFor(Function() CLng(d.lblUDPSendCount.Text) > sent))
    End Sub

    <Fact>
    Public Sub TheTrayIconShowsTheMainWindowAndOpensTheTrayMenu()
        Connect(amp)
        Assert.NotNull(Run(Function() GeminiTCI.My.MyProject.Forms.trayhelper.tray.Icon))
        [Do](Sub()
                 M.Hide()
                 ' The tray icon cannot be clicked directly, so its private handler is called as a
                 ' left click would be.
                 Raise(GeminiTCI.My.MyProject.Forms.trayhelper, "tray_MouseClick", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
             End Sub)
        ' No wait here: the left-click handler must show the main window at once.
        Assert.True(Run(Function() M.Visible))
        [Do](Sub() Raise(GeminiTCI.My.MyProject.Forms.trayhelper, "tray_MouseClick", Nothing, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
        Dim tray As trayform = Run(Function() GeminiTCI.My.MyProject.Forms.trayform)
        Assert.True(WaitFor(Function() tray.traymenu.Visible))
        [Do](Sub() tray.HideMainToolStripMenuItem.PerformClick())
        ' Hiding the main window from the tray menu shows the mini window in its place.
        Assert.True(WaitFor(Function() GeminiTCI.My.MyProject.Forms.mini.Visible AndAlso Not M.Visible))
        [Do](Sub() tray.ShowToolStripMenuItem.PerformClick())
        Assert.True(WaitFor(Function() M.Visible))
        [Do](Sub()
                 tray.ToolStripMenuItemCenterMain.PerformClick()
                 Dim area As Rectangle = Screen.FromPoint(Cursor.Position).Bounds
                 ' The expected spot is the centre of the screen under the cursor, e.g. a
                 ' 1920×1080 screen and a 600×400 window give (660, 340).
                 Assert.Equal(New Point(CInt(area.Width / 2 - M.Width / 2), CInt(area.Height / 2 - M.Height / 2)), M.Location)
                 tray.SetupToolStripMenuItem.PerformClick()
                 Assert.True(GeminiTCI.My.MyProject.Forms.setup.Visible)
             End Sub)
    End Sub

    ''' <summary>
    ''' Stores the check URL first, then clicks the about window's label that starts the version
    ''' check, both on the UI thread.
    ''' </summary>
    Private Sub CheckFromAbout(url As String)
        [Do](Sub()
                 SaveSetting(AppName, "General", "UpdateUrl", url)
                 Click(GeminiTCI.My.MyProject.Forms.about.Label4)
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersionChecksForUpdatesAndRefusesEveryCode()
        Connect(amp)
        [Do](Sub() M.AboutToolStripMenuItem.PerformClick())
        Dim a As about = Run(Function() GeminiTCI.My.MyProject.Forms.about)
        Assert.True(WaitFor(Function() a.Visible AndAlso a.Label1.Text = Application.ProductName AndAlso a.Label2.Text = Application.ProductVersion))
        ' A version file ends in a line break, as most text files do.
        Using newer As New VersionServer("9.9.9" & vbLf)
            CheckFromAbout(newer.Url)
            Assert.True(WaitFor(Function() GeminiTCI.My.MyProject.Forms.updater.Visible), "no updater")
            [Do](Sub()
                     Dim u As updater = GeminiTCI.My.MyProject.Forms.updater
                     Assert.Equal(Application.ProductVersion, u.lblThisVersion.Text)
                     Assert.Equal("9.9.9", u.lblLatestVersion.Text)
                     u.Close()
                 End Sub)
        End Using
        ' The same version and an older one are no update.
        For Each notNewer In {Run(Function() Application.ProductVersion) & vbLf, "0.9.9"}
            Using server As New VersionServer(notNewer)
                CheckFromAbout(server.Url)
                ' One request proves the check ran; the pause gives a wrong answer time to open an
                ' updater or a message box.
                Assert.True(WaitFor(Function() server.Requests = 1), "no request")
                Threading.Thread.Sleep(500)
                Assert.False(Run(Function() GeminiTCI.My.MyProject.Forms.updater.Visible))
                Assert.True(NoMessageBox())
            End Using
        Next
        ' Nothing listens on a free port, so the check fails and must report its error in a
        ' message box.
        CheckFromAbout("http://127.0.0.1:" & StandIn.FreePort() & "/gmc-version.txt")
        Assert.StartsWith("Fehler beim Überprüfen der Version", Answer())
        ' Posted, because the code input box is modal and Send would not return until it closed.
        Post(Sub() a.btnEnterCode.PerformClick())
        ' Mono's InputBox is a plain form with the title as its text.
        Assert.True(WaitFor(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.Text = "Donation code" AndAlso f.Visible)))
        [Do](Sub()
                 Dim box As Form = Application.OpenForms.Cast(Of Form).First(Function(f) f.Text = "Donation code")
                 box.Controls.OfType(Of TextBox).First().Text = "ABC-123"
                 box.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
             End Sub)
        ' An invalid code leaves the donation image shown and the callsign label hidden.
        Assert.Contains("not valid", Answer())
        Assert.True(Run(Function() M.pbDonate.Visible AndAlso Not M.lblCallsign.Visible))
    End Sub

    <Fact>
    Public Sub OnTopPositionsAlarmSwitchesAndDebugModeAreKept()
        Connect(amp)
        [Do](Sub()
                 ' The on-top item switches the main, setup and diagnostics windows together, on
                 ' and then off again.
                 M.AlwaysOnTopToolStripMenuItem.PerformClick()
                 Assert.True(M.TopMost AndAlso GeminiTCI.My.MyProject.Forms.setup.TopMost AndAlso GeminiTCI.My.MyProject.Forms.diag.TopMost)
                 M.AlwaysOnTopToolStripMenuItem.PerformClick()
                 Assert.False(M.TopMost OrElse GeminiTCI.My.MyProject.Forms.setup.TopMost OrElse GeminiTCI.My.MyProject.Forms.diag.TopMost)
                 M.Location = New Point(123, 77)
             End Sub)
        ' Moving the main window must store its position under Geometry-Main1.
        Assert.True(WaitFor(Function() GetSetting(AppName, "Geometry-Main1", "Left", "") = "123" AndAlso GetSetting(AppName, "Geometry-Main1", "Top", "") = "77"))
        [Do](Sub()
                 SaveSetting(AppName, "Geometry-Main1", "Left", "150")
                 SaveSetting(AppName, "Geometry-Main1", "Top", "90")
                 ' RestorePosition reads the stored 150/90 back and places the window there.
                 M.RestorePosition(M, AppName)
                 Assert.Equal(New Point(150, 90), M.Location)
                 ' Clicking an "off" image turns its alarm on and shows the "on" image; the
                 ' switches are stored as "True" and "False" text.
                 Click(M.pbAlarmRadioOff)
                 Click(M.pbAlarmGeminiOff)
                 Assert.True(M.AlarmRadio AndAlso M.AlarmGemini AndAlso M.pbAlarmRadioOn.Visible AndAlso M.pbAlarmGeminiOn.Visible)
                 Assert.Equal("True", GetSetting(AppName, "General", "AudioRadioLost", ""))
                 Click(M.pbAlarmGeminiOn)
                 Assert.False(M.AlarmGemini)
                 Assert.Equal("False", GetSetting(AppName, "General", "AudioPALost", ""))
                 ' The plain title is restored so the debug-mode mark can be checked after the
                 ' next Connect.
                 M.Text = "Gemini Multi Control"
             End Sub)
        ' A fresh directory makes the debug log the only file in it, which Single relies on.
        Dim logDir As String = Path.Combine(Path.GetTempPath(), "gmc-log-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(logDir)
        ' Connect clears all settings, so AudioPALost is gone and the Gemini alarm must start off
        ' while the stored radio alarm starts on.
        Connect(amp, "General", "AudioRadioLost", "True", "General", "Debug", "1", "General", "DebugPath", logDir)
        [Do](Sub()
                 Assert.True(M.AlarmRadio AndAlso M.pbAlarmRadioOn.Visible AndAlso Not M.AlarmGemini)
                 Assert.Equal("Gemini Multi Control   D E B U G   M O D E", M.Text)
             End Sub)
        Assert.Contains("Setting GeminiAddress: 127.0.0.1", File.ReadAllText(Directory.GetFiles(logDir).Single()))
        ' A second initApp in debug mode (here a Re-Init) keeps one mark in the title.
        Dim before As GeminiCore = Run(Function() M.Gemini)
        [Do](Sub() M.ToolStripMenuItemReInit.PerformClick())
        ' Re-Init builds a new Gemini core, so waiting for a different, alive instance shows it
        ' finished.
        Assert.True(WaitFor(Function() M.Gemini IsNot before AndAlso M.Gemini.geminiAlive))
        Assert.Equal("Gemini Multi Control   D E B U G   M O D E", Run(Function() M.Text))
        [Do](Sub() M.Text = "Gemini Multi Control")
        ' Without the Debug setting initApp must leave the plain title unchanged.
        Connect(amp)
        Assert.Equal("Gemini Multi Control", Run(Function() M.Text))
    End Sub

End Class
