' Imports a contact-person XML export into the ADR_ANSPRECH table and sets the ADR_WB references
' to ADR rows. SyncTableADR_ANSP_ALL walks every ADR row of the dataset and resolves its database
' ID by GUID. For each ADR_ANSPRECH node of that address, it resolves the contact's own ADR ID,
' then finds or inserts the row, updates it when the XML is newer, and stamps import metadata.
' SyncTableADR_WB_WBFG takes GUID pairs and writes one ADR ID into each matching ADR_WB row. Both
' functions leave the last SQL text in strSQL and report table, record GUID and outcome through
' LogImpExp.
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Partial Public Class C_SyncADR

    ''' <summary>
    ''' Returns False and stops at the first address or contact GUID that cannot be resolved;
    ''' LogImpExp.IsSuccessful is set only when every row has been processed.
    ''' </summary>
    Public Function SyncTableADR_ANSP_ALL(ByVal ObneZo_ADR As XDocument, ByVal dsADR As DataSet, ByRef strMsg As String, _
                                  ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean

        SyncTableADR_ANSP_ALL = False
        LogImpExp.Table = "ADR_ANSPRECH"
        Dim intID_ADR As Integer = 0
        For i As Integer = 0 To dsADR.Tables("ADR").Rows.Count - 1
            Dim drADR As DataRow = dsADR.Tables("ADR").Rows(i)
            SyncTableADR_ANSP_ALL = False
            intID_ADR = 0
            ' The parent address must already exist in the database; if it does not, the jump to
            ' lbl_false abandons all remaining rows, not just this one.
            strSQL = "SELECT ADR.ID FROM ADR WHERE ADR.GUID ='" & Replace(drADR("GUID").ToString, "'", "''") & "'"
            If C_Data.Table(strSQL).Rows.Count > 0 Then
                intID_ADR = C_Data.Table(strSQL).Rows(0).Item(0)
            Else
                GoTo lbl_false
            End If
            ' Matches ADR_ANSPRECH elements at any depth below ADRESSES/DATA/ADR whose ADR_GUID
            ' child equals this row's GUID.
            Dim XNode_ADR_ANSPRECH = From X In (ObneZo_ADR...<ADRESSES>...<DATA>...<ADR>...<ADR_ANSPRECH>) Where X.Element("ADR_GUID") = drADR("GUID").ToString
            ' An address without contact nodes counts as synced.
            If XNode_ADR_ANSPRECH.Any() = False Then
                SyncTableADR_ANSP_ALL = True
            Else
                For j As Integer = 0 To XNode_ADR_ANSPRECH.Count - 1
                    Dim intID_ADRANSPP As Integer = 0
                    Dim intID As Integer = 0
                    With XNode_ADR_ANSPRECH(j)
                        LogImpExp.GuidRec = .Element("GUID").Value.ToString
                        '*** ADR_ANSPRECH Daten  
                        Dim dt As DataTable = C_Data.Table("SELECT ADR.ID FROM ADR WHERE GUID ='" & Replace(.Element("ANSPP_GUID").Value.ToString, "'", "''") & "'")
                        If dt.Rows.Count > 0 Then
                            intID_ADRANSPP = dt.Rows(0).Item(0)
                        Else
                            SyncTableADR_ANSP_ALL = False
                            ' An empty ANSPP_GUID is logged as "Leer" so the message never ends in
                            ' a blank.
                            LogImpExp.Fehler = "Ansprechpartner (ADR.ID) ist nicht gefunden,  GUID: " & IIf(XNode_ADR_ANSPRECH(j).Element("ANSPP_GUID").Value.ToString = "", "Leer", XNode_ADR_ANSPRECH(j).Element("ANSPP_GUID").Value.ToString)
                            '  24.08.2021
                            strMsg = C_Loc.MeldungText("FE-GL-23{Ansp: " & IIf(XNode_ADR_ANSPRECH(j).Element("ANSPP_GUID").Value.ToString = "", "Leer", XNode_ADR_ANSPRECH(j).Element("ANSPP_GUID").Value.ToString) & "}")
                            GoTo lbl_false
                        End If
                        dt = Nothing
                        ' First looks up the link row by its own GUID; the fallback matches on the
                        ' pair (contact ADR ID, parent address GUID), so a row that exists under
                        ' another GUID is reused and gets the XML GUID in the later update.
                        strSQL = "SELECT ADR_ANSPRECH.ID FROM ADR_ANSPRECH WHERE GUID ='" & Replace(.Element("GUID").Value.ToString, "'", "''") & "'"
                        If C_Data.Table(strSQL).Rows.Count > 0 Then
                            intID = C_Data.Table(strSQL).Rows(0).Item(0)
                        Else
                            ' The leading "0" keeps the literal numeric even when appended, e.g.
                            ' intID_ADRANSPP = 42 gives "ID_ADR_ANSPP =042", which SQL reads as
                            ' 42.
                            strSQL = "SELECT ADR_ANSPRECH.ID FROM ADR_ANSPRECH WHERE ID_ADR_ANSPP =0" & intID_ADRANSPP & " AND ADR_ANSPRECH.ID_ADR IN ( SELECT ID FROM ADR WHERE GUID ='" & Replace(XNode_ADR_ANSPRECH(j).Element("ADR_GUID").Value.ToString, "'", "''") & "' )"
                            If C_Data.Table(strSQL).Rows.Count > 0 Then
                                intID = C_Data.Table(strSQL).Rows(0).Item(0)
                            Else
                                ' Ist der Datensatz schon einmal gelöscht worden ?
                                If IsDeletedRecord("ADR_ANSPRECH", XNode_ADR_ANSPRECH(j).Element("GUID").Value.ToString, XNode_ADR_ANSPRECH(j).Element("DATUM_ANDERUNG").Value.ToString) Then Continue For

                            End If
                        End If
                        ' An empty change date becomes the current time, which makes the node look
                        ' newer than almost any stored date, so an existing row is then updated.
                        Dim dtmLetzteAenderung As DateTime = CDate(IIf(XNode_ADR_ANSPRECH(j).Element("DATUM_ANDERUNG").Value.ToString = "", Date.Now, XNode_ADR_ANSPRECH(j).Element("DATUM_ANDERUNG").Value.ToString))

                        Select Case intID
                            ' The new row starts with the current user and server time;
                            ' SCOPE_IDENTITY returns its ID so the common update below targets it.
                            ' The STANDART text is converted to Boolean by IIf.
                            Case 0  '*** Zeile ist nicht vorhanden, insert  
                                strSQL = "INSERT INTO ADR_ANSPRECH "
                                strSQL &= " (ID_USERS, ID_USERS_ANDERUNG,DATUM, DATUM_ANDERUNG,ID_ADR, ID_ADR_ANSPP,"
                                strSQL &= " STANDART )"
                                strSQL &= " VALUES ( " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE() , GETDATE() ,"
                                strSQL &= intID_ADR & ", " & intID_ADRANSPP & ","
                                strSQL &= IIf(XNode_ADR_ANSPRECH(j).Element("STANDART").Value.ToString, 1, 0)
                                strSQL &= ")  SELECT SCOPE_IDENTITY() "
                                intID = C_Data.Table(strSQL).Rows(0).Item(0)
                            Case Is > 0

                                '*** Zeile vorhanden, Auf Aktualität prüfen und ggf updaten
                                strSQL = "SELECT DATUM_ANDERUNG FROM ADR_ANSPRECH WHERE ID =0" & intID
                                ' The row was found above, so Rows(0) exists; a NULL change date
                                ' maps to Date.MinValue, so any incoming date counts as newer.
                                Dim objLetzteAenderungAusDB As Object = C_Data.Table(strSQL).Rows(0).Item("DATUM_ANDERUNG")
                                Dim dtmdtmLetzteAenderungAusDB As DateTime = If(IsDBNull(objLetzteAenderungAusDB), Date.MinValue, CDate(objLetzteAenderungAusDB))
                                '  *** Datensatz aktuell ? 
                                If dtmLetzteAenderung <= dtmdtmLetzteAenderungAusDB Then '  Datensatz aktuell, nächster Datensatz
                                    SyncTableADR_ANSP_ALL = True
                                    Continue For
                                End If
                                strSQL = "UPDATE  ADR_ANSPRECH SET "
                                strSQL &= " ID_USERS_ANDERUNG =" & C_SharedData.ID_User & ","
                                strSQL &= " ID_ADR =" & intID_ADR & ", "
                                strSQL &= " ID_ADR_ANSPP =" & intID_ADRANSPP & ","
                                strSQL &= " STANDART =" & IIf(XNode_ADR_ANSPRECH(j).Element("STANDART").Value.ToString, 1, 0) & ""
                                strSQL &= " WHERE ID =0" & intID
                                C_Data.ExecuteSQL(strSQL)
                        End Select
                        '*** Datensatz updaten
                        strSQL = "UPDATE ADR_ANSPRECH  SET "
                        strSQL &= " ID_USERS_ANDERUNG =" & ImportUserId(XNode_ADR_ANSPRECH(j).Element("ID_USERS_ANDERUNG").Value.ToString) & ","
                        strSQL &= " ID_USERS =" & ImportUserId(XNode_ADR_ANSPRECH(j).Element("ID_USERS").Value.ToString) & ","
                        strSQL &= " GUID =" & IIf(XNode_ADR_ANSPRECH(j).Element("GUID").Value.ToString = "", "NULL", "'" & Replace(XNode_ADR_ANSPRECH(j).Element("GUID").Value.ToString, "'", "''") & "'") & ","
                        strSQL &= " DATUM =" & IIf(XNode_ADR_ANSPRECH(j).Element("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(XNode_ADR_ANSPRECH(j).Element("DATUM").Value.ToString, "'", "''") & "', 104)") & " , "
                        strSQL &= " DATUM_ANDERUNG =" & IIf(XNode_ADR_ANSPRECH(j).Element("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(XNode_ADR_ANSPRECH(j).Element("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , "
                        strSQL &= " LAST_ADR_IMP =  CONVERT(datetime, '" & GetTimeImport() & "', 104) "
                        strSQL &= " WHERE ID =0" & intID
                        C_Data.ExecuteSQL(strSQL)
                        '*************************************************************
                        '*** wenn STANDART ist dan bei allen anderen auf 0 setzen
                        If XNode_ADR_ANSPRECH(j).Element("STANDART").Value.ToString Then
                            strSQL = "UPDATE ADR_ANSPRECH  SET "
                            strSQL &= " ID_USERS_ANDERUNG =" & ImportUserId(XNode_ADR_ANSPRECH(j).Element("ID_USERS_ANDERUNG").Value.ToString) & ","
                            strSQL &= " STANDART = 0,"
                            strSQL &= " DATUM_ANDERUNG =" & IIf(XNode_ADR_ANSPRECH(j).Element("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(XNode_ADR_ANSPRECH(j).Element("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , "
                            strSQL &= " LAST_ADR_IMP =  CONVERT(datetime, '" & GetTimeImport() & "', 104) "
                            ' Excludes the current row by ID and limits the reset to rows linked
                            ' to intID_ADR.
                            strSQL &= " WHERE ID <>0" & intID & " AND  ID_ADR =" & intID_ADR
                            C_Data.ExecuteSQL(strSQL)

                        End If
                    End With
                Next
            End If
        Next
        '*****  Erflogsmeldung
        SyncTableADR_ANSP_ALL = True
        ' Reached only when the loop finishes; every jump to lbl_false skips this flag.
        LogImpExp.IsSuccessful = True
' Shared exit for the failure jumps; the function value is still False there.
lbl_false:
        Return SyncTableADR_ANSP_ALL

    End Function

    ''' <summary>
    ''' Each alWBFG entry is indexable: element 0 is an ADR_WB GUID and element 1 an ADR GUID; an
    ''' empty list returns True right away.
    ''' </summary>
    Public Function SyncTableADR_WB_WBFG(ByVal ObneZo_ADR As XDocument, ByVal alWBFG As ArrayList,
     ByRef strErrMsg As String, ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean

        SyncTableADR_WB_WBFG = False
        LogImpExp.Table = "ADR_WB"
        strSQL = ""
        If alWBFG.Count = 0 Then
            SyncTableADR_WB_WBFG = True : Exit Function
        End If
        For i As Integer = 0 To alWBFG.Count - 1
            SyncTableADR_WB_WBFG = False
            Dim wb_guid As String = CStr(alWBFG(i)(0))
            Dim wbfg_guid As String = CStr(alWBFG(i)(1))
            LogImpExp.GuidRec = wb_guid
            Dim iID_WB As Integer = 0
            Dim idWbfg As Integer = 0
            strSQL = "SELECT ID FROM ADR_WB WHERE GUID ='" & Replace(wb_guid, "'", "''") & "'"
            Dim dt As DataTable = C_Data.Table(strSQL)
            ' Unmatched GUIDs leave the IDs at 0, which the check below uses to skip the pair.
            If dt.Rows.Count > 0 Then iID_WB = dt.Rows(0).Item(0)
            dt = Nothing
            strSQL = "SELECT ID FROM ADR WHERE GUID ='" & Replace(wbfg_guid, "'", "''") & "'"
            Dim dtWbfg As DataTable = C_Data.Table(strSQL)
            If dtWbfg.Rows.Count > 0 Then
                idWbfg = dtWbfg.Rows(0).Item(0)

            End If
            dtWbfg = Nothing

            ' A pair is written only when both sides resolve; unresolved pairs are skipped without
            ' an error and the function still returns True.
            If idWbfg <> 0 And iID_WB <> 0 Then
                strSQL = " UPDATE ADR_WB  SET ID_ADR_WBFBG =0" & idWbfg & " WHERE ID =0" & iID_WB
                ' The UPDATE is sent through C_Data.Table; its result set is discarded.
                C_Data.Table(strSQL)
            End If
        Next

        '*****  Erflogsmeldung
        SyncTableADR_WB_WBFG = True
        LogImpExp.IsSuccessful = True

    End Function

    ''' <summary>
    ''' An empty value falls back to the current user's ID; otherwise the text is parsed as a Long
    ''' with the invariant culture and formatted again, so only an integer literal reaches the SQL
    ''' text and non-numeric input throws a FormatException.
    ''' </summary>
    Private Function ImportUserId(ByVal strValue As String) As String
        If strValue = "" Then Return "" & C_SharedData.ID_User
        Return Long.Parse(strValue, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
