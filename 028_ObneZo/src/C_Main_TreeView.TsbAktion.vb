' Handles ribbon actions for the main tree view, launches custom menu commands and maintains the
' order of tree view groups. tsb_Aktion chooses a branch from the prefix and suffix of the action
' key. It runs the Outlook import or the address change dialog, copies WPV headers with their
' plans and documents into another fiscal year, or hands the action to tsb_Bearbeiten. RunCn
' starts the program or file stored in CUSTOM_MENU for a node. GroupMenu renumbers group positions
' in ACL_TREEVIEW, and its final statement clears GROUP_LDNR on rows not handled in its loop.
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.VisualBasic.Devices
Imports Microsoft.Data.SqlClient
Imports System.Security
Imports Microsoft.Win32
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports LanviVo
Imports CalbeTra
Imports WfpLocCore
Imports DorlaVex

Partial Public Class C_Main_TreeView

#Region "Ribbon Buttons und Selected Node"
    ''' <summary>
    ''' Returns True when the caller should refresh its data. SelID is ByRef: after a WPV copy it is
    ''' replaced with the comma-separated IDs of the new headers, so the caller can select the
    ''' copies.
    ''' </summary>
    Public Shared Function tsb_Aktion(ByRef MainForm As DevExpress.XtraBars.Ribbon.RibbonForm, ByRef typAktion As String, ByRef SelID As String) As Boolean
        Dim bolRefresh As Boolean = False
        ' Copy and journal actions need a selection. With an empty SelID the user gets message
        ' FE-GL-01 and the function returns False before any dialog is opened.
        If SelID = "" And (Microsoft.VisualBasic.Right(typAktion, 6) = "_KOPIE" Or Microsoft.VisualBasic.Right(typAktion, 8) = "_JOURNAL") Then C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.IDS_Critical, "", "") : Return bolRefresh
        ' A plain Object is the default, so the type-name check at the end can tell whether a wait
        ' dialog was actually created.
        Dim ladeFrm As Object = New Object
        ' Only recalculation and check actions show the wait dialog, and it stays open until every
        ' branch below has finished.
        If Microsoft.VisualBasic.Right(typAktion, 11) = "_NEURECHNEN" Or Microsoft.VisualBasic.Right(typAktion, 8) = "_PRUFUNG" Then
            ladeFrm = New WaitDialogForm("Bitte warten....", "Datei initializieren...")
        End If
        Dim key As String = typAktion
        If Microsoft.VisualBasic.Left(typAktion, 4) = "ADR_" And typAktion.EndsWith("_MAIL_ZUORDNEN") Then
            Dim OutlookImport As New CalneRio.F_OutlookImport
            OutlookImport.Run("")
            OutlookImport.Dispose()
        ElseIf Microsoft.VisualBasic.Left(typAktion, 4) = "ADR_" And typAktion.EndsWith("_ADR_SERVICE") Then
            ' The address change dialog needs a selected record. The action key is passed to it
            ' without the "_ADR_SERVICE" part.
            If SelID = "" Then Return False
            Dim ADR_SERVICE As New CalneRio.F_ADR_Anderung
            bolRefresh = ADR_SERVICE.Run(typAktion.Replace("_ADR_SERVICE", ""), SelID)
            ADR_SERVICE.Dispose()
        ElseIf Microsoft.VisualBasic.Left(typAktion, 4) = "ADR_" And Microsoft.VisualBasic.Right(typAktion, 11) = "_ADR_EXPORT" Then
        ElseIf Microsoft.VisualBasic.Left(typAktion, 4) = "ADR_" And Microsoft.VisualBasic.Right(typAktion, 11) = "_ADR_IMPORT" Then
        ElseIf typAktion = "WPV_KOPIE" Then
            ' Loads localised texts 327 and 331, which make up the title of the fiscal-year
            ' picker.
            Dim LocCol As Collection = C_Loc.LoadColString(0, "327,331", "")
            If SelID <> "" Then
                Dim Message As String = ""
                ' The picker offers only fiscal years not flagged UNZULASSIG, ordered by LDNR. The
                ' chosen year's ID is read back from Message.
                Dim strSql As String = " SELECT T_FWJ.ID, T_FWJ.NUMMER, T_FWJ.KURZ,T_FWJ.LANG, T_FWJ.DATE_FROM, T_FWJ.DATE_TO " &
                                  "  FROM T_FWJ  WHERE ISNULL(T_FWJ.UNZULASSIG,0)  = 0 " &
                                  " ORDER BY T_FWJ.LDNR "
                C_Position.GridHelp(MainForm, LocCol("327") & " " & LocCol("331"), Message, strSql)
                Dim dtFwj As DataTable
                ' An empty Message means no year was chosen, and nothing is copied.
                If Message <> "" Then
                    ' Reduces the chosen value to an integer string before it is placed in SQL.
                    ' For example, "12abc" becomes "12", and text without leading digits becomes
                    ' "0".
                    Message = CLng(Val(Message)).ToString
                    Dim allIds As String = ""
                    Dim unzulassigMsg As String = ""
                    Dim arrSelIds() As String = Split(SelID, ",")
                    For i As Integer = 0 To arrSelIds.Length - 1
                        ' Each selected ID is reduced to an integer in the same way. The "=0"
                        ' prefix used below keeps the SQL valid; for example, "=0" & "15" reads as
                        ' 15.
                        arrSelIds(i) = CLng(Val(arrSelIds(i))).ToString
                        ' Looks for another header with the same address and number that already
                        ' exists in the target year. The source row itself is excluded, so copying
                        ' into the source's own year is blocked only by a different header.
                        strSql = " SELECT WPV_KOPF.NUMMER FROM WPV_KOPF " &
                                 "WHERE  WPV_KOPF.ID_ADR = (SELECT WPV_KOPF.ID_ADR FROM WPV_KOPF WHERE WPV_KOPF.ID =0" & arrSelIds(i) & ") " &
                                 " AND WPV_KOPF.NUMMER = (SELECT WPV_KOPF.NUMMER FROM WPV_KOPF WHERE WPV_KOPF.ID =0" & arrSelIds(i) & ") " &
                                 " AND WPV_KOPF.ID_T_FWJ = " & Message &
                                 " AND WPV_KOPF.ID <>" & arrSelIds(i)
                        dtFwj = C_Data.Table(strSql)
                        ' A duplicate is not copied. Its number is collected for a single message
                        ' after the loop.
                        If dtFwj.Rows.Count > 0 Then
                            unzulassigMsg &= IIf(unzulassigMsg = "", "", vbCrLf) & C_Loc.MeldungText("FE-VE-01") & "[Nummer: " & dtFwj.Rows(0)("NUMMER").ToString & "]"
                        Else
                            dtFwj.Clear()
                            ' Column lists for copying the header: the key, audit, number and year
                            ' columns are left out, because the insert procedure sets them for the
                            ' new row.
                            Dim FeldNamen As String = ""
                            Dim FeldNamenUpd As String = ""
                            dtFwj = C_Data.Table("SELECT * FROM WPV_KOPF WHERE ID =0" & arrSelIds(i))
                            With dtFwj
                                For intRow As Integer = 0 To .Columns.Count - 1
                                    Select Case .Columns(intRow).ColumnName
                                        Case "ID", "ID_USERS", "DATUM", "NUMMER", "ID_T_FWJ", "ID_USERS_ANDERUNG", "DATUM_ANDERUNG", "GUID"
                                            Continue For
                                    End Select
                                    FeldNamen &= IIf(FeldNamen = "", "", ",") & .Columns(intRow).ColumnName
                                    ' FeldNamenUpd pairs each column with the same column of the
                                    ' derived table "WPV", e.g. "BEMERKUNG=WPV.BEMERKUNG".
                                    FeldNamenUpd &= IIf(FeldNamenUpd = "", "", ",") & .Columns(intRow).ColumnName & "=" & "WPV." & .Columns(intRow).ColumnName
                                Next
                            End With
                            ' The stored procedure creates the new header with address, number,
                            ' target year, remark, ACL and user. The first cell of its result is
                            ' read as the new ID.
                            strSql = "wfp_WPV_KOPF_INS"
                            Dim arrPars(6) As SqlParameter
                            arrPars(0) = C_Data.ParBindInt32("ID_ADR", dtFwj.Rows(0)("ID_ADR").ToString)
                            arrPars(1) = C_Data.ParBindNVarCh("NUMMER", 10, dtFwj.Rows(0)("NUMMER").ToString)
                            arrPars(2) = C_Data.ParBindInt32("ID_T_FWJ", Message)
                            arrPars(3) = C_Data.ParBindNVarCh("BEMERKUNG", 200, dtFwj.Rows(0)("BEMERKUNG").ToString)
                            arrPars(4) = C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL)
                            arrPars(5) = C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
                            arrPars(6) = C_Data.ParBindInt32("ID_USERS_AND", C_SharedData.ID_User)
                            Dim newID As String = CStr(C_Data.Table(strSql, arrPars).Rows(0)(0))

                            ' Copies every remaining column of the source header onto the new one
                            ' by joining the single source row as derived table WPV.
                            strSql = "UPDATE WPV_KOPF SET " & FeldNamenUpd & " FROM " &
                                             " ( SELECT " & FeldNamen & " FROM WPV_KOPF WHERE WPV_KOPF.ID =0" & arrSelIds(i) & ") WPV " &
                                             "WHERE WPV_KOPF.ID = " & newID

                            C_Data.ExecuteSQL(strSql)
                            allIds &= IIf(allIds = "", "", ",") & newID
                            dtFwj.Clear()
                            ' Selects the plan entries to carry over. Non-recurring entries are
                            ' kept only if DATUM_PLAN lies within the target year's
                            ' DATE_FROM–DATE_TO. Recurring entries (JAHR_WIEDERKEHR = 1) are
                            ' always kept, whatever their date. Non-recurring entries outside the
                            ' range are not copied.
                            strSql = "SELECT WPV_PLAN.* FROM WPV_PLAN " &
                                     " LEFT JOIN WPV_KOPF ON WPV_KOPF.ID = WPV_PLAN.ID_WPV_KOPF " &
                                     " LEFT JOIN T_FWJ ON T_FWJ.ID = WPV_KOPF.ID_T_FWJ " &
                                     " LEFT JOIN T_FWJ AS NEWFWJ ON NEWFWJ.ID = 0" & Message & " WHERE WPV_PLAN.ID_WPV_KOPF = 0" & arrSelIds(i) &
                                     " AND  WPV_PLAN.DATUM_PLAN  BETWEEN " &
                                     "NEWFWJ.DATE_FROM AND NEWFWJ.DATE_TO " &
                                     " AND ISNULL(WPV_PLAN.JAHR_WIEDERKEHR,0) = 0 UNION ALL  " &
                                     "SELECT WPV_PLAN.* FROM WPV_PLAN  " &
                                     "LEFT JOIN WPV_KOPF ON WPV_KOPF.ID = WPV_PLAN.ID_WPV_KOPF " &
                                     " WHERE  WPV_PLAN.ID_WPV_KOPF = 0" & arrSelIds(i) & " AND ISNULL(WPV_PLAN.JAHR_WIEDERKEHR,0) = 1"

                            dtFwj = C_Data.Table(strSql)
                            If dtFwj.Rows.Count > 0 Then
                                ' FeldNamen is rebuilt for WPV_PLAN. ID, the header link and GUID
                                ' are left out, so the INSERT gets a new identity and the new
                                ' header ID.
                                FeldNamen = ""
                                With dtFwj
                                    For intRow As Integer = 0 To .Columns.Count - 1
                                        Select Case .Columns(intRow).ColumnName
                                            Case "ID", "ID_WPV_KOPF", "GUID"
                                                Continue For
                                        End Select
                                        FeldNamen &= IIf(FeldNamen = "", "", ",") & .Columns(intRow).ColumnName
                                    Next
                                End With
                                For w As Integer = 0 To dtFwj.Rows.Count - 1
                                    Dim newWpvPlan_ID As String = ""
                                    ' Each entry is copied with the new header ID. The new row's
                                    ' ID is read with SCOPE_IDENTITY in the same batch and is
                                    ' needed for the date update below.
                                    strSql = "INSERT INTO WPV_PLAN (ID_WPV_KOPF, " & FeldNamen & ") SELECT " & newID & " AS ID_WPV_KOPF, " & FeldNamen & " FROM WPV_PLAN WHERE WPV_PLAN.ID = 0" & dtFwj.Rows(w)("ID").ToString & " SELECT SCOPE_IDENTITY() "

                                    newWpvPlan_ID = CStr(C_Data.Table(strSql).Rows(0)(0))
                                    ' Only recurring entries with a date get their year moved.
                                    ' Non-recurring entries keep their original date, which
                                    ' already lies inside the target year.
                                    If Not IsDBNull(dtFwj.Rows(w)("JAHR_WIEDERKEHR")) AndAlso CBool(dtFwj.Rows(w)("JAHR_WIEDERKEHR")) Then
                                        Dim datePlan As String = dtFwj.Rows(w)("DATUM_PLAN").ToString
                                        If datePlan <> "" Then
                                            ' DATE_FROM of the target year is read again for each
                                            ' recurring entry.
                                            strSql = " SELECT T_FWJ.DATE_FROM FROM T_FWJ WHERE T_FWJ.ID =0" & Message
                                            Dim dtFromDate As Date = CDate(C_Data.Table(strSql).Rows(0)("DATE_FROM"))
                                            Dim intYear As Integer = dtFromDate.Year
                                            Dim strYear As String = intYear.ToString
                                            ' Recurring entries keep their day and month but take
                                            ' the calendar year of the target year's DATE_FROM.
                                            ' For example, 15.03.2023 with DATE_FROM 01.10.2024
                                            ' becomes "15.3.2024", and style 104 reads that text
                                            ' as dd.mm.yyyy. In a fiscal year spanning two
                                            ' calendar years, every recurring date still gets the
                                            ' start year. A 29 February moved into a non-leap year
                                            ' becomes the 28th.
                                            datePlan = CStr(Math.Min(CDate(dtFwj.Rows(w)("DATUM_PLAN")).Day, Date.DaysInMonth(intYear, CDate(dtFwj.Rows(w)("DATUM_PLAN")).Month))) & "." & CStr(CDate(dtFwj.Rows(w)("DATUM_PLAN")).Month) & "." & strYear
                                            strSql = "UPDATE WPV_PLAN SET  DATUM_PLAN = CONVERT(DATETIME,'" & datePlan & "',104) WHERE WPV_PLAN.ID =0" & newWpvPlan_ID
                                            C_Data.ExecuteSQL(strSql)
                                        End If
                                    End If
                                Next
                            End If
                            dtFwj.Clear()
                            ' All documents of the source header are copied to the new header.
                            ' Only ID and the header link are left out, so GUID is copied as well.
                            strSql = "SELECT WPV_DOKUMENTE.* FROM WPV_DOKUMENTE WHERE WPV_DOKUMENTE.ID_WPV_KOPF =0" & arrSelIds(i)
                            dtFwj = C_Data.Table(strSql)
                            If dtFwj.Rows.Count > 0 Then
                                FeldNamen = ""
                                With dtFwj
                                    For intRow As Integer = 0 To .Columns.Count - 1
                                        Select Case .Columns(intRow).ColumnName
                                            Case "ID", "ID_WPV_KOPF"
                                                Continue For
                                        End Select
                                        FeldNamen &= IIf(FeldNamen = "", "", ",") & .Columns(intRow).ColumnName
                                    Next
                                End With
                                For w As Integer = 0 To dtFwj.Rows.Count - 1
                                    strSql = "INSERT INTO WPV_DOKUMENTE (ID_WPV_KOPF, " & FeldNamen & ") SELECT " & newID & " AS ID_WPV_KOPF, " & FeldNamen & " FROM WPV_DOKUMENTE WHERE WPV_DOKUMENTE.ID = 0" & dtFwj.Rows(w)("ID").ToString
                                    C_Data.ExecuteSQL(strSql)
                                Next
                            End If
                        End If
                    Next
                    ' SelID and the refresh flag change only if at least one header was copied. If
                    ' every selection was a duplicate, the caller's selection stays as it was.
                    If allIds <> "" Then
                        SelID = allIds
                        bolRefresh = True
                    End If
                    ' Duplicates are reported together, one line per skipped header, after the
                    ' copies have been made.
                    If unzulassigMsg <> "" Then
                        C_MssgBox.ucMssgBox(unzulassigMsg, ucMssgBoxTyp.IDS_Critical, "", "")
                    End If
                End If
            End If
        Else

            ' Any other action opens the standard edit path with ID 0, read-only as decided by
            ' C_Rights for this action key.
            bolRefresh = C_Main_TreeView.tsb_Bearbeiten(MainForm, typAktion, 0, C_Rights.IsNodeReadOnly(typAktion), False)
        End If

        ' The dialog is closed through late binding, only when it was created above.
        If CStr(ladeFrm.GetType.Name) = "WaitDialogForm" Then
            ladeFrm.Close()
            ladeFrm.Dispose()
        End If
        ' Check actions always end with information message IN-GL-01, whether or not anything was
        ' found.
        If Microsoft.VisualBasic.Right(typAktion, 8) = "_PRUFUNG" Then
            C_MssgBox.Meldung("IN-GL-01", ucMssgBoxTyp.IDS_Information, "", "")
        End If
        Return bolRefresh
    End Function

    ''' <summary>
    ''' Starts the custom command stored for a tree node. Returns the row's REFRESH_DATA flag after
    ''' a start without error, and False when no command is defined or starting fails.
    ''' </summary>
    Private Shared Function RunCn(tvSelectedNode As String, bolReadOnly As Boolean, ID As Integer, bolNew As Boolean, bolDelete As Boolean) As Boolean
        Dim bolRefresh As Boolean = False
        Dim strCn As String = ""
        Dim strCnParam As String = ""
        Dim strWorking As String = ""
        Dim ID_CustMenu As Integer = 0
        Dim bolWaitForExit = False
        Dim bolRefreshData = False
        ' Quotes in the node tag are doubled before it is embedded in the SQL literal. If several
        ' rows match, only the first is used.
        Dim dtCusoMenu As DataTable = C_Data.Table("SELECT ID,  COMMAND,COMMAND_PARAM,WORKING_DIRECTORY,  ISNULL(WAIT_FOR_EXIT,0) AS WAIT_FOR_EXIT, ISNULL(REFRESH_DATA,0) REFRESH_DATA FROM CUSTOM_MENU WHERE NODE_TAG = '" & Replace(tvSelectedNode, "'", "''") & "'")
        If dtCusoMenu.Rows.Count > 0 Then
            strCn = dtCusoMenu.Rows(0)("COMMAND").ToString
            strCnParam = dtCusoMenu.Rows(0)("COMMAND_PARAM").ToString
            strWorking = dtCusoMenu.Rows(0)("WORKING_DIRECTORY").ToString
            ID_CustMenu = CInt(dtCusoMenu.Rows(0)("ID").ToString)
            bolWaitForExit = CBool(dtCusoMenu.Rows(0)("WAIT_FOR_EXIT"))
            bolRefreshData = CBool(dtCusoMenu.Rows(0)("REFRESH_DATA"))
        End If
        dtCusoMenu = Nothing
        If strCn <> "" Then
            ' SpecialStrUpd fills the parameter text with the current context: menu ID, read-only
            ' state, record ID and the new and delete flags.
            strCnParam = C_Comm.SpecialStrUpd(ID_CustMenu, strCnParam, bolReadOnly, CStr(ID), bolNew, bolDelete, "", 0)
            Try
                Dim p As New Process
                p.StartInfo.FileName = strCn
                If strCnParam <> "" Then p.StartInfo.Arguments = strCnParam
                Dim bolExec As Boolean = False
                ' FileInfo throws on paths it cannot parse. bolExec then stays False, and the
                ' command goes to the shell instead.
                Try
                    Dim FileInfo As New System.IO.FileInfo(strCn)
                    Dim oFile As System.IO.FileInfo
                    oFile = FileInfo
                    Dim bolFileExists As Boolean = oFile.Exists
                    bolExec = oFile.Extension.ToLower = ".exe"
                Catch ex As Exception

                End Try

                ' .exe files are started directly, with redirected output and the stored working
                ' directory. Anything else is opened through the shell with the "open" verb, so
                ' documents and associated files work too.
                If bolExec Then
                    p.StartInfo.UseShellExecute = False
                    p.StartInfo.RedirectStandardOutput = True
                    p.StartInfo.WorkingDirectory = strWorking
                    ' to recognise when it is finished - you can leave this out if it doesn't matter when it finishes if you like
                    p.EnableRaisingEvents = True
                    p.Start()
                    ' Output reading must start after Start. With redirected output and no reader,
                    ' a program that writes a lot could block.
                    p.BeginOutputReadLine()
                    If bolRefreshData Then
                        If bolWaitForExit Then
                            AddHandler p.Exited, Sub()
                                                     Return
                                                 End Sub
                        End If
                    End If
                    ' The call blocks the UI thread until the program ends, and only when
                    ' WAIT_FOR_EXIT is set. Otherwise the refresh flag is returned while the
                    ' program may still be running.
                    If bolWaitForExit Then p.WaitForExit()
                    p.Close()
                    bolRefresh = bolRefreshData
                Else
                    Dim psInfo = New ProcessStartInfo With {.FileName = strCn, .UseShellExecute = True, .Verb = "open"}
                    If strCnParam <> "" Then
                        psInfo.Arguments = strCnParam
                    End If
                    Process.Start(psInfo)
                    bolRefresh = bolRefreshData
                End If
            Catch ex As Exception
                Dim LocCol As Collection = C_Loc.LoadColString(0, "1237", "")
                ' Message FE-GL-96 gets its placeholders in braces: the command, the parameters
                ' with label text 1237 (left empty when there are none), and the full exception
                ' text.
                C_MssgBox.Meldung("FE-GL-96{" & vbCrLf & strCn & vbCrLf & "}{" & IIf(strCnParam <> "", LocCol("1237") & vbCrLf & strCnParam & vbCrLf, "") & "}{" & vbCrLf & vbCrLf & ex.ToString & "}", ucMssgBoxTyp.IDS_Critical, "", "")
            End Try
        End If
        Return bolRefresh
    End Function
    ''' <summary>
    ''' Renumbers the tree view groups into a consecutive order and keeps an ACL_TREEVIEW row for
    ''' each group.
    ''' </summary>
    Private Shared Sub GroupMenu()
        ' There are twenty fixed groups with IDs 1–20. Custom groups are those CUSTOM_MENU rows
        ' without NODE_TAG whose GROUP_TAG is "CG" plus exactly two characters ('_' matches a
        ' single character); they get IDs from 22 upward. The sort key is the stored GROUP_LDNR,
        ' or the group's own ID when none is stored. ROW_NUMBER then turns the order into 1..n.
        ' For example, stored positions 5 and 30 alongside a group with ID 3 and no position sort
        ' as 3, 5, 30 and become 1, 2, 3.
        Dim strSql As String = "SELECT A.GROUP_TAG,ROW_NUMBER() OVER (ORDER BY A.LDNR)  LDNR,A.GROUP_LDNR,A.ID
FROM (SELECT MAIN.GROUP_TAG,ISNULL(ACL_TREEVIEW.GROUP_LDNR,MAIN.ID) LDNR,ACL_TREEVIEW.GROUP_LDNR,ACL_TREEVIEW.ID
FROM (SELECT 1 ID,'GR_COCKPIT' GROUP_TAG UNION ALL
        SELECT 2,'GR_PLAN_BETRIEB' UNION ALL
        SELECT 3,'GR_PLAN_MASSNAHME' UNION ALL
        SELECT 4,'GR_AUFTRAGS' UNION ALL
        SELECT 5,'GR_ADR' UNION ALL
        SELECT 6,'GR_STEH' UNION ALL
        SELECT 7,'GR_FOERDER' UNION ALL
        SELECT 8,'GR_HAB' UNION ALL
        SELECT 9,'GR_VERM' UNION ALL
        SELECT 10,'GR_BELEGE' UNION ALL
        SELECT 11,'GR_VERTRAGE' UNION ALL
        SELECT 12,'GR_LOGISTIK' UNION ALL
        SELECT 13,'GR_LOHN' UNION ALL
        SELECT 14,'GR_KLR' UNION ALL
        SELECT 15,'GR_VERSANDMAIL' UNION ALL
        SELECT 16,'GR_IMPEXP' UNION ALL
        SELECT 17,'GR_FREIOBJ_UND_KATALOG' UNION ALL
        SELECT 18,'GR_LAGER' UNION ALL
        SELECT 19,'GR_HOLZLAGER' UNION ALL
        SELECT 20,'GR_EINSTELL' UNION ALL
        SELECT 21+ROW_NUMBER() OVER (ORDER BY ID) ID,GROUP_TAG  FROM CUSTOM_MENU WHERE NODE_TAG Is NULL And GROUP_TAG Like 'CG__') MAIN
LEFT JOIN ACL_TREEVIEW ON ACL_TREEVIEW.TREEVIEW = MAIN.GROUP_TAG) A"
        Dim args As New ArrayList
        Dim dtTV As DataTable = C_Data.Table(strSql)
        For i As Integer = 0 To dtTV.Rows.Count - 1

            ' "0" & the ID text turns a missing ACL_TREEVIEW row (NULL ID) into 0.
            Dim ID As Integer = CInt("0" & dtTV.Rows(i)("ID").ToString)
            If ID = 0 Then
                ' A group without an ACL row is written with ID 0, read flags LESEN_0 to LESEN_4
                ' set to 1, and its new position.
                C_Layout.ExecuteFormatSQL("ACL_TREEVIEW", "ID", ID, {{"TREEVIEW", dtTV.Rows(i)("GROUP_TAG").ToString},
                                                                    {"LESEN_0", 1},
                                                                    {"LESEN_1", 1},
                                                                    {"LESEN_2", 1},
                                                                    {"LESEN_3", 1},
                                                                    {"LESEN_4", 1},
                                                                    {"GROUP_LDNR", dtTV.Rows(i)("LDNR")}})
            Else
                ' Existing rows are written only when their position is missing or differs from
                ' the new number, so unchanged groups cause no update.
                If IsDBNull(dtTV.Rows(i)("GROUP_LDNR")) OrElse dtTV.Rows(i)("GROUP_LDNR") <> dtTV.Rows(i)("LDNR") Then
                    C_Layout.ExecuteFormatSQL("ACL_TREEVIEW", "ID", ID, {{"GROUP_LDNR", dtTV.Rows(i)("LDNR")}})
                End If
            End If
            args.Add(ID.ToString)
        Next
        dtTV = Nothing
        ' Every ACL_TREEVIEW row whose ID was not collected in the loop loses its group position.
        ' The ID list is passed as one comma-separated string to the database function Split.
        C_Data.ExecuteSQL("UPDATE ACL_TREEVIEW SET GROUP_LDNR = NULL WHERE ID NOT IN (SELECT ID FROM Split('" & Join(args.ToArray, ",") & "'))")
    End Sub

    ''' <summary>
    ''' Calls the two-argument overload with -1 as its second argument.
    ''' </summary>
    Public Shared Function LoadAppAppearanceSettings(IdUsers As Integer) As DataTable
        Return LoadAppAppearanceSettings(IdUsers, -1)
    End Function


#End Region
End Class
