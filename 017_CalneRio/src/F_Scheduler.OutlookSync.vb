' Synchronizes the scheduler's appointment storage with an Outlook calendar folder in both
' directions, limiting which items pass through filters taken from the form's date range, private
' check box and status list. The ribbon handler reads the user's preferred order from the USERS
' table and runs the import and export passes in that order. Each pass logs every item through
' AddToLog and refreshes the scheduler view afterwards. The per-item Synchronizing handlers apply
' the same date, private and status tests on both passes. The import handler also stamps each
' accepted appointment with the current user and ACL.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraPrinting.Links
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraScheduler.Exchange
Imports DevExpress.XtraScheduler.Outlook
Imports DevExpress.XtraScheduler.Outlook.Native
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraTreeList
Imports LanviVo
Imports ValvaLia
Imports ObraBex
Imports DorlaVex

Partial Public Class F_Scheduler
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiSyncOutlook_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSyncOutlook.ItemClick
        ' When no filter at all is set (both dates empty, private unchecked, no status chosen),
        ' the whole calendar range would be synchronized, so the user must confirm first;
        ' answering No aborts before anything is touched.
        If ucdDateTo.Value = "" And ucdDateFrom.Value = "" And uccPrivate.ValueChecked = False And ccbeStatus.EditValue = "" Then

            If C_MssgBox.Meldung("SI-AD-04", ucMssgBoxTyp.MB_YesNo, "", "") = MsgBoxResult.No Then Exit Sub

        End If


        ' Loads the current user's saved sync order; only the text "EXP" selects radio index 1,
        ' while a missing row or any other value falls back to index 0.
        Dim DT As DataTable = C_Data.Table("SELECT USERS.KALENDAR_SYNC_ORDER, ISNULL(USERS.KALENDAR_REMINDER_START,0) KALENDAR_REMINDER_START, USERS.KALENDAR_PATH FROM USERS WHERE ID = 0" & C_SharedData.ID_User)
        If DT.Rows.Count = 0 Then
            rgSyncOrder.SelectedIndex = 0
        Else
            rgSyncOrder.SelectedIndex = If(DT.Rows(0).Item("KALENDAR_SYNC_ORDER").ToString = "EXP", 1, 0)
        End If
        DT = Nothing

        ' The value of the selected radio item decides which pass runs first; both branches run
        ' both passes between the same Before/After calls, so only the order differs.
        If rgSyncOrder.Properties.Items(rgSyncOrder.SelectedIndex).Value = "IMP" Then
            BeforeSynchronization()
            Synchronize_Imp()
            Synchronize_Exp()
            AfterSynchronization()
        Else
            BeforeSynchronization()
            Synchronize_Exp()
            Synchronize_Imp()
            AfterSynchronization()
        End If


        ' Both passes have already refreshed the view once each; this final refresh reloads
        ' storage and control after the After step has run.
        WaitCursor.Show(Me)
        RefreshScheduler()
        SchedulerControl1.Storage.RefreshData()
        SchedulerControl1.RefreshData()
        SchedulerControl1.Refresh()
        WaitCursor.Close()

    End Sub

    ''' <summary>
    ''' Builds the window shared by the filters: an empty "from" date means one year before now, an
    ''' empty "to" date means two years after now. For example, with both fields empty, an
    ''' appointment starting 13 months ago falls outside the window.
    ''' </summary>
    Private Function CalculateCurrentWeekInterval() As TimeInterval
        Return New TimeInterval(If(ucdDateFrom.Value = "", Now().AddYears(-1), ucdDateFrom.ValueDate), If(ucdDateTo.Value = "", Now().AddYears(2), ucdDateTo.ValueDate))
    End Function

    ''' <summary>
    ''' Exports through OutlookExport with a calendar provider limited to the filter window, unlike
    ''' Synchronize_Exp, which uses the storage's export synchronizer and foreign ids.
    ''' </summary>
    Private Sub Synchronize_Exp2()

        Dim s As String = GetOutlookPath(True)

        ' GetOutlookPath returning an empty string means no target folder, so nothing is exported.
        If s = "" Then Exit Sub

        Dim exporter As New DevExpress.XtraScheduler.Outlook.OutlookExport(SchedulerStorage1)
        exporter.CalendarFolderName = s
        Dim thisWeekInterval As TimeInterval = CalculateCurrentWeekInterval()
        Dim provider As New ParameterizedCalendarProvider(thisWeekInterval)
        exporter.SetCalendarProvider(provider)
        ' Logs each appointment after Outlook accepted it; skipped items are logged by the
        ' Exporting handler instead.
        AddHandler exporter.AppointmentExported, Sub(sender As Object, e As AppointmentExportedEventArgs)
                                                     AddToLog(String.Format("Successfully synchronized: {0}", FormatAppointmentString(e.Appointment)))
                                                 End Sub
        AddHandler exporter.AppointmentExporting, AddressOf OutlookExport_AppointmentSynchronizing
        AddHandler exporter.GetAppointmentForeignId, Sub(sender As Object, e As ExchangeAppointmentEventArgs)
                                                     End Sub
        ' Builds a log line from the exception and, when the Outlook item is known, its subject,
        ' start date and time; setting Handled lets the export continue with the next item instead
        ' of stopping as the synchronizer handlers do.
        AddHandler exporter.OnException, Sub(sender As Object, e As ExchangeExceptionEventArgs)
                                             Dim message As String = e.OriginalException.Message
                                             Dim outlookException As OutlookExchangeExceptionEventArgs = TryCast(e, OutlookExchangeExceptionEventArgs)
                                             If outlookException IsNot Nothing Then
                                                 If outlookException.OutlookAppointment IsNot Nothing Then
                                                     message = message & String.Format(ControlChars.CrLf & "Event '{0}' started on {1:D} at {2}" & ControlChars.Lf, outlookException.OutlookAppointment.Subject, outlookException.OutlookAppointment.Start, outlookException.OutlookAppointment.Start.TimeOfDay)
                                                 End If
                                             End If
                                             AddToLog(message)
                                             e.Handled = True
                                         End Sub

        WaitCursor.Show(Me)
        Try
            ' Stream.Null is passed because the output goes to the Outlook calendar folder set
            ' above, not to a stream.
            exporter.Export(System.IO.Stream.Null)
        Finally
            RefreshScheduler()
            SchedulerControl1.RefreshData()
            SchedulerControl1.Refresh()
            WaitCursor.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Import counterpart of Synchronize_Exp2, using OutlookImport with the same window provider,
    ''' logging and keep-going exception handling.
    ''' </summary>
    Private Sub Synchronize_Imp2()

        Dim s As String = GetOutlookPath(True)

        If s = "" Then Exit Sub

        Dim importer As New DevExpress.XtraScheduler.Outlook.OutlookImport(SchedulerStorage1)
        importer.CalendarFolderName = s
        Dim thisWeekInterval As TimeInterval = CalculateCurrentWeekInterval()
        Dim provider As New ParameterizedCalendarProvider(thisWeekInterval)
        importer.SetCalendarProvider(provider)
        AddHandler importer.AppointmentImported, Sub(sender As Object, e As AppointmentImportedEventArgs)
                                                     AddToLog(String.Format("Successfully synchronized: {0}", FormatAppointmentString(e.Appointment)))
                                                 End Sub
        AddHandler importer.AppointmentImporting, AddressOf OutlookImport_AppointmentSynchronizing
        AddHandler importer.GetAppointmentForeignId, Sub(sender As Object, e As ExchangeAppointmentEventArgs)
                                                     End Sub
        AddHandler importer.OnException, Sub(sender As Object, e As ExchangeExceptionEventArgs)
                                             Dim message As String = e.OriginalException.Message
                                             Dim outlookException As OutlookExchangeExceptionEventArgs = TryCast(e, OutlookExchangeExceptionEventArgs)
                                             If outlookException IsNot Nothing Then
                                                 If outlookException.OutlookAppointment IsNot Nothing Then
                                                     message = message & String.Format(ControlChars.CrLf & "Event '{0}' started on {1:D} at {2}" & ControlChars.Lf, outlookException.OutlookAppointment.Subject, outlookException.OutlookAppointment.Start, outlookException.OutlookAppointment.Start.TimeOfDay)
                                                 End If
                                             End If
                                             AddToLog(message)
                                             e.Handled = True
                                         End Sub


        WaitCursor.Show(Me)
        Try
            importer.Import(System.IO.Stream.Null)
        Finally
            RefreshScheduler()
            SchedulerControl1.RefreshData()
            SchedulerControl1.Refresh()
            WaitCursor.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs the Outlook-to-scheduler pass with the storage's import synchronizer, which matches
    ''' items through a foreign id field so repeated runs update rather than duplicate.
    ''' </summary>
    Private Sub Synchronize_Imp()

        ' The counters are reset before the folder check, so they read zero even when the pass is
        ' skipped; countItemSync is later set to the source item count for the per-item
        ' Synchronized handler.
        indexItemSync = 0
        countItemSync = 0

        Dim s As String = GetOutlookPath(True)
        If s = "" Then Exit Sub

        Dim synchronizer As AppointmentImportSynchronizer = SchedulerStorage1.CreateOutlookImportSynchronizer()
        TryCast(synchronizer, ISupportCalendarFolders).CalendarFolderName = s
        countItemSync = synchronizer.SourceObjectCount
        ' "EntryID" is the appointment field that holds the Outlook item's id and links the two
        ' sides.
        synchronizer.ForeignIdFieldName = "EntryID"

        AddHandler synchronizer.AppointmentSynchronizing, AddressOf IMPsynchronizer_AppointmentSynchronizing
        AddHandler synchronizer.AppointmentSynchronized, AddressOf synchronizer_AppointmentSynchronized
        AddHandler synchronizer.OnException, AddressOf IMPsynchronizer_OnException

        SplashScreenManager.ShowForm(Me, GetType(WaitForm), True, True, False)
        SplashScreenManager.Default.SetWaitFormCaption("Outlook Import synchronization")
        Try
            synchronizer.Synchronize()
        Catch ex As System.Data.ConstraintException
            AddToLog(ex.Message)
            SplashScreenManager.CloseForm(False)
            C_MssgBox.ucMssgBox("Outlook Import" & Chr(13) & Chr(10) & ex.ToString, ucMssgBoxTyp.MB_ExclamationCritical, "", "")
            Exit Sub
        Catch ex As Exception
            SplashScreenManager.CloseForm(False)
            C_MssgBox.ucMssgBox("Outlook Import" & Chr(13) & Chr(10) & ex.ToString, ucMssgBoxTyp.MB_ExclamationCritical, "", "")
        Finally
            SplashScreenManager.CloseForm(False)
            RefreshScheduler()
            SchedulerControl1.RefreshData()
            SchedulerControl1.Refresh()
        End Try

    End Sub

    ''' <summary>
    ''' Scheduler-to-Outlook pass built like Synchronize_Imp, with its own Synchronizing,
    ''' Synchronized and exception handlers.
    ''' </summary>
    Private Sub Synchronize_Exp()

        indexItemSync = 0
        countItemSync = 0

        Dim s As String = GetOutlookPath(True)
        If s = "" Then Exit Sub

        Dim synchronizer As AppointmentExportSynchronizer = SchedulerStorage1.CreateOutlookExportSynchronizer()
        TryCast(synchronizer, ISupportCalendarFolders).CalendarFolderName = s
        countItemSync = synchronizer.SourceObjectCount
        synchronizer.ForeignIdFieldName = "EntryID"

        AddHandler synchronizer.AppointmentSynchronizing, AddressOf EXPsynchronizer_AppointmentSynchronizing
        AddHandler synchronizer.OnException, AddressOf EXPsynchronizer_OnException
        AddHandler synchronizer.AppointmentSynchronized, AddressOf Expsynchronizer_AppointmentSynchronized

        SplashScreenManager.ShowForm(Me, GetType(WaitForm), True, True, False)
        SplashScreenManager.Default.SetWaitFormCaption("Outlook Export synchronization")
        Try
            synchronizer.Synchronize()
        Catch ex As Exception
            SplashScreenManager.CloseForm(False)
            C_MssgBox.ucMssgBox("Outlook Export" & Chr(13) & Chr(10) & ex.ToString, ucMssgBoxTyp.MB_ExclamationCritical, "", "")
        Finally
            SplashScreenManager.CloseForm(False)
            RefreshScheduler()
            SchedulerControl1.RefreshData()
            SchedulerControl1.Refresh()
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the lambda handlers of the OutlookImport variant, this one terminates the
    ''' synchronizer, so the first failing item ends the import pass; Handled marks the exception as
    ''' dealt with after logging.
    ''' </summary>
    Private Sub IMPsynchronizer_OnException(sender As Object, e As ExchangeExceptionEventArgs)
        Dim message As String = e.OriginalException.Message
        Dim outlookException As OutlookExchangeExceptionEventArgs = TryCast(e, OutlookExchangeExceptionEventArgs)
        If outlookException IsNot Nothing Then
            If outlookException.OutlookAppointment IsNot Nothing Then
                message = message & String.Format(ControlChars.CrLf & "Event '{0}' started on {1:D} at {2}" & ControlChars.Lf, outlookException.OutlookAppointment.Subject, outlookException.OutlookAppointment.Start, outlookException.OutlookAppointment.Start.TimeOfDay)
            End If
        End If
        AddToLog(message)
        ' The sender is assumed to be the import synchronizer; a different sender type would make
        ' CType throw.
        CType(sender, AppointmentImportSynchronizer).Terminate()
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Export twin of IMPsynchronizer_OnException: logs, stops the export synchronizer at the first
    ''' failure and marks the exception handled.
    ''' </summary>
    Private Sub EXPsynchronizer_OnException(sender As Object, e As ExchangeExceptionEventArgs)
        Dim message As String = e.OriginalException.Message
        Dim outlookException As OutlookExchangeExceptionEventArgs = TryCast(e, OutlookExchangeExceptionEventArgs)
        If outlookException IsNot Nothing Then
            If outlookException.OutlookAppointment IsNot Nothing Then
                message = message & String.Format(ControlChars.CrLf & "Event '{0}' started on {1:D} at {2}" & ControlChars.Lf, outlookException.OutlookAppointment.Subject, outlookException.OutlookAppointment.Start, outlookException.OutlookAppointment.Start.TimeOfDay)
            End If
        End If
        AddToLog(message)
        CType(sender, AppointmentExportSynchronizer).Terminate()
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Returns the index of the first storage status whose display name equals NameStatus, as a
    ''' string, or "" when none matches; a match at index 2 yields "2". The status filters compare
    ''' this text with an Outlook busy status's numeric value, so a match needs the storage's status
    ''' order to line up with those numbers.
    ''' </summary>
    Private Function GetStatusID(NameStatus As String) As String
        Dim ID As String = ""
        For i As Integer = 0 To SchedulerStorage1.Appointments.Statuses.Count - 1
            If SchedulerStorage1.Appointments.Statuses.GetByIndex(i).DisplayName = NameStatus Then
                ID = i
                Exit For
            End If
        Next
        Return ID
    End Function

    Private Sub OutlookExport_AppointmentSynchronizing(sender As Object, e As AppointmentExportingEventArgs)

        ' The cast requires Outlook-specific event arguments; any other argument type makes CType
        ' throw.
        Dim args As OutlookAppointmentExportingEventArgs = CType(e, OutlookAppointmentExportingEventArgs)

        AddToLog(CreateSyncronizationLogString(args))

        Dim AppItem = args.OutlookAppointment

        ' Filters run only when an Outlook item is attached to the event; without one the
        ' appointment is exported unfiltered.
        If Not AppItem Is Nothing Then
            ' Or evaluates both comparisons; a start before the lower bound or after the upper
            ' bound, using the same defaults as CalculateCurrentWeekInterval, cancels the item.
            If Date.Compare(AppItem.Start, If(ucdDateFrom.Value = "", Date.Now.AddYears(-1), ucdDateFrom.ValueDate)) < 0 Or
                Date.Compare(AppItem.Start, If(ucdDateTo.Value = "", Date.Now.AddYears(2), ucdDateTo.ValueDate)) > 0 Then
                e.Cancel = True
                AddToLog("Cancelled because date condition.")
                Exit Sub
            End If

            ' With the private filter on, only items whose Outlook sensitivity is 2, the value the
            ' import maps to the PRIVATE field, pass.
            If uccPrivate.ValueChecked = True Then
                If AppItem.sensitivity <> 2 Then
                    e.Cancel = True
                    AddToLog("Cancelled because private condition.")
                    Exit Sub
                End If
            End If

            ' bStatus starts True and is cleared by the first checked status whose index text
            ' equals the busy status's numeric text ("d" format). If checked "Busy" sits at
            ' storage index 2, only an Outlook busy status with value 2 survives; every other item
            ' is cancelled.
            If ccbeStatus.EditValue <> "" Then
                Dim bStatus As Boolean = True
                For i As Integer = 0 To ccbeStatus.Properties.Items.Count - 1
                    If ccbeStatus.Properties.Items(i).CheckState = CheckState.Checked Then
                        If AppItem.BusyStatus.ToString("d") = GetStatusID(ccbeStatus.Properties.Items(i).Description) Then
                            bStatus = False
                            Exit For
                        End If
                    End If
                Next
                If bStatus Then
                    e.Cancel = True
                    AddToLog("Cancelled because status condition.")
                    Exit Sub
                End If
            End If
        End If
        Dim apt As Appointment = e.Appointment

        Dim cancelException As Boolean = False
        If apt IsNot Nothing Then
            If apt.IsRecurring Then
                cancelException = False
            Else
                cancelException = False
            End If

        End If

        If cancelException Then
            e.Cancel = True
        End If


    End Sub

    ''' <summary>
    ''' Applies the same date, private and status filters as the export handler, but to the incoming
    ''' appointment's start, and then fills the fields the local table needs.
    ''' </summary>
    Private Sub OutlookImport_AppointmentSynchronizing(sender As Object, e As AppointmentImportingEventArgs)

        ' Every Outlook import event is expected to carry these arguments; another type makes
        ' CType throw.
        Dim args As OutlookAppointmentImportingEventArgs = CType(e, OutlookAppointmentImportingEventArgs)
        AddToLog(CreateSyncronizationLogString(args))

        ' Cancelled items are never written to storage, so they also skip the field stamping
        ' below.
        If Date.Compare(e.Appointment.Start, If(ucdDateFrom.Value = "", Date.Now.AddYears(-1), ucdDateFrom.ValueDate)) < 0 Or
           Date.Compare(e.Appointment.Start, If(ucdDateTo.Value = "", Date.Now.AddYears(2), ucdDateTo.ValueDate)) > 0 Then
            e.Cancel = True
            AddToLog("Cancelled because date condition.")
            Exit Sub
        End If

        If uccPrivate.ValueChecked = True Then
            If args.OutlookAppointment.sensitivity <> 2 Then
                e.Cancel = True
                AddToLog("Cancelled because private condition.")
                Exit Sub
            End If
        End If

        If ccbeStatus.EditValue <> "" Then
            Dim bStatus As Boolean = True
            For i As Integer = 0 To ccbeStatus.Properties.Items.Count - 1
                If ccbeStatus.Properties.Items(i).CheckState = CheckState.Checked Then
                    If args.OutlookAppointment.BusyStatus.ToString("d") = GetStatusID(ccbeStatus.Properties.Items(i).Description) Then
                        bStatus = False
                        Exit For
                    End If
                End If
            Next
            If bStatus Then
                e.Cancel = True
                AddToLog("Cancelled because status condition.")
                Exit Sub
            End If
        End If

        ' Only sensitivity 2 sets PRIVATE; other values leave the custom field as the storage
        ' supplied it.
        If args.OutlookAppointment.sensitivity = 2 Then
            e.Appointment.CustomFields("PRIVATE") = True
        End If

        Dim apt As Appointment = e.Appointment

        Dim cancelException As Boolean = False
        If apt IsNot Nothing Then
            If apt.IsRecurring Then
                cancelException = False
            Else
                cancelException = False
            End If

        End If

        If cancelException Then
            e.Cancel = True
            Exit Sub
        End If

        ' Every accepted import is stamped with the current ACL and user as both creator and last
        ' editor, with now as both creation and change time.
        e.Appointment.CustomFields("ID_ACL") = C_SharedData.ID_ACL
        e.Appointment.CustomFields("ID_USERS") = C_SharedData.ID_User
        e.Appointment.CustomFields("DATUM") = Date.Now

        e.Appointment.CustomFields("ID_USERS_ANDERUNG") = C_SharedData.ID_User
        e.Appointment.CustomFields("DATUM_ANDERUNG") = Date.Now

        e.Appointment.CustomFields("ID_ACLs") = C_SharedData.ID_ACL
        e.Appointment.CustomFields("ID_USERSs") = C_SharedData.ID_User

        ' Both ACL flags start False on imported appointments.
        e.Appointment.CustomFields("ACL_UP") = False
        e.Appointment.CustomFields("ACL_DOWN") = False

    End Sub

End Class
