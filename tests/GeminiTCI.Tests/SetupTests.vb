Imports System.Windows.Forms
Imports GeminiTCI

''' <summary>
''' Joins the "app" collection, so these tests run one at a time on the shared session.
''' </summary>
<Collection("app")>
Public Class SetupTests
    Implements IDisposable

    ''' <summary>
    ''' Read through My.Forms, which makes a new setup form once the last one was closed and
    ''' disposed.
    ''' </summary>
    Private ReadOnly Property S As setup
        Get
            Return GeminiTCI.My.MyProject.Forms.setup
        End Get
    End Property

    ''' <summary>
    ''' Opens Setup from the main window's menu.
    ''' </summary>
    Private Sub OpenSetup()
        [Do](Sub() M.SettingsToolStripMenuItem.PerformClick())
        Assert.True(WaitFor(Function() S.Visible), "Setup did not open")
    End Sub

    Private Sub SaveAndClose()
        ' Post is used because saving may open a message box; the tests call Answer right after to
        ' read and close it.
        Post(Sub() S.btnSaveAndClose.PerformClick())
    End Sub

    ''' <summary>
    ''' Closes Setup and waits until the form is gone, so that the menu makes a new one.
    ''' </summary>
    Private Sub CloseSetup()
        ' The current instance is caught first; reading S after the close would make a new form,
        ' and the wait would then never see the old one disposed.
        Dim form As setup = Run(Function() S)
        [Do](Sub() form.Close())
        Assert.True(WaitFor(Function() form.IsDisposed), "Setup did not close")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseSetup()
    End Sub

    <Fact>
    Public Sub OpensWithDefaultsOnAFreshProfileAndWithTheStoredValuesLater()
        ' Without a radio link chosen the program opens Setup itself.
        ReInit()
        Assert.True(WaitFor(Function() S.Visible))
        [Do](Sub()
                 Assert.Equal("10.0.0.5", S.tbGeminiIP.Text)
                 Assert.Equal("9100", S.tbGeminiPort.Text)
                 ' The TCI and TCP CAT fields default to this machine's IPv4 address, while UDP
                 ' defaults to the loopback address.
                 Assert.Equal(helper.GetIPv4Address(), S.tbTCIIP.Text)
                 Assert.Equal(helper.GetIPv4Address(), S.tbTCPCatIP.Text)
                 Assert.Equal("127.0.0.1", S.tbUDPIP.Text)
                 Assert.Equal("12060", S.tbUDPPort.Text)
                 Assert.Equal(180D, S.numMiniWidth.Value)
                 Assert.Equal(127D, S.numMiniHeight.Value)
                 Assert.Equal(70D, S.numTempHigh.Value)
                 Assert.Equal(61D, S.numTempMed.Value)
                 Assert.True(S.rbUseNone.Checked)
             End Sub)
        CloseSetup()
        ' Each string is section|key|value, split on the bar and stored under AppName, for example
        ' Radio, Type, TCI.
        For Each kv In {"Radio|Type|TCI", "TCI|TCIaddress|10.1.2.3", "General|MiniHeight|200", "Amplifier|TempWarnHigh|66", "Amplifier|PWR-20|MED", "UDPOut|Enabled|1"}
            Dim p = kv.Split("|"c)
            SaveSetting(AppName, p(0), p(1), p(2))
        Next
        ' The new form opened here reads the stored values: TCI as Type checks rbUseTCI, and
        ' PWR-20 fills cb20.
        OpenSetup()
        [Do](Sub()
                 Assert.True(S.rbUseTCI.Checked)
                 Assert.Equal("10.1.2.3", S.tbTCIIP.Text)
                 Assert.Equal(200D, S.numMiniHeight.Value)
                 Assert.Equal(66D, S.numTempHigh.Value)
                 Assert.Equal("MED", S.cb20.SelectedItem)
                 Assert.True(S.cbUDPOut.Checked)
             End Sub)
    End Sub

    <Fact>
    Public Sub EachLinkChoiceEnablesOnlyItsGroup()
        NoAmplifier()
        OpenSetup()
        [Do](Sub()
                 ' The two arrays are in the same order, so checking choice i must leave exactly
                 ' group i enabled, giving the one-element array {i}.
                 Dim groups = {S.gbTCI, S.gbOmniRig, S.gbTCPCat, S.gbUDP}
                 Dim choices = {S.rbUseTCI, S.rbUseOmniRig, S.rbUseTCPCat, S.rbUseUDP}
                 For i = 0 To 3
                     choices(i).Checked = True
                     Assert.Equal({i}, Enumerable.Range(0, 4).Where(Function(g) groups(g).Enabled).ToArray())
                 Next
                 S.rbUseNone.Checked = True
                 Assert.False(groups.Any(Function(g) g.Enabled))
             End Sub)
    End Sub

    ''' <summary>
    ''' A valid Radio None setup with the amplifier at the port; no UDP output.
    ''' </summary>
    Private Sub ValidNone(port As Integer)
        ' The baseline every save case starts from; each case then breaks one thing.
        S.rbUseNone.Checked = True
        S.tbGeminiIP.Text = "127.0.0.1"
        S.tbGeminiPort.Text = CStr(port)
        S.cbUDPOut.Checked = False
    End Sub

    <Fact>
    Public Sub SaveRefusesWhatIsMissingOrInvalidAndNothingReInits()
        NoAmplifier()
        OpenSetup()
        Dim gemini As GeminiCore = Run(Function() M.Gemini)
        ' Each key is the start of the expected message, and each action breaks one field: 300 is
        ' above 255 in an address, 70000 is above 65535 for a port, 1.2.3 has only three parts,
        ' and localhost is a name, not an address.
        Dim cases As New Dictionary(Of String, Action) From {
            {"Please select a connection-type", Sub() S.rbUseNone.Checked = False},
            {"Please enter IP address and port for TCI connection", Sub()
                                                                        S.rbUseTCI.Checked = True
                                                                        S.tbTCIIP.Text = ""
                                                                    End Sub},
            {"IP-Address for TCI not valid!", Sub()
                                                  S.rbUseTCI.Checked = True
                                                  S.tbTCIIP.Text = "300.1.1.1"
                                              End Sub},
            {"Port for TCPIP Cat not valid!", Sub()
                                                  S.rbUseTCPCat.Checked = True
                                                  S.tbTCPCatPort.Text = "70000"
                                              End Sub},
            {"IP-Address for UDP not valid!", Sub()
                                                  S.rbUseUDP.Checked = True
                                                  S.tbUDPIP.Text = "1.2.3"
                                              End Sub},
            {"Please select the rig number for OmniRig", Sub()
                                                             S.rbUseOmniRig.Checked = True
                                                             S.rbOmniRigNr1.Checked = False
                                                             S.rbOmniRigNr2.Checked = False
                                                         End Sub},
            {"Please enter IP address and port for Gemini-Amp connection", Sub() S.tbGeminiPort.Text = ""},
            {"IP-Address for UDP Output not valid!", Sub()
                                                         S.cbUDPOut.Checked = True
                                                         S.tbUDPOutAddress.Text = "localhost"
                                                     End Sub}}
        For Each c In cases
            [Do](Sub()
                     ValidNone(9100)
                     c.Value.Invoke()
                 End Sub)
            SaveAndClose()
            Assert.StartsWith(c.Key, Answer())
            ' The form stays open and M.Gemini is still the same object, so no refused save
            ' re-initialised anything.
            Assert.True(Run(Function() S.Visible AndAlso M.Gemini Is gemini), c.Key)
        Next
    End Sub

    <Fact>
    Public Sub AValidSaveStoresTheSettingsAndReInitsTheMainWindow()
        NoAmplifier()
        ' Using stops the amplifier when the test ends, after the re-init has been seen.
        Using amp As New StandIn("gemini")
            OpenSetup()
            [Do](Sub()
                     ValidNone(amp.Port)
                     ' localhost is accepted for the amplifier, but with a "maybe not valid"
                     ' warning that Answer closes before the save goes on.
                     S.tbGeminiIP.Text = "localhost"
                     S.numMiniWidth.Value = 250
                     S.numTempHigh.Value = 68
                     S.cbState40.SelectedItem = "Receive"
                     S.tbAntA.Text = "Beam"
                     S.cbUDPOut.Checked = True
                     S.tbUDPOutAddress.Text = "127.0.0.1"
                     S.tbUDPOutPort.Text = "9110"
                 End Sub)
            SaveAndClose()
            Assert.StartsWith("IP address for Gemini maybe not valid", Answer())
            ' 1234 on amp's port shows that the re-init connected with the saved address and port.
            Assert.True(amp.WaitLine("1234"))
            Assert.True(WaitFor(Function() M.Gemini.geminiAlive AndAlso M.UDPSendActive))
            For Each kv In {"Amplifier|GeminiAddress|localhost", "General|MiniWidth|250", "Amplifier|TempWarnHigh|68", "Amplifier|State-40|Receive", "Amplifier|GeminiAntA|Beam", "UDPOut|Port|9110", "Radio|Type|None"}
                Dim p = kv.Split("|"c)
                ' An empty default makes a missing key fail just as a wrong value does.
                Assert.Equal(p(2), GetSetting(AppName, p(0), p(1), ""))
            Next
            Assert.True(WaitFor(Function() S.Visible = False))
        End Using
    End Sub

    <Fact>
    Public Sub TheFirstSwitchToOmniRigShowsTheNoticeWhoseButtonReInits()
        NoAmplifier()
        OpenSetup()
        [Do](Sub()
                 ' A free port with no listener, so any re-init this save triggers finds no
                 ' amplifier.
                 ValidNone(StandIn.FreePort())
                 S.rbUseOmniRig.Checked = True
                 S.rbOmniRigNr2.Checked = True
             End Sub)
        SaveAndClose()
        Dim notice As omnirignotice = Nothing
        Assert.True(WaitFor(Function()
                                ' Read inside the wait because My.Forms may hand out a new notice
                                ' form; the last one read is the one clicked.
                                notice = GeminiTCI.My.MyProject.Forms.omnirignotice
                                Return notice.Visible
                            End Function))
        Assert.Equal("None", Run(Function() M.commType))
        [Do](Sub() notice.Button1.PerformClick())
        ' The button applies the saved choice: OmniRig with rig 2, and Setup is gone.
        Assert.True(WaitFor(Function() M.commType = "OmniRig" AndAlso M.OurRigNo = 2 AndAlso Not S.Visible))
    End Sub

    <Fact>
    Public Sub CancelClosesWithoutSaving()
        ReInit("Radio", "Type", "None", "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", "9101")
        OpenSetup()
        [Do](Sub()
                 S.tbGeminiPort.Text = "9200"
                 ' Closing without saving drops the 9200, so the stored port stays 9101.
                 S.btnClose.PerformClick()
             End Sub)
        Assert.True(WaitFor(Function() Not S.Visible))
        Assert.Equal("9101", GetSetting(AppName, "Amplifier", "GeminiPort", ""))
    End Sub

    <Fact>
    Public Sub DefaultButtonsAndPickersFillTheirFields()
        NoAmplifier()
        OpenSetup()
        [Do](Sub()
                 S.numTempMed.Value = 50
                 S.numTempHigh.Value = 50
                 S.Button1.PerformClick()
                 S.Button2.PerformClick()
                 Click(S.Label61)
                 Click(S.Label57)
                 Assert.Equal(61D, S.numTempMed.Value)
                 Assert.Equal(65D, S.numTempHigh.Value)
                 Assert.Equal("127.0.0.1", S.tbUDPOutAddress.Text)
                 Assert.Equal("9110", S.tbUDPOutPort.Text)
             End Sub)
        Dim wav As String = Path.Combine(Path.GetTempPath(), "lost.wav")
        ' One byte is enough, since only the chosen path is compared.
        File.WriteAllBytes(wav, {0})
        Post(Sub() Click(S.pbSelectAudioRadio))
        Assert.True(WaitFor(Function() DialogOpen()))
        [Do](Sub()
                 ' Mono's file dialog has no public way to type a name and press Open, so its
                 ' private combo box and button are reached by reflection.
                 Field(Of ComboBox)(S.OpenFileDialog1, GetType(FileDialog), "fileNameComboBox").Text = wav
                 Field(Of Button)(S.OpenFileDialog1, GetType(FileDialog), "openSaveButton").PerformClick()
             End Sub)
        Assert.True(WaitFor(Function() S.tbAudioRadioConnectionLost.Text = wav))
        ' The temp path without its trailing slash, which is the form the debug path box is
        ' expected to show.
        Dim folder As String = Path.GetTempPath().TrimEnd("/"c)
        Post(Sub() Click(S.pbSelectDebugPath))
        Assert.True(WaitFor(Function() DialogOpen()))
        [Do](Sub()
                 S.FolderBrowserDialog1.SelectedPath = folder
                 Field(Of Button)(S.FolderBrowserDialog1, GetType(FolderBrowserDialog), "okButton").PerformClick()
             End Sub)
        Assert.True(WaitFor(Function() S.tbDebugPath.Text = folder), Run(Function() S.tbDebugPath.Text))
    End Sub

    ''' <summary>
    ''' Mono's open, save and folder dialogs are forms of this type; only on the UI thread.
    ''' </summary>
    Private Function DialogOpen() As Boolean
        Return Application.OpenForms.Cast(Of Form)().Any(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible)
    End Function

    Private Function Field(Of T)(owner As Object, type As Type, name As String) As T
        ' GetField does not return private fields declared on a base class, so the caller passes
        ' the declaring type, such as FileDialog for OpenFileDialog1; with a wrong name GetField
        ' returns Nothing and GetValue throws.
        Return CType(type.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(owner), T)
    End Function
End Class
