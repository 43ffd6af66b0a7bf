' Scales an image to a target size and returns a new Bitmap. By default it keeps the aspect ratio
' so the result fits inside the target, and it draws with the interpolation mode read from the
' source image.
Imports System.Drawing.Drawing2D

Public Class C_Images

    Public Shared Function ResizeImage(image As Image, size As Size, Optional preserveAspectRatio As Boolean = True) As Image
        Dim newWidth As Integer
        Dim newHeight As Integer
        If preserveAspectRatio Then
            Dim originalWidth As Integer = image.Width
            Dim originalHeight As Integer = image.Height
            Dim percentWidth As Single = CType(size.Width, Single) / CType(originalWidth, Single)
            Dim percentHeight As Single = CType(size.Height, Single) / CType(originalHeight, Single)
            ' The smaller ratio wins so both sides fit: 400x200 into 100x100 gives ratios 0.25 and
            ' 0.5, so 0.25 is used and the result is 100x50.
            Dim percent As Single = If(percentHeight < percentWidth, percentHeight, percentWidth)
            newWidth = CInt(originalWidth * percent)
            newHeight = CInt(originalHeight * percent)
        Else
            newWidth = size.Width
            newHeight = size.Height
        End If
        Dim interpolationMode As InterpolationMode = InterpolationMode.Default
        Try
            ' Graphics.FromImage throws for indexed-pixel images, in which case the mode stays
            ' Default.
            Using graphicsTest = Graphics.FromImage(image)
                interpolationMode = graphicsTest.InterpolationMode
            End Using
        Catch ex As Exception
        End Try
        ' The caller owns the new bitmap, and the source image is not disposed here.
        Dim newImage As Image = New Bitmap(newWidth, newHeight)
        Using graphicsHandle As Graphics = Graphics.FromImage(newImage)
            graphicsHandle.InterpolationMode = interpolationMode
            graphicsHandle.DrawImage(image, 0, 0, newWidth, newHeight)
        End Using
        Return newImage
    End Function
End Class
