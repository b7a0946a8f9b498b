' Fills the setup form's controls from values stored with GetSetting under the GeminiMultiControl
' application name. Those values cover the radio link, the amplifier connection, per-band power
' and state tables, mini-window sizes and debug options. One private routine reads every key as a
' string first, then maps each string onto its control. Depending on the key, an empty value gets
' a fixed default, the control's minimum, or the designer value left in place. A single outer
' handler wraps the whole run, so the first failed conversion ends the restore and only a log
' entry records it. The routine also seeds the OldRadioType field while that field is still empty.
Imports System.Net.Sockets
Imports System.IO.Ports
Imports System.Windows.Forms
Partial Public Class setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GetSetting returns the empty-string default passed here for any missing key, so most
    ''' branches below treat "" as "nothing stored". Conversions such as CInt, CDbl and CBool run
    ''' only in the mapping stage after all reads, and some can throw. A throw there leaves earlier
    ''' controls restored and later ones untouched.
    ''' </summary>
    Private Sub restoreSavedValues()
        Try
            ' ###########################################
            ' ############## RADIO CONTROL ##############
            ' ###########################################

            Dim value As String = GetSetting("GeminiMultiControl", "Radio", "Type", "")
            ' Brackets are needed because Variant is a reserved word in VB. The value is checked
            ' below only against "1" and "2" to pick the OmniRig rig button.
            Dim [variant] As String = GetSetting("GeminiMultiControl", "Omnirig", "RigNr", "")
            Dim TCIaddress As String = GetSetting("GeminiMultiControl", "TCI", "TCIaddress", "")
            Dim TCIport As String = GetSetting("GeminiMultiControl", "TCI", "TCIport", "")
            ' The second and third TCI endpoints are copied to their text boxes without an
            ' emptiness check. With nothing stored, they end up blank instead of keeping designer
            ' text.
            Dim TCIaddressDev2 As String = GetSetting("GeminiMultiControl", "TCI", "TCIaddressDev2", "")
            Dim TCIportDev2 As String = GetSetting("GeminiMultiControl", "TCI", "TCIportDev2", "")
            Dim TCIaddressDev3 As String = GetSetting("GeminiMultiControl", "TCI", "TCIaddressDev3", "")
            Dim TCIportDev3 As String = GetSetting("GeminiMultiControl", "TCI", "TCIportDev3", "")
            Dim TCIRadio As String = GetSetting("GeminiMultiControl", "TCI", "TCIRadio", "")
            Dim TCPIPCatIP As String = GetSetting("GeminiMultiControl", "TCPIPCat", "TCPIPCatIP", "")
            Dim TCPIPCatPort As String = GetSetting("GeminiMultiControl", "TCPIPCat", "TCPIPCatPort", "")
            Dim TCPIPCatRadio As String = GetSetting("GeminiMultiControl", "TCPIPCat", "TCPIPCatRadio", "")
            Dim TCPIPCatAllowKenwood As String = GetSetting("GeminiMultiControl", "TCPIPCat", "TCPIPCatAllowKenwood", "")
            Dim UDPIP As String = GetSetting("GeminiMultiControl", "UDP", "UDPIP", "")
            Dim UDPPort As String = GetSetting("GeminiMultiControl", "UDP", "UDPPort", "")
            Dim UDPRadioNr As String = GetSetting("GeminiMultiControl", "UDP", "UDPRadioNr", "")
            Dim GeminiAddress As String = GetSetting("GeminiMultiControl", "Amplifier", "GeminiAddress", "")
            Dim GeminiPort As String = GetSetting("GeminiMultiControl", "Amplifier", "GeminiPort", "")
            Dim GeminiModel As String = GetSetting("GeminiMultiControl", "Amplifier", "GeminiModel", "")
            ' Declared without a read because its conversion needs its own handler below, separate
            ' from the outer one.
            Dim GeminiHighSWR As Double
            Dim GeminiAntA As String = GetSetting("GeminiMultiControl", "Amplifier", "GeminiAntA", "")
            Dim GeminiAntB As String = GetSetting("GeminiMultiControl", "Amplifier", "GeminiAntB", "")
            Dim GeminiAntC As String = GetSetting("GeminiMultiControl", "Amplifier", "GeminiAntC", "")
            Dim DebugPath As String = GetSetting("GeminiMultiControl", "General", "DebugPath", "")
            Dim TCPconnectTO, TCPreadTO, TCPsendTO, TCPreadDelay, UpdateIntervall, AudioRadioLost, AudioRadioLostFile, AudioPALost, AudioPALostFile, Debug, DebugConsole As String

            Try
                ' CDbl throws on the empty default as well as on malformed text, so a missing key
                ' and a bad one both land in the catch. For example, no stored value gives 2.0,
                ' while a stored "3" gives 3.0. CDbl parses with the current culture's number
                ' format.
                GeminiHighSWR = CDbl(GetSetting("GeminiMultiControl", "Amplifier", "GeminiHighSWR", ""))
            Catch ex As Exception
                GeminiHighSWR = 2.0
            End Try

            TCPconnectTO = GetSetting("GeminiMultiControl", "Gemini-TCP", "TCPconnectTimeout", "")
            TCPreadTO = GetSetting("GeminiMultiControl", "Gemini-TCP", "TCPreadTimeout", "")
            TCPsendTO = GetSetting("GeminiMultiControl", "Gemini-TCP", "TCPsendTimeout", "")
            TCPreadDelay = GetSetting("GeminiMultiControl", "Gemini-TCP", "TCPreadDelay", "")
            UpdateIntervall = GetSetting("GeminiMultiControl", "Gemini-TCP", "UpdateIntervall", "")
            AudioRadioLost = GetSetting("GeminiMultiControl", "General", "AudioRadioLost", "")
            AudioRadioLostFile = GetSetting("GeminiMultiControl", "General", "AudioRadioLostFile", "")
            AudioPALost = GetSetting("GeminiMultiControl", "General", "AudioPALost", "")
            AudioPALostFile = GetSetting("GeminiMultiControl", "General", "AudioPALostFile", "")
            Debug = GetSetting("GeminiMultiControl", "General", "Debug", "")
            DebugConsole = GetSetting("GeminiMultiControl", "General", "DebugConsole", "")

            Dim ShowLastPeak As String = GetSetting("GeminiMultiControl", "General", "ShowLastPeak", "")
            Dim MiniStartup As String = GetSetting("GeminiMultiControl", "General", "MiniStartup", "")
            Dim MiniExitApp As String = GetSetting("GeminiMultiControl", "General", "MiniExitApp", "")
            Dim MiniHideMain As String = GetSetting("GeminiMultiControl", "General", "MiniHideMain", "")
            Dim MiniOnTop As String = GetSetting("GeminiMultiControl", "General", "MiniOnTop", "")
            Dim MiniHeight As String = GetSetting("GeminiMultiControl", "General", "MiniHeight", "")
            Dim MiniWidth As String = GetSetting("GeminiMultiControl", "General", "MiniWidth", "")
            Dim FreqFontSize As String = GetSetting("GeminiMultiControl", "General", "FreqFontSize", "")
            Dim RadioFontSize As String = GetSetting("GeminiMultiControl", "General", "RadioFontSize", "")
            Dim AntConfirm As String = GetSetting("GeminiMultiControl", "General", "AntConfirm", "")
            Dim Mini100 As String = GetSetting("GeminiMultiControl", "General", "Mini100", "")

            Dim PwrFactor As String = GetSetting("GeminiMultiControl", "Amplifier", "GeminiPwrFactor", "")
            Dim PWR630 As String = GetSetting("GeminiMultiControl", "Amplifier", "PWR-630", "")
            Dim PWR160 As String = GetSetting("GeminiMultiControl", "Amplifier", "PWR-160", "")
            Dim PWR80 As String = GetSetting("GeminiMultiControl", "Amplifier", "PWR-80", "")
            Dim PWR60 As String = GetSetting("GeminiMultiControl", "Amplifier", "PWR-60", "")
            Dim PWR40 As String = GetSetting("GeminiMultiControl", "Amplifier", "PWR-40", "")
            Dim PWR30 As String = GetSetting("GeminiMultiControl", "Amplifier", "PWR-30", "")
            Dim PWR20 As String = GetSetting("GeminiMultiControl", "Amplifier", "PWR-20", "")
            Dim PWR17 As String = GetSetting("GeminiMultiControl", "Amplifier", "PWR-17", "")
            Dim PWR15 As String = GetSetting("GeminiMultiControl", "Amplifier", "PWR-15", "")
            Dim PWR12 As String = GetSetting("GeminiMultiControl", "Amplifier", "PWR-12", "")
            Dim PWR10 As String = GetSetting("GeminiMultiControl", "Amplifier", "PWR-10", "")
            Dim PWR6 As String = GetSetting("GeminiMultiControl", "Amplifier", "PWR-6", "")
            Dim PWR4 As String = GetSetting("GeminiMultiControl", "Amplifier", "PWR-4", "")
            Dim State630 As String = GetSetting("GeminiMultiControl", "Amplifier", "State-630", "")
            Dim State160 As String = GetSetting("GeminiMultiControl", "Amplifier", "State-160", "")
            Dim State80 As String = GetSetting("GeminiMultiControl", "Amplifier", "State-80", "")
            Dim State60 As String = GetSetting("GeminiMultiControl", "Amplifier", "State-60", "")
            Dim State40 As String = GetSetting("GeminiMultiControl", "Amplifier", "State-40", "")
            Dim State30 As String = GetSetting("GeminiMultiControl", "Amplifier", "State-30", "")
            Dim State20 As String = GetSetting("GeminiMultiControl", "Amplifier", "State-20", "")
            Dim State17 As String = GetSetting("GeminiMultiControl", "Amplifier", "State-17", "")
            Dim State15 As String = GetSetting("GeminiMultiControl", "Amplifier", "State-15", "")
            Dim State12 As String = GetSetting("GeminiMultiControl", "Amplifier", "State-12", "")
            Dim State10 As String = GetSetting("GeminiMultiControl", "Amplifier", "State-10", "")
            Dim State6 As String = GetSetting("GeminiMultiControl", "Amplifier", "State-6", "")
            Dim State4 As String = GetSetting("GeminiMultiControl", "Amplifier", "State-4", "")
            Dim DisableCheckUpdates As String = GetSetting("GeminiMultiControl", "General", "DisableCheckUpdates", "")

            Dim UDPOutEnabled As String = GetSetting("GeminiMultiControl", "UDPOut", "Enabled", "")
            Dim UDPOutAddress As String = GetSetting("GeminiMultiControl", "UDPOut", "IP", "")
            Dim UDPOutPort As String = GetSetting("GeminiMultiControl", "UDPOut", "Port", "")

            Dim TempHigh As String = GetSetting("GeminiMultiControl", "Amplifier", "TempWarnHigh", "")
            Dim TempMed As String = GetSetting("GeminiMultiControl", "Amplifier", "TempWarnMed", "")

            ' The stored radio type is matched as an exact string. An empty or unrecognised value
            ' sets none of the five buttons, so the designer selection stays. Each branch assigns
            ' all five, so the result does not depend on how the buttons are grouped.
            If value = "TCI" Then
                rbUseTCI.Checked = True
                rbUseOmniRig.Checked = False
                rbUseTCPCat.Checked = False
                rbUseNone.Checked = False
                rbUseUDP.Checked = False
            ElseIf value = "OmniRig" Then
                rbUseTCI.Checked = False
                rbUseOmniRig.Checked = True
                rbUseTCPCat.Checked = False
                rbUseNone.Checked = False
                rbUseUDP.Checked = False
            ElseIf value = "TCPIPCat" Then
                rbUseTCI.Checked = False
                rbUseOmniRig.Checked = False
                rbUseTCPCat.Checked = True
                rbUseNone.Checked = False
                rbUseUDP.Checked = False
            ElseIf value = "UDP" Then
                rbUseTCI.Checked = False
                rbUseOmniRig.Checked = False
                rbUseTCPCat.Checked = False
                rbUseNone.Checked = False
                rbUseUDP.Checked = True
            ElseIf value = "None" Then
                rbUseTCI.Checked = False
                rbUseOmniRig.Checked = False
                rbUseTCPCat.Checked = False
                rbUseNone.Checked = True
                rbUseUDP.Checked = False
            End If
            ' OldRadioType is only filled while empty, so once set it keeps the first type loaded.
            ' If no type is stored, it stays empty and can be filled on a later call.
            If OldRadioType = "" Then OldRadioType = value

            ' Any value other than "1" or "2" leaves both rig buttons as they were.
            If [variant] = "1" Then
                rbOmniRigNr1.Checked = True
                rbOmniRigNr2.Checked = False
            ElseIf [variant] = "2" Then
                rbOmniRigNr1.Checked = False
                rbOmniRigNr2.Checked = True
            End If

            ' MultiGemini Settings TCP
            If TCPconnectTO <> "" Then
                ' The stored number is clamped into the control's Minimum..Maximum before
                ' assignment, since an out-of-range Value would be rejected. With a range of 1 to
                ' 10, "25" becomes 10 and "0" becomes 1. CInt still throws on non-numeric text,
                ' and that ends the whole restore in the outer catch.
                Me.numTCPconnectTO.Value = Math.Max(numTCPconnectTO.Minimum, Math.Min(numTCPconnectTO.Maximum, CInt(TCPconnectTO)))
            Else
                ' A missing timeout falls back to the control's minimum, not to its designer
                ' value.
                Me.numTCPconnectTO.Value = numTCPconnectTO.Minimum
            End If
            If TCPreadTO <> "" Then
                Me.numTCPreadTO.Value = Math.Max(numTCPreadTO.Minimum, Math.Min(numTCPreadTO.Maximum, CInt(TCPreadTO)))
            Else
                Me.numTCPreadTO.Value = numTCPreadTO.Minimum
            End If
            If TCPsendTO <> "" Then
                Me.numTCPsendTO.Value = Math.Max(numTCPsendTO.Minimum, Math.Min(numTCPsendTO.Maximum, CInt(TCPsendTO)))
            Else
                Me.numTCPsendTO.Value = numTCPsendTO.Minimum
            End If
            If TCPreadDelay <> "" Then
                Me.numTCPreadDelay.Value = Math.Max(numTCPreadDelay.Minimum, Math.Min(numTCPreadDelay.Maximum, CInt(TCPreadDelay)))
            Else
                Me.numTCPreadDelay.Value = numTCPreadDelay.Minimum
            End If
            If UpdateIntervall <> "" Then
                ' The update interval follows the same clamp-or-minimum pattern as the timeouts
                ' above.
                Me.numUpdateIntervall.Value = Math.Max(numUpdateIntervall.Minimum, Math.Min(numUpdateIntervall.Maximum, CInt(UpdateIntervall)))
            Else
                Me.numUpdateIntervall.Value = numUpdateIntervall.Minimum
            End If


            ' MultiGemini Settings TCI
            If TCIaddress <> "" Then tbTCIIP.Text = TCIaddress
            If TCIport <> "" Then tbTCIPort.Text = TCIport
            tbTCIIPDev2.Text = TCIaddressDev2
            tbTCIPortDev2.Text = TCIportDev2
            tbTCIIPDev3.Text = TCIaddressDev3
            tbTCIPortDev3.Text = TCIportDev3
            ' Like the TCI address and port above, these keep their default text when nothing is
            ' stored.
            If UDPIP <> "" Then tbUDPIP.Text = UDPIP
            If UDPPort <> "" Then tbUDPPort.Text = UDPPort
            ' A missing radio number becomes 1. A stored one is assigned without the clamp used
            ' for the TCP values.
            If UDPRadioNr <> "" Then ebUDPRadioNr.Value = CInt(UDPRadioNr) Else ebUDPRadioNr.Value = 1
            If TCPIPCatIP <> "" Then tbTCPCatIP.Text = TCPIPCatIP
            If TCPIPCatPort <> "" Then tbTCPCatPort.Text = TCPIPCatPort
            ' Copied even when empty, which clears any text the box held.
            tbTCPCatRadio.Text = TCPIPCatRadio
            ' This only ever checks the box. A value other than "1" leaves its current state.
            If TCPIPCatAllowKenwood = "1" Then cbTCPCatAllowKenwood.Checked = True

            ' Gemini Settings
            If GeminiAddress <> "" Then tbGeminiIP.Text = GeminiAddress
            If GeminiPort <> "" Then tbGeminiPort.Text = GeminiPort
            ' The model choice has two outcomes: empty or "HF-1K" selects HF-1K, and any other
            ' stored text, including unknown names, selects DX1200.
            If GeminiModel = "" Or GeminiModel = "HF-1K" Then
                cbGeminiModel.SelectedItem = "HF-1K"
            Else
                cbGeminiModel.SelectedItem = "DX1200"
            End If

            ' The antenna labels are copied as stored, so an empty key blanks the label.
            tbAntA.Text = GeminiAntA
            tbAntB.Text = GeminiAntB
            tbAntC.Text = GeminiAntC

            ' GeminiHighSWR always holds a value by now, either from the key or the 2.0 fallback.
            ' It is assigned without the clamp applied to the TCP fields.
            numHighSWR.Value = GeminiHighSWR

            ' MultiGemini
            If TCIRadio = "1" Then
                ' These are two independent checks. A value other than "1" or "2" leaves both TCI
                ' radio buttons unchanged.
                rbTCIRadio1.Checked = True
                rbTCIRadio2.Checked = False
            End If
            If TCIRadio = "2" Then
                rbTCIRadio1.Checked = False
                rbTCIRadio2.Checked = True
            End If

            ' Debug
            tbAudioPAConnectionLost.Text = AudioPALostFile
            ' Both sound-file paths are copied even when empty.
            tbAudioRadioConnectionLost.Text = AudioRadioLostFile

            ' Empty clears the box. Otherwise CBool parses the text: "True" or a nonzero number
            ' such as "1" checks it. "False" or "0" leaves it unchanged, since there is no False
            ' branch. Any other text throws into the outer catch.
            If AudioPALost = "" Then
                cbAudioPAConnectionLost.Checked = False
            ElseIf CBool(AudioPALost) Then
                cbAudioPAConnectionLost.Checked = True
            End If
            ' Same rule as the PA sound flag: empty clears the box, CBool true checks it, and
            ' CBool false leaves it alone.
            If AudioRadioLost = "" Then
                cbAudioRadioConnectionLost.Checked = False
            ElseIf CBool(AudioRadioLost) Then
                cbAudioRadioConnectionLost.Checked = True
            End If
            ' Debug is matched against "1", while DebugConsole is matched against the literal
            ' "True". Each check only sets its box, so any other value keeps the current state.
            If Debug = "1" Then cbDebug.Checked = True
            If DebugConsole = "True" Then cbDebugConsole.Checked = True
            ' The debug path replaces the designer text only when something is stored.
            If DebugPath <> "" Then tbDebugPath.Text = DebugPath

            ' Extras
            If ShowLastPeak = "True" Then cbLastPeak.Checked = True
            ' These mini-window flags are compared with the literal "True" and are never cleared
            ' here. A stored "1" would not check them.
            If MiniStartup = "True" Then cbMiniStartup.Checked = True
            If MiniHideMain = "True" Then cbMiniHideMain.Checked = True
            If MiniExitApp = "True" Then cbMiniExitApp.Checked = True
            If MiniOnTop = "True" Then cbMiniOnTop.Checked = True
            If Mini100 = "True" Then cbMini100.Checked = True
            ' AntConfirm uses "1" rather than "True" as its set value.
            If AntConfirm = "1" Then cbAntConfirm.Checked = True

            ' A stored "0" is treated like a missing key, so zero falls back to the default height
            ' of 127. Other values go through CInt unclamped.
            If MiniHeight = "" Or MiniHeight = "0" Then
                numMiniHeight.Value = 127
            Else
                numMiniHeight.Value = CInt(MiniHeight)
            End If
            ' Same rule for the width, with a default of 180.
            If MiniWidth = "" Or MiniWidth = "0" Then
                numMiniWidth.Value = 180
            Else
                numMiniWidth.Value = CInt(MiniWidth)
            End If
            ' The font sizes follow the same empty-or-zero rule, defaulting to 15 for the
            ' frequency text and 11 for the radio text.
            If FreqFontSize = "" Or FreqFontSize = "0" Then
                numFreqFontSize.Value = 15
            Else
                numFreqFontSize.Value = CInt(FreqFontSize)
            End If
            If RadioFontSize = "" Or RadioFontSize = "0" Then
                numRadioFontSize.Value = 11
            Else
                numRadioFontSize.Value = CInt(RadioFontSize)
            End If

            ' Unlike the size fields, only an empty key takes the default of 100. A stored "0" is
            ' assigned as zero.
            If PwrFactor = "" Then
                numPwrFactor.Value = 100
            Else
                numPwrFactor.Value = CInt(PwrFactor)
            End If

            ' Each band's power entry is selected by its stored text, and an empty key selects the
            ' "none" item. The same pattern repeats for every band down to 4.
            If PWR630 = "" Then
                cb630.SelectedItem = "none"
            Else
                cb630.SelectedItem = PWR630
            End If

            If PWR160 = "" Then
                cb160.SelectedItem = "none"
            Else
                cb160.SelectedItem = PWR160
            End If

            If PWR80 = "" Then
                cb80.SelectedItem = "none"
            Else
                cb80.SelectedItem = PWR80
            End If

            If PWR60 = "" Then
                cb60.SelectedItem = "none"
            Else
                cb60.SelectedItem = PWR60
            End If

            If PWR40 = "" Then
                cb40.SelectedItem = "none"
            Else
                cb40.SelectedItem = PWR40
            End If

            If PWR30 = "" Then
                cb30.SelectedItem = "none"
            Else
                cb30.SelectedItem = PWR30
            End If

            If PWR20 = "" Then
                cb20.SelectedItem = "none"
            Else
                cb20.SelectedItem = PWR20
            End If

            If PWR17 = "" Then
                cb17.SelectedItem = "none"
            Else
                cb17.SelectedItem = PWR17
            End If

            If PWR15 = "" Then
                cb15.SelectedItem = "none"
            Else
                cb15.SelectedItem = PWR15
            End If

            If PWR12 = "" Then
                cb12.SelectedItem = "none"
            Else
                cb12.SelectedItem = PWR12
            End If

            If PWR10 = "" Then
                cb10.SelectedItem = "none"
            Else
                cb10.SelectedItem = PWR10
            End If

            If PWR6 = "" Then
                cb6.SelectedItem = "none"
            Else
                cb6.SelectedItem = PWR6
            End If

            If PWR4 = "" Then
                cb4.SelectedItem = "none"
            Else
                cb4.SelectedItem = PWR4
            End If

            ' The per-band state combos use the same rule as the power combos: empty selects
            ' "none", otherwise the stored text is selected.
            If State630 = "" Then
                cbState630.SelectedItem = "none"
            Else
                cbState630.SelectedItem = State630
            End If

            If State160 = "" Then
                cbState160.SelectedItem = "none"
            Else
                cbState160.SelectedItem = State160
            End If

            If State80 = "" Then
                cbState80.SelectedItem = "none"
            Else
                cbState80.SelectedItem = State80
            End If

            If State60 = "" Then
                cbState60.SelectedItem = "none"
            Else
                cbState60.SelectedItem = State60
            End If

            If State40 = "" Then
                cbState40.SelectedItem = "none"
            Else
                cbState40.SelectedItem = State40
            End If

            If State30 = "" Then
                cbState30.SelectedItem = "none"
            Else
                cbState30.SelectedItem = State30
            End If

            If State20 = "" Then
                cbState20.SelectedItem = "none"
            Else
                cbState20.SelectedItem = State20
            End If

            If State17 = "" Then
                cbState17.SelectedItem = "none"
            Else
                cbState17.SelectedItem = State17
            End If

            If State15 = "" Then
                cbState15.SelectedItem = "none"
            Else
                cbState15.SelectedItem = State15
            End If

            If State12 = "" Then
                cbState12.SelectedItem = "none"
            Else
                cbState12.SelectedItem = State12
            End If

            If State10 = "" Then
                cbState10.SelectedItem = "none"
            Else
                cbState10.SelectedItem = State10
            End If

            If State6 = "" Then
                cbState6.SelectedItem = "none"
            Else
                cbState6.SelectedItem = State6
            End If

            If State4 = "" Then
                cbState4.SelectedItem = "none"
            Else
                cbState4.SelectedItem = State4
            End If

            ' Unlike most flags above, this sets the box in both directions, so anything other
            ' than "1", including a missing key, unchecks it.
            If DisableCheckUpdates = "1" Then
                cbDisableCheckUpdates.Checked = True
            Else
                cbDisableCheckUpdates.Checked = False
            End If

            ' The UDP output flag is also two-way, and only "1" enables it.
            If UDPOutEnabled = "1" Then
                cbUDPOut.Checked = True
            Else
                cbUDPOut.Checked = False
            End If
            ' The address and port are copied as stored, so missing keys leave these boxes empty.
            tbUDPOutAddress.Text = UDPOutAddress
            tbUDPOutPort.Text = UDPOutPort

            ' Gemini temperature warning values
            If TempHigh = "" Or TempHigh = "0" Then
                ' An empty or "0" high-temperature setting gives the default of 70.
                numTempHigh.Value = 70
            Else
                Try
                    ' The inner Try covers both a CDbl failure on non-numeric text and a rejected
                    ' assignment to the control. Either way, a bad stored value reverts to 70
                    ' without ending the restore.
                    numTempHigh.Value = CDbl(TempHigh)
                Catch ex As Exception
                    numTempHigh.Value = 70
                End Try
            End If

            If TempMed = "" Or TempMed = "0" Then
                ' The medium threshold defaults to 61 under the same empty-or-zero rule.
                numTempMed.Value = 61
            Else
                Try
                    ' As with the high threshold, any parse or assignment failure falls back to 61
                    ' inside the inner handler.
                    numTempMed.Value = CDbl(TempMed)
                Catch ex As Exception
                    numTempMed.Value = 61
                End Try
            End If

            ' Read inline instead of with the other keys. "1" checks the box, and any other value,
            ' including a missing key, unchecks it.
            If GetSetting("GeminiMultiControl", "Amplifier", "UseFahrenheit", "") = "1" Then
                cbFahrenheit.Checked = True
            Else
                cbFahrenheit.Checked = False
            End If

        Catch ex As Exception
            ' Any exception not caught by an inner handler, from CInt, CBool or a control
            ' assignment, lands here. The controls after the failing line keep whatever they held,
            ' and this Error-level log entry is the only trace.
            Main1.appLogger.writeDebug("Setup: restoreSavedValues - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try

    End Sub

End Class
