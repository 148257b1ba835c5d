' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms: the printing
' system, whose preview prints a control as it looks on screen, scaled to the page.
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace DevExpress.XtraPrinting

    Public Class PrintingSystem
        Inherits Component

        Friend Shared Sub ShowPrintPreview(control As Control)
            ' The control is copied from the screen as shown: under Mono DrawToBitmap paints none of its child controls.
            Using document As New PrintDocument, preview As New PrintPreviewDialog With {.Document = document},
                  image As New Bitmap(Math.Max(1, control.Width), Math.Max(1, control.Height)), g As Graphics = Graphics.FromImage(image)
                g.CopyFromScreen(control.PointToScreen(Point.Empty), Point.Empty, image.Size)
                AddHandler document.PrintPage,
                    Sub(s, e)
                        Dim scale = Math.Min(1, Math.Min(e.MarginBounds.Width / image.Width, e.MarginBounds.Height / image.Height))
                        e.Graphics.DrawImage(image, e.MarginBounds.Left, e.MarginBounds.Top, CSng(image.Width * scale), CSng(image.Height * scale))
                    End Sub
                preview.ShowDialog(control.FindForm())
            End Using
        End Sub
    End Class

End Namespace
