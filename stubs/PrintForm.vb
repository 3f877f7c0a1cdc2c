' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing, which no registry serves here: prints the
' image of a form, as the screen shows it, on one page.
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits Component

        Public Property DocumentName As String
        Public Property Form As Form
        Public Property PrintAction As PrintAction
        ''' <summary>Nothing prints on the default printer.</summary>
        Public Property PrinterSettings As PrinterSettings
        Public Property PrintFileName As String

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub Print()
            ' Under X the window manager draws the frame, so the form's image is its client area.
            Dim area As Rectangle = Form.RectangleToScreen(Form.ClientRectangle)
            Using image As New Bitmap(area.Width, area.Height), doc As New PrintDocument()
                Using g As Graphics = Graphics.FromImage(image)
                    g.CopyFromScreen(area.Location, Point.Empty, area.Size)
                End Using
                doc.DocumentName = DocumentName
                If PrinterSettings IsNot Nothing Then doc.PrinterSettings = PrinterSettings
                AddHandler doc.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        Dim page As Rectangle = e.MarginBounds
                        Dim scale As Double = Math.Min(page.Width / image.Width, page.Height / image.Height)
                        e.Graphics.DrawImage(image, page.X, page.Y, CInt(image.Width * scale), CInt(image.Height * scale))
                    End Sub
                doc.Print()
            End Using
        End Sub
    End Class
End Namespace
