' Declares the designer-side part of a DevExpress ribbon form: a ribbon with pages, groups and bar
' buttons, a status bar, a grid control with a grid view, two SVG image collections and some
' private state fields. Dispose releases the designer's component container before handing off to
' the base form. Private fields stay reachable from every other Partial part of this class.
Imports DevExpress
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils

Imports DevExpress.XtraBars

Imports CalbeTra.ModuleGlobalsEnums
Imports CalbeTra.ModuleGeneralCommand
Imports CalbeTra.ModuleGeneralDatabase

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Vertrag_Auswahl
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is False on the finalizer path, so the container is released only on an
        ' explicit Dispose; components stays Nothing when the designer created no non-visual
        ' components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always frees its own handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in this class attach to these controls; assigning
    ''' a new object to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents rcVertragAuswahl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiAbbrechenWizz As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiWeiter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKeine As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiListViewSpalten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAktualisieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiGridFilterClear As DevExpress.XtraBars.BarButtonItem

#Region "Declarations"

    Private IdVertragKopf As Integer
    Private ID_Model As Integer

    ''' <summary>
    ''' Starts as False, the Boolean default.
    ''' </summary>
    Private bolRun As Boolean

    ''' <summary>
    ''' String fields hold Nothing until some code assigns them.
    ''' </summary>
    Private strMainFrom As String
    Private strMainWhere As String
    Private strTypKat As String

#End Region

End Class
