' Exposes inkSignCanvas as an InkCanvas callers can read but never replace.
Imports System.Windows.Controls

Public Class ucWpfInkCanvas
    Public ReadOnly Property CanvasInk As InkCanvas
        Get
            Return inkSignCanvas
        End Get
    End Property
End Class
