' Designer-side declarations for ucAdrTab, a DevExpress user control that holds a ribbon (pages,
' groups and bar buttons) and a tab control with three address pages, plus small and large SVG
' image collections for the ribbon items. The WithEvents fields let methods bind to their events
' with Handles clauses. Four events fulfil the IAdrTabControls contract, so a host that knows only
' the interface can react to cancel, close, save and custom actions. Dispose releases the designer
' component container before handing off to the base control.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports LanreTo
Imports CalbeTra
Imports JalviVia
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucAdrTab
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Container for designer-created non-visual components; it can stay Nothing, which is why
    ''' Dispose checks it before use.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the ribbon parts WithEvents is what permits Handles clauses on their events;
    ''' turning one into a plain field would break any handler bound that way.
    ''' </summary>
    Friend WithEvents rcAdr As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' The three pages below are the only tab pages declared here.
    ''' </summary>
    Friend WithEvents xtcAdr As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpAdresse1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpAdresse2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpAdresse3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpWeitereFunktionen As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgErweiterteSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKoordinaten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKIAusfuellen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRoute As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiWebBenutzer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogoAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogoDel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAclBerichtInfoKopf As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAclBerichtInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAclBerichtInfoFuss As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInternet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEmail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiJALVEVIAVersand As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAnruf As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgInternet As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_ADR01 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_ADR02 As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Separate small and large SVG collections provide icons at two sizes.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    'Liste

    'Domain Daten
    Private frmParameter As C_AdrFormParameter
    Private itemAdrKategorie As C_AdrItemKategorie

    'Events bbi
    Public Shadows Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    ''' <summary>
    ''' Shadows hides any base member of the same name, and each Implements clause maps the event to
    ''' IAdrTabControls, so handlers added through the interface receive what these events raise.
    ''' </summary>
    Public Shadows Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Public Shadows Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick
    Public Shadows Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call (disposing True); on
        ' the finalizer path they are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path, even when components is Nothing, so the DevExpress base control
        ' always frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
