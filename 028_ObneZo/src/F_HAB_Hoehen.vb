' Declares the controls and internal state of a DevExpress ribbon form built around numeric input
' fields, a grid with a height column, and text fields for volume figures. The constructor runs
' InitializeComponent to create and lay out these controls. Dispose releases the components
' container before the base form cleans up.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports MidetorLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_HAB_Hoehen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses. Each field stays
    ''' Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents ucnLang_B_v As ObraBex.ucNumber
    Friend WithEvents gcPolterTeilA_v As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnSektLange_v As ObraBex.ucNumber
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnLang_A_v As ObraBex.ucNumber
    Friend WithEvents gcEdit As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvEdit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colHEIGHT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents uctAnzahl_v As ObraBex.ucText
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnLang_v As ObraBex.ucNumber
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcKubatur As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcRaumm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnReduktionsfaktor As ObraBex.ucNumber
    Friend WithEvents txtKub As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lcFm1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnHolzL As ObraBex.ucNumber
    Friend WithEvents txtRaum As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ucnDm As ObraBex.ucNumber
    Friend WithEvents lcRm3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnUFakt As ObraBex.ucNumber
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "private Deklarationen"

  Private dtHoehen As DataTable
  Private dtHabHoehen As DataTable

  ' interne Parameter
  Private bolLoad As Boolean
  Private bolReadOnly As Boolean
  ''' <summary>
  ''' These fields are plain String values, not ucNumber controls, despite their prefix.
  ''' </summary>
  Private ucnLaenge As String
  Private ucnMDM As String    ' Durchmesser mittig
  Private ucnMenge As String  ' Mengenfaktor
  Private ucnUFakt1 As String  ' 1. Umrechnungsfaktor
  Private drVarHoehen As DataRow
  private ucnKubatur as String

  Private Mainform As Form
  ''' <summary>
  ''' This is a ReadOnly field initializer, so it runs once per instance before the constructor
  ''' body, and therefore before InitializeComponent.
  ''' </summary>
  Private ReadOnly colString As Collection = C_Loc.LoadColString(0, "499, 573, 576, 1403, 1417, 1762, 2006", "")
    Public Event OnCalculateUfakt As OnCalculateUfaktEventHandler

  ''' <summary>
  ''' Field initializers such as colString have already run here. Controls are only usable after
  ''' InitializeComponent returns.
  ''' </summary>
  Public Sub New()
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from finalization, and managed objects must not
        ' be touched. components is Nothing if no designer component was ever added.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released.
        MyBase.Dispose(disposing)
    End Sub

End Class
