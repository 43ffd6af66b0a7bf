' Copies groups of settings from one source user to the users listed in the session temp table
' #tmp_Sel_User. Each public Copy method asks for a source through ChooseUser, except
' CopyUsersModels when the caller passes one. It then creates the temp table, adds the single
' target id, runs RunActionCopy with exactly one group flag set and drops the table again.
' RunActionCopy reads its targets only from #tmp_Sel_User, so the table must exist and be filled
' before it is called. All statements for a call run as one batch inside one transaction.
Imports LanviVo.Interfaces
Imports System.Collections.Concurrent
Imports System.Data
Imports System.IO
Imports System.Windows.Forms
Imports LanviVo
Imports ObraBex
Imports ValvaLia
Imports ObneZo.ctlTSPBase

Public Class C_Users

    ''' <summary>
    ''' The id is concatenated straight into the SQL. Because ID is the PRIMARY KEY, adding the same
    ''' id twice makes the second insert fail.
    ''' </summary>
    Public Shared Sub TempTableAddRow(pID_USERS As Integer)
        Call DorlaVex.C_Data.ExecuteSQL("INSERT INTO #tmp_Sel_User (ID) VALUES (" & pID_USERS & ")")
    End Sub
    ''' <summary>
    ''' A # table belongs to the database session that created it. The create, inserts, copy batch
    ''' and drop therefore only work together on one connection, and creating it again before a drop
    ''' fails.
    ''' </summary>
    Public Shared Sub TempTableCreate()
        Call DorlaVex.C_Data.ExecuteSQL("CREATE TABLE #tmp_Sel_User (ID int PRIMARY KEY)")
    End Sub
    ''' <summary>
    ''' RunActionCopy catches errors from its own batch, so the Copy methods reach this drop whether
    ''' the copy succeeded or failed.
    ''' </summary>
    Public Shared Sub TempTableDrop()
        Call DorlaVex.C_Data.ExecuteSQL("DROP TABLE #tmp_Sel_User")
    End Sub
    ''' <summary>
    ''' Shows a single-select grid of all users except the target and returns the chosen id, or 0
    ''' when nothing was chosen; callers treat 0 as cancel.
    ''' </summary>
    Private Shared Function ChooseUser(pFrmParent As System.Windows.Forms.Form, pIdUsers As Integer) As Integer
        Dim rValue As Integer
        Dim strCol As Collection = WfpLocCore.C_Loc.LoadColString(2, "135,136", "")
        Dim strChoose As String = ""

        ' Captions 135 and 136 become the localized headers of the KURZ and LANG columns, and
        ' Aktiv shows 'Nein' for UNZULASSIG=1. The "0" before pIdUsers yields, for example,
        ' "USERS.ID <> 042" for target 42, which SQL reads as 42, so the target is excluded.
        Dim strSQL As String = "SELECT USERS.ID, USERS.KURZ AS [" & strCol("135") & "], USERS.LANG AS [" & strCol("136") & "],(CASE WHEN USERS.UNZULASSIG=1 THEN 'Nein' ELSE 'Ja' END) AS Aktiv" & " FROM USERS WHERE USERS.ID <> 0" & pIdUsers

        ' With multiselect off, strChoose can hold at most one id.
        C_Position.GridHelpMultiselect = False
        If C_Position.GridHelp(pFrmParent, WfpLocCore.C_Loc.MeldungText("IN-BR-01"), strChoose, strSQL) = False Then
            rValue = 0
        Else
            ' The leading "0" turns an empty selection into 0 instead of a conversion error; "17"
            ' becomes "017" and then 17.
            rValue = CInt("0" & strChoose)
        End If

        Return rValue
    End Function
    ''' <summary>
    ''' Copies the path columns and the three path-related FTP profiles. Returns False when no
    ''' source was chosen or the copy failed.
    ''' </summary>
    Public Shared Function CopyUsersPfadangaben(pFrmParent As System.Windows.Forms.Form, pID_USER_Target As Integer) As Boolean
        Dim rValue As Boolean
        Dim idUserSource As Integer
        idUserSource = ChooseUser(pFrmParent, pID_USER_Target)
        If idUserSource = 0 Then
            rValue = False
        Else
            ' The table is created, filled with the one target, consumed by RunActionCopy and
            ' dropped, in that order.
            TempTableCreate()
            TempTableAddRow(pID_USER_Target)
            rValue = RunActionCopy(idUserSource, False, True, False, False, False)
            TempTableDrop()
        End If
        Return rValue
    End Function
    ''' <summary>
    ''' Copies the treeview rights rows and the permission columns on USERS, including the central
    ''' ACL id.
    ''' </summary>
    Public Shared Function CopyUsersRights(pFrmParent As System.Windows.Forms.Form, pID_USER_Target As Integer) As Boolean
        Dim rValue As Boolean
        Dim idUserSource As Integer
        idUserSource = ChooseUser(pFrmParent, pID_USER_Target)
        If idUserSource = 0 Then
            rValue = False
        Else
            TempTableCreate()
            TempTableAddRow(pID_USER_Target)
            rValue = RunActionCopy(idUserSource, True, False, False, False, False)
            TempTableDrop()
        End If
        Return rValue
    End Function
    ''' <summary>
    ''' Replaces the target's TSP_USERS_ACL entries with the source's.
    ''' </summary>
    Public Shared Function CopyUsersACL(pFrmParent As System.Windows.Forms.Form, pID_USER_Target As Integer) As Boolean
        Dim rValue As Boolean
        Dim idUserSource As Integer
        idUserSource = ChooseUser(pFrmParent, pID_USER_Target)
        If idUserSource = 0 Then
            rValue = False
        Else
            TempTableCreate()
            TempTableAddRow(pID_USER_Target)
            rValue = RunActionCopy(idUserSource, False, False, True, False, False)
            TempTableDrop()
        End If
        Return rValue
    End Function
    ''' <summary>
    ''' Copies the source's personal VIEW_/SEL_ models. Unlike the other Copy methods, the source
    ''' can be preset by the caller.
    ''' </summary>
    Public Shared Function CopyUsersModels(pFrmParent As System.Windows.Forms.Form, pID_USER_Target As Integer, Optional pID_USER_Source As Integer = 0) As Boolean
        Dim rValue As Boolean
        Dim idUserSource As Integer
        ' A source the caller already chose is copied from; otherwise the user is asked for one.
        idUserSource = If(pID_USER_Source <> 0, pID_USER_Source, ChooseUser(pFrmParent, pID_USER_Target))
        If idUserSource = 0 Then
            rValue = False
        Else
            TempTableCreate()
            TempTableAddRow(pID_USER_Target)
            rValue = RunActionCopy(idUserSource, False, False, False, True, False)
            TempTableDrop()
        End If
        Return rValue
    End Function
    ''' <summary>
    ''' Replaces the target's USERS_LAYOUT row or rows with the source's.
    ''' </summary>
    Public Shared Function CopyUsersAppearance(pFrmParent As System.Windows.Forms.Form, pID_USER_Target As Integer) As Boolean
        Dim rValue As Boolean
        Dim idUserSource As Integer
        idUserSource = ChooseUser(pFrmParent, pID_USER_Target)
        If idUserSource = 0 Then
            rValue = False
        Else
            TempTableCreate()
            TempTableAddRow(pID_USER_Target)
            rValue = RunActionCopy(idUserSource, False, False, False, False, True)
            TempTableDrop()
        End If
        Return rValue
    End Function


    ''' <summary>
    ''' Appends SQL for each group whose flag is True, so several groups can be combined in one
    ''' call. Each group writes to every id in #tmp_Sel_User. Returns True only when the batch ran.
    ''' With all flags False nothing is executed and the result is False.
    ''' </summary>
    Public Shared Function RunActionCopy(ID_USER_Source As Integer, bolRechteZuordnung As Boolean, bolPfadangabenZuorden As Boolean, bolAclZuordnung As Boolean, bolModeleZuordnung As Boolean, bolAppearanceZuordnung As Boolean) As Boolean
        Dim rValue As Boolean = False
        Dim strColSQL As ArrayList = New ArrayList()
        If bolRechteZuordnung = True Then

            ' Deleting first makes the following insert a full replacement instead of adding
            ' duplicates.
            strColSQL.Add("DELETE FROM USERS_TREEVIEW WHERE ID_USERS IN (SELECT ID FROM #tmp_Sel_User)")
            ' Each target row is paired with every treeview row of the source, so n targets and m
            ' source rows insert n×m rows.
            strColSQL.Add("INSERT INTO USERS_TREEVIEW (ID_USERS, LESEN,SCHREIBEN,WEB, TREEVIEW) SELECT A.ID,UT.LESEN, UT.SCHREIBEN,UT.WEB,UT.TREEVIEW   FROM #tmp_Sel_User A INNER JOIN USERS_TREEVIEW UT ON UT.ID_USERS = " & ID_USER_Source)

            ' USERS is joined to itself as U on the source id. Because this is a LEFT JOIN, a
            ' source id without a USERS row sets these columns to NULL on the targets.
            ' DATUM_ANDERUNG is stamped with the server time.
            strColSQL.Add("UPDATE USERS SET USERS.ID_ACL_ZENTRALE  =U.ID_ACL_ZENTRALE,USERS.GLOBAL_MODEL = U.GLOBAL_MODEL,USERS.SUBLEVELS_MODELL = U.SUBLEVELS_MODELL,USERS.SPALTEN_BESCHREIBUNG = U.SPALTEN_BESCHREIBUNG,USERS.AUSGANGSRECHNUNG_DEAKTIVE= U.AUSGANGSRECHNUNG_DEAKTIVE,USERS.MANUELLE_RECHNUNGSSPEREE = U.MANUELLE_RECHNUNGSSPEREE,USERS.HAB_SERIENANDERUNG = U.HAB_SERIENANDERUNG,USERS.AUFTRAGSSTAMMFILTER = U.AUFTRAGSSTAMMFILTER" & vbTab & ",USERS.FILTERSPERREN = U.FILTERSPERREN,USERS.VERSANDPROFIL = U.VERSANDPROFIL,USERS.RAHMENVERTRAG = U.RAHMENVERTRAG,USERS.VERSCHIEBEN_ACL = U.VERSCHIEBEN_ACL,USERS.REPORT_EDIT = U.REPORT_EDIT,USERS.KOMBI_MODEL = U.KOMBI_MODEL,USERS.PREISE_EDIT = U.PREISE_EDIT,USERS.HAB_PREIS_VON_VETRAG = U.HAB_PREIS_VON_VETRAG,CUSTOM_NODE_EDIT = U.CUSTOM_NODE_EDIT,DATUM_ANDERUNG = GETDATE() FROM USERS LEFT JOIN USERS U ON U.ID = " & ID_USER_Source & " WHERE USERS.ID IN (SELECT ID FROM #tmp_Sel_User)")

        End If

        If bolPfadangabenZuorden = True Then
            'alle Pfadangaben
            strColSQL.Add("UPDATE USERS SET USERS.PFAD_ELDAT =U.PFAD_ELDAT,USERS.PFAD_JALVEVIA = U.PFAD_JALVEVIA,USERS.PFAD_MOBILNG = U.PFAD_MOBILNG,USERS.PFAD_WFP = U.PFAD_WFP,USERS.PFAD_ELDAT_SMART= U.PFAD_ELDAT_SMART,USERS.PFAD_STEH = U.PFAD_STEH,USERS.PFAD_MOBIL = U.PFAD_MOBIL,USERS.PFAD_STEH_STAMMDATEN = U.PFAD_STEH_STAMMDATEN,DATUM_ANDERUNG = GETDATE() FROM USERS LEFT JOIN USERS U ON U.ID = " & ID_USER_Source & " WHERE USERS.ID IN (SELECT ID FROM #tmp_Sel_User)")

            'FTP-Benutzerprofile
            strColSQL.Add("DELETE FROM EINST_FTP WHERE ID_USERS IN (SELECT ID FROM #tmp_Sel_User) And PROPERTY_NAME IN ('PFAD_MOBILNG', 'PFAD_STEH', 'PFAD_STEH_STAMMDATEN')")
            strColSQL.Add("INSERT INTO EINST_FTP (PROPERTY_NAME, ID_USERS, URL_PATH, USERNAME, PASSWORD, UNZULASSIG, DIRECTORY, USE_SSL, PASSIVE_MODE, USE_SFTP) SELECT EINST_FTP.PROPERTY_NAME,A.ID,EINST_FTP.URL_PATH,EINST_FTP.USERNAME,EINST_FTP.PASSWORD,EINST_FTP.UNZULASSIG,EINST_FTP.DIRECTORY,EINST_FTP.USE_SSL,EINST_FTP.PASSIVE_MODE, EINST_FTP.USE_SFTP FROM #tmp_Sel_User A INNER JOIN EINST_FTP ON EINST_FTP.ID_USERS = " & ID_USER_Source & " AND EINST_FTP.PROPERTY_NAME IN ('PFAD_MOBILNG', 'PFAD_STEH', 'PFAD_STEH_STAMMDATEN')")
        End If

        If bolAppearanceZuordnung = True Then
            Dim strCol As String = ""
            Dim strWhere As String = ""
            If ID_USER_Source <> 0 Then
                strWhere = " USERS_LAYOUT.ID_USERS = " & ID_USER_Source
            End If

            ' This query only supplies the column names of USERS_LAYOUT, so layout columns added
            ' later are copied without changes here.
            Dim tblLayout As DataTable = DorlaVex.C_Data.Table(" SELECT TOP 1 * FROM USERS_LAYOUT ")

            For i = 0 To tblLayout.Columns.Count - 1
                Dim col As String = tblLayout.Columns(i).ColumnName

                If col <> "ID" AndAlso col <> "ID_USERS" Then
                    ' Each name gets a "{0}" placeholder, giving for example "{0}A,{0}B". The
                    ' insert at 244 formats it with "" for the target column list and with
                    ' "USERS_LAYOUT." for the select list. ID and ID_USERS are skipped because
                    ' ID_USERS is set from A.ID.
                    strCol = strCol & If(strCol = "", "", ",") & "{0}" & tblLayout.Columns(i).ColumnName
                End If

            Next

            tblLayout = Nothing

            strColSQL.Add("DELETE FROM USERS_LAYOUT WHERE ID_USERS IN (SELECT ID FROM #tmp_Sel_User) ")
            ' With source 0 the join matches layout rows whose ID_USERS IS NULL instead of a
            ' user's row.
            strColSQL.Add("INSERT INTO USERS_LAYOUT (ID_USERS ," & String.Format(strCol, "") & ") SELECT A.ID ," & String.Format(strCol, "USERS_LAYOUT.") & " FROM #tmp_Sel_User A INNER JOIN USERS_LAYOUT ON USERS_LAYOUT.ID_USERS  " & If(ID_USER_Source = 0, "  IS NULL ", " = " & ID_USER_Source))
        End If

        If bolAclZuordnung = True Then

            strColSQL.Add("DELETE FROM TSP_USERS_ACL WHERE ID_USERS IN (SELECT ID FROM #tmp_Sel_User)")


            ' The target's ACL list becomes an exact copy of the source's, since its old entries
            ' were deleted just before.
            strColSQL.Add("INSERT INTO TSP_USERS_ACL (ID_USERS,ID_ACL) SELECT A.ID,TSP_USERS_ACL.ID_ACL FROM #tmp_Sel_User A INNER JOIN TSP_USERS_ACL ON TSP_USERS_ACL.ID_USERS = " & ID_USER_Source)
        End If

        ' Only personal models are affected: rows without an ACL, not global, and with RELATION
        ' matching 'VIEW_%' or 'SEL_%'.
        If bolModeleZuordnung = True Then
            'Modele Standartmodelle löschen
            strColSQL.Add("UPDATE MODELS SET STANDART=0 WHERE ID_USERS IN (SELECT ID FROM #tmp_Sel_User) AND ID_ACL Is NULL AND GLOBAL_MODEL = 0 And (RELATION Like 'VIEW_%' or RELATION like 'SEL_%')")
            'Modele updaten
            strColSQL.Add("UPDATE MODELS SET MODELS.DATUM_ANDERUNG = GETDATE(),MODELS.ID_USERS_ANDERUNG = A.ID,MODELS.MODEL =  Source.MODEL,MODELS.DX_MODEL =  Source.DX_MODEL,MODELS.DX_MODEL_BIN =  Source.DX_MODEL_BIN,MODELS.STANDART =  Source.STANDART FROM MODELS Source INNER JOIN #tmp_Sel_User A ON Source.ID_USERS = " & ID_USER_Source & " AND Source.ID_ACL Is NULL And Source.GLOBAL_MODEL = 0 AND ( Source.RELATION Like 'VIEW_%' OR Source.RELATION like 'SEL_%') INNER JOIN MODELS ON MODELS.RELATION = Source.RELATION And MODELS.NAME = Source.NAME AND MODELS.ID_USERS = A.ID AND MODELS.ID_ACL Is NULL And MODELS.GLOBAL_MODEL = 0 AND (MODELS.RELATION Like 'VIEW_%' or MODELS.RELATION like 'SEL_%')")
            'Modele neue einfügen
            strColSQL.Add("INSERT INTO MODELS (NAME,RELATION,STANDART,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG,MODEL,DX_MODEL,DX_MODEL_BIN) SELECT Source.NAME,Source.RELATION,Source.STANDART,A.ID,A.ID,GETDATE(),GETDATE(),Source.MODEL,Source.DX_MODEL,Source.DX_MODEL_BIN FROM MODELS Source INNER JOIN #tmp_Sel_User A ON Source.ID_USERS = " & ID_USER_Source & " AND Source.ID_ACL Is NULL And Source.GLOBAL_MODEL = 0 AND ( Source.RELATION Like 'VIEW_%' OR Source.RELATION like 'SEL_%') LEFT JOIN MODELS ON MODELS.RELATION = Source.RELATION And MODELS.NAME = Source.NAME AND MODELS.ID_USERS = A.ID AND MODELS.ID_ACL Is NULL And MODELS.GLOBAL_MODEL = 0 AND (MODELS.RELATION Like 'VIEW_%' or MODELS.RELATION like 'SEL_%') WHERE MODELS.ID IS NULL")
        End If


        ' All collected statements are joined with line breaks into one batch, so either every
        ' group is applied or the whole batch is rolled back.
        If strColSQL.Count <> 0 Then
            Try
                DorlaVex.C_Data.BeginTransaction()
                DorlaVex.C_Data.ExecuteSQL(Join(strColSQL.ToArray, vbCrLf))
                rValue = True
                DorlaVex.C_Data.Commit()
            Catch ex As Exception
                DorlaVex.C_Data.Rollback()
                C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.error, "", "")
            End Try

        End If

        Return rValue
    End Function

End Class
