' Declares the designer-managed parts of a ribbon-based form and its disposal: a ribbon with a
' menu page, configuration and close groups, a status bar, and several grid-and-view pairs, each
' with an add and a delete button. The constructor builds these controls through
' InitializeComponent. A few plain fields hold form state and a collection that is loaded once
' when the instance is created. Dispose releases the components container before handing off to
' the base form.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports LanreTo.C_Glob
Imports JaldeRio.CGC
Imports MidetorLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Imp_Zuord_JALVEVIA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgKonfiguration As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Each grid below has its GridView and an add/delete SimpleButton pair sharing one suffix
    ''' (STKL, GKL, HA, ME, HSsage, HSind), while SimpleButton1, SimpleButton2, GridControl1 and
    ''' GridView1 share none.
    ''' </summary>
    Friend WithEvents sbDelSTKL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddSTKL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcSTKL As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvSTKL As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents sbDelGKL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddGKL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcGKL As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvGKL As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents sbDelHA As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddHA As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcHA As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHA As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents sbDelME As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddME As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcME As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvME As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcform As DevExpress.XtraEditors.GroupControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents sbDelHSsage As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddHSsage As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcHSsage As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHSsage As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents sbDelHSind As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddHSind As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcHSind As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHSind As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Defaults to False for every new form instance.
    ''' </summary>
    Dim bolLoad As Boolean

    ''' <summary>
    ''' Filled during field initialization, before the constructor body calls InitializeComponent,
    ''' by passing C_Loc.LoadColString a zero and a comma-separated list of nine ids. ReadOnly fixes
    ''' the reference for the form's lifetime.
    ''' </summary>
    ReadOnly ColString As Collection = C_Loc.LoadColString(0, "491, 487, 495, 499, 723, 1504, 1505, 1506, 1582", "")

#Region " Private-Variable "

    Private KuUID As String

#End Region

    ''' <summary>
    ''' Creates every declared control, so none of them exists before this call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing check limits this to explicit Dispose calls rather than finalization, and
        ' the Nothing check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base RibbonForm releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
