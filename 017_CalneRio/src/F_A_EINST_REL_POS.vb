' Defines the designer-side declarations of a DevExpress ribbon form that holds a ribbon with
' action and export buttons, several number, text and help input controls, and a grid with its
' view. The constructor runs InitializeComponent, and Dispose releases the designer's component
' container before handing off to the ribbon form's own cleanup. Because every control is declared
' WithEvents, event handlers elsewhere in the class can bind to them with Handles clauses.
Option Explicit On
Option Infer On
Option Strict On
Imports JalviVia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_EINST_REL_POS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose call, not on the finalizer path;
        ' it stays Nothing when no component needed a container, so the check avoids a null
        ' reference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, including when components is Nothing, so the ribbon
        ' form still releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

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

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl

    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl

    Friend WithEvents ucnID As ObraBex.ucNumber

    Friend WithEvents sbCustLv As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents sbCustKurz As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents sbCust As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents uctStringFix As ObraBex.ucText

    Friend WithEvents uctStringCustLv As ObraBex.ucText

    Friend WithEvents uctStringCustKurz As ObraBex.ucText

    Friend WithEvents uctStringCust As ObraBex.ucText

    Friend WithEvents uchReltableTyp As ObraBex.ucHelp

    Friend WithEvents ucnPOS As ObraBex.ucNumber

    Friend WithEvents gcEinstRelPos As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' This view is what displays the rows of gcEinstRelPos; column and row events are raised on
    ''' the view rather than on the grid control.
    ''' </summary>
    Friend WithEvents gvEinstRelPos As DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents uctModul As ObraBex.ucText

    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection

    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' A Dim field in a class is Private, and a Boolean starts as False until code sets it.
    ''' </summary>
    Dim bolReadOnly As Boolean
    'Strings
    Dim tableString As String = "STRINGS"
    ''' <summary>
    ''' These initializers run per instance before the constructor body, so both names are already
    ''' set when InitializeComponent executes.
    ''' </summary>
    Dim tableCTT As String = "CONTROLS_TOOLTIP"
    ''' <summary>
    ''' No value is assigned here, so gvMem stays Nothing until other code sets it.
    ''' </summary>
    Dim gvMem As C_GridView_Menu

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
