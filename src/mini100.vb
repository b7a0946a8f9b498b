''' <summary>
''' The smallest view: state, power, antenna, band, SWR, temperature, peak, trip and the radio and
''' PA LEDs. Main1 and GeminiCore write its labels while General/Mini100 is "True".
''' </summary>
Public Class mini100
End Class
