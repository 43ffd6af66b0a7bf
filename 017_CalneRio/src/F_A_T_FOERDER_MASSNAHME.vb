' Declares the controls of a DevExpress ribbon form, together with its construction and disposal,
' as one part of a partial class. The ribbon holds record action buttons, a print preview and
' export buttons for several file formats. Beside it sit a data grid and a group of input controls
' for a single entry. The constructor must run InitializeComponent before any control field is
' used, and Dispose releases the designer container when the form is disposed.
Option Explicit On
'###############################################################
'# @developed:	06.03.2025
'# @updated:   06.03.2025
'###############################################################

Imports System.Text.Json
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra.C_File_Read
Imports CalbeTra.C_Sql
Imports CalbeTra.wenum
Imports JalviVia.C_Link_Distributor
Imports ObraBex.wucSql
Imports GalleZa.C_MapFunction
Imports LanreTo.C_COMM_Support_Base
Imports LanreTo.C_COMM_Support_Dlg
Imports LanreTo.C_COMM_Support_Frm
Imports LanreTo.C_Funktion
Imports LanreTo.C_Options
Imports LanreTo.c_textvalue
Imports LanreTo.m_NG_Constant
Imports LanreTo.m_NG_Database
Imports LanreTo.m_NG_Funktion
Imports LanreTo.m_NG_Global_Variable
Imports LanreTo.m_NG_Language
Imports LanreTo.m_NG_Var
Imports CalneRio.m_NG_Dialog_Message
Imports CalneRio.m_NG_Form_Language

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_FOERDER_MASSNAHME
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control is declared Friend WithEvents so that Handles clauses in the class can bind to
    ''' it. Assigning a new instance to one of these fields moves the bound handlers to that
    ''' instance.
    ''' </summary>
    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbMitgliedsart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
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
    Friend WithEvents uccTabelleUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnTabelleLDNR As ObraBex.ucNumber
    Friend WithEvents ucnTabelleID As ObraBex.ucNumber
    Friend WithEvents uctTabelleLang As ObraBex.ucText
    Friend WithEvents uctTabelleKurz As ObraBex.ucText
    Friend WithEvents uccTabelleStandart As ObraBex.ucCheckbox
    ''' <summary>
    ''' gcData displays its rows through the view gvData, so row-level events such as focus changes
    ''' are raised by gvData.
    ''' </summary>
    Friend WithEvents gcData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uctTabelleNummer As ObraBex.ucText
    Friend WithEvents ucrBeschreibung As ObraBex.ucRTF
    Friend WithEvents uccFoerderfahig As ObraBex.ucCheckbox
    Friend WithEvents uchWarenkatalog As ObraBex.ucHelp
    Friend WithEvents uchFoerLeistung As ObraBex.ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Declaration Klass"
    Private bolReadOnly As Boolean
    ''' <summary>
    ''' bolChange is set to False explicitly, and bolReadOnly takes the Boolean default, which is
    ''' also False, so both flags begin cleared.
    ''' </summary>
    Private bolChange As Boolean = False
    ''' <summary>
    ''' gvMem stays Nothing until something assigns it, so any use before that point would fail.
    ''' </summary>
    Private gvMem As JalviVia.C_GridView_Menu
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every control field above is Nothing until it
    ''' returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can stay Nothing when the designer added no component that needs the
        ' container, so it is checked first. It is only released when disposing is True, because
        ' during finalization the managed objects it holds may already be gone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, so the ribbon form releases its own handle and
        ' resources even when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

End Class
