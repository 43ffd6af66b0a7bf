' Imports records from an XML export into SQL Server tables: one WPV_KOPF header row at a time,
' then that header's plan, proof and document children, their Gemarkung and Quasator links, and
' finally exported deletions. The child methods look up their header by GUID, so SyncTableWPV_KOPF
' must run first for the same GUID. Each child is matched by GUID. It is dropped when the local
' deletion log is at least as new as its edit, inserted with placeholder audit values, or updated
' only when its change time is strictly newer. A second pass then stamps the source audit columns
' and this instance's import time.
Imports Microsoft.Data.SqlClient
Imports System.Xml.Linq
Imports System.Globalization
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc
Imports LanviVo.C_SharedData

''' <summary>
''' All public sync methods report through the same ByRef trio. On failure, strMsg receives a user
''' message built by MeldungText. strSQL is left holding the last statement built, so the caller can
''' show it. LogImpExp carries the current table, the record GUID, the error text and the success
''' flag.
''' </summary>
Public Class C_SyncWPV

    ''' <summary>
    ''' Taken once when the instance is created, not per call. Every LAST_WPV_IMP value this
    ''' instance writes, across all tables, therefore carries the same timestamp, and rows from one
    ''' run can be found together.
    ''' </summary>
    Private ReadOnly _DatumLastImp As DateTime = DateTime.Now

    ''' <summary>
    ''' Embedded in SQL text as dd.MM.yyyy HH:mm:ss and read back by CONVERT style 104, which SQL
    ''' Server defines as the dd.mm.yyyy format.
    ''' </summary>
    Public ReadOnly Property GetTimeImport() As DateTime
        Get
            Return _DatumLastImp
        End Get
    End Property

    ''' <summary>
    ''' Turns decimal text from the XML into an SQL numeric literal. Commas become points, and the
    ''' value is parsed and printed with the invariant culture. So '12,5' and '12.5' both yield 12.5
    ''' whatever the machine culture is. An empty string yields the keyword NULL. Text with both
    ''' separators or non-numeric text makes Decimal.Parse throw FormatException, which is not
    ''' caught here.
    ''' </summary>
    Private Shared Function SqlNumber(ByVal strValue As String) As String
        If strValue = "" Then Return "NULL"
        Return Decimal.Parse(Replace(strValue, ",", "."), NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Turns integer text into an SQL literal and falls back to lngDefault when the text is empty.
    ''' Callers pass ID_User, so a missing user id becomes the importing user. '42' yields 42, an
    ''' empty value with default 7 yields 7, and '4.2' throws from Long.Parse.
    ''' </summary>
    Private Shared Function SqlInteger(ByVal strValue As String, ByVal lngDefault As Long) As String
        If strValue = "" Then Return lngDefault.ToString(CultureInfo.InvariantCulture)
        Return Long.Parse(strValue, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Decides whether an incoming record must be skipped because it was deleted locally after its
    ''' last edit. Only the first log row for the table and GUID is examined. A deletion time equal
    ''' to or later than the edit time counts as deleted. A deletion logged at 10:00 with an edit at
    ''' 09:00 gives True, an edit at 10:30 gives False, and no log row gives False. strDatumAnderung
    ''' is parsed with CDate in the current culture only once a log row exists.
    ''' </summary>
    Private Function IsDeletedRecord(ByVal strTable As String, ByVal strGuid As String, ByVal strDatumAnderung As String) As Boolean

        Dim strSQL As String = " SELECT DATUM  FROM WPV_LOSCHEN_LOG WHERE TABLE_NAME ='" & strTable & "' AND GUID ='" & Replace(strGuid, "'", "''") & "'"
        Dim dt As DataTable = Table(strSQL)
        Dim dtDeletedTime As Date
        Dim dtEditTime As Date
        IsDeletedRecord = False
        If dt.Rows.Count = 0 Then
            IsDeletedRecord = False
            Exit Function
        End If

        dtDeletedTime = CDate(dt.Rows(0).Item("DATUM"))
        dtEditTime = CDate(strDatumAnderung)
        If dtDeletedTime < dtEditTime Then
            IsDeletedRecord = False
        Else
            IsDeletedRecord = True
        End If

    End Function

    ''' <summary>
    ''' Imports one header row dr into WPV_KOPF. It returns False, with strMsg and LogImpExp.Fehler
    ''' set, when the number is empty, when the address, T_FWJ code or ACL cannot be resolved, or
    ''' when another header already uses the same address, number and T_FWJ. It returns True both
    ''' after writing and when nothing needed writing. bolWPVExist tells the caller whether a local
    ''' header for the GUID now exists.
    ''' </summary>
    Public Function SyncTableWPV_KOPF(ByVal ObneZo_WPV As XDocument, ByVal dr As DataRow, ByRef strMsg As String, _
                               ByRef strSQL As String, ByRef bolWPVExist As Boolean, ByRef LogImpExp As C_LogImpExp) As Boolean

        Dim ID_ADR As Integer
        Dim ID_T_KAT_WPV As Integer
        Dim ID_T_FWJ As Integer
        Dim ID_ACL As Integer

        Dim NUMMER As String = ""
        Dim ID_WPV_KOPF As Integer = 0


        SyncTableWPV_KOPF = False
        ' The log is tagged before any check, so an early exit still reports which record failed.
        LogImpExp.Table = "WPV"
        LogImpExp.GuidRec = dr("GUID").ToString

        Dim wpvHeader = From HEADER In ObneZo_WPV.Elements("WPV").Elements("HEADER")
                        Select HEADER

        strSQL = ""
        ' An empty header number aborts at once, before any lookup query runs.
        If dr("NUMMER").ToString = "" Then

            LogImpExp.Fehler = "NUMMER ist " & IIf(dr("NUMMER").ToString = "", "Leer", dr("NUMMER").ToString) & "$"
            strMsg = MeldungText("FE-GL-23{Nummer: " & IIf(dr("NUMMER").ToString = "", "Leer", dr("NUMMER").ToString) & "}")
            Exit Function
        End If

        ' The address must be found by GUID and must not be flagged UNZULASSIG. It must also have
        ' at least one address category whose IST_WALDBESITZER flag is 1. The LEFT JOINs can
        ' return several rows per address; only the first ID is taken.
        strSQL = "SELECT ADR.ID FROM ADR " & _
               " LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID " & _
               " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS " & _
               " WHERE ISNULL(T_KAT_ADRESS.IST_WALDBESITZER,0) = 1 AND ADR.UNZULASSIG=0 " & _
               " AND ADR.GUID = '" & Replace(dr("ADR_GUID").ToString, "'", "''") & "'"
        ' AndAlso short-circuits, so no query runs for an empty ADR_GUID. When the query finds
        ' rows, it is executed a second time to read the ID.
        If dr("ADR_GUID").ToString <> "" AndAlso Table(strSQL).Rows.Count > 0 Then

            ID_ADR = CInt(Table(strSQL).Rows(0).Item(0))
        Else
            strMsg = MeldungText("FE-GL-23{Addresse: " & IIf(dr("ADR_GUID").ToString = "", "Leer", dr("ADR_GUID").ToString) & "}")
            LogImpExp.Fehler = strMsg
            Exit Function
        End If

        ' NUMMER stays an empty string unless some header already stores this exact number. That
        ' stored value, not dr's, feeds the duplicate check further down.
        strSQL = "SELECT WPV_KOPF.NUMMER FROM WPV_KOPF WHERE WPV_KOPF.NUMMER = '" & Replace(dr("NUMMER").ToString, "'", "''") & "'"
        If Table(strSQL).Rows.Count > 0 Then
            NUMMER = CStr(Table(strSQL).Rows(0).Item(0))
        End If


        ' The T_FWJ code is required. An empty code or an unknown KURZ aborts with a message
        ' naming the code.
        strSQL = "SELECT T_FWJ.ID FROM T_FWJ WHERE T_FWJ.KURZ = '" & Replace(dr("T_FWJ_KURZ").ToString, "'", "''") & "'"
        If dr("T_FWJ_KURZ").ToString <> "" AndAlso Table(strSQL).Rows.Count > 0 Then
            ID_T_FWJ = CInt(Table(strSQL).Rows(0).Item(0))
        Else
            strMsg = MeldungText("FE-GL-23{FWJ: " & IIf(dr("T_FWJ_KURZ").ToString = "", "Leer", dr("T_FWJ_KURZ").ToString) & "}")
            LogImpExp.Fehler = "T_FWJ_KURZ ist nicht gefunden: " & IIf(dr("T_FWJ_KURZ").ToString = "", "Leer", dr("T_FWJ_KURZ").ToString)
            Exit Function
        End If

        ' The category is optional. When the code is empty or unknown, ID_T_KAT_WPV stays 0 and
        ' the final UPDATE writes NULL.
        strSQL = "SELECT T_KAT_WPV.ID FROM T_KAT_WPV WHERE T_KAT_WPV.KURZ = '" & Replace(dr("T_KAT_WPV_KURZ").ToString, "'", "''") & "'"
        If dr("T_KAT_WPV_KURZ").ToString <> "" AndAlso Table(strSQL).Rows.Count > 0 Then
            ID_T_KAT_WPV = CInt(Table(strSQL).Rows(0).Item(0))

        End If


        ' Val reads the leading number of the ID_ACL text, so '12' builds 'ACL.ID =012', which SQL
        ' Server evaluates as 12. An empty value gives 0 and '=00'. The ACL must also not be
        ' flagged UNZULASSIG.
        strSQL = "SELECT COUNT(ACL.ID) " & _
                " FROM ACL WHERE ISNULL(ACL.UNZULASSIG,0) = 0 AND ACL.ID =0" & CLng(Val(dr("ID_ACL").ToString))
        ' COUNT always returns exactly one row, so Rows(0) exists even when no ACL matches and the
        ' count is 0.
        If Table(strSQL).Rows(0).Item(0) > 0 Then
            ID_ACL = CInt(dr("ID_ACL").ToString)
        Else
            LogImpExp.Fehler = "ID_ACL ist nicht gefunden: " & IIf(dr("ID_ACL").ToString = "", "Leer", dr("ID_ACL").ToString)
            strMsg = MeldungText("FE-GL-23{ACL ist nicht gefunden: " & IIf(dr("ACLKURZ").ToString = "", "Leer", dr("ACLKURZ").ToString) & "}")
            Exit Function
        End If

        ' Rejects the import when a different GUID already owns a header with this address, number
        ' and T_FWJ. A header with the same GUID is excluded here and treated as an update below.
        ' When no header yet carries the incoming number, NUMMER is empty, so the check compares
        ' against an empty number.
        strSQL = " SELECT WPV_KOPF.ID FROM WPV_KOPF " & _
                " WHERE  WPV_KOPF.ID_ADR = " & ID_ADR & " AND WPV_KOPF.NUMMER ='" & Replace(NUMMER, "'", "''") & "' AND WPV_KOPF.ID_T_FWJ = " & ID_T_FWJ & " AND WPV_KOPF.GUID <> '" & Replace(dr("GUID").ToString, "'", "''") & "'"
        Dim dt As DataTable = Table(strSQL)
        If dt.Rows.Count > 0 Then
            strMsg = "WPV mit Nummer existiert bereits."
            LogImpExp.Fehler = "WPV mit Nummer existiert bereits. Nummer: " & NUMMER
            Exit Function

        End If

        ' Matching by GUID decides insert versus update. A hit keeps the local ID and marks the
        ' header as existing.
        strSQL = "SELECT WPV_KOPF.ID FROM WPV_KOPF WHERE WPV_KOPF.GUID ='" & Replace(dr("GUID").ToString, "'", "''") & "'"
        dt = Table(strSQL)
        If dt.Rows.Count > 0 Then

            ID_WPV_KOPF = CInt(Table(strSQL).Rows(0).Item(0))
            bolWPVExist = True
        Else '  wenn record unterordnungen hat und Das mainRecord gelöscht 
            ' For a header unknown locally, the later of DATUM_ANDERUNG and DATUM_ANDERUNG_SUBDATA
            ' is used as its edit time. Example: header edited at 08:00, a child at 11:00,
            ' deletion logged at 10:00. Then 11:00 is compared, IsDeletedRecord returns False, and
            ' the header is imported again.
            Dim StrDatumAnderung As String = dr("DATUM_ANDERUNG").ToString
            If dr("DATUM_ANDERUNG_SUBDATA").ToString <> "" Then
                Dim dtmDatumAnderungHeader As Date = CDate(dr("DATUM_ANDERUNG_SUBDATA"))
                If CDate(dr("DATUM_ANDERUNG")) < dtmDatumAnderungHeader Then
                    StrDatumAnderung = dr("DATUM_ANDERUNG_SUBDATA").ToString
                Else
                    StrDatumAnderung = dr("DATUM_ANDERUNG").ToString
                End If
            End If
            ' A header deleted locally after its last edit returns True with bolWPVExist False.
            ' LogImpExp.IsSuccessful is left untouched on this path.
            If IsDeletedRecord("WPV_KOPF", dr("GUID").ToString, StrDatumAnderung) Then
                SyncTableWPV_KOPF = True
                bolWPVExist = False
                Exit Function
            End If

        End If
        ' The update comparison below uses DATUM_ANDERUNG alone, even when the subdata time
        ' decided the deletion check.
        Dim dtDatumAnderung As Date = CDate(dr("DATUM_ANDERUNG"))
        If ID_WPV_KOPF = 0 Then  ' Insert

            ' A new header is created through the stored procedure with only the key columns and
            ' the importing user. The UPDATE after this block then fills every other column,
            ' including GUID and the source change time.
            Dim ProcName As String = "wfp_WPV_KOPF_INS"
            Dim par() As SqlParameter = {ParBindInt32("ID_ADR", ID_ADR),
                                         ParBindNVarCh("NUMMER", 10, dr("NUMMER").ToString),
                                         ParBindInt32("ID_T_FWJ", ID_T_FWJ),
                                         ParBindNVarCh("BEMERKUNG", 200, dr("BEMERKUNG").ToString),
                                         ParBindInt32("ID_ACL", ID_ACL),
                                         ParBindInt32("ID_USERS", ID_User),
                                         ParBindInt32("ID_USERS_AND", ID_User)}
            ' The first cell of the procedure's result is read as the new header ID, which the
            ' UPDATE below targets.
            ID_WPV_KOPF = CInt(Table(ProcName, par).Rows(0).Item(0))
            bolWPVExist = True
        Else

            ' An existing header is rewritten only when the incoming change time is strictly
            ' newer. Equal or older times count as already imported and return True without
            ' touching the row. The '=0' prefix turns ID 57 into '057', which SQL Server evaluates
            ' as 57.
            strSQL = "SELECT DATUM_ANDERUNG FROM WPV_KOPF WHERE ID =0" & ID_WPV_KOPF
            Dim dtDatumAndernTab As Date = CDate(Table(strSQL).Rows(0).Item("DATUM_ANDERUNG"))
            If dtDatumAnderung <= dtDatumAndernTab Then
                SyncTableWPV_KOPF = True
                Exit Function
            End If
        End If

        ' Shared by the insert and update paths. Empty strings become NULL, and dates are embedded
        ' as text for CONVERT style 104. An empty DATUM_ANDERUNG falls back to GETDATE(). Writing
        ' the source DATUM_ANDERUNG back lets the next import's strict comparison skip an
        ' unchanged header. An ID_T_KAT_WPV of 0 becomes NULL.
        strSQL = "UPDATE WPV_KOPF" & _
                " SET NUMMER = '" & Replace(dr("NUMMER").ToString, "'", "''") & "', " & _
                  "BEMERKUNG= " & IIf(dr("BEMERKUNG").ToString = "", "NULL", "'" & Replace(dr("BEMERKUNG").ToString, "'", "''") & "'") & "," & _
                  " ID_ACL = " & ID_ACL & "," & _
                  " ID_USERS_ANDERUNG = " & ID_User & "," & _
                  " DATUM_ANDERUNG  = " & IIf(dr("DATUM_ANDERUNG").ToString = "", "GETDATE()", "CONVERT(DATETIME, '" & Replace(dr("DATUM_ANDERUNG").ToString, "'", "''") & "',104)") & "," & _
                  " GUID = " & IIf(dr("GUID").ToString = "", "NULL", "'" & Replace(dr("GUID").ToString, "'", "''") & "'") & "," & _
                  " ID_ADR=" & ID_ADR & "," & _
                  " ID_T_KAT_WPV = " & IIf(ID_T_KAT_WPV = 0, "NULL", ID_T_KAT_WPV) & "," & _
                  " ZAHLBETRAG = " & SqlNumber(dr("ZAHLBETRAG").ToString) & "," & _
                  " ZAHLDATUM = " & IIf(dr("ZAHLDATUM").ToString = "", "NULL", " CONVERT(datetime, '" & Replace(dr("ZAHLDATUM").ToString, "'", "''") & "', 104)") & "," & _
                  " LAUFZEITENDE = " & IIf(dr("LAUFZEITENDE").ToString = "", "NULL", " CONVERT(datetime, '" & Replace(dr("LAUFZEITENDE").ToString, "'", "''") & "', 104)") & "," & _
                  " LAUFZEITBEGINN = " & IIf(dr("LAUFZEITBEGINN").ToString = "", "NULL", " CONVERT(datetime, '" & Replace(dr("LAUFZEITBEGINN").ToString, "'", "''") & "', 104)") & "," & _
                  " LAST_WPV_IMP =  CONVERT(datetime, '" & GetTimeImport.ToString("dd.MM.yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "', 104) , " & _
                  " ID_T_FWJ= " & ID_T_FWJ & _
                 " WHERE ID=" & ID_WPV_KOPF
        ' Only the side effect of the UPDATE is needed; the returned table is discarded.
        Table(strSQL)
        SyncTableWPV_KOPF = True
        bolWPVExist = True
        ' IsSuccessful is set only here. The early True returns for deleted or unchanged headers
        ' leave it as it was.
        LogImpExp.IsSuccessful = True
    End Function

    ' WPV_PLAN
    Public Function SyncTableWPV_Plan(ByVal ObneZo_WPF As XDocument, ByVal strWPV_GUID As String, ByRef strMsg As String, _
                              ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean


        ' Imports the WPV_PLAN children of header strWPV_GUID. The header must already exist
        ' locally: Rows(0) on an empty result throws, and a header skipped as deleted (bolWPVExist
        ' False) has no row. A missing unit, measure or amount aborts the whole loop with False,
        ' leaving earlier plans of this header already written.
        Dim ID_WPV_KOPF As Integer = 0
        Dim strCurrentAdressCode As String = strWPV_GUID
        SyncTableWPV_Plan = False
        strSQL = "SELECT ID FROM WPV_KOPF WHERE GUID ='" & Replace(strWPV_GUID, "'", "''") & "'"
        ID_WPV_KOPF = CInt(Table(strSQL).Rows(0).Item(0))

        ' sq is a deferred LINQ query. sq.Count and every ElementAt below rerun the filter from
        ' the start, so each plan element is located by index on each access. Only plans whose
        ' WPV_KOPF_GUID text equals the header GUID are taken.
        Dim sq = From WPV_PLAN In ObneZo_WPF.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN")
                 Where WPV_PLAN.Elements("WPV_KOPF_GUID").Value = strCurrentAdressCode ' this WPV_KOPF

        ' A header without plans counts as success, and LogImpExp is not touched in that case.
        If sq.Any = False Then
            SyncTableWPV_Plan = True
            Exit Function
        End If

        For nFileDB = 0 To sq.Count - 1

            With sq
                LogImpExp.Table = "WPV_PLAN"
                ' For a missing element, Elements(...).Value returns Nothing, so ToString throws
                ' for a plan lacking GUID or any other tag read without an Any check.
                LogImpExp.GuidRec = .ElementAt(nFileDB).Elements("GUID").Value.ToString

                Dim ID_T_ME As Integer = 0
                Dim ID_T_MASSNAHME As Integer = 0
                Dim ID_T_NA As Integer = 0
                Dim ID_TSM_HAG_WPV As Integer = 0
                Dim ID_TSM_HSG_WPV As Integer = 0
                Dim ID_T_EINSCHLAGSART As Integer = 0
                Dim ID_WPV_PLAN As Integer = 0

                ' A plan known by GUID takes the update path. An unknown one is dropped when the
                ' deletion log is at least as new as its DATUM_ANDERUNG.
                strSQL = "SELECT WPV_PLAN.ID FROM WPV_PLAN WHERE WPV_PLAN.GUID ='" & Replace(.ElementAt(nFileDB).Elements("GUID").Value.ToString, "'", "''") & "'"
                If Table(strSQL).Rows.Count > 0 Then
                    ID_WPV_PLAN = CInt(Table(strSQL).Rows(0).Item(0))
                Else
                    If IsDeletedRecord("WPV_PLAN", .ElementAt(nFileDB).Elements("GUID").Value.ToString, .ElementAt(nFileDB).Elements("DATUM_ANDERUNG").Value.ToString) Then
                        Continue For
                    End If
                End If

                ' Parsed with CDate before the lookups, so an invalid change time throws even for
                ' a new plan.
                Dim dtDatumAnderung As Date = CDate(.ElementAt(nFileDB).Elements("DATUM_ANDERUNG").Value.ToString)

                ' The unit and the measure codes must each name an entry not flagged UNZULASSIG. A
                ' failure returns False at once for the whole header.
                strSQL = "SELECT T_ME.ID FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0) = 0 " & _
                       "AND T_ME.KURZ = '" & Replace(.ElementAt(nFileDB).Elements("T_ME_KURZ").Value.ToString, "'", "''") & "' "
                If Table(strSQL).Rows.Count > 0 Then
                    ID_T_ME = CInt(Table(strSQL).Rows(0).Item(0))
                Else
                    LogImpExp.Fehler = "T_ME.KURZ ist nicht gefunden. T_ME.KURZ =" & IIf(.ElementAt(nFileDB).Elements("T_ME_KURZ").Value.ToString = "", "Leer", .ElementAt(nFileDB).Elements("T_ME_KURZ").Value.ToString)
                    strMsg = MeldungText("FE-GL-23{ME: " & IIf(.ElementAt(nFileDB).Elements("T_ME_KURZ").Value.ToString = "", "Leer", .ElementAt(nFileDB).Elements("T_ME_KURZ").Value.ToString) & "}")
                    SyncTableWPV_Plan = False
                    Exit Function
                End If

                strSQL = "SELECT T_MASSNAHME.ID FROM T_MASSNAHME WHERE ISNULL(T_MASSNAHME.UNZULASSIG,0) = 0 " & _
                      "AND T_MASSNAHME.KURZ = '" & Replace(.ElementAt(nFileDB).Elements("T_MASSNAHME_KURZ").Value.ToString, "'", "''") & "' "
                If Table(strSQL).Rows.Count > 0 Then
                    ID_T_MASSNAHME = CInt(Table(strSQL).Rows(0).Item(0))
                Else
                    LogImpExp.Fehler = "T_MASSNAHME.KURZ ist nicht gefunden. T_MASSNAHME.KURZ =" & IIf(.ElementAt(nFileDB).Elements("T_MASSNAHME_KURZ").Value.ToString = "", "Leer", .ElementAt(nFileDB).Elements("T_MASSNAHME_KURZ").Value.ToString)
                    strMsg = MeldungText("FE-GL-23{T_MASSNAHME: " & IIf(.ElementAt(nFileDB).Elements("T_MASSNAHME_KURZ").Value.ToString = "", "Leer", .ElementAt(nFileDB).Elements("T_MASSNAHME_KURZ").Value.ToString) & "}")
                    SyncTableWPV_Plan = False
                    Exit Function
                End If

                ' MENGE_PLAN is only checked for emptiness here. SqlNumber later converts it and
                ' throws on non-numeric text.
                If .ElementAt(nFileDB).Elements("MENGE_PLAN").Value.ToString = "" Then
                    LogImpExp.Fehler = "MENGE_PLAN =" & IIf(.ElementAt(nFileDB).Elements("MENGE_PLAN").Value.ToString = "", "Leer", .ElementAt(nFileDB).Elements("MENGE_PLAN").Value.ToString)
                    strMsg = MeldungText("FE-GL-23{MENGE_PLAN: " & IIf(.ElementAt(nFileDB).Elements("MENGE_PLAN").Value.ToString = "", "Leer", .ElementAt(nFileDB).Elements("MENGE_PLAN").Value.ToString) & "}")
                    SyncTableWPV_Plan = False
                    Exit Function
                End If


                ' T_NA, the two TSM codes and T_EINSCHLAGSART are optional. An unmatched code
                ' leaves its ID at 0, which both the INSERT and the UPDATE write as NULL.
                strSQL = "SELECT T_NA.ID FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0) = 0 " & _
                     "AND T_NA.KURZ = '" & Replace(.ElementAt(nFileDB).Elements("T_NA_KURZ").Value.ToString, "'", "''") & "'"
                If Table(strSQL).Rows.Count > 0 Then
                    ID_T_NA = CInt(Table(strSQL).Rows(0).Item(0))
                End If

                strSQL = "SELECT TSM_HAG_WPV.ID FROM TSM_HAG_WPV " & _
                         "WHERE TSM_HAG_WPV.KURZ = '" & Replace(.ElementAt(nFileDB).Elements("TSM_HAG_WPV_KURZ").Value.ToString, "'", "''") & "'"
                If Table(strSQL).Rows.Count > 0 Then
                    ID_TSM_HAG_WPV = CInt(Table(strSQL).Rows(0).Item(0))
                End If

                strSQL = "SELECT TSM_HSG_WPV.ID FROM TSM_HSG_WPV WHERE TSM_HSG_WPV.KURZ = '" & Replace(.ElementAt(nFileDB).Elements("TSM_HSG_WPV_KURZ").Value.ToString, "'", "''") & "'"
                If Table(strSQL).Rows.Count > 0 Then
                    ID_TSM_HSG_WPV = CInt(Table(strSQL).Rows(0).Item(0))
                End If


                ' T_EINSCHLAGSART_KURZ is the only plan tag checked with Any first, so plans
                ' exported without it still import.
                If .ElementAt(nFileDB).Elements("T_EINSCHLAGSART_KURZ").Any Then
                    strSQL = "SELECT T_EINSCHLAGSART.ID FROM T_EINSCHLAGSART" &
                                    " WHERE T_EINSCHLAGSART.KURZ = '" & Replace(.ElementAt(nFileDB).Elements("T_EINSCHLAGSART_KURZ").Value.ToString, "'", "''") & "'"
                    Dim dt As DataTable = Table(strSQL)
                    If dt.Rows.Count > 0 Then
                        ID_T_EINSCHLAGSART = CInt(Table(strSQL).Rows(0).Item(0))
                    End If
                End If


                If ID_WPV_PLAN = 0 Then  ' Insert
                    ' Inserts with GETDATE() placeholders for DATUM and DATUM_ANDERUNG and the
                    ' importing user as both users. SELECT SCOPE_IDENTITY() in the same batch
                    ' returns the identity created by this insert. JAHR_WIEDERKEHR goes through
                    ' CBool: 'True' or any non-zero number gives 1, 'False' or 0 gives 0, and an
                    ' empty value throws.
                    strSQL = " INSERT INTO WPV_PLAN ( ID_WPV_KOPF,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG, ID_TSM_HAG_WPV,ID_TSM_HSG_WPV," & _
                            "ID_T_NA,ID_T_MASSNAHME,ID_T_ME,ID_T_EINSCHLAGSART, " & _
                            " MENGE_PLAN,HEKTAR,ORTSNAME, BESCHREIBUNG,AUSFUEHRUNG,JAHR_WIEDERKEHR,DATUM_PLAN,DATUM_ERLEDIGT,GUID) " & _
                            " VALUES (" & ID_WPV_KOPF & "," & ID_User & "," & ID_User & ", GETDATE() , GETDATE() ," & IIf(ID_TSM_HAG_WPV = 0, "NULL", ID_TSM_HAG_WPV) & "," & IIf(ID_TSM_HSG_WPV = 0, "NULL", ID_TSM_HSG_WPV) & "," & IIf(ID_T_NA = 0, "NULL", ID_T_NA) & "," & IIf(ID_T_MASSNAHME = 0, "NULL", ID_T_MASSNAHME) & "," & IIf(ID_T_ME = 0, "NULL", ID_T_ME) & "," & IIf(ID_T_EINSCHLAGSART = 0, "NULL", ID_T_EINSCHLAGSART) & "," & _
                            SqlNumber(.ElementAt(nFileDB).Elements("MENGE_PLAN").Value.ToString) & "," & _
                            SqlNumber(.ElementAt(nFileDB).Elements("HEKTAR").Value.ToString) & "," & _
                            IIf(.ElementAt(nFileDB).Elements("ORTSNAME").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("ORTSNAME").Value.ToString, "'", "''") & "'") & "," & _
                            IIf(.ElementAt(nFileDB).Elements("BESCHREIBUNG").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("BESCHREIBUNG").Value.ToString, "'", "''") & "'") & "," & _
                            IIf(.ElementAt(nFileDB).Elements("AUSFUEHRUNG").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("AUSFUEHRUNG").Value.ToString, "'", "''") & "'") & "," & _
                            IIf(CBool(.ElementAt(nFileDB).Elements("JAHR_WIEDERKEHR").Value.ToString), 1, 0) & "," & _
                            IIf(.ElementAt(nFileDB).Elements("DATUM_PLAN").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(.ElementAt(nFileDB).Elements("DATUM_PLAN").Value.ToString, "'", "''") & "', 104)") & "," & _
                            IIf(.ElementAt(nFileDB).Elements("DATUM_ERLEDIGT").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(.ElementAt(nFileDB).Elements("DATUM_ERLEDIGT").Value.ToString, "'", "''") & "', 104)") & "," & _
                            IIf(.ElementAt(nFileDB).Elements("GUID").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("GUID").Value.ToString, "'", "''") & "'") & ")  SELECT SCOPE_IDENTITY() "
                    ' GUID is part of this INSERT, so from here on the child methods can find the
                    ' plan by GUID.
                    ID_WPV_PLAN = CInt(Table(strSQL).Rows(0).Item(0))

                Else   ' Update

                    ' Same strict rule as the header. An incoming change time equal to or older
                    ' than the stored one skips the plan entirely, including the audit pass and
                    ' its Gemarkung and Quasator children.
                    strSQL = "SELECT DATUM_ANDERUNG FROM WPV_PLAN WHERE ID =0" & ID_WPV_PLAN
                    Dim dtDatumAndernTab As Date = CDate(Table(strSQL).Rows(0).Item("DATUM_ANDERUNG"))
                    If dtDatumAnderung <= dtDatumAndernTab Then
                        Continue For
                    End If

                    ' Overwrites every content column. The audit columns follow in the shared
                    ' UPDATE below.
                    strSQL = "UPDATE WPV_PLAN " & _
                     " SET " & _
                     " ORTSNAME =" & IIf(.ElementAt(nFileDB).Elements("ORTSNAME").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("ORTSNAME").Value.ToString, "'", "''") & "'") & "," & _
                           " BESCHREIBUNG =" & IIf(.ElementAt(nFileDB).Elements("BESCHREIBUNG").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("BESCHREIBUNG").Value.ToString, "'", "''") & "'") & "," & _
                           " ID_T_MASSNAHME =" & IIf(ID_T_MASSNAHME = 0, "NULL", ID_T_MASSNAHME) & "," & _
                           " ID_T_NA =" & IIf(ID_T_NA = 0, "NULL", ID_T_NA) & "," & _
                           " ID_T_EINSCHLAGSART =" & IIf(ID_T_EINSCHLAGSART = 0, "NULL", ID_T_EINSCHLAGSART) & "," & _
                           " ID_TSM_HAG_WPV =" & IIf(ID_TSM_HAG_WPV = 0, "NULL", ID_TSM_HAG_WPV) & "," & _
                           " ID_TSM_HSG_WPV =" & IIf(ID_TSM_HSG_WPV = 0, "NULL", ID_TSM_HSG_WPV) & "," & _
                           " ID_T_ME =" & IIf(ID_T_ME = 0, "NULL", ID_T_ME) & "," & _
                           " MENGE_PLAN =" & SqlNumber(.ElementAt(nFileDB).Elements("MENGE_PLAN").Value.ToString) & "," & _
                           " HEKTAR =" & SqlNumber(.ElementAt(nFileDB).Elements("HEKTAR").Value.ToString) & "," & _
                           " AUSFUEHRUNG =" & IIf(.ElementAt(nFileDB).Elements("AUSFUEHRUNG").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("AUSFUEHRUNG").Value.ToString, "'", "''") & "'") & "," & _
                           " DATUM_ERLEDIGT =" & IIf(.ElementAt(nFileDB).Elements("DATUM_ERLEDIGT").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(.ElementAt(nFileDB).Elements("DATUM_ERLEDIGT").Value.ToString, "'", "''") & "', 104)") & "," & _
                           " DATUM_PLAN =" & IIf(.ElementAt(nFileDB).Elements("DATUM_PLAN").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(.ElementAt(nFileDB).Elements("DATUM_PLAN").Value.ToString, "'", "''") & "', 104)") & "," & _
                           " JAHR_WIEDERKEHR =" & IIf(CBool(.ElementAt(nFileDB).Elements("JAHR_WIEDERKEHR").Value.ToString), 1, 0) & _
                           " WHERE WPV_PLAN.ID =0" & ID_WPV_PLAN
                    ExecuteSQL(strSQL)
                End If

                ' Runs after both insert and update. It replaces the insert placeholders with the
                ' source user IDs, GUID, DATUM and DATUM_ANDERUNG, and SqlInteger defaults missing
                ' user IDs to ID_User. It also stamps LAST_WPV_IMP. Since DATUM_ANDERUNG now
                ' equals the source value, re-importing the same file skips this plan at the
                ' strict comparison.
                strSQL = "UPDATE WPV_PLAN " & _
                    " SET " & _
                        " ID_USERS_ANDERUNG =" & SqlInteger(.ElementAt(nFileDB).Elements("ID_USERS_ANDERUNG").Value.ToString, ID_User) & "," & _
                        " ID_USERS =" & SqlInteger(.ElementAt(nFileDB).Elements("ID_USERS").Value.ToString, ID_User) & "," & _
                        " GUID =" & IIf(.ElementAt(nFileDB).Elements("GUID").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("GUID").Value.ToString, "'", "''") & "'") & "," & _
                        " DATUM =" & IIf(.ElementAt(nFileDB).Elements("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(.ElementAt(nFileDB).Elements("DATUM").Value.ToString, "'", "''") & "', 104)") & " , " & _
                        " DATUM_ANDERUNG =" & IIf(.ElementAt(nFileDB).Elements("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(.ElementAt(nFileDB).Elements("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , " & _
                        " LAST_WPV_IMP =  CONVERT(datetime, '" & GetTimeImport.ToString("dd.MM.yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "', 104)  " & _
                        " WHERE ID =0" & ID_WPV_PLAN
                ExecuteSQL(strSQL)
                ' Both child methods get the whole filtered plan query and pick their rows by
                ' PLAN_GUID. They look the plan up by GUID, so they must run after the write
                ' above. Their Boolean results are not read.
                SyncTablePlanGemarkung(sq, .ElementAt(nFileDB).Elements("GUID").Value.ToString, strMsg, strSQL, LogImpExp)
                SyncTablePlanQuasator(sq, .ElementAt(nFileDB).Elements("GUID").Value.ToString, strMsg, strSQL, LogImpExp)

            End With

        Next nFileDB
        ' Reached once every plan passed its required lookups. Plans skipped as deleted or
        ' unchanged do not affect the result.
        LogImpExp.IsSuccessful = True
        SyncTableWPV_Plan = True
    End Function

    ''' <summary>
    ''' Imports the WPV_NACHWEIS children of header strWPV_GUID with the same pattern as
    ''' SyncTableWPV_Plan: match by GUID, consult the deletion log, write only when new or strictly
    ''' newer. Here NUMMER_RECH, DATUM_RECH and DATUM_LEIST are mandatory. Every lookup code is
    ''' optional and becomes NULL when unmatched.
    ''' </summary>
    Public Function SyncTableWPV_Nachweis(ByVal ObneZo_WPF As XDocument, ByVal strWPV_GUID As String, ByRef strMsg As String, _
                          ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean


        Dim ID_WPV_KOPF As Integer = 0
        Dim strCurrentAdressCode As String = strWPV_GUID
        SyncTableWPV_Nachweis = False
        strSQL = "SELECT ID FROM WPV_KOPF WHERE GUID ='" & Replace(strWPV_GUID, "'", "''") & "'"
        ID_WPV_KOPF = CInt(Table(strSQL).Rows(0).Item(0))

        ' Proof records come from WPV/DATA/WPV_KOPF/WPV_NACHWEIS, filtered on WPV_KOPF_GUID. Like
        ' the plan query, this one is re-evaluated on every ElementAt.
        Dim sq = From WPV_NACHWEIS In ObneZo_WPF.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS")
                 Where WPV_NACHWEIS.Elements("WPV_KOPF_GUID").Value = strCurrentAdressCode ' this WPV_KOPF

        If sq.Any = False Then
            SyncTableWPV_Nachweis = True
            Exit Function
        End If

        For nFileDB = 0 To sq.Count - 1

            With sq
                LogImpExp.Table = "WPV_NACHWEIS"
                LogImpExp.GuidRec = .ElementAt(nFileDB).Elements("GUID").Value.ToString

                Dim ID_T_ME As Integer = 0
                Dim ID_T_MASSNAHME As Integer = 0
                Dim ID_TSM_HAG_WPV As Integer = 0
                Dim ID_TSM_HSG_WPV As Integer = 0
                Dim ID_WPV_NACHWEIS As Integer = 0

                ' A GUID hit selects the update path. An unknown record whose deletion was logged
                ' at or after its edit is skipped before any validation.
                strSQL = "SELECT WPV_NACHWEIS.ID FROM WPV_NACHWEIS WHERE WPV_NACHWEIS.GUID ='" & Replace(.ElementAt(nFileDB).Elements("GUID").Value.ToString, "'", "''") & "'"
                If Table(strSQL).Rows.Count > 0 Then
                    ID_WPV_NACHWEIS = CInt(Table(strSQL).Rows(0).Item(0))
                Else
                    If IsDeletedRecord("WPV_NACHWEIS", .ElementAt(nFileDB).Elements("GUID").Value.ToString, .ElementAt(nFileDB).Elements("DATUM_ANDERUNG").Value.ToString) Then
                        Continue For
                    End If
                End If


                Dim dtDatumAnderung As Date = CDate(.ElementAt(nFileDB).Elements("DATUM_ANDERUNG").Value.ToString)

                ' The three mandatory fields are only checked for emptiness. Their format is
                ' checked later by CONVERT in SQL Server, and a failure there surfaces as an
                ' exception from the statement.
                If .ElementAt(nFileDB).Elements("NUMMER_RECH").Value.ToString = "" Then
                    LogImpExp.Fehler = "NUMMER_RECH =" & IIf(.ElementAt(nFileDB).Elements("NUMMER_RECH").Value.ToString = "", "Leer", .ElementAt(nFileDB).Elements("NUMMER_RECH").Value.ToString)
                    strMsg = MeldungText("FE-GL-23{NUMMER_RECH: " & IIf(.ElementAt(nFileDB).Elements("NUMMER_RECH").Value.ToString = "", "Leer", .ElementAt(nFileDB).Elements("NUMMER_RECH").Value.ToString) & "}")
                    SyncTableWPV_Nachweis = False
                    Exit Function
                End If

                If .ElementAt(nFileDB).Elements("DATUM_RECH").Value.ToString = "" Then
                    LogImpExp.Fehler = "DATUM_RECH =" & IIf(.ElementAt(nFileDB).Elements("DATUM_RECH").Value.ToString = "", "Leer", .ElementAt(nFileDB).Elements("DATUM_RECH").Value.ToString)
                    strMsg = MeldungText("FE-GL-23{DATUM_RECH: " & IIf(.ElementAt(nFileDB).Elements("DATUM_RECH").Value.ToString = "", "Leer", .ElementAt(nFileDB).Elements("DATUM_RECH").Value.ToString) & "}")
                    SyncTableWPV_Nachweis = False
                    Exit Function
                End If

                If .ElementAt(nFileDB).Elements("DATUM_LEIST").Value.ToString = "" Then
                    LogImpExp.Fehler = "DATUM_LEIST =" & IIf(.ElementAt(nFileDB).Elements("DATUM_LEIST").Value.ToString = "", "Leer", .ElementAt(nFileDB).Elements("DATUM_LEIST").Value.ToString)
                    strMsg = MeldungText("FE-GL-23{DATUM_LEIST: " & IIf(.ElementAt(nFileDB).Elements("DATUM_LEIST").Value.ToString = "", "Leer", .ElementAt(nFileDB).Elements("DATUM_LEIST").Value.ToString) & "}")
                    SyncTableWPV_Nachweis = False
                    Exit Function
                End If

                ' Unlike the plan import, an unknown unit or measure code does not abort; the ID
                ' stays 0 and is stored as NULL.
                strSQL = "SELECT T_ME.ID FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0) = 0 " & _
                    "AND T_ME.KURZ = '" & Replace(.ElementAt(nFileDB).Elements("T_ME_KURZ").Value.ToString, "'", "''") & "' "
                If Table(strSQL).Rows.Count > 0 Then
                    ID_T_ME = CInt(Table(strSQL).Rows(0).Item(0))
                End If

                strSQL = "SELECT T_MASSNAHME.ID FROM T_MASSNAHME WHERE ISNULL(T_MASSNAHME.UNZULASSIG,0) = 0 " & _
                     "AND T_MASSNAHME.KURZ = '" & Replace(.ElementAt(nFileDB).Elements("T_MASSNAHME_KURZ").Value.ToString, "'", "''") & "' "
                If Table(strSQL).Rows.Count > 0 Then
                    ID_T_MASSNAHME = CInt(Table(strSQL).Rows(0).Item(0))
                End If

                strSQL = "SELECT TSM_HAG_WPV.ID FROM TSM_HAG_WPV " & _
                     "WHERE TSM_HAG_WPV.KURZ = '" & Replace(.ElementAt(nFileDB).Elements("TSM_HAG_WPV_KURZ").Value.ToString, "'", "''") & "'"
                If Table(strSQL).Rows.Count > 0 Then
                    ID_TSM_HAG_WPV = CInt(Table(strSQL).Rows(0).Item(0))
                End If

                strSQL = "SELECT TSM_HSG_WPV.ID FROM TSM_HSG_WPV WHERE TSM_HSG_WPV.KURZ = '" & Replace(.ElementAt(nFileDB).Elements("TSM_HSG_WPV_KURZ").Value.ToString, "'", "''") & "'"
                If Table(strSQL).Rows.Count > 0 Then
                    ID_TSM_HSG_WPV = CInt(Table(strSQL).Rows(0).Item(0))
                End If

                If ID_WPV_NACHWEIS = 0 Then  ' Insert
                    ' Inserts the full record in one statement, with GETDATE() placeholders and
                    ' the importing user that the shared UPDATE below overwrites. MENGE, EINNAHMEN
                    ' and AUSGABEN go through SqlNumber, so '1,5' is stored as 1.5 and an empty
                    ' value as NULL. IMPORTED passes through CBool and is stored as 1 or 0.
                    strSQL = "INSERT INTO WPV_NACHWEIS(" & _
                       " ID_WPV_KOPF, ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG," & _
                       " GUID,DATUM_RECH,NUMMER_RECH,DATUM_LEIST," & _
                       " ID_T_MASSNAHME, " & _
                       " ID_TSM_HAG_WPV,ID_TSM_HSG_WPV,ID_T_ME,MENGE," & _
                       " BEMERKUNG,EINNAHMEN,AUSGABEN, DOC_DIRECTORY ," & _
                       " DOC_FILENAME, IMPORTED )" & _
                       " VALUES (" & ID_WPV_KOPF & "," & ID_User & "," & ID_User & ", GETDATE() , GETDATE() ," & _
                       IIf(.ElementAt(nFileDB).Elements("GUID").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("GUID").Value.ToString, "'", "''") & "'") & "," & _
                       IIf(.ElementAt(nFileDB).Elements("DATUM_RECH").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(.ElementAt(nFileDB).Elements("DATUM_RECH").Value.ToString, "'", "''") & "', 104)") & "," & _
                       IIf(.ElementAt(nFileDB).Elements("NUMMER_RECH").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("NUMMER_RECH").Value.ToString, "'", "''") & "'") & "," & _
                       IIf(.ElementAt(nFileDB).Elements("DATUM_LEIST").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(.ElementAt(nFileDB).Elements("DATUM_LEIST").Value.ToString, "'", "''") & "', 104)") & "," & _
                       IIf(ID_T_MASSNAHME = 0, "NULL", ID_T_MASSNAHME) & "," & _
                       IIf(ID_TSM_HAG_WPV = 0, "NULL", ID_TSM_HAG_WPV) & "," & _
                       IIf(ID_TSM_HSG_WPV = 0, "NULL", ID_TSM_HSG_WPV) & "," & _
                       IIf(ID_T_ME = 0, "NULL", ID_T_ME) & "," & _
                       SqlNumber(.ElementAt(nFileDB).Elements("MENGE").Value.ToString) & "," & _
                       IIf(.ElementAt(nFileDB).Elements("BEMERKUNG").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("BEMERKUNG").Value.ToString, "'", "''") & "'") & "," & _
                       SqlNumber(.ElementAt(nFileDB).Elements("EINNAHMEN").Value.ToString) & "," & _
                       SqlNumber(.ElementAt(nFileDB).Elements("AUSGABEN").Value.ToString) & "," & _
                       IIf(.ElementAt(nFileDB).Elements("DOC_DIRECTORY").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("DOC_DIRECTORY").Value.ToString, "'", "''") & "'") & "," & _
                       IIf(.ElementAt(nFileDB).Elements("DOC_FILENAME").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("DOC_FILENAME").Value.ToString, "'", "''") & "'") & "," & _
                       IIf(CBool(.ElementAt(nFileDB).Elements("IMPORTED").Value.ToString), 1, 0) & " )  SELECT SCOPE_IDENTITY() "
                    ' GUID was part of the INSERT, so the child methods called below can already
                    ' find this record.
                    ID_WPV_NACHWEIS = CInt(Table(strSQL).Rows(0).Item(0))

                Else ' Update

                    ' The initial Date.Now is always replaced by the stored value before the
                    ' comparison. An equal or older incoming time skips the record, its audit pass
                    ' and its children.
                    strSQL = "SELECT DATUM_ANDERUNG FROM WPV_NACHWEIS WHERE ID =0" & ID_WPV_NACHWEIS
                    Dim dtDatumAndernTab As Date = Date.Now
                    dtDatumAndernTab = CDate(Table(strSQL).Rows(0).Item("DATUM_ANDERUNG"))
                    If dtDatumAnderung <= dtDatumAndernTab Then
                        Continue For
                    End If

                    ' Rewrites all content columns, including the document path and file name
                    ' fields, with the same NULL and CONVERT rules as the insert.
                    strSQL = " UPDATE WPV_NACHWEIS " & _
                    " SET " & _
                        " DATUM_RECH =" & IIf(.ElementAt(nFileDB).Elements("DATUM_RECH").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(.ElementAt(nFileDB).Elements("DATUM_RECH").Value.ToString, "'", "''") & "', 104)") & "," & _
                        " NUMMER_RECH =" & IIf(.ElementAt(nFileDB).Elements("NUMMER_RECH").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("NUMMER_RECH").Value.ToString, "'", "''") & "'") & "," & _
                        " DATUM_LEIST =" & IIf(.ElementAt(nFileDB).Elements("DATUM_LEIST").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(.ElementAt(nFileDB).Elements("DATUM_LEIST").Value.ToString, "'", "''") & "', 104)") & "," & _
                        " ID_T_MASSNAHME =" & IIf(ID_T_MASSNAHME = 0, "NULL", ID_T_MASSNAHME) & "," & _
                        " ID_TSM_HAG_WPV =" & IIf(ID_TSM_HAG_WPV = 0, "NULL", ID_TSM_HAG_WPV) & "," & _
                        " ID_TSM_HSG_WPV =" & IIf(ID_TSM_HSG_WPV = 0, "NULL", ID_TSM_HSG_WPV) & "," & _
                        " ID_T_ME =" & IIf(ID_T_ME = 0, "NULL", ID_T_ME) & "," & _
                        " MENGE =" & SqlNumber(.ElementAt(nFileDB).Elements("MENGE").Value.ToString) & "," & _
                        " BEMERKUNG =" & IIf(.ElementAt(nFileDB).Elements("BEMERKUNG").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("BEMERKUNG").Value.ToString, "'", "''") & "'") & "," & _
                        " DOC_DIRECTORY =" & IIf(.ElementAt(nFileDB).Elements("DOC_DIRECTORY").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("DOC_DIRECTORY").Value.ToString, "'", "''") & "'") & "," & _
                        " DOC_FILENAME =" & IIf(.ElementAt(nFileDB).Elements("DOC_FILENAME").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("DOC_FILENAME").Value.ToString, "'", "''") & "'") & "," & _
                        " EINNAHMEN =" & SqlNumber(.ElementAt(nFileDB).Elements("EINNAHMEN").Value.ToString) & "," & _
                        " AUSGABEN =" & SqlNumber(.ElementAt(nFileDB).Elements("AUSGABEN").Value.ToString) & "," & _
                        " IMPORTED =" & IIf(CBool(.ElementAt(nFileDB).Elements("IMPORTED").Value.ToString), 1, 0) & " WHERE ID = 0" & ID_WPV_NACHWEIS
                    ExecuteSQL(strSQL)
                End If

                ' Same audit-column pass as for plans, applied after insert or a newer update. It
                ' makes the stored DATUM_ANDERUNG equal the source value for the next comparison.
                strSQL = "UPDATE WPV_NACHWEIS " & _
                        " SET " & _
                            " ID_USERS_ANDERUNG =" & SqlInteger(.ElementAt(nFileDB).Elements("ID_USERS_ANDERUNG").Value.ToString, ID_User) & "," & _
                            " ID_USERS =" & SqlInteger(.ElementAt(nFileDB).Elements("ID_USERS").Value.ToString, ID_User) & "," & _
                             " GUID =" & IIf(.ElementAt(nFileDB).Elements("GUID").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(nFileDB).Elements("GUID").Value.ToString, "'", "''") & "'") & "," & _
                             " DATUM =" & IIf(.ElementAt(nFileDB).Elements("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(.ElementAt(nFileDB).Elements("DATUM").Value.ToString, "'", "''") & "', 104)") & " , " & _
                             " DATUM_ANDERUNG =" & IIf(.ElementAt(nFileDB).Elements("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(.ElementAt(nFileDB).Elements("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , " & _
                             " LAST_WPV_IMP =  CONVERT(datetime, '" & GetTimeImport.ToString("dd.MM.yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "', 104)  " & _
                             " WHERE ID =0" & ID_WPV_NACHWEIS
                ExecuteSQL(strSQL)

                ' Children are matched by NACHWEIS_GUID among the child elements of all proof
                ' records of this header.
                SyncTableNachweisGemarkung(sq, .ElementAt(nFileDB).Elements("GUID").Value.ToString, strMsg, strSQL, LogImpExp)
                SyncTableNachweisQuasator(sq, .ElementAt(nFileDB).Elements("GUID").Value.ToString, strMsg, strSQL, LogImpExp)

            End With

        Next nFileDB
        LogImpExp.IsSuccessful = True
        SyncTableWPV_Nachweis = True
    End Function

    ''' <summary>
    ''' Imports the document records of header strWPV_GUID together with their file content.
    ''' Metadata comes from WPV/DATA/WPV_KOPF/WPV_DOKUMENTE. The file comes from the separate
    ''' WPV/DATA_BINARY section, joined on the source record's ID, not its GUID. A document without
    ''' DOKUMENT text aborts with False. Every other document ends with one parameterised UPDATE
    ''' that writes the audit columns and the binary together.
    ''' </summary>
    Public Function SyncTableWPV_Dokumente(ByVal ObneZo_WPV As XDocument, ByVal strWPV_GUID As String, ByRef strMsg As String, _
                          ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean

        Dim ID_WPV_KOPF As Integer = 0
        Dim strCurrentAdressCode As String = strWPV_GUID
        SyncTableWPV_Dokumente = False
        ' The table tag is set once for the whole loop; only GuidRec changes per document.
        LogImpExp.Table = "WPV_DOKUMENTE"
        strSQL = "SELECT ID FROM WPV_KOPF WHERE GUID ='" & Replace(strWPV_GUID, "'", "''") & "'"
        ID_WPV_KOPF = CInt(Table(strSQL).Rows(0).Item(0))

        Dim sq = From WPV_DOKUMENTE In ObneZo_WPV.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_DOKUMENTE")
                 Where WPV_DOKUMENTE.Elements("WPV_KOPF_GUID").Value = strCurrentAdressCode ' this WPV_KOPF
        If sq.Any = False Then
            SyncTableWPV_Dokumente = True
            Exit Function
        End If

        Dim nDoc As Integer = 0
        For nFileDB = 0 To sq.Count - 1
            LogImpExp.GuidRec = sq.ElementAt(nFileDB).Elements("GUID").Value.ToString
            ' nDoc mirrors the loop index, so the binary lookup below addresses the same document
            ' element.
            nDoc = nFileDB
            Dim ID_WPV_DOKUMENTE As Integer = 0

            strSQL = "SELECT WPV_DOKUMENTE.ID FROM WPV_DOKUMENTE WHERE WPV_DOKUMENTE.GUID ='" & Replace(sq.ElementAt(nFileDB).Elements("GUID").Value.ToString, "'", "''") & "'"
            If Table(strSQL).Rows.Count > 0 Then
                ID_WPV_DOKUMENTE = CInt(Table(strSQL).Rows(0).Item(0))
            Else
                ' Unknown documents deleted locally at or after their edit are skipped before the
                ' DOKUMENT check, so they never abort the loop.
                If IsDeletedRecord("WPV_DOKUMENTE", sq.ElementAt(nFileDB).Elements("GUID").Value.ToString, sq.ElementAt(nFileDB).Elements("DATUM_ANDERUNG").Value.ToString) Then
                    Continue For
                End If
            End If

            Dim dtDatumAnderung As Date = CDate(sq.ElementAt(nFileDB).Elements("DATUM_ANDERUNG").Value.ToString)
            If sq.ElementAt(nFileDB).Elements("DOKUMENT").Value.ToString = "" Then
                LogImpExp.Fehler = "DOKUMENT ist " & IIf(sq.ElementAt(nFileDB).Elements("DOKUMENT").Value.ToString = "", "Leer", sq.ElementAt(nFileDB).Elements("DOKUMENT").Value.ToString)
                strMsg = MeldungText("FE-GL-23{DOKUMENT: " & IIf(sq.ElementAt(nFileDB).Elements("DOKUMENT").Value.ToString = "", "Leer", sq.ElementAt(nFileDB).Elements("DOKUMENT").Value.ToString) & "}")
                SyncTableWPV_Dokumente = False
                Exit Function
            End If

            If ID_WPV_DOKUMENTE = 0 Then  ' Insert
                ' Only the foreign key, the placeholder audit values, DOKUMENT and BEMERKUNG are
                ' inserted. GUID and the file content arrive with the UPDATE at the end of the
                ' iteration.
                strSQL = "INSERT INTO WPV_DOKUMENTE  (ID_WPV_KOPF, ID_USERS, ID_USERS_ANDERUNG, DATUM,DATUM_ANDERUNG, DOKUMENT,BEMERKUNG) " &
                                         " VALUES ( " & ID_WPV_KOPF & "," & ID_User & " , " & ID_User & " ,  GETDATE() ,GETDATE() ," & IIf(sq.ElementAt(nFileDB).Elements("DOKUMENT").Value.ToString = "", "NULL", "'" & Replace(sq.ElementAt(nFileDB).Elements("DOKUMENT").Value.ToString, "'", "''") & "'") & "," &
                                           IIf(sq.ElementAt(nFileDB).Elements("BEMERKUNG").Value.ToString = "", "NULL", "'" & Replace(sq.ElementAt(nFileDB).Elements("BEMERKUNG").Value.ToString, "'", "''") & "'") & ")   SELECT SCOPE_IDENTITY() "
                ID_WPV_DOKUMENTE = CInt(Table(strSQL).Rows(0).Item(0))

            Else   ' Update

                strSQL = "SELECT DATUM_ANDERUNG FROM WPV_DOKUMENTE WHERE ID =0" & ID_WPV_DOKUMENTE
                Dim dtDatumAndernTab As Date = CDate(Table(strSQL).Rows(0).Item("DATUM_ANDERUNG"))
                ' An unchanged document is skipped together with its binary. File content is
                ' rewritten only when the metadata change time is strictly newer.
                If dtDatumAnderung <= dtDatumAndernTab Then
                    SyncTableWPV_Dokumente = True
                    Continue For
                End If

                ' ID_WPV_KOPF is rewritten too, so an existing document is attached to the header
                ' now being imported.
                strSQL = "UPDATE WPV_DOKUMENTE SET " &
                    " ID_WPV_KOPF = " & ID_WPV_KOPF & "," &
                    " DOKUMENT =" & IIf(sq.ElementAt(nFileDB).Elements("DOKUMENT").Value.ToString = "", "NULL", "'" & Replace(sq.ElementAt(nFileDB).Elements("DOKUMENT").Value.ToString, "'", "''") & "'") & "," &
                    " BEMERKUNG =" & IIf(sq.ElementAt(nFileDB).Elements("BEMERKUNG").Value.ToString = "", "NULL", "'" & Replace(sq.ElementAt(nFileDB).Elements("BEMERKUNG").Value.ToString, "'", "''") & "'") & " WHERE ID =0" & ID_WPV_DOKUMENTE
                ExecuteSQL(strSQL)
            End If

            ' Unlike the other audit passes, this statement also binds DOKUMENT_FILE through the
            ' @docFile parameter. The binary therefore never enters the SQL text, and strSQL stays
            ' readable in error messages.
            strSQL = "UPDATE WPV_DOKUMENTE " & _
                      " SET " & _
                          " ID_USERS_ANDERUNG =" & SqlInteger(sq.ElementAt(nFileDB).Elements("ID_USERS_ANDERUNG").Value.ToString, ID_User) & "," & _
                          " ID_USERS =" & SqlInteger(sq.ElementAt(nFileDB).Elements("ID_USERS").Value.ToString, ID_User) & "," & _
                           " GUID =" & IIf(sq.ElementAt(nFileDB).Elements("GUID").Value.ToString = "", "NULL", "'" & Replace(sq.ElementAt(nFileDB).Elements("GUID").Value.ToString, "'", "''") & "'") & "," & _
                           " DATUM =" & IIf(sq.ElementAt(nFileDB).Elements("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(sq.ElementAt(nFileDB).Elements("DATUM").Value.ToString, "'", "''") & "', 104)") & " , " & _
                           " DATUM_ANDERUNG =" & IIf(sq.ElementAt(nFileDB).Elements("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(sq.ElementAt(nFileDB).Elements("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , " & _
                           " LAST_WPV_IMP =  CONVERT(datetime, '" & GetTimeImport.ToString("dd.MM.yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "', 104) ," & _
                           " DOKUMENT_FILE = @docFile " & _
                           " WHERE ID =0" & ID_WPV_DOKUMENTE

            ' Selects binary entries whose ID_WPV_DOC equals the document element's ID. When
            ' several match, Value below returns the first DOKUMENT_FILE.
            Dim sqDocBinary = From doc In ObneZo_WPV.Elements("WPV").Elements("DATA_BINARY").Elements("WPV_DOKUMENTE_BINARY")
                              Where doc.Elements("ID_WPV_DOC").Value = sq.ElementAt(nDoc).Elements("ID").Value.ToString

            Dim strEncryptFile As String = ""
            If sqDocBinary.Any = True Then
                strEncryptFile = sqDocBinary.Elements("DOKUMENT_FILE").Value.ToString
            End If

            ' The stored text is Base64 and is decoded to bytes here. Invalid Base64 makes
            ' Convert.FromBase64String throw FormatException. When no binary entry matched, the
            ' unchanged strEncryptFile is still decoded and bound, so DOKUMENT_FILE is always
            ' written.
            ExecuteSQL(strSQL, {ParBindVarBinary("@docFile", Convert.FromBase64String(strEncryptFile))})

        Next nFileDB
        SyncTableWPV_Dokumente = True
        LogImpExp.IsSuccessful = True
    End Function

    ''' <summary>
    ''' Applies the deletions exported in WPV/DATA_DEL/WPV_DEL_LOG. Each entry names a table and a
    ''' GUID. A matching local row is deleted only when the entry's DATUM is strictly later than the
    ''' row's DATUM_ANDERUNG. Entries without a local row are ignored. The first failing delete
    ''' returns False at once, leaving earlier deletions applied.
    ''' </summary>
    Public Function SyncTableDATA_DEL(ByVal ObneZo_WPV As XDocument, ByRef strMsg As String, _
                               ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean

        Dim bolRecDone As Boolean = False
        LogImpExp.Table = "WPV_DEL_LOG"
        Dim sq = From WPV_DEL_LOG In ObneZo_WPV.Elements("WPV").Elements("DATA_DEL").Elements("WPV_DEL_LOG")
                 Select WPV_DEL_LOG
        For nFileDB = 0 To sq.Count - 1
            bolRecDone = False
            With sq
                Dim dtDel As Date
                Dim TblName As String = .ElementAt(nFileDB).Elements("TABLE_NAME").Value.ToString
                Dim strGuid As String = .ElementAt(nFileDB).Elements("GUID").Value.ToString
                LogImpExp.GuidRec = strGuid
                Dim dtDateChanged As Date
                ' The table name comes from the XML. It is wrapped in brackets with any ']'
                ' doubled, so it is read as one identifier. The named table needs ID, GUID and
                ' DATUM_ANDERUNG columns; otherwise this query fails before the Try below.
                strSQL = " SELECT ID, DATUM_ANDERUNG FROM [" & Replace(TblName, "]", "]]") & "] WHERE GUID = '" & Replace(strGuid, "'", "''") & "'"
                Dim dt As DataTable = Table(strSQL)
                If dt.Rows.Count > 0 Then
                    dtDel = CDate(sq.ElementAt(nFileDB).Elements("DATUM").Value.ToString)
                    dtDateChanged = CDate(dt.Rows(0).Item("DATUM_ANDERUNG"))
                    ' A deletion at 10:00 with a local edit at 10:00 keeps the row. A local edit
                    ' at 09:00 lets the deletion go ahead.
                    If dtDel <= dtDateChanged Then

                        bolRecDone = True
                        Continue For
                    End If

                    ' Cleared so that, after the Select Case, an empty value means the table has
                    ' no dedicated delete procedure.
                    strSQL = ""
                    Try
                        Select Case TblName

                            Case "WPV_KOPF"
                                strSQL = "wfp_WPV_KOPF_DEL"
                            Case "WPV_NACHWEIS"
                                strSQL = "wfp_WPV_NACHWEIS_DEL"
                            Case "WPV_PLAN"
                                strSQL = "wfp_WPV_PLAN_DEL"
                            Case "WPV_DOKUMENTE"
                                strSQL = "wfp_WPV_DOKUMENTE_DEL"

                        End Select
                        ' The four known tables are deleted through their stored procedures, given
                        ' the local ID and the importing user.
                        If strSQL <> "" Then
                            ExecuteSQL(strSQL, {ParBindInt32("ID", dt.Rows(0).Item("ID").ToString),
                                                ParBindInt32("ID_USERS", ID_User)})
                        Else
                            ' Any other table is deleted directly. The deletion is then logged
                            ' through wfp_WPV_LOSCHEN_LOG_INS with the table name, the GUID and
                            ' this instance's import time.
                            strSQL = " DELETE FROM [" & Replace(TblName, "]", "]]") & "] WHERE ID =0" & dt.Rows(0).Item("ID").ToString
                            ExecuteSQL(strSQL)
                            ExecuteSQL("wfp_WPV_LOSCHEN_LOG_INS", {ParBindInt32("ID_USERS", ID_User),
                                                                      ParBindNVarCh("TABLE", 50, TblName),
                                                                      ParBindNVarCh("GUID", 50, strGuid),
                                                                      ParBindDateTime("DATUM", GetTimeImport)}
                                          )
                        End If

                        bolRecDone = True
                    Catch ex As Exception
                        ' The message includes the statement that failed: the procedure name or
                        ' the DELETE text, depending on the branch taken.
                        strMsg = MeldungText("FE-GL-34{" & vbCrLf & ex.Message & vbCrLf & "SQL: " & strSQL & "}")
                        LogImpExp.Fehler = strMsg
                        bolRecDone = False
                        Return bolRecDone
                    End Try
                End If

            End With

        Next nFileDB

        ' Also reached when the section is empty or every entry was skipped or had no local row.
        LogImpExp.IsSuccessful = True
        bolRecDone = True
        Return bolRecDone
    End Function

    ''' <summary>
    ''' Links one plan, identified by strPlan_GUID, to the T_GEMARKUNG entries listed as PLAN_GEM
    ''' elements beneath the plan elements in WPVPlan. The plan must already exist locally. A link
    ''' known by GUID only gets its audit columns refreshed. An unknown link is skipped when the
    ''' deletion log is at least as new or when GEM_GUID matches no T_GEMARKUNG row; otherwise it is
    ''' inserted. The result is never assigned, so the function returns False.
    ''' </summary>
    Private Function SyncTablePlanGemarkung(ByVal WPVPlan As IEnumerable(Of XElement), ByVal strPlan_GUID As String, _
                          ByRef strMsg As String, _
                          ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean
        Dim bolRecDone As Boolean = False

        Dim ID_WPV_PLAN As Integer = 0
        Dim strCurrentAdressCode As String = strPlan_GUID
        ID_WPV_PLAN = 0
        strSQL = "SELECT WPV_PLAN.ID FROM WPV_PLAN WHERE WPV_PLAN.GUID ='" & Replace(strPlan_GUID, "'", "''") & "'"
        ' Throws when the plan GUID is unknown locally. SyncTableWPV_Plan calls this only after
        ' writing the plan.
        ID_WPV_PLAN = CInt(Table(strSQL).Rows(0).Item(0))
        ' WPVPlan holds every plan of the header. PLAN_GEM elements of all those plans are
        ' gathered and narrowed by PLAN_GUID to this one plan.
        Dim sq = From PLAN_GEM In WPVPlan.Elements("PLAN_GEM")
                 Where PLAN_GEM.Elements("PLAN_GUID").Value = strCurrentAdressCode

        For nFileDB = 0 To sq.Count - 1
            With sq
                Dim PLAN_GEM = .ElementAt(nFileDB)

                Dim ID_T_GEMARKUNG As Integer = 0
                Dim ID_WPV_PLAN_T_GEMARKUNG As Integer = 0

                strSQL = "SELECT WPV_PLAN_T_GEMARKUNG.ID FROM WPV_PLAN_T_GEMARKUNG WHERE WPV_PLAN_T_GEMARKUNG.GUID ='" & Replace(PLAN_GEM.Elements("GUID").Value.ToString, "'", "''") & "'"
                If Table(strSQL).Rows.Count > 0 Then
                    ID_WPV_PLAN_T_GEMARKUNG = CInt(Table(strSQL).Rows(0).Item(0))
                Else
                    If IsDeletedRecord("WPV_PLAN_T_GEMARKUNG", PLAN_GEM.Elements("GUID").Value.ToString, PLAN_GEM.Elements("DATUM_ANDERUNG").Value.ToString) Then
                        Continue For
                    End If
                End If

                Dim dtDatumAnderung As Date = CDate(PLAN_GEM.Elements("DATUM_ANDERUNG").Value.ToString)
                ' ID_T_GEMARKUNG is resolved only for a new link; an existing link keeps the
                ' Gemarkung it already stores.
                If ID_WPV_PLAN_T_GEMARKUNG = 0 Then
                    Dim dtTGem As DataTable = Table("SELECT ID FROM T_GEMARKUNG WHERE GUID = '" & Replace(PLAN_GEM.Elements("GEM_GUID").Value.ToString, "'", "''") & "'")
                    If dtTGem.Rows.Count <= 0 Then
                        Continue For
                    End If
                    ID_T_GEMARKUNG = CInt(dtTGem.Rows(0).Item(0))
                    dtTGem = Nothing

                    ' GETDATE() and the importing user are placeholders that the UPDATE right
                    ' after replaces with the source values.
                    strSQL = " INSERT INTO WPV_PLAN_T_GEMARKUNG (DATUM_ANDERUNG, DATUM,ID_USERS,ID_USERS_ANDERUNG,ID_WPV_PLAN,ID_T_GEMARKUNG) " & _
                           "VALUES (GETDATE(),GETDATE()," & ID_User & "," & ID_User & "," & ID_WPV_PLAN & " , " & ID_T_GEMARKUNG & ")  SELECT SCOPE_IDENTITY()  "
                    ID_WPV_PLAN_T_GEMARKUNG = CInt(Table(strSQL).Rows(0).Item(0))
                End If
                ' Runs for new and existing links alike, without a change-time comparison. Every
                ' import therefore rewrites these audit columns and LAST_WPV_IMP.
                strSQL = "UPDATE WPV_PLAN_T_GEMARKUNG " & _
                     " SET " & _
                        " ID_USERS_ANDERUNG =" & SqlInteger(PLAN_GEM.Elements("ID_USERS_ANDERUNG").Value.ToString, ID_User) & "," & _
                        " ID_USERS =" & SqlInteger(PLAN_GEM.Elements("ID_USERS").Value.ToString, ID_User) & "," & _
                         " GUID =" & IIf(PLAN_GEM.Elements("GUID").Value.ToString = "", "NULL", "'" & Replace(PLAN_GEM.Elements("GUID").Value.ToString, "'", "''") & "'") & "," & _
                         " DATUM =" & IIf(PLAN_GEM.Elements("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(PLAN_GEM.Elements("DATUM").Value.ToString, "'", "''") & "', 104)") & " , " & _
                         " DATUM_ANDERUNG =" & IIf(PLAN_GEM.Elements("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(PLAN_GEM.Elements("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , " & _
                         " LAST_WPV_IMP =  CONVERT(datetime, '" & GetTimeImport.ToString("dd.MM.yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "', 104)  " & _
                         " WHERE ID =0" & ID_WPV_PLAN_T_GEMARKUNG
                ExecuteSQL(strSQL)
            End With
        Next nFileDB

    End Function

    ''' <summary>
    ''' Same flow as SyncTablePlanGemarkung for PLAN_WALD elements. It resolves WO_GUID against
    ''' T_QUASATOR and writes WPV_PLAN_T_QUASATOR rows. An unknown WO_GUID skips the element without
    ''' any message.
    ''' </summary>
    Private Function SyncTablePlanQuasator(ByVal WPVPlan As IEnumerable(Of XElement), ByVal strPlan_GUID As String, _
                          ByRef strMsg As String, _
                          ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean
        Dim bolRecDone As Boolean = False

        Dim ID_WPV_PLAN As Integer = 0
        Dim strCurrentAdressCode As String = strPlan_GUID
        ID_WPV_PLAN = 0
        strSQL = "SELECT WPV_PLAN.ID FROM WPV_PLAN WHERE WPV_PLAN.GUID ='" & Replace(strPlan_GUID, "'", "''") & "'"
        ID_WPV_PLAN = CInt(Table(strSQL).Rows(0).Item(0))
        Dim sq = From PLAN_WALD In WPVPlan.Elements("PLAN_WALD")
                 Where PLAN_WALD.Elements("PLAN_GUID").Value = strCurrentAdressCode

        For nFileDB = 0 To sq.Count - 1
            With sq
                Dim PLAN_WALD = .ElementAt(nFileDB)

                Dim ID_T_QUASATOR As Integer = 0
                Dim ID_WPV_PLAN_T_QUASATOR As Integer = 0

                strSQL = "SELECT WPV_PLAN_T_QUASATOR.ID FROM WPV_PLAN_T_QUASATOR WHERE WPV_PLAN_T_QUASATOR.GUID ='" & Replace(PLAN_WALD.Elements("GUID").Value.ToString, "'", "''") & "'"
                If Table(strSQL).Rows.Count > 0 Then
                    ID_WPV_PLAN_T_QUASATOR = CInt(Table(strSQL).Rows(0).Item(0))
                Else
                    If IsDeletedRecord("WPV_PLAN_T_QUASATOR", PLAN_WALD.Elements("GUID").Value.ToString, PLAN_WALD.Elements("DATUM_ANDERUNG").Value.ToString) Then
                        Continue For
                    End If
                End If

                Dim dtDatumAnderung As Date = CDate(PLAN_WALD.Elements("DATUM_ANDERUNG").Value.ToString)
                If ID_WPV_PLAN_T_QUASATOR = 0 Then
                    ' Resolved only for a new link. An existing WPV_PLAN_T_QUASATOR row keeps its
                    ' stored T_QUASATOR reference.
                    Dim dtTWald As DataTable = Table("SELECT ID FROM T_QUASATOR WHERE GUID = '" & Replace(PLAN_WALD.Elements("WO_GUID").Value.ToString, "'", "''") & "'")
                    If dtTWald.Rows.Count <= 0 Then
                        Continue For
                    End If
                    ID_T_QUASATOR = CInt(dtTWald.Rows(0).Item(0))
                    dtTWald = Nothing

                    strSQL = " INSERT INTO WPV_PLAN_T_QUASATOR (DATUM_ANDERUNG, DATUM,ID_USERS,ID_USERS_ANDERUNG,ID_WPV_PLAN,ID_T_QUASATOR) " & _
                           "VALUES (GETDATE(),GETDATE()," & ID_User & "," & ID_User & "," & ID_WPV_PLAN & " , " & ID_T_QUASATOR & ")  SELECT SCOPE_IDENTITY()  "
                    ID_WPV_PLAN_T_QUASATOR = CInt(Table(strSQL).Rows(0).Item(0))
                End If

                ' No change-time check precedes this pass, so existing links get their audit
                ' columns and LAST_WPV_IMP rewritten on every import.
                strSQL = "UPDATE WPV_PLAN_T_QUASATOR " & _
                     " SET " & _
                        " ID_USERS_ANDERUNG =" & SqlInteger(PLAN_WALD.Elements("ID_USERS_ANDERUNG").Value.ToString, ID_User) & "," & _
                        " ID_USERS =" & SqlInteger(PLAN_WALD.Elements("ID_USERS").Value.ToString, ID_User) & "," & _
                         " GUID =" & IIf(PLAN_WALD.Elements("GUID").Value.ToString = "", "NULL", "'" & Replace(PLAN_WALD.Elements("GUID").Value.ToString, "'", "''") & "'") & "," & _
                         " DATUM =" & IIf(PLAN_WALD.Elements("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(PLAN_WALD.Elements("DATUM").Value.ToString, "'", "''") & "', 104)") & " , " & _
                         " DATUM_ANDERUNG =" & IIf(PLAN_WALD.Elements("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(PLAN_WALD.Elements("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , " & _
                         " LAST_WPV_IMP =  CONVERT(datetime, '" & GetTimeImport.ToString("dd.MM.yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "', 104)  " & _
                         " WHERE ID =0" & ID_WPV_PLAN_T_QUASATOR
                ExecuteSQL(strSQL)
            End With
        Next nFileDB

    End Function

    ''' <summary>
    ''' Same flow for one proof record: NACHWEIS_GEM elements with a matching NACHWEIS_GUID become
    ''' WPV_NACHWEIS_T_GEMARKUNG links. strPlan_GUID carries the proof GUID, which is looked up in
    ''' WPV_NACHWEIS and must already exist there.
    ''' </summary>
    Private Function SyncTableNachweisGemarkung(ByVal WPVNachweis As IEnumerable(Of XElement), ByVal strPlan_GUID As String, _
                      ByRef strMsg As String, _
                      ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean
        Dim bolRecDone As Boolean = False

        Dim ID_WPV_NACHWEIS As Integer = 0
        Dim strCurrentAdressCode As String = strPlan_GUID
        ID_WPV_NACHWEIS = 0
        strSQL = "SELECT WPV_NACHWEIS.ID FROM WPV_NACHWEIS WHERE WPV_NACHWEIS.GUID ='" & Replace(strPlan_GUID, "'", "''") & "'"
        ID_WPV_NACHWEIS = CInt(Table(strSQL).Rows(0).Item(0))
        Dim sq = From NACHWEIS_GEM In WPVNachweis.Elements("NACHWEIS_GEM")
                 Where NACHWEIS_GEM.Elements("NACHWEIS_GUID").Value = strCurrentAdressCode

        For nFileDB = 0 To sq.Count - 1
            With sq
                Dim NACHWEIS_GEM = .ElementAt(nFileDB)

                Dim ID_T_GEMARKUNG As Integer = 0
                Dim ID_WPV_NACHWEIS_T_GEMARKUNG As Integer = 0

                strSQL = "SELECT WPV_NACHWEIS_T_GEMARKUNG.ID FROM WPV_NACHWEIS_T_GEMARKUNG WHERE WPV_NACHWEIS_T_GEMARKUNG.GUID ='" & Replace(NACHWEIS_GEM.Elements("GUID").Value.ToString, "'", "''") & "'"
                If Table(strSQL).Rows.Count > 0 Then
                    ID_WPV_NACHWEIS_T_GEMARKUNG = CInt(Table(strSQL).Rows(0).Item(0))
                Else
                    If IsDeletedRecord("WPV_NACHWEIS_T_GEMARKUNG", NACHWEIS_GEM.Elements("GUID").Value.ToString, NACHWEIS_GEM.Elements("DATUM_ANDERUNG").Value.ToString) Then
                        Continue For
                    End If
                End If

                Dim dtDatumAnderung As Date = CDate(NACHWEIS_GEM.Elements("DATUM_ANDERUNG").Value.ToString)
                If ID_WPV_NACHWEIS_T_GEMARKUNG = 0 Then
                    ' An unknown GEM_GUID skips only this link; the proof record and its other
                    ' links are unaffected.
                    Dim dtTGem As DataTable = Table("SELECT ID FROM T_GEMARKUNG WHERE GUID = '" & Replace(NACHWEIS_GEM.Elements("GEM_GUID").Value.ToString, "'", "''") & "'")
                    If dtTGem.Rows.Count <= 0 Then
                        Continue For
                    End If
                    ID_T_GEMARKUNG = CInt(dtTGem.Rows(0).Item(0))
                    dtTGem = Nothing

                    strSQL = " INSERT INTO WPV_NACHWEIS_T_GEMARKUNG (DATUM_ANDERUNG, DATUM,ID_USERS,ID_USERS_ANDERUNG, " & _
                           " ID_WPV_NACHWEIS,ID_T_GEMARKUNG) " & _
                           "VALUES (GETDATE(),GETDATE()," & ID_User & "," & ID_User & "," & ID_WPV_NACHWEIS & " , " & ID_T_GEMARKUNG & ")  SELECT SCOPE_IDENTITY()  "
                    ID_WPV_NACHWEIS_T_GEMARKUNG = CInt(Table(strSQL).Rows(0).Item(0))
                End If

                ' Replaces the insert placeholders, or refreshes an existing link, with the source
                ' users, GUID, dates and the import time.
                strSQL = "UPDATE WPV_NACHWEIS_T_GEMARKUNG " & _
                       " SET " & _
                          " ID_USERS_ANDERUNG =" & SqlInteger(NACHWEIS_GEM.Elements("ID_USERS_ANDERUNG").Value.ToString, ID_User) & "," & _
                          " ID_USERS =" & SqlInteger(NACHWEIS_GEM.Elements("ID_USERS").Value.ToString, ID_User) & "," & _
                           " GUID =" & IIf(NACHWEIS_GEM.Elements("GUID").Value.ToString = "", "NULL", "'" & Replace(NACHWEIS_GEM.Elements("GUID").Value.ToString, "'", "''") & "'") & "," & _
                           " DATUM =" & IIf(NACHWEIS_GEM.Elements("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(NACHWEIS_GEM.Elements("DATUM").Value.ToString, "'", "''") & "', 104)") & " , " & _
                           " DATUM_ANDERUNG =" & IIf(NACHWEIS_GEM.Elements("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(NACHWEIS_GEM.Elements("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , " & _
                           " LAST_WPV_IMP =  CONVERT(datetime, '" & GetTimeImport.ToString("dd.MM.yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "', 104)  " & _
                           " WHERE ID =0" & ID_WPV_NACHWEIS_T_GEMARKUNG
                ExecuteSQL(strSQL)
            End With
        Next nFileDB

    End Function

    ''' <summary>
    ''' Counterpart for NACHWEIS_WALD elements. It resolves WO_GUID against T_QUASATOR and writes
    ''' WPV_NACHWEIS_T_QUASATOR rows. As in the other link methods, the result is never assigned,
    ''' and a missing proof row makes Rows(0) throw.
    ''' </summary>
    Private Function SyncTableNachweisQuasator(ByVal WPVNachweis As IEnumerable(Of XElement), ByVal strNachweis_GUID As String, _
                      ByRef strMsg As String, _
                      ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean
        Dim bolRecDone As Boolean = False

        Dim strCurrentNachweisCode As String = strNachweis_GUID
        strSQL = "SELECT WPV_NACHWEIS.ID FROM WPV_NACHWEIS WHERE WPV_NACHWEIS.GUID ='" & Replace(strNachweis_GUID, "'", "''") & "'"
        Dim ID_WPV_NACHWEIS As Integer = CInt(Table(strSQL).Rows(0).Item(0))
        Dim sq = From NACHWEIS_WALD In WPVNachweis.Elements("NACHWEIS_WALD")
                 Where NACHWEIS_WALD.Elements("NACHWEIS_GUID").Value = strCurrentNachweisCode

        For nFileDB = 0 To sq.Count - 1
            With sq
                Dim NACHWEIS_WALD = .ElementAt(nFileDB)

                Dim ID_T_QUASATOR As Integer = 0
                Dim ID_WPV_NACHWEIS_T_QUASATOR As Integer = 0

                strSQL = "SELECT WPV_NACHWEIS_T_QUASATOR.ID FROM WPV_NACHWEIS_T_QUASATOR WHERE WPV_NACHWEIS_T_QUASATOR.GUID ='" & Replace(NACHWEIS_WALD.Elements("GUID").Value.ToString, "'", "''") & "'"
                If Table(strSQL).Rows.Count > 0 Then
                    ID_WPV_NACHWEIS_T_QUASATOR = CInt(Table(strSQL).Rows(0).Item(0))
                Else
                    If IsDeletedRecord("WPV_NACHWEIS_T_QUASATOR", NACHWEIS_WALD.Elements("GUID").Value.ToString, NACHWEIS_WALD.Elements("DATUM_ANDERUNG").Value.ToString) Then
                        Continue For
                    End If
                End If

                Dim dtDatumAnderung As Date = CDate(NACHWEIS_WALD.Elements("DATUM_ANDERUNG").Value.ToString)
                If ID_WPV_NACHWEIS_T_QUASATOR = 0 Then
                    ' Resolved only for a new link. An unmatched WO_GUID skips the element
                    ' silently.
                    Dim dtTwald As DataTable = Table("SELECT ID FROM T_QUASATOR WHERE GUID = '" & Replace(NACHWEIS_WALD.Elements("WO_GUID").Value.ToString, "'", "''") & "'")
                    If dtTwald.Rows.Count <= 0 Then
                        Continue For
                    End If
                    ID_T_QUASATOR = CInt(dtTwald.Rows(0).Item(0))
                    dtTwald = Nothing

                    strSQL = " INSERT INTO WPV_NACHWEIS_T_QUASATOR (DATUM_ANDERUNG, DATUM,ID_USERS,ID_USERS_ANDERUNG, " & _
                           " ID_WPV_NACHWEIS,ID_T_QUASATOR) " & _
                           "VALUES (GETDATE(),GETDATE()," & ID_User & "," & ID_User & "," & ID_WPV_NACHWEIS & " , " & ID_T_QUASATOR & ")  SELECT SCOPE_IDENTITY()  "
                    ID_WPV_NACHWEIS_T_QUASATOR = CInt(Table(strSQL).Rows(0).Item(0))
                End If

                ' Applied without a change-time comparison, so existing links are re-stamped with
                ' the source audit values and LAST_WPV_IMP on every import.
                strSQL = "UPDATE WPV_NACHWEIS_T_QUASATOR " & _
                       " SET " & _
                          " ID_USERS_ANDERUNG =" & SqlInteger(NACHWEIS_WALD.Elements("ID_USERS_ANDERUNG").Value.ToString, ID_User) & "," & _
                          " ID_USERS =" & SqlInteger(NACHWEIS_WALD.Elements("ID_USERS").Value.ToString, ID_User) & "," & _
                           " GUID =" & IIf(NACHWEIS_WALD.Elements("GUID").Value.ToString = "", "NULL", "'" & Replace(NACHWEIS_WALD.Elements("GUID").Value.ToString, "'", "''") & "'") & "," & _
                           " DATUM =" & IIf(NACHWEIS_WALD.Elements("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(NACHWEIS_WALD.Elements("DATUM").Value.ToString, "'", "''") & "', 104)") & " , " & _
                           " DATUM_ANDERUNG =" & IIf(NACHWEIS_WALD.Elements("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(NACHWEIS_WALD.Elements("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , " & _
                           " LAST_WPV_IMP =  CONVERT(datetime, '" & GetTimeImport.ToString("dd.MM.yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "', 104)  " & _
                           " WHERE ID =0" & ID_WPV_NACHWEIS_T_QUASATOR
                ExecuteSQL(strSQL)
            End With
        Next nFileDB

    End Function

End Class
