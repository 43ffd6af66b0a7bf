' Designer half of a DevExpress ribbon form, declaring its grids, picture editor, ribbon buttons,
' tab pages and custom user controls as WithEvents fields. When an instance is constructed, it
' first fills two string collections and captures the current default skin. Only then does the
' constructor call InitializeComponent to build the controls. Dispose releases the designer's
' component container before handing off to the base form.
Imports System.Windows.Forms
Imports DevExpress.XtraBars.Docking2010.Customization
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraTreeList
Imports CalbeTra
Imports CalneRio
Imports JaldeRio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BRIRIVO_Annahmeschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is only created when the designer adds components, so the Nothing check
        ' avoids a NullReferenceException on forms without any. Disposing is skipped on
        ' finalizer-driven calls.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not disposing is True, so the base RibbonForm always gets to release its
        ' own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses rather than
    ''' explicit AddHandler calls.
    ''' </summary>
    Friend WithEvents gcBilder As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvBilder As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents peBilder As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents bbiBildDel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBildExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucLogistikStatus As ucBRIRIVO_GridStatus
    Friend WithEvents bciStorniert As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ucControlsAN As ucBRIRIVO_ControlsAN
    Friend WithEvents ucControlsDetail As ucBRIRIVO_ControlsANDetail
    Friend WithEvents bbiCreateVorlage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddArtikel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpEUDR As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents rpgEUDR As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiEUDR_Add As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEUDR_Del As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucEudrData As CalneRio.ucEUDRGrid
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiEUDR_New As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpZert As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucZert As ucBRIRIVO_ControlsZert
    Friend WithEvents bbiDocNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgDokumenten As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    ''' <summary>
    ''' Read once per form instance from the default look and feel, so a skin switched later is not
    ''' reflected in this field.
    ''' </summary>
    Private ReadOnly currentSkin As DevExpress.Skins.Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)

    Private bolReadonly As Boolean
    Private IdAnnahmeSchein As Integer
    Private bolChange As Boolean

    Private bolModal As Boolean = False
    Private ReadOnly bolLoad As Object

    ''' <summary>
    ''' Both collections are loaded from C_Loc by LoadColString once per instance. Each call passes
    ''' a selector of 0 or 2 and a comma-separated list of numeric keys.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "192, 344, 823, 824, 951, 997, 1419, 1668, 1684, 1695, 1699, 1700, 2249, 2250, 2705", "")
    Private ReadOnly ColStringGrid As Collection = MidetorLocCore.C_Loc.LoadColString(2, "340, 431, 432, 447, 451, 455, 459, 463, 467, 471, 475, 479, 483, 487, 491, 495, 499, 503, 507, 511, 515, 519, 521, 542, 563, 566, 567, 568, 569, 570, 571, 572, 573, 574, 575, 576, 723, 724, 725, 726, 727, 728, 729, 868, 949, 1019, 1020, 1112", "")

    ''' <summary>
    ''' Field initializers run before this body, so the skin and both collections are ready when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
