' Shared helper code for EUDR header records: it creates and deletes headers, links them to items
' of other modules, stamps release, lock and closed flags, and stores geometries on producers. It
' also runs the custom check procedures, drives the three web-service actions and exports the
' header report to PDF. Every database access goes through C_Data, and captions come from the
' colString collection that the shared constructor fills once. Each service action checks options
' and data, then runs CustPrufungOnService for every ID. Only after that does it open a wait form
' and call C_EudrService per ID, using a configuration that service_getConfiguration builds from
' options and from the address credentials GetEudrAdrCredentials finds. The relation methods turn
' a module type into a link table and column through getEUDR_TABLES, so a new module type has to
' be added there.
Imports LanviVo
Imports DorlaVex
Imports Microsoft.Data.SqlClient
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports JalviVia
Imports DevExpress.XtraReports.UI
Imports ZenroRa
Imports GalleZa
Imports SoltaRo
Imports CylaRa
Imports ValvaLia
Imports DevExpress.XtraSplashScreen
Imports System.Text.RegularExpressions

Public Class C_EUDR
    ''' <summary>
    ''' Localized strings keyed by their number as text. GetColumnCaption reads them, and the
    ''' service methods use key "311" as the wait-form caption.
    ''' </summary>
    Private Shared ReadOnly colString As Collection
    ''' <summary>
    ''' Runs once, before the first use of any member of the class. It loads the strings and copies
    ''' the current user and ACL into C_LogistikDLL, so C_LogistikDLL keeps the values that held at
    ''' that first use.
    ''' </summary>
    Shared Sub New()
        colString = WfpLocCore.C_Loc.LoadColString(2, "311,4599,4600,4601,4603,4604,4605,4610,4629,4628,4606,3020,3099,4625,4630,4602,5069")

        C_LogistikDLL.ID_USER = C_SharedData.ID_User
        C_LogistikDLL.ID_ACL = C_SharedData.ID_ACL
    End Sub
    ''' <summary>
    ''' Returns True only when the user confirms and the delete procedure completes. Declining
    ''' returns False without touching the database, and any exception is rolled back, shown with
    ''' its text placed inside the braces of the message key, and answered with False.
    ''' </summary>
    Public Shared Function Delete(pIdKopf As Integer) As Boolean
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein) <> MsgBoxResult.Yes Then
            Return False
        End If
        ' The transaction is opened before the procedure runs so that a failure inside it can be
        ' rolled back as a whole.
        C_Data.BeginTransaction()
        Try
            C_Data.ExecuteSQL("wfp_EUDR_KOPF_DEL", C_Data.ParBindInt32("pID", pIdKopf))
            C_Data.Commit()
            Return True
        Catch ex As Exception
            C_Data.Rollback()
            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Fehler)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Shows the new-header dialog, inserts a header, sets its operator type, optionally links the
    ''' chosen address and then runs the custom prefill. Cancelling the dialog returns False with no
    ''' row written; otherwise the new ID is written to pIdKopfByRef and the result is whether it is
    ''' above 0.
    ''' </summary>
    Public Shared Function Neu(ByRef pIdKopfByRef As Integer) As Boolean

        Using frn = New F_EUDR_Neu
            Dim blnAdrInit As Boolean
            Dim idAdrInit As Integer

            ' Run reports whether the dialog was confirmed and fills the flag and the address ID
            ' chosen in it.
            If frn.Run(blnAdrInit, idAdrInit) = False Then
                Return False
            End If
            Dim esAdr = blnAdrInit
            ' With the flag set and address 42 chosen, idAdr is 42 and the operator type is looked
            ' up as a representative. Without the flag, idAdr is the mandant address of the
            ' current ACL (0 when there is none) and the plain operator values are used.
            Dim idAdr = If(esAdr, idAdrInit, GetAclMandantId())
            ' The insert procedure must return at least one row; the first cell of the first row
            ' is taken as the new header ID.
            pIdKopfByRef = C_Data.Table("wfp_EUDR_KOPF_INS", C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User)).Rows(0)(0)

            ' GetOperatorTypeId may return DBNull.Value when no operator type matches, and that
            ' value is passed on as the column value.
            LanviVo.C_Layout.ExecuteFormatSQL("EUDR_KOPF", "ID", pIdKopfByRef, New Object(,) {{"ID_T_OPERATOR_TYPE", GetOperatorTypeId(idAdr, esAdr)}})

            ' Only an address chosen in the dialog is linked; the mandant fallback is used for the
            ' operator type but is not linked.
            If esAdr Then
                RelationEUDR_Set(idAdr, "ADR", pIdKopfByRef)
            End If
            ' The prefill is called with module "EUDR" and item 0 because the header is not
            ' created from another module here.
            prefillOnNew(pIdKopfByRef, "EUDR", 0)
            Return pIdKopfByRef > 0
        End Using
    End Function
    ''' <summary>
    ''' Creates a header for an item of module pModul, prefills it and opens the editor for it. The
    ''' link is written only when the editor returns True. The new header ID is returned in every
    ''' case, including when the editor is cancelled, and the header row stays in the database.
    ''' </summary>
    Public Shared Function RelationEUDR_New(pModul As String, pIdModul As Integer) As Integer
        Dim ret As Integer = 0

        ret = C_Data.Table("wfp_EUDR_KOPF_INS", C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User)).Rows(0)(0)
        ' For an ADR item, the item ID is itself the address, so it decides the operator type,
        ' looked up as not a representative.
        If pModul = "ADR" Then
            LanviVo.C_Layout.ExecuteFormatSQL("EUDR_KOPF", "ID", ret, New Object(,) {{"ID_T_OPERATOR_TYPE", GetOperatorTypeId(pIdModul, False)}})
        End If

        prefillOnNew(ret, pModul, pIdModul)

        Dim frmEUDR = New F_EUDREdit
        ' The editor opens read-only when the rights for node "EUDR" are read-only.
        Dim r = frmEUDR.RunModal(ret, C_Rights.IsNodeReadOnly("EUDR"))
        frmEUDR.Dispose()
        If r = True Then
            RelationEUDR_Set(pIdModul, pModul, ret)
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Hands the new header, the module name (bound as up to 75 characters) and the module item ID
    ''' to the custom prefill procedure, together with the current ACL and user.
    ''' </summary>
    Public Shared Sub prefillOnNew(pIdKopf As Integer, pModul As String, pIdModul As Integer)
        Dim tblPrefill = C_Data.Table("cust_wfp_EUDR_NEU_PREFILL", C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_KOPF", pIdKopf), C_Data.ParBindNVarCh("pMODUL", 75, pModul), C_Data.ParBindInt32("pID_MODUL", pIdModul))

    End Sub
    ''' <summary>
    ''' Runs the custom save check and returns 1 to go on or -1 to cancel. Only the first row is
    ''' read: column 0 holds the kind and column 1 the message. For example, the row ("SICHER", "…")
    ''' returns 1 if the user answers Yes and -1 otherwise, while ("FEHLER", "…") shows an error and
    ''' returns -1.
    ''' </summary>
    Public Shared Function CustPrufungOnSave(ID_Kopf As Integer) As Integer
        Dim tblPrufung As DataTable
        Dim strErrNumber As String
        Dim strErrMessage As String
        Dim sqlText As String
        '---------------------------------------  check Custom 
        sqlText = "cust_wfp_EUDR_SPEICHERN_PRUF"
        tblPrufung = C_Data.Table(sqlText, C_Data.ParBindInt32("pID_KOPF", ID_Kopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))

        ' An empty result, or one with fewer than two columns, means the check has nothing to say,
        ' so the save goes on.
        If tblPrufung.Rows.Count = 0 Then
            Return 1
        ElseIf tblPrufung.Columns.Count < 2 Then
            Return 1
        End If
        strErrNumber = tblPrufung.Rows(0)(0).ToString
        strErrMessage = tblPrufung.Rows(0)(1).ToString

        ' A blank or whitespace-only message is replaced by a fixed text, so a box is never shown
        ' empty.
        strErrMessage = If(Trim(strErrMessage) = "", "leer sp ( cust_wfp_EUDR_KOPF_SPEICHERN_PRUF  )", tblPrufung.Rows(0)(1).ToString)
        Select Case strErrNumber
            ' INFO only shows the message, then leaves the Select and returns 1 below.
            Case "INFO"
                LanviVo.C_MssgBox.ucMssgBox(strErrMessage, ucMssgBoxTyp.Info)
            Case "FEHLER"
                LanviVo.C_MssgBox.ucMssgBox(strErrMessage, ucMssgBoxTyp.Fehler)
                Return -1 'Storno
            Case "SICHER"
                '-------------------- nachfragen
                If LanviVo.C_MssgBox.ucMssgBox(strErrMessage, ucMssgBoxTyp.JaNein) = vbYes Then
                    Return 1
                End If
                Return -1
            ' Any kind other than the three known ones lets the action go on.
            Case Else
                Return 1
        End Select
        Return 1
        '---------------------------------------------------------------------------------
    End Function
    ''' <summary>
    ''' Same contract as CustPrufungOnSave, but it calls the service check procedure and passes the
    ''' service type (up to 50 characters). The callers here pass "EUDR_GET", "EUDR_SUBMIT" or
    ''' "EUDR_RETRIEVE", and any result below 0 stops the whole batch before the wait form opens.
    ''' </summary>
    Public Shared Function CustPrufungOnService(ID_Kopf As Integer, serviceTyp As String) As Integer
        Dim tblPrufung As DataTable
        Dim strErrNumber As String
        Dim strErrMessage As String
        Dim sqlText As String
        '---------------------------------------  check Custom 
        sqlText = "cust_wfp_EUDR_SERVICE_PRUF"
        tblPrufung = C_Data.Table(sqlText, C_Data.ParBindInt32("pID_KOPF", ID_Kopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("pTYP", 50, serviceTyp))

        If tblPrufung.Rows.Count = 0 Then
            Return 1
        ElseIf tblPrufung.Columns.Count < 2 Then
            Return 1
        End If
        strErrNumber = tblPrufung.Rows(0)(0).ToString
        strErrMessage = tblPrufung.Rows(0)(1).ToString

        strErrMessage = If(Trim(strErrMessage) = "", "leer sp ( cust_wfp_EUDR_SERVICE_PRUF  )", tblPrufung.Rows(0)(1).ToString)
        Select Case strErrNumber
            Case "INFO"
                LanviVo.C_MssgBox.ucMssgBox(strErrMessage, ucMssgBoxTyp.Info)
            Case "FEHLER"
                LanviVo.C_MssgBox.ucMssgBox(strErrMessage, ucMssgBoxTyp.Fehler)
                Return -1 'Storno
            Case "SICHER"
                '-------------------- nachfragen
                If LanviVo.C_MssgBox.ucMssgBox(strErrMessage, ucMssgBoxTyp.JaNein) = vbYes Then
                    Return 1
                End If
                Return -1
            Case Else
                Return 1
        End Select
        Return 1
        '---------------------------------------------------------------------------------
    End Function
    ''' <summary>
    ''' Has no declared return type, so it returns Object: the operator type ID as an Integer, or
    ''' DBNull.Value. An address with IST_MSPO = 1 selects the first value pair: a representative
    ''' gets REPRESENTATIVE_MSPO, otherwise MICRO_OPERATOR. Any other address, including one that
    ''' does not exist, gets REPRESENTATIVE_OPERATOR for a representative and OPERATOR otherwise.
    ''' </summary>
    Private Shared Function GetOperatorTypeId(pIdAdr As Integer, pIstVertreter As Boolean)
        Dim sqlText = "SELECT T_OPERATOR_TYPE.ID FROM T_OPERATOR_TYPE 
 WHERE T_OPERATOR_TYPE.WERT = CASE WHEN EXISTS (SELECT 1 FROM ADR WHERE ADR.ID = @ID_ADR AND ADR.IST_MSPO = 1) THEN @WERT_MSPO ELSE @WERT END"
        Dim tblOperatorType = C_Data.Table(sqlText, C_Data.ParBindInt32("@ID_ADR", pIdAdr), C_Data.ParBindNVarCh("@WERT_MSPO", 50, If(pIstVertreter, "REPRESENTATIVE_MSPO", "MICRO_OPERATOR")), C_Data.ParBindNVarCh("@WERT", 50, If(pIstVertreter, "REPRESENTATIVE_OPERATOR", "OPERATOR")))
        ' When no T_OPERATOR_TYPE row carries the chosen WERT, DBNull.Value is returned rather
        ' than 0.
        If tblOperatorType.Rows.Count = 0 Then
            Return DBNull.Value
        End If
        Return CInt(tblOperatorType.Rows(0)("ID"))
    End Function
    ''' <summary>
    ''' Builds a short markup text for one address: a bold block with number, salutation, first and
    ''' last name, and firm, followed by street, postcode with town, and country name. Each line is
    ''' separated by "&lt;br&gt;". Empty parts are skipped, and Nothing is returned when no address
    ''' row is found.
    ''' </summary>
    Public Shared Function GetAdrInfo(pIdAdr As Integer) As String
        ' The leading 0 keeps the literal numeric, so ID 42 becomes "=042", which is still 42.
        Dim dt = C_Data.Table("SELECT 
 FIRMA
,NUMMER
,ANREDE
,VORNAME
,NAME
, STRASSE 
,PLZ
,ORT,
 T_NATIONEN.LANG AS T_NATIONEN_LANG 
,ADR.FIBU_DEBITORKONTO
,ADR. FIBU_KREDITORKONTO 
 FROM ADR 
 LEFT JOIN T_NATIONEN ON T_NATIONEN.ID =  ADR.ID_T_NATIONEN 
 WHERE ADR.ID =0" & pIdAdr)

        If dt.Rows.Count > 0 Then
            Dim lstName As New List(Of String)
            Dim strNameAdr As String
            Dim strOrtInfo As String
            lstName.Clear()
            lstName.Add(dt.Rows(0)("NUMMER").ToString())
            lstName.Add(dt.Rows(0)("ANREDE").ToString())
            ' First and last name are joined with a space only when both are present. For example,
            ' an empty first name and last name "Muster" give just "Muster".
            lstName.Add(String.Join(" ", {dt.Rows(0)("VORNAME").ToString(), dt.Rows(0)("NAME").ToString()}.Where(Function(s) Not String.IsNullOrEmpty(s))))
            lstName.Add(dt.Rows(0)("FIRMA").ToString())
            ' This extra entry ends the bold block with a break. The values "1001", "", "Max
            ' Muster", "Firm" give "1001<br>Max Muster<br>Firm<br><br>", so the address lines
            ' start on a new line after the bold part.
            lstName.Add("<br>")

            strNameAdr = String.Join("<br>", lstName.Where(Function(s) Not String.IsNullOrEmpty(s)))
            lstName.Clear()
            lstName.Add(dt.Rows(0)("STRASSE").ToString())
            lstName.Add(String.Join(" ", {dt.Rows(0)("PLZ").ToString(), dt.Rows(0)("ORT").ToString()}.Where(Function(s) Not String.IsNullOrEmpty(s))))
            lstName.Add(dt.Rows(0)("T_NATIONEN_LANG").ToString())

            strOrtInfo = String.Join("<br>", lstName.Where(Function(s) Not String.IsNullOrEmpty(s)))

            ' The address lines follow the closing tag directly; the break they need was already
            ' added at the end of strNameAdr.
            Return $"<b>{strNameAdr}</b>{strOrtInfo}"
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' The three delete helpers call the same procedure with pTYP "DETAIL", "PRODUZENT" or
    ''' "PRODUKT". Each returns True once the call comes back, and an exception from the call is
    ''' passed on to the caller.
    ''' </summary>
    Public Shared Function Delete_ProduktDetail(pId As Integer) As Boolean
        C_Data.ExecuteSQLsp("wfp_EUDR_DATA_DEL", C_Data.ParBindInt32("pID", pId), C_Data.ParBindNVarCh("pTYP", 50, "DETAIL"))
        Return True
    End Function
    Public Shared Function Delete_ProduktProducent(pId As Integer) As Boolean
        C_Data.ExecuteSQLsp("wfp_EUDR_DATA_DEL", C_Data.ParBindInt32("pID", pId), C_Data.ParBindNVarCh("pTYP", 50, "PRODUZENT"))
        Return True
    End Function
    Public Shared Function Delete_Produkt(pId As Integer) As Boolean
        C_Data.ExecuteSQLsp("wfp_EUDR_DATA_DEL", C_Data.ParBindInt32("pID", pId), C_Data.ParBindNVarCh("pTYP", 50, "PRODUKT"))
        Return True
    End Function
    ''' <summary>
    ''' Maps a result column name to its localized caption. An unknown name comes back unchanged,
    ''' and RelationEUDR_Add relies on that to find the columns that have no caption.
    ''' </summary>
    Public Shared Function GetColumnCaption(pColumnName As String) As String
        Select Case pColumnName
            Case "REFERENZNUMMER"
                Return colString("4599")
            Case "VERIFIZIERUNGSNUMMER"
                Return colString("4600")
            Case "UUID"
                Return colString("4601")
            Case "DATUM_VON"
                Return colString("4603")
            Case "DATUM_BIS"
                Return colString("4604")
            Case "NAME"
                Return colString("4605")
            Case "T_OPERATOR_TYPE_KURZ"
                Return colString("4610")
            Case "T_NATIONEN_ACTIVITY_KURZ_NATIO"
                Return colString("4629")
            Case "T_NATIONEN_ENTRY_KURZ_NATIO"
                Return colString("4628")
            Case "BEMERKUNG"
                Return colString("4606")
            Case "DATUM_FREIGABE"
                Return colString("3020")
            Case "DATUM_GESPERRT"
                Return colString("3099")
            Case "T_EUDR_STATUS_LANG"
                Return colString("4602")
            Case "DATUM_STATUS"
                Return colString("4630")
            Case "T_ACTIVITY_TYPE_KURZ"
                Return colString("5069")
        End Select
        Return pColumnName
    End Function

    ''' <summary>
    ''' Removes every character except digits and commas, and turns Nothing into "". For example,
    ''' "12, 7;x" becomes "12,7".
    ''' </summary>
    Private Shared Function SafeIdList(pIds As String) As String
        Return Regex.Replace(If(pIds, ""), "[^0-9,]", "")
    End Function

    ''' <summary>
    ''' Returns one row per geo object of the listed producers. The IDs are repeated under the
    ''' aliases ID_TABLE_GEO and ID_TABLE, and the geometry comes as SRID and well-known binary. TYP
    ''' is 'POI' for a point, 'POLYGON' for a polygon or multipolygon, and NULL for any other shape.
    ''' The type is read from MakeValid() of the geometry, and an object without a GEO_POSITION row
    ''' still returns a row, with NULL geometry columns.
    ''' </summary>
    Public Shared Function getMapDatasource(pIDsProducent As String) As DataTable
        Dim strSQL As String = String.Format("SELECT PPG.ID , PPG.ID ID_TABLE_GEO , PPG.ID_EUDR_PRODUZENT ,PPG.ID_EUDR_PRODUZENT ID_TABLE
                              ,PPG.NAME INFO
                              ,PPG.BESCHREIBUNG
                              ,PPG.ID_GEO_POSITION,GP.GEO.STSrid  AS SRID, GP.GEO.STAsBinary() GEO_BINARY
	                          ,TYP=CASE WHEN  UPPER(GP.GEO.MakeValid().STGeometryType()) = upper('Point') then 'POI'
			                           WHEN UPPER(GP.GEO.MakeValid().STGeometryType()) =upper('Polygon') then 'POLYGON'
			                           WHEN UPPER(GP.GEO.MakeValid().STGeometryType()) =upper('MultiPolygon') then 'POLYGON'
			                          ELSE null end
                              FROM EUDR_PRODUKT_PRODUZENT_GEOOBJEKT PPG
                              LEFT JOIN GEO_POSITION GP ON GP.ID = PPG.ID_GEO_POSITION 
                              WHERE PPG.ID_EUDR_PRODUZENT in (0{0})", SafeIdList(pIDsProducent))
        ' The list is written after a 0, so "12,7" becomes "in (012,7)" and matches 12 and 7,
        ' while an empty list becomes "in (0)".
        Return C_Data.Table(strSQL)
    End Function

    ''' <summary>
    ''' Opens the point editor on a cloned copy of the map settings, so the shown map is not changed
    ''' by the editor. Every point picked is stored as its own geo object, and the result is True
    ''' only when something was saved.
    ''' </summary>
    Public Shared Function geoAddPoint(pIDProducent As Integer, ucMap As ucGMap) As Boolean
        Dim frmGeo As New F_GMapEditGeo("POINT")
        Dim clMap As C_Map.MapSettings = C_Map.CloneMap(ucMap)
        Dim lst As List(Of C_GmapPoint) = frmGeo.Run(clMap)
        frmGeo.Dispose()
        Dim ret As Boolean = False
        If lst.Count > 0 Then
            ret = geoSaveData(pIDProducent, "POINT", lst)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Works like geoAddPoint, but the picked points form one polygon. The producer ID is taken as
    ''' text here and placed into the insert statement as given.
    ''' </summary>
    Public Shared Function geoAddPolygon(pIDProducent As String, ucMap As ucGMap) As Boolean
        Dim frmGeo As New F_GMapEditGeo("POLYGON")
        Dim clMap As C_Map.MapSettings = C_Map.CloneMap(ucMap)
        Dim lst As List(Of C_GmapPoint) = frmGeo.Run(clMap)
        frmGeo.Dispose()
        Dim ret As Boolean = False
        If lst.Count > 0 Then
            ret = geoSaveData(pIDProducent, "POLYGON", lst)
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Copies every geometry of one source item onto the producer. Each source GEO is duplicated
    ''' into a new GEO_POSITION row, so the producer gets its own copy and does not share the source
    ''' row. Five source columns are handled. Any other pColNameRef copies nothing, and True is
    ''' returned in every case.
    ''' </summary>
    Public Shared Function geoCopyFromReferenceId(pIDProducent As Integer, pIdItem As Integer, pColNameRef As String) As Boolean

        Select Case pColNameRef
            Case "ID_OBRINO_KOPF"
                ' Only rows typed POLYGON, MULTIPOLYGON or POINT are copied, and the inner join
                ' skips rows that have no GEO_POSITION.
                Dim tblGeoPos As DataTable = C_Data.Table($" SELECT OBRINO_EINSATZFLAECHE.ID_GEO_POSITION, OBRINO_EINSATZFLAECHE.BESCHREIBUNG NAME 
 FROM OBRINO_EINSATZFLAECHE 
 INNER JOIN GEO_POSITION on GEO_POSITION.ID = OBRINO_EINSATZFLAECHE.ID_GEO_POSITION 
 WHERE OBRINO_EINSATZFLAECHE.TYP IN ('POLYGON','MULTIPOLYGON','POINT' ) AND OBRINO_EINSATZFLAECHE.ID_OBRINO_KOPF = 0{pIdItem}")
                Dim ID_GEO_POSITION As Integer = 0
                Dim name As String = ""
                For i As Integer = 0 To tblGeoPos.Rows.Count - 1
                    ' INSERT … SELECT copies the GEO value inside the database, and OUTPUT
                    ' INSERTED.ID returns the ID of the new row, which the following insert links
                    ' to the producer.
                    ID_GEO_POSITION = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO) " &
 " OUTPUT INSERTED.ID " &
 " SELECT " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE(),GETDATE(), GEO" &
 " FROM GEO_POSITION" &
 " WHERE ID = 0" & tblGeoPos.Rows(i)("ID_GEO_POSITION").ToString).Rows(0).Item(0)
                    ' An empty source name is replaced by "Geo Nr" plus the new geo ID. For
                    ' example, ID 881 gives "Geo Nr881". The name passes through ToSQL before it
                    ' goes into the VALUES list.
                    name = tblGeoPos.Rows(i)("NAME").ToString
                    'Insert into Geoobjekt
                    C_Data.ExecuteSQL(" INSERT INTO EUDR_PRODUKT_PRODUZENT_GEOOBJEKT   (ID_EUDR_PRODUZENT , ID_GEO_POSITION , NAME ,BESCHREIBUNG) " & String.Format(" VALUES ( {0},{1},{2},null )", pIDProducent, ID_GEO_POSITION, If(name = "", $"Geo Nr{ID_GEO_POSITION}", name).ToSQL))
                Next
                tblGeoPos = Nothing
            Case "ID_AUFTRAG_KOPF"
                Dim tblGeoPos As DataTable = C_Data.Table($" SELECT AUFTRAG_GEO.ID_GEO_POSITION, AUFTRAG_GEO.BESCHREIBUNG NAME 
 FROM AUFTRAG_GEO 
 INNER JOIN GEO_POSITION on GEO_POSITION.ID = AUFTRAG_GEO.ID_GEO_POSITION 
 WHERE AUFTRAG_GEO.TYP IN ('POLYGON','MULTIPOLYGON','POINT' ) AND AUFTRAG_GEO.ID_AUFTRAG_KOPF = 0{pIdItem}")
                Dim ID_GEO_POSITION As Integer = 0
                Dim name As String = ""
                For i As Integer = 0 To tblGeoPos.Rows.Count - 1
                    ID_GEO_POSITION = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO) " &
 " OUTPUT INSERTED.ID " &
 " SELECT " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE(),GETDATE(), GEO" &
 " FROM GEO_POSITION" &
 " WHERE ID = 0" & tblGeoPos.Rows(i)("ID_GEO_POSITION").ToString).Rows(0).Item(0)
                    name = tblGeoPos.Rows(i)("NAME").ToString
                    'Insert into Geoobjekt
                    C_Data.ExecuteSQL(" INSERT INTO EUDR_PRODUKT_PRODUZENT_GEOOBJEKT   (ID_EUDR_PRODUZENT , ID_GEO_POSITION , NAME ,BESCHREIBUNG) " & String.Format(" VALUES ( {0},{1},{2},null )", pIDProducent, ID_GEO_POSITION, If(name = "", $"Geo Nr{ID_GEO_POSITION}", name).ToSQL))
                Next
                tblGeoPos = Nothing
            Case "ID_ADR_LAGERPLATZ"
                ' A storage place is matched by its own ID and has no type filter, so it yields at
                ' most one geometry per matching row.
                Dim tblGeoPos As DataTable = C_Data.Table($" SELECT ADR_LAGERPLATZ.ID_GEO_POSITION, ADR_LAGERPLATZ.LAGERNAME NAME 
 FROM ADR_LAGERPLATZ 
 INNER JOIN GEO_POSITION on GEO_POSITION.ID = ADR_LAGERPLATZ.ID_GEO_POSITION 
 WHERE ADR_LAGERPLATZ.ID = 0{pIdItem}")
                Dim ID_GEO_POSITION As Integer = 0
                Dim name As String = ""
                For i As Integer = 0 To tblGeoPos.Rows.Count - 1
                    ID_GEO_POSITION = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO) " &
 " OUTPUT INSERTED.ID " &
 " SELECT " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE(),GETDATE(), GEO" &
 " FROM GEO_POSITION" &
 " WHERE ID = 0" & tblGeoPos.Rows(i)("ID_GEO_POSITION").ToString).Rows(0).Item(0)
                    name = tblGeoPos.Rows(i)("NAME").ToString
                    'Insert into Geoobjekt
                    C_Data.ExecuteSQL(" INSERT INTO EUDR_PRODUKT_PRODUZENT_GEOOBJEKT   (ID_EUDR_PRODUZENT , ID_GEO_POSITION , NAME ,BESCHREIBUNG) " & String.Format(" VALUES ( {0},{1},{2},null )", pIDProducent, ID_GEO_POSITION, If(name = "", $"Geo Nr{ID_GEO_POSITION}", name).ToSQL))
                Next
                tblGeoPos = Nothing
            Case "ID_T_QUASATOR"
                Dim tblGeoPos As DataTable = C_Data.Table($" SELECT T_QUASATOR_GEO.ID_GEO_POSITION, T_QUASATOR_GEO.INFO NAME 
 FROM T_QUASATOR_GEO 
 INNER JOIN GEO_POSITION on GEO_POSITION.ID = T_QUASATOR_GEO.ID_GEO_POSITION 
 WHERE T_QUASATOR_GEO.TYP IN ('POLYGON','MULTIPOLYGON','POINT' ) AND T_QUASATOR_GEO.ID_T_QUASATOR = 0{pIdItem}")
                Dim ID_GEO_POSITION As Integer = 0
                Dim name As String = ""
                For i As Integer = 0 To tblGeoPos.Rows.Count - 1
                    ID_GEO_POSITION = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO) " &
 " OUTPUT INSERTED.ID " &
 " SELECT " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE(),GETDATE(), GEO" &
 " FROM GEO_POSITION" &
 " WHERE ID = 0" & tblGeoPos.Rows(i)("ID_GEO_POSITION").ToString).Rows(0).Item(0)
                    name = tblGeoPos.Rows(i)("NAME").ToString
                    'Insert into Geoobjekt
                    C_Data.ExecuteSQL(" INSERT INTO EUDR_PRODUKT_PRODUZENT_GEOOBJEKT   (ID_EUDR_PRODUZENT , ID_GEO_POSITION , NAME ,BESCHREIBUNG) " & String.Format(" VALUES ( {0},{1},{2},null )", pIDProducent, ID_GEO_POSITION, If(name = "", $"Geo Nr{ID_GEO_POSITION}", name).ToSQL))
                Next
                tblGeoPos = Nothing
            Case "ID_T_GEMARKUNG"
                Dim tblGeoPos As DataTable = C_Data.Table($" SELECT T_GEMARKUNG_GEO.ID_GEO_POSITION, T_GEMARKUNG_GEO.INFO NAME 
 FROM T_GEMARKUNG_GEO 
 INNER JOIN GEO_POSITION on GEO_POSITION.ID = T_GEMARKUNG_GEO.ID_GEO_POSITION 
 WHERE T_GEMARKUNG_GEO.TYP IN ('POLYGON','MULTIPOLYGON','POINT' ) AND T_GEMARKUNG_GEO.ID_T_GEMARKUNG = 0{pIdItem}")
                Dim ID_GEO_POSITION As Integer = 0
                Dim name As String = ""
                For i As Integer = 0 To tblGeoPos.Rows.Count - 1
                    ID_GEO_POSITION = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO) " &
 " OUTPUT INSERTED.ID " &
 " SELECT " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE(),GETDATE(), GEO" &
 " FROM GEO_POSITION" &
 " WHERE ID = 0" & tblGeoPos.Rows(i)("ID_GEO_POSITION").ToString).Rows(0).Item(0)
                    name = tblGeoPos.Rows(i)("NAME").ToString
                    'Insert into Geoobjekt
                    C_Data.ExecuteSQL(" INSERT INTO EUDR_PRODUKT_PRODUZENT_GEOOBJEKT   (ID_EUDR_PRODUZENT , ID_GEO_POSITION , NAME ,BESCHREIBUNG) " & String.Format(" VALUES ( {0},{1},{2},null )", pIDProducent, ID_GEO_POSITION, If(name = "", $"Geo Nr{ID_GEO_POSITION}", name).ToSQL))
                Next
                tblGeoPos = Nothing
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Turns picked map points into SQL geometry expressions and stores each one as a GEO_POSITION
    ''' row plus a producer geo object. An empty list returns False. The SRID comes from the option
    ''' STANDART_SRID.
    ''' </summary>
    Private Shared Function geoSaveData(pIDProducent As String, geoTyp As String, lPoints As List(Of C_GmapPoint)) As Boolean
        If lPoints.Count = 0 Then
            Return False
        End If

        ' The GeoPoint list is built in the same order as lPoints, and the POINT branch relies on
        ' index i matching in both lists.
        Dim geo As New List(Of GeoPoint)
        For i As Integer = 0 To lPoints.Count - 1
            geo.Add(New GeoPoint(lPoints(i).Latitude, lPoints(i).Longtitude))
        Next

        Dim lType As New ArrayList
        Select Case geoTyp
            Case "POLYGON"
                ' Closes the ring by repeating the first point when the first and last points
                ' differ. For example, points A,B,C become A,B,C,A.
                If lPoints(0).Latitude <> lPoints(lPoints.Count - 1).Latitude OrElse lPoints(0).Longtitude <> lPoints(lPoints.Count - 1).Longtitude Then
                    geo.Add(New GeoPoint(lPoints(0).Latitude, lPoints(0).Longtitude))
                End If
                ' The whole ring, including the closing point, becomes one polygon named after the
                ' InfoPoi of the first picked point.
                Dim geoWfp As New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
                lType.Add({lPoints(0).InfoPoi, geoWfp.GetSQL_Geometry_Polygon(geo)})
            ' A line is stored as one geometry, and its name is the literal type text "LINE".
            Case "LINE"
                Dim geoWfp As New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
                lType.Add({geoTyp, geoWfp.GetSQL_Geometry_Line(geo)})
            ' Any other type, such as POINT, stores one geometry per point. Three picked points
            ' therefore give three GEO_POSITION rows and three geo objects.
            Case Else
                Dim geoWfp As New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
                For i As Integer = 0 To geo.Count - 1
                    lType.Add({lPoints(i).InfoPoi, geoWfp.GetSQL_Geometry_Point(geo(i))})
                Next
        End Select
        ' Each lType entry is a two-element array: the name first, then the geometry SQL text.
        For i As Integer = 0 To lType.Count - 1
            ' Names are cut to 150 characters before they are stored.
            Dim strText As String = Left(lType(i)(0).ToString, 150)
            Dim ditSQL As String = lType(i)(1)

            '--------------------- Geo position 
            Dim ID_GEO_POSITION As Integer
            ' The geometry expression is built into the statement text itself. SELECT
            ' SCOPE_IDENTITY() in the same batch returns the ID just generated, and that ID is
            ' read from the first cell.
            ID_GEO_POSITION = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                                                " VALUES( " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & ditSQL & ") SELECT SCOPE_IDENTITY() ").Rows(0).Item(0)

            'Insert into Geoobjekt
            C_Data.ExecuteSQL(" INSERT INTO EUDR_PRODUKT_PRODUZENT_GEOOBJEKT   (ID_EUDR_PRODUZENT , ID_GEO_POSITION , NAME) " & " VALUES ( " & pIDProducent & "," & ID_GEO_POSITION & ",'" & strText.Replace("'", "''") & "')")

        Next
        Return True
    End Function
    ''' <summary>
    ''' Each entry holds three parts: the module type, the link table joining that module to
    ''' EUDR_KOPF, and the link table's column for the module item. There are eleven entries, and
    ''' the list is built anew on every call.
    ''' </summary>
    Private Shared Function getEUDR_TABLES() As ArrayList
        Dim lTable As New ArrayList
        lTable.Add({"VERTRAG", "VERTRAG_EUDR_KOPF", "ID_VERTRAG_KOPF"})
        lTable.Add({"BM", "BM_EUDR_KOPF", "ID_BM_KOPF"})
        lTable.Add({"ADR", "ADR_EUDR_KOPF", "ID_ADR"})
        lTable.Add({"HAB", "HAB_EUDR_KOPF", "ID_HAB"})
        lTable.Add({"ANLIEFERBESTAETIGUNG", "ANLIEFERBESTAETIGUNG_EUDR_KOPF", "ID_ANLIEFERBESTAETIGUNG"})
        lTable.Add({"ANNAHMESCHEIN", "ANNAHMESCHEIN_EUDR_KOPF", "ID_ANNAHMESCHEIN"})
        lTable.Add({"BEREITSMELDUNG", "BEREITSMELDUNG_EUDR_KOPF", "ID_BEREITSMELDUNG"})
        lTable.Add({"TRANSPORTAUFTRAG", "TRANSPORTAUFTRAG_EUDR_KOPF", "ID_TRANSPORTAUFTRAG"})
        lTable.Add({"LIEFERSCHEIN", "LIEFERSCHEIN_EUDR_KOPF", "ID_LIEFERSCHEIN"})
        lTable.Add({"AUFTRAG", "AUFTRAG_EUDR_KOPF", "ID_AUFTRAG_KOPF"})
        lTable.Add({"CIM", "CIM_KOPF_EUDR_KOPF", "ID_CIM_KOPF"})

        Return lTable
    End Function
    ''' <summary>
    ''' Finds the link table by an exact match of the module type. An unknown type shows an info box
    ''' and returns "". Because RelationEUDR_Set and RelationEUDR_Del call this and
    ''' getEUDR_TABLES_Field before checking, an unknown type shows two boxes.
    ''' </summary>
    Private Shared Function getEUDR_TABLES_Name(pTyp As String) As String
        Dim aList = getEUDR_TABLES()

        For i As Integer = 0 To aList.Count - 1
            If aList(i)(0) = pTyp Then
                Return aList(i)(1)
            End If
        Next

        LanviVo.C_MssgBox.ucMssgBox("getEUDR_TABLES_Name: Invalid typ [" & pTyp & "]", ucMssgBoxTyp.Info)
        Return ""
    End Function
    ''' <summary>
    ''' Same lookup as getEUDR_TABLES_Name, but it returns the item column of the link table; an
    ''' unknown type again shows an info box and returns "".
    ''' </summary>
    Private Shared Function getEUDR_TABLES_Field(pTyp As String) As String
        Dim aList = getEUDR_TABLES()

        For i As Integer = 0 To aList.Count - 1
            If aList(i)(0) = pTyp Then
                Return aList(i)(2)
            End If
        Next

        LanviVo.C_MssgBox.ucMssgBox("getEUDR_TABLES_Field: Invalid typ [" & pTyp & "]", ucMssgBoxTyp.Info)
        Return ""
    End Function
    ''' <summary>
    ''' Overload for callers that do not need the ID of the new link row.
    ''' </summary>
    Public Shared Function RelationEUDR_Add(pIdModul As Integer, pTyp As String) As Integer
        Dim idNewRef As Integer = 0
        Return RelationEUDR_Add(pIdModul, pTyp, idNewRef)
    End Function
    ''' <summary>
    ''' Lets the user pick an existing header from the "HELP" list for the module item and links it.
    ''' It returns the chosen header ID, or 0 when nothing was picked, and writes the new link row
    ''' ID to pIdNewRef. That ID stays 0 when the link already existed.
    ''' </summary>
    Public Shared Function RelationEUDR_Add(pIdModul As Integer, pTyp As String, ByRef pIdNewRef As Integer) As Integer
        Dim IdNew As Integer = 0

        'Auftagsnummer /Bezeichnung
        Dim dtAuf = C_Data.Table("wfp_EUDR_KOPF_SEL", C_Data.ParBindInt32("pID_ITEM", pIdModul), C_Data.ParBindNVarCh("pTYP", 50, "HELP"))
        For i = 0 To dtAuf.Columns.Count - 1
            dtAuf.Columns(i).Caption = GetColumnCaption(dtAuf.Columns(i).ColumnName)
            ' A caption equal to the column name means GetColumnCaption had no entry for it. Such
            ' columns are marked Hidden, except UUID, which stays visible even without a caption.
            If dtAuf.Columns(i).Caption = dtAuf.Columns(i).ColumnName Then
                Select Case dtAuf.Columns(i).ColumnName
                    Case "UUID"
                    Case Else
                        dtAuf.Columns(i).ColumnMapping = System.Data.MappingType.Hidden
                End Select
            End If
        Next
        Dim frm = New F_GridHelp
        If frm.Run(dtAuf, "EUDR_" & pTyp) Then
            ' The "0" prefix turns an empty selection into 0, and "57" becomes "057", which is 57.
            IdNew = "0" & frm.SelectedIds
        End If
        If IdNew > 0 Then
            pIdNewRef = RelationEUDR_Set(pIdModul, pTyp, IdNew)
        End If
        Return IdNew
    End Function
    ''' <summary>
    ''' Writes one link row between a module item and a header and returns its ID. The LEFT JOIN
    ''' with WHERE T.ID IS NULL inserts only when that pair is not yet linked. For example, Set(42,
    ''' "ADR", 7) returns a new ID the first time and 0 on a repeat call. An unknown type also
    ''' returns 0.
    ''' </summary>
    Public Shared Function RelationEUDR_Set(pIdModul As Integer, pTyp As String, pIDEudrKopf As Integer) As Integer
        Dim tblName = getEUDR_TABLES_Name(pTyp)
        Dim field = getEUDR_TABLES_Field(pTyp)
        If tblName = "" Then
            Return 0
        End If
        ' OUTPUT INSERTED.ID yields a row only when the insert actually happened, so an existing
        ' link leaves the table empty and ID stays 0.
        Dim tblRead = C_Data.Table($"
                INSERT INTO {tblName} (ID_EUDR_KOPF,{field})
                OUTPUT INSERTED.ID
                SELECT  M.ID_EUDR,M.ID_ITEM
                FROM ( SELECT  {pIDEudrKopf} ID_EUDR , {pIdModul} ID_ITEM ) M
                LEFT JOIN  {tblName} T on T.ID_EUDR_KOPF  = M.ID_EUDR and T.{field} = m.ID_ITEM
                WHERE T.ID IS NULL")


        Dim ID As Integer
        If tblRead.Rows.Count > 0 Then
            ID = tblRead.Rows(0).Item(0)
        End If

        tblRead = Nothing

        Return ID
    End Function
    ''' <summary>
    ''' Removes every link row for this item and header after the user confirms. Declining returns
    ''' 0, which becomes False because the function returns Boolean. An unknown type returns False.
    ''' </summary>
    Public Shared Function RelationEUDR_Del(pIdModul As Integer, pIdEUDR As Integer, pTyp As String) As Boolean
        If LanviVo.C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein) <> MsgBoxResult.Yes Then
            Return 0
        End If

        Dim tblName = getEUDR_TABLES_Name(pTyp)
        Dim field = getEUDR_TABLES_Field(pTyp)
        If tblName = "" Then
            Return False
        End If

        C_Data.ExecuteSQL($"DELETE FROM {tblName} WHERE {field} = {pIdModul} AND ID_EUDR_KOPF = {pIdEUDR}")

        Return True

    End Function

    ''' <summary>
    ''' pValue True stamps the current user and GETDATE() into the release columns, and False sets
    ''' both to NULL. The change user and date are updated either way. For example, SetFreigabe(10,
    ''' False) writes "ID_USERS_FREIGABE = NULL, DATUM_FREIGABE = NULL" for ID 10.
    ''' </summary>
    Public Shared Function SetFreigabe(pIdEUDR As Integer, pValue As Boolean) As Boolean
        C_Data.ExecuteSQL("UPDATE EUDR_KOPF SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ", DATUM_ANDERUNG = GETDATE() , ID_USERS_FREIGABE = " & If(pValue, C_SharedData.ID_User, " NULL") & ", DATUM_FREIGABE = " & If(pValue, " GETDATE() ", " NULL") & " WHERE ID = " & pIdEUDR)
        Return True

    End Function
    ''' <summary>
    ''' Same pattern as SetFreigabe, applied to the locked user and date columns.
    ''' </summary>
    Public Shared Function SetGessperrt(pIdEUDR As Integer, pValue As Boolean) As Boolean
        C_Data.ExecuteSQL("UPDATE EUDR_KOPF SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ", DATUM_ANDERUNG = GETDATE() , ID_USERS_GESPERRT = " & If(pValue, C_SharedData.ID_User, " NULL") & ", DATUM_GESPERRT = " & If(pValue, " GETDATE() ", " NULL") & " WHERE ID = " & pIdEUDR)
        Return True

    End Function
    ''' <summary>
    ''' Same pattern as SetFreigabe, applied to the closed user and date columns.
    ''' </summary>
    Public Shared Function SetAbgeschlossen(pIdEUDR As Integer, pValue As Boolean) As Boolean
        C_Data.ExecuteSQL("UPDATE EUDR_KOPF SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ", DATUM_ANDERUNG = GETDATE() , ID_USERS_ABGESCHLOSSEN = " & If(pValue, C_SharedData.ID_User, " NULL") & ", DATUM_ABGESCHLOSSEN = " & If(pValue, " GETDATE() ", " NULL") & " WHERE ID = " & pIdEUDR)
        Return True
    End Function
    ''' <summary>
    ''' Fetches the statement for each listed header through the web service and returns True if at
    ''' least one call reported a result above 0. The checks for all IDs run before the wait form
    ''' opens. During the calls, a missing configuration, an exception, or a 0 result for a single
    ''' ID closes the form and returns at once. At the end, an info box shows how many headers
    ''' succeeded.
    ''' </summary>
    Public Shared Function serviceEudr_ExecuteDDSGetStatement(pParentfrm As Form, pIdsKopf As String) As Boolean
        Dim serviceUrl As String = LanviVo.C_Optionen.GetText("OBNEZO_WEBAPI_URL")
        If serviceUrl = "" Then
            LanviVo.C_MssgBox.ucMssgBox("obnezo webapi ist nicht definiert, Optionen [OBNEZO_WEBAPI_URL]$", LanviVo.ucMssgBoxTyp.Fehler)
            Return False
        End If
        Dim bRet As Boolean = False
        ' The IDs come as comma-separated text. "12,,7" yields the entries "12", "" and "7", and
        ' prefixing "0" turns them into 12, 0 and 7.
        Dim lstIDS = Split(pIdsKopf, ",").ToList
        Dim cntGET As Integer = 0
        ' With more than one ID, a 0 result from the service neither stops the batch nor shows the
        ' no-data box; the loop simply moves on.
        Dim appendInfo As Boolean = lstIDS.Count > 1
        'check
        For i = 0 To lstIDS.Count - 1
            If CustPrufungOnService(Trim("0" & lstIDS(i)), "EUDR_GET") < 0 Then Return False
        Next
        ' The wait form opens only after every check has passed, and each return after this point
        ' closes it first.
        SplashScreenManager.ShowForm(pParentfrm, GetType(WaitForm), True, True, False)
        SplashScreenManager.Default.SetWaitFormCaption(colString("311"))
        For i = 0 To lstIDS.Count - 1
            Dim id As Integer = Trim("0" & lstIDS(i))
            If id = 0 Then
                Continue For
            End If
            SplashScreenManager.Default.SetWaitFormDescription("EUDR Schnittstelle   ... " & i + 1 & "/" & lstIDS.Count)
            ' The configuration is built per header because the credentials depend on the
            ' addresses linked to it. A missing setting ends the batch with the result gathered so
            ' far.
            Dim logeSrvConfig = service_getConfiguration(id)
            If logeSrvConfig Is Nothing Then
                SplashScreenManager.CloseForm(False)
                Return bRet
            End If
            Try
                Dim wfpEudrService As New C_EudrService(logeSrvConfig, serviceUrl)
                wfpEudrService.SetTempPath = C_SharedData.WindowsTempPath
                ' The callback forwards progress messages from the service to the wait form's
                ' description line.
                Dim returnValue = wfpEudrService.RunGetStatement(id, Sub(msg) SplashScreenManager.Default.SetWaitFormDescription(msg))
                ' Only a positive result counts toward the total shown in the final info box.
                If returnValue > 0 Then
                    bRet = True
                    cntGET += 1
                ElseIf returnValue = 0 AndAlso Not appendInfo Then 'error msg is already shown inside class
                    SplashScreenManager.CloseForm(False)
                    C_MssgBox.ucMssgBox("EUDR Schnittstelle - Der Dienst hat keine Daten zurückgegeben", ucMssgBoxTyp.Info)
                    Return bRet
                End If
            Catch ex As Exception
                SplashScreenManager.CloseForm(False)
                C_MssgBox.ucMssgBox("EUDR Schnittstelle" & vbCrLf & ex.Message, ucMssgBoxTyp.Fehler)
                Return bRet
            End Try
        Next
        SplashScreenManager.CloseForm(False)
        C_MssgBox.Meldung("IN-G1-20{" & cntGET & "}", ucMssgBoxTyp.Info)
        Return bRet
    End Function
    ''' <summary>
    ''' Uploads the listed headers through the web service. It refuses when any of them already has
    ''' a UUID. Before any call, each header must pass the data rules and the custom check
    ''' "EUDR_SUBMIT". The call loop, its counting and its early returns work as in
    ''' serviceEudr_ExecuteDDSGetStatement.
    ''' </summary>
    Public Shared Function serviceEudr_ExecuteDDSSubmit(pParentfrm As Form, pIdsKopf As String) As Boolean
        Dim serviceUrl As String = LanviVo.C_Optionen.GetText("OBNEZO_WEBAPI_URL")
        If serviceUrl = "" Then
            LanviVo.C_MssgBox.ucMssgBox("obnezo webapi ist nicht definiert, Optionen [OBNEZO_WEBAPI_URL]$", LanviVo.ucMssgBoxTyp.Fehler)
            Return False
        End If
        ' A header that already has a UUID is taken as uploaded, so the whole batch is refused
        ' when any listed header has one.
        If C_Data.Table($"SELECT ID, UUID FROM EUDR_KOPF WHERE UUID IS NOT NULL AND ID in ({SafeIdList(pIdsKopf)})").Rows.Count > 0 Then
            LanviVo.C_MssgBox.ucMssgBox("UUID ist ausgefüllt, Daten können nicht hochgeladen werden$", LanviVo.ucMssgBoxTyp.Fehler)
            Return False
        End If
        Dim bRet As Boolean = False
        Dim lstIDS = Split(pIdsKopf, ",").ToList
        Dim appendInfo As Boolean = lstIDS.Count > 1
        'check
        Dim tblEudr = C_Data.Table($"SELECT K.ID
                , CAST(CASE WHEN ISNULL(T_OPERATOR_TYPE.WERT, 'OPERATOR') IN ('MICRO_OPERATOR','REPRESENTATIVE_MSPO') THEN 0 ELSE 1 END AS bit) AS IS_DDS
                -- žiadny produkt
                , CAST(CASE WHEN NOT EXISTS (SELECT 1 FROM EUDR_PRODUKT P
                                             WHERE P.ID_EUDR_KOPF = K.ID) THEN 1 ELSE 0 END AS bit) AS ERR_PRODUKT
                -- produkt bez producenta
                , CAST(CASE WHEN EXISTS (SELECT 1 FROM EUDR_PRODUKT P
                                         WHERE P.ID_EUDR_KOPF = K.ID
                                           AND NOT EXISTS (SELECT 1 FROM EUDR_PRODUKT_PRODUZENT PP
                                                           WHERE PP.ID_EUDR_PRODUKT = P.ID)) THEN 1 ELSE 0 END AS bit) AS ERR_PRODUKT_PRODUZENT
                -- produkt bez druhu dreva (len DDS)
                , CAST(CASE WHEN EXISTS (SELECT 1 FROM EUDR_PRODUKT P
                                         WHERE P.ID_EUDR_KOPF = K.ID
                                           AND NOT EXISTS (SELECT 1 FROM EUDR_PRODUKT_DETAIL D
                                                           WHERE D.ID_EUDR_PRODUKT = P.ID)) THEN 1 ELSE 0 END AS bit) AS ERR_PRODUKT_DETAIL
                -- producent bez geoobjektu (len DDS)
                , CAST(CASE WHEN EXISTS (SELECT 1 FROM EUDR_PRODUKT P
                                         JOIN EUDR_PRODUKT_PRODUZENT PP ON PP.ID_EUDR_PRODUKT = P.ID
                                         WHERE P.ID_EUDR_KOPF = K.ID
                                           AND NOT EXISTS (SELECT 1 FROM EUDR_PRODUKT_PRODUZENT_GEOOBJEKT G
                                                           WHERE G.ID_EUDR_PRODUZENT = PP.ID)) THEN 1 ELSE 0 END AS bit) AS ERR_PRODUZENT_GEO
            FROM EUDR_KOPF K
            LEFT JOIN T_OPERATOR_TYPE ON T_OPERATOR_TYPE.ID = K.ID_T_OPERATOR_TYPE
            WHERE K.ID IN ({SafeIdList(pIdsKopf)})")
        ' These checks run over the rows the query returned, so an ID that has no EUDR_KOPF row is
        ' not checked here. The first failing header stops everything. IS_DDS is 0 only for
        ' MICRO_OPERATOR and REPRESENTATIVE_MSPO, and a header with no operator type counts as
        ' OPERATOR.
        For i = 0 To tblEudr.Rows.Count - 1
            Dim r = tblEudr.Rows(i)
            ' A header must have at least one product, and every product must have a producer,
            ' whatever its operator type.
            Dim bIsDDS = CBool(r("IS_DDS"))
            If CBool(r("ERR_PRODUKT")) Then
                C_MssgBox.Meldung("FE-SE-01", ucMssgBoxTyp.Fehler)
                Return False
            End If
            If CBool(r("ERR_PRODUKT_PRODUZENT")) Then
                C_MssgBox.Meldung("FE-SE-02", ucMssgBoxTyp.Fehler)
                Return False
            End If
            ' Product details and producer geo objects are required only when IS_DDS is set. For
            ' example, a MICRO_OPERATOR header whose producer has no geo object still passes these
            ' checks.
            If bIsDDS AndAlso CBool(r("ERR_PRODUKT_DETAIL")) Then
                C_MssgBox.Meldung("FE-SE-03", ucMssgBoxTyp.Fehler)
                Return False
            End If
            If bIsDDS AndAlso CBool(r("ERR_PRODUZENT_GEO")) Then
                C_MssgBox.Meldung("FE-SE-04", ucMssgBoxTyp.Fehler)
                Return False
            End If
            ' The custom check runs last, once the header has passed the built-in rules.
            If CustPrufungOnService(CInt(r("ID")), "EUDR_SUBMIT") < 0 Then Return False
        Next
        ' From here on, the loop runs as in serviceEudr_ExecuteDDSGetStatement, but it calls
        ' RunSubmit.
        tblEudr = Nothing
        Dim cntSubmit As Integer = 0
        SplashScreenManager.ShowForm(pParentfrm, GetType(WaitForm), True, True, False)
        SplashScreenManager.Default.SetWaitFormCaption(colString("311"))
        For i = 0 To lstIDS.Count - 1
            Dim id As Integer = Trim("0" & lstIDS(i))
            If id = 0 Then
                Continue For
            End If
            SplashScreenManager.Default.SetWaitFormDescription("EUDR Schnittstelle   ... " & i + 1 & "/" & lstIDS.Count)
            Dim logeSrvConfig = service_getConfiguration(id)
            If logeSrvConfig Is Nothing Then
                SplashScreenManager.CloseForm(False)
                Return bRet
            End If
            Try
                Dim wfpEudrService As New C_EudrService(logeSrvConfig, serviceUrl)
                wfpEudrService.SetTempPath = C_SharedData.WindowsTempPath
                Dim returnValue = wfpEudrService.RunSubmit(id, Sub(msg) SplashScreenManager.Default.SetWaitFormDescription(msg))
                If returnValue > 0 Then
                    cntSubmit += 1
                    bRet = True
                ElseIf returnValue = 0 AndAlso Not appendInfo Then 'error msg is already shown inside class
                    SplashScreenManager.CloseForm(False)
                    C_MssgBox.ucMssgBox("EUDR Schnittstelle - Der Dienst hat keine Daten zurückgegeben", ucMssgBoxTyp.Info)
                    Return bRet
                End If
            Catch ex As Exception
                SplashScreenManager.CloseForm(False)
                C_MssgBox.ucMssgBox("EUDR Schnittstelle" & vbCrLf & ex.Message, ucMssgBoxTyp.Fehler)
                Return bRet
            End Try
        Next
        SplashScreenManager.CloseForm(False)
        C_MssgBox.Meldung("IN-G1-20{" & cntSubmit & "}", ucMssgBoxTyp.Info)
        Return bRet
    End Function
    ''' <summary>
    ''' Retrieves information for headers that were already uploaded. It refuses when any listed
    ''' header still has no UUID, then runs the custom check "EUDR_RETRIEVE" for each ID and calls
    ''' RunGetInfo per header, with the same counting and early returns as the other two service
    ''' actions.
    ''' </summary>
    Public Shared Function serviceEudr_ExecuteDDSGetInfo(pParentfrm As Form, pIdsKopf As String) As Boolean
        Dim serviceUrl As String = LanviVo.C_Optionen.GetText("OBNEZO_WEBAPI_URL")
        If serviceUrl = "" Then
            LanviVo.C_MssgBox.ucMssgBox("obnezo webapi ist nicht definiert, Optionen [OBNEZO_WEBAPI_URL]$", LanviVo.ucMssgBoxTyp.Fehler)
            Return False
        End If
        ' The count of listed headers without a UUID must be 0. An ID that has no header row does
        ' not add to this count.
        Dim cntRet As Integer = C_Data.Table("SELECT ID FROM EUDR_KOPF WHERE UUID IS NULL AND ID in (" & SafeIdList(pIdsKopf) & ")").Rows.Count
        If cntRet > 0 Then
            LanviVo.C_MssgBox.ucMssgBox("UUID ist nicht ausgefüllt, Daten können nicht abgerufen werden$", LanviVo.ucMssgBoxTyp.Fehler)
            Return False
        End If
        Dim bRet As Boolean = False
        Dim lstIDS = Split(pIdsKopf, ",").ToList
        Dim appendInfo As Boolean = lstIDS.Count > 1
        'check
        Dim cntGETInfo As Integer = 0
        For i = 0 To lstIDS.Count - 1
            If CustPrufungOnService(Trim("0" & lstIDS(i)), "EUDR_RETRIEVE") < 0 Then Return False
        Next
        SplashScreenManager.ShowForm(pParentfrm, GetType(WaitForm), True, True, False)
        SplashScreenManager.Default.SetWaitFormCaption(colString("311"))
        For i = 0 To lstIDS.Count - 1
            Dim id As Integer = Trim("0" & lstIDS(i))
            If id = 0 Then
                Continue For
            End If
            SplashScreenManager.Default.SetWaitFormDescription("EUDR Schnittstelle   ... " & i + 1 & "/" & lstIDS.Count)
            Dim logeSrvConfig = service_getConfiguration(id)
            If logeSrvConfig Is Nothing Then
                SplashScreenManager.CloseForm(False)
                Return bRet
            End If
            Try
                Dim wfpEudrService As New C_EudrService(logeSrvConfig, serviceUrl)
                wfpEudrService.SetTempPath = C_SharedData.WindowsTempPath
                Dim returnValue = wfpEudrService.RunGetInfo(id, Sub(msg) SplashScreenManager.Default.SetWaitFormDescription(msg))
                If returnValue > 0 Then
                    cntGETInfo += 1
                    bRet = True
                ElseIf returnValue = 0 AndAlso Not appendInfo Then 'error msg is already shown inside class
                    SplashScreenManager.CloseForm(False)
                    C_MssgBox.ucMssgBox("EUDR Schnittstelle - Der Dienst hat keine Daten zurückgegeben", ucMssgBoxTyp.Info)
                    Return bRet
                End If
            Catch ex As Exception
                SplashScreenManager.CloseForm(False)
                C_MssgBox.ucMssgBox("EUDR Schnittstelle" & vbCrLf & ex.Message, ucMssgBoxTyp.Fehler)
                Return bRet
            End Try
        Next
        SplashScreenManager.CloseForm(False)
        C_MssgBox.Meldung("IN-G1-20{" & cntGETInfo & "}", ucMssgBoxTyp.Info)
        Return bRet
    End Function
    ''' <summary>
    ''' Returns Nothing after showing a box when any of the three options is empty, when no address
    ''' was found (ID 0), or when that address has no user name or password. The options are checked
    ''' before the addresses are read. The callers stop their batch on Nothing.
    ''' </summary>
    Private Shared Function service_getConfiguration(IdKopf As Integer) As SoltaRo.Models.EUDR.EudrServiceConfig
        ' EUDR_URL is the endpoint placed in the configuration. OBNEZO_WEBAPI_URL, checked by the
        ' callers, is passed separately to C_EudrService.
        Dim serviceUrl As String = LanviVo.C_Optionen.GetText("EUDR_URL")
        If serviceUrl = "" Then
            LanviVo.C_MssgBox.ucMssgBox("url is not defined", LanviVo.ucMssgBoxTyp.Fehler)
            Return Nothing
        End If
        Dim webServiceClientId As String = LanviVo.C_Optionen.GetText("EUDR_CLIENT_ID")
        If webServiceClientId = "" Then
            LanviVo.C_MssgBox.ucMssgBox("Client ID is not defined", LanviVo.ucMssgBoxTyp.Fehler)
            Return Nothing
        End If
        Dim serviceVersion As String = LanviVo.C_Optionen.GetText("EUDR_SERVICE_VERSION")
        If serviceVersion = "" Then
            LanviVo.C_MssgBox.ucMssgBox("Service Version is not defined", LanviVo.ucMssgBoxTyp.Fehler)
            Return Nothing
        End If

        ' The tuple holds the address ID, the user name and the decrypted password, in that order.
        Dim credentials = GetEudrAdrCredentials(IdKopf)
        If credentials.Item1 = 0 Then
            LanviVo.C_MssgBox.ucMssgBox("No adr is referenced to Eudr", LanviVo.ucMssgBoxTyp.Fehler)
            Return Nothing
        End If
        If credentials.Item2 = "" Then
            LanviVo.C_MssgBox.ucMssgBox("EUDR User  is not defined", LanviVo.ucMssgBoxTyp.Fehler)
            Return Nothing
        End If
        If credentials.Item3 = "" Then
            LanviVo.C_MssgBox.ucMssgBox("EUDR PSW  is not defined", LanviVo.ucMssgBoxTyp.Fehler)
            Return Nothing
        End If

        ' The decrypted password is handed over as AuthKey.
        Return New SoltaRo.Models.EUDR.EudrServiceConfig With {
            .AuthKey = credentials.Item3, .Username = credentials.Item2, .ServiceUrl = serviceUrl, .ServiceVersion = serviceVersion,
            .WebServiceClientId = webServiceClientId}
    End Function
    ''' <summary>
    ''' strTemplate is passed by reference: a path to a file that does not exist is cleared to "" in
    ''' the caller's variable as well, and the report is then built without a template.
    ''' </summary>
    Public Shared Function GenerateReport(pIdKopf As Integer, ByRef strTemplate As String) As XtraReport
        If strTemplate <> "" AndAlso IO.File.Exists(strTemplate) = False Then strTemplate = ""
        Return C_Reports.Get_R_EUDR(strTemplate, pIdKopf)
    End Function

    ''' <summary>
    ''' Exports the header report as a PDF into the Windows temp folder and returns the full file
    ''' path, or "" on any failure.
    ''' </summary>
    Public Shared Function DruckReport(ID_Kopf As Integer, strTemplate As String) As String
        Dim strFile As String = ""
        Dim strPath As String = C_SharedData.WindowsTempPath
        Dim fileName As String = ""
        ' An empty or missing temp folder stops the export before any file is touched.
        If strPath = "" Or IO.Directory.Exists(strPath) = False Then
            C_MssgBox.Meldung("FE-GL-47{" & strPath & "}", ucMssgBoxTyp.Fehler)
            Return ""
        End If
        ' The trailing backslash lets the folder and the file name be joined by plain
        ' concatenation.
        If Right(strPath, 1) <> "\" Then strPath = strPath & "\"
        ' The title is the header's NAME when it is not empty, and "EUDR" otherwise.
        Dim strSQLName As String = " SELECT NAME FROM EUDR_KOPF WHERE ID =0" & ID_Kopf
        Dim title As String = "EUDR"

        Dim tblNAME As DataTable = C_Data.Table(strSQLName)
        If tblNAME.Rows.Count > 0 Then
            If tblNAME.Rows(0)("NAME").ToString <> "" Then title = tblNAME.Rows(0)("NAME").ToString
        End If
        ' The name has the pattern title_yyyyMMdd_HHmmss.pdf, so two exports of the same header
        ' within one second get the same name.
        fileName = title & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".pdf"
        tblNAME = Nothing
        ' The name is passed through replaceIlegallCharFilename before it is joined to the folder
        ' path.
        fileName = c_format.replaceIlegallCharFilename(fileName)
        ' An older file with the same name is deleted first. If that delete fails, a message is
        ' shown and the method returns "".
        If IO.File.Exists(strPath & fileName) Then
            Try
                IO.File.Delete(strPath & fileName)
            Catch ex As Exception
                C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & strPath.ToString() & "\" & fileName.ToString() & vbCrLf & vbCrLf & ex.Message, ucMssgBoxTyp.Fehler)
                Return ""
            End Try
        End If
        ' The Using block disposes the report once it has been exported, even if the export
        ' throws.
        Using xR As XtraReport = GenerateReport(ID_Kopf, strTemplate)
            xR.ExportToPdf(strPath & fileName, C_PrintXtra.AddPdfDocumentDescription(title, "EUDR", C_SharedData.User_Lang, CType(C_Optionen.GetNumber("PDFQUALITY"), DevExpress.XtraPrinting.PdfJpegImageQuality)))
            ' The path is returned only when the PDF exists after the export.
            If IO.File.Exists(strPath & fileName) Then strFile = strPath & fileName
        End Using
        Return strFile
    End Function

    ''' <summary>
    ''' Finds the mandant address of a header. The header's ACL is ID_ACL_ORG when set, otherwise
    ''' ID_ACL. The first non-NULL ID_ADR among the ACL levels 0 to 4 is used. The result is 0 when
    ''' the header does not exist or no level has an address.
    ''' </summary>
    Private Shared Function GetMandantId(ID_Kopf As Integer) As Integer
        Dim ret As Integer = 0
        Dim dtMandantId As DataTable = C_Data.Table("SELECT   ADR_MANDANT.ID AS ID_ADR_MANDANT 
   FROM EUDR_KOPF  
LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = (SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR   
 FROM EUDR_KOPF EK  
LEFT JOIN ACL ON ISNULL(EK.ID_ACL_ORG,EK.ID_ACL) =ACL.ID 
LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 
 LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 
 LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 
LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 
LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 
 WHERE EK.ID = EUDR_KOPF.ID)
 WHERE EUDR_KOPF.ID = 0" & ID_Kopf)

        If dtMandantId.Rows.Count > 0 Then
            ' A NULL mandant address is returned as 0.
            ret = If(IsDBNull(dtMandantId.Rows(0)("ID_ADR_MANDANT")), 0, dtMandantId.Rows(0)("ID_ADR_MANDANT"))
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Tries the candidate addresses in order and stops at the first one whose user name and
    ''' decrypted password are both non-empty. For example, with linked addresses 15 and 22 and ACL
    ''' mandant 3: if 15 has a user name but no password and 22 has both, the result is (22, user,
    ''' password).
    ''' </summary>
    Private Shared Function GetEudrAdrCredentials(ID_Kopf As Integer) As (Integer, String, String)
        Dim username As String = ""
        Dim password As String = ""
        Dim adrId As Integer = 0
        ' The candidates are the addresses linked to the header, or, when none is linked, the
        ' mandant address of the header's ACL.
        Dim adrIds = GetEudrAdrIDs(ID_Kopf)
        ' The mandant address of the current session's ACL is tried last. When there is none, 0 is
        ' added, and it matches no address row.
        adrIds.Add(GetAclMandantId())
        For i = 0 To adrIds.Count - 1
            adrId = adrIds(i)
            Dim tbl As DataTable = C_Data.Table("select  EUDR_USERNAME , EUDR_PASSWORT from ADR where ID =0" & adrId)
            If tbl.Rows.Count > 0 Then
                username = tbl.Rows(0)("EUDR_USERNAME").ToString()
                ' The stored value is decrypted before use, and only the decrypted value counts in
                ' the non-empty test.
                password = LanreTo.C_Password.PasswordDecryptGet(tbl.Rows(0)("EUDR_PASSWORT").ToString)
            End If
            tbl = Nothing
            If username <> "" AndAlso password <> "" Then Exit For
        Next
        ' When no candidate qualifies, the address returned is the last one tried.
        Return (adrId, username, password)
    End Function

    ''' <summary>
    ''' Returns the mandant address of the current session's ACL: the first non-NULL ID_ADR from
    ''' level 0 through level 4. For example, with level 0 empty and level 1 holding address 8, the
    ''' result is 8. It is 0 when no level has an address.
    ''' </summary>
    Private Shared Function GetAclMandantId() As Integer
        Dim ret As Integer = 0
        Dim dtMandantId As DataTable = C_Data.Table($"SELECT  ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR  
 FROM ACL 
LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 
 LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 
 LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2
LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 
LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 
 WHERE ACL.ID = 0{C_SharedData.ID_ACL}")

        If dtMandantId.Rows.Count > 0 Then
            ret = If(IsDBNull(dtMandantId.Rows(0)("MANDANT_ID_ADR")), 0, dtMandantId.Rows(0)("MANDANT_ID_ADR"))
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Returns one entry per address linked to the header in ADR_EUDR_KOPF. When no address is
    ''' linked, the LEFT JOIN yields a single row, and the mandant address of the header's ACL fills
    ''' it instead.
    ''' </summary>
    Private Shared Function GetEudrAdrIDs(ID_Kopf As Integer) As List(Of Integer)
        Dim lstADR As New List(Of Integer)
        Dim dt As DataTable = C_Data.Table("SELECT ISNULL(ADR_EUDR_KOPF.ID_ADR,ADR_ACL_MANDANT.ID) ID_ADR  
 FROM ( select 0" & ID_Kopf & " as ID) M   
LEFT JOIN ADR_EUDR_KOPF ON ADR_EUDR_KOPF.ID_EUDR_KOPF = M.ID  
 LEFT JOIN ADR ADR_ACL_MANDANT ON ADR_ACL_MANDANT.ID  = (SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR   
 FROM  EUDR_KOPF EK  
 LEFT JOIN ACL ON ISNULL(EK.ID_ACL_ORG,EK.ID_ACL) =ACL.ID 
LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 
 LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 
 LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2
LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 
LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 
 WHERE EK.ID = M.ID) ")
        ' NULL rows are skipped, so a header that does not exist, or has no links and no mandant
        ' address, gives an empty list.
        For i As Integer = 0 To dt.Rows.Count - 1
            If Not IsDBNull(dt.Rows(i)("ID_ADR")) Then
                lstADR.Add(dt.Rows(i)("ID_ADR"))
            End If
        Next
        ' Distinct removes an address that would otherwise appear more than once, keeping the
        ' first position of each.
        Return lstADR.Distinct.ToList
    End Function

End Class
