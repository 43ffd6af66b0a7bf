' Reconciles one address's group (ADR_GR) and category (ADR_KAT) links in SQL Server with the
' entries for that address GUID in an imported XML document. Each function first matches every XML
' entry to a local link by KURZ and TYP, inserting and stamping missing links. It then walks all
' local links of the address and deletes those absent from the XML when a newer deletion log entry
' for them is found under DATA_DEL. The IDs gathered in the first pass decide which local rows the
' second pass spares, so the passes must run in that order. On failure the message goes to strMsg
' and LogImpExp.Fehler, and strSQL holds the last statement built.
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore

Partial Public Class C_SyncADR
#Region "Sync Common gruppe"
  ''' <summary>
  ''' Returns True when the XML has no ADR_GR entries for the GUID, or when both passes finish.
  ''' Returns False when a group code has no usable T_GR_ADRESS row or a deletion throws. With no
  ''' XML entries the delete pass is skipped, so existing local links stay untouched.
  ''' </summary>
  Public Function SyncTableADR_GR(ByVal ObneZo_ADR As XDocument, ByVal strADR_GUID As String, ByRef strMsg As String, ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean
    Dim Result As Boolean = False
    Dim IDADR As Integer

    LogImpExp.Table = "ADR_GR"
    strSQL = ""
    '1- ADR
    IDADR = C_Data.Table("SELECT ID FROM ADR WHERE GUID ='" & Replace(strADR_GUID, "'", "''") & "'").Rows(0)(0)
    '2-  lesen aus den XML
    Dim OADR = (From q In ObneZo_ADR.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_GR")
                Where q.Element("GUID").Value = strADR_GUID).ToList
    ' Collects the local ADR_GR IDs that correspond to XML entries; the delete pass treats any
    ' local link missing from this list as a deletion candidate.
    Dim IDWriteToSQLite As New ArrayList
    'Hier lesen ein Knoten (Bsp: ADRESSES\DATA\ADR\ADR_GR) 
    If OADR.Count = 0 Then
      Result = True
    Else
      For i As Integer = 0 To OADR.Count - 1
        Dim IDGr As Integer = 0
        Dim IDADR_GR As Integer = 0
        ' The leading 0 is prefixed to the ID. For example, ID 57 becomes "=057", which SQL Server
        ' reads as 57.
        strSQL = "SELECT ADR_GR.ID FROM ADR_GR INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS WHERE ADR_GR.ID_ADR =0" & IDADR & " AND T_GR_ADRESS.UNZULASSIG = 0 AND T_GR_ADRESS.KURZ = @KURZ AND T_GR_ADRESS.TYP = @TYP"
        ' KURZ and TYP come from the XML entry and are bound as NVARCHAR(100) parameters; when
        ' several links match, only the first row is used.
        Dim dtAdrGr As DataTable = C_Data.Table(strSQL, C_Data.ParBindNVarCh("KURZ", 100, OADR(i).Element("KURZ").Value.ToString), C_Data.ParBindNVarCh("TYP", 100, OADR(i).Element("TYP").Value.ToString))
        ' Recording the ID here is what keeps this existing link out of the delete pass below.
        If dtAdrGr.Rows.Count > 0 Then
          ' nicht update only insert
          IDADR_GR = dtAdrGr.Rows(0)(0)
          IDWriteToSQLite.Add(IDADR_GR)
          'Check if Deleted
        ElseIf IsKatGrDeletedRecord("ADR_GR", IDADR, OADR(i).Element("ID_T_GR_ADRESS").Value.ToString, OADR(i).Element("DATUM").Value.ToString) = True Then
          'record Deleted after last import, do nothing

        Else
          'check if ID_T_GR_ADRESS is present
          strSQL = "SELECT  T_GR_ADRESS.ID  FROM T_GR_ADRESS WHERE T_GR_ADRESS.UNZULASSIG = 0   AND T_GR_ADRESS.KURZ = '" & Replace(OADR(i).Element("KURZ").Value.ToString, "'", "''") & "'  AND T_GR_ADRESS.TYP = '" & Replace(OADR(i).Element("TYP").Value.ToString, "'", "''") & "'"
          ' Both the existing-row check above and the insert use the local ID resolved by KURZ and
          ' TYP among rows with UNZULASSIG = 0.
          If C_Data.Table(strSQL).Rows.Count > 0 Then
            IDGr = C_Data.Table(strSQL).Rows(0)(0)
          Else
            ' Stops the whole sync at the first unknown group code; links already inserted or
            ' updated for earlier entries stay written. An empty KURZ is reported as "Leer".
            LogImpExp.Fehler = "T_GR_ADRESS.ID ist nicht gefunden, T_GR_ADRESS.KURZ: " & IIf(OADR(i).Element("KURZ").Value.ToString = "", "Leer", OADR(i).Element("KURZ").Value.ToString)
            strMsg = C_Loc.MeldungText("FE-GL-23{Gruppe: " & IIf(OADR(i).Element("KURZ").Value.ToString = "", "Leer", OADR(i).Element("KURZ").Value.ToString) & "}")
            Result = False
            Exit Function
          End If

          If IDADR_GR = 0 Then
            ' The insert and SELECT SCOPE_IDENTITY() run as one batch, so the value read back is
            ' the ID of this new row; its GETDATE() DATUM is replaced by the update below.
            strSQL = "INSERT INTO ADR_GR  (ID_ADR,ID_USERS, DATUM, ID_T_GR_ADRESS) " &
            " VALUES ( " & IDADR & "," & C_SharedData.ID_User & ", GETDATE() ," & IIf(IDGr = 0, "NULL", IDGr) & ") " &
             "SELECT SCOPE_IDENTITY() "
            IDADR_GR = C_Data.Table(strSQL).Rows(0)(0)
            IDWriteToSQLite.Add(IDADR_GR)
          End If
          'Update
          strSQL = "UPDATE ADR_GR  SET  ID_USERS =" & IIf(OADR(i).Element("ID_USERS").Value.ToString = "", C_SharedData.ID_User, Val(OADR(i).Element("ID_USERS").Value.ToString)) & "," &
          " DATUM =" & IIf(OADR(i).Element("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(OADR(i).Element("DATUM").Value.ToString, "'", "''") & "', 104)") & " , " &
          " LAST_ADR_IMP =  CONVERT(datetime, '" & CDate(GetTimeImport) & "', 104) " &
          " WHERE ID =0" & IDADR_GR
          C_Data.ExecuteSQL(strSQL)
        End If
      Next
      'delete
      strSQL = "SELECT ID,ID_T_GR_ADRESS  FROM ADR_GR WHERE ID_ADR =0" & IDADR
      Dim SQLdataGr As DataTable = C_Data.Table(strSQL)
      For j As Integer = 0 To SQLdataGr.Rows.Count - 1
        Dim test As Boolean = False
        ' A matched ID is removed from the list, so later rows search a shorter list.
        For n As Integer = 0 To IDWriteToSQLite.Count - 1
          If SQLdataGr.Rows(j).Item("ID") = IDWriteToSQLite(n) Then
            test = True
            IDWriteToSQLite.Remove(SQLdataGr.Rows(j).Item("ID"))
            Exit For
          End If
        Next
        If test = False Then
          'check if Deleted
          Dim OADR_GR = (From q In ObneZo_ADR.Elements("ADRESSES").Elements("DATA_DEL").Elements("ADR_KAT_GR_DEL_LOG") Where q.Element("T_ID").Value = "4" And q.Element("ID_ADR").Value = IDADR And q.Element("ID_T_KAT_GR_ADRESS").Value = SQLdataGr.Rows(j).Item("ID_T_GR_ADRESS")).ToList
          ' Entries are sorted on DATUM as a date in descending order, and only the first one is
          ' used.
          Dim SortedOADR_Del = OADR_GR.OrderByDescending(Function(X) CDate(X.Element("DATUM").Value.ToString))
          If SortedOADR_Del.Any = True Then
            Dim TableName = SortedOADR_Del(0).Element("TABLE_NAME").Value.ToString
            Dim T_ID = SortedOADR_Del(0).Element("T_ID").Value.ToString
            ' Re-reads the link by address and group type to get its DATUM for the comparison;
            ' only the first returned row is used.
            strSQL = " SELECT ID, DATUM FROM  ADR_GR WHERE ID_ADR =0" & IDADR & " AND ID_T_GR_ADRESS = 0" & SQLdataGr.Rows(j).Item("ID_T_GR_ADRESS").ToString
            Dim dtDeleteAdrGr = C_Data.Table(strSQL)
            If dtDeleteAdrGr.Rows.Count > 0 Then
              'DateTime XML > Data
              Dim DateDelXML As Date = CDate(SortedOADR_Del(0).Element("DATUM").Value.ToString)
              'DateTime data
              Dim DateDelSQL As Date = If(IsDBNull(dtDeleteAdrGr.Rows(0).Item("DATUM")), Date.MinValue, CDate(dtDeleteAdrGr.Rows(0).Item("DATUM")))
              ' Deletes only when the log is newer than the local change: a log entry stamped
              ' 12:00 beats a local DATUM of 10:00 on the same day, while a local edit at 14:00
              ' keeps the link.
              If DateDelXML > DateDelSQL Then
                Try
                  strSQL = "wfp_ADR_GR_DEL"
                  ' The stored procedure gets the link ID and the current user; any exception ends
                  ' the sync with the error text and the procedure name in strMsg.
                  C_Data.ExecuteSQL(strSQL, C_Data.ParBindInt32("ID", dtDeleteAdrGr.Rows(0).Item("ID").ToString),
                                              C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
                Catch ex As Exception
                  Result = False
                  strMsg = C_Loc.MeldungText("FE-GL-34{" & vbNewLine & ex.Message + vbNewLine + "SQL: " & strSQL & "}")
                  LogImpExp.Fehler = strMsg
                  Exit Function
                End Try
              End If
            End If
          End If
        End If
      Next
      ' IsSuccessful is set only on this path, not when the XML had no entries for the address.
      Result = True
      LogImpExp.IsSuccessful = True
    End If
    Return Result

  End Function
#End Region

#Region "SyncTableADR_Kat"
  ''' <summary>
  ''' Applies the same two-pass reconciliation as SyncTableADR_GR to ADR_KAT links and T_KAT_ADRESS
  ''' codes, with the same return rules.
  ''' </summary>
  Public Function SyncTableADR_Kat(ByVal ObneZo_ADR As XDocument, ByVal strADR_GUID As String, ByRef strMsg As String, ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean
    Dim Result As Boolean = False
    Dim IDADR As Integer

    LogImpExp.Table = "ADR_KAT"
    strSQL = ""

    '1- ADR
    IDADR = C_Data.Table("SELECT ID FROM ADR WHERE GUID ='" & Replace(strADR_GUID, "'", "''") & "'").Rows(0)(0)
    '2-  lesen aus den XML
    Dim OADR = (From q In ObneZo_ADR.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_KAT") Where q.Element("GUID").Value = strADR_GUID).ToList

    ' Holds the local ADR_KAT IDs that match XML entries; links missing from it become deletion
    ' candidates.
    Dim IDWriteToSQLite As New ArrayList
    'Hier lesen ein Knoten (Bsp: ADRESSES\DATA\ADR\ADR_KAT) 
    If OADR.Count = 0 Then
      Result = True
    Else
      For i As Integer = 0 To OADR.Count - 1
        Dim IDKat As Integer = 0
        Dim IDADR_Kat As Integer = 0
        ' Looks up an existing category link of this address by KURZ and TYP among codes with
        ' UNZULASSIG = 0.
        strSQL = "SELECT ADR_KAT.ID FROM ADR_KAT INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS WHERE ADR_KAT.ID_ADR =0" & IDADR & " AND T_KAT_ADRESS.UNZULASSIG = 0 AND T_KAT_ADRESS.KURZ = @KURZ AND T_KAT_ADRESS.TYP = @TYP"
        Dim dtAdrKat As DataTable = C_Data.Table(strSQL, C_Data.ParBindNVarCh("KURZ", 100, OADR(i).Element("KURZ").Value.ToString), C_Data.ParBindNVarCh("TYP", 100, OADR(i).Element("TYP").Value.ToString))
        If dtAdrKat.Rows.Count > 0 Then
          ' nicht update only insert
          IDADR_Kat = dtAdrKat.Rows(0)(0)
          IDWriteToSQLite.Add(IDADR_Kat)
          'Check if Deleted
        ElseIf IsKatGrDeletedRecord("ADR_KAT", IDADR, OADR(i).Element("ID_T_KAT_ADRESS").Value.ToString, OADR(i).Element("DATUM").Value.ToString) = True Then
          'record Deleted after last import, do nothing
        Else
          'check if ID_T_KAT_ADRESS is present
          strSQL = "SELECT  T_KAT_ADRESS.ID  FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.UNZULASSIG = 0   AND T_KAT_ADRESS.KURZ = '" & Replace(OADR(i).Element("KURZ").Value.ToString, "'", "''") & "'  AND T_KAT_ADRESS.TYP = '" & Replace(OADR(i).Element("TYP").Value.ToString, "'", "''") & "'"
          If C_Data.Table(strSQL).Rows.Count > 0 Then
            IDKat = C_Data.Table(strSQL).Rows(0)(0)
          Else
            ' As for groups, the first unknown category code aborts the sync and leaves earlier
            ' rows written.
            LogImpExp.Fehler = "T_KAT_ADRESS.ID ist nicht gefunden, T_KAT_ADRESS.KURZ : " & IIf(OADR(i).Element("KURZ").Value.ToString = "", "Leer", OADR(i).Element("KURZ").Value.ToString)
            strMsg = C_Loc.MeldungText("FE-GL-23{T_KAT_ADRESS: " & IIf(OADR(i).Element("KURZ").Value.ToString = "", "Leer", OADR(i).Element("KURZ").Value.ToString) & "}")
            Result = False
            Exit Function
          End If

          If IDADR_Kat = 0 Then
            strSQL = "INSERT INTO ADR_KAT  (ID_ADR,ID_USERS, DATUM, ID_T_KAT_ADRESS) " &
                  " VALUES ( " & IDADR & "," & C_SharedData.ID_User & ", GETDATE() ," & IIf(IDKat = 0, "NULL", IDKat) & ") " &
                  "SELECT SCOPE_IDENTITY() "
            ' The new ID comes from SCOPE_IDENTITY() in the same batch and is recorded so the
            ' delete pass keeps the new row.
            IDADR_Kat = C_Data.Table(strSQL).Rows(0)(0)
            IDWriteToSQLite.Add(IDADR_Kat)
          End If
          'Update
          strSQL = "UPDATE ADR_KAT  SET  ID_USERS =" & IIf(OADR(i).Element("ID_USERS").Value.ToString = "", C_SharedData.ID_User, Val(OADR(i).Element("ID_USERS").Value.ToString)) & "," &
          " DATUM =" & IIf(OADR(i).Element("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(OADR(i).Element("DATUM").Value.ToString, "'", "''") & "', 104)") & " , " &
          " LAST_ADR_IMP =  CONVERT(datetime, '" & CDate(GetTimeImport) & "', 104) " &
          " WHERE ID =0" & IDADR_Kat
          C_Data.ExecuteSQL(strSQL)
        End If
      Next
      'delete
      strSQL = "SELECT ID,ID_T_KAT_ADRESS  FROM ADR_KAT WHERE ID_ADR =0" & IDADR
      Dim SQLdataKat As DataTable = C_Data.Table(strSQL)
      For j As Integer = 0 To SQLdataKat.Rows.Count - 1
        Dim test As Boolean = False
        For n As Integer = 0 To IDWriteToSQLite.Count - 1
          ' A local category link found in the list came from the XML and is kept.
          If SQLdataKat.Rows(j).Item("ID") = IDWriteToSQLite(n) Then
            test = True
            IDWriteToSQLite.Remove(SQLdataKat.Rows(j).Item("ID"))
            Exit For
          End If
        Next
        If test = False Then
          'Check if Deleted
          Dim OADR_KAT = (From q In ObneZo_ADR.Elements("ADRESSES").Elements("DATA_DEL").Elements("ADR_KAT_GR_DEL_LOG")
                       Where q.Element("T_ID").Value = "2" And q.Element("ID_ADR").Value = IDADR And q.Element("ID_T_KAT_GR_ADRESS").Value = SQLdataKat.Rows(j).Item("ID_T_KAT_ADRESS")).ToList
          ' Only the newest deletion entry is used; T_ID "2" in the query above marks category
          ' deletions in the log list shared with groups.
          Dim SortedOADR_Del = OADR_KAT.OrderByDescending(Function(X) CDate(X.Element("DATUM").Value.ToString))
          If SortedOADR_Del.Any = True Then
            Dim TableName = SortedOADR_Del(0).Element("TABLE_NAME").Value.ToString
            Dim T_ID = SortedOADR_Del(0).Element("T_ID").Value.ToString
            strSQL = " SELECT ID, DATUM FROM  ADR_KAT WHERE ID_ADR =0" & IDADR & " AND ID_T_KAT_ADRESS = 0" & SQLdataKat.Rows(j).Item("ID_T_KAT_ADRESS").ToString
            Dim dtDeleteAdrKat = C_Data.Table(strSQL)
            If dtDeleteAdrKat.Rows.Count > 0 Then
              'DateTime XML > Data
              Dim DateDelXML As Date = CDate(SortedOADR_Del(0).Element("DATUM").Value.ToString)
              'DateTime data
              Dim DateDelSQL As Date = If(IsDBNull(dtDeleteAdrKat.Rows(0).Item("DATUM")), Date.MinValue, CDate(dtDeleteAdrKat.Rows(0).Item("DATUM")))
              ' Same newer-wins rule as for groups; a NULL local DATUM loses to any logged date
              ' after Date.MinValue.
              If DateDelXML > DateDelSQL Then
                Try
                  strSQL = "wfp_ADR_KAT_DEL"
                  C_Data.ExecuteSQL(strSQL, C_Data.ParBindInt32("ID", dtDeleteAdrKat.Rows(0).Item("ID").ToString),
                                  C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
                Catch ex As Exception
                  ' Result is still False from its initialization, so this early exit returns
                  ' False.
                  strMsg = C_Loc.MeldungText("FE-GL-34{" & vbNewLine & ex.Message + vbNewLine + "SQL: " & strSQL & "}")
                  LogImpExp.Fehler = strMsg
                  Exit Function
                End Try
              End If
            End If
          End If
        End If
      Next
      ' Reached only after both passes finish; IsSuccessful is not set when the XML had no
      ' category entries.
      Result = True
      LogImpExp.IsSuccessful = True
    End If
    Return Result
  End Function
#End Region

End Class
