<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Each test starts with the settings of a first run and ends with every window closed.</summary>
Public MustInherit Class ChartTest
    Implements IDisposable

    ''' <summary>
    ''' Mono's Settings.Reset keeps the values in memory, so each value is made to come from its
    ''' default again, as when no settings were saved.
    ''' </summary>
    Protected Sub New()
        For Each p As Configuration.SettingsProperty In Settings.Properties
            Dim loaded As Object = Settings(p.Name)
            Settings.PropertyValues(p.Name).SerializedValue = Nothing
            Settings.PropertyValues(p.Name).Deserialized = False
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub
End Class
