''' <summary>
''' A diagnostics form: on load it sets every "Lbl" label to "n/a" and pads each "Label" caption
''' with dots. It then fills in Main1's firmware, the stored radio type, and the connection state
''' that matches Main1.commType. Main1 can call geminiNotAlive to blank the "LblGem" values, and
''' closing the form clears Main1.diagActive.
''' </summary>
Public Class diag

    Private Sub diag_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        For Each c As Control In Me.Controls

            If c.GetType() = GetType(Label) Then

                If c.Name.Substring(0, 3) = "Lbl" Then

                    c.Text = "n/a"

                End If

            End If

        Next c

        Dim fill As Integer = 26

        Dim fillchar As String

        Dim totallength As Integer

        For Each c As Control In Me.Controls

            If c.GetType() = GetType(Label) Then

                If c.Name.Substring(0, 5) = "Label" Then

                    ' Each caption is padded to 26 characters so the values line up; for example,
                    ' an 8-character caption gets 18 dots.
                    totallength = fill - c.Text.Length

                    fillchar = New String("."c, totallength)

                    c.Text = c.Text & fillchar

                End If

            End If

        Next c

        LblGemFirmware.Text = Main1.firmware
        LblRadioType.Text = GetSetting("GeminiMultiControl", "Radio", "Type", "")

        Select Case Main1.commType

            Case "TCI"

                lblRadio.Text = Main1.TCICommState

            Case "OmniRig"

                lblRadio.Text = Main1.OmniRigCommState

            Case "UDP"

                lblRadio.Text = Main1.UDPCommState

            Case "TCPIPCat"

                lblRadio.Text = Main1.TCPIPCommState

            Case Else

                lblRadio.Text = "n/a"

        End Select


        LbAppversion.Text = Application.ProductName & " (Version " & Application.ProductVersion & ")"

        ' The timer keeps the send count live only if UDP sending was active when the form loaded.
        If Main1.UDPSendActive = True Then

            lblUDPSendCount.Text = UDPSend.sendcount
            TimerUpdateUDPSendCount.Start()

        Else

            TimerUpdateUDPSendCount.Stop()

        End If
    End Sub

    Public Sub geminiNotAlive()

        For Each c As Control In Me.Controls

            If c.GetType() = GetType(Label) Then

                ' Only labels whose names start with "LblGem" are reset; radio and version values
                ' keep their text.
                If c.Name.Substring(0, 6) = "LblGem" Then

                    c.Text = "n/a"

                End If

            End If

        Next c

    End Sub

    Private Sub diag_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Main1.diagActive = False
    End Sub

    Private Sub TimerUpdateUDPSendCount_Tick(sender As Object, e As EventArgs) Handles TimerUpdateUDPSendCount.Tick
        lblUDPSendCount.Text = UDPSend.sendcount
    End Sub
End Class
