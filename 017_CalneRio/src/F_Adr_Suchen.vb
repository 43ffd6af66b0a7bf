' Declares the controls and state fields of a DevExpress ribbon form and releases its component
' container when the form is disposed. The ribbon with its pages and groups, the bar buttons, the
' checked list box, the grid control with its grid view, the status bar and two SVG image
' collections are held in WithEvents fields, so methods with Handles clauses can bind to their
' events. The plain fields have no initializers, so until assigned they hold defaults: False for
' Booleans, 0 for Integers and Nothing for strings, the DataTable and the Collection.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Adr_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call (disposing is True, not
        ' finalization) and only if it exists; a Nothing container is skipped.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, after the container, so the form's own resources are
        ' released even when there are no components.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Fields declared with Dim at class level are Private, so only code of this class can reach
    ''' them.
    ''' </summary>
    Dim bolReadOnly As Boolean
    Dim intAusWahl As Integer
    Dim IdAdr As Integer
    Dim bolHelp As Boolean

    Dim TypSQL As String

    Dim IdAcl As Integer

    Dim AuswahlOhneButton As Boolean

    ' Farben
    Dim ColorLine As String
    Dim ColorSQL As String ' Color-Attribute oder "Nein"

    Dim strSearchParameter As String
    Private strWhereIds As String  ' Bedingung aus Where-Ids []

    Private strFromSuche As String ' From Zusatz-Tabellen []
    Private strWhereSuche As String ' Bedingung aus Where [] 

    ''' <summary>
    ''' Declared without New, so it stays Nothing until a table is assigned, and any use before that
    ''' must allow for Nothing.
    ''' </summary>
    Dim dtFullText As DataTable
    ''' <summary>
    ''' ReadOnly permits assignment only here or in a constructor, so the reference cannot be
    ''' swapped later, though the collection's contents can still change.
    ''' </summary>
    Private ReadOnly ColString As Collection

End Class
