' Declares the designer-generated half of a ribbon form, holding its private constants and
' per-instance state: a map overlay, a data table and a localized string collection. The
' constructor builds the controls through InitializeComponent, and Dispose releases the designer's
' component container before the base form disposes itself.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraBars.Ribbon

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.Data

Imports CalbeTra
Imports ValvaLia
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_BRIRIVO_TA_Assistant
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

#Region "private const"
    Private Const Separator As String = "<\*/*\*/>"
    Private Const Leer As String = "<leer>"

#End Region 'private const

#Region "private var"

    Private TypIZ As String

    Private cbMain As CalbeTra.ModuleConfig = New CalbeTra.ModuleConfig

    Private downHitInfo As GridHitInfo = Nothing

    Private SelFieldID As Integer

    Private bolReadOnly As Boolean
    Private AssistentType As String

    Private olPOI As GMap.NET.WindowsForms.GMapOverlay = New GMap.NET.WindowsForms.GMapOverlay("POI")

    ''' <summary>
    ''' Loaded once for each form instance while fields initialize, before the constructor body
    ''' runs; the numeric list and the other arguments are passed as written.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, " 6,157,205,223,311,214,215,222,254,573,576,857,997,1277,1460,2192,2194,2213,487,495,2200, " &
                                                           "2211,2199,2201,2205,2209,2206,2207,2179,2264,2197,2196,2198,2252,2203,2202,2204,2229,2230, " &
                                                           "2191,2270,2243,2287,3679,2009,3680,3681,4430,4431", "")

    Private dtMap As New DataTable

#End Region 'private var

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on explicit disposal, so finalization leaves managed
        ' components alone; the null check covers a form whose designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
