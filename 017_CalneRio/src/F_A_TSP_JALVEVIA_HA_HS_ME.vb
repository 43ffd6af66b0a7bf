' Declares the controls of a ribbon form, with its field types drawn from the imported JalviVia
' namespace and DevExpress. The ribbon offers buttons for editing, saving, cancelling, print
' preview, exporting to several file formats and closing. A tab control holds two pages, and each
' page pairs a grid control with its grid view. The constructor runs the designer's
' InitializeComponent call, and Dispose releases the components container.
Imports JalviVia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_TSP_JALVEVIA_HA_HS_ME
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbMitgliedsart As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcHAHSME As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHAHSME As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' This tab control is JalviVia's own type rather than a plain DevExpress tab control, and it
    ''' hosts the two grid pages declared below.
    ''' </summary>
    Friend WithEvents xtcJALVEVIA As JalviVia.MyTabControl
    Friend WithEvents xtpHAHSME As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpTM As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcTransportmittel As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTransportmittel As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' A Dim at class level declares a Private field, so this flag and the next field are visible
    ''' only inside this class.
    ''' </summary>
    Dim bolReadOnly As Boolean

    Dim lastButton As DevExpress.XtraBars.BarButtonItem

    Private colString As Collection


    Private gvMem As C_GridView_Menu

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' The debugger steps over this method by default because of this attribute.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container can be Nothing, and the AndAlso check prevents calling Dispose on Nothing;
        ' it is released only on an explicit dispose, not from a finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released even when
        ' there is no container.
        MyBase.Dispose(disposing)
    End Sub

End Class
