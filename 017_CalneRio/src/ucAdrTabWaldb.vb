' Declares the designer-managed half of a DevExpress user control that implements IAdrTabControls.
' A ribbon has an action page and an export page. Below it, group controls hold ObraBex editors:
' lookups, checkboxes, text, number, date and rich-text fields. The class also holds private state
' fields and the four interface events a host subscribes to for cancel, close, save and custom
' actions. Its Dispose override releases the designer's component container before the base
' control cleans up.
Imports System.ComponentModel
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors.Filtering.Templates
Imports CalbeTra
Imports CalbeTra.T_Adressen
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports LanreTo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucAdrTabWaldb
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every ribbon item is declared WithEvents, so event handlers elsewhere in the class can
    ''' attach with Handles clauses instead of AddHandler.
    ''' </summary>
    Friend WithEvents rcAdr As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_ADR01 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_ADR02 As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The main page groups the edit and save buttons, special actions, info and close, while the
    ''' separate export page keeps the export formats in one group.
    ''' </summary>
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    ''' <summary>
    ''' gcForm is the outer frame, and gcWaldbControls contains the editor controls declared below
    ''' it.
    ''' </summary>
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcWaldbControls As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchOrtsverbandWBV As ObraBex.ucHelp
    Friend WithEvents uccIstRechnungBeitrag As ObraBex.ucCheckbox
    Friend WithEvents uccIstBankeinBeitrag As ObraBex.ucCheckbox
    Friend WithEvents uccForderfahig As ObraBex.ucCheckbox
    Friend WithEvents uccWBverteiler3 As ObraBex.ucCheckbox
    Friend WithEvents uccWBverteiler2 As ObraBex.ucCheckbox
    Friend WithEvents uccWBverteiler1 As ObraBex.ucCheckbox
    Friend WithEvents uccWBvorstand As ObraBex.ucCheckbox
    Friend WithEvents uccWBobmannStv As ObraBex.ucCheckbox
    Friend WithEvents uccWBobmann As ObraBex.ucCheckbox
    Friend WithEvents uctWBzusRevier As ObraBex.ucText
    Friend WithEvents uctWBzusForstamt As ObraBex.ucText
    Friend WithEvents ucrWBbemerkung As ObraBex.ucRTF
    Friend WithEvents uchWBadrWbFbg As ObraBex.ucHelp
    Friend WithEvents uchWBeigentumsart As ObraBex.ucHelp
    Friend WithEvents uctWBaustrittsgrund As ObraBex.ucText
    Friend WithEvents uchWBmitgliedsart As ObraBex.ucHelp
    Friend WithEvents uctWBortsverband As ObraBex.ucText
    Friend WithEvents uctWBhausname As ObraBex.ucText
    Friend WithEvents ucnWBfleacheGesamt As ObraBex.ucNumber
    Friend WithEvents ucnWBfleacheWald As ObraBex.ucNumber
    Friend WithEvents ucdWBdatumAustritt As ObraBex.ucDate
    Friend WithEvents ucdWBdatumEintritt As ObraBex.ucDate
    ''' <summary>
    ''' There are two SVG collections, one for small images and one for large images.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' These fields start at the language defaults (0, False, Nothing, False) until code assigns
    ''' them.
    ''' </summary>
    Private _Id_Adr As Integer
    Private _IsReadOnly As Boolean
    Private _AdrTab As String
    Private _IsChanged As Boolean

    ''' <summary>
    ''' Each event is bound to its IAdrTabControls member through Implements, so its delegate type
    ''' must stay identical to the one the interface declares.
    ''' </summary>
    Public Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    Public Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Public Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick
    ''' <summary>
    ''' This event uses the DataAction delegate type from LanreTo. Its signature must keep
    ''' matching the interface member, or the Implements clause fails to compile.
    ''' </summary>
    Public Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

    ''' <summary>
    ''' Id_Adr_WB is an integer separate from _Id_Adr, and like it defaults to 0.
    ''' </summary>
    Private Id_Adr_WB As Integer
    ''' <summary>
    ''' This is a Visual Basic Collection, so its items are indexed from 1, not 0.
    ''' </summary>
    Private ColString As Collection
    ''' <summary>
    ''' frmParameter stays Nothing until code assigns a C_AdrFormParameter instance.
    ''' </summary>
    Private frmParameter As C_AdrFormParameter

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing when the designer created no container. The check is also
        ' skipped when disposing is False, meaning the call came from finalization, where other
        ' managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, so the control's own resources are released even when
        ' there was no container to dispose.
        MyBase.Dispose(disposing)
    End Sub
End Class
