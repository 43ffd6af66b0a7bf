' Keeps grid tables and HAB billing rows in step with contract and CIM data, all through SQL run
' by C_Data. Incoterm_Visible marks each row of a caller's table in one of three ways: hidden, not
' linked, or linked to a contract. It decides this by checking the row's address category against
' an incoterm matrix temp table and against linked contracts. RechData_GridKunde_Validating
' resolves an address number typed into a grid editor and writes its short name and id into the
' focused row. UpdateHabRechdataFromCimVermarktung gathers the HAB ids of one CIM header into the
' session temp table #UPD_CIM. It then deletes, inserts and updates HAB_RECH_DATA from
' CIM_RECH_DATA, leaving alone any category already on a non-cancelled invoice, and finally
' refreshes contract quantities and certificates before dropping #UPD_CIM.
Imports DevExpress.XtraEditors.Controls
Imports DorlaVex
Imports CalneRio
Imports MidetorNGgen
Imports LanviVo

Partial Public Class c_hab
    ''' <summary>
    ''' Works on the caller's table in place. IS_VISIBLE 2 is the value this method uses for hidden,
    ''' and ID_VERTRAG_KOPF_KV ends as DBNull, -1 or the contract id.
    ''' </summary>
    Public Shared Sub Incoterm_Visible(pIdVertrsagKopf As Integer, ByRef pDtByRef As DataTable)
        ' A table of Nothing is left untouched.
        If Not IsNothing(pDtByRef) Then
            ' With no contract there is no incoterm limit: every row loses its link, and any row
            ' hidden by an earlier call (2) is shown again (1).
            If pIdVertrsagKopf = 0 Then
                For i As Integer = 0 To pDtByRef.Rows.Count - 1
                    pDtByRef.Rows(i)("ID_VERTRAG_KOPF_KV") = DBNull.Value
                    If pDtByRef.Rows(i)("IS_VISIBLE") = 2 Then pDtByRef.Rows(i)("IS_VISIBLE") = 1
                Next
            Else
                ' Allowed categories are those the incoterm matrix marks visible for the
                ' contract's delivery type, plus, through UNION ALL, the category of the contract
                ' row itself.
                Dim t_incoterm As String = "SELECT #Incoterm.ID_T_KAT_ADRESS FROM VERTRAG_KOPF KOPF INNER JOIN #Incoterm ON #Incoterm.ID_T_LIEFERART = KOPF.ID_T_LIEFERART AND #Incoterm.NOT_VISIBLE = 0 AND KOPF.ID = " & pIdVertrsagKopf & " GROUP BY #Incoterm.ID_T_KAT_ADRESS UNION ALL SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = 0" & pIdVertrsagKopf
                ' The query reads #Incoterm, so the temp table is filled first and dropped once
                ' its result is loaded, which frees the name for the next call.
                Call C_Incoterm_Matrix.temp_tbl("#Incoterm")
                Dim Dt_Incoterm As DataTable = C_Data.Table(t_incoterm)
                Call C_Data.Table("DROP TABLE #Incoterm")

                ' Categories of the contracts whose VERTRAG_KOPF_KV rows point to this contract,
                ' plus this contract's own category.
                Dim DT_KV As DataTable = C_Data.Table("SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS FROM VERTRAG_KOPF_KV INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF " &
                                                                                             " WHERE VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = " & pIdVertrsagKopf & " GROUP BY VERTRAG_KOPF.ID_T_KAT_ADRESS UNION ALL " &
                                                                                             " SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = " & pIdVertrsagKopf)
                For i As Integer = 0 To pDtByRef.Rows.Count - 1
                    pDtByRef.Rows(i)("ID_VERTRAG_KOPF_KV") = DBNull.Value

                    ' Reset first so a row hidden by an earlier call is judged afresh.
                    If pDtByRef.Rows(i)("IS_VISIBLE") = 2 Then pDtByRef.Rows(i)("IS_VISIBLE") = 1

                    ' Example: a row with T_KAT_ADRESS_ID 7 that is not allowed by the incoterm
                    ' list gets IS_VISIBLE 2. If 7 is allowed but absent from DT_KV, the row gets
                    ' -1. If 7 is in both lists, the row gets the contract id.
                    If Dt_Incoterm.Select("ID_T_KAT_ADRESS = " & pDtByRef.Rows(i)("T_KAT_ADRESS_ID")).Length = 0 Then
                        pDtByRef.Rows(i)("IS_VISIBLE") = 2
                    ElseIf DT_KV.Select("ID_T_KAT_ADRESS = " & pDtByRef.Rows(i)("T_KAT_ADRESS_ID")).Length = 0 Then
                        pDtByRef.Rows(i)("ID_VERTRAG_KOPF_KV") = -1
                    Else
                        pDtByRef.Rows(i)("ID_VERTRAG_KOPF_KV") = pIdVertrsagKopf
                    End If
                Next

            End If
        End If
    End Sub

    ''' <summary>
    ''' Validation handler for an address-number editor inside a grid; pSenderObject.parent.mainview
    ''' is reached late-bound as the grid view. Returns a Boolean boxed as Object. It is False only
    ''' when a number was entered and no address matched it; a blank entry returns True.
    ''' </summary>
    Public Shared Function RechData_GridKunde_Validating(pFornName As String, pIdAcl As Integer, pSenderObject As Object) As Object
        Dim mResult As Boolean = True

        Dim txt As DevExpress.XtraEditors.TextEdit = pSenderObject
        ' A blank editor clears the short name and id of the focused row.
        If txt.EditValue Is Nothing OrElse txt.EditValue.ToString = "" Then
            pSenderObject.parent.mainview.SetFocusedRowCellValue("KURZBEZEICHNUNG", "")
            pSenderObject.parent.mainview.SetFocusedRowCellValue("ADR_ID", "")
        Else
            Dim selt As String = ""
            Dim self As String = ""

            Dim nummerColBez As String = "ADR_"


            ' The row's TYP picks the selection definition; for example, TYP "KU" asks for
            ' "ADR_KU_HELP". MainFromWhere fills selt (FROM part) and self (WHERE part) by
            ' reference, with pIdAcl passed along.
            Dim strTyp As String = pSenderObject.parent.mainview.GetRowCellValue(pSenderObject.parent.mainview.FocusedRowHandle, "TYP")
            Call C_Selection.MainFromWhere(nummerColBez & strTyp & "_HELP", selt, self, pIdAcl)

            ' " And " is added only when self has conditions. Quotes in the entry are doubled so
            ' the number stays one SQL literal.
            Dim tmpDt_Ku As DataTable = C_Data.Table("Select ADR.ID, ADR.KURZBEZEICHNUNG " &
                                                           " FROM " & selt &
                                                           " WHERE " & self &
                                                           If(self = "", "", " And ") &
                                                          " ADR.NUMMER = '" & Replace(txt.EditValue.ToString, "'", "''") & "'")


            ' With no match the row keeps its old values and the editor fails validation.
            If tmpDt_Ku.Rows.Count = 0 Then
                mResult = False
            Else
                ' When the row belongs to a contract, the contract's customer is compared with the
                ' found address. A missing contract or a different customer only shows message
                ' IN-HE-02: the values are still written and the result stays True.
                If Not IsNothing(pSenderObject.parent.mainview.GetFocusedRowCellValue("VERTRAG_KOPF_ID")) _
                    AndAlso Not IsDBNull(pSenderObject.parent.mainview.GetFocusedRowCellValue("VERTRAG_KOPF_ID")) Then

                    Dim TmpDt As DataTable = C_Data.Table("SELECT ID_ADR_KU FROM VERTRAG_KOPF WHERE ID = " & pSenderObject.parent.mainview.GetFocusedRowCellValue("VERTRAG_KOPF_ID"))
                    If TmpDt.Rows.Count = 0 Then
                        C_MssgBox.Meldung("IN-HE-02")
                    Else
                        ' An empty ID_ADR_KU means the contract has no customer yet, so there is
                        ' nothing to warn about.
                        If TmpDt.Rows(0)("ID_ADR_KU").ToString <> "" AndAlso TmpDt.Rows(0)("ID_ADR_KU").ToString <> tmpDt_Ku.Rows(0)("ID").ToString Then
                            C_MssgBox.Meldung("IN-HE-02")
                        End If
                    End If
                End If
                ' If several addresses share the number, the first row returned is used.
                pSenderObject.parent.mainview.SetFocusedRowCellValue("KURZBEZEICHNUNG", tmpDt_Ku.Rows(0)("KURZBEZEICHNUNG"))
                pSenderObject.parent.mainview.SetFocusedRowCellValue("ADR_ID", tmpDt_Ku.Rows(0)("ID"))
            End If
            tmpDt_Ku = Nothing
        End If
        Return mResult

    End Function

    ''' <summary>
    ''' Rebuilds the billing rows of every HAB of a CIM header from CIM_RECH_DATA. tmpTbl must
    ''' already exist with one column to receive the ids of the HABs updated. #UPD_CIM must not
    ''' exist on the connection when this is called.
    ''' </summary>
    Public Shared Sub UpdateHabRechdataFromCimVermarktung(IdCimKopf As Integer, tmpTbl As String)
        ' The primary key keeps each HAB id once.
        C_Data.ExecuteSQL("CREATE TABLE #UPD_CIM (ID int PRIMARY KEY)")
        C_Data.ExecuteSQL("INSERT INTO #UPD_CIM (ID) SELECT ID FROM HAB WHERE ID_CIM_KOPF = " & IdCimKopf)

        ' R lists, per HAB, the categories of its non-cancelled invoices (reached through
        ' RECH_HOLZ_HAB). Rows whose category has no such invoice are deleted, so invoiced rows
        ' stay as they are and all others are rebuilt below.
        C_Data.ExecuteSQL(" DELETE FROM HAB_RECH_DATA " &
                            " FROM HAB_RECH_DATA HRD " &
                            " INNER JOIN  #UPD_CIM D ON D.ID = HRD.ID_HAB  " &
                            " LEFT JOIN (SELECT #UPD_CIM.ID,RECH_KOPF.ID_T_KAT_ADRESS" &
                            "		FROM #UPD_CIM" &
                            "		LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = #UPD_CIM.ID" &
                            "		LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL" &
                            "		) R ON R.ID = HRD.ID_HAB And R.ID_T_KAT_ADRESS = HRD.ID_T_KAT_ADRESS" &
                            " WHERE R.ID IS NULL")

        ' ON 1=1 pairs every HAB with every CIM category; for example, 3 HABs and 2 categories
        ' give up to 6 rows. Rows are inserted only where none exists and no live invoice covers
        ' that category. The CIM row must also carry at least one of contract, address, unit or
        ' price.
        C_Data.ExecuteSQL("INSERT INTO HAB_RECH_DATA (ID_USERS,ID_USERS_ANDERUNG,ID_HAB,ID_T_KAT_ADRESS)" &
                          " SELECT " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",#UPD_CIM.ID,CIM_RECH_DATA.ID_T_KAT_ADRESS" &
                          " FROM CIM_RECH_DATA" &
                          " LEFT JOIN #UPD_CIM ON 1=1" &
                          " LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = #UPD_CIM.ID And HAB_RECH_DATA.ID_T_KAT_ADRESS = CIM_RECH_DATA.ID_T_KAT_ADRESS" &
                          " LEFT JOIN (SELECT #UPD_CIM.ID,RECH_KOPF.ID_T_KAT_ADRESS" &
                          "			FROM #UPD_CIM" &
                          "			LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = #UPD_CIM.ID" &
                          "			LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF And RECH_KOPF.DATUM_STORNO Is NULL" &
                          "			) R ON R.ID = HAB_RECH_DATA.ID_HAB AND R.ID_T_KAT_ADRESS = CIM_RECH_DATA.ID_T_KAT_ADRESS" &
                          " WHERE R.ID Is NULL AND HAB_RECH_DATA.ID IS NULL AND #UPD_CIM.ID IS NOT NULL AND CIM_RECH_DATA.ID_CIM_KOPF = " & IdCimKopf &
                          " AND (CIM_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL OR CIM_RECH_DATA.ID_ADR IS NOT NULL OR CIM_RECH_DATA.ID_T_ME IS NOT NULL OR CIM_RECH_DATA.PREIS_EINH IS NOT NULL)")


        ' Copies contract, address, unit and price onto every non-invoiced row of the same
        ' category and stamps user and time. OUTPUT gathers the HAB ids written. They go into
        ' tmpTbl in the same batch, because the table variable @IDS_UPD lives only for that batch.
        C_Data.ExecuteSQL(" declare @IDS_UPD table (ID_HAB int) UPDATE HAB_RECH_DATA SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ",DATUM_ANDERUNG = GETDATE(),HAB_RECH_DATA.ID_VERTRAG_KOPF = CIM_RECH_DATA.ID_VERTRAG_KOPF," &
                                                  "HAB_RECH_DATA.ID_ADR          = CIM_RECH_DATA.ID_ADR," &
                                                  "HAB_RECH_DATA.ID_T_ME         = CIM_RECH_DATA.ID_T_ME," &
                                                  "HAB_RECH_DATA.PREIS_EINH      = CIM_RECH_DATA.PREIS_EINH" &
                                                  " OUTPUT INSERTED.ID_HAB into @IDS_UPD " &
                                                  "  FROM CIM_RECH_DATA" &
                                                  " INNER JOIN #UPD_CIM ON 1=1" &
                                                  " INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = #UPD_CIM.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = CIM_RECH_DATA.ID_T_KAT_ADRESS" &
                                                  " LEFT JOIN (SELECT #UPD_CIM.ID,RECH_KOPF.ID_T_KAT_ADRESS" &
                                                  "		FROM #UPD_CIM" &
                                                  "		LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = #UPD_CIM.ID" &
                                                  "		LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL" &
                                                  "		) R ON R.ID = HAB_RECH_DATA.ID_HAB And R.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS" &
                                                  " WHERE R.ID IS NULL AND CIM_RECH_DATA.ID_CIM_KOPF = " & IdCimKopf &
                                                  " INSERT INTO " & tmpTbl & " SELECT DISTINCT ID_HAB FROM @IDS_UPD ")

        ' The same rows as the update, narrowed to CIM rows that carry a value, with each billing
        ' row's contract.
        Dim Dt As DataTable = C_Data.Table("SELECT DISTINCT HAB_RECH_DATA.ID,HAB_RECH_DATA.ID_VERTRAG_KOPF " &
                                           " FROM CIM_RECH_DATA" &
                                           " INNER JOIN #UPD_CIM ON 1=1" &
                                           " INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = #UPD_CIM.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = CIM_RECH_DATA.ID_T_KAT_ADRESS" &
                                           " LEFT JOIN (SELECT #UPD_CIM.ID,RECH_KOPF.ID_T_KAT_ADRESS" &
                                           "		FROM #UPD_CIM" &
                                           "		LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = #UPD_CIM.ID" &
                                           "		LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL" &
                                           "		) R ON R.ID = HAB_RECH_DATA.ID_HAB And R.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS" &
                                           " WHERE R.ID IS NULL AND CIM_RECH_DATA.ID_CIM_KOPF = " & IdCimKopf &
                                           " AND (CIM_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL OR CIM_RECH_DATA.ID_ADR IS NOT NULL OR CIM_RECH_DATA.ID_T_ME IS NOT NULL OR CIM_RECH_DATA.PREIS_EINH IS NOT NULL)")


        ' For each row, the SQL text left in strVmenge (starting at "1") after UpdateVertrag_Menge
        ' is written into ID_VERTRAG_MENGEN. HAB is joined in so that text can refer to HAB.
        ' CInt("0" & ...) turns a null contract into 0, while 15 becomes "015" and so 15.
        For i As Integer = 0 To Dt.Rows.Count - 1
            Dim strVmenge As String = "1"
            Call C_Rech.UpdateVertrag_Menge(CInt("0" & Dt.Rows(i)("ID_VERTRAG_KOPF")), "HAB.ID = HAB_RECH_DATA.ID_HAB", strVmenge)
            Call C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA SET HAB_RECH_DATA.ID_VERTRAG_MENGEN = " & strVmenge & " FROM HAB_RECH_DATA INNER JOIN HAB ON HAB.ID = HAB_RECH_DATA.ID_HAB WHERE HAB_RECH_DATA.ID IN (" & Dt.Rows(i)("ID") & ")")
        Next
        Dt = Nothing

        ' The filter reads #UPD_CIM, so certificates are refreshed before the drop. The drop then
        ' frees the name for the next call on the same connection.
        Call Fill_HabZertifikate(" HAB.ID IN ( SELECT ID FROM #UPD_CIM )", "CIM")
        Call C_Data.ExecuteSQL("DROP TABLE #UPD_CIM")

    End Sub
End Class
