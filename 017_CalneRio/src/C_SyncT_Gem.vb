' Imports GEM elements from an XML document into table T_GEMARKUNG, matching existing rows by
' GUID. For each element, SyncT_Gemarkung checks that the referenced ACL, Bundesland, Landkreis
' and Nationen rows exist and are not UNZULASSIG, then inserts a new row or updates the existing
' one only when the incoming DATUM_ANDERUNG is newer. A second UPDATE then writes the user IDs,
' GUID, dates and the import timestamp onto that row. IsDeletedRecord checks ADR_LOSCHEN_LOG so
' that records deleted after their last change are not recreated. SqlGanzzahl and SqlDezimal turn
' numeric text into SQL literals.
Imports System.Globalization
Imports DorlaVex
Imports WfpLocCore
Imports LanviVo

Public Class C_SyncT_Gem
    ''' <summary>
    ''' Captured once in the constructor, so every row written through one instance, across any
    ''' number of SyncT_Gemarkung calls, gets the same LAST_ADR_IMP value.
    ''' </summary>
    Private ReadOnly _DatumLastImp As DateTime

    Public Sub New()
        _DatumLastImp = DateTime.Now
    End Sub
    Public ReadOnly Property GetTimeImport As DateTime
        Get
            Return _DatumLastImp
        End Get
    End Property

    ''' <summary>
    ''' Returns True when every element was processed or skipped. It returns False with strMsg set
    ''' on the first element with an empty GEMARKUNG or a failed reference check. Elements before
    ''' that one have already been written, and later ones are not processed.
    ''' </summary>
    Public Function SyncT_Gemarkung(ObneZo_GEM As XDocument, ByRef strMsg As String) As Boolean
        Dim blnREturn As Boolean = False
        Dim strSQL As String = ""

        ' The query is deferred, so Count and each ElementAt(i) enumerate it again. Value on an
        ' Elements(...) sequence is the text of the first matching child.
        Dim ListOfMappings = From GEMARKUNG In ObneZo_GEM.Elements("GEMARKUNG").Elements("DATA").Elements("GEM")
                             Select GEMARKUNG

        For i As Integer = 0 To ListOfMappings.Count - 1
            'ID der zugehörigen ACL finden
            Dim nACLID As Integer = 0
            Dim nID_T_BUNDESLAND As Integer = 0
            Dim nID_T_LANDKREIS As Integer = 0
            Dim nID_T_NATIONEN As Integer = 0

            Dim IdGem As Int32 = 0

            strSQL = "SELECT ID FROM T_GEMARKUNG WHERE GUID ='" & Replace(ListOfMappings.ElementAt(i).Elements("GUID").Value.ToString, "'", "''") & "'"

            ' An existing GUID supplies the ID to update. An unknown GUID goes to the deletion
            ' log, and a record deleted after its last change is skipped entirely.
            If C_Data.Table(strSQL).Rows.Count > 0 Then
                ' Vorhandene ADR
                IdGem = C_Data.Table(strSQL).Rows(0)(0)
            ElseIf IsDeletedRecord("T_GEMARKUNG", ListOfMappings.ElementAt(i).Elements("GUID").Value.ToString, ListOfMappings.ElementAt(i).Elements("DATUM_ANDERUNG").Value.ToString) Then
                ' Die Adresse wurde inzwischen gelöscht
                Continue For
            End If

            ' The string-to-DateTime conversion uses the current culture's date rules, unlike the
            ' SQL side, which uses CONVERT style 104.
            Dim dtNach As DateTime = ListOfMappings.ElementAt(i).Elements("DATUM_ANDERUNG").Value.ToString

            ' GEMARKUNG is the only text field that must not be empty, and it is checked before
            ' any reference lookup.
            If ListOfMappings.ElementAt(i).Elements("GEMARKUNG").Value.ToString = "" Then
                strMsg = C_Loc.MeldungText("FE-GL-23{Gemarkung: " & ListOfMappings.ElementAt(i).Elements("GEMARKUNG").Value.ToString & "}")
                blnREturn = False
                Return blnREturn
            End If

            'ID_ACL prüfen/lesen
            strSQL = "SELECT COUNT(ACL.ID) " & _
                     " FROM ACL" & _
                     " WHERE ISNULL(ACL.UNZULASSIG,0) = 0 AND ACL.ID =0" & _
                      SqlGanzzahl(ListOfMappings.ElementAt(i).Elements("ID_ACL").Value.ToString)
            ' SqlGanzzahl's result is appended after "ID =0". For example, ID_ACL "15" yields
            ' "ACL.ID =015", which SQL Server reads as 15. An empty ID_ACL yields "ACL.ID =0",
            ' which matches only an ACL row with ID 0.
            If C_Data.Table(strSQL).Rows(0)(0) > 0 Then
                nACLID = ListOfMappings.ElementAt(i).Elements("ID_ACL").Value.ToString
            Else
                strMsg = C_Loc.MeldungText("FE-GL-23{ACL ist nicht gefunden: " & IIf(ListOfMappings.ElementAt(i).Elements("ID_ACL").Value.ToString = "", "Leer", ListOfMappings.ElementAt(i).Elements("ID_ACL").Value.ToString) & "}")
                blnREturn = False
                Return blnREturn
            End If

            ' Bundesland, Landkreis and Nationen are optional. An empty value skips the check,
            ' leaves the ID at 0, and is written as NULL below.
            If ListOfMappings.ElementAt(i).Elements("ID_T_BUNDESLAND").Value.ToString <> "" Then
                strSQL = " SELECT COUNT(T_BUNDESLAND.ID) " & _
                         " FROM T_BUNDESLAND" & _
                         " WHERE ISNULL(T_BUNDESLAND.UNZULASSIG,0)=0 AND T_BUNDESLAND.ID = 0" & _
                         SqlGanzzahl(ListOfMappings.ElementAt(i).Elements("ID_T_BUNDESLAND").Value.ToString)

                If C_Data.Table(strSQL).Rows(0)(0) > 0 Then
                    nID_T_BUNDESLAND = ListOfMappings.ElementAt(i).Elements("ID_T_BUNDESLAND").Value.ToString
                Else
                    strMsg = C_Loc.MeldungText("FE-GL-23{ID_T_BUNDESLAND: " & IIf(ListOfMappings.ElementAt(i).Elements("ID_T_BUNDESLAND").Value.ToString = "", "Leer", ListOfMappings.ElementAt(i).Elements("ID_T_BUNDESLAND").Value.ToString) & "}")
                    blnREturn = False
                    Return blnREturn
                End If
            End If

            If ListOfMappings.ElementAt(i).Elements("ID_T_LANDKREIS").Value.ToString <> "" Then
                strSQL = " SELECT COUNT(T_LANDKREIS.ID) " & _
                         " FROM T_LANDKREIS" & _
                         " WHERE ISNULL(T_LANDKREIS.UNZULASSIG,0)=0 AND T_LANDKREIS.ID =0" & _
                         SqlGanzzahl(ListOfMappings.ElementAt(i).Elements("ID_T_LANDKREIS").Value.ToString)

                If C_Data.Table(strSQL).Rows(0)(0) > 0 Then
                    nID_T_LANDKREIS = ListOfMappings.ElementAt(i).Elements("ID_T_LANDKREIS").Value.ToString
                Else
                    strMsg = C_Loc.MeldungText("FE-GL-23{ID_T_LANDKREIS: " & IIf(ListOfMappings.ElementAt(i).Elements("ID_T_LANDKREIS").Value.ToString = "", "Leer", ListOfMappings.ElementAt(i).Elements("ID_T_LANDKREIS").Value.ToString) & "}")
                    blnREturn = False
                    Return blnREturn
                End If
            End If

            If ListOfMappings.ElementAt(i).Elements("ID_T_NATIONEN").Value.ToString <> "" Then
                strSQL = "SELECT COUNT(T_NATIONEN.ID)" & _
                         " FROM T_NATIONEN" & _
                         " WHERE ISNULL(T_NATIONEN.UNZULASSIG,0) = 0 " & _
                         " AND T_NATIONEN.ID = 0" & _
                         SqlGanzzahl(ListOfMappings.ElementAt(i).Elements("ID_T_NATIONEN").Value.ToString)

                If C_Data.Table(strSQL).Rows(0)(0) > 0 Then
                    nID_T_NATIONEN = ListOfMappings.ElementAt(i).Elements("ID_T_NATIONEN").Value.ToString
                Else
                    strMsg = C_Loc.MeldungText("FE-GL-23{ID_T_NATIONEN: " & IIf(ListOfMappings.ElementAt(i).Elements("ID_T_NATIONEN").Value.ToString = "", "Leer", ListOfMappings.ElementAt(i).Elements("ID_T_NATIONEN").Value.ToString) & "}")
                    blnREturn = False
                    Return blnREturn
                End If
            End If

            ' IdGem is still 0 only when the GUID was not found, so this branch creates the row.
            If IdGem = 0 Then
                ' The next ID is MAX(ID)+1, or 1 when the table is empty.
                IdGem = C_Data.Table("SELECT ISNULL(MAX(ID),0)+1 FROM T_GEMARKUNG").Rows(0)(0)
                ' The current session's ID_ACL becomes the row's ACL, while the checked ID_ACL
                ' from the XML goes to ID_ACL_ORG. DATUM and DATUM_ANDERUNG start as GETDATE() and
                ' are overwritten by the UPDATE after this branch. STANDART and UNZULASSIG are the
                ' CBool of the element text stored as 1 or 0.
                strSQL = "INSERT INTO T_GEMARKUNG " & _
                            " (ID, ID_ACL, ID_ACL_ORG, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG , ID_T_NATIONEN,ID_T_BUNDESLAND,ID_T_LANDKREIS, " & _
                            " GEMEINDE,GEMARKUNG,FLURSTUECK, ORTSNAME,HEKTAR,LDNR,STANDART,UNZULASSIG ) " & _
                            " VALUES ( " & IdGem & ", " &
                            C_SharedData.ID_ACL & ", " &
                            nACLID & "," &
                            C_SharedData.ID_User & " , " &
                            C_SharedData.ID_User & " ,  GETDATE() , GETDATE() ," &
                           IIf(nID_T_NATIONEN = 0, "NULL", nID_T_NATIONEN) & "," &
                           IIf(nID_T_BUNDESLAND = 0, "NULL", nID_T_BUNDESLAND) & "," &
                           IIf(nID_T_LANDKREIS = 0, "NULL", nID_T_LANDKREIS) & "," &
                            IIf(ListOfMappings.ElementAt(i).Elements("GEMEINDE").Value.ToString = "", "NULL", "'" & Replace(ListOfMappings.ElementAt(i).Elements("GEMEINDE").Value.ToString, "'", "''") & "'") & "," &
                            IIf(ListOfMappings.ElementAt(i).Elements("GEMARKUNG").Value.ToString = "", "NULL", "'" & Replace(ListOfMappings.ElementAt(i).Elements("GEMARKUNG").Value.ToString, "'", "''") & "'") & "," &
                            IIf(ListOfMappings.ElementAt(i).Elements("FLURSTUECK").Value.ToString = "", "NULL", "'" & Replace(ListOfMappings.ElementAt(i).Elements("FLURSTUECK").Value.ToString, "'", "''") & "'") & "," &
                            IIf(ListOfMappings.ElementAt(i).Elements("ORTSNAME").Value.ToString = "", "NULL", "'" & Replace(ListOfMappings.ElementAt(i).Elements("ORTSNAME").Value.ToString, "'", "''") & "'") & "," &
                            SqlDezimal(ListOfMappings.ElementAt(i).Elements("HEKTAR").Value.ToString) & "," &
                            SqlDezimal(ListOfMappings.ElementAt(i).Elements("LDNR").Value.ToString) & "," &
                            IIf(CBool(ListOfMappings.ElementAt(i).Elements("STANDART").Value.ToString), 1, 0) & "," &
                            IIf(CBool(ListOfMappings.ElementAt(i).Elements("UNZULASSIG").Value.ToString), 1, 0) & ")"
                C_Data.ExecuteSQL(strSQL)
            Else
                ' The "=0" prefix again yields, for example, "ID =042" for IdGem 42.
                strSQL = "SELECT DATUM_ANDERUNG FROM T_GEMARKUNG WHERE ID =0" & IdGem
                Dim DateDatumAndDBO As Date = C_Data.Table(strSQL).Rows(0)("DATUM_ANDERUNG")
                ' An incoming change that is not strictly newer than the stored one leaves the row
                ' untouched. It also skips the trailing UPDATE, so LAST_ADR_IMP is not refreshed
                ' for it.
                If dtNach <= DateDatumAndDBO Then Continue For
                ' This updates the same content columns as the insert, except ID_ACL and the
                ' dates, which keep their stored values here or are set by the following UPDATE.
                strSQL = "UPDATE T_GEMARKUNG SET " & _
                         "ID_USERS_ANDERUNG =0" & C_SharedData.ID_User & " , " & _
                         " ID_ACL_ORG =" & nACLID & "," &
                         " ID_T_NATIONEN =" & IIf(nID_T_NATIONEN = 0, "NULL", nID_T_NATIONEN) & "," &
                         " ID_T_BUNDESLAND =" & IIf(nID_T_BUNDESLAND = 0, "NULL", nID_T_BUNDESLAND) & "," &
                         " ID_T_LANDKREIS =" & IIf(nID_T_LANDKREIS = 0, "NULL", nID_T_LANDKREIS) & "," &
                         " GEMEINDE =" & IIf(ListOfMappings.ElementAt(i).Elements("GEMEINDE").Value.ToString = "", "NULL", "'" & Replace(ListOfMappings.ElementAt(i).Elements("GEMEINDE").Value.ToString, "'", "''") & "'") & "," &
                         " GEMARKUNG =" & IIf(ListOfMappings.ElementAt(i).Elements("GEMARKUNG").Value.ToString = "", "NULL", "'" & Replace(ListOfMappings.ElementAt(i).Elements("GEMARKUNG").Value.ToString, "'", "''") & "'") & "," &
                         " FLURSTUECK = " & IIf(ListOfMappings.ElementAt(i).Elements("FLURSTUECK").Value.ToString = "", "NULL", "'" & Replace(ListOfMappings.ElementAt(i).Elements("FLURSTUECK").Value.ToString, "'", "''") & "'") & "," &
                         " ORTSNAME =" & IIf(ListOfMappings.ElementAt(i).Elements("ORTSNAME").Value.ToString = "", "NULL", "'" & Replace(ListOfMappings.ElementAt(i).Elements("ORTSNAME").Value.ToString, "'", "''") & "'") & "," &
                         " HEKTAR =" & SqlDezimal(ListOfMappings.ElementAt(i).Elements("HEKTAR").Value.ToString) & "," &
                         " LDNR =" & SqlDezimal(ListOfMappings.ElementAt(i).Elements("LDNR").Value.ToString) & "," &
                         " STANDART=" & IIf(CBool(ListOfMappings.ElementAt(i).Elements("STANDART").Value.ToString), 1, 0) & "," &
                         " UNZULASSIG =" & IIf(CBool(ListOfMappings.ElementAt(i).Elements("UNZULASSIG").Value.ToString), 1, 0) & " WHERE ID =0" & IdGem
                C_Data.ExecuteSQL(strSQL)
            End If

            ' This runs for both inserted and updated rows. It replaces the GETDATE() placeholders
            ' and the current-user defaults with the values carried in the XML.
            strSQL = "UPDATE T_GEMARKUNG  SET " &
                     " ID_USERS_ANDERUNG =" & IIf(ListOfMappings.ElementAt(i).Elements("ID_USERS_ANDERUNG").Value.ToString = "", C_SharedData.ID_User, SqlGanzzahl(ListOfMappings.ElementAt(i).Elements("ID_USERS_ANDERUNG").Value.ToString)) & "," &
                     " ID_USERS =" & IIf(ListOfMappings.ElementAt(i).Elements("ID_USERS").Value.ToString = "", C_SharedData.ID_User, SqlGanzzahl(ListOfMappings.ElementAt(i).Elements("ID_USERS").Value.ToString)) & "," &
                     " GUID =" & IIf(ListOfMappings.ElementAt(i).Elements("GUID").Value.ToString = "", "NULL", "'" & Replace(ListOfMappings.ElementAt(i).Elements("GUID").Value.ToString, "'", "''") & "'") & "," &
                     " DATUM =" & IIf(ListOfMappings.ElementAt(i).Elements("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(ListOfMappings.ElementAt(i).Elements("DATUM").Value.ToString, "'", "''") & "', 104)") & " , " &
                     " DATUM_ANDERUNG =" & IIf(ListOfMappings.ElementAt(i).Elements("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(ListOfMappings.ElementAt(i).Elements("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , " &
                      " LAST_ADR_IMP =  CONVERT(datetime, '" & GetTimeImport.ToString("dd.MM.yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "', 104) " & _
                     " WHERE ID =0" & IdGem
            C_Data.ExecuteSQL(strSQL)
        Next
        Return True
    End Function

    ''' <summary>
    ''' An empty input returns "", so callers that prefix "=0" end up comparing with 0. Other text
    ''' must parse as a whole number or Long.Parse throws. Leading and trailing whitespace and a
    ''' sign are allowed, so " -3 " gives "-3", and "=0-3" evaluates to -3.
    ''' </summary>
    Private Shared Function SqlGanzzahl(strWert As String) As String
        If strWert = "" Then Return ""
        Return Long.Parse(strWert, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' An empty input becomes the literal NULL. Otherwise a comma is treated as the decimal
    ''' separator, so "12,5" becomes "12.5". Text with both separators, such as "1.234,5", becomes
    ''' "1.234.5" and fails to parse.
    ''' </summary>
    Private Shared Function SqlDezimal(strWert As String) As String
        If strWert = "" Then Return "NULL"
        Return Decimal.Parse(Replace(strWert, ",", "."), NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Reports whether a record with this GUID was deleted no earlier than the incoming change.
    ''' This tells the caller to skip rather than re-insert it.
    ''' </summary>
    Private Shared Function IsDeletedRecord(strTable As String, strGuid As String, strDatumAnderung As String) As Boolean
        Dim bolReturn As Boolean = False

        ' The log is filtered by table name and GUID. Only the DATUM of the first returned row is
        ' compared.
        Dim dt As DataTable = C_Data.Table(" SELECT DATUM " &
                                           " FROM ADR_LOSCHEN_LOG" &
                                           " WHERE TABLE_NAME ='" & Replace(strTable, "'", "''") & "'" &
                                           " AND GUID ='" & Replace(strGuid, "'", "''") & "'")
        ' With no deletion entry, the record counts as new and is inserted.
        If dt.Rows.Count = 0 Then
            bolReturn = False
        Else
            Dim dateDatumLoschen As Date = dt.Rows(0)("DATUM")
            ' The string-to-Date conversion uses the current culture.
            Dim dateDatumNachImp As Date = strDatumAnderung
            ' Deletion strictly before the incoming change means the record was edited again and
            ' is re-imported. An equal timestamp counts as deleted.
            If dateDatumLoschen < dateDatumNachImp Then
                ' Der Satz wurde nach der gelöschten wieder geändert
                bolReturn = False
            Else
                ' Der Satz wurde vor dem Losch datum geändert
                bolReturn = True
            End If
        End If
        Return bolReturn
    End Function
End Class
