' Imports one ADR_WB record from an address exchange XML document into the ADR_WB table.
' SyncTableADR_WB finds the record that belongs to one address and maps its lookup codes and
' linked address to database IDs. It then inserts a new row, or updates the existing row when the
' incoming change date is newer. In both cases it finishes by copying the record's GUID, users and
' dates into the row. All SQL is built as text for C_Data with single quotes doubled, and the text
' of the last statement built stays in the ByRef strSQL.
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore

Partial Public Class C_SyncADR

#Region "SyncTableADR_WB"

    ''' <summary>
    ''' Returns False only when a membership or ownership code has no valid match, and then sets
    ''' strMsg and LogImpExp.Fehler. Every other path returns True: no matching element, a deleted
    ''' record, an incoming change that is not newer, or a completed write. Only the path that
    ''' reaches the end sets LogImpExp.IsSuccessful.
    ''' </summary>
    Public Function SyncTableADR_WB(ObneZo_ADR As XDocument, ByVal strADR_GUID As String, ByRef strMsg As String, ByRef strSQL As String, ByRef alWBFBG As ArrayList, ByRef LogImpExp As C_LogImpExp) As Boolean

        Dim ID_ADR As Integer
        Dim IMP_SEINE_LKWBFG As Boolean

        IMP_SEINE_LKWBFG = False
        ' Tags the log record with the table name, so errors logged below are attributed to
        ' ADR_WB.
        LogImpExp.Table = "ADR_WB"

        strSQL = ""

        ' An ADR row with this GUID must already exist, because Rows(0) is read without checking
        ' the row count.
        ID_ADR = C_Data.Table("SELECT ID FROM ADR WHERE GUID ='" & Replace(strADR_GUID, "'", "''") & "'").Rows(0)(0)
        ' Selects ADR_WB elements whose own GUID child equals the address GUID that was passed in.
        Dim WBADD = From XWBADD In ObneZo_ADR.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_WB") Where XWBADD.<GUID>.Value = strADR_GUID

        ' With no element there is nothing to sync, and the method returns without marking the log
        ' successful. With more than one element, both branches are skipped and the method goes
        ' straight to the success flag.
        If WBADD.Any = False Then
            Return True
        ElseIf WBADD.Count = 1 Then

            Dim ADRKONTAKT = WBADD.ElementAt(0)
            ' Stores the record GUID on the log entry so that later errors can be traced to this
            ' record.
            LogImpExp.GuidRec = ADRKONTAKT.Elements("GUID").Value.ToString

            Dim ID_T_MITGLIEDSARTKURZ As Integer = 0
            Dim ID_T_EIGENTUMSARTKURZ As Integer = 0
            Dim ID_ADR_WBFBG As Integer = 0
            Dim ID_WB As Integer = 0

            ' The existing row is found by the record's GUID first. If that fails, any ADR_WB row
            ' of the address named by ADR_GUID is used. ID_WB stays 0 when neither query finds a
            ' row, which selects the insert branch below.
            strSQL = "SELECT ADR_WB.ID FROM ADR_WB WHERE ADR_WB.GUID ='" & Replace(ADRKONTAKT.Elements("GUID").Value.ToString, "'", "''") & "'"

            If C_Data.Table(strSQL).Rows.Count > 0 Then
                ID_WB = C_Data.Table(strSQL).Rows(0)(0)
            ElseIf C_Data.Table("SELECT ADR_WB.ID FROM ADR_WB WHERE ADR_WB.ID_ADR IN ( SELECT ID FROM ADR WHERE GUID ='" & Replace(ADRKONTAKT.Elements("ADR_GUID").Value.ToString, "'", "''") & "' )").Rows.Count > 0 Then
                ID_WB = C_Data.Table("SELECT ADR_WB.ID FROM ADR_WB WHERE ADR_WB.ID_ADR IN ( SELECT ID FROM ADR WHERE GUID ='" & Replace(ADRKONTAKT.Elements("ADR_GUID").Value.ToString, "'", "''") & "' )").Rows(0)(0)
            Else

                ' A record with no row yet may have been deleted locally. IsDeletedRecord is
                ' checked with its GUID and change date, and a deleted record is not recreated.
                If IsDeletedRecord("ADR_WB", ADRKONTAKT.Elements("GUID").Value.ToString, ADRKONTAKT.Elements("DATUM_ANDERUNG").Value.ToString) Then
                    Return True

                End If

            End If

            ' The change date is read in the dd.mm.yyyy form of style 104. An empty or
            ' unreadable value counts as the earliest date.
            Dim selDATUM_ANDERUNG As DateTime
            ' The result is discarded, so selDATUM_ANDERUNG remains DateTime.MinValue when parsing
            ' fails.
            DateTime.TryParse(ADRKONTAKT.Elements("DATUM_ANDERUNG").Value.ToString, New System.Globalization.CultureInfo("de-DE"), System.Globalization.DateTimeStyles.None, selDATUM_ANDERUNG)

            ' Only membership types not flagged UNZULASSIG can match. An empty or unknown code
            ' stops the import, and the message shows "Leer" when the code is empty.
            strSQL = " SELECT T_MITGLIEDSART.ID FROM T_MITGLIEDSART WHERE ISNULL(T_MITGLIEDSART.UNZULASSIG,0) = 0 AND T_MITGLIEDSART.KURZ = '" & Replace(ADRKONTAKT.Elements("T_MITGLIEDSARTKURZ").Value.ToString, "'", "''") & "' "
            If C_Data.Table(strSQL).Rows.Count > 0 Then
                ID_T_MITGLIEDSARTKURZ = C_Data.Table(strSQL).Rows(0)(0)
            Else
                LogImpExp.Fehler = "T_MITGLIEDSART.ID ist nicht gefunden, T_MITGLIEDSART.KURZ : " & IIf(ADRKONTAKT.Elements("T_MITGLIEDSARTKURZ").Value.ToString = "", "Leer", ADRKONTAKT.Elements("T_MITGLIEDSARTKURZ").Value.ToString)
                strMsg = C_Loc.MeldungText("FE-GL-23{Mitgliedsart: " & IIf(ADRKONTAKT.Elements("T_MITGLIEDSARTKURZ").Value.ToString = "", "Leer", ADRKONTAKT.Elements("T_MITGLIEDSARTKURZ").Value.ToString) & "}")

                Return False
            End If

            ' Ownership types are resolved the same way, and a failed lookup also stops the whole
            ' record.
            strSQL = " SELECT T_EIGENTUMSART.ID FROM T_EIGENTUMSART WHERE ISNULL(T_EIGENTUMSART.UNZULASSIG,0) = 0 AND T_EIGENTUMSART.KURZ = '" & Replace(ADRKONTAKT.Elements("T_EIGENTUMSARTKURZ").Value.ToString, "'", "''") & "' "
            If C_Data.Table(strSQL).Rows.Count > 0 Then
                ID_T_EIGENTUMSARTKURZ = C_Data.Table(strSQL).Rows(0)(0)
            Else
                LogImpExp.Fehler = "T_EIGENTUMSART.ID ist nicht gefunden, T_EIGENTUMSART.KURZ : " & IIf(ADRKONTAKT.Elements("T_EIGENTUMSARTKURZ").Value.ToString = "", "Leer", ADRKONTAKT.Elements("T_EIGENTUMSARTKURZ").Value.ToString)
                strMsg = C_Loc.MeldungText("FE-GL-23{Eigentumsart: " & IIf(ADRKONTAKT.Elements("T_EIGENTUMSARTKURZ").Value.ToString = "", "Leer", ADRKONTAKT.Elements("T_EIGENTUMSARTKURZ").Value.ToString) & "}")

                Return False
            End If

            ' A linked address is optional. An empty ADR_WBFBG_GUID leaves ID_ADR_WBFBG at 0,
            ' which is written as NULL.
            If ADRKONTAKT.Elements("ADR_WBFBG_GUID").Value.ToString <> "" Then
                strSQL = "SELECT ADR.ID  FROM  ADR  WHERE ADR.GUID = '" & Replace(ADRKONTAKT.Elements("ADR_WBFBG_GUID").Value.ToString, "'", "''") & "'"

                If C_Data.Table(strSQL).Rows.Count > 0 Then
                    ID_ADR_WBFBG = C_Data.Table(strSQL).Rows(0)(0)
                Else
                    ' When the linked address is not in the database yet, the pair {record GUID,
                    ' linked GUID} is added to alWBFBG and the link column is written as NULL for
                    ' now.
                    alWBFBG.Add({ADRKONTAKT.Elements("GUID").Value.ToString, ADRKONTAKT.Elements("ADR_WBFBG_GUID").Value.ToString})
                End If
            End If


            ' The insert writes GETDATE() for DATUM and DATUM_ANDERUNG. The final UPDATE below
            ' replaces both with the values from the XML.
            If ID_WB = 0 Then

                ' Empty text becomes NULL, and dates use CONVERT style 104. Areas swap the decimal
                ' comma for a point, so "12,5" is written as '12.5'. Each flag becomes 1 when its
                ' text compares equal to True, and 0 otherwise.
                strSQL = "INSERT INTO ADR_WB  (ID_ADR, ID_USERS, ID_USERS_ANDERUNG," &
                    "DATUM, DATUM_ANDERUNG,DATUM_EINTRITT,DATUM_AUSTRITT," &
                    "FLAECHE_WALD,FLAECHE_GESAMT,  HAUSNAME, ORTSVERBAND,  ID_T_MITGLIEDSART,AUSTRITTSGRUND,ID_T_EIGENTUMSART,ID_ADR_WBFBG," &
                    " BEMERKUNG,ZUS_FORSTAMT,ZUS_REVIER,OBMANN,OBMANN_STV,VORSTAND, " &
                    " VERTEILER1,VERTEILER2,VERTEILER3,FOERDERFAEHIG) " &
                    " VALUES ( " & ID_ADR & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE() , GETDATE() ," &
                    IIf(ADRKONTAKT.Elements("DATUM_EINTRITT").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(ADRKONTAKT.Elements("DATUM_EINTRITT").Value.ToString, "'", "''") & "', 104)") & "," &
                    IIf(ADRKONTAKT.Elements("DATUM_AUSTRITT").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(ADRKONTAKT.Elements("DATUM_AUSTRITT").Value.ToString, "'", "''") & "', 104)") & "," &
                    IIf(ADRKONTAKT.Elements("FLAECHE_WALD").Value.ToString = "", "NULL", "'" & Replace(Replace(ADRKONTAKT.Elements("FLAECHE_WALD").Value.ToString, ",", "."), "'", "''") & "'") & "," &
                    IIf(ADRKONTAKT.Elements("FLAECHE_GESAMT").Value.ToString = "", "NULL", "'" & Replace(Replace(ADRKONTAKT.Elements("FLAECHE_GESAMT").Value.ToString, ",", "."), "'", "''") & "'") & "," &
                    IIf(ADRKONTAKT.Elements("HAUSNAME").Value.ToString = "", "NULL", "'" & Replace(ADRKONTAKT.Elements("HAUSNAME").Value.ToString, "'", "''") & "'") & "," &
                    IIf(ADRKONTAKT.Elements("ORTSVERBAND").Value.ToString = "", "NULL", "'" & Replace(ADRKONTAKT.Elements("ORTSVERBAND").Value.ToString, "'", "''") & "'") & "," &
                    IIf(ID_T_MITGLIEDSARTKURZ = 0, "NULL", ID_T_MITGLIEDSARTKURZ) & "," &
                    IIf(ADRKONTAKT.Elements("AUSTRITTSGRUND").Value.ToString = "", "NULL", "'" & Replace(ADRKONTAKT.Elements("AUSTRITTSGRUND").Value.ToString, "'", "''") & "'") & "," &
                    IIf(ID_T_EIGENTUMSARTKURZ = 0, "NULL", ID_T_EIGENTUMSARTKURZ) & "," &
                    IIf(ID_ADR_WBFBG = 0, "NULL", ID_ADR_WBFBG) & "," &
                    IIf(ADRKONTAKT.Elements("BEMERKUNG").Value.ToString = "", "NULL", "'" & Replace(ADRKONTAKT.Elements("BEMERKUNG").Value.ToString, "'", "''") & "'") & "," &
                    IIf(ADRKONTAKT.Elements("ZUS_FORSTAMT").Value.ToString = "", "NULL", "'" & Replace(ADRKONTAKT.Elements("ZUS_FORSTAMT").Value.ToString, "'", "''") & "'") & "," &
                    IIf(ADRKONTAKT.Elements("ZUS_REVIER").Value.ToString = "", "NULL", "'" & Replace(ADRKONTAKT.Elements("ZUS_REVIER").Value.ToString, "'", "''") & "'") & "," &
                    IIf(ADRKONTAKT.Elements("OBMANN").Value.ToString = True, 1, 0) & "," &
                    IIf(ADRKONTAKT.Elements("OBMANN_STV").Value.ToString = True, 1, 0) & "," &
                    IIf(ADRKONTAKT.Elements("VORSTAND").Value.ToString = True, 1, 0) & "," &
                    IIf(ADRKONTAKT.Elements("VERTEILER1").Value.ToString = True, 1, 0) & "," &
                    IIf(ADRKONTAKT.Elements("VERTEILER2").Value.ToString = True, 1, 0) & "," &
                    IIf(ADRKONTAKT.Elements("VERTEILER3").Value.ToString = True, 1, 0) & "," &
                    IIf(ADRKONTAKT.Elements("FOERDERFAEHIG").Value.ToString = True, 1, 0) & " ) " &
                    "  SELECT SCOPE_IDENTITY() "

                ' The batch ends by returning SCOPE_IDENTITY(), the identity value issued by
                ' this insert. That value becomes the ID of the new row.
                ID_WB = C_Data.Table(strSQL).Rows(0)(0)
            Else
                ' The leading 0 before the ID forms a numeric literal such as 057, which SQL reads
                ' as 57.
                strSQL = "SELECT DATUM_ANDERUNG FROM ADR_WB WHERE ID =0" & ID_WB

                Dim objDATUM_ANDERUNG As Object = C_Data.Table(strSQL).Rows(0)("DATUM_ANDERUNG")
                ' A stored NULL change date counts as the earliest date, so any parsed incoming
                ' date after it wins.
                Dim editDATUM_ANDERUNG As DateTime = If(IsDBNull(objDATUM_ANDERUNG), Date.MinValue, CDate(objDATUM_ANDERUNG))

                ' Newer-wins rule: the row is only overwritten when the incoming change date is
                ' strictly later. For example, an incoming date one day after the stored date
                ' leads to the UPDATE. An equal date, or an unparsable one against a NULL stored
                ' date (MinValue against MinValue), returns True with the row left unchanged.
                If selDATUM_ANDERUNG <= editDATUM_ANDERUNG Then
                    Return True
                End If

                ' Sets the same columns as the insert, using the same NULL, date, area and flag
                ' conversions. ID_ADR, DATUM and DATUM_ANDERUNG are left to the final statement.
                strSQL = "UPDATE ADR_WB  SET  ID_USERS_ANDERUNG =" & C_SharedData.ID_User & " , " &
                    "DATUM_EINTRITT= " & IIf(ADRKONTAKT.Elements("DATUM_EINTRITT").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(ADRKONTAKT.Elements("DATUM_EINTRITT").Value.ToString, "'", "''") & "', 104)") & "," &
                    "DATUM_AUSTRITT= " & IIf(ADRKONTAKT.Elements("DATUM_AUSTRITT").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(ADRKONTAKT.Elements("DATUM_AUSTRITT").Value.ToString, "'", "''") & "', 104)") & "," &
                    "FLAECHE_WALD= " & IIf(ADRKONTAKT.Elements("FLAECHE_WALD").Value.ToString = "", "NULL", "'" & Replace(Replace(ADRKONTAKT.Elements("FLAECHE_WALD").Value.ToString, ",", "."), "'", "''") & "'") & "," &
                    "FLAECHE_GESAMT= " & IIf(ADRKONTAKT.Elements("FLAECHE_GESAMT").Value.ToString = "", "NULL", "'" & Replace(Replace(ADRKONTAKT.Elements("FLAECHE_GESAMT").Value.ToString, ",", "."), "'", "''") & "'") & "," &
                    "HAUSNAME= " & IIf(ADRKONTAKT.Elements("HAUSNAME").Value.ToString = "", "NULL", "'" & Replace(ADRKONTAKT.Elements("HAUSNAME").Value.ToString, "'", "''") & "'") & "," &
                    "ORTSVERBAND= " & IIf(ADRKONTAKT.Elements("ORTSVERBAND").Value.ToString = "", "NULL", "'" & Replace(ADRKONTAKT.Elements("ORTSVERBAND").Value.ToString, "'", "''") & "'") & "," &
                    "ID_T_MITGLIEDSART= " & IIf(ID_T_MITGLIEDSARTKURZ = 0, "NULL", ID_T_MITGLIEDSARTKURZ) & "," &
                    "AUSTRITTSGRUND= " & IIf(ADRKONTAKT.Elements("AUSTRITTSGRUND").Value.ToString = "", "NULL", "'" & Replace(ADRKONTAKT.Elements("AUSTRITTSGRUND").Value.ToString, "'", "''") & "'") & "," &
                    "ID_T_EIGENTUMSART= " & IIf(ID_T_EIGENTUMSARTKURZ = 0, "NULL", ID_T_EIGENTUMSARTKURZ) & "," &
                    "ID_ADR_WBFBG= " & IIf(ID_ADR_WBFBG = 0, "NULL", ID_ADR_WBFBG) & "," &
                    "BEMERKUNG= " & IIf(ADRKONTAKT.Elements("BEMERKUNG").Value.ToString = "", "NULL", "'" & Replace(ADRKONTAKT.Elements("BEMERKUNG").Value.ToString, "'", "''") & "'") & "," &
                    "ZUS_FORSTAMT= " & IIf(ADRKONTAKT.Elements("ZUS_FORSTAMT").Value.ToString = "", "NULL", "'" & Replace(ADRKONTAKT.Elements("ZUS_FORSTAMT").Value.ToString, "'", "''") & "'") & "," &
                    "ZUS_REVIER= " & IIf(ADRKONTAKT.Elements("ZUS_REVIER").Value.ToString = "", "NULL", "'" & Replace(ADRKONTAKT.Elements("ZUS_REVIER").Value.ToString, "'", "''") & "'") & "," &
                    "OBMANN= " & IIf(ADRKONTAKT.Elements("OBMANN").Value.ToString = True, 1, 0) & "," &
                    "OBMANN_STV= " & IIf(ADRKONTAKT.Elements("OBMANN_STV").Value.ToString = True, 1, 0) & "," &
                    "VORSTAND= " & IIf(ADRKONTAKT.Elements("VORSTAND").Value.ToString = True, 1, 0) & "," &
                    "VERTEILER1= " & IIf(ADRKONTAKT.Elements("VERTEILER1").Value.ToString = True, 1, 0) & "," &
                    "VERTEILER2= " & IIf(ADRKONTAKT.Elements("VERTEILER2").Value.ToString = True, 1, 0) & "," &
                    "VERTEILER3= " & IIf(ADRKONTAKT.Elements("VERTEILER3").Value.ToString = True, 1, 0) & "," &
                    "FOERDERFAEHIG=" & IIf(ADRKONTAKT.Elements("FOERDERFAEHIG").Value.ToString = True, 1, 0) & " WHERE ID = 0" & ID_WB


                C_Data.ExecuteSQL(strSQL)
            End If

            ' Runs after both the insert and the update. The user IDs come from the XML, or from
            ' the current user when they are empty. GUID, DATUM and DATUM_ANDERUNG are copied as
            ' given, so the stored change date equals the incoming one, and a later import of the
            ' same record is skipped by the newer-wins check.
            strSQL = "UPDATE ADR_WB  SET  ID_USERS_ANDERUNG =" & IIf(ADRKONTAKT.Elements("ID_USERS_ANDERUNG").Value.ToString = "", C_SharedData.ID_User, "'" & Replace(ADRKONTAKT.Elements("ID_USERS_ANDERUNG").Value.ToString, "'", "''") & "'") & "," &
            " ID_USERS =" & IIf(ADRKONTAKT.Elements("ID_USERS").Value.ToString = "", C_SharedData.ID_User, "'" & Replace(ADRKONTAKT.Elements("ID_USERS").Value.ToString, "'", "''") & "'") & "," &
            " GUID =" & IIf(ADRKONTAKT.Elements("GUID").Value.ToString = "", "NULL", "'" & Replace(ADRKONTAKT.Elements("GUID").Value.ToString, "'", "''") & "'") & "," &
            " DATUM =" & IIf(ADRKONTAKT.Elements("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(ADRKONTAKT.Elements("DATUM").Value.ToString, "'", "''") & "', 104)") & " , " &
            " DATUM_ANDERUNG =" & IIf(ADRKONTAKT.Elements("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(ADRKONTAKT.Elements("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , " &
            " LAST_ADR_IMP =  CONVERT(datetime, '" & GetTimeImport & "', 104) " &
            " WHERE ID =0" & ID_WB

            C_Data.ExecuteSQL(strSQL)
            ADRKONTAKT = Nothing

        End If
        ' Reached after a single record has been written, and also when more than one matching
        ' element was found and nothing was written.
        LogImpExp.IsSuccessful = True
        Return True

    End Function

#End Region

End Class
