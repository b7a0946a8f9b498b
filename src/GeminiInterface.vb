Imports System.Globalization

''' <summary>
''' The amplifier's status as GeminiCore reads it. parseReturndata runs on a worker thread and
''' touches no control.
''' </summary>
Public Module GeminiInterface

    ''' <summary>
    ''' Holds the status read from the amplifier as display strings and parsed numbers;
    ''' parseReturndata writes only some of these fields.
    ''' </summary>
    Public Class geminiData
        Public band As String = ""
        Public state As String = ""
        Public ptt As String = ""
        Public antenna As String = ""
        Public antennalabel As String = ""
        Public power As String = "0W"
        Public powerpeak As String = "0W"
        Public powersetting As String = ""
        Public powerdouble As Double
        Public powerpeakdouble As Double
        Public vswr As Double
        Public swr As Double = 1
        Public swrpeak As Double
        Public refpowerdouble As Double
        Public refpowerpeakdouble As Double
        Public current As String = "0"
        Public currentpeak As String = "0"
        Public temp As String = "0"
        Public tempdouble As Double
        Public Tempfahrenheit As Double
        Public tempwarning As String = "0"
        Public trip As String = ""
    End Class

    ''' <summary>
    ''' The one shared instance; parseReturndata changes it in place and returns this same object.
    ''' </summary>
    Public gem As New geminiData

    ''' <summary>
    ''' Fills gem from the answer to "S" (comma-separated NAME=value fields); a field that is missing
    ''' keeps its last value.
    ''' </summary>
    Public Function parseReturndata(returndata As String, cmd As String) As geminiData
        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Dim f As New Dictionary(Of String, String)
        ' CR is dropped and LF becomes a comma, so "BAND=20M\r\nPTT=RX" splits into the same
        ' fields as "BAND=20M,PTT=RX".
        For Each part In returndata.Replace(vbCr, "").Replace(vbLf, ",").Split(","c)
            Dim eq As Integer = part.IndexOf("="c)
            ' Parts with no '=' or starting with '=' are skipped; keys are trimmed and
            ' upper-cased, and a repeated key keeps its last value.
            If eq > 0 Then f(part.Substring(0, eq).Trim().ToUpper()) = part.Substring(eq + 1).Trim()
        Next
        Dim v As String = Nothing
        ' For example, "14mhz" becomes "14MHz".
        If f.TryGetValue("BAND", v) Then gem.band = v.ToUpper().Replace("MHZ", "MHz").Replace("KHZ", "kHz")
        If f.TryGetValue("ANTENNA", v) Then gem.antenna = v
        If f.TryGetValue("PTT", v) Then gem.ptt = v
        If f.TryGetValue("TRIP", v) Then gem.trip = v
        If f.TryGetValue("POWER", v) Then
            ' "500W620W" splits to {"500","620",""}, giving power "500W" and powerpeak "620W";
            ' "500W" alone leaves powerpeak unchanged.
            Dim w() As String = v.ToUpper().Split("W"c)
            gem.power = w(0) & "W"
            If w.Length > 1 AndAlso w(1) <> "" Then gem.powerpeak = w(1) & "W"
        End If
        ' If parsing fails, TryParse writes 0 into vswr, so it does not keep its old value.
        If f.TryGetValue("VSWR", v) Then Double.TryParse(v, NumberStyles.Float, inv, gem.vswr)
        If f.TryGetValue("CURRENT", v) Then
            gem.current = v
            ' The text is always stored, but currentpeak only rises; a reading that does not parse
            ' counts as 0 and never replaces the peak.
            Dim now, peak As Double
            Double.TryParse(v, NumberStyles.Float, inv, now)
            Double.TryParse(gem.currentpeak, NumberStyles.Float, inv, peak)
            If now > peak Then gem.currentpeak = v
        End If
        If f.TryGetValue("TEMPERATURE", v) Then
            gem.temp = v
            Double.TryParse(v, NumberStyles.Float, inv, gem.tempdouble)
            gem.Tempfahrenheit = helper.CelsiusToFahrenheit(gem.tempdouble)
            ' With the default limits, 63 gives "1" and 65 gives "2"; the Med limit is tested only
            ' when the reading is below the High limit.
            gem.tempwarning = If(gem.tempdouble >= tempLimit("TempWarnHigh", 65), "2", If(gem.tempdouble >= tempLimit("TempWarnMed", 61), "1", "0"))
        End If
        If f.TryGetValue("STATE", v) Then
            ' Any other STATE text leaves gem.state unchanged.
            Select Case v.ToUpper()
                Case "STANDBY" : gem.state = "Standby"
                Case "SETUP" : gem.state = "Setup"
                Case "OPERATE" : gem.state = "Receive"
            End Select
        End If
        ' PTT "TX" overrides STATE; once PTT changes, a held Transmit drops to Receive, not to
        ' Standby.
        If gem.ptt.ToUpper() = "TX" Then
            gem.state = "Transmit"
        ElseIf gem.state = "Transmit" Then
            gem.state = "Receive"
        End If
        Return gem
    End Function

    ''' <summary>
    ''' A temperature limit from the settings; empty or "0" gives the default of Setup's buttons.
    ''' </summary>
    Private Function tempLimit(key As String, fallback As Double) As Double
        Dim d As Double
        ' A setting that is missing, does not parse, or is 0 gives the fallback.
        If Double.TryParse(GetSetting("GeminiMultiControl", "Amplifier", key, ""), NumberStyles.Float, CultureInfo.InvariantCulture, d) AndAlso d <> 0 Then Return d
        Return fallback
    End Function

End Module
