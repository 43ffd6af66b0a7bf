' Adds rows chosen in the gvIZ grid to a target record whose kind is given by TypIZ, writing into
' the table or temp table that kind uses. RowsAdd turns the focused tree node's Tag and the grid
' rows into ID sources, which are either SELECT statements or single IDs. It collects them in the
' session temp table #IZ_ADD and runs a type-specific validation. It then inserts, merges or
' updates from that table into the target for TypIZ. #IZ_ADD is shared by every SQL step in
' between and is dropped in a Finally block. When something was written, the list is reloaded from
' the same node Tag.
Imports WfpNGgen.C_Gen
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports LanviVo
Imports DorlaVex
Imports MidetorNGgen

Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Grid"


    ''' <summary>
    ''' pAllDaten takes every visible row instead of only the selected ones. A non-zero pIdHab
    ''' replaces each chosen row's IZ_SEL_ID with that one value. UpdFieldValue, the key of the
    ''' target record, is what the writing branches below put into their link column.
    ''' </summary>
    Private Sub RowsAdd(pAllDaten As Boolean, pIdHab As Integer)


        'Holz oder - Abrechnung
        If SelFieldID = 0 OrElse bolReadOnly Then Return


        Dim strSQLSel As String
        Dim strFeld As String


        ' The node Tag holds a table part and a WHERE condition joined by Separator. The part
        ' before the separator is later passed to GetFrom, and the part after it becomes the base
        ' condition of every generated SELECT.
        Dim strTag As String = CStr(tlIZ.FocusedNode.Tag)

        Dim strArrTmp As String
        If InStr(strTag, Separator) <> 0 Then
            strArrTmp = Mid(strTag, 1, InStr(strTag, Separator) - 1)
        Else
            strArrTmp = ""
        End If

        ' An empty Tag yields "1=2", a condition no row satisfies, so a whole-list SELECT built
        ' from it inserts nothing.
        If strTag Is Nothing OrElse strTag = "" Then
            strSQLSel = "1=2"
        Else
            strSQLSel = Mid(strTag, InStr(strTag, Separator) + Len(Separator))
        End If

        ' oder eine zusätzliche Spalte einbringen um criteria zu bestimmen

        Dim strColPar As String() = Split(CType(gvIZ.Tag, String), ";")

        'Ohne Filtermöglichkeit über einzelne Kriterien, nur Spalten angezeigt
        ReDim strColPar(gvIZ.VisibleColumns.Count - 1)
        ' Each visible column's Tag carries a field ID after its first underscore, so a Tag
        ' "X_123" gives "123". Without an underscore, InStr returns 0 and the whole Tag is kept.
        ' These strings later go through CInt, and their index matches the visible column index
        ' used to read the row value.
        For lngLoop As Integer = 0 To gvIZ.VisibleColumns.Count - 1
            strColPar(lngLoop) = Mid(CStr(gvIZ.VisibleColumns(lngLoop).Tag), InStr(CStr(gvIZ.VisibleColumns(lngLoop).Tag), "_") + 1)
        Next lngLoop

        ' strFeld is the column every generated SELECT returns, and GetFrom widens the Tag's table
        ' part into the FROM clause for the selected field.
        strFeld = GetColumn(TypGen(TypIZ), SelFieldID, False, False, "")
        strArrTmp = GetFrom(TypGen(TypIZ), SelFieldID, strArrTmp)
        '_____________________________________________________________________________________

        Dim colValID As New ArrayList()

        'alle Daten in das Array einlesen
        If pAllDaten AndAlso gvIZ.FilterPanelText = "" Then

            ' With no active filter, a single SELECT over the node's condition covers all rows at
            ' once instead of one entry per grid row.
            colValID.Add($"SELECT {strFeld} FROM {strArrTmp} WHERE {strSQLSel}")

        Else
            For lngLoop As Integer = 0 To gvIZ.RowCount - 1

                Dim bolRowAdd As Boolean
                ' Group rows have negative handles and are skipped; data rows count when all rows
                ' are wanted or when they are selected.
                If gvIZ.GetVisibleRowHandle(lngLoop) < 0 Then
                    bolRowAdd = False
                ElseIf pAllDaten Then
                    bolRowAdd = True
                Else
                    bolRowAdd = gvIZ.IsRowSelected(gvIZ.GetVisibleRowHandle(lngLoop))
                End If

                If bolRowAdd Then

                    Dim drRow As DataRow = gvIZ.GetDataRow(gvIZ.GetVisibleRowHandle(lngLoop))

                    ' Copies are taken per row so that one row's added conditions and joins never
                    ' carry over to the next row.
                    Dim strArrTmp2 As String = strArrTmp
                    Dim strSQLSel2 As String = strSQLSel


                    ' A row without IZ_SEL_ID is found again by a SELECT that ANDs each usable
                    ' column's value onto the node's condition. Columns for which GetColumn
                    ' returns "" add nothing.
                    If IsDBNull(drRow("IZ_SEL_ID")) Then

                        For lngLoop2 As Integer = 0 To strColPar.Length - 1

                            Dim strFeld2 As String = GetColumn(TypGen(TypIZ), CInt(strColPar(lngLoop2)), True, True, "")

                            If strFeld2 <> "" Then
                                strArrTmp2 = GetFrom(TypGen(TypIZ), CInt(strColPar(lngLoop2)), strArrTmp2)

                                ' The cell is read by the column's AbsoluteIndex, paired with
                                ' strColPar by the shared visible index, and formatted by IsStr
                                ' using the field's GetFormat.
                                strSQLSel2 &= " AND " & IsStr(strFeld2, GetFormat(TypGen(TypIZ), CInt(strColPar(lngLoop2))), drRow(gvIZ.VisibleColumns(lngLoop2).AbsoluteIndex))
                            End If
                        Next lngLoop2

                        strSQLSel2 = $"SELECT {strFeld} FROM {strArrTmp2} WHERE {strSQLSel2}" 'strinhalt in Array aufnehmen

                    ElseIf pIdHab <> 0 Then
                        ' pIdHab overrides the row's ID, so several chosen rows all add this same
                        ' value.
                        strSQLSel2 = CStr(pIdHab)
                    Else

                        strSQLSel2 = CStr(drRow("IZ_SEL_ID"))

                    End If

                    ' colValID now mixes full SELECT statements and bare IDs as text; the two are
                    ' told apart below by their prefix.
                    colValID.Add(strSQLSel2)

                End If
            Next lngLoop
        End If

        ' Nothing was chosen, so the method leaves before the temp table exists.
        If colValID.Count = 0 Then Exit Sub
        '_____________________________________________________________________________________

        Dim bolRefresh As Boolean = False

        ' #IZ_ADD is a local temp table, visible only in this database session, so every statement
        ' reading it must run on the connection C_Data uses.
        C_Data.ExecuteSQL("CREATE TABLE #IZ_ADD (ID int)")

        ' Finally drops the table also when a validation ends the method with Exit Sub. The
        ' refresh below is skipped in that case.
        Try
        For lngLoop As Integer = 0 To colValID.Count - 1
            ' Entries built as statements start with "SELECT " and are run as INSERT ... SELECT;
            ' anything else is a single ID inserted with VALUES.
            If Mid(CStr(colValID(lngLoop)), 1, 7) = "SELECT " Then
                C_Data.ExecuteSQL("INSERT INTO #IZ_ADD (ID) " & colValID(lngLoop))
            Else
                C_Data.ExecuteSQL("INSERT INTO #IZ_ADD (ID) VALUES (" & colValID(lngLoop) & ")")
            End If
        Next lngLoop

        '_________________________________________________________________________________________
        Select Case TypIZ

            ' Each validation reads #IZ_ADD as filled so far, and a False result stops before
            ' anything is written. Types without a case here are written unchecked.
            Case "ABRECHNUNG"
                If Not RowsAddValid_Abrechnung() Then
                    'Log Anzeige
                    Exit Sub
                End If
            Case "RECH_HDS"
                If Not RowsAddValid() Then
                    Exit Sub
                End If
            Case "RECH_HW"
                If Not RowsAddValid_HW() Then
                    Exit Sub
                End If
            Case "BM_HDS"
                If Not RowsAddValid_BM_HDS() Then
                    Exit Sub
                End If
            Case "ANGEBOT_HDS"
                If Not RowsAddValid_Angebot() Then
                    Exit Sub
                End If
            Case "LFS_RECH_WAREN"
                If Not RowsAddValid_RechLfsWaren() Then
                    Exit Sub
                End If
        End Select

        '_____________________________________________________________________________________    

        Select Case TypIZ
            Case "RECH_HDS", "BM_HDS", "ANGEBOT_HDS"

                ' Lists HAB rows that share an ID_HAB_KLST group with a chosen row but are neither
                ' chosen nor already in RECH_HOLZ_HAB. For example, if rows 10 and 11 of group 5
                ' are chosen and row 12 of that group is not yet linked, row 12 is returned.
                Dim strSQL = " SELECT HAB.ID FROM " &
                "(SELECT HAB.ID_HAB_KLST" &
                "	FROM #IZ_ADD" &
                "	INNER JOIN HAB ON HAB.ID = #IZ_ADD.ID" &
                "	GROUP BY HAB.ID_HAB_KLST) A INNER JOIN HAB ON HAB.ID_HAB_KLST = A.ID_HAB_KLST" &
                " LEFT JOIN #IZ_ADD R ON R.ID = HAB.ID" &
                " LEFT JOIN RECH_HOLZ_HAB RH ON RH.ID_HAB = HAB.ID " &
                " WHERE R.ID Is NULL AND RH.ID IS NULL "


                If C_Data.Table(strSQL).Rows.Count > 0 Then

                    'Fälle werden gefunden, wo nur ein Teil des KLST geladen wird 
                    C_MssgBox.textCancel = CStr(ColString.Item("3583"))
                    ' Yes adds the missing group rows, and No keeps the partial selection. Any
                    ' other answer deletes every ID whose HAB shares a group with a chosen HAB,
                    ' which covers all chosen HAB rows. The insert below then adds none of them,
                    ' yet the list is still refreshed.
                    Select Case C_MssgBox.Meldung("SI-HE-24", ucMssgBoxTyp.YesNoCancel, "", "")
                        Case vbNo

                        Case vbYes
                            C_Data.ExecuteSQL("INSERT INTO #IZ_ADD (ID) " & strSQL)
                        Case Else
                            C_Data.ExecuteSQL("DELETE FROM #IZ_ADD WHERE ID IN ( SELECT H.ID " &
                            "FROM  #IZ_ADD T INNER JOIN HAB ON HAB.ID = T.ID INNER JOIN HAB H ON H.ID_HAB_KLST = HAB.ID_HAB_KLST GROUP BY H.ID ) ")
                    End Select
                End If
        End Select


        '_____________________________________________________________________________________    

        Select Case TypIZ
            Case "ABRECHNUNG"

                ' #AUTOMAT_ABRECH must already exist in this session. The subquery through HAB
                ' keeps only IDs that are HAB rows.
                Const strSQL As String = "INSERT INTO #AUTOMAT_ABRECH (ID) " &
                                        "SELECT ID FROM HAB " &
                                        "WHERE ID IN ( SELECT ID FROM #IZ_ADD )"


                bolChange = True
                C_Data.ExecuteSQL(strSQL)
                bolRefresh = True
            Case "ANDERUNG_HDS"

                ' The ANDERUNG_HDS, ANDERUNG_STEH and ANDERUNG2_STEH branches all fill #tmp_Ander,
                ' each filtering the IDs through its own table.
                Const strSQL As String = "INSERT INTO #tmp_Ander (ID) " &
                                        "SELECT HAB.ID FROM HAB " &
                                        "WHERE HAB.ID IN ( SELECT ID FROM #IZ_ADD )"

                bolChange = True
                C_Data.ExecuteSQL(strSQL)
                bolRefresh = True
            Case "ANDERUNG_STEH"

                Const strSQL As String = "INSERT INTO #tmp_Ander (ID) " &
                                        "SELECT STEH_PROTOKOLL_KOPF.ID FROM STEH_PROTOKOLL_KOPF " &
                                        "WHERE STEH_PROTOKOLL_KOPF.ID IN ( SELECT ID FROM #IZ_ADD )"

                bolChange = True
                C_Data.ExecuteSQL(strSQL)
                bolRefresh = True
            Case "ANDERUNG2_STEH"

                Const strSQL As String = "INSERT INTO #tmp_Ander (ID) " &
                                        "SELECT STEH_PROTOKOLL.ID FROM STEH_PROTOKOLL " &
                                        "WHERE STEH_PROTOKOLL.ID IN ( SELECT ID FROM #IZ_ADD )"

                bolChange = True
                C_Data.ExecuteSQL(strSQL)
                bolRefresh = True
            Case "LAGER_HDS"
                Dim strSQL As String
                ' HAB wood types are matched to the store's articles through T_HOLZART.KURZ =
                ' WARENKATALOG.KURZ, so a HAB row without a matching article is not inserted. The
                ' unit is the store's ID_T_ME, falling back to the HAB's own unit. CASE takes the
                ' quantity of the first set flag in order, so FM = 1 gives KUBATUR, and no set
                ' flag gives NULL.
                strSQL = $"INSERT INTO LAGER_HAB (ID_LAGERBUCHUNG_KOPF,ID_HAB,ID_WARENKATALOG,MENGE) " &
                        "SELECT " & UpdFieldValue & ",HAB.ID,LAG_ART.ID_WARENKATALOG,(CASE WHEN T_ME.FM = 1 THEN HAB.KUBATUR WHEN T_ME.RM=1 THEN HAB.MENGE_RM WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH  WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO ELSE NULL END) " &
                        "FROM HAB " &
                        "INNER JOIN (" &
                        "SELECT DISTINCT T_HOLZART.ID,TSP_LAGER_ARTIKEL.ID_WARENKATALOG,T_LAGER.ID_T_ME " & "FROM LAGERBUCHUNG_KOPF " &
                        "INNER JOIN TSP_LAGER_ARTIKEL ON TSP_LAGER_ARTIKEL.ID_T_LAGER = LAGERBUCHUNG_KOPF.ID_T_LAGER " &
                        "INNER JOIN WARENKATALOG ON WARENKATALOG.ID = TSP_LAGER_ARTIKEL.ID_WARENKATALOG " &
                        "INNER JOIN T_HOLZART ON T_HOLZART.KURZ = WARENKATALOG.KURZ " &
                        "INNER JOIN T_LAGER ON T_LAGER.ID = LAGERBUCHUNG_KOPF.ID_T_LAGER " &
                        $"WHERE LAGERBUCHUNG_KOPF.ID = {UpdFieldValue}) LAG_ART ON LAG_ART.ID = HAB.ID_T_HOLZART " &
                        "LEFT JOIN T_ME ON T_ME.ID = ISNULL(LAG_ART.ID_T_ME, HAB.ID_T_ME) " &
                        "WHERE HAB.ID IN ( SELECT ID FROM #IZ_ADD )"
                bolChange = True
                C_Data.ExecuteSQL(strSQL)
                bolRefresh = True

            Case "RECH_HDS"

                ' Adds one link row per chosen HAB to invoice head UpdFieldValue.
                Dim strSQL As String = $"INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF,ID_HAB) SELECT {UpdFieldValue},HAB.ID FROM HAB WHERE HAB.ID IN ( SELECT ID FROM #IZ_ADD )"

                bolChange = True

                C_Data.ExecuteSQL(strSQL)

                bolRefresh = True
            Case "RECH_HW"
                ' ON 1 = 0 never matches, so MERGE inserts every source row. Its OUTPUT clause,
                ' unlike a plain INSERT's, can return source.ID next to the new inserted.ID. Only
                ' HAB_WAREN_RECH_DATA rows with ID_RECH_WAREN still NULL are taken.
                Dim strSQL As String = $" MERGE RECH_WAREN AS target " &
                                " USING ( " &
                                "SELECT HAB_WAREN_RECH_DATA.ID,HAB_WAREN.ID_WARENKATALOG,WARENKATALOG.NUMMER,WARENKATALOG.ID_T_WAREN_GR,KURZ,LANG,BEZEICHNUNG,BEMERKUNG,BESCHREIBUNG," &
                                "HAB_WAREN_RECH_DATA.PREIS_EINH,HAB_WAREN_RECH_DATA.MENGE,HAB_WAREN_RECH_DATA.ID_T_ME,HAB_WAREN_RECH_DATA.RABATT, HAB_WAREN_RECH_DATA.ID_T_MWST,WARENKATALOG.FREITEXT1,WARENKATALOG.FREITEXT2,WARENKATALOG.FREITEXT3,WARENKATALOG.FREITEXT4,WARENKATALOG.FREITEXT5," &
                                "WARENKATALOG.FREINUM1,WARENKATALOG.FREINUM2,WARENKATALOG.FREIBIT1,WARENKATALOG.FREIBIT2,WARENKATALOG.FREIBIT3,WARENKATALOG.FREIBIT4,WARENKATALOG.FREIDATUM1,WARENKATALOG.FREIDATUM2," &
                                "GEWICHT_BRUTTO,GEWICHT_TARA,GEWICHT_NETTO,ID_T_QUASATOR,ID_T_KLR_KOSTENTRAEGER,ID_T_KLR_TAETIGKEIT,ID_T_KLR_KOSTENART,ID_T_KLR_ERLOSART FROM #IZ_ADD" &
                                " INNER JOIN HAB_WAREN_RECH_DATA ON HAB_WAREN_RECH_DATA.ID = #IZ_ADD.ID" &
                                " INNER JOIN HAB_WAREN ON HAB_WAREN.ID = HAB_WAREN_RECH_DATA.ID_HAB_WAREN" &
                                " INNER JOIN WARENKATALOG ON WARENKATALOG.ID = HAB_WAREN.ID_WARENKATALOG" &
                                " WHERE HAB_WAREN_RECH_DATA.ID_RECH_WAREN IS NULL" &
                                " )" &
                                " AS source " &
                                " ON 1 = 0  " &
                                " WHEN NOT MATCHED THEN " &
                                " INSERT (ID_RECH_KOPF,ID_WARENKATALOG_NUR_INFO,NUMMER,ID_T_WAREN_GR,KURZ,LANG,BEZEICHNUNG,BEMERKUNG,BESCHREIBUNG,PREIS_EINH,MENGE,ID_T_ME,RABATT,ID_T_MWST,FREITEXT1,FREITEXT2,FREITEXT3,FREITEXT4,FREITEXT5,FREINUM1,FREINUM2,FREIBIT1,FREIBIT2,FREIBIT3,FREIBIT4,FREIDATUM1,FREIDATUM2,GEWICHT_BRUTTO,GEWICHT_TARA,GEWICHT_NETTO,ID_T_QUASATOR,ID_T_KLR_KOSTENTRAEGER,ID_T_KLR_TAETIGKEIT,ID_T_KLR_KOSTENART,ID_T_KLR_ERLOSART) " &
                                " VALUES ( " & UpdFieldValue & "," &
                                "source.ID_WARENKATALOG,source.NUMMER,source.ID_T_WAREN_GR,source.KURZ,source.LANG,source.BEZEICHNUNG,source.BEMERKUNG,source.BESCHREIBUNG,source.PREIS_EINH,source.MENGE,source.ID_T_ME,source.RABATT,source.ID_T_MWST," &
                                "source.FREITEXT1,source.FREITEXT2,source.FREITEXT3,source.FREITEXT4,source.FREITEXT5,source.FREINUM1,source.FREINUM2,source.FREIBIT1,source.FREIBIT2,source.FREIBIT3,source.FREIBIT4,source.FREIDATUM1,source.FREIDATUM2," &
                                "source.GEWICHT_BRUTTO,source.GEWICHT_TARA,source.GEWICHT_NETTO,source.ID_T_QUASATOR,source.ID_T_KLR_KOSTENTRAEGER,source.ID_T_KLR_TAETIGKEIT,source.ID_T_KLR_KOSTENART,source.ID_T_KLR_ERLOSART)" &
                                " OUTPUT inserted.ID AS ID_RECH_WAREN, source.ID AS ID_HAB_WAREN_RECH_DATA" &
                                " ; "

                bolChange = True

                Dim dt As DataTable = C_Data.Table(strSQL)
                For lngLoop As Integer = 0 To dt.Rows.Count - 1
                    ' Writing the new RECH_WAREN ID back onto each data row makes it non-NULL, so
                    ' the next call for the same rows finds nothing to insert.
                    C_Data.ExecuteSQL("UPDATE HAB_WAREN_RECH_DATA SET ID_RECH_WAREN = " & dt.Rows(lngLoop)("ID_RECH_WAREN") &
                                            " WHERE ID = " & dt.Rows(lngLoop)("ID_HAB_WAREN_RECH_DATA"))
                Next lngLoop
                dt = Nothing


                bolRefresh = True
            Case "AUFTRAG_HDS"


                ' Assigns the chosen HAB rows to order UpdFieldValue by overwriting
                ' ID_AUFTRAG_KOPF, instead of inserting link rows.
                Dim strSQL As String = $"UPDATE HAB SET ID_AUFTRAG_KOPF = {UpdFieldValue} WHERE HAB.ID IN ( SELECT ID FROM #IZ_ADD )"
                bolChange = True

                C_Data.ExecuteSQL(strSQL)

                bolRefresh = True
            Case "LFS_RECH_WAREN"

                ' Uses the same MERGE pattern, with delivery note positions as the source. The
                ' LEFT JOIN keeps positions without a catalog entry, whose catalog fields then
                ' stay NULL. The position's BEZEICHNUNG goes into BEMERKUNG.
                Dim strSQL As String = " MERGE RECH_WAREN AS target " &
                                " USING ( " &
                                " SELECT LW.ID AS ID_LIEFERSCHEIN_WAREN , " & UpdFieldValue & " ID_RECH_KOPF , WARENKATALOG.ID ID_WARENKATALOG  , LW.BEZEICHNUNG LW_BEZEICHNUNG ,LW.MENGE,LW.ID_T_ME  " &
                                ",WARENKATALOG.NUMMER,WARENKATALOG.KURZ,WARENKATALOG.LANG,WARENKATALOG.BEZEICHNUNG,WARENKATALOG.BESCHREIBUNG " &
                                " FROM LIEFERSCHEIN_WAREN LW  " &
                                " LEFT JOIN WARENKATALOG on WARENKATALOG.ID = LW.ID_WARENKATALOG_NUR_INFO " &
                                " WHERE LW.ID IN ( SELECT ID FROM #IZ_ADD ) " &
                                " ) AS source " &
                                " ON 1 = 0  " &
                                " WHEN NOT MATCHED THEN " &
                                " INSERT (ID_RECH_KOPF,ID_WARENKATALOG_NUR_INFO,BEMERKUNG,MENGE,ID_T_ME ,NUMMER,KURZ,LANG,BEZEICHNUNG,BESCHREIBUNG) " &
                                " VALUES (  source.ID_RECH_KOPF, source.ID_WARENKATALOG, source.LW_BEZEICHNUNG, source.MENGE, source.ID_T_ME  ,source.NUMMER, source.KURZ, source.LANG, source.BEZEICHNUNG, source.BESCHREIBUNG  ) " &
                                " OUTPUT inserted.ID AS ID_RECH_WAREN, source.ID_LIEFERSCHEIN_WAREN AS ID_LIEFERSCHEIN_WAREN ; "

                bolChange = True

                Dim dt As DataTable = C_Data.Table(strSQL)
                For lngLoop As Integer = 0 To dt.Rows.Count - 1
                    ' The "0" is joined directly to the numeric value, so ID 57 becomes the
                    ' literal 057, which SQL Server reads as 57.
                    C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN_WAREN SET ID_RECH_WAREN =0" & dt.Rows(lngLoop)("ID_RECH_WAREN") &
                                      " WHERE ID =0" & dt.Rows(lngLoop)("ID_LIEFERSCHEIN_WAREN"))
                Next lngLoop

                bolRefresh = True
            Case "BM_HDS"
                Dim strSQL As String = $"INSERT INTO BM_HAB (ID_BM_KOPF,ID_HAB) SELECT {UpdFieldValue},HAB.ID FROM HAB WHERE HAB.ID IN ( SELECT ID FROM #IZ_ADD )"
                bolChange = True
                C_Data.ExecuteSQL(strSQL)
                bolRefresh = True
            Case "ANGEBOT_HDS"

                Dim strSQL As String = $"INSERT INTO ANGEBOT_HOLZ_HAB (ID_ANGEBOT_KOPF,ID_HAB) SELECT {UpdFieldValue},HAB.ID FROM HAB WHERE HAB.ID IN ( SELECT ID FROM #IZ_ADD )"
                bolChange = True
                C_Data.ExecuteSQL(strSQL)
                bolRefresh = True

            Case "KVIZ"
                ' Each chosen contract is added under UpdFieldValue, together with the current
                ' user's ID from C_SharedData.
                Dim strSQL As String = "INSERT INTO VERTRAG_KOPF_KV (ID_VERTRAG_KOPF_KV,ID_VERTRAG_KOPF,ID_USERS) " &
                                        "Select " & UpdFieldValue & ",VERTRAG_KOPF.ID," & C_SharedData.ID_User &
                                        " FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID In ( SELECT ID FROM #IZ_ADD )"

                bolChange = True
                C_Data.ExecuteSQL(strSQL)
                bolRefresh = True
        End Select
        '_____________________________________________________________________________________
        Finally
        ' This runs on every exit from the Try block, including after a failed validation or a
        ' failing statement.
        C_Data.ExecuteSQL("DROP TABLE #IZ_ADD")
        End Try
        '_____________________________________________________________________________________

        If bolRefresh Then RefreshListView(tlIZ.FocusedNode.Tag)

    End Sub
#End Region


End Class
