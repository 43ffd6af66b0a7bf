' Runs the logistics side of JALVEVIA documents: it calls custom update and check procedures,
' builds contract lists and pickers, runs an export-delete-reimport round trip, keeps a per-user
' mail queue, and mails documents with their XML, a rendered report and an optional map file
' attached. The mail path starts with GetMailAdresses, which yields one JalveviaAdrMail per
' recipient. It then calls Email_JALVEVIA for each recipient. That method names and writes the XML
' through GetFileName and calls the per-document overload, which collects attachments through
' GetEmailAttachment, GetReportPath and GetMapPath before sending. The shared constructor copies
' the current user and ACL ids into SoltaRo.C_LogistikDLL before any shared member of this class
' is first used. Database access goes through DorlaVex.C_Data.
Imports SoltaRo
Imports DorlaVex
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports LanviVo
Imports MidetorNGgen
Imports System.IO
Imports LanreTo
Imports CalbeTra
Imports ObraBex

Public Class C_LogistikJALVEVIA_Comm

  ''' <summary>
  ''' Runs once, before the first access to any shared member. It hands the user and ACL ids from
  ''' LanviVo.C_SharedData to SoltaRo.C_LogistikDLL, and it assigns them only here.
  ''' </summary>
  Shared Sub New()
    SoltaRo.C_LogistikDLL.ID_USER = LanviVo.C_SharedData.ID_User
    SoltaRo.C_LogistikDLL.ID_ACL = LanviVo.C_SharedData.ID_ACL
  End Sub

  ''' <summary>
  ''' Calls the stored procedure cust_midetor_BRIRIVO_SERIENANDERUNG_UPD with the header id, pTyp as
  ''' an NVarChar of at most 50, and the current user and ACL ids. The variable strSpaltenName holds
  ''' the procedure name, not a column name.
  ''' </summary>
  Public Shared Sub CustUpdOnSerienanderung(ByVal ID_Kopf As Integer, pTyp As String)
    Dim strSpaltenName As String = "cust_midetor_BRIRIVO_SERIENANDERUNG_UPD"
    Dim sqls() As Microsoft.Data.SqlClient.SqlParameter = {
                             DorlaVex.C_Data.ParBindInt32("pID_KOPF", ID_Kopf),
                             DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User),
                             DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL),
                             DorlaVex.C_Data.ParBindNVarCh("pTYP", 50, pTyp)}
    ' The returned table is never read, so only the procedure's side effects count.
    DorlaVex.C_Data.Table(strSpaltenName, sqls)
  End Sub

  ''' <summary>
  ''' Asks cust_midetor_BRIRIVO_CHECKBOX_PRUF whether an action may go on. A result of 1 means
  ''' continue and -1 means stop. Only the first row is read: column 0 is the message type and
  ''' column 1 is the text.
  ''' </summary>
  Public Shared Function CustPrufungOnBitAction(pID_Kopf As Integer, pTable As String, pAction As String) As Integer
    Dim strSp As String = "cust_midetor_BRIRIVO_CHECKBOX_PRUF"

    Dim sqls() As Microsoft.Data.SqlClient.SqlParameter = {
    DorlaVex.C_Data.ParBindInt32("pID", pID_Kopf),
    DorlaVex.C_Data.ParBindNVarCh("pTYPE", 20, pTable),
    DorlaVex.C_Data.ParBindNVarCh("pACTION", 20, pAction),
    DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User),
    DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)}
    Dim tblKumulatives As System.Data.DataTable
    tblKumulatives = C_Data.Table(strSp, sqls)
    ' An empty result, or one with fewer than two columns, shows nothing and lets the action go
    ' on.
    If tblKumulatives.Rows.Count = 0 Then
      Return 1
    ElseIf tblKumulatives.Columns.Count < 2 Then
      Return 1
    Else
      Dim Meldungstyp As String = tblKumulatives.Rows(0).Item(0).ToString
      ' A blank or whitespace-only text is replaced by a fixed placeholder string, so the dialog
      ' never opens empty.
      Dim Meldung As String = If(Trim(tblKumulatives.Rows(0).Item(1).ToString) = "", "leer sp ( cust_midetor_BRIRIVO_TRANSPORTAUFTRAG_PRUF  )", tblKumulatives.Rows(0).Item(1).ToString)
      ' Example: a row ("SICHER", "text") opens a yes/no box, and Yes returns 1 while any other
      ' answer returns -1. "INFO" shows the text and continues. "FEHLER" shows it as an error and
      ' returns -1.
      Select Case Meldungstyp
        Case "INFO"
          LanviVo.C_MssgBox.ucMssgBox(Meldung, LanviVo.ucMssgBoxTyp.Information, "", "")
        Case "FEHLER"
          LanviVo.C_MssgBox.ucMssgBox(Meldung, LanviVo.ucMssgBoxTyp.Fehler, "", "")
          Return -1
        Case "SICHER"
          If LanviVo.C_MssgBox.ucMssgBox(Meldung, LanviVo.ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
            Return 1
          Else
            Return -1
          End If
        ' Any other message type shows nothing and ends at the final Return 1.
        Case Else
      End Select
    End If
    Return 1
  End Function

  ''' <summary>
  ''' Round trip for one JALVEVIA type. It takes the newest row by MAX(ID), builds its XML, deletes the
  ''' row, then imports the XML again. The XML must be built before the delete, because
  ''' GetDatasourceForJALVEVIA reads the row by id.
  ''' </summary>
  Public Shared Sub Test_ImpExp(typ As JalveviaType)

    ' Each of the five types reads the newest id from typ.Table and creates the matching SoltaRo
    ' C_JALVEVIA_* class. Other types leave both id and jalvevia at their initial values.
    Dim jalvevia As C_JALVEVIABase = Nothing

    Dim id As Integer = 0
    If typ = JalveviaType.Lieferschein Then
      ' On an empty table MAX(ID) yields NULL, and converting that DBNull to Integer throws before
      ' any object is created.
      id = DorlaVex.C_Data.Table("SELECT MAX(ID) from " & typ.Table).Rows(0)(0)
      jalvevia = New SoltaRo.C_JALVEVIA_TDN

    ElseIf typ = JalveviaType.Transport Then
      id = DorlaVex.C_Data.Table("SELECT MAX(ID) from " & typ.Table).Rows(0)(0)
      jalvevia = New SoltaRo.C_JALVEVIA_TO

    ElseIf typ = JalveviaType.Bereitstellungsmeldung Then
      id = DorlaVex.C_Data.Table("SELECT MAX(ID) from " & typ.Table).Rows(0)(0)
      jalvevia = New SoltaRo.C_JALVEVIA_SIN

    ElseIf typ = JalveviaType.Anlieferung Then
      id = DorlaVex.C_Data.Table("SELECT MAX(ID) from " & typ.Table).Rows(0)(0)
      jalvevia = New SoltaRo.C_JALVEVIA_DC
    ElseIf typ = JalveviaType.Annahmeschein Then
      id = DorlaVex.C_Data.Table("SELECT MAX(ID) from " & typ.Table).Rows(0)(0)
      jalvevia = New SoltaRo.C_JALVEVIA_AN
    End If

    Dim xDoc As System.Xml.Linq.XDocument = Nothing
    Try
      ' The data set is read by id while the row still exists, which is the reason the delete
      ' below has to come later.
      Dim _ds As DataSet = jalvevia.GetDatasourceForJALVEVIA(id, 10)
      ' The XML is built in memory from the data set, using the type the object itself reports.
      xDoc = SoltaRo.C_LogistikDataJALVEVIA.CreateFromDataSet(jalvevia.JalveviaTyp, _ds).GenerateXML()

    Catch ex As Exception
      ' The original exception stays as the inner exception. When StrErrMessage is non-empty it is
      ' appended on a new line after the message.
      Throw New Exception("Fehler XML JALVEVIA TDN" & vbCrLf & ex.Message & If(jalvevia.StrErrMessage = "", "", vbCrLf & jalvevia.StrErrMessage), ex)
    End Try

    ' Each type has its own delete procedure, and each is called with the same id as pID.
    If typ = JalveviaType.Lieferschein Then
      DorlaVex.C_Data.ExecuteSQL("midetor_BRIRIVO_LIEFERSCHEIN_DEL", DorlaVex.C_Data.ParBindInt32("pID", id))
    ElseIf typ = JalveviaType.Transport Then
      DorlaVex.C_Data.ExecuteSQL("midetor_BRIRIVO_TRANSPORTAUFTRAG_DEL", DorlaVex.C_Data.ParBindInt32("pID", id))
    ElseIf typ = JalveviaType.Bereitstellungsmeldung Then
      DorlaVex.C_Data.ExecuteSQL("midetor_BRIRIVO_BEREITSMELDUNG_DEL", DorlaVex.C_Data.ParBindInt32("pID", id))
    ElseIf typ = JalveviaType.Anlieferung Then
      DorlaVex.C_Data.ExecuteSQL("midetor_BRIRIVO_ANLIEFERBESTAETIGUNG_DEL", DorlaVex.C_Data.ParBindInt32("pID", id))
    ElseIf typ = JalveviaType.Annahmeschein Then
      DorlaVex.C_Data.ExecuteSQL("midetor_BRIRIVO_ANNAHMESCHEIN_DEL", DorlaVex.C_Data.ParBindInt32("pID", id))
    End If

    Dim lst As List(Of EntityJALVEVIA.XmlFNLogistik) = Nothing
    ' Errors in this block are rethrown to the caller, and by this point the source row has
    ' already been deleted.
    Try
      ' The serialized XML is parsed back into a list of entries, and every entry is imported on
      ' its own.
      lst = SoltaRo.C_LogistikDataJALVEVIA.ParseFromXML_Data(xDoc.ToString)

      For i = 0 To lst.Count - 1
        Dim _jalvevia As SoltaRo.C_LogistikDataJALVEVIA = New SoltaRo.C_LogistikDataJALVEVIA(lst(i))
        ' The target class comes from the parsed entry's type, not from the typ argument, so the
        ' XML content decides where the import goes.
        Dim jalveviaObj As C_JALVEVIABase = SoltaRo.C_JALVEVIABase.GetJalveviaObjectType(_jalvevia.JalveviaType)
        ' InsertIntoJALVEVIA returns False when a document with the same data is already present; that
        ' is turned into an exception naming the JALVEVIA code and RecordGUID.
        Dim ok = jalveviaObj.InsertIntoJALVEVIA(_jalvevia.JalveviaData)
        If ok = False Then
          Throw New Exception(jalveviaObj.JalveviaTyp.JALVEVIA_Kode & " mit denselben Daten ist bereits vorhanden" & " [" & _jalvevia.RecordGUID & "]")
        End If
        ' CustomSyncJALVEVIA and CustUpadteAfterImport receive ID_KOPF as it stands after GetKopfID;
        ' the return value of GetKopfID is not used.
        jalveviaObj.GetKopfID(jalveviaObj.ID_JALVEVIA_File)
        ' ID_JALVEVIA_File and ID_JALVEVIA_TABLE are read from the object after InsertIntoJALVEVIA
        ' and GetKopfID have run on it. Keep the call order insert, GetKopfID, fill, sync, update.
        jalveviaObj.FillTableFromJALVEVIA(jalveviaObj.ID_JALVEVIA_File, jalveviaObj.ID_JALVEVIA_TABLE)
        jalveviaObj.CustomSyncJALVEVIA(_jalvevia.JalveviaData, jalveviaObj.ID_KOPF)
        ' The fixed string "SERVICE" is passed as the update type.
        jalveviaObj.CustUpadteAfterImport(jalveviaObj.ID_KOPF, "SERVICE")
      Next
    Catch ex As Exception
      ' A bare Throw rethrows with the original stack trace.
      Throw
    End Try
  End Sub

  ''' <summary>
  ''' The filter literal here matches the one in Auswahl_VertragKV. That keeps the grid query and
  ''' the picker to the same set of contracts.
  ''' </summary>
  Public Shared Function SQL_DataSource_VertragKV(ID_ACL As Integer) As String
    Return SQL_DataSource_Vertrag(ID_ACL, " T_KAT_ADRESS.IST_WALDBESITZER =1 ")
  End Function

  Public Shared Function Auswahl_VertragKV(uchVertrag As ucHelp,
                                         ID_ACL As Integer) As Boolean
    Return Auswahl_Vertrag(uchVertrag, ID_ACL, " T_KAT_ADRESS.IST_WALDBESITZER =1 ")
  End Function

  ''' <summary>
  ''' The Kunde pair filters on IST_AUSGANGSRECHNUNG. The filter string must match the one in
  ''' Auswahl_VertragKunde.
  ''' </summary>
  Public Shared Function SQL_DataSource_Vertrag_Kunde(ID_ACL As Integer) As String
    Return SQL_DataSource_Vertrag(ID_ACL, " T_KAT_ADRESS.IST_AUSGANGSRECHNUNG =1 ")
  End Function

  Public Shared Function Auswahl_VertragKunde(uchVertrag As ucHelp,
                                         ID_ACL As Integer) As Boolean
    Return Auswahl_Vertrag(uchVertrag, ID_ACL, " T_KAT_ADRESS.IST_AUSGANGSRECHNUNG =1 ")
  End Function

  ''' <summary>
  ''' The Transp pair filters on the address category type 'TRANS'. The filter string must match the
  ''' one in Auswahl_VertragTranspport.
  ''' </summary>
  Public Shared Function SQL_DataSource_Vertrag_Transp(ID_ACL As Integer) As String
    Return SQL_DataSource_Vertrag(ID_ACL, " T_KAT_ADRESS.TYP = 'TRANS' ")
  End Function

  Public Shared Function Auswahl_VertragTranspport(uchVertrag As ucHelp,
                                         ID_ACL As Integer) As Boolean
    Return Auswahl_Vertrag(uchVertrag, ID_ACL, " T_KAT_ADRESS.TYP = 'TRANS' ")
  End Function


  ''' <summary>
  ''' Opens F_Vertrag_Auswahl preset with the control's current ValueID. The picker is limited to
  ''' contracts that are released and not closed, plus the extra filter and the ACL clause. It
  ''' returns True only when Run returns True. In that case ValuePressCtrlOK is set to "ID". The
  ''' fourth argument is a fixed query on IST_WALDBESITZER, whatever filter was passed.
  ''' </summary>
  Private Shared Function Auswahl_Vertrag(uchVertrag As ucHelp,
                                         ID_ACL As Integer,
                                         addWere As String
                                         ) As Boolean
    Dim blDisp As Boolean

    Dim F As New F_Vertrag_Auswahl
    If F.Run(uchVertrag.ValueID, _
              MidetorNGgen.C_Gen.GetFrom("VERTRAG", 25, ""),
             " VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " &
                      "  AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL " &
                      If(addWere = "", "", " AND ") & addWere & MidetorNGgen.C_Selection.ACL("VERTRAG_KOPF", ID_ACL),
                      "SELECT  TYP FROM T_KAT_ADRESS WHERE IST_WALDBESITZER = 1 "
                      ) Then
      blDisp = True
      uchVertrag.ValuePressCtrlOK = "ID"
    End If
    ' The form is disposed whether or not a contract was chosen.
    F.Dispose()
    Return blDisp
  End Function


  ''' <summary>
  ''' Returns SQL that lists one row per open, released contract. Menge is the sum of all its
  ''' VERTRAG_MENGEN rows. ME comes from a single row of that table, the one with the highest
  ''' ID_T_ME, picked by row_number with ROWNUM = 1. Because the VM subquery adds at most one row
  ''' per contract, it does not multiply the summed quantities. A contract without quantity rows
  ''' still appears, with Menge NULL.
  ''' </summary>
  Private Shared Function SQL_DataSource_Vertrag(ID_ACL As Integer, addWere As String) As String
    Return "SELECT VERTRAG_KOPF.ID, VERTRAG_KOPF.NUMMER AS 'KV-Nummer'," &
            "ADR.KURZBEZEICHNUNG AS 'Lieferant',T_LIEFERART.KURZ AS 'Incoterm', " &
            " ADR_USERS.KURZBEZEICHNUNG AS 'Einkäufer'," &
            " SUM (VERTRAG_MENGEN.MENGE) AS 'Menge', " &
            "T_ME.KURZ AS 'ME', " &
            "ISNULL(ADR.STRASSE,'') + CASE WHEN ADR.STRASSE IS NULL THEN '' ELSE ', ' END + ISNULL(ADR.PLZ,'') + ', ' + ISNULL(ADR.ORT,'') AS 'Lieferant Adresse'" &
            " FROM VERTRAG_KOPF " &
            " LEFT JOIN USERS ON USERS.ID = VERTRAG_KOPF.ID_USERS" &
            " LEFT JOIN ADR ADR_USERS ON ADR_USERS.ID = USERS.ID_ADR_ANSPRECH" &
            " LEFT JOIN VERTRAG_MENGEN ON VERTRAG_MENGEN.ID_VERTRAG = VERTRAG_KOPF.ID" &
            " LEFT JOIN (select ID ,ID_VERTRAG,ID_T_ME,row_number() OVER (PARTITION BY vERTRAG_MENGEN.ID_VERTRAG ORDER BY VERTRAG_MENGEN.ID_T_ME DESC) AS ROWNUM " &
            " FROM VERTRAG_MENGEN) VM ON VM.ID_VERTRAG = VERTRAG_KOPF.ID AND VM.ROWNUM = 1" &
            " LEFT JOIN T_ME ON T_ME.ID = VM.ID_T_ME" &
            " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU " &
            " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS " &
            " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART" &
            " WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL" &
            "   AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL " &
            If(addWere = "", "", " AND ") & addWere & MidetorNGgen.C_Selection.ACL("VERTRAG_KOPF", ID_ACL) &
            " GROUP BY VERTRAG_KOPF.ID,VERTRAG_KOPF.NUMMER,ADR.KURZBEZEICHNUNG,T_LIEFERART.KURZ,ADR_USERS.KURZBEZEICHNUNG,T_ME.KURZ,ADR.STRASSE,ADR.PLZ,ADR.ORT" &
            " ORDER BY VERTRAG_KOPF.NUMMER"
  End Function


  ''' <summary>
  ''' Reads the option JALVEVIA_ABHOLADR_JALVEVIA_TYP and accepts only values 1 to 12. Example: 5
  ''' returns 5, while 0 or 13 return the default 3.
  ''' </summary>
  Public Shared Function Get_Abholadresse_Typ() As Integer
    Dim intResult As Integer
    Dim intDefault As Integer = 3 '  Eingabe-Abholadresse
    Dim intParam = LanviVo.C_Optionen.GetNumber("JALVEVIA_ABHOLADR_JALVEVIA_TYP")
    If (intParam > 0) And (intParam < 13) Then
      intResult = intParam
    Else
      intResult = intDefault
    End If
    Return intResult
  End Function


  ''' <summary>
  ''' Returns True when the transport row has a non-null ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT. A
  ''' missing row gives False.
  ''' </summary>
  Public Shared Function IsSubTransport(ID_Transport As String) As Boolean
    Dim result As Boolean = False
    Dim idTransport As Integer
    ' A string that does not parse leaves idTransport at 0, so the query looks for ID 0.
    Integer.TryParse(ID_Transport, idTransport)
    ' The id is appended after a literal 0. Example: "17" gives "WHERE ID = 017", which SQL Server
    ' reads as 17. A failed parse gives "00".
    Dim tbl As System.Data.DataTable = DorlaVex.C_Data.Table("SELECT ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT  FROM TRANSPORTAUFTRAG " &
                                                        " WHERE ID = 0" & idTransport)
    If tbl.Rows.Count > 0 Then
      ' A NULL column value turns into "" through ToString, which counts as not a sub-transport.
      If tbl.Rows(0)("ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT").toString <> "" Then result = True
    End If
    Return result
  End Function

  ''' <summary>
  ''' Checks two things in order and stops at the first failure with a coded error message. First
  ''' the JALVEVIA SMTP settings must be valid. Then the connection string must enable
  ''' MultipleActiveResultSets.
  ''' </summary>
  Public Shared Function MailSend_Validation() As Boolean
    Dim cfg = LanreTo.C_AppSettings.SmtpConfigEmailJALVEVIA
    If (cfg.ValidData() = False) Then
      LanviVo.C_MssgBox.Meldung("FE-GL-37{" & cfg.ErrorMessage & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
      Return False
    End If
    ' Both sides are lower-cased, so case does not matter. The text must still appear exactly as
    ' "multipleactiveresultsets=true"; with spaces around "=" InStr returns 0 and the check fails.
    If (InStr(DorlaVex.C_Data.GetSqlConnectionString.ToLower, "MultipleActiveResultSets=True".ToLower) = 0) Then
      LanviVo.C_MssgBox.Meldung("FE-G1-34", LanviVo.ucMssgBoxTyp.Fehler, "", "")
      Return False
    End If

    Return True
  End Function
  ''' <summary>
  ''' Returns True only when a LOGISTIK licence exists, the mail form is open and the user declines
  ''' to stop it. If the user agrees, the form gets "STOP" and the result is False.
  ''' </summary>
  Public Shared Function MailIsSending(_parentFrm As Form) As Boolean
    Dim result As Boolean = False
    If LanviVo.C_SharedData.Lizenz("LOGISTIK") = LanviVo.Static_Integer.Kein Then Return False
    If c_mdiRun.RunF_BRIRIVO_Email_isOpen(False) = False Then Return False

    If LanviVo.C_MssgBox.Meldung("SI-EM-01", LanviVo.ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
      c_mdiRun.RunF_BRIRIVO_Email(_parentFrm, "STOP")
      Return False
    Else
      Return True
    End If
  End Function
  ''' <summary>
  ''' Queues the records in the comma list _strIds for the current user and the table _strTable,
  ''' then tells the mail form to refresh. Example: "12,,7" queues ids 12 and 7 and skips the empty
  ''' entry.
  ''' </summary>
  Public Shared Function MailAddForSend(_parentFrm As Form, _strIds As String, _strTable As String) As Boolean
    Dim strVs = Split(_strIds, ",")
    ' Single quotes are doubled because the table name is put into SQL string literals.
    Dim strTableSql As String = Replace(_strTable, "'", "''")
    Dim lsInsert As New List(Of String)
    Dim I As Integer
    For I = 0 To strVs.Length - 1
      ' The "0" prefix turns an empty entry into 0, so it is skipped. An entry that is not numeric
      ' makes CInt throw.
      If CInt("0" & strVs(I)) > 0 Then
        lsInsert.Add(" SELECT  " & strVs(I) & " ID, '" & strTableSql & "' TBL ")
      End If
    Next
    ' Nothing is inserted when no id above 0 remains.
    If lsInsert.Count = 0 Then Return False

    ' The LEFT JOIN with "T.ID IS NULL" leaves out ids that already wait unprocessed for this user
    ' and table. The check runs only against existing rows, so an id repeated within one call is
    ' inserted more than once.
    C_Data.ExecuteSQL(" INSERT INTO JALVEVIA_MAIL_QUEUE (ID_USERS,BRIRIVO_ID,BRIRIVO_TABLE) " &
                      "  SELECT " & LanviVo.C_SharedData.ID_User & ", M.ID, M.TBL " &
                      " FROM ( " + String.Join(" UNION ALL ", lsInsert.ToArray) + " ) M " &
                      " LEFT JOIN ( SELECT BRIRIVO_ID ID " &
                      " FROM JALVEVIA_MAIL_QUEUE WHERE ID_USERS =0" & LanviVo.C_SharedData.ID_User &
                      " AND IST_VERARBEITET = 0 AND BRIRIVO_TABLE='" & strTableSql & "'" &
                      " ) T ON T.ID=M.ID  " &
                      " WHERE  T.ID IS NULL ")
    ' Validation comes after the insert, so on failure the queued rows stay and False is returned.
    If MailSend_Validation() Then
      c_mdiRun.RunF_BRIRIVO_Email(_parentFrm, "REFRESH")
    Else
      Return False
    End If
    Return True
  End Function
  ''' <summary>
  ''' Returns True only when the user has unprocessed queue rows, confirms SI-LG-13 and the mail
  ''' settings pass validation. The mail form is then started with "START".
  ''' </summary>
  Public Shared Function MailCheckForSend(_parentFrm As Form) As Boolean
    Dim result As Boolean = C_Data.Table("SELECT COUNT (ID) CNT FROM JALVEVIA_MAIL_QUEUE" &
                      " WHERE ID_USERS =0" & LanviVo.C_SharedData.ID_User &
                      " AND IST_VERARBEITET = 0 ").Rows(0)(0) > 0
    If result = False Then Return False

    If LanviVo.C_MssgBox.Meldung("SI-LG-13", LanviVo.ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
      If MailSend_Validation() = False Then Return False
      c_mdiRun.RunF_BRIRIVO_Email(_parentFrm, "START")
      Return result
    End If
    Return False
  End Function


  ''' <summary>
  ''' Sends each JALVEVIA document of one recipient as an XML file in the temp folder and marks it sent.
  ''' Entries that yield no object are skipped. The first document that fails ends the loop with
  ''' False, and documents sent before it stay marked.
  ''' </summary>
  Public Shared Function Email_JALVEVIA(jalveviaAdrMail As JalveviaAdrMail,
                                    Optional ByRef returnMessage As String = "") As Boolean
    Dim success = False
    Dim tmpfilePath As String = LanviVo.C_SharedData.WindowsTempPath

    For i = 0 To jalveviaAdrMail.JalveviaIds.Count - 1
      Dim jalveviaObject As C_JALVEVIABase = SoltaRo.C_JALVEVIABase.GetJalveviaObjectType(jalveviaAdrMail.JalveviaIds(i))
      If (jalveviaObject Is Nothing) Then Continue For
      ' The file name comes from the document's type and header number. Any leftover file with the
      ' same name is deleted below.
      Dim tagFileName As String = System.IO.Path.Combine(tmpfilePath, GetFileName(jalveviaObject.JalveviaTyp, jalveviaObject.ID_KOPF))
      Dim xml_Data As SoltaRo.C_LogistikDataJALVEVIA = jalveviaObject.CreateEmailData(jalveviaObject.ID_KOPF, jalveviaAdrMail.IdAdr)
      ' Exit Function returns the Boolean default False, and returnMessage carries the object's
      ' error text.
      If (xml_Data Is Nothing) Then
        returnMessage = jalveviaObject.StrErrMessage
        Exit Function
      End If

      ' A failed delete is ignored. XDocument.Save creates or overwrites the file, so if the file
      ' is still locked, Save throws out of this method.
      Try
        If IO.File.Exists(tagFileName) Then IO.File.Delete(tagFileName)
      Catch ex As Exception
      End Try
      xml_Data.GenerateXML().Save(tagFileName)
      ' On failure the overload has already filled returnMessage. This document is then not marked
      ' as sent.
      If Not Email_JALVEVIA(jalveviaObject, jalveviaAdrMail.IdAdr, jalveviaAdrMail.MailTo, tagFileName, returnMessage) Then Exit Function

      jalveviaObject.SetSended(jalveviaObject.ID_KOPF)
    Next


    success = True
    Return success
  End Function

  ''' <summary>
  ''' Sends one document to strMailTo with the report, the map and the XML file attached, in that
  ''' order. The subject is the XML file name. An empty strMailTo returns False without sending and
  ''' leaves returnMessage unchanged.
  ''' </summary>
  Public Shared Function Email_JALVEVIA(jalvevia As C_JALVEVIABase,
                                    AdrID As Integer, strMailTo As String,
                                    Xml_FilePath As String,
                                    Optional ByRef returnMessage As String = "") As Boolean
    Dim success = False
    Dim xmlFileName As String = IO.Path.GetFileName(Xml_FilePath)

    Dim strMailFrom As String = LanreTo.C_AppSettings.GetAppSettings(Of String)("LOGISTIK_JALVEVIA_MAIL_FROM")

    If strMailTo <> "" Then
      'JALVEVIA-Dokumente anhängen
      Dim lstAnhang = GetEmailAttachment(jalvevia.JalveviaTyp, jalvevia.ID_KOPF, AdrID)
      lstAnhang.Add(Xml_FilePath)

      Dim mailData As New C_MailData(strMailTo)
      mailData.MailSubject = xmlFileName
      mailData.MailFrom = strMailFrom
      mailData.MailAttachment = lstAnhang

      ' The mail body and other content come from MailJALVEVIA_AddContent, which is called before
      ' the SMTP settings are checked.
      SoltaRo.C_LogistikComm.MailJALVEVIA_AddContent(jalvevia.ID_KOPF, jalvevia.JalveviaTyp, mailData)

      Dim cfg As C_MailConfigaration = LanreTo.C_AppSettings.SmtpConfigEmailJALVEVIA
      ' Invalid settings fill returnMessage, show FE-GL-37 as an information box and stop the
      ' send.
      If cfg.IsValid = False Then
        returnMessage = cfg.ErrorMessage
        LanviVo.C_MssgBox.Meldung("FE-GL-37{" & cfg.ErrorMessage & "}", LanviVo.ucMssgBoxTyp.Information, "", "")
        Return False
      End If

      ' The EML name uses "hh", a 12-hour clock, plus milliseconds. Example: a send at
      ' 14:05:09.123 gives "..._020509123.eml".
      mailData.MailEmlFilePath =
        IO.Path.Combine(LanviVo.C_SharedData.WindowsTempPath, "mail_" & DateTime.Now.ToString("yyyyMMdd_hhmmssfff") & ".eml")

      Dim mailC = New C_MailClient(cfg, mailData)
      ' After a successful send, returnMessage holds the recipient address instead of an error.
      If mailC.SendEmail() Then
        returnMessage = strMailTo
        ' The JALVEVIA_MAIL row is written only after a successful send. The EML file is stored only
        ' when that row has an id above 0 and the file exists.
        Dim eMailId = jalvevia.InsertIntoJalveviaMAIL(jalvevia.ID_JALVEVIA_File, AdrID, strMailFrom, strMailTo, mailData.MailSubject, "", "", False)
        success = True
        If (eMailId > 0 AndAlso System.IO.File.Exists(mailData.MailEmlFilePath)) Then
          Dim rawBytes As Byte()
          ' The whole EML file is read into one array. ReadExactly throws if fewer bytes arrive
          ' than the file length.
          Using fs = New FileStream(mailData.MailEmlFilePath, FileMode.Open, FileAccess.Read)
            rawBytes = New Byte(fs.Length - 1) {}
            fs.ReadExactly(rawBytes, 0, fs.Length)
          End Using

          ' The row is found by the id written just before, with the same literal-0 prefix, so "0"
          ' & 42 gives ID = 042.
          C_Data.ExecuteSQL(" UPDATE JALVEVIA_MAIL SET" &
                            "  EML_FILE = @pMSG " &
                            " WHERE ID = 0" & eMailId,
                            C_Data.ParBindVarBinary("@pMSG", rawBytes.ToArray))

        End If
      Else
        returnMessage = mailC.ErrorMessage
      End If
    End If
    Return success
  End Function

  ''' <summary>
  ''' Collects the report path first and then the map path. It keeps, in that order, only those that
  ''' are non-empty and exist as files. Either helper may return "", so the list can hold zero, one
  ''' or two entries.
  ''' </summary>
  Private Shared Function GetEmailAttachment(jalveviaType As JalveviaType, Id_Kopf As Integer, Id_ADR As Integer) As List(Of String)
    Dim attchList As New List(Of String)
    Dim attchListOK As New List(Of String)

    attchList.Add(GetReportPath(jalveviaType, Id_Kopf, Id_ADR))
    attchList.Add(GetMapPath(jalveviaType, Id_Kopf))

    For i = 0 To attchList.Count - 1
      If attchList(i) <> "" And System.IO.File.Exists(attchList(i)) = True Then
        attchListOK.Add(attchList(i))
      End If
    Next

    Return attchListOK
  End Function

  ''' <summary>
  ''' Returns an JALVEVIA_FILE id for the header. A new one is returned when InsertIntoJALVEVIA succeeds;
  ''' otherwise the newest existing one for that header, otherwise 0. Lieferantenleiferschien is
  ''' handled like Lieferschein.
  ''' </summary>
  Public Shared Function save_JALVEVIA_Data_BeforeMail(pID_Kopf As Integer, jalveviaTyp As JalveviaType) As Integer
    ' The last status id of the header is passed to every insert. A type missing from the Select,
    ' such as Annahmeschein under another name, ends at Return 0.
    Dim statusID As Integer = C_LogistikComm.GetLastStatusID(pID_Kopf, jalveviaTyp)

    Select Case jalveviaTyp
      Case JalveviaType.Lieferschein,
          JalveviaType.Lieferantenleiferschien
        Dim jalveviaData = New SoltaRo.C_JALVEVIA_TDN
        If jalveviaData.InsertIntoJALVEVIA(pID_Kopf, statusID) Then
          Return jalveviaData.ID_JALVEVIA_File
        Else
          ' Without GROUP BY, MAX always returns exactly one row, so the Count check always
          ' passes. A header with no file yields NULL.
          Dim tblJalvevia = DorlaVex.C_Data.Table("SELECT  MAX(ID) ID_JALVEVIA_FILE" &
                                           " from JALVEVIA_FILE where ID_LIEFERSCHEIN =" & pID_Kopf)
          If tblJalvevia.Rows.Count > 0 Then
            ' Example: NULL becomes "0" & "" = "0", which gives 0. The value 57 becomes "057",
            ' which gives 57.
            Return CInt("0" & tblJalvevia.Rows(0)("ID_JALVEVIA_FILE").ToString)
          End If
        End IF

      Case JalveviaType.Anlieferung
        Dim jalveviaData = New SoltaRo.C_JALVEVIA_DC
        If jalveviaData.InsertIntoJALVEVIA(pID_Kopf, statusID) Then
          Return jalveviaData.ID_JALVEVIA_File
        Else
          Dim tblJalvevia = DorlaVex.C_Data.Table("SELECT  MAX(ID) ID_JALVEVIA_FILE" &
                                           " from JALVEVIA_FILE where ID_ANLIEFERBESTAETIGUNG =" & pID_Kopf)
          If tblJalvevia.Rows.Count > 0 Then
            Return CInt("0" & tblJalvevia.Rows(0)("ID_JALVEVIA_FILE").ToString)
          End If
        End If

      Case JalveviaType.Transport
        Dim jalveviaData = New SoltaRo.C_JALVEVIA_TO
        If jalveviaData.InsertIntoJALVEVIA(pID_Kopf, statusID) Then
          Return jalveviaData.ID_JALVEVIA_File
        Else
          Dim tblJalvevia = DorlaVex.C_Data.Table("SELECT  MAX(ID) ID_JALVEVIA_FILE" &
                                           " from JALVEVIA_FILE where ID_TRANSPORTAUFTRAG =" & pID_Kopf)
          If tblJalvevia.Rows.Count > 0 Then
            Return CInt("0" & tblJalvevia.Rows(0)("ID_JALVEVIA_FILE").ToString)
          End If
        End If

      Case JalveviaType.Bereitstellungsmeldung
        Dim jalveviaData = New SoltaRo.C_JALVEVIA_SIN
        If jalveviaData.InsertIntoJALVEVIA(pID_Kopf, statusID) Then
          Return jalveviaData.ID_JALVEVIA_File
        Else
          Dim tblJalvevia = DorlaVex.C_Data.Table("SELECT  MAX(ID) ID_JALVEVIA_FILE" &
                                           " from JALVEVIA_FILE where ID_BEREITSMELDUNG =" & pID_Kopf)
          If tblJalvevia.Rows.Count > 0 Then
            Return CInt("0" & tblJalvevia.Rows(0)("ID_JALVEVIA_FILE").ToString)
          End If
        End If

        Case jalveviaType.Annahmeschein
        Dim jalveviaData = New SoltaRo.C_JALVEVIA_AN
        If jalveviaData.InsertIntoJALVEVIA(pID_Kopf, statusID) Then
          Return jalveviaData.ID_JALVEVIA_File
        Else
          Dim tblJalvevia = DorlaVex.C_Data.Table("SELECT  MAX(ID) ID_JALVEVIA_FILE" &
                                           " from JALVEVIA_FILE where ID_ANNAHMESCHEIN =" & pID_Kopf)
          If tblJalvevia.Rows.Count > 0 Then
            Return CInt("0" & tblJalvevia.Rows(0)("ID_JALVEVIA_FILE").ToString)
          End If
        End If
    End Select
    Return 0
  End Function

  ''' <summary>
  ''' Writes the printable document of a header into the temp folder and returns its full path. It
  ''' returns "" when no bytes exist, when the temp folder is missing or when writing fails. Types
  ''' without a Case, such as Lieferantenleiferschien, also return "".
  ''' </summary>
  Private Shared Function GetReportPath(jalveviaType As JalveviaType, Id_Kopf As Integer, Id_ADR As Integer) As String
    Dim result As String = ""
    Dim nummer As String = ""
    Dim bytes As Byte() = Nothing

    Select Case jalveviaType
      Case JalveviaType.Lieferschein
        If Id_ADR = 0 Then
          ' nummer is still "" at every such check, so the print call always runs first.
          If nummer = "" Then
            ' The document row is read right after the print call. If no LIEFERSCHEIN_DOKUMENTE
            ' row exists for the header, Rows(0) throws.
            C_BririvoLieferschein.DruckLieferschein(Id_Kopf)
            nummer = DorlaVex.C_Data.Table("SELECT  DOKUMENT" &
                                          " FROM LIEFERSCHEIN_DOKUMENTE" &
                                          " WHERE ID_LIEFERSCHEIN = " & Id_Kopf).Rows(0)("DOKUMENT").ToString()
          End If
          bytes = DorlaVex.C_Data.VarBinaryValue("SELECT DOKUMENT_FILE" &
                                            " FROM LIEFERSCHEIN_DOKUMENTE" &
                                            " WHERE ID_LIEFERSCHEIN = " & Id_Kopf)
        Else
          ' A non-zero address id renders the report for that address into a PDF in memory instead
          ' of using the stored document.
          Dim cmdTxt As String = " SELECT NUMMER FROM LIEFERSCHEIN WHERE ID =0" & Id_Kopf
          nummer = "LI"
          Dim tbl As System.Data.DataTable = DorlaVex.C_Data.Table(cmdTxt)
          If tbl.Rows.Count > 0 Then
            If tbl.Rows(0)("NUMMER").ToString <> "" Then
              nummer = tbl.Rows(0)("NUMMER").ToString
            End If
          End If
          ' Example: number "L-100" and address 42 give "L-100_42_<yyyyMMdd_HHmmss>.pdf". Without
          ' a number the prefix is "LI".
          nummer &= "_" & Id_ADR & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".pdf"
          tbl = Nothing
          Dim reportTemplate = C_BririvoLieferschein.ReportTemplateLieferschein(Id_Kopf)
          Using report As DevExpress.XtraReports.UI.XtraReport = SoltaRo.C_JALVEVIA_TDN.GenerateReport(Id_Kopf, Id_ADR, reportTemplate)
            Using stream As New System.IO.MemoryStream
              report.ExportToPdf(stream)
              bytes = stream.ToArray()
            End Using
          End Using
        End If


      Case JalveviaType.Transport
        If nummer = "" Then
          C_BririvoTransport.DruckTransport(Id_Kopf)
          nummer = DorlaVex.C_Data.Table("SELECT DOKUMENT" &
                                       " FROM TRANSPORTAUFTRAG_DOKUMENTE" &
                                       " WHERE ID_TRANSPORTAUFTRAG = " & Id_Kopf).Rows(0)("DOKUMENT").ToString()
        End If
        bytes = DorlaVex.C_Data.VarBinaryValue("SELECT DOKUMENT_FILE" &
                                             " FROM TRANSPORTAUFTRAG_DOKUMENTE" &
                                             " WHERE ID_TRANSPORTAUFTRAG = " & Id_Kopf)


      Case JalveviaType.Anlieferung
        If nummer = "" Then
          C_BririvoAnlieferbestatig.DruckAnlieferung(Id_Kopf)
          nummer = DorlaVex.C_Data.Table("SELECT DOKUMENT" &
                                       " FROM ANLIEFERBESTAETIGUNG_DOKUMENTE" &
                                       " WHERE ID_ANLIEFERBESTAETIGUNG = " & Id_Kopf).Rows(0)("DOKUMENT").ToString()
        End If
        bytes = DorlaVex.C_Data.VarBinaryValue("SELECT DOKUMENT_FILE" &
                                             " FROM ANLIEFERBESTAETIGUNG_DOKUMENTE" &
                                             " WHERE ID_ANLIEFERBESTAETIGUNG = " & Id_Kopf)


      Case JalveviaType.Bereitstellungsmeldung
        If nummer = "" Then
          C_BririvoBereitstellung.DruckBM(Id_Kopf)
          nummer = DorlaVex.C_Data.Table("SELECT DOKUMENT" &
                                       " FROM BEREITSMELDUNG_DOKUMENTE" &
                                       " WHERE ID_BEREITSMELDUNG = " & Id_Kopf).Rows(0)("DOKUMENT").ToString()
        End If
        bytes = DorlaVex.C_Data.VarBinaryValue("SELECT DOKUMENT_FILE" &
                                             " FROM BEREITSMELDUNG_DOKUMENTE" &
                                             " WHERE ID_BEREITSMELDUNG = " & Id_Kopf)


        Case jalveviaType.Annahmeschein
        If nummer = "" Then
          C_BririvoAnnahmeschein.DruckAnnahmeschein(Id_Kopf)
          nummer = DorlaVex.C_Data.Table("SELECT DOKUMENT" &
                                       " FROM ANNAHMESCHEIN_DOKUMENTE" &
                                       " WHERE ID_ANNAHMESCHEIN = " & Id_Kopf).Rows(0)("DOKUMENT").ToString()
        End If
        bytes = DorlaVex.C_Data.VarBinaryValue("SELECT DOKUMENT_FILE" &
                                             " FROM ANNAHMESCHEIN_DOKUMENTE" &
                                             " WHERE ID_ANNAHMESCHEIN = " & Id_Kopf)
    End Select

    If (Not bytes Is Nothing) Then
      Dim path As String = LanviVo.C_SharedData.WindowsTempPath
      If path = "" Or Not IO.Directory.Exists(path) Then
        LanviVo.C_MssgBox.Meldung("FE-GL-47{" & path & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
      Else
        ' The trailing backslash is removed and then added back, so paths with and without it both
        ' give a single separator.
        If Right(path, 1) = "\" Then
          path = path.Substring(0, path.Length - 1)
        End If
        Dim FullFileName As String = path & "\" & nummer
        Try
          ' Any older file with the same name is deleted first, and then the bytes are written in
          ' full.
          If System.IO.File.Exists(FullFileName) Then System.IO.File.Delete(FullFileName)
          Using newFile As New System.IO.FileStream(FullFileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            newFile.Write(bytes, 0, bytes.Length)
            newFile.Close()
          End Using
          nummer = FullFileName
          Return nummer
        Catch eX As Exception
          ' The error is shown to the user and execution falls through to Return result, which
          ' returns "".
          LanviVo.C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf &
                                          "Path: " + FullFileName.ToString & vbCrLf & vbCrLf &
                                          eX.Message,
                                          LanviVo.ucMssgBoxTyp.Fehler, "", "")
        End Try
      End If
    End If
    Return result
  End Function


  ''' <summary>
  ''' Only Transport headers have a map. The MAP column holds the file name and MAP_FILE holds the
  ''' bytes. An empty name returns "" before the bytes are read, and a missing transport row makes
  ''' Rows(0) throw.
  ''' </summary>
  Private Shared Function GetMapPath(jalveviaType As JalveviaType, Id_Kopf As Integer) As String
    Dim result As String = ""
    Select Case jalveviaType
      Case JalveviaType.Transport
        Dim nummer = DorlaVex.C_Data.Table("SELECT MAP" &
                                         " FROM TRANSPORTAUFTRAG WHERE ID = " & Id_Kopf).Rows(0)("MAP").ToString()
        If nummer = "" Then
          Return result
        End If
        Dim bytes = DorlaVex.C_Data.VarBinaryValue("SELECT MAP_FILE" &
                                                 " FROM TRANSPORTAUFTRAG WHERE ID = " & Id_Kopf)
        If (Not bytes Is Nothing) Then
          Dim path As String = LanviVo.C_SharedData.WindowsTempPath
          ' The temp-folder check and the write follow the same steps as in GetReportPath. On any
          ' failure "" is returned.
          If path = "" Or Not IO.Directory.Exists(path) Then
            LanviVo.C_MssgBox.Meldung("FE-GL-47{" & path & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
          Else
            If Right(path, 1) = "\" Then
              path = path.Substring(0, path.Length - 1)
            End If
            Dim FullFileName As String = path & "\" & nummer
            Try
              If System.IO.File.Exists(FullFileName) Then System.IO.File.Delete(FullFileName)
              Using newFile As New System.IO.FileStream(FullFileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                newFile.Write(bytes, 0, bytes.Length)
                newFile.Close()
              End Using
              nummer = FullFileName
              Return nummer
            Catch eX As Exception
              LanviVo.C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf &
                                              "Path: " + FullFileName.ToString & vbCrLf & vbCrLf &
                                              eX.Message,
                                              LanviVo.ucMssgBoxTyp.Fehler, "", "")
            End Try
          End If
        End If
    End Select
    Return result
  End Function


  ''' <summary>
  ''' Returns one JalveviaAdrMail per distinct ID_ADR and address. Rows without ID_ADR or TechEmail are
  ''' skipped, as are addresses for which ValidEmailAddress returns "". Without a TechEmail column
  ''' the list is empty.
  ''' </summary>
  Public Shared Function GetMailAdresses(jalveviaType As JalveviaType, Id_Kopf As Integer) As List(Of JalveviaAdrMail)
    Dim result = New List(Of JalveviaAdrMail)
    Dim lstTmp = New List(Of JalveviaAdrMail) ' Mails in Spalte "TechEmail" gefunden

    ' tbl starts as a new table with no columns. A type without a Case therefore fails the
    ' TechEmail check and yields an empty list.
    Dim tbl As New System.Data.DataTable
    Select Case jalveviaType
      Case JalveviaType.Transport
        ' Every type calls the same procedure. Only the table name taken from the type changes.
        tbl = DorlaVex.C_Data.Table("cust_midetor_BRIRIVO_JALVEVIA_MAIL_TO_SEL",
                       C_Data.ParBindNVarCh("pTABLE", 50, JalveviaType.Transport.Table),
                       C_Data.ParBindInt32("pID_KOPF", Id_Kopf))

      Case JalveviaType.Anlieferung
        tbl = DorlaVex.C_Data.Table("cust_midetor_BRIRIVO_JALVEVIA_MAIL_TO_SEL",
                       C_Data.ParBindNVarCh("pTABLE", 50, JalveviaType.Anlieferung.Table),
                       C_Data.ParBindInt32("pID_KOPF", Id_Kopf))

      Case JalveviaType.Lieferschein
        tbl = DorlaVex.C_Data.Table("cust_midetor_BRIRIVO_JALVEVIA_MAIL_TO_SEL",
                       C_Data.ParBindNVarCh("pTABLE", 50, JalveviaType.Lieferschein.Table),
                       C_Data.ParBindInt32("pID_KOPF", Id_Kopf))

      Case JalveviaType.Bereitstellungsmeldung
        tbl = DorlaVex.C_Data.Table("cust_midetor_BRIRIVO_JALVEVIA_MAIL_TO_SEL",
                       C_Data.ParBindNVarCh("pTABLE", 50, JalveviaType.Bereitstellungsmeldung.Table),
                       C_Data.ParBindInt32("pID_KOPF", Id_Kopf))

        Case jalveviaType.Annahmeschein
        tbl = DorlaVex.C_Data.Table("cust_midetor_BRIRIVO_JALVEVIA_MAIL_TO_SEL",
                       C_Data.ParBindNVarCh("pTABLE", 50, jalveviaType.Annahmeschein.Table),
                       C_Data.ParBindInt32("pID_KOPF", Id_Kopf))
    End Select

    If tbl.Columns.Contains("TechEmail") Then
      Dim lsEmail As New ArrayList
      Dim email As String
      Dim emailKorr As String
      Dim iD_JALVEVIA_File As Integer

      For i = 0 To tbl.Rows.Count - 1
        If tbl(i)("ID_ADR").ToString <> "" Then
          If tbl(i)("TechEmail").ToString <> "" Then
            email = tbl(i)("TechEmail").ToString
            emailKorr = ""
            ' ValidEmailAddress returns the corrected address, and an empty result rejects the
            ' row.
            emailKorr = CalbeTra.C_MailChecking.ValidEmailAddress(email, emailKorr)
            iD_JALVEVIA_File = 0
            If tbl.Columns.Contains("ID_JALVEVIA_FILE") Then
              ' A missing column or a NULL ID_JALVEVIA_FILE becomes 0.
              iD_JALVEVIA_File = CInt("0" & tbl(i)("ID_JALVEVIA_FILE").ToString)
            End If
            If emailKorr <> "" Then
              ' Each row carries one file id. The grouped loop below reads these ids back through
              ' JalveviaIds.
              lstTmp.Add(New JalveviaAdrMail With {.IdAdr = tbl(i)("ID_ADR"),
                                              .MailTo = emailKorr,
                                              .JalveviaId = iD_JALVEVIA_File})
            End If
          End If
        End If
      Next

      If lstTmp.Count > 0 Then
        ' Grouping merges the JalveviaIds of all rows sharing an address id and mail address, so one
        ' mail carries all of that recipient's documents.
        Dim lst = (From t In lstTmp
                   Group By vAdrID = t.IdAdr, vMail = t.MailTo Into IdsList = Group, Count()
                   Select IdAdr = vAdrID, MailTo = vMail, Data = IdsList.ToList()).ToList()

        ' Example: rows (5, a@x, 10), (5, a@x, 11) and (6, a@x, 12) give two mails. Address 5 gets
        ' the ids from 10 and 11, and address 6 gets the id from 12.
        For i = 0 To lst.Count - 1
          Dim newMail = New JalveviaAdrMail With {.IdAdr = lst(i).IdAdr,
                                              .MailTo = lst(i).MailTo}
          For j = 0 To lst(i).Data.Count - 1
            For k = 0 To lst(i).Data(j).JalveviaIds.Count - 1
              newMail.AddJalveviaID(lst(i).Data(j).JalveviaIds(k))
            Next
          Next
          result.Add(newMail)
        Next
      End If
    End If
    Return result
  End Function

  ''' <summary>
  ''' Builds "&lt;JALVEVIA_Kode&gt;_&lt;NUMMER&gt;_&lt;yyyyMMdd_HHmmss&gt;.xml" and passes it through
  ''' replaceIlegallCharFilename with "_". A header id with no row makes Rows(0) throw.
  ''' </summary>
  Public Shared Function GetFileName(jalveviaType As JalveviaType, Id_Kopf As Integer) As String
    Dim nummer As String = ""
    Select Case jalveviaType
      Case JalveviaType.Transport
        ' The id follows a literal 0, so 123 gives "ID=0123", which SQL Server reads as 123.
        nummer = DorlaVex.C_Data.Table("SELECT  NUMMER " &
                                          " FROM TRANSPORTAUFTRAG WHERE ID=0" & Id_Kopf).Rows(0)("NUMMER").ToString
      Case JalveviaType.Anlieferung
        nummer = DorlaVex.C_Data.Table("SELECT  NUMMER " &
                                          " FROM ANLIEFERBESTAETIGUNG WHERE ID=0" & Id_Kopf).Rows(0)("NUMMER").ToString
      Case JalveviaType.Lieferschein
        nummer = DorlaVex.C_Data.Table("SELECT  NUMMER " &
                                          " FROM LIEFERSCHEIN WHERE ID=0" & Id_Kopf).Rows(0)("NUMMER").ToString
      Case JalveviaType.Bereitstellungsmeldung
        nummer = DorlaVex.C_Data.Table("SELECT  NUMMER " &
                                          " FROM BEREITSMELDUNG WHERE ID=0" & Id_Kopf).Rows(0)("NUMMER").ToString
      Case jalveviaType.Annahmeschein
        nummer = DorlaVex.C_Data.Table("SELECT  NUMMER " &
                                          " FROM ANNAHMESCHEIN WHERE ID=0" & Id_Kopf).Rows(0)("NUMMER").ToString
    End Select
    ' The timestamp uses a 24-hour clock to the second. Two calls in the same second for the same
    ' header give the same name, and Email_JALVEVIA deletes any existing file before saving.
    Return CalbeTra.c_format.replaceIlegallCharFilename(jalveviaType.JALVEVIA_Kode & "_" & nummer & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".xml", "_")
  End Function
End Class
