' Backs the settings dialog. The radio-button handlers clear the other connection buttons and
' switch the matching group boxes on or off, and the picker buttons fill the audio file and debug
' folder text boxes. saveSettings reads the controls, checks the chosen connection's address and
' port through helper, and then writes each value with the VB SaveSetting call under the
' application name GeminiMultiControl, in sections such as Radio, TCI, UDP, Amplifier and General.
' It returns False at the first failed check and True after the last write. Exceptions are logged
' through Main1.appLogger and also give False. The chosen connection type is also copied into
' NewRadioType.
Partial Public Class setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The connection type, connection address, OmniRig rig number and Gemini address and port are
    ''' all checked before the first SaveSetting, so a failure there leaves stored settings
    ''' untouched. The UDP output check comes much later, after most keys have already been written.
    ''' </summary>
    Private Function saveSettings() As Boolean
        Try

            ' radio stays "" unless a button is checked. The Ifs run in order and each overwrites
            ' the last, so if TCI and None were both checked, radio would end up as "None".
            Dim radio As String = ""
            Dim OmniRigNr As String
            Dim tciNR As String

            'immer erst die Radio Auswahl abfragen...
            If rbUseOmniRig.Checked Then radio = "OmniRig"
            If rbUseTCI.Checked Then radio = "TCI"
            If rbUseTCPCat.Checked Then radio = "TCPIPCat"
            If rbUseUDP.Checked Then radio = "UDP"

            If rbUseNone.Checked Then radio = "None"

            ' Reached when no connection button is checked at all. Nothing has been saved yet.
            If radio = "" Then
                MessageBox.Show("Please select a connection-type (OmniRig, TCI, TCPIPCat or None)")
                Return False
            End If

            ' Only TCI, TCPIPCat and UDP get address checks. OmniRig and None pass through the
            ' Select with nothing checked here. For TCI only the first device's address and port
            ' are checked.
            Select Case (radio)

                Case "TCI"
                    ' The empty test comes first so that a blank field gets the "please enter"
                    ' message rather than the invalid-address one. The IP test then runs before
                    ' the port test, so the user sees one message at a time.
                    If (tbTCIIP.Text = "") Or (tbTCIPort.Text = "") Then
                        MsgBox("Please enter IP address and port for TCI connection")
                        Return False
                    End If

                    If helper.IsIPAddressValid(tbTCIIP.Text) = False Then
                        MsgBox("IP-Address for TCI not valid!")
                        Return False
                    End If

                    If helper.isValidPort(tbTCIPort.Text) = False Then
                        MsgBox("Port for TCI not valid!")
                        Return False
                    End If


                Case "TCPIPCat"
                    If (tbTCPCatIP.Text = "") Or (tbTCPCatPort.Text = "") Then
                        MsgBox("Please enter IP address and port for TCPIP Cat connection")
                        Return False
                    End If

                    If helper.IsIPAddressValid(tbTCPCatIP.Text) = False Then
                        MsgBox("IP-Address for TCPIP Cat not valid!")
                        Return False
                    End If

                    If helper.isValidPort(tbTCPCatPort.Text) = False Then
                        MsgBox("Port for TCPIP Cat not valid!")
                        Return False
                    End If

                Case "UDP"
                    If (tbUDPIP.Text = "") Or (tbUDPPort.Text = "") Then
                        MsgBox("Please enter IP address and port for UDP connection")
                        Return False
                    End If

                    If helper.IsIPAddressValid(tbUDPIP.Text) = False Then
                        MsgBox("IP-Address for UDP not valid!")
                        Return False
                    End If

                    If helper.isValidPort(tbUDPPort.Text) = False Then
                        MsgBox("Port for UDP not valid!")
                        Return False
                    End If


            End Select

            ' NewRadioType is assigned before the OmniRig rig number and Gemini checks below, so
            ' it already holds the new type even when one of those checks makes the function
            ' return False.
            NewRadioType = radio

            ' A rig number is required only when OmniRig is the chosen connection.
            If (radio = "OmniRig") And (rbOmniRigNr1.Checked = False) And (rbOmniRigNr2.Checked = False) Then
                MsgBox("Please select the rig number for OmniRig")
                Return False
            End If

            ' Any state other than Nr1 being checked is stored as "2". That includes neither
            ' button being checked while another connection type is chosen.
            If rbOmniRigNr1.Checked = True Then
                OmniRigNr = "1"
            Else
                OmniRigNr = "2"
            End If

            ' Same rule for the TCI radio number: anything other than Radio1 checked is saved as
            ' "2".
            If rbTCIRadio1.Checked = True Then
                tciNR = "1"
            Else
                tciNR = "2"
            End If

            If (tbGeminiIP.Text = "") Or (tbGeminiPort.Text = "") Then
                MsgBox("Please enter IP address and port for Gemini-Amp connection")
                Return False
            End If

            ' Unlike the other address checks, this one only warns and carries on, because the
            ' message allows a hostname, which IsIPAddressValid may reject.
            If helper.IsIPAddressValid(tbGeminiIP.Text) = False Then
                MsgBox("IP address for Gemini maybe not valid. Pls check and be sure that it is a valid ip-address OR a hostname")
            End If

            ' The Gemini port, unlike the address, must pass or nothing is saved.
            If helper.isValidPort(tbGeminiPort.Text) = False Then
                MsgBox("Port for Gemini not valid")
                Return False
            End If

            ' Flags of this kind are stored as "1" for on and an empty string for off. The plain
            ' Checked values written further down (DebugConsole, ShowLastPeak and others) are
            ' stored as a Boolean turned into text instead, so the code that reads them back has
            ' to use the matching form for each key.
            If (cbFahrenheit.Checked = True) Then
                SaveSetting("GeminiMultiControl", "Amplifier", "UseFahrenheit", "1")

            Else
                SaveSetting("GeminiMultiControl", "Amplifier", "UseFahrenheit", "")

            End If


            ' From here on the values go to the registry. VB SaveSetting stores them under the
            ' current user's VB and VBA Program Settings key, as GeminiMultiControl, then section,
            ' then key. The fields for every connection type are saved, not just the chosen one,
            ' so their values are kept if the user switches type later.
            SaveSetting("GeminiMultiControl", "Radio", "Type", radio)
            SaveSetting("GeminiMultiControl", "Omnirig", "RigNr", OmniRigNr)
            SaveSetting("GeminiMultiControl", "TCI", "TCIaddress", tbTCIIP.Text)
            SaveSetting("GeminiMultiControl", "TCI", "TCIport", tbTCIPort.Text)
            ' The Dev2 and Dev3 TCI address and port fields are saved as typed, with no
            ' validation.
            SaveSetting("GeminiMultiControl", "TCI", "TCIaddressDev2", tbTCIIPDev2.Text) 'RX2 + RX3 colabria Orion !!!!!
            SaveSetting("GeminiMultiControl", "TCI", "TCIportDev2", tbTCIPortDev2.Text)
            SaveSetting("GeminiMultiControl", "TCI", "TCIaddressDev3", tbTCIIPDev3.Text)
            SaveSetting("GeminiMultiControl", "TCI", "TCIportDev3", tbTCIPortDev3.Text)
            SaveSetting("GeminiMultiControl", "TCI", "TCIRadio", tciNR)

            SaveSetting("GeminiMultiControl", "UDP", "UDPIP", tbUDPIP.Text)
            SaveSetting("GeminiMultiControl", "UDP", "UDPPort", tbUDPPort.Text)
            ' Value is a Decimal from a numeric control, and SaveSetting turns it into text
            ' implicitly, as with the other num controls below.
            SaveSetting("GeminiMultiControl", "UDP", "UDPRadioNr", ebUDPRadioNr.Value)

            SaveSetting("GeminiMultiControl", "TCPIPCat", "TCPIPCatIP", tbTCPCatIP.Text)
            SaveSetting("GeminiMultiControl", "TCPIPCat", "TCPIPCatPort", tbTCPCatPort.Text)
            SaveSetting("GeminiMultiControl", "TCPIPCat", "TCPIPCatRadio", tbTCPCatRadio.Text)

            If cbTCPCatAllowKenwood.Checked = True Then
                SaveSetting("GeminiMultiControl", "TCPIPCat", "TCPIPCatAllowKenwood", "1")
            Else
                SaveSetting("GeminiMultiControl", "TCPIPCat", "TCPIPCatAllowKenwood", "")
            End If


            'gemini amp + sonstige Einstellungen

            SaveSetting("GeminiMultiControl", "Amplifier", "GeminiAddress", tbGeminiIP.Text)
            ' The Gemini address is saved even if the earlier check only gave a warning.
            SaveSetting("GeminiMultiControl", "Amplifier", "GeminiPort", tbGeminiPort.Text)
            ' SelectedItem is an Object and is turned into text by SaveSetting. The same holds for
            ' the per-band power and state combo boxes below.
            SaveSetting("GeminiMultiControl", "Amplifier", "GeminiModel", cbGeminiModel.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "GeminiHighSWR", numHighSWR.Value)

            SaveSetting("GeminiMultiControl", "Amplifier", "GeminiAntA", tbAntA.Text)
            SaveSetting("GeminiMultiControl", "Amplifier", "GeminiAntB", tbAntB.Text)
            SaveSetting("GeminiMultiControl", "Amplifier", "GeminiAntC", tbAntC.Text)

            SaveSetting("GeminiMultiControl", "Gemini-TCP", "TCPconnectTimeout", numTCPconnectTO.Value)
            SaveSetting("GeminiMultiControl", "Gemini-TCP", "TCPreadTimeout", numTCPreadTO.Value)
            SaveSetting("GeminiMultiControl", "Gemini-TCP", "TCPsendTimeout", numTCPsendTO.Value)
            SaveSetting("GeminiMultiControl", "Gemini-TCP", "TCPreadDelay", numTCPreadDelay.Value)
            SaveSetting("GeminiMultiControl", "Gemini-TCP", "UpdateIntervall", numUpdateIntervall.Value)

            ' A blank debug path falls back to the user's Documents folder, so an empty path is
            ' never stored.
            If Not tbDebugPath.Text = "" Then
                SaveSetting("GeminiMultiControl", "General", "DebugPath", tbDebugPath.Text)
            Else
                SaveSetting("GeminiMultiControl", "General", "DebugPath", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
            End If

            SaveSetting("GeminiMultiControl", "General", "AudioRadioLostFile", tbAudioRadioConnectionLost.Text)
            SaveSetting("GeminiMultiControl", "General", "AudioPALostFile", tbAudioPAConnectionLost.Text)

            SaveSetting("GeminiMultiControl", "General", "AudioRadioLost", cbAudioRadioConnectionLost.Checked)
            SaveSetting("GeminiMultiControl", "General", "AudioPALost", cbAudioPAConnectionLost.Checked)

            ' A frequency font size of 0 becomes 15 and is also written back into the control, so
            ' the dialog shows the value that was saved.
            If numFreqFontSize.Value = 0 Then numFreqFontSize.Value = 15
            SaveSetting("GeminiMultiControl", "General", "FreqFontSize", numFreqFontSize.Value)

            ' A radio font size below 5, for example 3, becomes 11. Sizes of 5 and up are stored
            ' as they are.
            If numRadioFontSize.Value < 5 Then numRadioFontSize.Value = 11

            SaveSetting("GeminiMultiControl", "General", "RadioFontSize", numRadioFontSize.Value)

            SaveSetting("GeminiMultiControl", "Amplifier", "GeminiPwrFactor", numPwrFactor.Value)

            SaveSetting("GeminiMultiControl", "General", "DebugConsole", cbDebugConsole.Checked)
            SaveSetting("GeminiMultiControl", "General", "ShowLastPeak", cbLastPeak.Checked)
            SaveSetting("GeminiMultiControl", "General", "MiniStartup", cbMiniStartup.Checked)

            SaveSetting("GeminiMultiControl", "General", "MiniExitApp", cbMiniExitApp.Checked)
            SaveSetting("GeminiMultiControl", "General", "MiniHideMain", cbMiniHideMain.Checked)
            SaveSetting("GeminiMultiControl", "General", "MiniOnTop", cbMiniOnTop.Checked)
            SaveSetting("GeminiMultiControl", "General", "Mini100", cbMini100.Checked)

            SaveSetting("GeminiMultiControl", "General", "MiniHeight", numMiniHeight.Value)
            SaveSetting("GeminiMultiControl", "General", "MiniWidth", numMiniWidth.Value)

            ' AntConfirm and Debug use the "1"/"" form through an inline If rather than the
            ' Boolean text used just above.
            SaveSetting("GeminiMultiControl", "General", "AntConfirm", If(cbAntConfirm.Checked, "1", ""))
            SaveSetting("GeminiMultiControl", "General", "Debug", If(cbDebug.Checked, "1", ""))
            'Leistungseinstellungen
            SaveSetting("GeminiMultiControl", "Amplifier", "PWR-630", cb630.SelectedItem)
            ' One power entry per band, keyed PWR-630 down to PWR-4, each taken from that band's
            ' combo box.
            SaveSetting("GeminiMultiControl", "Amplifier", "PWR-160", cb160.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "PWR-80", cb80.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "PWR-60", cb60.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "PWR-40", cb40.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "PWR-30", cb30.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "PWR-20", cb20.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "PWR-17", cb17.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "PWR-15", cb15.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "PWR-12", cb12.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "PWR-10", cb10.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "PWR-6", cb6.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "PWR-4", cb4.SelectedItem)

            ' The state entries use the same band list and key suffixes as the power entries
            ' above.
            SaveSetting("GeminiMultiControl", "Amplifier", "State-630", cbState630.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "State-160", cbState160.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "State-80", cbState80.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "State-60", cbState60.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "State-40", cbState40.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "State-30", cbState30.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "State-20", cbState20.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "State-17", cbState17.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "State-15", cbState15.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "State-12", cbState12.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "State-10", cbState10.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "State-6", cbState6.SelectedItem)
            SaveSetting("GeminiMultiControl", "Amplifier", "State-4", cbState4.SelectedItem)

            'Gemini Amp PA Temp
            SaveSetting("GeminiMultiControl", "Amplifier", "TempWarnHigh", numTempHigh.Value)
            ' Together with TempWarnHigh, this holds the two temperature warning levels.
            SaveSetting("GeminiMultiControl", "Amplifier", "TempWarnMed", numTempMed.Value)
            ' Stored with the "1"/"" flag form.
            If cbDisableCheckUpdates.Checked = True Then
                SaveSetting("GeminiMultiControl", "General", "DisableCheckUpdates", "1")
            Else
                SaveSetting("GeminiMultiControl", "General", "DisableCheckUpdates", "")

            End If

            ' The UDP output address and port are checked only when the output is enabled. When it
            ' is off, only Enabled="" is written, and the earlier IP and Port keys stay as they
            ' were.
            If cbUDPOut.Checked Then
                Dim cbUDPOutEnabled As String
                Dim cbUDPOutIPtemp As String
                Dim cbUDPOutPorttemp As String

                cbUDPOutEnabled = "1"
                cbUDPOutIPtemp = tbUDPOutAddress.Text
                cbUDPOutPorttemp = tbUDPOutPort.Text

                ' A failure here returns False after nearly every other setting has been saved.
                ' Only the three UDPOut keys are skipped.
                If helper.IsIPAddressValid(cbUDPOutIPtemp) = False Then
                    MsgBox("IP-Address for UDP Output not valid!")
                    Return False
                End If

                If helper.isValidPort(cbUDPOutPorttemp) = False Then
                    MsgBox("Port for UDP Output not valid!")
                    Return False
                End If

                ' The address and port are written only after both checks pass, so the stored
                ' UDPOut group never holds a value that failed them.
                SaveSetting("GeminiMultiControl", "UDPOut", "Enabled", cbUDPOutEnabled)
                SaveSetting("GeminiMultiControl", "UDPOut", "IP", cbUDPOutIPtemp)
                SaveSetting("GeminiMultiControl", "UDPOut", "Port", cbUDPOutPorttemp)

            Else
                SaveSetting("GeminiMultiControl", "UDPOut", "Enabled", "")

            End If

            Return (True)
        Catch ex As Exception
            Main1.appLogger.writeDebug("Setup: saveSettings - EXCEPTION: " & ex.Message, LogLevel.Error)
            Return (False)

        End Try

    End Function

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, so this early exit lets only the newly
    ''' checked button act. Setting the other buttons to False runs their handlers again, and they
    ''' leave at their own first line. This one shows and enables the TCI group, hides the TCP Cat
    ''' group, and disables the OmniRig and UDP groups.
    ''' </summary>
    Private Sub RbUseTCI_CheckedChanged(sender As Object, e As EventArgs) Handles rbUseTCI.CheckedChanged
        Try
            If rbUseTCI.Checked = False Then Exit Sub

            rbUseOmniRig.Checked = False
            rbUseTCPCat.Checked = False
            rbUseNone.Checked = False

            gbTCI.Enabled = True
            gbTCI.Visible = True

            gbOmniRig.Enabled = False

            gbTCPCat.Visible = False
            gbTCPCat.Enabled = False
            gbUDP.Enabled = False

        Catch ex As Exception
            Main1.appLogger.writeDebug("Setup: rbUseTCI.changed - EXCEPTION: " & ex.Message, LogLevel.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Enables the OmniRig group and disables the TCI, UDP and TCP Cat groups without changing
    ''' their Visible state, so a group hidden by another handler stays hidden.
    ''' </summary>
    Private Sub RbUseOmniRig_CheckedChanged(sender As Object, e As EventArgs) Handles rbUseOmniRig.CheckedChanged
        Try
            If rbUseOmniRig.Checked = False Then Exit Sub
            rbUseTCI.Checked = False
            rbUseTCPCat.Checked = False
            rbUseNone.Checked = False
            rbUseUDP.Checked = False

            gbTCI.Enabled = False
            gbUDP.Enabled = False

            gbOmniRig.Enabled = True

            gbTCPCat.Enabled = False


        Catch ex As Exception
            Main1.appLogger.writeDebug("Setup: rbUseOmniRig.changed - EXCEPTION: " & ex.Message, LogLevel.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Shows and enables the TCP Cat group, hides and disables the TCI group, and disables the
    ''' OmniRig and UDP groups.
    ''' </summary>
    Private Sub rbUseTCPCat_CheckedChanged(sender As Object, e As EventArgs) Handles rbUseTCPCat.CheckedChanged
        Try
            If rbUseTCPCat.Checked = False Then Exit Sub
            rbUseOmniRig.Checked = False
            rbUseTCI.Checked = False
            rbUseNone.Checked = False
            rbUseUDP.Checked = False
            gbUDP.Enabled = False

            gbTCI.Enabled = False
            gbTCI.Visible = False
            gbOmniRig.Enabled = False

            gbTCPCat.Enabled = True
            gbTCPCat.Visible = True

        Catch ex As Exception
            Main1.appLogger.writeDebug("Setup: rbUseTCPCat.changed - EXCEPTION: " & ex.Message, LogLevel.Error)

        End Try
    End Sub

    ''' <summary>
    ''' OpenFileDialog1 is shared with the Gemini picker, so the filter and the suggested file name
    ''' are set again on each click. RestoreDirectory puts the process's current directory back once
    ''' the dialog closes. On Cancel the text box keeps its old value.
    ''' </summary>
    Private Sub pbSelectAudioRadio_Click(sender As Object, e As EventArgs) Handles pbSelectAudioRadio.Click
        Try

            OpenFileDialog1.Filter = "Wave Files (*.wav)|*.wav"
            OpenFileDialog1.RestoreDirectory = True
            OpenFileDialog1.FileName = "radio connection lost.wav"
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then tbAudioRadioConnectionLost.Text = OpenFileDialog1.FileName

        Catch ex As Exception
            Main1.appLogger.writeDebug("Setup: pbSelectAudioRadio - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the radio picker, but with its own suggested name and target text box.
    ''' </summary>
    Private Sub pbSelectAudioGemini_Click(sender As Object, e As EventArgs) Handles pbSelectAudioGemini.Click
        Try
            OpenFileDialog1.Filter = "Wave Files (*.wav)|*.wav"
            OpenFileDialog1.RestoreDirectory = True
            OpenFileDialog1.FileName = "pa connection lost.wav"
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then tbAudioPAConnectionLost.Text = OpenFileDialog1.FileName


        Catch ex As Exception
            Main1.appLogger.writeDebug("Setup: pbSelectAudioGemini - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Unchecking Debug also unchecks the console option. Checking Debug leaves the console box as
    ''' it is, and nothing here stops the console box from being checked while Debug is off.
    ''' </summary>
    Private Sub cbDebug_CheckedChanged(sender As Object, e As EventArgs) Handles cbDebug.CheckedChanged
        Try
            If cbDebug.Checked = False Then cbDebugConsole.Checked = False

        Catch ex As Exception
            Main1.appLogger.writeDebug("Setup: cbDebug.changed - EXCEPTION: " & ex.Message, LogLevel.Error)


        End Try

    End Sub

    ''' <summary>
    ''' The dialog always opens at Documents rather than at the path already in tbDebugPath. On
    ''' Cancel the text box is left unchanged.
    ''' </summary>
    Private Sub pbSelectDebugPath_Click(sender As Object, e As EventArgs) Handles pbSelectDebugPath.Click
        Try
            FolderBrowserDialog1.SelectedPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            FolderBrowserDialog1.Description = "Please select the folder for the debug files"
            FolderBrowserDialog1.ShowNewFolderButton = True
            If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then tbDebugPath.Text = FolderBrowserDialog1.SelectedPath


        Catch ex As Exception
            Main1.appLogger.writeDebug("Setup: pbSelectDebugPath - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    Private Sub TabRadio_Click(sender As Object, e As EventArgs) Handles TabRadio.Click

    End Sub


    ''' <summary>
    ''' Enables the UDP group, hides and disables the TCI group, and disables the OmniRig group. The
    ''' TCP Cat group is left visible but disabled.
    ''' </summary>
    Private Sub rbUseUDP_CheckedChanged(sender As Object, e As EventArgs) Handles rbUseUDP.CheckedChanged
        Try
            If rbUseUDP.Checked = False Then Exit Sub
            rbUseOmniRig.Checked = False
            rbUseTCPCat.Checked = False
            rbUseNone.Checked = False
            rbUseTCI.Checked = False

            gbUDP.Enabled = True
            gbTCI.Enabled = False
            gbTCI.Visible = False
            gbOmniRig.Enabled = False

            gbTCPCat.Visible = True
            gbTCPCat.Enabled = False

        Catch ex As Exception
            Main1.appLogger.writeDebug("Setup: rbUseTCI.changed - EXCEPTION: " & ex.Message, LogLevel.Error)


        End Try
    End Sub

End Class
