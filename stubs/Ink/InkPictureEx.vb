' Stand-in for Engworks.Ink.InkPictureEx (an extended ink picture control).
Namespace Engworks.Ink

    Public Class InkPictureEx
        Inherits Microsoft.Ink.InkPicture

        ' The picture with the strokes drawn on it, at the picture's own size (the control's
        ' client size on its back colour when there is no picture).
        Public Function GenerateCombinedImage() As Image
            Dim shown As Rectangle = ClientRectangle
            Dim bmp As Bitmap
            If Image Is Nothing Then
                bmp = New Bitmap(Math.Max(1, shown.Width), Math.Max(1, shown.Height))
            Else
                bmp = New Bitmap(Image.Width, Image.Height)
                shown = ImageRectangle()
            End If
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(BackColor)
                If Image IsNot Nothing Then g.DrawImage(Image, 0, 0, Image.Width, Image.Height)
                ' control coordinates -> picture coordinates
                g.ScaleTransform(CSng(bmp.Width / Math.Max(1, shown.Width)), CSng(bmp.Height / Math.Max(1, shown.Height)))
                g.TranslateTransform(-shown.X, -shown.Y)
                DrawStrokes(g)
            End Using
            Return bmp
        End Function

        ' Where the picture is drawn in the control for the current SizeMode.
        Private Function ImageRectangle() As Rectangle
            Dim c As Rectangle = ClientRectangle
            Select Case SizeMode
                Case PictureBoxSizeMode.StretchImage
                    Return c
                Case PictureBoxSizeMode.CenterImage
                    Return New Rectangle((c.Width - Image.Width) \ 2, (c.Height - Image.Height) \ 2, Image.Width, Image.Height)
                Case PictureBoxSizeMode.Zoom
                    Dim f As Double = Math.Min(c.Width / Image.Width, c.Height / Image.Height)
                    Dim w As Integer = CInt(Image.Width * f), h As Integer = CInt(Image.Height * f)
                    Return New Rectangle((c.Width - w) \ 2, (c.Height - h) \ 2, w, h)
                Case Else
                    Return New Rectangle(0, 0, Image.Width, Image.Height)
            End Select
        End Function

    End Class

End Namespace
