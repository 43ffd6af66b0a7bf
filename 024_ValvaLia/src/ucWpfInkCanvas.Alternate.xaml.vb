' Gives callers read-only access to the inkSignCanvas InkCanvas held by this control.
Imports System.Windows.Controls

Public Class ucWpfInkCanvas


    Public ReadOnly Property CanvasInk() As InkCanvas
        Get
            Return inkSignCanvas
        End Get
    End Property


End Class
