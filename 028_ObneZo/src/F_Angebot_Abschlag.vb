' Declares the designer half of a ribbon form that shows a grid with four columns, two number
' inputs with labels, and ribbon buttons grouped into page groups, plus a status bar. The
' constructor builds every control through InitializeComponent, and Dispose releases the
' designer's component container before the base form cleans up. The private fields hold values
' from the calling window and editing flags, as state for the form's other partial code.
Imports DevExpress.XtraBars.Docking2010.Views
Imports ObraBex
Imports CalbeTra
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Angebot_Abschlag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When Dispose runs from a finalizer, disposing is False and managed objects must not be
        ' touched; components is Nothing when the designer created no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call sits outside the If, so the form's own resources are released on every
        ' path.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These WithEvents fields stay Nothing until InitializeComponent assigns them, and Handles
    ''' clauses in other partial code bind to them.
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
    Friend WithEvents grcoMain As DevExpress.XtraEditors.GroupControl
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

    'Daten vom aufrufenden Fenster oder Form 
    Dim IdAngebotHolzAbschlagKopf As Integer
    Private IdAngebotKopf As Integer
    Private IdAngebotHolz As Integer
    Private bolReadOnly As Boolean
    Private _bolChange As Boolean
    ''' <summary>
    ''' colErr is a Visual Basic Collection created with the form, so it is never Nothing at first.
    ''' </summary>
    Private colErr As New Collection
    ''' <summary>
    ''' bolSave starts False for each new form instance.
    ''' </summary>
    Private bolSave As Boolean = False
    Private strID_T_MWST As String
    Private strRelation As String

    Private decMenge As Decimal
    Private decPreis As Decimal

    ''' <summary>
    ''' InitializeComponent must run first, so every control field exists before any other code uses
    ''' it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
