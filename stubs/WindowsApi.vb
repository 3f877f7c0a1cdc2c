' Stand-in for the Windows API calls (user32 and gdi32) that the chart window makes, which can't be
' had here. A window's DC stands for what the screen shows at that window, and BitBlt copies from
' the screen. DC handles are small numbers, since the program keeps some in Int32 variables.
Imports System.Runtime.InteropServices

Namespace WindowsApi

    Public Module NativeMethods

        ''' <summary>A window DC (Origin on the screen) or a memory DC (Selected bitmap).</summary>
        Private Class DeviceContext
            Public Origin As Point
            Public Selected As IntPtr
        End Class

        Private ReadOnly contexts As New Dictionary(Of IntPtr, DeviceContext)
        Private lastHandle As Integer

        <DllImport("gdiplus")>
        Private Function GdipGetImageGraphicsContext(ByVal image As IntPtr, ByRef graphics As IntPtr) As Integer
        End Function

        Private Function NewContext(ByVal dc As DeviceContext) As IntPtr
            lastHandle += 1
            contexts.Add(New IntPtr(lastHandle), dc)
            Return New IntPtr(lastHandle)
        End Function

        ''' <summary>The desktop window: a handle that is no control's, so its DC is the whole screen.</summary>
        Public Function GetDesktopWindow() As IntPtr
            Return IntPtr.Zero
        End Function

        ''' <summary>Under X the window manager draws the frame, so a window is its client area.</summary>
        Public Function GetWindowRect(ByVal hWnd As IntPtr, ByRef lpRect As Rectangle) As Boolean
            Dim c As Control = Control.FromHandle(hWnd)
            lpRect = If(c Is Nothing, Screen.PrimaryScreen.Bounds, c.RectangleToScreen(c.ClientRectangle))
            Return True
        End Function

        ''' <summary>
        ''' A window is repainted first, so that its DC shows the window itself, not a dialog just
        ''' closed over it.
        ''' </summary>
        Public Function GetWindowDC(ByVal hWnd As IntPtr) As IntPtr
            Dim c As Control = Control.FromHandle(hWnd)
            If c IsNot Nothing Then
                Application.DoEvents()
                c.Refresh()
            End If
            Dim bounds As Rectangle
            GetWindowRect(hWnd, bounds)
            Return NewContext(New DeviceContext With {.Origin = bounds.Location})
        End Function

        Public Function CreateCompatibleDC(ByVal hdc As IntPtr) As IntPtr
            Return NewContext(New DeviceContext)
        End Function

        Public Function CreateCompatibleBitmap(ByVal hdc As IntPtr, ByVal nWidth As Integer, ByVal nHeight As Integer) As IntPtr
            Using b As New Bitmap(nWidth, nHeight)
                Return b.GetHbitmap()
            End Using
        End Function

        Public Function SelectObject(ByVal hdc As IntPtr, ByVal hObject As IntPtr) As IntPtr
            Dim dc As DeviceContext = contexts(hdc)
            SelectObject = dc.Selected
            dc.Selected = hObject
        End Function

        ''' <summary>
        ''' Copies from the screen under hdcSrc into the bitmap selected into a memory DC, or into a DC
        ''' that Graphics.GetHdc handed out. Only SRCCOPY is used, so dwRop is not read.
        ''' </summary>
        Public Function BitBlt(ByVal hdcDest As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer,
                               ByVal hdcSrc As IntPtr, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Boolean
            Dim source As Point = contexts(hdcSrc).Origin
            Dim target As IntPtr = hdcDest
            If contexts.ContainsKey(hdcDest) Then GdipGetImageGraphicsContext(contexts(hdcDest).Selected, target)
            Using g As Graphics = Graphics.FromHdc(target)
                g.CopyFromScreen(source.X + xSrc, source.Y + ySrc, x, y, New Size(nWidth, nHeight))
            End Using
            Return True
        End Function

        <DllImport("gdiplus")>
        Private Function GdipDisposeImage(ByVal image As IntPtr) As Integer
        End Function

        ''' <summary>Frees a bitmap from CreateCompatibleBitmap, which under Mono is a GDI+ image.</summary>
        Public Function DeleteObject(ByVal hObject As IntPtr) As Boolean
            Return GdipDisposeImage(hObject) = 0
        End Function

        Public Function DeleteDC(ByVal hdc As IntPtr) As Boolean
            Return contexts.Remove(hdc)
        End Function

        Public Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hdc As IntPtr) As Integer
            Return If(contexts.Remove(hdc), 1, 0)
        End Function
    End Module
End Namespace
