' Builds the order-list columns for invoicing data, four per permitted invoicing address category:
' address short name, unit price, contract number and unit. Each category gets an
' AUFTRAG_RECH_DATA alias joined per document type, and every column's own join hangs off that
' alias. The list lives in shared AlAuftrag together with the type it was built for, so repeated
' calls with the same type return early. When billing data is not allowed, the columns still exist
' but select NULL, so their IDs stay the same.
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc
Imports JaldeRio.C_GenCom
Imports JalreVik.C_GenOld_Table
Imports MidetorLocCore
Imports LanreTo

Namespace WfpNGgen
Partial Public Class C_GenOld

#Region " Spalten "



    Protected Shared Sub LoadAlAuftrag(ByVal _typIZ As String)
        ' The list is reused only when the document type matches and it already has entries; a
        ' changed type clears it, and an empty list is rebuilt.
        If LoadAlAuftragTypIZ = _typIZ Then
            If AlAuftrag.Count Then Exit Sub
        Else
            AlAuftrag.Clear()
        End If

        ' The type is recorded so the next call with the same type can reuse the list.
        _LoadAlAuftragTypIZ = _typIZ

        ' Each column caption is the category's LANG, a dash and one of these texts, looked up by
        ' its ID as a string key.
        Dim Text As Collection = LoadColString(0, "728,724,723,729,726", "")

        ' Row order by LDNR sets i, which feeds both index-based IDs below.
        Dim DtAdrKat As DataTable = Table(
            "SELECT ID,ISNULL(LANG,KURZ) AS LANG,TYP, " &
            "ISNULL(IST_AUSGANGSRECHNUNG,0) IST_AUSGANGSRECHNUNG " &
            " FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 " &
            "AND ISNULL(IST_RECHNUNG,0)=1 " &
            "ORDER BY LDNR"
            )
        For i As Integer = 0 To DtAdrKat.Rows.Count - 1
            ' Only categories flagged IST_AUSGANGSRECHNUNG ask AllowAusgangRechData. A refusal
            ' turns the expressions below into NULL, but the columns and their joins are still
            ' added.
            Dim AllowRechData As Boolean = True
            'eigene Rechnungsdaten
            If DtAdrKat.Rows(i).Item("IST_AUSGANGSRECHNUNG") = True Then AllowRechData = AllowAusgangRechData()

            ' Every alias is built from TYP, so each category needs a distinct TYP.
            Dim _ard As String = "ARD_" & DtAdrKat.Rows(i).Item("TYP")

            ' This alias names the ADR join, the _VERTRAG alias the VERTRAG_KOPF join and the _ME
            ' alias the T_ME join. All three are keyed through the _ard row, so TYP "K" yields
            ' ARD_K, ARD_K_ADR, ARD_K_VERTRAG and ARD_K_ME.
            Dim AllAlVertrtag As String = "ARD_" & DtAdrKat.Rows(i).Item("TYP") & "_ADR"

            Dim AllAlRechNr As String = "ARD_" & DtAdrKat.Rows(i).Item("TYP") & "_VERTRAG"

            Dim AllAlME As String = "ARD_" & DtAdrKat.Rows(i).Item("TYP") & "_ME"

            Dim _fromTxt As String = ""

            ' Any other document type leaves _fromTxt empty, so no AUFTRAG_RECH_DATA join is
            ' added.
            Select Case _typIZ
                Case "HAB", "BM"
                    ' HAB and BM rows reach the order head through HAB.ID_AUFTRAG_KOPF. The
                    ' category ID is written into the join as a literal, so each category filters
                    ' its own AUFTRAG_RECH_DATA row.
                    _fromTxt = String.Format(" LEFT JOIN AUFTRAG_RECH_DATA {0} ON {0}.ID_T_KAT_ADRESS = {1} AND {0}.ID_AUFTRAG_KOPF = HAB.ID_AUFTRAG_KOPF",
                                             _ard,
                                             DtAdrKat.Rows(i).Item("ID"))
                Case "AUFTRAG"
                    ' Order rows link directly through AUFTRAG_KOPF.ID.
                    _fromTxt = String.Format(" LEFT JOIN AUFTRAG_RECH_DATA {0} ON {0}.ID_T_KAT_ADRESS = {1} AND {0}.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID",
                                            _ard,
                                            DtAdrKat.Rows(i).Item("ID"))
            End Select


            ' Column ID is 300000 + category ID * 1000 + field offset 0–3, e.g. category 5, unit
            ' price gives 305001. OrigColId2 uses the row index i instead, so it shifts when
            ' categories are reordered or filtered.
            AlAuftrag.Add(New GeneratorColumn(alAuftrag_ColumnID + (DtAdrKat.Rows(i).Item("ID") * alAdrKat_FieldCount) + 0,
                              If(AllowRechData,
                                 AllAlVertrtag & ".KURZBEZEICHNUNG",
                                 "NULL"),
                              "",
                              String.Format(" LEFT JOIN ADR {0} ON {0}.ID = " & _ard & ".ID_ADR", AllAlVertrtag),
                              DtAdrKat.Rows(i).Item("LANG") & "-" & Text("728"), _fromTxt) _
            With {.OriginalColumnId = 3000 + i * 100 + 0, .OrigColId2 = alAuftrag_ColumnID + i * alAdrKat_FieldCount + 0})

            ' Unit price is read straight from the _ard row, so it needs no join of its own and is
            ' formatted as "0.00". Its OriginalColumnId for i = 2 is 3000 + 200 + 1 = 3201.
            AlAuftrag.Add(New GeneratorColumn(alAuftrag_ColumnID + (DtAdrKat.Rows(i).Item("ID") * alAdrKat_FieldCount) + 1,
                              If(AllowRechData,
                                 _ard & ".PREIS_EINH",
                                 "NULL"),
                              "0.00",
                              "",
                              DtAdrKat.Rows(i).Item("LANG") & "-" & Text("724"), _fromTxt) _
            With {.OriginalColumnId = 3000 + i * 100 + 1, .OrigColId2 = alAuftrag_ColumnID + i * alAdrKat_FieldCount + 1})

            ' Contract number comes from VERTRAG_KOPF through ID_VERTRAG_KOPF of the category's
            ' billing row.
            AlAuftrag.Add(New GeneratorColumn(alAuftrag_ColumnID + (DtAdrKat.Rows(i).Item("ID") * alAdrKat_FieldCount) + 2,
                              If(AllowRechData, AllAlRechNr & ".NUMMER", "NULL"),
                              "",
                              String.Format(" LEFT JOIN VERTRAG_KOPF {0} ON {0}.ID = " & _ard & ".ID_VERTRAG_KOPF", AllAlRechNr),
                              DtAdrKat.Rows(i).Item("LANG") & "-" & Text("729"), _fromTxt) _
            With {.OriginalColumnId = 3000 + i * 100 + 2, .OrigColId2 = alAuftrag_ColumnID + i * alAdrKat_FieldCount + 2})

            ' Unit short name comes from T_ME through ID_T_ME of the category's billing row.
            AlAuftrag.Add(New GeneratorColumn(alAuftrag_ColumnID + (DtAdrKat.Rows(i).Item("ID") * alAdrKat_FieldCount) + 3,
                              If(AllowRechData, AllAlME & ".KURZ", "NULL"),
                              "",
                              String.Format(" LEFT JOIN T_ME {0} ON {0}.ID = " & _ard & ".ID_T_ME", AllAlME), DtAdrKat.Rows(i).Item("LANG") & "-" & Text("723"), _fromTxt) _
            With {.OriginalColumnId = 3000 + i * 100 + 3, .OrigColId2 = alAuftrag_ColumnID + i * alAdrKat_FieldCount + 3})

        Next
        DtAdrKat = Nothing

    End Sub

#End Region

End Class
End Namespace
