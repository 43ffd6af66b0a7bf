Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports JalviVia
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_OBRINO_MERKMAL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Both flags start as False.
    ''' </summary>
    Dim isChange As Boolean

    ''' <summary>
    ''' InitializeComponent creates every control declared above; until it runs these fields are
    ''' Nothing, so no code may touch them before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, where other managed objects
        ' may already be collected, so the container is only released from an explicit Dispose. It
        ' stays Nothing if the designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run in both cases so the form's own handle and resources are
        ' released.
        MyBase.Dispose(disposing)
    End Sub
End Class
