' Stand-in for SDL.NET's SdlDotNet.Windows.SurfaceControl, which no registry serves: a picture box
' that shows a copy of the last surface blitted to it once it is updated.
Imports System.Drawing

Namespace Windows
    Public Class SurfaceControl
        Inherits System.Windows.Forms.PictureBox

        Public Sub Blit(ByVal surface As Graphics.Surface)
            If Image Is Nothing OrElse Image.Size <> surface.Bitmap.Size Then Image = New Bitmap(surface.Bitmap.Width, surface.Bitmap.Height)
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(Image)
                g.CompositingMode = Drawing2D.CompositingMode.SourceCopy
                g.DrawImageUnscaled(surface.Bitmap, 0, 0)
            End Using
            Invalidate()
        End Sub
    End Class
End Namespace
