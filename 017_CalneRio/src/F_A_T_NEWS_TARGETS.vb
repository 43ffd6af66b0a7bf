' Declares the designer-held half of a ribbon-style form: ribbon pages and groups with buttons for
' record actions, export and closing, a set of single-value input controls, and a grid with its
' view. All controls are WithEvents fields, so handler methods elsewhere in the class can bind to
' them through Handles clauses. Three plain fields hold state shared across the class. Dispose
' releases the component container before handing off to the base form.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports JalviVia
Imports ObraBex
Imports LanreTo.CF

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_NEWS_TARGETS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents is what lets Handles clauses attach to these controls, and Friend makes them
    ''' reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents rcTabelle As Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As Ribbon.RibbonPageGroup
    Friend WithEvents rsbTbl As Ribbon.RibbonStatusBar
    Friend WithEvents bbiNeu As BarButtonItem
    Friend WithEvents bbiBearbeiten As BarButtonItem
    Friend WithEvents bbiSpeichern As BarButtonItem
    Friend WithEvents bbiAbbrechen As BarButtonItem
    Friend WithEvents bbiLoschen As BarButtonItem
    Friend WithEvents rpgExport As Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As BarButtonItem
    Friend WithEvents bbiExport As BarButtonItem
    Friend WithEvents bbiClose As BarButtonItem
    ''' <summary>
    ''' One button per export format, held alongside bbiExport.
    ''' </summary>
    Friend WithEvents bbiExportToHTML As BarButtonItem
    Friend WithEvents bbiExportToXLSX As BarButtonItem
    Friend WithEvents bbiExportToPDF As BarButtonItem
    Friend WithEvents bbiExportToText As BarButtonItem
    Friend WithEvents bbiExportToXLS As BarButtonItem
    Friend WithEvents bbiExportToRTF As BarButtonItem
    Friend WithEvents bbiExportToMHT As BarButtonItem
    Friend WithEvents rpExport As Ribbon.RibbonPage
    Friend WithEvents gcForm As GroupControl
    Friend WithEvents gcMain As GroupControl
    Friend WithEvents uccTabelleUnzulassig As ucCheckbox
    Friend WithEvents ucnTabelleLDNR As ucNumber
    Friend WithEvents ucnTabelleID As ucNumber
    Friend WithEvents uctTabelleLang As ucText
    Friend WithEvents uctTabelleKurz As ucText
    Friend WithEvents uccTabelleStandart As ucCheckbox
    Friend WithEvents gcData As GridControl
    Friend WithEvents gvData As GridView
    Friend WithEvents uctTabelleNummer As ucText
    Friend WithEvents uctTyp As ucText
    Friend WithEvents uctProjectID As ucText
    Friend WithEvents uctServiceAccountID As ucText
    Friend WithEvents uctConfigPath As ucText
    Friend WithEvents rpgSpecialAktionen As Ribbon.RibbonPageGroup
    Friend WithEvents bbiConfigFileAdd As BarButtonItem
    Friend WithEvents bbiConfigFileDel As BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' bolChange starts as False, so a new form begins with no change flagged; bolReadOnly has no
    ''' initializer and so also starts False.
    ''' </summary>
    Dim bolChange As Boolean = False
    Dim bolReadOnly As Boolean
    ''' <summary>
    ''' gvMem stays Nothing until something in the class assigns it.
    ''' </summary>
    Dim gvMem As C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent is the only call here, so any further setup must come after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose (disposing True) and only when it
        ' exists, which avoids a null reference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every path, after the owned components.
        MyBase.Dispose(disposing)
    End Sub

End Class
