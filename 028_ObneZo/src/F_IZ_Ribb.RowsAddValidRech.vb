' Checks rows chosen for adding, whose IDs sit in the temporary table #IZ_ADD, against the header
' record identified by UpdFieldValue before they are attached. There is one check each for
' invoices built from delivery-note lines, BM headers built from HAB entries, and offers. Each
' queries the database directly, compares the new rows' customer address, contract or delivery
' type with the header's or with one another, and shows a coded message on conflict. The BM and
' offer checks may write an agreed delivery type or address back to the database on their way to
' returning True.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports System.Text.RegularExpressions
Imports DevExpress.XtraBars.Ribbon
Imports LanviVo
Imports DorlaVex

Partial Public Class F_IZ_Ribb
    Inherits RibbonForm

#Region "RowsAdd"

    ''' <summary>
    ''' Returns False as soon as a delivery-note line, new or already linked to this invoice, names
    ''' an address other than the invoice's customer address or, without one, other than the first
    ''' address found among the new lines.
    ''' </summary>
    Private Function RowsAddValid_RechLfsWaren() As Boolean
        ' addId_ADR_KU stays -1 and hasAddId_ADR_KU stays False when the invoice header has no
        ' customer address.
        Dim addId_ADR_KU As Integer = -1, hasAddId_ADR_KU As Boolean = False, dt As DataTable
        dt = DorlaVex.C_Data.Table("SELECT ID_ADR_KU FROM RECH_KOPF WHERE ID_ADR_KU IS NOT NULL AND ID = " & UpdFieldValue)
        If dt.Rows.Count > 0 Then
            ' Prefixing "0" and converting to Integer turns a stored 42 into "042", which becomes
            ' 42.
            addId_ADR_KU = "0" & dt.Rows(0)("ID_ADR_KU")
            hasAddId_ADR_KU = True
        End If
        dt = Nothing

        ' -2 marks that no address has been taken from the new lines yet. -1 stands for a line
        ' without an address, so the two cannot collide.
        Dim Id_ADR As Integer = -2, Id_ADR_akt As Integer
        ' GROUP BY yields each distinct address of the new lines once, including at most one NULL
        ' row.
        dt = DorlaVex.C_Data.Table("SELECT LIEFERSCHEIN_WAREN.ID_ADR FROM LIEFERSCHEIN_WAREN WHERE LIEFERSCHEIN_WAREN.ID IN (SELECT ID FROM #IZ_ADD) GROUP BY LIEFERSCHEIN_WAREN.ID_ADR")
        For i As Integer = 0 To dt.Rows.Count - 1
            Id_ADR_akt = If(IsDBNull(dt.Rows(i).Item(0)), -1, CInt(dt.Rows(i).Item(0)))
            ' With a header address, every non-NULL line address must equal it. NULL lines are
            ' always accepted.
            If hasAddId_ADR_KU Then
                If Id_ADR_akt <> -1 AndAlso Id_ADR_akt <> addId_ADR_KU Then
                    C_MssgBox.Meldung("FE-LG-32", ucMssgBoxTyp.vbhinweiszu, "", "")
                    Return False
                End If
            Else
                ' Without a header address, the first non-NULL address is remembered. For example,
                ' addresses {5, NULL, 7} pass at 5, skip NULL and fail at 7.
                If Id_ADR_akt <> -1 AndAlso Id_ADR <> -2 AndAlso Id_ADR_akt <> Id_ADR Then
                    C_MssgBox.Meldung("FE-LG-32", ucMssgBoxTyp.vbhinweiszu, "", "")
                    Return False
                ElseIf Id_ADR_akt <> -1 Then
                    Id_ADR = Id_ADR_akt
                End If
            End If
        Next
        dt = Nothing
        ' Checks the lines already attached to this invoice through RECH_WAREN, using the address
        ' gathered from the new lines.
        dt = DorlaVex.C_Data.Table("SELECT LIEFERSCHEIN_WAREN.ID_ADR FROM LIEFERSCHEIN_WAREN INNER JOIN RECH_WAREN ON RECH_WAREN.ID = LIEFERSCHEIN_WAREN.ID_RECH_WAREN WHERE RECH_WAREN.ID_RECH_KOPF = " & UpdFieldValue & " GROUP BY LIEFERSCHEIN_WAREN.ID_ADR")
        For i As Integer = 0 To dt.Rows.Count - 1
            Id_ADR_akt = If(IsDBNull(dt.Rows(i).Item(0)), -1, CInt(dt.Rows(i).Item(0)))
            If hasAddId_ADR_KU Then
                If Id_ADR_akt <> -1 AndAlso Id_ADR_akt <> addId_ADR_KU Then
                    C_MssgBox.Meldung("FE-LG-32", ucMssgBoxTyp.vbhinweiszu, "", "")
                    Return False
                End If
            Else
                ' Id_ADR is not updated here. If the new lines carried no address, it is still -2
                ' and no existing line can cause a rejection.
                If Id_ADR_akt <> -1 AndAlso Id_ADR <> -2 AndAlso Id_ADR_akt <> Id_ADR Then
                    C_MssgBox.Meldung("FE-LG-32", ucMssgBoxTyp.vbhinweiszu, "", "")
                    Return False
                End If
            End If
        Next
        dt = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Returns True unless the user declines the address prompt or the added HAB entries disagree
    ''' on delivery type. Address and contract mismatches only raise a notice.
    ''' </summary>
    Private Function RowsAddValid_BM_HDS() As Boolean
        RowsAddValid_BM_HDS = False

        'Id_ADR_KU holen
        Dim addId_ADR_KU As Integer = -1, hasAddId_ADR_KU As Boolean = False, dt As DataTable
        dt = DorlaVex.C_Data.Table("SELECT ID_ADR_KU FROM BM_KOPF WHERE ID_ADR_KU IS NOT NULL AND ID = " & UpdFieldValue)
        If dt.Rows.Count > 0 Then
            addId_ADR_KU = "0" & dt.Rows(0)("ID_ADR_KU")
            hasAddId_ADR_KU = True
        End If
        dt = Nothing
        ' Without a header customer address, the largest address already stored in HAB_RECH_DATA
        ' for this BM's HAB entries is used. That data belongs to the lowest T_KAT_ADRESS ID
        ' flagged as outgoing invoice. HAVING COUNT(*) > 0 returns no row when nothing matches,
        ' which leaves -1.
        If addId_ADR_KU = -1 Then
            'Adresse_ku ist übergeordnet:	Standard	Alle "Dienstleistungen" für bestimmte:
            dt = C_Data.Table("SELECT MAX(HAB_RECH_DATA.ID_ADR) FROM BM_KOPF LEFT JOIN (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A ON 1=1 INNER JOIN BM_HAB ON BM_HAB.ID_BM_KOPF = BM_KOPF.ID INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS AND HAB_RECH_DATA.ID_HAB = BM_HAB.ID_HAB WHERE BM_KOPF.ID = " & UpdFieldValue & " HAVING COUNT(*) > 0")
            If dt.Rows.Count > 0 Then
                addId_ADR_KU = "0" & dt.Rows(0).Item(0)
            End If
            dt = Nothing
        End If

        Dim firstLoopCount As Boolean = False, secondLoopCount As Boolean = False

        ' The LEFT JOIN from A returns at least one row, with NULL when no added HAB entry has
        ' invoice data under that category.
        dt = C_Data.Table("SELECT HAB_RECH_DATA.ID_ADR FROM (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS AND HAB_RECH_DATA.ID_HAB IN ( SELECT ID FROM #IZ_ADD ) GROUP BY HAB_RECH_DATA.ID_ADR")
        For i As Integer = 0 To dt.Rows.Count - 1
            ' When still unresolved, the address is taken from the first distinct row.
            If addId_ADR_KU = -1 Then addId_ADR_KU = "0" & dt.Rows(i).Item(0)
            'Adresse_ku ist übergeordnet	Standard	Alle "Dienstleistungen" für bestimmte:	EDL im Lohn
            If hasAddId_ADR_KU And IsDBNull(dt.Rows(i).Item(0)) Then
                ' The Yes/No prompt appears only once. Because grouping produces at most one NULL
                ' row, the update below also runs at most once.
                If Not firstLoopCount Then
                    firstLoopCount = True
                    C_MssgBox.textYes = ColString("254")
                    C_MssgBox.textNo = ColString("157")
                    If C_MssgBox.Meldung("SI-RE-01", ucMssgBoxTyp.VBYesNo, "", "") = MsgBoxResult.No Then
                        Return False
                    End If
                End If
                ' Fills the missing address of the added entries with the header address. Their
                ' contract is kept only when it is the BM's own contract and carries no customer
                ' address; otherwise it is cleared.
                C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA SET ID_VERTRAG_KOPF=(CASE WHEN VERTRAG_KOPF.ID = BM_KOPF.ID_VERTRAG_KOPF AND VERTRAG_KOPF.ID_ADR_KU IS NULL THEN HAB_RECH_DATA.ID_VERTRAG_KOPF ELSE NULL END),ID_ADR = " & addId_ADR_KU & " FROM HAB_RECH_DATA LEFT JOIN BM_KOPF ON BM_KOPF.ID = " & UpdFieldValue & " LEFT JOIN VERTRAG_KOPF On VERTRAG_KOPF.ID = HAB_RECH_DATA.ID_VERTRAG_KOPF WHERE HAB_RECH_DATA.ID In (Select HAB_RECH_DATA.ID FROM BM_KOPF LEFT JOIN (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A ON 1=1 LEFT JOIN HAB_RECH_DATA On HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS And HAB_RECH_DATA.ID_HAB In ( SELECT ID FROM #IZ_ADD ) WHERE HAB_RECH_DATA.ID_ADR Is NULL And BM_KOPF.ID = " & UpdFieldValue & ")")
            ElseIf addId_ADR_KU <> IIf(IsDBNull(dt.Rows(i).Item(0)), 0, dt.Rows(i).Item(0)) Then
                ' A differing address, with NULL read as 0, shows notice SI-RE-05 once and stops
                ' the loop without failing the check.
                If Not secondLoopCount Then
                    secondLoopCount = True
                    C_MssgBox.Meldung("SI-RE-05", ucMssgBoxTyp.vbhinweis, "", "")
                End If
                Exit For
            End If
        Next
        dt = Nothing

        Dim Id_VERTRAG_KOPF As Integer

        ' Contract consistency is checked only when the header itself has a positive customer
        ' address.
        If hasAddId_ADR_KU AndAlso addId_ADR_KU > 0 Then
            Id_VERTRAG_KOPF = -1
            ' The BM's own contract counts only if it belongs to the same customer address.
            ' Otherwise the largest contract among existing entries with that address is used.
            dt = DorlaVex.C_Data.Table("Select ID_VERTRAG_KOPF FROM BM_KOPF WHERE ID_VERTRAG_KOPF Is Not NULL And ID = " & UpdFieldValue & " And ID_ADR_KU = " & addId_ADR_KU)
            If dt.Rows.Count > 0 Then
                Id_VERTRAG_KOPF = "0" & dt.Rows(0)("ID_VERTRAG_KOPF")
            End If
            dt = Nothing
            If Id_VERTRAG_KOPF = -1 Then
                dt = DorlaVex.C_Data.Table("Select MAX(HAB_RECH_DATA.ID_VERTRAG_KOPF) FROM BM_KOPF INNER JOIN BM_HAB On BM_HAB.ID_BM_KOPF = BM_KOPF.ID LEFT JOIN (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A ON 1=1 INNER JOIN HAB_RECH_DATA On HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS And HAB_RECH_DATA.ID_HAB = BM_HAB.ID_HAB WHERE BM_KOPF.ID = " & UpdFieldValue & " And HAB_RECH_DATA.ID_ADR = " & addId_ADR_KU & " HAVING COUNT(*)>0")
                If dt.Rows.Count > 0 Then
                    Id_VERTRAG_KOPF = "0" & dt.Rows(0).Item(0)
                End If
                dt = Nothing
            End If
            dt = DorlaVex.C_Data.Table("Select HAB_RECH_DATA.ID_VERTRAG_KOPF FROM BM_KOPF LEFT JOIN (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A ON 1=1 LEFT JOIN HAB_RECH_DATA On HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS And HAB_RECH_DATA.ID_HAB In ( SELECT ID FROM #IZ_ADD ) WHERE BM_KOPF.ID = " & UpdFieldValue & " And HAB_RECH_DATA.ID_ADR = " & addId_ADR_KU & " GROUP BY HAB_RECH_DATA.ID_VERTRAG_KOPF")
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Rows with a NULL contract compare equal to the current value, so only a
                ' differing non-NULL contract triggers notice SI-RE-06.
                If Id_VERTRAG_KOPF = -1 Then Id_VERTRAG_KOPF = "0" & dt.Rows(i).Item(0)
                If Id_VERTRAG_KOPF <> IIf(IsDBNull(dt.Rows(i).Item(0)), Id_VERTRAG_KOPF, dt.Rows(i).Item(0)) Then
                    C_MssgBox.Meldung("SI-RE-06", ucMssgBoxTyp.vbhinweis, "", "")
                    Exit For
                End If
            Next
            dt = Nothing
        End If

        ' A NULL delivery type in the header reads as "" and therefore becomes 0.
        Dim tmp As Integer = "0" & C_Data.Table("SELECT ID_T_LIEFERART FROM BM_KOPF WHERE ID = " & UpdFieldValue).Rows(0).Item(0).ToString, addId_T_LIEFERART As Integer = tmp, newAddId_T_LIEFERART As Boolean = False
        ' Each added HAB supplies its sales delivery type from HAB_KOPF_DEF when the
        ' uchLieferartVk input setting is 1, and from HAB_LOS_KOPF otherwise.
        dt = C_Data.Table("SELECT (CASE WHEN VK.EINGABE =1 THEN HAB_KOPF_DEF.ID_T_LIEFERART_VK ELSE HAB_LOS_KOPF.ID_T_LIEFERART_VK END) FROM BM_KOPF INNER JOIN HAB ON HAB.ID IN ( SELECT ID FROM #IZ_ADD ) LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB.ID_HAB_KOPF LEFT JOIN (SELECT EINGABE FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL AND FELD = 'uchLieferartVk') VK ON 1=1 WHERE BM_KOPF.ID = " & UpdFieldValue & " GROUP BY (CASE WHEN VK.EINGABE =1 THEN HAB_KOPF_DEF.ID_T_LIEFERART_VK ELSE HAB_LOS_KOPF.ID_T_LIEFERART_VK END)")
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Empty or zero values are ignored.
            If CDbl("0" & dt.Rows(i).Item(0).ToString) = 0 Then
            ElseIf addId_T_LIEFERART = 0 Then
                ' A header without a delivery type adopts the first non-zero value, and later
                ' values must then match it.
                addId_T_LIEFERART = CInt(dt.Rows(i).Item(0).ToString)
                newAddId_T_LIEFERART = True
            ElseIf addId_T_LIEFERART <> dt.Rows(i).Item(0) Then
                ' Exit Function returns False here, the value assigned at the top.
                C_MssgBox.Meldung("SI-RE-07", ucMssgBoxTyp.vbHinweiszu, "", "")
                Exit Function
            End If
        Next
        dt = Nothing
        ' The header is written only when it adopted a value, so an existing delivery type is
        ' never overwritten.
        If newAddId_T_LIEFERART Then
            C_Data.ExecuteSQL("UPDATE BM_KOPF SET ID_T_LIEFERART = " & IIf(addId_T_LIEFERART = 0, "NULL", addId_T_LIEFERART) & " WHERE ID = " & UpdFieldValue)
        End If

        RowsAddValid_BM_HDS = True
    End Function

    ''' <summary>
    ''' Applies the same delivery-type agreement rule as the BM check to an offer header. The
    ''' difference is that the sales or purchase delivery type of each HAB is chosen by whether the
    ''' offer's address category is flagged as outgoing invoice.
    ''' </summary>
    Private Function RowsAddValid_Angebot() As Boolean
        RowsAddValid_Angebot = False
        Dim tmp As Integer = "0" & C_Data.Table("SELECT ID_T_LIEFERART FROM ANGEBOT_KOPF WHERE ID = " & UpdFieldValue).Rows(0).Item(0).ToString, addId_T_LIEFERART As Integer = tmp, newAddId_T_LIEFERART As Boolean = False
        ' Purchase values follow the uchLieferartEk setting in the same way as sales values follow
        ' uchLieferartVk.
        Dim dt As DataTable = C_Data.Table("SELECT (CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN (CASE WHEN VK.EINGABE =1 THEN HAB_KOPF_DEF.ID_T_LIEFERART_VK ELSE HAB_LOS_KOPF.ID_T_LIEFERART_VK END) ELSE (CASE WHEN EK.EINGABE =1 THEN HAB_KOPF_DEF.ID_T_LIEFERART_EK ELSE HAB_LOS_KOPF.ID_T_LIEFERART_EK END) END) FROM ANGEBOT_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS INNER JOIN HAB ON HAB.ID IN ( SELECT ID FROM #IZ_ADD ) LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB.ID_HAB_KOPF LEFT JOIN (SELECT EINGABE FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL AND FELD = 'uchLieferartVk') VK ON 1=1 LEFT JOIN (SELECT EINGABE FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL AND FELD = 'uchLieferartEk') EK ON 1=1 WHERE ANGEBOT_KOPF.ID = " & UpdFieldValue & " GROUP BY (CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN (CASE WHEN VK.EINGABE =1 THEN HAB_KOPF_DEF.ID_T_LIEFERART_VK ELSE HAB_LOS_KOPF.ID_T_LIEFERART_VK END) ELSE (CASE WHEN EK.EINGABE =1 THEN HAB_KOPF_DEF.ID_T_LIEFERART_EK ELSE HAB_LOS_KOPF.ID_T_LIEFERART_EK END) END)")
        For i As Integer = 0 To dt.Rows.Count - 1
            If CDbl("0" & dt.Rows(i).Item(0).ToString) = 0 Then
            ElseIf addId_T_LIEFERART = 0 Then
                addId_T_LIEFERART = CInt(dt.Rows(i).Item(0).ToString)
                newAddId_T_LIEFERART = True
            ElseIf addId_T_LIEFERART <> dt.Rows(i).Item(0) Then
                ' A second differing non-zero delivery type rejects the addition, and the offer
                ' header stays unchanged.
                C_MssgBox.Meldung("SI-AN-01", ucMssgBoxTyp.vbHinweiszu, "", "")
                Exit Function
            End If
        Next
        dt = Nothing
        If newAddId_T_LIEFERART Then
            C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET ID_T_LIEFERART = " & IIf(addId_T_LIEFERART = 0, "NULL", addId_T_LIEFERART) & " WHERE ID = " & UpdFieldValue)
        End If
        RowsAddValid_Angebot = True
    End Function

#End Region


End Class
