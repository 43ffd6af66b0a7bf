' Main ribbon form's lifecycle and navigation handlers: opening, closing, jumping to a navigation
' tree node, building the quick-edit dropdown, syncing reminder appointments, and starting a phone
' call or e-mail for grid rows. On Shown, the form runs the APP/OPEN add-on and may load scheduler
' reminders. It starts the background import and export agents and, after a delay, the messenger.
' On closing, the user is asked to confirm, then the add-on, position save, logout and optional
' database backup run in that order. Navigation works in two steps: FocusSpecificTlNode picks the
' bar group and its tree list, and the recursive FindTlNodeByTag finds the target node inside it.
Imports ObneZo.c_mdiRun
Imports DevExpress.XtraBars

Imports DevExpress.XtraReports
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Utils
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors

Imports System.Runtime.ExceptionServices
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars.Ribbon
Imports LanreTo
Imports JaldeRio
Imports CalneRio
Imports LanviVo
Imports CalbeTra

Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTreeList
Imports DevExpress.Utils.Internal
Imports CalneRio.FormActionParameter
Imports DevExpress.XtraEditors.Internal
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraScheduler.Forms
Imports DevExpress.XtraScheduler
Imports System.Data.SqlClient
Imports DevExpress.RichEdit.Model
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.AIIntegration.Blazor.Chat
Imports DevExpress.XtraScheduler.Drawing

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Takes a selector shaped "Category" or "Category|Object" and returns True only when a node
    ''' was focused. With "Cat|Obj", it first activates the group whose Tag is "Cat", then searches
    ''' that group's tree for a node tagged "Obj". A selector with three or more parts skips the
    ''' object search and is handled like a category-only one.
    ''' </summary>
    Private Function FocusSpecificTlNode(ByVal SelNode As String) As Boolean
        Dim strSubStrings() As String = Split(SelNode, "|")

        If strSubStrings.Length >= 1 Then 'anspringen des Vorgabe-Nodes
            Dim strNodeCategorie As String = strSubStrings(0) 'Kategorie
            ' Group tags are compared to the first segment. The loop stops at the first group that
            ' matches, so a duplicate tag later in the list is never reached.
            For i = 0 To nbc.Groups.Count - 1 'zur Kategorie springen 
                If nbc.Groups(i).Tag = strNodeCategorie Then
                    nbc.ActiveGroup = nbc.Groups(i)
                    ' When the first group (index 0) matches, neither the recursive tree pass nor
                    ' the nbc_tl reassignment runs, so nbc_tl keeps whatever tree it last pointed
                    ' to. Every other group has its tree list as the first control of its
                    ' container.
                    If i <> 0 Then
                        Call treeviewRecursive(CType(CType(nbc.Groups(i).ControlContainer, System.Windows.Forms.Control).Controls(0), TreeList).Nodes)
                        nbc_tl = CType(DirectCast(nbc.Groups(i).ControlContainer, System.Windows.Forms.Control).Controls(0), TreeList)

                    End If

                    Exit For
                End If
            Next

            If strSubStrings.Length = 2 Then 'es wurde auch ein Object angegeben
                Dim strNodeObject As String = strSubStrings(1)
                ' Each top-level node is the root of a depth-first search. The first match in root
                ' order wins.
                For i = 0 To nbc_tl.Nodes.Count - 1
                    Dim tn = FindTlNodeByTag(nbc_tl.Nodes(i), strNodeObject)
                    If tn IsNot Nothing Then
                        ' A match that is hidden ends the search, so the function falls through to
                        ' return False rather than looking for another node with the same tag.
                        If Not tn.Visible Then
                            Exit For
                        End If
                        nbc_tl.FocusedNode = tn
                        ' The after-focus handler is called directly with a fresh NodeEventArgs,
                        ' so its follow-up work runs for this node just as it would for the node
                        ' the code focused.
                        Dim nea As New DevExpress.XtraTreeList.NodeEventArgs(tn)
                        Call tl_AfterFocusNode(tn, nea)

                        Return True
                    End If
                Next
            Else 'kein Object, nur Kategorie
                For i = 0 To nbc_tl.Nodes.Count - 1
                    ' With no object part, the first top-level node that is visible and has a
                    ' non-empty Tag is chosen. A Nothing Tag compares equal to "" in VB, so
                    ' untagged nodes are skipped.
                    If nbc_tl.Nodes(i).Tag <> "" And nbc_tl.Nodes(i).Visible Then
                        nbc_tl.FocusedNode = nbc_tl.Nodes(i)
                        Dim nea As New DevExpress.XtraTreeList.NodeEventArgs(nbc_tl.Nodes(i))
                        Call tl_AfterFocusNode(nbc_tl.Nodes(i), nea)
                        Return True
                    End If
                Next
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Pre-order depth-first search: the node itself is tested before its children, and children
    ''' are visited in index order. Returns the first node whose Tag equals strTag, or Nothing when
    ''' the subtree has no such node.
    ''' </summary>
    Private Function FindTlNodeByTag(ByVal tn As DevExpress.XtraTreeList.Nodes.TreeListNode, ByVal strTag As String) As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim ssb As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing

        If tn.Tag = strTag Then
            ssb = tn

        Else
            If tn.HasChildren Then
                For ibN As Integer = 0 To tn.Nodes.Count - 1

                    ' The recursion stops at the first child subtree that yields a match, so later
                    ' siblings are not searched.
                    Dim ssb_child = FindTlNodeByTag(tn.Nodes(ibN), strTag)
                    If ssb_child IsNot Nothing Then
                        ssb = ssb_child
                        Exit For
                    End If
                Next
            End If
        End If

        Return ssb

    End Function

    ''' <summary>
    ''' Runs once the form is displayed. Work that needs the visible form and a logged-in user
    ''' (add-on, reminders, background agents, messenger, MDI hook) is started here rather than in
    ''' the constructor.
    ''' </summary>
    Private Sub F_Main_Ribb_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Slave instances skip the APP/OPEN add-on. Everything after this block runs for both
        ' kinds of instance.
        If Me.bolSlaveForm = False Then 'nur nach vollständigem Start wird diese Aktionen ausgeführt
            Dim ofa As New C_FormAction(Me)
            ofa.ExecuteCustomAddOn("APP", "OPEN", FillParamters("APP_OPEN", ""))

        End If

        'Calendar
        Dim dt = DorlaVex.C_Data.Table("SELECT  ISNULL(USERS.KALENDAR_REMINDER_START,0) as KALENDAR_REMINDER_START  FROM USERS WHERE ID = 0" & C_SharedData.ID_User)

        ' The string concatenation places the user id right after a literal 0. For user 42 the
        ' clause becomes "ID = 042", which SQL Server reads as 42. Reminders load only when that
        ' user's stored flag is true; ISNULL turns a missing flag into 0.
        If dt.Rows.Count > 0 AndAlso dt.Rows(0)("KALENDAR_REMINDER_START") = True Then
            InitSchedulerReminder()
        End If
        dt = Nothing

        'Agent Import Export Automate
        Me.cl_ImportAutomat.ImpJALVEVIA_Background.Start_Import()
        ' Each background agent is started in turn on the UI thread. Only the last call in this
        ' group is described as fetching incoming mail and pickup status.
        Me.cl_ImportAutomat.ImpNG_Mobile_Background.Start_Import()
        Me.cl_ImportAutomat.ImpSteh_Background.Start_Import()
        Me.cl_ImportAutomat.ExpStehStammdaten_Background.Start_Import()
        C_LogistikJALVEVIA_Comm.MailCheckForSend(Me) 'Maileingänge abholen und Abholstatus holen
        If C_SharedData.isLayout_2_0 Then
            bbiMainStart.Visibility = BarItemVisibility.Always
        Else
            bbiMainStart.Visibility = BarItemVisibility.Never
        End If

        If LanreTo.C_AppSettings.GetAppSettings(Of Boolean)("MODULE_MESSANGER") Then
            If C_MessageNG.IsNG Then
                ' Task.Delay keeps Shown from blocking for five seconds. The continuation is
                ' scheduled on the captured UI synchronization context, so Initialize touches the
                ' form from the UI thread.
                Task.Delay(5000).ContinueWith(Sub(t) MessageManagerNG.Initialize(Me), TaskScheduler.FromCurrentSynchronizationContext())
            Else
                Task.Delay(5000).ContinueWith(Sub(t) MessageManager.Initialize(Me), TaskScheduler.FromCurrentSynchronizationContext())
            End If

        End If

        ' When hosted inside the workspace MDI parent, the form subscribes to its child-change
        ' event so the task and message info is refreshed whenever another child form becomes
        ' active.
        If MdiParent IsNot Nothing AndAlso TypeOf MdiParent Is F_MdiArbeitsbereich Then
            Dim lmdi As F_MdiArbeitsbereich
            lmdi = TryCast(MdiParent, F_MdiArbeitsbereich)
            AddHandler lmdi.OnChildFormChanged, AddressOf OnMDIChildFormChanged

        End If



    End Sub

    ''' <summary>
    ''' A slave instance only releases its MDI state, with no add-on, logout or backup. For the main
    ''' instance, the refresh manager is disposed and APP/CLOSE runs only after the cancel checks
    ''' below have passed.
    ''' </summary>
    Private Sub F_Main_Ribb_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.bolSlaveForm Then
            c_mdi.MDIFormClose(Me.Handle, False, 0)

            Exit Sub
        End If

        If C_SharedData.ID_User <> 0 Then
            ' A mail send still in progress blocks closing outright, before the user is even asked
            ' to confirm.
            If C_LogistikJALVEVIA_Comm.MailIsSending(Me) Then
                e.Cancel = True
                Exit Sub
            End If

            If C_MssgBox.Meldung("SI-GL-04", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            Else
                ' Even after the user confirms, the close is cancelled when CloseF_Main returns
                ' False.
                If c_mdiRun.CloseF_Main = False Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        ' The null-conditional call tolerates a refresh manager that was never created.
        cl_refreshManager?.Dispose()

        Dim ofa As New C_FormAction(Me)
        ' When no user is logged in (ID_User = 0), the confirmation, position save, MDI release
        ' and logout are all skipped, but APP/CLOSE and the backup step still run.
        ofa.ExecuteCustomAddOn("APP", "CLOSE", FillParamters("APP_CLOSE", ""))

        If C_SharedData.ID_User <> 0 Then

            ' The form's position is saved before its MDI state is released and the user's lock is
            ' logged out.
            Call C_Position.SaveFormDX(Me)

            'FormState schließen
            c_mdi.MDIFormClose(Me.Handle, False, 0)

            Call C_Lock.LogOut(C_SharedData.ID_User)
        End If

        ' An option value of 1 enables the backup on close. If the "ask" option is 0, OrElse
        ' short-circuits and the backup runs without a prompt; otherwise it runs only after a Yes.
        If C_Optionen.GetNumber("SICHERUNG_DB_AM_SCHLIESSEN") = 1 Then
            If C_Optionen.GetNumber("SICHERUNG_DB_AM_SCHLIESSEN_FRAGEN") = 0 OrElse
                C_MssgBox.Meldung("SI-G1-01", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
                Dim db = New C_DBmaintenance(Me)
                db.BackupDB(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The parameters from the MDI event are not used; any child form change simply triggers a
    ''' refresh of the task and message display.
    ''' </summary>
    Private Sub OnMDIChildFormChanged(pID As Integer, pFormName As String)
        RefreshAufgabeMessageInfo()
    End Sub

    ''' <summary>
    ''' Triggers the refresh button's click, so an automatic refresh goes through exactly the same
    ''' code as a manual one.
    ''' </summary>
    Private Sub OnAutoRefreshData(sender As Object, e As EventArgs)
        bbiAktualisieren.PerformClick()
    End Sub

    ''' <summary>
    ''' Rebuilds the quick-edit dropdown for the currently selected tree node. "HAB" must match
    ''' exactly, while any key starting with "ADR" counts as an address node. For any other key, the
    ''' new popup stays empty.
    ''' </summary>
    Private Sub InitBearbeitenQuickButtons()
        Dim strNodeKey As String = tlSelNodeKey()

        Dim lpm As New PopupMenu(components) With {.Ribbon = rcMain}
        If strNodeKey = "HAB" Then
            Dim ColString As Collection
            ' All captions are fetched in one call. The returned collection is then indexed by the
            ' ID as a string, e.g. ColString("580").
            ColString = MidetorLocCore.C_Loc.LoadColString(0, "578,580,581,582,1994", "")

            For i As Integer = 0 To 4
                ' Every item shares one click handler, and its Tag is what tells the handler which
                ' section to open.
                Dim qbi As BarItem = New BarButtonItem(rcMain.Manager, "AAA")
                Select Case i
                    Case 0
                        qbi.Caption = ColString("578")
                        qbi.Tag = "KOPF"
                    Case 1
                        qbi.Caption = ColString("580")
                        qbi.Tag = "LOS"
                        ' Items the user has no rights to are still added to the menu, only with
                        ' their visibility set to Never.
                        qbi.Visibility = If(C_Rights.IsNodeVisible("HAB_TAB_LOS"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 2
                        qbi.Caption = ColString("581")
                        qbi.Tag = "POLTER"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("HAB_TAB_POLTER"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 3
                        qbi.Caption = ColString("582")
                        ' KOPF, HAB and JALVEVIA have no rights check and are always shown.
                        qbi.Tag = "HAB"

                    Case 4
                        qbi.Caption = ColString("1994")
                        qbi.Tag = "JALVEVIA"
                End Select

                AddHandler qbi.ItemClick, AddressOf bbiBearbeitenQuick_ItemClick
                qbi.ImageOptions.SvgImage = bbiBearbeitenQuick.ImageOptions.SvgImage

                lpm.ItemLinks.Add(qbi)

            Next
        ElseIf strNodeKey.StartsWith("ADR") Then
            Dim ColString As Collection
            ColString = MidetorLocCore.C_Loc.LoadColString(0, "18,19,1021,20,21,22,24,25,171,26,27,28,366,23,1612,2142,2976,5400", "")

            ' Menu order follows the Case index, not the order of IDs in the list above. For
            ' example, caption 5400 is loaded last but appears at position 15, ahead of 2142 and
            ' 2976.
            For i As Integer = 0 To 17
                Dim qbi As BarItem = New BarButtonItem(rcMain.Manager, "AAA")
                Select Case i
                    Case 0
                        qbi.Caption = ColString("18")
                        qbi.Tag = "Adr"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_ADRESSE1"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 1
                        qbi.Caption = ColString("19")
                        qbi.Tag = "Anspr"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_ANSPRECH"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 2
                        qbi.Caption = ColString("1021")
                        qbi.Tag = "ZuAdr"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_ZUGEORD"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 3
                        qbi.Caption = ColString("20")
                        qbi.Tag = "Bank"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_BANK"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 4
                        qbi.Caption = ColString("21")
                        qbi.Tag = "Kategorie"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_KATEGORIE"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 5
                        qbi.Caption = ColString("22")
                        qbi.Tag = "WB"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_WALDB"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 6
                        qbi.Caption = ColString("24")
                        qbi.Tag = "Zert"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_ZERT"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 7
                        qbi.Caption = ColString("25")
                        qbi.Tag = "Beitrag"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_BEITRAGE"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 8
                        qbi.Caption = ColString("171")
                        qbi.Tag = "Gebuhren"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_GEBUHREN"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 9
                        qbi.Caption = ColString("26")
                        qbi.Tag = "Journal"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_JOURNAL"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 10
                        qbi.Caption = ColString("27")
                        qbi.Tag = "Dokumente"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_DOKUMENTE"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 11
                        qbi.Caption = ColString("28")
                        qbi.Tag = "Belege"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_BELEGE"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 12
                        qbi.Caption = ColString("366")
                        qbi.Tag = "Gemarkung"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_GEMARKUNG"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 13
                        qbi.Caption = ColString("23")
                        qbi.Tag = "Quasator"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_QUASATOR"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 14
                        qbi.Caption = ColString("1612")
                        qbi.Tag = "Lohn"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_LOHN"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 15
                        qbi.Caption = ColString("5400")
                        qbi.Tag = "FHPmail"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_FHPMAIL"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 16
                        qbi.Caption = ColString("2142")
                        qbi.Tag = "Lager"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_LAGER"), BarItemVisibility.Always, BarItemVisibility.Never)
                    Case 17
                        qbi.Caption = ColString("2976")
                        qbi.Tag = "Foerderung"
                        qbi.Visibility = If(C_Rights.IsNodeVisible("ADR_TAB_FORDER"), BarItemVisibility.Always, BarItemVisibility.Never)
                End Select

                AddHandler qbi.ItemClick, AddressOf bbiBearbeitenQuick_ItemClick
                qbi.ImageOptions.SvgImage = bbiBearbeitenQuick.ImageOptions.SvgImage

                lpm.ItemLinks.Add(qbi)

            Next
        End If

        ' Assigning replaces the previous dropdown, which is then released with its items.
        Dim oldPm As PopupMenu = TryCast(bbiBearbeitenQuick.DropDownControl, PopupMenu)
        bbiBearbeitenQuick.DropDownControl = lpm
        If oldPm IsNot Nothing Then
            ' The old popup's links are handed to the menu helper together with the shared click
            ' handler before the popup itself is disposed.
            CalneRio.C_Menu.DisposeItems(oldPm.ItemLinks, AddressOf bbiBearbeitenQuick_ItemClick)
            oldPm.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Loads the appointment table from the scheduler connection and binds it to SchedulerStorage1.
    ''' The field and resource mappings are applied before the DataSource is set.
    ''' </summary>
    Private Sub InitSchedulerReminder()
        Dim strSheduler As String = DorlaVex.C_ConnStr.ConnStrObneZo("Sheduler")

        Dim ds As New DataSet
        Dim RdQuery As String = C_Scheduler.GetSQLAppointmenst()
        Dim cn As New SqlClient.SqlConnection(strSheduler)

        cn.Open()
        ' The adapter is kept in a form field so that OnApptChanged can later write changes back
        ' through the same adapter.
        AppointmentDataAdapter = New SqlDataAdapter(RdQuery, cn)
        AppointmentDataAdapter.Fill(ds, "Appointments")
        cn.Close()

        C_Scheduler.MapAppointmentData(SchedulerStorage1)
        C_Scheduler.MapResourceData(SchedulerStorage1)

        ' SqlCommandBuilder derives the insert, delete and update commands from the appointment
        ' SELECT. Generating them requires that query to return key column information.
        Dim sb As New SqlClient.SqlCommandBuilder(AppointmentDataAdapter)
        AppointmentDataAdapter.InsertCommand = sb.GetInsertCommand()
        AppointmentDataAdapter.DeleteCommand = sb.GetDeleteCommand()
        AppointmentDataAdapter.UpdateCommand = sb.GetUpdateCommand()

        SchedulerStorage1.Appointments.DataSource = ds
        SchedulerStorage1.Appointments.DataMember = "Appointments"


        ' Removing the handler before adding it means repeated calls leave exactly one
        ' ReminderAlert subscription.
        RemoveHandler Me.SchedulerStorage1.ReminderAlert, AddressOf schedulerStorage1_ReminderAlert
        AddHandler Me.SchedulerStorage1.ReminderAlert, AddressOf schedulerStorage1_ReminderAlert
        AddHandler Me.SchedulerStorage1.AppointmentsChanged, AddressOf OnApptChanged
    End Sub

    ''' <summary>
    ''' Each alert opens a new reminders form built on the raising storage, and the alert arguments
    ''' are passed on to it for display.
    ''' </summary>
    Private Sub schedulerStorage1_ReminderAlert(ByVal sender As Object, ByVal e As ReminderEventArgs)
        Dim reminderForm As New RemindersForm(sender)
        reminderForm.OnReminderAlert(e)
    End Sub

    'with additional handler for DataSource,Adapter set to nothing and .ContinueUpdateOnError = True
    Private Sub OnApptChanged(ByVal sender As Object, ByVal e As PersistentObjectsEventArgs)
        ' The storage's DataSource is the DataSet bound in InitSchedulerReminder; the direct cast
        ' depends on that binding.
        Dim ds As DataSet = DirectCast(CType(sender, DevExpress.XtraScheduler.SchedulerStorage).Appointments.DataSource, DataSet)
        ' If reminders were never initialized the adapter is Nothing, and no write-back is
        ' attempted.
        If AppointmentDataAdapter Is Nothing Then
            Return
        End If
        AppointmentDataAdapter.Update(ds.Tables("Appointments"))
        AppointmentDataAdapter.ContinueUpdateOnError = False
        ' AcceptChanges marks the rows as unchanged after they have been written, so the next
        ' Update sends only newer edits.
        ds.AcceptChanges()
    End Sub

    Private Sub bbiAnruf_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAnruf.ItemClick
        Dim strID As String = ""
        ' A negative row handle means no data row is focused, for example a group row or an empty
        ' grid; in that case the ID stays "" and a message is shown instead.
        If gvMain.FocusedRowHandle >= 0 Then
            strID = gvMain.GetFocusedRowCellValue("ID")
        End If

        If strID = "" Then
            Call C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK_, "", "")
            Exit Sub
        End If
        C_Adr.PhoneCall(Me, strID)

    End Sub

    Private Function callReceived() As Boolean

        Return False
    End Function

    Private Sub bbiEmailErzeugen_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles bbiEmailErzeugen.ItemClick
        Dim strKeylist As String = ""
        If gcLV.Visible = True Then
            ' Collects the IDs of the selected data rows into a comma list, skipping group rows
            ' whose handles are negative.
            For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                'Key holen 

                If gvMain.GetSelectedRows()(i) >= 0 Then
                    Dim idValue As String = gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID")
                    ' Wrapping both the list and the ID in commas avoids partial matches. With the
                    ' list "3,12" and ID 2, the search looks for ",2," in ",3,12,", finds nothing,
                    ' and appends the ID.
                    If InStr(String.Format(",{0},", strKeylist), String.Format(",{0},", idValue)) = 0 Then
                        strKeylist = strKeylist & IIf(strKeylist = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID")
                    End If
                End If
            Next
        End If

        If strKeylist = "" Then
            Call C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK_, "", "")
            Exit Sub
        End If

        Dim dtEmail As DataTable = Nothing
        Dim strEmail = ""
        Dim strLogEmail As New System.Text.StringBuilder
        dtEmail = DorlaVex.C_Data.Table("SELECT ID, KURZBEZEICHNUNG, ADR.EMAIL FROM ADR WHERE ADR.ID IN (" + strKeylist + ")")

        C_MssgBox.textYes = Me.ColString("1294")
        C_MssgBox.textNo = Me.ColString("1415")    'Nein
        C_MssgBox.textCancel = Me.ColString("157")    'Abbrechen

        ' Nothing here makes mr equal 0, so the three-way prompt is shown only for the first
        ' address without a usable e-mail. Its answer is reused for every later one.
        Dim mr As MsgBoxResult = Nothing
        If dtEmail IsNot Nothing Then
            For Each datRow As DataRow In dtEmail.Rows
                If datRow!EMAIL.ToString = "" OrElse datRow!EMAIL.ToString.Contains("@") = False Then
                    If mr = 0 Then
                        mr = C_MssgBox.Meldung("SI-AD-06", ucMssgBoxTyp.JaNeinAbbrechen, "", "")
                    End If
                    ' Cancel aborts the whole action, and Yes just skips the address. No opens the
                    ' address form for that record and stops, so no mail is created.
                    If mr = MsgBoxResult.Cancel Then
                        Exit Sub
                    ElseIf mr = MsgBoxResult.Yes Then
                    ElseIf mr = MsgBoxResult.No Then
                        Call RunF_Adr(Me, datRow!ID, tlSelNodeKey())
                        Exit Sub
                    End If
                Else
                    ' Valid addresses, meaning non-empty and containing "@", are joined with
                    ' semicolons. The mail is opened for the whole key list with this recipient
                    ' string.
                    strEmail = IIf(strEmail = "", datRow!EMAIL.ToString, strEmail & ";" & datRow!EMAIL.ToString)

                End If
            Next
            strLogEmail.Append(strEmail)
            Dim mail = New c_eMail(strKeylist, "MULTI_ADR_EMAIL")
            mail.ShowEmail("", strLogEmail.ToString)
        End If
    End Sub

End Class
