' Declares part of the partial F_Main_Ribb ribbon form class: the fields that hold its ribbon
' pages and groups, bar buttons, sub-menus, popup menus, date and toggle editors, tab pages, a
' group panel, a search control and a scheduler storage, plus private state fields. The
' DesignerGenerated attribute marks the class as kept by the Windows Forms designer. Each field
' from rpgKombiModel to scGrid is declared WithEvents, so handler methods in the class can attach
' to their events through Handles clauses. No method appears in this part, and each object field
' stays Nothing until code assigns it, except cl_ImportAutomat, which is created with the
' instance.
Imports System
Imports System.IO.Compression
Imports Newtonsoft.Json
Imports System.Collections.Concurrent

Imports System.Net.Http
Imports System.ComponentModel
Imports MidetorAI
Imports MidetorAI.schemaObjects

Imports DevExpress.BonusSkins
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.UserSkins
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.About
Imports DevExpress.Utils.Internal
Imports DevExpress.XtraEditors.ColorTextBoxWorker
Imports DevExpress.XtraGrid.Utils
Imports DevExpress.XtraLayout
Imports DevExpress.XtraScheduler
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraRichEdit
Imports DevExpress.AIIntegration
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these fields reachable from any code in the same assembly. With WithEvents,
    ''' assigning a new object to one of them moves every Handles-bound handler from the old object
    ''' to the new one, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents rpgKombiModel As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bbiAdrJournal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiWebBenutzer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEmailAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSerienAnderung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiIZ_WPV_Plan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiIZ_WPV_LNW As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiWPVImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRechDefault As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A PopupMenu shows its linked bar items only when code opens it, for example with ShowPopup
    ''' at a screen point, so it has no fixed place on the ribbon.
    ''' </summary>
    Friend WithEvents pmNode As DevExpress.XtraBars.PopupMenu
    Friend WithEvents rpWeitereFunktionen As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgErweiterteVerzFunktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgErweiterteSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAnruf As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEmailErzeugen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEinlesen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SchedulerStorage1 As DevExpress.XtraScheduler.SchedulerStorage
    Friend WithEvents rpgLohnAuswertung As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' A BarEditItem shows an editor on the ribbon whose kind comes from a repository item, and the
    ''' picked value is read from the bar item's EditValue, which is Nothing until a value is set.
    ''' </summary>
    Friend WithEvents beiDateFrom As DevExpress.XtraBars.BarEditItem
    Friend WithEvents riDateFrom As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents beiDateTo As DevExpress.XtraBars.BarEditItem
    Friend WithEvents riDateTo As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents bbiR_LohnArbeitAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmDxReport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiLohnAusdruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiWPVExport As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The toggle-switch repository item supplies an on/off editor, and a BarToggleSwitchItem
    ''' exposes its state through its Boolean Checked property.
    ''' </summary>
    Friend WithEvents ritsLohnAbschliessen As DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch
    Friend WithEvents btsiLohnAbschliessen As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents bbiAktualisieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOffnen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportAdrKaufer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportAdrVerkaufer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEinlesenAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStorno As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStornoNew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSerienbeleg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSelHabSerienAnder As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' An XtraTabControl shows one XtraTabPage at a time; changing SelectedTabPage swaps which page
    ''' is visible without disposing the controls on the other page.
    ''' </summary>
    Friend WithEvents xtcMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpGrid As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpUserControl As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents bbiCocpitDocumnts As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiTAAssistantAusWB As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiTAAssistantAusRech As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiTAPlanAusWB As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiTAPlanAusRech As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogistikFreigaben As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogistikAcl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogistikEmail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportAdrUnternehmer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportAdrRucker As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLfsAbgleich As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' These two items let the user change the DevExpress skin and its color palette at run time
    ''' through the default look-and-feel settings.
    ''' </summary>
    Friend WithEvents sddbiSkin As DevExpress.XtraBars.SkinDropDownButtonItem
    Friend WithEvents sprgbiSkinColorPalette As DevExpress.XtraBars.SkinPaletteRibbonGalleryBarItem
    Friend WithEvents bbiPreviewSpalten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogistikAbgeschlossen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPreviewEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmPreviewRow As DevExpress.XtraBars.PopupMenu
    ''' <summary>
    ''' A BarSubItem opens a drop-down of the bar items linked to it, so the buttons grouped under
    ''' it are reached through one ribbon entry.
    ''' </summary>
    Friend WithEvents bsiHDSSerienAnder As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiHDSMove As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHDSCopy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHDSDel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogistikSerienAnder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiTAAssistantAusBM As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiTAAssistantAusDC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiTAAssistant As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bsiTAPlan As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiLogistikNeuAusVorlage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLogistikVorlage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLfsGroupAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLfsGroupDel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLfsSubTransport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiListeVerschieben As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStehverschieben As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSelSerienAnder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSeriendruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGridFilteringUI As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDemo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEudrServiceGetInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEudrServiceGetStatment As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEudrServiceSubmit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiEudrService As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiHabOld As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCIMAbgleichLfs As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVertrageExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVertrageMail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAIAssistant As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgKI As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgVertrage As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' GroupControl is a captioned container panel. SearchControl is a search text box that filters
    ''' the control set as its Client, and does nothing while Client is unset.
    ''' </summary>
    Friend WithEvents gcGridFilter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents scGrid As DevExpress.XtraEditors.SearchControl


    ''' <summary>
    ''' Boolean fields start as False and String fields as Nothing when the form is created, so code
    ''' that reads them before assignment sees those values.
    ''' </summary>
    Private bolLoad As Boolean

    ''' <summary>
    ''' Dim at class level declares a Private field, the same access as the Private fields around
    ''' it.
    ''' </summary>
    Dim MainFrom As String
    Dim MainWhere As String
    ''' <summary>
    ''' ReadOnly allows assignment only in this declaration or in a constructor of the class. With
    ''' no initializer here, it stays Nothing unless a constructor sets it.
    ''' </summary>
    Private ReadOnly alModel As ArrayList
    Private cbMain As CalbeTra.ModuleConfig
    Private skinProcessing As Boolean
    Private ColADRUnzulasig As String
    Private ColString As Collection
    ''' <summary>
    ''' The type is fully qualified because the file imports Microsoft.Data.SqlClient, which has its
    ''' own SqlDataAdapter; the qualified name selects the System.Data.SqlClient type, and the two
    ''' types cannot be swapped for each other.
    ''' </summary>
    Private AppointmentDataAdapter As System.Data.SqlClient.SqlDataAdapter
    Private dtFullText As DataTable
    Dim LastLizenz As String

    ''' <summary>
    ''' Created together with the form instance. ReadOnly keeps this reference fixed, so all code in
    ''' the class works with the same C_Automat object for the form's lifetime.
    ''' </summary>
    Private ReadOnly cl_ImportAutomat As New C_Automat
    ''' <summary>
    ''' Unlike cl_ImportAutomat, this field and cl_Alert below have no initializer and are Nothing
    ''' until code assigns them.
    ''' </summary>
    Private cl_refreshManager As LanreTo.C_AutoRefreshManager
    Private cl_Alert As CalneRio.C_Alert
    Private lastSelectedNode As String
#Disable Warning CA2213 ' Disposable fields should be disposed
    Private bolSlaveForm As Boolean
    Private ArbeitsPlatz_Caption As String
    Private ArbeitsPlatz_Kod As String

#Enable Warning CA2213 ' Disposable fields should be disposed


End Class
