''' <summary>
''' Checks that the colour and thickness choices in the chart's menus reach the shapes drawn next
''' and are written to the settings, and that an out-of-range spiral size is reported when the chart
''' opens. The colour test runs the real colour dialog by pressing one of its swatches from a
''' callback that is registered before the dialog opens. The range test sets its settings before
''' opening, since the chart reads them only at start, and the message box is closed so that opening
''' can finish.
''' </summary>
Public Class SettingsTests
    Inherits ChartTest

    <Fact>
    Public Sub ChosenArcColourIsKeptAndUsedByTheNextArcs()
        Dim chart As Form1 = OpenChart()
        WhenDialogOpens(Sub(dialog)
                            ' The swatch control is found by its type name and its sixth swatch is
                            ' pressed and then clicked, as a real mouse click would do.
                            Dim swatches = dialog.Controls.Cast(Of Control)().First(Function(c) c.GetType().Name = "BaseColorControl").Controls
                            Raise(swatches(5), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                            Raise(swatches(5), "OnClick", EventArgs.Empty)
                            Find(Of Button)(dialog, "OK").PerformClick()
                        End Sub)
        chart.SpiralColorMenu.PerformClick()
        Dim chosen As Color = chart.ColorDialog1.Color
        ' The chosen colour must differ from DarkOrange, and the menu item's text colour and the
        ' setting must both hold it.
        Assert.NotEqual(Color.DarkOrange.ToArgb(), chosen.ToArgb())
        Assert.Equal(chosen, chart.SpiralColorMenu.ForeColor)
        Assert.Equal(chosen, Settings.SpiralColor)
        chart.btnCircle.PerformClick()
        Drag(chart, 300, 100, 300, 300)
        Assert.All(Drawn(chart), Sub(s) Assert.Equal(chosen, s.BorderColor))
    End Sub

    <Fact>
    Public Sub CheckedThicknessIsKeptAndWidensTheNextShapesOfThatKind()
        Dim chart As Form1 = OpenChart()
        Press(chart.ThickSimpleLinesMenu)
        Press(chart.ThickTrendLinesMenu)
        Press(chart.ThickSpiralMenu)
        Assert.True(Settings.ThickSimpleLines And Settings.ThickTrendLines And Settings.ThickSpiral)
        For Each mode As ToolStripButton In {chart.btnLine, chart.btnTrend, chart.btnCircle}
            mode.PerformClick()
            Drag(chart, 300, 100, 300, 300)
        Next
        ' 13 shapes are one simple line, plus six for the trend (the line and five levels), plus
        ' six for the circles (the line and five arcs).
        Assert.Equal(13, Drawn(chart).Count)
        Assert.All(Drawn(chart), Sub(s) Assert.Equal(2, s.BorderWidth))
    End Sub

    <Fact>
    Public Sub SpiralSizeOutOfRangeIsReportedAndSkipsTheRestOfTheSettings()
        ' SprialSize 20 is out of range, while ThickSimpleLines is a valid value that should be
        ' loaded after it.
        Settings.SprialSize = 20
        Settings.ThickSimpleLines = True
        Dim reported As Boolean
        WhenDialogOpens(Sub(box)
                            reported = True
                            ' Closing the box lets the chart finish opening, so the test can see
                            ' which settings were applied.
                            box.Close()
                        End Sub)
        Dim chart As Form1 = OpenChart()
        Assert.True(reported)
        ' The unchecked menu item shows that reading settings stopped at the bad size.
        Assert.False(chart.ThickSimpleLinesMenu.Checked)
    End Sub
End Class
