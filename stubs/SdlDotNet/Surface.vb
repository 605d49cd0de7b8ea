' Stand-in for SDL.NET's SdlDotNet.Graphics.Surface, which no registry serves: a System.Drawing
' bitmap that is filled, erased and blitted onto with System.Drawing.
Imports System.Drawing

Namespace Graphics
    Public Class Surface
        Friend ReadOnly Bitmap As Bitmap

        Public Sub New(ByVal width As Integer, ByVal height As Integer)
            Bitmap = New Bitmap(width, height)
        End Sub

        Public Sub New(ByVal image As Bitmap)
            Bitmap = New Bitmap(image)
        End Sub

        Public Sub Fill(ByVal color As Color)
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(Bitmap)
                g.Clear(color)
            End Using
        End Sub

        ''' <summary>Copies the same rectangle of the background onto this surface.</summary>
        Public Sub [Erase](ByVal rectangle As Rectangle, ByVal background As Surface)
            Blit(background, rectangle.Location, rectangle, Drawing2D.CompositingMode.SourceCopy)
        End Sub

        ''' <summary>
        ''' Unlike SDL.NET, whose Surface.Blit returns the Rectangle it changed, this stub returns
        ''' nothing, so callers cannot read back the blitted area.
        ''' </summary>
        Public Sub Blit(ByVal source As Surface, ByVal destination As Point, ByVal sourceRectangle As Rectangle)
            Blit(source, destination, sourceRectangle, Drawing2D.CompositingMode.SourceOver)
        End Sub

        Private Sub Blit(ByVal source As Surface, ByVal destination As Point, ByVal sourceRectangle As Rectangle, ByVal mode As Drawing2D.CompositingMode)
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(Bitmap)
                g.CompositingMode = mode
                g.DrawImage(source.Bitmap, New Rectangle(destination, sourceRectangle.Size), sourceRectangle, GraphicsUnit.Pixel)
            End Using
        End Sub
    End Class
End Namespace
