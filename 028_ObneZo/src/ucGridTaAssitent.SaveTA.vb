' Saves each row of the assistant table dtTA as a transport order and then empties the table.
' SaveTA walks the rows in order. For each row it reserves a number with generateNumber, inserts
' the order through a stored procedure and checks the number again. It then writes the row's
' fields, certificates, geo position and delivery, and runs CustAssistentPrufung, whose result
' decides whether the order stays. IDs of kept orders are gathered into one comma list for
' mailing. CopyRowValues, SetAbfuhrdatum and PrefillValues fill gvTransAuft rows before saving,
' and ToSqlInteger and ToSqlDecimal turn cell values into invariant-culture SQL literals.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports DorlaVex
Imports GalleZa
Imports LanreTo
Imports CalneRio
Imports JaldeRio.JaldeRio
Imports ObneZoSettings.Settings
Imports System.Globalization


Partial Public Class ucGridTaAssitent
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Returns False when number generation fails or the custom check gives a negative result, and
    ''' True only after every row was handled and dtTA was emptied. SendMail controls both the
    ''' release stamp for BM_WERK and the final mailing.
    ''' </summary>
    Public Function SaveTA(ByVal SendMail As Boolean) As Boolean

        ' The generator check runs before the wait form opens and before any row is touched, so a
        ' failure here leaves nothing to undo.
        If Not New C_GenNr("TRANSPORT").isPossibleGen Then
            C_MssgBox.Meldung("FE-G1-33" & "{" & ColString("2179") & "}", ucMssgBoxTyp.Error, "", "")
            Return False
        End If

        ' Every early exit below returns False explicitly, and only the end of the method sets
        ' True.
        SaveTA = False

        Dim StrIdStart As String = ""
        Dim gridGuid As String
        ' Dictionary für bereits geprüfte Werte
        Dim dictGuid As New Dictionary(Of String, String)
        WaitFormDialog.ShowForm(Me.ParentForm, ColString("311"), ColString("205"))
        For iRow As Integer = 0 To dtTA.Rows.Count - 1
            WaitFormDialog.SetWaitFormDescription(ColString("2264") & " " & iRow + 1 & "/" & dtTA.Rows.Count)
            gridGuid = System.Guid.NewGuid.ToString
            ' Rows whose GRUPPIERUNG shares its first two characters, trimmed, get one GUID. The
            ' first row with "A1-x" creates a GUID and stores it under "A1", and a later row with
            ' "A1-y" reuses it. An empty GRUPPIERUNG gives "", which is written as NULL in
            ' GUID_GROUPING.
            If dtTA.Rows(iRow).Item("GRUPPIERUNG").ToString <> "" Then
                'ist in Liste
                Dim strGru As String = Trim(Strings.Left(dtTA.Rows(iRow).Item("GRUPPIERUNG").ToString, 2))
                Dim strValue As String = Nothing
                If dictGuid.TryGetValue(strGru, strValue) Then
                    gridGuid = strValue
                Else
                    ' Neuen Wert hinzufügen
                    dictGuid.Add(strGru, gridGuid)
                End If
            Else
                gridGuid = ""
            End If
            ' Pauses before each number is generated: ID_User milliseconds when the user id is at
            ' most 1000 (user 250 waits 250 ms), otherwise one millisecond per row in dtTA.
            System.Threading.Thread.Sleep(If(C_SharedData.ID_User <= 1000, C_SharedData.ID_User, dtTA.Rows.Count))

            Dim NumberValue As Integer = 0
            Dim AutoGenNumber As String = ""
            Dim ID_TRANSPORTAUFTRAG As Integer = 0
            ' generateNumber runs twice per row: here with ID 0 to get the number text and its
            ' numeric part, and again after the insert with the new ID. The second call decides
            ' whether the inserted record is kept.
            If Not generateNumber(ID_TRANSPORTAUFTRAG, AutoGenNumber, NumberValue) Then
                WaitFormDialog.CloseForm()
                C_MssgBox.Meldung("FE-G1-33" & "{" & ColString("2179") & "}", ucMssgBoxTyp.Error, "", "")
                Return False
            End If
            'damit wird sichergestellt das die Nummer nur einmal verwendet werden kann.
            Dim strSql As String = "wfp_BRIRIVO_TRANSPORTAUFTRAG_INS"
            Dim Param() As SqlParameter = {C_Data.ParBindNVarCh("pNUMMER", 50, AutoGenNumber),
                                           C_Data.ParBindInt32("pNUMBER_", NumberValue),
                                           C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                           C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User)}

            ' The insert procedure delivers the new order ID in the first cell of its first result
            ' row.
            ID_TRANSPORTAUFTRAG = CInt(C_Data.Table(strSql, Param).Rows(0)(0))
            ' prüfe ob die Nummer schon einmal vergeben wurde.
            If Not generateNumber(ID_TRANSPORTAUFTRAG, AutoGenNumber, NumberValue) Then
                'wenn ein Wert doppelt vorkommt , muss eine neue Nummer generiert werden.
                'Lösche den erstellten Datensatz.
                C_Data.ExecuteSQL("wfp_BRIRIVO_TRANSPORTAUFTRAG_DEL",
                                    {C_Data.ParBindInt32("pID", ID_TRANSPORTAUFTRAG)})
                C_MssgBox.Meldung("FE-G1-33" & "{" & ColString("2179") & "}", ucMssgBoxTyp.Error, "", "")
                WaitFormDialog.CloseForm()
                Return False
            End If
            'SQL-Parameter vorbereiten mit Layoutvorgaben

            Dim tabellenname As String = "TRANSPORTAUFTRAG"
            Dim spaltenname As String = "ID"
            ' ID_TRANSPORTAUFTRAG is read back from wert after ExecuteFormatSQL, so every later
            ' statement for this row uses the value wert holds after that call.
            Dim wert As String = ID_TRANSPORTAUFTRAG
            ' Each pair is a TRANSPORTAUFTRAG column name and its value. ID_VERTRAG_MENGE is
            ' filled from the dtTA column ID_VERTRAG_MENGEN. MENGE turns its decimal comma into a
            ' point ("12,5" becomes "12.5"). IST_VORFRACHT becomes 1 or 0, or Nothing when the
            ' cell is DBNull.
            Dim werteArray(,) As Object = {
                {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                {"DATUM_ANDERUNG", "GETDATE()"},
                {"ID_BEREITSMELDUNG", dtTA.Rows(iRow).Item("ID_BEREITSMELDUNG")},
                {"ID_VERTRAG_KOPF_KUNDE", dtTA.Rows(iRow).Item("ID_VERTRAG_KOPF_KUNDE")},
                {"ID_VERTRAG_KOPF", dtTA.Rows(iRow).Item("ID_VERTRAG_KOPF")},
                {"ID_VERTRAG_MENGE", dtTA.Rows(iRow).Item("ID_VERTRAG_MENGEN")},
                {"MENGE", Replace(dtTA.Rows(iRow).Item("MENGE").ToString, ",", ".")},
                {"ID_T_HOLZART", dtTA.Rows(iRow).Item("ID_T_HOLZART")},
                {"ID_T_GKL", dtTA.Rows(iRow).Item("ID_T_GKL")},
                {"ID_T_HOLZSORTE", dtTA.Rows(iRow).Item("ID_T_HOLZSORTE")},
                {"ID_T_ME", dtTA.Rows(iRow).Item("ID_T_ME")},
                {"ID_T_STKL", dtTA.Rows(iRow).Item("ID_T_STKL")},
                {"LAENGE", dtTA.Rows(iRow).Item("LAENGE")},
                {"IST_VORFRACHT", If(Not IsDBNull(dtTA.Rows(iRow).Item("IST_VORFRACHT")), If(dtTA.Rows(iRow).Item("IST_VORFRACHT"), 1, 0), Nothing)},
                {"ID_ADR_TRANSPORTER", dtTA.Rows(iRow).Item("ID_ADR_TRANSPORTER")},
                {"ID_ADR_FAHRER", dtTA.Rows(iRow).Item("ID_ADR_FAHRER")},
                {"ID_ADR_LIEFERANT", dtTA.Rows(iRow).Item("ID_ADR_LIEFERANT")},
                {"ID_ADR_ABHOLADRESSE", dtTA.Rows(iRow).Item("ID_ADR_ABHOLADRESSE")},
                {"ID_ADR_LOGISTIKKOORDINATOR", dtTA.Rows(iRow).Item("ID_ADR_LOGISTIKKOORDINATOR")},
                {"ID_ADR_LOGISTIKANSPRECHPARTNER", dtTA.Rows(iRow).Item("ID_ADR_LOGISTIKANSPRECHPARTNER")},
                {"ID_ADR_SUBLIEFERANT", dtTA.Rows(iRow).Item("ID_ADR_SUBLIEFERANT")},
                {"ID_ADR_EINKAUFER", dtTA.Rows(iRow).Item("ID_ADR_EINKAUFER")},
                {"ID_ADR_LIEFERUNG", dtTA.Rows(iRow).Item("ID_ADR_LIEFERUNG")},
                {"ID_ADR_KUNDE", dtTA.Rows(iRow).Item("ID_ADR_KUNDE")},
                {"ID_ACL_ORG", dtTA.Rows(iRow).Item("ID_ACL_ORG")},
                {"ID_T_TRANSPORTMITTEL", dtTA.Rows(iRow).Item("ID_T_TRANSPORTMITTEL")},
                {"ID_JALVEVIA_APP_KONFIG_KOPF", dtTA.Rows(iRow).Item("ID_JALVEVIA_APP_KONFIG_KOPF")},
                {"BEMERKUNG", dtTA.Rows(iRow).Item("BEMERKUNG")},
                {"BEMERKUNG_INTERN", dtTA.Rows(iRow).Item("BEMERKUNG_INTERN")}
            }

            C_Layout.ExecuteFormatSQL(tabellenname, spaltenname, wert, werteArray)
            ID_TRANSPORTAUFTRAG = CInt(wert)

            With dtTA.Rows(iRow)
                Dim SQl As String
                ' Dates, grouping GUID and customer contract number go out as a separate UPDATE.
                ' Dates are formatted "dd.MM.yyyy HH:mm:ss" and then converted by
                ' TransDateTime_toSQL, and DBNull writes NULL. Single quotes in VERTRAG_NR_KUNDE
                ' are doubled, so O'Neil becomes 'O''Neil'. "ID=0" & 57 gives ID=057, which the
                ' server reads as 57.
                SQl = "UPDATE TRANSPORTAUFTRAG SET    DATUM_VON =" & If(Not IsDBNull(.Item("DATUM_VON")), C_format.TransDateTime_toSQL(c_format.to_string(.Item("DATUM_VON"), "dd.MM.yyyy HH:mm:ss")), " NULL ") &
                    " , DATUM_BIS =" & If(Not IsDBNull(.Item("DATUM_BIS")), C_format.TransDateTime_toSQL(c_format.to_string(.Item("DATUM_BIS"), "dd.MM.yyyy HH:mm:ss")), " NULL ") &
                    " , GUID_GROUPING = " & If(gridGuid <> "", " '" & gridGuid & "'", "NULL") &
                    " , KUNDE_VERTRAG_NR =" & If(.Item("VERTRAG_NR_KUNDE").ToString <> "", "'" & Replace(.Item("VERTRAG_NR_KUNDE").ToString, "'", "''") & "' ", "NULL") &
                    " WHERE ID=0" & ID_TRANSPORTAUFTRAG
                C_Data.ExecuteSQL(SQl)

                ' One certificate row is inserted for each filled ID_T_ZERT_ART1 or
                ' ID_T_ZERT_ART2, and both use the same PROZENT. An empty PROZENT writes NULL.
                If .Item("ID_T_ZERT_ART1").ToString <> "" Then
                    C_Data.ExecuteSQL(String.Format("INSERT TRANSPORTAUFTRAG_ZERT (ID_TRANSPORTAUFTRAG,ID_T_ZERT_ART,PROZENT) values ({0},{1},{2}) ",
                                                    ID_TRANSPORTAUFTRAG,
                                                    ToSqlInteger(.Item("ID_T_ZERT_ART1")), If(.Item("PROZENT").ToString <> "", ToSqlDecimal(.Item("PROZENT").ToString), "NULL")))
                End If
                If .Item("ID_T_ZERT_ART2").ToString <> "" Then
                    C_Data.ExecuteSQL(String.Format("INSERT TRANSPORTAUFTRAG_ZERT (ID_TRANSPORTAUFTRAG,ID_T_ZERT_ART,PROZENT) values ({0},{1},{2}) ",
                                                    ID_TRANSPORTAUFTRAG,
                                                    ToSqlInteger(.Item("ID_T_ZERT_ART2")), If(.Item("PROZENT").ToString <> "", ToSqlDecimal(.Item("PROZENT").ToString), "NULL")))
                End If
                'lösche Freifelder in der Bereitsmeldung
                If TypSource = "BM_WERK" Then
                    ' For the BM_WERK source, the free fields of the row's BEREITSMELDUNG_FREE
                    ' record are cleared once the order exists.
                    C_Data.ExecuteSQL("UPDATE BEREITSMELDUNG_FREE SET  FREINUM1 = null, FREITEXT1 = null, FREITEXT2 = null " &
                                          " WHERE ID_BEREITSMELDUNG=0" & ToSqlInteger(.Item("ID_BEREITSMELDUNG")))

                End If

                ' Only a mailed save from BM_WERK stamps the release date and releasing user.
                If SendMail And TypSource = "BM_WERK" Then
                    C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET    DATUM_FREIGABE = GETDATE() , ID_USERS_FREIGABE =" & C_SharedData.ID_User &
                                    " WHERE ID=0" & ID_TRANSPORTAUFTRAG)
                End If

                ' bolChange is set for every inserted row before the check result is known. It
                ' stays True even if the order is deleted further down.
                bolChange = True
                'Create GeoPosition
                If .Item("LATITUDE").ToString <> "" And .Item("LONGITUDE").ToString <> "" Then
                    ' The coordinates are converted from the row's SRID to WGS84 and then rendered
                    ' as a geometry literal, using the STANDART_SRID setting. Both latitude and
                    ' longitude must be filled, and an empty converted point skips the geo insert.
                    Dim myPoint As GeoPoint =
                        New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).ConvertToWGS84(New GeoPoint(.Item("LATITUDE"), .Item("LONGITUDE")), CInt(.Item("SRID").ToString))
                    If Not myPoint.IsEmpty Then

                        Dim strPoint As String = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).GetSQL_Geometry_Point(New GeoPoint(myPoint.Wgs84_Latit, myPoint.Wgs84_Longit))
                        ' The insert and the update go out as one batch. SCOPE_IDENTITY returns the
                        ' identity generated for GEO_POSITION by this insert.
                        C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG, ID_USERS, DATUM, DATUM_ANDERUNG, GEO) " &
                            " VALUES (" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & strPoint & ") " &
                            "UPDATE TRANSPORTAUFTRAG Set ID_GEO_POSITION = (Select SCOPE_IDENTITY()) " &
                            "WHERE ID = " & ID_TRANSPORTAUFTRAG)
                    End If
                End If

                'Anlieferung erzeugen
                Dim ID_ANLIEFERBESTAETIGUNG As Integer = 0
                ' A row that is not yet a delivery gets one created from the order, and its ID is
                ' kept so the rejection branches can remove it. A row that already is a delivery
                ' only links its existing ID. ID_ANLIEFERBESTAETIGUNG then stays 0, so that
                ' delivery is never deleted below.
                If Not CBool(.Item("IST_ANLIEFERUNG")) Then
                    ID_ANLIEFERBESTAETIGUNG = SoltaRo.C_LogistikComm.CreateAnlieferunFromTransport(ID_TRANSPORTAUFTRAG, False)
                ElseIf .Item("ID_ANLIEFERBESTAETIGUNG").ToString <> "" Then
                    C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET  ID_ANLIEFERBESTAETIGUNG =" & ToSqlInteger(.Item("ID_ANLIEFERBESTAETIGUNG")) &
                                      " WHERE ID=0" & ID_TRANSPORTAUFTRAG)

                End If

                'JALVEVIA-Daten erzeugen
                Dim res As Integer = CustAssistentPrufung(ID_TRANSPORTAUFTRAG, .Item("TYP").ToString)
                ' A negative result deletes the order and ends the whole save. The delivery is
                ' removed only if the order delete succeeded. Orders stored for earlier rows stay
                ' in place, and dtTA keeps all its rows. A result of 0 drops only this row's
                ' order, and the loop goes on. Only orders with a positive result get JALVEVIA data and
                ' are queued for mailing.
                If res < 0 Then
                    If C_BririvoTransport.deleteTransAuft(ID_TRANSPORTAUFTRAG, False) Then
                        If ID_ANLIEFERBESTAETIGUNG > 0 Then C_BririvoAnlieferbestatig.deleteAnlieferung(ID_ANLIEFERBESTAETIGUNG, False)
                    End If
                    WaitFormDialog.CloseForm()
                    Return False
                ElseIf res = 0 Then
                    'abbruch Transport löschen
                    If C_BririvoTransport.deleteTransAuft(ID_TRANSPORTAUFTRAG, False) Then
                        If ID_ANLIEFERBESTAETIGUNG > 0 Then C_BririvoAnlieferbestatig.deleteAnlieferung(ID_ANLIEFERBESTAETIGUNG, False)

                    End If
                Else
                    ' The order's ID is appended to the list only after its JALVEVIA data is
                    ' saved: orders 57 and 58 give "57,58".
                    C_BririvoTransport.save_JALVEVIA_Data(CType(Me.ParentForm, RibbonForm), ID_TRANSPORTAUFTRAG, 10, False)
                    StrIdStart = StrIdStart & If(StrIdStart <> "", ",", "") & ID_TRANSPORTAUFTRAG
                End If

            End With
            'next row
        Next
        WaitFormDialog.CloseForm()


        ' All kept orders are handed over in a single call, and only when SendMail is set and at
        ' least one order passed the check.
        If SendMail And StrIdStart <> "" Then
            C_LogistikJALVEVIA_Comm.MailAddForSend(Me.FindForm(), StrIdStart, "TRANSPORTAUFTRAG")
        End If
        'Rows löschen
        For i As Integer = dtTA.Rows.Count - 1 To 0 Step -1
            ' Rows are removed from last to first so the remaining indices stay valid. This point
            ' is reached only when no early return happened.
            dtTA.Rows.RemoveAt(i)
        Next
        SaveTA = True


    End Function
    ''' <summary>
    ''' Calls the customer check procedure with the assistant key strtyp &amp; "_" &amp; TypSource,
    ''' for example "X_BM_WERK". The result stays 1 when there are no rows, fewer than two columns,
    ''' an unknown keyword, or INFO. FEHLER shows an error and gives -1. SICHER asks a question and
    ''' gives 1 for Yes, otherwise 0.
    ''' </summary>
    Private Function CustAssistentPrufung(ByVal Id_TA As Integer, ByVal strtyp As String) As Integer
        CustAssistentPrufung = 1
        Dim StrProc As String = "cust_wfp_BRIRIVO_TRANSPORTAUFTRAG_ASSISTENT_PRUF"
        Dim dt As DataTable
        ' Liefert Werte über Excution um Prüfprozess zu steuern: 0= benutzerabbruch - < 0 fehler ohne Benutzungshinweis
        Dim Params() As SqlParameter = {C_Data.ParBindInt32("pID_TA", Id_TA),
                                        C_Data.ParBindNVarCh("pTA_ASSISTENT", 50, strtyp & "_" & TypSource),
                                        C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                        C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}

        dt = C_Data.Table(StrProc, Params)
        If dt.Rows.Count <> 0 Then
            If dt.Columns.Count >= 2 Then
                Dim execute As String = dt.Rows(0)(0).ToString
                Dim ms As String = dt.Rows(0)(1).ToString
                ' An empty message is replaced by a placeholder naming the procedure, so the
                ' dialog never shows blank text.
                ms = If(Trim(ms) = "", "leer sp ( cust_wfp_BRIRIVO_TRANSPORTAUFTRAG_ASSISTENT_PRUF  )", dt.Rows(0)(1).ToString)
                Select Case execute
                    Case "INFO"
                        C_MssgBox.ucMssgBox(ms, ucMssgBoxTyp.Info, "", "")
                    Case "FEHLER"
                        C_MssgBox.ucMssgBox(ms, ucMssgBoxTyp.Error, "", "")
                        CustAssistentPrufung = -1
                    Case "SICHER"
                        If C_MssgBox.ucMssgBox(ms, ucMssgBoxTyp.question, "", "") = MsgBoxResult.Yes Then
                            CustAssistentPrufung = 1
                        Else
                            CustAssistentPrufung = 0
                        End If
                End Select
            End If
        End If
    End Function
    ''' <summary>
    ''' Copies the focused row's values into every data row below it through PrefillValues. With the
    ''' focus on row 2 of 5, rows 3 and 4 are filled. Nothing happens when no row is focused or no
    ''' row follows it, except that the focus is moved off and the data is refreshed.
    ''' </summary>
    Public Sub CopyRowValues()
        Dim selRow As Integer = gvTransAuft.FocusedRowHandle
        If selRow < 0 Then Return
        gvTransAuft.FocusInvalidRow()
        If gvTransAuft.GetDataRow(selRow + 1) IsNot Nothing Then

            For positsRow As Integer = selRow + 1 To gvTransAuft.DataRowCount - 1

                'Für alle Columns
                PrefillValues(selRow, positsRow)
            Next
        End If
        gvTransAuft.RefreshData()
    End Sub
    ''' <summary>
    ''' Writes DatumLieferVon and DatumLieferBis into every data row. BeginDataUpdate and
    ''' EndDataUpdate bracket the changes so the grid updates once.
    ''' </summary>
    Public Sub SetAbfuhrdatum()

        gvTransAuft.BeginDataUpdate()
        For positsRow As Integer = 0 To gvTransAuft.DataRowCount - 1
            If gvTransAuft.GetDataRow(positsRow) Is Nothing Then Continue For
            'Für alle Columns
            gvTransAuft.SetRowCellValue(positsRow, "DATUM_VON", DatumLieferVon)
            gvTransAuft.SetRowCellValue(positsRow, "DATUM_BIS", DatumLieferBis)
        Next
        gvTransAuft.EndDataUpdate()
        gvTransAuft.RefreshData()
    End Sub
    ''' <summary>
    ''' Copies column by column, but only columns that AllowChangeColumn permits. With
    ''' ReplaceOnlyNullValues set, only target cells whose text is empty are overwritten, and DBNull
    ''' counts as empty.
    ''' </summary>
    Private Sub PrefillValues(gvRowHandleFROM As Integer, gvRowHandleTO As Integer)
        For coll As Integer = 0 To gvTransAuft.Columns.Count - 1
            If AllowChangeColumn(coll) Then
                If ReplaceOnlyNullValues Then
                    If gvTransAuft.GetRowCellValue(gvRowHandleTO, gvTransAuft.Columns(coll)).ToString() = "" Then
                        gvTransAuft.SetRowCellValue(gvRowHandleTO, gvTransAuft.Columns(coll), gvTransAuft.GetRowCellValue(gvRowHandleFROM, gvTransAuft.Columns(coll)))
                    End If
                Else
                    gvTransAuft.SetRowCellValue(gvRowHandleTO, gvTransAuft.Columns(coll), gvTransAuft.GetRowCellValue(gvRowHandleFROM, gvTransAuft.Columns(coll)))
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Maps a column index to its GridColumn and hands it to the overload that takes the column.
    ''' </summary>
    Private Function AllowChangeColumn(ByVal columnIndex As Integer) As Boolean
        Return AllowChangeColumn(gvTransAuft.Columns(columnIndex))
    End Function
    ''' <summary>
    ''' An empty value returns "", which leaves that spot empty in the SQL text. Otherwise the value
    ''' is parsed as Long in invariant culture, so " 42" gives "42" and "-7" gives "-7". Text that
    ''' is not an integer raises a FormatException.
    ''' </summary>
    Private Shared Function ToSqlInteger(ByVal value As Object) As String
        Dim s As String = value.ToString()
        If s = "" Then Return ""
        Return Long.Parse(s, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' Turns a decimal comma into a point and then parses in invariant culture: "12,5" gives
    ''' "12.5". Float style also accepts an exponent, so "1,5E2" gives "150".
    ''' </summary>
    Private Shared Function ToSqlDecimal(ByVal value As String) As String
        Return Decimal.Parse(value.Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function
End Class
