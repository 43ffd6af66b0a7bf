' Declares a DevExpress ribbon form whose fields hold its ribbon buttons, check items, page
' groups, tab pages and custom user controls, plus private state for the record being edited.
' Every control field is WithEvents, so assigning it wires any Handles clauses in the class to
' that control. Construction runs the field initializers first, which load the localized texts,
' and then InitializeComponent. Dispose releases the component container before passing on to the
' base form.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports CalbeTra.C_GenFunc
Imports CalbeTra.C_Structures
Imports MidetorLocCore.C_Loc
Imports LanreTo.C_Config
Imports LanreTo.C_DevExSecurity
Imports LanreTo.C_DevStruct
Imports LanreTo.C_Folder


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_BRIRIVO_TA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are Friend, so other code in the same assembly can reach the controls directly.
    ''' </summary>
    Friend WithEvents bbiAbfrachtungsmeldung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiRepTemplate As DevExpress.XtraBars.BarSubItem
    Friend WithEvents rpgDruck As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    Friend WithEvents bbiNeuAbfOrt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRouteCalculate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBildExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ucLogistikStatus As ucBRIRIVO_GridStatus

    Friend WithEvents ucControlsTA As ucBRIRIVO_ControlsTA
    Friend WithEvents bbiCreateVorlage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSubTransport As DevExpress.XtraBars.BarButtonItem

    Friend WithEvents xtpFreidaten As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucControlsFrei As ucBRIRIVO_ControlsTAFrei
    Friend WithEvents bbiAnlieferbestetigung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCreateLieferschein As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpEUDR As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents bbiEUDR_Add As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEUDR_Del As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgEUDR As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ucEudrData As CalneRio.ucEUDRGrid
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bciFreigaben As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciAbgeschlossen As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiEUDR_New As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpZert As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucZert As ucBRIRIVO_ControlsZert
    Friend WithEvents xtpUnterschrift As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucUnterschrift As ucBRIRIVO_Signature
    Friend WithEvents bbiDocNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgDokumenten As DevExpress.XtraBars.Ribbon.RibbonPageGroup

#Region "Deklaration"
    ''' <summary>
    ''' Until they are set, the Integer fields are 0, the Booleans False and the String Nothing. The
    ''' explicit False on bolModal and isSubTransAuft only restates that default.
    ''' </summary>
    Private bolReadonly As Boolean
    Private IdTranspAuftrag As Integer
    Private bolChange As Boolean
    Private bolModal As Boolean = False
    Private bolSaveOK As Boolean
    Private isSubTransAuft As Boolean = False
    Private IdTranspSub As Integer
    Private IdOldTransporter As String

    'Determine if the Transportauftrag has been copied to a new Copy 
    Private isNewCopy As Boolean

    ''' <summary>
    ''' This is loaded once per form instance, before the constructor body runs, and cannot be
    ''' replaced afterwards. The ID list is split over two literals joined with &amp;. The trailing
    ''' comma after 1700 keeps 1700 and 2142 from merging into one number.
    ''' </summary>
    Private ReadOnly ColString As Microsoft.VisualBasic.Collection = C_Loc.LoadColString(1, "192, 344, 487, 495, 511, 601, 823, 824, 951, 1419, 1668, 1684, 1695, 1699, 1700," &
                                                                                          "2142, 2179, 2191, 2194, 2195, 2198, 2200, 2201, 2202, 2203, 2204, 2208, 2209, 2211, 2214, 2228, 2229, 2230, 2231, 2232, 2233, 2234, 2235, 2247, 2249, 2250", "")

#End Region

    ''' <summary>
    ''' The constructor does nothing beyond InitializeComponent, so any setup that relies on the
    ''' controls must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, so the container is released then
        ' and skipped during finalization. The Nothing check covers a form whose container was
        ' never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, so the ribbon form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

#Region "events"

#End Region

End Class
