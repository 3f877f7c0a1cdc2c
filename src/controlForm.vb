''' <summary>
''' The start window. Its button opens a chart window and minimises this one; the chart window brings
''' it back when it closes.
''' </summary>
Public Class controlForm

    Private Sub btnOpenChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenChart.Click
        Dim chart As New Form1
        chart.Authorize()
        chart.Show()
        Me.WindowState = FormWindowState.Minimized
    End Sub
End Class
