' Edits who can see a scheduler appointment: which ACL groups and users it is shared with, plus
' private, ACL up and ACL down flags kept in custom fields. LoadFormData reads the flags and sets
' which pickers are enabled. FillACL then fills the ACL list from the current user's ACLs, and
' FillUsers fills the user list from the ACL selection or the flags. The toggles, popup closes and
' buttons keep strID_ACL and strID_USERS as comma-separated ID lists that match the group
' captions, and most handlers on the ACL side finish by rebuilding the user list through
' FillUsers. SaveFormData refuses to save unless a user is checked, then writes these lists and
' flags back into the appointment's custom fields.
Imports DorlaVex.C_Data
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.XtraScheduler
Imports LanviVo
Imports LanviVo.C_SharedData
Imports WfpLocCore.C_Loc

Public Class F_SchedulerNote
    ''' <summary>
    ''' Comma-separated IDs of the checked ACL entries, e.g. "3,8"; saved as the ID_ACLs custom
    ''' field.
    ''' </summary>
    Public strID_ACL As String
    ''' <summary>
    ''' Comma-separated IDs of the checked users; saved as the ID_USERSs custom field.
    ''' </summary>
    Public strID_USERS As String
    ''' <summary>
    ''' Stays 0 unless the three-argument constructor gets an appointment with an Id;
    ''' FillUsers(IdAppointment = 0) treats 0 as a new appointment, and the link queries then build
    ''' "=00", which looks up appointment 0.
    ''' </summary>
    Private ReadOnly IdAppointment As Integer
    ''' <summary>
    ''' Set in LoadFormData; FillUsers reads its ID_USERS custom field for an existing appointment.
    ''' </summary>
    Private Appointment As Appointment
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal pControl As SchedulerControl, ByVal pApt As Appointment)
        MyBase.New(pControl, pApt)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        '' Fügen Sie Initialisierungen nach dem InitializeComponent() Aufruf hinzu.
    End Sub
    ''' <summary>
    ''' The Id is read before InitializeComponent, and a Nothing Id leaves IdAppointment at 0.
    ''' </summary>
    Public Sub New(ByVal pControl As SchedulerControl, ByVal pApt As Appointment, ByVal pOpenRecurrenceForm As Boolean)
        MyBase.New(pControl, pApt, pOpenRecurrenceForm)
        ' Dieser Aufruf ist für den Designer erforderlich.
        If Not pApt.Id Is Nothing Then
            IdAppointment = CType(pApt.Id, Integer)
        End If
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent() Aufruf hinzu.
    End Sub

    Public Overrides Sub LoadFormData(pAppointment As Appointment)


        LoadFormStrings(Me, True)
        Dim tmpColl As Collection
        ' Keys "192" and "6" are pulled from the collection into the group Tags, which later
        ' handlers put in front of the group captions.
        tmpColl = LoadColString(0, "192,6", "")
        gcUsers.Tag = tmpColl.Item("192")
        gcACL.Tag = tmpColl.Item("6")

        Appointment = pAppointment
        ' A DBNull field counts as False, and any other value is converted to Boolean; the outer
        ' IIf/CType pair maps that to 1/0 and back, so the box gets the same Boolean. The next two
        ' lines work the same way.
        uccAclUp.ValueChecked = CType(IIf(CType(IIf(IsDBNull(pAppointment.CustomFields.Item("ACL_UP")), False, pAppointment.CustomFields.Item("ACL_UP")), Boolean), 1, 0), Boolean)
        uccAclDown.ValueChecked = CType(IIf(CType(IIf(IsDBNull(pAppointment.CustomFields.Item("ACL_DOWN")), False, pAppointment.CustomFields.Item("ACL_DOWN")), Boolean), 1, 0), Boolean)
        uccPrivate.ValueChecked = CType(IIf(CType(IIf(IsDBNull(pAppointment.CustomFields.Item("PRIVATE")), False, pAppointment.CustomFields.Item("PRIVATE")), Boolean), 1, 0), Boolean)
        ' The private handler forces both ACL boxes on and locked, and it rebuilds the user list
        ' before FillACL has filled the ACL list.
        If uccPrivate.ValueChecked Then
            uccPrivate_ValueChanged()
        End If

        ' The next block overrides the enabled states this block sets for the lists and buttons,
        ' so only the locks from here remain. E.g. with PRIVATE=0 and ACL_UP=1, this branch
        ' unlocks both boxes, then the next one disables the lists and buttons.
        If uccPrivate.ValueChecked Then
            uccAclDown.ValueLock = True
            uccAclUp.ValueLock = True
            rpclACL.Enabled = False
            rpclUsers.Enabled = False
            sbUsersAll.Enabled = False
            sbUsersDel.Enabled = False
            sbAclDel.Enabled = False
            sbAclAll.Enabled = False

        Else
            rpclUsers.Enabled = True
            sbUsersAll.Enabled = True
            sbUsersDel.Enabled = True
            sbAclDel.Enabled = True
            sbAclAll.Enabled = True
            uccAclDown.ValueLock = False
            uccAclUp.ValueLock = False
            rpclACL.Enabled = Not uccAclDown.ValueChecked Or Not uccAclUp.ValueChecked
        End If
        If uccAclDown.ValueChecked Or uccAclUp.ValueChecked Then
            rpclACL.Enabled = False
            rpclUsers.Enabled = False
            sbUsersAll.Enabled = False
            sbUsersDel.Enabled = False
            sbAclDel.Enabled = False
            sbAclAll.Enabled = False
        Else
            rpclACL.Enabled = True
            rpclUsers.Enabled = True
            sbUsersAll.Enabled = True
            sbUsersDel.Enabled = True
            sbAclDel.Enabled = True
            sbAclAll.Enabled = True
        End If

        ' FillACL must run before the final FillUsers, because FillUsers reads rpclACL's checked
        ' items to choose which users to list.
        FillACL()
        FillUsers(IdAppointment = 0)
        ' "=0" & ID_ACL gives e.g. "=012", which SQL reads as 12; Rows(0) needs that ACL row to
        ' exist.
        lcActualACL.Text = lcActualACL.Text & " " & Table(" SELECT LANG FROM ACL WHERE ID =0" & ID_ACL).Rows(0)(0)
        MyBase.LoadFormData(pAppointment)
    End Sub
    ''' <summary>
    ''' Builds the ACL list from the ACLs assigned to the current user (ID_User) that are not
    ''' flagged UNZULASSIG. Entries already linked to this appointment start checked, and their LANG
    ''' names are appended to the gcACL caption. Nothing is cleared first, so a second call adds the
    ''' entries again.
    ''' </summary>
    Private Sub FillACL()
        Dim tblACL_APT As DataTable = Table("SELECT ID_SCH_APPOINTMENTS ,ID_ACL FROM SCH_APPOINTMENTS_ACL WHERE ID_SCH_APPOINTMENTS =0" & IdAppointment)

        strID_ACL = ""
        Dim rData As DataTable = Table("SELECT ACL.ID, LANG " &
                           " FROM ACL" &
                           " WHERE ID IN (SELECT ACL.ID" &
                           " FROM ACL INNER JOIN" &
                           " TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL" &
                           " WHERE ACL.UNZULASSIG = 0 AND" &
                           " TSP_USERS_ACL.ID_USERS = " & ID_User & ")" &
                           " ORDER BY ACL")
        Dim strACL As String = ""
        For i As Integer = 0 To rData.Rows.Count - 1
            ' Each entry wraps a new resource with type 1 and name "ACL" whose caption is the ACL
            ' ID; LANG is passed as the visible description.
            Dim resource As Resource = Storage.CreateResource(1, "ACL")
            resource.Caption = rData.Rows(i)("ID").ToString
            Dim item As ResourceCheckedListBoxItem = New ResourceCheckedListBoxItem(resource)
            Dim ischecked As Boolean = False
            ' DataTable.Select filters the appointment's ACL links in memory; a non-empty result
            ' marks this ACL as already assigned.
            If tblACL_APT.Select("ID_ACL =" & rData.Rows(i)("ID").ToString).Length <> 0 Then
                strACL = strACL & IIf(strACL = "", "", ",") & rData.Rows(i)("LANG").ToString
                ischecked = True
            End If
            rpclACL.ResourcesCheckedListBoxControl.Items.Add(item, rData.Rows(i)("LANG").ToString, IIf(ischecked, CheckState.Checked, CheckState.Unchecked), True)
            If ischecked Then
                strID_ACL = strID_ACL & IIf(strID_ACL = "", "", ",") & rData.Rows(i)("ID").ToString
            End If
        Next
        gcACL.Text = gcACL.Text & " " & strACL
    End Sub
    ''' <summary>
    ''' pIstNew is true for a new appointment and pre-checks the current user.
    ''' </summary>
    Private Sub FillUsers(ByVal pIstNew As Boolean)
        Dim strS As String
        Dim tmpRata As DataTable
        ' The list is rebuilt on every call. A user starts checked only if linked to the
        ' appointment in SCH_APPOINTMENTS_USERS or, for a new appointment, if it is the current
        ' user, so checks made in the list before the call are not carried over, and strID_USERS
        ' is rebuilt to match.
        rpclUsers.ResourcesCheckedListBoxControl.Items.Clear()
        Dim tblUSERS_APT As DataTable = Table("SELECT ID_SCH_APPOINTMENTS ,ID_USERS FROM SCH_APPOINTMENTS_USERS WHERE ID_SCH_APPOINTMENTS =0" & IdAppointment)
        strID_USERS = ""
        Dim strACL As String
        strACL = " SELECT * FROM ACL WHERE ACL.ID = " & ID_ACL
        Dim _ID_ACL As Integer = ID_ACL
        Dim tbl As DataTable = Table(strACL)
        ' _ID_ACL becomes the first non-null of ID_ACL_4 down to ID_ACL_1. If only ID_ACL_0 is
        ' set, it takes C_SharedData.ID_ACL, and with no row or all nulls it keeps ID_ACL. It is
        ' used only when the ACL list is disabled and private is off.
        If tbl.Rows.Count > 0 Then
            If Not (IsDBNull(tbl.Rows(0)("ID_ACL_4"))) Then
                _ID_ACL = tbl.Rows(0)("ID_ACL_4")
            ElseIf Not (IsDBNull(tbl.Rows(0)("ID_ACL_3"))) Then
                _ID_ACL = tbl.Rows(0)("ID_ACL_3")
            ElseIf Not (IsDBNull(tbl.Rows(0)("ID_ACL_2"))) Then
                _ID_ACL = tbl.Rows(0)("ID_ACL_2")
            ElseIf Not (IsDBNull(tbl.Rows(0)("ID_ACL_1"))) Then
                _ID_ACL = tbl.Rows(0)("ID_ACL_1")
            ElseIf Not (IsDBNull(tbl.Rows(0)("ID_ACL_0"))) Then
                _ID_ACL = C_SharedData.ID_ACL
            End If
        End If
        tbl = Nothing
        ' The listed users depend on the ACL state. With the list enabled and nothing checked, the
        ' users of the current ACL appear; with checks, the users of any checked ACL. With the
        ' list disabled and private on, only the current user appears; with private off, the users
        ' whose ID_ACL_ZENTRALE equals _ID_ACL.
        If rpclACL.Enabled = True Then
            If rpclACL.ResourcesCheckedListBoxControl.CheckedItemsCount = 0 Then
                tmpRata = Table("SELECT USERS.ID, KURZ " &
                               " FROM USERS" &
                               " WHERE ISNULL(USERS.UNZULASSIG,0) = 0 AND " &
                               "USERS.ID IN (SELECT USERS.ID" &
                               " FROM USERS INNER JOIN" &
                               " TSP_USERS_ACL ON USERS.ID = TSP_USERS_ACL.ID_USERS" &
                               " INNER JOIN ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL AND ACL.UNZULASSIG = 0" &
                               " WHERE TSP_USERS_ACL.ID_ACL = " & ID_ACL & ")" &
                                " ORDER BY KURZ")
            Else
                ' strIn joins the checked entries' values. The "(0" prefix fuses with the first
                ' ID, so "5,7" becomes "in (05,7 )", i.e. 5 and 7.
                Dim strIn As String = ""
                For i1 As Integer = 0 To rpclACL.ResourcesCheckedListBoxControl.Items.Count - 1
                    If rpclACL.ResourcesCheckedListBoxControl.Items.Item(i1).CheckState = CheckState.Checked Then
                        strIn = strIn & IIf(strIn = "", "", ",") & rpclACL.ResourcesCheckedListBoxControl.Items.Item(i1).Value.ToString
                    End If
                Next
                tmpRata = Table("SELECT USERS.ID, KURZ " &
                               " FROM USERS" &
                               " WHERE ISNULL(USERS.UNZULASSIG,0) = 0 AND " &
                               "USERS.ID IN (SELECT USERS.ID" &
                               " FROM USERS INNER JOIN" &
                               " TSP_USERS_ACL ON USERS.ID = TSP_USERS_ACL.ID_USERS" &
                               " INNER JOIN ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL AND ACL.UNZULASSIG = 0" &
                               " WHERE TSP_USERS_ACL.ID_ACL in (0" & strIn & " )" &
                                " ) ORDER BY KURZ")
            End If
        Else
            If uccPrivate.ValueChecked Then
                tmpRata = Table("SELECT USERS.ID, KURZ  FROM USERS WHERE ID=0" & ID_User)
            Else
                tmpRata = Table("SELECT USERS.ID, KURZ  FROM USERS WHERE ISNULL(USERS.UNZULASSIG,0) = 0 AND " & "USERS.ID_ACL_ZENTRALE=0" & _ID_ACL)
            End If
        End If
        strS = ""
        For i As Integer = 0 To tmpRata.Rows.Count - 1
            ' User resources use type 2 and name "USER", with the user ID as caption and KURZ as
            ' the visible text.
            Dim resource As Resource = Storage.CreateResource(2, "USER")
            resource.Caption = tmpRata.Rows(i)("ID").ToString
            Dim item As ResourceCheckedListBoxItem = New ResourceCheckedListBoxItem(resource)
            ' blLock is never set True here, so each entry is added enabled.
            Dim ischecked As Boolean = False, blLock As Boolean = False
            If tblUSERS_APT.Select("ID_USERS =" & tmpRata.Rows(i)("ID").ToString).Length <> 0 Then
                ischecked = True
            End If
            If pIstNew Then
                If tmpRata.Rows(i)("ID").ToString = ID_User Then
                    ischecked = True
                End If
            Else
                If (Appointment.CustomFields.Item("ID_USERS").ToString = tmpRata.Rows(i)("ID").ToString) Then
                End If
            End If
            rpclUsers.ResourcesCheckedListBoxControl.Items.Add(item, tmpRata.Rows(i)("KURZ").ToString, IIf(ischecked, CheckState.Checked, CheckState.Unchecked), Not blLock)
            If ischecked Then
                strS = strS & IIf(strS = "", "", ",") & tmpRata.Rows(i)("KURZ").ToString
                strID_USERS = strID_USERS & IIf(strID_USERS = "", "", ",") & tmpRata.Rows(i)("ID").ToString
            End If
        Next
        ' The caption is rebuilt from the Tag loaded in LoadFormData plus the checked KURZ names.
        gcUsers.Text = gcUsers.Tag & ": " & " " & strS
    End Sub


    ''' <summary>
    ''' At least one user must be checked; otherwise message FE-AD-24 is shown and False is returned
    ''' before any custom field is written.
    ''' </summary>
    Public Overrides Function SaveFormData(ByVal pAppointment As Appointment) As Boolean

        Dim issel As Boolean = False
        For i As Integer = 0 To rpclUsers.ResourcesCheckedListBoxControl.Items.Count - 1
            If rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).CheckState = CheckState.Checked Then
                issel = True
                Exit For
            End If
        Next
        If Not issel Then
            C_MssgBox.Meldung("FE-AD-24", ucMssgBoxTyp.Stop1, "", "")
            Return False
        End If


        ' ID_ACL, ID_User and Now record the current ACL, the editing user and the edit time. The
        ' flags are stored as 1/0 and the ID lists as the comma-separated strings kept by the
        ' handlers.
        pAppointment.CustomFields.Item("ID_ACL") = ID_ACL
        pAppointment.CustomFields.Item("ID_USERS_ANDERUNG") = ID_User
        pAppointment.CustomFields.Item("DATUM_ANDERUNG") = Now()
        pAppointment.CustomFields.Item("PRIVATE") = IIf(uccPrivate.ValueChecked, 1, 0)
        pAppointment.CustomFields.Item("ID_ACLs") = strID_ACL
        pAppointment.CustomFields.Item("ID_USERSs") = strID_USERS
        pAppointment.CustomFields.Item("ACL_UP") = IIf(uccAclUp.ValueChecked, 1, 0)
        pAppointment.CustomFields.Item("ACL_DOWN") = IIf(uccAclDown.ValueChecked, 1, 0)
        Return MyBase.SaveFormData(pAppointment)
    End Function
    ''' <summary>
    ''' Returns True whatever was edited, so the appointment is always reported as changed.
    ''' </summary>
    Public Overrides Function IsAppointmentChanged(ByVal pAppointment As Appointment) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Turning private on forces both ACL boxes on and locked, clears all ACL checks and strID_ACL,
    ''' and unchecks every user but the current one; FillUsers then lists only the current user.
    ''' Turning it off unchecks and unlocks the ACL boxes and re-enables the pickers.
    ''' </summary>
    Private Sub uccPrivate_ValueChanged() Handles uccPrivate.ValueChanged
        If uccPrivate.ValueChecked Then
            uccAclDown.ValueChecked = True
            uccAclUp.ValueChecked = True
            uccAclDown.ValueLock = True
            uccAclUp.ValueLock = True
            rpclACL.Enabled = False
            For i As Integer = 0 To rpclACL.ResourcesCheckedListBoxControl.Items.Count - 1
                rpclACL.ResourcesCheckedListBoxControl.Items.Item(i).CheckState = CheckState.Unchecked
            Next
            rpclUsers.Enabled = False
            sbUsersAll.Enabled = False
            sbUsersDel.Enabled = False
            sbAclDel.Enabled = False
            sbAclAll.Enabled = False
            strID_ACL = ""
            gcUsers.Text = gcUsers.Tag & ": "
            For i As Integer = 0 To rpclUsers.ResourcesCheckedListBoxControl.Items.Count - 1
                If rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).Value.ToString <> ID_User Then
                    rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).CheckState = CheckState.Unchecked
                End If
            Next
        Else
            rpclUsers.Enabled = True
            sbUsersAll.Enabled = True
            sbUsersDel.Enabled = True
            sbAclDel.Enabled = True
            sbAclAll.Enabled = True

            uccAclDown.ValueChecked = False
            uccAclUp.ValueChecked = False
            uccAclDown.ValueLock = False
            uccAclUp.ValueLock = False
            ' Both boxes were just unchecked, so this evaluates to True.
            rpclACL.Enabled = Not uccAclDown.ValueChecked Or Not uccAclUp.ValueChecked
        End If
        FillUsers(IdAppointment = 0)
    End Sub
    ''' <summary>
    ''' Handles both ACL boxes. If either is on, the ACL list is cleared and disabled and all listed
    ''' users are checked; the closing FillUsers then lists the ZENTRALE group (or only the current
    ''' user in private mode) and resets the checks from the stored links.
    ''' </summary>
    Private Sub uccAcl_ValueChanged() Handles uccAclUp.ValueChanged, uccAclDown.ValueChanged
        If uccAclDown.ValueChecked Or uccAclUp.ValueChecked Then
            rpclACL.Enabled = False
            rpclUsers.Enabled = False
            sbUsersAll.Enabled = False
            sbUsersDel.Enabled = False
            sbAclDel.Enabled = False
            sbAclAll.Enabled = False
            For i As Integer = 0 To rpclACL.ResourcesCheckedListBoxControl.Items.Count - 1
                rpclACL.ResourcesCheckedListBoxControl.Items.Item(i).CheckState = CheckState.Unchecked
            Next
            gcACL.Text = "ACL: "
            strID_ACL = ""
            Dim strAcl As String = ""
            strID_USERS = ""

            gcUsers.Text = gcUsers.Tag & ": "
            For i As Integer = 0 To rpclUsers.ResourcesCheckedListBoxControl.Items.Count - 1
                rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).CheckState = CheckState.Checked
                strAcl = strAcl & IIf(strAcl = "", "", ",") & rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).ToString
                strID_USERS = strID_USERS & IIf(strID_USERS = "", "", ",") & rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).Value.ToString
            Next
            gcUsers.Text = gcUsers.Text & " " & strAcl
        Else
            rpclACL.Enabled = True
            rpclUsers.Enabled = True
            sbUsersAll.Enabled = True
            sbUsersDel.Enabled = True
            sbAclDel.Enabled = True
            sbAclAll.Enabled = True
        End If
        FillUsers(IdAppointment = 0)
    End Sub
    ''' <summary>
    ''' Fires when the ACL popup commits its value. With nothing checked it returns early and leaves
    ''' strID_ACL and the caption unchanged. Otherwise both are rebuilt from the checked entries,
    ''' and the user list is reloaded for the new selection.
    ''' </summary>
    Private Sub rpclACL_QueryResultValue(sender As Object, e As DevExpress.XtraEditors.Controls.QueryResultValueEventArgs) Handles rpclACL.QueryResultValue
        If rpclACL.ResourcesCheckedListBoxControl.CheckedItemsCount = 0 Then
            Exit Sub
        End If
        Dim strACL As String = ""
        strID_ACL = ""
        gcACL.Text = gcACL.Tag & " :"
        For i As Integer = 0 To rpclACL.ResourcesCheckedListBoxControl.Items.Count - 1
            If rpclACL.ResourcesCheckedListBoxControl.Items.Item(i).CheckState = CheckState.Checked Then
                strACL = strACL & IIf(strACL = "", "", ",") & rpclACL.ResourcesCheckedListBoxControl.Items.Item(i).ToString
                strID_ACL = strID_ACL & IIf(strID_ACL = "", "", ",") & rpclACL.ResourcesCheckedListBoxControl.Items.Item(i).Value.ToString
            End If
        Next
        gcACL.Text = gcACL.Text & " " & strACL
        FillUsers(IdAppointment = 0)
    End Sub

    ''' <summary>
    ''' Rebuilds strID_USERS and the caption from the checked user entries; an empty selection
    ''' clears both. Nothing is reloaded.
    ''' </summary>
    Private Sub rpclUsers_QueryResultValue(sender As Object, e As DevExpress.XtraEditors.Controls.QueryResultValueEventArgs) Handles rpclUsers.QueryResultValue
        If rpclUsers.ResourcesCheckedListBoxControl.CheckedItemsCount = 0 Then
            strID_USERS = ""
            gcUsers.Text = gcUsers.Tag & ": "
            Exit Sub
        End If
        Dim strUsers As String = ""
        strID_USERS = ""
        gcUsers.Text = gcUsers.Tag & ": "
        For i As Integer = 0 To rpclUsers.ResourcesCheckedListBoxControl.Items.Count - 1
            If rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).CheckState = CheckState.Checked Then
                strUsers = strUsers & IIf(strUsers = "", "", ",") & rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).ToString
                strID_USERS = strID_USERS & IIf(strID_USERS = "", "", ",") & rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).Value.ToString
            End If
        Next
        gcUsers.Text = gcUsers.Text & " " & strUsers
    End Sub
    ''' <summary>
    ''' Checks every listed user, sets strID_USERS to all their IDs and lists their names in the
    ''' caption.
    ''' </summary>
    Private Sub sbUsersAll_Click(sender As Object, e As EventArgs) Handles sbUsersAll.Click
        Dim strAcl As String = ""
        strID_USERS = ""

        gcUsers.Text = gcUsers.Tag & ": "
        For i As Integer = 0 To rpclUsers.ResourcesCheckedListBoxControl.Items.Count - 1
            rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).CheckState = CheckState.Checked
            strAcl = strAcl & IIf(strAcl = "", "", ",") & rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).ToString
            strID_USERS = strID_USERS & IIf(strID_USERS = "", "", ",") & rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).Value.ToString
        Next
        gcUsers.Text = gcUsers.Text & " " & strAcl
    End Sub
    ''' <summary>
    ''' Unchecks the enabled entries and leaves disabled ones as they are; only the disabled ones
    ''' stay in strID_USERS and the caption.
    ''' </summary>
    Private Sub sbUsersDel_Click(sender As Object, e As EventArgs) Handles sbUsersDel.Click
        Dim strAcl As String = ""
        strID_USERS = ""

        gcUsers.Text = gcUsers.Tag & ": "
        For i As Integer = 0 To rpclUsers.ResourcesCheckedListBoxControl.Items.Count - 1
            If rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).Enabled Then
                rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).CheckState = CheckState.Unchecked
            Else
                strAcl = strAcl & IIf(strAcl = "", "", ",") & rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).ToString
                strID_USERS = strID_USERS & IIf(strID_USERS = "", "", ",") & rpclUsers.ResourcesCheckedListBoxControl.Items.Item(i).Value.ToString
            End If
        Next
        gcUsers.Text = gcUsers.Text & " " & strAcl
    End Sub
    ''' <summary>
    ''' Checks every ACL entry, so when the ACL list is enabled FillUsers lists the users of all of
    ''' them. The caption uses the literal "ACL: ", not gcACL.Tag.
    ''' </summary>
    Private Sub sbAclAll_Click(sender As Object, e As EventArgs) Handles sbAclAll.Click
        Dim strAcl As String = ""
        strID_ACL = ""

        For i As Integer = 0 To rpclACL.ResourcesCheckedListBoxControl.Items.Count - 1
            rpclACL.ResourcesCheckedListBoxControl.Items.Item(i).CheckState = CheckState.Checked
            strAcl = strAcl & IIf(strAcl = "", "", ",") & rpclACL.ResourcesCheckedListBoxControl.Items.Item(i).ToString
            strID_ACL = strID_ACL & IIf(strID_ACL = "", "", ",") & rpclACL.ResourcesCheckedListBoxControl.Items.Item(i).Value.ToString
        Next
        gcACL.Text = "ACL: " & strAcl
        FillUsers(IdAppointment = 0)
    End Sub
    ''' <summary>
    ''' Clears all ACL checks and both ID lists; with the ACL list enabled, FillUsers then falls
    ''' back to the users of the current ACL.
    ''' </summary>
    Private Sub sbAclDel_Click(sender As Object, e As EventArgs) Handles sbAclDel.Click
        For i As Integer = 0 To rpclACL.ResourcesCheckedListBoxControl.Items.Count - 1
            rpclACL.ResourcesCheckedListBoxControl.Items.Item(i).CheckState = CheckState.Unchecked
        Next
        gcACL.Text = "ACL: "
        strID_ACL = ""
        strID_USERS = ""
        FillUsers(IdAppointment = 0)
    End Sub
End Class
