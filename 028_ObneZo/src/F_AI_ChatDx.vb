' Ribbon form that declares its designer-created controls, a localized string collection and
' running counters, builds its controls in the constructor, and frees its component container on
' dispose.
Imports MidetorLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_AI_ChatDx
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Ribbon Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcForm As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiExportProcessdata As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiStatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bsiToken As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemMarqueeProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar
    Friend WithEvents lcAiInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucAI As MidetorAI.ucAIChatControl

    Private ReadOnly bolChange As Boolean
    ''' <summary>
    ''' Filled once per form instance, before InitializeComponent runs, from the comma-separated
    ''' numeric keys passed to C_Loc.LoadColString.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "205,311,5155,5156,5158,5159,5160,5161,5162,5163", "")
    ''' <summary>
    ''' Counters start at zero; m_JsonData stays Nothing until assigned.
    ''' </summary>
    Private m_TotalTokensUsed As Integer = 0
    Private m_JsonData As String
    Private m_TotalRecords As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents controls exist before any handler or
    ''' code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Ribbon form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the explicit-dispose path frees components, and only when the designer created the
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the ribbon form base class always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
