' Checks the IDs staged in the temporary table #IZ_ADD against the record whose ID is in
' UpdFieldValue before they are added, using SQL run through DorlaVex.C_Data and messages shown
' through C_MssgBox. Each function first sets its result to False and sets True only at its end,
' so any early Exit Function reports failure to the caller. Some checks only warn and let
' validation continue. The invoice check can also write to HAB_RECH_DATA and RECH_KOPF. Every
' query reads #IZ_ADD, so that table must exist on the same connection and be filled before any of
' these functions is called.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports MidetorAI.C_AI_TableData
Imports DevExpress.XtraScheduler.Drawing
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraSpreadsheet.Forms
Imports MidetorAI.C_AI_ENUM
Imports DevExpress.AIIntegration.Images
Imports DevExpress.CodeParser
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports LanviVo

Partial Public Class F_IZ_Ribb
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Initialisierung "

#End Region

    ''' <summary>
    ''' Works in three stages on HAB rows: resolve one address, then check contracts for that
    ''' address, then resolve the delivery type. The address stage runs first because its UPDATE
    ''' gives added rows the address that the contract query filters on.
    ''' </summary>
    Private Function RowsAddValid() As Boolean
        RowsAddValid = False

        ' -1 means no address found yet; 0 means a null value was met. Appending a value to "0"
        ' turns an empty or null value into 0, while 42 becomes "042" and so 42.
        Dim lngIDAdrk As Integer = -1
        Dim blnAdrkGesetzt As Boolean = False
        Dim tbl As DataTable = DorlaVex.C_Data.Table("SELECT ID_ADR_KU FROM RECH_KOPF WHERE ID_ADR_KU IS NOT NULL AND ID = " & UpdFieldValue)
        If tbl.Rows.Count > 0 Then
            lngIDAdrk = "0" & tbl.Rows(0)("ID_ADR_KU")
            blnAdrkGesetzt = True
        End If
        tbl = Nothing

        If lngIDAdrk = -1 Then
            ' This fallback takes the highest address already used by HAB_RECH_DATA rows on this
            ' invoice. HAVING COUNT(*) > 0 makes the aggregate return no row when nothing joins,
            ' so -1 is kept, rather than one null row.
            tbl = DorlaVex.C_Data.Table("SELECT MAX(HAB_RECH_DATA.ID_ADR) " &
                    "FROM RECH_KOPF " &
                    "INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID " &
                    "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS AND HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB " &
                    "WHERE RECH_KOPF.ID = " & UpdFieldValue & " " &
                    "HAVING COUNT(*) > 0")
            If tbl.Rows.Count > 0 Then
                lngIDAdrk = "0" & tbl.Rows(0)(0)
            End If
            tbl = Nothing
        End If

        Dim blnMssgShown As Boolean
        blnMssgShown = False

        Dim blnMssgWarningShown As Boolean
        blnMssgWarningShown = False

        ' Gives one row per distinct address among the staged rows of the invoice's address
        ' category. GROUP BY folds all null addresses into a single row, so the UPDATE below runs
        ' at most once.
        tbl = DorlaVex.C_Data.Table("SELECT HAB_RECH_DATA.ID_ADR " &
                    "FROM RECH_KOPF " &
                    "LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS AND HAB_RECH_DATA.ID_HAB IN ( " &
                    "SELECT ID " &
                    "FROM #IZ_ADD " &
                    ") WHERE RECH_KOPF.ID = " & UpdFieldValue & " " &
                    "GROUP BY HAB_RECH_DATA.ID_ADR")

        For i As Integer = 0 To tbl.Rows.Count - 1
            ' With no address from the invoice or its existing rows, the first group decides it. A
            ' null group yields 0.
            If lngIDAdrk = -1 Then
                lngIDAdrk = "0" & tbl.Rows(i)(0)
            End If

            ' Example: the invoice has ID_ADR_KU 42 and the groups are {NULL, 42}. The NULL group
            ' asks once with Yes/No, and answering No returns False. The UPDATE then gives those
            ' rows address 42. It keeps their contract only if it is the invoice's contract and
            ' that contract has no ID_ADR_KU; otherwise the contract is cleared.
            If blnAdrkGesetzt And IsDBNull(tbl.Rows(i)(0)) Then
                If Not blnMssgShown Then
                    blnMssgShown = True
                    C_MssgBox.textYes = ColString.Item("254")
                    C_MssgBox.textNo = ColString.Item("157")
                    If C_MssgBox.Meldung("SI-RE-01", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.No Then
                        Exit Function
                    End If
                End If

                DorlaVex.C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA " &
                                 "SET ID_VERTRAG_KOPF=(CASE WHEN VERTRAG_KOPF.ID = RECH_KOPF.ID_VERTRAG_KOPF AND VERTRAG_KOPF.ID_ADR_KU IS NULL THEN HAB_RECH_DATA.ID_VERTRAG_KOPF ELSE NULL END),ID_ADR = " & lngIDAdrk & " " &
                                 "FROM HAB_RECH_DATA " &
                                 "LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = " & UpdFieldValue & " " &
                                 "LEFT JOIN VERTRAG_KOPF On VERTRAG_KOPF.ID = HAB_RECH_DATA.ID_VERTRAG_KOPF " &
                                 "WHERE HAB_RECH_DATA.ID In " &
                                 "(Select HAB_RECH_DATA.ID FROM RECH_KOPF " &
                                 "LEFT JOIN HAB_RECH_DATA On HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS And HAB_RECH_DATA.ID_HAB In ( " &
                                 "SELECT ID " &
                                 "FROM #IZ_ADD " &
                                 ") WHERE HAB_RECH_DATA.ID_ADR Is NULL And RECH_KOPF.ID = " & UpdFieldValue & ")")
            ElseIf lngIDAdrk <> IIf(IsDBNull(tbl.Rows(i)(0)), 0, tbl.Rows(i)(0)) Then
                ' Groups {42, 17} against 42 show SI-RE-05 once and end the loop. This is only a
                ' warning: the function goes on and can still return True.
                If blnMssgWarningShown Then
                    Exit For
                End If
                blnMssgWarningShown = True
                C_MssgBox.Meldung("SI-RE-05", ucMssgBoxTyp.OK, "", "")
                Exit For
            End If
        Next
        tbl = Nothing

        ' Contracts are checked only when the invoice itself carries an address. The preferred
        ' contract is the invoice's own, then the highest one on existing rows with that address.
        If blnAdrkGesetzt Then
            If lngIDAdrk > 0 Then
                Dim intIdVertragk As Integer = -1
                Dim tblIV As DataTable = DorlaVex.C_Data.Table("Select ID_VERTRAG_KOPF " &
                    "FROM RECH_KOPF WHERE ID_VERTRAG_KOPF Is Not NULL And ID = " & UpdFieldValue & " And ID_ADR_KU = " & lngIDAdrk)
                If tblIV.Rows.Count > 0 Then
                    intIdVertragk = "0" & tblIV.Rows(0)("ID_VERTRAG_KOPF")
                End If
                tblIV = Nothing

                If intIdVertragk = -1 Then
                    tblIV = DorlaVex.C_Data.Table("Select MAX(HAB_RECH_DATA.ID_VERTRAG_KOPF) " &
                            "FROM RECH_KOPF " &
                            "INNER JOIN RECH_HOLZ_HAB On RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID " &
                            "INNER JOIN HAB_RECH_DATA On HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS And HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB " &
                            "WHERE RECH_KOPF.ID = " & UpdFieldValue & " And HAB_RECH_DATA.ID_ADR = " & lngIDAdrk & " HAVING COUNT(*)>0")
                    If tblIV.Rows.Count > 0 Then
                        intIdVertragk = "0" & tblIV.Rows(0)(0)
                    End If
                    tblIV = Nothing
                End If

                tblIV = DorlaVex.C_Data.Table("Select HAB_RECH_DATA.ID_VERTRAG_KOPF FROM RECH_KOPF " &
                                                "LEFT JOIN HAB_RECH_DATA On HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS And HAB_RECH_DATA.ID_HAB In ( " &
                                                    "SELECT ID FROM #IZ_ADD " &
                                                ") WHERE RECH_KOPF.ID = " & UpdFieldValue & " And HAB_RECH_DATA.ID_ADR = " & lngIDAdrk & " GROUP BY HAB_RECH_DATA.ID_VERTRAG_KOPF")
                For i As Integer = 0 To tblIV.Rows.Count - 1
                    If intIdVertragk = -1 Then
                        intIdVertragk = "0" & tblIV.Rows(i)(0)
                    End If
                    ' A null contract counts as a match because IIf substitutes the current value.
                    ' Each differing non-null contract shows SI-RE-06, but this does not stop
                    ' validation.
                    If intIdVertragk <> IIf(IsDBNull(tblIV.Rows(i)(0)), intIdVertragk, tblIV.Rows(i)(0)) Then
                        C_MssgBox.Meldung("SI-RE-06", ucMssgBoxTyp.OK, "", "")
                    End If
                Next
                tblIV = Nothing
            End If
        End If

        ' Rows(0) expects the invoice row to exist. A null delivery type gives 0, which lets the
        ' staged rows supply one below.
        Dim lngIdLbart As Integer = "0" & DorlaVex.C_Data.Table("Select RECH_KOPF.ID_T_LIEFERART " &
                                                                  "FROM RECH_KOPF WHERE RECH_KOPF.ID = " & UpdFieldValue).Rows(0)("ID_T_LIEFERART").ToString
        Dim blnUpdate As Boolean = False
        ' True when the invoice's address category has IST_AUSGANGSRECHNUNG or IST_WALDBESITZER
        ' set. Only then do differing delivery types abort.
        Dim blnEinzelZeilen As Boolean = DorlaVex.C_Data.Table("SELECT RECH_KOPF.ID " &
                                                                 "FROM RECH_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS " &
                                                                 "WHERE RECH_KOPF.ID = " & UpdFieldValue & " AND (T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 OR T_KAT_ADRESS.IST_WALDBESITZER = 1)").Rows.Count = 1

        ' For each staged HAB, this picks the VK column when the category has
        ' IST_AUSGANGSRECHNUNG, else the EK column. It takes the value from HAB_KOPF_DEF when the
        ' EINST_FELD_EING_PLICHT entry for that field has EINGABE = 1, otherwise from
        ' HAB_LOS_KOPF. GROUP BY leaves the distinct results.
        tbl = DorlaVex.C_Data.Table("SELECT (CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 " &
                                "THEN (CASE WHEN VK.EINGABE =1 THEN HAB_KOPF_DEF.ID_T_LIEFERART_VK ELSE HAB_LOS_KOPF.ID_T_LIEFERART_VK END) " &
                                "ELSE (CASE WHEN EK.EINGABE =1 THEN HAB_KOPF_DEF.ID_T_LIEFERART_EK ELSE HAB_LOS_KOPF.ID_T_LIEFERART_EK END) END) " &
                                "FROM RECH_KOPF " &
                                "INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS " &
                                "INNER JOIN HAB ON HAB.ID IN ( " &
                                "SELECT ID " &
                                "FROM #IZ_ADD " &
                                ") LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF " &
                                "LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB.ID_HAB_KOPF " &
                                "LEFT JOIN (SELECT EINGABE FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL AND FELD = 'uchLieferartVk') VK ON 1=1 " &
                                "LEFT JOIN (SELECT EINGABE FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL AND FELD = 'uchLieferartEk') EK ON 1=1 " &
                                "WHERE RECH_KOPF.ID = " & UpdFieldValue & " " &
                                "GROUP BY (CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 " &
                                    "THEN (CASE WHEN VK.EINGABE =1 THEN HAB_KOPF_DEF.ID_T_LIEFERART_VK ELSE HAB_LOS_KOPF.ID_T_LIEFERART_VK END) " &
                                    "ELSE (CASE WHEN EK.EINGABE =1 THEN HAB_KOPF_DEF.ID_T_LIEFERART_EK ELSE HAB_LOS_KOPF.ID_T_LIEFERART_EK END) END)")
        ' Example: the invoice has 0 and the groups are {3, 5}. Group 3 is adopted and marked for
        ' update. Group 5 then differs, which returns False with SI-RE-07 when blnEinzelZeilen is
        ' set; otherwise it is ignored. Null and 0 groups are skipped.
        For i As Integer = 0 To tbl.Rows.Count - 1
            If "0" & tbl.Rows(i)(0).ToString <> 0 Then
                If lngIdLbart = 0 Then
                    lngIdLbart = tbl.Rows(i)(0).ToString
                    blnUpdate = True
                ElseIf blnEinzelZeilen AndAlso lngIdLbart <> tbl.Rows(i)(0) Then
                    C_MssgBox.Meldung("SI-RE-07", ucMssgBoxTyp.Warnung, "", "")
                    Exit Function
                End If
            End If
        Next
        tbl = Nothing

        ' The delivery type is written only after the loop finishes, so an SI-RE-07 exit leaves
        ' RECH_KOPF unchanged.
        If blnUpdate Then
            DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_T_LIEFERART = " & lngIdLbart & " WHERE ID = " & UpdFieldValue)
        End If

        RowsAddValid = True
    End Function

    ''' <summary>
    ''' Checks goods rows, where #IZ_ADD holds HAB_WAREN_RECH_DATA IDs. The staged rows must share
    ''' exactly one non-null address, and it must agree with any address already on the invoice or
    ''' its existing goods rows.
    ''' </summary>
    Private Function RowsAddValid_HW() As Boolean
        RowsAddValid_HW = False
        Dim lngIdAdrRech As Integer = 0, lngIdAdrHw As Integer = 0, lngIdAdrR As Integer = 0
        ' An aggregate without GROUP BY always returns one row, so Rows(0) is present. Nulls
        ' become 0 through the "0" prefix.
        Dim tbl As DataTable = DorlaVex.C_Data.Table("SELECT MAX(RECH_KOPF.ID_ADR_KU) ID_ADR_RECH,MAX(HAB_WAREN_RECH_DATA.ID_ADR) ID_ADR_HW " &
                    "FROM RECH_KOPF " &
                    "LEFT JOIN RECH_WAREN ON RECH_WAREN.ID_RECH_KOPF = RECH_KOPF.ID " &
                    "LEFT JOIN HAB_WAREN_RECH_DATA ON HAB_WAREN_RECH_DATA.ID_RECH_WAREN = RECH_WAREN.ID " &
                    "WHERE RECH_KOPF.ID = " & UpdFieldValue)
        lngIdAdrRech = "0" & tbl.Rows(0)("ID_ADR_RECH").ToString
        lngIdAdrHw = "0" & tbl.Rows(0)("ID_ADR_HW").ToString
        tbl = Nothing
        tbl = DorlaVex.C_Data.Table("SELECT A.ID_ADR FROM HAB_WAREN_RECH_DATA A INNER JOIN #IZ_ADD ON #IZ_ADD.ID = A.ID GROUP BY A.ID_ADR")
        ' No rows, several addresses, or a single null address all fail with FE-RE-26.
        If tbl.Rows.Count = 1 AndAlso Not IsDBNull(tbl.Rows(0)(0)) Then
            lngIdAdrR = tbl.Rows(0)(0)
        Else
            C_MssgBox.Meldung("FE-RE-26", ucMssgBoxTyp.Warnung, "", "")
            Exit Function
        End If
        tbl = Nothing
        ' A value of 0 means nothing is set yet and is not compared. Example: invoice 42, existing
        ' goods 0, staged 42 returns True; staged 17 shows FE-RE-26 and returns False.
        If lngIdAdrHw <> 0 AndAlso lngIdAdrHw <> lngIdAdrR Then
            C_MssgBox.Meldung("FE-RE-26", ucMssgBoxTyp.Warnung, "", "")
        ElseIf lngIdAdrRech <> 0 AndAlso lngIdAdrRech <> lngIdAdrR Then
            C_MssgBox.Meldung("FE-RE-26", ucMssgBoxTyp.Warnung, "", "")
        Else
            RowsAddValid_HW = True
        End If
    End Function

    ''' <summary>
    ''' Here UpdFieldValue is compared with HAB_RECH_DATA.ID_T_KAT_ADRESS, not with a RECH_KOPF ID.
    ''' </summary>
    Private Function RowsAddValid_Abrechnung() As Boolean
        RowsAddValid_Abrechnung = False
        ' The LEFT JOIN gives a null ID_ADR both for a staged ID with no HAB_RECH_DATA row in that
        ' category and for a row without an address. One such ID is enough to fail, and an empty
        ' #IZ_ADD passes.
        Dim tblChk As DataTable = DorlaVex.C_Data.Table("SELECT TOP 1 HAB_RECH_DATA.ID_ADR " &
                                             "FROM #IZ_ADD " &
                                             "LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = " & UpdFieldValue & " AND HAB_RECH_DATA.ID_HAB = #IZ_ADD.ID " &
                                             "WHERE HAB_RECH_DATA.ID_ADR IS NULL")
        If tblChk.Rows.Count > 0 Then
            C_MssgBox.Meldung("FE-G1-52", ucMssgBoxTyp.Warnung, "", "")
        Else
            RowsAddValid_Abrechnung = True
        End If
    End Function

End Class
