Imports GeminiTCI

''' <summary>
''' The amplifier's status line as GeminiInterface reads it, and the band rules it must agree with.
''' </summary>
<Collection("app")>
Public Class GeminiInterfaceTests

    Public Sub New()
        ' No amplifier, so the program parses nothing while these run.
        NoAmplifier()
    End Sub

    ''' <summary>
    ''' Wraps the fields as the amplifier answers: a line S, then the comma-separated fields, each
    ''' line ended by a line feed, so "BAND=7MHZ" becomes "S", LF, "BAND=7MHZ", LF.
    ''' </summary>
    Private Function Parse(fields As String) As GeminiInterface.geminiData
        Return GeminiInterface.parseReturndata("S" & vbLf & fields & vbLf, "S")
    End Function

    <Fact>
    Public Sub BandNamesAreTheOnesGetBandAndTheDropdownUse()
        For Each kv In New Dictionary(Of String, Double) From {{"472KHZ", 475}, {"1.8MHZ", 1840}, {"5MHZ", 5357}, {"14MHZ", 14000}, {"70MHZ", 70200}}
            ' The amplifier's upper-case names must come out as getBand's names, so 14MHZ parses
            ' to what 14000 maps to, 14MHz.
            Assert.Equal(helper.getBand(kv.Value), Parse("BAND=" & kv.Key).band)
        Next
        ' Band edges are inclusive: 29700 is still 28MHz, while 29700.01 and 13999.99 fall in no
        ' band and give an empty name.
        Assert.Equal("28MHz", helper.getBand(29700))
        Assert.Equal("", helper.getBand(29700.01))
        Assert.Equal("", helper.getBand(13999.99))
        Assert.Contains(Parse("BAND=10MHZ").band, Run(Function() M.cbBandSelect.Items.Cast(Of Object).Select(Function(i) CStr(i)).ToList()))
    End Sub

    <Fact>
    Public Sub StatesAreStandbySetupReceiveAndTransmit()
        Assert.Equal("Standby", Parse("STATE=STANDBY,PTT=RX").state)
        Assert.Equal("Setup", Parse("STATE=SETUP,PTT=RX").state)
        Assert.Equal("Receive", Parse("STATE=OPERATE,PTT=RX").state)
        Assert.Equal("Transmit", Parse("STATE=OPERATE,PTT=TX").state)
        Assert.Equal("Receive", Parse("PTT=RX").state)
    End Sub

    <Fact>
    Public Sub MissingFieldsKeepTheirLastValue()
        ' The parser keeps what it last read, so this full line sets the values that the partial
        ' line below must inherit.
        Parse("BAND=7MHZ,ANTENNA=B,POWER=350W600,VSWR=1.3,CURRENT=12,TEMPERATURE=41,STATE=STANDBY,PTT=RX,TRIP=NONE")
        Dim g = Parse("TEMPERATURE=40,CURRENT=9")
        Assert.Equal("7MHz", g.band)
        Assert.Equal("B", g.antenna)
        Assert.Equal("350W", g.power)
        Assert.Equal("600W", g.powerpeak)
        Assert.Equal(1.3, g.vswr)
        Assert.Equal("40", g.temp)
        Assert.Equal("9", g.current)
        Assert.Equal("12", g.currentpeak)
        Assert.Equal("NONE", g.trip)
    End Sub

    <Fact>
    Public Sub TemperatureWarningFollowsTheLimitsOrTheirDefaults()
        Assert.Equal("0", Parse("TEMPERATURE=60").tempwarning)
        Assert.Equal("1", Parse("TEMPERATURE=61").tempwarning)
        Assert.Equal("2", Parse("TEMPERATURE=65").tempwarning)
        ' Fahrenheit is 65 × 9 / 5 + 32 = 149.
        Assert.Equal(149.0, Parse("TEMPERATURE=65").Tempfahrenheit)
        ' Stored limits replace the defaults of 61 and 65: with 45 and 50 stored, 44 gives 0, 45
        ' gives 1 and 50 gives 2.
        SaveSetting(AppName, "Amplifier", "TempWarnHigh", "50")
        SaveSetting(AppName, "Amplifier", "TempWarnMed", "45")
        Assert.Equal("0", Parse("TEMPERATURE=44").tempwarning)
        Assert.Equal("1", Parse("TEMPERATURE=45").tempwarning)
        Assert.Equal("2", Parse("TEMPERATURE=50").tempwarning)
    End Sub

End Class
