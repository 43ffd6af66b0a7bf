' Partial declaration of a ribbon form that hosts a file-focused AI chat control, with ribbon
' buttons for starting an analysis, clearing history, exporting the chat or process data and
' testing the AI connection. Status items show progress and token use. Fields keep the running
' token count, the CSV text, the AI service, row and column counts and a data table for the form's
' other parts to share.
Imports System.ClientModel
Imports System.Net.Http
Imports System.Security.Cryptography
Imports Azure.AI.OpenAI
Imports DevExpress.AIIntegration
Imports DevExpress.Utils
Imports DevExpress.Utils.Extensions
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports Markdig
Imports System.Windows.Forms.AxHost
Imports CalbeTra
Imports CalbeTra.CodeBehind
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports JaldeRio.LL_Konstanten
Imports LanreTo.GL_Kon
Imports LanreTo.Kon
Imports _Shared.AI
Imports JaldeRio

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_AI_AnalyzeFile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcForm As RibbonControl
    Friend WithEvents rpMainMenu As RibbonPage
    Friend WithEvents RibbonStatusBar As RibbonStatusBar
    Friend WithEvents gcForm As GroupControl
    Friend WithEvents rpgClose As RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As SvgImageCollection
    Friend WithEvents svgImageLarge As SvgImageCollection
    Friend WithEvents aiChat As ucAIChatFile
    Friend WithEvents bbiNewAnalysis As BarButtonItem
    Friend WithEvents bbiClearHistory As BarButtonItem
    Friend WithEvents bbiExportChat As BarButtonItem
    Friend WithEvents bbiExportProcessdata As BarButtonItem
    Friend WithEvents bsiStatus As BarStaticItem
    Friend WithEvents bsiToken As BarStaticItem
    Friend WithEvents rpgSpecialAktionen As RibbonPageGroup
    Friend WithEvents rpgExport As RibbonPageGroup
    Friend WithEvents bbiTestAIConnection As BarButtonItem
    Friend WithEvents RepositoryItemMarqueeProgressBar1 As Repository.RepositoryItemMarqueeProgressBar
    Friend WithEvents lcAiInfo As LabelControl

    Private ReadOnly bolChange As Boolean

    ''' <summary>
    ''' Field initializers run before the constructor body, so this collection is loaded once for
    ''' each form instance, before InitializeComponent.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "205,311,5155,5156,5158,5159,5160,5161,5162,5163", "")
    ''' <summary>
    ''' Running token total for this form instance, starting at zero.
    ''' </summary>
    Private m_TotalTokensUsed As Integer = 0
    Private m_CsvData As String 'wird die Gesamtheit an CSV-Daten als Text enthalten
    ''' <summary>
    ''' Held through the interface, so any implementation of IFileAIService can be assigned.
    ''' </summary>
    Private m_AiService As MidetorAI_Service.IFileAIService

    Dim cntRows As Integer
    Dim cntColumns As Integer

    ' Spalten-Steuerung:
    Private m_pData As DataTable

    ''' <summary>
    ''' The controls declared above are only created inside InitializeComponent, so the form must be
    ''' built through this constructor before they are used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit dispose, not when called from the
        ' finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, so the ribbon form frees its own resources in both cases.
        MyBase.Dispose(disposing)
    End Sub

End Class
