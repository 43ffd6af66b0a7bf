' A DevExpress ribbon form whose controls are declared here as WithEvents fields, which the
' designer-generated InitializeComponent creates and wires when the constructor runs. A read-only
' collection of localized strings is loaded once per instance from MidetorLocCore.C_Loc. The
' form's lifetime is bracketed by two LanviVo.C_Position calls: LoadFormDX when it is first shown
' and SaveFormDX when it closes.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Rech_Waren_Forderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is only disposed on an explicit Dispose call, not during finalization, and
        ' it can be Nothing when the designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the ribbon form still releases its own resources
        ' even when there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiAktualisieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents badc As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlAK As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn3 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn4 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn5 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn6 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn7 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents gcFilter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucdBis As ObraBex.ucDate
    Friend WithEvents ucdVon As ObraBex.ucDate
    Friend WithEvents btsi As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents uctFilter As ObraBex.ucText
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Module Member Var"

    Private IdRechKopf As Integer
    Private alRun As ArrayList

    ''' <summary>
    ''' This field initializer runs before the constructor body, so the strings are already loaded
    ''' before InitializeComponent builds the controls.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "315, 344, 610, 786, 724, 725, 1651, 1679, 1761, 2901, 2902", "")

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any code touches the WithEvents controls, because until
    ''' then they are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub F_Rech_Waren_Forderung_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub

    Private Sub F_Rech_Waren_Forderung_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' This runs on Shown rather than Load, so it acts on the form after the designer layout is
        ' complete and the window is visible.
        LanviVo.C_Position.LoadFormDX(Me)
    End Sub

End Class
