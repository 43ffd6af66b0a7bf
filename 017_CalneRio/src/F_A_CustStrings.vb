' Declares the controls of a DevExpress ribbon form and how the form is built and disposed,
' together with a few per-instance state fields. Being a partial class, its controls and fields
' are visible to every other part of the same class.
Imports System.ComponentModel
Imports DevExpress.Export.Xl
Imports ObraBex.F
Imports ObraBex.ucComboBox
Imports ObraBex.ucGridControl
Imports ObraBex.ucText
Imports LanreTo.cTableSystem
Imports MidetorNGgen
Imports JaldeRio
Imports LanreTo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports SoltaRo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_CustStrings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only on an explicit Dispose call, not during
        ' finalization, and only when it was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, whatever the branch above did, so the form's own resources
        ' are released in every case.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events, and Friend makes them
    ''' reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents rcStrings As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcExample As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcHelp As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHelp As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uctValue As ObraBex.ucText
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrWarning As ObraBex.ucRTF
    Friend WithEvents sbCustLv As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbCustKurz As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbCust As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents uctStringTyp As ObraBex.ucText
    Friend WithEvents uctStringCustLv As ObraBex.ucText
    Friend WithEvents uctStringCustKurz As ObraBex.ucText
    Friend WithEvents uctStringCust As ObraBex.ucText
    Friend WithEvents uctStringFix As ObraBex.ucText
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Both fields start at their type defaults (False and 0) until code sets them.
    ''' </summary>
    Dim bolReadOnly As Boolean
    Dim IdStrings As Integer

    ''' <summary>
    ''' Field initializers run before the constructor body, so these strings are already set when
    ''' InitializeComponent runs.
    ''' </summary>
    Dim tableString As String = "STRINGS"
    Dim tableCTT As String = "CONTROLS_TOOLTIP"

    Dim bolChange As Boolean = False

    ''' <summary>
    ''' Every WithEvents control field stays Nothing until InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
