' Designer half of a DevExpress ribbon form that declares the ribbon with its action buttons, a
' preset group holding three help controls, a grid with two editor items, and two SVG image
' collections. The constructor fills a localized string collection before InitializeComponent
' builds the controls. Dispose releases the designer's component container before the base form.
#Region "Option/Imports"
Option Explicit On
Option Infer On
Option Compare Binary
Option Strict On

#End Region

#Region "Imports"

Imports WfpLoc = WfpLocCore.C_Loc.C_Locale
Imports WFPcom = CalbeTra.C_Comm
Imports WfpDB = CalneRio.C_DBConnection

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Import_Tbl_JALVEVIA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcVoreinstellung As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchHabart As ObraBex.ucHelp
    Friend WithEvents uchMe As ObraBex.ucHelp
    Friend WithEvents uchErfassungsart As ObraBex.ucHelp
    ''' <summary>
    ''' gcME shows its data through gvME, and the calc and text repository items are editors its
    ''' columns can use.
    ''' </summary>
    Friend WithEvents gcME As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvME As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents sbDelGKL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddGKL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcform As DevExpress.XtraEditors.GroupControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Variablendefinition"

    Private bolLoad As Boolean
    Private ReadOnly ColString As Collection

#End Region

#Region "Sub New() ..."

    Public Sub New()

        ' ColString is assigned before InitializeComponent, so it already exists while the
        ' controls are built, and because it is ReadOnly this constructor is the only place it can
        ' be set.
        ColString = WfpLocCore.C_Loc.LoadColString(0, "723,483", "")

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

#End Region

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components may be Nothing, so it is disposed only when present, while base disposal runs
        ' in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
