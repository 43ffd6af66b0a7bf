' Filters the scheduler's appointments by category, status, private flag and ACL, opens, creates
' or removes appointments tied to journal records, and runs Outlook synchronization from ribbon
' buttons. Ribbon filter editors are filled from the storage's labels and statuses and from the
' user's ACL assignments. Each change handler stores the chosen value in a form field and calls
' RefreshData, which makes the storage raise FilterAppointment per appointment so those fields
' decide visibility. When the form is shown, OpenAppointment uses the module and field string held
' on the form. whereACLUpLevels is a shared helper that builds an SQL WHERE fragment from the
' current ACL's level columns.
Partial Public Class F_Scheduler
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Checkbox state of the private filter; False means private status is ignored, True shows only
    ''' appointments whose PRIVATE field is True.
    ''' </summary>
    Private bolPrivate As Boolean

    ''' <summary>
    ''' Returns an empty string when the current ACL has no row. Otherwise it builds up to three
    ''' kinds of conditions, joined with AND. Example: ID_ACL_0=5, ID_ACL_1=7, levels 2–4 null,
    ''' current ID_ACL=7 gives "ACL.ID_ACL_1 = 7 AND ID_ACL_2 IS NULL AND ID_ACL_3 IS NULL AND
    ''' ID_ACL_4 IS NULL AND ( ID_ACL_1 =07 OR ID_ACL_1 IS NULL )".
    ''' </summary>
    Public Shared Function whereACLUpLevels() As String
        whereACLUpLevels = ""
        Dim dt = DorlaVex.C_Data.Table(" SELECT * FROM ACL WHERE ACL.ID = " & LanviVo.C_SharedData.ID_ACL)

        ' The first matching branch wins, so the deepest filled level from 4 down to 1 decides the
        ' parent condition; only a filled level 0 alone falls back to matching the ACL's own ID.
        If dt.Rows.Count > 0 Then

            If Not IsDBNull(dt.Rows(0).Item("ID_ACL_4")) Then
                whereACLUpLevels = "ACL.ID_ACL_4 = " & dt.Rows(0).Item("ID_ACL_4")
            ElseIf Not IsDBNull(dt.Rows(0).Item("ID_ACL_3")) Then
                whereACLUpLevels = "ACL.ID_ACL_3 = " & dt.Rows(0).Item("ID_ACL_3")
            ElseIf Not IsDBNull(dt.Rows(0).Item("ID_ACL_2")) Then
                whereACLUpLevels = "ACL.ID_ACL_2 = " & dt.Rows(0).Item("ID_ACL_2")
            ElseIf Not IsDBNull(dt.Rows(0).Item("ID_ACL_1")) Then
                whereACLUpLevels = "ACL.ID_ACL_1 = " & dt.Rows(0).Item("ID_ACL_1")
            ElseIf Not IsDBNull(dt.Rows(0).Item("ID_ACL_0")) Then
                whereACLUpLevels = "ACL.ID = " & LanviVo.C_SharedData.ID_ACL
            End If

            ' Each empty level of the current ACL adds an IS NULL condition for that level; the
            ' IIf adds " AND " only when text already exists.
            If IsDBNull(dt.Rows(0).Item("ID_ACL_0")) Then
                whereACLUpLevels = whereACLUpLevels & IIf(whereACLUpLevels = "", "", " AND ") & " ID_ACL_0 IS NULL"
            End If

            If IsDBNull(dt.Rows(0).Item("ID_ACL_1")) Then
                whereACLUpLevels = whereACLUpLevels & IIf(whereACLUpLevels = "", "", " AND ") & " ID_ACL_1 IS NULL"
            End If

            If IsDBNull(dt.Rows(0).Item("ID_ACL_2")) Then
                whereACLUpLevels = whereACLUpLevels & IIf(whereACLUpLevels = "", "", " AND ") & " ID_ACL_2 IS NULL"
            End If

            If IsDBNull(dt.Rows(0).Item("ID_ACL_3")) Then
                whereACLUpLevels = whereACLUpLevels & IIf(whereACLUpLevels = "", "", " AND ") & " ID_ACL_3 IS NULL"
            End If

            If IsDBNull(dt.Rows(0).Item("ID_ACL_4")) Then
                whereACLUpLevels = whereACLUpLevels & IIf(whereACLUpLevels = "", "", " AND ") & " ID_ACL_4 IS NULL"
            End If

            ' Adds a condition on the first level, from 0 upward, whose value equals the current
            ' ACL ID. The "0" prefix leaves the number unchanged, e.g. 7 becomes 07.
            If dt.Rows(0).Item("ID_ACL_0").ToString = LanviVo.C_SharedData.ID_ACL.ToString Then
                whereACLUpLevels = whereACLUpLevels & IIf(whereACLUpLevels = "", "", " AND ") & " ( ID_ACL_0 =0" & LanviVo.C_SharedData.ID_ACL &
                     " OR ID_ACL_0 IS NULL ) "
            ElseIf dt.Rows(0).Item("ID_ACL_1").ToString = LanviVo.C_SharedData.ID_ACL.ToString Then
                whereACLUpLevels = whereACLUpLevels & IIf(whereACLUpLevels = "", "", " AND ") & " ( ID_ACL_1 =0" & LanviVo.C_SharedData.ID_ACL &
                     " OR ID_ACL_1 IS NULL ) "
            ElseIf dt.Rows(0).Item("ID_ACL_2").ToString = LanviVo.C_SharedData.ID_ACL.ToString Then
                whereACLUpLevels = whereACLUpLevels & IIf(whereACLUpLevels = "", "", " AND ") & " ( ID_ACL_2 =0" & LanviVo.C_SharedData.ID_ACL &
                     " OR ID_ACL_2 IS NULL ) "
            ElseIf dt.Rows(0).Item("ID_ACL_3").ToString = LanviVo.C_SharedData.ID_ACL.ToString Then
                whereACLUpLevels = whereACLUpLevels & IIf(whereACLUpLevels = "", "", " AND ") & " ( ID_ACL_3 =0" & LanviVo.C_SharedData.ID_ACL &
                     " OR ID_ACL_3 IS NULL ) "
            ElseIf dt.Rows(0).Item("ID_ACL_4").ToString = LanviVo.C_SharedData.ID_ACL.ToString Then
                whereACLUpLevels = whereACLUpLevels & IIf(whereACLUpLevels = "", "", " AND ") & " ( ID_ACL_4 =0" & LanviVo.C_SharedData.ID_ACL &
                      " OR ID_ACL_4 IS NULL ) "
            End If
        End If

        dt = Nothing
    End Function

    Private Sub FillFilterACL()
        Dim dt As DataTable
        ' Only ACLs assigned to the current user with UNZULASSIG = 0 are offered. Each item
        ' carries the ACL ID as value and LANG as display text, so the checked list's edit value
        ' is a comma-separated list of IDs, which the filter splits.
        dt = DorlaVex.C_Data.Table("SELECT ACL.ID, LANG  FROM ACL WHERE ID IN (SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & LanviVo.C_SharedData.ID_User & ") ORDER BY ACL")
        For i As Integer = 0 To dt.Rows.Count - 1
            riccbACL.Items.Add(dt.Rows(i).Item("ID").ToString, dt.Rows(i).Item("LANG").ToString)
        Next
    End Sub

    Private Sub FillFilterKategorie()
        Dim lbl As DevExpress.XtraScheduler.AppointmentLabel
        ' The "Alle" entry has value -1, which FilterAppointment treats as no category
        ' restriction; -1 as image index means no image.
        rcbKategorie.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Alle", -1, -1))
        For i As Integer = 0 To SchedulerStorage1.Appointments.Labels.Count - 1
            lbl = SchedulerStorage1.Appointments.Labels.GetByIndex(i)
            ' The item value is the label's position in the storage, which the filter compares to
            ' the appointment's LabelKey.
            rcbKategorie.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(lbl.DisplayName, i, i))
        Next
        beiKategorie.Edit = rcbKategorie
    End Sub

    Private Sub FillFilterStatus()
        Dim status As DevExpress.XtraScheduler.AppointmentStatus
        ' Same pattern as the categories: -1 for all, then each status by position, compared later
        ' to StatusKey.
        rcbStatus.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Alle", -1, -1))
        For i As Integer = 0 To SchedulerStorage1.Appointments.Statuses.Count - 1
            status = SchedulerStorage1.Appointments.Statuses.GetByIndex(i)
            rcbStatus.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(status.DisplayName, i, i))
        Next
        beiStatus.Edit = rcbStatus
    End Sub

    ''' <summary>
    ''' Setting e.Cancel to True hides the appointment. The conditions are combined with a
    ''' non-short-circuit Or, so every check is evaluated and any single True hides it.
    ''' </summary>
    Private Sub schedulerStorage_FilterAppointment(
            ByVal sender As Object,
            ByVal e As DevExpress.XtraScheduler.PersistentObjectCancelEventArgs) Handles SchedulerStorage1.FilterAppointment

        'stored ui state in bars
        Dim categoryId As Integer = Convert.ToInt32(Id_Kategorie)
        Dim statusId As Integer = Convert.ToInt32(ID_Status)
        Dim bolACL As Boolean = False

        'get current appointment
        Dim apt As DevExpress.XtraScheduler.Appointment =
            CType(e.Object, DevExpress.XtraScheduler.Appointment)

        'check if appointment needs to be filtered out
        If strACL <> "" Then
            bolACL = True
            Dim word2() As String = Split(strACL, ",")
            For i As Integer = 0 To word2.Length - 1
                ' LTrim removes the space that follows each comma in the checked list's value;
                ' Regex.Escape keeps the ID from being read as a pattern.
                If apt.CustomFields.Item("ID_ACLs") IsNot Nothing AndAlso System.Text.RegularExpressions.Regex.IsMatch(apt.CustomFields.Item("ID_ACLs").ToString, "(^|\D)" & System.Text.RegularExpressions.Regex.Escape(LTrim(word2(i))) & "(\D|$)") Then
                    bolACL = False
                    Exit For
                End If
            Next

        End If

        ' A negative category or status means "Alle", so that check is False. For the private
        ' check, an unchecked box yields False; a checked one hides any appointment whose PRIVATE
        ' field is not True, with DBNull counted as False.
        e.Cancel =
            IIf(categoryId < 0, False, apt.LabelKey <> categoryId) _
        Or IIf(statusId < 0, False, apt.StatusKey <> statusId) _
        Or IIf(bolPrivate = False,
               bolPrivate,
               bolPrivate <> IIf(IsDBNull(apt.CustomFields.Item("PRIVATE")), False, apt.CustomFields.Item("PRIVATE"))) _
        Or bolACL
    End Sub

    Private Sub beiKategorie_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles beiKategorie.EditValueChanged
        ' The value must be stored before RefreshData, because the refresh re-runs
        ' FilterAppointment, which reads these fields.
        Id_Kategorie = beiKategorie.EditValue
        SchedulerStorage1.RefreshData()
    End Sub

    Private Sub beiStatus_EditValueChanged(sender As Object, e As EventArgs) Handles beiStatus.EditValueChanged
        ID_Status = beiStatus.EditValue
        SchedulerStorage1.RefreshData()
    End Sub

    Private Sub rcePrivate_EditValueChanged(sender As Object, e As EventArgs) Handles rcePrivate.EditValueChanged
        ' The sender is the checkbox editor itself, so its current EditValue is read directly.
        bolPrivate = CType(sender, DevExpress.XtraEditors.CheckEdit).EditValue
        SchedulerStorage1.RefreshData()
    End Sub

    Private Sub riccbACL_EditValueChanged(sender As Object, e As EventArgs) Handles riccbACL.EditValueChanged
        ' Stores the comma-separated list of checked ACL IDs; an empty string disables the ACL
        ' filter.
        strACL = CType(sender, DevExpress.XtraEditors.CheckedComboBoxEdit).EditValue
        SchedulerStorage1.RefreshData()
    End Sub

    Private Sub F_Scheduler_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Uses the module and field string kept on the form, so a journal entry requested before
        ' the form appeared is opened once it is visible.
        OpenAppointment(strModul, strFields)
    End Sub

    ''' <summary>
    ''' pFields is split on "||*||" and only the first token is used as the journal ID. Example:
    ''' "123||*||Text" opens the first appointment whose module-specific ID field reads "123". If
    ''' none matches, a new appointment is started. An empty pFields or an unknown module does
    ''' nothing.
    ''' </summary>
    Public Sub OpenAppointment(pModul As String, pFields As String)
        Select Case pModul
            Case "ADR_JOURNAL"
                Dim word2() As String = {}

                strFields = pFields
                If strFields <> "" Then word2 = Split(strFields, "||*||")
                If word2.Length > 0 Then
                    Dim bolAppFound As Boolean = False
                    ' open first appointment which matches, because no ID_GEO_GTO_JOURNAL is available
                    For i As Integer = 0 To SchedulerControl1.Storage.Appointments.Count - 1
                        If Not SchedulerControl1.Storage.Appointments.Item(i).CustomFields.Item("ID_ADR_JOURNAL") Is Nothing AndAlso SchedulerControl1.Storage.Appointments.Item(i).CustomFields.Item("ID_ADR_JOURNAL").ToString = word2(0) Then
                            bolAppFound = True
                            Dim app As DevExpress.XtraScheduler.Appointment
                            app = SchedulerControl1.Storage.Appointments.Item(i)
                            SchedulerControl1.ShowEditAppointmentForm(app)
                            Exit For
                        End If
                    Next
                    If bolAppFound = False Then SchedulerControl1.CreateNewAppointment()
                    ' Clearing strFields consumes the request.
                    strFields = ""
                End If
            Case "AUFTRAG_JOURNAL"
                Dim word2() As String = {}

                strFields = pFields
                If strFields <> "" Then word2 = Split(strFields, "||*||")
                If word2.Length > 0 Then
                    Dim bolAppFound As Boolean = False
                    ' open first appointment which matches, because no ID_GEO_GTO_JOURNAL is available
                    For i As Integer = 0 To SchedulerControl1.Storage.Appointments.Count - 1
                        If Not SchedulerControl1.Storage.Appointments.Item(i).CustomFields.Item("ID_AUFTRAG_JOURNAL") Is Nothing AndAlso SchedulerControl1.Storage.Appointments.Item(i).CustomFields.Item("ID_AUFTRAG_JOURNAL").ToString = word2(0) Then
                            bolAppFound = True
                            Dim app As DevExpress.XtraScheduler.Appointment
                            app = SchedulerControl1.Storage.Appointments.Item(i)
                            SchedulerControl1.ShowEditAppointmentForm(app)
                            Exit For
                        End If
                    Next
                    If bolAppFound = False Then SchedulerControl1.CreateNewAppointment()
                    strFields = ""
                End If
            Case "GTO_JOURNAL"
                Dim word2() As String = {}

                strFields = pFields
                If strFields <> "" Then word2 = Split(strFields, "||*||")
                If word2.Length > 0 Then
                    Dim bolAppFound As Boolean = False
                    For i As Integer = 0 To SchedulerControl1.Storage.Appointments.Count - 1
                        ' Unlike the other two modules, this one matches on the journal's own
                        ' ID_GEO_GTO_JOURNAL field.
                        If Not SchedulerControl1.Storage.Appointments.Item(i).CustomFields.Item("ID_GEO_GTO_JOURNAL") Is Nothing AndAlso SchedulerControl1.Storage.Appointments.Item(i).CustomFields.Item("ID_GEO_GTO_JOURNAL").ToString = word2(0) Then
                            bolAppFound = True
                            Dim app As DevExpress.XtraScheduler.Appointment
                            app = SchedulerControl1.Storage.Appointments.Item(i)
                            SchedulerControl1.ShowEditAppointmentForm(app)
                            Exit For
                        End If
                    Next
                    If bolAppFound = False Then SchedulerControl1.CreateNewAppointment()
                    strFields = ""
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Removes only the first appointment whose module-specific ID field equals pId. Any module
    ''' other than ADR_JOURNAL or AUFTRAG_JOURNAL uses ID_GEO_GTO_JOURNAL.
    ''' </summary>
    Public Sub DeleteJournalAppointment(pModul As String, pId As String)
        For i As Integer = 0 To SchedulerControl1.Storage.Appointments.Count - 1
            Dim strCustomField As String = "ID_GEO_GTO_JOURNAL"
            Select Case pModul
                Case "ADR_JOURNAL"
                    strCustomField = "ID_ADR_JOURNAL"
                Case "AUFTRAG_JOURNAL"
                    strCustomField = "ID_AUFTRAG_JOURNAL"
            End Select
            If Not SchedulerControl1.Storage.Appointments.Item(i).CustomFields.Item(strCustomField) Is Nothing AndAlso SchedulerControl1.Storage.Appointments.Item(i).CustomFields.Item(strCustomField).ToString = pId Then
                Dim app As DevExpress.XtraScheduler.Appointment
                app = SchedulerControl1.Storage.Appointments.Item(i)
                SchedulerStorage1.Appointments.Remove(app)
                ' Leaving right after Remove matters: the loop bound was fixed at the start, and
                ' after a removal the collection is shorter, so later indices would run past its
                ' end.
                Exit For
            End If
        Next
    End Sub


