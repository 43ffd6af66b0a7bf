' Declares the controls of a DevExpress ribbon form that hosts an AI chat control, together with
' its constructor and disposal. The ribbon holds buttons for closing, new analysis, clearing
' history, exporting and testing the AI connection, and the status bar shows status and token
' items. The constructor builds every control through InitializeComponent, and Dispose releases
' the components container before the base form cleans up.
#Region "Imports"
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls.Translation
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports ObraBex
Imports ObneZo.C_GlobData

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_AI_AnalyzeData
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcForm As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents aiChat As ObneZo.ucAIChat
    Friend WithEvents bbiNewAnalysis As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClearHistory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportChat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportProcessdata As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiStatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bsiToken As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiTestAIConnection As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemMarqueeProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar
    Friend WithEvents lcAiInfo As DevExpress.XtraEditors.LabelControl

#Region "Member"

#End Region

#Region "Properties"

#End Region

#Region "ReadOnly-Properties"
    Private ReadOnly bolChange As Boolean
    ''' <summary>
    ''' As a field initializer, this runs once per form instance, after the base constructor and
    ''' before InitializeComponent, so the loaded strings exist before any control is built.
    ''' </summary>
    Private ReadOnly ColString As Microsoft.VisualBasic.Collection = MidetorLocCore.C_Loc.LoadColString(0, "205,311,5155,5156,5158,5159,5160,5161,5162,5163", "")
#End Region

#Region "Funktionen"

    ''' <summary>
    ''' Starts at zero for every new instance of the form.
    ''' </summary>
    Private m_TotalTokensUsed As Integer = 0
#End Region

#Region "Subs"
    Private m_Data As String

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no container was created, so this check avoids a null
        ' reference; it is also skipped when called from finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always reached, whatever disposing is, so the base ribbon form releases its own
        ' resources in both paths.
        MyBase.Dispose(disposing)
    End Sub
#End Region

End Class
