' Coordinates record locks and license seats among users sharing one SQL Server database, storing
' both as rows in LOCK_USERS. LockOn reads the existing locks for a record and clears those of
' users without a live session, using IsUserInDB and LogOut. It then reports any live holder by
' the record's display name, and otherwise inserts its own row; LockOff deletes that row again, so
' both must get the same column and id. LockOn_Lizenz counts module seats against
' C_SharedData.Lizenz and uses UsersInDB to drop holders without a session. For the products
' "WinforstPro NG PHA" and "ObneZoPHA_Actions" a lock is also keyed by machine name and process
' id, and rows of ended processes on this machine are purged first.
Imports System.Windows.Forms

''' <summary>
''' All members are Shared and take the current user, process and machine from C_SharedData; between
''' calls no state is kept except the database rows.
''' </summary>
Public Class C_Lock
    ''' <summary>
    ''' Sperren mit Anzeige der Meldungen
    ''' </summary>
    Public Shared Function LockOn(ByVal pDbColumn As String, ByVal pId As Integer) As Boolean
        ' Delegates with pShowMsg True, so conflicts and vanished records are reported to the
        ' user.
        Return LockOn(pDbColumn, pId, True)
    End Function

    ''' <summary>
    ''' Sperren
    ''' </summary>
    Public Shared Function LockOn(ByVal pDbColumn As String, ByVal pId As Integer, pShowMsg As Boolean) As Boolean
        ' Set when a row already belongs to the caller; in that case no second row is inserted.
        Dim lLocked As Boolean = False
        ' Starts as success; a row held by another live user, or a vanished record, turns it
        ' False, and only a True result after the loop leads to an insert.
        LockOn = True

        ' anschauen
        Dim lSql As String = ""
        ' These two products key a lock by user, process and machine, so two instances of the same
        ' user still block each other; the Else branch keys by user alone.
        If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then

            ' pDbColumn is spliced in as a column name of LOCK_USERS and pId as a number, so the
            ' caller must pass one of the lock column names; the join to USERS supplies the
            ' holder's short name KURZ for the message.
            Dim lDataTable As Data.DataTable = WfpDAL.C_Data.Table("SELECT LOCK_USERS.ID_USERS,USERS.KURZ,LOCK_USERS.ID,LOCK_USERS.ID_PROCESS,LOCK_USERS.MACHINE_NAME FROM LOCK_USERS " &
                                                            " INNER JOIN USERS ON LOCK_USERS.ID_USERS = USERS.ID " &
                                                            " WHERE LOCK_USERS." & pDbColumn & " = " & pId)

            ' An empty result means nobody holds the record, so the loop is skipped and LockOn
            ' stays True; otherwise every row is visited, so several foreign holders give several
            ' messages.
            For l As Integer = 0 To lDataTable.Rows.Count - 1
                ' Reset per row so a display name from an earlier holder cannot carry over into
                ' this row's check.
                lSql = ""
                ' All three values are compared as strings; a row matches only if this very
                ' process on this machine wrote it, so the same user in a second instance has
                ' another ID_PROCESS and counts as a foreign holder.
                If lDataTable.Rows(l).Item("ID_USERS").ToString = C_SharedData.ID_User And lDataTable.Rows(l).Item("ID_PROCESS").ToString = C_SharedData.ID_Process _
                    And lDataTable.Rows(l).Item("MACHINE_NAME").ToString = C_SharedData.MachineName Then
                    lLocked = True
                ElseIf IsUserInDB(lDataTable.Rows(l).Item("ID_USERS")) = False Then
                    ' benutzer in DB hat kein Sperre
                    LogOut(lDataTable.Rows(l).Item("ID_USERS"))
                Else
                    'Sperrer
                    Select Case pDbColumn
                        ' Reads the record's display field; FirstCell yields an empty string when
                        ' the record is gone or the field is NULL, and a column not listed here
                        ' also leaves lSql empty.
                        Case "ID_ADR"
                            lSql = FirstCell(WfpDAL.C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE ID = " & pId))
                        Case "ID_HAB_KOPF"
                            lSql = FirstCell(WfpDAL.C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pId))
                        Case "ID_RECH_KOPF"
                            lSql = FirstCell(WfpDAL.C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & pId))
                        Case "ID_VERTRAG_KOPF"
                            lSql = FirstCell(WfpDAL.C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & pId))
                        Case "ID_BEREITSMELDUNG"
                            lSql = FirstCell(WfpDAL.C_Data.Table("SELECT NUMMER FROM BEREITSMELDUNG WHERE ID = " & pId))
                        Case "ID_TRANSPORTAUFTRAG"
                            lSql = FirstCell(WfpDAL.C_Data.Table("SELECT NUMMER FROM TRANSPORTAUFTRAG WHERE ID = " & pId))
                        Case "ID_LIEFERSCHEIN"
                            lSql = FirstCell(WfpDAL.C_Data.Table("SELECT NUMMER FROM LIEFERSCHEIN WHERE ID = " & pId))

                        Case "ID_ARTIKELVORRAT"
                            lSql = FirstCell(WfpDAL.C_Data.Table("SELECT NUMMER FROM ARTIKELVORRAT WHERE ID = " & pId))
                        Case "ID_ANLIEFERBESTAETIGUNG"
                            lSql = FirstCell(WfpDAL.C_Data.Table("SELECT NUMMER FROM ANLIEFERBESTAETIGUNG WHERE ID = " & pId))
                        Case "ID_SUPPLYCHAIN"
                            lSql = FirstCell(WfpDAL.C_Data.Table("SELECT NAME FROM SUPPLYCHAIN WHERE ID = " & pId))
                    End Select

                    ' An empty name is taken to mean the record was deleted meanwhile: the
                    ' function leaves at once with False, without checking the remaining holders
                    ' or inserting.
                    If lSql = "" Then
                        'Daten zwischenzeitlich gelöscht
                        If Application.ProductName = "WinforstPro NG PHA" Then
                            ' The enclosing product check limits messages to "WinforstPro NG PHA";
                            ' "ObneZoPHA_Actions" gets the same return values silently.
                            If pShowMsg Then
                                C_MssgBox.Meldung("IN-GL-02", ucMssgBoxTyp.Info, "", "")
                            End If
                        End If
                        LockOn = False
                        Exit Function
                    Else
                        'Meldung, dass sperre nicht möglich
                        If Application.ProductName = "WinforstPro NG PHA" Then
                            If pShowMsg Then
                                ' FE-GL-09 gets two braced arguments: the record's display name
                                ' first, the holder's KURZ second.
                                C_MssgBox.Meldung("FE-GL-09{" & lSql & "}{" & lDataTable.Rows(l).Item("KURZ") & "}", ucMssgBoxTyp.Fehler, "", "")
                            End If
                        End If
                        ' Unlike the deleted case, the loop goes on, so every foreign holder is
                        ' reported before False is returned.
                        LockOn = False
                    End If
                End If
            Next
            lDataTable = Nothing

            ' Inserts only when no foreign live holder was found and the caller holds no row yet,
            ' so repeated LockOn calls from the same process leave a single row.
            If LockOn = True And lLocked = False Then
                ' Sperren eintragen
                Try
                    ' The row carries process and machine so that LockOff and LogOut in this
                    ' branch can find exactly this row again.
                    WfpDAL.C_Data.ExecuteSQL("wfp_LOCK_USERS_INS", {WfpDAL.C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                                    WfpDAL.C_Data.ParBindInt32("ID", pId),
                                                                    WfpDAL.C_Data.ParBindNVarCh("COLUMN", 30, pDbColumn),
                                                                    WfpDAL.C_Data.ParBindInt32("ID_PROCESS", C_SharedData.ID_Process),
                                                                    WfpDAL.C_Data.ParBindNVarCh("MACHINE_NAME", 100, C_SharedData.MachineName)})
                Catch ex As Exception
                    ' A failed insert is only shown in a box; LockOn still returns True.
                    MsgBox(ex.Message)
                End Try
            End If

        Else

            ' Same lookup as above but without process and machine columns, because in these
            ' products a lock belongs to the user account as a whole.
            Dim lDataTable As Data.DataTable = WfpDAL.C_Data.Table("SELECT LOCK_USERS.ID_USERS,USERS.KURZ,LOCK_USERS.ID FROM LOCK_USERS " &
                                                            " INNER JOIN USERS ON LOCK_USERS.ID_USERS = USERS.ID " &
                                                            " WHERE LOCK_USERS." & pDbColumn & " = " & pId)

            For l As Integer = 0 To lDataTable.Rows.Count - 1
                ' Compared only against the user id, so an instance of the same user on any
                ' machine counts as already holding the lock.
                If lDataTable.Rows(l).Item("ID_USERS") = C_SharedData.ID_User Then
                    lLocked = True
                ElseIf IsUserInDB(lDataTable.Rows(l).Item("ID_USERS")) = False Then
                    ' benutzer in DB hat kein Sperre
                    LogOut(lDataTable.Rows(l).Item("ID_USERS"))
                Else
                    'Sperrer
                    Dim lDataTableSperrer As New DataTable
                    ' The display-field lookup depends on the product as well as the column; a
                    ' product or column not listed leaves lDataTableSperrer as the empty table
                    ' created above, which the check below treats as a deleted record.
                    Select Case Application.ProductName
                        Case "WinforstPro NG"
                            Select Case pDbColumn
                                Case "ID_ADR"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE ID = " & pId)
                                ' ID_HAB_KOPF_RECH_DATA is a separate lock column whose id is
                                ' still resolved in HAB_KOPF.
                                Case "ID_HAB_KOPF", "ID_HAB_KOPF_RECH_DATA"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pId)
                                Case "ID_STEH_PROTOKOLL_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM STEH_PROTOKOLL_KOPF WHERE ID = " & pId)
                                Case "ID_RECH_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & pId)
                                Case "ID_VERTRAG_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & pId)
                                Case "ID_AUFTRAG_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM AUFTRAG_KOPF WHERE ID = " & pId)
                                Case "ID_BM_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NAME FROM BM_KOPF WHERE ID = " & pId)
                                Case "ID_FOERDER_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM FOERDER_KOPF WHERE ID = " & pId)
                                Case "ID_BEREITSMELDUNG"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM BEREITSMELDUNG WHERE ID = " & pId)
                                Case "ID_ANNAHMESCHEIN"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM ANNAHMESCHEIN WHERE ID = " & pId)
                                Case "ID_ANLIEFERBESTAETIGUNG"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM ANLIEFERBESTAETIGUNG WHERE ID = " & pId)
                                Case "ID_LIEFERSCHEIN"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM LIEFERSCHEIN WHERE ID = " & pId)
                                Case "ID_TRANSPORTAUFTRAG"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM TRANSPORTAUFTRAG WHERE ID = " & pId)
                                Case "ID_CIM_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM CIM_KOPF WHERE ID = " & pId)
                                Case "ID_OBRINO_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NAME FROM OBRINO_KOPF WHERE ID = " & pId)
                                Case "ID_T_LAGER"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT KURZ FROM T_LAGER WHERE ID = " & pId)
                                Case "ID_FBW_KOPF"
                                    ' FBW_KOPF supplies no name field here, so the id itself is
                                    ' formatted: pId 12 shows as "ID: 12".
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT 'ID: ' + CAST(ID AS VARCHAR(10)) FROM FBW_KOPF WHERE ID = " & pId)
                            End Select
                        Case "ObneZoSN"
                            Select Case pDbColumn
                                Case "ID_ADR"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE ID = " & pId)
                                Case "ID_HAB_KOPF", "ID_HAB_KOPF_RECH_DATA"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pId)
                                Case "ID_STEH_PROTOKOLL_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM STEH_PROTOKOLL_KOPF WHERE ID = " & pId)
                                Case "ID_RECH_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & pId)
                                Case "ID_VERTRAG_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & pId)
                                Case "ID_AUFTRAG_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM AUFTRAG_KOPF WHERE ID = " & pId)
                                Case "ID_SUBMISSION_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT VERANSTALTUNGSNAME FROM SUBMISSION_KOPF WHERE ID = " & pId)
                                Case "ID_SUBMISSION_KUNDE"
                                    ' With the LEFT JOIN an existing customer row without an
                                    ' address still returns a row; its NULL name then shows as
                                    ' empty text instead of counting as deleted.
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT ADR.KURZBEZEICHNUNG FROM SUBMISSION_KUNDE " &
                                                                            "LEFT JOIN ADR ON ADR.ID = SUBMISSION_KUNDE.ID_ADR_KU " &
                                                                            "WHERE SUBMISSION_KUNDE.ID = " & pId)
                            End Select
                        Case "ObneZoBB"
                            Select Case pDbColumn
                                Case "ID_ADR"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE ID = " & pId)
                                Case "ID_HAB_KOPF", "ID_HAB_KOPF_RECH_DATA"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pId)
                                Case "ID_RECH_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & pId)
                                Case "ID_VERTRAG_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & pId)
                                Case "ID_AUFTRAG_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM AUFTRAG_KOPF WHERE ID = " & pId)
                                Case "ID_WUS"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM WUS WHERE ID = " & pId)
                                Case "ID_LEISTUNGS_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT ADR.KURZBEZEICHNUNG FROM LEISTUNGS_KOPF " &
                                                                            "LEFT JOIN ADR ON ADR.ID = LEISTUNGS_KOPF.ID_ADR_WB " &
                                                                            "WHERE LEISTUNGS_KOPF.ID = " & pId)
                                Case "ID_WALDARBEITERLOHN_KOPF"
                                    ' Builds the name from T_MONAT.NUMMER and T_FWJ.KURZ joined by
                                    ' a slash; if either join finds nothing, the SQL Server
                                    ' concatenation yields NULL and the message shows an empty
                                    ' name.
                                    lDataTableSperrer = WfpDAL.C_Data.Table("select T_MONAT.NUMMER + '/' + T_FWJ.KURZ from WALDARBEITERLOHN_KOPF WK " &
                                                                            "LEFT JOIN T_FWJ ON T_FWJ.ID =WK.ID_T_FWJ " &
                                                                            "LEFT JOIN T_MONAT ON T_MONAT.ID =WK.ID_T_MONAT " &
                                                                            "WHERE WK.ID = " & pId)
                                Case "ID_PLANJAHR_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM PLANJAHR_KOPF WHERE ID = " & pId)
                            End Select
                        Case "ObneZoMV"
                            Select Case pDbColumn
                                ' ID_ONLY_ONE looks up no record: any foreign live holder gives
                                ' this fixed message and an immediate False, and the message is
                                ' shown even when pShowMsg is False.
                                Case "ID_ONLY_ONE"
                                    C_MssgBox.Meldung("FE-GL-09{Konversion}{Administrator}", ucMssgBoxTyp.Fehler, "", "")
                                    Return False
                                Case "ID_HAB_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM HAB_KOPF WHERE ID = " & pId)
                                Case "ID_RECH_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & pId)
                                Case "ID_MENGENANMELDUNG_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM MENGENANMELDUNG_KOPF WHERE ID = " & pId)
                                Case "ID_HOLZUBERGABE_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM HOLZUBERGABE_KOPF WHERE ID = " & pId)
                                Case "ID_GUTSCHRIFT_AK_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM GUTSCHRIFT_AK_KOPF WHERE ID = " & pId)
                                Case "ID_ANGEBOT_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM ANGEBOT_KOPF WHERE ID = " & pId)
                                Case "ID_VERTRAG_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & pId)
                                Case "ID_VERTRAG_AK_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM VERTRAG_AK_KOPF WHERE ID = " & pId)
                                ' SELECT NULL returns one row, so any other column here counts as
                                ' held rather than deleted, and the message shows an empty name.
                                Case Else
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NULL")
                            End Select
                        ' Every column in this product is resolved against RECH_WAREN_KOPF.
                        Case "WinforstPro SGV Darre"
                            Select Case pDbColumn
                                Case Else
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM RECH_WAREN_KOPF WHERE ID  = " & pId)
                            End Select
                        Case "WfpGenResDB"
                            Select Case pDbColumn
                                Case "ID_OBJEKTE"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT EZR_REGISTER_NR FROM OBJEKTE WHERE ID = " & pId)
                                Case "ID_LITERATUR"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT TITEL FROM LITERATUR WHERE ID = " & pId)
                                Case "ID_T_UNTERSUCHUNG"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT NUMMER FROM T_UNTERSUCHUNG WHERE ID = " & pId)
                                Case "ID_PROJEKTE"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT TITEL FROM PROJEKTE WHERE ID = " & pId)
                            End Select
                        Case "WfpMaplex"
                            Select Case pDbColumn
                                Case "ID_ERLOS"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT ER_NUMMER FROM ERLOS WHERE ID = " & pId)
                                Case "ID_HOLZEINSCHLAG"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT HE_NUMMER FROM HOLZEINSCHLAG WHERE ID = " & pId)
                                Case "ID_LEISTUNG_KST"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT LK_NUMMER FROM LEISTUNG_KST WHERE ID = " & pId)
                                Case "ID_MAK_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT MK_NUMMER FROM MAK_KOPF WHERE ID = " & pId)
                                Case "ID_PERS_VERWALTUNG"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT PK_NUMMER FROM PERS_VERWALTUNG WHERE ID = " & pId)
                                Case "ID_PERS_BA"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT BA_NUMMER FROM PERS_BA WHERE ID = " & pId)
                                Case "ID_RUCKUNG_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT RU_NUMMER FROM RUCKUNG_KOPF WHERE ID = " & pId)
                                Case "ID_SONSTIGE"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT SO_NUMMER FROM SONSTIGE WHERE ID = " & pId)
                                Case "ID_VERJUNGUNG"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT VJ_NUMMER FROM VERJUNGUNG WHERE ID = " & pId)
                                Case "ID_WAK_KOPF"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT WK_NUMMER FROM WAK_KOPF WHERE ID = " & pId)
                                Case "ID_INVESTITION"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT AI_NUMMER FROM INVESTITION WHERE ID = " & pId)
                                Case "ID_INV_WEGEBAU"
                                    lDataTableSperrer = WfpDAL.C_Data.Table("SELECT WI_NUMMER FROM INV_WEGEBAU WHERE ID = " & pId)
                            End Select
                    End Select

                    ' A missing table and a table without rows both mean the record vanished; the
                    ' ?. operator keeps the Nothing case from throwing on Rows.
                    If lDataTableSperrer Is Nothing Or lDataTableSperrer?.Rows.Count = 0 Then
                        'Daten zwischenzeitlich gelöscht
                        If pShowMsg Then
                            ' Here the info message depends only on pShowMsg, not on the product.
                            C_MssgBox.Meldung("IN-GL-02", ucMssgBoxTyp.Info, "", "")
                        End If
                        LockOn = False
                        Exit Function
                    Else
                        'Meldung, dass sperre nicht möglich
                        If pShowMsg Then
                            ' Reads column 0 of the first row, so each lookup above must return
                            ' the display value as its first column.
                            C_MssgBox.Meldung("FE-GL-09{" & lDataTableSperrer.Rows(0).Item(0).ToString & "}{" & lDataTable.Rows(l).Item("KURZ") & "}", ucMssgBoxTyp.Fehler, "", "")
                        End If
                        LockOn = False
                    End If
                End If
            Next
            lDataTable = Nothing

            ' Same insert rule as in the first branch; here the row holds only user, id and
            ' column.
            If LockOn = True And lLocked = False Then
                ' Sperren eintragen
                Try
                    WfpDAL.C_Data.ExecuteSQL("wfp_LOCK_USERS_INS", {WfpDAL.C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                                    WfpDAL.C_Data.ParBindInt32("ID", pId),
                                                                    WfpDAL.C_Data.ParBindNVarCh("COLUMN", 30, pDbColumn)})
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

        End If
    End Function

    ''' <summary>
    ''' Lock freigeben
    ''' </summary>
    Public Shared Sub LockOff(ByVal pColumn As String, ByVal pId As Integer)
        ' Must mirror the key LockOn used: in these products the row is matched by user, column,
        ' id, process and machine, so a lock taken by another instance of the same user is not
        ' released here.
        If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then
            WfpDAL.C_Data.ExecuteSQL("wfp_LOCK_USERS_DEL", {WfpDAL.C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                            WfpDAL.C_Data.ParBindNVarCh("COLUMN", 30, pColumn),
                                                                WfpDAL.C_Data.ParBindInt32("ID", pId),
                                                        WfpDAL.C_Data.ParBindInt32("ID_PROCESS", C_SharedData.ID_Process),
                                                        WfpDAL.C_Data.ParBindNVarCh("MACHINE_NAME", 100, C_SharedData.MachineName)})
        Else
            ' Only user, column and id are passed, so any instance of this user releases the lock.
            WfpDAL.C_Data.ExecuteSQL("wfp_LOCK_USERS_DEL", {WfpDAL.C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                      WfpDAL.C_Data.ParBindNVarCh("COLUMN", 30, pColumn),
                                                            WfpDAL.C_Data.ParBindInt32("ID", pId)})
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string for a missing table, for no rows, or for a NULL first cell, because
    ''' DBNull.ToString gives an empty string; LockOn treats all three as a deleted record.
    ''' </summary>
    Private Shared Function FirstCell(pTable As Data.DataTable) As String
        If pTable Is Nothing OrElse pTable.Rows.Count = 0 Then Return ""
        Return pTable.Rows(0).Item(0).ToString
    End Function

    ''' <summary>
    ''' Loads the server's session list from sp_who2 into a table variable. It counts sessions whose
    ''' program name equals the product name without spaces followed by the user id, in the database
    ''' named by ConnStr_DB. For example, product "WinforstPro NG" and user 17 match program name
    ''' "WinforstProNG17".
    ''' </summary>
    Public Shared Function IsUserInDB(pIdUsers As Integer) As Boolean
        Return WfpDAL.C_Data.Table($"DECLARE @Table TABLE(SPID INT,Status VARCHAR(MAX),LOGIN VARCHAR(MAX),HostName VARCHAR(MAX),BlkBy VARCHAR(MAX),DBName VARCHAR(MAX),Command VARCHAR(MAX),CPUTime INT,DiskIO INT,LastBatch VARCHAR(MAX),ProgramName VARCHAR(MAX),SPID_1 INT,REQUESTID INT)
INSERT INTO @Table EXEC sp_who2
SELECT COUNT(*) FROM @Table WHERE ProgramName = '{Replace(Application.ProductName, " ", "")}{pIdUsers}' AND DBName='{WfpDAL.C_ConnStr.ConnStr_DB()}'").Rows(0)(0) <> 0
    End Function

    ''' <summary>
    ''' Returns the ids of users with a live session, parsed from program names that start with the
    ''' product name without spaces.
    ''' </summary>
    Public Shared Function UsersInDB() As ArrayList
        Dim lSql As String = $"DECLARE @Table TABLE(SPID INT,Status VARCHAR(MAX),LOGIN VARCHAR(MAX),HostName VARCHAR(MAX),BlkBy VARCHAR(MAX),DBName VARCHAR(MAX),Command VARCHAR(MAX),CPUTime INT,DiskIO INT,LastBatch VARCHAR(MAX),ProgramName VARCHAR(MAX),SPID_1 INT,REQUESTID INT)
INSERT INTO @Table EXEC sp_who2
SELECT ProgramName FROM @Table WHERE ProgramName LIKE '{Replace(Application.ProductName, " ", "")}%' AND DBName='{WfpDAL.C_ConnStr.ConnStr_DB()}'" &
                             " GROUP BY ProgramName"


        ' The PHA products group by program name alone, giving one entry per user; all others add
        ' SPID to the GROUP BY, giving one entry per session, so a user with two connections is
        ' counted twice.
        Select Case Application.ProductName
            Case "WinforstPro NG PHA", "ObneZoPHA_Actions"
            Case Else
                lSql &= ",SPID"
        End Select

        UsersInDB = New ArrayList
        Dim lDataTable As Data.DataTable = WfpDAL.C_Data.Table(lSql)
        For n = 0 To lDataTable.Rows.Count - 1
            ' Cuts off the prefix and converts the rest: for "WinforstProNG17" the prefix has 13
            ' characters, Mid starts at 14 and yields 17; CInt throws if the remainder is not
            ' numeric.
            UsersInDB.Add(CInt(Mid(lDataTable.Rows(n)(0), Replace(Application.ProductName, " ", "").Length + 1)))
        Next
        lDataTable = Nothing
    End Function

    ''' <summary>
    ''' Abmelden
    ''' </summary>
    Public Shared Sub LogOut(pIdUsers As Integer)

        ' LockOn and LockOn_Lizenz call this for holders without a session, so pIdUsers is usually
        ' a user other than the caller.
        If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then
            ' For the caller's own id, only this process's rows on this machine are removed,
            ' record and license rows alike, so other instances of the same user keep theirs.
            If pIdUsers = C_SharedData.ID_User Then
                WfpDAL.C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE MACHINE_NAME = '" & C_SharedData.MachineName & "' AND ID_PROCESS =" & C_SharedData.ID_Process & " AND ID_USERS = " & pIdUsers)
            Else
                ' Another user's stale record locks, taken on any machine or process.
                WfpDAL.C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE ID_LIZENZ_MODULE IS NULL AND ID_USERS = @ID_USERS", {WfpDAL.C_Data.ParBindInt32("ID_USERS", pIdUsers)})
            End If
        Else
            ' Nothing is passed for COLUMN and ID, so unlike LockOff the call names no specific
            ' record, only the user.
            WfpDAL.C_Data.ExecuteSQL("wfp_LOCK_USERS_DEL", {WfpDAL.C_Data.ParBindInt32("ID_USERS", pIdUsers),
                                                WfpDAL.C_Data.ParBindNVarCh("COLUMN", 0, Nothing),
                                                        WfpDAL.C_Data.ParBindInt32("ID", Nothing)})
        End If
    End Sub

    ''' <summary>
    ''' Lock-Lizenz anfordern
    ''' </summary>
    Public Shared Function LockOn_Lizenz(pLizenzModule As String) As Boolean
        ' Starts as refused; each branch below decides, and a False result at the end triggers the
        ' license message.
        LockOn_Lizenz = False

        If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then
            ' Removes this machine's lock and temp rows left by processes that no longer run, so
            ' their seats are not counted below.
            deleteLocksWithDeprecatedProcessIDs()
        End If

        Dim lDataTable As Data.DataTable
        Dim lUsersInDB As ArrayList
        ' The base license counts live sessions from UsersInDB, not LOCK_USERS rows, and inserts
        ' nothing; the caller's own session is among them, so Lizenz 5 with 5 entries passes and
        ' with 6 fails.
        If pLizenzModule = "BASIS" Then
            'Basislizenz
            lUsersInDB = UsersInDB()
            If C_SharedData.Lizenz(pLizenzModule) >= lUsersInDB.Count Then
                LockOn_Lizenz = True
            End If
        Else
            LockOn_Lizenz = True

            ' An empty module name releases all of the caller's license rows and returns True
            ' without a message.
            If pLizenzModule = "" Then
                'alle Lizenzen freigeben
                If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then
                    WfpDAL.C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE ID_LIZENZ_MODULE IS NOT NULL AND MACHINE_NAME = '" & C_SharedData.MachineName & "' AND ID_USERS = " & C_SharedData.ID_User & " AND ID_PROCESS = " & C_SharedData.ID_Process)
                Else
                    WfpDAL.C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE ID_LIZENZ_MODULE IS NOT NULL AND ID_USERS = " & C_SharedData.ID_User)
                End If
            ElseIf C_SharedData.Lizenz(pLizenzModule) = 0 Then
                ' A module with zero licensed seats is refused outright.
                LockOn_Lizenz = False
            Else
                'markierte Lizenzen freigeben
                If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then
                    ' Drops every license row the caller already holds, for any module, before the
                    ' new request, so the caller does not take up a seat against itself and
                    ' afterwards holds only the newly requested one.
                    WfpDAL.C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE ID_LIZENZ_MODULE IS NOT NULL AND MACHINE_NAME = '" & C_SharedData.MachineName & "' AND ID_USERS = " & C_SharedData.ID_User & " AND ID_PROCESS = " & C_SharedData.ID_Process)
                Else
                    WfpDAL.C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE ID_LIZENZ_MODULE IS NOT NULL AND ID_USERS = " & C_SharedData.ID_User)
                End If

                Dim lId_Lizenz As Integer = 0
                ' Quotes are doubled so that a module name containing an apostrophe stays a valid
                ' SQL literal.
                lDataTable = WfpDAL.C_Data.Table("SELECT ID FROM LIZENZ_MODULE WHERE MODULE = '" & Replace(pLizenzModule, "'", "''") & "'")
                If lDataTable.Rows.Count > 0 Then
                    lId_Lizenz = CInt(lDataTable.Rows(0).Item(0))
                End If
                lDataTable = Nothing

                ' An unknown module leaves lId_Lizenz at 0; LockOn_Lizenz then stays True and
                ' nothing is inserted.
                If lId_Lizenz > 0 Then
                    ' Groups by ID_USERS, so several processes of one user take up a single seat.
                    lDataTable = WfpDAL.C_Data.Table("SELECT LOCK_USERS.ID_USERS FROM LOCK_USERS " &
                                " INNER JOIN USERS ON LOCK_USERS.ID_USERS = USERS.ID " &
                                " WHERE LOCK_USERS.ID_LIZENZ_MODULE = " & lId_Lizenz &
                                " GROUP BY LOCK_USERS.ID_USERS")
                    ' Holders are checked for a live session only when the seats look full; below
                    ' the limit the request succeeds at once.
                    If lDataTable.Rows.Count >= C_SharedData.Lizenz(pLizenzModule) Then
                        ' check ob eingetragener Benutzer nicht in der DB eingeloggt ist --> Sperrer löschen
                        lUsersInDB = UsersInDB()

                        ' Seats still taken, lowered in memory for each holder logged out below,
                        ' without reading LOCK_USERS again.
                        Dim lCount As Integer = lDataTable.Rows.Count
                        For l As Integer = 0 To lDataTable.Rows.Count - 1
                            ' Stays True only if this holder's id is missing from the session
                            ' list; the inner loop sets it False on a match.
                            Dim lLogedUser As Boolean = True
                            For m As Integer = 0 To lUsersInDB.Count - 1
                                ' Compared as strings because UsersInDB holds Integers while the
                                ' row holds a database value.
                                If lDataTable.Rows(l).Item("ID_USERS").ToString = lUsersInDB(m).ToString Then
                                    lLogedUser = False
                                End If
                            Next
                            If lLogedUser Then
                                'aus DB ausloggen
                                LogOut(lDataTable.Rows(l).Item("ID_USERS"))
                                lCount -= 1
                            End If
                        Next
                        ' Succeeds only with a seat to spare: with Lizenz 3 and three holders of
                        ' whom one has no session, lCount becomes 2 and the result is True; with
                        ' all three connected, lCount stays 3 and the request fails.
                        LockOn_Lizenz = lCount < C_SharedData.Lizenz(pLizenzModule)
                    End If
                    lDataTable = Nothing

                    If LockOn_Lizenz Then
                        'Sperren eintragen
                        Try
                            ' Passes ID_LIZENZ_MODULE as the column name and the module id as ID,
                            ' the same way LockOn passes a record column; the PHA products add
                            ' process and machine as usual.
                            If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then
                                WfpDAL.C_Data.ExecuteSQL("wfp_LOCK_USERS_INS", {WfpDAL.C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                                    WfpDAL.C_Data.ParBindInt32("ID", lId_Lizenz),
                                                                    WfpDAL.C_Data.ParBindNVarCh("COLUMN", 30, "ID_LIZENZ_MODULE"),
                                                        WfpDAL.C_Data.ParBindInt32("ID_PROCESS", C_SharedData.ID_Process),
                                                        WfpDAL.C_Data.ParBindNVarCh("MACHINE_NAME", 100, C_SharedData.MachineName)})
                            Else
                                WfpDAL.C_Data.ExecuteSQL("wfp_LOCK_USERS_INS", {WfpDAL.C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                                        WfpDAL.C_Data.ParBindInt32("ID", lId_Lizenz),
                                                                        WfpDAL.C_Data.ParBindNVarCh("COLUMN", 30, "ID_LIZENZ_MODULE")})
                            End If
                        Catch ex As Exception
                            ' An insert failure is only displayed; the function still returns
                            ' True.
                            MsgBox(ex.Message)
                        End Try
                    End If
                End If
            End If
        End If

        ' Shown for every refusal, the base license included; the message gets a line break, the
        ' module caption and the licensed seat count as its three arguments.
        If LockOn_Lizenz = False Then
            C_MssgBox.Meldung("FE-GL-29{" & vbNewLine & "}{" & C_SharedData.LizenzCap(pLizenzModule) & "}{" & C_SharedData.Lizenz(pLizenzModule) & "}", ucMssgBoxTyp.Fehler, "", "")
        End If
    End Function

    ''' <summary>
    ''' Collects the ids of running processes named WfpNGPHA_Actions and WfpNGPHA on this computer,
    ''' then deletes this machine's rows whose ID_PROCESS is not among them, in LOCK_USERS and in
    ''' several temp tables.
    ''' </summary>
    Public Shared Sub deleteLocksWithDeprecatedProcessIDs()
        ' Process ids are only meaningful on this computer, so every delete below is also limited
        ' to MACHINE_NAME and leaves rows from other machines alone.
        Dim lstActivePids As New List(Of Int32)

        For Each wfpGuiProcess As Process In System.Diagnostics.Process.GetProcessesByName("WfpNGPHA_Actions")
            lstActivePids.Add(wfpGuiProcess.Id)
        Next
        For Each wfpGuiProcess As Process In System.Diagnostics.Process.GetProcessesByName("WfpNGPHA")
            lstActivePids.Add(wfpGuiProcess.Id)
        Next

        WfpDAL.C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE MACHINE_NAME = '" & C_SharedData.MachineName & "' AND ID_PROCESS NOT IN (" & String.Join(",", lstActivePids) & ")")
        ' Each temp table is cleaned only if OBJECT_ID finds it as a user table, so databases
        ' without that table raise no error; the filter is the same as for LOCK_USERS.
        WfpDAL.C_Data.ExecuteSQL("IF OBJECT_ID (N'tmp_IZ', N'U') IS NOT NULL
                           BEGIN
                           DELETE FROM tmp_IZ WHERE MACHINE_NAME = '" & C_SharedData.MachineName & "' AND ID_PROCESS NOT IN (" & String.Join(",", lstActivePids) & ")END")

        WfpDAL.C_Data.ExecuteSQL("IF OBJECT_ID (N'tmp_RECH_HOLZ_HAB', N'U') IS NOT NULL
                           BEGIN
                           DELETE FROM tmp_RECH_HOLZ_HAB WHERE MACHINE_NAME = '" & C_SharedData.MachineName & "' AND ID_PROCESS NOT IN (" & String.Join(",", lstActivePids) & ")END")

        WfpDAL.C_Data.ExecuteSQL("IF OBJECT_ID (N'tmp_ARTIKELIZ', N'U') IS NOT NULL
                           BEGIN
                           DELETE FROM tmp_ARTIKELIZ WHERE MACHINE_NAME = '" & C_SharedData.MachineName & "' AND ID_PROCESS NOT IN (" & String.Join(",", lstActivePids) & ")END")

        WfpDAL.C_Data.ExecuteSQL("IF OBJECT_ID (N'tmp_TAIZ', N'U') IS NOT NULL
                           BEGIN
                           DELETE FROM tmp_TAIZ WHERE MACHINE_NAME = '" & C_SharedData.MachineName & "' AND ID_PROCESS NOT IN (" & String.Join(",", lstActivePids) & ")END")

        WfpDAL.C_Data.ExecuteSQL("IF OBJECT_ID (N'tmp_TG_QW_HAB', N'U') IS NOT NULL
                           BEGIN
                           DELETE FROM tmp_TG_QW_HAB WHERE MACHINE_NAME = '" & C_SharedData.MachineName & "' AND ID_PROCESS NOT IN (" & String.Join(",", lstActivePids) & ")END")
    End Sub
End Class
