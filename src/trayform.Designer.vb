<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class trayform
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(trayform))
        Me.traymenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemCenterMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemCenterMini = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemCenterMini100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideMainToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.traymenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'traymenu
        '
        Me.traymenu.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.traymenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemCenterMain, Me.ToolStripMenuItemCenterMini, Me.ToolStripMenuItemCenterMini100, Me.SetupToolStripMenuItem, Me.HideMainToolStripMenuItem, Me.ShowToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.traymenu.Name = "ContextMenuStrip1"
        Me.traymenu.Size = New System.Drawing.Size(253, 180)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.ExitToolStripMenuItem.Text = "Close application"
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.ShowToolStripMenuItem.Image = CType(resources.GetObject("ShowToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.ShowToolStripMenuItem.Text = "Show main window"
        '
        'ToolStripMenuItemCenterMain
        '
        Me.ToolStripMenuItemCenterMain.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItemCenterMain.Image = CType(resources.GetObject("ToolStripMenuItemCenterMain.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemCenterMain.Name = "ToolStripMenuItemCenterMain"
        Me.ToolStripMenuItemCenterMain.Size = New System.Drawing.Size(252, 22)
        Me.ToolStripMenuItemCenterMain.Text = "Bring main to center 1st screen"
        '
        'ToolStripMenuItemCenterMini
        '
        Me.ToolStripMenuItemCenterMini.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ToolStripMenuItemCenterMini.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItemCenterMini.Image = CType(resources.GetObject("ToolStripMenuItemCenterMini.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemCenterMini.Name = "ToolStripMenuItemCenterMini"
        Me.ToolStripMenuItemCenterMini.Size = New System.Drawing.Size(252, 22)
        Me.ToolStripMenuItemCenterMini.Text = "Bring mini to center 1st screen"
        '
        'ToolStripMenuItemCenterMini100
        '
        Me.ToolStripMenuItemCenterMini100.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItemCenterMini100.Image = CType(resources.GetObject("ToolStripMenuItemCenterMini100.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemCenterMini100.Name = "ToolStripMenuItemCenterMini100"
        Me.ToolStripMenuItemCenterMini100.Size = New System.Drawing.Size(252, 22)
        Me.ToolStripMenuItemCenterMini100.Text = "Bring mini100 to center 1st screen"
        '
        'HideMainToolStripMenuItem
        '
        Me.HideMainToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.HideMainToolStripMenuItem.Image = CType(resources.GetObject("HideMainToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HideMainToolStripMenuItem.Name = "HideMainToolStripMenuItem"
        Me.HideMainToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.HideMainToolStripMenuItem.Text = "Hide main, show mini"
        '
        'SetupToolStripMenuItem
        '
        Me.SetupToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.SetupToolStripMenuItem.Image = CType(resources.GetObject("SetupToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SetupToolStripMenuItem.Name = "SetupToolStripMenuItem"
        Me.SetupToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.SetupToolStripMenuItem.Text = "Open settings"
        '
        'trayform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "trayform"
        Me.ShowInTaskbar = False
        Me.Text = "trayform"
        Me.TopMost = True
        Me.traymenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents traymenu As ContextMenuStrip
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HideMainToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCenterMain As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCenterMini As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCenterMini100 As ToolStripMenuItem
End Class
