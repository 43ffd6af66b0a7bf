' Ribbon commands for the price calculation of one HAB header (Me.IdHabKopf) that act on the HAB
' rows picked by the active tab: the focused row on xtpStamm, the focused lot on xtpLos, or the
' whole header on xtpListe. Copying prices, assigning contracts and series changes write to
' HAB_RECH_DATA and then must call LoadHRD, which rebuilds the session table #HRD that the later
' SQL reads, followed by RefreshDef. Most editing commands check bolReadOnly or the enabled state
' of bbiSpeichern first. A display hook shows the raw values of the price and margin columns.
Imports DorlaVex

Partial Public Class F_HAB_Preiskalkulation
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiKopiere_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKopiere.ItemClick

        If bolReadOnly = True Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Error, "", "")
            Exit Sub
        End If

        ' The lowest address ID flagged IST_AUSGANGSRECHNUNG is the copy source and the lowest
        ' flagged IST_WALDBESITZER is the target.
        Dim intIdHrd As Integer = C_Data.Table("SELECT MIN(ID) FROM T_KAT_ADRESS WHERE IST_AUSGANGSRECHNUNG = 1").Rows(0)(0).ToString
        Dim intIdStamm As Integer = C_Data.Table("SELECT MIN(ID) FROM T_KAT_ADRESS WHERE IST_WALDBESITZER=1").Rows(0)(0).ToString
        Dim strID_HAB As String = ""

        Select Case xtcMain.SelectedTabPage.Name
            Case xtpStamm.Name
                If Me.gvHabdaten.FocusedRowHandle < 0 Then Exit Sub

                ' Prefixing "0" keeps the SQL valid: ID 57 becomes "057", and an empty cell
                ' becomes "0", which matches no row.
                strID_HAB = " WHERE HAB.ID = 0" & gvHabdaten.GetFocusedRowCellValue("ID")
            Case xtpLos.Name
                If Me.gvLosdaten.FocusedRowHandle < 0 Then Exit Sub

                ' An empty lot ID in the focused row selects the HAB rows that belong to no lot,
                ' through IS NULL.
                strID_HAB = " WHERE HAB.ID_HAB_KOPF = " & Me.IdHabKopf & " AND HAB.ID_LOS_KOPF" & IIf(Me.gvLosdaten.GetFocusedRowCellValue("ID").ToString = "", " IS NULL", " = " & Me.gvLosdaten.GetFocusedRowCellValue("ID").ToString)

            Case xtpListe.Name
                strID_HAB = " WHERE HAB.ID_HAB_KOPF = " & Me.IdHabKopf
        End Select

        ' The batch runs in this order. First it stages each in-scope HAB's source unit and price,
        ' preferring #PREIS_RECH over #HRD and dropping rows with no price. Next it inserts a
        ' target-address row wherever neither table has one. Last it updates those target rows,
        ' skipping any that have a #PREIS_RECH entry. The insert must come first so that new rows
        ' also get the price.
        Dim strSQL As String = "CREATE TABLE #KOPIE (ID_HAB int,ID_T_ME int,PREIS_EINH numeric(10,2))" & vbCrLf &
                               "INSERT INTO #KOPIE (ID_HAB,ID_T_ME,PREIS_EINH) " & vbCrLf &
                               "SELECT HAB.ID,(CASE WHEN R.ID_HAB IS NOT NULL THEN R.ID_T_ME ELSE H.ID_T_ME END),(CASE WHEN R.ID_HAB IS NOT NULL THEN R.PREIS_EINH ELSE H.PREIS_EINH END) " &
                               "FROM HAB " &
                               "LEFT JOIN #PREIS_RECH R ON R.ID_HAB = HAB.ID AND R.ID_T_KAT_ADRESS = " & intIdHrd &
                               " LEFT JOIN #HRD        H ON H.ID_HAB = HAB.ID AND H.ID_T_KAT_ADRESS = " & intIdHrd & strID_HAB & " AND (CASE WHEN R.ID_HAB IS NOT NULL THEN R.PREIS_EINH ELSE H.PREIS_EINH END) IS NOT NULL" & vbCrLf &
                               "INSERT INTO HAB_RECH_DATA (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG)" & vbCrLf &
                               " SELECT K.ID_HAB," & intIdStamm & "," & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User &
                               " FROM #KOPIE K " &
                               "LEFT JOIN #PREIS_RECH R ON R.ID_HAB = K.ID_HAB AND R.ID_T_KAT_ADRESS = " & intIdStamm &
                               " LEFT JOIN #HRD        H ON H.ID_HAB = K.ID_HAB AND H.ID_T_KAT_ADRESS = " & intIdStamm &
                               " WHERE R.ID_HAB IS NULL AND H.ID_HAB IS NULL" & vbCrLf &
                               "UPDATE HAB_RECH_DATA SET ID_T_ME = K.ID_T_ME,PREIS_EINH = K.PREIS_EINH FROM HAB_RECH_DATA INNER JOIN #KOPIE K ON K.ID_HAB = HAB_RECH_DATA.ID_HAB LEFT JOIN #PREIS_RECH R ON R.ID_HAB = K.ID_HAB AND R.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS WHERE R.ID_HAB IS NULL AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & intIdStamm & vbCrLf &
                               "DROP TABLE #KOPIE"

        C_Data.ExecuteSQL(strSQL)

        ' #HRD still holds the state from before the copy, so it has to be rebuilt before
        ' RefreshDef reads it.
        LoadHRD()
        RefreshDef()

    End Sub
    Private Sub bciSchlag_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciSchlag.ItemClick

        ' When bbiSpeichern is disabled this inverts Checked, which works against the toggle made
        ' by the click itself.
        If bbiSpeichern.Enabled = False Then bciSchlag.Checked = Not bciSchlag.Checked

    End Sub
    Private Sub bciRuck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciRuck.ItemClick

        If bbiSpeichern.Enabled = False Then bciRuck.Checked = Not bciRuck.Checked

    End Sub
    Private Sub btsiLange_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btsiLange.ItemClick

        ' The flag is stored right away. The refresh is skipped while bolLoad is True, so setting
        ' the toggle during loading does not recalculate.
        C_Data.ExecuteSQL("UPDATE HAB_KOPF SET PREISKALK_LANGE = " & IIf(btsiLange.Checked = True, 1, 0) & " WHERE ID = " & Me.IdHabKopf)
        If bolLoad = False Then RefreshDef()

    End Sub

    Private Sub bbiVertrag_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVertrag.ItemClick
        If bolReadOnly = True Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Error, "", "")
            Exit Sub
        End If

        Dim strWhere As String = ""
        Select Case xtcMain.SelectedTabPage.Name
            Case xtpStamm.Name
                If Me.gvHabdaten.FocusedRowHandle < 0 Then Exit Sub

                strWhere = " WHERE HAB.ID = 0" & gvHabdaten.GetFocusedRowCellValue("ID")
            Case xtpLos.Name
                If Me.gvLosdaten.FocusedRowHandle < 0 Then Exit Sub

                strWhere = " WHERE HAB.ID_HAB_KOPF = " & Me.IdHabKopf & " AND HAB.ID_LOS_KOPF" & IIf(Me.gvLosdaten.GetFocusedRowCellValue("ID").ToString = "", " IS NULL", " = " & Me.gvLosdaten.GetFocusedRowCellValue("ID").ToString)
            Case xtpListe.Name
                strWhere = " WHERE HAB.ID_HAB_KOPF = " & Me.IdHabKopf
        End Select

        ' #VERTRAG collects the in-scope HAB_RECH_DATA IDs that already carry a contract. Only
        ' rows present in #HRD count.
        C_Data.ExecuteSQL("CREATE TABLE #VERTRAG (ID int)" & vbCrLf &
                          "INSERT INTO #VERTRAG (ID) SELECT HAB_RECH_DATA.ID FROM #HRD INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID = #HRD.ID INNER JOIN HAB ON HAB.ID = HAB_RECH_DATA.ID_HAB" & strWhere & " AND HAB_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL")
        If C_Data.Table("SELECT TOP 1 ID FROM #VERTRAG").Rows.Count = 0 Then
            LanviVo.C_MssgBox.ucMssgBox("Vertrag is empty", LanviVo.ucMssgBoxTyp.Error, "", "")
            ' The jump goes to Ende so that #VERTRAG is dropped on the empty path as well.
            GoTo Ende
        End If

        c_hab.SetVertragArray(Me, "HAB_RECH_DATA.ID IN (SELECT ID FROM #VERTRAG)", 0, "HAB")

        ' Grouping gives one row per distinct contract, so each contract is handled once.
        Dim tabVertrag As DataTable = C_Data.Table("SELECT ID_VERTRAG_KOPF FROM HAB_RECH_DATA WHERE ID IN (SELECT ID FROM #VERTRAG) GROUP BY ID_VERTRAG_KOPF")
        Dim intI As Integer

        For intI = 0 To tabVertrag.Rows.Count - 1
            Dim lngMenge As String = "1"
            ' CInt("0" & ...) turns an empty contract ID into 0 instead of failing.
            ObneZo.C_Rech.UpdateVertrag_Menge(CInt("0" & tabVertrag.Rows(intI).Item("ID_VERTRAG_KOPF").ToString), "HAB.ID = HAB_RECH_DATA.ID_HAB", lngMenge)
            ' The update covers every HAB_RECH_DATA row of the whole header that has this
            ' contract, not only the rows in the tab scope.
            C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA SET HAB_RECH_DATA.ID_VERTRAG_MENGEN = " & lngMenge & " FROM HAB_RECH_DATA INNER JOIN HAB ON HAB.ID = HAB_RECH_DATA.ID_HAB WHERE HAB_RECH_DATA.ID_HAB IN (SELECT ID FROM HAB WHERE ID_HAB_KOPF = " & Me.IdHabKopf & ") AND HAB_RECH_DATA.ID_VERTRAG_KOPF" & IIf(tabVertrag.Rows(intI).Item("ID_VERTRAG_KOPF").ToString = "", " IS NULL", " = " & tabVertrag.Rows(intI).Item("ID_VERTRAG_KOPF").ToString))
        Next

        tabVertrag = Nothing

        LoadHRD()
        RefreshDef()

