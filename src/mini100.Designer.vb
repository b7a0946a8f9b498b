<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mini100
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LblState = New System.Windows.Forms.Label()
        Me.LblPWR = New System.Windows.Forms.Label()
        Me.LblAnt = New System.Windows.Forms.Label()
        Me.LblBandGemini = New System.Windows.Forms.Label()
        Me.LblSWR = New System.Windows.Forms.Label()
        Me.LblTemp = New System.Windows.Forms.Label()
        Me.LblPeakHold = New System.Windows.Forms.Label()
        Me.LblTXPeak = New System.Windows.Forms.Label()
        Me.LblTrip = New System.Windows.Forms.Label()
        Me.pnLevelBackground = New System.Windows.Forms.Panel()
        Me.pnLevelPeak = New System.Windows.Forms.Panel()
        Me.pbNoRadio = New System.Windows.Forms.PictureBox()
        Me.pbLEDRadioOK = New System.Windows.Forms.PictureBox()
        Me.pbLEDRadioNOK = New System.Windows.Forms.PictureBox()
        Me.pbLEDPAOK = New System.Windows.Forms.PictureBox()
        Me.pbLEDPANOK = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LblState)
        Me.Panel1.Controls.Add(Me.LblPWR)
        Me.Panel1.Controls.Add(Me.LblAnt)
        Me.Panel1.Controls.Add(Me.LblBandGemini)
        Me.Panel1.Controls.Add(Me.LblSWR)
        Me.Panel1.Controls.Add(Me.LblTemp)
        Me.Panel1.Controls.Add(Me.LblPeakHold)
        Me.Panel1.Controls.Add(Me.LblTXPeak)
        Me.Panel1.Location = New System.Drawing.Point(0, 14)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(100, 112)
        '
        'Labels, one line each
        '
        Me.LblState.Name = "LblState"
        Me.LblState.SetBounds(2, 0, 96, 14)
        Me.LblPWR.Name = "LblPWR"
        Me.LblPWR.SetBounds(2, 14, 96, 14)
        Me.LblAnt.Name = "LblAnt"
        Me.LblAnt.SetBounds(2, 28, 96, 14)
        Me.LblBandGemini.Name = "LblBandGemini"
        Me.LblBandGemini.SetBounds(2, 42, 96, 14)
        Me.LblSWR.Name = "LblSWR"
        Me.LblSWR.SetBounds(2, 56, 96, 14)
        Me.LblTemp.Name = "LblTemp"
        Me.LblTemp.SetBounds(2, 70, 96, 14)
        Me.LblPeakHold.Name = "LblPeakHold"
        Me.LblPeakHold.SetBounds(2, 84, 96, 14)
        Me.LblTXPeak.Name = "LblTXPeak"
        Me.LblTXPeak.SetBounds(2, 84, 96, 14)
        Me.LblTXPeak.Visible = False
        '
        'LblTrip
        '
        Me.LblTrip.BackColor = System.Drawing.Color.Red
        Me.LblTrip.ForeColor = System.Drawing.Color.White
        Me.LblTrip.Name = "LblTrip"
        Me.LblTrip.SetBounds(0, 0, 100, 140)
        Me.LblTrip.Visible = False
        '
        'pnLevelBackground, pnLevelPeak
        '
        Me.pnLevelBackground.BackColor = System.Drawing.Color.DimGray
        Me.pnLevelBackground.Name = "pnLevelBackground"
        Me.pnLevelBackground.SetBounds(2, 128, 96, 6)
        Me.pnLevelPeak.BackColor = System.Drawing.Color.Gold
        Me.pnLevelPeak.Name = "pnLevelPeak"
        Me.pnLevelPeak.SetBounds(2, 128, 0, 6)
        Me.pnLevelPeak.Visible = False
        '
        'LEDs: radio left, PA right
        '
        Me.pbNoRadio.BackColor = System.Drawing.Color.DimGray
        Me.pbNoRadio.Name = "pbNoRadio"
        Me.pbNoRadio.SetBounds(2, 2, 10, 10)
        Me.pbNoRadio.Visible = False
        Me.pbLEDRadioOK.BackColor = System.Drawing.Color.LimeGreen
        Me.pbLEDRadioOK.Name = "pbLEDRadioOK"
        Me.pbLEDRadioOK.SetBounds(2, 2, 10, 10)
        Me.pbLEDRadioOK.Visible = False
        Me.pbLEDRadioNOK.BackColor = System.Drawing.Color.OrangeRed
        Me.pbLEDRadioNOK.Name = "pbLEDRadioNOK"
        Me.pbLEDRadioNOK.SetBounds(2, 2, 10, 10)
        Me.pbLEDPAOK.BackColor = System.Drawing.Color.LimeGreen
        Me.pbLEDPAOK.Name = "pbLEDPAOK"
        Me.pbLEDPAOK.SetBounds(88, 2, 10, 10)
        Me.pbLEDPAOK.Visible = False
        Me.pbLEDPANOK.BackColor = System.Drawing.Color.OrangeRed
        Me.pbLEDPANOK.Name = "pbLEDPANOK"
        Me.pbLEDPANOK.SetBounds(88, 2, 10, 10)
        '
        'mini100
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.ForeColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(100, 140)
        Me.Controls.Add(Me.LblTrip)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnLevelPeak)
        Me.Controls.Add(Me.pnLevelBackground)
        Me.Controls.Add(Me.pbNoRadio)
        Me.Controls.Add(Me.pbLEDRadioOK)
        Me.Controls.Add(Me.pbLEDRadioNOK)
        Me.Controls.Add(Me.pbLEDPAOK)
        Me.Controls.Add(Me.pbLEDPANOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "mini100"
        Me.Text = "Gemini"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents LblState As Label
    Friend WithEvents LblPWR As Label
    Friend WithEvents LblAnt As Label
    Friend WithEvents LblBandGemini As Label
    Friend WithEvents LblSWR As Label
    Friend WithEvents LblTemp As Label
    Friend WithEvents LblPeakHold As Label
    Friend WithEvents LblTXPeak As Label
    Friend WithEvents LblTrip As Label
    Friend WithEvents pnLevelBackground As Panel
    Friend WithEvents pnLevelPeak As Panel
    Friend WithEvents pbNoRadio As PictureBox
    Friend WithEvents pbLEDRadioOK As PictureBox
    Friend WithEvents pbLEDRadioNOK As PictureBox
    Friend WithEvents pbLEDPAOK As PictureBox
    Friend WithEvents pbLEDPANOK As PictureBox
End Class
