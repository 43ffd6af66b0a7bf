' Declares the designer-side half of a wizard page that edits a header record: its ribbon items,
' help and input controls, tabs, grids and image collections, plus the plain state fields the page
' keeps. The only method here, Dispose, releases the designer's component container before handing
' cleanup to the base wizard page. Every state field is declared without an initializer, so each
' starts at its type's default value until other code assigns it.
Imports CommGL.Funktions

Imports DevExpress.XtraBars.Ribbon

Imports WfpGF

Imports ObneZo.CKomC.Status

Imports LanreTo.WfpNGcomFu


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucKopf_edit
    Inherits ObneZo.BaseWizzardPage

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The disposing flag is True only on an explicit Dispose call, so managed components are
        ' freed then and not from a finalizer; components stays Nothing when the designer created
        ' nothing that needs the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base page is disposed after the container, so its own cleanup runs last.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; replacing one of these fields moves
    ''' its handlers to the new instance.
    ''' </summary>
    Friend WithEvents btsiSkontoWaren As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents rpgSkonto As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents uchZahlart As ObraBex.ucHelp
    Friend WithEvents uccFreiCheck3 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiCheck2 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiCheck1 As ObraBex.ucCheckbox
    Friend WithEvents lcVerwendungszweck As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uctVerwendungszweck As ObraBex.ucText
    Friend WithEvents ucrBemerkungStorno As ObraBex.ucRTF
    Friend WithEvents gcSecondary As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' The tab control holds a notes page and a documents page; the documents page splits a grid
    ''' from a picture preview.
    ''' </summary>
    Friend WithEvents xtcKopf As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpBemerkung As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xtpKopfDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents sccKopfDoc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcKopfDoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvKopfDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents peKopfDoc As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents bbiDocNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgDokumenten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents uchWahrung As ObraBex.ucHelp
    Friend WithEvents ucnNettoTageLong As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnKurs As ObraBex.ucNumber
    Friend WithEvents btsiZahlugszielDatum As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents rpgZahlungsziel As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents uchLanguage As ObraBex.ucHelp
    Friend WithEvents bbiZahlungsbedingungenLeeren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uchFiskalvertretung As ObraBex.ucHelp
    Friend WithEvents uchRelTable5 As ObraBex.ucHelp
    Friend WithEvents uchRelTable4 As ObraBex.ucHelp
    Friend WithEvents uccFreiCheck5 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiCheck4 As ObraBex.ucCheckbox
    Friend WithEvents ucnFreiNum5 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum4 As ObraBex.ucNumber
    Friend WithEvents uctFreiText5 As ObraBex.ucText
    Friend WithEvents uctFreiText4 As ObraBex.ucText
    Friend WithEvents ucdFreiDatum5 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum4 As ObraBex.ucDate

    ''' <summary>
    ''' Integer key field that stays 0 until assigned.
    ''' </summary>
    Dim ID_RechKopf As Integer

    ''' <summary>
    ''' These Boolean flags all start as False.
    ''' </summary>
    Dim bolReadOnly As Boolean
    Dim bolChange As Boolean
    Dim bolNew As Boolean
    Dim bolWeiter As Boolean
    Dim bolLoad As Boolean
    Dim bolStorno As Boolean
    Dim IST_ABSCHLAGSZAHLUNG As Boolean
    Dim IstNetto As Boolean
    Private ReadOnly ColString As Collection
    ''' <summary>
    ''' Nullable date, so Nothing means no date is set rather than a default date.
    ''' </summary>
    Dim DatumStorno As Nullable(Of Date)
    Private bolGesperrt As Boolean
    ''' <summary>
    ''' A ReadOnly field can be set only in its declaration or a constructor, so this value stays
    ''' fixed for the page instance.
    ''' </summary>
    Private ReadOnly isWizard As Boolean

End Class
