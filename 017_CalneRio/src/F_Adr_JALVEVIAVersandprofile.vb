' Declares a DevExpress ribbon form with edit, save, cancel, close and shipping-model commands,
' and two grid controls, each displayed through its own GridView. It also holds the form's edit
' state. The constructor runs InitializeComponent, and Dispose releases the component container
' before handing off to the base form.
Option Explicit On
Option Infer Off

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Adr_JALVEVIAVersandprofile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets other parts of this partial class attach handlers to these controls through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents rcAdr As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcStatusMedia As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStatusMedia As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcAdrField As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAdrField As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModel_Versand As DevExpress.XtraBars.BarSubItem
    Friend WithEvents rpgVersandModel As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Declarations"

    ''' <summary>
    ''' The form starts editable, with address id 0 and no pending changes.
    ''' </summary>
    Dim bolReadOnly As Boolean = False
    Dim IdAdr As Integer = 0
    Private bolChange As Boolean = False
    Private relationName As String = "ADR_FHPVERSAND_"

    ''' <summary>
    ''' Declared without New, so colString stays Nothing until it is assigned.
    ''' </summary>
    Private colString As Collection

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing when no container was created, and this check skips disposing
        ' it in that case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs whether disposing is True or False, so the base form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
