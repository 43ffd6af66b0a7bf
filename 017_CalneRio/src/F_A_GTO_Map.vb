Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports GMap.NET
Imports GMap.NET.ObjectModel
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports CalbeTra.CommGlConst
Imports CalbeTra.GlobalExtensions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_GTO_Map
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  'Wird vom Windows Form-Designer benötigt.
  Private components As System.ComponentModel.IContainer

  Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

  ''' <summary>
  ''' The read-only mode starts switched off, so the form opens editable unless it is set elsewhere.
  ''' </summary>
  Private bolReadOnly As Boolean = False ' Schalter um das Formular in den ReadOnly-Modus zu setzen
  Private bolRun As Boolean = True
  Private bolChange As Boolean = False

  'Represents MS Accesstable-Name (must be same at Frontend AND backend!)
  Private TableName As String = ""

  'Stores the Table-properties (from Table: 'Msystems')
  Private lFields As New List(Of CalbeTra.MyList)

  'Contains all column string
  Private ColString As Collection

  ''' <summary>
  ''' The overlay is built during field initialisation, so it already exists before
  ''' InitializeComponent runs in the constructor.
  ''' </summary>
  Private gOverlay As New GMapOverlay("GTO")
  'Marker für das aktuell angeklickte Prüfpolygon
  Private CurrentMarker As GMapMarker
  'Kennt den Status für Drag
  Private IsDraggingMarker As Boolean
  'Der letzte Filter
  Private LastFilter As String = ""
  'Speichert das Menu fürs GridView
  Private gvMem As JalviVia.C_GridView_Menu

  ''' <summary>
  ''' InitializeComponent must run first. Until it does, every WithEvents control field above is
  ''' Nothing.
  ''' </summary>
  Public Sub New()
    InitializeComponent()
  End Sub

  ''' <summary>
  ''' The debugger steps over this method.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' Managed components are released only on an explicit Dispose call, not from the finalizer,
    ' and only if the designer created a container.
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    ' This call is always reached, so the base RibbonForm releases its own resources even when
    ' components is Nothing or disposing is False.
    MyBase.Dispose(disposing)
  End Sub

End Class
