''' <summary>
''' A plain "please wait" window.
''' </summary>
Public Class formWait

End Class
