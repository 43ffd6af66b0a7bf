' Declares the designer-generated half of a DevExpress ribbon form for searching addresses. It
' holds the ribbon with its export, view, action and close groups, a checked list of categories,
' an address grid, an MVVM context and two SVG image collections. It also keeps private state for
' the view model, form parameters, a wizard flag, an option flag and a search filter string.
' Dispose releases the components container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Adresse_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Stays Nothing unless the designer created non-control components, which is why Dispose
    ''' checks it before use.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means assigning a new object to any of these fields moves every Handles-bound
    ''' handler from the old object to the new one.
    ''' </summary>
    Friend WithEvents rcAdrSuche As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbAdrSuche As DevExpress.XtraBars.Ribbon.RibbonStatusBar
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
    Friend WithEvents gcKategorien As DevExpress.XtraEditors.GroupControl
    Friend WithEvents clbcKategorie As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents gcAdresse As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAdresse As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rpgView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiFullTextSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bbiAbbrechenWizz As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAktualisieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bsiStatusText As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bbiAuswahlOhne As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The DevExpress MVVM context binds this form to a view model.
    ''' </summary>
    Friend WithEvents mvvmContext As DevExpress.Utils.MVVM.MVVMContext
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiGridFilterClear As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Fields declared with Dim inside a class are Private and start as Nothing or False until
    ''' something assigns them.
    ''' </summary>
    Dim viewModel As Adresse_SuchenViewModel
    Dim frmParameters As FormParameterAdresseSuchen
    Dim IsWizzard As Boolean
    ' Option AuswahlOhneButton soll aktivierbar sein
    Dim AuswahlOhneButton As Boolean
    ''' <summary>
    ''' Holds no filter text until it is assigned.
    ''' </summary>
    Private SearchFilterParameter As String
    ' Collection zur Speicherung der gechecekten Kategorieen

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call and not during finalization,
        ' and only when it exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the ribbon form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
