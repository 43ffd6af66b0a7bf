' Declares the controls and private state of a DevExpress ribbon form; controls are declared
' WithEvents so that Handles clauses in the class can bind to their events.
Imports DevExpress.RichEdit.Export
Imports DevExpress.XtraRichEdit
Imports JalviVia
Imports MidetorNGcHAB.C_hab
Imports LanreTo.D_color
Imports JaldeRio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means assigning a new instance to this field moves any Handles bindings to that
    ''' instance.
    ''' </summary>
    Friend WithEvents ucHabKopfFree As ucControlsHabKopfFree
    Friend WithEvents lciHabKopfFree As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uctAbfOrtNameHAB As ObraBex.ucText
    Friend WithEvents xtpEUDR As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents bbiEUDR_Add As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEUDR_Del As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgEUDR As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcEUDR_EK As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucEudrDataEK As CalneRio.ucEUDRGrid
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents xscHDS As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents uchObrinoMassnahme As ObraBex.ucHelp
    Friend WithEvents ucTabPolter As ucHabTabPolter
    Friend WithEvents bbiFensterEinstellen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNHholzBuchen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAktualisieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVermDokument As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEUDR_New As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNatural As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' No initializer, so the list is Nothing until it is assigned.
    ''' </summary>
    Private lHabArt As List(Of DevExpress.XtraBars.BarCheckItem)
    ''' <summary>
    ''' Both tables share the one declared type, and each is Nothing until assigned.
    ''' </summary>
    Private dtCursor, dtFelder As DataTable
    Private Erfassungsart_EINZELSTAMM_CALC As Boolean
    ''' <summary>
    ''' Starts as False, like every Boolean field here.
    ''' </summary>
    Private changedInCodeExc As Boolean

    Private BolFreigabenLos, BolGesperrtLos As Boolean
    Private bolMapLoad As Boolean
    ''' <summary>
    ''' Starts at 0 until set.
    ''' </summary>
    Private ImportRow As Integer
    Private drVarHoehen As DataRow
    Private dtHoehen, dtHabHoehen As DataTable

    ''' <summary>
    ''' An ArrayList holds elements as Object, so typed reads need a cast.
    ''' </summary>
    Private alFM As ArrayList
End Class
