' Collects the shared helpers behind the OBRINO module, working through the database and
' C_SharedData only, since the class cannot be instantiated. It checks whether an OBRINO head may
' be released or locked, and deletes heads and work orders. Copy builds a new head from an
' existing one: it creates the head with a fresh number from GetNewNummer, copies its columns,
' then copies plans, areas, Gemarkung/Quasator links and child tables through the CopyTable
' helpers. The geo members write map drawings, KML and shapefile geometries as a GEO_POSITION row
' plus a linked area row, draw stored geometries onto a GMap overlay, and sum polygon areas in the
' database. GenerateReport also stores work-order reports as PDF bytes, and Eingabe_Feld supplies
' label/control pairs for each form section.
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers

Imports System.ComponentModel
Imports System.IO

Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI

Imports DorlaVex
Imports ValvaLia
Imports LanreTo
Imports LanviVo
Imports ZenroRa
Imports GalleZa
Imports WfpLocCore
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports JalviVia
Imports CalneRio
Imports CalneRio.C_Map
Imports CylaRa


''' <summary>
''' Sammlung an Funktionen für Modul OBRINO
''' </summary>
Public Class C_OBRINO

    ''' <summary>
    ''' Category keys that GetMassnamheTyp returns and GetID_T_MassnamheTyp and Copy switch on. Each
    ''' one stands for one IST_ flag column of T_OBRINO_MASSNAHMEN, so a new category needs a
    ''' constant, a flag mapping in both lookups and a plan table in Copy.
    ''' </summary>
    Public Const MassnahmeTyp_HE As String = "OBRINO_HOLZEINSCHLAG"
    Public Const MassnahmeTyp_PFLEGE As String = "OBRINO_PFLEGE"
    Public Const MassnahmeTyp_PFLANZUNG As String = "OBRINO_PFLANZUNG"
    Public Const MassnahmeTyp_KAEFER As String = "OBRINO_KAEFER"
    Public Const MassnahmeTyp_SONST As String = "OBRINO_SONSTIGES"

    ''' <summary>
    ''' The constructor is private, so nothing can create an instance; callers use the shared
    ''' members only.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Asks the customer stored procedure whether the action named in pAction may go ahead for a
    ''' head, passing the current user and ACL. Row 0 of the result holds a message key in column 0
    ''' and a text in column 1. INFO shows the text and allows the action, FEHLER shows it and
    ''' blocks, and SICHER lets the user decide. An empty result, a result with fewer than two
    ''' columns, or any other key allows the action without a message.
    ''' </summary>
    Public Shared Function CustPrufungBeforeFreigabeGespert(pIdObrinoKopf As Integer, pAction As String) As Boolean

        Dim strError As String
        Dim strInfo As String

        Dim strSp As String
        Dim strSqlError As String

        Const cSQL_Proc As String = "cust_wfp_OBRINO_MASSNAHME_FREIGABE_GESPERRT_PRUF"
        Dim strMsgKey As String
        Dim tabKPU As DataTable

        Dim Res As DialogResult
        Dim bolRes As Boolean = True

        strError = cSQL_Proc
        ' pButton is bound as nvarchar of length 25, so the action name passed in should fit in 25
        ' characters.
        Dim parsKPU = {C_Data.ParBindInt32("pID_OBRINO_KOPF", pIdObrinoKopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("pButton", 25, pAction)}
        tabKPU = C_Data.Table(cSQL_Proc, parsKPU)

        ' No row means the procedure raised no objection, so the default True is returned without
        ' showing anything.
        If tabKPU.Rows.Count = 0 Then
            Return bolRes
        End If

        ' Both the key column and the text column are needed, so a single-column result is treated
        ' like an empty one.
        If tabKPU.Columns.Count < 2 Then
            Return bolRes
        End If

        ' Only the first row counts; any further rows the procedure returns are ignored.
        strMsgKey = tabKPU.Rows(0).Item(0).ToString
        strInfo = tabKPU.Rows(0).Item(1).ToString
        ' A blank text is replaced by a line naming the procedure and its three ids, so the
        ' message box never appears empty and the caller of the procedure can be traced.
        If Trim(strInfo) = "" Then
            strInfo = "leer sp ( cust_wfp_OBRINO_MASSNAHME_FREIGABE_GESPERRT_PRUF pID_OBRINO_KOPF =" & pIdObrinoKopf & ", pID_USERS=" & C_SharedData.ID_User & ", pID_ACL=" & C_SharedData.ID_ACL & " )"
        End If

        ' Keys are compared exactly, so "info" in lower case falls through every case and leaves
        ' bolRes True.
        Select Case strMsgKey
            Case "INFO"
                C_MssgBox.ucMssgBox(strInfo, ucMssgBoxTyp.Information_OK)
            Case "FEHLER"
                C_MssgBox.ucMssgBox(strInfo, ucMssgBoxTyp.Critical_OK)
                bolRes = False
            Case "SICHER"
                ' Only an explicit Yes keeps the action; closing or answering No returns False.
                Res = C_MssgBox.ucMssgBox(strInfo, ucMssgBoxTyp.Question)
                If Res = MsgBoxResult.Yes Then
                    bolRes = True
                Else
                    bolRes = False
                End If
        End Select

        Return bolRes
    End Function

    ''' <summary>
    ''' Deletes OBRINO heads given as a comma-separated ID string such as "12,15". For each ID it
    ''' skips heads whose form is open, asks the user once, takes a record lock, and runs the delete
    ''' procedure in its own transaction. The lock is released afterwards whether the delete
    ''' committed or rolled back. The result is True as soon as one head was deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal pIDs As String) As Boolean

        Dim ok As Boolean = False
        Dim intId As Integer
        Dim strIDs() As String

        ' Split keeps empty pieces, so input such as "12,,15" yields an empty element, whose
        ' conversion to Integer on the next line raises an error outside any Try here.
        strIDs = Split(pIDs, ",")
        For i = 0 To UBound(strIDs)
            ' The string-to-Integer conversion is implicit; " 15" converts to 15, while a
            ' non-numeric piece throws.
            intId = strIDs(i)

            ' A head that is open in its own form is passed over silently, so the caller cannot
            ' tell it apart from a refused delete.
            If c_mdiRun.RunF_OBRINO_Massnahme_isOpen(intId) Then
                Continue For
            End If

            ' The question is asked for every ID, so deleting three heads means three prompts. A
            ' No moves on to the next ID instead of ending the loop.
            If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.Question) = MsgBoxResult.Yes Then
                ' If the lock cannot be taken, the head is not deleted and no message is shown
                ' from here.
                If C_Lock.LockOn("ID_OBRINO_KOPF", intId) Then
                    C_Data.BeginTransaction()
                    Try
                        C_Data.ExecuteSQL("wfp_OBRINO_KOPF_DEL", C_Data.ParBindInt32("pIdObrinoKopf", intId))
                        C_Data.Commit()
                        ok = True
                    Catch ex As Exception
                        C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical_OK)
                        C_Data.Rollback()
                    End Try
                    ' The lock is released after either Commit or Rollback, so a failed delete
                    ' leaves the head unlocked for others.
                    C_Lock.LockOff("ID_OBRINO_KOPF", intId)

                End If
            End If
        Next

        ' ok is never reset to False, so "12,15" with 12 deleted and 15 failing still returns
        ' True.
        Return ok

    End Function

    ''' <summary>
    ''' Deletes work-order heads (OBRINO_AA_KOPF) from a comma-separated ID string. Unlike Delete,
    ''' it checks no open form and takes no lock. With pBolShowMsg set, the user is asked for each
    ''' ID, and a No ends the whole loop with False. For example, with "3,4", deleting 3 and then
    ''' refusing 4 returns False although 3 is already gone.
    ''' </summary>
    Public Shared Function DeleteArbeitsAuftrag(ByVal pIDs As String, pBolShowMsg As Boolean) As Boolean

        Dim ok As Boolean = False
        Dim intId As Integer
        Dim strIDs() As String

        strIDs = Split(pIDs, ",")
        For i = 0 To UBound(strIDs)
            intId = strIDs(i)

            ' Passing False lets callers delete without any prompt, for example after they have
            ' asked once themselves.
            If pBolShowMsg Then
                If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Question) <> MsgBoxResult.Yes Then
                    ok = False
                    Exit For

                End If
            End If

            ' Each ID runs in its own transaction, so a failure rolls back only that ID and the
            ' loop continues with the next one.
            C_Data.BeginTransaction()
            Try
                C_Data.ExecuteSQL("wfp_OBRINO_AA_KOPF_DEL", C_Data.ParBindInt32("ID", intId))
                C_Data.Commit()
                ok = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical_OK)
                C_Data.Rollback()
            End Try

        Next

        ' The result reflects the last decision: True after any successful delete unless a later
        ' No set it back to False.
        Return ok

    End Function

    ''' <summary>
    ''' Kopieren einer bestehenden FRB-Nummer
    ''' </summary>
    ''' <returns>-1 fehler, 0 keine Auswahl, ID_OBRINO_KOPF</returns>
    Public Shared Function Copy(ParentFrm As Form, ID_Source As Integer, ByRef MassnahmeTypNew As String) As Integer

        ' Copy asks the user for a target Massnahme type, creates a new head with a new number,
        ' and copies the source head and its dependent tables into it. It returns 0 when no type
        ' is picked, and otherwise the new head ID. MassnahmeTypNew returns the category constant
        ' of the chosen type. When source and target types differ, scheduling fields and
        ' category-specific child tables are left out, and area and Gemarkung/Quasator data are
        ' read from the Vollzug tables where those hold rows.
        Dim strID_MassnahmeTyp As String
        Dim intID_MassnahmeTyp As Integer
        Dim strGeoTable As String
        Dim Loc As Collection
        Dim strKey As String
        Dim strStart As String

        Dim bolIsDiffKategorie As Boolean
        Dim intID_MassnahmeTypSource As Integer
        Dim strMassnahmeTypSource As String

        Dim ID_New As Object


        Dim tabSource As DataTable

        Dim listOBRINOColumns As List(Of String)

        Dim tabColumnInfo As DataTable
        Dim i As Integer


        ' Loads the localized text under key 4029, which becomes the title of the selection grid
        ' below.
        Loc = C_Loc.LoadColString(0, "4029")

        strKey = ""
        strStart = ""

        ' Single selection makes strStart hold exactly one ID after the grid closes.
        C_Position.GridHelpMultiselect = False
        ' Only types with UNZULASSIG = 0 are offered, in LDNR order. The grid writes the chosen ID
        ' back into strStart.
        If (C_Position.GridHelp(ParentFrm, Loc("4029"), strStart, "SELECT ID, KURZ ,LANG FROM T_OBRINO_MASSNAHMEN WHERE UNZULASSIG = 0 ORDER BY LDNR")) Then
            strID_MassnahmeTyp = strStart
        End If

        ' Prefixing "0" turns an empty or unset selection into 0 and a pick of "7" into "07",
        ' which is 7, so a cancelled dialog ends here with 0.
        intID_MassnahmeTyp = CInt("0" + strID_MassnahmeTyp)
        If intID_MassnahmeTyp = 0 Then
            Return 0
        End If


        ' The category string decides the geo table below and is passed back to the caller through
        ' ByRef.
        MassnahmeTypNew = GetMassnamheTyp(intID_MassnahmeTyp)

        ' strGeoTable names the plan table of the new category; every source plan table is copied
        ' into it by CopyTable_Plan further down.
        Select Case MassnahmeTypNew

            Case MassnahmeTyp_HE
                strGeoTable = "OBRINO_PLAN_HOLZEINSCHLAG"
            Case MassnahmeTyp_KAEFER
                strGeoTable = "OBRINO_PLAN_KAEFER"
            Case MassnahmeTyp_PFLANZUNG
                strGeoTable = "OBRINO_PLAN_PFLANZUNG"

            Case MassnahmeTyp_PFLEGE
                strGeoTable = "OBRINO_PLAN_PFLEGE"

            Case MassnahmeTyp_SONST
                strGeoTable = "OBRINO_PLAN_SONSTIGE"

        End Select


        ' Prüfung ob Massnahmen Typ abweichen
        tabSource = C_Data.Table("SELECT ID_T_OBRINO_MASSNAHMEN  FROM OBRINO_KOPF WHERE ID=0" & ID_Source)
        ' If the source head is missing, intID_MassnahmeTypSource stays 0, which never equals a
        ' selected type, so the copy is treated as a change of category.
        If tabSource.Rows.Count > 0 Then
            intID_MassnahmeTypSource = "0" + tabSource.Rows(0)("ID_T_OBRINO_MASSNAHMEN").ToString
        End If
        tabSource = Nothing

        ' ist Massnahmen Typ abweichend
        bolIsDiffKategorie = (intID_MassnahmeTypSource <> intID_MassnahmeTyp)

        ' The wait cursor stays up through all copy steps and is closed only on the normal path
        ' before the return.
        WaitCursor.Show(ParentFrm)


        ' Neue OBRINONummer zurück
        Dim strProcInsert = "wfp_OBRINO_KOPF_INS"
        ' The insert procedure receives the generated number as NAME together with the type, ACL
        ' and user. It returns the new head ID in the first cell of its result.
        Dim _params = _
        {
         C_Data.ParBindNVarCh("pNAME", 50, GetNewNummer(intID_MassnahmeTyp)),
         C_Data.ParBindInt32("pID_T_OBRINO_MASSNAHMEN", intID_MassnahmeTyp),
         C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
         C_Data.ParBindInt32("pID_USER", C_SharedData.ID_User)
        }
        Dim tabCopy = C_Data.Table(strProcInsert, _params)
        ID_New = tabCopy.Rows(0)(0)

        '' KOPF

        ' Liste Felder aufbauen

        listOBRINOColumns = New List(Of String)
        Dim strList As String = ""

        ' TOP 1 * is read only for its column list; the DataTable gets its columns from the result
        ' schema even when the table has no rows.
        tabColumnInfo = C_Data.Table(" SELECT TOP 1 * FROM OBRINO_KOPF ")

        For c As Integer = 0 To tabColumnInfo.Columns.Count - 1

            Select Case tabColumnInfo.Columns(c).ColumnName
                ' Keys, audit, deletion, sync, lock and release columns, as well as NAME and the
                ' type, are kept as the insert procedure set them, so the new head keeps its own
                ' number, type and audit data.
                Case "ID",
                     "ID_ACL",
                     "GUID",
                     "ID_USERS_ANDERUNG",
                     "ID_USERS",
                     "DATUM_ANDERUNG",
                     "DATUM",
                     "NAME",
                     "DATUM_GELOESCHT",
                     "ID_USERS_GELOESCHT",
                     "DATUM_SYNC",
                     "DATUM_GESPERRT",
                     "ID_USERS_GESPERRT",
                     "DATUM_FREIGABE",
                     "ID_USERS_FREIGABE",
                     "ID_T_OBRINO_MASSNAHMEN"
                    Continue For
            End Select

            ' When the category changes, the financial year, begin/end/turnus dates, urgency and
            ' the three risk flags are also not taken over.
            If bolIsDiffKategorie Then
                Select Case tabColumnInfo.Columns(c).ColumnName
                    Case "ID_T_FWJ",
                        "DATUM_BEGINN",
                        "DATUM_ENDE",
                        "DATUM_TURNUS",
                        "ID_T_OBRINO_DRINGLICHKEIT",
                        "VERKEHRSSICHERUNG",
                        "AUSFALLGEFAEHRDUNG",
                        "ZUFAELLIGES_EREIGNIS"

                        Continue For
                End Select

            End If

            listOBRINOColumns.Add(tabColumnInfo.Columns(c).ColumnName)

        Next

        tabColumnInfo = Nothing


        ' Update OBRINO Kopf

        For i = 0 To listOBRINOColumns.Count - 1
            ' Builds the SET list; for columns A and B the result is "A = T_SOURCE.A , B =
            ' T_SOURCE.B".
            strList = strList & If(strList = "", "", " , ") & listOBRINOColumns(i) & " = T_SOURCE." & listOBRINOColumns(i)
        Next

        ' A self-join of OBRINO_KOPF: the alias T_SOURCE is the source row and the WHERE clause
        ' limits the update to the new row, so all listed columns are copied in one statement.
        C_Data.ExecuteSQL("UPDATE OBRINO_KOPF SET " & strList & " FROM OBRINO_KOPF  INNER JOIN OBRINO_KOPF AS T_SOURCE   " &
                          "ON T_SOURCE.ID = 0" & ID_Source & " WHERE OBRINO_KOPF.ID =0" & ID_New)
        Debug.Print("ID_New:" & ID_New)


        ' Plan einfügen
        CopyTable_Plan(ID_New, ID_Source, "OBRINO_PLAN_HOLZEINSCHLAG", strGeoTable)
        ' All five plan tables of the source are copied into the one plan table of the new
        ' category. Source tables without rows insert nothing, so only plan data the source really
        ' has arrives, in the target's shape.
        CopyTable_Plan(ID_New, ID_Source, "OBRINO_PLAN_KAEFER", strGeoTable)
        CopyTable_Plan(ID_New, ID_Source, "OBRINO_PLAN_PFLANZUNG", strGeoTable)
        CopyTable_Plan(ID_New, ID_Source, "OBRINO_PLAN_PFLEGE", strGeoTable)
        CopyTable_Plan(ID_New, ID_Source, "OBRINO_PLAN_SONSTIGE", strGeoTable)

        ' bolIsDiffKategorie doubles as the flag for reading Vollzug areas, so a change of
        ' category copies executed areas where they exist.
        CopyTable_Flache(ID_New, ID_Source, bolIsDiffKategorie)
        ' Gemarkung and Quasator links are copied through the same helper; only the target table
        ' name differs.
        CopyTable_WO_GEM(ID_New, ID_Source, "OBRINO_T_GEMARKUNG", bolIsDiffKategorie)
        CopyTable_WO_GEM(ID_New, ID_Source, "OBRINO_T_QUASATOR", bolIsDiffKategorie)
        '' Tab Ausführende
        CopyTable(ID_New, ID_Source, "OBRINO_KOPF_AUSFUEHRENDE")

        ' The remaining child tables hold category-specific choices and are copied only when
        ' source and target share a type.
        If bolIsDiffKategorie = False Then
            CopyTable(ID_New, ID_Source, "OBRINO_KOPF_FREIE_MEHRFACHAUSWAHL")
            CopyTable(ID_New, ID_Source, "OBRINO_KOPF_GEFAEHRDUNG")
            CopyTable(ID_New, ID_Source, "OBRINO_KOPF_MATERIAL")
            CopyTable(ID_New, ID_Source, "OBRINO_KOPF_SCHUTZOBJEKT")
            CopyTable(ID_New, ID_Source, "OBRINO_KOPF_VERFAHREN")
            CopyTable(ID_New, ID_Source, "OBRINO_KOPF_WERKZEUG")
        End If


        WaitCursor.Close()

        ' ID_New comes back from the procedure as an object and is converted to Integer for the
        ' caller.
        Return CInt(ID_New)

    End Function

    ''' <summary>
    ''' Copies the source head's area rows, each with its own new copy of the geometry.
    ''' bolCopyfromVollzug makes it read OBRINO_VOLLZUG_EINSATZFLAECHE when that table has rows for
    ''' the source; otherwise OBRINO_EINSATZFLAECHE is read. Despite its name, strTableNameTarget
    ''' holds the table being read, while inserts always go to OBRINO_EINSATZFLAECHE.
    ''' </summary>
    Private Shared Sub CopyTable_Flache(ID_New As Integer, ID_Source As Integer, bolCopyfromVollzug As Boolean)

        Dim strColumnList As String
        Dim listFieldIgnore As List(Of String)
        Dim strTableNameTarget As String = "OBRINO_EINSATZFLAECHE"

        ' And evaluates both operands, so the count query runs even when the flag is False; the
        ' table switch itself needs both the flag and at least one row.
        If bolCopyfromVollzug And C_Data.Table(" SELECT COUNT(ID) FROM OBRINO_VOLLZUG_EINSATZFLAECHE WHERE ID_OBRINO_KOPF =0" & ID_Source).Rows(0)(0) > 0 Then
            strTableNameTarget = "OBRINO_VOLLZUG_EINSATZFLAECHE"
        End If

        ' TabPlan check fields
        ' Liste Feld die nicht zu übertragen sind
        listFieldIgnore = New List(Of String)
        ' ID_GEO_POSITION is excluded as well, because every copied row gets a fresh geometry row
        ' instead of sharing the source's one.
        listFieldIgnore.AddRange({"ID", "ID_OBRINO_KOPF", "ID_ACL", "GUID", "ID_USERS_ANDERUNG", "ID_USERS", "DATUM_ANDERUNG", "DATUM", "DATUM_GELOESCHT", "ID_USERS_GELOESCHT", "DATUM_SYNC", "ID_GEO_POSITION"})

        Dim listCopy = GetCopyColumnList(strTableNameTarget, listFieldIgnore)
        ' The second list comes from the insert target; only columns present in both tables are
        ' copied, so a column that exists only in the Vollzug table is dropped.
        Dim listCopySource = GetCopyColumnList("OBRINO_EINSATZFLAECHE", listFieldIgnore)


        strColumnList = ""
        ' Intersect keeps the order of listCopySource, which is the column order of
        ' OBRINO_EINSATZFLAECHE.
        Dim listIntersect As List(Of String) = listCopySource.Intersect(listCopy).ToList
        For i = 0 To listIntersect.Count - 1

            strColumnList = strColumnList & If(strColumnList = "", "", " , ") & listIntersect(i)
        Next


        ' The rows are read one by one because each one needs its own geometry copy before its
        ' area row can be inserted.
        Dim tabSource = C_Data.Table(" SELECT * FROM  " & strTableNameTarget & " WHERE ID_OBRINO_KOPF =0" & ID_Source)
        For r As Integer = 0 To tabSource.Rows.Count - 1

            ' Rows without a geometry reference are not copied at all. For each other row,
            ' GEO_POSITION is duplicated first, and then an area row pointing to that new ID is
            ' inserted, filling the shared columns from the source row with the new head, current
            ' user and getdate().
            If tabSource.Rows(r)("ID_GEO_POSITION").ToString <> "" Then

                'Insert Geo Position
                Dim ID_NewGeoPos As Integer = 0

                ' The GEO value is copied from the source geometry row inside SQL. OUTPUT
                ' INSERTED.ID returns the new key as a one-cell table, and {1} is the literal
                ' getdate(), which the server evaluates.
                ID_NewGeoPos = C_Data.Table(String.Format("INSERT INTO GEO_POSITION ( ID_USERS_ANDERUNG,ID_USERS, DATUM_ANDERUNG, DATUM ,GEO) OUTPUT INSERTED.ID " & _
                                            "SELECT {0},{0},{1},{1}, GEO  FROM GEO_POSITION WHERE ID = " & tabSource.Rows(r)("ID_GEO_POSITION").ToString, _
                                            C_SharedData.ID_User, "getdate()", strColumnList)).Rows(0)(0)


                'Insert Einsatzfläche
                C_Data.ExecuteSQL(String.Format("INSERT INTO OBRINO_EINSATZFLAECHE (ID_OBRINO_KOPF, ID_USERS_ANDERUNG,ID_USERS, DATUM_ANDERUNG, DATUM ,{3},ID_GEO_POSITION) " & _
                                                "SELECT {0},{1},{1},{2},{2},{3},{4} FROM " & strTableNameTarget & " WHERE ID = 0" & tabSource.Rows(r)("ID").ToString, _
                                                ID_New, C_SharedData.ID_User, "getdate()", strColumnList, ID_NewGeoPos))

            End If


        Next

    End Sub

    ''' <summary>
    ''' Copies the Gemarkung or Quasator link rows of a head in one INSERT … SELECT. The Vollzug
    ''' counterpart is read instead when bolCopyfromVollzug is set and that table has rows for the
    ''' source. Only the two target names checked below have a Vollzug counterpart.
    ''' </summary>
    Private Shared Sub CopyTable_WO_GEM(ID_New As Integer, ID_Source As Integer, strTableNameTarget As String, bolCopyfromVollzug As Boolean)

        Dim strColumnList As String
        Dim listFieldIgnore As List(Of String)

        Dim strTableNameSource As String = ""

        ' Maps each plan link table to its Vollzug twin; strTableNameSource here means the
        ' alternative table to read from.
        If strTableNameTarget = "OBRINO_T_GEMARKUNG" Then
            strTableNameSource = "OBRINO_VOLLZUG_T_GEMARKUNG"
        ElseIf strTableNameTarget = "OBRINO_T_QUASATOR" Then
            strTableNameSource = "OBRINO_VOLLZUG_T_QUASATOR"
        End If

        Dim strTableNameRead As String = strTableNameTarget
        ' And evaluates both sides, so the count query runs even with the flag off.
        If bolCopyfromVollzug And C_Data.Table(" SELECT COUNT(ID) FROM " & strTableNameSource & " WHERE ID_OBRINO_KOPF =0" & ID_Source).Rows(0)(0) > 0 Then
            strTableNameRead = strTableNameSource
        End If

        ' TabPlan check fields
        ' Liste Feld die nicht zu übertragen sind
        listFieldIgnore = New List(Of String)
        ' The ignore list matches the area copy, so key, head reference and audit columns are set
        ' fresh by the insert below.
        listFieldIgnore.AddRange({"ID", "ID_OBRINO_KOPF", "ID_ACL", "GUID", "ID_USERS_ANDERUNG", "ID_USERS", "DATUM_ANDERUNG", "DATUM", "DATUM_GELOESCHT", "ID_USERS_GELOESCHT", "DATUM_SYNC", "ID_GEO_POSITION"})

        Dim listCopy = GetCopyColumnList(strTableNameRead, listFieldIgnore)
        ' Columns are taken from the target table and limited to those the read table also has, so
        ' Vollzug-only columns are never inserted.
        Dim listCopySource = GetCopyColumnList(strTableNameTarget, listFieldIgnore)


        strColumnList = ""
        Dim listIntersect As List(Of String) = listCopySource.Intersect(listCopy).ToList
        For i = 0 To listIntersect.Count - 1

            strColumnList = strColumnList & If(strColumnList = "", "", " , ") & listIntersect(i)
        Next


        ' {0} is the new head, {1} the user for both user columns, {2} getdate() for both dates,
        ' and {3} the shared column list on both sides. Every source row of the head becomes one
        ' new row.
        C_Data.ExecuteSQL(String.Format("INSERT INTO " & strTableNameTarget & " (ID_OBRINO_KOPF, ID_USERS_ANDERUNG,ID_USERS, DATUM_ANDERUNG, DATUM ,{3}) " & _
                                        "SELECT {0},{1},{1},{2},{2},{3} FROM " & strTableNameRead & " WHERE ID_OBRINO_KOPF = " & ID_Source, _
                                        ID_New, C_SharedData.ID_User, "getdate()", strColumnList))

    End Sub


    ''' <summary>
    ''' Duplicates all rows of a child table that belong to the source head, using the same table
    ''' for reading and writing. Every column except keys and audit columns is copied unchanged.
    ''' </summary>
    Private Shared Sub CopyTable(ID_New As Integer, ID_Source As Integer, strTableName As String)
        'Sub für anderen Db nicht das geht nicht mit exeute
        ' Liste Feld die nicht zu übertragen sind
        Dim strColumnList = ""
        ' TOP 1 * is only used to learn the column names of strTableName.
        Dim tabTableInfo = C_Data.Table(" SELECT TOP 1 * FROM  " & strTableName)
        For c As Integer = 0 To tabTableInfo.Columns.Count - 1
            ' The skipped names are set by the INSERT itself or keep their database defaults.
            Select Case tabTableInfo.Columns(c).ColumnName
                Case "ID",
                    "ID_OBRINO_KOPF",
                    "ID_ACL",
                    "GUID",
                    "ID_USERS_ANDERUNG",
                    "ID_USERS",
                    "DATUM_ANDERUNG",
                    "DATUM",
                    "DATUM_GELOESCHT",
                    "ID_USERS_GELOESCHT",
                    "DATUM_SYNC"
                    Continue For
            End Select
            strColumnList = strColumnList & If(strColumnList = "", "", " , ") & tabTableInfo.Columns(c).ColumnName

        Next
        tabTableInfo = Nothing

        ' If the table has no other columns, strColumnList is empty and the statement becomes
        ' invalid SQL, so every table passed here must have at least one data column.
        C_Data.ExecuteSQL(String.Format("INSERT INTO " & strTableName & " (ID_OBRINO_KOPF, ID_USERS_ANDERUNG,ID_USERS, DATUM_ANDERUNG, DATUM ,{3}) " & _
                                        "SELECT {0},{1},{1},{2},{2},{3} FROM " & strTableName & " WHERE ID_OBRINO_KOPF = " & ID_Source, _
                                        ID_New, C_SharedData.ID_User, "getdate()", strColumnList))
    End Sub

    ''' <summary>
    ''' Copies the plan rows of the source head from one plan table into another, then copies the
    ''' matching sortiment rows where the combination allows it. Actual values (FLAECHE_IST_FBW,
    ''' MASSE_IST, AUFWAND_IST) are never copied, so the new plan carries planned values only. Copy
    ''' calls this once for each of the five source tables with the same target.
    ''' </summary>
    Private Shared Sub CopyTable_Plan(ID_New As Integer, ID_Source As Integer, strTableNameSource As String, strTableNameTarget As String)


        ' Liste Feld die nicht zu übertragen sind
        Dim listFieldIgnore As List(Of String)
        Dim listCopy As List(Of String)
        Dim listCopySource As List(Of String)
        Dim listIntersect As List(Of String)
        Dim strColumListIgnore As String = ""
        Dim strColumnList As String = ""
        Dim ID_NewMaster As Integer = 0


        ' TabPlan check fields
        ' Liste Feld die nicht zu übertragen sind
        listFieldIgnore = New List(Of String)
        ' Besides keys and audit fields, the three actual-value columns are ignored, so the new
        ' plan starts without executed figures.
        listFieldIgnore.AddRange({"ID", "ID_OBRINO_KOPF", "ID_ACL", "GUID", "ID_USERS_ANDERUNG", "ID_USERS", "DATUM_ANDERUNG", "DATUM", "DATUM_GELOESCHT", "ID_USERS_GELOESCHT", "DATUM_SYNC", "FLAECHE_IST_FBW", "MASSE_IST", "AUFWAND_IST"})
        listCopySource = GetCopyColumnList(strTableNameSource, listFieldIgnore)
        listCopy = GetCopyColumnList(strTableNameTarget, listFieldIgnore)


        strColumnList = ""
        ' The order follows the target table's columns; a column missing in either table is left
        ' out.
        listIntersect = listCopy.Intersect(listCopySource).ToList
        For i = 0 To listIntersect.Count - 1

            strColumnList = strColumnList & If(strColumnList = "", "", " , ") & listIntersect(i)
        Next

        ID_NewMaster = 0
        ' OUTPUT INSERTED.ID returns one row per inserted plan row, so the table is empty when the
        ' source had no rows in this plan table.
        Dim tabMaster = C_Data.Table(String.Format("INSERT INTO " & strTableNameTarget & " (ID_OBRINO_KOPF, ID_USERS_ANDERUNG,ID_USERS, DATUM_ANDERUNG, DATUM ,{3}) OUTPUT INSERTED.ID " & _
                            "SELECT {0},{1},{1},{2},{2},{3} FROM " & strTableNameSource & " WHERE ID_OBRINO_KOPF = " & ID_Source, _
                             ID_New, C_SharedData.ID_User, "getdate()", strColumnList))

        ' Only the first inserted ID is kept as ID_NewMaster; it is the parent used for Pflanzung
        ' sortiments below.
        If tabMaster.Rows.Count > 0 Then
            ID_NewMaster = "0" & tabMaster.Rows(0)(0)
        End If

        tabMaster = Nothing

        ' No plan rows were copied, so there is nothing to attach sortiments to.
        If ID_NewMaster = 0 Then
            Exit Sub
        End If


        Select Case strTableNameSource

            Case "OBRINO_PLAN_HOLZEINSCHLAG"

                ' Wood-harvest sortiments travel only into the harvest, beetle and care plans; a
                ' Pflanzung or Sonstige target stops here.
                Dim bolCopySortiment As Boolean = False
                Select Case strTableNameTarget
                    Case "OBRINO_PLAN_HOLZEINSCHLAG", "OBRINO_PLAN_KAEFER", "OBRINO_PLAN_PFLEGE"
                        bolCopySortiment = True
                    Case Else
                        bolCopySortiment = False
                End Select

                If Not bolCopySortiment Then
                    Exit Sub
                End If

                ' OBRINO_PLAN_SORTIMENT is keyed by the head, not by the plan row, so its rows are
                ' copied for the whole head with the new head ID.
                strColumnList = ""

                ' The column list is built from the live schema so that added columns are copied
                ' without code changes.
                Dim tabSort = C_Data.Table(" SELECT TOP 1 * FROM OBRINO_PLAN_SORTIMENT ")
                For c As Integer = 0 To tabSort.Columns.Count - 1
                    Select Case tabSort.Columns(c).ColumnName
                        Case "ID",
                            "ID_OBRINO_KOPF",
                            "ID_ACL",
                            "GUID",
                            "ID_USERS_ANDERUNG",
                            "ID_USERS",
                            "DATUM_ANDERUNG",
                            "DATUM",
                            "DATUM_GELOESCHT",
                            "ID_USERS_GELOESCHT",
                            "DATUM_SYNC",
                            "LAST_WPV_IMP"
                            Continue For
                    End Select

                    ' Spalten mit den enden _OLD nicht mit übernehmen
                    If tabSort.Columns(c).ColumnName.EndsWith("_OLD") Then
                        ' Columns ending in "_OLD" are skipped.
                        Continue For
                    End If

                    strColumnList = strColumnList & If(strColumnList = "", "", " , ") & tabSort.Columns(c).ColumnName

                Next
                tabSort = Nothing

                ' SortimentsTable;
                C_Data.ExecuteSQL(String.Format("INSERT INTO OBRINO_PLAN_SORTIMENT (ID_OBRINO_KOPF, ID_USERS_ANDERUNG,ID_USERS, DATUM_ANDERUNG, DATUM ,{3}) " & _
                                                "SELECT {0},{1},{1},{2},{2},{3} FROM OBRINO_PLAN_SORTIMENT WHERE ID_OBRINO_KOPF = " & ID_Source, _
                                                 ID_New, C_SharedData.ID_User, "getdate()", strColumnList))

            ' Planting sortiments are only copied from a Pflanzung plan into a Pflanzung plan.
            Case "OBRINO_PLAN_PFLANZUNG"

                If strTableNameTarget <> "OBRINO_PLAN_PFLANZUNG" Then
                    Exit Sub
                End If

                ' PlanPflanzung
                strColumnList = ""
                ' OBRINO_PLAN_PFLANZUNG_SORTIMENT hangs on the plan row
                ' (ID_OBRINO_PLAN_PFLANZUNG), so its parent column is skipped and filled with the
                ' new plan ID.
                Dim tabSort = C_Data.Table(" SELECT TOP 1 * FROM OBRINO_PLAN_PFLANZUNG_SORTIMENT ")
                For c As Integer = 0 To tabSort.Columns.Count - 1
                    Select Case tabSort.Columns(c).ColumnName
                        Case "ID",
                            "ID_OBRINO_PLAN_PFLANZUNG",
                            "ID_ACL",
                            "GUID",
                            "ID_USERS_ANDERUNG",
                            "ID_USERS",
                            "DATUM_ANDERUNG",
                            "DATUM",
                            "DATUM_GELOESCHT",
                            "ID_USERS_GELOESCHT",
                            "DATUM_SYNC",
                            "LAST_WPV_IMP"
                            Continue For
                    End Select
                    strColumnList = strColumnList & If(strColumnList = "", "", " , ") & tabSort.Columns(c).ColumnName

                Next
                tabSort = Nothing

                ' The sub-select gathers the sortiments of every Pflanzung plan of the source
                ' head, and all of them receive ID_NewMaster. For example, two source plans with
                ' three sortiments each give six rows under the first new plan.
                C_Data.ExecuteSQL(String.Format("INSERT INTO OBRINO_PLAN_PFLANZUNG_SORTIMENT (ID_OBRINO_PLAN_PFLANZUNG, ID_USERS_ANDERUNG,ID_USERS, DATUM_ANDERUNG, DATUM ,{3}) " & _
                                               "SELECT {0},{1},{1},{2},{2},{3} FROM OBRINO_PLAN_PFLANZUNG_SORTIMENT WHERE ID_OBRINO_PLAN_PFLANZUNG IN ( " & _
                                               "SELECT ID FROM OBRINO_PLAN_PFLANZUNG WHERE ID_OBRINO_KOPF = " & ID_Source & " ) ", _
                                                ID_NewMaster, C_SharedData.ID_User, "getdate()", strColumnList))

        End Select

    End Sub

    ''' <summary>
    ''' Returns the column names of strTableName in table order, leaving out those in
    ''' listFieldIgnore. The names come from the schema of a TOP 1 query, so an empty table still
    ''' yields its columns.
    ''' </summary>
    Private Shared Function GetCopyColumnList(strTableName As String, listFieldIgnore As List(Of String)) As List(Of String)

        Dim strSQL As String = " SELECT TOP 1 * FROM  " & strTableName
        Dim listRes As New List(Of String)
        Dim tabColumnInfo As DataTable

        tabColumnInfo = C_Data.Table(strSQL)

        ' List.Contains compares with case sensitivity, so ignore entries must match the database
        ' column names exactly.
        For c As Integer = 0 To tabColumnInfo.Columns.Count - 1
            If listFieldIgnore.Contains(tabColumnInfo.Columns(c).ColumnName) = False Then
                listRes.Add(tabColumnInfo.Columns(c).ColumnName)
            End If
        Next

        tabColumnInfo = Nothing

        Return listRes
    End Function

    ''' <summary>
    ''' Produces the next head number for a Massnahme type within the current ACL. The latest NAME
    ''' (highest ID) for that ACL and type is the base. If there is none, a seed of the form
    ''' prefix-year_00000 is built from the type's first set flag; for example, a care type yields
    ''' "PF-" &amp; Now.Year &amp; "_00000". Either value then goes to C_GenNr.GenerateNextNumber
    ''' for OBRINO_KOPF.
    ''' </summary>
    Public Shared Function GetNewNummer(Id_MassnahmeTyp As Integer) As String
        Dim res As String = ""
        Dim strNumberKatgory As String = ""

        ' Numbering follows the highest ID per ACL and type, not the highest NAME, so a renamed
        ' head can change what comes next.
        Dim tabNewNummer = C_Data.Table("  SELECT NAME FROM OBRINO_KOPF  WHERE ID IN (SELECT MAX(ID) FROM OBRINO_KOPF WHERE ID_ACL = " & C_SharedData.ID_ACL & " AND ID_T_OBRINO_MASSNAHMEN=0" & Id_MassnahmeTyp & ")")
        ' A head with a NULL NAME is treated like no head at all and leads to the seed number.
        If tabNewNummer.Rows.Count > 0 AndAlso Not (IsDBNull(tabNewNummer.Rows(0)(0))) Then

            res = tabNewNummer.Rows(0)(0)
        Else
            Dim tabNewNummerKat = C_Data.Table("SELECT IST_HOLZEINSCHLAG, IST_PFLANZUNG, IST_PFLEGE,IST_KAEFER,IST_SONSTIGES  FROM T_OBRINO_MASSNAHMEN WHERE ID= 0" & Id_MassnahmeTyp)
            If tabNewNummerKat.Rows.Count > 0 Then
                ' Select Case True takes the first true case, so a type with several flags set
                ' gets the prefix of the earliest flag in this order. A type with no flag leaves
                ' res as "".
                Select Case True
                    Case Not (IsDBNull(tabNewNummerKat.Rows(0)("IST_HOLZEINSCHLAG"))) AndAlso tabNewNummerKat.Rows(0)("IST_HOLZEINSCHLAG")
                        res = "HE-" & Now.Year & "_00000"
                    Case Not (IsDBNull(tabNewNummerKat.Rows(0)("IST_PFLEGE"))) AndAlso tabNewNummerKat.Rows(0)("IST_PFLEGE")
                        res = "PF-" & Now.Year & "_00000"
                    Case Not (IsDBNull(tabNewNummerKat.Rows(0)("IST_PFLANZUNG"))) AndAlso tabNewNummerKat.Rows(0)("IST_PFLANZUNG")
                        res = "PZ-" & Now.Year & "_00000"
                    Case Not (IsDBNull(tabNewNummerKat.Rows(0)("IST_KAEFER"))) AndAlso tabNewNummerKat.Rows(0)("IST_KAEFER")
                        res = "KF-" & Now.Year & "_00000"
                    Case Not (IsDBNull(tabNewNummerKat.Rows(0)("IST_SONSTIGES"))) AndAlso tabNewNummerKat.Rows(0)("IST_SONSTIGES")
                        res = "SO-" & Now.Year & "_00000"

                End Select

            End If
            tabNewNummerKat = Nothing
        End If
        tabNewNummer = Nothing

        ' The generator is created for OBRINO_KOPF and is given either the last real number or the
        ' seed.
        Dim gen As New C_GenNr("OBRINO_KOPF")

        res = gen.GenerateNextNumber(res)

        Return res

    End Function


    ''' <summary>
    ''' Thema ID aus Thema Typ
    ''' </summary>
    Public Shared Function GetID_T_MassnamheTyp(pMassnahmeTyp As String)

        ' Looks up the T_OBRINO_MASSNAHMEN ID of a category constant by filtering on its IST_
        ' flag. The function has no declared return type, so it returns an Object holding an
        ' Integer. An unknown constant keeps the filter " 1=0 ", which matches no row and gives 0.
        Dim ID_T_MassnahmenTyp = 0
        Dim strFilCol As String = " 1=0 "

        Select Case pMassnahmeTyp

            Case MassnahmeTyp_HE
                strFilCol = "IST_HOLZEINSCHLAG =1"

            Case MassnahmeTyp_PFLANZUNG
                strFilCol = "IST_PFLANZUNG =1"

            Case MassnahmeTyp_PFLEGE
                strFilCol = "IST_PFLEGE =1"

            Case MassnahmeTyp_KAEFER
                strFilCol = "IST_KAEFER =1"

            Case MassnahmeTyp_SONST
                strFilCol = "IST_SONSTIGES =1"

        End Select

        ' If several types share the flag, the first row returned is used, and the query sets no
        ' order for that choice.
        Dim tabMassnahmeTyp = C_Data.Table("SELECT ID FROM T_OBRINO_MASSNAHMEN WHERE " & strFilCol)
        If tabMassnahmeTyp.Rows.Count > 0 Then
            ' Prefixing "0" converts the ID text into the Integer variable; an ID of 12 becomes
            ' "012", which is 12.
            ID_T_MassnahmenTyp = "0" + tabMassnahmeTyp.Rows(0)("ID").ToString
        End If
        tabMassnahmeTyp = Nothing

        Return ID_T_MassnahmenTyp

    End Function
    ''' <summary>
    ''' Maps a type ID to one of the category constants by testing its IST_ flags in the order HE,
    ''' PFLEGE, PFLANZUNG, KAEFER, SONSTIGES, the same order GetNewNummer uses. The first true flag
    ''' wins. An unknown ID or a type with no flag set returns "".
    ''' </summary>
    Public Shared Function GetMassnamheTyp(IdMassnahmeTyp As Integer) As String

        Dim result As String

        Dim tabMassnahmeTyp = C_Data.Table("SELECT T_OBRINO_MASSNAHMEN.IST_HOLZEINSCHLAG , T_OBRINO_MASSNAHMEN.IST_PFLANZUNG , T_OBRINO_MASSNAHMEN.IST_PFLEGE, T_OBRINO_MASSNAHMEN.IST_KAEFER ,  T_OBRINO_MASSNAHMEN.IST_SONSTIGES FROM T_OBRINO_MASSNAHMEN  WHERE T_OBRINO_MASSNAHMEN.ID = " & IdMassnahmeTyp)
        If tabMassnahmeTyp.Rows.Count > 0 Then

            If tabMassnahmeTyp.Rows(0)("IST_HOLZEINSCHLAG") Then
                result = C_OBRINO.MassnahmeTyp_HE
            ElseIf tabMassnahmeTyp.Rows(0)("IST_PFLEGE") Then
                result = C_OBRINO.MassnahmeTyp_PFLEGE
            ElseIf tabMassnahmeTyp.Rows(0)("IST_PFLANZUNG") Then
                result = C_OBRINO.MassnahmeTyp_PFLANZUNG
            ElseIf tabMassnahmeTyp.Rows(0)("IST_KAEFER") Then
                result = C_OBRINO.MassnahmeTyp_KAEFER
            ElseIf tabMassnahmeTyp.Rows(0)("IST_SONSTIGES") Then
                result = C_OBRINO.MassnahmeTyp_SONST
            End If

        End If
        tabMassnahmeTyp = Nothing

        ' result stays Nothing when no flag matched, and the caller receives "" instead.
        Return If(result Is Nothing, "", result)

    End Function

    ''' <summary>
    ''' Lists the report templates of one kind found in C_SharedData.PathPrintTempLates. strTyp
    ''' picks the base name ("AA", "AS", "VV", any other value for the Massnahme report). Matching
    ''' files named base_*.repx are returned as MyList entries made from the name without extension,
    ''' 0 and the full path. A missing folder gives an empty list.
    ''' </summary>
    Public Shared Function getReportTemplateList(strTyp As String) As List(Of CalbeTra.MyList)

        Dim strFileName As String = ""

        ' The same strTyp-to-name mapping appears in GenerateReport; both must change together so
        ' listed templates and generated reports agree.
        Select Case strTyp
            Case "AA"
                strFileName = "CUST_OBRINO_ARBEITSAUFTRAG"
            Case "AS"
                strFileName = "CUST_OBRINO_AUSSCHREIBUNG"
            Case "VV"
                strFileName = "CUST_OBRINO_VOLLZUG"
            Case Else
                strFileName = "CUST_OBRINO_MASSNAHME"

        End Select

        Dim listMylist As New List(Of MyList)
        Dim tagSKip = ""

        If Directory.Exists(C_SharedData.PathPrintTempLates) = True Then
            Dim myInfo = New DirectoryInfo(C_SharedData.PathPrintTempLates)

            ' The pattern needs the underscore, so CUST_OBRINO_VOLLZUG_A.repx is listed while
            ' CUST_OBRINO_VOLLZUG.repx is not.
            For Each file As FileInfo In myInfo.GetFiles(strFileName & "_*.repx")
                listMylist.Add(New MyList(Path.GetFileNameWithoutExtension(file.FullName), 0, file.FullName))
            Next

            ' Sorting on the Boolean Tag <> tagSKip puts False first, so entries whose Tag equals
            ' tagSKip lead the list; LINQ Order By is stable and keeps the file order otherwise.
            listMylist =
                (From o In listMylist Order By o.Tag <> tagSKip Ascending).ToList


        End If


        Return listMylist

    End Function

    ''' <summary>
    ''' Builds the report for a head and item through C_Reports.Get_R_OBRINO_Massnahme, using the
    ''' base name chosen by strTyp. For work orders ("AA") it also exports the report as a PDF to
    ''' the Windows temp folder and stores the file bytes, the file name and the template path in
    ''' the order's single OBRINO_AA_DOKUMENTE row. The report is returned in every case, including
    ''' when the PDF step is skipped.
    ''' </summary>
    Public Shared Function GenerateReport(ID_Kopf As Integer, ID_Item As Integer, ByRef strTemplate As String, strTyp As String) As XtraReport

        Dim repOBRINO As XtraReport
        Dim strReportTyp As String = ""

        Dim strFileName As String = ""

        Select Case strTyp
            Case "AA"
                strFileName = "CUST_OBRINO_ARBEITSAUFTRAG"
            Case "AS"
                strFileName = "CUST_OBRINO_AUSSCHREIBUNG"
            Case "VV"
                strFileName = "CUST_OBRINO_VOLLZUG"
            Case Else
                strFileName = "CUST_OBRINO_MASSNAHME"

        End Select


        ' A template path that no longer exists is cleared, and the caller sees the cleared value
        ' through ByRef.
        If strTemplate <> "" AndAlso File.Exists(strTemplate) = False Then
            strTemplate = ""
        End If


        repOBRINO = C_Reports.Get_R_OBRINO_Massnahme(strTemplate, ID_Kopf, ID_Item, strFileName)

        '' AA PDF Save

        If strTyp = "AA" Then
            Dim ok = True

            ' AA_ plus the item ID is the fallback name when the work order has no row.
            Dim strAAName As String = strTyp & "_" & ID_Item
            Dim tabName As DataTable = C_Data.Table(" SELECT OBRINO_AA_KOPF.NAME FROM OBRINO_AA_KOPF WHERE ID =0" & ID_Item)
            If tabName.Rows.Count > 0 Then
                strAAName = tabName.Rows(0)("NAME").ToString
            End If
            tabName = Nothing

            ' A work order named "AA-7" gives "AA-7_" plus the current time as yyyyMMdd_HHmmss
            ' plus ".pdf", so repeated exports do not overwrite each other.
            strAAName = strAAName & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".pdf"
            ' Characters that are invalid in file names are replaced with "_" before the name is
            ' used as a path.
            strAAName = c_format.replaceIlegallCharFilename(strAAName, "_")

            Dim pathTemp = C_SharedData.WindowsTempPath

            ' Without a usable temp folder, an error naming the path is shown and the PDF is
            ' neither written nor stored, but the report is still returned.
            If (pathTemp = "") Or Not Directory.Exists(pathTemp) Then

                C_MssgBox.Meldung("FE-GL-47{" & pathTemp & "}", ucMssgBoxTyp.Critical_OK)
                ok = False
            End If

            If ok Then

                pathTemp = Path.Combine(pathTemp, strAAName)


                ' The PDF gets a document description built from the file name, "OBRINO", the user
                ' language and the PDFQUALITY option.
                repOBRINO.ExportToPdf(pathTemp, C_PrintXtra.AddPdfDocumentDescription(strAAName, "OBRINO", C_SharedData.User_Lang, C_Optionen.GetNumber("PDFQUALITY")))
                Debug.Print(pathTemp)

                ' Each work order keeps one document row: it is inserted only when missing and is
                ' then always overwritten by the update below.
                If C_Data.Table("SELECT COUNT(ID) as CNT FROM OBRINO_AA_DOKUMENTE WHERE  ID_OBRINO_AA_KOPF =0" & ID_Item).Rows(0)(0) = 0 Then
                    C_Data.ExecuteSQL("INSERT INTO OBRINO_AA_DOKUMENTE( ID_OBRINO_AA_KOPF,ID_USERS )  VALUES (" & ID_Item & "," & C_SharedData.ID_User & ") ")
                End If

                ' Template path and file name are embedded as literals with single quotes doubled.
                ' The file bytes go through the @DOKUMENT_FILE parameter.
                Dim sqlStr = "" &
                    "UPDATE OBRINO_AA_DOKUMENTE SET " & _
                    " DATUM = GETDATE() , " & _
                    "ID_USERS =" & C_SharedData.ID_User & " ," & _
                    "LAST_TEMPLATE_PATH = " & If(strTemplate = "", "NULL", "'" & Replace(strTemplate, "'", "''") & "'") & " ," & _
                    "DOKUMENT ='" & Path.GetFileName(pathTemp).Replace("'", "''") & "' ," & _
                    "DOKUMENT_FILE =@DOKUMENT_FILE" & _
                    " WHERE ID_OBRINO_AA_KOPF =0" & ID_Item

                ' The whole PDF is read into memory; ReadExactly throws if the stream ends before
                ' the requested count.
                Dim fs As New FileStream(pathTemp, FileMode.Open, FileAccess.Read)
                Dim dInfo As FileInfo = New FileInfo(pathTemp)
                ' The upper bound is Length - 1, so a zero-length file gives an empty array and
                ' reading zero bytes succeeds.
                Dim myData(CInt(fs.Length) - 1) As Byte
                fs.ReadExactly(myData, 0, CInt(fs.Length))
                fs.Close()

                C_Data.ExecuteSQL(sqlStr, C_Data.ParBindVarBinary("@DOKUMENT_FILE", myData))

            End If

        End If

        Return repOBRINO

    End Function

    ''' <summary>
    ''' Saves points drawn on the map as geometry for a head. strTyp picks the area table and its
    ''' head column ("OBRINO", "AA", "VV"); any other value and an empty point list do nothing.
    ''' POLYGON and LINE store all points as one geometry. Any other geoTyp stores each point as its
    ''' own POI, TEXT, SYMBOL or PICTURE row. With IDGeoPos = 0, new GEO_POSITION and area rows are
    ''' created; otherwise only the geometry of that position is replaced.
    ''' </summary>
    Public Shared Sub Save_GeoData_Map(Id_Kopf As Integer, IDGeoPos As Integer, strTyp As String, geoTyp As String, lPoints As List(Of ZenroRa.C_GmapPoint))
        If lPoints.Count = 0 Then
            Exit Sub
        End If

        Dim strNameTable As String
        Dim strNameIdKopf As String

        Select Case strTyp
            Case "OBRINO"
                strNameTable = "OBRINO_EINSATZFLAECHE"
                strNameIdKopf = "ID_OBRINO_KOPF"
            Case "AA"
                strNameTable = "OBRINO_AA_EINSATZFLAECHE"
                strNameIdKopf = "ID_OBRINO_AA_KOPF"
            Case "VV"
                strNameTable = "OBRINO_VOLLZUG_EINSATZFLAECHE"
                strNameIdKopf = "ID_OBRINO_KOPF"
            Case Else
                Exit Sub

        End Select

        ' The map points are converted to GalleZa.GeoPoint, so the SQL builders receive latitude
        ' and longitude in that order.
        Dim listNewPoints = New List(Of GalleZa.GeoPoint)

        For i As Integer = 0 To lPoints.Count - 1
            listNewPoints.Add(New GalleZa.GeoPoint(lPoints(i).Latitude, lPoints(i).Longtitude))
        Next

        Dim strName As String = ""
        Dim strTooltip As String = ""

        Select Case geoTyp
            Case "POLYGON"

                'Schließen des Polygons wenn der letze point nicht gleich dem ersten ist
                If lPoints(0).Latitude <> lPoints(lPoints.Count - 1).Latitude OrElse lPoints(0).Longtitude <> lPoints(lPoints.Count - 1).Longtitude Then
                    ' Closes the ring: corners A, B, C, D become A, B, C, D, A, while a list
                    ' already ending in A is left as it is. The check reads lPoints, so the added
                    ' point exists only in listNewPoints.
                    listNewPoints.Add(New GalleZa.GeoPoint(lPoints(0).Latitude, lPoints(0).Longtitude))
                End If

                ' The geometry SQL is built for the SRID in the STANDART_SRID app setting, the
                ' same SRID used for lines and points below.
                Dim strGeoSQL As String = (New GalleZa.C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))).GetSQL_Geometry_Polygon(listNewPoints)

                ' Name and tooltip of a polygon come from its first point only.
                strTooltip = lPoints(0).Tooltip
                strName = lPoints(0).Name

                If IDGeoPos = 0 Then
                    ' SCOPE_IDENTITY in the same batch returns the ID of the new GEO_POSITION row,
                    ' which the area row then references.
                    IDGeoPos = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO) " & _
                                            " VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & strGeoSQL & ")  " & _
                                            "SELECT SCOPE_IDENTITY() ").Rows(0)(0)

                    ' BESCHREIBUNG and TOOLTIP get strName.ToSQL and strTooltip.ToSQL; TYP is
                    ' fixed to 'POLYGON'.
                    C_Data.Table(" INSERT INTO " & strNameTable & "   " & _
                                      "(" & strNameIdKopf & ",ID_GEO_POSITION,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG ,TYP ,BESCHREIBUNG, TOOLTIP ) " & _
                                      " VALUES ( " & Id_Kopf & "," & IDGeoPos & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE(), GETDATE(),'POLYGON'," & String.Format("{0},{1}", strName.ToSQL, strTooltip.ToSQL) & ")    " & _
                                      "SELECT SCOPE_IDENTITY()  ").Rows(0)(0).ToString

                Else
                    ' In edit mode only the geometry and its change stamp are updated; the area
                    ' row's name, tooltip and type stay as they were.
                    C_Data.ExecuteSQL("UPDATE GEO_POSITION SET DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG=  " & C_SharedData.ID_User & " , GEO = " & strGeoSQL & " WHERE ID=" & IDGeoPos)

                End If

            Case "LINE"

                ' No closing point is added for lines; the points are stored in the order drawn.
                Dim strGeoSQL As String = (New GalleZa.C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))).GetSQL_Geometry_Line(listNewPoints)

                strTooltip = lPoints(0).Tooltip
                strName = lPoints(0).Name

                ' The same create-or-update rule as for polygons applies, with TYP set to
                ' 'LINESTRING'.
                If IDGeoPos = 0 Then
                    IDGeoPos = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO) " & _
                                            " VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & strGeoSQL & ")  " & _
                                            "SELECT SCOPE_IDENTITY() ").Rows(0)(0)

                    C_Data.Table(" INSERT INTO " & strNameTable & "   " & _
                                      "(" & strNameIdKopf & ",ID_GEO_POSITION,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG ,TYP, BESCHREIBUNG,TOOLTIP ) " & _
                                      " VALUES ( " & Id_Kopf & "," & IDGeoPos & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE(), GETDATE(),'LINESTRING'," & String.Format("{0},{1}", strName.ToSQL, strTooltip.ToSQL) & ")    " & _
                                      "SELECT SCOPE_IDENTITY()  ").Rows(0)(0).ToString

                Else
                    C_Data.ExecuteSQL("UPDATE GEO_POSITION SET DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG=  " & C_SharedData.ID_User & " , GEO = " & strGeoSQL & " WHERE ID=" & IDGeoPos)

                End If


            Case Else

                ' Every geoTyp other than TEXT, SYMBOL or PICTURE, including "POINT", is stored
                ' with TYP 'POI'.
                Dim strGeoPoiType As String = "POI"

                Select Case geoTyp
                    Case "TEXT"
                        strGeoPoiType = "TEXT"
                    Case "SYMBOL"
                        strGeoPoiType = "SYMBOL"
                    Case "PICTURE"
                        strGeoPoiType = "PICTURE"
                End Select


                Dim geoData As New GalleZa.C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))

                ' lPoints and listNewPoints line up one to one here because this branch adds no
                ' closing point.
                For i = 0 To listNewPoints.Count - 1
                    strTooltip = lPoints(i).Tooltip
                    strName = lPoints(i).Name

                    Dim strGeoSQL As String = geoData.GetSQL_Geometry_Point(listNewPoints(i))

                    ' IDGeoPos is reset after each insert, so every point gets its own rows. In
                    ' edit mode it stays non-zero, so each point in turn overwrites the same
                    ' position; with three points the last one remains.
                    If IDGeoPos = 0 Then
                        IDGeoPos = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO) " & _
                                            " VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & strGeoSQL & ")  " & _
                                            "SELECT SCOPE_IDENTITY() ").Rows(0)(0)

                        ' The area row's ID is needed for the extra SYMBOL or PICTURE update that
                        ' follows.
                        Dim IDNew = C_Data.Table(" INSERT INTO " & strNameTable & "   " & _
                                               "(" & strNameIdKopf & ",ID_GEO_POSITION,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG ,TYP, BESCHREIBUNG, TOOLTIP ) " & _
                                               " VALUES ( " & Id_Kopf & "," & IDGeoPos & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE(), GETDATE(),'" & strGeoPoiType & "'," & _
                                                String.Format("{0},{1}", strName.ToSQL, strTooltip.ToSQL) & ")    " & _
                                               "SELECT SCOPE_IDENTITY()  ").Rows(0)(0).ToString


                        ' A symbol is stored by name with quotes doubled, while a picture goes in
                        ' as binary through the IMG parameter.
                        If geoTyp = "SYMBOL" Then
                            C_Data.ExecuteSQL("UPDATE " & strNameTable & " SET SYMBOL ='" & Replace(lPoints(i).Symbol, "'", "''") & "' WHERE ID =0" & IDNew)
                        ElseIf geoTyp = "PICTURE" Then
                            C_Data.ExecuteSQL("UPDATE " & strNameTable & " SET POI_PICTURE =@IMG WHERE ID =0" & IDNew, C_Data.ParBindVarBinary("IMG", lPoints(i).MapImage))

                        End If

                        'neuen Punkt anlegen
                        IDGeoPos = 0

                    Else
                        ' Updating keeps the area row and only moves its geometry.
                        C_Data.ExecuteSQL("UPDATE GEO_POSITION SET DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG=  " & C_SharedData.ID_User & " , GEO = " & strGeoSQL & " WHERE ID=" & IDGeoPos)
                    End If

                Next

        End Select


    End Sub

    ''' <summary>
    ''' Imports geometries from a KML file into the area table chosen by strTyp. With one entry, it
    ''' saves it directly and reports success or failure. With several, it lists them in a
    ''' multiselect grid and saves each chosen row through SaveGeoData_KML. An empty file gives an
    ''' error and False; after the grid the result is True even when nothing was picked.
    ''' </summary>
    Public Shared Function ImportGeo_KML(parentForm As Form, IdKopf As Integer, strTyp As String, strFilePath As String) As Boolean


        ' GeoFromKML returns one row per geometry with at least ID_GEO, COORDINATE, TYP, NAME and
        ' DESCRIPT, which are read here and in SaveGeoData_KML.
        Dim tabGeo As DataTable = C_Map.GeoFromKML(strFilePath)

        For i As Integer = 0 To tabGeo.Rows.Count - 1

            ' ID_GEO is overwritten with the row index, so the IDs the grid returns can be matched
            ' back to rows.
            tabGeo.Rows(i)("ID_GEO") = i

        Next

        Select Case tabGeo.Rows.Count

            Case 0
                C_MssgBox.Meldung("FE-G1-15", ucMssgBoxTyp.Critical_OK)
                Return False

            Case 1

                Dim ID_PosTable = SaveGeoData_KML(IdKopf, strTyp, tabGeo.Rows(0))
                ' SaveGeoData_KML returns 0 when it rejects a row, for example a polygon with
                ' fewer than three points.
                If ID_PosTable > 0 Then
                    C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information_OK)
                    Return True
                End If

                C_MssgBox.Meldung("FE-GL-23{Row ID: " & tabGeo.Rows(0)("ID_GEO").ToString & "}", ucMssgBoxTyp.Critical_OK)
                Return False

            Case Else

                ' The grid query is built from the table by C_Map; an empty query means there is
                ' nothing to offer and ends the import with False.
                Dim strFlacheAlle As String = C_Map.GeoKML_DatatableToSql(tabGeo)

                If strFlacheAlle = "" Then
                    Return False
                End If


                Dim strStart As String = ""
                Dim strKey As String = ""
                Dim intID_ROW As Integer

                ' Multiselect makes strStart return a comma-separated list of the chosen IDs.
                C_Position.GridHelpMultiselect = True
                Dim Loc As Collection = C_Loc.LoadColString(0, "3804")
                If C_Position.GridHelp(parentForm, Loc("3804"), strStart, strFlacheAlle) Then
                    If strStart <> "" Then

                        Dim strId() As String = Split(strStart, ",")

                        For i = 0 To strId.Length - 1
                            ' Blank pieces of the list are skipped.
                            If Trim(strId(i)) = "" Then
                                Continue For
                            End If
                            ' Prefixing "0" turns "2" into "02", which is 2, before it is compared
                            ' with ID_GEO.
                            intID_ROW = "0" & strId(i)

                            ' The match uses the index written into ID_GEO above, so this lookup
                            ' depends on that renumbering.
                            Dim rowSave = From w In tabGeo Where CInt(w.Field(Of Integer)("ID_GEO")) = intID_ROW Select w

                            If rowSave.FirstOrDefault IsNot Nothing Then
                                Dim ID_PosTable = SaveGeoData_KML(IdKopf, strTyp, rowSave.FirstOrDefault)

                                ' wen Fehler ausgeben und auf beenden klicken Abbrechen
                                If ID_PosTable = 0 Then
                                    C_MssgBox.Meldung("FE-GL-23{Row ID: " & intID_ROW & "}", ucMssgBoxTyp.Critical_OK)

                                    ' The first failed row stops the import: rows saved before it
                                    ' stay stored, later ones are skipped, no success message
                                    ' follows, and the result is still True.
                                    Return True
                                End If
                            End If

                        Next

                        ' The success message appears only after every selected row was saved.
                        C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information_OK)
                    End If
                End If

                Return True

        End Select

    End Function

    ''' <summary>
    ''' Saves one KML row as a GEO_POSITION row plus an area row and returns the area row ID, or 0
    ''' when the row is rejected. One point becomes a POI, a polygon with at least three points a
    ''' POLYGON, and every other case a LINESTRING. NAME and DESCRIPT, where not empty, are joined
    ''' with "," into BESCHREIBUNG.
    ''' </summary>
    Private Shared Function SaveGeoData_KML(IdKopf As Integer, strTyp As String, drData As DataRow) As Integer

        ' The coordinate text is split on spaces, one coordinate tuple per point.
        Dim listPoints As List(Of GalleZa.GeoPoint) = GalleZa.C_GeoComm.GetGeoPointsFromString(drData("COORDINATE").ToString, " ")

        If listPoints.Count = 0 Then
            Return 0
        End If

        ' The TYP comparison is case-sensitive, so only "Polygon" triggers the three-point
        ' minimum.
        If drData("TYP").ToString = "Polygon" AndAlso listPoints.Count < 3 Then
            Return 0
        End If

        ' The strTyp-to-table mapping matches Save_GeoData_Map and SaveGeoData_Shp; an unknown
        ' strTyp returns 0 before anything is written.
        Dim strNameTable As String
        Dim strNameIdKopf As String
        Select Case strTyp
            Case "OBRINO"
                strNameTable = "OBRINO_EINSATZFLAECHE"
                strNameIdKopf = "ID_OBRINO_KOPF"
            Case "AA"
                strNameTable = "OBRINO_AA_EINSATZFLAECHE"
                strNameIdKopf = "ID_OBRINO_AA_KOPF"
            Case "VV"
                strNameTable = "OBRINO_VOLLZUG_EINSATZFLAECHE"
                strNameIdKopf = "ID_OBRINO_KOPF"
            Case Else
                Return 0
        End Select
        Dim geoData = New GalleZa.C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))

        Dim strGeoTyp As String = ""
        Dim strGeoSQL As String = ""
        Dim strTooltip As String = ""

        If listPoints.Count = 1 Then
            strGeoTyp = "POI"
            strGeoSQL = geoData.GetSQL_Geometry_Point(listPoints(0))
        ElseIf (listPoints.Count = 2) OrElse drData("TYP").ToString <> "Polygon" Then
            strGeoTyp = "LINESTRING"
            strGeoSQL = geoData.GetSQL_Geometry_Line(listPoints)
        Else
            strGeoTyp = "POLYGON"
            strGeoSQL = geoData.GetSQL_Geometry_Polygon(listPoints)
        End If

        Dim strSep As String = ","
        Dim listPointDescript As New List(Of String)
        listPointDescript.Add(drData("NAME").ToString)
        listPointDescript.Add(drData("DESCRIPT").ToString)
        ' With NAME "Nord" and DESCRIPT "" the text is "Nord"; with both set it is "Nord,Feld 3";
        ' with neither it is "" and NULL is stored.
        strTooltip = String.Join(strSep, listPointDescript.Where(Function(s) Not String.IsNullOrEmpty(s)))

        ' The geometry row is written first because the area row needs its SCOPE_IDENTITY value.
        Dim intIDGeo_Position = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO)  VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & strGeoSQL & ")  SELECT SCOPE_IDENTITY() ").Rows(0)(0)

        ' The text goes into BESCHREIBUNG with quotes doubled. The new ID is read from
        ' SCOPE_IDENTITY and converted to Integer through its string form.
        Dim res As Integer = C_Data.Table(" INSERT INTO " & strNameTable & " " & _
                                          "(" & strNameIdKopf & ",ID_GEO_POSITION,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG ,TYP, BESCHREIBUNG )  VALUES ( " & _
                                          IdKopf & "," & intIDGeo_Position & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE(), GETDATE(),'" & _
                                          strGeoTyp & "'," & If(strTooltip = "", "NULL", "'" & Replace(strTooltip, "'", "''") & "'") & ")    " & _
                                          "SELECT SCOPE_IDENTITY()  ").Rows(0)(0).ToString

        Return res

    End Function

    ''' <summary>
    ''' Imports shapefile geometries into the area table chosen by strTyp. Each row gets an index in
    ''' ID_ROW and a DESCRIPT text built from its attribute values. One row is saved directly;
    ''' several are offered in a multiselect grid built from those two columns and GEO_TYP, and each
    ''' chosen row is saved through SaveGeoData_Shp. The result follows the same rules as
    ''' ImportGeo_KML.
    ''' </summary>
    Public Shared Function ImportGeo_Shp(parentForm As Form, IdKopf As Integer, strTyp As String, strFilePath As String) As Boolean

        WaitCursor.Show(parentForm)


        ' C_ShapeFile reads the file for the configured SRID and returns rows with at least
        ' SQL_GEO and GEO_TYP.
        Dim tabGeo As DataTable = New C_ShapeFile(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"), strFilePath).GetDataTable

        ' The wait cursor is closed before any message or grid is shown.
        WaitCursor.Close()

        ' Call from wf_MapDesigner confirm
        If tabGeo.Columns.Contains("ID_ROW") = False Then
            ' ID_ROW and DESCRIPT are added only when the reader did not supply them, so existing
            ' values are overwritten below rather than duplicated.
            tabGeo.Columns.Add("ID_ROW", GetType(Integer))
        End If

        ' Call from wf_MapDesigner confirm
        If tabGeo.Columns.Contains("DESCRIPT") = False Then
            tabGeo.Columns.Add("DESCRIPT", GetType(String))
        End If

        For i As Integer = 0 To tabGeo.Rows.Count - 1

            ' ID_ROW is the row index, which the grid returns and the lookup below matches.
            tabGeo.Rows(i)("ID_ROW") = i

            ' set DESCRIPT string from colum ...
            Dim strDescript = ""
            ' All columns except the geometry, its type and ID_ROW are joined with ";"; attributes
            ' "Nord" and "12" give "Nord;12". A DESCRIPT column the reader already filled is
            ' joined in as well, while a newly added empty one is skipped.
            For j As Integer = 0 To tabGeo.Columns.Count - 1

                Select Case tabGeo.Columns(j).ColumnName
                    Case "SQL_GEO", "GEO_TYP", "ID_ROW"
                        Continue For
                End Select

                ' Empty and NULL values are left out, so no ";;" appears.
                If tabGeo.Rows(i)(j).ToString = "" Then
                    Continue For
                End If
                strDescript = strDescript & If(strDescript = "", "", ";") & tabGeo.Rows(i)(j).ToString

            Next

            tabGeo.Rows(i)("DESCRIPT") = strDescript

        Next

        Select Case tabGeo.Rows.Count

            Case 0
                C_MssgBox.Meldung("FE-G1-15", ucMssgBoxTyp.Critical_OK)
                Return False

            Case 1

                Dim ID_PosTable = SaveGeoData_Shp(IdKopf, strTyp, tabGeo.Rows(0))
                If ID_PosTable > 0 Then
                    C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information_OK)
                    Return True
                End If

                C_MssgBox.Meldung("FE-GL-23{Row ID: " & tabGeo.Rows(0)("ID_ROW").ToString & "}", ucMssgBoxTyp.Critical_OK)
                Return False
            Case Else

                Dim strSel = ""
                Dim strFlacheAlle As String = ""

                For i As Integer = 0 To tabGeo.Rows.Count - 1
                    ' Each row becomes one SELECT of literals joined by UNION ALL; two rows give "
                    ' SELECT 0 AS ID , 'polygon' AS [Typ],'x' AS [Description]   UNION ALL  SELECT
                    ' 1 …". Quotes in DESCRIPT are doubled.
                    strSel = strSel &
                         IIf(strSel = "", "", " UNION ALL ") &
                         " SELECT " & tabGeo.Rows(i)("ID_ROW").ToString & " AS ID , '" & tabGeo.Rows(i)("GEO_TYP").ToString & "' AS [Typ]," &
                         "'" & Replace(tabGeo.Rows(i)("DESCRIPT").ToString, "'", "''") & "' AS [Description]  "

                Next

                C_Position.GridHelpMultiselect = True
                ' Wrapping the union in a derived table lets ORDER BY 1 sort all rows by ID.
                strFlacheAlle = " SELECT FLACHE.* FROM ( " & strSel & " )  FLACHE ORDER BY 1 "

                Dim strStart As String = ""
                Dim strKey As String = ""
                Dim intID_ROW As Integer

                Dim Loc As Collection = C_Loc.LoadColString(0, "3804")
                If C_Position.GridHelp(parentForm, Loc("3804"), strStart, strFlacheAlle) Then
                    If strStart <> "" Then

                        Dim strId() As String = Split(strStart, ",")

                        For i = 0 To strId.Length - 1
                            If Trim(strId(i)) = "" Then
                                Continue For
                            End If
                            ' "0" & "3" gives "03", which is 3, to compare with ID_ROW.
                            intID_ROW = "0" & strId(i)

                            Dim rowSave = From w In tabGeo Where CInt(w.Field(Of Integer)("ID_ROW")) = intID_ROW Select w

                            If rowSave.FirstOrDefault IsNot Nothing Then
                                Dim ID_PosTable = SaveGeoData_Shp(IdKopf, strTyp, rowSave.FirstOrDefault)

                                ' wen Fehler ausgeben und auf beenden klicken Abbrechen
                                If ID_PosTable = 0 Then
                                    C_MssgBox.Meldung("FE-GL-23{Row ID: " & intID_ROW & "}", ucMssgBoxTyp.Critical_OK)

                                    ' As in the KML import, the first failure stops further saves
                                    ' and still returns True; earlier rows stay stored.
                                    Return True
                                End If

                            End If

                        Next

                        C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information_OK)

                    End If
                End If
                Return True

        End Select


    End Function
    ''' <summary>
    ''' Saves one shapefile row as a GEO_POSITION row plus an area row and returns the area row ID,
    ''' or 0 for an unknown strTyp or geometry type. GEO_TYP is compared without case: point, line
    ''' and polygon become POI, LINESTRING and POLYGON. SQL_GEO is inserted as ready SQL text, so
    ''' the reader's geometry expression is used as it stands.
    ''' </summary>
    Private Shared Function SaveGeoData_Shp(IdKopf As Integer, strTyp As String, drData As DataRow) As Integer

        Dim strNameTable As String
        Dim strNameIdKopf As String
        Select Case strTyp
            Case "OBRINO"
                strNameTable = "OBRINO_EINSATZFLAECHE"
                strNameIdKopf = "ID_OBRINO_KOPF"
            Case "AA"
                strNameTable = "OBRINO_AA_EINSATZFLAECHE"
                strNameIdKopf = "ID_OBRINO_AA_KOPF"
            Case "VV"
                strNameTable = "OBRINO_VOLLZUG_EINSATZFLAECHE"
                strNameIdKopf = "ID_OBRINO_KOPF"
            Case Else
                Return 0
        End Select


        Dim strGeoTyp As String = drData("GEO_TYP").ToString
        ' Any other GEO_TYP, such as a multi-part type name, returns 0, which the import reports
        ' as a failed row.
        Select Case drData("GEO_TYP").ToString.ToLower
            Case "point"
                strGeoTyp = "POI"
            Case "line"
                strGeoTyp = "LINESTRING"
            Case "polygon"
                strGeoTyp = "POLYGON"
            Case Else
                Return 0
        End Select


        ' The geometry text is placed unquoted in VALUES below, so it must be a complete SQL
        ' geometry expression.
        Dim strSQLGeo As String = drData("SQL_GEO").ToString
        Dim strDescript = drData("DESCRIPT").ToString

        Dim newIDPosition As Integer = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO)  " &
                                                     "VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & strSQLGeo & ")  " &
                                                     "SELECT SCOPE_IDENTITY() ").Rows(0)(0)

        ' DESCRIPT goes into BESCHREIBUNG with quotes doubled, or NULL when empty.
        Dim pID_TablePos As Integer = C_Data.Table(" INSERT INTO  " & strNameTable & " (" & strNameIdKopf & ",ID_GEO_POSITION,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG ,TYP, BESCHREIBUNG ) " &
                                                   " VALUES ( " & IdKopf & "," & newIDPosition & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE(), GETDATE(),'" & strGeoTyp & "'," &
                                                   If(strDescript = "", "NULL", "'" & Replace(strDescript, "'", "''") & "'") & ")    " &
                                                   "SELECT SCOPE_IDENTITY()  ").Rows(0)(0).ToString

        Return pID_TablePos

    End Function
    ''' <summary>
    ''' Laden Geoobjekt von DB
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <param name="gOverlay"></param>
    Public Shared Sub LoadGeoObjectsOBRINO(dt As DataTable, ByRef gOverlay As GMapOverlay)

        ' Draws OBRINO area geometries from dt onto gOverlay. Each row needs GEO_BINARY, SRID,
        ' TYP, INFO, NAME, the three ID columns, and for points IS_SYMBOL, IS_IMAGE, SYMBOL and
        ' POI_PICTURE. Geometries are converted to WGS84 and tagged with a GeoTagPOI holding type
        ' and IDs. The first exception ends the loop and names the failing row's ID_TABLE_GEO;
        ' objects added before it stay on the overlay.
        Dim i_ As Integer = 0
        ' The string "4326" is converted implicitly to the Integer 4326 and passed to C_GeoData.
        Dim _sRid As Integer = "4326"
        Dim item As GeoObject

        Try

            For i As Integer = 0 To dt.Rows.Count - 1
                i_ = i

                ' Each row's binary geometry is converted from its own SRID, so rows in different
                ' SRIDs can be mixed.
                item = (New C_GeoData(CInt(_sRid))).ConvertToWGS84(dt.Rows(i)("GEO_BINARY"), dt.Rows(i)("SRID"))

                ' Empty geometries are skipped without a marker.
                If Not item.IsEmpty Then

                    ' A point uses the first coordinate of the first element.
                    If item.GeoTyp = "POINT" Then

                        Dim _point As New GMap.NET.PointLatLng()
                        _point = New GMap.NET.PointLatLng(item.GeoElements(0).geoPoints(0).Wgs84_Latit, item.GeoElements(0).geoPoints(0).Wgs84_Longit)

                        ' TEXT rows become text fields. Other points are checked for a symbol
                        ' first and then for an image, so a row with both flags set is drawn as a
                        ' symbol. Both flags must be convertible to Boolean.
                        If dt.Rows(i)("TYP").ToString() = "TEXT" Then
                            C_GMapComm.SetTextfield(_point, dt.Rows(i)("INFO").ToString(), New GeoTagPOI("TEXT", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(i)("NAME").ToString}, gOverlay)
                        Else

                            If dt.Rows(i)("IS_SYMBOL") Then
                                ' The marker shape comes from the stored SYMBOL name; the tag also
                                ' keeps the name so it can be saved back.
                                C_GMapComm.SetPoint(_point, dt.Rows(i)("INFO").ToString(), New GeoTagPOI("SYMBOL", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(i)("NAME").ToString, .IsSymbol = True, .SymbolName = dt.Rows(i)("SYMBOL").ToString}, gOverlay,  GMarkerGoogle.GetGMarkerTypeByName(dt.Rows(i)("SYMBOL").ToString()))

                            ElseIf dt.Rows(i)("IS_IMAGE") Then

                                C_GMapComm.SetPoint(_point, dt.Rows(i)("INFO").ToString(), New GeoTagPOI("PICTURE", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(i)("NAME").ToString, .IsImage = True, .Image = CType(dt.Rows(i)("POI_PICTURE"), Byte())}, gOverlay, CType(127, GMarkerGoogleType))
                            Else
                                ' Plain points get the standard marker and then the appearance
                                ' from SetPoiAppearance.
                                Dim marker As GMarkerGoogle = C_GMapComm.SetPoint(_point, dt.Rows(i)("INFO").ToString(), New GeoTagPOI("POINT", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(i)("NAME").ToString}, gOverlay)


                                SetPoiAppearance(marker, True)
                            End If

                        End If


                    ElseIf item.GeoTyp = "POLYGON" Then

                        Dim route As GMapPolygon

                        ' Each element of the geometry becomes its own GMapPolygon with the same
                        ' tag, so a two-part polygon appears as two shapes sharing the same IDs.
                        For iElem = 0 To item.GeoElements.Count - 1
                            Dim route_points As New List(Of GMap.NET.PointLatLng)

                            For r = 0 To item.GeoElements(iElem).geoPoints.Count - 1
                                Dim _point = New GMap.NET.PointLatLng()
                                _point.Lat = item.GeoElements(iElem).geoPoints(r).Wgs84_Latit
                                _point.Lng = item.GeoElements(iElem).geoPoints(r).Wgs84_Longit
                                route_points.Add(_point)
                            Next

                            ' INFO becomes the polygon text, and hit testing is enabled so the
                            ' shape can react to the mouse.
                            route = New GMapPolygon(route_points, "VerbindungsPolygon") With {
                                .Tag = New GeoTagPOI("POLYGON", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(i)("NAME").ToString},
                                .IsHitTestVisible = True ,
                                .TextPolygon  = dt.Rows(i)("INFO").ToString
                            }
                            SetPolygonAppearance(route, True)
                            gOverlay.Polygons.Add(route)
                        Next


                    ElseIf item.GeoTyp = "LINE" Then

                        ' Lines are handled like polygons, one GMapRoute per element with the same
                        ' tag, but without text.
                        For iElem = 0 To item.GeoElements.Count - 1
                            Dim route_points As New List(Of GMap.NET.PointLatLng)

                            For r = 0 To item.GeoElements(iElem).geoPoints.Count - 1
                                Dim _point = New GMap.NET.PointLatLng()

                                _point.Lat = item.GeoElements(iElem).geoPoints(r).Wgs84_Latit
                                _point.Lng = item.GeoElements(iElem).geoPoints(r).Wgs84_Longit
                                route_points.Add(_point)
                            Next

                            Dim myRoute = New GMapRoute(route_points, "VerbindungsPolygon") With {
                                .Tag = New GeoTagPOI("LINESTRING", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(i)("NAME").ToString},
                                .IsHitTestVisible = True
                            }

                            gOverlay.Routes.Add(myRoute)
                        Next

                    End If


                End If


            Next

        Catch ex As Exception
            ex.ToString()
            ' i_ holds the index of the row being processed, so the message names the row that
            ' failed.
            C_MssgBox.ucMssgBox("Fehler Geoobjekte [ ID: " & dt.Rows(i_)("ID_TABLE_GEO").ToString & "]: " & vbCrLf & ex.Message, ucMssgBoxTyp.Critical_OK)

        End Try


    End Sub


    ''' <summary>
    ''' Laden Geo objekt von DB für Quasatore
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <param name="gOverlay"></param>
    Public Shared Sub LoadGeoObjects(dt As DataTable, ByRef gOverlay As GMapOverlay, bolIsQuasator As Boolean)

        ' Draws Gemarkung or Quasator geometries in fixed colours, chosen by bolIsQuasator. It
        ' works like LoadGeoObjectsOBRINO but uses plain GeoTag objects, no symbols or pictures,
        ' and the SRID from the STANDART_SRID setting for the converter.
        Dim _sRID As Integer = C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")
        ' Alpha 155 of 255 makes fill and outline about 61 % opaque, so the map stays visible
        ' below. One brush and one pen are shared by all polygons of the call.
        Dim splBrushQuasator As New SolidBrush(Color.FromArgb(155, 255, 218, 51))
        ' The outer FromArgb applies alpha 155 to the inner RGB colour.
        Dim penQuasator As New Pen(Color.FromArgb(155, Color.FromArgb(51, 88, 255)), 2)

        Dim splBrushGemarkung As New SolidBrush(Color.FromArgb(155, 255, 87, 51))
        Dim penGemarkung As New Pen(Color.FromArgb(155, Color.FromArgb(51, 219, 255)), 2)

        Dim i_ As Integer = 0
        Dim item As GeoObject

        Try

            For i As Integer = 0 To dt.Rows.Count - 1
                i_ = i

                item = (New C_GeoData(_sRID)).ConvertToWGS84(dt.Rows(i)("GEO_BINARY"), dt.Rows(i)("SRID"))

                If Not item.IsEmpty Then

                    If item.GeoTyp = "POINT" Then

                        Dim _point As New GMap.NET.PointLatLng()
                        _point = New GMap.NET.PointLatLng(item.GeoElements(0).geoPoints(0).Wgs84_Latit, item.GeoElements(0).geoPoints(0).Wgs84_Longit)

                        If dt.Rows(i)("TYP").ToString() = "TEXT" Then
                            C_GMapComm.SetTextfield(_point, dt.Rows(i)("INFO").ToString(), New GeoTag("TEXT", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString), gOverlay)
                        Else

                            Dim marker As GMarkerGoogle = C_GMapComm.SetPoint(_point, dt.Rows(i)("INFO").ToString(), New GeoTag("POINT", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString), gOverlay)

                            ' Point markers also follow the flag: yellow dot for Quasator, small
                            ' grey for Gemarkung.
                            If bolIsQuasator Then
                                marker.Type = GMarkerGoogleType.yellow_dot
                            Else
                                marker.Type = GMarkerGoogleType.gray_small
                            End If

                        End If


                    ElseIf item.GeoTyp = "POLYGON" Then

                        Dim route As GMapPolygon

                        For iElem = 0 To item.GeoElements.Count - 1
                            Dim route_points As New List(Of GMap.NET.PointLatLng)

                            For r = 0 To item.GeoElements(iElem).geoPoints.Count - 1
                                Dim _point = New GMap.NET.PointLatLng()
                                _point.Lat = item.GeoElements(iElem).geoPoints(r).Wgs84_Latit
                                _point.Lng = item.GeoElements(iElem).geoPoints(r).Wgs84_Longit
                                route_points.Add(_point)
                            Next

                            route = New GMapPolygon(route_points, "VerbindungsPolygon")
                            route.Tag = New GeoTag("POLYGON", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString)

                            ' Fill and outline depend on the flag alone, so every polygon of one
                            ' call looks the same.
                            If bolIsQuasator Then
                                route.Fill = splBrushQuasator
                                route.Stroke = penQuasator
                            Else
                                route.Fill = splBrushGemarkung
                                route.Stroke = penGemarkung
                            End If

                            route.IsHitTestVisible = True
                            gOverlay.Polygons.Add(route)
                        Next


                    ElseIf item.GeoTyp = "LINE" Then

                        For iElem = 0 To item.GeoElements.Count - 1
                            Dim route_points As New List(Of GMap.NET.PointLatLng)

                            For r = 0 To item.GeoElements(iElem).geoPoints.Count - 1
                                Dim _point = New GMap.NET.PointLatLng()

                                _point.Lat = item.GeoElements(iElem).geoPoints(r).Wgs84_Latit
                                _point.Lng = item.GeoElements(iElem).geoPoints(r).Wgs84_Longit
                                route_points.Add(_point)
                            Next

                            Dim myRoute = New GMapRoute(route_points, "VerbindungsPolygon")
                            ' Unlike polygons, each line element gets the element index appended
                            ' to its position ID, so position 42 with two parts is tagged "42_0"
                            ' and "42_1".
                            myRoute.Tag = New GeoTag("LINESTRING", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString & "_" & iElem)
                            myRoute.IsHitTestVisible = True

                            gOverlay.Routes.Add(myRoute)
                        Next

                    End If


                End If


            Next

        Catch ex As Exception
            ex.ToString()
            C_MssgBox.ucMssgBox("Fehler Geoobjekte [ ID: " & dt.Rows(i_)("ID_TABLE_GEO").ToString & "]: " & vbCrLf & ex.Message, ucMssgBoxTyp.Critical_OK)

        End Try

    End Sub

    ''' <summary>
    ''' Returns the total area of the head's POLYGON areas: from the Vollzug table when strTyp is
    ''' "VV", otherwise from the plan area table. Each geometry is converted to WGS84 SQL text,
    ''' written to the temp table #tmp_OBRINO, and summed there with dbo.GetPolygonArea divided by
    ''' 10000. An error returns -1 after a message.
    ''' </summary>
    Public Shared Function FlacheSumTotal(parentForm As Form, strTyp As String, Id_Kopf As Integer) As Decimal


        Dim FlacheOBRINO As Decimal = 0
        Dim strSQL As String

        'check if at least one entry for polygons
        If strTyp = "VV" Then
            ' The LEFT JOIN keeps area rows even without a matching GEO_POSITION; their GEO is
            ' NULL.
            strSQL = "SELECT OBRINO_VOLLZUG_EINSATZFLAECHE.ID," & _
                                 "OBRINO_VOLLZUG_EINSATZFLAECHE.TYP, " & _
                                 " GEO.STAsBinary() GEO_BINARY, " & _
                                 " GEO.STSrid SRID" & _
                                 " FROM OBRINO_VOLLZUG_EINSATZFLAECHE LEFT JOIN GEO_POSITION " & _
                                  " ON GEO_POSITION.ID = OBRINO_VOLLZUG_EINSATZFLAECHE.ID_GEO_POSITION" & _
                                 " WHERE OBRINO_VOLLZUG_EINSATZFLAECHE.TYP ='POLYGON' AND OBRINO_VOLLZUG_EINSATZFLAECHE.ID_OBRINO_KOPF = " & Id_Kopf & _
                                 " ORDER BY OBRINO_VOLLZUG_EINSATZFLAECHE.ID "
        Else
            strSQL = " SELECT OBRINO_EINSATZFLAECHE.ID," & _
                                "OBRINO_EINSATZFLAECHE.TYP, " & _
                                " GEO.STAsBinary() GEO_BINARY, " & _
                                " GEO.STSrid SRID " & _
                                " FROM OBRINO_EINSATZFLAECHE  " & _
                                 " LEFT JOIN GEO_POSITION " & _
                                 " ON GEO_POSITION.ID = OBRINO_EINSATZFLAECHE.ID_GEO_POSITION " & _
                                " WHERE OBRINO_EINSATZFLAECHE.TYP ='POLYGON' AND " & _
                                " OBRINO_EINSATZFLAECHE.ID_OBRINO_KOPF =0" & Id_Kopf & _
                                " ORDER BY OBRINO_EINSATZFLAECHE.ID "
        End If

        Dim tabFlaeche = C_Data.Table(strSQL)

        If tabFlaeche.Rows.Count = 0 Then
            ' Return Nothing in a Decimal function yields 0, so a head without polygons and a zero
            ' area look alike to the caller.
            Return Nothing
        End If

        WaitCursor.Show(parentForm)

        Dim items As New List(Of String)

        ' C_GeoData is created for SRID 4326 and converts each row from its own SRID.
        Dim geoData As New C_GeoData(4326)

        For i = 0 To tabFlaeche.Rows.Count - 1

            Dim item As GeoObject = geoData.ConvertToWGS84(tabFlaeche.Rows(i)("GEO_BINARY"), tabFlaeche.Rows(i)("SRID"))


            ' SQL_Geometry is SQL text that is placed unquoted into the INSERT below.
            items.Add(item.SQL_Geometry)
        Next

        ' Temptable erstellen
        C_Data.ExecuteSQL("CREATE TABLE #tmp_OBRINO (GEO GEOMETRY)")

        ' die Sammelflächen in Table füllen
        For i = 0 To items.Count - 1
            ' The # table is session-local, so CREATE, the inserts, the SUM and the DROP must run
            ' on the same connection session.
            C_Data.ExecuteSQL("INSERT INTO #tmp_OBRINO (GEO ) " & _
                              " VALUES (" & items(i) & ")")
        Next


        Try
            ' The sum is divided by 10000; a raw sum of 25000 gives 2.5. Overlapping polygons are
            ' each counted in full.
            Dim tabFlacheSumm = C_Data.Table("SELECT SUM(dbo.GetPolygonArea(B.GEO)) / 10000 FLACHE FROM  #tmp_OBRINO b")

            ' SUM over no rows returns NULL, which leaves the result at 0.
            If (tabFlacheSumm.Rows.Count > 0) AndAlso Not (IsDBNull(tabFlacheSumm.Rows(0)("FLACHE"))) Then


                FlacheOBRINO = tabFlacheSumm.Rows(0)("FLACHE")
            End If

            WaitCursor.Close()

        Catch ex As Exception
            WaitCursor.Close()
            ' -1 marks a failed calculation for the caller.
            FlacheOBRINO = -1
            C_MssgBox.ucMssgBox("Fehler Summe der Einsatzfläche" & vbCrLf & ex.Message, ucMssgBoxTyp.Critical_OK)

        End Try


        ' The DROP runs after both success and failure, so a later call can create the table
        ' again.
        C_Data.ExecuteSQL("DROP TABLE #tmp_OBRINO ")

        Return FlacheOBRINO

    End Function

    ''' <summary>
    ''' Same procedure as FlacheSumTotal, but for the Quasator geometries linked to the head through
    ''' the plan or Vollzug link table. Both POLYGON and MULTIPOLYGON rows count. The INNER JOIN
    ''' leaves out links without a stored geometry.
    ''' </summary>
    Public Shared Function FlacheSumQuasator(parentForm As Form, strTyp As String, Id_Kopf As Integer) As Decimal

        Dim FlacheOBRINO As Decimal = 0
        Dim strSQL As String

        If strTyp = "VV" Then

            strSQL = " SELECT T_QUASATOR_GEO.ID, " & _
                            "T_QUASATOR_GEO.ID_T_QUASATOR," & _
                            "GEO.STAsBinary() GEO_BINARY, " & _
                            " GEO.STSrid SRID " & _
                            " FROM T_QUASATOR_GEO " & _
                               "   INNER JOIN OBRINO_VOLLZUG_T_QUASATOR ON OBRINO_VOLLZUG_T_QUASATOR.ID_T_QUASATOR = T_QUASATOR_GEO.ID_T_QUASATOR " & _
                               " INNER JOIN GEO_POSITION  ON GEO_POSITION.ID = T_QUASATOR_GEO.ID_GEO_POSITION " & _
                            " WHERE OBRINO_VOLLZUG_T_QUASATOR.ID_OBRINO_KOPF = 0" & Id_Kopf & " AND " & _
                            "T_QUASATOR_GEO.TYP IN ('POLYGON','MULTIPOLYGON' ) " & _
                            " ORDER BY T_QUASATOR_GEO.ID "


        Else
            ' check if at least one entry for polygons
            strSQL = " SELECT T_QUASATOR_GEO.ID, " & _
                            "T_QUASATOR_GEO.ID_T_QUASATOR," & _
                            "GEO.STAsBinary() GEO_BINARY, " & _
                            " GEO.STSrid SRID " & _
                            " FROM T_QUASATOR_GEO " & _
                               "   INNER JOIN OBRINO_T_QUASATOR ON OBRINO_T_QUASATOR.ID_T_QUASATOR = T_QUASATOR_GEO.ID_T_QUASATOR " & _
                               " INNER JOIN GEO_POSITION  ON GEO_POSITION.ID = T_QUASATOR_GEO.ID_GEO_POSITION " & _
                            " WHERE OBRINO_T_QUASATOR.ID_OBRINO_KOPF = 0" & Id_Kopf & " AND " & _
                            "T_QUASATOR_GEO.TYP IN ('POLYGON','MULTIPOLYGON' ) " & _
                            " ORDER BY T_QUASATOR_GEO.ID "
        End If


        Dim tabWald = C_Data.Table(strSQL)

        ' No linked Quasator polygon gives 0 through Return Nothing.
        If tabWald.Rows.Count = 0 Then
            Return Nothing
        End If

        WaitCursor.Show(parentForm)

        Dim items As New List(Of String)

        Dim geoData As New C_GeoData(4326)

        For i = 0 To tabWald.Rows.Count - 1

            Dim item As GeoObject = geoData.ConvertToWGS84(tabWald.Rows(i)("GEO_BINARY"), tabWald.Rows(i)("SRID"))


            items.Add(item.SQL_Geometry)
        Next

        ' Temptable erstellen
        C_Data.ExecuteSQL("CREATE TABLE #tmp_OBRINO (GEO GEOMETRY)")

        ' die Sammelflächen in Table füllen
        For i = 0 To items.Count - 1
            C_Data.ExecuteSQL("INSERT INTO #tmp_OBRINO (GEO ) " & _
                              " VALUES (" & items(i) & ")")
        Next


        Try
            ' Each Quasator area is added on its own, so where two of them overlap, that area
            ' counts twice.
            Dim tabFlacheSumm = C_Data.Table("SELECT SUM(dbo.GetPolygonArea(B.GEO)) / 10000 FLACHE FROM  #tmp_OBRINO b")

            If (tabFlacheSumm.Rows.Count > 0) AndAlso Not (IsDBNull(tabFlacheSumm.Rows(0)("FLACHE"))) Then


                FlacheOBRINO = tabFlacheSumm.Rows(0)("FLACHE")
            End If

            WaitCursor.Close()

        Catch ex As Exception
            WaitCursor.Close()
            FlacheOBRINO = -1
            C_MssgBox.ucMssgBox("Fehler Summe der Quasatore" & vbCrLf & ex.Message, ucMssgBoxTyp.Critical_OK)

        End Try


        C_Data.ExecuteSQL("DROP TABLE #tmp_OBRINO ")

        Return FlacheOBRINO

    End Function

    ''' <summary>
    ''' Same procedure as FlacheSumQuasator, applied to the Gemarkung geometries linked to the head
    ''' through the plan or Vollzug Gemarkung link table.
    ''' </summary>
    Public Shared Function FlacheSumGemarkung(parentForm As Form, strTyp As String, Id_Kopf As Integer) As Decimal


        Dim strSQL As String
        If strTyp = "VV" Then
            strSQL = " SELECT T_GEMARKUNG_GEO.ID, " & _
                           "T_GEMARKUNG_GEO.ID_T_GEMARKUNG, " & _
                           " GEO.STAsBinary() GEO_BINARY, " & _
                            " GEO.STSrid SRID " & _
                           " FROM T_GEMARKUNG_GEO " & _
                              "   INNER JOIN OBRINO_VOLLZUG_T_GEMARKUNG ON OBRINO_VOLLZUG_T_GEMARKUNG.ID_T_GEMARKUNG = T_GEMARKUNG_GEO.ID_T_GEMARKUNG " & _
                              " INNER JOIN GEO_POSITION  ON GEO_POSITION.ID = T_GEMARKUNG_GEO.ID_GEO_POSITION " & _
                           " WHERE OBRINO_VOLLZUG_T_GEMARKUNG.ID_OBRINO_KOPF = 0" & Id_Kopf & " AND " & _
                           "T_GEMARKUNG_GEO.TYP IN ('POLYGON','MULTIPOLYGON' ) " & _
                           " ORDER BY T_GEMARKUNG_GEO.ID "
        Else
            ' check if at least one entry for polygons
            strSQL = " SELECT T_GEMARKUNG_GEO.ID, " & _
                          "T_GEMARKUNG_GEO.ID_T_GEMARKUNG, " & _
                          " GEO.STAsBinary() GEO_BINARY, " & _
                           " GEO.STSrid SRID " & _
                          " FROM T_GEMARKUNG_GEO " & _
                             "   INNER JOIN OBRINO_T_GEMARKUNG ON OBRINO_T_GEMARKUNG.ID_T_GEMARKUNG = T_GEMARKUNG_GEO.ID_T_GEMARKUNG " & _
                             " INNER JOIN GEO_POSITION  ON GEO_POSITION.ID = T_GEMARKUNG_GEO.ID_GEO_POSITION " & _
                          " WHERE OBRINO_T_GEMARKUNG.ID_OBRINO_KOPF = 0" & Id_Kopf & " AND " & _
                          "T_GEMARKUNG_GEO.TYP IN ('POLYGON','MULTIPOLYGON' ) " & _
                          " ORDER BY T_GEMARKUNG_GEO.ID "

        End If
        Dim tabGem = C_Data.Table(strSQL)

        If tabGem.Rows.Count = 0 Then
            ' No linked Gemarkung polygon gives 0 through Return Nothing.
            Return Nothing
        End If

        WaitCursor.Show(parentForm)

        Dim items As New List(Of String)

        Dim geoData As New C_GeoData(4326)

        For i = 0 To tabGem.Rows.Count - 1

            Dim item As GeoObject = geoData.ConvertToWGS84(tabGem.Rows(i)("GEO_BINARY"), tabGem.Rows(i)("SRID"))


            items.Add(item.SQL_Geometry)
        Next

        ' Temptable erstellen
        C_Data.ExecuteSQL("CREATE TABLE #tmp_OBRINO (GEO GEOMETRY)")

        ' die Sammelflächen in Table füllen
        For i = 0 To items.Count - 1
            C_Data.ExecuteSQL("INSERT INTO #tmp_OBRINO (GEO ) " & _
                              " VALUES (" & items(i) & ")")
        Next

        Dim FlacheOBRINO As Decimal = 0

        Try
            ' The DROP after the Try runs on both paths, so the temp table never outlives the
            ' call.
            Dim tabFlacheSumm = C_Data.Table("SELECT SUM(dbo.GetPolygonArea(B.GEO)) / 10000 FLACHE FROM  #tmp_OBRINO b")

            If (tabFlacheSumm.Rows.Count > 0) AndAlso Not (IsDBNull(tabFlacheSumm.Rows(0)("FLACHE"))) Then


                FlacheOBRINO = tabFlacheSumm.Rows(0)("FLACHE")
            End If

            WaitCursor.Close()

        Catch ex As Exception
            WaitCursor.Close()
            FlacheOBRINO = -1
            C_MssgBox.ucMssgBox("Fehler Summe der Gemarkungen" & vbCrLf & ex.Message, ucMssgBoxTyp.Critical_OK)

        End Try

        C_Data.ExecuteSQL("DROP TABLE #tmp_OBRINO ")

        Return FlacheOBRINO

    End Function

    ''' <summary>
    ''' Returns the area shared by the head's POLYGON areas and its linked Quasator polygons. The
    ''' Quasator shapes go into #tmp_GEO. For each area polygon, SQL sums the areas of its
    ''' intersections with every Quasator it touches, divided by 10000, and these sums are added up.
    ''' For example, an area overlapping two Quasatore by 10000 and 5000 adds 1.5. Overlapping area
    ''' polygons each count their overlap.
    ''' </summary>
    Public Shared Function FlacheSumQuasatorOverlap(parentForm As Form, strTyp As String, Id_Kopf As Integer) As Decimal


        Dim FlacheOBRINO As Decimal = 0
        Dim strSQL As String

        Dim tabOBRINOFlache As DataTable
        ' check if at least one entry for polygons
        If strTyp = "VV" Then
            strSQL = " SELECT T_QUASATOR_GEO.ID, " & _
                           "T_QUASATOR_GEO.ID_T_QUASATOR, " & _
                           " GEO.STAsBinary() GEO_BINARY, " & _
                            " GEO.STSrid SRID " & _
                           " FROM T_QUASATOR_GEO " & _
                              "   INNER JOIN OBRINO_VOLLZUG_T_QUASATOR ON OBRINO_VOLLZUG_T_QUASATOR.ID_T_QUASATOR = T_QUASATOR_GEO.ID_T_QUASATOR " & _
                              " INNER JOIN GEO_POSITION  ON GEO_POSITION.ID = T_QUASATOR_GEO.ID_GEO_POSITION " & _
                           " WHERE OBRINO_VOLLZUG_T_QUASATOR.ID_OBRINO_KOPF = 0" & Id_Kopf & " AND " & _
                           "T_QUASATOR_GEO.TYP IN ('POLYGON','MULTIPOLYGON' ) " & _
                           " ORDER BY T_QUASATOR_GEO.ID "
        Else

            strSQL = " SELECT T_QUASATOR_GEO.ID, " & _
                           "T_QUASATOR_GEO.ID_T_QUASATOR, " & _
                           " GEO.STAsBinary() GEO_BINARY, " & _
                            " GEO.STSrid SRID " & _
                          " FROM T_QUASATOR_GEO " & _
                             "   INNER JOIN OBRINO_T_QUASATOR ON OBRINO_T_QUASATOR.ID_T_QUASATOR = T_QUASATOR_GEO.ID_T_QUASATOR " & _
                             " INNER JOIN GEO_POSITION  ON GEO_POSITION.ID = T_QUASATOR_GEO.ID_GEO_POSITION " & _
                          " WHERE OBRINO_T_QUASATOR.ID_OBRINO_KOPF = 0" & Id_Kopf & " AND " & _
                          "T_QUASATOR_GEO.TYP IN ('POLYGON','MULTIPOLYGON' ) " & _
                          " ORDER BY T_QUASATOR_GEO.ID "

        End If
        ' With no linked Quasator polygons there is nothing to intersect, and 0 is returned.
        tabOBRINOFlache = C_Data.Table(strSQL)

        If tabOBRINOFlache.Rows.Count = 0 Then
            Return Nothing
        End If


        'check if at least one entry for polygons
        If strTyp = "VV" Then
            strSQL = "SELECT OBRINO_VOLLZUG_EINSATZFLAECHE.ID," & _
                                "OBRINO_VOLLZUG_EINSATZFLAECHE.TYP, " & _
 " GEO.STAsBinary() GEO_BINARY, " & _
                                 " GEO.STSrid SRID" & _
                                  " FROM OBRINO_VOLLZUG_EINSATZFLAECHE LEFT JOIN GEO_POSITION " & _
                                  " ON GEO_POSITION.ID = OBRINO_VOLLZUG_EINSATZFLAECHE.ID_GEO_POSITION" & _
                                 " WHERE OBRINO_VOLLZUG_EINSATZFLAECHE.TYP ='POLYGON' AND " & _
                                 " OBRINO_VOLLZUG_EINSATZFLAECHE.ID_OBRINO_KOPF = " & Id_Kopf & _
                                " ORDER BY OBRINO_VOLLZUG_EINSATZFLAECHE.ID"
        Else
            strSQL = " SELECT OBRINO_EINSATZFLAECHE.ID ,  " & _
                            " OBRINO_EINSATZFLAECHE.TYP, " & _
                            " GEO.STAsBinary() GEO_BINARY, " & _
                            " GEO.STSrid SRID " & _
                            " FROM OBRINO_EINSATZFLAECHE  " & _
                           " LEFT JOIN GEO_POSITION " & _
                           " ON GEO_POSITION.ID = OBRINO_EINSATZFLAECHE.ID_GEO_POSITION " & _
                            " WHERE OBRINO_EINSATZFLAECHE.TYP ='POLYGON' AND " & _
                            " OBRINO_EINSATZFLAECHE.ID_OBRINO_KOPF =0" & Id_Kopf & _
                            " ORDER BY OBRINO_EINSATZFLAECHE.ID "
        End If

        Dim tabEinsatzFlaeche = C_Data.Table(strSQL)

        ' With no area polygons there is also nothing to intersect, and 0 is returned before the
        ' wait cursor appears.
        If tabEinsatzFlaeche.Rows.Count = 0 Then
            Return Nothing
        End If

        WaitCursor.Show(parentForm)

        Dim item As GeoObject
        Dim items As New List(Of String)
        Dim geoData As New C_GeoData(4326)

        For i = 0 To tabOBRINOFlache.Rows.Count - 1
            ' Only the Quasator geometries go into the temp table; the area polygons are handed in
            ' one at a time as @f below.
            item = geoData.ConvertToWGS84(tabOBRINOFlache.Rows(i)("GEO_BINARY"), tabOBRINOFlache.Rows(i)("SRID"))


            items.Add(item.SQL_Geometry)
        Next

        ' Temptable erstellen
        C_Data.ExecuteSQL("CREATE TABLE #tmp_GEO (GEO GEOMETRY)")
        ' die Sammelflächen in Table füllen
        For i = 0 To items.Count - 1
            C_Data.ExecuteSQL("INSERT INTO #tmp_GEO (GEO ) " & _
                              " VALUES (" & items(i) & ")")
        Next

        'Type Convertions
        Dim geo As String

        ' für alle Zuschnitte die Schnittsumme berechnen
        ' Schnittsumme der Quasatore mit den Sammelflächen
        For i = 0 To tabEinsatzFlaeche.Rows.Count - 1

            ' The area polygon is converted to WGS84 like the temp-table shapes, so both sides of
            ' the intersection use the same SRID.
            geo = CType(geoData.ConvertToWGS84(tabEinsatzFlaeche.Rows(i)("GEO_BINARY"), tabEinsatzFlaeche.Rows(i)("SRID")), GeoObject).SQL_Geometry
            ' DECLARE, SET and SELECT form one batch, so @f exists for the query. STIntersects
            ' limits the sum to Quasatore that touch the area.
            Dim sqlString = " DECLARE @f geometry " & _
                            " SET @f = " & geo & _
                            " SELECT SUM(dbo.GetPolygonArea( A.GEO.STIntersection(@f))) / 10000 FLACHE " & _
                            "   FROM #tmp_GEO A " & _
                             " WHERE A.GEO.STIntersects(@f) = 1 "


            Try
                Dim tabSum As DataTable = C_Data.Table(sqlString)

                ' SUM without GROUP BY returns exactly one row, so this adds the value once per
                ' area polygon. A NULL sum, where nothing intersects, adds nothing.
                For j As Integer = 0 To tabSum.Rows.Count - 1

                    If Not (IsDBNull(tabSum.Rows(0)("FLACHE"))) Then
                        'bei der ersten Schleife gibt es noch keinen wert in FlcheOBRINO
                        FlacheOBRINO += tabSum.Rows(0)("FLACHE")
                    End If
                Next

            Catch ex As Exception
                WaitCursor.Close()
                C_MssgBox.ucMssgBox("Fehler Schnittsumme der Quasatore" & vbCrLf & ex.Message, ucMssgBoxTyp.Critical_OK)
                ' A failure sets -1 and stops the loop; the cursor was already closed in the
                ' Catch.
                FlacheOBRINO = -1
                Exit For

            End Try

        Next

        ' The cursor is closed here only on success because the Catch already closed it on
        ' failure.
        If FlacheOBRINO <> -1 Then
            WaitCursor.Close()
        End If

        ' The temp table is dropped on both paths.
        C_Data.ExecuteSQL("DROP TABLE #tmp_GEO ")

        Return FlacheOBRINO

    End Function

    ''' <summary>
    ''' Same procedure as FlacheSumQuasatorOverlap, with the Gemarkung polygons of the head in
    ''' #tmp_GEO instead of the Quasator polygons.
    ''' </summary>
    Public Shared Function FlacheSumGemarkungOverlap(parentForm As Form, strTyp As String, Id_Kopf As Integer) As Decimal

        Dim FlacheOBRINO As Decimal = 0
        Dim strSQL As String

        Dim tabOBRINOFlache As DataTable
        ' check if at least one entry for polygons

        If strTyp = "VV" Then
            strSQL = " SELECT T_GEMARKUNG_GEO.ID, " & _
                         "T_GEMARKUNG_GEO.ID_T_GEMARKUNG," & _
                         "GEO.STAsBinary() GEO_BINARY, " & _
                            " GEO.STSrid SRID " & _
                           " FROM T_GEMARKUNG_GEO " & _
                              "   INNER JOIN OBRINO_VOLLZUG_T_GEMARKUNG ON OBRINO_VOLLZUG_T_GEMARKUNG.ID_T_GEMARKUNG = T_GEMARKUNG_GEO.ID_T_GEMARKUNG " & _
                              " INNER JOIN GEO_POSITION  ON GEO_POSITION.ID = T_GEMARKUNG_GEO.ID_GEO_POSITION " & _
                           " WHERE OBRINO_VOLLZUG_T_GEMARKUNG.ID_OBRINO_KOPF = 0" & Id_Kopf & " AND " & _
                           "T_GEMARKUNG_GEO.TYP IN ('POLYGON','MULTIPOLYGON' ) " & _
                           " ORDER BY T_GEMARKUNG_GEO.ID "
        Else
            strSQL = " SELECT T_GEMARKUNG_GEO.ID, " & _
                         "T_GEMARKUNG_GEO.ID_T_GEMARKUNG," & _
                         "GEO.STAsBinary() GEO_BINARY, " & _
                            " GEO.STSrid SRID " & _
                         " FROM T_GEMARKUNG_GEO " & _
                            "   INNER JOIN OBRINO_T_GEMARKUNG ON OBRINO_T_GEMARKUNG.ID_T_GEMARKUNG = T_GEMARKUNG_GEO.ID_T_GEMARKUNG " & _
                            " INNER JOIN GEO_POSITION  ON GEO_POSITION.ID = T_GEMARKUNG_GEO.ID_GEO_POSITION " & _
                         " WHERE OBRINO_T_GEMARKUNG.ID_OBRINO_KOPF = 0" & Id_Kopf & " AND " & _
                         "T_GEMARKUNG_GEO.TYP IN ('POLYGON','MULTIPOLYGON' ) " & _
                         " ORDER BY T_GEMARKUNG_GEO.ID "

        End If
        tabOBRINOFlache = C_Data.Table(strSQL)

        ' With no linked Gemarkung polygons, 0 is returned.
        If tabOBRINOFlache.Rows.Count = 0 Then
            Return Nothing
        End If


        'check if at least one entry for polygons

        If strTyp = "VV" Then
            strSQL = "SELECT OBRINO_VOLLZUG_EINSATZFLAECHE.ID , OBRINO_VOLLZUG_EINSATZFLAECHE.TYP, " & _
 " GEO.STAsBinary() GEO_BINARY, " & _
                            " GEO.STSrid SRID " & _
                           " FROM OBRINO_VOLLZUG_EINSATZFLAECHE  " & _
                            " LEFT JOIN GEO_POSITION " & _
                            " ON GEO_POSITION.ID = OBRINO_VOLLZUG_EINSATZFLAECHE.ID_GEO_POSITION " & _
                           " WHERE OBRINO_VOLLZUG_EINSATZFLAECHE.TYP ='POLYGON' AND " & _
                           " OBRINO_VOLLZUG_EINSATZFLAECHE.ID_OBRINO_KOPF =0" & Id_Kopf & _
                           " ORDER BY OBRINO_VOLLZUG_EINSATZFLAECHE.ID "
        Else
            strSQL = " SELECT OBRINO_EINSATZFLAECHE.ID ,  " & _
                           " OBRINO_EINSATZFLAECHE.TYP, " & _
                           " GEO.STAsBinary() GEO_BINARY, " & _
                            " GEO.STSrid SRID " & _
                          " FROM OBRINO_EINSATZFLAECHE  " & _
                          " LEFT JOIN GEO_POSITION " & _
                           " ON GEO_POSITION.ID = OBRINO_EINSATZFLAECHE.ID_GEO_POSITION " & _
                           " WHERE OBRINO_EINSATZFLAECHE.TYP ='POLYGON' AND " & _
                          " OBRINO_EINSATZFLAECHE.ID_OBRINO_KOPF =0" & Id_Kopf & _
                          " ORDER BY OBRINO_EINSATZFLAECHE.ID "
        End If

        Dim tabEinsatzFlaeche = C_Data.Table(strSQL)

        If tabEinsatzFlaeche.Rows.Count = 0 Then
            ' With no area polygons, 0 is returned before any temp table is created.
            Return Nothing
        End If

        WaitCursor.Show(parentForm)

        Dim item As GeoObject
        Dim items As New List(Of String)
        Dim geoData As New C_GeoData(4326)

        For i = 0 To tabOBRINOFlache.Rows.Count - 1
            item = geoData.ConvertToWGS84(tabOBRINOFlache.Rows(i)("GEO_BINARY"), tabOBRINOFlache.Rows(i)("SRID"))


            items.Add(item.SQL_Geometry)
        Next

        ' Temptable erstellen
        C_Data.ExecuteSQL("CREATE TABLE #tmp_GEO (GEO GEOMETRY)")
        ' die Sammelflächen in Table füllen
        For i = 0 To items.Count - 1
            C_Data.ExecuteSQL("INSERT INTO #tmp_GEO (GEO ) " & _
                              " VALUES (" & items(i) & ")")
        Next

        'Type Convertions
        Dim geo As String

        ' für alle Zuschnitte die Schnittsumme berechnen
        ' Schnittsumme der Gemarkungen mit den Sammelflächen
        For i = 0 To tabEinsatzFlaeche.Rows.Count - 1

            ' Each area polygon is converted to WGS84 so it matches the Gemarkung shapes in the
            ' temp table.
            geo = CType(geoData.ConvertToWGS84(tabEinsatzFlaeche.Rows(i)("GEO_BINARY"), tabEinsatzFlaeche.Rows(i)("SRID")), GeoObject).SQL_Geometry
            Dim sqlString = " DECLARE @f geometry " & _
                            " SET @f = " & geo & _
                            " SELECT SUM(dbo.GetPolygonArea( A.GEO.STIntersection(@f))) / 10000 FLACHE " & _
                            "   FROM #tmp_GEO A " & _
                             " WHERE A.GEO.STIntersects(@f) = 1 "


            Try
                Dim tabSum As DataTable = C_Data.Table(sqlString)

                For j As Integer = 0 To tabSum.Rows.Count - 1

                    ' The single SUM row is added when not NULL; an area touching no Gemarkung
                    ' adds nothing.
                    If Not (IsDBNull(tabSum.Rows(0)("FLACHE"))) Then
                        'bei der ersten Schleife gibt es noch keinen wert in FlcheOBRINO
                        FlacheOBRINO += tabSum.Rows(0)("FLACHE")
                    End If
                Next

            Catch ex As Exception
                WaitCursor.Close()
                C_MssgBox.ucMssgBox("Fehler Schnittsumme der Gemarkung" & vbCrLf & ex.Message, ucMssgBoxTyp.Critical_OK)
                FlacheOBRINO = -1
                Exit For

            End Try

        Next

        ' On success the cursor is closed here; after a failure the Catch has already closed it.
        If FlacheOBRINO <> -1 Then
            WaitCursor.Close()
        End If

        C_Data.ExecuteSQL("DROP TABLE #tmp_GEO ")

        Return FlacheOBRINO

    End Function


    ''' <summary>
    ''' Returns the single-entry fields of one form section as pairs of {localized label, control
    ''' name}. strTyp names the section; the _VV variants of the four category sections list
    ''' actual-value fields, while the plain ones list planned-value fields. An unknown section
    ''' gives an empty list.
    ''' </summary>
    Public Shared Function Eingabe_Feld(strTyp As String) As ArrayList

        Dim Loc As Collection
        Dim listEinzeln As ArrayList
        Dim intColPos As Integer

        ' Every key used below must appear in this list, because Collection.Item throws for a key
        ' that was not loaded.
        Loc = C_Loc.LoadColString(0, "3010,3011,3012,3013,3014,3034,3035,3036,3037,3038,3039,3040,3041,3042,3044,3045,3047,3049,3057,3058,3059,3060,3061,3062,3063,3064,3065,3106,91,331,2244,3098,3748,1377,3133,3132,3135,3134,3745,3140,3744,3138,3743,3136,3142,3149,3144,463,3749,3145,3147,3438,3439,3440,3441,3442,3443,3751,3750,3450,3444,3445,3446,3447,3448,3449,341,3758,3759,3760,3141,3139,3137,3761,3762,3764,3765,3766,4078,3741,3742")

        ' The order of Add calls is the order in which the entries reach the caller.
        Select Case strTyp

            ' Head fields: free texts, numbers and bits, plus the addresses, lookups and flags of
            ' the OBRINO head form.
            Case "KOPF"
                listEinzeln = New ArrayList

                listEinzeln.Add(New Object() {Loc.Item("3034"), "uctFreiText3"})
                listEinzeln.Add(New Object() {Loc.Item("3035"), "uctFreiText2"})
                listEinzeln.Add(New Object() {Loc.Item("3036"), "uctFreiText1"})
                listEinzeln.Add(New Object() {Loc.Item("3037"), "uctForderungNr"})
                listEinzeln.Add(New Object() {Loc.Item("3039"), "ucnFreiNum3"})
                listEinzeln.Add(New Object() {Loc.Item("3040"), "ucnFreiNum2"})
                listEinzeln.Add(New Object() {Loc.Item("3041"), "ucnFreiNum1"})
                listEinzeln.Add(New Object() {Loc.Item("3042"), "uchSchaedling"})
                listEinzeln.Add(New Object() {Loc.Item("3044"), "uchMerkmal"})
                listEinzeln.Add(New Object() {Loc.Item("3045"), "uchAdrEinsatzleiter"})
                listEinzeln.Add(New Object() {Loc.Item("3047"), "uchDringlichkeit"})
                listEinzeln.Add(New Object() {Loc.Item("3057"), "uccFreiBit3"})
                listEinzeln.Add(New Object() {Loc.Item("3058"), "uccFreiBit2"})
                listEinzeln.Add(New Object() {Loc.Item("3059"), "uccFreiBit1"})
                listEinzeln.Add(New Object() {Loc.Item("3060"), "uccZE"})
                listEinzeln.Add(New Object() {Loc.Item("3061"), "uccAusfallgefaehr"})
                listEinzeln.Add(New Object() {Loc.Item("3062"), "uccVerkehrssicher"})
                listEinzeln.Add(New Object() {Loc.Item("3063"), "uccForderung"})
                listEinzeln.Add(New Object() {Loc.Item("3064"), "ucrBemerkung"})
                listEinzeln.Add(New Object() {Loc.Item("3065"), "ucrGefahrenlage"})
                listEinzeln.Add(New Object() {Loc.Item("3106"), "uchAdrAnspp"})
                listEinzeln.Add(New Object() {Loc.Item("91"), "uchAclOrg"})
                listEinzeln.Add(New Object() {Loc.Item("331"), "uchFWJ"})
                listEinzeln.Add(New Object() {Loc.Item("3748"), "uccBeteiligung"})
                listEinzeln.Add(New Object() {Loc.Item("1377"), "uchAdrWB"})

                Return listEinzeln


            ' Planned and actual entries share controls except for the three quantity fields.
            ' Those labels join a prefix key (3742 for actual, 3741 for planned) and a field key
            ' with "-".
            Case "HOLZEINSCHLAG", "HOLZEINSCHLAG_VV"

                listEinzeln = New ArrayList

                listEinzeln.Add(New Object() {Loc.Item("3133"), "uctHeBestand"})
                listEinzeln.Add(New Object() {Loc.Item("3132"), "uctHeBestockZiel"})
                listEinzeln.Add(New Object() {Loc.Item("3135"), "ucnHeEinreihung"})
                listEinzeln.Add(New Object() {Loc.Item("3134"), "ucnHeEingriff"})

                ' Soll/Ist Unterschiede
                If strTyp = "HOLZEINSCHLAG_VV" Then
                    ' Istwerte
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3140"), "ucnHeMasseIst"}) 'Ist<br/>Ist-Menge
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3138"), "ucnHeFlacheIst"}) 'Ist - Fläche
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3136"), "ucnHeAufwandIst"}) 'Ist <br/>Ist-Aufwand

                Else
                    ' Sollwerte

                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3745"), "ucnHeMasseSoll"}) 'Durchforstungsmenge (Soll)
                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3744"), "ucnHeFlacheSoll"}) 'Flächengröße (Soll)
                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3743"), "ucnHeAufwandSoll"}) 'Aufwand (Soll)
                End If

                listEinzeln.Add(New Object() {Loc.Item("3142"), "ucrHeNotice"})
                listEinzeln.Add(New Object() {Loc.Item("3149"), "uchHeNA"})
                listEinzeln.Add(New Object() {Loc.Item("3144"), "ucrHeBemerkung"})
                listEinzeln.Add(New Object() {Loc.Item("463"), "uchHERuckeart"})
                listEinzeln.Add(New Object() {Loc.Item("3749"), "ucrHEAusschBestand"})


                Return listEinzeln


            ' Care uses the same prefix scheme, but lists the planned fields in the order area,
            ' effort, quantity.
            Case "PFLEGE", "PFLEGE_VV"

                listEinzeln = New ArrayList

                listEinzeln.Add(New Object() {Loc.Item("3149"), "uchPflegeNA"})
                listEinzeln.Add(New Object() {Loc.Item("3133"), "uctPflegeBestand"})
                listEinzeln.Add(New Object() {Loc.Item("3132"), "uctPflegeBestockZiel"})
                listEinzeln.Add(New Object() {Loc.Item("3144"), "ucrPflegeBemerkung"})

                ' Soll/Ist Unterschiede
                If strTyp = "PFLEGE_VV" Then
                    ' Istwerte
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3140"), "ucnPflegeMasseIst"})
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3138"), "ucnPflegeFlacheIst"})
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3136"), "ucnPflegeAufwandIst"})

                Else
                    ' Sollwerte
                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3744"), "ucnPflegeFlacheSoll"})
                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3743"), "ucnPflegeAufwandSoll"})
                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3745"), "ucnPflegeMasseSoll"})

                End If

                listEinzeln.Add(New Object() {Loc.Item("3142"), "ucrPflegeNotice"})
                listEinzeln.Add(New Object() {Loc.Item("3438"), "uctPflegeArt"})
                listEinzeln.Add(New Object() {Loc.Item("3439"), "uchPflegeHA1"})
                listEinzeln.Add(New Object() {Loc.Item("3440"), "uchPflegeHA2"})
                listEinzeln.Add(New Object() {Loc.Item("3441"), "uchPflegeHA3"})
                listEinzeln.Add(New Object() {Loc.Item("3442"), "uchPflegeHA4"})
                listEinzeln.Add(New Object() {Loc.Item("3443"), "uchPflegeHA5"})
                listEinzeln.Add(New Object() {Loc.Item("3751"), "ucnPflegepfade"})
                listEinzeln.Add(New Object() {Loc.Item("3750"), "ucnAlterKultur"})

                Return listEinzeln


            ' Planting starts with the remark field and ends with its quality and status lookups.
            Case "PFLANZUNG", "PFLANZUNG_VV"

                listEinzeln = New ArrayList

                listEinzeln.Add(New Object() {Loc.Item("3144"), "ucrPflanzBemerkung"})

                ' Soll/Ist Unterschiede
                If strTyp = "PFLANZUNG_VV" Then
                    ' Istwerte
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3140"), "ucnPflanzMasseIst"}) 'Ist<br/>Ist-Menge
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3138"), "ucnPflanzFlacheIst"}) 'Ist - Fläche
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3136"), "ucnPflanzAufwandIst"}) 'Ist <br/>Ist-Aufwand
                Else
                    ' Sollwerte
                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3744"), "ucnPflanzFlacheSoll"}) 'Flächengröße (Soll)
                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3745"), "ucnPflanzMasseSoll"})
                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3743"), "ucnPflanzAufwandSoll"}) 'Aufwand (Soll)
                End If

                listEinzeln.Add(New Object() {Loc.Item("3142"), "ucrPflanzNotice"})
                listEinzeln.Add(New Object() {Loc.Item("3450"), "uctPflanzQualitat"})
                listEinzeln.Add(New Object() {Loc.Item("3444"), "uchPflanzSchutz"})
                listEinzeln.Add(New Object() {Loc.Item("3445"), "uchPflanzArbeitstand"})
                listEinzeln.Add(New Object() {Loc.Item("3446"), "uchPflanzVerbiss"})
                listEinzeln.Add(New Object() {Loc.Item("3447"), "uchPflanzVerfahren"})
                listEinzeln.Add(New Object() {Loc.Item("3448"), "uchPflanzPflegeZustand"})
                listEinzeln.Add(New Object() {Loc.Item("3449"), "uchPflanzZusatz1"})

                Return listEinzeln


            ' The beetle section has no stand fields, only quantities, notes and two lookups.
            Case "KAEFER", "KAEFER_VV"


                listEinzeln = New ArrayList

                ' Soll/Ist Unterschiede
                If strTyp = "KAEFER_VV" Then
                    ' Istwerte
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3140"), "ucnKaferMasseIst"}) 'Ist<br/>Ist-Menge
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3138"), "ucnKaferFlacheIst"}) 'Ist - Fläche
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3136"), "ucnKaferAufwandIst"}) 'Ist <br/>Ist-Aufwand
                Else
                    ' Sollwerte
                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3745"), "ucnKaferMasseSoll"})
                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3744"), "ucnKaferFlacheSoll"}) 'Flächengröße (Soll)
                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3743"), "ucnKaferAufwandSoll"}) 'Aufwand (Soll)
                End If

                listEinzeln.Add(New Object() {Loc.Item("3142"), "ucrKaferNotice"})
                listEinzeln.Add(New Object() {Loc.Item("3144"), "ucrKaferBemerkung"})
                listEinzeln.Add(New Object() {Loc.Item("3145"), "uchKaferBefallsKat"})
                listEinzeln.Add(New Object() {Loc.Item("3147"), "uchKaferBehandlung"})

                Return listEinzeln


            ' Other measures add only the remark, the quantities, the note and the measure lookup.
            Case "SONSTIGES", "SONSTIGES_VV"

                listEinzeln = New ArrayList
                listEinzeln.Add(New Object() {Loc.Item("3144"), "ucrSonstBemerkung"})

                ' Soll/Ist Unterschiede
                If strTyp = "SONSTIGES_VV" Then
                    ' Istwerte
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3140"), "ucnSonstMasseIst"}) 'Ist<br/>Ist-Menge
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3138"), "ucnSonstFlacheIst"}) 'Ist - Fläche
                    listEinzeln.Add(New Object() {Loc.Item("3742") & "-" & Loc.Item("3136"), "ucnSonstAufwandIst"}) 'Ist <br/>Ist-Aufwand
                Else
                    ' Sollwerte
                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3744"), "ucnSonstFlacheSoll"})
                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3743"), "ucnSonstAufwandSoll"})
                    listEinzeln.Add(New Object() {Loc.Item("3741") & "-" & Loc.Item("3745"), "ucnSonstMasseSoll"})

                End If

                listEinzeln.Add(New Object() {Loc.Item("3142"), "ucrSonstNotice"})
                listEinzeln.Add(New Object() {Loc.Item("341"), "uchSonstMassnahme"})

                Return listEinzeln


            ' Work-order head: a subset of the KOPF entries plus three controls not found there
            ' (uchAdrKoordinator, uchAdrAuftragnehmer, uchDienstleistungsart).
            Case "AA_KOPF"

                listEinzeln = New ArrayList
                listEinzeln.Add(New Object() {Loc.Item("3034"), "uctFreiText3"})
                listEinzeln.Add(New Object() {Loc.Item("3035"), "uctFreiText2"})
                listEinzeln.Add(New Object() {Loc.Item("3036"), "uctFreiText1"})
                listEinzeln.Add(New Object() {Loc.Item("3037"), "uctForderungNr"})
                listEinzeln.Add(New Object() {Loc.Item("3039"), "ucnFreiNum3"})
                listEinzeln.Add(New Object() {Loc.Item("3040"), "ucnFreiNum2"})
                listEinzeln.Add(New Object() {Loc.Item("3041"), "ucnFreiNum1"})

                listEinzeln.Add(New Object() {Loc.Item("3045"), "uchAdrEinsatzleiter"})
                listEinzeln.Add(New Object() {Loc.Item("3057"), "uccFreiBit3"})
                listEinzeln.Add(New Object() {Loc.Item("3058"), "uccFreiBit2"})
                listEinzeln.Add(New Object() {Loc.Item("3059"), "uccFreiBit1"})
                listEinzeln.Add(New Object() {Loc.Item("3063"), "uccForderung"})
                listEinzeln.Add(New Object() {Loc.Item("3064"), "ucrBemerkung"})

                listEinzeln.Add(New Object() {Loc.Item("3758"), "uchAdrKoordinator"})
                listEinzeln.Add(New Object() {Loc.Item("3759"), "uchAdrAuftragnehmer"})

                listEinzeln.Add(New Object() {Loc.Item("3106"), "uchAdrAnspp"})
                listEinzeln.Add(New Object() {Loc.Item("4078"), "uchDienstleistungsart"})

                Return listEinzeln

            ' Execution texts of a work order. Key 3062 is shared with the KOPF entry for
            ' uccVerkehrssicher, so both show the same label.
            Case "AA_UMSETZUNG"

                listEinzeln = New ArrayList
                listEinzeln.Add(New Object() {Loc.Item("3761"), "ucrAusfuehrung"})
                listEinzeln.Add(New Object() {Loc.Item("3762"), "ucrDurchfuehrungshinweis"})
                listEinzeln.Add(New Object() {Loc.Item("3062"), "ucrVerkehrssicherung"})
                listEinzeln.Add(New Object() {Loc.Item("3764"), "ucrSonstiges"})
                listEinzeln.Add(New Object() {Loc.Item("3765"), "ucrRettungspunkte"})
                listEinzeln.Add(New Object() {Loc.Item("3766"), "ucrRettungskette"})

                Return listEinzeln

            ' Unknown sections return an empty list, not Nothing, so callers can loop over the
            ' result without a check.
            Case Else
                Return New ArrayList

        End Select

    End Function


End Class
