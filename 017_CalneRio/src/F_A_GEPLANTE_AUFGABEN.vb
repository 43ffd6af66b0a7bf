' Declares part of a DevExpress ribbon form that holds three date editors, two time editors, two
' labels, a grid with its view and two SVG image collections. The constructor builds these
' controls through InitializeComponent, and Dispose releases the designer's component container
' before the base form cleans up.
Imports System.ComponentModel
Imports System.ServiceProcess

Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraScheduler

Imports SytaZaCor = JalviVia
Imports WfpCommGlCor = CalbeTra
Imports WfpNGcom = LanreTo

Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_GEPLANTE_AUFGABEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container may be Nothing, and disposing is False on the finalizer path, where
        ' managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents deNachste As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lcLetzte As DevExpress.XtraEditors.LabelControl
    Friend WithEvents teLetzte As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents deLetzte As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lcErste As DevExpress.XtraEditors.LabelControl
    Friend WithEvents teErste As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents deErste As DevExpress.XtraEditors.DateEdit
    Friend WithEvents gcGepAufgaben As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvGepAufgaben As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Declarations"
    ''' <summary>
    ''' Defaults to False.
    ''' </summary>
    Private bolReadOnly As Boolean
    ''' <summary>
    ''' Fixed service name; ReadOnly, so it cannot change after construction.
    ''' </summary>
    Private ReadOnly ServiceName As String = "ObneZo_WinService"
    ''' <summary>
    ''' Starts as True, so the service counts as existing until this flag is cleared.
    ''' </summary>
    Private bolServiceExist As Boolean = True
    Private gvMem As SytaZaCor.C_GridView_Menu

#End Region
#Region "Constructor"
    ''' <summary>
    ''' Controls exist only after InitializeComponent returns, so any setup must follow that call.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist erforderlich
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub
#End Region

End Class
