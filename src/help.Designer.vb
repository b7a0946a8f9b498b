<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class help
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblCommands = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LblCommands
        '
        Me.LblCommands.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblCommands.Name = "LblCommands"
        Me.LblCommands.Padding = New System.Windows.Forms.Padding(10)
        Me.LblCommands.Text = "Commands (start with / or -):" & vbLf & vbLf &
            "/standby" & vbTab & "switch to standby" & vbLf &
            "/run" & vbTab & vbTab & "switch to operate" & vbLf &
            "/cyclestate" & vbTab & "toggle standby / operate" & vbLf &
            "/pwrmin" & vbTab & vbTab & "power low" & vbLf &
            "/pwrmed" & vbTab & vbTab & "power medium" & vbLf &
            "/pwrmax" & vbTab & vbTab & "power high" & vbLf &
            "/anta" & vbTab & vbTab & "antenna A" & vbLf &
            "/antb" & vbTab & vbTab & "antenna B" & vbLf &
            "/antc" & vbTab & vbTab & "antenna C" & vbLf &
            "/trip" & vbTab & vbTab & "show a test trip" & vbLf &
            "/exit" & vbTab & vbTab & "close the program" & vbLf &
            "/switchtci1" & vbTab & "TCI device 1" & vbLf &
            "/switchtci2" & vbTab & "TCI device 2" & vbLf &
            "/switchtci3" & vbTab & "TCI device 3" & vbLf &
            "/switchtci" & vbTab & "next TCI device"
        '
        'help
        '
        Me.ClientSize = New System.Drawing.Size(320, 300)
        Me.Controls.Add(Me.LblCommands)
        Me.Name = "help"
        Me.Text = "Gemini Multi Control - command line"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LblCommands As Label
End Class
