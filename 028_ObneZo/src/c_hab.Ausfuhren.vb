' Offers the user bulk actions on the HAB rows of one HAB_KOPF, optionally narrowed to one
' LOS_KOPF or POLTER: copy the rows of one HAB type to another allowed type, or delete the rows of
' a type. After the user picks and confirms an action, it is run, written to HAB_AUSFUHREN_LOG and
' handed to a stored procedure by log ID. Other shared helpers warn before editing a header whose
' rows are linked to RECH_HOLZ_HAB, list empty mandatory fields, and add per-type piece and volume
' sums to a caller's table. The methods keep no shared state; each one reads the database through
' DorlaVex.C_Data.
Imports LanviVo

Partial Public Class c_hab

    ''' <summary>
    ''' Returns True only when the chosen action and its logging ran; a cancel at any prompt or a
    ''' failed delete returns False.
    ''' </summary>
    Public Overloads Shared Function OnAusfuhren_ItemClick(
        ByVal pParentForm As Form,
        ByVal pIdHabKopf As Integer,
        ByVal pTabName As String,
        ByVal pIdItem As Integer,
        ByVal pItemNummer As String) As Boolean

        ' Any tab name other than LOS or POLTER leaves the filter on the whole header and both
        ' item IDs empty, so the log lookup matches NULL scope columns and the log row stores
        ' DBNull.
        Dim cFilter As String = "HAB.ID_HAB_KOPF = " & pIdHabKopf
        Dim ItemNummerPoltertext As String = ""
        Dim ItemNummerPolterTafel As String = ""
        Dim idItemPolterTafel As String = ""
        Dim idItemPoltertext As String = ""

        Select Case pTabName
            Case "LOS"
                idItemPolterTafel = pIdItem
                cFilter = cFilter & " AND HAB.ID_LOS_KOPF = " & idItemPolterTafel
                ItemNummerPolterTafel = pItemNummer
            Case "POLTER"
                idItemPoltertext = pIdItem
                cFilter = cFilter & " AND HAB.ID_POLTER = " & idItemPoltertext
                ItemNummerPoltertext = pItemNummer
        End Select


        ' Keys 1198 to 1200 form the action texts, 1034 titles the pick list, and 1238 or 1239
        ' prefix the item number in the confirmation.
        Dim Loc As Collection = WfpLocCore.C_Loc.LoadColString(1, "1198,1199,1200,1238,1239,1034", "")

        ' The first branch pairs each HAB type found with every allowed type of a different name
        ' (ACTION 1, la2 = target). The second gives one delete entry per type found (ACTION 2,
        ' la2 NULL). A missing type shows as <leer> with ID 0. Example: found types A and none,
        ' allowed A and B, gives A→B, <leer>→A, <leer>→B, delete A, delete <leer>.
        Dim sqlCB As String = "select DISTINCT '" & Replace(CStr(Loc("1198")), "'", "''") & " '+ISNULL(T_HABART.LANG,'<leer>')+' " & Replace(CStr(Loc("1199")), "'", "''") & " '+la2.LANG AS TXT ,1 AS ACTION, isnull(T_HABART.ID,0) ID_T_HABART ,la2.ID la2, T_HABART.LANG T_HABART_LANG" _
            & " FROM HAB" _
            & " left join T_HABART on HAB.ID_T_HABART = T_HABART.ID" _
            & " LEFT JOIN T_HABART la2 ON ISNULL(la2.UNZULASSIG,0)=0" _
            & " Where ISNULL(T_HABART.LANG,'<leer>') <> la2.LANG AND " & cFilter _
            & " UNION ALL" _
            & " Select distinct '" & Replace(CStr(Loc("1200")), "'", "''") & " '+isnull(T_HABART.LANG,'<leer>') ,2, isnull(T_HABART.ID,0),Null,T_HABART.LANG " _
            & " from HAB left join T_HABART on HAB.ID_T_HABART = T_HABART.ID WHERE " & cFilter

        Dim dtCB As DataTable = DorlaVex.C_Data.Table(sqlCB)

        sqlCB = ""
        ' Rebuilds sqlCB as a pick list of constant rows whose ID is the row position plus one, so
        ' the selected ID maps straight back to dtCB.
        For x As Integer = 0 To dtCB.Rows.Count - 1
            sqlCB = sqlCB &
                IIf(sqlCB = "", "", " UNION ALL ") & "SELECT " & x + 1 & " AS ID,'" &
                dtCB.Rows(x)("TXT").ToString.Replace("'", "''") & "' AS LANG FROM (SELECT 1 AS ID) A"
        Next

        ' An empty list means the filter matched no HAB rows.
        If sqlCB = "" Then
            LanviVo.C_MssgBox.Meldung("FE-GL-50", ucMssgBoxTyp.OkOnly, "", "")
            Return False
        End If

        Dim selHabRow As String = ""
        If Not LanviVo.C_Position.GridHelp(pParentForm, Loc("1034"), selHabRow, sqlCB) Then
            Return False
        End If
        ' selHabRow comes back as the chosen ID in text form; picking ID 3 selects dtCB.Rows(2).
        Dim HabRow As DataRow = dtCB.Rows(selHabRow - 1)

        ' Finds the newest earlier run with the same scope and action, encoded as at the log
        ' insert below: a copy fills VON and ZU, a delete fills only DELETE.
        Dim dtHabLog As DataTable = DorlaVex.C_Data.Table(("SELECT TOP 1 HAB_AUSFUHREN_LOG.DATUM" _
                    & ", ID_LOS_KOPF, ID_POLTER, ID_T_HABART_VON, ID_T_HABART_ZU, ID_T_HABART_DELETE, ID_HAB_KOPF, KURZ" _
                    & " FROM HAB_AUSFUHREN_LOG " _
                    & " LEFT JOIN USERS on HAB_AUSFUHREN_LOG.ID_USERS = USERS.ID" _
                    & " WHERE ID_LOS_KOPF" & IIf(idItemPolterTafel = "", " IS NULL", " = " & idItemPolterTafel) _
                    & " AND ID_POLTER" & IIf(idItemPoltertext = "", " IS NULL", " = " & idItemPoltertext) _
                    & " AND ID_T_HABART_VON" & IIf(IsDBNull(HabRow.Item("la2")), " IS NULL", " = " & HabRow("ID_T_HABART")) _
                    & " AND ID_T_HABART_ZU" & IIf(IsDBNull(HabRow.Item("la2")), " IS NULL", " = " & HabRow("la2")) _
                    & " AND ID_T_HABART_DELETE" & IIf(IsDBNull(HabRow.Item("la2")), " = " & HabRow("ID_T_HABART"), " IS NULL") _
                    & " AND ID_HAB_KOPF = " & pIdHabKopf _
                    & " ORDER BY HAB_AUSFUHREN_LOG.DATUM DESC"))

        Dim HABLogRow As DataRow
        ' A nonzero row count counts as True here.
        If dtHabLog.Rows.Count Then
            HABLogRow = dtHabLog.Rows(0)
            If LanviVo.C_MssgBox.Meldung("SI-HE-27 {" & HabRow.Item("TXT") & "}{" & HABLogRow("KURZ") & "}{" & HABLogRow("DATUM") & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then
                Return False
            End If
        End If

        ' Asked for every action, whether or not a previous run was found.
        If LanviVo.C_MssgBox.Meldung("SI-HE-03 {" & HabRow.Item("TXT") & "}{" &
                                    IIf(ItemNummerPolterTafel <> "", Loc("1238") & ItemNummerPolterTafel, IIf(ItemNummerPoltertext <> "", Loc("1239") & ItemNummerPoltertext, "")) & "}",
                                    ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then
            Return False
        End If

        ' Kept for the final message when some rows could not be deleted.
        Dim HabArText As String = HabRow.Item("T_HABART_LANG").ToString
        Dim ManCopy As Boolean = True
        Dim Action As Object = HabRow.Item("ACTION")
        Dim AnzRecalcHab As Integer = 0

        Select Case Action
            Case 1
                'Kopie mit isNullSetzung
                ValvaLia.WaitFormDialog.ShowForm(pParentForm, "Bitte warten ...", "Dateninitialisierung...")
                ' GROUP BY folds the duplicates produced by the RECH_HOLZ_HAB join, and type ID 0
                ' selects rows without a type. Each ID is passed with the target type from la2 to
                ' Kopie_HAB.
                sqlCB = "SELECT HAB.ID FROM HAB LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID WHERE " & cFilter _
                    & " AND HAB.ID_T_HABART" & IIf(HabRow.Item("ID_T_HABART") = 0, " IS NULL", " = " & HabRow.Item("ID_T_HABART")) _
                    & " GROUP BY HAB.ID"
                Dim dt As DataTable = DorlaVex.C_Data.Table(sqlCB)
                Dim habKop As New ObneZo.c_hab_Kopie
                For i As Integer = 0 To dt.Rows.Count - 1
                    ValvaLia.WaitFormDialog.SetWaitFormDescription(i + 1 & "/" & dt.Rows.Count)
                    habKop.Kopie_HAB(CInt(dt.Rows(i)("ID")), CInt(HabRow.Item("la2")))
                Next
                dt = Nothing
                ValvaLia.WaitFormDialog.CloseForm()

            ' The {0} slot is filled twice. Empty, it counts every candidate; with the
            ' RECH_HOLZ_HAB test, it keeps only unlinked rows. With 10 candidates and 7 unlinked,
            ' 7 are deleted and AnzRecalcHab is 3. Rows with ID_HAB_UBERNEHMEN set are never
            ' counted.
            Case 2
                'Löschen wenn RechHab = ""
                sqlCB = "SELECT HAB.ID FROM HAB LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID WHERE " & cFilter _
                    & " AND HAB.ID_T_HABART" & IIf(HabRow.Item("ID_T_HABART") = 0, " IS NULL", " = " & HabRow.Item("ID_T_HABART")) _
                    & " {0} " _
                    & " AND HAB.ID_HAB_UBERNEHMEN IS NULL" _
                    & " GROUP BY HAB.ID"
                Dim AnzHab As Integer = DorlaVex.C_Data.Table(String.Format(sqlCB, "")).Rows.Count
                Dim dtDeleteHab As DataTable = DorlaVex.C_Data.Table(String.Format(sqlCB, " AND RECH_HOLZ_HAB.ID IS NULL "))
                Dim AnzDeleteHab As Integer = dtDeleteHab.Rows.Count
                AnzRecalcHab = AnzHab - AnzDeleteHab

                With dtDeleteHab
                    For i As Integer = 0 To .Rows.Count - 1
                        ' The wait form opens only when at least one row will be deleted.
                        If i = 0 Then
                            ValvaLia.WaitFormDialog.ShowForm(pParentForm, "Bitte warten ...", "Dateninitialisierung...")
                        End If
                        ValvaLia.WaitFormDialog.SetWaitFormDescription(i + 1 & "/" & AnzDeleteHab)

                        ' Each delete runs in its own transaction, so rows deleted before a
                        ' failure stay deleted while the loop stops at the failing one.
                        DorlaVex.C_Data.BeginTransaction()
                        Try
                            DorlaVex.C_Data.ExecuteSQL("wfp_HAB_DEL", DorlaVex.C_Data.ParBindInt32("ID", .Rows(i).Item("ID")), DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User))
                            DorlaVex.C_Data.Commit()
                        Catch ex As Exception
                            DorlaVex.C_Data.Rollback()
                            ValvaLia.WaitFormDialog.CloseForm()
                            ManCopy = False
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.OkOnly, "", "")
                            Exit For
                        End Try
                        ' Closes the wait form after the last row; the error path has closed it
                        ' already.
                        If i = .Rows.Count - 1 Then ValvaLia.WaitFormDialog.CloseForm()
                    Next
                End With
        End Select

        ' Logging and the procedure call happen only if no delete failed; a copy never changes
        ' ManCopy.
        If ManCopy = True Then
            'ID_HAB_AUSFUEHRUNG_LOG generieren
            Dim ID_HAB_AUSFUEHRUNG_LOG As Integer = 0
            ' The variable is expected to hold the new log ID afterwards, since it is handed to
            ' the procedure as pID_HAB_AUSFUHREN_LOG.
            LanviVo.C_Layout.ExecuteFormatSQL("HAB_AUSFUHREN_LOG", "ID", ID_HAB_AUSFUEHRUNG_LOG,
                                                  New Object(,) {
                    {"ID_USERS", LanviVo.C_SharedData.ID_User},
                    {"AKTION", HabRow.Item("TXT").ToString},
                    {"ID_T_HABART_VON", If(IsDBNull(HabRow.Item("la2")), DBNull.Value, HabRow.Item("ID_T_HABART"))},
                    {"ID_T_HABART_ZU", If(IsDBNull(HabRow("la2")), DBNull.Value, HabRow("la2"))},
                    {"ID_T_HABART_DELETE", If(IsDBNull(HabRow("la2")), HabRow("ID_T_HABART"), DBNull.Value)},
                    {"ID_HAB_KOPF", pIdHabKopf},
                    {"ID_LOS_KOPF", If(idItemPolterTafel = "", DBNull.Value, CInt(idItemPolterTafel))},
                    {"ID_POLTER", If(idItemPoltertext = "", DBNull.Value, CInt(idItemPoltertext))}
                    })

            'PGM call
            dtCB = DorlaVex.C_Data.Table("cust_wfp_HAB_AUSFUHREN", New Microsoft.Data.SqlClient.SqlParameter() {DorlaVex.C_Data.ParBindInt32("pID_HAB_AUSFUHREN_LOG", ID_HAB_AUSFUEHRUNG_LOG)})
            ' The procedure is expected to return at least one row; a non-blank first cell is
            ' shown to the user as is.
            If dtCB.Rows(0).Item(0).ToString.Trim <> "" Then
                LanviVo.C_MssgBox.ucMssgBox(dtCB.Rows(0).Item(0).ToString, ucMssgBoxTyp.Info, "", "")
            End If
        End If

        If ManCopy = True Then
            ' Action is the ACTION value of the chosen row; IN-HE-23 appears only when linked rows
            ' were left undeleted.
            If Action = 2 And AnzRecalcHab > 0 Then
                LanviVo.C_MssgBox.Meldung("IN-HE-23{" & HabArText & "}", ucMssgBoxTyp.Info, "", "")
            Else
                LanviVo.C_MssgBox.Meldung("IN-HE-05", ucMssgBoxTyp.Info, "", "")
            End If
        End If
        Return ManCopy
    End Function
    ''' <summary>
    ''' Returns False only if rows of the header are linked to RECH_HOLZ_HAB and the user answers
    ''' No; otherwise True with no prompt.
    ''' </summary>
    Public Shared Function AllowEdit(IdHabKopf As Integer) As Boolean

        Dim Loc As Collection = WfpLocCore.C_Loc.LoadColString(2, "754,157", "")
        Dim SQL As String = "Select TOP 1 HAB_KOPF.NAME" _
            & " FROM HAB_KOPF" _
            & " INNER JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID" _
            & " INNER JOIN RECH_HOLZ_HAB On RECH_HOLZ_HAB.ID_HAB = HAB.ID" _
            & " WHERE HAB.ID_HAB_KOPF = " & IdHabKopf
        Dim dt As DataTable = DorlaVex.C_Data.Table(SQL)
        If dt.Rows.Count > 0 Then
            ' The Yes and No buttons get localized texts before the question is shown.
            LanviVo.C_MssgBox.textYes = Loc("754")
            LanviVo.C_MssgBox.textNo = Loc("157")
            If LanviVo.C_MssgBox.Meldung("SI-HE-15{" & dt.Rows(0).Item(0).ToString & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then
                Return False
            End If
        End If
        dt = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Returns a comma-separated list of localized field names, or an empty string when nothing is
    ''' missing.
    ''' </summary>
    Public Shared Function Import_Pflichtfeld_Check(ID_HAB_KOPF As Integer) As String
        Dim locFell As Collection = WfpLocCore.C_Loc.LoadColString(1, "340, 949, 950,328", "")
        ' Counts, per field, the HAB rows of the header that leave it empty while their
        ' ERFASSUNGSART marks it mandatory; if no row joins, every SUM is NULL.
        Dim dRow As DataRow = DorlaVex.C_Data.Table("SELECT SUM(CASE WHEN P.FELD = 'uchNA' AND HAB.ID_T_NA IS NULL THEN 1 ELSE 0 END) AS NA," _
                       & "SUM(CASE WHEN P.FELD = 'uchKalamitat' AND HAB.ID_T_KALAMITAET IS NULL THEN 1 ELSE 0 END)  AS KA," _
                       & "SUM(CASE WHEN P.FELD = 'uchQuasator' AND HAB.ID_T_QUASATOR IS NULL THEN 1 ELSE 0 END) AS WO," _
                       & "SUM(CASE WHEN P.FELD = 'uchGemarkung' AND HAB.ID_T_GEMARKUNG IS NULL THEN 1 ELSE 0 END) AS GM " _
                       & "FROM EINST_FELD_EING_PLICHT P " _
                       & "INNER JOIN HAB ON HAB.ID_T_ERFASSUNGSART = P.ID_T_ERFASSUNGSART " _
                       & "WHERE P.TREEVIEW = 'HAB' " _
                       & "AND P.MODULE = 'xtpHabdaten' " _
                       & "AND P.FELD IN ('uchNA','uchKalamitat','uchQuasator','uchGemarkung') " _
                       & "AND P.PLICHT = 1 AND HAB.ID_HAB_KOPF = " & ID_HAB_KOPF).Rows(0)
        Dim HabNachKopf As String = ""
        ' Prefixing "0" turns a NULL sum into 0, and a sum of 3 gives "03", which is 3.
        If CInt("0" & dRow.Item("NA").ToString) > 0 Then
            HabNachKopf &= IIf(HabNachKopf = "", "", ", ") & locFell.Item("340")
        End If
        If CInt("0" & dRow.Item("KA").ToString) > 0 Then
            HabNachKopf &= IIf(HabNachKopf = "", "", ", ") & locFell.Item("949")
        End If
        If CInt("0" & dRow.Item("WO").ToString) > 0 Then
            HabNachKopf &= IIf(HabNachKopf = "", "", ", ") & locFell.Item("950")
        End If
        If CInt("0" & dRow.Item("GM").ToString) > 0 Then
            HabNachKopf &= IIf(HabNachKopf = "", "", ", ") & locFell.Item("328")
        End If
        Return HabNachKopf
    End Function

    ''' <summary>
    ''' Adds a Integer piece column and a Decimal volume column per allowed HAB type to the caller's
    ''' table and fills them per LOS or POLTER row.
    ''' </summary>
    Public Shared Sub AddHabArtSum(pIdHabKopf As Integer, pTable As String, ByRef pSourceDtByRef As DataTable)

        ' An empty table or an unknown table name leaves the table unchanged.
        If pSourceDtByRef.Rows.Count = 0 Then Exit Sub

        Dim tableIDCol As String = ""
        Select Case pTable
            Case "LOS"
                tableIDCol = "ID_LOS_KOPF"
            Case "POLTER"
                tableIDCol = "ID_POLTER"
            Case Else
                Exit Sub
        End Select


        Dim Loc As Collection = WfpLocCore.C_Loc.LoadColString(2, "573,576", "")
        ' Columns follow LDNR order; LANG falls back to KURZ for the caption.
        Dim dtHablist As DataTable = DorlaVex.C_Data.Table("SELECT ID, ISNULL(LANG,KURZ) LANG  FROM T_HABART WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
        For i As Integer = 0 To dtHablist.Rows.Count - 1
            ' Columns.Add throws on an existing name, so a second call on the same table fails
            ' here.
            Dim dcStk As DataColumn = pSourceDtByRef.Columns.Add("STK_HABART" & dtHablist.Rows(i)("ID"), GetType(Integer))
            dcStk.Caption = Loc("573") & "-" & dtHablist.Rows(i)("LANG").ToString
            Dim dcKub As DataColumn = pSourceDtByRef.Columns.Add("KUB_HABART" & dtHablist.Rows(i)("ID"), GetType(Decimal))
            dcKub.Caption = Loc("576") & "-" & dtHablist.Rows(i)("LANG").ToString

            ' The "0" prefix keeps the numbers intact: a header ID of 42 becomes =042, which SQL
            ' compares as 42.
            Dim dtSum As DataTable = DorlaVex.C_Data.Table(String.Format("SELECT HAB.{0} ID_ITEM , SUM(HAB.STK) STK, SUM(HAB.KUBATUR) KUBATUR " _
                   & " FROM HAB " _
                   & " WHERE HAB.ID_HAB_KOPF=0" & pIdHabKopf & " AND HAB.{0} is not null " _
                   & " AND HAB.ID_T_HABART =0" & dtHablist.Rows(i)("ID").ToString _
                   & " GROUP BY HAB.{0} ", tableIDCol))
            For y As Integer = 0 To dtSum.Rows.Count - 1
                Dim idItem As Integer = CInt("0" & dtSum.Rows(y)("ID_ITEM").ToString)
                ' Rows are matched on the caller's ID column; sums for items not in the table are
                ' skipped, and rows without sums keep DBNull.
                Dim tmPRow As DataRow = pSourceDtByRef.AsEnumerable.Where(Function(row) row("ID") = idItem).ToList.FirstOrDefault
                If Not tmPRow Is Nothing Then
                    tmPRow.Item(dcStk.ColumnName) = dtSum.Rows(y)("STK")
                    tmPRow.Item(dcKub.ColumnName) = dtSum.Rows(y)("KUBATUR")
                End If
            Next
        Next
        dtHablist = Nothing

    End Sub

End Class
