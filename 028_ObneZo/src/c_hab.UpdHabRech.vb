' Keeps a HAB record's billing rows in HAB_RECH_DATA (one per address category in T_KAT_ADRESS) in
' line with its related HAB records and configured defaults. The class also checks HAB_KOPF names,
' runs a custom marketing-check procedure and builds reports. upd_hab_rech resolves each
' category's customer, contract, price and VAT. It inserts or updates the rows, groups the touched
' row IDs by contract, and passes each group through C_Rech.UpdateVertrag_Menge. It calls
' Fill_HabZertifikateByID only when a customer or contract was added or changed.
' UpdHabRechDataFromKopf only seeds missing rows. All SQL runs through C_Data, with user and ACL
' IDs taken from C_SharedData.
Imports DevExpress.XtraReports.UI
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports ValvaLia
Imports DorlaVex
Imports WfpLocCore
Imports CylaRa

Partial Public Class c_hab

    ''' <summary>
    ''' Rebuilds the billing rows of HAB pIdHab. New rows are always inserted when a value resolves.
    ''' Existing rows are overwritten only when pUpdHabRechData is True, but they are still
    ''' regrouped by contract either way.
    ''' </summary>
    Public Shared Sub upd_hab_rech(pIdHab As Integer, pUpdHabRechData As Boolean)

        ' Returns one row per address category. Categories already used by a non-cancelled invoice
        ' (RECH_KOPF with DATUM_STORNO null) linked to this HAB are filtered out by the R join.
        ' MAIN picks the lowest HAB ID under the same HAB_KOPF overall (HK), with the same lot
        ' (HL) and with the same polter (HP). DK, DL and DP are those HABs' rows for the category.
        ' For each field, the category's UPD_RECH_* setting LISTE, POLTER or LOS takes the value
        ' from DK, DP or DL; any other setting keeps the current value. The OID_* columns hold the
        ' current values for change detection.
        Dim sSQL = "SELECT  T_KAT_ADRESS.ID AS ID_T_KAT_ADRESS, HAB_RECH_DATA.ID AS ID_HAB_RECH_DATA," &
            " HAB_RECH_DATA.ID_VERTRAG_KOPF AS OID_VERTRAG_KOPF, HAB_RECH_DATA.ID_ADR AS OID_ADR," &
            " (CASE WHEN UPPER(T_KAT_ADRESS.UPD_RECH_KUNDE) = 'LISTE'  THEN DK.ID_ADR" &
            "       WHEN UPPER(T_KAT_ADRESS.UPD_RECH_KUNDE) = 'POLTER' THEN DP.ID_ADR" &
            "       WHEN UPPER(T_KAT_ADRESS.UPD_RECH_KUNDE) = 'LOS'    THEN DL.ID_ADR" &
            "       ELSE HAB_RECH_DATA.ID_ADR END) AS ID_ADR, " &
            " (CASE WHEN UPPER(T_KAT_ADRESS.UPD_RECH_KUNDE) = 'LISTE'  THEN DK.ID_VERTRAG_KOPF" &
            "       WHEN UPPER(T_KAT_ADRESS.UPD_RECH_KUNDE) = 'POLTER' THEN DP.ID_VERTRAG_KOPF" &
            "       WHEN UPPER(T_KAT_ADRESS.UPD_RECH_KUNDE) = 'LOS'    THEN DL.ID_VERTRAG_KOPF" &
            "       ELSE HAB_RECH_DATA.ID_VERTRAG_KOPF END) AS ID_VERTRAG_KOPF," &
            " (CASE WHEN UPPER(T_KAT_ADRESS.UPD_RECH_PREIS) = 'LISTE'  THEN DK.PREIS_EINH" &
            "       WHEN UPPER(T_KAT_ADRESS.UPD_RECH_PREIS) = 'POLTER' THEN DP.PREIS_EINH" &
            "       WHEN UPPER(T_KAT_ADRESS.UPD_RECH_PREIS) = 'LOS'    THEN DL.PREIS_EINH" &
            "       ELSE HAB_RECH_DATA.PREIS_EINH END) AS PREIS_EINH," &
            " (CASE WHEN UPPER(T_KAT_ADRESS.UPD_RECH_MWST) = 'LISTE'  THEN DK.ID_T_MWST" &
            "       WHEN UPPER(T_KAT_ADRESS.UPD_RECH_MWST) = 'POLTER' THEN DP.ID_T_MWST" &
            "       WHEN UPPER(T_KAT_ADRESS.UPD_RECH_MWST) = 'LOS'    THEN DL.ID_T_MWST" &
            "       ELSE HAB_RECH_DATA.ID_T_MWST END) AS ID_T_MWST" &
            " FROM T_KAT_ADRESS LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
            " AND HAB_RECH_DATA.ID_HAB = " & pIdHab &
            " LEFT JOIN (SELECT RECH_KOPF.ID_T_KAT_ADRESS FROM HAB INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID" &
            " INNER JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL" &
            " WHERE HAB.ID = " & pIdHab & ") R ON R.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
            " LEFT JOIN (SELECT MIN(HAB.ID) AS KOPF_ID_HAB, MIN(CASE WHEN A.ID_LOS_KOPF = HAB.ID_LOS_KOPF THEN HAB.ID ELSE NULL END) AS LOS_ID_HAB, MIN(CASE WHEN A.ID_POLTER = HAB.ID_POLTER THEN HAB.ID ELSE NULL END) AS POLTER_ID_HAB" &
            " FROM HAB A INNER JOIN HAB ON HAB.ID_HAB_KOPF = A.ID_HAB_KOPF WHERE A.ID =  " & pIdHab & ") MAIN ON 1=1" &
            " LEFT JOIN HAB HK ON HK.ID = MAIN.KOPF_ID_HAB LEFT JOIN HAB HL ON HL.ID = MAIN.LOS_ID_HAB LEFT JOIN HAB HP ON HP.ID = MAIN.POLTER_ID_HAB" &
            " LEFT JOIN HAB_RECH_DATA DK ON DK.ID_HAB = HK.ID" &
            " AND DK.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
            " LEFT JOIN HAB_RECH_DATA DL ON DL.ID_HAB = HL.ID" &
            " AND DL.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
            " LEFT JOIN HAB_RECH_DATA DP ON DP.ID_HAB = HP.ID" &
            " AND DP.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
            " WHERE R.ID_T_KAT_ADRESS Is NULL"


        ' Row 0 holds contract ID strings and row 1 holds comma lists of HAB_RECH_DATA IDs. Column
        ' 0 is never used, so real entries start at column 1.
        Dim sVertragUpdated(,) As String = New String(1, 0) {}
        ' Set when a customer or contract appears or changes; it triggers the certificate refresh
        ' at the end.
        Dim lNewAdded As Boolean = False

        With C_Data.Table(sSQL)
            For i As Integer = 0 To .Rows.Count - 1
                With .Rows(i)
                    ' Prefixing "0" turns a missing row ID into 0, e.g. "" gives "0" (0) and "57"
                    ' gives "057" (57).
                    Dim iIDCurUpdate As Integer = CInt(CStr(0) & .Item("ID_HAB_RECH_DATA").ToString)

                    ' Rows where all four resolved values are null are neither inserted nor
                    ' updated.
                    If Not IsDBNull(.Item("ID_ADR")) Or Not IsDBNull(.Item("ID_VERTRAG_KOPF")) _
                        Or Not IsDBNull(.Item("PREIS_EINH")) Or Not IsDBNull(.Item("ID_T_MWST")) Then
                        ' The insert writes the new ID into a table variable through OUTPUT and
                        ' selects it back, so iIDCurUpdate holds the new row's ID.
                        If IsDBNull(.Item("ID_HAB_RECH_DATA")) Then
                            'insert new
                            iIDCurUpdate = C_Data.Table("" _
                                                        & " declare @ID_NEW table (ID int) " _
                                                        & " INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS, ID_USERS, ID_USERS_ANDERUNG, DATUM_ANDERUNG, ID_ADR, " &
                                                        "ID_VERTRAG_KOPF, PREIS_EINH, ID_T_MWST) " _
                                                        & " OUTPUT INSERTED.ID into @ID_NEW  " _
                                                        & " VALUES (" & pIdHab & ", " _
                                                        & .Item("ID_T_KAT_ADRESS") & ", " _
                                                        & C_SharedData.ID_User & ", " _
                                                        & C_SharedData.ID_User & ", GETDATE()," _
                                                        & IIf(IsDBNull(.Item("ID_ADR")), " NULL", .Item("ID_ADR")) & "," _
                                                        & IIf(IsDBNull(.Item("ID_VERTRAG_KOPF")), " NULL", .Item("ID_VERTRAG_KOPF")) & "," _
                                                        & IIf(IsDBNull(.Item("PREIS_EINH")), " NULL", .Item("PREIS_EINH").ToString.Replace(",", ".")) & "," _
                                                        & IIf(IsDBNull(.Item("ID_T_MWST")), " NULL", .Item("ID_T_MWST")) & ") " _
                                                        & " SELECT ID FROM @ID_NEW  " _
    ).Rows(0).Item(0)

                            ' Only a non-null contract or customer counts as new for the
                            ' certificate refresh; price or VAT alone does not.
                            If Not IsDBNull(.Item("ID_VERTRAG_KOPF")) Then
                                lNewAdded = True
                            Else
                                If Not IsDBNull(.Item("ID_ADR")) Then
                                    lNewAdded = True
                                End If
                            End If

                        ElseIf pUpdHabRechData Then
                            'update existing if have im structure
                            iIDCurUpdate = .Item("ID_HAB_RECH_DATA")

                            ' Overwrites all four fields with the resolved values, including
                            ' setting them to NULL when the source row has none.
                            C_Data.ExecuteSQL(" UPDATE HAB_RECH_DATA SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User &
                                    ", DATUM_ANDERUNG = GETDATE(), ID_ADR = " & IIf(IsDBNull(.Item("ID_ADR")), "NULL", .Item("ID_ADR")) & "," &
                                    " ID_VERTRAG_KOPF = " & IIf(IsDBNull(.Item("ID_VERTRAG_KOPF")), "NULL", .Item("ID_VERTRAG_KOPF")) & "," &
                                    " PREIS_EINH = " & IIf(IsDBNull(.Item("PREIS_EINH")), "NULL", .Item("PREIS_EINH").ToString.Replace(",", ".")) & "," &
                                    " ID_T_MWST = " & IIf(IsDBNull(.Item("ID_T_MWST")), "NULL", .Item("ID_T_MWST")) &
                                            " WHERE ID = " & iIDCurUpdate)

                            ' Flags a change when exactly one side is null or both differ, e.g.
                            ' old 4 and new 7. Two nulls are not a change.
                            If Not (IsDBNull(.Item("OID_VERTRAG_KOPF")) And IsDBNull(.Item("ID_VERTRAG_KOPF"))) Then
                                If IsDBNull(.Item("OID_VERTRAG_KOPF")) OrElse IsDBNull(.Item("ID_VERTRAG_KOPF")) OrElse Not .Item("OID_VERTRAG_KOPF") = .Item("ID_VERTRAG_KOPF") Then
                                    lNewAdded = True
                                End If
                            End If

                            If Not (IsDBNull(.Item("OID_ADR")) And IsDBNull(.Item("ID_ADR"))) Then
                                If IsDBNull(.Item("OID_ADR")) OrElse IsDBNull(.Item("ID_ADR")) OrElse Not .Item("OID_ADR") = .Item("ID_ADR") Then
                                    lNewAdded = True
                                End If
                            End If
                        End If

                    End If

                    ' Every existing or newly inserted row is grouped here, including existing
                    ' rows that were not updated.
                    If iIDCurUpdate <> 0 Then
                        'add to list
                        Dim iDocNo As Integer
                        ' Looks for an existing group with the same contract key. A null contract
                        ' gives the key "", so such rows share one group.
                        For iDocNo = 1 To UBound(sVertragUpdated, 2)
                            If sVertragUpdated(0, iDocNo) = .Item("ID_VERTRAG_KOPF").ToString Then
                                sVertragUpdated(1, iDocNo) &= ("," & iIDCurUpdate)
                                Exit For
                            End If
                        Next

                        ' After a loop without Exit For, iDocNo is UBound+1, e.g. 1 on the first
                        ' row, because the initial UBound is 0. That makes it the new column
                        ' index.
                        If iDocNo > UBound(sVertragUpdated, 2) Then
                            ' ReDim Preserve may only grow the last dimension, which is why groups
                            ' are stored as columns.
                            ReDim Preserve sVertragUpdated(1, iDocNo)
                            sVertragUpdated(0, iDocNo) = .Item("ID_VERTRAG_KOPF").ToString
                            sVertragUpdated(1, iDocNo) = iIDCurUpdate
                        End If

                    End If


                End With
            Next i
        End With

        ' Runs once per contract group. The "" group is passed as contract 0.
        For iDocNo = 1 To UBound(sVertragUpdated, 2)

            Dim sIds = "1"

            ' sIds starts as "1". Whatever it holds after the call is written into
            ' ID_VERTRAG_MENGEN for the group's rows.
            C_Rech.UpdateVertrag_Menge(CInt("0" & sVertragUpdated(0, iDocNo)), "HAB.ID = HAB_RECH_DATA.ID_HAB", sIds)

            C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA SET HAB_RECH_DATA.ID_VERTRAG_MENGEN = " & sIds _
            & " FROM HAB_RECH_DATA INNER JOIN HAB ON HAB.ID = HAB_RECH_DATA.ID_HAB WHERE HAB_RECH_DATA.ID IN (" _
            & sVertragUpdated(1, iDocNo) & ")")
        Next


        ' Refreshes the certificates of this HAB only when a customer or contract was set or
        ' changed.
        If lNewAdded Then
            Fill_HabZertifikateByID(pIdHab, "HAB")
        End If

    End Sub


    ''' <summary>
    ''' Checks a new name, without excluding any existing head.
    ''' </summary>
    Public Shared Function CheckHabName(strHab_Name As String, IdACL As String) As Boolean
        CheckHabName = CheckHabName(strHab_Name, IdACL, 0)
    End Function

    ''' <summary>
    ''' Returns False and shows message FE-HE-15 when another HAB_KOPF already has this name;
    ''' otherwise it returns True. Pass the edited head's ID as IdHabKopf so that the head's own
    ''' name is not a conflict.
    ''' </summary>
    Public Shared Function CheckHabName(strHab_Name As String, IdACL As String, IdHabKopf As Integer) As Boolean
        CheckHabName = True
        Dim lUniqOverWrite As Boolean = UniqHabNameChecking() = 1
        ' Quotes are doubled so that a name like O'Neil stays inside the SQL string literal.
        Dim sWhere As String = " NAME = '" & strHab_Name.Replace("'", "''") & "'" & If(IdHabKopf = 0, "", (" AND ID <> " & IdHabKopf))

        If lUniqOverWrite Then
            ' Appends the ACL ID after a literal 0, e.g. ID 12 gives "ID_ACL =012", which compares
            ' numerically as 12. An empty IdACL uses the current session ACL. Otherwise Val takes
            ' the leading number, e.g. "12x" gives 12.
            sWhere &= " AND ID_ACL =0" & If(IdACL = "", C_SharedData.ID_ACL, CLng(Val(IdACL)))
        End If

        ' With the ACL rule off, names must be unique across all heads; with it on, only within
        ' one ACL.
        With C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE " & sWhere)
            If .Rows.Count > 0 Then
                C_MssgBox.Meldung("FE-HE-15{" & strHab_Name & "}", ucMssgBoxTyp.Achtung)
                Return False
            End If

        End With

    End Function

    ''' <summary>
    ''' Returns 1 only when option HAB_NAME_UNQ_OVER equals "ACL", otherwise 0.
    ''' </summary>
    Public Shared Function UniqHabNameChecking() As Int32
        UniqHabNameChecking = 0
        Select Case C_Optionen.GetText("HAB_NAME_UNQ_OVER")
            Case "ACL"
                UniqHabNameChecking = 1
            Case Else
                UniqHabNameChecking = 0
        End Select
    End Function

    ''' <summary>
    ''' Runs the stored procedure cust_wfp_HAB_VERMARKTUNG_PRUF and turns its first result row
    ''' (type, message) into a code. 1 means go on, 0 means go on after an info message, and -1
    ''' means stop.
    ''' </summary>
    Public Shared Function CustHabVermarktungPrufung(ID_HabKopf As Int32, ID_Los As Int32, ID_Polter As Int32, ID_Hab As Integer, pHabTable As String) As Int32
        ' The default of 1 stands when the procedure returns nothing usable or an unknown type.
        CustHabVermarktungPrufung = 1

        Dim sp As String = "cust_wfp_HAB_VERMARKTUNG_PRUF"
        Dim lPars() As SqlParameter = {C_Data.ParBindInt32("pID_HAB_KOPF", ID_HabKopf),
                                                    C_Data.ParBindInt32("pID_HAB_LOS_KOPF", ID_Los),
                                                    C_Data.ParBindInt32("pID_POLTER", ID_Polter),
                                                    C_Data.ParBindInt32("pID_HAB", ID_Hab),
                                                    C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                                    C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                                    C_Data.ParBindNVarCh("pHabTable", 12, pHabTable)}

        ' The parameters are bound, not concatenated into the SQL.
        Dim lData As DataTable = C_Data.Table(sp, lPars)

        ' At least one row with two columns is needed, because the type and message are read by
        ' position.
        If lData.Rows.Count = 0 OrElse lData.Columns.Count < 2 Then Exit Function

        ' Ergebnisse auswerten
        Dim sResultType As String = lData.Rows(0).Item(0).ToString
        Dim sResultMessage As String
        ' A blank message is replaced by text naming the procedure, so the dialog is never empty.
        If Trim(lData.Rows(0).Item(1).ToString) = "" Then
            sResultMessage = "leer sp ( " & sp & "  )"
        Else
            sResultMessage = lData.Rows(0).Item(1).ToString
        End If

        ' Anzeige der Messagebox
        Select Case sResultType
            Case "INFO"
                CustHabVermarktungPrufung = 0
                C_MssgBox.ucMssgBox(sResultMessage, ucMssgBoxTyp.Information)
            Case "FEHLER"
                C_MssgBox.ucMssgBox(sResultMessage, ucMssgBoxTyp.Achtung)
                CustHabVermarktungPrufung = -1
            ' SICHER asks a yes/no question. Only Yes lets the caller continue.
            Case "SICHER"
                If C_MssgBox.ucMssgBox(sResultMessage, ucMssgBoxTyp.JaNein) = MsgBoxResult.Yes Then
                    CustHabVermarktungPrufung = 1
                Else
                    CustHabVermarktungPrufung = -1
                End If
            Case Else
                ' keine Anzeige
        End Select

    End Function

    ''' <summary>
    ''' Returns a report for the comma-separated head IDs in pIDs_Kopf. If the template is missing
    ''' or the file does not exist, it falls back to the standard HAB report. It returns Nothing
    ''' only when a custom report fails.
    ''' </summary>
    Public Shared Function GenerateReport(pIDs_Kopf As String, pReportTemplatePath As String) As XtraReport

        If pReportTemplatePath = "" OrElse Not IO.File.Exists(pReportTemplatePath) Then
            Return C_Reports.Get_R_HAB("", pIDs_Kopf)
        End If

        'Else Rapport aus Vorlage
        Dim lLoc = C_Loc.LoadColString(0, "205,311")

        ' Template files named CUST_HAB_..., in any case, are built through the custom add-on
        ' route; other templates go to Get_R_HAB.
        If New IO.FileInfo(pReportTemplatePath).Name.StartsWith("CUST_HAB_", StringComparison.CurrentCultureIgnoreCase) Then
            Dim lArs = Split(pIDs_Kopf, ",")

            Try

                WaitFormDialog.ShowForm(lLoc.Item("311"), lLoc.Item("205"))

                Dim iIDCust As Integer = 0
                If lArs.Length > 0 Then
                    ' Only the first ID is passed as the main ID; an empty entry gives 0. The full
                    ' list is passed as well.
                    iIDCust = CInt("0" & lArs(0))
                End If

                Dim repCust As XtraReport = C_Reports.Get_R_CustAddon(pReportTemplatePath, iIDCust, 0, pIDs_Kopf)

                ' The report is named after the template file, e.g. "CUST_HAB_Test.repx".
                repCust.DisplayName = IO.Path.GetFileName(pReportTemplatePath)

                WaitFormDialog.CloseForm()
                Return repCust

            Catch ex As Exception
                ' The wait dialog must be closed before the error message is shown. The failure is
                ' reported and not rethrown.
                WaitFormDialog.CloseForm()
                C_MssgBox.Meldung("FE-G1-14{" & vbCrLf _
                        & "Custom Report aus Vorlage, Vorlage Pfad " _
                        & "[" & pReportTemplatePath & "]" & vbCrLf & vbCrLf _
                        & ex.Message & "}", ucMssgBoxTyp.Achtung)
                Return Nothing

            End Try
        Else


            WaitFormDialog.ShowForm(lLoc.Item("311"), lLoc.Item("205"))
            ' Finally closes the wait dialog even if Get_R_HAB throws; the exception then reaches
            ' the caller.
            Try
                Return C_Reports.Get_R_HAB(pReportTemplatePath, pIDs_Kopf)
            Finally
                WaitFormDialog.CloseForm()
            End Try

        End If

    End Function

    ''' <summary>
    ''' Adds missing billing rows for categories of TYP WALDB in HAB IdHds, using the lot's and head
    ''' IdKopf's default owner and contract. Existing rows are never changed.
    ''' </summary>
    Public Shared Sub UpdHabRechDataFromKopf(IdKopf As Integer, IdHds As Integer)
        Dim lIdAdrKopf As Integer = 0
        Dim lIdVerKopf As Integer = 0

        With C_Data.Table("Select HAB_LOS_KOPF.ID_ADR_WB,HAB_LOS_KOPF.ID_VERTRAG_KOPF_WB FROM HAB INNER JOIN HAB_LOS_KOPF On HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF WHERE HAB.ID = " & IdHds)
            If .Rows.Count > 0 Then
                ' Column 0 is ID_ADR_WB. The contract is read only when an address exists, and a
                ' null contract becomes 0 through the "0" prefix.
                If Not IsDBNull(.Rows(0).Item(0)) Then
                    lIdAdrKopf = CInt(.Rows(0).Item("ID_ADR_WB"))
                    lIdVerKopf = CInt("0" & .Rows(0).Item("ID_VERTRAG_KOPF_WB"))
                End If
            End If
        End With


        Dim lIdAdrDef As Integer = 0
        Dim lIdVerDef As Integer = 0

        With C_Data.Table("Select HAB_KOPF_DEF.ID_ADR_WB,HAB_KOPF_DEF.ID_VERTRAG_KOPF_WB FROM HAB_KOPF_DEF WHERE HAB_KOPF_DEF.ID_HAB_KOPF = " & IdKopf)
            If .Rows.Count > 0 Then
                ' Same rule for the head defaults in HAB_KOPF_DEF.
                If Not IsDBNull(.Rows(0).Item(0)) Then
                    lIdAdrDef = CInt(.Rows(0).Item("ID_ADR_WB"))
                    lIdVerDef = CInt("0" & .Rows(0).Item("ID_VERTRAG_KOPF_WB"))
                End If
            End If
        End With

        With C_Data.Table("Select ID,UPD_RECH_KUNDE FROM T_KAT_ADRESS WHERE TYP = 'WALDB'")
            For i = 0 To .Rows.Count - 1
                ' Categories set to LISTE are skipped when the lot has its own address. With no
                ' lot address they are still filled from the head default.
                If Not .Rows(i).Item("UPD_RECH_KUNDE").ToString.Equals("LISTE", StringComparison.CurrentCultureIgnoreCase) OrElse lIdAdrKopf = 0 Then
                    ' The head default takes priority, e.g. head address 0 and lot address 8 gives
                    ' 8 and the lot's contract. Head address 5 gives 5 with the head's contract.
                    If lIdAdrDef <> 0 Or lIdAdrKopf <> 0 Then
                        'Insert if does not exist

                        Dim lIdVer As Integer = If(lIdAdrDef = 0, lIdVerKopf, CInt("0" & lIdVerDef))
                        ' The LEFT JOIN with ID IS NULL inserts only when no row exists yet for
                        ' this HAB and category. A contract of 0 is stored as NULL, and price and
                        ' VAT stay NULL.
                        C_Data.ExecuteSQL(" INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS, ID_USERS, ID_USERS_ANDERUNG, DATUM_ANDERUNG, ID_ADR," _
                                           & "ID_VERTRAG_KOPF, PREIS_EINH, ID_T_MWST)  " _
                                       & String.Format(" SELECT MAIN.ID_HAB, MAIN.ID_T_KAT_ADRESS , {0}, {1} ,GETDATE()  ", C_SharedData.ID_User, C_SharedData.ID_User) _
                                       & String.Format(" , {0} ID_ADR ", If(lIdAdrDef = 0, lIdAdrKopf, lIdAdrDef)) _
                                       & String.Format(" , {0} ID_VERTRAG_KOPF , NULL,NULL ", If(lIdVer = 0, "NULL", lIdVer)) _
                                       & String.Format(" FROM ( SELECT {0}  ID_HAB , {1}  ID_T_KAT_ADRESS ) MAIN ", IdHds, .Rows(i).Item("ID")) _
                                       & " LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = MAIN.ID_HAB " _
                                       & " and HAB_RECH_DATA.ID_T_KAT_ADRESS = MAIN.ID_T_KAT_ADRESS   " _
                                       & "  WHERE HAB_RECH_DATA.ID IS NULL ")
                    End If
                End If
            Next i
        End With
    End Sub

End Class