Ende:
        C_Data.ExecuteSQL("DROP TABLE #VERTRAG")

    End Sub
    ''' <summary>
    ''' #HRD must already exist, because it is truncated and not created. ABSCH_PRE_EIN adds the
    ''' unit price, the discount and the cash discount, counting NULL as 0. For example, 10.00 +
    ''' 1.50 + NULL gives 11.50.
    ''' </summary>
    Private Sub LoadHRD()
        C_Data.ExecuteSQL("TRUNCATE TABLE #HRD" & vbCrLf &
                          "INSERT INTO #HRD (ID,ID_HAB,ID_T_KAT_ADRESS,ID_T_ME,PREIS_EINH,ABSCH_PRE_EIN)" & vbCrLf &
                          "SELECT HAB_RECH_DATA.ID,HAB_RECH_DATA.ID_HAB,HAB_RECH_DATA.ID_T_KAT_ADRESS,HAB_RECH_DATA.ID_T_ME,HAB_RECH_DATA.PREIS_EINH,ISNULL(HAB_RECH_DATA.PREIS_EINH,0)+ISNULL(HAB_RECH_DATA.PREIS_EINH_ABSCHLAG,0)+ISNULL(HAB_RECH_DATA.PREIS_EINH_SKONTO,0) FROM HAB_RECH_DATA INNER JOIN HAB ON HAB.ID = HAB_RECH_DATA.ID_HAB WHERE HAB.ID_HAB_KOPF = " & Me.IdHabKopf)
    End Sub

    Private Sub bbiSerienanderung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSerienanderung.ItemClick
        Dim strID_HAB As String = ""

        Select Case xtcMain.SelectedTabPage.Name
            Case xtpStamm.Name
                If Me.gvHabdaten.FocusedRowHandle < 0 Then Exit Sub

                ' No WHERE keyword is added here, because F_HAB_Preiskalk_SerienAnder.Run receives
                ' a bare condition.
                strID_HAB = "HAB.ID = 0" & gvHabdaten.GetFocusedRowCellValue("ID")
            Case xtpLos.Name
                If Me.gvLosdaten.FocusedRowHandle < 0 Then Exit Sub

                strID_HAB = "HAB.ID_HAB_KOPF = " & Me.IdHabKopf & " AND HAB.ID_LOS_KOPF" & IIf(Me.gvLosdaten.GetFocusedRowCellValue("ID").ToString = "", " IS NULL", " = " & Me.gvLosdaten.GetFocusedRowCellValue("ID").ToString)
            Case xtpListe.Name
                strID_HAB = "HAB.ID_HAB_KOPF = " & Me.IdHabKopf
        End Select

        ' The data is reloaded only when the dialog returns True.
        If F_HAB_Preiskalk_SerienAnder.Run(Me.IdHabKopf, strID_HAB) = True Then
            LoadHRD()
            RefreshDef()
        End If
    End Sub

    Private Sub beiTextFixbetrag_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles beiTextFixbetrag.ItemClick

    End Sub

    Private Sub beiTextFixbetrag_ShowingEditor(sender As Object, e As DevExpress.XtraBars.ItemCancelEventArgs) Handles beiTextFixbetrag.ShowingEditor
        ' Cancelling every time means this item never opens an editor and only shows its value.
        e.Cancel = True
    End Sub

    Private Sub bciSchlag_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciSchlag.CheckedChanged

    End Sub

    Private Sub bciRuck_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciRuck.CheckedChanged

    End Sub

    Private Sub beiFixBetrag_ShowingEditor(sender As Object, e As DevExpress.XtraBars.ItemCancelEventArgs) Handles beiFixBetrag.ShowingEditor
        ' The fixed amount can be edited only while bbiSpeichern is enabled.
        e.Cancel = Not bbiSpeichern.Enabled
    End Sub


    Private Sub abgvEdit_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles abgvEdit.CustomColumnDisplayText


        ' Mid(..., 1, 8) compares the first eight characters, so a field such as "ALLPREIS_3"
        ' matches the ALLPREIS prefix.
        If e.Column.FieldName = "DB1" OrElse e.Column.FieldName = "DB0" OrElse Mid(e.Column.FieldName, 1, 8) = "ALLPREI2" OrElse Mid(e.Column.FieldName, 1, 8) = "ALLPREIS" OrElse Mid(e.Column.FieldName, 1, 11) = "ABSCH_PREIS" Then

            If IsDBNull(e.Value) = False Then
                ' CStr replaces the column's display format with the plain value. DBNull values
                ' keep their default text.
                e.DisplayText = CStr(e.Value)
            End If

        End If

    End Sub
End Class
