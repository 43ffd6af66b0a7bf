' Declares the controls of a DevExpress ribbon form: a ribbon with action and export buttons, a
' grid with its view, ObraBex editor controls, a radio group and two SVG image collections. The
' fields are declared WithEvents, so methods with Handles clauses can bind to their events. The
' constructor runs InitializeComponent, and Dispose releases the components container before the
' base form.
Imports System.ComponentModel

Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports ObraBex
Imports JalviVia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_TEXTBAUSTEIN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields hold Nothing until they are assigned, so none of these controls can be
    ''' used before InitializeComponent has run in the constructor.
    ''' </summary>
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' These items are grouped under rpgExport on the rpExport page, apart from the actions on
    ''' rpMainMenu.
    ''' </summary>
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiexportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' ucrLang and ucrAufruf use the ObraBex ucRTF type, while the ucNumber, ucCheckbox and ucText
    ''' fields use other ObraBex types.
    ''' </summary>
    Friend WithEvents rgModul As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents ucrLang As ObraBex.ucRTF
    Friend WithEvents ucrAufruf As ObraBex.ucRTF
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents ucnRang As ObraBex.ucNumber
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    ''' <summary>
    ''' gvTextBaus is the GridView declared for the gcTextBaus grid control.
    ''' </summary>
    Friend WithEvents gcTextBaus As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTextBaus As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' A Boolean field starts as False until code sets it.
    ''' </summary>
    Private bolReadOnly As Boolean

    Dim gvMem As C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent is the constructor's only step.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, and only if it was ever
        ' created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether disposing is True or False.
        MyBase.Dispose(disposing)
    End Sub
End Class
