' Written for the build: the table-row members of the report helper classes that 020_ObneZoReports' C_GenReports
' calls (C_R_Rech.getLanguage/GenTabrowHolz/GenTabrowWaren, C_R_Angebot, C_R_Auftrag, C_R_Vertrag) were in no part.
' Each builds the caption row and one row per position of the document from the database; the configured columns
' of the list generator (023's C_Gen, not built) are not read, the fixed columns stand in their place.
Imports DevExpress.XtraReports.UI
Imports DorlaVex

Friend Module C_R_Tabrows
    ''' <summary>Caption row, then one row per record of the query (@ID = the document's id); returns the count of
    ''' fixed (right-aligned) columns through pFixCols.</summary>
    Friend Function Rows(pSQL As String, pID As Integer, pCaptions As String(), pFormats As String(), ByRef pFixCols As Integer) As XRTableRow()
        Dim pRows As New List(Of XRTableRow)
        Dim pHeader As New XRTableRow()
        For Each c As String In pCaptions
            pHeader.Cells.Add(New XRTableCell() With {.Text = c, .WidthF = 1})
        Next
        pRows.Add(pHeader)
        Dim dt As DataTable = C_Data.Table(pSQL, {C_Data.ParBindInt32("ID", pID)})
        For Each r As DataRow In dt.Rows
            Dim pRow As New XRTableRow()
            For j As Integer = 0 To pCaptions.Length - 1
                Dim pCell As New XRTableCell() With {.WidthF = 1}
                pCell.Text = If(pFormats(j) = "", r.Item(j).ToString, CalbeTra.c_format.to_string(r.Item(j), pFormats(j)))
                If pFormats(j) <> "" Then pCell.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
                pRow.Cells.Add(pCell)
            Next
            pRows.Add(pRow)
        Next
        pFixCols = pFormats.Where(Function(f) f <> "").Count
        Return pRows.ToArray()
    End Function

    ''' <summary>The LANGUAGE of the document's header row, "" when there is none.</summary>
    Friend Function Language(pTable As String, pID As Integer) As String
        Dim dt As DataTable = C_Data.Table("SELECT LANGUAGE FROM " & pTable & " WHERE ID = @ID", {C_Data.ParBindInt32("ID", pID)})
        If dt.Rows.Count > 0 Then Return dt.Rows(0).Item("LANGUAGE").ToString
        Return ""
    End Function
End Module

Partial Public Class C_R_Rech
    Public Function getLanguage(pIdRechKopf As Integer) As String
        Return C_R_Tabrows.Language("RECH_KOPF", pIdRechKopf)
    End Function

    Public Function GenTabrowHolz(pIdRechKopf As Integer, pIstLieferschein As Boolean, ByRef pFixColsByRef As Integer, pLanguage As String) As XRTableRow()
        Return C_R_Tabrows.Rows("SELECT RECH_HOLZ.MENGE, T_ME.KURZ, RECH_HOLZ.PREIS, RECH_HOLZ.MWST FROM RECH_HOLZ LEFT JOIN T_ME ON T_ME.ID = RECH_HOLZ.ID_T_ME " &
                                "WHERE RECH_HOLZ.ID_RECH_KOPF = @ID AND RECH_HOLZ.SUBTOTAL = 0 ORDER BY RECH_HOLZ.ID", pIdRechKopf,
                                {"Menge", "ME", "Preis", "MwSt"}, {"#,##0.000", "", "#,##0.00", "#,##0"}, pFixColsByRef)
    End Function

    Public Function GenTabrowWaren(pIdRechKopf As Integer, pIstLieferschein As Boolean, ByRef pFixColsByRef As Integer, pLanguage As String) As XRTableRow()
        Return C_R_Tabrows.Rows("SELECT MENGE, PREIS_EINH, MWST FROM RECH_WAREN WHERE ID_RECH_KOPF = @ID ORDER BY ID", pIdRechKopf,
                                {"Menge", "Preis", "MwSt"}, {"#,##0.000", "#,##0.00", "#,##0"}, pFixColsByRef)
    End Function
End Class

Public Class C_R_Angebot
    Public Function GenTabrowHolz(ID_ANGEBOT_Kopf As Integer, bolLieferschein As Boolean) As XRTableRow()
        Return C_R_Tabrows.Rows("SELECT MENGE, PREIS FROM ANGEBOT_HOLZ WHERE ID_ANGEBOT_KOPF = @ID ORDER BY ID", ID_ANGEBOT_Kopf,
                                {"Menge", "Preis"}, {"#,##0.000", "#,##0.00"}, 0)
    End Function

    Public Function GenTabrowWaren(ID_ANGEBOT_Kopf As Integer) As XRTableRow()
        Return C_R_Tabrows.Rows("SELECT MENGE, PREIS_EINH FROM ANGEBOT_WAREN WHERE ID_ANGEBOT_KOPF = @ID ORDER BY ID", ID_ANGEBOT_Kopf,
                                {"Menge", "Preis"}, {"#,##0.000", "#,##0.00"}, 0)
    End Function
End Class

Public Class C_R_Auftrag
    ''' <summary>The goods rows of the order's goods list of type pTyp.</summary>
    Public Function GenTabrowWaren(ID_KOPF As Integer, pTyp As String, ByRef FixCols As Integer) As XRTableRow()
        Dim dt As DataTable = C_Data.Table("SELECT ID FROM AUFTRAG_KOPF_WAREN WHERE ID_AUFTRAG_KOPF = @ID AND TYP = @TYP",
                                           {C_Data.ParBindInt32("ID", ID_KOPF), C_Data.ParBindNVarCh("TYP", 50, pTyp)})
        Dim ID_KOPF_WAREN As Integer = If(dt.Rows.Count > 0, CInt(dt.Rows(0)("ID")), 0)
        Return C_R_Tabrows.Rows("SELECT AUFTRAG_WAREN.MENGE FROM AUFTRAG_KOPF_WAREN INNER JOIN AUFTRAG_WAREN ON AUFTRAG_WAREN.ID_AUFTRAG_KOPF = AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF " &
                                "AND AUFTRAG_WAREN.TYP = AUFTRAG_KOPF_WAREN.TYP WHERE AUFTRAG_KOPF_WAREN.ID = @ID ORDER BY AUFTRAG_WAREN.ID", ID_KOPF_WAREN,
                                {"Menge"}, {"#,##0.000"}, FixCols)
    End Function
