' Partial class of a DevExpress ribbon form that declares the form's ribbon buttons, lookup filter
' editors (beiFilteriFrachter, beiFilterHolzart, beiFilterTransportMittel), grid views and SVG
' image collections, together with its state fields. The constructor calls InitializeComponent,
' and Dispose releases the designer's components container before the base form is disposed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any Handles clauses on them are attached automatically
    ''' as soon as each field is assigned.
    ''' </summary>
    Friend WithEvents bbiHarmStandart As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDisponiert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bbiBmKopy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCheckAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCheckNone As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiAktualisieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemSearchControl1 As DevExpress.XtraEditors.Repository.RepositoryItemSearchControl
    Friend WithEvents RepositoryItemSearchControl2 As DevExpress.XtraEditors.Repository.RepositoryItemSearchControl
    Friend WithEvents RepositoryItemPopupContainerEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents beiFilteriFrachter As DevExpress.XtraBars.BarEditItem
    ''' <summary>
    ''' Each search lookup editor is paired with its own GridView, which provides the popup's column
    ''' layout.
    ''' </summary>
    Friend WithEvents riFilteriFrachter As DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit
    Friend WithEvents RepositoryItemSearchLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents beiFilterHolzart As DevExpress.XtraBars.BarEditItem
    Friend WithEvents riFilterHolzart As DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rpgFilter As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemSearchLookUpEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit
    Friend WithEvents RepositoryItemSearchLookUpEdit2View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents beiFilterTransportMittel As DevExpress.XtraBars.BarEditItem
    Friend WithEvents riFilterTransportMittel As DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView

    Private bolRun As Boolean
    ''' <summary>
    ''' bolLoad starts as True, while bolRun and bolReadOnly start as False by default.
    ''' </summary>
    Private bolLoad As Boolean = True
    Private bolReadOnly As Boolean

    Private dMsgList As New Dictionary(Of String, String)
    Private dsSource As New DataSet
    Private dsGridDataSource As New DataSet
    ''' <summary>
    ''' Each Integer key maps to an array of Decimal values rather than to a single value.
    ''' </summary>
    Private dTransport As New Dictionary(Of Integer, Decimal())

    ''' <summary>
    ''' The fold flag starts as False, and lastSplitterPos and currentRowIndex start at 0 until they
    ''' are assigned.
    ''' </summary>
    Private sccSubDataIsFolded As Boolean = False
    Private lastSplitterPos As Integer
    Private currentRowIndex As Integer
    Private ColString As Collection

    ''' <summary>
    ''' InitializeComponent runs first, so the designer fields are assigned before any other code of
    ''' the form uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' This runs only on explicit disposal, and only when a components container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every call, whether or not components existed.
        MyBase.Dispose(disposing)
    End Sub
End Class
