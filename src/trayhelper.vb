' Handles clicks on the tray icon. A right-click opens trayform as the context-menu popup. A
' left-click or double-click restores Main1 as a normal, visible window in front.
Imports System.Windows.Forms
Public Class trayhelper

    Private Sub trayhelper_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub tray_MouseClick(sender As Object, e As MouseEventArgs) Handles tray.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Right Then
            trayform.Show()
            trayform.Activate()
            ' The size is set after Show and Activate, so the popup keeps focus while staying one
            ' pixel in size.
            trayform.Width = 1
            trayform.Height = 1
            trayform.BringToFront()
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            Main1.Visible = True
            Main1.Show()
            Main1.WindowState = FormWindowState.Normal
            Main1.BringToFront()
        End If

    End Sub

    Private Sub tray_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles tray.MouseDoubleClick
        Main1.Visible = True
        Main1.Show()
        Main1.WindowState = FormWindowState.Normal
        Main1.BringToFront()
    End Sub
End Class
