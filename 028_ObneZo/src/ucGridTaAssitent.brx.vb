Imports LanviVo
Imports DorlaVex

' The row builders of the assistant and the prefill procedure's parameter check, written for the build from
' their callers (FillFromBereitstellung, FillFromVertrag, CustomPrefillDatasource): no piece holds them.
Partial Public Class ucGridTaAssitent
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The customer's prefill procedure; older databases have it without the newer parameters, which are
    ''' then not sent.
    ''' </summary>
    Private NotInheritable Class SP_Optionen
        Private Const ProcName As String = "dbo.cust_midetor_BRIRIVO_TRANSPORTAUFTRAG_PLANUNG_ASSISTENT_PREFILL"

        ''' <summary>True when the procedure has a parameter of this name (with or without "@").</summary>
        Friend Shared Function IsValid(pParameterName As String) As Boolean
            Dim dt As DataTable = C_Data.Table("SELECT COUNT(*) FROM sys.parameters p WHERE p.object_id = OBJECT_ID(@PROC) AND p.name = @NAME",
                                               {C_Data.ParBindNVarCh("PROC", 256, ProcName),
                                                C_Data.ParBindNVarCh("NAME", 256, "@" & pParameterName.TrimStart("@"c))})
            Return dt.Rows.Count > 0 AndAlso CInt(dt.Rows(0)(0)) > 0
        End Function
    End Class

    ''' <summary>The first delivery confirmation of the list that no row of the grid holds yet, else DBNull.</summary>
    Private Function NextFreeAnlieferung(pIds As List(Of Integer)) As Object
        For Each id As Integer In pIds
            If Not dtTA.AsEnumerable().Any(Function(r) r("ID_ANLIEFERBESTAETIGUNG").ToString = id.ToString) Then Return id
        Next
        Return DBNull.Value
    End Function

    ''' <summary>A value of 0 or less is stored as DBNull.</summary>
    Private Shared Function IdOrNull(pId As Integer) As Object
        Return If(pId > 0, CObj(pId), DBNull.Value)
    End Function

    ''' <summary>
    ''' A new transport row for a contract quantity: at most one load (pTranspMenge) of the quantity still to
    ''' split (pMenge), with the contract's addresses, certificates and the wood selected by its quick filter.
    ''' </summary>
    Private Function CreateAnlieferungRow(pIdVertrag As Integer, pToData As BririvoAssistentData, pIdVertragMengen As Integer,
                                          pMenge As Decimal, pTranspMenge As Decimal, drV As DataRow,
                                          pIsLogKoo As Boolean, pIsAnlieferung As Boolean,
                                          pIdZert1 As String, pIdZert2 As String, pProzent As Decimal,
                                          pIdHolzArt As Integer, pIdGkl As Integer, pIdHolzSorte As Integer,
                                          pAnliefer As List(Of Integer)) As DataRow
        Dim tadr As DataRow = dtTA.NewRow
        tadr.Item("GUID") = Guid.NewGuid.ToString
        tadr.Item("TA_NUMMER") = "~"
        tadr.Item("TYP") = pToData.TableSource
        If TypSource = "IST_KUNDE" Then
            tadr.Item("ID_VERTRAG_KOPF_KUNDE") = pIdVertrag
            tadr.Item("VERTRAG_NR_KUNDE") = drV.Item("NUMMER")
        Else
            tadr.Item("ID_VERTRAG_KOPF") = pIdVertrag
            tadr.Item("VERTRAG_NR") = drV.Item("NUMMER")
        End If
        tadr.Item("ID_VERTRAG_MENGEN") = pIdVertragMengen
        tadr.Item("MENGE") = Math.Min(pMenge, pTranspMenge)
        tadr.Item("ID_T_ME") = drV.Item("ID_T_ME")
        tadr.Item("ID_T_TRANSPORTMITTEL") = drV.Item("ID_T_TRANSPORTMITTEL")
        tadr.Item("ID_T_HOLZART") = IdOrNull(pIdHolzArt)
        tadr.Item("ID_T_GKL") = IdOrNull(pIdGkl)
        ' A wood sort chosen in the plan wins over the contract's quick filter.
        tadr.Item("ID_T_HOLZSORTE") = IdOrNull(If(pToData.Holzsote_ID > 0, pToData.Holzsote_ID, pIdHolzSorte))
        tadr.Item("DATUM_VON") = GetDatumVon(drV.Item("DATUM_LIEFER_VON"))
        tadr.Item("DATUM_BIS") = GetDatumBis(drV.Item("DATUM_LIEFER_BIS"))
        tadr.Item("ID_ADR_TRANSPORTER") = If(pToData.AdrTranporter_ID > 0, CObj(pToData.AdrTranporter_ID), drV.Item("ID_ADR_TRANSPORTER"))
        tadr.Item("ID_ADR_LIEFERANT") = drV.Item("ID_ADR_LIEFERANT")
        tadr.Item("ID_ADR_LIEFERUNG") = drV.Item("ID_ADR_LIEFERUNG")
        tadr.Item("ID_ADR_EINKAUFER") = drV.Item("ID_ADR_EINKAUFER")
        ' If the supplier is itself a logistics coordinator, the supplier fills that role.
        tadr.Item("ID_ADR_LOGISTIKKOORDINATOR") = If(pIsLogKoo, drV.Item("ID_ADR_LIEFERANT"), drV.Item("ID_ADR_LOGISTIKKOORDINATOR"))
        tadr.Item("IST_LOGISTIKKOORDINATOR") = pIsLogKoo
        tadr.Item("IST_ANLIEFERUNG") = pIsAnlieferung
        tadr.Item("ID_ANLIEFERBESTAETIGUNG") = If(pIsAnlieferung, NextFreeAnlieferung(pAnliefer), DBNull.Value)
        tadr.Item("ID_T_ZERT_ART1") = If(pIdZert1 = "", DBNull.Value, CObj(pIdZert1))
        tadr.Item("ID_T_ZERT_ART2") = If(pIdZert2 = "", DBNull.Value, CObj(pIdZert2))
        tadr.Item("PROZENT") = If(pProzent = 0, DBNull.Value, CObj(pProzent))
        tadr.Item("ID_ACL_ORG") = drV.Item("ID_ACL_ORG")
        tadr.Item("LATITUDE") = drV.Item("LATITUDE")
        tadr.Item("LONGITUDE") = drV.Item("LONGITUDE")
        tadr.Item("SRID") = drV.Item("SRID")
        Return tadr
    End Function

    Partial Private Class BmRowContext
        ''' <summary>
        ''' A new transport row for the readiness notice (dr): at most one load of what is left to split, with
        ''' the notice's values for every column the grid shares with it.
        ''' </summary>
        Friend Function NewTaRow() As DataRow
            Dim tadr As DataRow = Owner.dtTA.NewRow
            For Each col As DataColumn In Owner.dtTA.Columns
                If dr.Table.Columns.Contains(col.ColumnName) Then tadr.Item(col.ColumnName) = dr.Item(col.ColumnName)
            Next
            tadr.Item("GUID") = Guid.NewGuid.ToString
            tadr.Item("TA_NUMMER") = "~"
            tadr.Item("TYP") = toData.TableSource
            tadr.Item("ID_BEREITSMELDUNG") = ID_BundelMeldung
            If dr.Table.Columns.Contains("BER_NR") Then tadr.Item("BEREITSMELDUNG_NR") = dr.Item("BER_NR")
            tadr.Item("MENGE") = Math.Min(MaxMenge, MengeTrans)
            If Val(ID_Transportmittel) > 0 Then tadr.Item("ID_T_TRANSPORTMITTEL") = CInt(Val(ID_Transportmittel))
            If toData.AdrTranporter_ID > 0 Then tadr.Item("ID_ADR_TRANSPORTER") = toData.AdrTranporter_ID
            If toData.Holzsote_ID > 0 Then tadr.Item("ID_T_HOLZSORTE") = toData.Holzsote_ID
            If dr.Table.Columns.Contains("DATUM_VON") Then tadr.Item("DATUM_VON") = Owner.GetDatumVon(dr.Item("DATUM_VON"))
            If dr.Table.Columns.Contains("DATUM_BIS") Then tadr.Item("DATUM_BIS") = Owner.GetDatumBis(dr.Item("DATUM_BIS"))
            ' Without its own delivery address, the customer's address is used.
            If IsDBNull(tadr.Item("ID_ADR_LIEFERUNG")) Then tadr.Item("ID_ADR_LIEFERUNG") = tadr.Item("ID_ADR_KUNDE")
            If bolIsLogKoo Then tadr.Item("ID_ADR_LOGISTIKKOORDINATOR") = tadr.Item("ID_ADR_LIEFERANT")
            tadr.Item("IST_LOGISTIKKOORDINATOR") = bolIsLogKoo
            tadr.Item("IST_ANLIEFERUNG") = bolIsAn
            tadr.Item("ID_ANLIEFERBESTAETIGUNG") = If(bolIsAn, Owner.NextFreeAnlieferung(ListIDTAO), DBNull.Value)
            Return tadr
        End Function
    End Class

End Class
