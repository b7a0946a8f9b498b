''' <summary>
''' Reads text messages from a TCI radio link and shows their data on the Main1 form: frequency,
''' band, transmit state, device name, split and mode. parseTCI takes one message, picks the
''' receiver to follow from the radio number, and branches on the command name before the colon.
''' txVFO and lastSplit keep split state between calls. A split_enable message sets which VFO later
''' vfo messages must name, and starts Main1.TimerTCIQuery only when split actually changes. A
''' frequency in a band other than Main1.GeminiBand calls Main1.switchBand.
''' </summary>
Public Module TCIinterface




    Public tcidevice As String
    Public TCI As New TCICore
    Public gem As New GeminiCore
    ''' <summary>
    ''' Last split state seen, "0" or "1". Each split_enable message is compared against it so the
    ''' query timer starts once per change, not on every repeat.
    ''' </summary>
    Public lastSplit As String = "0"
    ''' <summary>
    ''' VFO index whose frequency is shown: "0" (A) normally, "1" (B) while split is on.
    ''' </summary>
    Public txVFO As String = "0"

    ''' <summary>
    ''' Expects "name:arg1,arg2,..." with optional trailing semicolons. Text without a colon only
    ''' reaches the debug box.
    ''' </summary>
    Public Sub parseTCI(txt As String, radionr As String)
        Dim myrx As String
        Dim myargs(1) As String
        Dim mysplit() As String
        Dim index As String
        With Main1.rtTCIDebug
            .Text = .Text + "parsetci: txt=" & txt & vbLf
        End With

        ' Radio "1" or an empty radio number follows receiver 0. Any other value follows receiver
        ' 1.
        If radionr = "1" Or radionr = "" Then myrx = "0" Else myrx = "1"


        txt = txt.Trim(";")

        If txt.IndexOf(":") >= 0 Then
            ' Only the text between the first and second colon is used as arguments.
            myargs = txt.Split(":")
            index = myargs(0)
            mysplit = Split(myargs(1), ",")
            Select Case index
                Case "vfo"
                    If mysplit.Length = 3 Then
                        If mysplit(0) = myrx And mysplit(1) = txVFO Then   '* 0 -> A, 1 -> B
                            ' Example: "vfo:0,0,14074000" with myrx "0" and txVFO "0" gives 14074
                            ' kHz, shown with two decimals.
                            Dim freq As Double = CDbl(mysplit(2)) / 1000 ' convert Hz to kHz
                            Dim strfreq As String = FormatNumber(freq, 2)
                            Dim myband As String = getBand(freq)
                            Main1.RadioBand = myband
                            ' An empty band never triggers a switch, but it is still stored in
                            ' RadioBand and shown on the label.
                            If myband <> Main1.GeminiBand And myband <> "" Then
                                Main1.appLogger.writeDebug("TCIInterface: TCI-band (" & myband & ") <>  Gemini-Band (" & Main1.GeminiBand & "). Initiate band-switch", LogLevel.Debug)
                                Main1.switchBand(myband)
                            End If
                            Main1.LblBandRadio.Text = myband
                            Main1.LblFreqFromRadio.Text = strfreq
                            Main1.appLogger.writeDebug("TCIInterface: parseTCI: VFO. Listen for Rig=" & myrx & " and VFO=" & txVFO & " received freq=" & strfreq, LogLevel.Debug)
                        End If
                    End If
                Case "trx"
                    If mysplit(0) <> myrx Then Exit Select
                    ' The second argument is converted implicitly to Boolean, so "true" or "false"
                    ' selects the TX or RX colours.
                    If mysplit(1) Then
                        Main1.LabelTXRX.Text = "TX"
                        Main1.LabelTXRX.ForeColor = Color.Red
                        Main1.LblFreqFromRadio.ForeColor = Color.Tomato
                        Main1.appLogger.writeDebug("TCIInterface: parseTCI: VFO. Listen for Rig=" & myrx & " and VFO=" & txVFO & " received TX=true", LogLevel.Debug)
                    Else
                        Main1.LabelTXRX.Text = "RX"
                        Main1.LabelTXRX.ForeColor = Color.LimeGreen
                        Main1.LblFreqFromRadio.ForeColor = Color.LawnGreen
                        Main1.appLogger.writeDebug("TCIInterface: parseTCI: VFO. Listen for Rig=" & myrx & " and VFO=" & txVFO & " received TX=false", LogLevel.Debug)
                    End If
                Case "device"
                        ' The name is taken from the first comma field, so a device name
                        ' containing a comma is cut off there.
                        Main1.LblRadioname.Text = mysplit(0)
                        Main1.LblRadioInterface.Text = "TCI " & mysplit(0)
                        Main1.appLogger.writeDebug("TCIInterface: parseTCI: VFO. Listen for Rig=" & myrx & " and VFO=" & txVFO & " received device=" & mysplit(0), LogLevel.Debug)
                Case "split_enable"
                    If mysplit(0) <> myrx Then Exit Select
                    If mysplit(1) Then
                        Main1.LblSplit.Visible = True
                        ' From here on, only vfo messages for VFO B (index 1) update the shown
                        ' frequency.
                        txVFO = "1"
                        ' The timer starts only on a 0-to-1 change. A repeated split-on message
                        ' leaves it alone.
                        If lastSplit = "0" Then
                            Main1.TimerTCIQuery.Start()
                            lastSplit = "1"
                            Main1.appLogger.writeDebug("TCIInterface: parseTCI: SPLIT=1, vfo:0,1; sent. lastSplit=" & lastSplit, LogLevel.Debug)
                        End If
                        Main1.appLogger.writeDebug("TCIInterface: parseTCI: VFO. Listen for Rig=" & myrx & " and VFO=" & txVFO & " received Split=true", LogLevel.Debug)
                    Else
                        Main1.LblSplit.Visible = False
                        txVFO = "0"
                        ' Same rule for the 1-to-0 change when split turns off.
                        If lastSplit = "1" Then
                            Main1.TimerTCIQuery.Start()
                            lastSplit = "0"
                            Main1.appLogger.writeDebug("TCIInterface: parseTCI: SPLIT=0, vfo:0,0; sent. received lastSplit=" & lastSplit, LogLevel.Debug)
                        End If

                        Main1.appLogger.writeDebug("TCIInterface: parseTCI: VFO. Listen for Rig=" & myrx & " and VFO=" & txVFO & " received Split=false", LogLevel.Debug)

                    End If
                Case "modulation"
                        If mysplit(0) = myrx Then
                            Main1.LblMode.Visible = True
                            Main1.LblMode.Text = UCase(mysplit(1))
                            Main1.appLogger.writeDebug("TCIInterface: parseTCI: VFO. Listen for Rig=" & myrx & " and VFO=" & txVFO & " received Mode=" & UCase(mysplit(1)), LogLevel.Debug)
                        End If

            End Select
        End If


    End Sub

End Module
