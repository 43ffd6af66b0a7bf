' Declares the control fields of a DevExpress ribbon form. The form pairs a grid, gcKatJournal
' with its view gvKatJournal, with an editing group of checkbox, number and text controls, and
' ribbon buttons for record actions, printing, export and closing. The constructor runs
' InitializeComponent first, and Dispose releases the components container before the base form
' disposes itself.
Imports CalbeTra.C_Para_Glob
Imports JalviVia.rowDatEx
Imports ObraBex.ControlClassExt
Imports CalbeTra
Imports JalviVia.C_GridView_Format
Imports JalviVia.dtoDatEx
Imports JalviVia.dtoItm
Imports DevExpress.XtraGrid.Views.Grid


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_KAT_JOURNAL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The ribbon's main and export pages and their page groups hold the bar buttons declared
    ''' below, and the status bar belongs to the same ribbon form.
    ''' </summary>
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbKatJournal As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' There is one button per export format: HTML, XLSX, PDF, text, XLS, RTF and MHT.
    ''' </summary>
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiexportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcKJournal As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' These ObraBex editor controls make up the edit group, one control per field they are named
    ''' after.
    ''' </summary>
    Friend WithEvents uccIstTelefon As ObraBex.ucCheckbox
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    Friend WithEvents gcKatJournal As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvKatJournal As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' The two SVG collections hold small and large images that ribbon items can use at those two
    ''' sizes.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bolReadOnly As Boolean

    Private gvMenu As JalviVia.C_GridView_Menu

    ''' <summary>
    ''' The fields have no initializers, so each control field stays Nothing until it is assigned,
    ''' and any code added here should therefore come after InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Nothing check covers a container that was never created. Components are released
        ' only when disposing is True, while MyBase.Dispose runs in either case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
