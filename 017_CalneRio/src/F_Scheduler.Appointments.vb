' Loads appointments and resources from SQL Server into a DataSet bound to the scheduler storage,
' and writes storage changes back through an adapter whose commands come from a SqlCommandBuilder.
' The insert, change and delete handlers call AppointmentDataAdapter.Update and then rewrite the
' appointment's rows in SCH_APPOINTMENTS_ACL and SCH_APPOINTMENTS_USERS through InsertACL and
' InsertUsers; changes to appointments linked to a WPV_PLAN row also update that row. The
' RowUpdated handler copies the new identity value into each inserted DataRow, so the insert
' handler can read the database ID. A reminder alert clears bolUpdate, which makes the next change
' or insert skip the link writes, and only the change handler sets it back. New appointments are
' prefilled with the current user and ACL and, when strModul is set, with data from a journal row
' chosen by strModul and strFields.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports DorlaVex

Partial Public Class F_Scheduler
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Holds the "Appointments" and "Resources" tables; RefreshScheduler replaces it with a new
    ''' DataSet and rebinds the storage each time it runs.
    ''' </summary>
    Public DXSchedulerDataset As DataSet
    Public AppointmentDataAdapter As SqlDataAdapter
    Private ResourceDataAdapter As SqlDataAdapter
    Private DXSchedulerConn As SqlConnection
    Friend WithEvents SchedulerControl1 As DevExpress.XtraScheduler.SchedulerControl
    Friend WithEvents SchedulerStorage1 As DevExpress.XtraScheduler.SchedulerStorage

    Private Sub RefreshScheduler()
        DXSchedulerDataset = New DataSet()
        Dim SqlSelectCommand1 As String = C_Scheduler.GetSQLAppointmenst
        Dim SqlSelectCommand2 As String = " SELECT SCH_RESOURCES.ID, SCH_RESOURCES.ID_RESOURCE, SCH_RESOURCES.RESOURCE_NAME, SCH_RESOURCES.COLOR, SCH_RESOURCES.IMAGE, SCH_RESOURCES.CUSTOMFIELD1  FROM SCH_RESOURCES"
        DXSchedulerConn = New SqlConnection(SchedulerDBConnection)
        DXSchedulerConn.Open()
        AppointmentDataAdapter = New SqlDataAdapter(SqlSelectCommand1, DXSchedulerConn)
        ' Attached before any Update, so every inserted row gets its database ID written back.
        AddHandler AppointmentDataAdapter.RowUpdated, New SqlRowUpdatedEventHandler(AddressOf AppointmentDataAdapter_RowUpdated)
        ' A failing row is marked with an error and the remaining rows are still sent; the
        ' handlers then test HasErrors before calling AcceptChanges.
        AppointmentDataAdapter.ContinueUpdateOnError = True
        Try
            AppointmentDataAdapter.Fill(DXSchedulerDataset, "Appointments")
            ResourceDataAdapter = New SqlDataAdapter(SqlSelectCommand2, DXSchedulerConn)
            ResourceDataAdapter.Fill(DXSchedulerDataset, "Resources")
        Finally
            DXSchedulerConn.Close()
        End Try
        ' The mappings are set before the DataSource is assigned below, so the storage reads the
        ' new tables with the correct field mappings.
        C_Scheduler.MapAppointmentData(SchedulerStorage1)
        C_Scheduler.MapResourceData(SchedulerStorage1)

        ' Store changes to the database.

        Dim cb As New SqlCommandBuilder(AppointmentDataAdapter)
        ' The builder derives these commands from the appointment SELECT, which only works if that
        ' query reads one table with a primary key.
        AppointmentDataAdapter.InsertCommand = cb.GetInsertCommand()
        AppointmentDataAdapter.DeleteCommand = cb.GetDeleteCommand()
        AppointmentDataAdapter.UpdateCommand = cb.GetUpdateCommand()

        SchedulerStorage1.Appointments.DataSource = DXSchedulerDataset
        SchedulerStorage1.Appointments.DataMember = "Appointments"
        SchedulerStorage1.Resources.DataSource = DXSchedulerDataset
        SchedulerStorage1.Resources.DataMember = "Resources"
    End Sub
    ''' <summary>
    ''' Runs after each row is sent to the database. It acts only on successful inserts (Status
    ''' Continue). If the database assigns 512, the DataRow's ID becomes 512, which OnApptInserted
    ''' later reads.
    ''' </summary>
    Private Sub AppointmentDataAdapter_RowUpdated(sender As Object, e As SqlRowUpdatedEventArgs)
        If e.Status = UpdateStatus.Continue AndAlso e.StatementType = StatementType.Insert Then
            Dim result As Integer = 0

            ' Retrieve the value of an auto-increment field in the parent table.
            Using cmd = New SqlCommand("SELECT @@IDENTITY", DXSchedulerConn)
                result = Convert.ToInt32(cmd.ExecuteScalar())
            End Using
            e.Row("ID") = result
        End If
    End Sub


    ''' <summary>
    ''' Persists pending appointment rows, then refreshes the link tables for each changed
    ''' appointment and writes start and description back to a linked WPV_PLAN row.
    ''' </summary>
    Private Sub OnApptChanged(sender As Object, e As PersistentObjectsEventArgs)
        AppointmentDataAdapter.Update(DXSchedulerDataset.Tables("Appointments"))
        ' AcceptChanges is called only when no row was left with an error, so failed rows keep
        ' their pending state for a later Update.
        If Not DXSchedulerDataset.HasErrors Then DXSchedulerDataset.AcceptChanges()

        ' When a reminder alert has set bolUpdate to False, only the appointment rows are saved;
        ' the link tables and WPV_PLAN are not touched.
        If e.Objects.Count > 0 And bolUpdate Then
            For i As Integer = 0 To e.Objects.Count - 1
                Dim apptChange As Appointment = CType(e.Objects(i), Appointment)
                ' Exit Sub leaves the whole handler, so the remaining objects are skipped and
                ' bolUpdate is not reset at the end.
                If apptChange Is Nothing Or apptChange.IsDisposed Then Exit Sub
                ' The ID comes from the bound DataRow rather than Appointment.Id, so it matches
                ' the database key.
                InsertACL(apptChange, apptChange.GetRow(sender).row.item("ID"))
                InsertUsers(apptChange, apptChange.GetRow(sender).row.item("ID"))
                Dim strModule As String = ""
                ' The checks run in order ADR_JOURNAL, WPV_PLAN, AUFTRAG_JOURNAL, and only
                ' WPV_PLAN acts below. An appointment that also carries an ADR_JOURNAL ID is
                ' therefore never written back to WPV_PLAN.
                If apptChange.CustomFields("ID_ADR_JOURNAL") IsNot Nothing AndAlso (Not apptChange.CustomFields("ID_ADR_JOURNAL").ToString = "") Then
                    strModule = "ADR_JOURNAL"
                ElseIf apptChange.CustomFields("ID_WPV_PLAN") IsNot Nothing AndAlso (Not apptChange.CustomFields("ID_WPV_PLAN").ToString = "") Then
                    strModule = "WPV_PLAN"
                ElseIf apptChange.CustomFields("ID_AUFTRAG_JOURNAL") IsNot Nothing AndAlso (Not apptChange.CustomFields("ID_AUFTRAG_JOURNAL").ToString = "") Then
                    strModule = "AUFTRAG_JOURNAL"
                End If

                If strModule = "WPV_PLAN" Then
                    Dim idWPVPlan = ""

                    idWPVPlan = apptChange.CustomFields("ID_WPV_PLAN").ToString
                    If idWPVPlan = "" Then Exit Sub
                    ' The date part is formatted as dd.MM.yyyy and the time part is joined without
                    ' zero padding; a start at 9:07:05 gives the time text "9:7:5". An empty
                    ' description becomes NULL and single quotes are doubled. The leading "0"
                    ' turns an ID of "42" into 042, which still compares equal to 42.
                    C_Data.ExecuteSQL("UPDATE WPV_PLAN SET DATUM_PLAN = " & IIf(apptChange.Start.ToString = "", "GETDATE()", c_format.TransDate_toSQL(c_format.to_string(apptChange.Start, "dd.MM.yyyy")) + " + " + c_format.TransTime_toSQL(apptChange.Start.Hour & ":" & apptChange.Start.Minute & ":" & apptChange.Start.Second)) & "," &
                                     " BESCHREIBUNG = " & IIf(apptChange.Description = "", "NULL", "'" & Replace(apptChange.Description, "'", "''") & "'") &
                                     " WHERE ID = 0" & idWPVPlan)
                End If
            Next
        End If

        ' Re-enables link writes after any change event that runs to its end, including one that
        ' arrives while bolUpdate was False.
        bolUpdate = True
    End Sub
    ''' <summary>
    ''' Persists new rows (the RowUpdated handler fills their IDs), passes each ID to the storage,
    ''' writes the link tables, then reloads everything and shows an info message.
    ''' </summary>
    Private Sub OnApptInserted(sender As Object, e As PersistentObjectsEventArgs)
        AppointmentDataAdapter.Update(DXSchedulerDataset.Tables("Appointments"))
        If Not DXSchedulerDataset.HasErrors Then DXSchedulerDataset.AcceptChanges()

        If e.Objects.Count > 0 And bolUpdate Then
            For i As Integer = 0 To e.Objects.Count - 1
                Dim idNewApp As Integer = 0
                Dim apptNew As Appointment = CType(e.Objects(i), Appointment)
                ' An empty ID means the insert did not return a key; the handler leaves without
                ' refreshing or showing the message.
                If CType(e.Objects(i), Appointment).GetRow(sender).row.item("ID").ToString = "" Then Exit Sub
                idNewApp = CType(e.Objects(i), Appointment).GetRow(sender).row.item("ID")
                ' Gives the storage object its database ID, so later change and delete events
                ' refer to the same key.
                SchedulerControl1.Storage.SetAppointmentId(apptNew, idNewApp)
                InsertACL(apptNew, idNewApp)
                InsertUsers(apptNew, apptNew.GetRow(sender).row.item("ID"))
            Next
            ' Rebuilds the DataSet and bindings from the database before refreshing storage and
            ' control. None of this runs while bolUpdate is False.
            RefreshScheduler()
            SchedulerControl1.Storage.RefreshData()
            SchedulerControl1.RefreshData()
            SchedulerControl1.Refresh()
            C_MssgBox.Meldung("IN-AD-09", ucMssgBoxTyp.Info, "", "")
        End If
    End Sub
    ''' <summary>
    ''' Runs regardless of bolUpdate. Each ID gets the same "0" prefix used in the other WHERE
    ''' clauses.
    ''' </summary>
    Private Sub OnApptDeleted(sender As Object, e As PersistentObjectsEventArgs)
        Dim strIdSchAppointments As String
        ' Each deleted object's ACL and user links are removed before the appointment rows are
        ' deleted.
        For i As Integer = 0 To e.Objects.Count - 1
            strIdSchAppointments = CType(e.Objects(i), Appointment).Id
            C_Data.ExecuteSQL(" DELETE FROM SCH_APPOINTMENTS_ACL WHERE ID_SCH_APPOINTMENTS= 0" & strIdSchAppointments)
            C_Data.ExecuteSQL(" DELETE FROM SCH_APPOINTMENTS_USERS WHERE ID_SCH_APPOINTMENTS= 0" & strIdSchAppointments)
        Next
        AppointmentDataAdapter.Update(DXSchedulerDataset.Tables("Appointments"))
        If Not DXSchedulerDataset.HasErrors Then DXSchedulerDataset.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Clears the flag so the change or insert that follows a reminder only saves the appointment
    ''' row.
    ''' </summary>
    Private Sub OnReminderAlert(sender As Object, e As ReminderBaseEventArgs)
        bolUpdate = False
    End Sub
    Private Sub schedulerControl1_InitNewAppointment(sender As Object, e As AppointmentEventArgs)
        ' PRIVATE defaults to True, so unless the editor changes it, InsertUsers links only the
        ' current user.
        e.Appointment.CustomFields("ID_ACL") = C_SharedData.ID_ACL
        e.Appointment.CustomFields("ID_USERS") = C_SharedData.ID_User
        e.Appointment.CustomFields("DATUM") = DateTime.Now
        e.Appointment.CustomFields("ID_USERS_ANDERUNG") = C_SharedData.ID_User
        e.Appointment.CustomFields("PRIVATE") = True

        If Not strModul = "" Then
            Dim arr(-1) As String
            ' arr(0) must hold the journal ID; with six or more parts, arr(5) and arr(6) supply
            ' subject and description below.
            arr = Split(strFields, "||*||")
            If arr.Length = 0 OrElse arr(0) = "" Then
                Exit Sub
            End If
            Dim idJournalAdr As Integer = 0
            Dim strSQl As String = ""
            Dim dtDaten As DataTable
            ' Any non-empty strModul other than the two named ones reads GEO_GTO_JOURNAL.
            Select Case strModul
                Case "ADR_JOURNAL"
                    ' CInt throws if arr(0) is not numeric.
                    idJournalAdr = CInt(arr(0))
                    strSQl = "SELECT ID, TIME_FROM,TIME_TO ,BETREFF,NOTIZ,  ID_T_KAT_JOURNAL ,ID_USERS,ID_USERS_ANDERUNG ,DATUM,DATUM_ANDERUNG  FROM ADR_JOURNAL WHERE ID =0" & idJournalAdr
                Case "AUFTRAG_JOURNAL"
                    idJournalAdr = CInt(arr(0))
                    strSQl = "SELECT ID, TIME_FROM,TIME_TO ,BETREFF,NOTIZ,  ID_T_KAT_JOURNAL ,ID_USERS,ID_USERS_ANDERUNG ,DATUM,DATUM_ANDERUNG  FROM AUFTRAG_JOURNAL WHERE ID =0" & idJournalAdr
                Case Else
                    idJournalAdr = CInt(arr(0))
                    strSQl = "SELECT ID, TIME_FROM,TIME_TO ,BETREFF,NOTIZ,  ID_T_KAT_JOURNAL ,ID_USERS,ID_USERS_ANDERUNG ,DATUM,DATUM_ANDERUNG  FROM GEO_GTO_JOURNAL WHERE ID =0" & idJournalAdr
            End Select

            dtDaten = C_Data.Table(strSQl)
            If dtDaten.Rows.Count > 0 Then
                e.Appointment.Subject = dtDaten.Rows(0)("BETREFF").ToString
                e.Appointment.Description = dtDaten.Rows(0)("NOTIZ").ToString
                ' Start falls back to the current time when TIME_FROM is empty.
                e.Appointment.Start = If(dtDaten.Rows(0)("TIME_FROM").ToString <> "", CDate(dtDaten.Rows(0)("TIME_FROM").ToString), Date.Now)
                If strModul = "ADR_JOURNAL" Then
                    e.Appointment.LabelKey = 11
                    e.Appointment.CustomFields("ID_ADR_JOURNAL") = idJournalAdr
                ElseIf strModul = "AUFTRAG_JOURNAL" Then
                    e.Appointment.LabelKey = 14
                    e.Appointment.CustomFields("ID_AUFTRAG_JOURNAL") = idJournalAdr
                Else
                    e.Appointment.CustomFields("ID_GEO_GTO_JOURNAL") = idJournalAdr
                    e.Appointment.LabelKey = 13
                End If
                Dim tmeStart, tmeEnd As DateTime
                If dtDaten.Rows(0)("TIME_FROM").ToString <> "" Then
                    tmeStart = dtDaten.Rows(0)("TIME_FROM").ToString
                Else
                    tmeStart = Date.Now
                End If
                If dtDaten.Rows(0)("TIME_TO").ToString <> "" Then
                    tmeEnd = dtDaten.Rows(0)("TIME_TO").ToString
                Else
                    tmeEnd = tmeStart
                End If
                ' A TIME_TO earlier than TIME_FROM gives a zero-length appointment; 10:00 to 09:00
                ' becomes 10:00 to 10:00.
                If tmeStart > tmeEnd Then
                    e.Appointment.End = e.Appointment.Start
                Else
                    e.Appointment.End = tmeEnd
                End If
                e.Appointment.HasReminder = True
                ' Applies only when the journal row was found, and then overrides its subject,
                ' start and end.
                If arr.Length >= 6 Then 'wenn für E-Mail und Serien-Dx->Appointment
                    e.Appointment.Subject = arr(5)
                    If arr.Length > 6 Then e.Appointment.Description = arr(6)
                    ' CDate parses the joined date and time text with the current culture.
                    tmeStart = CDate(arr(1) & " " & arr(2))  ' ARR(1) = DateFrom arr(2) = DateimeFrom'
                    e.Appointment.Start = tmeStart
                    If Not arr(3) = "" Then ' ARR(3)= DateTo arr(4) = DateimeTo '
                        tmeEnd = CDate(arr(3) & " " & arr(4))
                    Else ' wenn nur nur Text ohne SerienDxIntervall
                        tmeEnd = tmeStart
                    End If
                    If tmeStart > tmeEnd Then
                        e.Appointment.End = e.Appointment.Start
                    Else
                        e.Appointment.End = tmeEnd
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub schedulerControl1_InitAppointmentDisplayText(sender As Object, e As AppointmentDisplayTextEventArgs)
        e.Text = e.Text
    End Sub
    ''' <summary>
    ''' Saves the form layout first, then lets the MDI manager drop this form's handle.
    ''' </summary>
    Private Sub F_Scheduler_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
        c_mdi.MDIFormClose(Me.Handle, True, 0)
    End Sub
    ''' <summary>
    ''' Replaces the built-in editor with F_SchedulerNote as a modal dialog. Handled stops the
    ''' default form, and Using disposes the dialog after it closes.
    ''' </summary>
    Private Sub SchedulerControl1_EditAppointmentFormShowing(sender As Object, e As AppointmentFormEventArgs) Handles SchedulerControl1.EditAppointmentFormShowing
        Dim control As SchedulerControl = CType(sender, SchedulerControl)
        Using form As New F_SchedulerNote(control, e.Appointment, e.OpenRecurrenceForm)
            e.DialogResult = form.ShowDialog()
            e.Handled = True
        End Using
    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    ''' <summary>
    ''' Deletes this appointment's ACL rows, then inserts new ones. ACL_UP and ACL_DOWN take
    ''' precedence over the explicit ID_ACLs list, and with none of them the current ACL is used. A
    ''' pIdApp of 0 falls back to Appointment.Id.
    ''' </summary>
    Private Sub InsertACL(ByVal pAppoint As Appointment, ByVal pIdApp As Integer)
        If pAppoint Is Nothing Then Exit Sub
        If pAppoint.IsDisposed Then Exit Sub
        Dim arr() As String
        Dim boACL_UP As Boolean = CBool(pAppoint.CustomFields("ACL_UP"))
        Dim boACL_DOWN As Boolean = CBool(pAppoint.CustomFields("ACL_DOWN"))
        ' A list of "3, 7,x" inserts ACLs 3 and 7; entries that do not parse are skipped.
        arr = Split(pAppoint.CustomFields("ID_ACLs").ToString, ",")
        Dim strIdSchAppointments As String

        If pIdApp = 0 Then
            strIdSchAppointments = pAppoint.Id
        Else
            strIdSchAppointments = pIdApp
        End If
        C_Data.ExecuteSQL(" DELETE FROM SCH_APPOINTMENTS_ACL WHERE ID_SCH_APPOINTMENTS= 0" & strIdSchAppointments)

        If boACL_UP And boACL_DOWN Then

            ' With both flags set, the ACLs matched by the down-level and up-level filters are
            ' combined with UNION.
            C_Data.ExecuteSQL(" INSERT INTO SCH_APPOINTMENTS_ACL (ID_SCH_APPOINTMENTS,ID_ACL) ( SELECT " & strIdSchAppointments & " AS ID_SCH_APPOINTMENTS ,   ACL.ID AS ID_ACL  FROM ACL WHERE ID IN (         SELECT ID FROM ACL WHERE " + whereACLDownLevels() + "        UNION          SELECT ID FROM ACL WHERE " + whereACLUpLevels() + "))")
        ElseIf boACL_UP Then
            C_Data.ExecuteSQL(" INSERT INTO SCH_APPOINTMENTS_ACL (ID_SCH_APPOINTMENTS,ID_ACL) ( SELECT " & strIdSchAppointments & " AS ID_SCH_APPOINTMENTS ,  ACL.ID AS ID_ACL FROM ACL WHERE " + whereACLUpLevels() + " )  ")
        ElseIf boACL_DOWN Then
            C_Data.ExecuteSQL(" INSERT INTO SCH_APPOINTMENTS_ACL (ID_SCH_APPOINTMENTS,ID_ACL) ( SELECT " & strIdSchAppointments & " AS ID_SCH_APPOINTMENTS ,  ACL.ID AS ID_ACL FROM ACL WHERE " + whereACLDownLevels() + " )  ")
        ElseIf arr.Length > 0 AndAlso arr(0) <> "" Then
            For i As Integer = 0 To arr.Length - 1
                Dim idAcl As Integer
                If Not Integer.TryParse(arr(i).Trim(), idAcl) Then Continue For
                C_Data.ExecuteSQL(" INSERT INTO SCH_APPOINTMENTS_ACL (ID_SCH_APPOINTMENTS,ID_ACL) VALUES (" & strIdSchAppointments & "," & idAcl.ToString() & ")  ")
            Next
        Else
            ' Also reached when ID_ACLs is empty, so every appointment gets at least the current
            ' ACL.
            C_Data.ExecuteSQL(" INSERT INTO SCH_APPOINTMENTS_ACL (ID_SCH_APPOINTMENTS,ID_ACL) VALUES (" & strIdSchAppointments & "," & C_SharedData.ID_ACL & ")  ")
        End If
    End Sub
    ''' <summary>
    ''' Replaces the user links the same way InsertACL replaces ACL links. PRIVATE wins over the
    ''' ID_USERSs list.
    ''' </summary>
    Private Sub InsertUsers(ByVal pAppoint As Appointment, ByVal pIdApp As Integer)
        If pAppoint Is Nothing Or pAppoint.IsDisposed Then Exit Sub
        Dim arr() As String
        arr = Split(pAppoint.CustomFields("ID_USERSs").ToString, ",")
        Dim strIdSchAppointments As String
        If pIdApp = 0 Then
            strIdSchAppointments = pAppoint.Id
        Else
            strIdSchAppointments = pIdApp
        End If
        C_Data.ExecuteSQL(" DELETE FROM SCH_APPOINTMENTS_USERS WHERE ID_SCH_APPOINTMENTS= 0" & strIdSchAppointments)
        Dim boECL_Private As Boolean = CBool(pAppoint.CustomFields("PRIVATE"))
        If boECL_Private Then
            C_Data.ExecuteSQL(" INSERT INTO SCH_APPOINTMENTS_USERS (ID_SCH_APPOINTMENTS,ID_USERS) VALUES (" & strIdSchAppointments & "," & C_SharedData.ID_User & ")  ")
        ElseIf arr.Length = 1 AndAlso arr(0) = "" Then
            C_Data.ExecuteSQL(" INSERT INTO SCH_APPOINTMENTS_USERS (ID_SCH_APPOINTMENTS,ID_USERS) (SELECT " & strIdSchAppointments & " AS ID_SCH_APPOINTMENTS ,  USERS.ID AS ID_USERS  FROM USERS WHERE ID IN (SELECT USERS.ID FROM USERS INNER JOIN TSP_USERS_ACL ON USERS.ID = TSP_USERS_ACL.ID_USERS INNER JOIN ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL AND ACL.UNZULASSIG = 0 WHERE TSP_USERS_ACL.ID_ACL = " & C_SharedData.ID_ACL & ") )")
        Else
            For i As Integer = 0 To arr.Length - 1
                Dim idUser As Integer
                If Not Integer.TryParse(arr(i).Trim(), idUser) Then Continue For
                C_Data.ExecuteSQL(" INSERT INTO SCH_APPOINTMENTS_USERS (ID_SCH_APPOINTMENTS,ID_USERS) VALUES (" & strIdSchAppointments & "," & idUser.ToString() & ")  ")
            Next
        End If
    End Sub
    ''' <summary>
    ''' Builds a WHERE fragment from the first non-null level column of the current ACL, checked
    ''' from ID_ACL_0 to ID_ACL_4. A set ID_ACL_0 matches only that ACL; otherwise, for ID_ACL_1 = 5
    ''' it returns "ACL.ID_ACL_1 = 5", which matches every ACL sharing that value. It returns an
    ''' empty string when the row is missing or all five columns are null.
    ''' </summary>
    Public Shared Function whereACLDownLevels() As String
        whereACLDownLevels = ""
        Dim dt As DataTable
        dt = C_Data.Table(" SELECT * FROM ACL WHERE ACL.ID = " & C_SharedData.ID_ACL)
        If dt.Rows.Count > 0 Then
            If Not IsDBNull(dt.Rows(0).Item("ID_ACL_0")) Then
                whereACLDownLevels = "ACL.ID = " & C_SharedData.ID_ACL
            ElseIf Not IsDBNull(dt.Rows(0).Item("ID_ACL_1")) Then
                whereACLDownLevels = "ACL.ID_ACL_1 = " & dt.Rows(0).Item("ID_ACL_1")
            ElseIf Not IsDBNull(dt.Rows(0).Item("ID_ACL_2")) Then
                whereACLDownLevels = "ACL.ID_ACL_2 = " & dt.Rows(0).Item("ID_ACL_2")
            ElseIf Not IsDBNull(dt.Rows(0).Item("ID_ACL_3")) Then
                whereACLDownLevels = "ACL.ID_ACL_3 = " & dt.Rows(0).Item("ID_ACL_3")
            ElseIf Not IsDBNull(dt.Rows(0).Item("ID_ACL_4")) Then
                whereACLDownLevels = "ACL.ID_ACL_4 = " & dt.Rows(0).Item("ID_ACL_4")
            End If
        End If
        dt = Nothing
    End Function
End Class
