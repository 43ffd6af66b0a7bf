' Turns one imported field value into an SQL literal and writes it to the matching column of
' HAB_KOPF, HAB_KOPF_DEF, HAB_LOS_KOPF, HAB, HAB_ZUSATZ, POLTER or POLTER_FREE. SavedtFeld first
' converts the raw text according to FIELD_WFP: it quotes and truncates text, maps flags to 1 or
' 0, normalizes numbers and dates, and resolves codes to IDs through lookup queries. It then
' builds an UPDATE or upsert chosen by TABLE_WFP and the ID that belongs to that table. It reads
' the class-level ImportTyp and reads or replaces the cached dtReltable. SqlWert is the fallback
' quoting step for fields without their own rule.
Imports DevExpress.Utils
Imports DorlaVex
Imports LanviVo
Imports WfpNGgen

Partial Public Class C_Imp

    ''' <summary>
    ''' Value is ByRef, so the caller gets back the converted literal, or an empty string, even when
    ''' nothing is written. The function returns True only when a statement was built with a
    ''' non-empty value and was either executed or, for IMPORTFHP and IMPORTWFP, only prepared.
    ''' Empty input, a failed conversion, an ID of zero or less, an unlisted table and the
    ''' HAB_RECH_DATA path all return False.
    ''' </summary>
    Private Function SavedtFeld(ID_ADR_WALDB As Integer,
                                ID_MODELS As Integer,
                                ID_HAB_KOPF As Integer,
                                ID_HAB_LOS_KOPF As Integer,
                                ID_POLTER As Integer,
                                ID_HAB As Integer,
                                ByRef Value As String,
                                FIELD_WFP As String,
                                TABLE_WFP As String) As Boolean

        SavedtFeld = False

        ' Empty input ends at once with False, so a blank import cell writes nothing.
        If Value = "" Then
            SavedtFeld = False
            Exit Function
        Else
            Dim SQL As String = ""

            Select Case FIELD_WFP
                Case "NAME", "LOSNR", "NUMMER"
                    ' Truncation to 20 characters happens before quotes are doubled. The stored
                    ' text stays at 20 characters, but the literal may be longer: O'Brien becomes
                    ' 'O''Brien'.
                    Value = "'" & Mid(Value, 1, 20).Replace("'", "''") & "'"

                Case "FREICHECK1", "FREICHECK2", "FREICHECK3", "FREICHECK4", "FREICHECK5"
                    ' Ja, TRUE and 1 give 1. Any other text, such as yes or nein, gives 0, so a
                    ' filled flag cell is always written.
                    If Value.Equals("ja", StringComparison.CurrentCultureIgnoreCase) = True Or Value.Equals("true", StringComparison.CurrentCultureIgnoreCase) = True Or Value.Equals("1", StringComparison.CurrentCultureIgnoreCase) = True Then
                        Value = 1
                    Else
                        Value = 0
                    End If
                Case "DATUM_DU", "DATUM_HAB", "DATUM_LOS", "DATUM_POLTER",
                     "FREIDATUM1", "FREIDATUM2", "FREIDATUM3", "FREIDATUM4", "FREIDATUM5"
                    ' The conversion result replaces Value; if it is empty, the check after the
                    ' Select stops the write.
                    Value = convDate(Value)
                Case "ID_T_FWJ"
                    ' Each code lookup passes the raw text and a query over permitted rows
                    ' (UNZULASSIG null or 0) to ConvID, whose result is the value written to the
                    ' ID column.
                    Value = ConvID(Value, "SELECT T_FWJ.ID, T_FWJ.KURZ,T_FWJ.LANG  FROM T_FWJ WHERE ISNULL(T_FWJ.UNZULASSIG,0)=0 ORDER BY T_FWJ.LDNR")
                Case "ID_T_ZUGANGSART"
                    Value = ConvID(Value, "SELECT T_ZUGANGSART.ID, T_ZUGANGSART.KURZ,T_ZUGANGSART.LANG  FROM T_ZUGANGSART WHERE ISNULL(T_ZUGANGSART.UNZULASSIG,0)=0 ORDER BY T_ZUGANGSART.LDNR")
                Case "ID_T_EINSCHLAGSART"
                    Value = ConvID(Value, "SELECT T_EINSCHLAGSART.ID, T_EINSCHLAGSART.KURZ,T_EINSCHLAGSART.LANG  FROM T_EINSCHLAGSART WHERE ISNULL(T_EINSCHLAGSART.UNZULASSIG,0)=0 ORDER BY T_EINSCHLAGSART.LDNR")
                Case "ID_T_RUECKEART"
                    Value = ConvID(Value, "SELECT T_RUECKEART.ID, T_RUECKEART.KURZ,T_RUECKEART.LANG  FROM T_RUECKEART WHERE ISNULL(T_RUECKEART.UNZULASSIG,0)=0 ORDER BY T_RUECKEART.LDNR")
                Case "ID_T_ABFUHR"
                    Value = ConvID(Value, "SELECT T_ABFUHR.ID, T_ABFUHR.KURZ,T_ABFUHR.LANG  FROM T_ABFUHR WHERE ISNULL(T_ABFUHR.UNZULASSIG,0)=0 ORDER BY T_ABFUHR.LDNR")
                Case "ID_T_FARBE"
                    Value = ConvID(Value, "SELECT ID,KURZ,LANG FROM T_FARBE WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY LDNR")
                Case "ID_T_LIEFERART_VK"
                    Value = ConvID(Value, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_VK,0)=1 ORDER BY T_LIEFERART.LDNR")
                Case "ID_T_LIEFERART_EK"
                    Value = ConvID(Value, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_EK,0)=1 ORDER BY T_LIEFERART.LDNR")
                Case "ID_T_PROJEKT"
                    Value = ConvID(Value, "SELECT T_PROJEKT.ID, T_PROJEKT.KURZ, T_PROJEKT.LANG FROM T_PROJEKT WHERE ISNULL(T_PROJEKT.UNZULASSIG,0)=0 ORDER BY T_PROJEKT.LDNR")
                Case "ID_T_OBJEKT"
                    Value = ConvID(Value, "SELECT T_OBJEKT.ID, T_OBJEKT.KURZ, T_OBJEKT.LANG FROM T_OBJEKT WHERE ISNULL(T_OBJEKT.UNZULASSIG,0)=0 ORDER BY T_OBJEKT.LDNR")
                Case "ID_T_ABFUHRSTATUS"
                    Value = ConvID(Value, "SELECT T_ABFUHRSTATUS.ID, T_ABFUHRSTATUS.KURZ,T_ABFUHRSTATUS.LANG  FROM T_ABFUHRSTATUS WHERE ISNULL(T_ABFUHRSTATUS.UNZULASSIG,0)=0 ORDER BY T_ABFUHRSTATUS.LDNR")
                Case "ID_T_WEGEZUSTAND"
                    Value = ConvID(Value, "SELECT T_WEGEZUSTAND.ID,T_WEGEZUSTAND.NUMMER, T_WEGEZUSTAND.KURZ  FROM T_WEGEZUSTAND WHERE ISNULL(T_WEGEZUSTAND.UNZULASSIG,0)=0 ORDER BY T_WEGEZUSTAND.LDNR")
                Case "ID_ADR_WB"
                    'NUR ERSTMALS WERTE EINTRAGEN, NACHTRÄGLICH DARF WBNR. NICHT GEÄNDERT WERDEN
                    'D.H. NUR INSERT EINES ID's, aber
                    'KEIN UPDATE.
                    'Bei Änderung gibt es dann Umbuchungen bereits bestehender Hiebe, die es zu vermeiden gilt.
                    If ID_HAB <> 0 Then
                        ' The address helper is called only when a HAB record exists. Value is
                        ' passed before quoting, so it sees the raw import text.
                        Hab_Rech_Data_ADR("WALDB", Value, ID_HAB)
                    End If
                    ' Values for HAB_RECH_DATA stay unquoted because that table is handled by
                    ' helper calls, not by an SQL statement built here.
                    If TABLE_WFP <> "HAB_RECH_DATA" Then
                        Value = SqlWert(Value)
                    End If

                Case "BEMERKUNG", "BEMERKUNG_INTERN", "BEMERKUNG_EXTERN"
                    ' Remarks keep up to 2000 characters and use an N'' literal so non-ASCII text
                    ' survives.
                    Value = "N'" & Mid(Value, 1, 2000).Replace("'", "''") & "'"
                Case "LAGERORT", "ABFRACHTUNGS_ORT"
                    Value = "'" & Mid(Value, 1, 50).Replace("'", "''") & "'"
                Case "LAGERPLATZ"
                    Value = "'" & Mid(Value, 1, 150).Replace("'", "''") & "'"

                Case "IST_HOLZSCHUTZ"
                    ' Stricter than the FREICHECK rule: only ja, in any case, or exactly 1 gives
                    ' 1, while true gives 0.
                    Value = IIf(Value.Equals("ja", StringComparison.CurrentCultureIgnoreCase) = True Or Value = "1", 1, 0)

                Case "NL_POLTER_ID"
                    Dim iValue As Integer
                    ' Assigning to an Integer throws on text that cannot be converted, such as
                    ' abc. Value then becomes empty and the field is not saved.
                    Try
                        iValue = Value
                        Value = iValue
                    Catch ex As Exception
                        Value = ""
                    End Try

                Case "ID_T_HABART"
                    Value = ConvID(Value, "SELECT T_HABART.ID,T_HABART.KURZ,T_HABART.LANG FROM T_HABART WHERE T_HABART.UNZULASSIG = 0")
                Case "ID_T_KLR_BETRIEBSNR"
                    Value = ConvID(Value, "SELECT T_KLR_BETRIEBSNR.ID, T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG FROM T_KLR_BETRIEBSNR WHERE T_KLR_BETRIEBSNR.UNZULASSIG = 0")
                Case "ID_T_KLR_PROJEKT"
                    Value = ConvID(Value, "SELECT T_KLR_PROJEKT.ID, T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG FROM T_KLR_PROJEKT WHERE T_KLR_PROJEKT.UNZULASSIG = 0")
                Case "ID_T_KLR_ERLOESGRUPPE"
                    Value = ConvID(Value, "SELECT T_KLR_ERLOESGRUPPE.ID, T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG FROM T_KLR_ERLOESGRUPPE WHERE T_KLR_ERLOESGRUPPE.UNZULASSIG = 0")
                Case "ID_T_KLR_KOSTENTRAEGER"
                    Value = ConvID(Value, "SELECT T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG FROM T_KLR_KOSTENTRAEGER WHERE T_KLR_KOSTENTRAEGER.UNZULASSIG = 0")
                Case "ID_T_NA"
                    ' UNION ALL adds the MODELS_IMP_T_NA rows for this ID_MODELS, so their NUTZ
                    ' text is also resolved to the ID_T_NA it maps to.
                    Value = ConvID(Value, "Select ID,KURZ FROM T_NA WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL Select ID_T_NA,NUTZ FROM MODELS_IMP_T_NA WHERE ID_MODELS = " & ID_MODELS)
                Case "ID_T_KALAMITAET"
                    Value = ConvID(Value, "Select ID,KURZ FROM T_KALAMITAET WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL Select ID_T_KALAMITAET,KAL FROM MODELS_IMP_T_KALAMITAET WHERE ID_MODELS = " & ID_MODELS)
                Case "ID_T_QUASATOR"
                    ' strSQL keeps the raw import text, because Value is overwritten by the first
                    ' lookup and the second lookup needs the original.
                    Dim strSQL As String = Value
                    ' Entries are limited to the current ID_ACL and to the given ID_ADR_WALDB.
                    ' With ID_ADR_WALDB 0 the filter becomes ID_ADR_WB IS NULL; with 42 it becomes
                    ' ID_ADR_WB = 42.
                    Value = ConvID(strSQL, "SELECT ID,ORTSNAME,WO1_LANG FROM T_QUASATOR WHERE ISNULL(T_QUASATOR.UNZULASSIG,0) = 0 AND T_QUASATOR.ID_ACL_ORG = " & C_SharedData.ID_ACL & " AND ID_ADR_WB" _
                                               & IIf(ID_ADR_WALDB = 0, " IS NULL", " = " & ID_ADR_WALDB))
                    ' An empty result from the ORTSNAME/WO1_LANG lookup triggers a second lookup
                    ' over WO2_LANG and WO3_LANG.
                    If Value = "" Then
                        Value = ConvID(strSQL, "Select ID, WO2_LANG, WO3_LANG FROM T_QUASATOR WHERE ISNULL(T_QUASATOR.UNZULASSIG, 0) = 0 And T_QUASATOR.ID_ACL_ORG = " & C_SharedData.ID_ACL & " And ID_ADR_WB" _
                                               & IIf(ID_ADR_WALDB = 0, " Is NULL", " = " & ID_ADR_WALDB))
                    End If
                Case "ID_AUFTRAG_KOPF"
                    Dim WhereACL As String = ""
                    ' Only these three import types restrict orders by ACL. Every other type
                    ' searches all orders that have no DATUM_ABSCHLIESEN.
                    Select Case ImportTyp
                        Case "IMPORTNGDATEI", "IMPORTNG", "IMPORTFHP"
                            Dim dtEInst_ACL As DataTable = C_Data.Table("SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID = " & C_SharedData.ID_ACL)
                            If dtEInst_ACL.Rows.Count <> 0 Then
                                ' The first non-empty level from ID_ACL_0 to ID_ACL_4 becomes the
                                ' filter. With ID_ACL_0 empty and ID_ACL_1 = 7 the filter is
                                ' ACL.ID_ACL_1 = 7. With no ACL row or all levels empty, no filter
                                ' is added.
                                If dtEInst_ACL.Rows(0)("ID_ACL_0").ToString <> "" Then
                                    WhereACL = "ACL.ID_ACL_0 = " & dtEInst_ACL.Rows(0)("ID_ACL_0").ToString
                                ElseIf dtEInst_ACL.Rows(0)("ID_ACL_1").ToString <> "" Then
                                    WhereACL = "ACL.ID_ACL_1 = " & dtEInst_ACL.Rows(0)("ID_ACL_1").ToString
                                ElseIf dtEInst_ACL.Rows(0)("ID_ACL_2").ToString <> "" Then
                                    WhereACL = "ACL.ID_ACL_2 = " & dtEInst_ACL.Rows(0)("ID_ACL_2").ToString
                                ElseIf dtEInst_ACL.Rows(0)("ID_ACL_3").ToString <> "" Then
                                    WhereACL = "ACL.ID_ACL_3 = " & dtEInst_ACL.Rows(0)("ID_ACL_3").ToString
                                ElseIf dtEInst_ACL.Rows(0)("ID_ACL_4").ToString <> "" Then
                                    WhereACL = "ACL.ID_ACL_4 = " & dtEInst_ACL.Rows(0)("ID_ACL_4").ToString
                                End If
                            End If
                            dtEInst_ACL = Nothing
                    End Select

                    Value = ConvID(Value, "Select AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME As LANG FROM AUFTRAG_KOPF LEFT JOIN ACL On ACL.ID = ISNULL(AUFTRAG_KOPF.ID_ACL_ORG,AUFTRAG_KOPF.ID_ACL) WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN Is NULL" _
                                           & IIf(WhereACL = "", "", " AND " & WhereACL) & " ORDER BY AUFTRAG_KOPF.NUMMER")
                ' Value is cleared so that it stays empty unless a matching row is found below.
                Case "ID_T_RELTABLE1", "ID_T_RELTABLE2", "ID_T_RELTABLE3", "ID_T_RELTABLE4", "ID_T_RELTABLE5", "ID_T_RELTABLE6", "ID_T_RELTABLE7", "ID_T_RELTABLE8", "ID_T_RELTABLE9", "ID_T_RELTABLE10"
                    Dim _Value As String = Value
                    Value = ""
                    Dim Modul As String = ""
                    ' Any other TABLE_WFP leaves Modul empty. The loop then exits at once with
                    ' Value empty, and the function returns False.
                    Select Case TABLE_WFP
                        Case "HAB_KOPF_DEF", "HAB_LOS_KOPF"
                            Modul = "HAB_KOPF"
                        Case "HAB_ZUSATZ"
                            Modul = "HAB"
                        Case "POLTER_FREE"
                            Modul = "POLTER"
                    End Select
                    ' Each row is matched on module, position and KURZ. Later matches overwrite
                    ' earlier ones, so with a duplicate KURZ the last row's ID wins. With no
                    ' match, a new entry is inserted, dtReltable is reloaded and the search
                    ' repeats once. The loop ends on a match, an empty Modul, empty input or
                    ' after one insert.
                    Dim bEingefuegt As Boolean = False
                    Do
                        Dim a As Integer
                        For a = 0 To dtReltable.Rows.Count - 1
                            If Modul <> "" Then
                                If dtReltable.Rows(a)("MODUL") = Modul Then
                                    ' ID_T_RELTABLE has 13 characters, so Mid from position 14
                                    ' yields the position number: ID_T_RELTABLE10 gives 10.
                                    If dtReltable.Rows(a)("POS") = Mid(FIELD_WFP, 14) Then
                                        If dtReltable.Rows(a)("KURZ") = _Value Then
                                            Value = dtReltable.Rows(a)("ID")
                                        End If
                                    End If
                                End If
                            End If

                        Next
                        If Modul <> "" And Value = "" Then

                            If _Value = "" Or bEingefuegt Then Exit Do
                            bEingefuegt = True
                            ' The new ID is MAX(ID)+1 computed inside the statement. KURZ and LANG
                            ' both get the raw text, and the relation type comes from
                            ' EINST_REL_POS for this module and position.
                            SQL = "INSERT INTO T_RELTABLE (ID,ID_T_RELTABLE_TYP,KURZ,LANG) " & _
                            "Select A.ID,EINST_REL_POS.ID_T_RELTABLE_TYP,'" & _
                            _Value.Replace("'", "''") & "','" & _
                            _Value.Replace("'", "''") & "' " & _
                            "FROM EINST_REL_POS " & _
                            "INNER JOIN (SELECT ISNULL(MAX(ID),0)+1 AS ID FROM T_RELTABLE) A ON 1=1 " & _
                            "WHERE EINST_REL_POS.MODUL = '" & Modul & "' " & _
                            "AND EINST_REL_POS.POS = " & Mid(FIELD_WFP, 14)
                            Call C_Data.ExecuteSQL(SQL)
                            ' Replacing the shared dtReltable lets the next pass, and later calls,
                            ' find the new row. The query has the same filters, so the inserted
                            ' entry must satisfy them to be matched.
                            dtReltable = C_Data.Table("SELECT T_RELTABLE.ID, T_RELTABLE.KURZ,EINST_REL_POS.MODUL,EINST_REL_POS.POS FROM T_RELTABLE" _
                                                        & " INNER JOIN EINST_REL_POS ON EINST_REL_POS.ID_T_RELTABLE_TYP = T_RELTABLE.ID_T_RELTABLE_TYP" _
                                                        & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " _
                                                        & " AND EINST_REL_POS.MODUL IN ('HAB_KOPF','HAB','POLTER')" _
                                                        & " AND EINST_REL_POS.POS IN (1,2,3,4,5,6,7,8,9,10)" _
                                                        & C_Selection.ACL("T_RELTABLE", C_SharedData.ID_ACL))
                        Else
                            Exit Do
                        End If
                    Loop
                Case "FREITEXT1", "FREITEXT2", "FREITEXT3", "FREITEXT4", "FREITEXT5"
                    Value = "N'" & Mid(Value, 1, 50).Replace("'", "''") & "'"
                Case "FREINUM1", "FREINUM2", "FREINUM3", "FREINUM4", "FREINUM5"
                    ' Formatting 0 as 0.0 in the current culture and taking the second character
                    ' yields the decimal separator, for example "," under German settings.
                    Dim Puntk As String = Mid(Format(0, "0.0"), 2, 1)
                    Select Case Puntk
                        Case "."
                            ' Both separators are mapped to the culture's separator before
                            ' conversion. The Double conversion uses the current culture, so 3,5
                            ' and 3.5 both parse under either culture.
                            Value = Value.Replace(",", ".")
                        Case ","
                            Value = Value.Replace(".", ",")
                    End Select
                    ' A leading separator gets a zero: .5 becomes 0.5, or 0,5 under a comma
                    ' culture.
                    If Mid(Value, 1, 1) = "." Or Mid(Value, 1, 1) = "," Then
                        Value = "0" & Value
                    End If
                    Try
                        Dim zahl As Double = Value
                        ' Two decimals, more than 11 characters without sign leaves Value empty,
                        ' comma turned into a dot for SQL. German culture, "1234,5" gives
                        ' "1234,50", then "1234.50".
                        Value = Format(zahl, "0.00")
                        ' Eleven characters allow eight integer digits plus the separator and two
                        ' decimals, so 99999999.99 is the largest magnitude kept.
                        If Len(Value.TrimStart("-"c)) > 11 Then Value = ""
                        Value = Value.Replace(",", ".")
                    Catch ex As Exception
                        Value = ""
                    End Try
                Case Else
                    If TABLE_WFP <> "HAB_RECH_DATA" Then
                        Value = SqlWert(Value)
                    End If
            End Select

            ' A conversion that produced nothing, such as an unknown code or a bad number, stops
            ' here without building a statement.
            If Value = "" Then
                SavedtFeld = False
                Exit Function

            Else
                SQL = ""

                Select Case TABLE_WFP
                    Case "HAB_KOPF"
                        ' For IMPORTFHP, NAME and LOSNR on HAB_KOPF are blanked. The UPDATE text
                        ' is still built, but the Value check at the end returns False for them.
                        If ImportTyp = "IMPORTFHP" Then
                            If FIELD_WFP = "NAME" Or
                               FIELD_WFP = "LOSNR" Then
                                Value = ""
                            End If
                        End If
                        ' Each table is updated only when its own key is positive. Otherwise SQL
                        ' stays empty and the function returns False.
                        If ID_HAB_KOPF > 0 Then
                            SQL = "UPDATE HAB_KOPF SET " _
                            & FIELD_WFP & " = " & Value _
                            & " WHERE ID = " & ID_HAB_KOPF
                        End If

                    Case "HAB_KOPF_DEF"
                        If ID_HAB_KOPF > 0 Then
                            SQL = "UPDATE HAB_KOPF_DEF SET " _
                            & FIELD_WFP & " = " & Value _
                            & " WHERE ID_HAB_KOPF = " & ID_HAB_KOPF
                        End If
                    Case "HAB_LOS_KOPF"
                        If ID_HAB_LOS_KOPF > 0 Then
                            SQL = "UPDATE HAB_LOS_KOPF SET " _
                            & FIELD_WFP & " = " & Value _
                            & " WHERE ID = " & ID_HAB_LOS_KOPF
                        End If
                    Case "HAB_ZUSATZ"
                        If ID_HAB > 0 Then
                            SQL = "UPDATE HAB_ZUSATZ SET " _
                            & FIELD_WFP & " = " & Value _
                            & " WHERE ID_HAB = " & ID_HAB
                        End If

                    Case "POLTER"
                        If ID_POLTER > 0 Then
                            SQL = "UPDATE POLTER SET " _
                            & FIELD_WFP & " = " & Value _
                            & " WHERE ID = " & ID_POLTER
                        End If
                    Case "POLTER_FREE"
                        If ID_POLTER > 0 Then
                            ' A single batch updates the existing POLTER_FREE row for this pile or
                            ' inserts one when none exists, so the first free field creates the
                            ' row.
                            SQL = "IF (SELECT COUNT(ID) FROM POLTER_FREE WHERE ID_POLTER = " & ID_POLTER & ") >= 1 " _
                                & "UPDATE POLTER_FREE SET " & FIELD_WFP & " = " & Value _
                                & " WHERE ID_POLTER = " & ID_POLTER _
                                & " ELSE INSERT INTO POLTER_FREE (ID_POLTER," & FIELD_WFP & ") VALUES (" & ID_POLTER & "," & Value & ")"

                        End If
                    Case "HAB_RECH_DATA"
                        Dim kenn As Boolean = False
                        ' The part of FIELD_WFP after the seven-character prefix is passed to the
                        ' helper named by that prefix.
                        If Mid(FIELD_WFP, 1, 7) = "HRD_ADR" And ID_HAB > 0 Then
                            Hab_Rech_Data_ADR(Mid(FIELD_WFP, 8), Value, ID_HAB)
                            kenn = True
                        End If
                        If Mid(FIELD_WFP, 1, 7) = "HRD_VRT" And ID_HAB > 0 Then
                            Hab_Rech_Data_Vertrag(Mid(FIELD_WFP, 8), Value, ID_HAB)
                            kenn = True
                        End If
                        If Mid(FIELD_WFP, 1, 7) = "HRD_PRS" And ID_HAB > 0 Then
                            Hab_Rech_Data_Preis(Mid(FIELD_WFP, 8), Value, ID_HAB)

                        End If
                        ' Certificates are refilled only after address or contract changes; a
                        ' price change alone does not trigger it. No SQL is built here, so this
                        ' path returns False.
                        If kenn = True Then
                            Call c_hab.Fill_HabZertifikateByID(ID_HAB, "HAB")
                        End If
                    Case "HAB"
                        If ID_HAB > 0 Then
                            SQL = "UPDATE HAB SET " _
                                & FIELD_WFP & " = " & Value _
                                & " WHERE ID = " & ID_HAB
                        End If
                End Select

                If SQL <> "" And Value <> "" Then '-->> 19.09.2017  Ergänzt Value <> ""
                    ' For these two import types the statement is built and True is returned, but
                    ' nothing is executed here.
                    If ImportTyp = "IMPORTFHP" Or ImportTyp = "IMPORTWFP" Then
                        SavedtFeld = True

                    Else
                        Call C_Data.ExecuteSQL(SQL)
                        SavedtFeld = True
                    End If

                Else
                    SavedtFeld = False
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns Value unchanged when it parses as a number in invariant culture, otherwise a quoted
    ''' N'' literal with doubled quotes. For example, 12.5 stays 12.5, 1e3 stays 1e3, 12,5 becomes
    ''' N'12,5' and O'Neil becomes N'O''Neil'.
    ''' </summary>
    Private Shared Function SqlWert(Value As String) As String
        ' An empty string is returned as is, so callers' empty checks still stop the write.
        If Value = "" Then Return Value
        Dim zahl As Decimal
        If Decimal.TryParse(Value, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, zahl) Then
            Return Value
        End If
        Return "N'" & Value.Replace("'", "''") & "'"
    End Function

End Class
