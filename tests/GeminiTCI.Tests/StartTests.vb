''' <summary>
''' Runs the program as its own process through App, seeded with settings given as section, key,
''' value triples, and checks its log and its network traffic. Without radio settings the program
''' opens setup; with them it starts the connect delay. A command given at start is buffered until
''' the amplifier stub comes up and is then sent on, and a second start hands its argument to the
''' running instance and exits. In the update test, only the instance whose DisableCheckUpdates
''' setting is cleared reaches the version server.
''' </summary>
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
        ' The port is chosen first and the amplifier stub is left unstarted, so the program starts
        ' with nothing to reach and has to buffer /pwrmax.
        Dim port As Integer = StandIn.FreePort()
        Using amp As New StandIn("gemini", port:=port, startNow:=False),
              app As New App("Radio", "Type", "None", "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", CStr(port))
            app.Start("/pwrmax")
            Assert.True(app.WaitLog("we put it into buffer"), app.Log)
            amp.Start()
            Assert.True(amp.WaitLine("1234"))
            Assert.True(amp.WaitLine("PH"), app.Log)
            ' The antenna command carries the amplifier's band, known once its first poll is answered.
            Assert.True(amp.WaitLine("P"), app.Log)
            Assert.True(app.Start("/antc").WaitForExit(30000))
            Assert.True(amp.WaitLine("B14MHz,C"), app.Log)
        End Using
    End Sub

    <Fact>
    Public Sub TheUpdateCheckRunsAtStartUnlessItIsSwitchedOff()
        Using server As New VersionServer("1.0.0")
            Using off As New App("Radio", "Type", "None", "General", "UpdateUrl", server.Url)
                off.Start()
                Assert.True(off.WaitLog("Main1: starting connect delay timer"))
                ' The extra second gives a check time to arrive before the test asserts that none
                ' did.
                Threading.Thread.Sleep(1000)
                Assert.Equal(0, server.Requests)
            End Using
            ' One instance at a time: a second start hands its argument to the first.
            Using checking As New App("Radio", "Type", "None", "General", "UpdateUrl", server.Url)
                checking.Seed("General", "DisableCheckUpdates", "")
                checking.Start()
                Assert.True(checking.WaitLog("Main1: calling checkVersion"))
                Assert.True(Until(Function() server.Requests = 1))
            End Using
        End Using
    End Sub

End Class
