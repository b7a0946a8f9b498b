''' <summary>
''' Compact borderless control window that mirrors the main form's state and forwards its button
''' clicks to that form. At Load it reads the on-top flag, the size and the exit behaviour from VB
''' registry settings, and it restores its position through the main form's helper. At Shown it
''' copies colors, enabled flags and label texts from the main form's matching controls. Most click
''' handlers only log and call a main-form method, so that form remains where run/standby, antenna,
''' power, band and device changes happen. A corner grip resizes the window by hand, and
''' ResizeButtons lays out the button grid again on every step. Dragging the form surface or the
''' move icon hands the move to Windows.
''' </summary>
Public Class mini

    ' https://stackoverflow.com/questions/19746275/can-we-drag-a-form-if-we-set-the-formborderstyle-to-none
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    ''' <summary>
    ''' Sent together with HT_CAPTION, this message makes Windows treat a client-area click as a
    ''' title-bar click, which starts the normal system move loop even though the form has no
    ''' border.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HT_CAPTION As Integer = 2

    Dim CurWidth As Integer = Me.Width
    Dim CurHeight As Integer = Me.Width
    ''' <summary>
    ''' True only between mouse-down and mouse-up on the resize grip; MouseMove ignores all movement
    ''' while it is False.
    ''' </summary>
    Dim resizing As Boolean = False
    ''' <summary>
    ''' Size and screen cursor position captured at grip mouse-down. Each MouseMove computes the new
    ''' size from these starting values rather than from the previous step, so no drift builds up.
    ''' </summary>
    Dim originalSize As Size
    Dim originalMousePosition As Point

    ''' <summary>
    ''' Handles both the form surface and the move icon. Mouse capture is released first because the
    ''' control holding capture would otherwise keep receiving the mouse messages instead of the
    ''' system move loop.
    ''' </summary>
    Private Sub mini_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown, pbMove.MouseDown
        If e.Button = MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
        End If
    End Sub

    Private Sub mini_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Any exception here is swallowed. A non-numeric stored size makes CType throw, which
        ' silently skips everything after it: tooltips, exit-icon choice, position restore and
        ' button layout.
        Try
            Main1.appLogger.writeDebug("Mini: load()", LogLevel.Debug)

            ' set mini to always on top?
            If GetSetting("GeminiMultiControl", "General", "MiniOnTop", "") = "True" Then
                Me.TopMost = True
            Else
                Me.TopMost = False
            End If

            ' restore the MINI window size (if valid value from settings)
            Dim _height As String = GetSetting("GeminiMultiControl", "General", "MiniHeight", "")
            Dim _width As String = GetSetting("GeminiMultiControl", "General", "MiniWidth", "")
            ' Both stored values must be non-empty; if either is missing, the designer size is
            ' kept.
            If (_height <> "") And (_width <> "") Then
                Me.Width = CType(_width, Integer)
                Me.Height = CType(_height, Integer)
            End If

            ' automatic tooltips
            Dim ToolTip1 As New System.Windows.Forms.ToolTip With {
                .ShowAlways = True
            }
            ' Set up the ToolTip text for the object.
            ToolTip1.SetToolTip(pbMove, "Click and hold to move window")
            Dim ToolTip2 As New System.Windows.Forms.ToolTip With {
                .ShowAlways = True
            }
            ToolTip2.SetToolTip(pbExit, "EXIT Application (Right-click to switch to Full-View")

            ' automatic tooltips
            Dim ToolTip2b As New System.Windows.Forms.ToolTip With {
                .ShowAlways = True
            }
            ' Set up the ToolTip text for the object.
            ToolTip2b.SetToolTip(pbSwitchFullView, "Switch to Full-View (Right-click to exit application)")
            Dim ToolTip3 As New System.Windows.Forms.ToolTip With {
                .ShowAlways = True
            }
            ToolTip3.SetToolTip(LblPAConn, "PA connection status")
            ' additional tooltip for Radio-connection
            Dim ToolTip4 As New System.Windows.Forms.ToolTip With {
                .ShowAlways = True
            }
            ToolTip4.SetToolTip(lblRadioConn, "Radio connection status")
            Me.Text = "Gemini-Mini (" & Application.ProductVersion & ")"

            Dim _toolTip5 As New ToolTip
            ' Only TCI connections get the device hint and the hand cursor on the radio label,
            ' although its click handler runs for every connection type.
            If (Main1.commType = "TCI") Then
                _toolTip5.ShowAlways = True
                _toolTip5.SetToolTip(lblRadioConn, "TCI: Click for device 1/2/3")
                lblRadioConn.Cursor = Cursors.Hand
            End If

            ' set button to exit the application
            If GetSetting("GeminiMultiControl", "General", "MiniExitApp", "") = "True" Then
                ' MiniExitApp chooses which of the two corner icons is visible, exit when True and
                ' full-view otherwise. Each icon does the other's job on the opposite mouse
                ' button.
                pbExit.Visible = True
                pbSwitchFullView.Visible = False
            Else
                pbExit.Visible = False
                pbSwitchFullView.Visible = True
            End If

            ' restore last position, if saved
            Main1.RestorePosition(Me, "GeminiMultiControl")

            ' restore button size
            ResizeButtons()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mini_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Position is saved before anything else. With MiniExitApp True, the
        ' connectionClosedByUser flag is set before the main form is closed, so that form's
        ' closing path sees a user-initiated close; otherwise the main form is shown again.
        Try
            ' save last position
            ' (only if applicaiton ends, otherwise program can not be reopened!
            Main1.SavePosition(Me, "GeminiMultiControl")
            trayhelper.tray.Visible = False
            ' close the complete program if exit by clicking "X"
            If GetSetting("GeminiMultiControl", "General", "MiniExitApp", "") = "True" Then
                ' no ask "close program?"
                Main1.Gemini.connectionClosedByUser = True
                Main1.appLogger.writeDebug("Mini: close Main", LogLevel.Debug)
                Main1.Close()
            Else
                Main1.Show()
            End If
        Catch ex As Exception
            MsgBox("Exception save position of mini-window. ex=" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each button handler logs and forwards a fixed keyword to the main form. The mini buttons'
    ''' colors and enabled flags are only copied from the main form's buttons in mini_Shown.
    ''' </summary>
    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        Main1.appLogger.writeDebug("Mini: btnRun clicked", LogLevel.Debug)
        Main1.switchStandby("run")
    End Sub

    Private Sub btnStandby_Click(sender As Object, e As EventArgs) Handles btnStandby.Click
        Main1.appLogger.writeDebug("Mini: btnStandby clicked", LogLevel.Debug)
        Main1.switchStandby("standby")
    End Sub

    Private Sub btnAntA_Click(sender As Object, e As EventArgs) Handles btnAntA.Click
        Main1.appLogger.writeDebug("Mini: btnAntA clicked", LogLevel.Debug)
        Main1.switchAntenna("A")
    End Sub

    Private Sub btnAntB_Click(sender As Object, e As EventArgs) Handles btnAntB.Click
        Main1.appLogger.writeDebug("Mini: btnAntB clicked", LogLevel.Debug)
        Main1.switchAntenna("B")
    End Sub

    Private Sub btnAntC_Click(sender As Object, e As EventArgs) Handles btnAntC.Click
        Main1.appLogger.writeDebug("Mini: btnAntC clicked", LogLevel.Debug)
        Main1.switchAntenna("C")
    End Sub

    Private Sub btnPWRmin_Click(sender As Object, e As EventArgs) Handles btnPWRmin.Click
        Main1.appLogger.writeDebug("Mini: btnPWRmin clicked", LogLevel.Debug)
        Main1.switchPower("min")
    End Sub

    Private Sub btnPWRmedi_Click(sender As Object, e As EventArgs) Handles btnPWRmedi.Click
        Main1.appLogger.writeDebug("Mini: btnPWRmedi clicked", LogLevel.Debug)
        Main1.switchPower("med")
    End Sub

    Private Sub btnPWRHigh_Click(sender As Object, e As EventArgs) Handles btnPWRHigh.Click
        Main1.appLogger.writeDebug("Mini: btnPWRHigh clicked", LogLevel.Debug)
        Main1.switchPower("max")
    End Sub

    ''' <summary>
    ''' A left click switches to the main form and hides this window from view and taskbar; any
    ''' other button closes the application.
    ''' </summary>
    Private Sub pbSwitchFullView_mousedown(sender As Object, e As MouseEventArgs) Handles pbSwitchFullView.MouseDown
        If e.Button = MouseButtons.Left Then
            ' switch to full application
            Main1.appLogger.writeDebug("Mini: switch to full-app", LogLevel.Debug)
            Main1.WindowState = FormWindowState.Normal
            Main1.Show() ' only visible once, then set to visible=false!
            Main1.ShowInTaskbar = False
            Me.Visible = False
            Me.ShowInTaskbar = False
        Else
            ' close the application
            Main1.appLogger.writeDebug("Mini: Exit Application", LogLevel.Debug)
            Main1.Gemini.connectionClosedByUser = True
            Main1.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same as pbSwitchFullView_mousedown with the buttons swapped: right click switches to full
    ''' view, any other button exits. Both branches save this window's position before hiding it or
    ''' closing the main form.
    ''' </summary>
    Private Sub pbExit_MouseDown(sender As Object, e As MouseEventArgs) Handles pbExit.MouseDown
        If e.Button = MouseButtons.Right Then
            ' switch to full application
            Main1.appLogger.writeDebug("Mini: switch to full-app", LogLevel.Debug)
            Main1.WindowState = FormWindowState.Normal
            Main1.ShowInTaskbar = True
            Main1.Show() ' only visible once, then set to visible=false!
            Main1.SavePosition(Me, "GeminiMultiControl")
            Me.Visible = False
            Me.ShowInTaskbar = False
        Else
            ' close the application
            Main1.appLogger.writeDebug("Mini: Exit Application", LogLevel.Debug)
            Main1.Gemini.connectionClosedByUser = True
            Main1.SavePosition(Me, "GeminiMultiControl")
            Main1.Close()
        End If
    End Sub

    ''' <summary>
    ''' Form.Shown is raised only on the first display, so this copy of the main form's state runs
    ''' once. An exception stops it partway without any message.
    ''' </summary>
    Private Sub mini_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            Main1.appLogger.writeDebug("Mini: shown()", LogLevel.Debug)

            btnRun.BackColor = Main1.btnRun.BackColor
            btnRun.Enabled = Main1.btnRun.Enabled
            btnRun.ForeColor = Main1.btnRun.ForeColor
            LbllPeakHold.Text = Main1.LblPeakHold.Text
            btnStandby.BackColor = Main1.btnStandby.BackColor
            btnStandby.ForeColor = Main1.btnStandby.ForeColor
            btnStandby.Enabled = Main1.btnStandby.Enabled

            btnPWRmin.BackColor = Main1.btnPWRmin.BackColor
            btnPWRmin.ForeColor = Main1.btnPWRmin.ForeColor
            btnPWRmin.Enabled = Main1.btnPWRmin.Enabled
            btnPWRmedi.BackColor = Main1.btnPWRMedi.BackColor
            btnPWRmedi.ForeColor = Main1.btnPWRMedi.ForeColor
            btnPWRmedi.Enabled = Main1.btnPWRMedi.Enabled
            btnPWRHigh.BackColor = Main1.btnPWRHigh.BackColor
            btnPWRHigh.ForeColor = Main1.btnPWRHigh.ForeColor
            btnPWRHigh.Enabled = Main1.btnPWRHigh.Enabled
            btnAntA.BackColor = Main1.btnAntA.BackColor
            btnAntA.ForeColor = Main1.btnAntA.ForeColor
            btnAntA.Enabled = Main1.btnAntA.Enabled
            btnAntB.BackColor = Main1.btnAntB.BackColor
            btnAntB.ForeColor = Main1.btnAntB.ForeColor
            btnAntB.Enabled = Main1.btnAntB.Enabled
            btnAntC.BackColor = Main1.btnAntC.BackColor
            btnAntC.ForeColor = Main1.btnAntC.ForeColor
            btnAntC.Enabled = Main1.btnAntC.Enabled

            LblTemp.ForeColor = Main1.LblTemp.ForeColor
            LblTemp.Text = Main1.LblTemp.Text
            lblBandGemini.ForeColor = Main1.lblBandGemini.ForeColor
            lblBandGemini.Text = Main1.lblBandGemini.Text
            LblSWR.Text = Main1.LblSWR.Text

            ' Connection state appears here as background color, taken from the main form's label
            ' text color.
            LblPAConn.BackColor = Main1.lblGeminiConnection.ForeColor 'gemini connection-state (serial/Tcp)
            lblRadioConn.BackColor = Main1.LblConnState.ForeColor 'tci/rigctld connection-state

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cbBandSelect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbBandSelect.SelectedIndexChanged
        Try
            ' try to save current frequency
            Dim _tmpFreq As Double
            ' The frequency the main form shows is stored as freqBandOverride before the band
            ' switch, but only if the text parses as a number; otherwise the previous override
            ' stays.
            If Double.TryParse(Main1.LblFreqFromRadio.Text, _tmpFreq) Then
                ' TryParse accepts the culture's NaN symbol, so this check keeps NaN out of the
                ' override.
                If Not Double.IsNaN(_tmpFreq) Then
                    Main1.freqBandOverride = _tmpFreq
                End If
            End If
            ' After the switch, the label takes the combo's place again, which undoes
            ' lblBandGemini_Click.
            Main1.switchBand(CType(cbBandSelect.SelectedItem, String))
            lblBandGemini.Visible = True
            cbBandSelect.Visible = False
        Catch ex As Exception
            Main1.appLogger.writeDebug("Mini: cbBandSelect.changed - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    Private Sub lblBandGemini_Click(sender As Object, e As EventArgs) Handles lblBandGemini.Click
        Try
            ' The label and the combo box take turns in the same spot; the selection handler swaps
            ' them back. Showing the current band is no pick, so it switches nothing.
            lblBandGemini.Visible = False
            cbBandSelect.Visible = True
            cbBandSelect.DroppedDown = True
            ' AddHandler must come after the assignment. Attaching it earlier would let the
            ' preselection call switchBand for the band that is already active.
            RemoveHandler cbBandSelect.SelectedIndexChanged, AddressOf cbBandSelect_SelectedIndexChanged
            cbBandSelect.SelectedItem = lblBandGemini.Text
            AddHandler cbBandSelect.SelectedIndexChanged, AddressOf cbBandSelect_SelectedIndexChanged
        Catch ex As Exception
            Main1.appLogger.writeDebug("Mini: btnBandSelect - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Every show or hide returns the peak area to the hold label and hides the TX peak label and
    ''' panel, the same state that LblTXPeak_Click restores.
    ''' </summary>
    Private Sub mini_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' reset TX-PEakd
        LblTXPeak.Visible = False
        LbllPeakHold.Visible = True
        pnLevelPeak.Visible = False
    End Sub

    Private Sub LblTXPeak_Click(sender As Object, e As EventArgs) Handles LblTXPeak.Click
        Try
            ' switch back to ALC
            LbllPeakHold.Visible = True
            LblTXPeak.Visible = False
            pnLevelPeak.Visible = False
        Catch ex As Exception
            Main1.appLogger.writeDebug("Mini: LblTXPeak.Click - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    Private Sub lblRadioConn_Click(sender As Object, e As EventArgs) Handles lblRadioConn.Click
        ' An empty string is passed; the choice of the next device is left to the main form.
        Main1.switchTCIDevice("")
    End Sub

    Private Sub LblTemp_Click(sender As Object, e As EventArgs) Handles LblTemp.Click
        Main1.ShowTemp()
    End Sub

    ''' <summary>
    ''' Starts a manual resize by recording the start values and showing a size readout at the
    ''' form's top-left corner, which MouseUp hides again.
    ''' </summary>
    Private Sub pbResize_MouseDown(sender As Object, e As MouseEventArgs) Handles pbResize.MouseDown
        resizing = True
        originalSize = Me.Size
        originalMousePosition = Cursor.Position

        ' set size label
        lblSize.Location = New Point(10, 10)
        lblSize.Width = 120
        lblSize.Height = 20
        lblSize.Visible = True
        lblSize.Text = Me.Width & " x " & Me.Height

    End Sub

    Private Sub pbResize_MouseMove(sender As Object, e As MouseEventArgs) Handles pbResize.MouseMove
        If resizing Then
            ' Deltas are measured in screen coordinates from the mouse-down point. For example, a
            ' 300x200 start with the cursor moved +40,-10 gives 340x190; the form's MinimumSize
            ' and MaximumSize, if set, still limit the result.
            Dim deltaX As Integer = Cursor.Position.X - originalMousePosition.X
            Dim deltaY As Integer = Cursor.Position.Y - originalMousePosition.Y
            Me.Size = New Size(originalSize.Width + deltaX, originalSize.Height + deltaY)
            lblSize.Text = Me.Width & " x " & Me.Height

            ResizeButtons()
        End If
    End Sub

    Private Sub pbResize_MouseUp(sender As Object, e As MouseEventArgs) Handles pbResize.MouseUp
        resizing = False
        lblSize.Visible = False
        Me.Invalidate() ' Force a redraw
    End Sub

    ''' <summary>
    ''' Lays out a three-column grid below a 50-pixel info strip: the first row holds run and
    ''' standby, the second power, the third antennas. It runs at Load and on every resize step.
    ''' </summary>
    Private Sub ResizeButtons()
        ' Konstanten
        Dim _margin As Integer = 4
        Dim _border As Integer = 7
        Dim _gap As Integer = 3   ' Space between buttons
        Dim _infoHeight As Integer = 50
        Dim _btnWidth As Integer   ' Width of one button
        Dim _btnHeight As Integer  ' Height of one button

        ' Calculate the width and height of each button
        _btnWidth = (Me.ClientSize.Width - (2 * _margin) - _border - ((_gap * 2))) \ 3
        _btnHeight = (Me.ClientSize.Height - _infoHeight - (2 * _gap) - _border) \ 3

        ' set button size a bit smaller if the window is really small
        Dim _baseHeight As Integer = 50 + 77
        Dim minFont As Single = 8.25F
        ' The base height is 127. At a client height of 200, the factor is about 1.575 and the
        ' font about 12.99 pt. At any height below 127, Max keeps 8.25 pt. A new Font object is
        ' created on each call.
        Dim _scaleFactor As Double = Me.ClientSize.Height / _baseHeight
        Dim newFontSize As Single = Math.Max(minFont * CSng(_scaleFactor), minFont)
        Dim _newFont As New Font(Me.Font.FontFamily, newFontSize, FontStyle.Bold)

        ' Set the bounds for each button
        ' left row PWR (Min,Med,High)
        btnPWRmin.SetBounds(_margin, _infoHeight + _btnHeight + _gap, _btnWidth, _btnHeight)
        btnPWRmin.Font = _newFont
        btnPWRmedi.SetBounds(_margin + _btnWidth + _gap, _infoHeight + _btnHeight + _gap, _btnWidth, _btnHeight)
        btnPWRmedi.Font = _newFont
        btnPWRHigh.SetBounds(_margin + (2 * (_btnWidth + _gap)), _infoHeight + _btnHeight + _gap, _btnWidth, _btnHeight)
        btnPWRHigh.Font = _newFont
        ' second left row ANT (A,B,C)
        btnAntA.SetBounds(_margin, _infoHeight + (2 * (_btnHeight + _gap)), _btnWidth, _btnHeight)
        btnAntA.Font = _newFont
        btnAntB.SetBounds(_margin + _btnWidth + _gap, _infoHeight + (2 * (_btnHeight + _gap)), _btnWidth, _btnHeight)
        btnAntB.Font = _newFont
        btnAntC.SetBounds(_margin + (2 * (_btnWidth + _gap)), _infoHeight + (2 * (_btnHeight + _gap)), _btnWidth, _btnHeight)
        btnAntC.Font = _newFont

        ' row above PWR/ANT, Run & Stanby, with half width, no gap, with small top margin
        Dim _totalWidth As Integer = (3 * _btnWidth) + (2 * _gap)
        Dim _halfWidth As Integer = _totalWidth \ 2
        Dim _leftWidth As Integer = (_totalWidth - (2 * _halfWidth)) \ 1
        ' For an even total the space ends up 2 pixels and for an odd total 3, so standby's right
        ' edge always lines up with the third column (4+141+3+141 = 289 = 196+93).
        If _leftWidth < 3 Then
            _halfWidth -= 1
            _leftWidth = (_totalWidth - (2 * _halfWidth)) \ 1
        End If
        btnRun.SetBounds(_margin, _infoHeight, _halfWidth, _btnHeight)
        btnRun.Font = _newFont
        btnStandby.SetBounds(_margin + _halfWidth + _leftWidth, _infoHeight, _halfWidth, _btnHeight)
        btnStandby.Font = _newFont

        ' refresh buttons
        pbExit.Invalidate()
        pbMove.Invalidate()
        pbSwitchFullView.Invalidate()
        pbResize.Invalidate()
    End Sub

    ''' <summary>
    ''' DoubleBuffered is a protected property of Control, so it is set by reflection with NonPublic
    ''' binding. The walk goes depth-first through the whole tree below the given control; a control
    ''' named DataGridViewLog only skips the property set, and its children are still visited.
    ''' </summary>
    Public Sub EnableDoubleBufferingForAllControls(control As Control)
        ' Skip the DataGridView
        If control.Name <> "DataGridViewLog" Then
            ' Set the DoubleBuffered property if it exists
            Dim _doubleBufferedProperty = control.GetType().GetProperty("DoubleBuffered",
                                                              Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            If _doubleBufferedProperty IsNot Nothing Then
                _doubleBufferedProperty.SetValue(control, True, Nothing)
            End If
        End If

        ' Recurse into child controls
        For Each child As Control In control.Controls
            EnableDoubleBufferingForAllControls(child)
        Next
    End Sub

    Private Sub mini_Move(sender As Object, e As EventArgs) Handles Me.Move
    End Sub

    Private Sub mini_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
    End Sub

    Private Sub mini_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' ResizeEnd is raised when a system move loop ends, so dragging via mini_MouseDown also
        ' saves the position here.
        Main1.SavePosition(Me, "GeminiMultiControl")
    End Sub

    Private Async Sub lblTrip_Click(sender As Object, e As EventArgs) Handles lblTrip.Click
        Try
            ' The trip label is hidden only after the awaited write completes without throwing. On
            ' an exception it stays visible and the error is logged, and the catch keeps the
            ' exception from escaping this Async Sub.
            Await Main1.Gemini.writeTCP("T", False, "T")
            lblTrip.Visible = False
        Catch ex As Exception
            Main1.appLogger.writeDebug("Mini: lbTrip click - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

End Class
