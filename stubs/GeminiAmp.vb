' Stand-in for the Gemini HF-1K / DX1200 amplifier: keeps the amplifier's state, changes it by the
' commands it receives and answers S, P and Z from it (../shared/gemini-protocol.md).
' Lines on standard input NAME=value replace a status field, e.g. PTT=TX, POWER=350W600,
' TEMPERATURE=63, TRIP=SWR; PAUSE=<ms> sends each answer line that long after its command letter.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Public Class GeminiAmp
    Private ReadOnly fieldNames As String() = {"BAND", "ANTENNA", "POWER", "VSWR", "CURRENT", "TEMPERATURE", "STATE", "PTT", "TRIP"}
    Private ReadOnly status As New Dictionary(Of String, String) From {
        {"BAND", "14MHZ"}, {"ANTENNA", "A"}, {"POWER", "0W0"}, {"VSWR", "0"}, {"CURRENT", "0"},
        {"TEMPERATURE", "35"}, {"STATE", "STANDBY"}, {"PTT", "RX"}, {"TRIP", "NONE"}}
    Private powerLevel As String = "PL"
    Private pause As Integer
    Private ReadOnly stateLock As New Object

    Public Sub Condition(line As String)
        Dim eq As Integer = line.IndexOf("="c)
        If eq < 0 Then Return
        Dim name As String = line.Substring(0, eq).Trim().ToUpper()
        If name = "PAUSE" Then pause = CInt(line.Substring(eq + 1).Trim())
        SyncLock stateLock
            If status.ContainsKey(name) Then status(name) = line.Substring(eq + 1).Trim()
        End SyncLock
    End Sub

    Public Function StatusLine() As String
        SyncLock stateLock
            Return String.Join(",", fieldNames.Select(Function(n) n & "=" & status(n)))
        End SyncLock
    End Function

    Public Sub Serve(client As TcpClient)
        Dim stream As NetworkStream = client.GetStream()
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim password As String = reader.ReadLine()
        Program.Print(password)
        If password <> "1234" Then Return
        Send(stream, "DxShop Gemini HF-1K @1.06@" & vbLf)
        Do
            Dim line As String = reader.ReadLine()
            If line Is Nothing Then Return
            line = line.Trim()
            Program.Print(line)
            Dim reply As String = Command(line)
            If reply Is Nothing Then Continue Do
            If pause = 0 Then
                Send(stream, line & vbLf & reply & vbLf)
            Else
                ' The answer line comes in a segment of its own.
                Send(stream, line & vbLf)
                Threading.Thread.Sleep(pause)
                Send(stream, reply & vbLf)
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Applies one command; returns the answer line of a query, Nothing for a command.
    ''' </summary>
    Public Function Command(line As String) As String
        SyncLock stateLock
            Select Case line.ToUpper()
                Case "S" : Return StatusLine()
                Case "P" : Return powerLevel
                Case "Z" : Return "DxShop@Gemini HF-1K@Version 1.06@"
                Case "R0" : status("STATE") = "STANDBY"
                Case "R1" : status("STATE") = "OPERATE"
                Case "PL", "PM", "PH" : powerLevel = line.ToUpper()
                Case "T" : status("TRIP") = "NONE"
                Case Else
                    If line.ToUpper().StartsWith("B") Then
                        Dim parts As String() = line.Substring(1).Split(","c)
                        If parts(0) <> "" Then status("BAND") = parts(0).ToUpper()
                        If parts.Length > 1 Then status("ANTENNA") = parts(1).ToUpper()
                    End If
            End Select
        End SyncLock
        Return Nothing
    End Function

    Private Sub Send(stream As NetworkStream, text As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
        stream.Write(bytes, 0, bytes.Length)
    End Sub
End Class
