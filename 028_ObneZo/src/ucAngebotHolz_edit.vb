' Designer half of a wizard page user control that lays out a DevExpress grid, a group frame and a
' ribbon with edit, save, cancel, close, special-action and export buttons. Dispose releases the
' designer's component container before handing cleanup to the base page, and the private fields
' keep per-instance state next to the designer-created controls.
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Skins
Imports ObneZo.ucBaseTopPanel
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports ObneZo.ucAngebotHolz_edit
Imports DevExpress.XtraBars


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucAngebotHolz_edit
    Inherits BaseWizzardPage

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call and only if a container exists;
        ' on the finalizer path disposing is False and managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so BaseWizzardPage still cleans up when there is no
        ' container.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on these controls be wired automatically
    ''' whenever a field is assigned.
    ''' </summary>
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rcHolz As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcFrame As DevExpress.XtraEditors.GroupControl
    Friend WithEvents bbiWeiter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVertrag As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPreiseLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbschlag As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSerienAnderung As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Separate small and large SVG glyph collections that ribbon items can take their icons from.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem

    Private bolChange As Boolean
    Private bolWeiter As Boolean
    Private bolNew As Boolean
    Private bolReadOnly As Boolean
    Private bolGrouping As Boolean
    Private NumberOfGroups As Integer

    Private IdAngebotKopf As Integer

    ''' <summary>
    ''' ReadOnly, so it can be set only in its declaration or a constructor and then stays fixed for
    ''' the page's lifetime; left unset it is False.
    ''' </summary>
    Private ReadOnly isWizard As Boolean
End Class
