' Ribbon button handlers on the main ribbon form. Most of them read the IDs of the selected rows
' in gvMain, which is only done when gcLV is visible, or they use the key of the selected tree
' node (tlSelNodeKey). They check read-only rights on a node before acting and then pass the IDs
' to a helper class chosen by that node key. When the helper reports success, the handler calls
' RefreshListView, passing the new or affected ID when it has one so that row can be selected.
' RefreshListView and FocusTreeListNodeByTag are the shared ways back into the form's list and
' tree state.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports LanviVo
Imports DorlaVex
Imports CalneRio
Imports JaldeRio

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "EMAIL"

    ''' <summary>
    ''' Builds a duplicate-free list of the selected IDs. It stops if any of those records is
    ''' already open, then locks every ID and runs the import form only if all locks succeeded. The
    ''' release loop afterwards runs for every ID.
    ''' </summary>
    Private Sub bbiEmailAdd_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmailAdd.ItemClick

        ' Starts as False and is set to True at the first lock that fails.
        Dim bolLockFehler As Boolean
        Dim strIDs As String = ""
        If gcLV.Visible = True Then
            For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                ' Negative row handles, such as grid group rows, carry no data row and are
                ' skipped.
                If gvMain.GetSelectedRows()(i) >= 0 Then
                    ' Both sides are wrapped in commas so only whole IDs match. For example, with
                    ' strIDs "12,5" the haystack is ",12,5,", so candidate 1 becomes ",1,", is not
                    ' found and gets added, where a plain search for "1" would have matched inside
                    ' "12".
                    If InStr(String.Format(",{0},", strIDs), String.Format(",{0},", gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID"))) = 0 Then
                        strIDs = strIDs & IIf(strIDs = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID")
                    End If
                End If
            Next
        End If

        If strIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.ERR, "", "")
            Exit Sub
        End If

        ' If any one of the IDs is already open in its form, the whole action is abandoned before
        ' any lock is taken.
        For i As Integer = 0 To strIDs.Split(",").GetUpperBound(0)
            If CalneRio.c_mdiRun.RunF_Adr_isOpen(strIDs.Split(",")(i)) Then Exit Sub
        Next

        ' Locking stops at the first failure, so later IDs are not attempted.
        For i As Integer = 0 To strIDs.Split(",").GetUpperBound(0)
            If Not C_Lock.LockOn("ID_ADR", CInt(strIDs.Split(",")(i))) Then
                bolLockFehler = True
                Exit For
            End If
        Next

        If Not bolLockFehler Then
            ' The form is disposed as soon as Run returns.
            Dim frmImport As New CalneRio.F_OutlookImport
            frmImport.Run("")
            frmImport.Dispose()
        End If

        ' Runs over the full ID list whether the import ran or the locking stopped early.
        For i As Integer = 0 To strIDs.Split(",").GetUpperBound(0)
            C_Lock.LockOff("ID_ADR", CInt(strIDs.Split(",")(i)))
        Next

    End Sub

#End Region

    ''' <summary>
    ''' Acts only for the node keys "HAB" or "HAB_KOMBI_*" and "STEH"; any other selected node makes
    ''' the click do nothing. The button caption is passed to the change routine, and the list is
    ''' refreshed only when it returns True.
    ''' </summary>
    Private Sub bbiSerienAnderung_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSerienAnderung.ItemClick

        Dim strKey As String = tlSelNodeKey()
        If strKey = "HAB" OrElse strKey.StartsWith("HAB_KOMBI_") Then

            If C_Rights.IsNodeReadOnly(tlSelNodeKey) = True Then
                C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ERR, "", "")
                Exit Sub
            End If

            If c_hab.Anderung("", bbiSerienAnderung.Caption) = True Then
                RefreshListView("")
            End If

        ElseIf strKey = "STEH" Then

            If C_Rights.IsNodeReadOnly(tlSelNodeKey) = True Then
                C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ERR, "", "")
                Exit Sub
            End If

            If C_Steh.Anderung(bbiSerienAnderung.Caption) = True Then RefreshListView("")

        End If

    End Sub

    ''' <summary>
    ''' The rights check uses the fixed node "WALDPFLEGEVERTRAGE", whatever node is selected in the
    ''' tree.
    ''' </summary>
    Private Sub bbiIZ_WPV_Plan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiIZ_WPV_Plan.ItemClick

        If C_Rights.IsNodeReadOnly("WALDPFLEGEVERTRAGE") Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ERR, "", "")
            Exit Sub
        End If

        c_mdiRun.RunF_IZ("WPV_PLAN_AUSWERTUNG")

    End Sub

    ''' <summary>
    ''' Same gate as the plan evaluation, but opens RunF_IZ with the key "WPV_LNW_AUSWERTUNG".
    ''' </summary>
    Private Sub bbiIZ_WPV_LNW_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiIZ_WPV_LNW.ItemClick

        If C_Rights.IsNodeReadOnly("WALDPFLEGEVERTRAGE") Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ERR, "", "")
            Exit Sub
        End If

        c_mdiRun.RunF_IZ("WPV_LNW_AUSWERTUNG")

    End Sub

    ''' <summary>
    ''' The rights check runs before the selection is read. The IDs are gathered with the same
    ''' comma-wrapped duplicate check as in the email handler.
    ''' </summary>
    Private Sub bbiWPVExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWPVExport.ItemClick

        If C_Rights.IsNodeReadOnly("WALDPFLEGEVERTRAGE") Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ERR, "", "")
            Exit Sub
        End If

        Dim strIDs As String = ""
        If gcLV.Visible = True Then
            For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                If gvMain.GetSelectedRows()(i) >= 0 Then
                    If InStr(String.Format(",{0},", strIDs), String.Format(",{0},", gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID"))) = 0 Then
                        strIDs = strIDs & IIf(strIDs = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID")
                    End If
                End If
            Next
        End If

        If strIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.ERR, "", "")
            Exit Sub
        End If

        ' The IDs are handed over as one comma-separated string, for example "3,8,15".
        C_Imp_Exp.SyncWPV_Export(Me, strIDs, "")

    End Sub

    Private Sub bbiWPVImport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWPVImport.ItemClick

        If C_Rights.IsNodeReadOnly("WALDPFLEGEVERTRAGE") Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ERR, "", "")
            Exit Sub
        End If

        ' Starts empty and is passed to the import call; its value is what RefreshListView
        ' receives after a successful import.
        Dim strNeueID As String = ""

        If C_Imp_Exp.SyncWPV_Import(Me, strNeueID, "") = True Then
            RefreshListView(strNeueID)
        End If

    End Sub

    Private Sub bbiCopy_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCopy.ItemClick

        ' Unlike the export handler, the selection is checked before the rights.
        Dim strSelIDs As String = GetSelectedIDs(True)
        If strSelIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.ERR, "", "")
            Exit Sub
        End If

        If C_Rights.IsNodeReadOnly(tlSelNodeKey) = True Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ERR, "", "")
            Exit Sub
        End If

        ' Several branches convert the whole ID string with CInt, so they expect exactly one
        ' selected ID.
        Select Case tlSelNodeKey()
            Case "CIM"
                ' A result above zero counts as success; the new record is then shown in the list
                ' and opened for editing.
                Dim intNeueID As Integer = C_CIM.Copy(Me, CInt(strSelIDs))
                If intNeueID > 0 Then
                    RefreshListView(intNeueID)
                    C_Main_TreeView.tsb_Bearbeiten(Me, tlSelNodeKey(), intNeueID, False, False)
                End If

            Case "ANLIEFERBESTAETIGUNG"
                If C_BririvoAnlieferbestatig.CopyAnlieferung(Me, strSelIDs) = True Then RefreshListView("")

            Case "LIEFERSCHEIN"
                If C_BririvoLieferschein.CopyLieferschein(Me, strSelIDs) = True Then RefreshListView("")

            Case "BER_MEL"
                Dim intNeueID As Integer = C_BririvoBereitstellung.CopyBereitstellung(Me, strSelIDs)
                If intNeueID > 0 Then RefreshListView("")

            Case "TRANS_AUF"
                Dim intNeueID As Integer = C_BririvoTransport.CopyTransport(Me, strSelIDs)
                If intNeueID > 0 Then RefreshListView("")

            Case "HAB"
                Dim Kopie As New c_hab_Kopie
                ' HAB and AUFTRAGE copy the focused row, not the ID string, and a return value of
                ' 0 means nothing was copied.
                Dim intNeueID As Integer = Kopie.Kopie_HAB_KOPF(CInt(gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID")), Me)
                If intNeueID = 0 Then Exit Sub
                RefreshListView(intNeueID)
                c_hab.OpenHabForm(Me, intNeueID)

            Case "AUFTRAGE"
                Dim Kopie As New C_Auftrag
                Dim intNeueID As Integer = Kopie.Kopie(CInt(gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID")), Me)
                If intNeueID = 0 Then Exit Sub
                RefreshListView(intNeueID)
                c_mdiRun.RunF_Auftrage(Me, intNeueID)

            Case "OBRINO_HOLZEINSCHLAG", "OBRINO_PFLEGE", "OBRINO_PFLANZUNG", "OBRINO_KAEFER", "OBRINO_SONSTIGES"

                Dim strNeueMassnahmenID As String = ""
                ' The copy also returns the tree key for the new record's group through
                ' strNeueMassnahmenID. The tree is moved to that node before the refresh, so the
                ' list that is reloaded is the one holding the new record.
                Dim intNeueID As Integer = C_OBRINO.Copy(Me, CInt(strSelIDs), strNeueMassnahmenID)
                If intNeueID = 0 Then Exit Sub

                'OBRINO-Knoten selektieren !
                If tlSelNodeKey() <> strNeueMassnahmenID Then FocusTreeListNodeByTag(strNeueMassnahmenID)

                RefreshListView(intNeueID)
                c_mdiRun.RunF_OBRINO_Massnahme(Me, intNeueID)

            Case "WALDPFLEGEVERTRAGE"

                Dim intNeueID As Integer = C_Waldpflegevertrag.Copy(GetSelectedIDs(), Me)
                If intNeueID = 0 Then Exit Sub

                RefreshListView(intNeueID)

            Case Else
                ' Copying needs the "RECHFA_ARTIKEL" licence count to be above zero; otherwise
                ' nothing happens and no message is shown. Exit Sub keeps the prefix checks below
                ' from running.
                If tlSelNodeKey.StartsWith("RECHFA_") Then
                    Dim bolOK As Boolean
                    If C_SharedData.Lizenz("RECHFA_ARTIKEL") > 0 Then
                        Dim xxz As New F_VermWizzard
                        Dim intNewID As Integer = 0
                        bolOK = xxz.Copy(intNewID, CInt(strSelIDs), tlSelNodeKey)
                        xxz.Dispose()
                        If bolOK = True Then
                            c_mdiRun.RunF_Rech(Me, intNewID, tlSelNodeKey)
                        End If
                    End If
                    Exit Sub
                End If

                ' Same licence gate as the RECHFA_ branch, but the wizard is disposed only after
                ' the offer form has been opened.
                If tlSelNodeKey.StartsWith("ANGEBOTFA_") Then
                    Dim bolOK As Boolean
                    If C_SharedData.Lizenz("RECHFA_ARTIKEL") > 0 Then

                        Dim xxz As New F_VermWizzard
                        Dim intNewID As Integer = 0

                        bolOK = xxz.Copy(intNewID, CInt(strSelIDs), tlSelNodeKey)

                        If bolOK = True Then
                            c_mdiRun.RunF_Angebot(Me, intNewID, tlSelNodeKey)
                        End If
                        xxz.Dispose()
                    End If
                    Exit Sub
                End If

                If tlSelNodeKey.StartsWith("HOLZVERTRAGE") Then
                    ' A one-element array whose only slot is passed to the copy call; after a
                    ' successful copy its value is used as the new ID.
                    Dim ids(0) As Integer

                    If c_vertrag.Copy(Me, CInt(strSelIDs), ids(0)) Then
                        strSelIDs = ids(0).ToString

                        Dim strTyp As String = tlSelNodeKey()
                        ' The "0" prefix is joined to the new ID, so an ID of 57 gives
                        ' "VERTRAG_KOPF.ID = 057", which compares numerically as 57.
                        Dim dt_Vertrag As DataTable = C_Data.Table("SELECT  T_KAT_ADRESS.TYP " &
                                                                " FROM VERTRAG_KOPF" &
                                                                " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID =  VERTRAG_KOPF.ID_T_KAT_ADRESS " &
                                                                " WHERE VERTRAG_KOPF.ID = 0" & strSelIDs)
                        ' Builds the node key from the address type, so a TYP of "K" gives
                        ' "HOLZVERTRAGE_K". With no row, the key of the currently selected node is
                        ' kept.
                        If dt_Vertrag.Rows.Count > 0 Then strTyp = "HOLZVERTRAGE_" & dt_Vertrag.Rows(0)("TYP").ToString
                        dt_Vertrag = Nothing

                        ' The editor is opened read-only according to the rights on the derived
                        ' key, not on the selected node.
                        C_Main_TreeView.tsb_Bearbeiten(Me, strTyp, strSelIDs, C_Rights.IsNodeReadOnly(strTyp), False)
                        RefreshListView(strSelIDs)
                    End If
                End If
        End Select

    End Sub

    Private Sub bbiStorno_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStorno.ItemClick
        ' False is passed as bolNew to Storno.
        Storno(False)
    End Sub

    Private Sub bbiStornoNew_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStornoNew.ItemClick
        ' True is passed as bolNew to Storno.
        Storno(True)
    End Sub

    ''' <summary>
    ''' Cancels each selected record one at a time through C_Rech.Storno. The IDs are not
    ''' de-duplicated. After an empty selection the message is shown, and because the loop then has
    ''' nothing to do, no refresh happens.
    ''' </summary>
    Private Sub Storno(ByVal bolNew As Boolean)

        Dim strSelIDs As New ArrayList
        If gcLV.Visible = True Then
            For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                If gvMain.GetSelectedRows()(i) >= 0 Then
                    strSelIDs.Add(gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID"))
                End If
            Next
        End If
        If strSelIDs.Count = 0 Then C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.ERR, "", "")

        Dim intSelectedID As String = ""
        Dim bolRefresh As Boolean = False
        For i As Integer = 0 To strSelIDs.Count - 1

            ' The BELEG_FUR_STORNO option is read again for each ID and passed on as a Boolean
            ' that is True only when the option equals 1.
            If C_Rech.Storno(Me, strSelIDs(i), bolNew, True, New ArrayList, C_Optionen.GetNumber("BELEG_FUR_STORNO") = 1, False) = True Then
                ' Keeps the last ID that succeeded. For example, with 4, 7 and 9 selected, where
                ' only 7 succeeds, the refresh selects 7.
                intSelectedID = strSelIDs(i)
                bolRefresh = True
            End If
        Next

        If bolRefresh = True Then RefreshListView(intSelectedID)

    End Sub

End Class
