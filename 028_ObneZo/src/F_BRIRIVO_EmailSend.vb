' Declares a ribbon form's designer controls (action and close groups, a data grid, a progress
' bar, image collections) and its working state: a data table, a background worker, a closed flag
' and localized strings loaded once per instance. The constructor only builds the controls.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports CalbeTra.F_ControlComm
Imports MidetorNGenComm.C_NG_ControlComm

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BRIRIVO_EmailSend
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rc As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents pcStatus As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents bbiOffnen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSend As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private dtEmail As DataTable = Nothing
    ''' <summary>
    ''' Progress reporting and cancellation are switched on here, so ReportProgress and CancelAsync
    ''' can be called on this worker without an InvalidOperationException.
    ''' </summary>
    Private bgwEmail As New BackgroundWorker With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True}
    Dim bolClosed As Boolean = False
    ''' <summary>
    ''' Field initializers run before the constructor body, so these strings are loaded before
    ''' InitializeComponent.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "951,2178,2179,2269,2453,2454,2241,3160,204,2699", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose, and only if the designer
        ' created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
