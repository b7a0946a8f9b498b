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

End Class
