' Hands a later launch's first command-line argument to the already-running main form, after
' logging it and recording when it arrived.
Imports Microsoft.VisualBasic.ApplicationServices

Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_StartupNextInstance(sender As Object, e As StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            ' Forwarded launches are ignored unless the main form is a Main1.
            If TypeOf MainForm Is GeminiTCI.Main1 Then
                Dim arg As String = ""
                If e.CommandLine.Count > 0 Then
                    ' Only the first argument is used; any others are dropped.
                    arg = e.CommandLine(0)
                    GeminiTCI.Main1.appLogger.writeDebug("ApplicationEvents: received argument for running process=" & arg & ". Calling processArguments", LogLevel.Debug)
                    ' The arrival time is recorded before processArguments runs.
                    My.Forms.Main1.extCmdBufferTime = DateTime.Now
                    CType(MainForm, GeminiTCI.Main1).processArguments(arg)
                    Console.WriteLine("processing")
                End If
            End If
        End Sub

    End Class

End Namespace
