' Designer half of a DevExpress ribbon form that declares its controls, among them free-text and
' date inputs, a copy button and a PDF tab with a viewer, and holds the form's state fields, among
' them a map overlay. The constructor builds the controls, and Dispose releases the components
' container before handing off to the base ribbon form.
Imports GMap.NET.WindowsForms
Imports JalviVia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_QUASATOR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents uctFreiText2 As ObraBex.ucText
    Friend WithEvents uctFreiText1 As ObraBex.ucText
    Friend WithEvents ucdFreiDatum3 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum2 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum1 As ObraBex.ucDate
    Friend WithEvents bbiCopy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpPDF As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pvPdf As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Member"
    Private bolReadOnly As Boolean = False
    Private bAusWahl As Boolean = False
    Private bolRun As Boolean = True

    Private IdTQuasator As String
    Private IdGeoPosition As String
    Private bolHelp As Boolean
    Private IdAdr As String
    Private IdAcl As Integer = 0
    Private ColString As Collection
    Private alDelMapObj As ArrayList
    ''' <summary>
    ''' Created with each form instance under the fixed id "QUASATORE", so every form has its own
    ''' overlay.
    ''' </summary>
    Private gOverlay As New GMapOverlay("QUASATORE")
    Private ReadOnly CurrentMarker As GMapMarker
    Private ReadOnly IsDraggingMarker As Boolean
    Private LastFilter As String           '   Letzter Filter

    Private IdAclFromHab As Integer
    Private gvMem As C_GridView_Menu
#End Region

    ''' <summary>
    ''' InitializeComponent runs first so the WithEvents controls exist before anything uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call (disposing True) releases the container, and the Nothing
        ' check covers forms that never created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, so the ribbon form frees its own resources even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub
End Class
