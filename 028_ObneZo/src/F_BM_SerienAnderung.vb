' Partial part of a DevExpress ribbon form that holds its designer-required disposal, its ribbon
' and SVG image fields, its state flags and a localized string collection; the constructor only
' builds the designer layout.
Imports ObraBex.C_DataGrid_Routinen
Imports ObraBex.C_VB_Functions
Imports DevExpress.XtraGrid
Imports CalbeTra.CommonGlobalModul
Imports CalbeTra.C_formart_Str
Imports ObneZo.C_RTF_Druck
Imports ObneZo.M_Koor
Imports ObraBex.C_Misc
Imports ObraBex
Imports ValvaLia.C_Frm_Control
Imports CalbeTra
Imports GalleZa
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BM_SerienAnderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The components container may be Nothing, and when disposing is False the call comes from
        ' finalization, so managed components are released only on an explicit Dispose.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in both cases so the form's own resources are always freed.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these items, and reassigning a field moves those
    ''' handlers to the new object.
    ''' </summary>
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSyncNL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportEldat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNurUbersicht As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGesperrtReset As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiRepSpediteurTemplate As DevExpress.XtraBars.BarSubItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private IDs_Bm As String
    Private IdT_KatAdress As Integer          ' Katalog 205
    Private bolChange As Boolean = False     ' Änderung gemacht?
    Private bolRun As Boolean = True         ' Form ist loaded
    Private bolReadOnly As Boolean
    ''' <summary>
    ''' This initializer runs before the constructor body, so the collection is already filled when
    ''' InitializeComponent executes.
    ''' </summary>
    Private ReadOnly ColString As Microsoft.VisualBasic.Collection = MidetorLocCore.C_Loc.LoadColString(0, "327,1851,1852,1862,729,1853,1861,1860,1854,573,576,789,1855,1856,1419,1472,2013,2014,2015,2016,2017,3311,1863,1865,1866,1294,1295,1278,2036,2003,1282,157", "")

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
    End Sub

End Class
