' Declares the designer-managed half of a ribbon form: a ribbon with its pages, groups and
' buttons, group and label panels, three rich-text editors paired with three picture editors, a
' lookup editor and a grid with its view. All of these are WithEvents fields, so Handles clauses
' in the class can attach to their events. Next to them the form keeps a read-only flag, two name
' strings, two table names and a grid menu helper. A localized string collection is loaded per
' instance before the constructor body runs, and Dispose frees the component container before the
' base form.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports MidetorLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_CONTROLS_TOOLTIP
    Inherits Global.DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields stay Nothing until assigned, so no control may be touched before the
    ''' constructor has finished.
    ''' </summary>
    Friend WithEvents rcTT As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiShow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciHelp As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents pcHelp As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lc2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lc1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcFormName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uchLanguage As ObraBex.ucHelp
    Friend WithEvents lueForm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents uccAll As ObraBex.ucCheckbox
    Friend WithEvents gcToolTip As DevExpress.XtraEditors.GroupControl
    Friend WithEvents peFooter As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents peBody As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents peHeader As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents ucrFooter As ObraBex.ucRTF
    Friend WithEvents ucrBody As ObraBex.ucRTF
    Friend WithEvents ucrHeader As ObraBex.ucRTF
    Friend WithEvents gcTT As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTT As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Until set, the flag starts as False and both strings as Nothing.
    ''' </summary>
    Private bolReadOnly As Boolean
    Private crlName As String
    Private formName As String

    '-> Tabelle
    Private tableCTT As String = "CONTROLS_TOOLTIP"
    ''' <summary>
    ''' These are plain instance fields, not constants, so each form holds its own copy of the table
    ''' names.
    ''' </summary>
    Private tableString As String = "STRINGS"

    'Member
    Private gvMem As C_GridView_Menu
    ''' <summary>
    ''' Field initializers run after the base constructor and before the rest of New, so this
    ''' collection is already filled when InitializeComponent runs. ReadOnly fixes the reference
    ''' only, not the collection's contents.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "287, 288, 289, 1284, 1285, 1286, 1287, 1288, 1289, 1290, 3961", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose, not on the finalizer path. The
        ' Nothing check avoids a NullReferenceException when no container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form itself is released even without a
        ' container.
        MyBase.Dispose(disposing)
    End Sub

End Class
