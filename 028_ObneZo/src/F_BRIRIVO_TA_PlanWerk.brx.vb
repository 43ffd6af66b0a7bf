Imports Microsoft.Data.SqlClient
Imports DorlaVex

' Saving the mill capacities and the schedule (Harmonogramm) of the week, written for the build from SaveBM
' and the grids' loading queries (RefreshGrid_Mill, RefreshGrid_Harmonogram*, CopyData_Harm): no piece holds it.
Partial Public Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>A parameter whose empty value (Nothing, DBNull, "") is sent as NULL.</summary>
    Private Shared Function ParOrNull(pName As String, pValue As Object) As SqlParameter
        Return New SqlParameter(pName, If(pValue Is Nothing OrElse IsDBNull(pValue) OrElse pValue.ToString = "", DBNull.Value, pValue))
    End Function

    ''' <summary>
    ''' Writes the MILL grid to SW_MILL_CAPACITY for the ISO week of the plan's end date: a row that has a
    ''' record is updated, a row without one is inserted once it holds a value.
    ''' </summary>
    Private Sub SaveGrid_Mill()
        If dsSource.Tables("MILL") Is Nothing Then Exit Sub
        gvMill.CloseEditor()
        Dim dtBis As Date = GetDatumLieferBis()
        For Each r As DataRow In dsSource.Tables("MILL").Rows
            If r.RowState = DataRowState.Unchanged OrElse r.RowState = DataRowState.Deleted Then Continue For
            Dim par As SqlParameter() = {ParOrNull("ZIEL", r("ZIEL_VORGABE")), ParOrNull("WAGG", r("WAGGONS")), ParOrNull("MENGE", r("MENGE")),
                                         ParOrNull("NAT", r("ID_T_NATIONEN")), ParOrNull("HS", r("ID_T_HOLZSORTE")), ParOrNull("HAG", r("ID_TSM_HAG_FORD")),
                                         New SqlParameter("BIS", dtBis), New SqlParameter("JAHR", dtBis.Year), ParOrNull("ID", r("ID"))}
            If Not IsDBNull(r("ID")) Then
                C_Data.ExecuteSQL("UPDATE SW_MILL_CAPACITY SET ZIEL_VORGABE = @ZIEL, WAGGONS = @WAGG, MENGE = @MENGE WHERE ID = @ID", par)
            ElseIf Not (IsDBNull(r("ZIEL_VORGABE")) AndAlso IsDBNull(r("WAGGONS")) AndAlso IsDBNull(r("MENGE"))) Then
                C_Data.ExecuteSQL("INSERT INTO SW_MILL_CAPACITY (ID_T_NATIONEN, ID_T_HOLZSORTE, ID_TSM_HAG_FORD, KW, JAHR, ZIEL_VORGABE, WAGGONS, MENGE) " &
                                  "VALUES (@NAT, @HS, @HAG, DATEPART(ISO_WEEK, @BIS), @JAHR, @ZIEL, @WAGG, @MENGE)", par)
            End If
        Next
        dsSource.Tables("MILL").AcceptChanges()
    End Sub

    ''' <summary>
    ''' Writes the schedule of the week for the chosen wood sort: the header (operating hours, time slot) and
    ''' one entry per slot cell, the loads per transporter (HARM) and the shares without a transporter
    ''' (HARM_PERCENT). An entry that exists is updated, so its STANDART mark stays; a new one is inserted.
    ''' </summary>
    Private Sub SaveGrid_Harm()
        Dim idHs As Integer = CInt("0" & uchHS.ValueID)
        Dim slot As Integer = CInt("0" & ucnTimeslot.Value)
        Dim dtBis As Date = GetDatumLieferBis()
        ' A command keeps its parameters, so each statement gets new ones.
        Dim kopf As Func(Of SqlParameter()) = Function() {
            New SqlParameter("HS", idHs), New SqlParameter("BIS", dtBis), New SqlParameter("JAHR", dtBis.Year),
            ParOrNull("VON_H", ucnBetriebTimeVon.Value), ParOrNull("BIS_H", ucnBetriebTimeBis.Value), ParOrNull("SLOT", ucnTimeslot.Value),
            New SqlParameter("U", LanviVo.C_SharedData.ID_User)}
        Const kopfWhere As String = " WHERE ID_T_HOLZSORTE = @HS AND KW = DATEPART(ISO_WEEK, @BIS) AND JAHR = @JAHR"
        C_Data.ExecuteSQL(
            "UPDATE SW_HARMONIEGRAMM_KOPF SET BETRIEBSZEIT_VON = @VON_H, BETRIEBSZEIT_BIS = @BIS_H, ZEITFENSTER = @SLOT, DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = @U" & kopfWhere & "; " &
            "IF @@ROWCOUNT = 0 INSERT INTO SW_HARMONIEGRAMM_KOPF (ID_T_HOLZSORTE, KW, JAHR, BETRIEBSZEIT_VON, BETRIEBSZEIT_BIS, ZEITFENSTER, DATUM, DATUM_ANDERUNG, ID_USERS, ID_USERS_ANDERUNG) " &
            "VALUES (@HS, DATEPART(ISO_WEEK, @BIS), @JAHR, @VON_H, @BIS_H, @SLOT, GETDATE(), GETDATE(), @U, @U)", kopf())
        Dim idKopf As Integer = CInt(C_Data.Table("SELECT TOP 1 ID FROM SW_HARMONIEGRAMM_KOPF" & kopfWhere & " ORDER BY ID", kopf()).Rows(0)("ID"))

        ' HARM holds loads (FUHREN) per transporter, HARM_PERCENT the shares (PROZENT) without one.
        For Each tbl As String In {"HARM", "HARM_PERCENT"}
            Dim dt As DataTable = dsSource.Tables(tbl)
            If dt Is Nothing Then Continue For
            Dim valueCol As String = If(tbl = "HARM", "FUHREN", "PROZENT")
            For Each r As DataRow In dt.Rows
                Dim idAdr As Object = If(tbl = "HARM", CObj(CInt("0" & r("ID_ADR_TRANSPORTEUR").ToString)), DBNull.Value)
                For Each col As DataColumn In dt.Columns
                    If Not col.ColumnName.StartsWith("COL_VALUE_") Then Continue For
                    Dim von As Date = Date.ParseExact(col.ColumnName.Substring("COL_VALUE_".Length), "yyyyMMdd_HHmmss", Nothing)
                    Dim par As SqlParameter() = {New SqlParameter("K", idKopf), New SqlParameter("U", LanviVo.C_SharedData.ID_User),
                                                 New SqlParameter("A", idAdr), New SqlParameter("H", CInt("0" & r("ID_TSM_HAG_FORD").ToString)),
                                                 New SqlParameter("V", von), New SqlParameter("B", von.AddMinutes(slot)), ParOrNull("W", r(col))}
                    C_Data.ExecuteSQL(
                        "UPDATE SW_HARMONIEGRAMM SET " & valueCol & " = @W, DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = @U " &
                        "WHERE ID_SW_HARMONIEGRAMM_KOPF = @K AND ISNULL(ID_TSM_HAG_FORD, 0) = @H AND DATUM_VON = @V " &
                        "AND " & If(tbl = "HARM", "ID_ADR_TRANSPORTEUR = @A", "ID_ADR_TRANSPORTEUR IS NULL") & "; " &
                        "IF @@ROWCOUNT = 0 AND @W IS NOT NULL INSERT INTO SW_HARMONIEGRAMM (ID_SW_HARMONIEGRAMM_KOPF, DATUM, DATUM_ANDERUNG, ID_USERS, ID_USERS_ANDERUNG, " &
                        "ID_ADR_TRANSPORTEUR, ID_TSM_HAG_FORD, DATUM_VON, DATUM_BIS, " & valueCol & ", STANDART) " &
                        "VALUES (@K, GETDATE(), GETDATE(), @U, @U, @A, NULLIF(@H, 0), @V, @B, @W, 0)", par)
                Next
            Next
            dt.AcceptChanges()
        Next
    End Sub

End Class
