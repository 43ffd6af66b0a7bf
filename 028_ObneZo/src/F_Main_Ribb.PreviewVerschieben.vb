' Ribbon button and tab handlers of the main form for logistics mail, the cockpit document
' chooser, configurable preview columns, moving records to another ACL, and dispatch mail. Most
' handlers take their context from the selected tree node key (tlSelNodeKey) and the rows selected
' in gvMain. The preview column setting is shared state: bbiPreviewSpalten.Tag holds a MyList
' whose Tag is a semicolon-separated column list. BbiPreviewSpalten_ItemClick writes it,
' OnPreviewColumnChanged reflects it in the button style, and BbiPreviewEdit_ItemClick does
' nothing until it is non-empty. The two move handlers build the same ACL picker query, then
' update either several HAB_KOPF rows or one STEH_PROTOKOLL_KOPF row.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio

Partial Public Class F_Main_Ribb
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Logistik"
    '/// <summary>
    '/// Lieferschein EMAIL
    '/// </summary>
    '/// <remarks>
    '/// 8.1.2021 erstellt
    '/// </remarks>
    Private Sub bbiLogistikEmail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLogistikEmail.ItemClick

        Dim tmpIDs As String = GetSelectedIDs()

        If tmpIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If

        ' Mailing is refused unless the connection string contains the text
        ' multipleactiveresultsets=true; both sides are lowercased, so the comparison ignores
        ' case.
        If InStr(C_Data.GetSqlConnectionString.ToLower, "MultipleActiveResultSets=True".ToLower) = 0 Then
            C_MssgBox.Meldung("FE-G1-34")
            Exit Sub
        End If

        Dim tmpNodeKey As String = tlSelNodeKey()

        Dim tmpModulname As String = ""

        ' The tree node key selects the module name passed to the mail helper; any other node
        ' leaves without a message.
        If tmpNodeKey = "TRANS_AUF" Then
            tmpModulname = "TRANSPORTAUFTRAG"
        ElseIf tmpNodeKey = "ANLIEFERBESTAETIGUNG" Then
            tmpModulname = "ANLIEFERBESTAETIGUNG"
        ElseIf tmpNodeKey = "BER_MEL" Then
            tmpModulname = "BEREITSMELDUNG"
        ElseIf tmpNodeKey = "LIEFERSCHEIN" Then
            tmpModulname = "LIEFERSCHEIN"
        ElseIf tmpNodeKey = "ANNAHMESCHEIN" Then
            tmpModulname = "ANNAHMESCHEIN"
        Else
            Exit Sub
        End If

        C_LogistikJALVEVIA_Comm.MailAddForSend(Me, tmpIDs, tmpModulname)

    End Sub
