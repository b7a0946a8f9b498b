' Handles settings-form events: choosing no radio connection disables the connection groups,
' clickable labels and buttons fill fixed default values into fields, and save-and-close either
' shows a notice when the radio type changes to OmniRig or shuts down and reinitialises the main
' window before closing.
Partial Public Class setup
    Inherits System.Windows.Forms.Form

   Private Sub rbUseNone_CheckedChanged(sender As Object, e As EventArgs) Handles rbUseNone.CheckedChanged
        Try
            If rbUseNone.Checked Then
                rbUseOmniRig.Checked = False
                rbUseTCPCat.Checked = False
                rbUseNone.Checked = True
                rbUseUDP.Checked = False
                gbUDP.Enabled = False

                gbTCI.Enabled = False
                gbTCI.Visible = False

                gbOmniRig.Enabled = False

                ' The TCP CAT group stays on screen but disabled, while the TCI group is hidden.
                gbTCPCat.Visible = True
                gbTCPCat.Enabled = False
            End If
        Catch ex As Exception
            Main1.appLogger.writeDebug("Setup: rbUseTCI.changed - " & "EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try

    End Sub

    Private Sub Label61_Click(sender As Object, e As EventArgs) Handles Label61.Click
        tbUDPOutAddress.Text = "127.0.0.1"
    End Sub

    Private Sub Label57_Click(sender As Object, e As EventArgs) Handles Label57.Click
        tbUDPOutPort.Text = "9110"
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        numTempMed.Value = 61
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        numTempHigh.Value = 65
    End Sub

    Private Async Sub btnSaveAndClose_Click(sender As Object, e As EventArgs) Handles btnSaveAndClose.Click
        ' If saving fails, the form simply stays open.
        If saveSettings() Then
            ' On this path the form stays open and no reconnect happens.
            If NewRadioType = "OmniRig" And OldRadioType <> "OmniRig" Then
                My.Forms.omnirignotice.Show()
            Else
                ' Connections are closed and awaited before the variables are reset and initApp
                ' runs, so initialisation starts with none left open.
                Await My.Forms.Main1.CloseAllConnections()
                My.Forms.Main1.ResetVariables()
                My.Forms.Main1.initApp()
                Me.Close()
            End If
        End If
    End Sub

End Class
