' Handles the main ribbon form's button clicks, grid events and alert-control events. Most actions
' collect the IDs of the selected gvMain rows and pass them to a dialog, a service call or an SQL
' update, chosen by the key that tlSelNodeKey returns for the current tree node. Handlers that
' check the selection show message FE-GL-01 when nothing is selected, and after a change they
' reload through RefreshListView or bbiAktualisieren. The alert handlers share the form-level
' cl_Alert object, which supplies the table, node tag and captions for F_Alert and drives
' alertMain. Badge counts on the task and message buttons are kept as Badge elements in
' AdornerUImanager by RefreshAufgabeMessageInfo and SetBadgeInfoToRibbon.
Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Windows.Forms.AxHost
Imports DevExpress.AIIntegration
Imports DevExpress.Utils.VisualEffects
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.XtraRichEdit.Fields.Expression
Imports MidetorAI
Imports LanviVo
Imports DorlaVex
Imports CalneRio

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' For node "BM" the selected IDs go to F_BM_SerienAnderung together with the node's read-only
    ''' flag. Every other node goes through F_Rech_AutomAbrech in "DRUCK" mode, with the IDs placed
    ''' in a temp table. The list is refreshed only when the chosen dialog reports a change.
    ''' </summary>
    Private Sub bbiSeriendruck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSeriendruck.ItemClick
        Dim FormHasChanged As Boolean = False

        Dim lcIDs As String = GetSelectedIDs()
        If lcIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis, "", "")
            Exit Sub
        End If

        Dim lcKey As String = tlSelNodeKey()

        If lcKey = "BM" Then
            Dim lc = New F_BM_SerienAnderung
            FormHasChanged = lc.Run(C_Rights.IsNodeReadOnly(tlSelNodeKey), lcIDs)
            lc.Dispose()
        Else
            ' The steps below create #AUTOMAT_ABRECH, and SQL Server rejects a CREATE TABLE for a
            ' temp table that already exists in the same session. When this check reports true,
            ' the action stops with a notice instead.
            If C_Rech.checkTmpTableExit("AUTOMAT_ABRECH") Then
                C_MssgBox.ucMssgBox("Diese Aktion ist nicht möglich, da sie bereits ausgeführt wird$", ucMssgBoxTyp.Hinweis, "", "")
                Exit Sub
            End If

            Dim lcID_ADR_KATEGORIE_TYPE = New C_Main_TreeView().tvNode_AdrKategoryType(tlSelNodeKey).ID

            ' The table is created and filled before F_Rech_AutomAbrech.Run and dropped only after
            ' it returns, so the selected IDs exist in the session for the whole run.
            C_Data.ExecuteSQL("CREATE TABLE #AUTOMAT_ABRECH (ID int PRIMARY KEY)")
            ' Each row that dbo.Split returns for the comma-separated ID list is inserted as one
            ' key of the temp table.
            C_Data.ExecuteSQL("INSERT INTO #AUTOMAT_ABRECH (ID) SELECT A.ID FROM dbo.Split('" & lcIDs & "') A")
            FormHasChanged = F_Rech_AutomAbrech.Run("DRUCK", lcID_ADR_KATEGORIE_TYPE, 0)
            F_Rech_AutomAbrech.Dispose()

            C_Data.ExecuteSQL("DROP TABLE #AUTOMAT_ABRECH")
        End If

        If FormHasChanged Then
            RefreshListView(lcIDs)
        End If

    End Sub

    ''' <summary>
    ''' All three EUDR buttons follow the same pattern. The IDs and this form are passed to a C_EUDR
    ''' call, and a True result reloads the list by clicking bbiAktualisieren rather than by calling
    ''' RefreshListView.
    ''' </summary>
    Private Sub bbiEudrServiceSubmit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEudrServiceSubmit.ItemClick
        Dim lcIDs As String = GetSelectedIDs(False) ' ohne Kunde/Lieferant Check
        If lcIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis, "", "")
            Exit Sub
        End If

        If C_EUDR.serviceEudr_ExecuteDDSSubmit(Me, lcIDs) Then bbiAktualisieren.PerformClick()
    End Sub
    Private Sub bbiEudrServiceGetInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEudrServiceGetInfo.ItemClick
        Dim lcIDs As String = GetSelectedIDs(False) ' ohne Kunde/Lieferant Check
        If lcIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis, "", "")
            Exit Sub
        End If

        If C_EUDR.serviceEudr_ExecuteDDSGetInfo(Me, lcIDs) Then bbiAktualisieren.PerformClick()
    End Sub
    Private Sub bbiEudrServiceGetStatment_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEudrServiceGetStatment.ItemClick
        Dim lcIDs As String = GetSelectedIDs(False) ' ohne Kunde/Lieferant Check
        If lcIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis, "", "")
            Exit Sub
        End If

        If C_EUDR.serviceEudr_ExecuteDDSGetStatement(Me, lcIDs) Then bbiAktualisieren.PerformClick()
    End Sub

    ''' <summary>
    ''' This only acts for node MITARBEIT_MONATRAP, where the selected row is opened as an address
    ''' under node ADR_ARBEI.
    ''' </summary>
    Private Sub bbiAdr_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdr.ItemClick
        Dim lcIDs As String = GetSelectedIDs(True)
        If lcIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis, "", "")
            Exit Sub
        End If

        Dim ID As Integer = 0
        Dim lcNode As String = ""

        Dim lcKey As String = tlSelNodeKey()
        If lcKey = "MITARBEIT_MONATRAP" Then
            lcNode = "ADR_ARBEI"
            ' The target node's visibility right is checked, not the current node's, because the
            ' address is opened in the ADR_ARBEI context.
            If Not C_Rights.IsNodeVisible(lcNode) Then
                C_MssgBox.Meldung("FE-AD-28", ucMssgBoxTyp.Hinweis, "", "")
                Exit Sub
            End If

            ' The implicit string-to-Integer conversion needs lcIDs to hold exactly one number. A
            ' list such as "3,7" cannot be converted.
            ID = lcIDs
        End If

        ' For every other node ID stays 0, so nothing is opened.
        If ID <> 0 Then CalneRio.c_mdiRun.RunF_Adr(Me, ID, lcNode)

    End Sub

    ''' <summary>
    ''' The selected IDs are first filtered by CustPrufungOnBitAction, and only IDs with a result of
    ''' 0 or more are kept. The kept IDs are then marked as released for matching in LIEFERSCHEIN or
    ''' CIM_KOPF.
    ''' </summary>
    Private Sub bbiFreigabeFurAbgleich_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFreigabeFurAbgleich.ItemClick
        Dim lcIDs As String = GetSelectedIDs()
        If lcIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis, "", "")
            Exit Sub
        End If

        Dim lcIDString() As String = lcIDs.Split(",")
        Dim i As Integer

        lcIDs = ""
        For i = 0 To lcIDString.Count - 1
            If lcIDString(i) <> "" Then
                If C_LogistikJALVEVIA_Comm.CustPrufungOnBitAction(lcIDString(i), tlSelNodeKey(), "FREIGABE_ABGLEICH") >= 0 Then
                    ' Rebuilds the list without a leading comma. The first kept ID stands alone
                    ' and later ones are appended after a comma, so keeping 4 and 9 gives "4,9".
                    lcIDs = If(lcIDs = "", "", lcIDs & ",") & lcIDString(i)
                End If
            End If
        Next

        Dim lcKey As String = tlSelNodeKey()
        Select Case lcKey
            Case "LIEFERSCHEIN"
                ' The "0" prefix is joined straight onto the list. For "4,9" this gives "ID IN
                ' (04,9)", which SQL reads as 4 and 9, and an empty list gives "IN (0)". Only rows
                ' whose DATUM_FREIGABE is still NULL are stamped with the user and the current
                ' time.
                C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET ID_USERS_FREIGABE_ABGLEICH = " & C_SharedData.ID_User & ", DATUM_FREIGABE_ABGLEICH = GETDATE() WHERE " &
                                  " DATUM_FREIGABE IS NULL AND ID IN (0" & Trim(lcIDs) & ")")
            Case "CIM"
                C_Data.ExecuteSQL("UPDATE CIM_KOPF SET ID_USERS_FREIGABE_ABGLEICH = " & C_SharedData.ID_User & ", DATUM_FREIGABE_ABGLEICH = GETDATE() WHERE " &
                                  " DATUM_FREIGABE IS NULL AND ID IN (0" & Trim(lcIDs) & ")")
        End Select

        ' The refresh runs for every node key, including keys for which no UPDATE was issued, and
        ' it gets the filtered list.
        RefreshListView(lcIDs)

    End Sub

    ''' <summary>
    ''' IDs are read from the data rows themselves and passed to StornoAnlieferungMultiply as an
    ''' ArrayList. After a successful cancellation the list is refreshed with the last collected ID.
    ''' </summary>
    Private Sub bbiStornoANLIEFERBESTAETIGUNG_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStornoANLIEFERBESTAETIGUNG.ItemClick
        Dim al = New ArrayList()
        Dim i As Integer

        If gcLV.Visible Then
            For i = 0 To gvMain.SelectedRowsCount - 1
                ' Negative row handles in a DevExpress grid belong to group rows, which have no
                ' DataRow, so they are skipped.
                If gvMain.GetSelectedRows(i) >= 0 Then
                    al.Add(gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID"))
                End If
            Next i
        End If

        If al.Count = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis, "", "")
        End If

        If C_BririvoAnlieferbestatig.StornoAnlieferungMultiply(Me, al) Then RefreshListView(al.Item(al.Count - 1))

    End Sub

    ''' <summary>
    ''' Same collection pattern as the delivery cancellation above, but passed to
    ''' C_BririvoTransport.StornoTransportMultiply.
    ''' </summary>
    Private Sub bbiStornoTRANS_AUF_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStornoTRANS_AUF.ItemClick
        Dim al = New ArrayList()
        Dim i As Integer

        If gcLV.Visible Then
            For i = 0 To gvMain.SelectedRowsCount - 1
                If gvMain.GetSelectedRows(i) >= 0 Then
                    al.Add(gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID"))
                End If
            Next i
        End If

        If al.Count = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis, "", "")
        End If

        If C_BririvoTransport.StornoTransportMultiply(Me, al) Then RefreshListView(al.Item(al.Count - 1))

    End Sub

    Private Sub gvMain_KeyPress(sender As Object, e As KeyPressEventArgs) Handles gvMain.KeyPress

    End Sub

    Private Sub gcLV_KeyPress(sender As Object, e As KeyPressEventArgs) Handles gcLV.KeyPress
    End Sub
    Private Sub gvMain_KeyDown(sender As Object, e As KeyEventArgs) Handles gvMain.KeyDown
    End Sub

    ''' <summary>
    ''' PerformClick raises bbiLoschen's ItemClick, so the Delete key takes the same path as the
    ''' ribbon delete button.
    ''' </summary>
    Private Sub gcLV_KeyDown(sender As Object, e As KeyEventArgs) Handles gcLV.KeyDown
        Select Case e.KeyValue
            Case Keys.Delete
                bbiLoschen.PerformClick()

        End Select

    End Sub

    ''' <summary>
    ''' The alert's Tag is read as a pair. Tag(0) is passed where bbiAlert passes the alert ID, and
    ''' Tag(1) where it passes the record ID. The alert is refreshed only when F_Alert reports a
    ''' change.
    ''' </summary>
    Private Sub alertMain_AlertClick(sender As Object, e As AlertClickEventArgs) Handles alertMain.AlertClick
        Dim lc = New F_Alert

        If lc.Run(cl_Alert.NodeTag, cl_Alert.Table, e.Info.Tag(0), e.Info.Tag(1), cl_Alert.Caption(e.Info.Tag(1))) Then
            cl_Alert.Refresh(Me, alertMain, e.Info.Tag(0))
        End If

        lc.Dispose()

    End Sub

    ''' <summary>
    ''' Only the "open" button is handled. It opens the record in Tag(1) for the current node,
    ''' read-only if the node's rights say so; other button names do nothing.
    ''' </summary>
    Private Sub alertMain_ButtonClick(sender As Object, e As AlertButtonClickEventArgs) Handles alertMain.ButtonClick
        Dim lcKey As String = tlSelNodeKey()


        Select Case e.ButtonName
            Case "open"
                C_Main_TreeView.tsb_Bearbeiten(Me, lcKey, e.Info.Tag(1), C_Rights.IsNodeReadOnly(lcKey), False)

        End Select

    End Sub

    Private Sub alertMain_BeforeFormShow(sender As Object, e As AlertFormEventArgs) Handles alertMain.BeforeFormShow
        ' turn off transparency for AlertForm

        e.AlertForm.OpacityLevel = 1
    End Sub

    ''' <summary>
    ''' C_MessageNG.IsNG chooses between the two message forms. The badges are recounted afterwards
    ''' in either case, because reading messages can change the unread count.
    ''' </summary>
    Private Sub bbiMessage_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMessage.ItemClick
        If C_MessageNG.IsNG Then  '||||||| NEW GRID ||||||||
            Using F1 = New F_MessageNG
                F1.Run(Nothing)
            End Using
        Else
            Dim F = New F_Message
            F.Run()
            F.Dispose()
        End If

        RefreshAufgabeMessageInfo()
    End Sub

    ''' <summary>
    ''' The item's Tag selects the mode. "MODULE" creates a task linked to the selected records of
    ''' the current node, "NEW" creates one without a link, and any other value, including no Tag,
    ''' opens the task list. Badges are recounted after creation only on success, and after viewing
    ''' always.
    ''' </summary>
    Private Sub bbiAufgabe_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAufgabe.ItemClick
        Dim lcTag As String = If(e.Item.Tag Is Nothing, "", e.Item.Tag.ToString)

        Dim lcNodeKey As String = tlSelNodeKey()
        Dim lcIDs As String = ""

        Dim IsNG As Boolean = C_MessageNG.IsNG '||||||| NEW GRID ||||||||||

        Select Case lcTag
            Case "MODULE"
                lcIDs = GetSelectedIDs(True)
                If lcIDs = "" Then
                    C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis, "", "")
                    Exit Sub
                End If

                If IsNG Then  '||||||| NEW GRID ||||||||||
                    If F_AufgabeNGEdit.RunNew(lcNodeKey, lcIDs) Then RefreshAufgabeMessageInfo()
                Else
                    If C_Aufgabe.CreateNewAufgabe(lcIDs, lcNodeKey) Then RefreshAufgabeMessageInfo()
                End If

            Case "NEW"
                If IsNG Then  '||||||| NEW GRID ||||||||||
                    If F_AufgabeNGEdit.RunNew(Nothing, 0) Then RefreshAufgabeMessageInfo()
                Else
                    If C_Aufgabe.CreateNewAufgabe(0, "") Then RefreshAufgabeMessageInfo()
                End If

            Case Else
                If IsNG Then
                    Dim F2 = New F_AufgabeNGView
                    F2.Run()
                    F2.Dispose()
                Else
                    C_Aufgabe.ShowAufgabeForm()
                End If

                RefreshAufgabeMessageInfo()
        End Select
    End Sub

    ''' <summary>
    ''' Nothing happens without a focused data row. The alerts linked to that row are looked up in
    ''' column ID_&lt;Table&gt;, which becomes ID_USERS_LV when the table is USERS; for example,
    ''' Table "ADR" gives ALERT.ID_ADR. Each alert is labelled with ColString 4145 when IST_GLOBAL
    ''' is 1 and 4144 otherwise.
    ''' </summary>
    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim ID_LVS As Integer = 0
        If gvMain.FocusedRowHandle >= 0 Then
            ID_LVS = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID")

            Dim SQLSel As String = "SELECT ALERT.ID, CASE WHEN ALERT.IST_GLOBAL = 1 THEN '" & ColString.Item("4145") & "' ELSE '" & ColString.Item("4144") & "' END KURZ" &
                                    " FROM ALERT" &
                                    " WHERE ALERT.ID_" & cl_Alert.Table & IIf(cl_Alert.Table = "USERS", "_LV", "") & " = " & ID_LVS

            Dim dtSel As DataTable = C_Data.Table(SQLSel)

            Dim ID_ALERT As Integer
            ' No match leaves ID_ALERT at 0 and one match uses its ID. With several matches,
            ' GridHelp lets the user pick one, and cancelling leaves the handler without opening
            ' F_Alert.
            If dtSel.Rows.Count = 0 Then
                ID_ALERT = 0
            ElseIf dtSel.Rows.Count = 1 Then
                ID_ALERT = dtSel.Rows(0)("ID")
            Else
                Dim lcRes As String = ""
                If C_Position.GridHelp(Me, bbiAlert.Caption, lcRes, SQLSel) Then
                    ' The picked value comes back as a string and is converted implicitly to
                    ' Integer.
                    ID_ALERT = lcRes

                Else
                    Exit Sub
                End If
            End If

            dtSel = Nothing

            Dim lc = New F_Alert
            If lc.Run(cl_Alert.NodeTag, cl_Alert.Table, ID_ALERT, ID_LVS, cl_Alert.Caption(ID_LVS)) Then
                cl_Alert.Refresh(Me, alertMain, ID_ALERT)
            End If

            lc.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' The preview is refreshed both when focus moves and when the row count changes, so it also
    ''' follows reloads and filtering.
    ''' </summary>
    Private Sub gvMain_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvMain.FocusedRowChanged
        RefreshDataPreview()
    End Sub

    Private Sub gvMain_RowCountChanged(sender As Object, e As EventArgs) Handles gvMain.RowCountChanged
        RefreshDataPreview()
    End Sub

    ''' <summary>
    ''' Alert info is shown only when cl_Alert exists with a non-empty Table and the click landed on
    ''' a data row. The cast to DXMouseEventArgs relies on the DevExpress grid view passing that
    ''' type to Click.
    ''' </summary>
    Private Sub gvMain_Click(sender As Object, e As EventArgs) Handles gvMain.Click
        If Not IsNothing(cl_Alert) AndAlso cl_Alert.Table <> "" Then
            If gcLV.Visible Then
                Dim info As GridHitInfo = gvMain.CalcHitInfo(DirectCast(e, DevExpress.Utils.DXMouseEventArgs).Location)
                If info.InDataRow Then
                    Dim rowHandle As Integer = info.RowHandle
                    If rowHandle >= 0 Then
                        Dim ID As Integer = gvMain.GetRowCellValue(rowHandle, "ID")

                        cl_Alert.showInfo(Me, alertMain, ID)
                    End If
                End If
                info = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds a comma list of distinct IDs from the selected data rows. Those IDs are matched
    ''' against LOG_NG_SERVICE.ID_ADR to clear the lock flag and the failed-login counter. With no
    ''' selection, nothing is updated and no message appears.
    ''' </summary>
    Private Sub bbiLogistikUsersUnlock_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogistikUsersUnlock.ItemClick
        Dim lcIDs As String = ""
        Dim i As Integer

        For i = 0 To gvMain.SelectedRowsCount - 1
            If gvMain.GetSelectedRows(i) >= 0 Then
                ' Commas are wrapped around both sides so that one ID cannot match inside another.
                ' For example, with lcIDs "12,13", the search for ",3," in ",12,13," finds
                ' nothing, so 3 is appended.
                If InStr(String.Format(",{0},", lcIDs), String.Format(",{0},", gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID"))) = 0 Then
                    lcIDs = lcIDs & IIf(lcIDs = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID")
                End If

            End If
        Next i

        If lcIDs <> "" Then
            C_Data.ExecuteSQL("UPDATE LOG_NG_SERVICE SET UNZULASSIG = 0, ANZAHL_FEHLGESCHLAGENE_LOGINS = 0 WHERE ID_ADR IN (" & lcIDs & ")")
            C_MssgBox.Meldung("IN-GL-50", ucMssgBoxTyp.Info, "", "")
        End If

    End Sub

    ''' <summary>
    ''' Opens another main ribbon form through c_mdiRun and marks it as SlaveForm.
    ''' </summary>
    Private Sub bbiMainStart_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMainStart.ItemClick
        Dim F = c_mdiRun.RunF_Main_Ribb(Me)
        F.SlaveForm = True  '|||||||||||||||||||||||||||||||||||||||| New Grid |||||||||||||||||||||||||||||||||

    End Sub

    ''' <summary>
    ''' Opens the focused record by node. "HAB" opens F_Holz, or a specific tab when the item's Tag
    ''' names one. Node keys starting with "ADR" open the address form, with ADR_ALL mapped to ADR.
    ''' Other keys do nothing. Tab dialogs refresh the row only when they report a change.
    ''' </summary>
    Private Sub bbiBearbeitenQuick_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeitenQuick.ItemClick
        If gvMain.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis, "", "")
            Exit Sub
        End If

        Dim lcKey As String = tlSelNodeKey()
        Dim ID As Integer = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID")
        Dim lcTabPage As String = If(IsNothing(e.Item.Tag), "", e.Item.Tag)

        Select Case lcKey
            Case "HAB"
                If lcTabPage = "" Then
                    c_mdiRun.RunF_Holz(Me, ID)
                Else
                    If c_hab.RunHabFormTab(Me, ID, C_Rights.IsNodeReadOnly(tlSelNodeKey), lcTabPage, 0, "") Then RefreshListView(ID)
                End If

            Case Else
                If lcKey.StartsWith("ADR") Then
                    If lcTabPage = "" Then
                        Dim lcNode = tlSelNodeKey()
                        If lcNode = "ADR_ALL" Then lcNode = "ADR"
                        CalneRio.c_mdiRun.RunF_AdrDM(Me, ID, lcNode)
                    Else
                        If C_Adr.RunAdrFormTab(Me, ID, C_Rights.IsNodeReadOnly(tlSelNodeKey), lcTabPage) Then RefreshListView(ID)
                    End If
                End If

        End Select

    End Sub

    ''' <summary>
    ''' As in bbiAdr, the implicit conversion needs exactly one selected ID, which is then opened in
    ''' F_Holz.
    ''' </summary>
    Private Sub bbiDemo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDemo.ItemClick
        Dim lcIDs As String = GetSelectedIDs(True)
        If lcIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis, "", "")
            Exit Sub
        End If

        Dim ID As Integer = lcIDs
        c_mdiRun.RunF_Holz(Me, ID)

        lcIDs = ID
    End Sub

    ''' <summary>
    ''' F_AppAussehen.Run returns whether anything changed, and the form's appearance is
    ''' re-initialised only in that case.
    ''' </summary>
    Private Sub bbiAppAussehen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAppAussehen.ItemClick
        Dim lcHasChanged As Boolean = False

        Dim lc = New F_AppAussehen
        lcHasChanged = lc.Run(False)
        lc.Dispose()

        If lcHasChanged Then InitFormAppearance()

    End Sub

    ''' <summary>
    ''' For these four node keys, an open grid map view is told to "REFRESH" from gvMain, so the map
    ''' follows each new data source.
    ''' </summary>
    Private Sub gvMain_DataSourceChanged(sender As Object, e As EventArgs) Handles gvMain.DataSourceChanged
        Dim lcKey As String = tlSelNodeKey()


        If lcKey = "LIEFERSCHEIN" OrElse lcKey = "ANLIEFERBESTAETIGUNG" OrElse lcKey = "BER_MEL" OrElse lcKey = "TRANS_AUF" Then
            If CalneRio.c_mdiRun.RunF_GMapGridView_isOpen(False) Then
                CalneRio.c_mdiRun.RunF_GMapGridView(Me, lcKey, Me.gvMain, "REFRESH")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both badges are cleared first, so an inactive form shows none. Counts are then fetched only
    ''' for buttons whose Visibility is Always, and a count of 0 leaves the badge removed. The
    ''' Integer count is passed to a String parameter, so 5 becomes "5".
    ''' </summary>
    Private Sub RefreshAufgabeMessageInfo()
        SetBadgeInfoToRibbon(bbiAufgabe, "")
        SetBadgeInfoToRibbon(bbiMessage, "")

        If Not Me.IsActive Then Exit Sub   '|||||||||||||||||||||||| New Grid ||||||||||||||||||||||||||||||

        Dim lcCount As Integer

        If bbiAufgabe.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            lcCount = C_Aufgabe.GetAufgabeCount()
            If lcCount > 0 Then SetBadgeInfoToRibbon(bbiAufgabe, lcCount)
        End If

        If bbiMessage.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            lcCount = If(C_MessageNG.IsNG, C_MessageNG.GetUnreadCount(), C_Message.GetUnreadMessageCount())
            If lcCount > 0 Then SetBadgeInfoToRibbon(bbiMessage, lcCount)
        End If
    End Sub
    ''' <summary>
    ''' An empty pValue means the badge is removed. Otherwise the text of each badge already
    ''' targeting the button is updated, and a new top-right badge is added only when none exists.
    ''' Refresh redraws the adorners in every case.
    ''' </summary>
    Private Sub SetBadgeInfoToRibbon(pRibbonButton As DevExpress.XtraBars.BarButtonItem, pValue As String)
        Dim remove As Boolean = (pValue = "")
        Dim isExisted As Boolean = False
        Dim badge As Badge
        ' The loop runs backwards so that removing the element at index i does not shift any
        ' element still to be visited. A removal stops after the first matching badge.
        For i As Integer = AdornerUImanager.Elements.Count - 1 To 0 Step -1
            badge = TryCast(AdornerUImanager.Elements(i), Badge)
            If badge IsNot Nothing Then
                If badge.TargetElement IsNot Nothing AndAlso badge.TargetElement Is pRibbonButton Then
                    isExisted = True
                    If remove Then
                        AdornerUImanager.Elements.Remove(AdornerUImanager.Elements(i))
                        Exit For
                    Else
                        badge.Properties.Text = pValue
                    End If
                End If
            End If
        Next
        ' Add a new Badge for the NewButtonItem.
        If Not remove AndAlso Not isExisted Then
            badge = New Badge With {.TargetElement = CObj(pRibbonButton)}
            With badge
                .Properties.Location = ContentAlignment.TopRight
                .Properties.Text = pValue
            End With
            AdornerUImanager.Elements.Add(badge)
        End If
        AdornerUImanager.Refresh()
    End Sub

End Class
