' Stand-ins for the devices and host programs GeminiTCI talks to, one per verb:
'   gemini <port>        the Gemini amplifier (TCP, ../shared/gemini-protocol.md)
'   tci <port> [device]  the TCI server of an SDR program (websocket)
'   cat <port> [name]    a radio on a TCP CAT port (ZZ commands)
' Each prints every line it receives and takes new conditions as lines on standard input.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program

    Private ReadOnly outLock As New Object

    ''' <summary>
    ''' Prints one line at once, so a reading program sees it without delay.
    ''' </summary>
    Public Sub Print(line As String)
        SyncLock outLock
            Console.Out.WriteLine(line)
            Console.Out.Flush()
        End SyncLock
    End Sub

    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: Stubs.exe gemini <port> | tci <port> [device] | cat <port> [name]")
            Return 2
        End If
        Dim port As Integer = CInt(args(1))
        Select Case args(0).ToLower()
            Case "gemini"
                Dim amp As New GeminiAmp()
                Listen(port, AddressOf amp.Serve)
                ReadInput(AddressOf amp.Condition)
            Case "tci"
                Dim server As New TciServer(If(args.Length > 2, args(2), "StandIn"))
                Listen(port, AddressOf server.Serve)
                ReadInput(AddressOf server.Condition)
            Case "cat"
                Dim radio As New CatRadio(If(args.Length > 2, args(2), ""))
                Listen(port, AddressOf radio.Serve)
                ReadInput(AddressOf radio.Condition)
            Case Else
                Console.Error.WriteLine("unknown stand-in: " & args(0))
                Return 2
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Accepts clients on every address of this machine, each served on its own thread.
    ''' </summary>
    Public Sub Listen(port As Integer, serve As Action(Of TcpClient))
        Dim listener As New TcpListener(IPAddress.Any, port)
        listener.Start()
        Print("listening on " & port)
        Dim t As New Thread(Sub()
                                Do
                                    Dim client As TcpClient = listener.AcceptTcpClient()
                                    Dim worker As New Thread(Sub()
                                                                 Try
                                                                     serve(client)
                                                                 Catch ex As Exception
                                                                 End Try
                                                                 client.Close()
                                                             End Sub) With {.IsBackground = True}
                                    worker.Start()
                                Loop
                            End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    ''' <summary>
    ''' Hands every line of standard input to the stand-in until input ends.
    ''' </summary>
    Public Sub ReadInput(condition As Action(Of String))
        Do
            Dim line As String = Console.In.ReadLine()
            If line Is Nothing Then Return
            If line.Trim() <> "" Then condition(line.Trim())
        Loop
    End Sub

End Module
