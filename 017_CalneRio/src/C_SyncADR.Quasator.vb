' Imports the ADR_QUASATOR child records of one address from an XML document into T_QUASATOR, then
' rebuilds each record's geometry links. For each record the method looks up an existing row by
' GUID and validates WO1, LANG, the WO2–WO6 chain and ID_ACL. It then inserts a new row or updates
' the row if the incoming change date is newer, and overwrites the audit, GUID and date columns
' from the XML. After that it replaces the T_QUASATOR_GEO links and their GEO_POSITION rows.
' LogImpExp is shared state: Table, GuidRec, Fehler and IsSuccessful tell the caller where the
' import stopped. The two helpers turn numeric text into invariant SQL literals and throw on text
' they cannot parse.
Imports System.Globalization
Imports LanviVo

Partial Public Class C_SyncADR
        ''' <summary>
        ''' Imports the ADR_QUASATOR records of one address. Returns True when all records were
        ''' processed or none were present. Returns False with strMsg set at the first validation
        ''' failure. strSQL holds the last statement built.
        ''' </summary>
        Public Function SyncTableADR_QUASATOR(ByVal ObneZo_ADR As XDocument, ByVal strADR_GUID As String, ByRef strMsg As String, ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean
            Dim ID_ADR_WB As Integer
            Dim IsUpdated As Boolean = False
            ' Declared once for the whole loop and assigned only when one of WO3–WO6 has text. A
            ' True value returns at once, so any later record starts with False.
            Dim EmptyWO As Boolean = False
            LogImpExp.Table = "T_QUASATOR"
            strSQL = ""
            ' Holds the GEO_POSITION IDs linked to the current row before its links are deleted,
            ' so those positions can still be removed afterwards.
            Dim data5 As DataTable
            ' Rows(0) assumes an ADR row with this GUID exists; without one, indexing the empty
            ' table throws instead of returning False.
            ID_ADR_WB = DorlaVex.C_Data.Table("SELECT ID FROM ADR WHERE GUID ='" & Replace(strADR_GUID, "'", "''") & "'").Rows(0)(0)
            ' Deferred query: Any, Count and every ElementAt(Index) run it again over the XML.
            ' Only ADR_QUASATOR elements with a non-empty GUID take part.
            Dim QuasatorRecrd1 = From xADR In ObneZo_ADR.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_QUASATOR")
                                Where xADR.Elements("GUID").Value.ToString <> ""
            ' With no usable records nothing is written and True is returned, but
            ' LogImpExp.IsSuccessful is left untouched.
            If Not (QuasatorRecrd1.Any) Then
                IsUpdated = True
            Else
                ' Inside this block a leading dot refers to QuasatorRecrd1, so .ElementAt(Index)
                ' is the current ADR_QUASATOR record.
                With QuasatorRecrd1
                    For Index As Integer = 0 To QuasatorRecrd1.Count - 1
                        ' Set before any check, so a Fehler text logged below belongs to this
                        ' record's GUID.
                        LogImpExp.GuidRec = .ElementAt(Index).Elements("GUID").Value.ToString
                        ' 0 means no row exists yet; otherwise it is the ID of the row that every
                        ' later statement for this record targets.
                        Dim hasWLD As Integer = 0
                        Dim hasACL As Integer
                        Dim valnow As DateTime
                        strSQL = "SELECT T_QUASATOR.ID FROM T_QUASATOR WHERE T_QUASATOR.GUID ='" & Replace(.ElementAt(Index).Elements("GUID").Value.ToString, "'", "''") & "'"
                        Dim Data3 As DataTable = DorlaVex.C_Data.Table(strSQL)
                        If Data3.Rows.Count > 0 Then
                            hasWLD = CInt(Data3.Rows(0)(0))
                        Else
                            ' A GUID not yet in the table is skipped entirely, without an insert
                            ' or geometry, when IsDeletedRecord reports it for this GUID and
                            ' change date.
                            If IsDeletedRecord("T_QUASATOR", .ElementAt(Index).Elements("GUID").Value.ToString, .ElementAt(Index).Elements("DATUM_ANDERUNG").Value.ToString) Then Continue For
                        End If
                        ' Parsed as day.month.year, the same as the text later sent to
                        ' SQL Server with style 104 (dd.mm.yyyy).
                        valnow = DateTime.Parse(.ElementAt(Index).Elements("DATUM_ANDERUNG").Value.ToString, CultureInfo.GetCultureInfo("de-DE"))
                        ' WO1 and LANG are mandatory. Returning False stops the whole import, and
                        ' records processed earlier in the loop stay written.
                        If .ElementAt(Index).Elements("WO1").Value.ToString = "" Then
                            LogImpExp.Fehler = "WO1 ist leer "
                            strMsg = MidetorLocCore.C_Loc.MeldungText("FE-GL-23{WO1: " & .ElementAt(Index).Elements("WO1").Value.ToString & "}")
                            Return False
                        End If
                        If .ElementAt(Index).Elements("LANG").Value.ToString = "" Then
                            LogImpExp.Fehler = "LANG ist leer "
                            strMsg = MidetorLocCore.C_Loc.MeldungText("FE-GL-23{Lang: " & .ElementAt(Index).Elements("LANG").Value.ToString & "}")
                            Return False
                        End If

                        ' The highest filled level among WO3–WO6 requires every lower level from
                        ' WO2 upward. Example: WO5 "x", WO4 "b", WO3 "", WO2 "a" makes EmptyWO
                        ' True and the import fails. If only WO2 or nothing above WO1 is filled,
                        ' no check runs.
                        If .ElementAt(Index).Elements("WO6").Value.ToString <> "" Then
                            EmptyWO = (.ElementAt(Index).Elements("WO2").Value.ToString = "") Or
                                (.ElementAt(Index).Elements("WO3").Value.ToString = "") Or
                                (.ElementAt(Index).Elements("WO4").Value.ToString = "") Or
                                (.ElementAt(Index).Elements("WO5").Value.ToString = "")
                        ElseIf .ElementAt(Index).Elements("WO5").Value.ToString <> "" Then
                            EmptyWO = (.ElementAt(Index).Elements("WO2").Value.ToString = "") Or
                                (.ElementAt(Index).Elements("WO3").Value.ToString = "") Or
                                (.ElementAt(Index).Elements("WO4").Value.ToString = "")
                        ElseIf .ElementAt(Index).Elements("WO4").Value.ToString <> "" Then
                            EmptyWO = (.ElementAt(Index).Elements("WO2").Value.ToString = "") Or
                                (.ElementAt(Index).Elements("WO3").Value.ToString = "") Or
                                (.ElementAt(Index).Elements("WO4").Value.ToString = "")
                        ElseIf .ElementAt(Index).Elements("WO3").Value.ToString <> "" Then
                            EmptyWO = (.ElementAt(Index).Elements("WO2").Value.ToString = "")
                        End If
                        If EmptyWO Then
                            LogImpExp.Fehler = "Fields WO are not correctly filled out$."
                            strMsg = "Fields WO are not correctly filled out$."
                            Return False
                        End If
                        ' ID_ACL must consist of digits and name an ACL row whose UNZULASSIG is 0
                        ' or NULL. AndAlso keeps the count query from running when the text has
                        ' other characters.
                        Dim strIdAcl As String = .ElementAt(Index).Elements("ID_ACL").Value.ToString
                        ' The "=0" prefix before concatenated IDs appears throughout. For ID_ACL
                        ' "12" the SQL reads "ACL.ID =012", which SQL Server evaluates as 12.
                        strSQL = "SELECT COUNT(ACL.ID)  FROM ACL WHERE ISNULL(ACL.UNZULASSIG,0) = 0 AND ACL.ID =0" & strIdAcl
                        If strIdAcl.All(Function(c) c >= "0"c AndAlso c <= "9"c) AndAlso DorlaVex.C_Data.Table(strSQL).Rows(0)(0) > 0 Then
                            hasACL = .ElementAt(Index).Elements("ID_ACL").Value.ToString
                        Else
                            LogImpExp.Fehler = "ACL.ID ist nicht gefunden, ID_ACL :" & IIf(.ElementAt(Index).Elements("ID_ACL").Value.ToString = "", "Leer", .ElementAt(Index).Elements("ID_ACL").Value.ToString)

                            strMsg = MidetorLocCore.C_Loc.MeldungText("FE-GL-23{ACL ist nicht gefunden: " & IIf(.ElementAt(Index).Elements("ID_ACL").Value.ToString = "", "Leer", .ElementAt(Index).Elements("ID_ACL").Value.ToString) & "}")
                            Return False
                        End If
                        If hasWLD = 0 Then
                            ' The new key is MAX(ID)+1, read in a separate statement before the
                            ' insert rather than generated by the table.
                            Dim newID As Integer = DorlaVex.C_Data.Table("SELECT ISNULL(MAX(ID),0)+1 FROM T_QUASATOR").Rows(0)(0)

                            ' DATUM, DATUM_ANDERUNG and both user columns get provisional values
                            ' here; the statement built after this branch overwrites them with the
                            ' XML values. HEKTAR and LDNR use If, not IIf, so ToSqlDecimalLiteral
                            ' is never called on empty text. Decimal commas become dots first:
                            ' "1,5" turns into "1.5" and is written as 1.5. STANDART and
                            ' UNZULASSIG become 1 or 0 through CBool, which accepts "True"/"False"
                            ' or numeric text.
                            strSQL = "INSERT INTO T_QUASATOR  (ID,ID_ADR_WB,ID_USERS, ID_USERS_ANDERUNG,DATUM, DATUM_ANDERUNG, ID_ACL,WO1,WO2,WO3,WO4,WO5,WO6, " &
                                        " LANG, ORTSNAME,HEKTAR,LDNR,STANDART,UNZULASSIG )  VALUES ( " & newID & ", " & ID_ADR_WB & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE() , GETDATE() ," & hasACL & "," &
                                IIf(.ElementAt(Index).Elements("WO1").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("WO1").Value.ToString, "'", "''") & "'") & "," &
                                 IIf(.ElementAt(Index).Elements("WO2").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("WO2").Value.ToString, "'", "''") & "'") & "," &
                                IIf(.ElementAt(Index).Elements("WO3").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("WO3").Value.ToString, "'", "''") & "'") & "," &
                                IIf(.ElementAt(Index).Elements("WO4").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("WO4").Value.ToString, "'", "''") & "'") & "," &
                                IIf(.ElementAt(Index).Elements("WO5").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("WO5").Value.ToString, "'", "''") & "'") & "," &
                                IIf(.ElementAt(Index).Elements("WO6").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("WO6").Value.ToString, "'", "''") & "'") & "," &
                             IIf(.ElementAt(Index).Elements("LANG").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("LANG").Value.ToString, "'", "''") & "'") & "," &
                                 IIf(.ElementAt(Index).Elements("ORTSNAME").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("ORTSNAME").Value.ToString, "'", "''") & "'") & "," &
                                 If(.ElementAt(Index).Elements("HEKTAR").Value.ToString = "", "NULL", ToSqlDecimalLiteral(Replace(.ElementAt(Index).Elements("HEKTAR").Value.ToString, ",", "."))) & "," &
                                 If(.ElementAt(Index).Elements("LDNR").Value.ToString = "", "NULL", ToSqlDecimalLiteral(Replace(.ElementAt(Index).Elements("LDNR").Value.ToString, ",", "."))) & "," &
                                  IIf(.ElementAt(Index).Elements("STANDART").Value.ToString <> "" AndAlso CBool(.ElementAt(Index).Elements("STANDART").Value.ToString), 1, 0) & "," &
                                  IIf(.ElementAt(Index).Elements("UNZULASSIG").Value.ToString <> "" AndAlso CBool(.ElementAt(Index).Elements("UNZULASSIG").Value.ToString), 1, 0) & ")"

                            DorlaVex.C_Data.ExecuteSQL(strSQL)
                            ' From here on the new row is addressed exactly like an existing one.
                            hasWLD = newID
                        Else
                            ' A record whose change date is not later than the stored one is
                            ' skipped completely. That skips the update, the audit overwrite and
                            ' the geometry rebuild.
                            strSQL = "SELECT DATUM_ANDERUNG FROM T_QUASATOR WHERE ID =0" & hasWLD
                            Dim datexist As DateTime = DorlaVex.C_Data.Table(strSQL).Rows(0)("DATUM_ANDERUNG")
                            If valnow <= datexist Then
                                IsUpdated = True
                                Continue For
                            End If
                            ' Writes the data columns only; GUID, DATUM and DATUM_ANDERUNG are set
                            ' by the next statement for both the insert and update paths.
                            strSQL = "UPDATE T_QUASATOR " &
                                "SET ID_ADR_WB =" & ID_ADR_WB & ", " &
                                "ID_ACL =" & hasACL & ", " &
                                "ID_USERS_ANDERUNG =" & C_SharedData.ID_User & " , " &
                                "WO1 =" & IIf(.ElementAt(Index).Elements("WO1").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("WO1").Value.ToString, "'", "''") & "'") & "," &
                                " WO2 = " & IIf(.ElementAt(Index).Elements("WO2").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("WO2").Value.ToString, "'", "''") & "'") & "," &
                                " WO3 =" & IIf(.ElementAt(Index).Elements("WO3").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("WO3").Value.ToString, "'", "''") & "'") & "," &
                                " WO4 =" & IIf(.ElementAt(Index).Elements("WO4").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("WO4").Value.ToString, "'", "''") & "'") & "," &
                                " WO5 =" & IIf(.ElementAt(Index).Elements("WO5").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("WO5").Value.ToString, "'", "''") & "'") & "," &
                                " WO6 =" & IIf(.ElementAt(Index).Elements("WO6").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("WO6").Value.ToString, "'", "''") & "'") & "," &
                                " LANG =" & IIf(.ElementAt(Index).Elements("LANG").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("LANG").Value.ToString, "'", "''") & "'") & "," &
                                " ORTSNAME =" & IIf(.ElementAt(Index).Elements("ORTSNAME").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("ORTSNAME").Value.ToString, "'", "''") & "'") & "," &
                                " HEKTAR =" & If(.ElementAt(Index).Elements("HEKTAR").Value.ToString = "", "NULL", ToSqlDecimalLiteral(Replace(.ElementAt(Index).Elements("HEKTAR").Value.ToString, ",", "."))) & "," &
                                " LDNR =" & If(.ElementAt(Index).Elements("LDNR").Value.ToString = "", "NULL", ToSqlDecimalLiteral(Replace(.ElementAt(Index).Elements("LDNR").Value.ToString, ",", "."))) & "," &
                                " STANDART =" & IIf(.ElementAt(Index).Elements("STANDART").Value.ToString <> "" AndAlso CBool(.ElementAt(Index).Elements("STANDART").Value.ToString), 1, 0) & "," &
                                " UNZULASSIG =" & IIf(.ElementAt(Index).Elements("UNZULASSIG").Value.ToString <> "" AndAlso CBool(.ElementAt(Index).Elements("UNZULASSIG").Value.ToString), 1, 0) &
                                " WHERE ID =0" & hasWLD
                            DorlaVex.C_Data.ExecuteSQL(strSQL)
                        End If
                        ' Runs for new and changed rows alike. The user IDs come from the XML, or
                        ' from the current user when empty. The dates are converted with style
                        ' 104, so "03.04.2021" is read as day 3, month 4. LAST_ADR_IMP records the
                        ' import time returned by GetTimeImport.
                        strSQL = "UPDATE T_QUASATOR  SET  ID_USERS_ANDERUNG =" & If(.ElementAt(Index).Elements("ID_USERS_ANDERUNG").Value.ToString = "", C_SharedData.ID_User.ToString, ToSqlIntegerLiteral(.ElementAt(Index).Elements("ID_USERS_ANDERUNG").Value.ToString)) & "," &
                                 " ID_USERS =" & If(.ElementAt(Index).Elements("ID_USERS").Value.ToString = "", C_SharedData.ID_User.ToString, ToSqlIntegerLiteral(.ElementAt(Index).Elements("ID_USERS").Value.ToString)) & "," &
                                 " GUID =" & IIf(.ElementAt(Index).Elements("GUID").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index).Elements("GUID").Value.ToString, "'", "''") & "'") & "," &
                                 " DATUM =" & IIf(.ElementAt(Index).Elements("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" + Replace(.ElementAt(Index).Elements("DATUM").Value.ToString, "'", "''") + "', 104)") & " , " &
                                 " DATUM_ANDERUNG =" & IIf(.ElementAt(Index).Elements("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" + Replace(.ElementAt(Index).Elements("DATUM_ANDERUNG").Value.ToString, "'", "''") + "', 104)") & " , " &
                                 " LAST_ADR_IMP = " & " CONVERT(datetime, '" & GetTimeImport & "', 104) " &
                                " WHERE ID =0" & hasWLD
                        DorlaVex.C_Data.ExecuteSQL(strSQL)
                        ' Must run before the DELETE below; once the links are gone these position
                        ' IDs can no longer be found.
                        data5 = DorlaVex.C_Data.Table("SELECT ID_GEO_POSITION FROM T_QUASATOR_GEO WHERE ID_T_QUASATOR = 0" & hasWLD)

                        ' Removing the links first means no T_QUASATOR_GEO row still points at the
                        ' old positions when they are deleted at the end.
                        strSQL = " DELETE FROM T_QUASATOR_GEO WHERE ID_T_QUASATOR =0" & hasWLD
                        DorlaVex.C_Data.ExecuteSQL(strSQL)
                        Dim QuasatorRecrd2 = From xADR_GEO As XElement In .ElementAt(Index).Elements("QUASATOR_GEO")
                        ' Inside this block a leading dot refers to QuasatorRecrd2, so
                        ' .ElementAt(Index2) is a geometry element, not the outer record.
                        With QuasatorRecrd2
                            For Index2 As Integer = 0 To QuasatorRecrd2.Count - 1
                                Dim ID_GEO_POSITION As Integer = 0
                                ' Builds the geometry from the GEO text and the SRID in one batch;
                                ' SCOPE_IDENTITY returns the ID generated by this insert. An SRID
                                ' of " 31 " is written as 31, while non-numeric text throws.
                                strSQL = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO)  VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , geometry::STGeomFromText('" & Replace(.ElementAt(Index2).Elements("GEO").Value.ToString, "'", "''") & "'," & ToSqlIntegerLiteral(.ElementAt(Index2).Elements("SRID").Value.ToString) & "))   SELECT SCOPE_IDENTITY() "
                                ID_GEO_POSITION = DorlaVex.C_Data.Table(strSQL).Rows(0)(0)

                                ' Links the new position to the row with its optional TYP and
                                ' INFO; empty values are stored as NULL.
                                strSQL = " INSERT INTO T_QUASATOR_GEO   (ID_T_QUASATOR,TYP,INFO,ID_GEO_POSITION )  VALUES ( " & hasWLD & " ," & If(.ElementAt(Index2).Elements("TYP").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index2).Elements("TYP").Value.ToString, "'", "''") & "'") & "," &
                                  If(.ElementAt(Index2).Elements("INFO").Value.ToString = "", "NULL", "'" & Replace(.ElementAt(Index2).Elements("INFO").Value.ToString, "'", "''") & "'") & "," & ID_GEO_POSITION & " ) "

                                DorlaVex.C_Data.ExecuteSQL(strSQL)
                            Next
                        End With
                        ' The old positions are deleted even when the XML carried no geometry, so
                        ' such a record ends with no geometry.
                        For z = 0 To data5.Rows.Count - 1
                            strSQL = " DELETE FROM GEO_POSITION WHERE ID =0" & data5.Rows(z)(0).ToString
                            DorlaVex.C_Data.ExecuteSQL(strSQL)
                        Next

                    Next
                End With
                ' Reached only when the loop finishes; an early Return False leaves IsSuccessful
                ' unchanged.
                IsUpdated = True
                LogImpExp.IsSuccessful = True
            End If
            Return IsUpdated
        End Function

        ''' <summary>
        ''' NumberStyles.Integer allows surrounding whitespace and a leading sign, so "-7" gives
        ''' "-7". "4.2" raises FormatException and values outside Int32 raise OverflowException, so
        ''' only a plain whole number reaches the SQL text.
        ''' </summary>
        Private Shared Function ToSqlIntegerLiteral(ByVal value As String) As String
            Return Integer.Parse(value, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' NumberStyles.Float allows a sign, a decimal point and an exponent but no thousands
        ''' separator. "1.5e2" becomes "150", while "1.234.5", which is what "1.234,5" becomes after
        ''' the caller replaces the comma, throws FormatException.
        ''' </summary>
        Private Shared Function ToSqlDecimalLiteral(ByVal value As String) As String
            Return Decimal.Parse(value, NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
        End Function

End Class
