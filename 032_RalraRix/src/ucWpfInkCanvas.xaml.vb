Imports System.Windows.Controls

Public Class ucWpfInkCanvas

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Returns the live InkCanvas, so hosts can read, save or clear strokes.
    ''' </summary>
    Public ReadOnly Property CanvasInk() As InkCanvas
        Get
            Return Me.inkSignCanvas
        End Get
    End Property

End Class
