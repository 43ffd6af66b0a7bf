' Holds the designer-side declarations for a DevExpress ribbon form that edits a menu tree node: a
' ribbon with page groups and buttons, group controls with text, checkbox, number, help, color,
' picture and memo editors, plus a file dialog and two SVG image collections. The constructor
' builds every control through InitializeComponent before the form is used. Dispose tears the
' component container down before the base form releases its own resources. A few private fields
' keep per-instance state, including a TreeListNode, alongside the controls.
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraTreeList.Nodes
Imports ObraBex
Imports MidetorNGS.DB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_MenuTreeNode
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses, and
    ''' assigning a new control to one of these fields moves those handlers onto it.
    ''' </summary>
    Friend WithEvents rcMenu As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uctName As ObraBex.ucText
    Friend WithEvents uctCommand As ObraBex.ucText
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcCommand As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiCheckAction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lcParameter As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccForTile As ObraBex.ucCheckbox
    Friend WithEvents cpeFarbe As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents lcFarbe As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uctImageTile As ObraBex.ucText
    Friend WithEvents ofdImage As OpenFileDialog
    Friend WithEvents sbTileAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents sbTileDel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents peImgTile As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents bbiAbfragePrufen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcVerzeichnisse As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccVerzeichnisse As ObraBex.ucCheckbox
    Friend WithEvents uctTagName As ObraBex.ucText
    Friend WithEvents uccAllowMultiSelect As ObraBex.ucCheckbox
    Friend WithEvents lcWorkingDir As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uctWorkingDir As ObraBex.ucText
    Friend WithEvents cmbParameters As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents tbParameter As DevExpress.XtraEditors.TextEdit
    Friend WithEvents sbChooseExe As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbChooseDir As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents uccWaitProcess As ObraBex.ucCheckbox
    Friend WithEvents uccRefreshData As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents uchModuleForm As ObraBex.ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents gcSQL As DevExpress.XtraEditors.GroupControl
    Friend WithEvents meSQLCommand As DevExpress.XtraEditors.MemoEdit

    ''' <summary>
    ''' These start at Nothing and False. The explicit Nothing on tlNode matches the default a
    ''' reference field already gets.
    ''' </summary>
    Private strAction As String
    Private bolChange As Boolean
    Private tlNode As TreeListNode = Nothing

#Disable Warning BC42105 ' Of the return path of the function no value is returned
#Disable Warning BC42106 ' Of the return path of the function no value is returned
#Disable Warning BC42353
    ''' <summary>
    ''' The warnings switched off above stay off for the rest of the file, because no matching
    ''' #Enable Warning follows.
    ''' </summary>
    Private strGroupTag As String
    Private strNodeTag As String

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent has run, so nothing may touch
    ''' the controls before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False on the finalizer path, and the managed components must not be touched
        ' then. components stays Nothing when no component was ever added to the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form's own handles are released even when there
        ' is no container.
        MyBase.Dispose(disposing)
    End Sub
End Class
