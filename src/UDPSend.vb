' Sends ASCII text as UDP datagrams to one remote endpoint and shows the result on the main form's
' output label and LED timer. connect must run before sendTxt, because Send without an endpoint
' needs the default destination that connect sets. connect also recreates the client after
' disconnect has set it to Nothing. A failed connect or send turns the label red, stops the LED
' timer and resets the LED colour. sendcount counts only sends that did not throw.
Imports System.Text
Imports System.Net
Imports System.Net.Sockets

Module UDPSend
    'UDP sender

    Private udpClient As New UdpClient
    Private bytCommand() As Byte = New Byte() {}
    Private pRet As Integer
    Public sendcount As Long

    Public Sub connect(ipaddress, port)

        'Conecte
        Try
            If udpClient Is Nothing Then

                udpClient = New UdpClient
            End If

            ' Connecting a UDP socket only fixes the default remote endpoint and exchanges no
            ' packet, so an unreachable receiver is not detected here.
            udpClient.Connect(ipaddress, port)

            Main1.appLogger.writeDebug("UDPSend: connect to IP=" & ipaddress.ToString & " Port=" & port.ToString, LogLevel.Debug)
        Catch ex As Exception
            Main1.appLogger.writeDebug("UDPSend: EXCEPTION connect to IP=" & ipaddress.ToString & " Port=" & port.ToString & "msg=" & ex.Message, LogLevel.Error)
            Main1.UDPSendActive = False
            Main1.lblUDPOutput.ForeColor = Color.Red
            Main1.TimerUDPSendLED.Stop()
            Main1.LblUDPLed.BackColor = Color.OliveDrab
        End Try

    End Sub

    Public Sub disconnect()
        'Disconnecte
        Try
            udpClient.Close()
            udpClient.Dispose()
            udpClient = Nothing
        Catch ex As Exception
            Main1.appLogger.writeDebug("UDPSend: disconnect() Exception. ex=" & ex.Message, LogLevel.Error)
        End Try

    End Sub

    Public Sub sendTxt(txt)
        If (Main1.TimerUDPSendLED.Enabled = False) Then
            Main1.TimerUDPSendLED.Start()
        End If

        Try
            bytCommand = Encoding.ASCII.GetBytes(txt)
            pRet = udpClient.Send(bytCommand, bytCommand.Length)
            Main1.lblUDPOutput.ForeColor = Color.LawnGreen
            sendcount = sendcount + 1
        Catch ex As Exception
            Main1.appLogger.writeDebug("UDPSend: EXCEPTION sendTxt (" & txt & ") msg=" & ex.Message, LogLevel.Error)
            Main1.lblUDPOutput.ForeColor = Color.Red
            Main1.TimerUDPSendLED.Stop()
            Main1.LblUDPLed.BackColor = Color.OliveDrab
        End Try
    End Sub

End Module
