' Stand-in for a radio (or its control program) on a TCP CAT port speaking ZZ commands. It keeps
' one stored answer per four-letter command; a query (ZZxx;) is answered at once with ZZxx<value>;,
' a command with a value, from a client or a line on standard input (ZZFA00007074000;), replaces
' the stored value. Several commands may come in one write, split on ";".
Imports System.Net.Sockets
Imports System.Text

Public Class CatRadio
    Private ReadOnly answers As New Dictionary(Of String, String)
    Private ReadOnly stateLock As New Object

    Public Sub New(radioName As String)
        answers("ZZFA") = "00014074000"
        answers("ZZFB") = "00014074000"
        answers("ZZSW") = "0"
        answers("ZZSP") = "0"
        answers("ZZMD") = "01"
        answers("ZZZM") = radioName
    End Sub

    ''' <summary>
    ''' Applies every command in the text; returns the answers to its queries.
    ''' </summary>
    Public Function Apply(text As String) As String
        Dim reply As New StringBuilder
        For Each part In text.Split(";"c)
            Dim cmd As String = part.Trim()
            If cmd.Length < 4 Then Continue For
            Dim name As String = cmd.Substring(0, 4).ToUpper()
            SyncLock stateLock
                If cmd.Length > 4 Then
                    answers(name) = cmd.Substring(4)
                ElseIf answers.ContainsKey(name) Then
                    reply.Append(name & answers(name) & ";")
                End If
            End SyncLock
        Next
        Return reply.ToString()
    End Function

    Public Sub Condition(line As String)
        Apply(line)
    End Sub

    Public Sub Serve(client As TcpClient)
        Dim stream As NetworkStream = client.GetStream()
        Dim buffer(1023) As Byte
        Do
            Dim n As Integer = stream.Read(buffer, 0, buffer.Length)
            If n <= 0 Then Return
            Dim text As String = Encoding.ASCII.GetString(buffer, 0, n)
            Program.Print(text)
            Dim reply As Byte() = Encoding.ASCII.GetBytes(Apply(text))
            If reply.Length > 0 Then stream.Write(reply, 0, reply.Length)
        Loop
    End Sub
End Class
