''' <summary>
''' Parses station XML handed in from UDP and mirrors the radio's frequency, band and mode onto
''' Main1's labels. Module-level fields keep the last values between calls. oldFreq skips the work
''' when the same TX frequency arrives again. A changed frequency calls Main1.switchBand unless the
''' band already matches or freqBandOverride equals that frequency.
''' </summary>
Module udplisten

    Dim UDPApp As String = ""
    Dim UDPFreq As String = ""
    Dim UDPFreqDouble As Double
    Dim band As String
    Dim mode As String
    Public oldFreq As String = ""

    Public Sub ReadUDPXml(xmltxt, radionr)
        Try


            ' Text before the first "<" is dropped; e.g. "xx<Station>" has length 11 and startpos
            ' 3, so Right keeps the last 9 characters.
            Dim startpos As Integer = InStr(xmltxt, "<")
            Dim length As Integer = Len(xmltxt)

            '30.10.2021 new method to Handle UDP-Xml-Reading
            ' cut everything until xml starts with "<"

            xmltxt = Right(xmltxt, length - startpos + 1)
            Dim stationXml As XElement = XElement.Parse(xmltxt)

            '       <?xml version="1.0" encoding="utf-8"?>
            '  <Station>
            '<StationName>DXLogBook</StationName> (<app>DXLabsom</app> for N3FJP)

            '  <RadioNr>1</RadioNr>
            '  <Fldigi />
            '  <TXFreq>139186</TXFreq>
            '  <RXFreq>139186</RXFreq>
            '  <Mode>CW</Mode>
            '</Station>

            UDPApp = CType(stationXml.Element("app"), String)
            ' A missing element casts to Nothing, which VB compares as equal to "", so StationName
            ' is the fallback.
            If UDPApp = "" Then UDPApp = CType(stationXml.Element("StationName"), String)
            Main1.LblRadioInterface.Text = "UDP " & UDPApp & " Nr." & radionr

            Main1.LblFreqFromRadio.ForeColor = Color.LawnGreen
            Main1.LblBandRadio.ForeColor = Color.LawnGreen

            ' new code 25.01.2023 - remove critical section to fix udp-freq.-lag 
            If CType(stationXml.Element("RadioNr"), String) <> radionr Then Exit Sub


            ' Packets for another radio have returned above, after the interface label and colours
            ' were already updated.
            UDPFreq = CType(stationXml.Element("TXFreq"), String)
            If UDPFreq <> "" Then
                Main1.UDPLastReceive = DateTime.Now
                Main1.LblConnState.Text = "LISTENING"
                Main1.LblConnState.ForeColor = Color.LimeGreen
            End If

            If (UDPFreq <> "" And (UDPFreq <> oldFreq Or oldFreq = "")) Then
                oldFreq = UDPFreq

                If Double.TryParse(UDPFreq, UDPFreqDouble) Then

                    ' The value is divided by 100 before display; e.g. 139186 becomes 1391.86,
                    ' formatted as "1,391.86".
                    UDPFreq = String.Format("{0:0,000.00}", UDPFreqDouble / 100)

                    Main1.LblFreqFromRadio.Text = UDPFreq

                    band = getBand(UDPFreqDouble / 100)
                    Main1.RadioBand = band
                    Main1.LblBandRadio.Text = band


                    If band <> Main1.GeminiBand Then
                        ' No switch happens when the override equals this frequency.
                        If Main1.freqBandOverride <> (UDPFreqDouble / 100) Then
                            Main1.appLogger.writeDebug("UDP: UDP-band (" & band & ") <> Gemini-Band (" & Main1.GeminiBand & "). Initiate band-switch", LogLevel.Debug)
                            Main1.switchBand(band)
                        End If


                    End If
                End If

                ' Mode is read only when the frequency changed, so a mode change at an unchanged
                ' frequency is not shown.
                mode = CType(stationXml.Element("Mode"), String)
                If mode <> "" Then
                    If Not Main1.LblMode.Visible Then
                        Main1.LblMode.Visible = True
                    End If
                    Main1.LblMode.Text = mode
                End If
            End If
        Catch ex As Exception
            Main1.appLogger.writeDebug("udplisten: ReadUDPXML - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try

    End Sub

End Module
