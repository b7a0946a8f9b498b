Imports System.Media
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Shared helpers for Main1, Setup, GeminiCore, the radio links, about and temp.
''' </summary>
Module helper

    ''' <summary>
    ''' Dark menus: item backgrounds black, the selected item dim grey.
    ''' </summary>
    Public Class MyRenderer
        Inherits ToolStripProfessionalRenderer

        Protected Overrides Sub OnRenderMenuItemBackground(e As ToolStripItemRenderEventArgs)
            Dim back As Color = If(e.Item.Selected, Color.DimGray, Color.Black)
            Using b As New SolidBrush(back)
                e.Graphics.FillRectangle(b, New Rectangle(Point.Empty, e.Item.Size))
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' The amplifier's band name for a frequency in kHz (edges inclusive), "" outside every band.
    ''' </summary>
    Public Function getBand(kHz As Double) As String
        Select Case kHz
            Case 472 To 479 : Return "472kHz"
            Case 1800 To 2000 : Return "1.8MHz"
            Case 3500 To 4000 : Return "3.5MHz"
            Case 5060 To 5450 : Return "5MHz"
            Case 7000 To 7300 : Return "7MHz"
            Case 10100 To 10150 : Return "10MHz"
            Case 14000 To 14350 : Return "14MHz"
            Case 18068 To 18168 : Return "18MHz"
            Case 21000 To 21450 : Return "21MHz"
            Case 24890 To 24990 : Return "24MHz"
            Case 28000 To 29700 : Return "28MHz"
            Case 50000 To 54000 : Return "50MHz"
            Case 70000 To 71000 : Return "70MHz"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' "audioRadioLost" and "audioPALost" sound only while their alarm is on: the file from the
    ''' settings, else the built-in sound.
    ''' </summary>
    Public Sub playSound(name As String)
        Try
            Dim file As String
            Dim builtin As IO.Stream
            If name = "audioRadioLost" Then
                If Not Main1.AlarmRadio Then Return
                file = GetSetting(Main1.appname, "General", "AudioRadioLostFile", "")
                builtin = My.Resources.radioconnectionlost
            ElseIf name = "audioPALost" Then
                If Not Main1.AlarmGemini Then Return
                file = GetSetting(Main1.appname, "General", "AudioPALostFile", "")
                builtin = My.Resources.amplifierconnectionlost
            Else
                Return
            End If
            Dim player As SoundPlayer = If(file <> "", New SoundPlayer(file), New SoundPlayer(builtin))
            player.Play()
        Catch ex As Exception
            Main1.appLogger.writeDebug("helper: playSound " & name & " - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' pbLevelmeter is 300 px wide for 0–1250 W. A new peak moves the peak marker and its label to
    ''' the bar's end; TimerPeakHold puts them back.
    ''' </summary>
    Public Sub drawLevelMeter(watts As Double)
        With Main1
            Dim w As Integer = CInt(Math.Max(0, Math.Min(300, watts * 300 / 1250)))
            .pbLevelmeter.Width = w
            If watts > .peakhold Then
                .peakhold = watts
                .pbPeakHold.Left = .pbLevelmeter.Left + w
                .pbPeakHold.Visible = True
                .LblPeakPower.Left = .pbPeakHold.Left + 3
                .LblPeakPower.Text = CStr(watts)
                .LblPeakPower.Visible = True
                .TimerPeakHold.Stop()
                .timerPeakHoldTicks = 0
                .TimerPeakHold.Start()
            End If
        End With
    End Sub

    ''' <summary>
    ''' The SWR needle runs from x=136 at 1.0 to the meter's right edge at 3.0 and above; over the
    ''' high-SWR level the window flashes.
    ''' </summary>
    Public Sub drawSWRMeter(swr As Double)
        With Main1
            Dim rightEdge As Integer = .pbSWRMeter.Right - .pbSWRindicator.Width
            Dim part As Double = Math.Max(0, Math.Min(1, (swr - 1) / 2))
            .pbSWRindicator.Left = 136 + CInt(part * (rightEdge - 136))
            If swr > .highSWRLevel And Not .TimerFlashHighSWR.Enabled Then .TimerFlashHighSWR.Start()
        End With
    End Sub

    Public Function getReflectedPower(watts As Double, swr As Double) As Double
        Return watts * ((swr - 1) / (swr + 1)) ^ 2
    End Function

    Public Function CelsiusToFahrenheit(c As Double) As Double
        Return c * 9 / 5 + 32
    End Function

    ''' <summary>
    ''' True for a dotted IPv4 address such as 192.168.1.10.
    ''' </summary>
    Public Function IsIPAddressValid(s As String) As Boolean
        Dim parts() As String = If(s, "").Split("."c)
        If parts.Length <> 4 Then Return False
        For Each p In parts
            Dim n As Integer
            If p = "" OrElse p.Length > 3 OrElse Not p.All(AddressOf Char.IsDigit) OrElse Not Integer.TryParse(p, n) OrElse n > 255 Then Return False
        Next
        Return True
    End Function

    Public Function isValidPort(s As String) As Boolean
        Dim n As Integer
        Return If(s, "") <> "" AndAlso s.All(AddressOf Char.IsDigit) AndAlso Integer.TryParse(s, n) AndAlso n >= 1 AndAlso n <= 65535
    End Function

    ''' <summary>
    ''' This machine's first IPv4 address that is not loopback, else 127.0.0.1.
    ''' </summary>
    Public Function GetIPv4Address() As String
        Try
            For Each a In Dns.GetHostAddresses(Dns.GetHostName())
                If a.AddressFamily = AddressFamily.InterNetwork AndAlso Not IPAddress.IsLoopback(a) Then Return a.ToString()
            Next
        Catch ex As Exception
        End Try
        Return "127.0.0.1"
    End Function

    ''' <summary>
    ''' The donation check. No key verifier ships with this program, so every code is refused: the
    ''' donate button stays and the callsign label stays hidden.
    ''' </summary>
    Public Sub CheckDonationKey()
        Main1.pbDonate.Visible = True
        Main1.lblCallsign.Visible = False
    End Sub

    ''' <summary>
    ''' Asks for a donation code. No key verifier ships with this program, so every code is refused.
    ''' </summary>
    Public Sub EnterDonationKey()
        Dim code As String = InputBox("Please enter your donation code", "Donation code")
        If code = "" Then Return
        MsgBox("The code '" & code & "' is not valid.")
    End Sub

End Module
