<Collection("app")>
Public Class StartTests

    <Fact>
    Public Sub WithoutRadioSettingsSetupOpensElseInitAppStartsTheConnectDelay()
        Using fresh As New App()
            fresh.Start()
            Assert.True(fresh.WaitLog("commType from settings is empty => open setup"), fresh.Log)
        End Using
        Using stored As New App("Radio", "Type", "None", "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", "9")
            stored.Start()
            Assert.True(stored.WaitLog("Main1: starting connect delay timer"), stored.Log)
        End Using
    End Sub

    <Fact>
    Public Sub CommandLineCommandsWaitForTheAmplifierAndReachTheRunningProgram()
        Dim port As Integer = StandIn.FreePort()
        Using amp As New StandIn("gemini", port:=port, startNow:=False),
              app As New App("Radio", "Type", "None", "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", CStr(port))
            app.Start("/pwrmax")
            Assert.True(app.WaitLog("we put it into buffer"), app.Log)
            amp.Start()
            Assert.True(amp.WaitLine("1234"))
            Assert.True(amp.WaitLine("PH"), app.Log)
            Assert.True(app.Start("/antc").WaitForExit(30000))
            Assert.True(amp.WaitLine("B14MHz,C"), app.Log)
        End Using
    End Sub

End Class
