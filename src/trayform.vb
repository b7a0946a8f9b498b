' Shows the tray context menu at the cursor inside a tiny popup form that closes itself once it
' loses focus. On load it opens traymenu at the cursor, moves itself just inside the menu, and
' shows only the centre item for whichever compact window Main1.mini100Enabled selects. The menu
' handlers show, hide or recentre Main1, mini or mini100, open setup, or end the process.
Imports System.Windows.Forms
Public Class trayform

    Private Sub trayform_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form sits one pixel inside the menu's top-left corner and trayhelper shrinks it to
        ' 1x1, so only the menu is seen while this form holds focus.
        traymenu.Show(Cursor.Position)
        Me.Left = traymenu.Left + 1
        Me.Top = traymenu.Top + 1
        If Main1.mini100Enabled Then
            ToolStripMenuItemCenterMini100.Visible = True
            ToolStripMenuItemCenterMini.Visible = False
        Else
            ToolStripMenuItemCenterMini100.Visible = False
            ToolStripMenuItemCenterMini.Visible = True
        End If
    End Sub

    Private Sub trayform_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Closing on Deactivate dismisses the popup as soon as the user clicks anywhere else.
        Me.Close()
    End Sub

    ''' <summary>
    ''' End stops the whole application at once instead of closing forms one by one.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    Private Sub ShowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowToolStripMenuItem.Click
        Me.Close()
        Main1.Visible = True
        Main1.Show()
        Main1.WindowState = FormWindowState.Normal
        Main1.BringToFront()
    End Sub

    Private Sub HideMainToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideMainToolStripMenuItem.Click
        ' Main1 is hidden only after the compact window has shown, and exceptions are swallowed,
        ' so a failure while showing leaves Main1 visible.
        Try
            If Main1.mini100Enabled Then
                mini100.Show()
                mini100.BringToFront()
            Else
                mini.Show()
                mini.BringToFront()
            End If
            Main1.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetupToolStripMenuItem.Click
        setup.Show()
        setup.BringToFront()
    End Sub

    Private Sub ToolStripMenuItemCenterMain_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemCenterMain.Click
        Main1.Visible = True
        Main1.BringToFront()
        Main1.WindowState = FormWindowState.Normal
        Dim cursorScreen As Screen = Screen.FromPoint(Cursor.Position)
        ' The window is centred on the cursor's screen, measured from that screen's origin; e.g. a
        ' 1920x1080 screen at (0, 0) and an 800x600 window give (560, 240).
        Main1.Location = New Point(cursorScreen.Bounds.X + ((cursorScreen.Bounds.Width / 2) - ((Main1.Width) / 2)), cursorScreen.Bounds.Y + ((cursorScreen.Bounds.Height / 2) - ((Main1.Height) / 2)))

        Main1.BringToFront()
    End Sub

    Private Sub ToolStripMenuItemCenterMini_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemCenterMini.Click
        mini.Visible = True
        mini.BringToFront()
        mini.WindowState = FormWindowState.Normal
        Dim cursorScreen As Screen = Screen.FromPoint(Cursor.Position)

        ' Dividing with / gives Doubles that are implicitly rounded into the Point; e.g. an
        ' 801-pixel-wide window on a 1920-wide screen gives 960 - 400.5 = 559.5, which rounds to
        ' 560.
        mini.Location = New Point(cursorScreen.Bounds.X + ((cursorScreen.Bounds.Width / 2) - ((mini.Width) / 2)), cursorScreen.Bounds.Y + ((cursorScreen.Bounds.Height / 2) - ((mini.Height) / 2)))
        mini.BringToFront()
    End Sub

    Private Sub ToolStripMenuItemCenterMini100_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemCenterMini100.Click
        mini100.Visible = True
        mini100.BringToFront()
        mini100.WindowState = FormWindowState.Normal
        Dim cursorScreen As Screen = Screen.FromPoint(Cursor.Position)

        ' Same centring on the cursor's screen as the other two handlers, using mini100's own
        ' size.
        mini100.Location = New Point(cursorScreen.Bounds.X + ((cursorScreen.Bounds.Width / 2) - ((mini100.Width) / 2)), cursorScreen.Bounds.Y + ((cursorScreen.Bounds.Height / 2) - ((mini100.Height) / 2)))
        mini100.BringToFront()
    End Sub
End Class
