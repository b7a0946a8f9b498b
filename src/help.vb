''' <summary>
''' Shown when a command-line command is not understood: the commands processArguments accepts.
''' </summary>
Public Class help
End Class