End Class

Public Class C_R_Vertrag
    Public Function getLanguage(pIdVertragKopf As Integer) As String
        Return C_R_Tabrows.Language("VERTRAG_KOPF", pIdVertragKopf)
    End Function

    ''' <summary>The quantity and price selections of the contracts, one line per selection part.</summary>
    Public Function GenTableSelectionTexts(Vertrag_IDs As String, pLanguage As String) As DataTable
        Dim pTable As New DataTable
        pTable.Columns.Add("ID", GetType(Int32))
        pTable.Columns.Add("TYP", GetType(String))
        pTable.Columns.Add("SELEKTION_NG", GetType(String))
        pTable.Columns.Add("SELEKTION_TEXT", GetType(String))
        For Each strId As String In Split(Vertrag_IDs, ",")
            For Each strTyp As String In {"VERTRAG_MENGEN", "VERTRAG_PREIS"}
                Dim dt As DataTable = C_Data.Table("SELECT ID, SELEKTION_NG FROM " & strTyp & " WHERE ID_VERTRAG = @ID", {C_Data.ParBindInt32("ID", CInt("0" & strId.Trim))})
                For Each r As DataRow In dt.Rows
                    If r.Item("SELEKTION_NG").ToString <> "" Then
                        pTable.Rows.Add(CInt(r.Item("ID")), strTyp, r.Item("SELEKTION_NG").ToString, Replace(r.Item("SELEKTION_NG").ToString, ";", Environment.NewLine) & Environment.NewLine)
                    End If
                Next
            Next
        Next
        Return pTable
    End Function
End Class
