' Defines a ribbon form whose constructor builds its controls through InitializeComponent, and
' whose Dispose releases the designer component container before the base form does its own
' cleanup.
Imports CalbeTra

Partial Public Class F_A_T_ZUSTEXTE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Private bolChange As Boolean = False

    Private richEditGraphics As Graphics = Nothing

    Private customDragDropTarget As Boolean = False

    ''' <summary>
    ''' ReadOnly fixes only the reference; the list starts empty and its contents can still change.
    ''' </summary>
    Private ReadOnly alModul As New List(Of MyList)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
