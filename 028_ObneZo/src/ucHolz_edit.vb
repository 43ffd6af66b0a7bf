' Holds the designer-generated part of a wizard page: a grid with its view inside a group frame, a
' ribbon whose pages carry edit, save, cancel, close, special-action and export buttons with small
' and large SVG image sets, and private page state flags and counters. Dispose releases the
' container of non-visual components, then lets the base page dispose itself.
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports MidetorAI
Imports MidetorAI.LlmContextDefinition
Imports CalbeTra.ErrorRoutinen
Imports CalbeTra.Utilities

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHolz_edit
    Inherits ObneZo.BaseWizzardPage

    ''' <summary>
    ''' Container for the non-visual components the designer creates; Dispose releases them all
    ''' together through this one reference.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so methods with Handles clauses on these controls are detached from an
    ''' old instance and attached to a new one whenever a field is reassigned.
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
    Friend WithEvents bbiWeiter As BarButtonItem
    Friend WithEvents bbiVertrag As BarButtonItem
    Friend WithEvents rpgSpecialAktionen As RibbonPageGroup
    Friend WithEvents bbiPreiseLoschen As BarButtonItem
    Friend WithEvents bbiSerienAnderung As BarButtonItem
    Friend WithEvents bbiAbschlag As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As SvgImageCollection
    Friend WithEvents svgImageLarge As SvgImageCollection
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As BarButtonItem
    Friend WithEvents bbiExportToPDF As BarButtonItem
    Friend WithEvents bbiExportToXLS As BarButtonItem
    Friend WithEvents bbiExportToText As BarButtonItem
    Friend WithEvents bbiExportToXLSX As BarButtonItem
    Friend WithEvents bbiExportToRTF As BarButtonItem
    Friend WithEvents bbiExportToMHT As BarButtonItem

    Private bolGoNextStepWizard As Boolean
    Private bolChange As Boolean
    Private bolWeiter As Boolean
    Private bolNew As Boolean
    Private bolReadOnly As Boolean
    Private bolGrouping As Boolean
    Private bolZUABSCHLAGE As Boolean
    Private NumberOfGroups As Integer
    Private IdRechKopf As Integer


    ''' <summary>
    ''' ReadOnly, so it can only be set in its declaration or a constructor, and it stays False
    ''' unless a constructor assigns it.
    ''' </summary>
    Private ReadOnly isWizard As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no container was created, so the check prevents a null
        ' call; when disposing is False the call comes from finalization and managed objects are
        ' left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases so the base page always gets to release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
