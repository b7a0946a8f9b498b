Imports System.Drawing
Imports GeminiTCI

<Collection("app")>
Public Class OmniRigTests
    Implements IDisposable

    Private ReadOnly amp As New StandIn("gemini")
    ''' <summary>
    ''' A file per test, so no test reads rig lines that another test wrote.
    ''' </summary>
    Private ReadOnly rigFile As String = Path.Combine(Path.GetTempPath(), "omnirig-" & Guid.NewGuid().ToString("N") & ".txt")

    Public Sub New()
        ' Set for this process before any re-init, so the OmniRig engine made by Start can find
        ' this file.
        Environment.SetEnvironmentVariable("OMNIRIG_STUB_FILE", rigFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        amp.Dispose()
        ' File.Delete does nothing when the file is missing, so a test that never wrote it still
        ' disposes cleanly.
        File.Delete(rigFile)
    End Sub

    ''' <summary>
    ''' Writes what OmniRig's rigs report (the stand-in reads the file every half second; a write
    ''' that meets that read is tried again).
    ''' </summary>
    Private Sub Rigs(ParamArray lines As String())
        ' Only an IOException leads to a retry; any other exception ends the test.
        Assert.True(Until(Function()
                              Try
                                  File.WriteAllLines(rigFile, lines)
                                  Return True
                              Catch ex As IOException
                                  Return False
                              End Try
                          End Function))
    End Sub

    Private Sub Start(rigNr As String)
        ' Settings come as section, key, value triples; the amplifier address uses amp's own port,
        ' so the re-init connects to this test's amplifier.
        ReInit("Radio", "Type", "OmniRig", "Omnirig", "RigNr", rigNr,
               "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", CStr(amp.Port))
        Assert.True(WaitFor(Function() M.OmniRigEngine IsNot Nothing AndAlso M.Gemini.geminiAlive AndAlso M.lblBandGemini.Text = "14MHz"), "no OmniRig")
    End Sub

    <Fact>
    Public Sub ShowsTheRigAndSwitchesTheAmplifiersBand()
        ' Written before Start, so the rig is on-line from the engine's first read.
        Rigs("Rig2.RigType=FT-991", "Rig2.Status=On-line", "Rig2.Freq=14074000", "Rig2.Mode=PM_SSB_U")
        Start("2")
        ' Rig1 is listed too, but only rig 2 is followed: its 3574000 would be band 3.5MHz, and
        ' the test checks that this band is never sent.
        Rigs("Rig1.RigType=IC-7300", "Rig1.Status=On-line", "Rig1.Freq=3574000", "Rig1.Mode=PM_SSB_L",
             "Rig2.RigType=FT-991", "Rig2.Status=On-line", "Rig2.Freq=7074000", "Rig2.Mode=PM_CW_U", "Rig2.Tx=1", "Rig2.Split=1")
        Assert.True(amp.WaitLine("B7MHz"))
        ' Tx=1 paints the frequency Tomato and Split=1 shows the split label; PM_CW_U reads as CW.
        Assert.True(WaitFor(Function() M.OmniRigCommState AndAlso M.LblRadioname.Text = "FT-991" AndAlso M.LblRadioInterface.Text = "OmniRig FT-991" AndAlso
                                M.LblBandRadio.Text = "7MHz" AndAlso M.LblMode.Text = "CW" AndAlso M.LblSplit.Visible AndAlso M.LblFreqFromRadio.ForeColor = Color.Tomato))
        ' 7074000 Hz shows as 7074 kHz; formatting the expected text the same way keeps it in the
        ' current culture, for example 7,074.00.
        Assert.Equal(String.Format("{0:0,000.00}", 7074), Run(Function() M.LblFreqFromRadio.Text))
        ' 21074000 gives B21MHz; PM_DIG_U reads as Data, and Tx=0 turns the frequency LawnGreen.
        Rigs("Rig2.RigType=FT-991", "Rig2.Status=On-line", "Rig2.Freq=21074000", "Rig2.Mode=PM_DIG_U", "Rig2.Tx=0", "Rig2.Split=0")
        Assert.True(amp.WaitLine("B21MHz"))
        Assert.DoesNotContain("B3.5MHz", amp.Received())
        Assert.True(WaitFor(Function() M.LblMode.Text = "Data" AndAlso Not M.LblSplit.Visible AndAlso M.LblFreqFromRadio.ForeColor = Color.LawnGreen))
    End Sub

    <Fact>
    Public Sub RigsThatAreNotReadyShowOffline()
        Rigs("Rig2.RigType=FT-991", "Rig2.Status=On-line", "Rig2.Freq=7074000")
        ' The file lists only Rig2 while rig 1 is chosen, so rig 1 counts as not configured.
        Start("1")
        Assert.True(WaitFor(Function() Not M.OmniRigCommState AndAlso M.LblConnState.Text = "OFFLINE" AndAlso M.lblCommDetails.Text.StartsWith("Rig is not configured")))
        ' Five outages of growing length, from 150 ms up to 750 ms; after each one the link must
        ' come back CONNECTED with its label visible.
        For i = 1 To 5
            Rigs("Rig1.RigType=IC-7300", "Rig1.Status=Rig is not responding", "Rig1.Freq=14074000")
            Assert.True(WaitFor(Function() M.lblCommDetails.Text = "Rig is not responding (IC-7300)" AndAlso M.LblConnState.Text = "OFFLINE"))
            Threading.Thread.Sleep(i * 150)
            Rigs("Rig1.RigType=IC-7300", "Rig1.Status=On-line", "Rig1.Freq=14074000")
            Assert.True(WaitFor(Function() M.OmniRigCommState AndAlso M.LblConnState.Text = "CONNECTED"))
            Assert.True(Run(Function() M.LblConnState.Visible), "outage " & i)
        Next
    End Sub

    <Fact>
    Public Sub TheRadioIconAsksForOmniRigsDialogAndHoverShowsTypeAndStatus()
        Rigs("Rig1.RigType=IC-7300", "Rig1.Status=On-line", "Rig1.Freq=14074000")
        Start("1")
        Assert.True(WaitFor(Function() M.OmniRigCommState))
        [Do](Sub() Click(M.pbRadioConnected))
        Assert.True(Run(Function() CType(M.OmniRigEngine, OmniRig.OmniRigX).DialogVisible))
        ' A mouse-enter cannot be performed, so its handler is raised by name.
        [Do](Sub() Raise(M, "LblRadioInterface_MouseEnter", M.LblRadioInterface, EventArgs.Empty))
        Assert.True(WaitFor(Function() M.LblRadioConnInfo.Text = "IC-7300 - On-line"))
    End Sub

    <Fact>
    Public Sub ShowRigParamsNamesTheModesAndLeavesFrequenciesOutsideTheBands()
        Rigs("Rig1.RigType=IC-7300", "Rig1.Status=On-line", "Rig1.Freq=14074000", "Rig1.Mode=PM_SSB_U")
        Start("1")
        ' Hidden as the designer starts it.
        [Do](Sub() M.LblMode.Visible = False)
        ' Starting with LSB after the USB above makes every step a change; the last step returns
        ' to USB.
        For Each kv In New Dictionary(Of String, String) From {{"PM_SSB_L", "LSB"}, {"PM_FM", "FM"}, {"PM_CW_L", "CW"}, {"PM_DIG_L", "Data"}, {"PM_AM", "AM"}, {"PM_SSB_U", "USB"}}
            Rigs("Rig1.RigType=IC-7300", "Rig1.Status=On-line", "Rig1.Freq=14074000", "Rig1.Mode=" & kv.Key)
            Assert.True(WaitFor(Function() M.LblMode.Text = kv.Value AndAlso M.LblMode.Visible), kv.Key)
        Next
        amp.Clear()
        ' 15 MHz lies in no band, so the band label empties and no band command may go out.
        Rigs("Rig1.RigType=IC-7300", "Rig1.Status=On-line", "Rig1.Freq=15000000", "Rig1.Mode=PM_SSB_U")
        Assert.True(WaitFor(Function() M.LblFreqFromRadio.Text = String.Format("{0:0,000.00}", 15000) AndAlso M.LblBandRadio.Text = ""))
        ' Half a second lets a late band command arrive before the check that none did.
        Threading.Thread.Sleep(500)
        Assert.DoesNotContain(amp.Received(), Function(l) l.StartsWith("B"))
    End Sub

End Class
