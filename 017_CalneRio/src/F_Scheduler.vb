' Partial ribbon form that hosts a DevExpress scheduler together with filter and Outlook sync
' controls. The constructor builds the designer controls and then subscribes handlers to
' appointment changes, inserts, deletes, reminder alerts, display-text setup and new-appointment
' setup. Run is the entry point. It stores the caller's module and field strings, localizes the
' form, and reads the current user's sync order from the USERS table. It then configures and
' refreshes the scheduler, fills the filter lists, restores the saved position and finally shows
' the form. FillSyncFilterStatus copies the storage's appointment statuses into the sync status
' selector.
Imports DevExpress.XtraEditors
Imports DorlaVex
Imports DevExpress.XtraScheduler
Imports LanreTo
Imports ObraBex.ucEW
Imports ObraBex
Imports GalleZa
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports System.Windows.Forms
Imports LanviVo
Imports LanviVo.C_SharedData
Imports MidetorLocCore
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTreeList.Nodes
Imports CalbeTra
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraScheduler.UI
Imports Microsoft.Office.Interop.Outlook
Imports ValvaLia
Imports DevExpress.XtraEditors.Repository
Imports JalviVia
Imports CalbeTra.C_Check
Imports JaldeRio
Imports DevExpress.Data

Partial Public Class F_Scheduler
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses, and each field
    ''' stays Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents TimeScaleRibbonPageGroup1 As DevExpress.XtraScheduler.UI.TimeScaleRibbonPageGroup
    Friend WithEvents LayoutRibbonPageGroup1 As DevExpress.XtraScheduler.UI.LayoutRibbonPageGroup
    Friend WithEvents SchedulerBarController1 As DevExpress.XtraScheduler.UI.SchedulerBarController
    Friend WithEvents DateNavigator1 As DevExpress.XtraScheduler.DateNavigator
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonGroup1 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BarButtonGroup2 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BarButtonGroup3 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents badcMainDx As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents rpgFilter As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rccPrivate As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents beiKategorie As DevExpress.XtraBars.BarEditItem
    Friend WithEvents rcbKategorie As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents beiStatus As DevExpress.XtraBars.BarEditItem
    Friend WithEvents rcbStatus As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents beiPrivate As DevExpress.XtraBars.BarEditItem
    Friend WithEvents rcePrivate As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents rpFilter As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpclACL As DevExpress.XtraScheduler.UI.RepositoryItemAppointmentResource
    Friend WithEvents RepositoryItemResourcesComboBox1 As DevExpress.XtraScheduler.UI.RepositoryItemResourcesComboBox
    Friend WithEvents RepositoryItemPopupContainerEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents riProgressBar As DevExpress.XtraScheduler.UI.RepositoryItemResourcesComboBox
    Friend WithEvents beiACL As DevExpress.XtraBars.BarEditItem
    Friend WithEvents riccbACL As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
    Friend WithEvents RepositoryItemAppointmentResource1 As DevExpress.XtraScheduler.UI.RepositoryItemAppointmentResource
    Friend WithEvents bbiSyncOutlook As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpSync As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSyncOutlook As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents ripbSync As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents bbiLogFile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pcSync As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ucdDateTo As ObraBex.ucDate
    Friend WithEvents ucdDateFrom As ObraBex.ucDate
    Friend WithEvents uccPrivate As ObraBex.ucCheckbox
    Friend WithEvents ccbeStatus As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents lcStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcSync As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rgSyncOrder As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents bbiSyncOutlookDemo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSyncExportToOutlook As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSyncImportFromOutlook As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' InitializeComponent must come first because the AddHandler calls below need
    ''' SchedulerStorage1 and SchedulerControl1 to exist; attaching to a Nothing source would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        'Outlook & Reminder Event
        AddHandler SchedulerStorage1.AppointmentsChanged, AddressOf OnApptChanged
        AddHandler SchedulerStorage1.AppointmentsInserted, AddressOf OnApptInserted
        AddHandler SchedulerStorage1.AppointmentsDeleted, AddressOf OnApptDeleted
        AddHandler SchedulerStorage1.ReminderAlert, AddressOf OnReminderAlert
        AddHandler SchedulerControl1.InitAppointmentDisplayText, AddressOf schedulerControl1_InitAppointmentDisplayText
        AddHandler SchedulerControl1.InitNewAppointment, AddressOf schedulerControl1_InitNewAppointment
    End Sub

    ''' <summary>
    ''' Both strings stay empty until Run copies its arguments into them.
    ''' </summary>
    Dim strModul As String = ""
    Dim strFields As String = ""

    Dim bolUpdate As Boolean = True
    ''' <summary>
    ''' Starts at -1, a value distinct from any non-negative identifier.
    ''' </summary>
    Dim Id_Kategorie As Integer = -1
    Dim ID_Status As Integer = -1
    Dim strACL As String = ""
    Dim strLogFile As String = ""

    Dim indexItemSync As Integer = 0
    Dim countItemSync As Integer = 0
    ''' <summary>
    ''' As a field initializer this runs when the instance is created, before the constructor body
    ''' and InitializeComponent.
    ''' </summary>
    Private SchedulerDBConnection As String = C_ConnStr.ConnStrObneZo("Sheduler")

    ''' <summary>
    ''' Run must be called after construction for the form to become visible, because Show is only
    ''' called at its end.
    ''' </summary>
    Public Sub Run(ByVal pModul As String, ByVal pFields As String)
        strModul = pModul
        strFields = pFields

        C_Loc.LoadFormStrings(Me, True)

        Dim formaction As New C_FormAction(Me)
        formaction.InitCustomActionMenu()

        ' The returned collection is indexed by the string keys requested here, so rgSyncOrder
        ' must already have at least two items.
        Dim colString = C_Loc.LoadColString(0, "1193,1194", "")
        rgSyncOrder.Properties.Items(0).Description = CStr(colString("1193"))
        rgSyncOrder.Properties.Items(1).Description = CStr(colString("1194"))

        ' KALENDAR_REMINDER_START and KALENDAR_PATH are selected, but only KALENDAR_SYNC_ORDER is
        ' used in this method.
        Dim dt As DataTable = C_Data.Table("SELECT USERS.KALENDAR_SYNC_ORDER, ISNULL(USERS.KALENDAR_REMINDER_START,0) KALENDAR_REMINDER_START, USERS.KALENDAR_PATH FROM USERS WHERE ID = 0" & CStr(ID_User))
        If dt.Rows.Count = 0 Then
            rgSyncOrder.SelectedIndex = 0
        Else
            ' Only the exact text "EXP" selects index 1. A NULL column gives an empty string
            ' through DBNull.ToString, so it falls to index 0, like a missing row.
            rgSyncOrder.SelectedIndex = If(dt.Rows(0).Item("KALENDAR_SYNC_ORDER").ToString = "EXP", 1, 0)
        End If
        dt = Nothing


        ' Grouping is set to Resource only for the duration of RefreshScheduler, and the view is
        ' switched back to ungrouped right after it. Start is set to today, so the view opens on
        ' the current date.
        SchedulerStorage1.Appointments.ResourceSharing = True
        SchedulerControl1.GroupType = SchedulerGroupType.Resource
        SchedulerControl1.Start = DateTime.Today
        RefreshScheduler()

        SchedulerControl1.GroupType = SchedulerGroupType.None

        ' The filters are filled after the refresh and grouping reset, in this fixed order.
        FillFilterKategorie()
        FillFilterStatus()
        FillFilterACL()

        FillSyncFilterStatus()

        'Position setzen
        C_Position.LoadFormDX(Me)
        ' The name of the ribbon page that is selected after the saved form layout has been loaded
        ' is passed on here.
        SetSchedulerPosition(rcScheduler.SelectedPage.Name)

        ' The form appears only after the localization, sync order, scheduler state, filters and
        ' position have all been set.
        Me.Show()

    End Sub

    ''' <summary>
    ''' Each status is appended with its Type as the value and its DisplayName as the text. An empty
    ''' status collection leaves the list empty, and a second call would add every status again
    ''' because nothing is cleared first.
    ''' </summary>
    Private Sub FillSyncFilterStatus()
        For i As Integer = 0 To SchedulerStorage1.Appointments.Statuses.Count - 1
            Dim status As AppointmentStatus = SchedulerStorage1.Appointments.Statuses.GetByIndex(i)
            ccbeStatus.Properties.Items.Add(status.Type, status.DisplayName)
        Next i
    End Sub


End Class
