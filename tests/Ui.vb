''' <summary>
''' Drives the program as a user would: the start window's button, the chart window's mouse events
''' in the order WinForms raises them, and answers to the dialogs that a click opens.
''' </summary>
Friend Module Ui

    Friend ReadOnly Property Settings As fibcharts.My.MySettings
        Get
            Return fibcharts.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Opens a chart window through the start window, as a user does, and waits for the window
    ''' manager to maximise it.
    ''' </summary>
    Friend Function OpenChart() As Form1
        Dim start As controlForm = fibcharts.My.MyProject.Forms.controlForm
        start.Show()
        start.btnOpenChart.PerformClick()
        Dim chart As Form1 = Application.OpenForms.OfType(Of Form1)().Last()
        WaitFor(Function() Maximised(chart))
        Return chart
    End Function

    Friend Function Maximised(ByVal f As Form) As Boolean
        Return f.Bounds.Contains(Screen.PrimaryScreen.WorkingArea)
    End Function

    ''' <summary>Runs the message loop until done, or for five seconds at most.</summary>
    Friend Function WaitFor(ByVal done As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Now.AddSeconds(5)
        Do Until done() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return done()
    End Function

    Friend Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Calls one of target's protected members, such as OnMouseDown.</summary>
    Friend Sub Raise(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>
    ''' Press, move, release and click, as WinForms raises them for a left-button drag; a click (the
    ''' same point twice) has no move.
    ''' </summary>
    Friend Sub Drag(ByVal f As Form, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Raise(f, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x1, y1, 0))
        If x1 <> x2 Or y1 <> y2 Then Raise(f, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x2, y2, 0))
        Raise(f, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x2, y2, 0))
        Raise(f, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, x2, y2, 0))
        Application.DoEvents()
    End Sub

    ''' <summary>A check item clicked with the mouse: pressed while its Click runs.</summary>
    Friend Sub Press(ByVal item As ToolStripMenuItem)
        Raise(item, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        item.PerformClick()
        Raise(item, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    ''' <summary>The shapes that the user drew (Form1's own container, not the designer's).</summary>
    Friend Function Drawn(ByVal f As Form1) As ShapeCollection
        Return f.Controls.OfType(Of ShapeContainer)().Single(Function(c) c IsNot f.ShapeContainer1).Shapes
    End Function

    ''' <summary>Runs answer on the modal dialog that the next call opens.</summary>
    Friend Sub WhenDialogOpens(ByVal answer As Action(Of Form))
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                               If dialog Is Nothing Then Return
                               t.Stop()
                               answer(dialog)
                           End Sub
        t.Start()
    End Sub

    Friend Function Find(Of T As Control)(ByVal dialog As Form, ByVal text As String) As T
        Return dialog.Controls.OfType(Of T)().First(Function(c) c.Text = text)
    End Function

    Friend Function Pixels(ByVal image As Bitmap) As IEnumerable(Of Integer)
        Return From x In Enumerable.Range(0, image.Width), y In Enumerable.Range(0, image.Height) Select image.GetPixel(x, y).ToArgb()
    End Function

    Friend Function Grab(ByVal f As Form, ByVal area As Rectangle) As Bitmap
        Dim image As New Bitmap(area.Width, area.Height)
        Using g As Graphics = Graphics.FromImage(image)
            g.CopyFromScreen(f.RectangleToScreen(area).Location, Point.Empty, area.Size)
        End Using
        Return image
    End Function
End Module
