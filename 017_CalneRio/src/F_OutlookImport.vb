' Declares the controls and working fields of a ribbon form for importing Outlook mail, and
' handles its construction and disposal. The ribbon carries action and close buttons. A split
' container, a folder tree list, a mail grid and day-count and checkbox inputs make up the body.
' Fields hold Outlook folders, items and a list of mail items, plus a string collection loaded
' when the form is created. Dispose releases the designer component container before handing off
' to the base form.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports MidetorLocCore

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook

Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_OutlookImport
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcTage As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccOhnePrufung As ObraBex.ucCheckbox
    Friend WithEvents ucnTage As ObraBex.ucNumber
    Friend WithEvents gcEmail As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvEmail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tlOutlook As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents scc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Definitionen"
    Dim alNode As New ArrayList        'enthält alle Ordner der Outlook Inbox
    Dim alOutlook As New ArrayList

    Dim IdAdr As String

    Dim oDirectory As Items
    ''' <summary>
    ''' Starts empty for each form instance, so collected mail items never carry over between forms.
    ''' </summary>
    Dim listMail As New List(Of MailItem)

    ''' <summary>
    ''' Field initializers run during construction before the rest of New executes, so this
    ''' collection is already loaded when InitializeComponent runs.
    ''' </summary>
    Dim colString As Collection = C_Loc.LoadColString(0, "205,311,416,417,418,1100,1101,1102,1103,1104,1105,1106,1107,1108,1109", "")
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are only released on explicit disposal, not from a finalizer. The Nothing
        ' check covers forms whose designer created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always reached, so the base form frees its own resources whether or not the container
        ' existed.
        MyBase.Dispose(disposing)
    End Sub
End Class
