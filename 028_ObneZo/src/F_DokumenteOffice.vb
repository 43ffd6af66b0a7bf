' Declares the controls of a ribbon form built around a grid and a split container. Its ribbon has
' pages for general actions, document handling (upload, download, rename, copy, add remark,
' category, new document or spreadsheet), several export formats, and closing. The constructor
' runs InitializeComponent, and Dispose tears down the component container before the base form.
' Two flags and a collection loaded at construction hold the form's state.
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Html
Imports DevExpress.XtraBars.Ribbon

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_DokumenteOffice
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The controls are declared WithEvents, so handlers can bind to them with Handles clauses.
    ''' Renaming or retyping one breaks those bindings.
    ''' </summary>
    Friend WithEvents rcDoc As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXlS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgDokumente As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents bbiDocUpload As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocDownload As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocRename As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddBemerkung As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' This item and bbiNeu are BarSubItem drop-downs rather than buttons, despite the bbi prefix
    ''' on bbiNeu.
    ''' </summary>
    Friend WithEvents bsiDocKategorie As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiNeuDoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeuExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocCopy As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' These are separate SVG collections at two sizes, so small and large ribbon items can draw
    ''' from matching sets.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' This flag starts False explicitly. bolReadOnly also starts False, since that is the Boolean
    ''' default.
    ''' </summary>
    Private bolChange As Boolean = False
    Private bolReadOnly As Boolean

    ''' <summary>
    ''' The string is passed as one comma-separated argument built from fourteen numeric entries,
    ''' with an empty final argument. The returned Collection is loaded once per form instance
    ''' because it is a ReadOnly field initializer.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, _
                                                                     "390" & "," & _
                                                                     "3501" & "," & _
                                                                     "3502" & "," & _
                                                                     "3503" & "," & _
                                                                     "3504" & "," & _
                                                                     "3505" & "," & _
                                                                     "3506" & "," & _
                                                                     "3509" & "," & _
                                                                     "3491" & "," & _
                                                                     "27" & "," & _
                                                                     "45" & "," & _
                                                                     "63" & "," & _
                                                                     "2009" & "," & _
                                                                     "3529", "")

    ''' <summary>
    ''' In VB, field initializers such as ColString run after the implicit base constructor and
    ''' before InitializeComponent. The collection is therefore already loaded when the controls are
    ''' set up.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call. components can be Nothing when no
        ' component needed a container, so it is checked first.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, including during finalization, so the form's own resources
        ' are released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
