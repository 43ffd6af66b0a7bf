' Draws an image onto a new bitmap of the requested size. By default it scales uniformly so that
' the result fits inside the target box.
Imports System.Drawing.Drawing2D
Public Class C_Images
    Public Shared Function ResizeImage(ByVal pImg As Image, ByVal pSize As Size, Optional ByVal pPreserveAspectRatio As Boolean = True) As Image
        Dim NewWidth As Integer
        Dim NewHeight As Integer
        If pPreserveAspectRatio Then
            Dim originalWidth As Integer = pImg.Width
            Dim originalHeight As Integer = pImg.Height
            Dim percentWidth As Single = CSng(pSize.Width) / CSng(originalWidth)
            Dim percentHeight As Single = CSng(pSize.Height) / CSng(originalHeight)
            ' The smaller ratio is used so both sides fit. For example, a 400x200 image into
            ' 100x100 gives ratios 0.25 and 0.5, and 0.25 yields a 100x50 result.
            Dim percent As Single = If(percentHeight < percentWidth, percentHeight, percentWidth)
            NewWidth = CInt(originalWidth * percent)
            NewHeight = CInt(originalHeight * percent)
        Else
            NewWidth = pSize.Width
            NewHeight = pSize.Height
        End If

        Dim mode As InterpolationMode = InterpolationMode.Default
        ' The mode is read from a Graphics over the source. If GDI+ cannot create one, for example
        ' for indexed-pixel images, Default is kept.
        Try
            Using g As Graphics = Graphics.FromImage(pImg)
                mode = g.InterpolationMode
            End Using
        Catch ex As Exception
        End Try

        ' The caller owns the returned bitmap; the source image is left open.
        Dim newImage As Image = New Bitmap(NewWidth, NewHeight)
        Using graphicsHandle As Graphics = Graphics.FromImage(newImage)
            graphicsHandle.InterpolationMode = mode
            graphicsHandle.DrawImage(pImg, 0, 0, NewWidth, NewHeight)
        End Using
        Return newImage

    End Function

End Class
