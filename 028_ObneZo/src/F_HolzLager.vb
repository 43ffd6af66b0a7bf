' Designer part of a ribbon form that builds its controls in the constructor, holds map overlay
' and marker state with several flags, and releases its component container on dispose.
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars.Docking2010.Views.WindowsUI
Imports MidetorAI
Imports ZenroRa
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports ObraBex
Imports CalbeTra
Imports MidetorLocCore
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_HolzLager
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

#Region " Local variables "

    Private MyOverlay As GMap.NET.WindowsForms.GMapOverlay
    Private CurrentMarker As GMap.NET.WindowsForms.GMapMarker
    Private IsDraggingMarker As Boolean
    Private mapDefZoom As Integer
    Private IdT_HOLZLAGERGRUPPE As Integer
    Private bolReadOnly As Boolean
    Private Id_HolzLager As Integer
    Private bolChange As Boolean
    Private bolLoad As Boolean
    ''' <summary>
    ''' Loaded once when the instance is created, before the constructor body runs, and fixed after
    ''' construction.
    ''' </summary>
    Private ReadOnly ColString = C_Loc.LoadColString(2, "762,796", "")
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit Dispose call and only if a container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
