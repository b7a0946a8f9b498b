Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' A stand-in from stubs/ (Stubs.exe) as its own process: lines it prints are collected, lines for
''' its standard input are sent.
''' </summary>
Public Class StandIn
    Implements IDisposable

    ''' <summary>
    ''' The port stays fixed, so Stop followed by Start brings the stub back on the port the program
    ''' already uses.
    ''' </summary>
    Public ReadOnly Port As Integer
    Private ReadOnly args As String
    Private proc As Process
    Private ReadOnly lines As New List(Of String)

    ''' <summary>
    ''' A port of 0 picks a free one; startNow False lets the port go into the program's settings
    ''' before the stub runs.
    ''' </summary>
    Public Sub New(kind As String, Optional extra As String = "", Optional port As Integer = 0, Optional startNow As Boolean = True)
        Me.Port = If(port = 0, FreePort(), port)
        args = kind & " " & Me.Port & " " & extra
        If startNow Then Start()
    End Sub

    Private Shared ReadOnly rnd As New Random()

    ''' <summary>
    ''' A free TCP and UDP port below 32768: the program keeps the UDP output's port in a Short.
    ''' </summary>
    Public Shared Function FreePort() As Integer
        ' Draws ports until one binds for both TCP and UDP; a SocketException from either bind
        ' discards that draw. Both sockets are closed again, so the port is only known to have
        ' been free at that moment.
        Do
            Dim p As Integer = rnd.Next(20000, 32000)
            Try
                Dim l As New TcpListener(IPAddress.Any, p)
                l.Start()
                l.Stop()
                Dim u As New UdpClient(p)
                u.Close()
                Return p
            Catch ex As SocketException
            End Try
        Loop
    End Function

    Public Sub Start()
        Dim exe As String = Path.Combine(Path.GetDirectoryName(GetType(StandIn).Assembly.Location), "Stubs.exe")
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & args) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        proc = Process.Start(psi)
        ' The handler is attached before BeginOutputReadLine, so no line is read without being
        ' recorded; Nothing marks the end of the stream and is dropped.
        AddHandler proc.OutputDataReceived, Sub(s, e)
                                                If e.Data IsNot Nothing Then SyncLock lines : lines.Add(e.Data) : End SyncLock
                                            End Sub
        proc.BeginOutputReadLine()
        Assert.True(WaitLine(Function(l) l.StartsWith("listening")), "stand-in did not start")
    End Sub

    Public Sub [Stop]()
        If proc Is Nothing Then Return
        If Not proc.HasExited Then proc.Kill()
        proc.WaitForExit()
        ' Clearing here means a later Start's wait for "listening" can be met only by the new
        ' process.
        Clear()
    End Sub

    Public Sub Send(line As String)
        proc.StandardInput.WriteLine(line)
        proc.StandardInput.Flush()
    End Sub

    Public Sub Clear()
        SyncLock lines : lines.Clear() : End SyncLock
    End Sub

    Public Function Received() As List(Of String)
        ' The copy is taken under the lock, so callers can enumerate it while new lines keep
        ' arriving.
        SyncLock lines : Return lines.ToList() : End SyncLock
    End Function

    ''' <summary>
    ''' Checks every 50 ms against any line recorded since the last Clear. The body runs once before
    ''' the deadline is tested, so seconds = 0 still checks the lines already there.
    ''' </summary>
    Public Function WaitLine(match As Func(Of String, Boolean), Optional seconds As Double = 15) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            If Received().Any(match) Then Return True
            Thread.Sleep(50)
        Loop While Now < until
        Return False
    End Function

    Public Function WaitLine(text As String, Optional seconds As Double = 15) As Boolean
        ' Compares whole lines for equality, so "B14MHz" does not match "B14MHz,C".
        Return WaitLine(Function(l) l = text, seconds)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            [Stop]()
        Catch
        End Try
    End Sub
End Class
