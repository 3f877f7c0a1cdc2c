''' <summary>
''' Covers the chart window's life cycle as seen from outside: opening it from the start window,
''' closing it with Escape, the About box, the home-page item, and keeping settings across an exit
''' and a restart. Window-state changes are awaited with WaitFor, since minimising and restoring
''' take effect after the call that asks for them. The restart test raises the application's
''' shutdown event so that settings are saved, closes every window, and reloads the settings before
''' opening a new chart.
''' </summary>
Public Class StartTests
    Inherits ChartTest

    <Fact>
    Public Sub ButtonOpensMaximisedChartAndEscapeBringsStartBack()
        Dim chart As Form1 = OpenChart()
        ' The start window is the project's default instance of controlForm, the one whose button
        ' opens the chart.
        Dim start As controlForm = fibcharts.My.MyProject.Forms.controlForm
        Assert.Equal("Current Chart", chart.Text)
        Assert.True(Maximised(chart))
        Assert.True(chart.ToolStrip1.Visible)
        ' The toolbar must sit in the right half of the chart window.
        Assert.True(chart.ToolStrip1.Left > chart.ClientSize.Width / 2)
        Assert.True(WaitFor(Function() start.WindowState = FormWindowState.Minimized))

        Raise(chart, "OnKeyUp", New KeyEventArgs(Keys.Escape))
        Assert.True(chart.IsDisposed)
        Assert.True(WaitFor(Function() start.WindowState = FormWindowState.Normal))
        ' Each opening gives a new chart, since the one closed by Escape has been disposed.
        Assert.NotSame(chart, OpenChart())
    End Sub

    <Fact>
    Public Sub AboutShowsTitleVersionAndCopyrightAndOkClosesIt()
        Dim chart As Form1 = OpenChart()
        Dim shown As String = Nothing
        WhenDialogOpens(Sub(about)
                            shown = String.Join("|", about.Controls.OfType(Of Label)().Select(Function(l) l.Text))
                            Find(Of Button)(about, "OK").PerformClick()
                        End Sub)
        chart.AboutMenu.PerformClick()
        Assert.Contains("fibcharts", shown)
        Assert.Contains(GetType(Form1).Assembly.GetName().Version.ToString(), shown)
        Assert.Contains("Copyright", shown)
        ' After OK, no About window may still be open.
        Assert.Empty(Application.OpenForms.OfType(Of About)())
    End Sub

    <Fact>
    Public Sub HomePageMinimisesTheChart()
        Dim chart As Form1 = OpenChart()
        ' Mono 6.8 can't hand a URL to the system (PLATFORM.md), so only the minimising is seen.
        Record.Exception(Sub() chart.HomePageMenu.PerformClick())
        Assert.True(WaitFor(Function() chart.WindowState = FormWindowState.Minimized))
    End Sub

    <Fact>
    Public Sub SettingsAreSavedAtExitAndInForceAtTheNextStart()
        Dim chart As Form1 = OpenChart()
        chart.btnTrend.PerformClick()
        Press(chart.ThickTrendLinesMenu)
        chart.TrackBar1.Value = 9
        Settings.TrendLineColor = Color.Purple
        ' Raising the shutdown event is what saves the settings; closing the windows alone is not
        ' relied on.
        Raise(fibcharts.My.MyProject.Application, "OnShutdown")
        CloseAll()
        ' Reload reads back the saved values, as a new start would.
        Settings.Reload()

        Dim reopened As Form1 = OpenChart()
        Assert.Equal(9, reopened.TrackBar1.Value)
        Assert.True(reopened.ThickTrendLinesMenu.Checked)
        Assert.Equal(Color.Purple, reopened.TrendLineColorMenu.ForeColor)
        ' SimpleLineColor was never changed, so it still holds its default when written; Blue read
        ' back here shows that a default colour is not lost on the round trip.
        Assert.Equal(Color.Blue, reopened.SimpleLineColorMenu.ForeColor)
        Drag(reopened, 100, 100, 300, 300)
        ' No mode button is clicked after reopening, yet six shapes appear (the trend line and
        ' five levels), so the trend mode was saved too.
        Assert.Equal(6, Drawn(reopened).Count)
        Assert.All(Drawn(reopened), Sub(s) Assert.Equal(2, s.BorderWidth))
    End Sub
End Class
