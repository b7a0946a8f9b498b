<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class temp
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
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(temp))
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TimerGetData = New System.Windows.Forms.Timer(Me.components)
        Me.lblCurrTemp = New System.Windows.Forms.Label()
        Me.numHistory = New System.Windows.Forms.NumericUpDown()
        Me.LabMinutes = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OnTopMenuitem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutostartMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerHousekeeping = New System.Windows.Forms.Timer(Me.components)
        Me.TimerNumChanged = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.DimGray
        Me.Chart1.BorderlineColor = System.Drawing.Color.DimGray
        ChartArea3.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend3)
        Me.Chart1.Location = New System.Drawing.Point(12, 35)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.[Fire]
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Size = New System.Drawing.Size(300, 300)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        '
        'TimerGetData
        '
        Me.TimerGetData.Interval = 1000
        '
        'lblCurrTemp
        '
        Me.lblCurrTemp.AutoSize = True
        Me.lblCurrTemp.BackColor = System.Drawing.Color.Transparent
        Me.lblCurrTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrTemp.ForeColor = System.Drawing.Color.Khaki
        Me.lblCurrTemp.Location = New System.Drawing.Point(325, 63)
        Me.lblCurrTemp.Name = "lblCurrTemp"
        Me.lblCurrTemp.Size = New System.Drawing.Size(72, 24)
        Me.lblCurrTemp.TabIndex = 2
        Me.lblCurrTemp.Text = "Label1"
        '
        'numHistory
        '
        Me.numHistory.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.numHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numHistory.ForeColor = System.Drawing.Color.LightGray
        Me.numHistory.Location = New System.Drawing.Point(667, 9)
        Me.numHistory.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.numHistory.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numHistory.Name = "numHistory"
        Me.numHistory.Size = New System.Drawing.Size(49, 20)
        Me.numHistory.TabIndex = 3
        Me.numHistory.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'LabMinutes
        '
        Me.LabMinutes.AutoSize = True
        Me.LabMinutes.BackColor = System.Drawing.Color.Black
        Me.LabMinutes.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.LabMinutes.Location = New System.Drawing.Point(733, 13)
        Me.LabMinutes.Name = "LabMinutes"
        Me.LabMinutes.Size = New System.Drawing.Size(43, 13)
        Me.LabMinutes.TabIndex = 4
        Me.LabMinutes.Text = "minutes"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Black
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnTopMenuitem, Me.AutostartMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "on top"
        '
        'OnTopMenuitem
        '
        Me.OnTopMenuitem.ForeColor = System.Drawing.Color.Gainsboro
        Me.OnTopMenuitem.Name = "OnTopMenuitem"
        Me.OnTopMenuitem.Size = New System.Drawing.Size(57, 20)
        Me.OnTopMenuitem.Text = "On Top"
        '
        'AutostartMenuItem
        '
        Me.AutostartMenuItem.ForeColor = System.Drawing.Color.Gainsboro
        Me.AutostartMenuItem.Name = "AutostartMenuItem"
        Me.AutostartMenuItem.Size = New System.Drawing.Size(68, 20)
        Me.AutostartMenuItem.Text = "Autostart"
        '
        'TimerHousekeeping
        '
        Me.TimerHousekeeping.Interval = 12000
        '
        'TimerNumChanged
        '
        Me.TimerNumChanged.Interval = 500
        '
        'temp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.LabMinutes)
        Me.Controls.Add(Me.numHistory)
        Me.Controls.Add(Me.lblCurrTemp)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "temp"
        Me.Text = "PA Temp"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Chart1 As DataVisualization.Charting.Chart
    Friend WithEvents TimerGetData As Timer
    Friend WithEvents lblCurrTemp As Label
    Friend WithEvents numHistory As NumericUpDown
    Friend WithEvents LabMinutes As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents OnTopMenuitem As ToolStripMenuItem
    Friend WithEvents AutostartMenuItem As ToolStripMenuItem
    Friend WithEvents TimerHousekeeping As Timer
    Friend WithEvents TimerNumChanged As Timer
End Class
