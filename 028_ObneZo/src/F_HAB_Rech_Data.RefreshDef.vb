' Loads per-category billing defaults for the selected timber records into four grids and lets a
' double-click on any of them start editing. RefreshDef turns the requested scope into one
' condition on HAB and substitutes it at every {0} of a single aggregate query. The resulting
' table may be passed to c_hab.Incoterm_Visible, is then bound to the matching grid, and that
' grid's columns get captions and editors; columns not named there are hidden. The four
' double-click handlers share the same guards, which read bolReadOnly, the focus of gvHabdaten and
' the state of bbiBearbeiten. Each handler then hands off to that button.
Imports LanreTo
Imports JalviVia

Partial Public Class F_HAB_Rech_Data
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Loads the billing defaults for one grid. "STAMM", "LOS" and "POLTER" filter by the focused
    ''' row of the matching view, "LISTE" filters by IdHabKopf, and "" reloads all four. Nothing is
    ''' loaded for STAMM, LOS or POLTER when no row is focused.
    ''' </summary>
    Private Sub RefreshDef(ByRef pActionByRef As String)

        ' String.Format puts this condition at every {0}, so one value filters the main aggregate,
        ' the missing-row counts in T, each semicolon list and the invoice-number lookup alike.
        Dim strWhere As String = ""
        ' The scope sets which HAB rows are combined: one record, all records of a lot, all
        ' records of a pile, or every record under IdHabKopf.
        Select Case pActionByRef
            Case "STAMM"
                ' Negative handles mean no data row is focused (group rows are negative too), so
                ' the grid keeps whatever it showed before.
                If gvHabdaten.FocusedRowHandle < 0 Then Exit Sub
                ' The leading 0 keeps the SQL valid when the cell value is empty. ID 42 gives
                ' "HAB.ID = 042", which SQL reads as 42, and no value gives "HAB.ID = 0".
                strWhere = "HAB.ID = 0" & gvHabdaten.GetFocusedRowCellValue("ID")
            Case "LOS"
                If gvLosdaten.FocusedRowHandle < 0 Then Exit Sub
                ' Every record of the focused lot is aggregated together, so a value shows only if
                ' all of them share it.
                strWhere = "HAB.ID_LOS_KOPF = 0" & gvLosdaten.GetFocusedRowCellValue("ID")
            Case "POLTER"
                If gvPolterdaten.FocusedRowHandle < 0 Then Exit Sub
                ' Same rule as LOS, over all records that belong to the focused pile.
                strWhere = "HAB.ID_POLTER = 0" & gvPolterdaten.GetFocusedRowCellValue("ID")

            Case "LISTE"
                ' LISTE has no focus check and always runs, using the same leading-0 trick on
                ' IdHabKopf.
                strWhere = "HAB.ID_HAB_KOPF = 0" & IdHabKopf

            Case ""
                ' Each recursive call runs its own queries and its own focus check, so STAMM, LOS
                ' or POLTER can be skipped alone while LISTE still refreshes.
                RefreshDef("STAMM")
                RefreshDef("LOS")
                RefreshDef("POLTER")
                RefreshDef("LISTE")
                ' Leaving here keeps the query from running with an empty condition and from
                ' reaching the binding step, which has no case for "".
                Exit Sub

        End Select

        ' Per invoice category, a value appears only if every selected record has a HAB_RECH_DATA
        ' row for it (T.CNT = 0) and all those rows agree (MIN = MAX). Otherwise it is NULL. For
        ' example, prices 10, 10 and 12 give NULL in PREIS_EINH.
        Dim dt As DataTable = DorlaVex.C_Data.Table(String.Format("SELECT " &
                                         " T_KAT_ADRESS.LANG, " &
                                         " ADR.ID AS ADR_ID," &
                                         " ADR.NUMMER AS ADR_NUMMER," &
                                         " ADR.KURZBEZEICHNUNG AS KURZBEZEICHNUNG," &
                                         " D.PREIS_EINH," &
                                         " T_ME.ID AS T_ME_ID," &
                                         " VERTRAG_KOPF.ID AS VERTRAG_KOPF_ID," &
                                         " VERTRAG_KOPF.NUMMER AS VERTRAG_KOPF_NUMMER," &
                                         " T_MWST.ID AS T_MWST_ID," &
                                         " T_KAT_ADRESS.TYP AS TYP," &
                                         " T_KAT_ADRESS.ID AS T_KAT_ADRESS_ID," &
                                         "R.RECH_KOPFNUMMER," &
                                         "UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_KUNDE,'Einzel')) AS UPD_RECH_KUNDE," &
                                         "UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_PREIS,'Einzel')) AS UPD_RECH_PREIS," &
                                         "UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_MWST,'Einzel')) AS UPD_RECH_MWST," &
                                         "D.ID_ADR_," &
                                         "D.PREIS_EINH_," &
                                         "D.T_ME_ID_," &
                                         "D.ID_VERTRAG_KOPF_," &
                                         "D.ID_T_MWST_," &
                                         "R.RECH_KOPFNUMMER_" &
                                         If(bolShowAusgangRechData, ", 1 ", ", CASE WHEN ISNULL(T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,0)  = 1 THEN 0 ELSE 1 END ") & " IS_VISIBLE " &
                                         ",T_KAT_ADRESS.IST_WALDBESITZER" &
                                         ",CAST(NULL AS int) ID_VERTRAG_KOPF_KV" &
                                         " FROM" &
                                         " T_KAT_ADRESS" &
                                         " LEFT JOIN" &
                                         " (SELECT" &
                                         " HAB_RECH_DATA.ID_T_KAT_ADRESS," &
                                         "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(HAB_RECH_DATA.ID_ADR,0)) = MAX(ISNULL(HAB_RECH_DATA.ID_ADR,0)) THEN MIN(HAB_RECH_DATA.ID_ADR) ELSE NULL END) AS ID_ADR," &
                                         "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(HAB_RECH_DATA.PREIS_EINH,0)) = MAX(ISNULL(HAB_RECH_DATA.PREIS_EINH,0)) THEN MIN(HAB_RECH_DATA.PREIS_EINH) ELSE NULL END) AS PREIS_EINH," &
                                         "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(HAB_RECH_DATA.ID_T_ME,0)) = MAX(ISNULL(HAB_RECH_DATA.ID_T_ME,0)) THEN MIN(HAB_RECH_DATA.ID_T_ME) ELSE NULL END) AS T_ME_ID," &
                                         "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(HAB_RECH_DATA.ID_VERTRAG_KOPF,0)) = MAX(ISNULL(HAB_RECH_DATA.ID_VERTRAG_KOPF,0)) THEN MIN(HAB_RECH_DATA.ID_VERTRAG_KOPF) ELSE NULL END) AS ID_VERTRAG_KOPF," &
                                         "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(HAB_RECH_DATA.ID_T_MWST,0)) = MAX(ISNULL(HAB_RECH_DATA.ID_T_MWST,0)) THEN MIN(HAB_RECH_DATA.ID_T_MWST) ELSE NULL END) AS ID_T_MWST," &
                                         "STUFF((SELECT ';', ISNULL(ADR.NUMMER,'[leer]') FROM HAB H LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS =  HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN ADR ON ADR.ID = HRD.ID_ADR WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY ADR.NUMMER FOR XML PATH('')),1,1,'') AS ID_ADR_ ,STUFF((SELECT ';', ISNULL(convert(nvarchar,HRD.PREIS_EINH),'[leer]') FROM HAB H LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY HRD.PREIS_EINH ORDER BY HRD.PREIS_EINH FOR XML PATH('')),1,1,'') AS PREIS_EINH_ ,STUFF((SELECT ';', ISNULL(T_ME.KURZ,'[leer]') FROM HAB H LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS =  HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN T_ME ON T_ME.ID = HRD.ID_T_ME WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY T_ME.KURZ,T_ME.LDNR ORDER BY T_ME.LDNR FOR XML PATH('')),1,1,'') AS T_ME_ID_ ,STUFF((SELECT ';', ISNULL(VERTRAG_KOPF.NUMMER,'[leer]') FROM HAB H LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS =  HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = HRD.ID_VERTRAG_KOPF WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY VERTRAG_KOPF.NUMMER ORDER BY VERTRAG_KOPF.NUMMER FOR XML PATH('')),1,1,'') AS ID_VERTRAG_KOPF_ ,STUFF((SELECT ';', ISNULL(T_MWST.KURZ,'[leer]') FROM HAB H LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS =  HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN T_MWST ON T_MWST.ID = HRD.ID_T_MWST WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY T_MWST.KURZ,T_MWST.LDNR ORDER BY T_MWST.LDNR FOR XML PATH('')),1,1,'') AS ID_T_MWST_" &
                                         " FROM HAB INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID INNER JOIN (SELECT T_KAT_ADRESS.ID ID_T_KAT_ADRESS,SUM(CASE WHEN HAB_RECH_DATA.ID IS NULL THEN 1 ELSE 0 END) AS CNT FROM HAB INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.UNZULASSIG = 0 AND T_KAT_ADRESS.IST_RECHNUNG = 1 LEFT JOIN HAB_RECH_DATA ON  HAB_RECH_DATA.ID_HAB = HAB.ID And HAB_RECH_DATA.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID WHERE {0} GROUP BY T_KAT_ADRESS.ID) T ON T.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS WHERE {0} GROUP BY HAB_RECH_DATA.ID_T_KAT_ADRESS,T.CNT) D ON D.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
                                         " LEFT JOIN ADR ON ADR.ID = D.ID_ADR" &
                                         " LEFT JOIN T_ME ON T_ME.ID = D.T_ME_ID" &
                                         " LEFT JOIN T_MWST ON T_MWST.ID = D.ID_T_MWST" &
                                         " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = D.ID_VERTRAG_KOPF" &
                                         " LEFT JOIN (SELECT A1.ID_T_KAT_ADRESS,(CASE WHEN MIN(ISNULL(A1.RECH_KOPFNUMMER,'[leer]')) <> '[leer]' AND MIN(ISNULL(A1.RECH_KOPFNUMMER,'[leer]')) = MAX(ISNULL(A1.RECH_KOPFNUMMER,'[leer]')) THEN MIN(ISNULL(A1.RECH_KOPFNUMMER,'[leer]')) ELSE NULL END) AS RECH_KOPFNUMMER ,STUFF((SELECT ';', ISNULL(RECH_KOPF.NUMMER,'[leer]') FROM HAB LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL AND RECH_KOPF.ID_T_KAT_ADRESS = A1.ID_T_KAT_ADRESS WHERE {0} GROUP BY RECH_KOPF.NUMMER ORDER BY RECH_KOPF.NUMMER FOR XML PATH('')),1,1,'') AS RECH_KOPFNUMMER_ FROM (SELECT RECH_KOPF.ID_T_KAT_ADRESS,ISNULL(RECH_KOPF.NUMMER,'[leer]') AS RECH_KOPFNUMMER FROM HAB LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL WHERE {0} GROUP BY RECH_KOPF.ID_T_KAT_ADRESS,ISNULL(RECH_KOPF.NUMMER,'[leer]')) A1 GROUP BY A1.ID_T_KAT_ADRESS) R ON R.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
                                         " WHERE T_KAT_ADRESS.UNZULASSIG = 0 AND T_KAT_ADRESS.IST_RECHNUNG = 1" &
                                         " ORDER BY T_KAT_ADRESS.LDNR", strWhere))

        ' The contract is taken from the whole list (IdHabKopf), whichever grid is being
        ' refreshed. MAX returns one row even with no match, and its NULL turns into "", so the
        ' call is skipped.
        If C_AppSettings.GetAppSettings(Of Boolean)("INCOTERM_MATRIX") Then
            ' Only categories flagged IST_WALDBESITZER count here. If their rows name several
            ' contracts, the highest ID is passed on.
            Dim dtTemp As DataTable = DorlaVex.C_Data.Table(" SELECT MAX(HAB_RECH_DATA.ID_VERTRAG_KOPF) FROM HAB_RECH_DATA INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = HAB_RECH_DATA.ID_T_KAT_ADRESS AND T_KAT_ADRESS.IST_WALDBESITZER = 1 INNER JOIN HAB ON HAB.ID = HAB_RECH_DATA.ID_HAB AND HAB.ID_HAB_KOPF = " & IdHabKopf)
            ' dt is handed over before it is bound below, so it is this table that the grid
            ' receives.
            If dtTemp.Rows.Count > 0 AndAlso dtTemp.Rows(0).Item(0).ToString <> "" Then c_hab.Incoterm_Visible(dtTemp.Rows(0).Item(0), dt)
            dtTemp = Nothing
        End If

        ' dt has one row per category with UNZULASSIG = 0 and IST_RECHNUNG = 1, in LDNR order. The
        ' LEFT JOINs keep categories without any data, with NULL values. Each "_" column joins the
        ' distinct values with ';' and writes '[leer]' where a record has no value, so prices 10,
        ' 10 and 12 give two entries. IS_VISIBLE is 1 for every row when bolShowAusgangRechData is
        ' set; otherwise it is 0 for categories marked IST_AUSGANGSRECHNUNG.
        Dim temp As DevExpress.XtraGrid.Views.Grid.GridView = Nothing
        ' The "" path never gets here, so each call binds exactly one grid and replaces its
        ' previous data source.
        Select Case pActionByRef
            Case "STAMM"
                gcDef_Stamm.DataSource = dt
                temp = gvDef_Stamm

            Case "LOS"
                gcDef_Los.DataSource = dt
                temp = gvDef_Los

            Case "POLTER"
                gcDef_Polter.DataSource = dt
                temp = gvDef_Polter

            Case "LISTE"
                gcDef_Liste.DataSource = dt
                temp = gvDef_Liste

        End Select

        ' Every column not named here is hidden, including the ID columns and the "_" lists
        ' returned by the query.
        With temp
            ' The loop runs after binding so that it works on the columns of the new table.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "LANG"
                        ' Captions come from colString2 by key; the trailing comments give the
                        ' meaning.
                        .Columns(i).Caption = colString2.Item("727") 'Type
                        ' Read-only columns also lose focus and take the skin's disabled colour.
                        ' The same pattern repeats for KURZBEZEICHNUNG and RECH_KOPFNUMMER.
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)

                    Case "ADR_NUMMER"
                        .Columns(i).Caption = colString2.Item("728") 'Kundennummer
                        ' The number is edited through riceKunde while ADR_ID stays hidden. The
                        ' same editor instance is assigned in whichever grid is refreshed.
                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).ColumnEdit = riceKunde

                    Case "KURZBEZEICHNUNG"
                        ' A single space gives a blank header. The name is shown beside the
                        ' customer number.
                        .Columns(i).Caption = " " 'Kundenname
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)

                    Case "PREIS_EINH"
                        .Columns(i).Caption = colString2.Item("724")
                        .Columns(i).OptionsColumn.AllowEdit = True
                        ' A fresh numeric editor is created on every refresh of this column.
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("-##,###,##0.00")

                    Case "T_ME_ID"
                        .Columns(i).Caption = colString2.Item("723") 'Mengeneinheit
                        .Columns(i).OptionsColumn.AllowEdit = True
                        ' The first row of the list is all NULL, and its LDNR of 0 sorts it first,
                        ' so the unit can be cleared. Only units with HOLZ = 1 that are not
                        ' UNZULASSIG are offered.
                        Dim rilue As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit = C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(" SELECT ID,KURZ,LANG FROM ( SELECT NULL AS ID , NULL AS KURZ, NULL AS LANG , 0 AS LDNR UNION ALL SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG , T_ME.LDNR FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0)=0  AND T_ME.HOLZ = 1 ) TEMP ORDER BY TEMP.LDNR"))
                        ' AllowNullInput also lets the user clear the unit with the editor's
                        ' null-input keys, not only by picking the empty row.
                        rilue.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
                        .Columns(i).ColumnEdit = rilue

                    Case "VERTRAG_KOPF_NUMMER"
                        .Columns(i).Caption = colString2.Item("729") 'Vertrag
                        .Columns(i).OptionsColumn.AllowEdit = True
                        ' The contract is edited by its number through riceVertrag, while
                        ' VERTRAG_KOPF_ID stays hidden.
                        .Columns(i).ColumnEdit = riceVertrag

                    Case "T_MWST_ID"
                        .Columns(i).Caption = colString2.Item("726") 'Mwst
                        .Columns(i).OptionsColumn.AllowEdit = True
                        ' Here the NULL row has LDNR NULL, which SQL Server sorts ahead of all
                        ' other values, so the empty choice also comes first.
                        Dim rilue As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit = C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(" SELECT ID,KURZ,LANG FROM ( SELECT NULL AS ID , NULL AS KURZ, NULL AS LANG , NULL AS LDNR UNION ALL SELECT T_MWST.ID, T_MWST.KURZ,T_MWST.LANG , T_MWST.LDNR FROM T_MWST WHERE ISNULL(T_MWST.UNZULASSIG,0)=0 ) TEMP ORDER BY TEMP.LDNR"))
                        rilue.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
                        ' Each refresh builds a new VAT lookup from the current T_MWST table, so
                        ' entries marked UNZULASSIG since the last load drop out.
                        .Columns(i).ColumnEdit = rilue

                    Case "RECH_KOPFNUMMER"
                        ' This column is only filled when all non-cancelled invoices for the
                        ' category carry the same number; for example R1 and R1 give R1, and R1
                        ' and R2 give NULL.
                        .Columns(i).Caption = colString2.Item("1112") 'Rechnungsnummer
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)

                    Case Else
                        ' Hidden columns stay in dt, so code that reads the bound rows can still
                        ' use the IDs and "_" lists.
                        .Columns(i).Visible = False

                End Select
            Next
        End With
        ' Best fit runs last so the widths match the new captions and data. The check covers a
        ' scope that matched no grid.
        If (temp IsNot Nothing) Then temp.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Editing starts only when the form is writable, a record is focused in gvHabdaten, and the
    ''' edit button is both enabled and always visible. MousePosition is in screen coordinates.
    ''' After converting it, the hit test keeps double-clicks on headers or empty space from
    ''' starting an edit.
    ''' </summary>
    Private Sub gvDef_Liste_DoubleClick(sender As Object, e As EventArgs) Handles gvDef_Liste.DoubleClick
        If bolReadOnly Then Exit Sub
        ' LISTE loads by IdHabKopf, yet editing still needs a record focused in gvHabdaten.
        If gvHabdaten.FocusedRowHandle < 0 Then Exit Sub
        If Not bbiBearbeiten.Enabled Then Exit Sub
        If bbiBearbeiten.Visibility <> DevExpress.XtraBars.BarItemVisibility.Always Then Exit Sub
        ' The cast relies on this handler being wired only to a GridView.
        Dim temp As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' MousePosition is read when the event is handled, not taken from the click itself.
        Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = temp.CalcHitInfo(temp.GridControl.PointToClient(MousePosition))
        If Not hi.InRow Then Exit Sub
        ' PerformClick raises the button's own click, so a double-click goes through the same path
        ' as the toolbar button.
        bbiBearbeiten.PerformClick()
    End Sub

    ''' <summary>
    ''' Same checks as gvDef_Liste_DoubleClick, including the focused row of gvHabdaten.
    ''' </summary>
    Private Sub gvDef_Los_DoubleClick(sender As Object, e As EventArgs) Handles gvDef_Los.DoubleClick
        If bolReadOnly Then Exit Sub
        ' The guard checks gvHabdaten, not gvLosdaten, whose focused row is the one that feeds
        ' this grid.
        If gvHabdaten.FocusedRowHandle < 0 Then Exit Sub
        If Not bbiBearbeiten.Enabled Then Exit Sub
        If bbiBearbeiten.Visibility <> DevExpress.XtraBars.BarItemVisibility.Always Then Exit Sub
        ' The hit test uses this grid's own view, so only a click on one of its rows counts.
        Dim temp As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = temp.CalcHitInfo(temp.GridControl.PointToClient(MousePosition))
        If Not hi.InRow Then Exit Sub
        ' The edit starts through the toolbar button, as in the other handlers.
        bbiBearbeiten.PerformClick()
    End Sub

    ''' <summary>
    ''' Same checks as gvDef_Liste_DoubleClick, including the focused row of gvHabdaten.
    ''' </summary>
    Private Sub gvDef_Polter_DoubleClick(sender As Object, e As EventArgs) Handles gvDef_Polter.DoubleClick
        If bolReadOnly Then Exit Sub
        ' As for LOS, the guard checks gvHabdaten and not gvPolterdaten, which feeds this grid.
        If gvHabdaten.FocusedRowHandle < 0 Then Exit Sub
        If Not bbiBearbeiten.Enabled Then Exit Sub
        If bbiBearbeiten.Visibility <> DevExpress.XtraBars.BarItemVisibility.Always Then Exit Sub
        ' The same cast and hit test apply, based on this grid's own view.
        Dim temp As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = temp.CalcHitInfo(temp.GridControl.PointToClient(MousePosition))
        If Not hi.InRow Then Exit Sub
        ' The edit starts through the toolbar button.
        bbiBearbeiten.PerformClick()
    End Sub

    ''' <summary>
    ''' Same checks as gvDef_Liste_DoubleClick.
    ''' </summary>
    Private Sub gvDef_Stamm_DoubleClick(sender As Object, e As EventArgs) Handles gvDef_Stamm.DoubleClick
        If bolReadOnly Then Exit Sub
        ' For this grid the guard matches the condition RefreshDef needs to load it, since STAMM
        ' filters by the focused row of gvHabdaten.
        If gvHabdaten.FocusedRowHandle < 0 Then Exit Sub
        If Not bbiBearbeiten.Enabled Then Exit Sub
        If bbiBearbeiten.Visibility <> DevExpress.XtraBars.BarItemVisibility.Always Then Exit Sub
        ' The hit test works only on the view that raised the event, so clicks in other grids
        ' never count here.
        Dim temp As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = temp.CalcHitInfo(temp.GridControl.PointToClient(MousePosition))
        If Not hi.InRow Then Exit Sub
        ' The edit starts through the toolbar button, the same as in the other three handlers.
        bbiBearbeiten.PerformClick()
    End Sub

End Class
