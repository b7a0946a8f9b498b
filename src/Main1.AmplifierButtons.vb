' Drives the amplifier part of the main form. switchGeminiButtons repaints labels, meter images
' and selector buttons for one operating state, and the band handlers let the user pick a band
' from a combo box that briefly covers the band label. switchGeminiButtons gets the state name
' along with the current antenna letter and power letter. In the two states that allow changes, it
' disables and highlights the button for the current choice and enables the others. A band pick
' stores the radio's displayed frequency in freqBandOverride, passes the band to switchBand and
' reshows the label, and clicking the peak temperature label zeroes GeminiPeakTemp.
Partial Public Class Main1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the frequency read from LblFreqFromRadio when a band is picked. It is only overwritten
    ''' when that text parses to a real number, so a failed parse keeps the previous value.
    ''' </summary>
    Public freqBandOverride As Double

    ''' <summary>
    ''' Public peak temperature value. The only code here that writes it is the peak temperature
    ''' label's click handler, which sets it back to zero.
    ''' </summary>
    Public GeminiPeakTemp As Integer

    ''' <summary>
    ''' Declared WithEvents so Handles clauses can wire its events. The mini100 label loops exclude
    ''' a label named LblTXPeak by its Name property, not through this field.
    ''' </summary>
    Friend WithEvents LblTXPeak As System.Windows.Forms.Label

    ''' <summary>
    ''' Applies one of four colour schemes chosen by Typ: "Transmit", "offline", "Standby" or
    ''' "Setup" (these two share a scheme), and "Receive". Any other Typ matches no case and changes
    ''' nothing. ant is matched against "A", "B" and "C", and pwr against "L", "M" and "H", only in
    ''' the Standby/Setup and Receive branches. A letter matching none of these leaves those buttons
    ''' as they were.
    ''' </summary>
    Public Sub switchGeminiButtons(Typ As String, ant As String, pwr As String)
        ' Every branch runs inside this Try, so an exception from any control access is only
        ' logged. Changes made before it stay applied and the rest of the branch is skipped.
        Try
            Select Case Typ
                Case "Transmit"
                    LblPeakHold.ForeColor = Color.Gold
                    ' During transmit the live SWR image is shown and the dimmed one hidden; the
                    ' other three branches do the reverse.
                    pbSWRMeterDim.Visible = False
                    pbSWRMeter.Visible = True
                    pnlActions.BackColor = Color.Black
                    Label15.BackColor = Color.Black
                    Label15.ForeColor = Color.DimGray
                    lblGeminiState.BackColor = Color.Black
                    Label16.BackColor = Color.Black
                    Label16.ForeColor = Color.DimGray
                    lblPower.BackColor = Color.Black
                    lblPower.ForeColor = Color.SlateGray
                    Label8.BackColor = Color.Black
                    Label8.ForeColor = Color.DimGray
                    lblAntenna.BackColor = Color.Black
                    lblAntenna.ForeColor = Color.SlateGray


                    ' Me.Controls holds only controls placed directly on the form, so labels
                    ' inside panels are not reached. The exact type test skips classes derived
                    ' from Label, and the length check keeps Substring from throwing on short
                    ' names. A label named LblMeter1 (9 characters) gets the colour, while one
                    ' named exactly LblMete (7) does not.
                    For Each tb As Control In Me.Controls
                        If tb.GetType() = GetType(System.Windows.Forms.Label) Then
                            If tb.Name.Length() > 7 Then
                                If tb.Name.Substring(0, 7) = "LblMete" Then
                                    tb.ForeColor = Color.LightSkyBlue
                                End If
                            End If
                        End If
                    Next

                    ' mini100 is only touched when mini100Enabled is True. Labels on its Panel1
                    ' with names longer than five characters that start with Lbl are recoloured.
                    ' In this Transmit branch the peak hold, SWR and TX peak labels are left out
                    ' so they keep their own colours; the other states exclude only LblTXPeak.
                    If mini100Enabled = True Then
                        For Each tb As Control In mini100.Panel1.Controls
                            If tb.GetType() = GetType(System.Windows.Forms.Label) Then
                                If tb.Name.Length() > 5 Then
                                    If tb.Name.Substring(0, 3) = "Lbl" And tb.Name <> "LblPeakHold" And tb.Name <> "LblSWR" And tb.Name <> "LblTXPeak" Then
                                        tb.ForeColor = Color.Teal
                                    End If
                                End If
                            End If
                        Next
                    End If

                    ' Fixed readout colours for transmit. The temperature labels set here are set
                    ' again below, before the warning check, so a warning colour can replace them.
                    lblBandGemini.ForeColor = Color.SteelBlue
                    LblSWR.ForeColor = Color.LightSkyBlue
                    LblTemp.ForeColor = Color.SteelBlue
                    lblCurrent.ForeColor = Color.SteelBlue
                    lblCurrentPeak.ForeColor = Color.SteelBlue
                    LblPeakTemp.ForeColor = Color.SteelBlue

                    ' pbTemp0 is the normal temperature image and stays visible unless tempwarning
                    ' matches one of the two warning cases below.
                    pbTemp0.Visible = True
                    pbTemp1.Visible = False
                    pbTemp2.Visible = False

                    LblPeakTemp.ForeColor = Color.SteelBlue
                    LblTemp.ForeColor = Color.SteelBlue

                    mini.LblTemp.ForeColor = Color.SteelBlue ' temperature colour

                    ' The warning level decides image and colour. Level 1 shows pbTemp1 with
                    ' yellow text, level 2 shows pbTemp2 with orange text, and any other value
                    ' keeps pbTemp0 and the SteelBlue set just above. The mini form's temperature
                    ' label follows the same colour.
                    Select Case GeminiInterface.gem.tempwarning
                        Case "1" ' temp warning 1
                            pbTemp0.Visible = False
                            pbTemp1.Visible = True
                            pbTemp2.Visible = False
                            LblPeakTemp.ForeColor = Color.Yellow
                            LblTemp.ForeColor = Color.Yellow

                            mini.LblTemp.ForeColor = Color.Yellow ' temperature colour

                        Case 2 ' temp warning 2
                            pbTemp0.Visible = False
                            pbTemp1.Visible = False
                            pbTemp2.Visible = True
                            LblPeakTemp.ForeColor = Color.Orange
                            LblTemp.ForeColor = Color.Orange

                            mini.LblTemp.ForeColor = Color.Orange ' temperature colour
                    End Select

                    ' disable all the stuff here
                    btnBandSelect.Enabled = False
                    btnBandSelect.BackColor = Color.DimGray
                    ' The antenna, run/standby and power buttons follow the band button into the
                    ' disabled, DimGray state, so no setting can be changed while transmitting.
                    btnAntA.Enabled = False
                    btnAntA.BackColor = Color.DimGray
                    btnAntB.Enabled = False
                    btnAntB.BackColor = Color.DimGray
                    btnAntC.Enabled = False
                    btnAntC.BackColor = Color.DimGray
                    btnRun.Enabled = False
                    btnRun.BackColor = Color.DimGray
                    btnStandby.Enabled = False
                    btnStandby.BackColor = Color.DimGray
                    btnPWRHigh.Enabled = False
                    btnPWRHigh.BackColor = Color.DimGray
                    btnPWRMedi.Enabled = False
                    btnPWRMedi.BackColor = Color.DimGray
                    btnPWRmin.Enabled = False
                    btnPWRmin.BackColor = Color.DimGray

                ' Offline uses the dimmed SWR image and SteelBlue readouts and, like transmit,
                ' disables every selector button. Unlike transmit it does not read tempwarning, so
                ' the normal temperature image and colour are shown whatever the warning level.
                Case "offline"
                    LblPeakHold.ForeColor = Color.Olive
                    pnlActions.BackColor = Color.Black
                    Label15.BackColor = Color.Black
                    Label15.ForeColor = Color.DimGray
                    lblGeminiState.BackColor = Color.Black
                    lblGeminiState.ForeColor = Color.SlateGray
                    Label16.BackColor = Color.Black
                    Label16.ForeColor = Color.DimGray
                    lblPower.BackColor = Color.Black
                    lblPower.ForeColor = Color.SlateGray
                    Label8.BackColor = Color.Black
                    Label8.ForeColor = Color.DimGray
                    lblAntenna.BackColor = Color.Black
                    lblAntenna.ForeColor = Color.SlateGray

                    ' Same top-level label scan as in transmit, here giving the meter labels the
                    ' dimmer SteelBlue.
                    For Each tb As Control In Me.Controls
                        If tb.GetType() = GetType(System.Windows.Forms.Label) Then
                            If tb.Name.Length() > 7 Then
                                If tb.Name.Substring(0, 7) = "LblMete" Then
                                    tb.ForeColor = Color.SteelBlue
                                End If
                            End If
                        End If
                    Next

                    ' Here only LblTXPeak is excluded, so any labels named LblPeakHold or LblSWR
                    ' on that panel turn Teal as well.
                    If mini100Enabled = True Then
                        For Each tb As Control In mini100.Panel1.Controls
                            If tb.GetType() = GetType(System.Windows.Forms.Label) Then
                                If tb.Name.Length() > 5 Then
                                    If tb.Name.Substring(0, 3) = "Lbl" And tb.Name <> "LblTXPeak" Then
                                        tb.ForeColor = Color.Teal
                                    End If
                                End If
                            End If
                        Next
                    End If

                    pbSWRMeterDim.Visible = True
                    pbSWRMeter.Visible = False

                    lblBandGemini.ForeColor = Color.SteelBlue
                    LblSWR.ForeColor = Color.SteelBlue
                    Label4.ForeColor = Color.SteelBlue
                    lblCurrent.ForeColor = Color.SteelBlue
                    lblCurrentPeak.ForeColor = Color.SteelBlue
                    LblPeakTemp.ForeColor = Color.SteelBlue

                    ' Temperature display is forced to the normal image and SteelBlue in this
                    ' state, regardless of any warning.
                    pbTemp0.Visible = True
                    pbTemp1.Visible = False
                    pbTemp2.Visible = False
                    LblPeakTemp.ForeColor = Color.SteelBlue
                    LblTemp.ForeColor = Color.SteelBlue

                    mini.LblTemp.ForeColor = Color.SteelBlue ' temperature colour

                    ' disable all the stuff here
                    btnBandSelect.Enabled = False
                    btnBandSelect.BackColor = Color.DimGray
                    btnAntA.Enabled = False
                    btnAntA.BackColor = Color.DimGray
                    btnAntB.Enabled = False
                    btnAntB.BackColor = Color.DimGray
                    btnAntC.Enabled = False
                    btnAntC.BackColor = Color.DimGray
                    btnRun.Enabled = False
                    btnRun.BackColor = Color.DimGray
                    btnStandby.Enabled = False
                    btnStandby.BackColor = Color.DimGray
                    btnPWRHigh.Enabled = False
                    btnPWRHigh.BackColor = Color.DimGray
                    btnPWRMedi.Enabled = False
                    btnPWRMedi.BackColor = Color.DimGray
                    btnPWRmin.Enabled = False
                    btnPWRmin.BackColor = Color.DimGray

                ' Standby and Setup share one scheme: dark background, SteelBlue values, and the
                ' selectors usable. btnRun is enabled and btnStandby is disabled but highlighted,
                ' so the button for the current state cannot be pressed again.
                Case "Standby", "Setup"
                    LblPeakHold.ForeColor = Color.Olive
                    pnlActions.BackColor = Color.Black
                    Label15.BackColor = Color.Black
                    Label15.ForeColor = Color.Gray
                    lblGeminiState.BackColor = Color.Black
                    lblGeminiState.ForeColor = Color.SteelBlue
                    Label16.BackColor = Color.Black
                    Label16.ForeColor = Color.Gray
                    lblPower.BackColor = Color.Black
                    lblPower.ForeColor = Color.SteelBlue
                    Label8.BackColor = Color.Black
                    Label8.ForeColor = Color.Gray
                    lblAntenna.BackColor = Color.Black
                    lblAntenna.ForeColor = Color.SteelBlue

                    For Each tb As Control In Me.Controls
                        If tb.GetType() = GetType(System.Windows.Forms.Label) Then
                            If tb.Name.Length() > 7 Then
                                If tb.Name.Substring(0, 7) = "LblMete" Then
                                    tb.ForeColor = Color.SteelBlue
                                End If
                            End If
                        End If
                    Next

                    ' Same mini100 recolouring as offline; only LblTXPeak keeps its colour.
                    If mini100Enabled = True Then
                        For Each tb As Control In mini100.Panel1.Controls
                            If tb.GetType() = GetType(System.Windows.Forms.Label) Then
                                If tb.Name.Length() > 5 Then
                                    If tb.Name.Substring(0, 3) = "Lbl" And tb.Name <> "LblTXPeak" Then
                                        tb.ForeColor = Color.Teal
                                    End If
                                End If
                            End If
                        Next
                    End If

                    pbSWRMeterDim.Visible = True
                    pbSWRMeter.Visible = False
                    btnRun.Enabled = True
                    btnRun.BackColor = Color.DimGray
                    btnStandby.Enabled = False
                    btnStandby.BackColor = Color.SteelBlue

                    lblBandGemini.ForeColor = Color.SteelBlue
                    LblSWR.ForeColor = Color.SteelBlue
                    Label4.ForeColor = Color.SteelBlue
                    LblTemp.ForeColor = Color.SteelBlue
                    lblCurrent.ForeColor = Color.SteelBlue
                    lblCurrentPeak.ForeColor = Color.SteelBlue
                    LblPeakTemp.ForeColor = Color.SteelBlue

                    ' The normal temperature state is set first so that the warning check after it
                    ' can override image and colour.
                    pbTemp0.Visible = True
                    pbTemp1.Visible = False
                    pbTemp2.Visible = False
                    LblPeakTemp.ForeColor = Color.SteelBlue
                    LblTemp.ForeColor = Color.SteelBlue

                    mini.LblTemp.ForeColor = Color.SteelBlue ' temperature colour

                    ' Same warning logic as transmit. Level 1 gives yellow with pbTemp1, level 2
                    ' orange with pbTemp2, otherwise the SteelBlue just set stays.
                    Select Case GeminiInterface.gem.tempwarning
                        Case "1" ' temp warning 1
                            pbTemp0.Visible = False
                            pbTemp1.Visible = True
                            pbTemp2.Visible = False
                            LblPeakTemp.ForeColor = Color.Yellow
                            LblTemp.ForeColor = Color.Yellow

                            mini.LblTemp.ForeColor = Color.Yellow ' temperature colour

                        Case 2 ' temp warning 2
                            pbTemp0.Visible = False
                            pbTemp1.Visible = False
                            pbTemp2.Visible = True
                            LblPeakTemp.ForeColor = Color.Orange
                            LblTemp.ForeColor = Color.Orange

                            mini.LblTemp.ForeColor = Color.Orange ' temperature colour
                    End Select

                    lblGeminiState.ForeColor = Color.SteelBlue
                    lblPower.ForeColor = Color.SteelBlue
                    lblAntenna.ForeColor = Color.SteelBlue

                    ' Band selection is allowed in standby/setup; the button stays DimGray here,
                    ' while receive uses LightGray.
                    btnBandSelect.Enabled = True
                    btnBandSelect.BackColor = Color.DimGray
                    ' The current antenna is marked by disabling its button and painting it
                    ' SteelBlue, while the other two stay clickable. For ant = "B", A and C are
                    ' enabled and B is shown as selected.
                    Select Case ant
                        Case "A" ' enable B and C
                            btnAntA.Enabled = False
                            btnAntA.BackColor = Color.SteelBlue
                            btnAntB.Enabled = True
                            btnAntB.BackColor = Color.DimGray
                            btnAntC.Enabled = True
                            btnAntC.BackColor = Color.DimGray

                        Case "B" ' enable A and C
                            btnAntA.Enabled = True
                            btnAntA.BackColor = Color.DimGray
                            btnAntB.Enabled = False
                            btnAntB.BackColor = Color.SteelBlue
                            btnAntC.Enabled = True
                            btnAntC.BackColor = Color.DimGray

                        Case "C" ' enable A and B
                            btnAntA.Enabled = True
                            btnAntA.BackColor = Color.DimGray
                            btnAntB.Enabled = True
                            btnAntB.BackColor = Color.DimGray
                            btnAntC.Enabled = False
                            btnAntC.BackColor = Color.SteelBlue

                    End Select
                    ' Power letters map to buttons as L to btnPWRmin, M to btnPWRMedi and H to
                    ' btnPWRHigh. The matching button is disabled and highlighted, the other two
                    ' enabled; for pwr = "M", High and min are clickable.
                    Select Case pwr
                        Case "L"
                            btnPWRHigh.Enabled = True
                            btnPWRHigh.BackColor = Color.DimGray
                            btnPWRMedi.Enabled = True
                            btnPWRMedi.BackColor = Color.DimGray
                            btnPWRmin.Enabled = False
                            btnPWRmin.BackColor = Color.SteelBlue
                        Case "M"
                            btnPWRHigh.Enabled = True
                            btnPWRHigh.BackColor = Color.DimGray
                            btnPWRMedi.Enabled = False
                            btnPWRMedi.BackColor = Color.SteelBlue
                            btnPWRmin.Enabled = True
                            btnPWRmin.BackColor = Color.DimGray
                        Case "H"
                            btnPWRHigh.Enabled = False
                            btnPWRHigh.BackColor = Color.SteelBlue
                            btnPWRMedi.Enabled = True
                            btnPWRMedi.BackColor = Color.DimGray
                            btnPWRmin.Enabled = True
                            btnPWRmin.BackColor = Color.DimGray
                    End Select

                ' Receive uses a lighter scheme: DimGray panel and captions, LightSkyBlue values
                ' and LightGray enabled buttons. It is the only branch where btnRun is disabled
                ' and btnStandby enabled, the reverse of standby.
                Case "Receive"
                    LblPeakHold.ForeColor = Color.Gold
                    pnlActions.BackColor = Color.DimGray
                    Label15.BackColor = Color.DimGray
                    Label15.ForeColor = Color.White
                    lblGeminiState.BackColor = Color.DimGray
                    lblGeminiState.ForeColor = Color.LightSkyBlue
                    Label16.BackColor = Color.DimGray
                    Label16.ForeColor = Color.White
                    lblPower.BackColor = Color.DimGray
                    lblPower.ForeColor = Color.LightSkyBlue
                    Label8.BackColor = Color.DimGray
                    Label8.ForeColor = Color.White
                    lblAntenna.BackColor = Color.DimGray
                    lblAntenna.ForeColor = Color.LightSkyBlue

                    ' Meter labels on the form get the same LightSkyBlue as transmit.
                    For Each tb As Control In Me.Controls
                        If tb.GetType() = GetType(System.Windows.Forms.Label) Then
                            If tb.Name.Length() > 7 Then
                                If tb.Name.Substring(0, 7) = "LblMete" Then
                                    tb.ForeColor = Color.LightSkyBlue
                                End If
                            End If
                        End If
                    Next

                    ' mini100 labels get a custom ARGB colour here instead of Teal; only LblTXPeak
                    ' is left out.
                    If mini100Enabled = True Then
                        For Each tb As Control In mini100.Panel1.Controls
                            If tb.GetType() = GetType(System.Windows.Forms.Label) Then
                                If tb.Name.Length() > 5 Then
                                    If tb.Name.Substring(0, 3) = "Lbl" And tb.Name <> "LblTXPeak" Then
                                        tb.ForeColor = Color.FromArgb(255, 144, 255, 205)
                                    End If
                                End If
                            End If
                        Next
                    End If

                    pbSWRMeterDim.Visible = True
                    pbSWRMeter.Visible = False

                    lblBandGemini.ForeColor = Color.LightSkyBlue
                    LblSWR.ForeColor = Color.LightSkyBlue
                    Label4.ForeColor = Color.LightSkyBlue
                    LblTemp.ForeColor = Color.LightSkyBlue
                    lblCurrent.ForeColor = Color.LightSkyBlue
                    lblCurrentPeak.ForeColor = Color.LightSkyBlue
                    LblPeakTemp.ForeColor = Color.LightSkyBlue

                    pbTemp0.Visible = True
                    pbTemp1.Visible = False
                    pbTemp2.Visible = False
                    LblPeakTemp.ForeColor = Color.LightSkyBlue
                    LblTemp.ForeColor = Color.LightSkyBlue

                    mini.LblTemp.ForeColor = Color.LightSkyBlue ' temperature colour


                    ' As in the other powered states, a warning overrides the LightSkyBlue set
                    ' just above.
                    Select Case GeminiInterface.gem.tempwarning
                        Case "1" ' temp warning 1
                            pbTemp0.Visible = False
                            pbTemp1.Visible = True
                            pbTemp2.Visible = False
                            LblPeakTemp.ForeColor = Color.Yellow
                            LblTemp.ForeColor = Color.Yellow

                            mini.LblTemp.ForeColor = Color.Yellow ' temperature colour

                        Case 2 ' temp warning 2
                            pbTemp0.Visible = False
                            pbTemp1.Visible = False
                            pbTemp2.Visible = True
                            LblPeakTemp.ForeColor = Color.Orange
                            LblTemp.ForeColor = Color.Orange

                            mini.LblTemp.ForeColor = Color.Orange ' temperature colour
                    End Select

                    ' enable Band, Ant
                    btnBandSelect.Enabled = True
                    ' Band and both selector groups stay usable while receiving, like standby but
                    ' with LightGray for the choices and LightSkyBlue for the current selection.
                    btnBandSelect.BackColor = Color.LightGray
                    Select Case ant
                        Case "A" ' enable B and C
                            btnAntA.Enabled = False
                            btnAntA.BackColor = Color.LightSkyBlue
                            btnAntB.Enabled = True
                            btnAntB.BackColor = Color.LightGray
                            btnAntC.Enabled = True
                            btnAntC.BackColor = Color.LightGray
                        Case "B" ' enable A and C
                            btnAntA.Enabled = True
                            btnAntA.BackColor = Color.LightGray
                            btnAntB.Enabled = False
                            btnAntB.BackColor = Color.LightSkyBlue
                            btnAntC.Enabled = True
                            btnAntC.BackColor = Color.LightGray
                        Case "C" ' enable A and B
                            btnAntA.Enabled = True
                            btnAntA.BackColor = Color.LightGray
                            btnAntB.Enabled = True
                            btnAntB.BackColor = Color.LightGray
                            btnAntC.Enabled = False
                            btnAntC.BackColor = Color.LightSkyBlue
                    End Select
                    ' enable pwr
                    Select Case pwr
                        Case "L"
                            btnPWRHigh.Enabled = True
                            btnPWRHigh.BackColor = Color.LightGray
                            btnPWRMedi.Enabled = True
                            btnPWRMedi.BackColor = Color.LightGray
                            btnPWRmin.Enabled = False
                            btnPWRmin.BackColor = Color.LightSkyBlue
                        Case "M"
                            btnPWRHigh.Enabled = True
                            btnPWRHigh.BackColor = Color.LightGray
                            btnPWRMedi.Enabled = False
                            btnPWRMedi.BackColor = Color.LightSkyBlue
                            btnPWRmin.Enabled = True
                            btnPWRmin.BackColor = Color.LightGray
                        Case "H"
                            btnPWRHigh.Enabled = False
                            btnPWRHigh.BackColor = Color.LightSkyBlue
                            btnPWRMedi.Enabled = True
                            btnPWRMedi.BackColor = Color.LightGray
                            btnPWRmin.Enabled = True
                            btnPWRmin.BackColor = Color.LightGray
                    End Select
                    ' Run is shown as the active state and disabled, and Standby is offered as the
                    ' way out of receive.
                    btnRun.Enabled = False
                    btnRun.BackColor = Color.LightSkyBlue
                    btnStandby.Enabled = True
                    btnStandby.BackColor = Color.LightGray
            End Select
        Catch ex As Exception
            ' Only the message text is logged; the exception type and stack trace are not.
            appLogger.writeDebug("Main1: switchGeminiButtons - EXCEPTION: " + ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Swaps the band label for the combo box and opens its list at once, so one click both shows
    ''' and opens the selector.
    ''' </summary>
    Private Sub btnBandSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBandSelect.Click
        Try
            appLogger.writeDebug("Main1: DropDown 'Band' clicked", LogLevel.ButtonPress)
            lblBandGemini.Visible = False
            cbBandSelect.Visible = True
            cbBandSelect.DroppedDown = True
            ' This is set after the list opens. Showing the current band is no pick, so
            ' SelectedIndexChanged is not handled meanwhile and switches nothing.
            RemoveHandler cbBandSelect.SelectedIndexChanged, AddressOf cbBandSelect_SelectedIndexChanged
            cbBandSelect.SelectedItem = lblBandGemini.Text ' default the listbox to the current band
            ' The Handles clause already subscribes this method once. Removing and then re-adding
            ' keeps exactly one subscription; an AddHandler without the matching RemoveHandler
            ' would make each later pick run the handler twice.
            AddHandler cbBandSelect.SelectedIndexChanged, AddressOf cbBandSelect_SelectedIndexChanged
        Catch ex As Exception
            appLogger.writeDebug("Main1: btnBandSelect - EXCEPTION: " + ex.Message, LogLevel.Error)
        End Try
    End Sub

    '=============================================================================================================================
    ' dropdown box tasking for band and mode selector
    '=============================================================================================================================
    Private Sub cbBandSelect_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbBandSelect.SelectedIndexChanged
        Try
            Dim juststoredfreq As Double
            ' The radio's displayed frequency is saved before switchBand runs. TryParse follows
            ' the current culture, so "14.074" becomes 14.074 where the decimal mark is a dot.
            ' Text that does not parse, or parses as NaN, leaves freqBandOverride unchanged.
            If Double.TryParse(LblFreqFromRadio.Text, juststoredfreq) AndAlso Not Double.IsNaN(juststoredfreq) Then freqBandOverride = juststoredfreq
            appLogger.writeDebug("Main1: DropDown 'Band' selected " & cbBandSelect.SelectedItem, LogLevel.ButtonPress)
            ' CStr turns the selected item into the band name passed to switchBand, and the next
            ' two lines reshow the label so a pick both switches and closes the selector. If
            ' switchBand throws, those lines are skipped and only the close handlers restore the
            ' label.
            switchBand(CStr(cbBandSelect.SelectedItem))
            lblBandGemini.Visible = True
            cbBandSelect.Visible = False
        Catch ex As Exception
            appLogger.writeDebug("Main1: cbBandSelect.changed - EXCEPTION: " + ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' A click on the combo box hides it again and reshows the band label, so leaving the selector
    ''' without a pick still restores the label.
    ''' </summary>
    Private Sub cbBandSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cbBandSelect.Click
        Try
            lblBandGemini.Visible = True
            cbBandSelect.Visible = False
        Catch ex As Exception
            appLogger.writeDebug("Main1: cbBandSelect.click - EXCEPTION: " + ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' DropDownClosed also fires when the list is dismissed without a choice, for example with
    ''' Escape or by clicking elsewhere, so the combo box does not stay visible over the label after
    ''' the list closes.
    ''' </summary>
    Private Sub cbBandSelect_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles cbBandSelect.DropDownClosed
        Try
            lblBandGemini.Visible = True
            cbBandSelect.Visible = False
        Catch ex As Exception
            appLogger.writeDebug("Main1: cbBandSelect.dropDownClosed - EXCEPTION: " + ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the peak temperature reading resets the stored peak to zero; the label's text is
    ''' not changed here.
    ''' </summary>
    Private Sub LblPeakTemp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblPeakTemp.Click
        Try
            GeminiPeakTemp = 0
        Catch ex As Exception
            appLogger.writeDebug("Main1: lblPeakTemp.click - EXCEPTION: " + ex.Message, LogLevel.Error)
        End Try
    End Sub

End Class
