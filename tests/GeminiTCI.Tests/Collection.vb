' One program per test run: the tests take turns, and the program ends after the last of them.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

<CollectionDefinition("app")>
Public Class AppCollection
    Implements ICollectionFixture(Of Session)
End Class

Public Class Session
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Finish()
    End Sub
End Class
