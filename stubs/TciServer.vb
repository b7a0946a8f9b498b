' Stand-in for the TCI server of an SDR program: a plain ws:// websocket server. On each client's
' connect it sends the radio's state as TCI messages, one per frame; it answers the queries
' vfo:<rx>,<ch>; split_enable:<rx>; modulation:<rx>; from that state and only prints other text.
' Every line on standard input is a TCI message (vfo:0,0,7074000; trx:0,true; split_enable:0,true;
' modulation:0,cw; device:<name>;) that updates the state and goes to every client.
Imports System.IO
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text

Public Class TciServer
    Private device As String
    Private ReadOnly vfo As New Dictionary(Of String, String) From {{"0,0", "14074000"}, {"0,1", "14074000"}, {"1,0", "7074000"}, {"1,1", "7074000"}}
    Private ReadOnly modulation As New Dictionary(Of String, String) From {{"0", "usb"}, {"1", "lsb"}}
    Private ReadOnly trx As New Dictionary(Of String, String) From {{"0", "false"}, {"1", "false"}}
    Private ReadOnly split As New Dictionary(Of String, String) From {{"0", "false"}, {"1", "false"}}
    Private ReadOnly clients As New List(Of Stream)
    Private ReadOnly stateLock As New Object

    Public Sub New(deviceName As String)
        device = deviceName
    End Sub

    ''' <summary>
    ''' A TCI message from standard input: the state takes it and every client gets it.
    ''' </summary>
    Public Sub Condition(line As String)
        Dim message As String = line.TrimEnd(";"c) & ";"
        Dim name As String = Nothing, args As String() = Nothing
        If Not Parse(message, name, args) Then Return
        SyncLock stateLock
            Select Case name
                Case "device" : device = args(0)
                Case "vfo" : If args.Length = 3 Then vfo(args(0) & "," & args(1)) = args(2)
                Case "modulation" : If args.Length = 2 Then modulation(args(0)) = args(1)
                Case "trx" : If args.Length = 2 Then trx(args(0)) = args(1)
                Case "split_enable" : If args.Length = 2 Then split(args(0)) = args(1)
            End Select
        End SyncLock
        For Each c In ClientList()
            SendText(c, message)
        Next
    End Sub

    Private Function ClientList() As List(Of Stream)
        SyncLock clients
            Return clients.ToList()
        End SyncLock
    End Function

    Private Shared Function Parse(message As String, ByRef name As String, ByRef args As String()) As Boolean
        Dim text As String = message.Trim().TrimEnd(";"c)
        Dim colon As Integer = text.IndexOf(":"c)
        If colon < 0 Then Return False
        name = text.Substring(0, colon).ToLower()
        args = text.Substring(colon + 1).Split(","c)
        Return True
    End Function

    ''' <summary>
    ''' The answer to a query, or Nothing.
    ''' </summary>
    Private Function Answer(message As String) As String
        Dim name As String = Nothing, args As String() = Nothing
        If Not Parse(message, name, args) Then Return Nothing
        SyncLock stateLock
            Select Case name
                Case "vfo"
                    If args.Length = 2 AndAlso vfo.ContainsKey(args(0) & "," & args(1)) Then Return "vfo:" & args(0) & "," & args(1) & "," & vfo(args(0) & "," & args(1)) & ";"
                Case "split_enable"
                    If args.Length = 1 AndAlso split.ContainsKey(args(0)) Then Return "split_enable:" & args(0) & "," & split(args(0)) & ";"
                Case "modulation"
                    If args.Length = 1 AndAlso modulation.ContainsKey(args(0)) Then Return "modulation:" & args(0) & "," & modulation(args(0)) & ";"
            End Select
        End SyncLock
        Return Nothing
    End Function

    Private Function State() As List(Of String)
        SyncLock stateLock
            Dim messages As New List(Of String) From {"device:" & device & ";"}
            For Each kv In vfo
                messages.Add("vfo:" & kv.Key & "," & kv.Value & ";")
            Next
            For Each rx In {"0", "1"}
                messages.Add("modulation:" & rx & "," & modulation(rx) & ";")
                messages.Add("trx:" & rx & "," & trx(rx) & ";")
                messages.Add("split_enable:" & rx & "," & split(rx) & ";")
            Next
            Return messages
        End SyncLock
    End Function

    Public Sub Serve(client As TcpClient)
        Dim stream As NetworkStream = client.GetStream()
        If Not Handshake(stream) Then Return
        SyncLock clients
            clients.Add(stream)
        End SyncLock
        Try
            For Each m In State()
                SendText(stream, m)
            Next
            Do
                Dim opcode As Integer
                Dim payload As Byte() = ReadFrame(stream, opcode)
                If payload Is Nothing OrElse opcode = 8 Then
                    If payload IsNot Nothing Then SendFrame(stream, 8, {})
                    Return
                End If
                If opcode = 9 Then
                    SendFrame(stream, 10, payload)
                ElseIf opcode = 1 Then
                    Dim text As String = Encoding.UTF8.GetString(payload)
                    Program.Print(text)
                    ' A client message that sets a value, such as a vfo with a frequency or trx,
                    ' is only printed and leaves the state unchanged, whereas a real TCI server
                    ' acts on it.
                    Dim reply As String = Answer(text)
                    If reply IsNot Nothing Then SendText(stream, reply)
                End If
            Loop
        Finally
            SyncLock clients
                clients.Remove(stream)
            End SyncLock
        End Try
    End Sub

    ''' <summary>
    ''' Reads the HTTP upgrade request and answers it with the websocket accept key.
    ''' </summary>
    Private Function Handshake(stream As NetworkStream) As Boolean
        Dim key As String = Nothing
        Do
            Dim line As String = ReadLine(stream)
            If line Is Nothing Then Return False
            If line = "" Then Exit Do
            If line.StartsWith("Sec-WebSocket-Key:", StringComparison.OrdinalIgnoreCase) Then key = line.Substring(18).Trim()
        Loop
        If key Is Nothing Then Return False
        Dim accept As String
        Using sha As SHA1 = SHA1.Create()
            accept = Convert.ToBase64String(sha.ComputeHash(Encoding.ASCII.GetBytes(key & "258EAFA5-E914-47DA-95CA-C5AB0DC85B11")))
        End Using
        Dim response As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 101 Switching Protocols" & vbCrLf & "Upgrade: websocket" & vbCrLf &
                                                         "Connection: Upgrade" & vbCrLf & "Sec-WebSocket-Accept: " & accept & vbCrLf & vbCrLf)
        stream.Write(response, 0, response.Length)
        Return True
    End Function

    Private Shared Function ReadLine(stream As Stream) As String
        Dim sb As New StringBuilder
        Do
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Return Nothing
            If b = 10 Then Return sb.ToString().TrimEnd(ChrW(13))
            sb.Append(ChrW(b))
        Loop
    End Function

    Private Shared Function ReadExactly(stream As Stream, count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done As Integer = 0
        While done < count
            Dim n As Integer = stream.Read(buffer, done, count - done)
            If n <= 0 Then Return Nothing
            done += n
        End While
        Return buffer
    End Function

    ''' <summary>
    ''' One frame from a client (clients mask their payload); Nothing when the connection ends.
    ''' </summary>
    Private Shared Function ReadFrame(stream As Stream, ByRef opcode As Integer) As Byte()
        Dim head As Byte() = ReadExactly(stream, 2)
        If head Is Nothing Then Return Nothing
        opcode = head(0) And &HF
        Dim masked As Boolean = (head(1) And &H80) <> 0
        Dim length As Long = head(1) And &H7F
        If length = 126 Then
            Dim ext As Byte() = ReadExactly(stream, 2)
            If ext Is Nothing Then Return Nothing
            length = ext(0) * 256L + ext(1)
        ElseIf length = 127 Then
            Dim ext As Byte() = ReadExactly(stream, 8)
            If ext Is Nothing Then Return Nothing
            length = 0
            For Each b In ext
                length = length * 256 + b
            Next
        End If
        Dim mask As Byte() = If(masked, ReadExactly(stream, 4), {0, 0, 0, 0})
        If mask Is Nothing Then Return Nothing
        Dim payload As Byte() = If(length = 0, New Byte() {}, ReadExactly(stream, CInt(length)))
        If payload Is Nothing Then Return Nothing
        For i = 0 To payload.Length - 1
            payload(i) = payload(i) Xor mask(i Mod 4)
        Next
        Return payload
    End Function

    Private Shared Sub SendText(stream As Stream, text As String)
        SendFrame(stream, 1, Encoding.UTF8.GetBytes(text))
    End Sub

    Private Shared Sub SendFrame(stream As Stream, opcode As Integer, payload As Byte())
        Dim head As New List(Of Byte) From {CByte(&H80 Or opcode)}
        If payload.Length < 126 Then
            head.Add(CByte(payload.Length))
        Else
            head.AddRange({126, CByte(payload.Length \ 256), CByte(payload.Length Mod 256)})
        End If
        head.AddRange(payload)
        SyncLock stream
            Try
                stream.Write(head.ToArray(), 0, head.Count)
            Catch ex As IOException
            End Try
        End SyncLock
    End Sub
End Class