#Region "OUTLOOK-Synchronisation"

    Private Sub bbiSyncOutlookDemo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSyncOutlookDemo.ItemClick
        ' Proceeds at once if any date, private or status restriction is set. Only when all are
        ' empty does OrElse show the SI-AD-04 question, and only a No answer cancels.
        If Not (ucdDateTo.Value = "" And ucdDateFrom.Value = "" And uccPrivate.ValueChecked = False And ccbeStatus.EditValue = "") OrElse LanviVo.C_MssgBox.Meldung("SI-AD-04", LanviVo.ucMssgBoxTyp.Fragen, "", "") <> MsgBoxResult.No Then
            Dim dt As DataTable
            dt = DorlaVex.C_Data.Table("SELECT USERS.KALENDAR_SYNC_ORDER, ISNULL(USERS.KALENDAR_REMINDER_START,0) KALENDAR_REMINDER_START, USERS.KALENDAR_PATH FROM USERS WHERE ID = 0" & LanviVo.C_SharedData.ID_User)
            If dt.Rows.Count = 0 Then
                rgSyncOrder.SelectedIndex = 0
            Else
                ' "EXP" selects index 1; any other value, or no user row, selects index 0.
                rgSyncOrder.SelectedIndex = If(dt.Rows(0).Item("KALENDAR_SYNC_ORDER").ToString = "EXP", 1, 0)
            End If
            dt = Nothing

            ' The selected item's value "IMP" runs import before export; anything else runs export
            ' first. Both orders are bracketed by BeforeSynchronization and AfterSynchronization.
            If rgSyncOrder.Properties.Items(rgSyncOrder.SelectedIndex).Value = "IMP" Then
                BeforeSynchronization()
                Synchronize_Imp2()

                Synchronize_Exp2()
                AfterSynchronization()
            Else

                BeforeSynchronization()
                Synchronize_Exp2()
                Synchronize_Imp2()
                AfterSynchronization()

            End If

            ' Reloads and repaints the scheduler so synchronized appointments become visible.
            RefreshScheduler()
            SchedulerControl1.Storage.RefreshData()
            SchedulerControl1.RefreshData()
            SchedulerControl1.Refresh()
        End If
    End Sub

    Private Sub bbiSyncExportToOutlook_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSyncExportToOutlook.ItemClick
        If Not (ucdDateTo.Value = "" And ucdDateFrom.Value = "" And uccPrivate.ValueChecked = False And ccbeStatus.EditValue = "") OrElse LanviVo.C_MssgBox.Meldung("SI-AD-04", LanviVo.ucMssgBoxTyp.Fragen, "", "") <> MsgBoxResult.No Then

            ' Same guard as the combined sync, but only one direction runs, using Synchronize_Exp
            ' rather than Synchronize_Exp2.
            BeforeSynchronization()
            Synchronize_Exp()
            AfterSynchronization()

            ' The wait cursor covers only the refresh, not the synchronization before it.
            ValvaLia.WaitCursor.Show(Me)
            RefreshScheduler()
            SchedulerControl1.Storage.RefreshData()
            SchedulerControl1.RefreshData()
            SchedulerControl1.Refresh()
            ValvaLia.WaitCursor.Close()
        End If
    End Sub

    Private Sub bbiSyncImportFromOutlook_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSyncImportFromOutlook.ItemClick
        If Not (ucdDateTo.Value = "" And ucdDateFrom.Value = "" And uccPrivate.ValueChecked = False And ccbeStatus.EditValue = "") OrElse LanviVo.C_MssgBox.Meldung("SI-AD-04", LanviVo.ucMssgBoxTyp.Fragen, "", "") <> MsgBoxResult.No Then

            ' Import-only counterpart of the export button, with the same guard and refresh
            ' sequence.
            BeforeSynchronization()
            Synchronize_Imp()
            AfterSynchronization()

            ValvaLia.WaitCursor.Show(Me)
            RefreshScheduler()
            SchedulerControl1.Storage.RefreshData()
            SchedulerControl1.RefreshData()
            SchedulerControl1.Refresh()
            ValvaLia.WaitCursor.Close()
        End If
    End Sub

#End Region


End Class
