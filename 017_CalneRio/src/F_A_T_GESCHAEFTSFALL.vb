' Declares the controls of a ribbon-based form: a ribbon with action, export and close groups, a
' group of input editors, and a grid with its view. Because the fields are WithEvents, event
' handlers can attach to these controls through Handles clauses. The constructor builds the
' controls through InitializeComponent, and Dispose releases the component container before
' handing over to the base form.
Imports DevExpress.Utils.Controls
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraBars.Ribbon.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting.Native.Lines

Imports CalbeTra.C_Enum_CORE
Imports CalbeTra.C_Methoden_CORE

Imports LanreTo
Imports LanreTo.C_ApplSetting

Imports MidetorNGgen
Imports JaldeRio
Imports LanreToUsr

Imports MidetorNGgControls
Imports MidetorNGcontrolLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_GESCHAEFTSFALL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Für Windows Form-Designer erforderlich
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The ribbon, its pages, its page groups and a status bar; like every field here, each stays
    ''' Nothing until something assigns it.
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
    ''' Seven export buttons, one per format in their names: HTML, XLSX, PDF, text, XLS, RTF and
    ''' MHT.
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
    ''' Input editors from the ObraBex library: four check boxes, three number editors and two text
    ''' editors.
    ''' </summary>
    Friend WithEvents uccIstHandel As ObraBex.ucCheckbox
    Friend WithEvents uccIstVermittlung As ObraBex.ucCheckbox
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    ''' <summary>
    ''' The GridControl hosts the data, while the GridView holds its columns and row layout.
    ''' </summary>
    Friend WithEvents gcGeschaeftsfall As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvGeschaeftsfall As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Deklarationen"
    Dim bolReadOnly As Boolean

    Dim gvMem As JalviVia.C_GridView_Menu
#End Region

#Region "Form"
    Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components can be Nothing, and disposing is False when the call comes from the
        ' finalizer, where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed last in every case, so its handle and child controls go after
        ' the container.
        MyBase.Dispose(disposing)
    End Sub

#End Region
End Class
