' Declares the ribbon, page groups, buttons, check items, SVG image collections and a ucEUDR
' control of a DevExpress ribbon form, together with a few private state fields, and disposes the
' form's component container when the form is disposed. The controls are WithEvents fields, so
' event handlers declared with Handles clauses bind to whatever object each field holds. Field
' initializers, including the ColString load, run during construction before InitializeComponent
' is called.
Imports LanreTo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_EUDREdit
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    ' //*********************************************************************************************************************
    ' //**
    ' //** Datum        : 31.03.2025
    ' //**
    ' //*********************************************************************************************************************

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is a Friend WithEvents field, so other code in the assembly can reach it, and
    ''' assigning a new object to the field moves every Handles-bound handler from the old object to
    ''' the new one.
    ''' </summary>
    Friend WithEvents rcEUDR As DevExpress.XtraBars.Ribbon.RibbonControl
    'rsbAdr
    Friend WithEvents rsbAdr As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    'rpMainMenu
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    'badcEUDRDx
    'pmExport
    'rpgAktionen 
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    'bbiBearbeiten
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    'bbiSpeichern
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    'bbiAbbrechen
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    'rpgExport
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    'bbiPrintPreview
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    'bbiExport
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    'bbiClose
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    'bbiExportToXLS
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    'bbiExportToPDF
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    'bbiExportToXLSX
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    'bbiExportToHTML
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    'bbiExportToText
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    'bbiExportToRTF
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    'bbiExportToMHT
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    'rpgClose
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    'bbiInfo
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    'rpgInfo
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    'bbiSpeichernClose
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    'rpExport
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    'ucEudrKopf
    Friend WithEvents ucEudrKopf As ucEUDR
    'bciFreigaben
    Friend WithEvents bciFreigaben As DevExpress.XtraBars.BarCheckItem
    'bciGesperrt
    Friend WithEvents bciGesperrt As DevExpress.XtraBars.BarCheckItem
    'rpgSpecialAktionen
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    'svgImageSmall 
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    'svgImageLarge
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    'bciAbgeschlossen
    Friend WithEvents bciAbgeschlossen As DevExpress.XtraBars.BarCheckItem

#Region "Variablendeklaration"
    ''' <summary>
    ''' IdKopf starts at 0 and keeps that value until code assigns it.
    ''' </summary>
    Private IdKopf As Int32 = 0
    Private isChange As Boolean = False
    Private bolReadOnly As Boolean = False
    ''' <summary>
    ''' This initializer calls WfpLocCore.C_Loc.LoadColString once per form instance, after the base
    ''' RibbonForm constructor and before the body of New runs.
    ''' </summary>
    Private ColString As Collection = WfpLocCore.C_Loc.LoadColString(0, "", "")
    ''' <summary>
    ''' With no initializer, isNewMode starts as False, the default for Boolean.
    ''' </summary>
    Private isNewMode As Boolean
#End Region

    ''' <summary>
    ''' By the time InitializeComponent runs, all field initializers above have completed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Contained components are released only on an explicit Dispose, where disposing is True,
        ' and only if the container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both the disposing and the finalizer path, so the form's own
        ' resources are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
