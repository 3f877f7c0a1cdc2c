<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Each test starts from the default settings and ends with every window closed.</summary>
Public MustInherit Class ChartTest
    Implements IDisposable

    Protected Sub New()
        Settings.Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub
End Class
