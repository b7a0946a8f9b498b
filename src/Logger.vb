' Writes timestamped debug lines to one log file that is opened on first use, and can also echo
' each line to a colored console window. writeDebug does the work and calls writeToConsole when
' console output is on. Any failure turns debugging off for this instance for good, and it also
' clears the stored Debug setting.
Imports System.IO
Public Class Logger
    Private debugAbort As Boolean = False

    Private debugFile As String = ""
    Private fs As FileStream
    Private isDebugEnabled As Boolean
    Private logToConsole As Boolean
    Private logLock As New Object()

    ' P/Invoke für Konsolenfunktionen
    <Runtime.InteropServices.DllImport("kernel32.dll")>
    Private Shared Function AllocConsole() As Boolean
    End Function

    <Runtime.InteropServices.DllImport("kernel32.dll")>
    Private Shared Function FreeConsole() As Boolean
    End Function

    <Runtime.InteropServices.DllImport("kernel32.dll")>
    Private Shared Function GetConsoleWindow() As IntPtr
    End Function

    Public Sub New(debugEnabled As Boolean, logToConsole As Boolean)
        Me.isDebugEnabled = debugEnabled
        Me.logToConsole = logToConsole
    End Sub
    ''' <summary>
    ''' Has no effect once an earlier failure has set debugAbort.
    ''' </summary>
    Public Sub SetDebug(enabled As Boolean)
        Me.isDebugEnabled = enabled
    End Sub

    Public Sub writeDebug(ByVal txt As String, Optional ByVal code As Int16 = LogLevel.Debug)

        Try
            If debugAbort Then Return
            If isDebugEnabled Then
                ' The folder is read from the stored settings on every call. An empty value means
                ' the Documents folder.
                Dim debugpath As String = GetSetting("GeminiMultiControl", "General", "DebugPath", "")
                ' Debug-Ordner prüfen
                If debugpath <> "" AndAlso Not IO.Directory.Exists(debugpath) Then
                    ' This throw lands in the Catch below, which shuts debugging off instead of
                    ' just reporting the error.
                    Throw New Exception($"Folder '{debugpath}' does not exist!")
                End If
                ' Debug-Schreiben

                ' Only one thread opens the file, even when the first calls come at once.
                SyncLock logLock
                ' An empty debugFile means the file is not open yet, so it is opened only once per
                ' instance.
                If debugFile = "" Then
                    Dim currentTime As String = DateTime.Now.ToString("ddMMyyyy_HHmmss")
                    If debugpath = "" Then
                        debugpath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    End If
                    ' The time stamp in the name goes down to the second, so a new instance
                    ' started a second later gets a new file.
                    debugFile = Path.Combine(debugpath, String.Format("geminimulticontrol_debug_{0}.log", currentTime))
                    ' Print below depends on this same fixed file number 1.
                    FileOpen(1, debugFile, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                End If
                End SyncLock
                Dim currentTime1 As String = DateTime.Now.ToString("dd.MM.yyyy HH:mm:ss")
                ' Lines end with a bare line feed, not CR+LF.
                Dim strData As String = currentTime1 & ": " & txt & vbLf
                ' Taking the lock again keeps lines from different threads from mixing.
                SyncLock logLock
                    Print(1, strData)
                End SyncLock
                If logToConsole Then
                    writeToConsole($"{currentTime1} {txt}", code)
                End If

            End If

        Catch ex As Exception
            MsgBox("Error writing debug-file. Debugging will be disabled now. Please check settings. Exception:" & ex.Message)

            ' Setting debugAbort as well means SetDebug(True) can no longer turn logging back on.
            isDebugEnabled = False
            debugAbort = True
            Main1.Text = $"{Application.ProductName} @ZENRIDOR (V {Application.ProductVersion})"
            ' Clearing this stored setting keeps debugging off on the next start.
            SaveSetting("GeminiMultiControl", "General", "Debug", "")
        End Try

    End Sub
    Private Sub writeToConsole(ByVal str As String, ByVal code As Int16)
        ' Konsole nur allozieren, wenn noch kein Handle vorhanden ist!
        If GetConsoleWindow() = IntPtr.Zero Then
            AllocConsole()
        End If

        ' Optional: Farbe je nach Code wählen (einfaches Beispiel)
        Try
            If code = LogLevel.Error Then
                Console.ForegroundColor = ConsoleColor.Red
            ElseIf code = LogLevel.Info Then
                Console.ForegroundColor = ConsoleColor.Green
            ElseIf code = LogLevel.ButtonPress Then
                Console.ForegroundColor = ConsoleColor.DarkYellow
            Else
                ' Debug and any value not listed above print in white.
                Console.ForegroundColor = ConsoleColor.White
            End If
            Console.WriteLine(str)
        Catch ex As Exception
            ' Fehler beim Schreiben ignorieren, z.B. wenn Konsole nicht bereit
        End Try
    End Sub

End Class

' The codes writeToConsole knows: 0 plain, 1 green, 2 red, 3 dark yellow.
Public Enum LogLevel
    Debug = 0
    Info = 1
    [Error] = 2
    ButtonPress = 3
End Enum
