Imports System.IO

Imports DorlaVex
Imports MidetorLocCore
Imports LanviVo
Imports ValvaLia


Partial Public Class C_SyncADR

    ''' <summary>
    ''' Imports the ADR_JOURNAL entries and their documents for the address with GUID strADR_GUID.
    ''' Returns False only when an entry has an empty TIME_FROM. strSQL holds the last statement
    ''' built, and LogImpExp receives the table, the current record GUID and any error.
    ''' </summary>
    Public Function SyncTableADR_Journal(ByVal ObneZo_ADR As XDocument, ByVal strADR_GUID As String _
                                         , ByRef strMsg As String _
                                         , ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean


        Dim Bolret As Boolean = False
        LogImpExp.Table = "ADR_JOURNAL"
        ' An address with this GUID must already exist; with no row, Rows(0) throws before
        ' anything is imported.
        strSQL = "SELECT ID FROM ADR WHERE GUID ='" & Replace(strADR_GUID, Chr(39), "''") & "'"
        Dim lngID_Adr As Integer = C_Data.Table(strSQL).Rows(0).Item(0)

        ' Journal entries without a GUID element are never imported.
        Dim myElements = From e1 In ObneZo_ADR.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_JOURNAL")
                         Where (e1.Element("GUID") IsNot Nothing)
                         Select e1

        ' An empty file section counts as success, but IsSuccessful is left unchanged.
        If myElements.Any = False Then
            Return True
        End If



        For i As Integer = 0 To myElements.Count - 1

            LogImpExp.GuidRec = myElements.ElementAt(i).Element("GUID").Value.ToString()

            Dim lngID_T_Kat_Journal As Integer = 0

            ' Only categories not flagged UNZULASSIG are matched by short code. An unknown or
            ' disallowed code leaves the ID at 0, which is stored as NULL.
            strSQL = "SELECT T_KAT_JOURNAL.ID FROM T_KAT_JOURNAL " _
                  & "WHERE T_KAT_JOURNAL.UNZULASSIG=0 " _
                  & "  AND T_KAT_JOURNAL.KURZ = '" & Replace(myElements.ElementAt(i).Element("KAT_JOURNALKURZ").Value.ToString(), Chr(39), "''") & "' "

            If C_Data.Table(strSQL).Rows.Count > 0 Then
                lngID_T_Kat_Journal = C_Data.Table(strSQL).Rows(0).Item(0)
            End If

            ' An empty TIME_FROM stops the whole import with False. Entries written earlier in
            ' this run stay in the database.
            If myElements.ElementAt(i).Element("TIME_FROM").Value.ToString() = "" Then
                LogImpExp.Fehler = "TIME_FROM ist " & IIf(myElements.ElementAt(i).Element("TIME_FROM").Value.ToString() = "", "Leer", myElements.ElementAt(i).Element("TIME_FROM").Value.ToString())
                strMsg = C_Loc.MeldungText("FE-GL-23{Zeit von: " & IIf(myElements.ElementAt(i).Element("TIME_FROM").Value.ToString() = "", "Leer", myElements.ElementAt(i).Element("TIME_FROM").Value.ToString()) & "}")

                Return False
            End If

            Dim lngID_ADR_Journal As Integer = 0
            strSQL = "SELECT ADR_JOURNAL.ID FROM ADR_JOURNAL " _
                & "WHERE ADR_JOURNAL.GUID ='" & Replace(myElements.ElementAt(i).Element("GUID").Value.ToString(), Chr(39), "''") & "'"

            If C_Data.Table(strSQL).Rows.Count > 0 Then
                lngID_ADR_Journal = C_Data.Table(strSQL).Rows(0).Item(0)
            Else
                ' A GUID that is not in the table and is marked as deleted is skipped, so removed
                ' entries are not recreated.
                If IsDeletedRecord("ADR_JOURNAL", myElements.ElementAt(i).Element("GUID").Value.ToString(), myElements.ElementAt(i).Element("DATUM_ANDERUNG").Value.ToString()) Then Continue For
            End If

            ' CDate parses with the current culture, while the SQL below reads the same text as
            ' style 104 (dd.mm.yyyy). Both must accept the file's date format.
            Dim Datum_Anderung_Server = CDate(myElements.ElementAt(i).Element("DATUM_ANDERUNG").Value.ToString())

            If lngID_ADR_Journal = 0 Then

                ' ID_USERS, DATUM and DATUM_ANDERUNG are placeholders here; the follow-up update
                ' below overwrites them with the file values. IDENT_CURRENT returns the last
                ' identity generated for the table by any session.
                strSQL = "INSERT INTO ADR_JOURNAL  " _
                    & "(ID_ADR " _
                    & ",TIME_FROM" _
                        & ",TIME_TO" _
                        & ",BETREFF" _
                        & ",NOTIZ" _
                        & ",ID_T_KAT_JOURNAL" _
                        & ",  ID_USERS" _
                        & ",ID_USERS_ANDERUNG" _
                        & ",DATUM" _
                        & ",DATUM_ANDERUNG" _
                        & ",ENTRY_ID" _
                        & " )  " _
                 & "VALUES ( " & lngID_Adr & "," _
                        & IIf(myElements.ElementAt(i).Element("TIME_FROM").Value.ToString() = "", "NULL", " CONVERT(datetime, '" & Replace(myElements.ElementAt(i).Element("TIME_FROM").Value.ToString(), Chr(39), "''") & "', 104)") & "," _
                        & IIf(myElements.ElementAt(i).Element("TIME_TO").Value.ToString() = "", "NULL", " CONVERT(datetime, '" & Replace(myElements.ElementAt(i).Element("TIME_TO").Value.ToString(), Chr(39), "''") & "', 104)") & "," _
                        & IIf(myElements.ElementAt(i).Element("BETREFF").Value.ToString() = "", "NULL", "'" & Replace(myElements.ElementAt(i).Element("BETREFF").Value.ToString(), Chr(39), "''") & "'") & "," _
                        & IIf(myElements.ElementAt(i).Element("NOTIZ").Value.ToString() = "", "NULL", "'" & Replace(myElements.ElementAt(i).Element("NOTIZ").Value.ToString(), Chr(39), "''") & "'") & "," _
                        & IIf(lngID_T_Kat_Journal = 0, "NULL", lngID_T_Kat_Journal) & "," _
                        & C_SharedData.ID_User & "," _
                        & C_SharedData.ID_User & "," _
                        & " GETDATE() ," _
                        & " GETDATE(), " _
                        & IIf(myElements.ElementAt(i).Element("ENTRY_ID").Value.ToString() = "", "NULL", "'" & Replace(myElements.ElementAt(i).Element("ENTRY_ID").Value.ToString(), Chr(39), "''") & "'") & ")" _
                    & "    SELECT IDENT_CURRENT('ADR_JOURNAL')"

                lngID_ADR_Journal = C_Data.Table(strSQL).Rows(0).Item(0)

            Else

                ' The leading 0 keeps the literal numeric: ID 42 gives "ID =042".
                strSQL = "SELECT DATUM_ANDERUNG FROM ADR_JOURNAL WHERE ID =0" & lngID_ADR_Journal

                Dim Datum_Anderung_Klient = CDate(C_Data.Table(strSQL).Rows(0).Item("DATUM_ANDERUNG"))

                ' Last writer wins. An equal or older change date keeps the local row and skips
                ' the follow-up update and all documents of this entry.
                If Datum_Anderung_Server <= Datum_Anderung_Klient Then
                    Bolret = True
                    Continue For
                Else
                    ' Only content columns change here. Users, GUID and dates come from the
                    ' follow-up update.
                    strSQL = "UPDATE ADR_JOURNAL SET  " _
                        & "ID_ADR =" & lngID_Adr & ", " _
                        & "ID_USERS_ANDERUNG =" & C_SharedData.ID_User & " , " _
                        & " TIME_FROM = " & IIf(myElements.ElementAt(i).Element("TIME_FROM").Value.ToString() = "", "NULL", " CONVERT(datetime, '" & Replace(myElements.ElementAt(i).Element("TIME_FROM").Value.ToString(), Chr(39), "''") & "', 104)") & "," _
                        & " TIME_TO =" & IIf(myElements.ElementAt(i).Element("TIME_TO").Value.ToString() = "", "NULL", " CONVERT(datetime, '" & Replace(myElements.ElementAt(i).Element("TIME_TO").Value.ToString(), Chr(39), "''") & "', 104)") & "," _
                        & " BETREFF =" & IIf(myElements.ElementAt(i).Element("BETREFF").Value.ToString() = "", "NULL", "'" & Replace(myElements.ElementAt(i).Element("BETREFF").Value.ToString(), Chr(39), "''") & "'") & "," _
                        & " NOTIZ = " & IIf(myElements.ElementAt(i).Element("NOTIZ").Value.ToString() = "", "NULL", "'" & Replace(myElements.ElementAt(i).Element("NOTIZ").Value.ToString(), Chr(39), "''") & "'") & "," _
                        & " ID_T_KAT_JOURNAL =" & IIf(lngID_T_Kat_Journal = 0, "NULL", lngID_T_Kat_Journal) & "," _
                        & " ENTRY_ID =" & IIf(myElements.ElementAt(i).Element("ENTRY_ID").Value.ToString() = "", "NULL", "'" & Replace(myElements.ElementAt(i).Element("ENTRY_ID").Value.ToString(), Chr(39), "''") & "'") _
                        & " WHERE ID = 0" & lngID_ADR_Journal

                    C_Data.ExecuteSQL(strSQL)
                End If
            End If



            ' Runs after both insert and update. It copies DATUM_ANDERUNG from the file, so
            ' importing the same file again hits the equal-date skip. An empty user ID falls back
            ' to the current user, and a non-numeric one becomes 0 through Val.
            strSQL = "UPDATE ADR_JOURNAL  SET  " _
                  & "ID_USERS_ANDERUNG =" & IIf(myElements.ElementAt(i).Element("ID_USERS_ANDERUNG").Value.ToString() = "", C_SharedData.ID_User, Val(myElements.ElementAt(i).Element("ID_USERS_ANDERUNG").Value.ToString())) & "," _
                    & " ID_USERS =" & IIf(myElements.ElementAt(i).Element("ID_USERS").Value.ToString() = "", C_SharedData.ID_User, Val(myElements.ElementAt(i).Element("ID_USERS").Value.ToString())) & "," _
                    & " GUID =" & IIf(myElements.ElementAt(i).Element("GUID").Value.ToString() = "", "NULL", "'" & Replace(myElements.ElementAt(i).Element("GUID").Value.ToString(), Chr(39), "''") & "'") & "," _
                    & " DATUM =" & IIf(myElements.ElementAt(i).Element("DATUM").Value.ToString() = "", "NULL", " CONVERT(datetime, '" & Replace(myElements.ElementAt(i).Element("DATUM").Value.ToString(), Chr(39), "''") & "', 104)") & " , " _
                    & " DATUM_ANDERUNG =" & IIf(myElements.ElementAt(i).Element("DATUM_ANDERUNG").Value.ToString() = "", "NULL", " CONVERT(datetime, '" & Replace(myElements.ElementAt(i).Element("DATUM_ANDERUNG").Value.ToString(), Chr(39), "''") & "', 104)") & " , " _
                    & " LAST_ADR_IMP = " _
                    & " CONVERT(datetime, '" & GetTimeImport & "', 104) , " _
                    & " FILE_MSG = @file " _
                    & " WHERE ID =0" & lngID_ADR_Journal

            Dim myDatenElements = From e1 In ObneZo_ADR.Elements("ADRESSES").Elements("DATA_BINARY").Elements("ADR_JOURNAL_BINARY")
                     Where e1.Element("GUID").Value = myElements.ElementAt(i).Element("GUID").Value

            Dim strFILE_MSG As String = ""
            ' With no FILE_MSG element the value is Nothing, which VB compares equal to "", so
            ' NULL is stored.
            If myDatenElements.Any Then
                strFILE_MSG = myDatenElements.Elements("FILE_MSG").Value.ToString()
            End If


            ' Invalid Base64 throws a FormatException here, after the row has already been
            ' written.
            C_Data.ExecuteSQL(strSQL, C_Data.ParBindVarBinary("@file", IIf(strFILE_MSG = "", Nothing, Convert.FromBase64String(strFILE_MSG))))

            ' Only document elements whose own GUID equals the journal entry's GUID are taken.
            Dim myDokumeteElements = From e1 In ObneZo_ADR.Elements("ADRESSES").Elements("DATA_BINARY").Elements("ADR_JOURNAL_BINARY").Elements("ADR_JOURNAL_DOC")
                        Where e1.Element("GUID").Value = myElements.ElementAt(i).Element("GUID").Value

            With myDokumeteElements
                For ii As Integer = 0 To myDokumeteElements.Count - 1

                    Dim lngID_ADR_Journal_Dokumente As Integer = 0
                    strSQL = "SELECT ADR_JOURNAL_DOKUMENTE.ID FROM ADR_JOURNAL_DOKUMENTE " _
                        & "WHERE ADR_JOURNAL_DOKUMENTE.GUID ='" & Replace(.ElementAt(ii).Element("GUID").Value.ToString(), Chr(39), "''") & "'"

                    If C_Data.Table(strSQL).Rows.Count > 0 Then
                        lngID_ADR_Journal_Dokumente = C_Data.Table(strSQL).Rows(0).Item(0)
                    Else
                        ' Deleted documents are skipped the same way as deleted journal entries.
                        If IsDeletedRecord("ADR_JOURNAL_DOKUMENTE", .ElementAt(ii).Element("GUID").Value.ToString(), .ElementAt(ii).Element("DATUM_ANDERUNG").Value.ToString()) Then Continue For
                    End If

                    Dim Datum_Dok_Anderung_Server = CDate(.ElementAt(ii).Element("DATUM_ANDERUNG").Value.ToString())


                    If lngID_ADR_Journal_Dokumente = 0 Then

                        strSQL = "INSERT INTO ADR_JOURNAL_DOKUMENTE  " _
                            & "(ID_ADR_JOURNAL" _
                            & ",ID_USERS" _
                            & ", ID_USERS_ANDERUNG" _
                            & ",DATUM" _
                            & ", DATUM_ANDERUNG" _
                            & ",DOKUMENTE_NAME " _
                            & " )  " _
                                & "VALUES ( " & lngID_ADR_Journal & "," _
                                & C_SharedData.ID_User & "," _
                                 & C_SharedData.ID_User & "," _
                                 & " GETDATE() ," _
                                 & " GETDATE() ," _
                                 & IIf(myDokumeteElements.ElementAt(ii).Element("DOKUMENTE_NAME").Value.ToString() = "", "NULL", "'" & Replace(myDokumeteElements.ElementAt(ii).Element("DOKUMENTE_NAME").Value.ToString(), Chr(39), "''") & "'") & ") " _
                            & " SELECT IDENT_CURRENT('ADR_JOURNAL_DOKUMENTE')  "

                        lngID_ADR_Journal_Dokumente = C_Data.Table(strSQL).Rows(0).Item(0)
                    Else
                        strSQL = "SELECT DATUM_ANDERUNG FROM ADR_JOURNAL_DOKUMENTE WHERE ID =0" & lngID_ADR_Journal_Dokumente
                        Dim Datum_Anderung_Klient = CDate(C_Data.Table(strSQL).Rows(0).Item("DATUM_ANDERUNG"))
                        ' Continue For here moves to the next document, not the next journal
                        ' entry.
                        If Datum_Dok_Anderung_Server <= Datum_Anderung_Klient Then
                            Bolret = True
                            Continue For
                        Else
                            strSQL = "UPDATE ADR_JOURNAL_DOKUMENTE SET  " _
                                & "ID_ADR_JOURNAL =" & lngID_ADR_Journal & ", " _
                                & "ID_USERS_ANDERUNG =" & C_SharedData.ID_User & " ,  " _
                                & "DOKUMENTE_NAME = " & IIf(myDokumeteElements.ElementAt(ii).Element("DOKUMENTE_NAME").Value.ToString() = "", "NULL", "'" & Replace(myDokumeteElements.ElementAt(ii).Element("DOKUMENTE_NAME").Value.ToString(), Chr(39), "''") & "'") _
                                & " WHERE ID = 0" & lngID_ADR_Journal_Dokumente

                            C_Data.ExecuteSQL(strSQL)
                        End If
                    End If

                    ' The document follows the same two-step pattern as the journal entry. Unlike
                    ' FILE_MSG, an empty DOKUMENT decodes to an empty byte array rather than NULL.
                    strSQL = "UPDATE ADR_JOURNAL_DOKUMENTE  SET  " _
                          & "ID_USERS_ANDERUNG =" & IIf(myDokumeteElements.ElementAt(ii).Element("ID_USERS_ANDERUNG").Value.ToString() = "", C_SharedData.ID_User, Val(myDokumeteElements.ElementAt(ii).Element("ID_USERS_ANDERUNG").Value.ToString())) & "," _
                            & " ID_USERS =" & IIf(myDokumeteElements.ElementAt(ii).Element("ID_USERS").Value.ToString() = "", C_SharedData.ID_User, Val(myDokumeteElements.ElementAt(ii).Element("ID_USERS").Value.ToString())) & "," _
                            & " GUID =" & IIf(myDokumeteElements.ElementAt(ii).Element("GUID").Value.ToString() = "", "NULL", "'" & Replace(myDokumeteElements.ElementAt(ii).Element("GUID").Value.ToString(), Chr(39), "''") & "'") & "," _
                            & " DATUM =" & IIf(myDokumeteElements.ElementAt(ii).Element("DATUM").Value.ToString() = "", "NULL", " CONVERT(datetime, '" & Replace(myDokumeteElements.ElementAt(ii).Element("DATUM").Value.ToString(), Chr(39), "''") & "', 104)") & " , " _
                            & " DATUM_ANDERUNG =" & IIf(myDokumeteElements.ElementAt(ii).Element("DATUM_ANDERUNG").Value.ToString() = "", "NULL", " CONVERT(datetime, '" & Replace(myDokumeteElements.ElementAt(ii).Element("DATUM_ANDERUNG").Value.ToString(), Chr(39), "''") & "', 104)") & " , " _
                            & " DOKUMENT = @document " _
                            & " WHERE ID =0" & lngID_ADR_Journal_Dokumente

                    C_Data.ExecuteSQL(strSQL, C_Data.ParBindVarBinary("@document", Convert.FromBase64String(myDokumeteElements.ElementAt(ii).Element("DOKUMENT").Value.ToString())))
                Next
            End With
        Next


        ' Reached only after every entry has been processed or skipped.
        Bolret = True

        LogImpExp.IsSuccessful = True
        Return Bolret


    End Function


End Class
