''' <summary>
''' Drives the chart window through its toolbar and menu buttons and through synthetic mouse events,
''' then checks the shapes that each drawing mode leaves in the window. Each test opens a new chart
''' on first-run settings through the base class, which also closes every window afterwards, so the
''' default mode and colours apply unless a test sets a setting before opening. Lines and arcs are
''' checked through their shape properties and border colours. The spiral mode is checked by
''' sampling window pixels near points that the curve must pass through.
''' </summary>
Public Class DrawingTests
    Inherits ChartTest

    <Fact>
    Public Sub SimpleLineRunsFromPressToRelease()
        Dim chart As Form1 = OpenChart()
        chart.btnLine.PerformClick()
        Drag(chart, 120, 80, 420, 260)
        Dim line As LineShape = Assert.IsType(Of LineShape)(Assert.Single(Drawn(chart)))
        ' Simple-line mode keeps the press point as the start and the release point as the end,
        ' with no reordering or snapping.
        Assert.Equal({120, 80, 420, 260}, {line.X1, line.Y1, line.X2, line.Y2})
        Assert.Equal(Settings.SimpleLineColor, line.BorderColor)
        Assert.Equal(1, line.BorderWidth)
    End Sub

    <Fact>
    Public Sub TrendDragAddsTheLineAndFiveLevelsToTheScreenEdge()
        Dim chart As Form1 = OpenChart()
        chart.btnTrend.PerformClick()
        Drag(chart, 100, 100, 400, 300)
        Dim lines As LineShape() = Drawn(chart).Cast(Of LineShape)().ToArray()
        Assert.Equal(6, lines.Length)
        Assert.Equal({100, 100, 400, 300}, {lines(0).X1, lines(0).Y1, lines(0).X2, lines(0).Y2})
        ' The dragged segment runs 300 across and 200 down, and every level starts on it: the
        ' middle one at its midpoint (250, 200), and the others are set further from or nearer to
        ' the press point, in that order.
        Assert.Equal({329, 285, 250, 215, 164}, lines.Skip(1).Select(Function(l) l.X1))
        Assert.Equal({253, 224, 200, 176, 143}, lines.Skip(1).Select(Function(l) l.Y1))
        Assert.All(lines.Skip(1), Sub(l)
                                      Assert.Equal(l.Y1, l.Y2)
                                      ' Each level is horizontal and runs from its start point on
                                      ' the segment to the primary screen's right edge, whatever
                                      ' the window's width.
                                      Assert.Equal(MyScreen.Right, l.X2)
                                  End Sub)
        Assert.All(lines, Sub(l) Assert.Equal(Settings.TrendLineColor, l.BorderColor))
    End Sub

    <Fact>
    Public Sub ArcsAreCentredOnTheReleaseInTheArcColour()
        Dim chart As Form1 = OpenChart()
        chart.btnCircle.PerformClick()
        Drag(chart, 300, 100, 300, 300)
        Dim shapes As Shape() = Drawn(chart).ToArray()
        Assert.IsType(Of LineShape)(shapes(0))
        Dim arcs As OvalShape() = shapes.Skip(1).Cast(Of OvalShape)().ToArray()
        ' The drag is 200 pixels long, and the middle circle's width equals that length; the
        ' circles are listed from widest to narrowest.
        Assert.Equal({314, 248, 200, 152, 94}, arcs.Select(Function(a) a.Size.Width))
        Assert.All(arcs, Sub(a)
                             Assert.Equal(a.Size.Width, a.Size.Height)
                             ' The centre is the location plus half the size, using integer
                             ' division; for width 314 the location must be (143, 143).
                             Assert.Equal(New Point(300, 300), a.Location + New Size(a.Size.Width \ 2, a.Size.Height \ 2))
                         End Sub)
        Assert.All(shapes, Sub(s) Assert.Equal(Settings.SpiralColor, s.BorderColor))
    End Sub

    <Fact>
    Public Sub UndoRemovesTheLastShapeAndClearRemovesTheUsersShapes()
        Dim chart As Form1 = OpenChart()
        ' Undo is clicked while nothing is drawn yet, so the test also shows that this case raises
        ' no error and removes nothing that is counted later.
        chart.UndoLastLineMenu.PerformClick()
        Drag(chart, 10, 10, 50, 50)
        Drag(chart, 60, 60, 90, 90)
        Dim first As Shape = Drawn(chart)(0)
        chart.UndoLastLineMenu.PerformClick()
        ' Undo takes off only the newest shape; the first one stays as the same object.
        Assert.Same(first, Assert.Single(Drawn(chart)))
        Drag(chart, 60, 60, 90, 90)
        chart.ClearAllLinesMenu.PerformClick()
        Assert.Empty(Drawn(chart))
        ' Drawn leaves one shape of the container out, and clearing keeps that shape while
        ' removing every shape that Drawn counts.
        Assert.Single(chart.ShapeContainer1.Shapes)
    End Sub

    <Fact>
    Public Sub OnlyTheLeftButtonDraws()
        Dim chart As Form1 = OpenChart()
        ' A right-button press and release must leave no shape, even though the two points are far
        ' enough apart to draw a line.
        Raise(chart, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0))
        Raise(chart, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 90, 90, 0))
        Assert.Empty(Drawn(chart))
    End Sub

    <Fact>
    Public Sub SavedSpiralModeDrawsTheCurveAroundTheClickInTheArcColour()
        ' The drawing mode is set before the chart opens, so the window must read the saved mode
        ' when it starts.
        Settings.DrawingMode = 2
        Dim chart As Form1 = OpenChart()
        Drag(chart, 400, 300, 400, 300)
        ' Size 4: r = 4 at angle 0, 8 a quarter turn on, 64 a whole turn on.
        For Each p As Point In {New Point(404, 300), New Point(400, 292), New Point(464, 300)}
            ' Each 5 by 5 area runs from 2 pixels before the point to 2 pixels after it, so a
            ' curve passing within 2 pixels of the point counts.
            Using area As Bitmap = Grab(chart, New Rectangle(p.X - 2, p.Y - 2, 5, 5))
                Assert.True(Pixels(area).Contains(Settings.SpiralColor.ToArgb()), "no curve at " & p.ToString())
            End Using
        Next
    End Sub
End Class
