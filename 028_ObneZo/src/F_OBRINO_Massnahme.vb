' Declares the designer-side half of a DevExpress ribbon form. It holds the tab page, ribbon
' button, split container, scrollable panel, image collection and project user-control fields the
' form lays out, plus private fields for record ids and state flags. Each control field is Friend
' WithEvents, so methods of the class can bind to its events through Handles clauses, and other
' code in the assembly can reach it. The ids and flags keep their default values until code of the
' class assigns them.
Imports System.Collections.ObjectModel
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraPrinting
Imports CalbeTra
Imports s = LanreTo.D_Common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_OBRINO_Massnahme
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend gives access across the whole assembly. WithEvents makes Handles-bound handlers
    ''' follow the field automatically whenever a different control instance is assigned to it.
    ''' </summary>
    Friend WithEvents xtpMainVollzug As Global.DevExpress.XtraTab.XtraTabPage
    Friend WithEvents uchAdrWB As ObraBex.ucHelp
    Friend WithEvents uccBeteiligung As ObraBex.ucCheckbox
    Friend WithEvents bbiMapImageSave As Global.DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiMapImage As Global.DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpPlan As Global.DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpDokumente As Global.DevExpress.XtraTab.XtraTabPage
    Friend WithEvents bbiReportPreview As Global.DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFreiText As Global.DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgDokumenten As Global.DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiDocNeu As Global.DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocOpen As Global.DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocLoschen As Global.DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeu As Global.DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As Global.DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' These grids, and the area, document and contract panels below, are the project's own
    ''' ucOBRINO user controls rather than DevExpress types, so their behavior is defined with those
    ''' controls.
    ''' </summary>
    Friend WithEvents ucGridVerfahren As ucOBRINO_GridVerfahren
    Friend WithEvents ucGridWerkzeug As ucOBRINO_GridWerkzeug
    Friend WithEvents ucGridSchutzobjekt As ucOBRINO_GridSchutzobjekt
    Friend WithEvents ucGridGefahrdung As ucOBRINO_GridGefahrdung
    Friend WithEvents ucFlache As ucOBRINO_Flache
    Friend WithEvents gcSpitter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents SplitContainerControl3 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents SplitContainerControl4 As DevExpress.XtraEditors.SplitContainerControl
    ''' <summary>
    ''' The unqualified BarButtonItem resolves through the Imports of DevExpress.XtraBars, so it is
    ''' the same type as the fully qualified button fields above.
    ''' </summary>
    Friend WithEvents bbiNeuVollzug As BarButtonItem
    Friend WithEvents ucDokumente As ucOBRINO_Dokumente
    Friend WithEvents bbiAddSymbol As BarButtonItem
    Friend WithEvents bbiAddPicture As BarButtonItem
    Friend WithEvents bbiAddText As BarButtonItem
    Friend WithEvents bbiDruckQuasator As BarButtonItem
    Friend WithEvents xsc As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents gcMainKopf As DevExpress.XtraEditors.GroupControl
    Friend WithEvents bbiGeoBeschreibung As BarButtonItem
    Friend WithEvents bbiGeoFromQuasator As BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents SplitContainerControl5 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents ucGridZugeordVertrag As ucOBRINO_GridZugeordVertrag

    ' Declarations
    Private IdOBRINO_Kopf As Integer

    ''' <summary>
    ''' Integer fields start at 0 until they are assigned, so any read before assignment sees 0.
    ''' </summary>
    Private Id_Plan As Integer
    Private Id_MassnahmeTyp As Integer

    ''' <summary>
    ''' These flags start as False until they are set.
    ''' </summary>
    Private bolChange As Boolean
    ''' <summary>
    ''' bolModal and bolReadOnly are plain Private Booleans like bolChange, visible only within this
    ''' class across all of its partial files.
    ''' </summary>
    Private bolModal As Boolean
    Private bolReadOnly As Boolean

End Class
