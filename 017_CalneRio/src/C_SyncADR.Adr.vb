' Imports one address record from an XML exchange document into the ADR table and its satellite
' tables. SyncTableADR first validates the DataRow's required fields and foreign keys and turns
' lookup codes into IDs. It then either creates the address through a stored procedure, or finds
' it by GUID and skips it when the incoming change date is not newer. Next it writes every column
' with one UPDATE, taking the logo from the XML's binary section, keeps the linked GEO_POSITION
' row in step with the coordinates and fills the ADR_FREE row. SqlInteger and SqlNumber turn
' numbers into invariant text for the hand-built SQL strings.
Imports LanviVo
Imports LanviVo.C_SharedData
Imports WfpLocCore
Imports DorlaVex.C_Data
Imports GalleZa
Imports Microsoft.Data.SqlClient
Imports System.Convert
Imports System.Globalization

Partial Public Class C_SyncADR
   ''' <summary>
   ''' Imports one address row. On a validation failure it returns False with LogImpExp.Fehler and
   ''' strMsg set. Because strSQL is ByRef, the caller also receives the last statement built, which
   ''' on failure is the lookup that did not match. bolAdrExist ends True once an ADR row exists for
   ''' the GUID, and False when the record is skipped as deleted.
   ''' </summary>
   Public Function SyncTableADR(ByVal ObneZo_ADR As XDocument, dr As DataRow, ByRef strMsg As String,
                                 ByRef strSQL As String, ByRef bolAdrExist As Boolean, ByRef LogImpExp As C_LogImpExp) As Boolean
      ' Stays False until a success path sets it. Each Exit Function below therefore returns
      ' False, the function's default value.
      Dim bolSuccess As Boolean = False

      ' The table and GUID are set before any check, so every logged failure can be tied to the
      ' incoming record.
      LogImpExp.Table = "ADR"
      LogImpExp.GuidRec = dr("GUID").ToString

      Dim List = From HEADER In ObneZo_ADR.Elements("ADRESSES").Elements("HEADER")
                 Select HEADER

      ' Each resolved foreign key stays 0 when its source column is empty or no match is found.
      ' The UPDATE later writes 0 as NULL.
      Dim ID_T_NATIONEN As Integer
      Dim ID_ACL_ORG As Integer
      Dim ID_T_BUNDESLAND As Integer
      Dim ID_T_LANDKREIS As Integer
      Dim ID_T_NATIONEN_LI As Integer
      Dim ID_KONTO_DEBITOR As Integer
      Dim ID_KONTO_KREDITOR As Integer
      Dim ID_T_KAT_PREISE As Integer
      Dim ID_T_MWST As Integer

      ' Cleared so a failure on the required-field checks returns an empty statement, not one left
      ' over from a previous row.
      strSQL = ""
      ' NUMMER is required. This branch runs only for an empty value, so the logged text always
      ' reads Leer.
      If dr("NUMMER").ToString = "" Then
         LogImpExp.Fehler = "NUMMER ist " & IIf(dr("NUMMER").ToString = "", "Leer", dr("NUMMER").ToString) & "$"
         strMsg = C_Loc.MeldungText("FE-GL-23{Nummer: " & IIf(dr("NUMMER").ToString = "", "Leer", dr("NUMMER").ToString) & "}")
         Exit Function
      End If
      ' KURZBEZEICHNUNG is required in the same way as NUMMER.
      If dr("KURZBEZEICHNUNG").ToString = "" Then
         LogImpExp.Fehler = "KURZBEZEICHNUNG ist " & IIf(dr("KURZBEZEICHNUNG").ToString = "", "Leer", dr("KURZBEZEICHNUNG").ToString) & "$"
         strMsg = C_Loc.MeldungText("FE-GL-23{Kurzbezeichnung: " & IIf(dr("KURZBEZEICHNUNG").ToString = "", "Leer", dr("KURZBEZEICHNUNG").ToString) & "}")
         Exit Function
      End If
      ' The nation is optional. It is checked only when given, and it must point to a T_NATIONEN
      ' row not flagged UNZULASSIG.
      If Not dr("ID_T_NATIONEN").ToString = "" Then
         ' The literal 0 before the number keeps the SQL valid when SqlInteger returns an empty
         ' string. A value of 42 builds ID = 042, which SQL Server reads as 42.
         strSQL = "SELECT COUNT(T_NATIONEN.ID) FROM T_NATIONEN WHERE ISNULL(T_NATIONEN.UNZULASSIG,0) = 0 " & _
                " AND T_NATIONEN.ID = 0" & SqlInteger(dr("ID_T_NATIONEN"))
         If Table(strSQL).Rows(0)(0) > 0 Then
            ID_T_NATIONEN = dr("ID_T_NATIONEN").ToString
         Else
            LogImpExp.Fehler = "ID_T_NATIONEN ist nicht gefunden: " & IIf(dr("ID_T_NATIONEN").ToString = "", "Leer", dr("ID_T_NATIONEN").ToString)
            ' The log names the numeric ID, while the user message shows the short code from
            ' T_NATIONENKURZ_NATIO.
            strMsg = C_Loc.MeldungText("FE-GL-23{Nationen ist nicht gefunden: " & IIf(dr("T_NATIONENKURZ_NATIO").ToString = "", "Leer", dr("T_NATIONENKURZ_NATIO").ToString) & "}")
            Exit Function
         End If
      End If
      ' This check has no empty-value guard, unlike the other ID checks. An empty ID_ACL_ORG is
      ' therefore looked up as ID = 0, and the row is rejected unless such a row counts.
      strSQL = "SELECT COUNT(ACL.ID) " & _
                " FROM ACL" & _
                " WHERE ISNULL(ACL.UNZULASSIG,0) = 0 AND ACL.ID =0" & SqlInteger(dr("ID_ACL_ORG"))
      If Table(strSQL).Rows(0)(0) > 0 Then
         ID_ACL_ORG = dr("ID_ACL_ORG").ToString
      Else
         LogImpExp.Fehler = "ID_ACL_ORG ist nicht gefunden: " & IIf(dr("ID_ACL_ORG").ToString = "", "Leer", dr("ID_ACL_ORG").ToString)
         strMsg = C_Loc.MeldungText("FE-GL-23{ACL ist nicht gefunden: " & IIf(dr("ACL_ORGKURZ").ToString = "", "Leer", dr("ACL_ORGKURZ").ToString) & "}")
         Exit Function
      End If
      ' The federal state is optional and checked the same way against T_BUNDESLAND.
      If Not dr("ID_T_BUNDESLAND").ToString = "" Then
         strSQL = " SELECT COUNT(T_BUNDESLAND.ID) " & _
                  " FROM T_BUNDESLAND" & _
                  " WHERE ISNULL(T_BUNDESLAND.UNZULASSIG,0)=0 AND T_BUNDESLAND.ID = 0" & SqlInteger(dr("ID_T_BUNDESLAND"))
         If Table(strSQL).Rows(0)(0) > 0 Then
            ID_T_BUNDESLAND = dr("ID_T_BUNDESLAND").ToString
         Else
            LogImpExp.Fehler = "ID_T_BUNDESLAND ist nicht gefunden: " & IIf(dr("ID_T_BUNDESLAND").ToString = "", "Leer", dr("ID_T_BUNDESLAND").ToString)
            strMsg = C_Loc.MeldungText("FE-GL-23{ID_T_BUNDESLAND: " & IIf(dr("ID_T_BUNDESLAND").ToString = "", "Leer", dr("ID_T_BUNDESLAND").ToString) & "}")
            Exit Function
         End If
      End If
      ' The district is optional and checked against T_LANDKREIS.
      If Not dr("ID_T_LANDKREIS").ToString = "" Then
         strSQL = " SELECT COUNT(T_LANDKREIS.ID) " & _
                    " FROM T_LANDKREIS" & _
                    " WHERE ISNULL(T_LANDKREIS.UNZULASSIG,0)=0 AND T_LANDKREIS.ID =0" & SqlInteger(dr("ID_T_LANDKREIS"))
         If Table(strSQL).Rows(0)(0) > 0 Then
            ID_T_LANDKREIS = dr("ID_T_LANDKREIS").ToString
         Else
            LogImpExp.Fehler = "ID_T_LANDKREIS ist nicht gefunden: " & IIf(dr("ID_T_LANDKREIS").ToString = "", "Leer", dr("ID_T_LANDKREIS").ToString)
            strMsg = C_Loc.MeldungText("FE-GL-23{ID_T_LANDKREIS: " & IIf(dr("ID_T_LANDKREIS").ToString = "", "Leer", dr("ID_T_LANDKREIS").ToString) & "}")
            Exit Function
         End If
      End If
      ' The second nation reference (_LI) is optional and is checked against the same T_NATIONEN
      ' table.
      If Not dr("ID_T_NATIONEN_LI").ToString = "" Then
         strSQL = "SELECT COUNT(T_NATIONEN.ID)" &
                   " FROM T_NATIONEN" &
                   " WHERE ISNULL(T_NATIONEN.UNZULASSIG,0) = 0 " &
                   " AND T_NATIONEN.ID = 0" & SqlInteger(dr("ID_T_NATIONEN_LI"))
         If Table(strSQL).Rows(0)(0) > 0 Then
            ID_T_NATIONEN_LI = dr("ID_T_NATIONEN_LI").ToString
         Else
            LogImpExp.Fehler = "ID_T_NATIONEN_LI ist nicht gefunden: " & IIf(dr("ID_T_NATIONEN_LI").ToString = "", "Leer", dr("ID_T_NATIONEN_LI").ToString)
            strMsg = C_Loc.MeldungText("FE-GL-23{ID_T_NATIONEN_LI: " & IIf(dr("ID_T_NATIONEN_LI").ToString = "", "Leer", dr("ID_T_NATIONEN_LI").ToString) & "}")
            Exit Function
         End If
      End If
      ' Debtor accounts are resolved by account number with KONTOART=1. An unknown number does not
      ' fail the import; ID_KONTO_DEBITOR just stays 0 and is later written as NULL.
      If Not dr("KONTO_DEBITORNUMMER").ToString = "" Then
         strSQL = "SELECT T_KONTO.ID" &
              " FROM T_KONTO" &
              " WHERE ISNULL(T_KONTO.UNZULASSIG,0) = 0 " &
              " AND KONTOART=1 AND T_KONTO.NUMMER = '" & Replace(dr("KONTO_DEBITORNUMMER").ToString, "'", "''") & "'"
         If Table(strSQL).Rows.Count > 0 AndAlso Table(strSQL).Rows(0)(0) > 0 Then
            ID_KONTO_DEBITOR = Table(strSQL).Rows(0)(0)
         End If
      End If
      ' Creditor accounts use KONTOART=2. As with debtors, no match leaves the ID at 0.
      If Not dr("KONTO_KREDITORNUMMER").ToString = "" Then
         strSQL = "SELECT T_KONTO.ID" &
                    " FROM T_KONTO" &
                    " WHERE ISNULL(T_KONTO.UNZULASSIG,0) = 0 " &
                    " AND KONTOART=2 AND T_KONTO.NUMMER = '" & Replace(dr("KONTO_KREDITORNUMMER").ToString, "'", "''") & "'"
         If Table(strSQL).Rows.Count > 0 AndAlso Table(strSQL).Rows(0)(0) > 0 Then
            ID_KONTO_KREDITOR = Table(strSQL).Rows(0)(0)
         End If
      End If
      ' The price category is resolved by its short code. A missing code leaves the reference
      ' empty rather than rejecting the row.
      If Not dr("T_KAT_PREISE_KURZ").ToString = "" Then
         strSQL = "SELECT T_KAT_PREISE.ID" &
                   " FROM T_KAT_PREISE" &
                   " WHERE ISNULL(T_KAT_PREISE.UNZULASSIG,0) = 0" &
                   " AND T_KAT_PREISE.KURZ = '" & Replace(dr("T_KAT_PREISE_KURZ").ToString, "'", "''") & "'"
         If Table(strSQL).Rows.Count > 0 AndAlso Table(strSQL).Rows(0)(0) > 0 Then
            ID_T_KAT_PREISE = Table(strSQL).Rows(0)(0)
         End If
      End If
      ' The VAT rate is resolved by its short code, with the same silent fallback to 0.
      If Not dr("T_MWST_KURZ").ToString = "" Then
         strSQL = "SELECT T_MWST.ID" &
                  " FROM T_MWST" &
                  " WHERE ISNULL(T_MWST.UNZULASSIG,0) = 0  " &
                  " AND T_MWST.KURZ = '" & Replace(dr("T_MWST_KURZ").ToString, "'", "''") & "'"
         If Table(strSQL).Rows.Count > 0 AndAlso Table(strSQL).Rows(0)(0) > 0 Then
            ID_T_MWST = Table(strSQL).Rows(0)(0)
         End If
      End If

      Dim ID_ADR As Integer = 0
      ' The GUID is the identity across systems. An existing ADR row with this GUID is updated,
      ' otherwise one is created.
      strSQL = "SELECT ADR.ID FROM ADR WHERE ADR.GUID ='" & Replace(dr("GUID").ToString, "'", "''") & "'"

      Dim DatumAdr As Date
      If Table(strSQL).Rows.Count > 0 Then
         ID_ADR = Table(strSQL).Rows(0)(0)

         bolAdrExist = True

      Else
         ' For new records the later of the two change dates is used for the deletion check. For
         ' example, DATUM_ANDERUNG 01.03 and DATUM_ANDERUNG_SUBDATA 05.03 pick the SUBDATA value,
         ' because a change to sub-data after the main record counts as newer.
         Dim KeyValuePick As String = dr("DATUM_ANDERUNG").ToString
         If Not dr("DATUM_ANDERUNG_SUBDATA").ToString = "" Then
            Dim dt As Date = dr("DATUM_ANDERUNG_SUBDATA")
            If CDate(dr("DATUM_ANDERUNG")) < dt Then
               KeyValuePick = dr("DATUM_ANDERUNG_SUBDATA").ToString
            Else
               KeyValuePick = dr("DATUM_ANDERUNG").ToString
            End If
         End If

         ' When IsDeletedRecord returns True for this GUID and date, nothing is written. The call
         ' reports success with bolAdrExist False, and LogImpExp.IsSuccessful is left untouched.
         If IsDeletedRecord("ADR", dr("GUID").ToString, KeyValuePick) Then
            bolSuccess = True
            bolAdrExist = False
            Return bolSuccess
         End If
      End If

      ' The incoming change date drives both the insert and the is-newer check on existing rows.
      DatumAdr = CDate(dr("DATUM_ANDERUNG"))
      ' A new address gets only a minimal row from wfp_ADR_INS, whose first result cell is the new
      ' ID. Control then falls through to the full UPDATE below, which fills every other column.
      If ID_ADR = 0 Then
         Dim strCommand As String = "wfp_ADR_INS"
         ' Nine parameters, indexes 0 to 8.
         Dim Par(8) As SqlParameter
         Par(0) = ParBindNVarCh("NUMMER", 12, dr("NUMMER").ToString)
         Par(1) = ParBindNVarCh("KURZBEZEICHNUNG", 100, dr("KURZBEZEICHNUNG").ToString)
         Par(2) = ParBindInt32("ID_T_NATIONEN", ID_T_NATIONEN)
         Par(3) = ParBindInt32("ID_T_NATIONEN_LI", IIf(ID_T_NATIONEN_LI = 0, Nothing, ID_T_NATIONEN_LI))
         Par(4) = ParBindInt32("ID_ACL_ORG", IIf(ID_ACL_ORG = 0, Nothing, ID_ACL_ORG))
         Par(5) = ParBindInt32("ID_ACL", ID_ACL)
         Par(6) = ParBindInt32("ID_USERS", ID_User)
         Par(7) = ParBindInt32("ID_USERS_ANDERUNG", ID_User)
         Par(8) = ParBindDate("DATUM_ANDERUNG", DatumAdr)
         ID_ADR = Table(strCommand, Par).Rows(0)(0)
         ' The row now exists, so the function reports it as existing even if a later step throws.
         bolAdrExist = True

      Else
         ' Existing rows are only overwritten by strictly newer data. When the incoming date
         ' equals or precedes the stored DATUM_ANDERUNG, the row is skipped as a success.
         strSQL = "SELECT DATUM_ANDERUNG FROM ADR" & _
          " WHERE ID =0" & ID_ADR

         Dim sr As DataRow = Table(strSQL).Rows(0)
         Dim LastUpdateObneZo As Date = CDate(sr("DATUM_ANDERUNG"))
         If DatumAdr <= LastUpdateObneZo Then
            bolSuccess = True
            Return bolSuccess
         End If
      End If

      ' Every column is rewritten. Empty text becomes NULL, and text is quoted with single quotes
      ' doubled. Dates go through CONVERT style 104 (dd.mm.yyyy), and empty DATUM or
      ' DATUM_ANDERUNG become GETDATE(). Resolved IDs of 0 become NULL and booleans become 1 or 0.
      ' ORTTEIL alone is guarded by a column-existence check, so older exports without it still
      ' import. LOGO is bound as the @logo parameter, so the statement is run only after the logo
      ' is decoded.
      strSQL = "UPDATE ADR SET NUMMER = " & IIf(dr("NUMMER").ToString = "", "NULL", "'" & Replace(Replace(dr("NUMMER").ToString, ",", "."), "'", "''") & "'") & "," & _
              " ID_ACL_ORG = " & IIf(ID_ACL_ORG = 0, "NULL", ID_ACL_ORG) & "," & _
              "ID_USERS_ANDERUNG = " & IIf(dr("ID_USERS_ANDERUNG").ToString = "", "NULL", SqlInteger(dr("ID_USERS_ANDERUNG"))) & "," & _
              "ID_USERS = " & IIf(dr("ID_USERS").ToString = "", "NULL", SqlInteger(dr("ID_USERS"))) & "," & _
              "DATUM  = " & IIf(dr("DATUM").ToString = "", "GETDATE()", "CONVERT(DATETIME, '" & Replace(dr("DATUM").ToString, "'", "''") & "',104)") & "," & _
              "DATUM_ANDERUNG  = " & IIf(dr("DATUM_ANDERUNG").ToString = "", "GETDATE()", "CONVERT(DATETIME, '" & Replace(dr("DATUM_ANDERUNG").ToString, "'", "''") & "',104)") & "," & _
              "UNZULASSIG = " & IIf(dr("UNZULASSIG") = True, 1, 0) & "," & _
              "GUID = " & IIf(dr("GUID").ToString = "", "NULL", "'" & Replace(dr("GUID").ToString, "'", "''") & "'") & "," & _
              "MATCHCODE = " & IIf(dr("MATCHCODE").ToString = "", "NULL", "'" & Replace(dr("MATCHCODE").ToString, "'", "''") & "'") & "," & _
              "KURZBEZEICHNUNG = " & IIf(dr("KURZBEZEICHNUNG").ToString = "", "NULL", "'" & Replace(dr("KURZBEZEICHNUNG").ToString, "'", "''") & "'") & "," & _
              "FIRMA = " & IIf(dr("FIRMA").ToString = "", "NULL", "'" & Replace(dr("FIRMA").ToString, "'", "''") & "'") & "," & _
              "ANREDE = " & IIf(dr("ANREDE").ToString = "", "NULL", "'" & Replace(dr("ANREDE").ToString, "'", "''") & "'") & "," & _
              "VORNAME = " & IIf(dr("VORNAME").ToString = "", "NULL", "'" & Replace(dr("VORNAME").ToString, "'", "''") & "'") & "," & _
              "NAME = " & IIf(dr("NAME").ToString = "", "NULL", "'" & Replace(dr("NAME").ToString, "'", "''") & "'") & "," & _
              "ORTTEIL = " & If(dr.Table.Columns.Contains("ORTTEIL"), IIf(dr("ORTTEIL").ToString = "", "NULL", "'" & Replace(dr("ORTTEIL").ToString, "'", "''") & "'"), "NULL") & "," &
              "STRASSE = " & IIf(dr("STRASSE").ToString = "", "NULL", "'" & Replace(dr("STRASSE").ToString, "'", "''") & "'") & "," & _
              "PLZ = " & IIf(dr("PLZ").ToString = "", "NULL", "'" & Replace(dr("PLZ").ToString, "'", "''") & "'") & "," & _
              "ORT = " & IIf(dr("ORT").ToString = "", "NULL", "'" & Replace(dr("ORT").ToString, "'", "''") & "'") & "," & _
              "ID_T_NATIONEN = " & IIf(ID_T_NATIONEN = 0, "NULL", ID_T_NATIONEN) & "," & _
              "ID_T_BUNDESLAND = " & IIf(ID_T_BUNDESLAND = 0, "NULL", ID_T_BUNDESLAND) & "," & _
              "ID_T_LANDKREIS = " & IIf(ID_T_LANDKREIS = 0, "NULL", ID_T_LANDKREIS) & "," & _
              "STRASSE_LI = " & IIf(dr("STRASSE_LI").ToString = "", "NULL", "'" & Replace(dr("STRASSE_LI").ToString, "'", "''") & "'") & "," & _
              "PLZ_LI = " & IIf(dr("PLZ_LI").ToString = "", "NULL", "'" & Replace(dr("PLZ_LI").ToString, "'", "''") & "'") & "," & _
              "ORT_LI = " & IIf(dr("ORT_LI").ToString = "", "NULL", "'" & Replace(dr("ORT_LI").ToString, "'", "''") & "'") & "," & _
              "ID_T_NATIONEN_LI = " & IIf(ID_T_NATIONEN_LI = 0, "NULL", ID_T_NATIONEN_LI) & "," & _
              "TELEFON = " & IIf(dr("TELEFON").ToString = "", "NULL", "'" & Replace(dr("TELEFON").ToString, "'", "''") & "'") & "," & _
              "TELEFON_PRIVAT = " & IIf(dr("TELEFON_PRIVAT").ToString = "", "NULL", "'" & Replace(dr("TELEFON_PRIVAT").ToString, "'", "''") & "'") & "," & _
              "TELEFON_GESCH = " & IIf(dr("TELEFON_GESCH").ToString = "", "NULL", "'" & Replace(dr("TELEFON_GESCH").ToString, "'", "''") & "'") & "," & _
              "TELEFAX = " & IIf(dr("TELEFAX").ToString = "", "NULL", "'" & Replace(dr("TELEFAX").ToString, "'", "''") & "'") & "," & _
              "MOBIL = " & IIf(dr("MOBIL").ToString = "", "NULL", "'" & Replace(dr("MOBIL").ToString, "'", "''") & "'") & "," & _
              "MOBIL_PRIVAT = " & IIf(dr("MOBIL_PRIVAT").ToString = "", "NULL", "'" & Replace(dr("MOBIL_PRIVAT").ToString, "'", "''") & "'") & "," & _
              "MOBIL_GESCH = " & IIf(dr("MOBIL_GESCH").ToString = "", "NULL", "'" & Replace(dr("MOBIL_GESCH").ToString, "'", "''") & "'") & "," & _
              "EMAIL = " & IIf(dr("EMAIL").ToString = "", "NULL", "'" & Replace(dr("EMAIL").ToString, "'", "''") & "'") & "," & _
              "INTERNET = " & IIf(dr("INTERNET").ToString = "", "NULL", "'" & Replace(dr("INTERNET").ToString, "'", "''") & "'") & "," & _
              "SOCIALMEDIA = " & IIf(dr("SOCIALMEDIA").ToString = "", "NULL", "'" & Replace(dr("SOCIALMEDIA").ToString, "'", "''") & "'") & "," & _
              "VOIP = " & IIf(dr("VOIP").ToString = "", "NULL", "'" & Replace(dr("VOIP").ToString, "'", "''") & "'") & "," & _
              "GEBURTSDATUM = " & IIf(dr("GEBURTSDATUM").ToString = "", "NULL", " CONVERT(datetime, '" & Replace(dr("GEBURTSDATUM").ToString, "'", "''") & "', 104)") & "," & _
              "BEMERKUNG = " & IIf(dr("BEMERKUNG").ToString = "", "NULL", "'" & Replace(dr("BEMERKUNG").ToString, "'", "''") & "'") & "," & _
              "IST_BANKEINZUG_BEITRAG = " & IIf(dr("IST_BANKEINZUG_BEITRAG") = True, 1, 0) & "," & _
              "IST_RECHNUNG_BEITRAG = " & IIf(dr("IST_RECHNUNG_BEITRAG") = True, 1, 0) & "," & _
              "IST_BANK_EINZUG = " & IIf(dr("IST_BANK_EINZUG") = True, 1, 0) & "," & _
              "IST_BANK_UEBERW = " & IIf(dr("IST_BANK_UEBERW") = True, 1, 0) & "," & _
              "IST_KLEINMENGEN = " & IIf(dr("IST_KLEINMENGEN") = True, 1, 0) & "," & _
              "ID_KONTO_DEBITOR = " & IIf(ID_KONTO_DEBITOR = 0, "NULL", ID_KONTO_DEBITOR) & "," & _
              "ID_KONTO_KREDITOR = " & IIf(ID_KONTO_KREDITOR = 0, "NULL", ID_KONTO_KREDITOR) & "," & _
              "FIBU_DEBITORKONTO = " & IIf(dr("FIBU_DEBITORKONTO").ToString = "", "NULL", "'" & Replace(dr("FIBU_DEBITORKONTO").ToString, "'", "''") & "'") & "," & _
              "FIBU_KREDITORKONTO = " & IIf(dr("FIBU_KREDITORKONTO").ToString = "", "NULL", "'" & Replace(dr("FIBU_KREDITORKONTO").ToString, "'", "''") & "'") & "," & _
              "SKONTOTAGE1 = " & IIf(dr("SKONTOTAGE1").ToString = "", "NULL", SqlNumber(dr("SKONTOTAGE1").ToString)) & "," & _
              "SKONTO1 = " & IIf(dr("SKONTO1").ToString = "", "NULL", SqlNumber(dr("SKONTO1").ToString)) & "," & _
              "SKONTOTAGE2 = " & IIf(dr("SKONTOTAGE2").ToString = "", "NULL", SqlNumber(dr("SKONTOTAGE2").ToString)) & "," & _
              "ADR.SKONTO2 = " & IIf(dr("SKONTO2").ToString = "", "NULL", SqlNumber(dr("SKONTO2").ToString)) & "," & _
              "NETTOTAGE = " & IIf(dr("NETTOTAGE").ToString = "", "NULL", SqlNumber(dr("NETTOTAGE").ToString)) & "," & _
              "NL_GUID_WEBFIRMA = " & IIf(dr("NL_GUID_WEBFIRMA").ToString = "", "NULL", "'" & Replace(dr("NL_GUID_WEBFIRMA").ToString, "'", "''") & "'") & "," & _
              "STEUERNUMMER = " & IIf(dr("STEUERNUMMER").ToString = "", "NULL", "'" & Replace(dr("STEUERNUMMER").ToString, "'", "''") & "'") & "," & _
              "UID_NUMMER = " & IIf(dr("UID_NUMMER").ToString = "", "NULL", "'" & Replace(dr("UID_NUMMER").ToString, "'", "''") & "'") & "," & _
              "WFP32_ID_PERSONAL = " & IIf(dr("WFP32_ID_PERSONAL").ToString = "", "NULL", SqlNumber(dr("WFP32_ID_PERSONAL").ToString)) & "," & _
              "ID_T_MWST = " & IIf(ID_T_MWST = 0, "NULL", ID_T_MWST) & "," & _
              "ID_T_KAT_PREISE = " & IIf(ID_T_KAT_PREISE = 0, "NULL", ID_T_KAT_PREISE) & "," & _
              " LAST_ADR_IMP =  CONVERT(datetime, '" & GetTimeImport() & "', 104) , " & _
              "LOGO = @logo" & _
              " WHERE ID = " & ID_ADR

      ' The coordinates are read now so the geo step after the UPDATE can use them.
      Dim LATITUDE As String = dr("LATITUDE").ToString
      Dim LONGITUDE As String = dr("LONGITUDE").ToString
      ' The logo is in a separate DATA_BINARY section of the XML and is matched to this address by
      ' GUID.
      Dim items = From DATA_BINARY In ObneZo_ADR.Elements("ADRESSES").Elements("DATA_BINARY").Elements("ADR_BINARY")
               Where DATA_BINARY.Element("GUID") = dr("GUID")
               Select DATA_BINARY
      Dim item As String = ""
      If items.Any Then
         ' The Value extension reads the first matching LOGO element.
         item = items.Elements("LOGO").Value.ToString
      End If

      ' The main UPDATE runs here. With no logo in the XML, item stays empty and FromBase64String
      ' gives an empty byte array, so LOGO is overwritten with empty binary rather than kept.
      ExecuteSQL(strSQL, ParBindVarBinary("@logo", Convert.FromBase64String(item)))

      'Standort
      Dim dtGEO_POSITION As DataTable = Table("SELECT ID_GEO_POSITION FROM ADR WHERE ID=0" & ID_ADR)
      ' The first result cell is empty when the address has no linked position. In that case a
      ' position is created only when both coordinates are present.
      If dtGEO_POSITION.Rows(0)(0).ToString = "" Then
         If LATITUDE <> "" And LONGITUDE <> "" Then
            ' Incoming coordinates are in the SRID given by the row. They are converted to the
            ' SRID set by the STANDART_SRID option before storage, so all stored geometry shares
            ' one reference system.
            Dim GeoData = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
            Dim g1 = GeoData.ConvertToStandardSrid(New GeoPoint(LATITUDE, LONGITUDE), CInt(dr("SRID")))

            ' The INSERT and SELECT SCOPE_IDENTITY() run as one batch, so the returned ID is the
            ' row just inserted.
            strSQL = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " & _
                " VALUES(" & ID_User & "," & ID_User & ",GETDATE() , GETDATE() , " & GeoData.GetSQL_Geometry_Point(g1) & ") " & _
                " SELECT SCOPE_IDENTITY() "
            Dim _ID_GEO_POSITION As Integer = Table(strSQL).Rows(0)(0)
            strSQL = "UPDATE ADR SET ID_GEO_POSITION = " & _ID_GEO_POSITION & " WHERE ID = " & ID_ADR
            ExecuteSQL(strSQL)
         End If
      Else
         ' An existing position is updated in place when coordinates arrive, so the ADR link stays
         ' the same.
         If LATITUDE <> "" And LONGITUDE <> "" Then
            Dim GeoData = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
            Dim g1 = GeoData.ConvertToStandardSrid(New GeoPoint(LATITUDE, LONGITUDE), CInt(dr("SRID")))

            strSQL = "UPDATE GEO_POSITION SET GEO = " & GeoData.GetSQL_Geometry_Point(g1) & " WHERE ID =0" & dtGEO_POSITION.Rows(0)(0).ToString
            ExecuteSQL(strSQL)
         Else
            ' Without coordinates the position is removed. The ADR reference is cleared first, so
            ' ADR never points at a deleted GEO_POSITION row.
            strSQL = "UPDATE ADR SET ID_GEO_POSITION = NULL WHERE ID =0" & ID_ADR
            ExecuteSQL(strSQL)

            strSQL = " DELETE FROM GEO_POSITION" & _
            " WHERE ID= 0" & dtGEO_POSITION.Rows(0)(0).ToString
            ExecuteSQL(strSQL)

         End If

      End If
      dtGEO_POSITION = Nothing

      ' Free fields are nested under DATA/ADR/ADR_FREE and matched by GUID. With none present,
      ' ADR_FREE is left unchanged.
      Dim ADR_FREE = From DATA_FREEFELDER In ObneZo_ADR.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_FREE")
                  Where DATA_FREEFELDER.Element("GUID") = dr("GUID")
                  Select DATA_FREEFELDER

      If Not ADR_FREE.Any Then
         bolSuccess = True
      Else
         Dim ID_ADR_FREE As Integer = 0
         ' One ADR_FREE row per address is expected. The first one found is reused, and one is
         ' created when none exists.
         strSQL = "SELECT ADR_FREE.ID" & _
                  " FROM ADR_FREE" & _
                  " WHERE ADR_FREE.ID_ADR =0" & ID_ADR
         Dim dtADR_FREE As DataTable = Table(strSQL)
         If dtADR_FREE.Rows.Count = 0 Then
            strSQL = "INSERT INTO ADR_FREE" & _
                     " (ID_ADR) VALUES (" & ID_ADR & ") " & _
                    " SELECT SCOPE_IDENTITY() "
            ID_ADR_FREE = Table(strSQL).Rows(0)(0)
         Else
            ID_ADR_FREE = dtADR_FREE.Rows(0)(0)
         End If

         If Not ID_ADR_FREE = 0 Then
            ' Only the first matching ADR_FREE element is used. As in the main UPDATE, empty
            ' values become NULL, dates use style 104, numbers go through SqlNumber and the
            ' FREIBIT flags become 1 or 0.
            strSQL = "UPDATE ADR_FREE SET FREIDATUM1 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREIDATUM1").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(ADR_FREE.ElementAt(0).Elements("FREIDATUM1").Value.ToString, "'", "''") & "', 104)") & "," & _
                  "FREIDATUM2 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREIDATUM2").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(ADR_FREE.ElementAt(0).Elements("FREIDATUM2").Value.ToString, "'", "''") & "', 104)") & "," & _
                 "FREIDATUM3 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREIDATUM3").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(ADR_FREE.ElementAt(0).Elements("FREIDATUM3").Value.ToString, "'", "''") & "', 104)") & "," & _
                 "FREIDATUM4 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREIDATUM4").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(ADR_FREE.ElementAt(0).Elements("FREIDATUM4").Value.ToString, "'", "''") & "', 104)") & "," & _
                  "FREIDATUM5 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREIDATUM5").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(ADR_FREE.ElementAt(0).Elements("FREIDATUM5").Value.ToString, "'", "''") & "', 104)") & "," & _
                 "FREINUM1 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREINUM1").Value.ToString = "", "NULL", SqlNumber(ADR_FREE.ElementAt(0).Elements("FREINUM1").Value.ToString)) & "," & _
                 "FREINUM2 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREINUM2").Value.ToString = "", "NULL", SqlNumber(ADR_FREE.ElementAt(0).Elements("FREINUM2").Value.ToString)) & "," & _
                 "FREINUM3 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREINUM3").Value.ToString = "", "NULL", SqlNumber(ADR_FREE.ElementAt(0).Elements("FREINUM3").Value.ToString)) & "," & _
                 "FREINUM4 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREINUM4").Value.ToString = "", "NULL", SqlNumber(ADR_FREE.ElementAt(0).Elements("FREINUM4").Value.ToString)) & "," & _
                 "FREINUM5 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREINUM5").Value.ToString = "", "NULL", SqlNumber(ADR_FREE.ElementAt(0).Elements("FREINUM5").Value.ToString)) & "," & _
                 "FREINUM6 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREINUM6").Value.ToString = "", "NULL", SqlNumber(ADR_FREE.ElementAt(0).Elements("FREINUM6").Value.ToString)) & "," & _
                 "FREINUM7 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREINUM7").Value.ToString = "", "NULL", SqlNumber(ADR_FREE.ElementAt(0).Elements("FREINUM7").Value.ToString)) & "," & _
                 "FREINUM8 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREINUM8").Value.ToString = "", "NULL", SqlNumber(ADR_FREE.ElementAt(0).Elements("FREINUM8").Value.ToString)) & "," & _
                 "FREINUM9 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREINUM9").Value.ToString = "", "NULL", SqlNumber(ADR_FREE.ElementAt(0).Elements("FREINUM9").Value.ToString)) & "," & _
                  "FREINUM10 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREINUM10").Value.ToString = "", "NULL", SqlNumber(ADR_FREE.ElementAt(0).Elements("FREINUM10").Value.ToString)) & "," & _
                 "FREIBIT1 = " & IIf(CBool(ADR_FREE.ElementAt(0).Elements("FREIBIT1").Value) = True, 1, 0) & "," & _
                  "FREIBIT2 = " & IIf(CBool(ADR_FREE.ElementAt(0).Elements("FREIBIT2").Value) = True, 1, 0) & "," & _
                 "FREIBIT3 = " & IIf(CBool(ADR_FREE.ElementAt(0).Elements("FREIBIT3").Value) = True, 1, 0) & "," & _
                  "FREIBIT4 = " & IIf(CBool(ADR_FREE.ElementAt(0).Elements("FREIBIT4").Value) = True, 1, 0) & "," & _
                 "FREIBIT5 = " & IIf(CBool(ADR_FREE.ElementAt(0).Elements("FREIBIT5").Value) = True, 1, 0) & "," & _
                  "FREITEXT1 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREITEXT1").Value.ToString = "", "NULL", "'" & Replace(ADR_FREE.ElementAt(0).Elements("FREITEXT1").Value.ToString, "'", "''") & "'") & "," & _
                  "FREITEXT2 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREITEXT2").Value.ToString = "", "NULL", "'" & Replace(ADR_FREE.ElementAt(0).Elements("FREITEXT2").Value.ToString, "'", "''") & "'") & "," & _
                  "FREITEXT3 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREITEXT3").Value.ToString = "", "NULL", "'" & Replace(ADR_FREE.ElementAt(0).Elements("FREITEXT3").Value.ToString, "'", "''") & "'") & "," & _
                  "FREITEXT4 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREITEXT4").Value.ToString = "", "NULL", "'" & Replace(ADR_FREE.ElementAt(0).Elements("FREITEXT4").Value.ToString, "'", "''") & "'") & "," & _
                  "FREITEXT5 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREITEXT5").Value.ToString = "", "NULL", "'" & Replace(ADR_FREE.ElementAt(0).Elements("FREITEXT5").Value.ToString, "'", "''") & "'") & "," & _
                  "FREITEXT6 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREITEXT6").Value.ToString = "", "NULL", "'" & Replace(ADR_FREE.ElementAt(0).Elements("FREITEXT6").Value.ToString, "'", "''") & "'") & "," & _
                  "FREITEXT7 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREITEXT7").Value.ToString = "", "NULL", "'" & Replace(ADR_FREE.ElementAt(0).Elements("FREITEXT7").Value.ToString, "'", "''") & "'") & "," & _
                  "FREITEXT8 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREITEXT8").Value.ToString = "", "NULL", "'" & Replace(ADR_FREE.ElementAt(0).Elements("FREITEXT8").Value.ToString, "'", "''") & "'") & "," & _
                  "FREITEXT9 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREITEXT9").Value.ToString = "", "NULL", "'" & Replace(ADR_FREE.ElementAt(0).Elements("FREITEXT9").Value.ToString, "'", "''") & "'") & "," & _
                  "FREITEXT10 = " & IIf(ADR_FREE.ElementAt(0).Elements("FREITEXT10").Value.ToString = "", "NULL", "'" & Replace(ADR_FREE.ElementAt(0).Elements("FREITEXT10").Value.ToString, "'", "''") & "'") & _
                  " WHERE ID = " & ID_ADR_FREE
            ExecuteSQL(strSQL)

         End If
      End If

      ' The only path that sets LogImpExp.IsSuccessful. The early returns for deleted or not-newer
      ' records succeed without it.
      bolSuccess = True
      bolAdrExist = True
      LogImpExp.IsSuccessful = True
      Return bolSuccess
   End Function

   ''' <summary>
   ''' Normalises an integer for SQL text. Empty input returns an empty string, which the callers'
   ''' leading 0 absorbs. Leading and trailing whitespace and a sign are allowed, so " 42 " becomes
   ''' "42". Non-integer text throws a FormatException.
   ''' </summary>
   Private Shared Function SqlInteger(ByVal value As Object) As String
      Dim text As String = value.ToString
      If text = "" Then Return ""
      Return Long.Parse(text, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
   End Function

   Private Shared Function SqlNumber(ByVal value As Object) As String
      ' Commas become periods before parsing, so a German "2,5" parses as 2.5. Only one separator
      ' can be present; "1.234,5" becomes "1.234.5" and does not parse.
      Dim text As String = Replace(value.ToString, ",", ".")
      If String.IsNullOrEmpty(text) Then Return ""
      ' NumberStyles.Float allows a sign, a decimal point and an exponent but not thousands
      ' grouping. The invariant output always uses a period, as SQL numeric literals need.
      Return Decimal.Parse(text, NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
   End Function

End Class
