' Hosts a WPF ink canvas inside the Windows Forms element host and exposes the drawn signature:
' export as image bytes, load saved strokes, clear, enable or disable, and check that something
' was drawn. Run creates the canvas, so it must be called before any other method, since they all
' use the canvas.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Windows.Ink
Imports System.Windows.Media
Imports System.Windows.Media.Imaging
Imports System.Drawing

Public Class ucSignature

    Private signatureControl As ucWpfInkCanvas

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Public Sub Run()
        Me.signatureControl = New ucWpfInkCanvas()

        Me.ehSignature.Child = Me.signatureControl
    End Sub

    Public Function GetUnterschrift() As Byte()
        Try
            ' Renders at the canvas's laid-out size at 96 DPI, giving one pixel per
            ' device-independent unit. The canvas is first painted through a VisualBrush onto a
            ' DrawingVisual.
            Dim wt As Integer = CInt(signatureControl.CanvasInk.ActualWidth)
            Dim ht As Integer = CInt(signatureControl.CanvasInk.ActualHeight)

            Dim renderBitmap = New RenderTargetBitmap(wt, ht, 96, 96, PixelFormats.Pbgra32)
            Dim drawingVisual = New DrawingVisual()

            Using drawingContext As DrawingContext = drawingVisual.RenderOpen
                drawingContext.DrawRectangle(New VisualBrush(signatureControl.CanvasInk), Nothing, New System.Windows.Rect(New System.Windows.Size(wt, ht)))
            End Using
            renderBitmap.Render(drawingVisual)

            ' The bytes are GIF-encoded, and any exception during rendering or encoding makes the
            ' function return Nothing.
            Dim pngEncoder = New GifBitmapEncoder()

            pngEncoder.Frames.Add(BitmapFrame.Create(renderBitmap))

            Using memoryStream = New MemoryStream()
                pngEncoder.Save(memoryStream)

                Return memoryStream.ToArray()
            End Using

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Sub SetUnterschrift(ByVal pByteValue() As Byte)
        Try
            ' Expects ink serialized stroke data. Null or unreadable bytes are swallowed and the
            ' current strokes stay as they were; the canvas is redrawn either way.
            Using stream As MemoryStream = New MemoryStream(pByteValue)
                Dim strokeData As StrokeCollection = New StrokeCollection(stream)
                signatureControl.CanvasInk.Strokes = strokeData
            End Using
        Catch ex As Exception

        End Try
        signatureControl.CanvasInk.InvalidateVisual()
    End Sub

    Public Sub ClearUnterschrift()
        signatureControl.CanvasInk.Strokes.Clear()
        signatureControl.CanvasInk.InvalidateVisual()
    End Sub

    Public Sub EnableUnterschrift(bolValue As Boolean)
        signatureControl.CanvasInk.IsEnabled = bolValue
    End Sub

    Public Function CheckUnterschrift() As Boolean

        ' Counts as signed only when there is at least one stroke and the exported image is 500
        ' bytes or more.
        If signatureControl.CanvasInk.Strokes.Count = 0 Then Return False

        Dim d() As Byte = GetUnterschrift()
        If d Is Nothing OrElse d.Length < 500 Then Return False

        Return True
    End Function

End Class
