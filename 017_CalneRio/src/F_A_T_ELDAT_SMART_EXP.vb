' Declares the ribbon form's designer-managed controls (a ribbon with action, export and close
' groups, a status bar, a data grid with its view, and small and large SVG image collections)
' together with private state fields, and disposes the designer component container along with the
' form.
Imports System.Collections.ObjectModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports JalviVia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class F_A_T_ELDAT_SMART_EXP
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  'Wird vom Windows Form-Designer benötigt.
  Private components As System.ComponentModel.IContainer

  Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
  Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
  Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents rsbMitgliedsart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
  Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
  Friend WithEvents gcData As DevExpress.XtraGrid.GridControl
  Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
  Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

  ''' <summary>
  ''' Both flags start False and change only when other code assigns them.
  ''' </summary>
  Private bolReadOnly As Boolean = False
  Private bolChange As Boolean = False

  ''' <summary>
  ''' strTable and strTableFK start as empty strings, while strColumn_FK and colString start as
  ''' Nothing, so code reading them must handle both cases.
  ''' </summary>
  Private strTable As String = ""
  Private strTableFK As String = ""
  Private strColumn_FK As String
  Private colString As Collection
  ''' <summary>
  ''' dtEldat is created with the form, so it is never Nothing before other code replaces it, though
  ''' it starts with no columns or rows.
  ''' </summary>
  Private dtEldat As DataTable = New DataTable

  Private gvMem As C_GridView_Menu

  ''' <summary>
  ''' The constructor only builds the designer controls and loads none of the fields above.
  ''' </summary>
  Public Sub New()
    InitializeComponent()
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' disposing is True only when Dispose is called explicitly, and components stays Nothing if
    ' the designer never created it, hence both checks.
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    ' The base RibbonForm call always runs, so the form's own child controls are released whether
    ' or not the container existed.
    MyBase.Dispose(disposing)
  End Sub

End Class
