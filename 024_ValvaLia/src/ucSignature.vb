' Wraps a WPF ink canvas in a WinForms control and moves a handwritten signature in and out of it.
' It uses two byte formats: the raw stroke collection, which can be loaded back as editable
' strokes, and a GIF rendering, which comes back only as a fixed background image. Run creates the
' canvas and must be called before any other member, because every member goes through
' signatureControl. The getters return Nothing on failure, and the setters ignore bad input and
' leave the canvas unchanged.
Imports System.IO
Imports System.Windows.Controls
Imports System.Windows.Ink
Imports System.Windows.Media
Imports System.Windows.Media.Imaging
Imports System.Windows.Forms.Integration

Public Class ucSignature
    Dim signatureControl As ucWpfInkCanvas
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each call adds another hosted canvas, and signatureControl then points to the newest one.
    ''' </summary>
    Public Sub Run()
        signatureControl = New ucWpfInkCanvas
        Dim cellHost As New ElementHost
        cellHost.Dock = DockStyle.Fill
        cellHost.Child = signatureControl
        Controls.Add(cellHost)
    End Sub

    ''' <summary>
    ''' The strokes are saved in the binary ink format that SetUnterschriftInks reads back through
    ''' the StrokeCollection constructor.
    ''' </summary>
    Public Function GetUnterschriftInks() As Byte()
        Try
            ' Strokes als Binärdaten speichern'
            Using ms As New MemoryStream()
                signatureControl.CanvasInk.Strokes.Save(ms)
                Return ms.ToArray()
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function GetUnterschrift() As Byte()

        Try
            ' Erstelle ein RenderTargetBitmap mit den aktuellen Dimensionen der InkCanvas
            Dim canvasWidth As Integer = CType(signatureControl.CanvasInk.ActualWidth, Integer)
            Dim canvasHeight As Integer = CType(signatureControl.CanvasInk.ActualHeight, Integer)

            Dim targetBitmap As New RenderTargetBitmap(canvasWidth, canvasHeight, 96, 96, PixelFormats.Pbgra32)
            Dim visual As New DrawingVisual()

            ' Zeichne die InkCanvas auf das DrawingVisual
            Using dc As DrawingContext = visual.RenderOpen()
                ' A VisualBrush over the canvas paints its background and strokes together into a
                ' rectangle from the origin.
                dc.DrawRectangle(New VisualBrush(signatureControl.CanvasInk), Nothing, New Windows.Rect(New Windows.Size(canvasWidth, canvasHeight)))
            End Using

            ' Rendere das DrawingVisual in das RenderTargetBitmap
            targetBitmap.Render(visual)

            ' Konvertiere das RenderTargetBitmap in einen BitmapFrame
            Dim frame As BitmapFrame = BitmapFrame.Create(targetBitmap)

            ' Kodieren Sie das BitmapFrame als GIF
            Dim gifEncoder As New GifBitmapEncoder()
            gifEncoder.Frames.Add(frame)

            ' Speichere das GIF als Bytes
            Using ms As New MemoryStream()
                gifEncoder.Save(ms)
                Return ms.ToArray()
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Bytes that do not parse, or Nothing, leave the current strokes in place.
    ''' </summary>
    Public Sub SetUnterschriftInks(pByteValue() As Byte)
        Try
            ' Strokes aus Binärdaten laden
            Using ms As New MemoryStream(pByteValue)
                Dim strokes As New StrokeCollection(ms)
                signatureControl.CanvasInk.Strokes = strokes
            End Using
        Catch ex As Exception
        End Try
        signatureControl.CanvasInk.InvalidateVisual()
    End Sub

    ''' <summary>
    ''' A GIF cannot be turned back into strokes, so it clears the strokes and shows the image as
    ''' the canvas background.
    ''' </summary>
    Public Sub SetUnterschrift(pByteValue() As Byte)
        Try
            ' Laden Sie das GIF aus den Bytes
            Using ms As New MemoryStream(pByteValue)
                Dim gifBitmap As New BitmapImage()
                gifBitmap.BeginInit()
                gifBitmap.StreamSource = ms
                ' OnLoad reads the whole image during EndInit, so the stream can be disposed at
                ' the end of the Using block.
                gifBitmap.CacheOption = BitmapCacheOption.OnLoad
                gifBitmap.EndInit()

                signatureControl.CanvasInk.Strokes.Clear()
                Dim backgroundBrush As New ImageBrush(gifBitmap)
                signatureControl.CanvasInk.Background = backgroundBrush
            End Using
        Catch ex As Exception
        End Try
        signatureControl.CanvasInk.InvalidateVisual()
    End Sub
    Public Sub ClearUnterschrift()
        signatureControl.CanvasInk.Strokes.Clear()
        ' Resets the background as well, which removes an image set by SetUnterschrift.
        signatureControl.CanvasInk.Background = New SolidColorBrush(Colors.White)
        signatureControl.CanvasInk.InvalidateVisual()
    End Sub
    Public Sub EnableUnterschrift(bolValue As Boolean)
        signatureControl.CanvasInk.IsEnabled = bolValue
    End Sub

    ''' <summary>
    ''' A signature counts only if strokes exist and the GIF rendering is at least 500 bytes long.
    ''' </summary>
    Public Function CheckUnterschrift() As Boolean
        If signatureControl.CanvasInk.Strokes.Count = 0 Then
            Return False
        End If
        Dim unterschrift As Byte() = GetUnterschrift()
        If unterschrift Is Nothing OrElse unterschrift.Length < 500 Then
            Return False
        End If

        Return True
    End Function

End Class
