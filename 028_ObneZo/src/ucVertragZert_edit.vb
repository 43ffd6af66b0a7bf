' Declares the controls of an editing user control: a ribbon of action buttons with a toggle
' switch, a data grid with its view, and custom inputs for a number, two dates, text, a help
' lookup, rich text and a checkbox. WithEvents lets Handles clauses attach event handlers to these
' fields. The constructor builds the controls, and Dispose releases the component container before
' the base control.
Imports DevExpress.XtraBars.Ribbon.ViewInfo
Imports DevExpress.XtraRichEdit.Fields.Expression
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucVertragZert_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Wird vom Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcVertragZert As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btsiSerienAnderung As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents bbiWeiter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnProzent As ucNumber
    Friend WithEvents ucdZertDatumBis As ucDate
    Friend WithEvents ucdZertDatumVon As ucDate
    Friend WithEvents uchZert As ucHelp
    Friend WithEvents uctZertNr As ucText
    Friend WithEvents gcZert As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvZert As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ucrZertBemerkung As ucRTF
    Friend WithEvents uccZertUnzulassig As ucCheckbox
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' These fields start at 0 and False, and nothing here assigns them.
    ''' </summary>
    Private IdVertrag As Integer
    Private bolReadOnly As Boolean
    Private bolChange As Boolean

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field is Nothing until
    ''' it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container can be Nothing. When disposing is False, the call comes from
        ' finalization, so managed components are skipped.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so the base control always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
