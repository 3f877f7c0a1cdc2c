''' <summary>
''' Checks the chart window's image features: cropping a selection into a zoomed background,
''' stepping back through zooms, saving the window's image in four formats, and printing. Reflection
''' reads the form's private selection rectangle, so that the screen coordinates held after a drag
''' can be checked. Drawn lines give each image known blue pixels, and the tests look for them in
''' the result. The save and print tests drive the real dialogs and file system, and the print test
''' waits until the output file appears.
''' </summary>
Public Class ImageTests
    Inherits ChartTest

    ''' <summary>
    ''' Reads a private instance field of Form1 by name; if the name is wrong, GetField returns
    ''' Nothing and the call ends in a NullReferenceException.
    ''' </summary>
    Private Shared Function Field(Of T)(ByVal chart As Form1, ByVal name As String) As T
        Return CType(GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(chart), T)
    End Function

    <Fact>
    Public Sub CropZoomsTheSelectionAndUndoZoomStepsBack()
        Dim chart As Form1 = OpenChart()
        ' The line drawn in the default mode crosses the area that is cropped later, so the zoomed
        ' image has content that can be recognised.
        Drag(chart, 100, 150, 300, 150)
        Dim region As New Rectangle(100, 100, 200, 100)
        ' The expected image is taken before crop mode starts, so the dotted selection rectangle
        ' cannot appear in it.
        Dim expected As Bitmap = Grab(chart, region)
        chart.btnCrop.PerformClick()

        ' The press is at the bottom-right corner and the move goes up and to the left, so the
        ' selection must still come out as a top-left origin with a positive size: (100, 100, 200,
        ' 100).
        Raise(chart, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 300, 200, 0))
        Raise(chart, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 100, 100, 0))
        Dim dotted As RectangleShape = Assert.IsType(Of RectangleShape)(Drawn(chart).Last())
        Assert.Equal(region, New Rectangle(dotted.Location, dotted.Size))
        ' The same selection is also kept in screen coordinates in the form's rect field.
        Assert.Equal(chart.RectangleToScreen(region), Field(Of Rectangle)(chart, "rect"))
        Raise(chart, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0))

        ' After release, the dotted rectangle is gone and only the line is left.
        Assert.Single(Drawn(chart))
        Dim zoomed As Bitmap = Assert.IsType(Of Bitmap)(chart.BackgroundImage)
        Assert.Equal(Pixels(expected), Pixels(zoomed))
        ' Blue is the default simple-line colour, so this shows that the line drawn across the
        ' selection is inside the zoomed image.
        Assert.Contains(Color.Blue.ToArgb(), Pixels(zoomed))

        ' A press and release at the same point selects no area, so the zoom stays as it is and
        ' the stored selection is reset to Rectangle.Empty.
        Drag(chart, 50, 50, 50, 50)
        Assert.Same(zoomed, chart.BackgroundImage)
        Assert.Equal(Rectangle.Empty, Field(Of Rectangle)(chart, "rect"))
        chart.UndoLastZoomMenu.PerformClick()
        Assert.Null(chart.BackgroundImage)
        ' A second undo, with no zoom left, keeps the background empty and does not fail.
        chart.UndoLastZoomMenu.PerformClick()
        Assert.Null(chart.BackgroundImage)
    End Sub

    <Fact>
    Public Sub EachSaveWritesTheWindowAsItIsInItsFormatAndCancelWritesNothing()
        Dim chart As Form1 = OpenChart()
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Dim extensions As String() = {"bmp", "gif", "jpg", "tif"}
        For index As Integer = 0 To 3
            ' The dialog callback captures kind, a copy of the loop index made for that callback.
            Dim kind As Integer = index
            Dim file As String = IO.Path.Combine(folder, "chart." & extensions(kind))
            ' A line drawn since the last save must be in this save's image.
            Drag(chart, 100, 150 + 20 * kind, 300, 150 + 20 * kind)
            WhenDialogOpens(Sub(dialog)
                                Dim boxes As ComboBox() = dialog.Controls.OfType(Of ComboBox)().ToArray()
                                ' The first combo box picks the file type at the same index as the
                                ' extension; the second takes the full path.
                                boxes(0).SelectedIndex = kind
                                boxes(1).Text = file
                                Find(Of Button)(dialog, "Save").PerformClick()
                            End Sub)
            chart.btnSave.PerformClick()
            Using saved As New Bitmap(file)
                Assert.Equal(chart.ClientSize, saved.Size)
                Dim onLine As Color = saved.GetPixel(200, 150 + 20 * kind)
                ' Blue must lead red and green by a margin rather than match exactly, so that
                ' formats that change colours, such as JPEG, still pass.
                Assert.True(onLine.B > onLine.R + 60 AndAlso onLine.B > onLine.G + 60, extensions(kind) & ": " & onLine.ToString())
                ' The save dialog stood over the middle of the window and must not be in the image.
                Dim middle As Color = saved.GetPixel(saved.Width \ 2, saved.Height \ 2)
                ' Every channel above 230 means the middle of the saved image is near white.
                Assert.True(Math.Min(middle.R, Math.Min(middle.G, middle.B)) > 230, extensions(kind) & ": " & middle.ToString())
            End Using
        Next

        ' The cancel case enters a file name before cancelling, so a file can only appear if
        ' Cancel still saves.
        WhenDialogOpens(Sub(dialog)
                            dialog.Controls.OfType(Of ComboBox)().Last().Text = IO.Path.Combine(folder, "cancelled.bmp")
                            Find(Of Button)(dialog, "Cancel").PerformClick()
                        End Sub)
        chart.btnSave.PerformClick()
        Assert.False(IO.File.Exists(IO.Path.Combine(folder, "cancelled.bmp")))
    End Sub

    <Fact>
    Public Sub PrintWritesAPdfAndClosesTheChart()
        Dim pdfs As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        IO.Directory.CreateDirectory(pdfs)
        ' Files already in the folder are counted first, so only a new PDF makes the test pass.
        Dim before As Integer = IO.Directory.GetFiles(pdfs, "*.pdf").Length
        Dim chart As Form1 = OpenChart()
        chart.btnPrint.PerformClick()
        ' Printing closes and disposes the chart window before the click returns.
        Assert.True(chart.IsDisposed)
        Dim waited As Integer
        ' The PDF can appear after the click has returned, so the folder is polled every 500 ms
        ' for up to 30 seconds.
        While IO.Directory.GetFiles(pdfs, "*.pdf").Length = before AndAlso waited < 30000
            Threading.Thread.Sleep(500)
            waited += 500
        End While
        Assert.True(IO.Directory.GetFiles(pdfs, "*.pdf").Length > before, "no PDF in " & pdfs)
    End Sub
End Class
