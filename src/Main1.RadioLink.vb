' Handles the form's radio-link controls. A click on the disconnected indicator reopens the link
' for the configured commType. Hovering the interface label shows the saved address with a colour
' for the link state. switchTCIDevice cycles through or picks one of three TCI device profiles by
' closing the TCI link and connecting again. CloseAllConnections stops the timers and closes every
' link, and the Re-Init menu item runs it before ResetVariables and initApp. DarkModeHelper reads
' the Windows build number from the registry to choose which DWM attribute turns on the dark title
' bar.
Imports Newtonsoft.Json.Linq


Imports System.Security.Cryptography
Imports System.IO.Path
Imports System.IO.Ports
Imports System.Diagnostics.Process
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports GeminiTCI.CommandQueue
Imports System.Windows

Partial Public Class Main1
    Inherits System.Windows.Forms.Form

    Public Delegate Sub ShowRigParamsDelegate()
    Public Delegate Sub ShowRigStatusDelegate()

    'Handle Radio disconnect able disconnect by user or lost connection
    Private Async Sub pbRadioDisconnected_Click(sender As Object, e As EventArgs) Handles pbRadioDisconnected.Click
        Try
            ' commType picks the link to reopen. Clearing connectionClosedByUser before
            ' reconnecting undoes the flag that switchTCIDevice and CloseAllConnections set, so
            ' the link's closed-connection handling may reconnect again.
            Select Case commType
                Case "TCI"
                    appLogger.writeDebug("Main: TCI - user clicked connect. Call reconnect", LogLevel.Debug)
                    TCI.connectionClosedByUser = False
                    reconnectTCI()
                Case "TCPIPCat"
                    appLogger.writeDebug("Main: TCPIPCat - user clicked connect. Call connectToTCPIPCat", LogLevel.Debug)
                    tcpcat.connectionClosedByUser = False
                    Await connectToTCPIPCat()
                Case "OmniRig"
                    ' OmniRig has nothing to open here, so the click only shows its dialog. When
                    ' the engine was never created, the handler returns without touching the
                    ' diagnostics.
                    If OmniRigEngine Is Nothing Then
                        Exit Sub
                    End If
                    OmniRigEngine.DialogVisible = True

                Case "None"
                    ' No link to open, so diagnostics keep their state.
                    Exit Sub
            End Select

            ' Reached for TCI, TCPIPCat, OmniRig and any commType not listed in the Select. The
            ' label reads "connected" as soon as the reconnect call has returned.
            If diagActive Then
                diag.lblRadio.Text = "connected"
                diag.lblRadio.ForeColor = Color.Lime
            End If

        Catch ex As Exception
            ' Exceptions are logged and not rethrown, because an Async Sub event handler has no
            ' caller to receive them.
            appLogger.writeDebug("Main1: pbRadioDisconnected.Click - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try

    End Sub

    ''' <summary>
    ''' The hover swaps the connection-state label for the connection-info label, and for an
    ''' unlisted commType it swaps them back. The text is host:port from the saved settings, with ""
    ''' for a missing setting, so an unconfigured link shows just ":".
    ''' </summary>
    Private Async Sub LblRadioInterface_MouseEnter(sender As Object, e As EventArgs) Handles LblRadioInterface.MouseEnter
        Try

            LblRadioConnInfo.Visible = True
            LblConnState.Visible = False

            If commType = "TCPIPCat" Then
                LblRadioConnInfo.Text = GetSetting(appname, "TCPIPCat", "TCPIPCatIP", "") & ":" & GetSetting(appname, "TCPIPCat", "TCPIPCatPort", "")
                ' isAlive is awaited, so the colour is set only after the probe finishes: green
                ' when alive, orange otherwise.
                If Await tcpcat.isAlive() Then
                    LblRadioConnInfo.ForeColor = Color.LimeGreen
                Else
                    LblRadioConnInfo.ForeColor = Color.Orange
                End If
            ElseIf commType = "TCI" Then
                ' Device 1's address and port keys have no suffix, and devices 2 and 3 add Dev2
                ' and Dev3. An unknown usedTCIDevice falls back to device 1's keys.
                Select Case usedTCIDevice
                    Case "TCI1"
                        LblRadioConnInfo.Text = GetSetting(appname, "TCI", "TCIaddress", "") & ":" & GetSetting(appname, "TCI", "TCIport", "")
                    Case "TCI2"
                        LblRadioConnInfo.Text = GetSetting(appname, "TCI", "TCIaddressDev2", "") & ":" & GetSetting(appname, "TCI", "TCIportDev2", "")
                    Case "TCI3"
                        LblRadioConnInfo.Text = GetSetting(appname, "TCI", "TCIaddressDev3", "") & ":" & GetSetting(appname, "TCI", "TCIportDev3", "")
                    Case Else
                        LblRadioConnInfo.Text = GetSetting(appname, "TCI", "TCIaddress", "") & ":" & GetSetting(appname, "TCI", "TCIport", "")
                End Select
                If TCICommState Then
                    LblRadioConnInfo.ForeColor = Color.LimeGreen
                Else
                    LblRadioConnInfo.ForeColor = Color.Orange
                End If
            ElseIf commType = "UDP" Then
                LblRadioConnInfo.Text = GetSetting(appname, "UDP", "UDPIP", "") & ":" & GetSetting(appname, "UDP", "UDPPort", "")
                If UDPCommState Then
                    LblRadioConnInfo.ForeColor = Color.LimeGreen
                Else
                    LblRadioConnInfo.ForeColor = Color.Orange
                End If
            ElseIf commType = "OmniRig" Then
                ' Rig access has its own Try so that a missing or failing OmniRig object gives a
                ' readable message instead of being swallowed by the outer handler.
                Try

                    LblRadioConnInfo.Text = Rig.RigType & " - " & Rig.StatusStr
                    LblRadioConnInfo.ForeColor = Color.White

                Catch ex As Exception
                    LblRadioConnInfo.Text = "OmniRig not available"
                    LblRadioConnInfo.ForeColor = Color.Orange
                End Try
            Else
                LblRadioConnInfo.Visible = False
                LblConnState.Visible = True
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Does nothing unless commType is TCI. Every branch changes usedTCIDevice first, then flags
    ''' the close as the user's so closeConnection is not followed by an automatic reconnect, and
    ''' then awaits connectToTCI.
    ''' </summary>
    Public Async Sub switchTCIDevice(targettcidev)
        appLogger.writeDebug("Main: switchTCIDevice tcidev='" & targettcidev & "'", LogLevel.Info)

        'on target "" then select next device
        If commType = "TCI" Then
            ' An empty target steps TCI1 to TCI2 to TCI3 and back to TCI1, and any other current
            ' value goes to TCI1. For example, "" while on TCI3 selects TCI1.
            If targettcidev = "" Then
                appLogger.writeDebug("Main: switchTCIDevice - swapping", LogLevel.Info)
                Select Case usedTCIDevice
                    Case "TCI1"
                        usedTCIDevice = "TCI2"
                        TCI.connectionClosedByUser = True  'flag to supress reconnect in callback
                        TCI.closeConnection()
                        Await connectToTCI()

                    Case "TCI2"
                        usedTCIDevice = "TCI3"
                        TCI.connectionClosedByUser = True  'flag to supress reconnect in callback
                        TCI.closeConnection()
                        Await connectToTCI()

                    Case "TCI3"
                        usedTCIDevice = "TCI1"
                        TCI.connectionClosedByUser = True  'flag to supress reconnect in callback
                        TCI.closeConnection()
                        Await connectToTCI()

                    Case Else
                        usedTCIDevice = "TCI1"
                        TCI.connectionClosedByUser = True  'flag to supress reconnect in callback
                        TCI.closeConnection()
                        Await connectToTCI()

                End Select

            Else

                ' "1", "2" and "3" pick that device, and anything else picks TCI1. Picking the
                ' device already in use, such as "2" while on TCI2, still closes and reopens the
                ' link.
                Select Case targettcidev
                    Case "1"
                        appLogger.writeDebug("Main: switchTCIDevice - switch to 1", LogLevel.Info)
                        usedTCIDevice = "TCI1"
                        TCI.connectionClosedByUser = True  'flag to supress reconnect in callback
                        TCI.closeConnection()
                        Await connectToTCI()

                    Case "2"
                        appLogger.writeDebug("Main: switchTCIDevice - switch to 2", LogLevel.Info)
                        usedTCIDevice = "TCI2"
                        TCI.connectionClosedByUser = True  'flag to supress reconnect in callback
                        TCI.closeConnection()
                        Await connectToTCI()

                    Case "3"
                        appLogger.writeDebug("Main: switchTCIDevice - switch to 3", LogLevel.Info)
                        usedTCIDevice = "TCI3"
                        TCI.connectionClosedByUser = True  'flag to supress reconnect in callback
                        TCI.closeConnection()
                        Await connectToTCI()

                    Case Else
                        appLogger.writeDebug("Main: switchTCIDevice - switch to 1", LogLevel.Info)
                        usedTCIDevice = "TCI1"
                        TCI.connectionClosedByUser = True  'flag to supress reconnect in callback
                        TCI.closeConnection()
                        Await connectToTCI()

                End Select

            End If
        End If

    End Sub

    ''' <summary>
    ''' Closes every link as the user would, so that ResetVariables and initApp start afresh.
    ''' </summary>
    Public Async Function CloseAllConnections() As Task
        ' Timers are stopped before any link is closed.
        StopAllTimers()
        ' Each flag is set before its close so that link's closed-connection handling treats the
        ' close as the user's and does not reconnect. OmniRig and the UDP client are closed
        ' without such a flag.
        TCI.connectionClosedByUser = True
        TCI.closeConnection()
        tcpcat.connectionClosedByUser = True
        tcpcat.closeConnection()
        StopOmniRig()
        ' The listening socket must go, or a Re-Init can't bind the port again.
        If RUDPClient IsNot Nothing Then RUDPClient.Close()
        Gemini.connectionClosedByUser = True
        ' Only the Gemini close is awaited, so the returned Task completes when that close is
        ' done, while the other closes are plain calls.
        Await Gemini.closeConnection()
    End Function

    ''' <summary>
    ''' The links must be closed, and the Gemini close awaited, before ResetVariables and initApp,
    ''' so the restart does not meet links that are still open.
    ''' </summary>
    Private Async Sub ToolStripMenuItemReInit_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemReInit.Click

        Await CloseAllConnections()
        ResetVariables()
        initApp()

    End Sub


End Class

Public Class DarkModeHelper

    ''' <summary>
    ''' P/Invoke into the Desktop Window Manager. attrValue is passed ByRef so the native call
    ''' receives a pointer to the Integer, and attrSize gives its byte count.
    ''' </summary>
    <DllImport("dwmapi.dll", EntryPoint:="DwmSetWindowAttribute")>
    Private Shared Function DwmSetWindowAttribute(ByVal hwnd As IntPtr, ByVal attr As Integer, ByRef attrValue As Integer, ByVal attrSize As Integer) As Integer
    End Function

    ''' <summary>
    ''' The DWM attribute id depends on the Windows build, and UseImmersiveDarkMode chooses between
    ''' these two.
    ''' </summary>
    Private Const DWMWA_USE_IMMERSIVE_DARK_MODE_BEFORE_20H1 As Integer = 19
    Private Const DWMWA_USE_IMMERSIVE_DARK_MODE As Integer = 20

    ''' <summary>
    ''' Build 18362 is at least 17763 but below 18985, so attribute 19 is used, while build 19041
    ''' uses 20. A build below 17763, or -1 from a failed registry read, returns False without
    ''' calling DWM.
    ''' </summary>
    Public Shared Function UseImmersiveDarkMode(ByVal handle As IntPtr, ByVal enabled As Boolean) As Boolean
        Dim sysver As Integer = GetWindowsBuildNumber()
        If sysver >= 17763 Then

            Dim attribute As Integer
            If sysver < 18985 Then
                attribute = DWMWA_USE_IMMERSIVE_DARK_MODE_BEFORE_20H1
            Else
                attribute = DWMWA_USE_IMMERSIVE_DARK_MODE
            End If

            Dim darkModeValue As Integer = If(enabled, 1, 0)
            Dim result As Integer

            ' Len of an Integer is 4, the byte size passed along with the value. Only a return of
            ' 0 counts as success.
            result = DwmSetWindowAttribute(handle, attribute, darkModeValue, Len(darkModeValue))

            If result = 0 Then
                Return True
            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' CurrentBuild is stored as a string and parsed here. A missing key returns -1. A missing
    ''' value also gives -1, because ToString on Nothing throws inside the Try, and so does a
    ''' non-numeric value.
    ''' </summary>
    Private Shared Function GetWindowsBuildNumber() As Integer
        Try
            Using key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                If key IsNot Nothing Then
                    Return Convert.ToInt32(key.GetValue("CurrentBuild").ToString())
                End If
            End Using
        Catch ex As Exception
            ' Exception from stuff like reading state of registry
        End Try

        Return -1
    End Function

End Class
