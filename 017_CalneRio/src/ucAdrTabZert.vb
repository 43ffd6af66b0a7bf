' Designer half of an address-tab user control that implements IAdrTabControls. It declares a
' ribbon with action, document, logo, report and export buttons, and a tab control holding two
' parallel field sets, the second distinguished by an FBG suffix. It also holds private
' per-instance state, the events the interface requires, and a Dispose override that frees the
' designer's component container before the base control is torn down.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucAdrTabZert
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Ribbon hosting every BarButtonItem, page and page group declared below; WithEvents lets
    ''' Handles clauses bind to their click events.
    ''' </summary>
    Friend WithEvents rcAdr As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruck As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The export items each carry a target format in their name, so one export action per file
    ''' type is reachable from the export page.
    ''' </summary>
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_ADR01 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_ADR02 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcZerti As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Editors for the first certificate tab: a grid of entries plus detail fields for type,
    ''' number, validity range, percentage, document, remark, logo and an unallowed flag.
    ''' </summary>
    Friend WithEvents uccZertUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnZertProzent As ObraBex.ucNumber
    Friend WithEvents uctZertDokument As ObraBex.ucText
    Friend WithEvents ucrZertBemerkung As ObraBex.ucRTF
    Friend WithEvents peZertLogo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents ucdZertDatumBis As ObraBex.ucDate
    Friend WithEvents ucdZertDatumVon As ObraBex.ucDate
    Friend WithEvents uctZertNr As ObraBex.ucText
    Friend WithEvents uchZertArt As ObraBex.ucHelp
    Friend WithEvents gcZert As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvZert As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bbiLogoAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogoDel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgDokument As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' Tab control of type JalviVia.MyTabControl whose two pages, xtpZert and xtpZertFBG, each hold
    ''' one complete field set.
    ''' </summary>
    Friend WithEvents xtcZert As JalviVia.MyTabControl
    Friend WithEvents xtpZert As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpZertFBG As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcZertiFBG As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Mirror of the first tab's editors with the FBG suffix, so a change to one set's fields
    ''' usually has to be made to the other as well.
    ''' </summary>
    Friend WithEvents uccZertUnzulassigFBG As ObraBex.ucCheckbox
    Friend WithEvents ucnZertProzentFBG As ObraBex.ucNumber
    Friend WithEvents uctZertDokumentFBG As ObraBex.ucText
    Friend WithEvents ucrZertBemerkungFBG As ObraBex.ucRTF
    Friend WithEvents peZertLogoFBG As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents ucdZertDatumBisFBG As ObraBex.ucDate
    Friend WithEvents ucdZertDatumVonFBG As ObraBex.ucDate
    Friend WithEvents uctZertNrFBG As ObraBex.ucText
    Friend WithEvents uchZertArtFBG As ObraBex.ucHelp
    Friend WithEvents gcZertFBG As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvZertFBG As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uctLogolizenznummer As ObraBex.ucText
    Friend WithEvents uctLogolizenznummerFBG As ObraBex.ucText
    ''' <summary>
    ''' Two SVG collections supply the ribbon icons, one for small and one for large button sizes.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uchZertNationen As ObraBex.ucHelp

    ''' <summary>
    ''' Private per-instance state: the integer _Id_Adr key, the read-only flag, the _AdrTab string
    ''' and the changed flag.
    ''' </summary>
    Private _Id_Adr As Integer
    Private _IsReadOnly As Boolean
    Private _AdrTab As String
    Private _IsChanged As Boolean

    ''' <summary>
    ''' Each event is declared with the delegate type defined on IAdrTabControls, so a host can
    ''' subscribe through the interface without knowing this concrete class.
    ''' </summary>
    Public Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    Public Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Public Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick

    ''' <summary>
    ''' The custom-action event uses LanreTo.DataAction as its delegate type rather than one defined
    ''' on the interface.
    ''' </summary>
    Public Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

    Private frmParameter As C_AdrFormParameter
    ''' <summary>
    ''' Microsoft.VisualBasic.Collection is 1-based and may be keyed by string, unlike the generic
    ''' .NET lists.
    ''' </summary>
    Private colString As Collection

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no designer component needed a container, so AndAlso
        ' short-circuits before the call; managed parts are released only when disposing is True,
        ' not on the finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the control's own handle and child controls are
        ' freed even when there is no component container.
        MyBase.Dispose(disposing)
    End Sub

End Class
