' Validates and saves one delivery-note detail row, edited in this user control, with its
' free-field extension, and keeps its per-address pricing rows in step. CheckData runs before
' SaveData. SaveData gets the row key, either from an insert procedure or from the focused grid
' row. It writes the main and free tables by that key and then, outside templates, updates the
' pricing data. Save_Vermarktung writes the pricing grid back for the focused detail row.
' DeleteData removes the focused row after confirmation and refocuses the grid.
' Prefill_VermarktungData_old fills empty address cells in the pricing grid from the header's
' address roles.
Imports LanviVo
Imports LanviVo.C_WinFormCore
Imports LanviVo.C_Layout
Imports DorlaVex.C_Data
Imports LanviVo.C_MssgBox
Imports LanviVo.C_SharedData
Imports SoltaRo.C_LogistikComm
Imports WfpJsonCore.C_Support_Json_Layout_DEF
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class ucBRIRIVO_ControlsLSCHDetail
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Returns True only when all required grid checks pass and the project number check does not
    ''' fail; a quantity above the transport limit produces only an info message and still passes.
    ''' </summary>
    Public Function CheckData() As Boolean
        Dim rs As Boolean = False

        ' Recalculates the maximum quantity before any check reads the detail values.
        CalcMaxMenge()

        ' AndAlso stops at the first group with missing required values, so only that tab's check
        ' runs and reports.
        If RequiredCheckDX("", gcDetailControls, True, xtpDetailData) AndAlso
            RequiredCheckDX("", gcDetailFreiControls, True, xtpDetailFreiControls) AndAlso
            RequiredCheckDX("", gcDetailQuasator, True, xtpDetailQuasator) Then

            ' A True result here is treated as a rejection: the caption goes into the message
            ' key's braces, focus returns to the field, and saving is blocked.
            If UniquProjectNr(uctDetailProjNr.Value) Then
                Meldung("FE-SD-01{" & uctDetailProjNr.ValueCaption & "}", ucMssgBoxTyp.Exception, "", "")
                uctDetailProjNr.Focus()
                Return False
            End If

            ' The limit is held in the transport field's Tag; both values must be non-empty before
            ' CDec, e.g. Tag "20" and quantity "25" shows the info message with 20, while an empty
            ' Tag skips the comparison.
            If uchDetailTransportmittel.Tag <> "" AndAlso
                ucnDetailMenge.Value <> "" AndAlso
                CDec(uchDetailTransportmittel.Tag) < CDec(ucnDetailMenge.Value) Then

                Meldung("IN-LG-10{" & uchDetailTransportmittel.Tag & "}", ucMssgBoxTyp.Info, "", "")
            End If
            
            Return True
        End If

        
        ' Reached only when a required check failed, so the result is False.
        Return rs
    End Function
    ''' <summary>
    ''' Returns the key of the saved detail row; callers get 0 when editing with no focused row.
    ''' </summary>
    Public function SaveData() As integer
        
        Dim skey As integer = 0
        
        ' A new row is created first by the stored procedure, with only header, access, user and
        ' project number, so that the later column-wise updates have a key to target.
        If isNewRowEdit Then
            dim sql0 = "wfp_BRIRIVO_LIEFERSCHEIN_DETAIL_INS"
            dim parasm0=     New Microsoft.Data.SqlClient.SqlParameter() { _
                ParBindInt32("pID_LIEFERSCHEIN", ID_Kopf),
                ParBindInt32("pID_ACL", ID_ACL),
                ParBindInt32("pID_USERS", ID_User),
                ParBindNVarCh("pPROJEKT_NUMMER", uctDetailProjNr.ValueMaxLenght, uctDetailProjNr.Value) _
                }
            Dim dt = Table(sql0, parasm0) 
            ' The procedure's result set carries the new key in its first cell.
            skey =   CInt(dt.Rows(0).Item(0))
        Else
            ' Without a focused row skey stays 0, and the following updates use key 0.
            If gvLieferdaten.FocusedRowHandle >= 0 Then
                skey =   CInt(gvLieferdaten.GetDataRow(gvLieferdaten.FocusedRowHandle).Item("ID").ToString)
            End If
        End If
        
        ' Writes each listed control's value into the column of that name on the row with key
        ' skey; DATUM_ANDERUNG gets the SQL expression text rather than a client time.
        ExecuteFormatSQL("LIEFERSCHEIN_DETAIL", "ID", skey, _
                  {
                   {"ID_LIEFERSCHEIN",ID_Kopf},
                   {"ID_USERS_ANDERUNG",ID_User},
                   {"DATUM_ANDERUNG","GETDATE()"},
                   {"ORDNUNG",ucnDetailOrder},
                   {"PROJEKT_NUMMER",uctDetailProjNr},
                   {"ID_T_HOLZSORTE",uchDetailHolzsorte},
                   {"ID_T_GKL",uchDetailGkl},
                   {"ID_T_TRANSPORTMITTEL",uchDetailTransportmittel},
                   {"ID_T_HOLZART",uchDetailHolzart},
                   {"TRANSPORTMITTEL_NR",uctDetailTransportmittelNr},
                   {"ID_AUFTRAG_KOPF",uchDetailAuftrag},
                   {"MENGE",ucnDetailMenge},
                   {"ID_T_ME",uchDetailME},
                   {"STUCK",ucnDetailStuck},
                   {"BEMERKUNG",ucrDetailBemerkung},
                   {"LAGER",ucnDetailLager},
                   {"LAGER_NR",uctDetailLagerNr},
                   {"NL_POLTER_ID",ucnNL_PolterID},
                   {"NL_LOS",uctNL_Los},
                   {"NL_POLTER_NR",uctNL_PolterNr},
                   {"ID_T_NA",uchNA},
                   {"ID_T_KALAMITAET",uchKalamitat},
                   {"ID_T_QUASATOR",uchQuasator},
                   {"ID_T_GEMARKUNG",uchGemarkung}
                  })
                  
        ' Creates the free-field row only if none exists for this detail. The "0" prefix keeps the
        ' literal numeric, e.g. key 42 gives "042", which is 42, and key 0 gives "00".
        ExecuteSQL("INSERT INTO LIEFERSCHEIN_DETAIL_FREE(ID_LIEFERSCHEIN_DETAIL) " & 
                        " SELECT LD.ID " & 
                        " FROM LIEFERSCHEIN_DETAIL LD " & 
                        " LEFT JOIN LIEFERSCHEIN_DETAIL_FREE F ON F.ID_LIEFERSCHEIN_DETAIL = LD.ID " & 
                        " WHERE F.ID_LIEFERSCHEIN_DETAIL IS " & 
                        " NULL AND LD.ID = 0" & skey)  
        ' This update relies on the insert above, so that the free-field row already exists for
        ' the key.
        ExecuteFormatSQL("LIEFERSCHEIN_DETAIL_FREE", "ID_LIEFERSCHEIN_DETAIL", skey , _
                  {
                   {"ID_T_RELTABLE1",uchRelTable1},
                   {"ID_T_RELTABLE2",uchRelTable2},
                   {"ID_T_RELTABLE3",uchRelTable3},
                   {"ID_T_RELTABLE4",uchRelTable4},
                   {"ID_T_RELTABLE5",uchRelTable5},
                   {"FREIDATUM1",ucdFreiDatum1},
                   {"FREIDATUM2",ucdFreiDatum2},
                   {"FREIDATUM3",ucdFreiDatum3},
                   {"FREIDATUM4",ucdFreiDatum4},
                   {"FREIDATUM5",ucdFreiDatum5},
                   {"FREINUM1",ucnFreiNum1},
                   {"FREINUM2",ucnFreiNum2},
                   {"FREINUM3",ucnFreiNum3},
                   {"FREINUM4",ucnFreiNum4},
                   {"FREINUM5",ucnFreiNum5},
                   {"FREITEXT1",uctFreiText1},
                   {"FREITEXT2",uctFreiText2},
                   {"FREITEXT3",uctFreiText3},
                   {"FREITEXT4",uctFreiText4},
                   {"FREITEXT5", uctFreiText5}
                  })
        ' Template records skip the pricing update.
        if  not IsVorlage then
             UpdateLieferscheinVermarktung(ID_Kopf, skey)            
        end if

        ' Cleared so that a second save of the same row updates it instead of inserting another.
        isNewRowEdit = False
        Return skey
    End Function
    
    ''' <summary>
    ''' Sets ID_Item to the focused detail's ID and returns whether any pricing row was written;
    ''' with no focused row it returns False and ID_Item is unchanged.
    ''' </summary>
    Public Function Save_Vermarktung(ByRef ID_Item As Integer) As Boolean
        If gvLieferdaten.FocusedRowHandle >= 0 Then
            ' Commits a cell still in edit so that its value is in the DataView read below.
            gvVermData.CloseEditor()           
            ' The "0" prefix turns an empty ID into 0, e.g. "" to "0" and "17" to "017", which is
            ' 17.
            ID_Item = CInt("0" & gvLieferdaten.GetDataRow(gvLieferdaten.FocusedRowHandle).Item("ID").ToString())
            
            Dim whereItem = "LIEFERSCHEIN_RECH_DATA.ID_LIEFERSCHEIN_DETAIL = " & ID_Item
            dim itemHasInserted As boolean = false
             
            If whereItem <> "" Then
                ' Each view row stands for one address category of the detail, keyed by
                ' T_KAT_ADRESS_ID.
                Dim dvtable As DataView = TryCast(gvVermData.DataSource, DataView)
                                 
                For i = 0 To dvtable.Count - 1
                    Dim r = dvtable(i).Row
                    Dim strUpdate = ""
                    ' Each of the three cases appends one column group. Every column falls back to
                    ' NULL when the value is missing or IS_VISIBLE is 2, so a hidden row clears
                    ' its values.
                    For j = 1 To 3
                        Select Case j
                        Case 1
                            strUpdate = strUpdate & ",LIEFERSCHEIN_RECH_DATA.ID_ADR = " & IIf(IsDBNull(r("ADR_ID")) OrElse r("IS_VISIBLE") = 2, "NULL", r("ADR_ID")) & ",LIEFERSCHEIN_RECH_DATA.ID_VERTRAG_KOPF = " & IIf(IsDBNull(r("VERTRAG_KOPF_ID")) OrElse r("IS_VISIBLE") = 2, "NULL", r("VERTRAG_KOPF_ID"))
                            Dim strInsert = CStr(IIf(IsDBNull(r("VERTRAG_KOPF_ID")) OrElse r("IS_VISIBLE") = 2, "NULL", r("VERTRAG_KOPF_ID")))

                        Case 2
                            ' The comma is swapped for a dot so the decimal fits an SQL literal,
                            ' e.g. "12,5" becomes 12.5.
                            strUpdate = strUpdate & ",LIEFERSCHEIN_RECH_DATA.PREIS_EINH = " & IIf(IsDBNull(r("PREIS_EINH")) OrElse r("IS_VISIBLE") = 2, "NULL", r("PREIS_EINH").ToString().Replace(",","."))

                        Case 3
                            strUpdate = strUpdate & ",LIEFERSCHEIN_RECH_DATA.ID_T_ME = " & IIf(IsDBNull(r("T_ME_ID")) OrElse r("IS_VISIBLE") = 2, "NULL", r("T_ME_ID"))
                           
                        End Select
                    Next
                    ' All three cases always append text, so every row in the view reaches this
                    ' block.
                    If strUpdate <> "" Then
                        itemHasInserted = True
                        Dim ctn = CInt(r("T_KAT_ADRESS_ID"))
                        
                        ' Inserts a bare row only when none exists yet for this detail and address
                        ' category; the anti-join keeps repeated saves from creating duplicates.
                        ExecuteSQL(
                        " INSERT INTO LIEFERSCHEIN_RECH_DATA " &
                            "(ID_LIEFERSCHEIN_DETAIL,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG) " &
                        "SELECT MAIN.ID_LIEFERSCHEIN_DETAIL,MAIN.ID_T_KAT_ADRESS,MAIN.ID_USERS,MAIN.ID_USERS_ANDERUNG " & 
                        " FROM " &
                        "( " &
                            "SELECT " & CStr(ID_Item) & " ID_LIEFERSCHEIN_DETAIL," & CStr(ctn) & " ID_T_KAT_ADRESS ," & CStr(ID_User) & " ID_USERS ," & CStr(ID_User) & " ID_USERS_ANDERUNG " &
                        ") AS MAIN  " & 
                        "LEFT JOIN LIEFERSCHEIN_RECH_DATA ON LIEFERSCHEIN_RECH_DATA.ID_LIEFERSCHEIN_DETAIL = MAIN.ID_LIEFERSCHEIN_DETAIL AND LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS = " & CStr(ctn) & 
                        " WHERE LIEFERSCHEIN_RECH_DATA.ID_LIEFERSCHEIN_DETAIL is null AND  LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS IS NULL ")
                        
                        ' Fills the row found or created above, matched by both address category
                        ' and detail, and stamps the change user and time.
                        ExecuteSQL("UPDATE LIEFERSCHEIN_RECH_DATA SET ID_USERS_ANDERUNG = " & CStr(ID_User) & ",DATUM_ANDERUNG = GETDATE()" & strUpdate & " WHERE LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS = " & CStr(ctn) & " AND " & whereItem)
                    End If
                Next              
            End  If
            ' Removes rows whose four value columns are all NULL. The condition has no detail
            ' filter, so such rows of any detail are deleted.
            If itemHasInserted Then
                 ExecuteSQL("DELETE FROM LIEFERSCHEIN_RECH_DATA " &
                            " WHERE ID_ADR IS NULL And PREIS_EINH IS NULL And ID_T_ME IS NULL And ID_VERTRAG_KOPF IS NULL ")
            End If
            
            ' Reloads the pricing grid for this detail so that it reflects the rows left after the
            ' delete.
            RefreshVermarktung(ID_Item)
                
            Save_Vermarktung = itemHasInserted
            
        End If
        
     
    End Function
    
    Public Sub Prefill_VermarktungData_old()
        ' The temporary table maps role slots 1 to 12 to the header's address IDs for the join
        ' below.
        ExecuteSQL("CREATE TABLE #JALVEVIA_ADR (ID int PRIMARY KEY, ID_ADR int)")
        Dim dt_empfA As DataTable
        ' The "0" & ID_Kopf prefix keeps the literal numeric, as in SaveData; no matching header
        ' leaves the temporary table empty.
        Dim dt_kopf As DataTable = Table(" SELECT ID_ADR_KUNDE,ID_ADR_EINKAUFER, ID_ADR_LIEFERANT,ID_ADR_SUBLIEFERANT, ID_ADR_EINKAUFER,ID_ADR_TRANSPORTER,ID_ADR_FAHRER, ID_ADR_LOGISTIKKOORDINATOR, ID_ADR_LOGISTIKANSPRECHPARTNER, ID_ADR_FRACHTZAHLER,ID_ADR_LIEFERUNG FROM  LIEFERSCHEIN WHERE ID =0" & ID_Kopf)
        If dt_kopf.Rows.Count > 0 Then
            ' Slots 2 and 5 both take ID_ADR_EINKAUFER, slot 8 is always NULL, and empty header
            ' values become NULL.
            ExecuteSQL(" INSERT INTO #JALVEVIA_ADR (ID, ID_ADR) VALUES  (1," & If(dt_kopf.Rows(0)("ID_ADR_KUNDE").ToString = "", "NULL", dt_kopf.Rows(0)("ID_ADR_KUNDE")) & ") ," &
                       " (2," & If(dt_kopf.Rows(0)("ID_ADR_EINKAUFER").ToString = "", "NULL", dt_kopf.Rows(0)("ID_ADR_EINKAUFER")) & ") ," &
                       " (3," & If(dt_kopf.Rows(0)("ID_ADR_LIEFERANT").ToString = "", "NULL", dt_kopf.Rows(0)("ID_ADR_LIEFERANT")) & ") ," &
                       " (4," & If(dt_kopf.Rows(0)("ID_ADR_SUBLIEFERANT").ToString = "", "NULL", dt_kopf.Rows(0)("ID_ADR_SUBLIEFERANT")) & ") ," &
                       " (5," & If(dt_kopf.Rows(0)("ID_ADR_EINKAUFER").ToString = "", "NULL", dt_kopf.Rows(0)("ID_ADR_EINKAUFER")) & ") ," &
                       " (6," & If(dt_kopf.Rows(0)("ID_ADR_TRANSPORTER").ToString = "", "NULL", dt_kopf.Rows(0)("ID_ADR_TRANSPORTER")) & ") ," &
                       " (7," & If(dt_kopf.Rows(0)("ID_ADR_FAHRER").ToString = "", "NULL", dt_kopf.Rows(0)("ID_ADR_FAHRER")) & ") ," &
                       " (8," & "NULL" & ") ," &
                       " (9," & If(dt_kopf.Rows(0)("ID_ADR_LOGISTIKKOORDINATOR").ToString = "", "NULL", dt_kopf.Rows(0)("ID_ADR_LOGISTIKKOORDINATOR")) & ") ," &
                       " (10," & If(dt_kopf.Rows(0)("ID_ADR_LOGISTIKANSPRECHPARTNER").ToString = "", "NULL", dt_kopf.Rows(0)("ID_ADR_LOGISTIKANSPRECHPARTNER")) & ") ," &
                       " (11," & If(dt_kopf.Rows(0)("ID_ADR_FRACHTZAHLER").ToString = "", "NULL", dt_kopf.Rows(0)("ID_ADR_FRACHTZAHLER")) & ") ," &
                       " (12," & If(dt_kopf.Rows(0)("ID_ADR_LIEFERUNG").ToString = "", "NULL", dt_kopf.Rows(0)("ID_ADR_LIEFERUNG")) & ") ")
        End If
        dt_kopf = Nothing
        ' For each admissible address category, takes the lowest role type marked for preload. It
        ' joins that type to its slot and keeps only categories whose slot holds an address,
        ' adding number and short name.
        dt_empfA = Table("SELECT T.ID ID_T_KAT_ADRESS ,A.ID_ADR,T.ID_T_JALVEVIA_ADRESS_TYP, ADR.NUMMER, ADR.KURZBEZEICHNUNG " &
                                                " FROM ( " &
                                                " SELECT T_KAT_ADRESS.ID, TSP.ID_T_JALVEVIA_ADRESS_TYP " &
                                                " FROM T_KAT_ADRESS " &
                                                " LEFT JOIN ( " &
                                                "SELECT TSP.ID_T_KAT_ADRESS, " &
                                                " MIN(TSP.ID_T_JALVEVIA_ADRESS_TYP) ID_T_JALVEVIA_ADRESS_TYP " &
                                                " FROM " &
                                                " TSP_T_KAT_ADRESS_JALVEVIA_ADRESS TSP " &
                                                "WHERE " &
                                                " ISNULL(TSP.PRELOAD_DETAIL,0) = 1 " &
                                                " GROUP BY TSP.ID_T_KAT_ADRESS " &
                                                ") TSP ON " &
                                                " TSP.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
                                                " WHERE ISNULL(T_KAT_ADRESS.UNZULASSIG,0) = 0 " &
                                                " ) T " &
                                                " INNER JOIN T_JALVEVIA_ADRESS_TYP ON T_JALVEVIA_ADRESS_TYP.ID = T.ID_T_JALVEVIA_ADRESS_TYP  " &
                                                " INNER JOIN #JALVEVIA_ADR A on " &
                                                " A.ID =T_JALVEVIA_ADRESS_TYP.ID  " &
                                                " LEFT JOIN ADR ON ADR.ID = A.ID_ADR " &
                                                " WHERE A.ID_ADR IS NOT NULL ")
        ' Dropped as soon as the lookup is done, so a later call can create it again.
        ExecuteSQL("DROP TABLE #JALVEVIA_ADR")
        If dt_empfA.Rows.Count > 0 Then
            With gvVermData
                ' Batches the cell writes so the grid refreshes once at EndDataUpdate.
                .BeginDataUpdate()
                Dim cnt = .DataRowCount - 1
                For i = 0 To cnt
                    Dim h = .GetRowHandle(i)
                    ' Only rows without an address are filled, so values the user already entered
                    ' are kept.
                    If .GetDataRow(h) IsNot Nothing AndAlso .GetDataRow(h)("ADR_ID").ToString = "" Then
                        Dim ctn = CInt("0" & .GetDataRow(h)("T_KAT_ADRESS_ID").ToString)
                        ' The first match for the row's category is taken; an empty category ID
                        ' becomes 0.
                        Dim dr = dt_empfA.AsEnumerable.Select(Function(r) r).Where(Function(r) CInt(r("ID_T_KAT_ADRESS")) = ctn).FirstOrDefault
                        If dr IsNot Nothing Then
                            .SetRowCellValue(h, "ADR_ID", dr("ID_ADR"))
                            .SetRowCellValue(h, "ADR_NUMMER", dr("NUMMER").ToString)
                            .SetRowCellValue(h, "KURZBEZEICHNUNG", dr("KURZBEZEICHNUNG").ToString)
                        End If
                    End If
                Next
                .EndDataUpdate()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Returns True only after the user confirms and the delete procedure succeeds; a cancel or an
    ''' exception leaves the result False.
    ''' </summary>
    Public Function DeleteData() As Boolean
        Dim rs As Boolean = False
        Dim skey As Integer

        ' The ID text is converted to Integer on assignment.
        skey = gvLieferdaten.GetFocusedRowCellValue("ID").ToString

        Dim retNBU As Integer = Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "")
        If retNBU = vbYes Then
            Try
                ' The database row is deleted first, so a failure leaves the grid row in place and
                ' shows the error text.
                ExecuteSQL("wfp_BRIRIVO_LIEFERSCHEIN_DETAIL_DEL", {ParBindInt32("pID", skey)})
            Catch ex As Exception
                Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Exception, "", "")
                Exit Function
            End Try
            ' Removes the row from the bound data; DoEvents lets the grid move focus before the
            ' new focused row is read.
            gvLieferdaten.GetFocusedDataRow.Delete()
            Application.DoEvents()
            
            Dim dr As DataRow = gvLieferdaten.GetDataRow(gvLieferdaten.FocusedRowHandle)
            ' With no remaining focused row the refresh gets 0; otherwise it gets the newly
            ' focused row's ID.
            If gvLieferdaten.FocusedRowHandle < 0 Then
                skey = 0
            Else
                skey = dr("ID").ToString()
            End If
            dr = Nothing
            rs = True
            
            ' Reloads the grid, positioned on the given key, and re-enables the buttons.
            RefreshGrid(skey)
            EnableButtons(True)
        End If
        Return rs
    End Function
    
End Class
