' A designer-declared DevExpress ribbon form that pairs the gcTaetigkeit grid with field editors
' grouped in gcForm and gcMain. Its ribbon holds record action buttons (new, edit, save, cancel,
' delete), an export page with one button per file format beside print preview, and a close
' button. Every control is a Friend WithEvents field, so handlers in the class can bind to it with
' Handles clauses. The constructor calls InitializeComponent first, and any further setup belongs
' after that call.
Imports ObraBex
Imports CalbeTra
Imports JalviVia
Imports JaldeRio
Imports MidetorNGgen
Imports MidetorNGrep

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_KLR_TAETIGKEIT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, where disposing is True, and not
        ' from the finalizer. The check also covers components still being Nothing when it was
        ' never assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whatever disposing is and whether or not components exists.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbMitgliedsart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    ''' <summary>
    ''' Because these buttons are WithEvents, each one's ItemClick can be handled through a Handles
    ''' clause.
    ''' </summary>
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' There is one export button per output format: HTML, XLSX, PDF, text, XLS, RTF and MHT.
    ''' </summary>
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccFerien As ObraBex.ucCheckbox
    Friend WithEvents uccDAG As ObraBex.ucCheckbox
    Friend WithEvents uctBarKST As ObraBex.ucText
    Friend WithEvents uchKLRGruppe As ObraBex.ucHelp
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    Friend WithEvents gcTaetigkeit As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTaetigkeit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uccFreiGuthaben2 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiGuthaben1 As ObraBex.ucCheckbox
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uchACLorg As ObraBex.ucHelp

#Region "Globale Variable"

    ''' <summary>
    ''' VB initialises Boolean fields, so this is False until it is set.
    ''' </summary>
    Dim bolReadOnly As Boolean
    ''' <summary>
    ''' This is Nothing until a C_GridView_Menu instance is assigned.
    ''' </summary>
    Private gvMem As C_GridView_Menu

#End Region 'Globale Variable

#Region "New"

    ''' <summary>
    ''' InitializeComponent must run before any added code, so that such code can reach the declared
    ''' controls.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub


#End Region

End Class
