' Fills the setup form's fields with defaults when it loads, then calls restoreSavedValues, so
' anything that call sets replaces those defaults. Afterwards, whichever connection-type radio
' button is checked decides which group boxes are enabled or shown. Any exception in these steps
' is logged, and the rest of the load is skipped.
Partial Public Class setup
    Inherits System.Windows.Forms.Form

    Private Sub setup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            CenterToParent()

            tbGeminiPort.Text = "9100"
            tbGeminiIP.Text = "10.0.0.5"

            tbTCIIP.Text = helper.GetIPv4Address()
            tbTCIPort.Text = "50001"

            tbTCPCatIP.Text = helper.GetIPv4Address()
            tbTCPCatPort.Text = "13013"

            tbUDPIP.Text = "127.0.0.1"
            tbUDPPort.Text = "12060"

            rbTCIRadio1.Checked = True
            rbTCIRadio2.Checked = False
            rbUseNone.Checked = True

            ' Every TCP timing control starts at its own Minimum, so these defaults always stay
            ' within the control's allowed range.
            numUpdateIntervall.Value = numUpdateIntervall.Minimum
            numTCPconnectTO.Value = numTCPconnectTO.Minimum
            numTCPreadDelay.Value = numTCPreadDelay.Minimum
            numTCPreadTO.Value = numTCPreadTO.Minimum
            numTCPsendTO.Value = numTCPsendTO.Minimum

            cbGeminiModel.SelectedItem = "HF-1K"
            numHighSWR.Value = 2
            tbDebugPath.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            numMiniHeight.Value = 127
            numMiniWidth.Value = 180
            ' This must run before the radio checks below, because the enabling logic reads the
            ' restored selection, not the rbUseNone default.
            restoreSavedValues()

            ' These are separate If blocks, so if more than one radio were checked, the later
            ' matching block would win for any group box it sets.
            If rbUseUDP.Checked Then
                gbTCI.Enabled = False
                gbTCI.Visible = False
                gbOmniRig.Enabled = False
                gbTCPCat.Enabled = False
                gbTCPCat.Visible = False
                gbUDP.Enabled = True
            End If

            If rbUseTCI.Checked Then
                gbTCI.Enabled = True
                gbTCI.Visible = True
                gbOmniRig.Enabled = False
                gbTCPCat.Enabled = False
                gbTCPCat.Visible = False
                gbUDP.Enabled = False
            End If

            ' The OmniRig and None branches change only Enabled, so the TCI and TCP CAT boxes keep
            ' whatever Visible state they already had.
            If rbUseOmniRig.Checked Then
                gbOmniRig.Enabled = True
                gbTCI.Enabled = False
                gbTCPCat.Enabled = False
                gbUDP.Enabled = False
            End If
            If rbUseTCPCat.Checked Then
                gbOmniRig.Enabled = False
                gbTCI.Enabled = False
                gbTCI.Visible = False
                gbTCPCat.Enabled = True
                gbTCPCat.Visible = True
                gbUDP.Enabled = False
            End If

            If rbUseNone.Checked Then
                gbOmniRig.Enabled = False
                gbTCI.Enabled = False
                gbTCPCat.Enabled = False
                gbUDP.Enabled = False
            End If
        Catch ex As Exception
            ' Because the handler returns here, an exception can leave both the field defaults and
            ' the group boxes only partly set.
            Main1.appLogger.writeDebug("Setup: load - EXCEPTION: " & ex.Message, LogLevel.Error)
            Return
        End Try

    End Sub


End Class
