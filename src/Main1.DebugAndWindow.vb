' Part of the main window class that handles debug logging of stored settings, window housekeeping
' and periodic UDP state reports. ReadINIForDebug reads each stored setting through GetSetting,
' which takes values from the per-user registry area kept for appname, and writes them one by one
' to appLogger at Debug level before marking the window title. Resize and move events repaint
' Panel1 and, when allowSavePos is set, save the window position. A timer builds a two-entry state
' dictionary from the radio and amplifier connection states and sends it as JSON through UDPSend,
' while the UDP radio selector retargets the listener. Dispose releases the designer component
' container before the base form.
Partial Public Class Main1
    Inherits Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Public Sub ReadINIForDebug()
        ' Every GetSetting call passes an empty default, so a key that was never saved shows in
        ' the log as its label with nothing after it rather than raising an error.
        Try
            ' Product name and version come from the assembly attributes through Application, so
            ' the log shows which build produced the settings that follow.
            appLogger.writeDebug("Software: " & Application.ProductName, LogLevel.Debug)
            appLogger.writeDebug("Software version: " & Application.ProductVersion, LogLevel.Debug)
            appLogger.writeDebug("Setting GeminiAddress: " & GetSetting(appname, "Amplifier", "GeminiAddress", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting GeminiPort: " & GetSetting(appname, "Amplifier", "GeminiPort", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting GeminiModel: " & GetSetting(appname, "Amplifier", "GeminiModel", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting GeminiHighSWR: " & GetSetting(appname, "Amplifier", "GeminiHighSWR", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting UseFahrenheit: " & GetSetting(appname, "Amplifier", "UseFahrenheit", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting GeminiTCP connect timout: " & GetSetting(appname, "Gemini-TCP", "TCPconnectTimeout", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting GeminiTCP read timeout: " & GetSetting(appname, "Gemini-TCP", "TCPreadTimeout", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting GeminiTCP send timeout: " & GetSetting(appname, "Gemini-TCP", "TCPsendTimeout", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting GeminiTCP read delay: " & GetSetting(appname, "Gemini-TCP", "TCPreadDelay", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting GeminiTCP updateinterval: " & GetSetting(appname, "Gemini-TCP", "UpdateIntervall", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting General AudioRadioFile: " & GetSetting(appname, "General", "AudioRadioLostFile", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting General AudioRadioLost: " & GetSetting(appname, "General", "AudioRadioLost", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting General AudioPALostFile: " & GetSetting(appname, "General", "AudioPALostFile", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting General AudioPALost: " & GetSetting(appname, "General", "AudioPALost", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting General FreqFontSize: " & GetSetting(appname, "General", "FreqFontSize", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting General RadioFontSize: " & GetSetting(appname, "General", "RadioFontSize", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting MiniView Startup: " & GetSetting(appname, "General", "MiniStartup", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting MiniView hide Main: " & GetSetting(appname, "General", "MiniHideMain", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting MiniView exits App: " & GetSetting(appname, "General", "MiniExitApp", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting MiniView onTop: " & GetSetting(appname, "General", "MiniOnTop", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting Radio Type: " & GetSetting(appname, "Radio", "Type", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting TCPIPCat IP: " & GetSetting(appname, "TCPIPCat", "TCPIPCatIP", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting TCPIPCat Port: " & GetSetting(appname, "TCPIPCat", "TCPIPCatPort", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting TCPIPCat Radioname: " & GetSetting(appname, "TCPIPCat", "TCPIPCatRadio", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting UDP IP: " & GetSetting(appname, "UDP", "UDPIP", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting UDP Port: " & GetSetting(appname, "UDP", "UDPPort", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting UDP RadioNr: " & GetSetting(appname, "UDP", "UDPRadioNr", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting OmniRig RigNr: " & GetSetting(appname, "Omnirig", "RigNr", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting AntChangeConfirm: " & GetSetting(appname, "General", "AntConfirm", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting PwrFactor: " & GetSetting(appname, "Amplifier", "GeminiPwrFactor", ""), LogLevel.Debug)
            ' Power values are read for each of the thirteen band keys from 630 down to 4,
            ' followed by the matching State keys in the same order; adding a band means adding a
            ' line to both groups.
            appLogger.writeDebug("Setting PWR-630: " & GetSetting(appname, "Amplifier", "PWR-630", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting PWR-160: " & GetSetting(appname, "Amplifier", "PWR-160", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting PWR-80: " & GetSetting(appname, "Amplifier", "PWR-80", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting PWR-60: " & GetSetting(appname, "Amplifier", "PWR-60", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting PWR-40: " & GetSetting(appname, "Amplifier", "PWR-40", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting PWR-30: " & GetSetting(appname, "Amplifier", "PWR-30", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting PWR-20: " & GetSetting(appname, "Amplifier", "PWR-20", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting PWR-17: " & GetSetting(appname, "Amplifier", "PWR-17", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting PWR-15: " & GetSetting(appname, "Amplifier", "PWR-15", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting PWR-12: " & GetSetting(appname, "Amplifier", "PWR-12", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting PWR-10: " & GetSetting(appname, "Amplifier", "PWR-10", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting PWR-6: " & GetSetting(appname, "Amplifier", "PWR-6", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting PWR-4: " & GetSetting(appname, "Amplifier", "PWR-4", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting State-630: " & GetSetting(appname, "Amplifier", "State-630", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting State-160: " & GetSetting(appname, "Amplifier", "State-160", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting State-80: " & GetSetting(appname, "Amplifier", "State-80", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting State-60: " & GetSetting(appname, "Amplifier", "State-60", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting State-40: " & GetSetting(appname, "Amplifier", "State-40", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting State-30: " & GetSetting(appname, "Amplifier", "State-30", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting State-20: " & GetSetting(appname, "Amplifier", "State-20", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting State-17: " & GetSetting(appname, "Amplifier", "State-17", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting State-15: " & GetSetting(appname, "Amplifier", "State-15", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting State-12: " & GetSetting(appname, "Amplifier", "State-12", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting State-10: " & GetSetting(appname, "Amplifier", "State-10", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting State-6: " & GetSetting(appname, "Amplifier", "State-6", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting State-4: " & GetSetting(appname, "Amplifier", "State-4", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting Send UDP: " & GetSetting(appname, "UDPOut", "Enabled", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting Send UDP IP: " & GetSetting(appname, "UDPOut", "IP", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting Send UDP Port: " & GetSetting(appname, "UDPOut", "Port", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting Temp Warning High: " & GetSetting(appname, "Amplifier", "TempWarnHigh", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting Temp Warning Med: " & GetSetting(appname, "Amplifier", "TempWarnMed", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting Temp Autostart: " & GetSetting(appname, "Amplifier", "TempAutostart", ""), LogLevel.Debug)
            appLogger.writeDebug("Setting DisableCheckUpdates: " & GetSetting(appname, "General", "DisableCheckUpdates", ""), LogLevel.Debug)
            ' A fixed marker line ends the settings dump, and the suffix check below keeps
            ' repeated calls from appending the debug title text twice.
            appLogger.writeDebug("main_load", LogLevel.Debug)
            ' The title marker is added only after every read above has succeeded, because any
            ' exception skips straight to the Catch.
            If Not Text.EndsWith("   D E B U G   M O D E") Then Text = Text & "   D E B U G   M O D E"
        Catch e As Exception

        End Try
    End Sub

    Private Sub Main1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Invalidating Panel1 on every size change queues a repaint of it, so anything drawn on it
        ' is redone at the new size instead of leaving stale regions.
        Panel1.Invalidate()
    End Sub

    Private Sub pbDonate_Click(sender As Object, e As EventArgs) Handles pbDonate.Click
        ' The donation link is a fixed string, and only its launch depends on the environment.
        Dim donateUrl As String = "https://www.paypal.com/donate/?business=DONATION_ACCOUNT_ID&no_recurring=0&item_name=Gemini-Multi-Control&currency_code=EUR"
        Try
            ' UseShellExecute must be True so the operating system opens the link with its default
            ' handler; without shell execution, starting a URL as a process fails on current .NET.
            Process.Start(New ProcessStartInfo(donateUrl) With {.UseShellExecute = True})
        Catch ex As Exception
            ' Any failure to launch, such as no registered handler for the link, is shown to the
            ' user in a message box and not propagated out of the click handler.
            MessageBox.Show("Error opening URL: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub TimerUDPSendState_Tick(sender As Object, e As EventArgs) Handles TimerUDPSendState.Tick
        ' On each tick the current radio and amplifier connection states are captured under the
        ' keys radio_connected and pa_connected; the values are typed as Object, so whatever
        ' RadioCommState and GeminiCommState hold goes unchanged to the JSON conversion.
        Dim radioState As New Dictionary(Of String, Object) From {
            {"radio_connected", RadioCommState},
            {"pa_connected", GeminiCommState}
        }
        ' The converted text goes to UDPSend, so the destination comes from UDPSend and the
        ' sending rate from this timer's interval.
        UDPSend.sendTxt(getJSON.ConvertStringToJson(radioState))
    End Sub

    Private Sub cbSelectUDPRadio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbSelectUDPRadio.SelectedIndexChanged
        ' The selection only takes effect in UDP mode; with any other commType the combo box
        ' change is ignored and UDPRadioNr keeps its old value.
        If commType = "UDP" Then
            ' A cleared selection gives Nothing here, which is passed straight on to UDPRadioNr.
            Dim newsel = CType(cbSelectUDPRadio.SelectedItem, String)
            UDPRadioNr = newsel
            ' Clearing the listener's last frequency drops the value remembered from the previous
            ' radio, so the first frequency from the newly chosen radio is not compared against
            ' it.
            udplisten.oldFreq = ""
            ' The connection icons are redrawn in the CONNECTING state so the switch is visible at
            ' once.
            drawUDPConnIcons(False, "CONNECTING", True)
        End If
    End Sub

    Private Sub Main1_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' Saving happens once when a user resize ends; allowSavePos gates it, so size changes made
        ' while the flag is False are not stored.
        If allowSavePos Then
            SavePosition(Me, appname)
        End If
    End Sub

    Private Sub Main1_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        ' LocationChanged fires repeatedly while the window is dragged and also when code moves
        ' it, so SavePosition runs for each step whenever allowSavePos is True.
        If allowSavePos Then
            SavePosition(Me, appname)
        End If
    End Sub

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose; on the finalizer path disposing
            ' is False and they are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block makes the base Form teardown run even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
