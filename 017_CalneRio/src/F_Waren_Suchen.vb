' Declares the designer half of a DevExpress ribbon form: a ribbon with pages and groups of bar
' buttons for print preview, several export formats, selection, full-text search, new, edit and
' close, plus a status bar, a checked list box inside a group control, and a grid control with its
' grid view. The constructor builds these controls through InitializeComponent, and Dispose
' releases the designer's component container before the base form tears itself down.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports JalviVia
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Dialogs.Core
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Controls
Imports DevExpress.XtraPrinting


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Waren_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles clauses receive these controls' events, and
    ''' Friend makes each control reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents rcWarenSuche As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbWarenSuche As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiexportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcWarenGr As DevExpress.XtraEditors.GroupControl
    Friend WithEvents clbcWarenGr As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents gcWaren As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvWaren As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rpgErweiterteVerzFunktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiFullTextSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcAll As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Dim at class level makes these fields Private, and they start at their defaults: False for
    ''' the Booleans, 0 for the Integer and Nothing for the Strings and the DataTable.
    ''' </summary>
    Dim bolReadOnly As Boolean
    Dim bAusWahl As Boolean
    Dim IdWarenKatalog As String
    Dim IdRechKopf As Integer
    Dim strIdAclWhere As String
    Dim strWhereFullTextSearch As String
    Dim dtFullTextSearch As DataTable

    ''' <summary>
    ''' The control fields stay Nothing until they are assigned, so InitializeComponent runs before
    ''' anything else here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not from the finalizer, and
        ' the Nothing check covers a form whose designer created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, so the form's own resources are freed even when components is
        ' Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
