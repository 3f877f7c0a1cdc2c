Module Module1

    ''' <summary>
    ''' The primary screen's bounds; the trend levels run to its right edge and a crop covers its size.
    ''' </summary>
    Public ReadOnly Property MyScreen() As Rectangle
        Get
            Return Screen.PrimaryScreen.Bounds
        End Get
    End Property

    ''' <summary>
    ''' Tells the user what failed and where, then returns to the caller.
    ''' </summary>
    Public Sub ReportError(ByVal location As String, ByVal ex As Exception)
        MsgBox("An error occurred in " & location & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
    End Sub
End Module
