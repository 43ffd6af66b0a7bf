' Designer-generated half of a DevExpress user control that declares its ribbon, buttons, image
' collections and a tab control whose six pages each carry one grid control and its grid view. It
' implements IHabTabControls by declaring the four events that interface requires. Dispose
' releases the designer's component container before handing cleanup to the base control.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucHabTabFHPdaten
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on the explicit path (disposing True) and only if one was
        ' created; on the finalizer path managed components are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so the base control still frees its own resources even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets any method of this partial class bind to their events
    ''' through a Handles clause.
    ''' </summary>
    Friend WithEvents rcHAB As DevExpress.XtraBars.Ribbon.RibbonControl
    ''' <summary>
    ''' Small and large SVG collections are kept as separate fields, one per icon size.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' One button per export format, named by the format it covers.
    ''' </summary>
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAktualisieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgVersandmodul As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' Each tab page is paired with a GridControl and GridView that share its name suffix, so xtp,
    ''' gc and gv with the same suffix belong together.
    ''' </summary>
    Friend WithEvents xtcJALVEVIADaten As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpJALVEVIA_ESTPRO_POS As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcJALVEVIA_ESTPRO_POS As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvJALVEVIA_ESTPRO_POS As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xtpJALVEVIA_SUPRO As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcJALVEVIA_SUPRO As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvJALVEVIA_SUPRO As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xtpJALVEVIA_KA As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcJALVEVIA_KA As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvJALVEVIA_KA As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xtpJALVEVIA_KKU As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcJALVEVIA_KKU As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvJALVEVIA_KKU As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xtpJALVEVIA_KLI As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcJALVEVIA_KLI As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvJALVEVIA_KLI As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xtpJALVEVIA_KFR As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcJALVEVIA_KFR As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvJALVEVIA_KFR As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Private, so only this class can assign it.
    ''' </summary>
    Private frmParameter As C_HabFormParameter

    ''' <summary>
    ''' Each event takes its delegate type from IHabTabControls, so subscribers holding the control
    ''' through the interface receive it.
    ''' </summary>
    Public Event OnButtonCloseClick As IHabTabControls.OnButtonCloseClickEventHandler Implements IHabTabControls.OnButtonCloseClick
    Public Event OnButtonCancelEditClick As IHabTabControls.OnButtonCancelEditClickEventHandler Implements IHabTabControls.OnButtonCancelEditClick
    Public Event OnButtonSaveClick As IHabTabControls.OnButtonSaveClickEventHandler Implements IHabTabControls.OnButtonSaveClick
    ''' <summary>
    ''' Unlike the other three events, this one uses the LanreTo.DataAction delegate rather than a
    ''' handler type nested in the interface.
    ''' </summary>
    Public Event OnCustomAction As LanreTo.DataAction Implements IHabTabControls.OnCustomAction

End Class
