' Declares the layout of a DevExpress ribbon form for searching a goods catalogue. It has a ribbon
' with page groups and buttons for exporting to several formats, print preview, full-text search,
' new and edit entries, clearing the grid filter and closing, plus a status bar. Below the ribbon
' are a checked list box of groups and a grid with its view, and the form also holds an MVVM
' context and small and large SVG image collections. Dispose releases the designer container
' before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_WarenKatalog_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, when disposing is True. When
        ' disposing is False, the container is skipped. It can also be Nothing, so the check
        ' prevents a null dereference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in every case, and only after the container, so the components
        ' it owns are freed first.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents mvvmContext As DevExpress.Utils.MVVM.MVVMContext
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiGridFilterClear As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' A view model and a form parameter object are held here as the form's private state.
    ''' </summary>
    Private viewModel As WarenKatalog_SuchenViewModel
    Private frmParameters As FormParameterWarenSuchen

End Class
