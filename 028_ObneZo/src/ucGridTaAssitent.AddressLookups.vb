' Builds address lookup lists and runs stored procedures that fill or recompute the
' transport-order rows held in dtTA and shown in gvTransAuft. The three ValueData_Address
' overloads end in one query that filters addresses by an address-type ID and the current ACL.
' RepositoryCaptionAdr sets captions for lookup columns named like that query's fields.
' ValueDataTable_Anlieferung sends one row's values, plus the confirmation IDs of the other grid
' rows, to a configurable procedure. CustomPrefillDatasource needs dtTA to be set: it runs a
' prefill procedure per row, copies the returned values back into the row, and then calls
' ValueDataTable_Anlieferung when a delivery address is present.
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Svg
Imports LanviVo
Imports DorlaVex
Imports MidetorNGgen
Imports WfpNGgen
Partial Public Class ucGridTaAssitent
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Same as the full overload, with no blank first row and no trailing SQL text.
    ''' </summary>
    Private Function ValueData_Address(ByVal ID_T_JALVEVIA_ADRESS_TYP As String) As DataTable
        Return ValueData_Address(ID_T_JALVEVIA_ADRESS_TYP, False, "")
    End Function
    ''' <summary>
    ''' Same as the full overload, with no trailing SQL text.
    ''' </summary>
    Private Function ValueData_Address(ByVal ID_T_JALVEVIA_ADRESS_TYP As String, ByVal allowNull As Boolean) As DataTable
        Return ValueData_Address(ID_T_JALVEVIA_ADRESS_TYP, allowNull, "")
    End Function
    ''' <summary>
    ''' Returns the permitted addresses for one address type. The type ID is concatenated straight
    ''' into the SQL, so it must be a numeric string. strAddWhere is appended at the very end of the
    ''' statement, after the ORDER BY clause.
    ''' </summary>
    Private Function ValueData_Address(ByVal ID_T_JALVEVIA_ADRESS_TYP As String, ByVal allowNull As Boolean, ByVal strAddWhere As String) As DataTable
        Dim where As String = " TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP = " & ID_T_JALVEVIA_ADRESS_TYP

        ' Types 1, 2 and 7 append the ACL text returned by C_Selection.ACL to the type filter. Any
        ' type other than 1, 2, 7 and 9 gets only the type filter, with no ACL text.
        If ID_T_JALVEVIA_ADRESS_TYP = "1" Then 'SPLIER
            where &= C_Selection.ACL("ADR", C_SharedData.ID_ACL)
        ElseIf ID_T_JALVEVIA_ADRESS_TYP = "2" Then 'TRANSPORTER
            where &= C_Selection.ACL("ADR", C_SharedData.ID_ACL)
        ElseIf ID_T_JALVEVIA_ADRESS_TYP = "7" Then 'Einkäufer
            where &= C_Selection.ACL("ADR", C_SharedData.ID_ACL)

        ElseIf ID_T_JALVEVIA_ADRESS_TYP = "9" Then 'Logisitk-Koordinator
            ' For type 9 the type test is wrapped in parentheses and ORed with the coordinator
            ' flag, with NULL read as 0. An address flagged IST_LOGISTIKKOORDINATOR = 1 therefore
            ' qualifies even without a matching category link. The ACL text goes after the closing
            ' parenthesis, so it combines with the whole OR group.
            where = "( " & where & " OR  ISNULL(ADR.IST_LOGISTIKKOORDINATOR,0) = 1 ) " & C_Selection.ACL("ADR", C_SharedData.ID_ACL)

        End If


        ' The inner query LEFT JOINs through the address categories, so one address can appear
        ' once per category. Wrapping it in ADR.ID IN (...) returns each address only once.
        ' Addresses with UNZULASSIG other than 0 are excluded. FIRMA is cut to 100 characters.
        ' Sorting casts NUMMER to numeric, so any NUMMER that cannot be converted makes SQL Server
        ' raise an error.
        Dim dt As DataTable = C_Data.Table(" SELECT ADR.ID, ADR.NUMMER,ADR.KURZBEZEICHNUNG, LEFT(ADR.FIRMA,100) FIRMA, ADR.NAME,ADR.VORNAME,ADR.STRASSE,ADR.PLZ,ADR.ORT " &
                                            " FROM ADR " &
                                            " WHERE ADR.ID IN ( " &
                                            " SELECT ADR.ID FROM ADR " &
                                            " LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID" &
                                            " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS" &
                                            " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
                                            " WHERE ADR.UNZULASSIG = 0 AND " & where & ") " &
                                            " ORDER BY cast(ADR.NUMMER as numeric) " & If(strAddWhere = "", "", strAddWhere))

        ' Inserts an all-DBNull row at index 0, so the lookup offers an empty choice at the top.
        If allowNull Then
            Dim drRow As DataRow = dt.NewRow
            dt.Rows.InsertAt(drRow, 0)
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Sets the caption of each lookup column whose FieldName matches one of the eight address
    ''' fields. The text comes from ColString under a fixed key. Other columns, including ID, keep
    ''' their captions.
    ''' </summary>
    Private Sub RepositoryCaptionAdr(ByRef rep As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit)
        ' The upper bound is the last index. With zero columns it is -1 and the loop body never
        ' runs.
        Dim count As Integer = rep.Columns.Count - 1
        For idx As Integer = 0 To count
            Dim repColumn As DevExpress.XtraEditors.Controls.LookUpColumnInfo = rep.Columns(idx)
            Select Case repColumn.FieldName
                Case "NUMMER"
                    repColumn.Caption = ColString.Item("1000")

                Case "KURZBEZEICHNUNG"
                    repColumn.Caption = ColString.Item("1003")

                Case "FIRMA"
                    repColumn.Caption = ColString.Item("1004")

                Case "NAME"
                    repColumn.Caption = ColString.Item("1007")

                Case "VORNAME"
                    repColumn.Caption = ColString.Item("1006")

                Case "STRASSE"
                    repColumn.Caption = ColString.Item("1008")

                Case "PLZ"
                    repColumn.Caption = ColString.Item("1009")

                Case "ORT"
                    repColumn.Caption = ColString.Item("1010")

            End Select
        Next
    End Sub

    ''' <summary>
    ''' Same as the full overload, with an empty changed-field name.
    ''' </summary>
    Private Function ValueDataTable_Anlieferung(ByVal rowHandle As Integer, ByVal strAction As String, ByVal drTransport As DataRow) As DataTable
        Return ValueDataTable_Anlieferung(rowHandle, strAction, drTransport, "")
    End Function

    ''' <summary>
    ''' Calls the assistant procedure with one transport row's values and returns its result table.
    ''' If the call fails, the user sees a message and the method returns an empty table that has
    ''' only an ID column.
    ''' </summary>
    Private Function ValueDataTable_Anlieferung(ByVal rowHandle As Integer, ByVal strAction As String, ByVal drTransport As DataRow, ByVal strChangedField As String) As DataTable
        Dim IDs_Anlieferung As String = ""
        ' Builds a comma-separated list of ID_ANLIEFERBESTAETIGUNG from every grid data row except
        ' rowHandle, skipping empty values. Example: rows 0..2 hold 5, empty, 8 and rowHandle is
        ' 0, giving "8". With rowHandle -1 every row is included, giving "5,8".
        For index As Integer = 0 To gvTransAuft.DataRowCount - 1
            If index <> rowHandle AndAlso gvTransAuft.GetDataRow(index).Item("ID_ANLIEFERBESTAETIGUNG").ToString <> "" Then
                IDs_Anlieferung &= If(IDs_Anlieferung = "", "", ",") & gvTransAuft.GetDataRow(index).Item("ID_ANLIEFERBESTAETIGUNG").ToString
            End If
        Next

        ' A new, detached dtTA row stands in when no row is passed. Every Item lookup below then
        ' finds its column and reads DBNull or the column default.
        If drTransport Is Nothing Then drTransport = dtTA.NewRow

        ' The procedure name comes from an option, and an empty option falls back to the default
        ' name.
        Dim strSQLspTransportAuftrag As String = C_Optionen.GetText("SQLspBRIRIVO_TA_ASSISTENT_DC_SEL")
        If strSQLspTransportAuftrag = "" Then strSQLspTransportAuftrag = "midetor_BRIRIVO_TRANSPORTAUFTRAG_ASSISTENT_DC_SEL"
        Dim dt As DataTable = Nothing
        Try
            ' The ID list parameter is sized to the list's actual length, which is 0 for an empty
            ' list. DBNull dates are passed as Nothing. All other values come straight from
            ' drTransport's columns, so dtTA must contain every column named here.
            dt = C_Data.Table(strSQLspTransportAuftrag,
                                                        C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                                        C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                                        C_Data.ParBindNVarCh("pAction", 50, strAction),
                                                        C_Data.ParBindNVarCh("pIDsAanlieferbestaetigung", IDs_Anlieferung.Length, IDs_Anlieferung),
                                                        C_Data.ParBindInt32("pIsAssistent", If(IsAssistent, 1, 0)),
                                                        C_Data.ParBindNVarCh("pAssistentSource", 50, TypSource),
                                                        C_Data.ParBindNVarCh("pChangedField", 50, strChangedField),
                                                        C_Data.ParBindInt32("DATA_ID_ANLIEFERBESTAETIGUNG", drTransport.Item("ID_ANLIEFERBESTAETIGUNG")),
                                                        C_Data.ParBindInt32("DATA_ID_BEREITSMELDUNG", drTransport.Item("ID_BEREITSMELDUNG")),
                                                        C_Data.ParBindInt32("DATA_ID_VERTRAG_KOPF", drTransport.Item("ID_VERTRAG_KOPF")),
                                                        C_Data.ParBindInt32("DATA_ID_VERTRAG_KOPF_KUNDE", drTransport.Item("ID_VERTRAG_KOPF_KUNDE")),
                                                        C_Data.ParBindNVarCh("DATA_GRUPPIERUNG", 50, drTransport.Item("GRUPPIERUNG").ToString),
                                                        C_Data.ParBindInt32("DATA_ID_VERTRAG_MENGEN", drTransport.Item("ID_VERTRAG_MENGEN")),
                                                        C_Data.ParBindInt32("DATA_ID_T_ME", drTransport.Item("ID_T_ME")),
                                                        C_Data.ParBindDec("DATA_MENGE", 15, 3, If(drTransport.Item("MENGE").ToString = "", "", drTransport.Item("MENGE"))),
                                                        C_Data.ParBindInt32("DATA_ID_T_TRANSPORTMITTEL", drTransport.Item("ID_T_TRANSPORTMITTEL")),
                                                        C_Data.ParBindInt32("DATA_ID_T_HOLZART", drTransport.Item("ID_T_HOLZART")),
                                                        C_Data.ParBindInt32("DATA_ID_T_GKL", drTransport.Item("ID_T_GKL")),
                                                        C_Data.ParBindInt32("DATA_ID_T_HOLZSORTE", drTransport.Item("ID_T_HOLZSORTE")),
                                                        C_Data.ParBindInt32("DATA_ID_ADR_TRANSPORTER", drTransport.Item("ID_ADR_TRANSPORTER")),
                                                        C_Data.ParBindInt32("DATA_ID_ADR_LIEFERANT", drTransport.Item("ID_ADR_LIEFERANT")),
                                                        C_Data.ParBindInt32("DATA_ID_ADR_SUBLIEFERANT", drTransport.Item("ID_ADR_SUBLIEFERANT")),
                                                        C_Data.ParBindInt32("DATA_ID_ADR_ABHOLADRESSE", drTransport.Item("ID_ADR_ABHOLADRESSE")),
                                                        C_Data.ParBindInt32("DATA_ID_ADR_LIEFERUNG", drTransport.Item("ID_ADR_LIEFERUNG")),
                                                        C_Data.ParBindInt32("DATA_ID_ADR_EINKAUFER", drTransport.Item("ID_ADR_EINKAUFER")),
                                                        C_Data.ParBindInt32("DATA_ID_ADR_LOGISTIKKOORDINATOR", drTransport.Item("ID_ADR_LOGISTIKKOORDINATOR")),
                                                        C_Data.ParBindInt32("DATA_ID_ADR_KUNDE", drTransport.Item("ID_ADR_KUNDE")),
                                                        C_Data.ParBindDate("DATA_DATUM_VON", If(IsDBNull(drTransport.Item("DATUM_VON")), Nothing, drTransport.Item("DATUM_VON"))),
                                                        C_Data.ParBindDate("DATA_DATUM_BIS", If(IsDBNull(drTransport.Item("DATUM_BIS")), Nothing, drTransport.Item("DATUM_BIS"))),
                                                        C_Data.ParBindInt32("DATA_ID_ACL_ORG", drTransport.Item("ID_ACL_ORG")),
                                                        C_Data.ParBindInt32("DATA_ID_T_ZERT_ART1", drTransport.Item("ID_T_ZERT_ART1")),
                                                        C_Data.ParBindDec("DATA_PROZENT", 10, 2, If(drTransport.Item("PROZENT").ToString = "", "", drTransport.Item("PROZENT"))),
                                                        C_Data.ParBindInt32("DATA_ID_T_ZERT_ART2", drTransport.Item("ID_T_ZERT_ART2")),
                                                        C_Data.ParBindInt32("DATA_ID_JALVEVIA_APP_KONFIG_KOPF", drTransport.Item("ID_JALVEVIA_APP_KONFIG_KOPF")),
                                                        C_Data.ParBindNVarCh("DATA_BEMERKUNG", 500, drTransport.Item("BEMERKUNG").ToString)
                                                        )
        Catch ex As Exception
            ' Reports the error code and the procedure name. dt stays Nothing, so the check below
            ' takes the empty-table path.
            C_MssgBox.Meldung("FE-G1-14" & "{" & vbNewLine & "SQL Cust Stored procedure [" & strSQLspTransportAuftrag & "]" & vbNewLine & ex.Message & "}")
        End Try
        ' Callers therefore never receive Nothing. The fallback has the ID column and zero rows.
        If dt Is Nothing Then
            Return C_Data.Table("SELECT TOP 0 ID FROM ANLIEFERBESTAETIGUNG ")
        Else
            Return dt
        End If

    End Function

    ''' <summary>
    ''' Runs the prefill procedure for every dtTA row in order and writes the returned values back
    ''' into that row. For rows that then have a delivery address, it reruns the assistant
    ''' procedure.
    ''' </summary>
    Public Sub CustomPrefillDatasource()

        ' Without a transport table there is nothing to prefill.
        If dtTA Is Nothing Then Exit Sub


        ' Both flags are read once before the loop. Each flag decides whether its matching
        ' optional parameter is added to every row's call.
        Dim isVorfracht As Boolean = SP_Optionen.IsValid("DATA_IST_VORFRACHT")
        Dim addVorfrachtFahrer As Boolean = SP_Optionen.IsValid("DATA_ID_ADR_FAHRER")
        For idx As Integer = 0 To dtTA.Rows.Count - 1
            Dim drTransport As DataRow = dtTA.Rows(idx)
            Dim dt As DataTable = Nothing
            Try

                ' A fresh parameter list is built for each row, so parameters never carry over
                ' between rows.
                Dim params As New List(Of Microsoft.Data.SqlClient.SqlParameter)
                params.Add(C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User))
                params.Add(C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
                params.Add(C_Data.ParBindInt32("pIsAssistent", If(IsAssistent, 1, 0)))
                params.Add(C_Data.ParBindNVarCh("pAssistentSource", 50, TypSource))
                ' Unlike ValueDataTable_Anlieferung, this call sends a fixed assistant type "TA".
                ' It sends no action, no changed field and no list of other rows' IDs.
                params.Add(C_Data.ParBindNVarCh("pAssistentTyp", 50, "TA"))
                params.Add(C_Data.ParBindInt32("DATA_ID_ANLIEFERBESTAETIGUNG", drTransport.Item("ID_ANLIEFERBESTAETIGUNG")))
                params.Add(C_Data.ParBindInt32("DATA_ID_BEREITSMELDUNG", drTransport.Item("ID_BEREITSMELDUNG")))
                params.Add(C_Data.ParBindInt32("DATA_ID_VERTRAG_KOPF", drTransport.Item("ID_VERTRAG_KOPF")))
                params.Add(C_Data.ParBindInt32("DATA_ID_VERTRAG_KOPF_KUNDE", drTransport.Item("ID_VERTRAG_KOPF_KUNDE")))
                params.Add(C_Data.ParBindNVarCh("DATA_GRUPPIERUNG", 50, drTransport.Item("GRUPPIERUNG").ToString))
                params.Add(C_Data.ParBindInt32("DATA_ID_VERTRAG_MENGEN", drTransport.Item("ID_VERTRAG_MENGEN")))
                params.Add(C_Data.ParBindInt32("DATA_ID_T_ME", drTransport.Item("ID_T_ME")))
                params.Add(C_Data.ParBindDec("DATA_MENGE", 15, 3, If(drTransport.Item("MENGE").ToString = "", "", drTransport.Item("MENGE"))))
                params.Add(C_Data.ParBindInt32("DATA_ID_T_TRANSPORTMITTEL", drTransport.Item("ID_T_TRANSPORTMITTEL")))
                params.Add(C_Data.ParBindInt32("DATA_ID_T_HOLZART", drTransport.Item("ID_T_HOLZART")))
                params.Add(C_Data.ParBindInt32("DATA_ID_T_GKL", drTransport.Item("ID_T_GKL")))
                params.Add(C_Data.ParBindInt32("DATA_ID_T_HOLZSORTE", drTransport.Item("ID_T_HOLZSORTE")))
                params.Add(C_Data.ParBindInt32("DATA_ID_ADR_TRANSPORTER", drTransport.Item("ID_ADR_TRANSPORTER")))
                params.Add(C_Data.ParBindInt32("DATA_ID_ADR_LIEFERANT", drTransport.Item("ID_ADR_LIEFERANT")))
                params.Add(C_Data.ParBindInt32("DATA_ID_ADR_SUBLIEFERANT", drTransport.Item("ID_ADR_SUBLIEFERANT")))
                params.Add(C_Data.ParBindInt32("DATA_ID_ADR_ABHOLADRESSE", drTransport.Item("ID_ADR_ABHOLADRESSE")))
                params.Add(C_Data.ParBindInt32("DATA_ID_ADR_LIEFERUNG", drTransport.Item("ID_ADR_LIEFERUNG")))
                params.Add(C_Data.ParBindInt32("DATA_ID_ADR_EINKAUFER", drTransport.Item("ID_ADR_EINKAUFER")))
                params.Add(C_Data.ParBindInt32("DATA_ID_ADR_LOGISTIKKOORDINATOR", drTransport.Item("ID_ADR_LOGISTIKKOORDINATOR")))
                params.Add(C_Data.ParBindInt32("DATA_ID_ADR_KUNDE", drTransport.Item("ID_ADR_KUNDE")))
                params.Add(C_Data.ParBindDateTime("DATA_DATUM_VON", If(Not IsDBNull(drTransport.Item("DATUM_VON")), drTransport.Item("DATUM_VON"), Nothing)))
                params.Add(C_Data.ParBindDateTime("DATA_DATUM_BIS", If(Not IsDBNull(drTransport.Item("DATUM_BIS")), drTransport.Item("DATUM_BIS"), Nothing)))
                params.Add(C_Data.ParBindInt32("DATA_ID_ACL_ORG", drTransport.Item("ID_ACL_ORG")))
                params.Add(C_Data.ParBindInt32("DATA_ID_T_ZERT_ART1", drTransport.Item("ID_T_ZERT_ART1")))
                params.Add(C_Data.ParBindDec("DATA_PROZENT", 10, 2, If(drTransport.Item("PROZENT").ToString = "", "", drTransport.Item("PROZENT"))))
                params.Add(C_Data.ParBindInt32("DATA_ID_T_ZERT_ART2", drTransport.Item("ID_T_ZERT_ART2")))
                params.Add(C_Data.ParBindInt32("DATA_ID_JALVEVIA_APP_KONFIG_KOPF", drTransport.Item("ID_JALVEVIA_APP_KONFIG_KOPF")))
                params.Add(C_Data.ParBindNVarCh("DATA_BEMERKUNG", 500, drTransport.Item("BEMERKUNG").ToString))
                ' These three coordinate values are sent only by the prefill call, so dtTA must
                ' also contain LATITUDE, LONGITUDE and SRID.
                params.Add(C_Data.ParBindDec("DATA_LATITUDE", 18, 8, If(drTransport.Item("LATITUDE").ToString = "", "", drTransport.Item("LATITUDE"))))
                params.Add(C_Data.ParBindDec("DATA_LONGITUDE", 18, 8, If(drTransport.Item("LONGITUDE").ToString = "", "", drTransport.Item("LONGITUDE"))))
                params.Add(C_Data.ParBindDec("DATA_SRID", 10, 0, If(drTransport.Item("SRID").ToString = "", "", drTransport.Item("SRID"))))

                If isVorfracht Then
                    ' A DBNull IST_VORFRACHT is sent as 0. Any other value goes through CBool and
                    ' becomes 1 or 0.
                    params.Add(C_Data.ParBindInt32("DATA_IST_VORFRACHT", If(Not IsDBNull(drTransport.Item("IST_VORFRACHT")) AndAlso CBool(drTransport.Item("IST_VORFRACHT")), 1, 0)))
                End If
                If addVorfrachtFahrer Then
                    params.Add(C_Data.ParBindInt32("DATA_ID_ADR_FAHRER", drTransport.Item("ID_ADR_FAHRER")))
                End If

                ' This procedure name is fixed. It is not read from an option.
                dt = C_Data.Table("cust_midetor_BRIRIVO_TRANSPORTAUFTRAG_PLANUNG_ASSISTENT_PREFILL", params.ToArray)
            Catch ex As Exception
                C_MssgBox.Meldung("FE-G1-14" & "{" & vbNewLine & "SQL Cust Stored procedure [cust_midetor_BRIRIVO_TRANSPORTAUFTRAG_PLANUNG_ASSISTENT_PREFILL]" & vbNewLine & ex.Message & "}")
                ' The first failure ends the whole method. Rows before it keep their prefilled
                ' values, and the rows after it are never processed.
                Exit Sub
            End Try
            ' Only the first result row is used. Every dtTA column that has a same-named result
            ' column is overwritten, even with DBNull. Result columns that dtTA lacks are ignored.
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                For spIdx As Integer = 0 To dtTA.Columns.Count - 1
                    Dim Colname As String = dtTA.Columns(spIdx).ColumnName
                    If dt.Columns.Contains(Colname) Then
                        drTransport.Item(Colname) = dt.Rows(0).Item(Colname)
                    End If
                Next
            End If

            ' Reruns the assistant procedure for a row that has a delivery address after prefill.
            ' It uses action VALUE_CHANGED with ID_ADR_LIEFERUNG as the changed field. rowHandle
            ' -1 includes every grid row's confirmation ID in the list.
            If Not drTransport.Item("ID_ADR_LIEFERUNG").ToString = "" Then
                Me.ValueDataTable_Anlieferung(-1, "VALUE_CHANGED", drTransport, "ID_ADR_LIEFERUNG")
            End If
        Next

    End Sub

End Class
