' Provides a full-window drawing surface over a background image. A mouse press and release in the
' current DrawMode adds line, oval and rectangle shapes to one ShapeContainer, or paints a spiral
' straight onto the form. The press stores the start point in mX1/mY1, MouseMove updates the crop
' rectangle while mDrawing is set, and MouseUp builds the final shapes from both points. Crop
' copies a screen area into a new background and pushes the old one onto Backgrounds for undo. Pen
' colour and width come from My.Settings and are reapplied by LoadSettings and by each mode
' button.
Imports Microsoft.VisualBasic.PowerPacks


Public Class Form1

    ''' <summary>
    ''' Docked over the whole form in Form1_Load. Every line, circle and crop rectangle is a shape
    ''' in it, and undo and clear remove shapes from the end of its Shapes list, so the newest shape
    ''' is last.
    ''' </summary>
    Private sContainer As New ShapeContainer
    ''' <summary>
    ''' The line that DrawaLine edits; callers must create it and add it to sContainer first.
    ''' </summary>
    Private curLine As LineShape
    Private curCircle As OvalShape
    ''' <summary>
    ''' The dotted selection shape for the current crop drag, created on the press and removed on
    ''' release.
    ''' </summary>
    Private curRec As RectangleShape

    ''' <summary>
    ''' Crop selection in screen coordinates; reset to Empty on each crop press, so a click without
    ''' dragging leaves a zero size that CropImage ignores.
    ''' </summary>
    Private rect As Rectangle
    ''' <summary>
    ''' Radius growth factor per quarter turn of the spiral, used by CreateGoldenPoints.
    ''' </summary>
    Private phi As Long = 2
    ''' <summary>
    ''' Spiral points 0 to 10000, 10001 in all; at pi/500 radians per point that covers ten full
    ''' turns.
    ''' </summary>
    Private pts(10000) As Point

    Private Const Pi As Double = 3.14159265358979
    Private Const e As Double = 2.718281828
    ''' <summary>
    ''' Radius of the latest spiral point, written by CreateGoldenPoints.
    ''' </summary>
    Private r As Double


    ''' <summary>
    ''' Pen for the active mode; its colour and width are reset by LoadSettings and each mode
    ''' button, and shapes copy them when they are set up.
    ''' </summary>
    Private MyPen As New Pen(Color.Blue, 1)
    Private RecPen As New Pen(Color.DarkGray, 1)


    ''' <summary>
    ''' Spiral centre, taken from the press point.
    ''' </summary>
    Private curX As Long
    Private curY As Long

    ''' <summary>
    ''' Set on a left press and cleared on release, so MouseUp draws only after a press on this form
    ''' and MouseMove tracks only during a drag.
    ''' </summary>
    Private mDrawing As Boolean

    Private m_BufferBitmap As Bitmap
    Private m_BufferGraphics As Graphics
    ''' <summary>
    ''' Press point (mX1, mY1) and release point (mX2, mY2), in client coordinates.
    ''' </summary>
    Private mX1 As Integer
    Private mY1 As Integer
    Private mX2 As Integer
    Private mY2 As Integer

    ''' <summary>
    ''' Starting spiral radius in pixels, kept in step with TrackBar1.
    ''' </summary>
    Private SpiralSize As Long = 4
    ''' <summary>
    ''' Stack of earlier backgrounds for zoom undo; the upper bound is the number of saved images,
    ''' and the top slot is spare.
    ''' </summary>
    Private Backgrounds(0) As Image
    ''' <summary>
    ''' Restores the last chosen mode from the saved settings.
    ''' </summary>
    Private DrawingMode As DrawMode = My.Settings.DrawingMode


    ''' <summary>
    ''' Mode values are written to My.Settings.DrawingMode and read back at start, so changing the
    ''' member order changes which mode a saved value selects.
    ''' </summary>
    Private Enum DrawMode
        LineDrawing
        TrendDrawing
        SpiralDrawing
        crop
        Circles
    End Enum

    Public Sub New()
        InitializeComponent()
        ' Form1_MouseMove has no Handles clause, so it is wired here, after the designer code has
        ' run.
        AddHandler Me.MouseMove, AddressOf Form1_MouseMove
    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Restores controlForm to its normal window state when this form closes.
        With controlForm
            .WindowState = FormWindowState.Normal
        End With
    End Sub

    Private Sub Form1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyValue = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Filling the form lets shapes sit anywhere on the client area.
        sContainer.Dock = DockStyle.Fill
        Controls.Add(sContainer)
        RecPen.DashStyle = Drawing2D.DashStyle.Dot
        LoadSettings()
    End Sub

    ''' <summary>
    ''' Copies the saved settings into the track bar, menu colours and check marks, and sets MyPen
    ''' for the saved mode. It is called at load and after each colour or thickness change, so the
    ''' pen matches the settings.
    ''' </summary>
    Private Sub LoadSettings()
        Try
            With My.Settings
                ' Setting the track bar raises ValueChanged, which updates SpiralSize.
                TrackBar1.Value = .SprialSize
                SpiralColorMenu.ForeColor = .SpiralColor
                TrendLineColorMenu.ForeColor = .TrendLineColor
                SimpleLineColorMenu.ForeColor = .SimpleLineColor

                ' Crop mode leaves MyPen unchanged.
                Select Case .DrawingMode
                    ' Width is 2 pixels when the matching thick option is on, otherwise 1.
                    Case DrawMode.LineDrawing
                        MyPen.Color = .SimpleLineColor
                        MyPen.Width = IIf(My.Settings.ThickSimpleLines, 2, 1)
                    ' Circles share the spiral colour and thickness.
                    Case DrawMode.Circles, DrawMode.SpiralDrawing
                        MyPen.Color = .SpiralColor
                        MyPen.Width = IIf(My.Settings.ThickSpiral, 2, 1)
                    Case DrawMode.TrendDrawing
                        MyPen.Color = .TrendLineColor
                        MyPen.Width = IIf(My.Settings.ThickTrendLines, 2, 1)
                End Select

                ThickSimpleLinesMenu.Checked = .ThickSimpleLines
                ThickTrendLinesMenu.Checked = .ThickTrendLines
                ThickSpiralMenu.Checked = .ThickSpiral

            End With
        Catch ex As Exception
            ReportError("Form1 LoadSettings  line: " & Erl() & " ", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the press, since MouseUp, which draws pts, comes before MouseClick.
    ''' </summary>
    Private Sub Form1_SpiralMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Try
            If Not DrawingMode = DrawMode.SpiralDrawing Then Exit Sub
            ' CreateGoldenPoints reads curX and curY, so they must be set before the call.
            curX = e.X
            curY = e.Y
            CreateGoldenPoints(SpiralSize)
        Catch ex As Exception
            ReportError("Form1 MouseClick  line: " & Erl() & " ", ex)
        End Try
    End Sub

    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Try
            ' Only the left button starts a drawing; other buttons leave mDrawing false, so the
            ' matching MouseUp does nothing.
            If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
            Select Case DrawingMode
                Case DrawMode.SpiralDrawing
                    mDrawing = True
                Case DrawMode.LineDrawing, DrawMode.TrendDrawing, DrawMode.Circles
                    ' Line, trend and circle modes all begin with one line shape, which MouseUp
                    ' fills in with the drag's end points.
                    curLine = New LineShape()
                    sContainer.Shapes.Add(curLine)
                Case DrawMode.crop
                    ' Clearing rect means that a press and release without movement gives
                    ' CropImage a zero size, so nothing is cropped.
                    rect = Rectangle.Empty
                    curRec = New RectangleShape()
                    sContainer.Shapes.Add(curRec)
            End Select

            ' Start and end begin equal; MouseUp overwrites the end point.
            mDrawing = True
            mX1 = e.X
            mX2 = e.X
            mY1 = e.Y
            mY2 = e.Y
        Catch ex As Exception
            ReportError("Form1 MouseDown  line: " & Erl() & " ", ex)
        End Try

    End Sub


    ''' <summary>
    ''' While a crop drag is under way, keeps the dotted rectangle on the rectangle from the press
    ''' point to the mouse, and sets rect to it in screen coordinates for CropImage.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ' And on Booleans evaluates both sides; if either is false, the handler ends.
            If Not (mDrawing And DrawingMode = DrawMode.crop) Then Exit Sub
            ' Min and Max give a positive width and height whichever way the mouse moves: dragging
            ' from (200,150) to (50,100) gives X 50, Y 100, width 150 and height 50.
            Dim selection As Rectangle = Rectangle.FromLTRB(Math.Min(mX1, e.X), Math.Min(mY1, e.Y), Math.Max(mX1, e.X), Math.Max(mY1, e.Y))
            DrawaRectangle(selection.X, selection.Y, selection.Width, selection.Height)
            ' Converted because CropImage copies from the desktop, whose coordinates start at the
            ' screen corner.
            rect = RectangleToScreen(selection)
        Catch ex As Exception
            ReportError("Form1 MouseMove  line: " & Erl() & " ", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills pts with a golden spiral around (curX, curY): the radius starts at size and grows by
    ''' phi each quarter turn (r = size * e ^ (b * angle)). Once a point would leave the screen, it
    ''' and the rest repeat the last point on the screen.
    ''' </summary>
    Private Sub CreateGoldenPoints(ByVal size As Long)
        ' b makes r multiply by phi every pi/2 radians, since e^(b*pi/2) = phi. With phi 2 and
        ' size 4, r is 8 at a quarter turn (i 250), 64 after one turn (i 1000) and 1024 after two.
        Dim b As Double = Math.Log(phi) / (Pi / 2)
        Dim last As New Point(curX, curY)
        ' Once this is false it stays false, so no later point is computed.
        Dim onScreen As Boolean = True
        For i As Integer = 0 To pts.GetUpperBound(0)
            If onScreen Then
                ' Each point advances pi/500 radians, giving 1000 points per turn.
                Dim angle As Double = i * Pi / 500
                r = size * e ^ (b * angle)
                ' Y is subtracted because screen Y grows downward, so rising angles turn
                ' counterclockwise on screen; the Double coordinates are rounded to Integer on the
                ' way in.
                Dim p As New Point(curX + r * Math.Cos(angle), curY - r * Math.Sin(angle))
                ' MyScreen decides where the spiral ends; the first point off it freezes all later
                ' entries at last.
                onScreen = MyScreen.Contains(p)
                If onScreen Then last = p
            End If
            pts(i) = last
        Next
    End Sub

    Private Function SnapShot() As Image
        ' Returns whatever DesktopSnapshot gives, which is Nothing if the capture failed.
        SnapShot = DesktopSnapshot()
    End Function

    ''' <summary>
    ''' Parameters come as x1, x2, y1, y2, not as point pairs. It sets the current curLine, which
    ''' the caller must have created and added to sContainer, and copies the pen colour and width at
    ''' that moment.
    ''' </summary>
    Private Sub DrawaLine(ByVal x1 As Integer, ByVal x2 As Integer, ByVal y1 As Integer, ByVal y2 As Integer)
        Try

            With curLine

                .X1 = x1
                .X2 = x2
                .Y1 = y1
                .Y2 = y2
                .BorderColor = MyPen.Color
                .BorderWidth = MyPen.Width
                .Enabled = False

            End With

        Catch ex As Exception
            ReportError("Form1 DrawaLine  line: " & Erl() & " ", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Creates and adds a new oval on each call; the local curCircle hides the field of the same
    ''' name, so the field is not changed. SetBounds takes the left, top, width and height of the
    ''' oval's bounding box.
    ''' </summary>
    Private Sub DrawaCircle(ByVal x1 As Integer, ByVal y1 As Integer, ByVal Cirwidth As Integer, ByVal Cirheight As Integer)
        Dim curCircle As New OvalShape
        With curCircle
            .SetBounds(x1, y1, Cirwidth, Cirheight)
            .BorderColor = MyPen.Color
            .BorderWidth = MyPen.Width
            .Enabled = False
        End With
        sContainer.Shapes.Add(curCircle)
    End Sub

    ''' <summary>
    ''' Reshapes curRec, created on the crop press, to the given client rectangle with a 2-pixel
    ''' black dotted border and a transparent fill.
    ''' </summary>
    Private Sub DrawaRectangle(ByVal x1 As Integer, ByVal y1 As Integer, ByVal Recwidth As Integer, ByVal Recheight As Integer)
        Try
            With curRec
                .SetBounds(x1, y1, Recwidth, Recheight)
                .FillStyle = FillStyle.Transparent
                .FillColor = Color.Transparent
                .BorderColor = Color.Black
                .BorderWidth = 2
                .BorderStyle = Drawing2D.DashStyle.Dot
            End With

        Catch ex As Exception
            ReportError("Form1 DrawaRectangle  line: " & Erl() & " ", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Adds a 1-by-1 oval at each of the 10001 points in pts, each in MyPen's colour and each as
    ''' its own shape in sContainer.
    ''' </summary>
    Private Sub drawSpiral()
        Try

            Dim ptr As Point
            For Each ptr In pts
                Dim c As New OvalShape
                With c
                    .BorderColor = MyPen.Color
                    c.SetBounds(ptr.X, ptr.Y, 1, 1)
                End With
                sContainer.Shapes.Add(c)

            Next

        Catch ex As Exception
            ReportError("Form1 DrawSpiral  line: " & Erl() & " ", ex)
        End Try

    End Sub

    Public Sub Authorize()
        Try
        Catch ex As Exception
            ReportError("Form1 Authorize line: " & Erl() & " ", ex)
            End
        End Try

    End Sub

    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Try
            ' Without a matching left press, nothing is drawn.
            If Not mDrawing Then Exit Sub
            mDrawing = False
            mX2 = e.X
            mY2 = e.Y

            Select Case DrawingMode
                Case DrawMode.LineDrawing
                    DrawaLine(mX1, e.X, mY1, e.Y)
                Case DrawMode.TrendDrawing
                    DrawaLine(mX1, e.X, mY1, e.Y)

                    ' Each level lies between the release Y (factor 0) and the press Y (factor 1).
                    ' For press (50,100) and release (250,300), y1 = 300 - 200*0.236 = 252.8,
                    ' stored as 253, and y3 is the midpoint, 200.
                    Dim y1 As Integer = mY2 + (mY1 - mY2) * 0.236
                    Dim y2 As Integer = mY2 + (mY1 - mY2) * 0.382
                    Dim y3 As Integer = mY2 + (mY1 - mY2) * 0.5
                    Dim y4 As Integer = mY2 + (mY1 - mY2) * 0.618
                    Dim y5 As Integer = mY2 + (mY1 - mY2) * 0.786

                    ' Abs puts each start X at or left of the release X by the given share of the
                    ' horizontal drag, whichever way the drag went; for the same drag, x1 = 250 -
                    ' 47.2 = 202.8, stored as 203.
                    Dim x1 As Integer = mX2 - (Math.Abs(mX1 - mX2)) * 0.236
                    Dim x2 As Integer = mX2 - (Math.Abs(mX1 - mX2)) * 0.382
                    Dim x3 As Integer = mX2 - (Math.Abs(mX1 - mX2)) * 0.5
                    Dim x4 As Integer = mX2 - (Math.Abs(mX1 - mX2)) * 0.618
                    Dim x5 As Integer = mX2 - (Math.Abs(mX1 - mX2)) * 0.786

                    ' Each level gets its own new shape before DrawaLine, because DrawaLine only
                    ' edits curLine. The lines run from their start X to the right edge of
                    ' MyScreen, so one trend release adds six shapes, and undo removes them one at
                    ' a time.
                    curLine = New LineShape()
                    sContainer.Shapes.Add(curLine)
                    DrawaLine(x1, MyScreen.Right, y1, y1)

                    curLine = New LineShape()
                    sContainer.Shapes.Add(curLine)
                    DrawaLine(x2, MyScreen.Right, y2, y2)

                    curLine = New LineShape()
                    sContainer.Shapes.Add(curLine)
                    DrawaLine(x3, MyScreen.Right, y3, y3)

                    curLine = New LineShape()
                    sContainer.Shapes.Add(curLine)
                    DrawaLine(x4, MyScreen.Right, y4, y4)

                    curLine = New LineShape()
                    sContainer.Shapes.Add(curLine)
                    DrawaLine(x5, MyScreen.Right, y5, y5)

                Case DrawMode.Circles
                    ' The drag line is the first of six shapes this release adds: the line and
                    ' five ovals.
                    DrawaLine(mX1, e.X, mY1, e.Y)

                    Dim y1 As Integer = mY2 + (mY1 - mY2) * 0.236
                    Dim y2 As Integer = mY2 + (mY1 - mY2) * 0.382
                    Dim y3 As Integer = mY2 + (mY1 - mY2) * 0.5
                    Dim y4 As Integer = mY2 + (mY1 - mY2) * 0.618
                    Dim y5 As Integer = mY2 + (mY1 - mY2) * 0.786

                    Dim x1 As Integer = mX2 - (Math.Abs(mX1 - mX2)) * 0.236
                    Dim x2 As Integer = mX2 - (Math.Abs(mX1 - mX2)) * 0.382
                    Dim x3 As Integer = mX2 - (Math.Abs(mX1 - mX2)) * 0.5
                    Dim x4 As Integer = mX2 - (Math.Abs(mX1 - mX2)) * 0.618
                    Dim x5 As Integer = mX2 - (Math.Abs(mX1 - mX2)) * 0.786

                    ' Draw in reverse order, largest arc first
                    DrawaCircle((e.X - Math.Abs(e.Y - y5)), (e.Y - Math.Abs(y5 - e.Y)), Math.Abs(e.Y - y5) * 2, Math.Abs(e.Y - y5) * 2)
                    ' Every call here centres a circle on the release point with radius |e.Y -
                    ' yk|. For the y5 call above, with release (250,300) and y5 = 143, the radius
                    ' is 157, so the box starts at (93,143) and is 314 wide.
                    DrawaCircle((e.X - Math.Abs(e.Y - y4)), (e.Y - Math.Abs(y4 - e.Y)), Math.Abs(e.Y - y4) * 2, Math.Abs(e.Y - y4) * 2)
                    DrawaCircle((e.X - Math.Abs(e.Y - y3)), (e.Y - Math.Abs(y3 - e.Y)), Math.Abs(e.Y - y3) * 2, Math.Abs(e.Y - y3) * 2)
                    DrawaCircle((e.X - Math.Abs(e.Y - y2)), (e.Y - Math.Abs(y2 - e.Y)), Math.Abs(e.Y - y2) * 2, Math.Abs(e.Y - y2) * 2)
                    DrawaCircle((e.X - Math.Abs(e.Y - y1)), (e.Y - Math.Abs(y1 - e.Y)), Math.Abs(e.Y - y1) * 2, Math.Abs(e.Y - y1) * 2)

                Case DrawMode.SpiralDrawing
                    ' The curve is painted straight onto the form, not added as a shape, so undo
                    ' and clear-lines leave it in place and a repaint such as
                    ' ClearAllSpiralsMenu's Refresh erases it.
                    Using g As Graphics = Me.CreateGraphics
                        g.DrawCurve(MyPen, pts)
                    End Using
                Case DrawMode.crop
                    ' Removes the selection rectangle, which is the last shape because it was
                    ' added on this drag's press.
                    sContainer.Shapes.RemoveAt(sContainer.Shapes.Count - 1)
                    CropImage()

            End Select

        Catch ex As Exception
            ReportError("Form1 MouseUp  line: " & Erl() & " ", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the whole window, frame included, through GDI: a memory DC and compatible bitmap
    ''' sized from GetWindowRect, a BitBlt from the window DC, then a managed Bitmap made from the
    ''' GDI bitmap. On an exception the result is Nothing.
    ''' </summary>
    Function DesktopSnapshot() As Image
        Try
            Const sc_bitblt = 13369376 '(&H00CC0020=SRCCOPY)
            Dim w As Integer
            Dim h As Integer

            Dim s, d, b As IntPtr
            '//get window device context

            Dim rect As New Rectangle()

            ' This rect is a local and hides the crop field of the same name.
            d = GetWindowDC(Me.Handle)
            GetWindowRect(Me.Handle, rect)
            w = rect.Right - rect.Left
            h = rect.Bottom - rect.Top
            '//create new context

            s = CreateCompatibleDC(d)
            '//create compatible bitmap


            b = CreateCompatibleBitmap(d, w, h)


            ' Select the compatible bitmap into the compatible memory DC. 
            Dim bmpOld As IntPtr = SelectObject(s, b)
            '//bitblt from window to destination
            BitBlt(s, 0, 0, w, h, d, 0, 0, (sc_bitblt))
            SelectObject(s, bmpOld)  'Reinstate the older bitmap to release the
            DeleteDC(s) 'bitmap object from our temp. DC
            ' The window DC is given back once the copy is done.
            ReleaseDC(Me.Handle, d)
            '//create new windows image
            DesktopSnapshot = Bitmap.FromHbitmap(b)
            ' FromHbitmap makes a GDI+ copy, so the GDI bitmap can be deleted right after.
            DeleteObject(b)


        Catch ex As Exception
            ReportError("Form1 DesktopSnapshot  line: " & Erl() & " ", ex)
        End Try

    End Function

    ''' <summary>
    ''' Pushes the current background onto Backgrounds, then copies the screen area in rect from the
    ''' desktop DC into a new bitmap and shows that bitmap as the background.
    ''' </summary>
    Private Sub CropImage()
        ' A zero width or height, as after a click without a drag, ends it before any handle is
        ' taken.
        If rect.Width = 0 Or rect.Height = 0 Then Exit Sub

        Dim desktopHWnd As Int32 = GetDesktopWindow
        Dim gDC As Int32 = GetWindowDC(desktopHWnd)

        Dim objBmp As New Bitmap(rect.Width, rect.Height)
        Dim objGraphics As Graphics = Graphics.FromImage(objBmp)
        Dim gDCb As IntPtr = objGraphics.GetHdc
        Try

            ' Growing the array by one and writing the old background at the old upper bound keeps
            ' the top slot spare: with upper bound 0, the image goes to slot 0 and the bound
            ' becomes 1, which UndoLastZoomMenu reads as one saved image.
            Dim Lb As Integer = Backgrounds.GetUpperBound(0)
            ReDim Preserve Backgrounds(Lb + 1)
            Backgrounds(Lb) = Me.BackgroundImage
            ' The source offset is rect's position in screen coordinates, because gDC belongs to
            ' the desktop window.
            BitBlt(gDCb, 0, 0, rect.Width, rect.Height, gDC, rect.Left, rect.Top, CopyPixelOperation.SourceCopy)
            Me.BackgroundImage = objBmp
            objGraphics.ReleaseHdc(gDCb)
        Catch ex As Exception
            ReportError("Form1 CropImage  line: " & Erl() & " ", ex)
        Finally
            ' The desktop DC and the Graphics are released whether or not the copy worked.
            ReleaseDC(desktopHWnd, gDC)
            objGraphics.Dispose()
        End Try

    End Sub


    Private Sub TrackBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        Try
            SpiralSize = TrackBar1.Value
            ' Mono raises ValueChanged while InitializeComponent sets the range, before any handle
            ' exists; only later changes are saved.
            If IsHandleCreated Then My.Settings.SprialSize = SpiralSize
        Catch ex As Exception
            ReportError("Form1 TrackBar1_ValueChanged  line: " & Erl() & " ", ex)
        End Try
    End Sub

    Private Sub btnLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLine.Click
        Try
            ' Each mode button saves the mode and sets the pen from that mode's settings, as
            ' LoadSettings does at start.
            DrawingMode = DrawMode.LineDrawing
            My.Settings.DrawingMode = DrawingMode
            MyPen.Color = My.Settings.SimpleLineColor
            MyPen.Width = IIf(My.Settings.ThickSimpleLines, 2, 1)
        Catch ex As Exception
            ReportError("Form1 btnLine_Click  line: " & Erl() & " ", ex)
        End Try
    End Sub

    Private Sub btnSpiral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpiral.Click
        Try
            DrawingMode = DrawMode.SpiralDrawing
            My.Settings.DrawingMode = DrawingMode
            MyPen.Color = My.Settings.SpiralColor
            MyPen.Width = IIf(My.Settings.ThickSpiral, 2, 1)
        Catch ex As Exception
            ReportError("Form1 btnSpiral_Click  line: " & Erl() & " ", ex)
        End Try
    End Sub

    Private Sub btnTrend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrend.Click
        Try
            DrawingMode = DrawMode.TrendDrawing
            My.Settings.DrawingMode = DrawingMode
            MyPen.Color = My.Settings.TrendLineColor
            MyPen.Width = IIf(My.Settings.ThickTrendLines, 2, 1)
        Catch ex As Exception
            ReportError("Form1 btnTrend_Click  line: " & Erl() & " ", ex)
        End Try
    End Sub

    Private Sub SpiralColorMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpiralColorMenu.Click
        Try
            ' The dialog opens on the current colour, which the menu's ForeColor holds.
            ColorDialog1.Color = SpiralColorMenu.ForeColor
            ColorDialog1.ShowDialog()
            If IsNothing(ColorDialog1.Color) Then Exit Sub
            SpiralColorMenu.ForeColor = ColorDialog1.Color
            My.Settings.SpiralColor = ColorDialog1.Color
            ' LoadSettings reapplies the pen, so the new colour takes effect if the current mode
            ' uses it.
            LoadSettings()
        Catch ex As Exception
            ReportError("Form1 SpiralColorMenu_Click  line: " & Erl() & " ", ex)
        End Try


    End Sub

    Private Sub SimpleLineColorMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleLineColorMenu.Click
        Try
            ColorDialog1.Color = SimpleLineColorMenu.ForeColor
            ColorDialog1.ShowDialog()
            SimpleLineColorMenu.ForeColor = ColorDialog1.Color
            My.Settings.SimpleLineColor = ColorDialog1.Color
            LoadSettings()
        Catch ex As Exception
            ReportError("Form1 SimpleLineColorMenu_Click  line: " & Erl() & " ", ex)
        End Try


    End Sub

    Private Sub TrendLineColorMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendLineColorMenu.Click
        Try
            ColorDialog1.Color = TrendLineColorMenu.ForeColor
            ColorDialog1.ShowDialog()
            TrendLineColorMenu.ForeColor = ColorDialog1.Color
            My.Settings.TrendLineColor = ColorDialog1.Color
            LoadSettings()
        Catch ex As Exception
            ReportError("Form1 TrendLineColorMenu_Click  line: " & Erl() & " ", ex)
        End Try


    End Sub

    Private Sub ThickSimpleLinesMenu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThickSimpleLinesMenu.CheckedChanged
        ' LoadSettings itself sets Checked, which raises this event; Pressed limits the saved
        ' change to one made by the user, and LoadSettings then applies the width to the pen.
        If ThickSimpleLinesMenu.Pressed Then My.Settings.ThickSimpleLines = sender.checked
        LoadSettings()
    End Sub

    Private Sub ThickTrendLinesMenu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThickTrendLinesMenu.CheckedChanged
        If ThickTrendLinesMenu.Pressed Then My.Settings.ThickTrendLines = sender.checked
        LoadSettings()
    End Sub

    Private Sub ThickSpiralMenu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThickSpiralMenu.CheckedChanged
        If ThickSpiralMenu.Pressed Then My.Settings.ThickSpiral = sender.checked
        LoadSettings()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            With SaveFileDialog1
                .Title = "Save Chart Image as.."
                .Filter = "BMP|*.bmp|GIF|*.gif|JPG|*.jpg|TIF|*.tif"
                .FilterIndex = 1

                ' Show the dialog and get result. 
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Each save takes a new snapshot, so it holds what the chart shows now.
                    m_BufferBitmap = CType(SnapShot(), Bitmap)
                    ' FilterIndex is 1-based and follows the order of the Filter string: BMP, GIF,
                    ' JPG, TIF.
                    Select Case SaveFileDialog1.FilterIndex
                        Case 1
                            m_BufferBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                        Case 2
                            m_BufferBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                        Case 3
                            m_BufferBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                        Case 4
                            m_BufferBitmap.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                    End Select
                End If
            End With
        Catch ex As Exception
            ReportError("Form1 btnSave_Click  line: " & Erl() & " ", ex)
        End Try
    End Sub

    Private Sub FeedbackMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeedbackMenu.Click
        ' The form is minimised before the browser page opens; the query carries the product name
        ' and the major.minor version.
        Me.WindowState = FormWindowState.Minimized
        Process.Start("http://www.chartsoftware.example/feedback.aspx?Product=" & Me.ProductName & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' PrintForm1 prints the form, and the form then closes whether or not printing worked.
            Me.PrintForm1.Print()
        Catch ex As Exception
            Me.Close()
            ReportError("Form1 btnPrint_Click  line: " & Erl() & " ", ex)
        Finally
            Me.Close()
        End Try
    End Sub

    Private Sub btnCrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrop.Click
        DrawingMode = DrawMode.crop
        My.Settings.DrawingMode = DrawingMode
    End Sub

    Private Sub UndoLastLine()
        ' Removes only the newest shape, so after a trend or circle release it takes six undos to
        ' clear that drawing; the spiral curve is not a shape and stays.
        If sContainer.Shapes.Count > 0 Then sContainer.Shapes.RemoveAt(sContainer.Shapes.Count - 1)

    End Sub
    Private Sub UndoLastLineMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoLastLineMenu.Click
        UndoLastLine()
    End Sub

    Private Sub ClearAllSpiralsMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllSpiralsMenu.Click
        ' Refresh repaints the form, wiping the spirals painted with CreateGraphics, while the
        ' shapes in sContainer are redrawn.
        Me.Refresh()
    End Sub

    Private Sub ClearAllLinesMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllLinesMenu.Click
        ' Removes shapes from the end until none remain.
        While sContainer.Shapes.Count > 0
            sContainer.Shapes.RemoveAt(sContainer.Shapes.Count - 1)
        End While
    End Sub

    Private Sub UndoLastZoomMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoLastZoomMenu.Click
        ' Upper bound 0 means no crop has been saved. Otherwise the newest saved background is
        ' restored and the array shrinks by one: after one crop, bound 1 gives back slot 0 and the
        ' bound returns to 0.
        Dim LB As Integer = Backgrounds.GetUpperBound(0)
        If LB = 0 Then Exit Sub
        Me.BackgroundImage = Backgrounds(LB - 1)
        ReDim Preserve Backgrounds(LB - 1)
    End Sub


    Private Sub AboutMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenu.Click
        Dim mAbout As New About
        mAbout.ShowDialog()
    End Sub

    Private Sub HomePageMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomePageMenu.Click

        Me.WindowState = FormWindowState.Minimized
        ' The form is minimised before the home page opens.
        Process.Start("http://www.chartsoftware.example/FibCharts")
    End Sub

    Private Sub btnCircle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCircle.Click
        Try
            DrawingMode = DrawMode.Circles
            My.Settings.DrawingMode = DrawingMode
            ' Circles use the spiral colour and thickness settings.
            MyPen.Color = My.Settings.SpiralColor
            MyPen.Width = IIf(My.Settings.ThickSpiral, 2, 1)

        Catch ex As Exception
            ReportError("Form1 btnCircle_Click  line: " & Erl() & " ", ex)
        End Try

    End Sub
End Class
