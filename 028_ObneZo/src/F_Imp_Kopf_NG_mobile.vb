' Designer-side half of a DevExpress ribbon form: it declares the ribbon, status bar, add and
' delete buttons, a three-column grid, help and text editors inside a group control, and SVG image
' collections. It also holds a fixed relation name, a load flag and the active skin, and disposes
' the designer container.
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Imp_Kopf_NG_mobile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgKonfiguration As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents sbDel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents uchHabArt As ObraBex.ucHelp
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents uchPreisEinh As ObraBex.ucHelp
    Friend WithEvents uctHabartSt As ObraBex.ucText
    Friend WithEvents gcform As DevExpress.XtraEditors.GroupControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Initialised before the constructor body runs and cannot be reassigned afterwards.
    ''' </summary>
    Private ReadOnly strRelation As String = "IMP_KOPF_IMPORTNGDATEI"

    ''' <summary>
    ''' Starts as False until some code assigns it.
    ''' </summary>
    Private bolLoad As Boolean

    ''' <summary>
    ''' Read once per instance, at creation, from the application-wide default look-and-feel.
    ''' </summary>
    Private ReadOnly currentSkin As DevExpress.Skins.Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)

    ''' <summary>
    ''' InitializeComponent creates and lays out all declared controls, so it must run before any of
    ''' them is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipped when called from finalisation (disposing False) or when no container was
        ' created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs so the base form releases its own handle and controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
