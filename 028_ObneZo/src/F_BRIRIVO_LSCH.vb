' Declares the designer-managed half of a DevExpress ribbon form. It releases the designer
' component container on disposal and holds event-bound fields for the tabs, grids, picture
' editor, bar buttons and custom user controls. It also keeps a few per-instance state fields and
' two read-only collections built by LoadColString. Field initializers run before the constructor
' body, so both collections exist by the time the constructor's only statement,
' InitializeComponent, sets up the controls.
Imports DevExpress.Utils.Internal
Imports DevExpress.XtraRichEdit
Imports CalbeTra.W_App
Imports CalbeTra.W_File
Imports MidetorLocCore.C_Loc
Imports ObneZo.DBModulNG
Imports ObneZo.F_wware
Imports LanreTo.C_ComLieferschein
Imports JaldeRio
Imports JaldeRio.C_ComStundeLager
Imports JaldeRio.GenClass
Imports JaldeRio.C_StoredProcedures
Imports WfpLocCore.C_Loc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BRIRIVO_LSCH
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Fenster überschreibt den Löschvorgang zum Bereinigen der Komponentenliste.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, not from a finalizer. The
        ' Nothing check covers the case where no container was assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs on every path, so the form's child controls are released even when
        ' the container is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls. Assigning a new
    ''' instance to one of these fields moves those handlers to the new object automatically.
    ''' </summary>
    Friend WithEvents xtpBild As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcBilder As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvBilder As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents peBilder As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents bbiBildDel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBririvoAbgliechZuruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBildExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucLogistikStatus As ObneZo.ucBRIRIVO_GridStatus
    Friend WithEvents bciStorniert As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ucControlsLSCH As ObneZo.ucBRIRIVO_ControlsLSCH
    Friend WithEvents ucControlsDetail As ObneZo.ucBRIRIVO_ControlsLSCHDetail
    Friend WithEvents bbiCreateVorlage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBririvoAbgleich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddArtikel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpLinkLieferschein As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcLinkLieferschein As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLinkLieferschein As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bcifreigabeFurAbgleich As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents xtpKopfFree As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucControlsFrei As ObneZo.ucBRIRIVO_ControlsLSCHFrei
    Friend WithEvents bbiHabOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCursorSteuerung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiCursorSteuerung As DevExpress.XtraBars.BarSubItem
    Friend WithEvents xtpEUDR As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucEudrData As CalneRio.ucEUDRGrid
    Friend WithEvents bbiEUDR_Add As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEUDR_Del As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgEUDR As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bciFreigaben As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciAbgeschlossen As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiStapel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEUDR_New As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpZert As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucZert As ObneZo.ucBRIRIVO_ControlsZert
    Friend WithEvents bbiBildAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpUnterschrift As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucUnterschrift As ObneZo.ucBRIRIVO_Signature
    Friend WithEvents bbiDocNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgDokumenten As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    ''' <summary>
    ''' These fields start at False and 0 from the language defaults and keep those values until
    ''' other members of the class assign them.
    ''' </summary>
    Dim bolReadonly As Boolean
    Dim ID_Lieferschein As Integer
    Dim bolChange As Boolean
    Dim bolModal As Boolean
    Dim ID_Lieferschein_Orig As Integer
    ''' <summary>
    ''' Built once per form instance from a fixed list of numbers. ReadOnly stops the reference from
    ''' being replaced, but the Collection's contents can still be changed through Add or Remove.
    ''' </summary>
    Private ReadOnly ColString As Collection = LoadColString(0, "192, 214, 344, 823, 824, 951, 997, 1419, 1668, 1684, 1695, 1699, 1700, 2180, 2249, 2250", "")
    ''' <summary>
    ''' Passes 2 rather than 0 as the first argument, so this is a separate collection from
    ''' ColString even though some numbers, such as 2180, appear in both lists.
    ''' </summary>
    Private ReadOnly ColStringGrid As Collection = LoadColString(2, "340, 431, 432, 447, 451, 455, 459, 463, 467, 471, 475, 479, 483,  491, 495, 499, 503, 507,  515, 519, 521, 542, 563, 566, 567, 568, 569, 570, 571, 572, 573, 574, 575, 576, 723, 724, 725, 726, 727, 728, 729, 868, 949, 1019, 1020, 1112,2215,2217,2198,2199,2201,2205,2220,2221,2142,2218, 2545,2546,2209,2210,2211,487,2547,511,2544,2543,2604,2605, 434,527,532,533,534,535,536,539,912,913,910,911,1556,1557,721,2180", "")

    ''' <summary>
    ''' InitializeComponent must run first. Until it does, every WithEvents control field above is
    ''' Nothing, and any access to one of them would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