#End Region

    Private Sub bbiCocpitDocumnts_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCocpitDocumnts.ItemClick

        ' Only the cockpit node reacts; the chooser is opened on the cockpit control currently
        ' hosted in xtpUserControl.
        If tlSelNodeKey() = "COCKPIT" Then

            Dim tmpUserControl As XtraUserControl = GetUserControl()
            If Not tmpUserControl Is Nothing Then
                If TypeOf tmpUserControl Is ucCockpit Then
                    CType(tmpUserControl, ucCockpit).ShowModuleChooser()
                End If
            End If
        End If
    End Sub

    Private Sub xtcMain_SelectedPageChanging(sender As Object, e As TabPageChangingEventArgs) Handles xtcMain.SelectedPageChanging

        ' Runs only when the page being left is xtpUserControl: a hosted ucCockpit is disposed
        ' explicitly, then every child control is removed from the page.
        If Not e.PrevPage Is Nothing AndAlso CType(CType(e, DevExpress.XtraTab.TabPageChangedEventArgs).PrevPage, System.Windows.Forms.Control).Name = xtpUserControl.Name Then

            Dim tmpUserControl As XtraUserControl = GetUserControl()
            If Not tmpUserControl Is Nothing Then
                If TypeOf tmpUserControl Is ucCockpit Then
                    CType(tmpUserControl, ucCockpit).Dispose()
                End If
            End If
            xtpUserControl.Controls.Clear()

        End If

    End Sub

    ''' <summary>
    ''' Returns the first child of xtpUserControl only when it is an XtraUserControl; an empty page
    ''' or any other control type gives Nothing, which callers check before use.
    ''' </summary>
    Private Function GetUserControl() As Object

        Dim xObject As Object = Nothing

        If xtpUserControl.Controls.Count > 0 Then
            If TypeOf xtpUserControl.Controls(0) Is XtraUserControl Then
                xObject = xtpUserControl.Controls(0)
            End If
        End If

        Return xObject
    End Function

    Private Sub bbiAusdruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAusdruck.ItemClick

    End Sub
    '/// <summary>
    '/// Preview Spalten hinzufügen
    '/// </summary>
    '/// <remarks>
    '/// 8.2.2023 erstellt
    '/// </remarks>
    Private Sub BbiPreviewSpalten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPreviewSpalten.ItemClick

        Dim tmpArrayList As New ArrayList

        ' Rebuilds the current column list from the stored MyList tag, dropping empty parts; for
        ' example "A;;B" gives the two items A and B.
        For Each item In Split(CType(bbiPreviewSpalten.Tag, MyList).Tag, ";")
            If item <> "" Then
                tmpArrayList.Add(item)
            End If
        Next

        Dim tmpF As New CalneRio.F_ColumnSelect
        ' The list is read back after Run returns True, so the columns chosen in the dialog are
        ' taken from tmpArrayList itself.
        If tmpF.Run(tlSelNodeKey, tmpArrayList, cbMain) = True Then

            Dim tmpStr As String = ""

            ' Joins the items with ";" and no leading separator; for example A and B give "A;B",
            ' and an empty list gives "".
            For i As Integer = 0 To tmpArrayList.Count - 1
                tmpStr = tmpStr & IIf(tmpStr = "", "", ";") & tmpArrayList(i)
            Next

            bbiPreviewSpalten.Tag = New MyList("", 0, tmpStr)

            Dim tmpIDs As String = ""

            ' Selected IDs are collected only while the grid is visible, so the list can be
            ' reloaded with the same records.
            If gcLV.Visible = True Then
                For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                    ' Each ID is wrapped in commas before InStr, so an ID is added only once and 5
                    ' does not match inside 15: with tmpIDs "5,7", ID 7 is found in ",5,7," and
                    ' skipped, while ID 15 is not found and gives "5,7,15".
                    If gvMain.GetSelectedRows()(i) >= 0 AndAlso InStr(String.Format(",{0},", tmpIDs), String.Format(",{0},", gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID"))) = 0 Then
                        tmpIDs = tmpIDs & IIf(tmpIDs = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID")
                    End If
                Next
            End If

            ' Columns are cleared so that RefreshListView rebuilds them from the new preview
            ' setting instead of keeping the old layout.
            gvMain.Columns.Clear()

            RefreshListView(tmpIDs)
            OnPreviewColumnChanged()
        End If

        ' The dialog is disposed whether or not the user confirmed.
        tmpF.Dispose()
    End Sub
    ' Preview Spalten hinzufügen changed
    Private Sub OnPreviewColumnChanged()
        If CType(bbiPreviewSpalten.Tag, MyList).Tag = "" Then
            bbiPreviewSpalten.ButtonStyle = BarButtonStyle.Default
        Else
            bbiPreviewSpalten.ButtonStyle = BarButtonStyle.Check
        End If
    End Sub
    Private Sub BbiPreviewEdit_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPreviewEdit.ItemClick

        Dim tmpMyList As MyList = CType(bbiPreviewSpalten.Tag, MyList)

        ' Editing is possible only after preview columns have been chosen.
        If tmpMyList.Tag <> "" Then

            ' The model number is read from the Name of bsiModel_Spalten: a numeric name such as
            ' "17" gives 17, and anything else gives 0, which is rejected below.
            Dim tmpNum As Integer = CInt(IIf(IsNumeric(bsiModel_Spalten.Name) = True, bsiModel_Spalten.Name, 0))

            If tmpNum <= 0 Then
                C_MssgBox.Meldung("IN-GL-22")
                Exit Sub
            End If

            Dim tmpF As New F_PreviewRow

            If tmpF.Run(tmpNum, tmpMyList.Tag, cbMain) = True Then

                ' On confirmation the stored MyList is replaced by the model reloaded for this
                ' number; RefreshData then redraws the grid without rebuilding its columns.
                bbiPreviewSpalten.Tag = LoadPreviewRowModel(CStr(tmpNum))
                gvMain.RefreshData()
            End If

            tmpF.Dispose()

        End If

    End Sub
    '/// <summary>
    '/// HOLZ verschieben ACL
    '/// </summary>
    '/// <remarks>
    '/// 11.8.2020 erstellt
    '/// </remarks>
    Private Sub bbiListeVerschieben_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiListeVerschieben.ItemClick

        ' Read-only nodes block the move before any selection or database check.
        If C_Rights.IsNodeReadOnly(tlSelNodeKey()) = True Then
            C_MssgBox.Meldung("FE-G1-25")
            Exit Sub
        End If

        Dim tmpFilter As String = ""
        For i As Integer = 0 To gvMain.SelectedRowsCount - 1
            ' Same comma-wrapped de-duplication as in BbiPreviewSpalten_ItemClick; the result is a
            ' comma list of HAB_KOPF IDs used directly in IN (...) clauses.
            If gvMain.GetSelectedRows()(i) >= 0 AndAlso InStr(String.Format(",{0},", tmpFilter), String.Format(",{0},", gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID"))) = 0 Then
                tmpFilter = tmpFilter & IIf(tmpFilter = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID")
            End If
        Next

        If tmpFilter = "" Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If

        ' TOP 1 makes Rows.Count = 1 mean "at least one". The move is refused if any HAB line
        ' under the selected heads is linked in RECH_HOLZ_HAB or BM_HAB.
        If C_Data.Table("SELECT TOP 1 HAB.ID FROM HAB INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID WHERE HAB.ID_HAB_KOPF IN (" & tmpFilter & ")").Rows.Count = 1 OrElse
           C_Data.Table("SELECT TOP 1 HAB.ID FROM HAB INNER JOIN BM_HAB ON BM_HAB.ID_HAB = HAB.ID WHERE HAB.ID_HAB_KOPF IN (" & tmpFilter & ")").Rows.Count = 1 Then
            C_MssgBox.Meldung("FE-HE-21")
            Exit Sub
        End If

        Dim tmpSql As String

        ' The deputy user is used when ID_USER_VERTRETER is non-zero. Users without the
        ' VERSCHIEBEN_ACL flag may pick only their own ACLs from TSP_USERS_ACL; users with the
        ' flag get the branch of their central ACL.
        If C_Data.Table("SELECT ID FROM USERS WHERE USERS.VERSCHIEBEN_ACL = 1 AND ID = " & IIf(ID_USER_VERTRETER = 0, ID_User, ID_USER_VERTRETER)).Rows.Count = 0 Then

            tmpSql = "SELECT ACL.ID,ACL.ACL NUMMER,ACL.KURZ,ACL.LANG FROM ACL WHERE ID IN " &
                                   "(SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & IIf(ID_USER_VERTRETER = 0, ID_User, ID_USER_VERTRETER) & ")" &
                                   " ORDER BY ACL.ACL"

        Else

            Dim tmpDataTable As DataTable = C_Data.Table("SELECT " &
                                                                     "ID_ACL_4,ID_ACL_3,ID_ACL_2,ID_ACL_1,ID_ACL_0 FROM ACL " &
                                                                     "WHERE ID IN" &
                                                                     " (SELECT ID_ACL_ZENTRALE FROM USERS WHERE USERS.ID = " & IIf(ID_USER_VERTRETER = 0, ID_User, ID_USER_VERTRETER) & ")")

            tmpSql = ""

            ' Rows.Count converts to True when it is non-zero. The deepest non-null level wins,
            ' checked from ID_ACL_4 down to ID_ACL_0; for example, with ID_ACL_4 null and ID_ACL_3
            ' = 12 the condition becomes ACL.ID_ACL_3 = 12.
            If tmpDataTable.Rows.Count Then
                If IsDBNull(tmpDataTable.Rows(0)("ID_ACL_4")) = False Then
                    tmpSql = "ACL.ID_ACL_4 = " & tmpDataTable.Rows(0)("ID_ACL_4")
                ElseIf IsDBNull(tmpDataTable.Rows(0)("ID_ACL_3")) = False Then
                    tmpSql = "ACL.ID_ACL_3 = " & tmpDataTable.Rows(0)("ID_ACL_3")
                ElseIf IsDBNull(tmpDataTable.Rows(0)("ID_ACL_2")) = False Then
                    tmpSql = "ACL.ID_ACL_2 = " & tmpDataTable.Rows(0)("ID_ACL_2")
                ElseIf IsDBNull(tmpDataTable.Rows(0)("ID_ACL_1")) = False Then
                    tmpSql = "ACL.ID_ACL_1 = " & tmpDataTable.Rows(0)("ID_ACL_1")
                ElseIf IsDBNull(tmpDataTable.Rows(0)("ID_ACL_0")) = False Then
                    tmpSql = "ACL.ID_ACL_0 = " & tmpDataTable.Rows(0)("ID_ACL_0")
                End If
            End If

            ' When no level was found, "1=2" keeps the query valid but makes it return no rows, so
            ' the picker is empty. Rows with UNZULASSIG = 0 are the only ones listed in either
            ' branch.
            tmpSql = " SELECT " &
                               " ACL.ID," &
                               "  ACL.ACL NUMMER," &
                               "  ACL.KURZ," &
                               "  ACL.LANG" &
                               " FROM ACL" &
                               " WHERE ACL.UNZULASSIG = 0 AND " & IIf(tmpSql = "", "1=2", tmpSql) &
                               " ORDER BY ACL.ACL"

            tmpDataTable = Nothing
        End If

        ' The captions for column set 3157 are loaded and passed to GridHelp; when it returns
        ' True, tmpId holds the ID of the chosen ACL.
        Dim tmpColumns As Collection = C_Loc.LoadColString(0, "3157", "")
        Dim tmpId As String = ""

        If C_Position.GridHelp(Me, tmpColumns("3157"), tmpId, tmpSql) = True Then

            Dim tmpHaben As String = ""

            ' The names of the selected heads are sorted and joined with ", " for the confirmation
            ' text, together with the long name of the chosen ACL.
            Dim tmpDT As DataTable = C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID IN (" & tmpFilter & ") ORDER BY NAME")
            For i As Integer = 0 To tmpDT.Rows.Count - 1
                tmpHaben = tmpHaben & IIf(tmpHaben = "", "", ", ") & tmpDT.Rows(i).Item(0).ToString
            Next

            tmpDT = Nothing

            If C_MssgBox.Meldung("SI-HE-23{'" & tmpHaben & "'}{'" & C_Data.Table("SELECT LANG FROM ACL WHERE ID = " & tmpId).Rows(0).Item(0).ToString & "'}", ucMssgBoxTyp.Yes_No) = vbYes Then

                ' One statement moves all selected heads to the chosen ACL and stamps the change
                ' date. The change user is ID_User, even when a deputy was used to build the
                ' picker.
                tmpSql = "UPDATE HAB_KOPF SET " &
                         "ID_ACL = " & tmpId & "," &
                         "ID_USERS_ANDERUNG = " & ID_User & "," &
                         "DATUM_ANDERUNG = GETDATE() WHERE ID IN (" & tmpFilter & ")"
                C_Data.ExecuteSQL(tmpSql)

                ' The list is reloaded with the moved IDs passed along.
                RefreshListView(tmpFilter)
            End If
        End If
    End Sub

    Private Sub bbiStehverschieben_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiStehverschieben.ItemClick

        If C_Rights.IsNodeReadOnly(tlSelNodeKey()) = True Then
            C_MssgBox.Meldung("FE-G1-25")
            Exit Sub
        End If

        Dim tmpId As Integer = 0

        ' Only the focused row is used here, not the multi-selection; a negative handle leaves
        ' tmpId at 0, which is rejected below.
        If gvMain.FocusedRowHandle >= 0 Then
            tmpId = CInt(gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID"))
        End If

        If tmpId = 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If

        Dim tmpSql As String

        ' The ACL picker query is built exactly as in bbiListeVerschieben_ItemClick: assigned ACLs
        ' only, or the branch of the central ACL for users with VERSCHIEBEN_ACL.
        If C_Data.Table("SELECT ID FROM USERS WHERE USERS.VERSCHIEBEN_ACL = 1 AND ID = " & IIf(ID_USER_VERTRETER = 0, ID_User, ID_USER_VERTRETER)).Rows.Count = 0 Then

            tmpSql = "SELECT ACL.ID,ACL.ACL NUMMER,ACL.KURZ,ACL.LANG FROM ACL WHERE ID IN " &
                                   "(SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & IIf(ID_USER_VERTRETER = 0, ID_User, ID_USER_VERTRETER) & ")" &
                                   " ORDER BY ACL.ACL"
        Else

            Dim tmpDataTable As DataTable = C_Data.Table("SELECT " &
                                                                     "ID_ACL_4,ID_ACL_3,ID_ACL_2,ID_ACL_1,ID_ACL_0 FROM ACL " &
                                                                     "WHERE ID IN" &
                                                                     " (SELECT ID_ACL_ZENTRALE FROM USERS WHERE USERS.ID = " & IIf(ID_USER_VERTRETER = 0, ID_User, ID_USER_VERTRETER) & ")")

            tmpSql = ""

            If tmpDataTable.Rows.Count Then
                If IsDBNull(tmpDataTable.Rows(0)("ID_ACL_4")) = False Then
                    tmpSql = "ACL.ID_ACL_4 = " & tmpDataTable.Rows(0)("ID_ACL_4")
                ElseIf IsDBNull(tmpDataTable.Rows(0)("ID_ACL_3")) = False Then
                    tmpSql = "ACL.ID_ACL_3 = " & tmpDataTable.Rows(0)("ID_ACL_3")
                ElseIf IsDBNull(tmpDataTable.Rows(0)("ID_ACL_2")) = False Then
                    tmpSql = "ACL.ID_ACL_2 = " & tmpDataTable.Rows(0)("ID_ACL_2")
                ElseIf IsDBNull(tmpDataTable.Rows(0)("ID_ACL_1")) = False Then
                    tmpSql = "ACL.ID_ACL_1 = " & tmpDataTable.Rows(0)("ID_ACL_1")
                ElseIf IsDBNull(tmpDataTable.Rows(0)("ID_ACL_0")) = False Then
                    tmpSql = "ACL.ID_ACL_0 = " & tmpDataTable.Rows(0)("ID_ACL_0")
                End If
            End If

            tmpSql = " SELECT " &
                     " ACL.ID," &
                     "  ACL.ACL NUMMER," &
                     "  ACL.KURZ," &
                     "  ACL.LANG" &
                     " FROM ACL" &
                     " WHERE ACL.UNZULASSIG = 0 AND " & IIf(tmpSql = "", "1=2", tmpSql) &
                     " ORDER BY ACL.ACL"

            tmpDataTable = Nothing
        End If

        Dim tmpColumns As Collection = C_Loc.LoadColString(0, "3157", "")
        Dim tmpIdACL As String = ""

        If C_Position.GridHelp(Me, tmpColumns("3157"), tmpIdACL, tmpSql) = True Then
            ' The confirmation shows the protocol NUMMER and the long name of the chosen ACL, both
            ' read from the database by ID.
            If C_MssgBox.Meldung("SI-SH-03{'" & C_Data.Table("SELECT NUMMER FROM STEH_PROTOKOLL_KOPF WHERE ID = " & tmpId).Rows(0)(0).ToString & "'}{'" & C_Data.Table("SELECT LANG FROM ACL WHERE ID = " & tmpIdACL).Rows(0)(0).ToString & "'}", ucMssgBoxTyp.Yes_No) = vbYes Then

                ' Writes the chosen ACL into ID_ACL_ORG of this one protocol head and passes the
                ' change user and date as column/value pairs.
                C_Layout.ExecuteFormatSQL("STEH_PROTOKOLL_KOPF", "ID", tmpId, New Object(,) {{"ID_ACL_ORG", tmpIdACL},
                                                                                             {"ID_USERS_ANDERUNG", ID_User},
                                                                                             {"DATUM_ANDERUNG", "GETDATE()"}})
                RefreshListView(tmpId)
            End If
        End If
    End Sub
    '/// <summary>
    '/// Ausdruck per Email verschicken druck 14.08.2025
    '/// </summary>
    '/// <remarks>
    '/// 29.07.2025 erstellt
    '/// </remarks>
    Private Sub bbiVersandMailDruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVersandMailDruck.ItemClick
        Dim tmpNodeKey As String = tlSelNodeKey()

        If C_Rights.IsNodeReadOnly(tmpNodeKey) = True Then
            C_MssgBox.Meldung("FE-G1-25")
            Exit Sub
        End If

        Dim tmpIDs As String = GetSelectedIDs()

        If tmpIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If

        ' The second argument is True only for nodes whose key starts with "VERSAND_INTERN_"; the
        ' list is refreshed only when EmailDruck reports success.
        Dim tmpVersandMail As New C_VersandMail(Me, tmpNodeKey.StartsWith("VERSAND_INTERN_"))
        If tmpVersandMail.EmailDruck(tmpIDs, False) Then
            RefreshListView()
        End If
    End Sub
    '/// <summary>
    '/// Ausdruck per Email verschicken
    '/// </summary>
    '/// <remarks>
    '/// 16.7.2025 erstellt
    '/// </remarks>
    Private Sub bbiVersandMailAdd_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVersandMailAdd.ItemClick, bbiVersandMailAddBckg.ItemClick
        Dim tmpNodeKey As String = tlSelNodeKey()

        If C_Rights.IsNodeReadOnly(tmpNodeKey) = True Then
            C_MssgBox.Meldung("FE-G1-25")
            Exit Sub
        End If

        Dim tmpIDs As String = GetSelectedIDs()

        If tmpIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If

        Dim tmpBackground As Boolean = e.Item Is bbiVersandMailAddBckg

        Dim tmpVersandMail As New C_VersandMail(Me)

        ' The node VERSAND_MAIL_NO prints and mails directly; every other node queues the data
        ' with its node key. Neither result is checked, and the list is not refreshed here.
        If tmpNodeKey = "VERSAND_MAIL_NO" Then
            tmpVersandMail.EmailDruck(tmpIDs, tmpBackground)
        Else
            tmpVersandMail.AddDataForSend(tmpIDs, tmpNodeKey, tmpBackground)
        End If
    End Sub
End Class
