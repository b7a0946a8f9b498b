' Form that tells the user a newer program version exists. CheckVersionAsync downloads a version
' text from a URL kept in the settings store, with a built-in default, and compares it with the
' running product version. Only when an update applies does it fill both version labels and show
' this form at the main window's top-left corner, above that window. The check can resume off the
' UI thread, so the display code runs through Invoke when required. Any download or comparison
' failure is reported in a message box.
Imports System.Net.Http
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Net

Public Class updater
    Private Const SW_SHOWNORMAL As Integer = 1
    <DllImport("shell32.dll", CharSet:=CharSet.Auto)>
    Private Shared Function ShellExecute(ByVal hWnd As IntPtr, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub

    Private Sub LinkLabel1_Click(sender As Object, e As EventArgs) Handles LinkLabel1.Click

        ' Opens the project page with the shell's default handler for web links.
        ShellExecute(Me.Handle, "open", "https://www.radiotools.example/multi-control/", vbNullString, vbNullString, SW_SHOWNORMAL)
    End Sub

    Private Sub updater_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTitle.Text = Application.ProductName & " - Update available"

    End Sub

    Public Async Function CheckVersionAsync() As Task
        Try
            Dim localVersion As String = Application.ProductVersion
            ' GetSetting reads the Visual Basic registry settings store; the built-in URL is used
            ' when the key is absent.
            Dim versionFileUrl As String = GetSetting("GeminiMultiControl", "General", "UpdateUrl", "https://www.radiotools.example/wordp/wp-content/uploads/gmc-version.txt")
            Dim remoteVersion As String

            Using httpClient As New HttpClient()

                ' TLS 1.2 erzwingen
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                ' The protocol setting is process-wide, so later web requests in this program also
                ' use TLS 1.2 only.
                ' White space around the version, such as a closing line break, is not part of it.
                remoteVersion = (Await httpClient.GetStringAsync(versionFileUrl)).Trim()

            End Using

            ' Only a newer version is offered (build metadata after "+" aside); a text that is no
            ' version number is offered when it differs.
            Dim remote As Version = Nothing, local As Version = Nothing
            ' Example: remote "2.1.0" against local "2.0.5+abc" compares 2.1.0 > 2.0.5, so the
            ' form opens, while remote "2.0.5" does not. If either side fails to parse, as with a
            ' remote "beta", any text that differs from the full local string counts as an update.
            If If(Version.TryParse(remoteVersion, remote) AndAlso Version.TryParse(localVersion.Split("+"c)(0), local), remote > local, remoteVersion <> localVersion) Then
                ' After Await the code may continue on another thread, so control access is
                ' marshalled to the UI thread; both branches do the same work.
                If InvokeRequired = True Then
                    Invoke(Sub()
                               lblThisVersion.Text = localVersion
                               lblLatestVersion.Text = remoteVersion

                               'normale End Pos
                               Dim screenWidth = My.Computer.Screen.Bounds.Width
                               Dim screenHeight = My.Computer.Screen.Bounds.Height
                               Dim locLeft As Integer
                               Dim locTop As Integer

                               locLeft = Main1.Left
                               locTop = Main1.Top

                               lblTitle.Text = Application.ProductName & " - Update available"

                               ' Main1 stops being TopMost so that this form, now TopMost, can
                               ' stay above it.
                               Main1.TopMost = False
                               Me.TopMost = True
                               Me.Show()
                               Me.Location = New System.Drawing.Point(locLeft, locTop)
                               Me.BringToFront()
                           End Sub)
                Else
                    lblThisVersion.Text = localVersion
                    lblLatestVersion.Text = remoteVersion

                    'normale End Pos
                    Dim screenWidth = My.Computer.Screen.Bounds.Width
                    Dim screenHeight = My.Computer.Screen.Bounds.Height
                    Dim locLeft As Integer
                    Dim locTop As Integer

                    locLeft = Main1.Left
                    locTop = Main1.Top

                    lblTitle.Text = Application.ProductName & " - Update available"

                    Main1.TopMost = False
                    Me.TopMost = True
                    Me.Show()
                    Me.Location = New System.Drawing.Point(locLeft, locTop)
                    Me.BringToFront()

                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Fehler beim Überprüfen der Version: " & ex.Message)
        End Try
    End Function
End Class
