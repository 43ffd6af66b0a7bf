' Declares the designer-managed parts of a DevExpress ribbon form: a ribbon with action,
' special-action and close groups, edit, save, cancel and close buttons, a rich-text editor with
' mail-merge commands, a list box, group panels and SVG image collections, plus private fields for
' editing state. The constructor runs InitializeComponent before anything else touches these
' controls, and Dispose releases the components container before handing off to the base form.
Imports System.Xml.Serialization
Imports DevExpress.Utils
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraScheduler
Imports Microsoft.Office.Interop
Imports CalbeTra
Imports JalviVia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_PreviewRow
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets members of this class attach handlers to these controls through Handles
    ''' clauses; each field stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents rcStrings As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents recRich As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents gcText As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lbcTextbausteine As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents gcPreview As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents cbAddCaption As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents InsertMergeFieldItem1 As DevExpress.XtraRichEdit.UI.InsertMergeFieldItem
    Friend WithEvents ShowAllFieldCodesItem1 As DevExpress.XtraRichEdit.UI.ShowAllFieldCodesItem
    Friend WithEvents ShowAllFieldResultsItem1 As DevExpress.XtraRichEdit.UI.ShowAllFieldResultsItem
    Friend WithEvents ToggleViewMergedDataItem1 As DevExpress.XtraRichEdit.UI.ToggleViewMergedDataItem
    Friend WithEvents MailingsRibbonPage1 As DevExpress.XtraRichEdit.UI.MailingsRibbonPage
    Friend WithEvents MailMergeRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.MailMergeRibbonPageGroup
    ''' <summary>
    ''' The bar controller is what connects the mail-merge and field-code bar items above to a rich
    ''' edit control.
    ''' </summary>
    Friend WithEvents RichEditBarController1 As DevExpress.XtraRichEdit.UI.RichEditBarController
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private richEditGraphics As Drawing.Graphics = Nothing
    Private customDragDropTarget As Boolean = False
    Private ID_Model As Integer
    Private strColumnsIds As String
    Private bolChange As Boolean = False
    Private cbColumns As CalbeTra.ModuleConfig
    ''' <summary>
    ''' Created with the instance, so the list starts empty rather than Nothing.
    ''' </summary>
    Private lColumns As New List(Of MyList)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed parts are released only when disposing is True; components can be Nothing, so it
        ' is checked first.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub
End Class
