Imports System.Diagnostics
Imports System.Net
Imports System.Text
Imports System.Threading

''' <summary>
''' Runs GeminiTCI.exe as a user starts it, with its own HOME (so its own Mono registry) and the
''' debug log switched on, and reads that log.
''' </summary>
Public Class App
    Implements IDisposable

    ''' <summary>
    ''' A new folder under the temp path for each App, named by a GUID, so no two runs share a
    ''' registry or a log.
    ''' </summary>
    Public ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "gmc-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly LogDir As String
    Private proc As Process

    ''' <summary>
    ''' settings are flat triples of section, key and value, for example "General", "MiniStartup",
    ''' "True"; a length that is not a multiple of three throws on the last partial triple.
    ''' </summary>
    Public Sub New(ParamArray settings As String())
        LogDir = Path.Combine(Home, "log")
        Directory.CreateDirectory(LogDir)
        ' Debug, with DebugPath set to LogDir, makes the program write the .log files that Log
        ' reads.
        Seed("General", "Debug", "1")
        Seed("General", "DebugPath", LogDir)
        Seed("General", "DisableCheckUpdates", "1")
        ' These are seeded after the defaults above, and Seed replaces an existing key, so a
        ' caller's triple overrides a default.
        For i = 0 To settings.Length - 1 Step 3
            Seed(settings(i), settings(i + 1), settings(i + 2))
        Next
    End Sub

    ''' <summary>
    ''' Writes one setting where Mono's GetSetting reads it.
    ''' </summary>
    Public Sub Seed(section As String, key As String, value As String)
        Dim dir As String = Path.Combine(Home, ".mono/registry/CurrentUser/software/vb and vba program settings/geminimulticontrol", section.ToLower())
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, "values.xml")
        Dim doc As XElement = If(IO.File.Exists(file), XElement.Load(file), New XElement("values"))
        ' Removing any value of the same name first keeps one entry per key, so the last Seed for
        ' a key wins.
        doc.Elements("value").Where(Function(v) v.@name = key).Remove()
        doc.Add(<value name=<%= key %> type="string"><%= value %></value>)
        doc.Save(file)
    End Sub

    Public Shared ReadOnly Property Exe As String
        Get
            Return Path.Combine(Path.GetDirectoryName(GetType(StandIn).Assembly.Location), "GeminiTCI.exe")
        End Get
    End Property

    Public Function Start(Optional args As String = "") As Process
        ' UseShellExecute must be False for EnvironmentVariables to take effect; the quotes keep
        ' an exe path with spaces as one argument.
        Dim psi As New ProcessStartInfo("mono", """" & Exe & """ " & args) With {.UseShellExecute = False}
        ' HOME decides where Mono keeps its registry, so the program reads the values Seed wrote
        ' under Home.
        psi.EnvironmentVariables("HOME") = Home
        Dim p As Process = Process.Start(psi)
        ' Only the first process started is ended by Dispose; later ones are the caller's to stop.
        If proc Is Nothing Then proc = p
        Return p
    End Function

    Public ReadOnly Property Log As String
        Get
            Dim text As String = ""
            For Each f In Directory.GetFiles(LogDir, "*.log")
                ' FileShare.ReadWrite lets a log be read while the running program still holds it
                ' open for writing.
                Using s As New FileStream(f, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), r As New StreamReader(s)
                    text &= r.ReadToEnd()
                End Using
            Next
            Return text
        End Get
    End Property

    ''' <summary>
    ''' Waits until the debug log holds the text.
    ''' </summary>
    Public Function WaitLog(text As String, Optional seconds As Integer = 20) As Boolean
        ' Every pass rereads all logs and then sleeps 200 ms; the loop tests the deadline at its
        ' end, so even zero seconds gives one check.
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            If Log.Contains(text) Then Return True
            Thread.Sleep(200)
        Loop While Now < until
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If proc IsNot Nothing AndAlso Not proc.HasExited Then proc.Kill()
            proc?.WaitForExit(10000)
        Catch
        End Try
    End Sub
End Class

''' <summary>
''' Serves the version file the update check reads, on this machine.
''' </summary>
Public Class VersionServer
    Implements IDisposable
    Public ReadOnly Url As String
    Public Requests As Integer
    Private ReadOnly listener As New HttpListener

    Public Sub New(version As String)
        Dim port As Integer = StandIn.FreePort()
        Url = "http://127.0.0.1:" & port & "/gmc-version.txt"
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        ' Each request gets the version text as its body and bumps Requests; once Dispose closes
        ' the listener, GetContext throws and the empty Catch ends the thread.
        Dim serve As New Threading.Thread(Sub()
                                              Try
                                                  Do
                                                      Dim ctx = listener.GetContext()
                                                      Requests += 1
                                                      Dim body As Byte() = Encoding.ASCII.GetBytes(version)
                                                      ctx.Response.OutputStream.Write(body, 0, body.Length)
                                                      ctx.Response.Close()
                                                  Loop
                                              Catch
                                              End Try
                                          End Sub) With {.IsBackground = True}
        serve.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class
