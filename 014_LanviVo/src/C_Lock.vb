' Manages shared record locks and license seats in the LOCK_USERS table, so that two users do not
' edit the same record and a module's seat count is not exceeded. LockOn reads the existing lock
' rows for a column and ID, clears rows of users who have no live database session (through
' IsUserInDB and LogOut), reports a holder by looking up a label for the record, and inserts its
' own row only when no other live user holds one. LockOff deletes that row again. LockOn_Lizenz
' compares the holders of a license module with the count Lizenz returns and frees seats of users
' that UsersInDB no longer finds. For the two product names tested at the top of each method, rows
' also carry machine name and process ID, and deleteLocksWithDeprecatedProcessIDs removes rows of
' processes no longer running on this machine.
Imports DorlaVex
Imports Microsoft.Data.SqlClient

Public Class C_Lock

    ''' <summary>
    ''' Shortcut that always allows messages; pShowMsg only changes anything in the process-tracking
    ''' branch, because the other branch shows its messages unconditionally.
    ''' </summary>
    Public Shared Function LockOn(pDbColumn As String, pId As Integer) As Boolean
        Return LockOn(pDbColumn, pId, True)
    End Function

    ''' <summary>
    ''' Returns True when the caller may edit the record, including when it already held the lock
    ''' itself. Every existing lock row is visited in turn. Rows of departed users are removed, and
    ''' a row of another live user turns the result to False. A new lock row is inserted only if the
    ''' result is still True and no row belonged to the caller.
    ''' </summary>
    Public Shared Function LockOn(pDbColumn As String, pId As Integer, pShowMsg As Boolean) As Boolean

        ' Despite its name, this flag is set when an existing row belongs to the caller's own
        ' session. It then suppresses a second insert while the result stays True.
        Dim LockedByOther As Boolean = False
        Dim lock As Boolean = True

        'Physical Lock einrichten
        If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then

            ' pDbColumn is spliced in as a column name of LOCK_USERS, so it must be one of that
            ' table's lock columns, or the query fails. Machine and process are read so that
            ' another instance of the same user counts as a foreign holder.
            Dim data As DataTable = C_data.Table("SELECT LOCK_USERS.ID_USERS,USERS.KURZ,LOCK_USERS.ID,LOCK_USERS.ID_PROCESS,LOCK_USERS.MACHINE_NAME FROM LOCK_USERS  INNER JOIN USERS ON LOCK_USERS.ID_USERS = USERS.ID  WHERE LOCK_USERS." & pDbColumn & " = " & pId)

            For i As Integer = 0 To data.Rows.Count - 1

                Dim bez As String = ""

                ' Own lock only when user, process and machine all match. Example: user 4 on the
                ' same machine but with a different process ID falls through to the other branches
                ' and is treated like another user.
                If CDbl(data.Rows(i).Item("ID_USERS").ToString) = ID_User And CDbl(data.Rows(i).Item("ID_PROCESS").ToString) = ID_Process And data.Rows(i).Item("MACHINE_NAME").ToString = MachineName Then
                    'Selbe User,Prozess-ID, Maschine
                    LockedByOther = True
                ElseIf Not IsUserInDB(CInt(data.Rows(i).Item("ID_USERS"))) Then
                    'User ist nicht mehr in Datenbank kann also ausgeloggt werden
                    LogOut(CInt(data.Rows(i).Item("ID_USERS")))
                Else
                    'LOCK für sich selbst?
                    Select Case pDbColumn
                        Case "ID_ADR"
                            ' FirstCell turns a missing record or a null label into "", which then
                            ' takes the refusal path below.
                            bez = FirstCell(C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE ID = " & pId))
                        Case "ID_HAB_KOPF"
                            bez = FirstCell(C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pId))
                        Case "ID_RECH_KOPF"
                            bez = FirstCell(C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & pId))
                        Case "ID_VERTRAG_KOPF"
                            bez = FirstCell(C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & pId))
                        Case "ID_BEREITSMELDUNG"
                            bez = FirstCell(C_Data.Table("SELECT NUMMER FROM BEREITSMELDUNG WHERE ID = " & pId))
                        Case "ID_TRANSPORTAUFTRAG"
                            bez = FirstCell(C_Data.Table("SELECT NUMMER FROM TRANSPORTAUFTRAG WHERE ID = " & pId))
                        Case "ID_LIEFERSCHEIN"
                            bez = FirstCell(C_Data.Table("SELECT NUMMER FROM LIEFERSCHEIN WHERE ID = " & pId))
                        Case "ID_ARTIKELVORRAT"
                            bez = FirstCell(C_Data.Table("SELECT NUMMER FROM ARTIKELVORRAT WHERE ID = " & pId))
                        Case "ID_ANLIEFERBESTAETIGUNG"
                            bez = FirstCell(C_Data.Table("SELECT NUMMER FROM ANLIEFERBESTAETIGUNG WHERE ID = " & pId))
                        Case "ID_SUPPLYCHAIN"
                            bez = FirstCell(C_Data.Table("SELECT NAME FROM SUPPLYCHAIN WHERE ID = " & pId))
                    End Select
                    ' An empty label means the column is not listed above, the record's label is
                    ' blank or the record was deleted. The lock is refused at once, and later rows
                    ' are left unchecked.
                    If bez = "" Then
                        If Application.ProductName = "WinforstPro NG PHA" Then
                            If pShowMsg Then
                                ' Messages appear only in "WinforstPro NG PHA" with pShowMsg set;
                                ' "ObneZoPHA_Actions" never shows them.
                                C_MssgBox.Meldung("IN-GL-02", ucMssgBoxTyp.Info, "", "")
                            End If
                        End If
                        ' Returning here skips the remaining rows and the insert, so no lock row
                        ' is written.
                        lock = False
                        Return lock
                    Else
                        If Application.ProductName = "WinforstPro NG PHA" Then
                            If pShowMsg Then
                                ' FE-GL-09 receives the record label and the holder's KURZ in
                                ' braces. The loop keeps running, so later stale rows are still
                                ' logged out even though the lock is already refused.
                                C_MssgBox.Meldung("FE-GL-09{" & bez & "}{" & data.Rows(i).Item("KURZ") & "}", ucMssgBoxTyp.Fehler, "", "")
                            End If
                        End If
                    End If
                    ' Any live foreign holder with a known label makes the whole call return
                    ' False, whatever the other rows contain.
                    lock = False
                End If
            Next
            ' Reaching here with lock still True means every row was either the caller's own or
            ' belonged to a user without a session (and was removed).
            data = Nothing

            If lock And LockedByOther = False Then
                Try
                    ' The insert records process ID and machine name as well, which LockOff and
                    ' deleteLocksWithDeprecatedProcessIDs later match on.
                    C_Data.ExecuteSQL("wfp_LOCK_USERS_INS", C_Data.ParBindInt32("ID_USERS", ID_User), C_Data.ParBindInt32("ID", pId), C_Data.ParBindNVarCh("COLUMN", 30, pDbColumn), C_Data.ParBindInt32("ID_PROCESS", ID_Process), C_Data.ParBindNVarCh("MACHINE_NAME", 100, MachineName))
                Catch ex As Exception
                    ' An insert failure is only shown to the user; lock stays True, so the caller
                    ' proceeds without a stored lock row.
                    MsgBox(ex.Message)
                End Try
            End If
        Else
            ' Branch for all other product names: rows carry no process or machine, so ownership
            ' is decided by user ID alone.
            Dim dt As DataTable = C_Data.Table("SELECT LOCK_USERS.ID_USERS,USERS.KURZ,LOCK_USERS.ID FROM LOCK_USERS  INNER JOIN USERS ON LOCK_USERS.ID_USERS = USERS.ID  WHERE LOCK_USERS." & pDbColumn & " = " & pId)


            For i As Integer = 0 To dt.Rows.Count - 1
                ' Any row of the same user counts as the caller's own, even from another
                ' workstation.
                If dt.Rows(i).Item("ID_USERS") = ID_User Then
                    'Selber User
                    LockedByOther = True
                Else
                    'User ist nicht in Datenbank kann also ausgeloggt werden
                    If Not IsUserInDB(CInt(dt.Rows(i).Item("ID_USERS"))) Then
                        LogOut(CInt(dt.Rows(i).Item("ID_USERS")))
                    Else
                        Dim dtbez As New DataTable
                        ' The label query depends on both the product name and the column. A
                        ' product or column with no case here leaves dtbez as the empty table
                        ' created above, which leads to IN-GL-02 and a refused lock.
                        Select Case Application.ProductName
                            Case "WinforstPro NG"
                                Select Case pDbColumn
                                    Case "ID_ADR"
                                        dtbez = C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE ID = " & pId)
                                    Case "ID_HAB_KOPF"
                                        dtbez = C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pId)
                                    Case "ID_HAB_KOPF_RECH_DATA"
                                        dtbez = C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pId)
                                    Case "ID_STEH_PROTOKOLL_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM STEH_PROTOKOLL_KOPF WHERE ID = " & pId)
                                    Case "ID_RECH_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & pId)
                                    Case "ID_VERTRAG_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & pId)
                                    Case "ID_AUFTRAG_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM AUFTRAG_KOPF WHERE ID = " & pId)
                                    Case "ID_BM_KOPF"
                                        dtbez = C_Data.Table("SELECT NAME FROM BM_KOPF WHERE ID = " & pId)
                                    Case "ID_FOERDER_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM FOERDER_KOPF WHERE ID = " & pId)
                                    Case "ID_BEREITSMELDUNG"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM BEREITSMELDUNG WHERE ID = " & pId)
                                    Case "ID_ANNAHMESCHEIN"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM ANNAHMESCHEIN WHERE ID = " & pId)
                                    Case "ID_ANLIEFERBESTAETIGUNG"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM ANLIEFERBESTAETIGUNG WHERE ID = " & pId)
                                    Case "ID_LIEFERSCHEIN"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM LIEFERSCHEIN WHERE ID = " & pId)
                                    Case "ID_TRANSPORTAUFTRAG"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM TRANSPORTAUFTRAG WHERE ID = " & pId)
                                    Case "ID_CIM_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM CIM_KOPF WHERE ID = " & pId)
                                    Case "ID_OBRINO_KOPF"
                                        dtbez = C_Data.Table("SELECT NAME FROM OBRINO_KOPF WHERE ID = " & pId)
                                    Case "ID_T_LAGER"
                                        dtbez = C_Data.Table("SELECT KURZ FROM T_LAGER WHERE ID = " & pId)
                                    Case "ID_HOLZLAGER"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM HOLZLAGER WHERE ID = " & pId)
                                    Case "ID_ANGEBOT_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM ANGEBOT_KOPF WHERE ID = " & pId)
                                End Select
                            ' The three lists that follow share some columns with the one above
                            ' but differ in others. Adding a lockable column means adding it to
                            ' the list of every product that uses it.
                            Case "ObneZoSN"
                                Select Case pDbColumn
                                    Case "ID_ADR"
                                        dtbez = C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE ID = " & pId)
                                    Case "ID_HAB_KOPF"
                                        dtbez = C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pId)
                                    Case "ID_HAB_KOPF_RECH_DATA"
                                        dtbez = C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pId)
                                    Case "ID_STEH_PROTOKOLL_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM STEH_PROTOKOLL_KOPF WHERE ID = " & pId)
                                    Case "ID_RECH_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & pId)
                                    Case "ID_VERTRAG_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & pId)
                                    Case "ID_AUFTRAG_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM AUFTRAG_KOPF WHERE ID = " & pId)
                                    Case "ID_SUBMISSION_KOPF"
                                        dtbez = C_Data.Table("SELECT VERANSTALTUNGSNAME FROM SUBMISSION_KOPF WHERE ID = " & pId)
                                End Select
                            Case "ObneZoBB"
                                Select Case pDbColumn
                                    Case "ID_ADR"
                                        dtbez = C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE ID = " & pId)
                                    Case "ID_HAB_KOPF"
                                        dtbez = C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pId)
                                    Case "ID_HAB_KOPF_RECH_DATA"
                                        dtbez = C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pId)
                                    Case "ID_RECH_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & pId)
                                    Case "ID_VERTRAG_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & pId)
                                    Case "ID_AUFTRAG_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM AUFTRAG_KOPF WHERE ID = " & pId)
                                    Case "ID_WUS"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM WUS WHERE ID = " & pId)
                                    Case "ID_LEISTUNGS_KOPF"
                                        dtbez = C_Data.Table("SELECT ADR.KURZBEZEICHNUNG FROM LEISTUNGS_KOPF LEFT JOIN ADR ON ADR.ID = LEISTUNGS_KOPF.ID_ADR_WB WHERE LEISTUNGS_KOPF.ID = " & pId)
                                    Case "ID_WALDARBEITERLOHN_KOPF"
                                        dtbez = C_Data.Table("select T_MONAT.NUMMER + '/' + T_FWJ.KURZ from WALDARBEITERLOHN_KOPF WK LEFT JOIN T_FWJ ON T_FWJ.ID =WK.ID_T_FWJ LEFT JOIN T_MONAT ON T_MONAT.ID =WK.ID_T_MONAT WHERE WK.ID = " & pId)
                                    Case "ID_PLANJAHR_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM PLANJAHR_KOPF WHERE ID = " & pId)
                                End Select
                            Case "ObneZoMV"
                                Select Case pDbColumn
                                    ' This column refuses at once for any other live holder, with
                                    ' a fixed message, without looking up a label.
                                    Case "ID_ONLY_ONE"
                                        'Es darf nur eine ID geben
                                        C_MssgBox.Meldung("FE-GL-09{Konversion}{Administrator}", ucMssgBoxTyp.Fehler, "", "")
                                        lock = False
                                        Return lock
                                    Case "ID_HAB_KOPF"
                                        ' Unlike the other lists, HAB_KOPF is labelled here by
                                        ' NUMMER rather than NAME.
                                        dtbez = C_Data.Table("SELECT NUMMER FROM HAB_KOPF WHERE ID = " & pId)
                                    Case "ID_RECH_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & pId)
                                    Case "ID_MENGENANMELDUNG_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM MENGENANMELDUNG_KOPF WHERE ID = " & pId)
                                    Case "ID_HOLZUBERGABE_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM HOLZUBERGABE_KOPF WHERE ID = " & pId)
                                    Case "ID_GUTSCHRIFT_AK_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM GUTSCHRIFT_AK_KOPF WHERE ID = " & pId)
                                    Case "ID_ANGEBOT_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM ANGEBOT_KOPF WHERE ID = " & pId)
                                    Case "ID_VERTRAG_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & pId)
                                    Case "ID_VERTRAG_AK_KOPF"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM VERTRAG_AK_KOPF WHERE ID = " & pId)
                                    ' SELECT NULL returns one row, so unlisted columns in ObneZoMV
                                    ' reach the locked-by message with an empty label instead of
                                    ' IN-GL-02.
                                    Case Else
                                        dtbez = C_Data.Table("SELECT NULL")
                                End Select
                            Case "WinforstPro SGV Darre"
                                ' This product queries RECH_WAREN_KOPF whatever pDbColumn is.
                                dtbez = C_Data.Table("SELECT NUMMER FROM RECH_WAREN_KOPF WHERE ID  = " & pId)
                            Case "WfpGenResDB"
                                Select Case pDbColumn
                                    Case "ID_OBJEKTE"
                                        dtbez = C_Data.Table("SELECT EZR_REGISTER_NR FROM OBJEKTE WHERE ID = " & pId)
                                    Case "ID_LITERATUR"
                                        dtbez = C_Data.Table("SELECT TITEL FROM LITERATUR WHERE ID = " & pId)
                                    Case "ID_T_UNTERSUCHUNG"
                                        dtbez = C_Data.Table("SELECT NUMMER FROM T_UNTERSUCHUNG WHERE ID = " & pId)

                                    Case "ID_PROJEKTE"
                                        dtbez = C_Data.Table("SELECT TITEL FROM PROJEKTE WHERE ID = " & pId)
                                End Select
                            Case "WfpMaplex"
                                Select Case pDbColumn
                                    Case "ID_ERLOS"
                                        dtbez = C_Data.Table("SELECT ER_NUMMER FROM ERLOS WHERE ID = " & pId)
                                    Case "ID_HOLZEINSCHLAG"
                                        dtbez = C_Data.Table("SELECT HE_NUMMER FROM HOLZEINSCHLAG WHERE ID = " & pId)
                                    Case "ID_LEISTUNG_KST"
                                        dtbez = C_Data.Table("SELECT LK_NUMMER FROM LEISTUNG_KST WHERE ID = " & pId)
                                    Case "ID_MAK_KOPF"
                                        dtbez = C_Data.Table("SELECT MK_NUMMER FROM MAK_KOPF WHERE ID = " & pId)
                                    Case "ID_PERS_VERWALTUNG"
                                        dtbez = C_Data.Table("SELECT PK_NUMMER FROM PERS_VERWALTUNG WHERE ID = " & pId)
                                    Case "ID_PERS_BA"
                                        dtbez = C_Data.Table("SELECT BA_NUMMER FROM PERS_BA WHERE ID = " & pId)
                                    Case "ID_RUCKUNG_KOPF"
                                        dtbez = C_Data.Table("SELECT RU_NUMMER FROM RUCKUNG_KOPF WHERE ID = " & pId)
                                    Case "ID_SONSTIGE"
                                        dtbez = C_Data.Table("SELECT SO_NUMMER FROM SONSTIGE WHERE ID = " & pId)
                                    Case "ID_VERJUNGUNG"
                                        dtbez = C_Data.Table("SELECT VJ_NUMMER FROM VERJUNGUNG WHERE ID = " & pId)
                                    Case "ID_WAK_KOPF"
                                        dtbez = C_Data.Table("SELECT WK_NUMMER FROM WAK_KOPF WHERE ID = " & pId)
                                    Case "ID_INVESTITION"
                                        dtbez = C_Data.Table("SELECT AI_NUMMER FROM INVESTITION WHERE ID = " & pId)
                                    Case "ID_INV_WEGEBAU"
                                        dtbez = C_Data.Table("SELECT WI_NUMMER FROM INV_WEGEBAU WHERE ID = " & pId)

                                End Select

                        End Select
                        ' No row means the record no longer exists or was never looked up. The
                        ' lock is refused at once, and later rows are not examined.
                        If dtbez Is Nothing Or dtbez.Rows.Count <= 0 Then
                            C_MssgBox.Meldung("IN-GL-02", ucMssgBoxTyp.Info, "", "")
                            lock = False
                            Return lock
                        Else
                            ' Only the first cell of the first row is used as label; a null label
                            ' prints as an empty brace pair.
                            C_MssgBox.Meldung("FE-GL-09{" & dtbez.Rows(0).Item(0).ToString & "}{" & dt.Rows(i).Item("KURZ") & "}", ucMssgBoxTyp.Fehler, "", "")
                            lock = False
                        End If

                    End If
                End If
            Next
            dt = Nothing

            If lock And LockedByOther = False Then
                Try
                    ' The insert here passes only user, ID and column, matching the reduced key
                    ' LockOff uses for these products.
                    C_Data.ExecuteSQL("wfp_LOCK_USERS_INS", C_Data.ParBindInt32("ID_USERS", ID_User), C_Data.ParBindInt32("ID", pId), C_Data.ParBindNVarCh("COLUMN", 30, pDbColumn))
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

        End If

        ' True only if no row of another live user was found; the insert's own success is not
        ' reflected.
        Return lock
    End Function

    ''' <summary>
    ''' Removes the caller's lock row. column and ID must be the same values that were passed to
    ''' LockOn, and for the process-tracking products the row is matched on this process and machine
    ''' too, so a lock taken by another instance is left alone.
    ''' </summary>
    Public Shared Sub LockOff(column As String, ID As Integer)
        If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then
            C_Data.ExecuteSQL("wfp_LOCK_USERS_DEL", C_Data.ParBindInt32("ID_USERS", ID_User), C_Data.ParBindNVarCh("COLUMN", 30, column), C_Data.ParBindInt32("ID", ID), C_Data.ParBindInt32("ID_PROCESS", ID_Process), C_Data.ParBindNVarCh("MACHINE_NAME", 100, MachineName))
        Else
            C_Data.ExecuteSQL("wfp_LOCK_USERS_DEL", C_Data.ParBindInt32("ID_USERS", ID_User), C_Data.ParBindNVarCh("COLUMN", 30, column), C_Data.ParBindInt32("ID", ID))

        End If
    End Sub

    ''' <summary>
    ''' Yields "" for a null table or no rows; a database null in the first cell also becomes ""
    ''' through ToString.
    ''' </summary>
    Private Shared Function FirstCell(pTable As DataTable) As String
        If pTable Is Nothing OrElse pTable.Rows.Count = 0 Then Return ""
        Return pTable.Rows(0).Item(0).ToString
    End Function

    ''' <summary>
    ''' Captures sp_who2 output into a table variable and counts sessions on the current database
    ''' whose program name is the product name without spaces followed by the user ID. Example:
    ''' product "Abc Def" and user 7 give "AbcDef7"; any matching session makes the result True.
    ''' </summary>
    Public Shared Function IsUserInDB(ID_Users As Integer) As Boolean
        IsUserInDB = C_Data.Table(String.Format("DECLARE @Table TABLE(SPID INT,Status VARCHAR(MAX),LOGIN VARCHAR(MAX),HostName VARCHAR(MAX),BlkBy VARCHAR(MAX),DBName VARCHAR(MAX),Command VARCHAR(MAX),CPUTime INT,DiskIO INT,LastBatch VARCHAR(MAX),ProgramName VARCHAR(MAX),SPID_1 INT,REQUESTID INT)
INSERT INTO @Table EXEC sp_who2
SELECT COUNT(*) FROM @Table WHERE ProgramName = '{0}' AND DBName='{1}'", Replace(Application.ProductName, " ", "") & ID_Users, C_ConnStr.GetDBName)).Rows(0).Item(0) <> 0
    End Function

    ''' <summary>
    ''' Returns the user IDs that have a session on the current database, taken from sp_who2 program
    ''' names that start with the product name without spaces.
    ''' </summary>
    Public Shared Function UsersInDB() As ArrayList
        Dim sql As String = String.Format("DECLARE @Table TABLE(SPID INT,Status VARCHAR(MAX),LOGIN VARCHAR(MAX),HostName VARCHAR(MAX),BlkBy VARCHAR(MAX),DBName VARCHAR(MAX),Command VARCHAR(MAX),CPUTime INT,DiskIO INT,LastBatch VARCHAR(MAX),ProgramName VARCHAR(MAX),SPID_1 INT,REQUESTID INT)
INSERT INTO @Table EXEC sp_who2
SELECT ProgramName FROM @Table WHERE ProgramName LIKE '{0}' AND DBName='{1}'", Replace(Application.ProductName, " ", "") & "%", C_ConnStr.GetDBName) & " GROUP BY ProgramName"

        ' Appending ",SPID" extends the GROUP BY, so for these products each session is a separate
        ' entry and a user with two sessions is counted twice. The process-tracking products get
        ' one entry per program name.
        If Application.ProductName <> "WinforstPro NG PHA" AndAlso Application.ProductName <> "ObneZoPHA_Actions" Then
            sql = sql & ",SPID"
        End If

        UsersInDB = New ArrayList
        Dim data As DataTable = C_Data.Table(sql)
        For i As Integer = 0 To data.Rows.Count - 1
            ' Mid starts right after the prefix, so "AbcDef7" with prefix "AbcDef" (length 6)
            ' yields "7" and then 7. A program name whose suffix is not a number makes CInt throw.
            UsersInDB.Add(CInt(Mid(CStr(data.Rows(i).Item(0)), Replace(Application.ProductName, " ", "").Length + 1)))
        Next
        data = Nothing

    End Function

    ''' <summary>
    ''' For PHA products the delete of the own user only touches rows that carry this process's
    ''' machine name and process ID; for another, stale user it takes its record locks everywhere.
    ''' </summary>
    Public Shared Sub LogOut(ID_Users As Integer)

        ' Which rows go depends on the product and on whether the user is the caller; see the
        ' summary above.
        If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then
            If ID_Users = ID_User Then
                C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE MACHINE_NAME = '" & MachineName & "' AND ID_PROCESS =" & ID_Process & " AND ID_USERS = " & ID_Users)
            Else
                C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE ID_LIZENZ_MODULE IS NULL AND ID_USERS = @ID_USERS", C_Data.ParBindInt32("ID_USERS", ID_Users))
            End If
        Else
            ' For the other products the delete is left to the stored procedure, with no column
            ' and no ID passed.
            C_Data.ExecuteSQL("wfp_LOCK_USERS_DEL",
                              C_Data.ParBindInt32("ID_USERS", ID_Users),
                              C_Data.ParBindNVarCh("COLUMN", 0, Nothing),
                              C_Data.ParBindInt32("ID", Nothing))
        End If

    End Sub

    ''' <summary>
    ''' Returns whether the current user may use the given license module, and shows FE-GL-29 when
    ''' not. "BASIS" compares live sessions with the licensed count; "" releases the caller's module
    ''' seats and succeeds. Any other module needs a nonzero count and a free seat, which is then
    ''' recorded as a lock row.
    ''' </summary>
    Public Shared Function LockOn_Lizenz(LIZENZ_MODULE As String) As Boolean
        LockOn_Lizenz = False

        If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then
            ' Purged first so that rows left by crashed processes on this machine are not counted
            ' as held seats.
            deleteLocksWithDeprecatedProcessIDs()
        End If

        If LIZENZ_MODULE = "BASIS" Then
            'Basislizenz
            Dim users As ArrayList = UsersInDB()
            ' True while the number from Lizenz is at least the number of entries UsersInDB
            ' returns. Example: 5 licensed and 5 entries gives True, 6 entries gives False.
            LockOn_Lizenz = Lizenz(LIZENZ_MODULE) >= users.Count
        Else
            LockOn_Lizenz = True
            'Abfrage ob leere Lizenz gezogen wurde für System
            If LIZENZ_MODULE = "" Then
                'Lock_user von ID_User auf über alle Stationen entfernen
                If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then

                    ' Releases every module seat of this user held by this process on this
                    ' machine. Record locks (rows with ID_LIZENZ_MODULE null) are untouched.
                    C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE ID_LIZENZ_MODULE IS NOT NULL AND MACHINE_NAME = '" & MachineName & "' AND ID_USERS = " & ID_User & " AND ID_PROCESS = " & ID_Process)
                Else
                    C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE ID_LIZENZ_MODULE IS NOT NULL AND ID_USERS = " & ID_User)
                End If
            Else
                ' A count of 0 refuses without deleting anything.
                If Lizenz(LIZENZ_MODULE) = 0 Then
                    LockOn_Lizenz = False
                Else
                    'Lock_user für diese Lizenz von diesem User und über alle Stationen entfernen
                    If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then
                        ' The caller's own earlier seat rows are removed before counting, so
                        ' re-requesting a module does not count against the caller.
                        C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE ID_LIZENZ_MODULE IS NOT NULL AND MACHINE_NAME = '" & MachineName & "' AND ID_USERS = " & ID_User & " AND ID_PROCESS = " & ID_Process)
                    Else
                        C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE ID_LIZENZ_MODULE IS NOT NULL AND ID_USERS = " & ID_User)
                    End If

                    Dim idLizenzModul As Integer = LizenzId(LIZENZ_MODULE)

                    ' A module ID of 0 or less leaves the result True and writes no seat row.
                    If idLizenzModul > 0 Then

                        ' Counts distinct users holding a seat row for this module.
                        Dim dt As DataTable = C_Data.Table("SELECT LOCK_USERS.ID_USERS FROM LOCK_USERS  INNER JOIN USERS ON LOCK_USERS.ID_USERS = USERS.ID  WHERE LOCK_USERS.ID_LIZENZ_MODULE = " & idLizenzModul & " GROUP BY LOCK_USERS.ID_USERS")

                        ' Seats are re-checked only when they look full; below the limit the seat
                        ' is granted straight away.
                        If dt.Rows.Count >= Lizenz(LIZENZ_MODULE) Then

                            Dim users As ArrayList = UsersInDB()
                            Dim tmp As Integer = dt.Rows.Count

                            ' A holder is logged out when its ID appears in no entry returned by
                            ' UsersInDB; the comparison is done on the ID as text.
                            For i As Integer = 0 To dt.Rows.Count - 1
                                Dim doLogout As Boolean = True
                                For j As Integer = 0 To users.Count - 1
                                    If dt.Rows(i).Item("ID_USERS").ToString = users.Item(j).ToString Then
                                        doLogout = False
                                    End If
                                Next
                                If doLogout Then
                                    LogOut(dt.Rows(i).Item("ID_USERS"))
                                    tmp = tmp - 1
                                End If
                            Next

                            ' Granted only if the remaining live holders leave a seat free.
                            ' Example: limit 3, 3 holders, one without a session gives tmp 2 < 3,
                            ' so True.
                            LockOn_Lizenz = tmp < Lizenz(LIZENZ_MODULE)
                        End If

                        dt = Nothing

                        ' The seat is stored as a LOCK_USERS row with column ID_LIZENZ_MODULE and
                        ' the module's ID, carrying process and machine for the process-tracking
                        ' products.
                        If LockOn_Lizenz Then
                            Try
                                'Physisches Lock einrichten
                                If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then
                                    C_Data.ExecuteSQL("wfp_LOCK_USERS_INS", C_Data.ParBindInt32("ID_USERS", ID_User), C_Data.ParBindInt32("ID", idLizenzModul), C_Data.ParBindNVarCh("COLUMN", 30, "ID_LIZENZ_MODULE"), C_Data.ParBindInt32("ID_PROCESS", ID_Process), C_Data.ParBindNVarCh("MACHINE_NAME", 100, MachineName))
                                Else
                                    C_Data.ExecuteSQL("wfp_LOCK_USERS_INS", C_Data.ParBindInt32("ID_USERS", ID_User), C_Data.ParBindInt32("ID", idLizenzModul), C_Data.ParBindNVarCh("COLUMN", 30, "ID_LIZENZ_MODULE"))
                                End If
                            Catch ex As Exception
                                ' A failed insert is only shown; the function still reports the
                                ' license as granted.
                                MsgBox(ex.Message)
                            End Try
                        End If

                    End If

                End If

            End If

        End If

        If Not LockOn_Lizenz Then
            'MsgboxLizenz
            C_MssgBox.Meldung("FE-GL-29{" & vbNewLine & "}{" & LizenzCap(LIZENZ_MODULE) & "}{" & Lizenz(LIZENZ_MODULE) & "}")
        End If
    End Function

    ' In der Datenbank werden immer alle Sperren von Usern mit gleichem Benutzernamen, gleicher Maschine, gleichem Programm angezeigt
    ' Aufgrund veralterter Locks bzw Sperren ohne CloseEvents, werden auch Sperren angezeigt, deffen ID_Prozess nicht mehr aktuell ist
    ' Der Prozess mit der veralteten ID ist bereits abgestürzt oder wurde beendet
    ' Siehe 1950 Exklusives Open von Stammdaten
    ' Zunächst werden alle veralteten Sperren abgefragt und gelöscht, die nicht zu ObneZoPHA.exe oder ObneZoPHA_Actions.exe gehören

    Public Shared Sub deleteLocksWithDeprecatedProcessIDs()

        ' Collects the IDs of local processes under the two executable names. Process IDs are only
        ' meaningful on this machine, which is why every delete below is limited to rows with this
        ' MACHINE_NAME.
        Dim aktuelleIDs As New List(Of Integer)

        Dim processActions() = Process.GetProcessesByName("WfpNGPHA_Actions")

        For Each proc As Process In processActions
            aktuelleIDs.Add(proc.Id)
        Next

        Dim processPHA() = Process.GetProcessesByName("WfpNGPHA")

        For Each proc As Process In processPHA
            aktuelleIDs.Add(proc.Id)
        Next

        ' Removes this machine's lock rows, both record locks and module seats, whose process is
        ' no longer running.
        C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE MACHINE_NAME = '" & MachineName & "' AND ID_PROCESS NOT IN (" & String.Join(",", aktuelleIDs) & ")")

        ' anstelle eines zweiten Punktes bei Tablename, müsste man den Schemanamen bei Bedarf angeben (zu diesem Zeitpunkt noch kein Schema möglich)

        C_Data.ExecuteSQL("IF OBJECT_ID (N'tmp_IZ', N'U') IS NOT NULL
                           BEGIN
                           DELETE FROM tmp_IZ WHERE MACHINE_NAME = '" & MachineName & "' AND ID_PROCESS NOT IN (" & String.Join(",", aktuelleIDs) & ")" & "END")

        ' Each work table is cleaned the same way, but only if it exists in the database;
        ' OBJECT_ID with type 'U' checks for a user table of that name.
        C_Data.ExecuteSQL("IF OBJECT_ID (N'tmp_RECH_HOLZ_HAB', N'U') IS NOT NULL
                           BEGIN
                           DELETE FROM tmp_RECH_HOLZ_HAB WHERE MACHINE_NAME = '" & MachineName & "' AND ID_PROCESS NOT IN (" & String.Join(",", aktuelleIDs) & ")" & "END")

        C_Data.ExecuteSQL("IF OBJECT_ID (N'tmp_ARTIKELIZ', N'U') IS NOT NULL
                           BEGIN
                           DELETE FROM tmp_ARTIKELIZ WHERE MACHINE_NAME = '" & MachineName & "' AND ID_PROCESS NOT IN (" & String.Join(",", aktuelleIDs) & ")" & "END")

        C_Data.ExecuteSQL("IF OBJECT_ID (N'tmp_TAIZ', N'U') IS NOT NULL
                           BEGIN
                           DELETE FROM tmp_TAIZ WHERE MACHINE_NAME = '" & MachineName & "' AND ID_PROCESS NOT IN (" & String.Join(",", aktuelleIDs) & ")" & "END")

        C_Data.ExecuteSQL("IF OBJECT_ID (N'tmp_TG_QW_HAB', N'U') IS NOT NULL
                           BEGIN
                           DELETE FROM tmp_TG_QW_HAB WHERE MACHINE_NAME = '" & MachineName & "' AND ID_PROCESS NOT IN (" & String.Join(",", aktuelleIDs) & ")" & "END")
    End Sub

End Class
