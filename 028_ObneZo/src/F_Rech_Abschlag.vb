' Designer-side partial part of a DevExpress ribbon form that holds the form's controls and its
' private state. The controls are a ribbon with action buttons, a grid with four columns, two
' number inputs with their labels, and SVG image collections. The state is three integer ids,
' read-only, change and save flags, and a decimal quantity and price. The constructor runs
' InitializeComponent, and Dispose releases the components container before handing off to the
' base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Rech_Abschlag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets Handles clauses in other parts of this partial class bind
    ''' to them, and assigning a new instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents rcBelege As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents ucnPreis As ObraBex.ucNumber
    Friend WithEvents ucnMenge As ObraBex.ucNumber
    Friend WithEvents lcEuro As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcEinheit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcMenge As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcPreis As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colABSCHLAG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colText As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBetrag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private IdRechHolzAbschlagKopf As Integer
    Private IdRechKopf As Integer
    Private IdRechHolz As Integer
    Private bolReadOnly As Boolean
    Private _bolChange As Boolean
    Private bolSave As Boolean

    Private decMenge As Decimal
    Private decPreis As Decimal

    ''' <summary>
    ''' Until InitializeComponent assigns them, the WithEvents control fields are still Nothing, so
    ''' nothing should touch them before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container can be Nothing, so the guard avoids a NullReferenceException, and it is
        ' only disposed when called with disposing True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
