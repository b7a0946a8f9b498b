''' <summary>
''' Notice form placed over the setup form; its button closes both forms and restarts Main1.
''' </summary>
Public Class omnirignotice
    Private Sub omnirignotice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = setup.Location
    End Sub

    Private Async Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
        setup.Close()
        ' Awaited so connections finish closing before state is reset and reinitialized.
        Await Main1.CloseAllConnections()
        Main1.ResetVariables()
        Main1.initApp()
    End Sub
End Class
