' Filters and logs each appointment while the DevExpress scheduler synchronizes with an Outlook
' calendar, and writes that log to a temp file. Both Synchronizing handlers run the same filter
' chain: no deletes, a start-date window, an optional private-only rule and a busy-status
' whitelist from ccbeStatus. Any appointment that fails a check is cancelled, and the import
' handler also stamps user, ACL and timestamp custom fields. Every handler appends to the
' strLogFile buffer through AddToLog; BeforeSynchronization clears it and AfterSynchronization
' saves it to disk, keeping the path in bbiLogFile.Tag for the log button. After an export, the
' Outlook EntryID is written back to the matching SCH_APPOINTMENTS row.
Imports DevExpress.Utils
Imports DevExpress.XtraBars

Imports DorlaVex
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Outlook
Imports Microsoft.Office.Interop
Imports JalviVia
Imports ObraBex
Imports LanviVo
Imports ObneZoServices

Partial Public Class F_Scheduler
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Shows progress as "index/count" in the wait form, then cancels every Delete operation before
    ''' the args are cast, so deletes never reach the filters below.
    ''' </summary>
    Private Sub IMPsynchronizer_AppointmentSynchronizing(sender As Object, e As AppointmentSynchronizingEventArgs)
        indexItemSync += 1
        Dim msg As String = "Synchronisieren: " & indexItemSync & "/" & countItemSync
        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(msg)
        If e.Operation = SynchronizeOperation.Delete Then
            Me.AddToLog("Cancelled because Delete is not enabled.")
            e.Cancel = True
            Return
        End If

        ' CType throws InvalidCastException if the synchronizer raises args that are not the
        ' Outlook subtype.
        Dim args As OutlookAppointmentSynchronizingEventArgs = CType(e, OutlookAppointmentSynchronizingEventArgs)
        ' log the synchronizing process
        Me.AddToLog(Me.CreateSyncronizationLogString(args))
        If (args.Appointment.CustomFields.Item("EntryID") Is Nothing OrElse args.Appointment.CustomFields.Item("EntryID").ToString = "") And e.Operation = SynchronizeOperation.Delete Then
            e.Cancel = True
            Exit Sub
        End If
        If args.OutlookAppointment IsNot Nothing Then
            ' An empty date editor falls back to a moving bound. With both editors empty, only
            ' Outlook items starting between one year ago and two years from now pass.
            If args.OutlookAppointment.Start < If(ucdDateFrom.Value = "", Date.Now.AddYears(-1), ucdDateFrom.ValueDate) Or args.OutlookAppointment.Start > If(ucdDateTo.Value = "", Date.Now.AddYears(2), ucdDateTo.ValueDate) Then
                e.Cancel = True
                Me.AddToLog("Cancelled because date condition.")
                Exit Sub
            End If
            ' Sensitivity is read late-bound through CObj. When the private box is checked, only
            ' items with sensitivity 2 are kept.
            If uccPrivate.ValueChecked AndAlso CObj(args.OutlookAppointment).sensitivity <> 2 Then 'OlSensitivity.olPrivate = 2
                e.Cancel = True
                Me.AddToLog("Cancelled because private condition.")
                Exit Sub
            End If
            ' bStatus starts True, meaning "no checked status matched". A checked item whose
            ' status ID equals the busy status formatted with "d" (the enum's integer, e.g. "2")
            ' clears it and keeps the appointment. The "status condition" log line is written on
            ' that match. If nothing matches, the appointment is cancelled without a log entry.
            If ccbeStatus.EditValue <> "" Then
                Dim bStatus As Boolean = True
                For i As Integer = 0 To ccbeStatus.Properties.Items.Count - 1
                    If ccbeStatus.Properties.Items(i).CheckState = CheckState.Checked Then
                        If args.OutlookAppointment.BusyStatus.ToString("d") = GetStatusID(ccbeStatus.Properties.Items(i).Description) Then
                            bStatus = False
                            Me.AddToLog("Cancelled because status condition.")
                            Exit For
                        End If
                    End If
                Next
                If bStatus = True Then
                    e.Cancel = True
                    Exit Sub
                End If

            End If
            ' Only appointments that passed every filter get here, so the PRIVATE flag is set just
            ' on kept private items.
            If CObj(args.OutlookAppointment).sensitivity = 2 Then
                e.Appointment.CustomFields.Item("PRIVATE") = True
            End If
        End If


        Dim apt As Appointment = e.Appointment
        Dim recurring As Boolean = False

        If apt IsNot Nothing Then
            If apt.IsRecurring Then
                recurring = False
            Else
                recurring = False
            End If
        End If
        If recurring Then
            e.Cancel = True
        Else
            ' Creator and modifier fields both get the current user, the ACL and the current time,
            ' whatever the operation. ACL_UP and ACL_DOWN are reset to False on every synchronized
            ' appointment.
            e.Appointment.CustomFields.Item("ID_ACL") = C_SharedData.ID_ACL
            e.Appointment.CustomFields.Item("ID_USERS") = C_SharedData.ID_User
            e.Appointment.CustomFields.Item("DATUM") = Date.Now
            e.Appointment.CustomFields.Item("ID_USERS_ANDERUNG") = C_SharedData.ID_User
            e.Appointment.CustomFields.Item("DATUM_ANDERUNG") = Date.Now
            e.Appointment.CustomFields.Item("ID_ACLs") = C_SharedData.ID_ACL
            e.Appointment.CustomFields.Item("ID_USERSs") = C_SharedData.ID_User
            e.Appointment.CustomFields.Item("ACL_UP") = False
            e.Appointment.CustomFields.Item("ACL_DOWN") = False
            Select Case e.Operation
                Case SynchronizeOperation.Insert


                Case SynchronizeOperation.Update


                Case SynchronizeOperation.Delete


            End Select
        End If
    End Sub
    ''' <summary>
    ''' Export counterpart of the import handler. It uses the same progress display, delete
    ''' cancellation and filter chain, but leaves the appointment's custom fields unchanged.
    ''' </summary>
    Private Sub EXPsynchronizer_AppointmentSynchronizing(sender As Object, e As AppointmentSynchronizingEventArgs)
        indexItemSync += 1
        Dim msg As String = "Synchronisieren: " & indexItemSync & "/" & countItemSync
        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(msg)
        If e.Operation = SynchronizeOperation.Delete Then
            Me.AddToLog("Cancelled because Delete is not enabled.")
            e.Cancel = True
            Return
        End If

        Dim args As OutlookAppointmentSynchronizingEventArgs = CType(e, OutlookAppointmentSynchronizingEventArgs)
        ' log the synchronizing process
        Me.AddToLog(Me.CreateSyncronizationLogString(args))

        If args.OutlookAppointment IsNot Nothing AndAlso (args.OutlookAppointment.EntryID <> "" And e.Operation = SynchronizeOperation.Delete) Then
            e.Cancel = True
            Exit Sub
        End If
        If args.OutlookAppointment IsNot Nothing Then
            ' Uses the same window and defaults as the import handler, so both directions accept
            ' the same date range.
            If args.OutlookAppointment.Start < If(ucdDateFrom.Value = "", Date.Now.AddYears(-1), ucdDateFrom.ValueDate) Or args.OutlookAppointment.Start > If(ucdDateTo.Value = "", Date.Now.AddYears(2), ucdDateTo.ValueDate) Then
                e.Cancel = True
                Me.AddToLog("Cancelled because date condition.")
                Exit Sub
            End If
            If uccPrivate.ValueChecked AndAlso CObj(args.OutlookAppointment).sensitivity <> 2 Then 'OlSensitivity.olPrivate = 2
                e.Cancel = True
                Me.AddToLog("Cancelled because private condition.")
                Exit Sub
            End If
            If ccbeStatus.EditValue <> "" Then
                Dim bStatus As Boolean = True
                For i As Integer = 0 To ccbeStatus.Properties.Items.Count - 1
                    If ccbeStatus.Properties.Items(i).CheckState = CheckState.Checked Then
                        If args.OutlookAppointment.BusyStatus.ToString("d") = GetStatusID(ccbeStatus.Properties.Items(i).Description) Then
                            bStatus = False
                            Me.AddToLog("Cancelled because status condition.")
                            Exit For
                        End If
                    End If
                Next
                If bStatus = True Then
                    e.Cancel = True
                    Exit Sub
                End If


            End If
        End If


        Dim apt As Appointment = e.Appointment
        Dim recurring As Boolean = False

        If apt IsNot Nothing Then
            If apt.IsRecurring Then
                recurring = False
            Else
                recurring = False
            End If
        End If
        If recurring Then
            e.Cancel = True
        Else
            Select Case e.Operation
                Case SynchronizeOperation.Insert


                Case SynchronizeOperation.Update


                Case SynchronizeOperation.Delete


            End Select
        End If
    End Sub

    ''' <summary>
    ''' Logs only the scheduler-side appointment. The Outlook item is not part of this message.
    ''' </summary>
    Private Sub synchronizer_AppointmentSynchronized(sender As Object, e As AppointmentSynchronizedEventArgs)
        AddToLog(String.Format("Successfully synchronized: {0}", Me.FormatAppointmentString(e.Appointment)))
    End Sub

    ''' <summary>
    ''' Finds the stored appointment by a linear search on Id and stops at the first match. Nothing
    ''' happens when e.Appointment is Nothing or no Id matches.
    ''' </summary>
    Private Sub Expsynchronizer_AppointmentSynchronized(sender As Object, e As AppointmentSynchronizedEventArgs)
        If e.Appointment IsNot Nothing Then
            For i As Integer = 0 To SchedulerStorage1.Appointments.Count - 1
                If e.Appointment.Id = SchedulerStorage1.Appointments(i).Id Then
                    ' Single quotes in the EntryID are doubled for the SQL literal. The "0" before
                    ' the Id keeps the WHERE clause numeric even for an empty Id; an Id of 42
                    ' yields "ID =042", which compares as 42.
                    C_Data.ExecuteSQL("UPDATE SCH_APPOINTMENTS SET EntryID ='" & CType(e, OutlookAppointmentSynchronizedEventArgs).OutlookAppointment.EntryID.Replace("'", "''") & "' WHERE SCH_APPOINTMENTS.ID =0" & SchedulerStorage1.Appointments(i).Id)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the user's stored calendar path only if it exactly equals one of the paths Outlook
    ''' reports; otherwise it returns "".
    ''' </summary>
    Private Function GetOutlookPath(pShowErr As Boolean) As String
        Dim erg As String = ""
        Dim calendarPaths As String() = {}
        Try
            calendarPaths = OutlookExchangeHelper.GetOutlookCalendarPaths()
        Catch ex As Exception
            ' A failure while listing paths always shows a message and returns "", even when
            ' pShowErr is False.
            C_MssgBox.Meldung("FE-AD-17{" & vbNewLine & "Fehler: " & ex.Message & "}", ucMssgBoxTyp.ERR, "", "")
            Return erg
        End Try

        Dim DT As DataTable
        DT = C_Data.Table("SELECT  USERS.KALENDAR_PATH FROM USERS WHERE ID = 0" & C_SharedData.ID_User)

        ' Only the first USERS row is compared. An empty table leaves erg as "".
        If DT.Rows.Count >= 1 Then
            For i As Integer = 0 To calendarPaths.Length - 1
                If DT.Rows(0).Item("KALENDAR_PATH").ToString = calendarPaths(i) Then
                    erg = calendarPaths(i)
                    Exit For
                End If
            Next
        End If
        DT = Nothing
        ' The settings hint appears only when the caller asked for errors. BeforeSynchronization
        ' passes False, so an unmatched path just shows up as blank in the log header.
        If pShowErr = True AndAlso erg = "" Then
            C_MssgBox.Meldung("FE-AD-17{" & vbNewLine & "Bitte einstellen Pfad [Einstellungen/Benutzer Rechte/Outlook Einstellungen}", ucMssgBoxTyp.ERR, "", "")
        End If
        Return erg
    End Function

    Private Sub rcScheduler_SelectedPageChanging(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageChangingEventArgs) Handles rcScheduler.SelectedPageChanging
        SetSchedulerPosition(e.Page.Name.ToString)
    End Sub

    ''' <summary>
    ''' Called with the name of the page being selected. An empty name leaves the layout unchanged.
    ''' </summary>
    Private Sub SetSchedulerPosition(pRibbonPage As String)
        If pRibbonPage <> "" Then
            If pRibbonPage = rpSync.Name Then
                pcSync.Visible = True
                Dim p As New Size
                p.Width = SchedulerControl1.Location.X
                ' Places the scheduler 5 pixels below the sync panel. A panel at Y=10 with height
                ' 40 puts the scheduler top at 55, and its height shrinks by the panel height to
                ' stay level with DateNavigator1.
                p.Height = pcSync.Height + pcSync.Location.Y + 5

                SchedulerControl1.Location = p
                SchedulerControl1.Height = DateNavigator1.Height - pcSync.Height

            Else
                pcSync.Visible = False
                ' Outside the sync page, the scheduler takes the hidden panel's position and the
                ' full navigator height.
                SchedulerControl1.Location = pcSync.Location
                SchedulerControl1.Height = DateNavigator1.Height
            End If
        End If
    End Sub

    Private Sub bbiLogFile_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLogFile.ItemClick
        ' Tag holds the path written by AfterSynchronization. It stays empty before any sync, or
        ' when writing was skipped or failed.
        If bbiLogFile.Tag = "" Then
            C_MssgBox.Meldung("FE-GL-61{Sync.Log}", ucMssgBoxTyp.ERR, "", "")
            Exit Sub
        End If

        If IO.File.Exists(bbiLogFile.Tag) Then C_PrintXtra.OpenFile(bbiLogFile.Tag)
    End Sub
    Private Sub AddToLog(pStr As String)
        ' Each entry is prefixed with a newline, so the buffer always starts with an empty line.
        strLogFile = strLogFile & vbNewLine & pStr
    End Sub
    Private Sub BeforeSynchronization()
        ' Clearing both the buffer and Tag here means the log button never opens the previous
        ' run's file once a new run has started.
        strLogFile = ""
        bbiLogFile.Tag = ""
        AddToLog(String.Format("{0} - Start synchronization with '{1}' calendar...", DateTime.Now.ToLongTimeString(), GetOutlookPath(False)))
    End Sub
    Private Sub AfterSynchronization()
        AddToLog(String.Format("{0} - Synchronization complete!", DateTime.Now.ToLongTimeString()))
        AddToLog(New String("-"c, 60))
        ' Always true at this point, because two lines were just appended.
        If strLogFile <> "" Then
            Try
                Dim strFile As String
                strFile = C_SharedData.WindowsTempPath
                ' Without a usable temp folder nothing is written and Tag stays empty, so the log
                ' button reports the error message.
                If strFile = "" Or IO.Directory.Exists(strFile) = False Then Exit Sub 'Platte nicht verwenden
                ' The file name carries a timestamp to the second, so separate runs normally get
                ' separate files.
                strFile = strFile & "\" & "Outlook_SyncLog_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".txt"
                Dim f As System.IO.FileStream = New System.IO.FileStream(strFile, System.IO.FileMode.Append, System.IO.FileAccess.Write)
                Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(f)
                ' The StreamWriter is closed only on success. If an exception occurs, the Catch
                ' below discards it, leaves Tag empty and the synchronization result is
                ' unaffected.
                sw.BaseStream.Seek(0, System.IO.SeekOrigin.End)
                sw.WriteLine(strLogFile)
                sw.Flush()
                sw.Close()
                bbiLogFile.Tag = strFile


            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' There are three overloads sharing one message format. This one logs the real operation name,
    ''' while the importing and exporting overloads use fixed labels. The cast here throws if e is
    ''' not the Outlook subtype.
    ''' </summary>
    Private Function CreateSyncronizationLogString(e As AppointmentSynchronizingEventArgs) As String
        Dim syncArgs As OutlookAppointmentSynchronizingEventArgs = CType(e, OutlookAppointmentSynchronizingEventArgs)
        Return String.Format("Trying to {0}: apt={1}, OutlookApt={2} ...",
                e.Operation.ToString(), Me.FormatAppointmentString(syncArgs.Appointment),
                Me.FormatOutlookAppointmentString(syncArgs.OutlookAppointment))
    End Function

    Private Function CreateSyncronizationLogString(e As OutlookAppointmentImportingEventArgs) As String
        Return String.Format("Trying to {0}: apt={1}, OutlookApt={2} ...",
                "sync to outlook", Me.FormatAppointmentString(e.Appointment),
                Me.FormatOutlookAppointmentString(e.OutlookAppointment))
    End Function

    Private Function CreateSyncronizationLogString(e As OutlookAppointmentExportingEventArgs) As String
        Return String.Format("Trying to {0}: apt={1}, OutlookApt={2} ...",
                "sync to ng", Me.FormatAppointmentString(e.Appointment),
                Me.FormatOutlookAppointmentString(e.OutlookAppointment))
    End Function

    ''' <summary>
    ''' A missing appointment is logged as "Null" so log lines never fail on Nothing.
    ''' </summary>
    Private Function FormatAppointmentString(apt As Appointment) As String
        If apt Is Nothing Then
            Return "Null"
        Else
            Return String.Format("[Type: {0}] Subject: {1}", apt.Type, apt.Subject)
        End If
    End Function

    ''' <summary>
    ''' Reports only the recurrence flag and the subject of the Outlook item, or "Null" when there
    ''' is none.
    ''' </summary>
    Private Function FormatOutlookAppointmentString(pOlApt As DevExpress.XtraScheduler.Outlook.Interop._AppointmentItem) As String
        If pOlApt Is Nothing Then
            Return "Null"
        Else
            Dim recurrency As String
            If pOlApt.IsRecurring Then
                recurrency = "Recurring"
            Else
                recurrency = "NonRecurring"
            End If
            Return String.Format("[{0}] Subject: {1}", recurrency, pOlApt.Subject)
        End If
    End Function
End Class
