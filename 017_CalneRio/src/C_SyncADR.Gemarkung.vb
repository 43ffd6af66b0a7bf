' Imports a set of land-parcel records for one address from an XML export into T_GEMARKUNG and
' rebuilds each record's geometry rows. The function first resolves the database ID of the
' address, then walks the matching ADR_GEMARKUNG elements one by one. For each element it finds an
' existing row by GUID, checks that the referenced ACL and optional state, district and nation
' rows exist and are not flagged UNZULASSIG, and then inserts a new row or updates an older one.
' It then stamps the row with the XML's users and dates and replaces its GEMARKUNG_GEO children.
' strSQL always holds the last statement built and LogImpExp receives the table name, current
' record GUID, error text and final success flag.
Imports System.Xml.Serialization
Imports LanviVo.C_Funcs
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc

Partial Public Class C_SyncADR

    Function SyncTableADR_Gemerkung(ByVal ObneZo_ADR As XDocument,
                                    ByVal strADR_GUID As String,
                               ByRef strMsg As String,
                               ByRef strSQL As String,
                               ByRef LogImpExp As C_LogImpExp) As Boolean


        Dim blSuccessful As Boolean = False
        LogImpExp.Table = "T_GEMARKUNG"
        strSQL = ""

        ' An ADR row with this GUID must already exist; with none, Rows(0) throws before any
        ' element is read.
        Dim ID_ADR As Integer = Table("SELECT ID FROM ADR WHERE GUID ='" & Replace(strADR_GUID, "'", "''") & "'").Rows(0)(0)

        ' Selects ADR_GEMARKUNG elements whose own GUID child equals the address GUID passed in;
        ' every later ElementAt(index) reads from this same filtered sequence.
        Dim Gemerkung = From ADR_GEMARKUNG In ObneZo_ADR.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_GEMARKUNG")
                        Where ADR_GEMARKUNG.Element("GUID").Value = strADR_GUID
        ' With nothing to import the function reports success but leaves LogImpExp.IsSuccessful
        ' untouched.
        If Not Gemerkung.Any Then
            Return True
        End If

        For index = 0 To Gemerkung.Count - 1

            LogImpExp.GuidRec = Gemerkung.ElementAt(index).Elements("GUID").Value.ToString

            Dim ID_ACL As Integer = 0
            Dim ID_T_BUNDESLAND As Integer = 0
            Dim ID_T_LANDKREIS As Integer = 0
            Dim ID_T_NATIONEN As Integer = 0
            Dim ID_T_GEMARKUNG As Integer = 0

            ' A row found by GUID means update; no row means insert, unless IsDeletedRecord
            ' reports the GUID with this change date, in which case the element is skipped
            ' entirely.
            strSQL = "SELECT T_GEMARKUNG.ID FROM T_GEMARKUNG WHERE T_GEMARKUNG.GUID ='" & Replace(Gemerkung.ElementAt(index).Elements("GUID").Value.ToString, "'", "''") & "'"
            If Table(strSQL).Rows.Count > 0 Then
                ID_T_GEMARKUNG = Table(strSQL).Rows(0)(0)
            Else
                If IsDeletedRecord("T_GEMARKUNG", Gemerkung.ElementAt(index).Elements("GUID").Value.ToString, Gemerkung.ElementAt(index).Elements("DATUM_ANDERUNG").Value.ToString) Then
                    Continue For
                End If
            End If

            ' The XML text is converted implicitly to a Date, so a missing or unparsable
            ' DATUM_ANDERUNG throws here; the value is compared with the stored date in the update
            ' branch.
            Dim newDATUM_ANDERUNG As Date = Gemerkung.ElementAt(index).Elements("DATUM_ANDERUNG").Value.ToString

            ''--- Test
            If Gemerkung.ElementAt(index).Elements("GEMARKUNG").Value.ToString = "" Then
                ' An empty GEMARKUNG aborts the whole import with False, and later elements are
                ' not processed; statements already executed for earlier elements stay in place.
                LogImpExp.Fehler = "GEMARKUNG ist leer"
                strMsg = MeldungText("FE-GL-23{Gemarkung: " & Gemerkung.ElementAt(index).Elements("GEMARKUNG").Value.ToString & "}")
                Return False
            End If

            ' ID_ACL is mandatory: "=0" & Val(text) turns "12" into "ID =012", which compares as
            ' 12, while an empty value gives "ID =00" and compares against 0.
            strSQL = "SELECT COUNT(ACL.ID)  FROM ACL WHERE ISNULL(ACL.UNZULASSIG,0) = 0 AND ACL.ID =0" & Val(Gemerkung.ElementAt(index).Elements("ID_ACL").Value.ToString)
            If Table(strSQL).Rows(0)(0) > 0 Then
                ' The string is converted implicitly to Integer; the count check above already
                ' ensures a matching usable ACL row.
                ID_ACL = Gemerkung.ElementAt(index).Elements("ID_ACL").Value.ToString
            Else
                LogImpExp.Fehler = "ACL.ID ist nicht gefunden, ID_ACL: " & IIf(Gemerkung.ElementAt(index).Elements("ID_ACL").Value.ToString = "", "Leer", Gemerkung.ElementAt(index).Elements("ID_ACL").Value.ToString)
                strMsg = MeldungText("FE-GL-23{ACL ist nicht gefunden: " & IIf(Gemerkung.ElementAt(index).Elements("ID_ACL").Value.ToString = "", "Leer", Gemerkung.ElementAt(index).Elements("ID_ACL").Value.ToString) & "}")
                Return False
            End If


            ' The state, district and nation references are optional: an empty element leaves the
            ' ID at 0, which the INSERT and UPDATE below write as NULL, while a non-empty value
            ' must match a usable row or the import fails.
            If Gemerkung.ElementAt(index).Elements("ID_T_BUNDESLAND").Value.ToString <> "" Then

                strSQL = " SELECT COUNT(T_BUNDESLAND.ID)  FROM T_BUNDESLAND WHERE ISNULL(T_BUNDESLAND.UNZULASSIG,0)=0 AND T_BUNDESLAND.ID = 0" & Val(Gemerkung.ElementAt(index).Elements("ID_T_BUNDESLAND").Value.ToString)
                If Table(strSQL).Rows(0)(0) > 0 Then
                    ID_T_BUNDESLAND = Gemerkung.ElementAt(index).Elements("ID_T_BUNDESLAND").Value.ToString
                Else
                    LogImpExp.Fehler = "T_BUNDESLAND.ID ist nicht gefunden, ID_T_BUNDESLAND: " & IIf(Gemerkung.ElementAt(index).Elements("ID_T_BUNDESLAND").Value.ToString = "", "Leer", Gemerkung.ElementAt(index).Elements("ID_T_BUNDESLAND").Value.ToString)
                    strMsg = MeldungText("FE-GL-23{ID_T_BUNDESLAND: " & IIf(Gemerkung.ElementAt(index).Elements("ID_T_BUNDESLAND").Value.ToString = "", "Leer", Gemerkung.ElementAt(index).Elements("ID_T_BUNDESLAND").Value.ToString) & "}")
                    Return False
                End If
            End If

            If Gemerkung.ElementAt(index).Elements("ID_T_LANDKREIS").Value.ToString <> "" Then


                strSQL = " SELECT COUNT(T_LANDKREIS.ID)  FROM T_LANDKREIS WHERE ISNULL(T_LANDKREIS.UNZULASSIG,0)=0 AND T_LANDKREIS.ID =0" & Val(Gemerkung.ElementAt(index).Elements("ID_T_LANDKREIS").Value.ToString)
                If Table(strSQL).Rows(0)(0) > 0 Then
                    ID_T_LANDKREIS = Gemerkung.ElementAt(index).Elements("ID_T_LANDKREIS").Value.ToString
                Else
                    LogImpExp.Fehler = "T_LANDKREIS.ID ist nicht gefunden, ID_T_LANDKREIS: " & IIf(Gemerkung.ElementAt(index).Elements("ID_T_LANDKREIS").Value.ToString = "", "Leer", Gemerkung.ElementAt(index).Elements("ID_T_LANDKREIS").Value.ToString)
                    strMsg = MeldungText("FE-GL-23{ID_T_LANDKREIS: " & IIf(Gemerkung.ElementAt(index).Elements("ID_T_LANDKREIS").Value.ToString = "", "Leer", Gemerkung.ElementAt(index).Elements("ID_T_LANDKREIS").Value.ToString) & "}")
                    Return False
                End If
            End If

            If Gemerkung.ElementAt(index).Elements("ID_T_NATIONEN").Value.ToString <> "" Then

                strSQL = "SELECT COUNT(T_NATIONEN.ID) FROM T_NATIONEN WHERE ISNULL(T_NATIONEN.UNZULASSIG,0) = 0  AND T_NATIONEN.ID = 0" & Val(Gemerkung.ElementAt(index).Elements("ID_T_NATIONEN").Value.ToString)
                If Table(strSQL).Rows(0)(0) > 0 Then
                    ID_T_NATIONEN = Gemerkung.ElementAt(index).Elements("ID_T_NATIONEN").Value.ToString
                Else
                    LogImpExp.Fehler = "T_NATIONEN.ID ist nicht gefunden, ID_T_NATIONEN: " & IIf(Gemerkung.ElementAt(index).Elements("ID_T_NATIONEN").Value.ToString = "", "Leer", Gemerkung.ElementAt(index).Elements("ID_T_NATIONEN").Value.ToString)
                    strMsg = MeldungText("FE-GL-23{ID_T_NATIONEN: " & IIf(Gemerkung.ElementAt(index).Elements("ID_T_NATIONEN").Value.ToString = "", "Leer", Gemerkung.ElementAt(index).Elements("ID_T_NATIONEN").Value.ToString) & "}")
                    Return False
                End If
            End If


            ' An ID still at 0 means no row matched the GUID, so a new row is created; otherwise
            ' the existing row is overwritten only if the incoming change date is newer.
            If ID_T_GEMARKUNG = 0 Then

                ' The next ID is the current maximum plus one, e.g. a maximum of 41 gives 42 and
                ' an empty table gives 1.
                Dim NewID As Integer = Table("SELECT ISNULL(MAX(ID),0)+1 FROM T_GEMARKUNG").Rows(0)(0) 'Do not use Scope_Identity

                ' HEKTAR and LDNR have a comma swapped for a dot before Val, so "2,5" becomes 2.5
                ' and Str writes " 2.5". STANDART and UNZULASSIG are converted from text to
                ' Boolean, so "true" gives 1 and "false" gives 0. DATUM and DATUM_ANDERUNG use
                ' GETDATE here but are overwritten by the stamping UPDATE below.
                strSQL = "INSERT INTO T_GEMARKUNG  (ID,ID_ADR_WB, ID_ACL, ID_USERS, ID_USERS_ANDERUNG,DATUM, DATUM_ANDERUNG, ID_T_NATIONEN,ID_T_BUNDESLAND,ID_T_LANDKREIS,  GEMEINDE,GEMARKUNG,FLURSTUECK, ORTSNAME,HEKTAR,LDNR,STANDART,UNZULASSIG )  " &
                    "VALUES ( " & NewID & ", " & ID_ADR & "," &
                ID_ACL & "," & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User & ", GETDATE() , GETDATE() ," & IIf(ID_T_NATIONEN = 0, "NULL", ID_T_NATIONEN) & "," & IIf(ID_T_BUNDESLAND = 0, "NULL", ID_T_BUNDESLAND) & "," & IIf(ID_T_LANDKREIS = 0, "NULL", ID_T_LANDKREIS) & "," &
                IIf(Gemerkung.ElementAt(index).Elements("GEMEINDE").Value.ToString = "", "NULL", "'" & Replace(Gemerkung.ElementAt(index).Elements("GEMEINDE").Value.ToString, "'", "''") & "'") & "," &
                IIf(Gemerkung.ElementAt(index).Elements("GEMARKUNG").Value.ToString = "", "NULL", "'" & Replace(Gemerkung.ElementAt(index).Elements("GEMARKUNG").Value.ToString, "'", "''") & "'") & "," &
                IIf(Gemerkung.ElementAt(index).Elements("FLURSTUECK").Value.ToString = "", "NULL", "'" & Replace(Gemerkung.ElementAt(index).Elements("FLURSTUECK").Value.ToString, "'", "''") & "'") & "," &
                IIf(Gemerkung.ElementAt(index).Elements("ORTSNAME").Value.ToString = "", "NULL", "'" & Replace(Gemerkung.ElementAt(index).Elements("ORTSNAME").Value.ToString, "'", "''") & "'") & "," &
                IIf(Gemerkung.ElementAt(index).Elements("HEKTAR").Value.ToString = "", "NULL", Str(Val(Replace(Gemerkung.ElementAt(index).Elements("HEKTAR").Value.ToString, ",", ".")))) & "," &
                IIf(Gemerkung.ElementAt(index).Elements("LDNR").Value.ToString = "", "NULL", Str(Val(Replace(Gemerkung.ElementAt(index).Elements("LDNR").Value.ToString, ",", ".")))) & "," &
                IIf(Gemerkung.ElementAt(index).Elements("STANDART").Value.ToString, 1, 0) & "," &
                IIf(Gemerkung.ElementAt(index).Elements("UNZULASSIG").Value.ToString, 1, 0) & ")"
                ExecuteSQL(strSQL)
                ' Keeps the new ID so the stamping and geometry steps below act on the inserted
                ' row.
                ID_T_GEMARKUNG = NewID
            Else

                ' Reads the stored change date to decide whether the incoming element is newer.
                strSQL = "SELECT DATUM_ANDERUNG FROM T_GEMARKUNG WHERE ID =0" & ID_T_GEMARKUNG
                Dim dtDATUM_ANDERUNG As Date = Table(strSQL).Rows(0)("DATUM_ANDERUNG")
                ' An incoming date equal to or older than the stored one skips the element
                ' completely, including the user and date stamping and the geometry rebuild.
                If newDATUM_ANDERUNG <= dtDATUM_ANDERUNG Then
                    blSuccessful = True
                    Continue For
                End If

                ' Overwrites every data column of the existing row; the creator ID and the dates
                ' are left to the stamping UPDATE that follows.
                strSQL = "UPDATE T_GEMARKUNG SET ID_ADR_WB =" & ID_ADR & ", ID_ACL =" & ID_ACL & ", ID_USERS_ANDERUNG =" & LanviVo.C_SharedData.ID_User & ", ID_T_NATIONEN =" & IIf(ID_T_NATIONEN = 0, "NULL", ID_T_NATIONEN) & "," &
                         " ID_T_BUNDESLAND =" & IIf(ID_T_BUNDESLAND = 0, "NULL", ID_T_BUNDESLAND) & "," &
                         " ID_T_LANDKREIS =" & IIf(ID_T_LANDKREIS = 0, "NULL", ID_T_LANDKREIS) & "," &
                         " GEMEINDE =" & IIf(Gemerkung.ElementAt(index).Elements("GEMEINDE").Value.ToString = "", "NULL", "'" & Replace(Gemerkung.ElementAt(index).Elements("GEMEINDE").Value.ToString, "'", "''") & "'") & "," &
                         " GEMARKUNG =" & IIf(Gemerkung.ElementAt(index).Elements("GEMARKUNG").Value.ToString = "", "NULL", "'" & Replace(Gemerkung.ElementAt(index).Elements("GEMARKUNG").Value.ToString, "'", "''") & "'") & "," &
                         " FLURSTUECK = " & IIf(Gemerkung.ElementAt(index).Elements("FLURSTUECK").Value.ToString = "", "NULL", "'" & Replace(Gemerkung.ElementAt(index).Elements("FLURSTUECK").Value.ToString, "'", "''") & "'") & "," &
                         " ORTSNAME =" & IIf(Gemerkung.ElementAt(index).Elements("ORTSNAME").Value.ToString = "", "NULL", "'" & Replace(Gemerkung.ElementAt(index).Elements("ORTSNAME").Value.ToString, "'", "''") & "'") & "," &
                         " HEKTAR =" & IIf(Gemerkung.ElementAt(index).Elements("HEKTAR").Value.ToString = "", "NULL", Str(Val(Replace(Gemerkung.ElementAt(index).Elements("HEKTAR").Value.ToString, ",", ".")))) & "," &
                         " LDNR =" & IIf(Gemerkung.ElementAt(index).Elements("LDNR").Value.ToString = "", "NULL", Str(Val(Replace(Gemerkung.ElementAt(index).Elements("LDNR").Value.ToString, ",", ".")))) & "," &
                         " STANDART=" & IIf(Gemerkung.ElementAt(index).Elements("STANDART").Value.ToString, 1, 0) & "," &
                         " UNZULASSIG =" & IIf(Gemerkung.ElementAt(index).Elements("UNZULASSIG").Value.ToString, 1, 0) &
                        " WHERE ID =0" & ID_T_GEMARKUNG
                ExecuteSQL(strSQL)

            End If


            ' Runs for inserted and updated rows alike. It replaces the user IDs with the XML
            ' values, falling back to the current user when empty, and copies GUID, DATUM and
            ' DATUM_ANDERUNG from the XML. The dates are parsed with style 104 (dd.mm.yyyy).
            ' LAST_ADR_IMP records the import time from GetTimeImport.
            strSQL = "UPDATE T_GEMARKUNG  SET  ID_USERS_ANDERUNG =" & IIf(Gemerkung.ElementAt(index).Elements("ID_USERS_ANDERUNG").Value.ToString = "", LanviVo.C_SharedData.ID_User, Val(Gemerkung.ElementAt(index).Elements("ID_USERS_ANDERUNG").Value.ToString)) & "," &
                         " ID_USERS =" & IIf(Gemerkung.ElementAt(index).Elements("ID_USERS").Value.ToString = "", LanviVo.C_SharedData.ID_User, Val(Gemerkung.ElementAt(index).Elements("ID_USERS").Value.ToString)) & "," &
                             " GUID =" & IIf(Gemerkung.ElementAt(index).Elements("GUID").Value.ToString = "", "NULL", "'" & Replace(Gemerkung.ElementAt(index).Elements("GUID").Value.ToString, "'", "''") & "'") & "," &
                             " DATUM =" & IIf(Gemerkung.ElementAt(index).Elements("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(Gemerkung.ElementAt(index).Elements("DATUM").Value.ToString, "'", "''") & "', 104)") & " , " &
                             " DATUM_ANDERUNG =" & IIf(Gemerkung.ElementAt(index).Elements("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(Gemerkung.ElementAt(index).Elements("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , " &
                            " LAST_ADR_IMP =  CONVERT(datetime, '" & GetTimeImport & "', 104) " &
                                    " WHERE ID =0" & ID_T_GEMARKUNG
            ExecuteSQL(strSQL)


            '--------------------------------------------------------
            Dim ID_GEO_POSITION As DataTable = Table("SELECT ID_GEO_POSITION FROM T_GEMARKUNG_GEO WHERE ID_T_GEMARKUNG = 0" & ID_T_GEMARKUNG)

            ' The old GEO_POSITION IDs were read just before this delete so they can still be
            ' removed after the link rows are gone.
            strSQL = " DELETE FROM T_GEMARKUNG_GEO WHERE ID_T_GEMARKUNG =0" & ID_T_GEMARKUNG
            ExecuteSQL(strSQL)

            ' Each GEMARKUNG_GEO child of the current element becomes one new geometry and one
            ' link row, so the stored set ends up matching the XML exactly.
            Dim qGEOS = From Geo In Gemerkung.ElementAt(index).Elements("GEMARKUNG_GEO")
              Select Geo

            For index_Geo = 0 To qGEOS.Count - 1

                Dim NewID_GEO_POSITION As Integer = 0

                ' Builds the geometry from the GEO text and the SRID, where an empty SRID gives 0.
                ' SCOPE_IDENTITY in the same batch returns the identity of the GEO_POSITION row
                ' just inserted.
                strSQL = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO)  VALUES(" & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User & ",GETDATE() , GETDATE() , geometry::STGeomFromText('" & Replace(qGEOS.ElementAt(index_Geo).Elements("GEO").Value.ToString, "'", "''") & "'," & Val(qGEOS.ElementAt(index_Geo).Elements("SRID").Value.ToString) & "))  SELECT SCOPE_IDENTITY() "
                NewID_GEO_POSITION = Table(strSQL).Rows(0)(0)

                ' Links the new geometry to the parcel row with its optional TYP and INFO, each
                ' written as NULL when empty.
                strSQL = " INSERT INTO T_GEMARKUNG_GEO   (ID_T_GEMARKUNG,TYP,INFO,ID_GEO_POSITION )  " &
                                 "VALUES ( " & ID_T_GEMARKUNG & " ," &
                                 IIf(qGEOS.ElementAt(index_Geo).Elements("TYP").Value.ToString = "", "NULL", "'" & Replace(qGEOS.ElementAt(index_Geo).Elements("TYP").Value.ToString, "'", "''") & "'") & "," &
                                 IIf(qGEOS.ElementAt(index_Geo).Elements("INFO").Value.ToString = "", "NULL", "'" & Replace(qGEOS.ElementAt(index_Geo).Elements("INFO").Value.ToString, "'", "''") & "'") & "," &
                                 NewID_GEO_POSITION & " ) "
                ExecuteSQL(strSQL)

            Next

            ' Removes the geometries that belonged to the parcel before this import; the link rows
            ' that pointed at them were deleted above.
            For index_Geo_Old = 0 To ID_GEO_POSITION.Rows.Count - 1
                strSQL = " DELETE FROM GEO_POSITION WHERE ID =0" & ID_GEO_POSITION.Rows(index_Geo_Old)(0).ToString
                ExecuteSQL(strSQL)
            Next

        Next

        ' Reached only after every element was imported, skipped as deleted or skipped as not
        ' newer.
        blSuccessful = True
        LogImpExp.IsSuccessful = True

        Return blSuccessful

    End Function


End Class
