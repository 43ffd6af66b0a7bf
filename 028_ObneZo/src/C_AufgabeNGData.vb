' Reads and writes tasks in the AUFGABE table together with their activity log, documents, notes,
' users and the status and priority lookups, all through the shared DorlaVex.C_Data helpers:
' ParBind* builds the parameters, Table returns a DataTable and ExecuteSQL runs statements. Task
' lists and single tasks come from the wfp_AUFGABE_SEL procedure and are turned into items by one
' shared MapItems, while deletes of tasks, documents and notes go through wfp_AUFGABE_DEL with a
' table name. Status writes derive DATUM_FINISH from T_AUFGABE_STATUS.IST_ERLEDIGT, so a task's
' finish date follows its status. Inserts that hand back a new ID read it with a second @@IDENTITY
' query that must run right after the insert.
Imports Microsoft.Data

Friend Class C_AufgabeNGData

    ''' <summary>
    ''' Asks the selection procedure for the user's grid list: the task id is fixed at 0 and pTYP
    ''' "GRID" picks the mode, so which rows come back is decided inside the procedure.
    ''' </summary>
    Friend Shared Function LoadItems(pIdUser As Integer) As List(Of AufgabeNGItem)
        Dim msSQL As String = "wfp_AUFGABE_SEL"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("pID_KOPF", 0),
            DorlaVex.C_Data.ParBindInt32("pID_USERS", pIdUser),
            DorlaVex.C_Data.ParBindNVarCh("pTYP", 50, "GRID")}

        Return MapItems(DorlaVex.C_Data.Table(msSQL, oParams))
    End Function

    ''' <summary>
    ''' Uses the same procedure in "ITEM" mode with the task id and returns the first mapped row, or
    ''' Nothing when the procedure returns no rows.
    ''' </summary>
    Friend Shared Function LoadItem(pIdAufgabe As Integer, pIdUser As Integer) As AufgabeNGItem
        Dim msSQL As String = "wfp_AUFGABE_SEL"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("pID_KOPF", pIdAufgabe),
            DorlaVex.C_Data.ParBindInt32("pID_USERS", pIdUser),
            DorlaVex.C_Data.ParBindNVarCh("pTYP", 50, "ITEM")}

        Return MapItems(DorlaVex.C_Data.Table(msSQL, oParams)).FirstOrDefault
    End Function

    ''' <summary>
    ''' Builds one item per row for both GRID and ITEM results, so both modes must deliver every
    ''' column named here. Field(Of Integer) throws on DBNull, so ID, ID_USERS, ID_USERS_AUFGABE,
    ''' ID_KOPF and both message counts must never be NULL. Dates, status and priority are read as
    ''' nullable.
    ''' </summary>
    Private Shared Function MapItems(dt As DataTable) As List(Of AufgabeNGItem)
        Return (From x In dt Select New AufgabeNGItem With {
            .Id = x.Field(Of Integer)("ID"),
            .Datum = x.Field(Of Nullable(Of Date))("DATUM"),
            .Title = x.Field(Of String)("TITEL"),
            .Description = x.Field(Of String)("BESCHREIBUNG"),
            .DatumVon = x.Field(Of Nullable(Of Date))("DATUM_VON"),
            .DatumBis = x.Field(Of Nullable(Of Date))("DATUM_BIS"),
            .DatumFinish = x.Field(Of Nullable(Of Date))("DATUM_FINISH"),
            .UserId = x.Field(Of Integer)("ID_USERS"),
            .UserKurz = x.Field(Of String)("USERS_KURZ"),
            .UserAufgabeId = x.Field(Of Integer)("ID_USERS_AUFGABE"),
            .UserAufgabeKurz = x.Field(Of String)("USERS_AUFGABE_KURZ"),
            .StatusId = x.Field(Of Nullable(Of Integer))("ID_T_AUFGABE_STATUS"),
            .PriorityId = x.Field(Of Nullable(Of Integer))("ID_T_AUFGABE_PRIORITY"),
            .ModuleName = x.Field(Of String)("MODUL"),
            .ModuleId = x.Field(Of Integer)("ID_KOPF"),
            .MessageCount = x.Field(Of Integer)("MESSAGE_COUNT"),
            .MessageUnreadCount = x.Field(Of Integer)("MESSAGE_UNREAD_COUNT")}).ToList
    End Function

    ''' <summary>
    ''' Counts the tasks assigned to the user (ID_USERS_AUFGABE, not the creating ID_USERS) that
    ''' have no finish date yet. COUNT(*) yields one row even when nothing matches, so the zero-row
    ''' branch is only a guard.
    ''' </summary>
    Friend Shared Function GetOpenCount(pIdUser As Integer) As Integer
        Dim msSQL As String = "SELECT COUNT(*) CNT FROM AUFGABE WHERE ID_USERS_AUFGABE = @ID_USERS AND DATUM_FINISH IS NULL"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser)}

        Dim dt As DataTable = DorlaVex.C_Data.Table(msSQL, oParams)

        If dt.Rows.Count = 0 Then
            Return 0
        Else
            Return dt.Rows(0).Field(Of Integer)("CNT")
        End If
    End Function

    Friend Shared Function InsertAufgabe(pItem As AufgabeNGItem) As Integer
        Dim msSQL As String = "INSERT INTO AUFGABE (ID_USERS, TITEL, BESCHREIBUNG, ID_USERS_AUFGABE, DATUM_VON, DATUM_BIS
                , ID_T_AUFGABE_STATUS, ID_T_AUFGABE_PRIORITY, MODUL, ID_KOPF, DATUM_FINISH)
            SELECT @ID_USERS, @TITEL, @BESCHREIBUNG, @ID_USERS_AUFGABE, @DATUM_VON, @DATUM_BIS
                , S.ID, @ID_PRIORITY, @MODUL, @ID_KOPF, CASE WHEN S.IST_ERLEDIGT = 1 THEN GETDATE() END
            FROM T_AUFGABE_STATUS S
            WHERE S.ID = @ID_STATUS"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("@ID_USERS", pItem.UserId),
            DorlaVex.C_Data.ParBindNVarCh("@TITEL", 250, pItem.Title),
            DorlaVex.C_Data.ParBindNVarCh("@BESCHREIBUNG", 1000, pItem.Description, True),
            DorlaVex.C_Data.ParBindInt32("@ID_USERS_AUFGABE", pItem.UserAufgabeId),
            ParDateTime("@DATUM_VON", pItem.DatumVon),
            ParDateTime("@DATUM_BIS", pItem.DatumBis),
            DorlaVex.C_Data.ParBindInt32("@ID_STATUS", pItem.StatusId),
            DorlaVex.C_Data.ParBindInt32("@ID_PRIORITY", pItem.PriorityId),
            DorlaVex.C_Data.ParBindNVarCh("@MODUL", 50, pItem.ModuleName, True),
            DorlaVex.C_Data.ParBindInt32("@ID_KOPF", pItem.ModuleId)}

        DorlaVex.C_Data.ExecuteSQL(msSQL, oParams)

        ' The new ID is read by a separate query. @@IDENTITY gives the last identity value
        ' produced in the session, so this call has to follow ExecuteSQL directly, with no other
        ' insert between them.
        Return DorlaVex.C_Data.Table("SELECT CAST(@@IDENTITY AS int) ID").Rows(0).Field(Of Integer)("ID")
    End Function

    ''' <summary>
    ''' Rewrites the editable fields only. ID_USERS, MODUL and ID_KOPF keep the values from the
    ''' insert. The INNER JOIN to the status row means an unknown status id updates nothing. For a
    ''' done status, ISNULL keeps an existing finish date or sets now; any other status clears it.
    ''' For example, a task finished yesterday and saved again as done keeps yesterday's date, while
    ''' moving it back to an open status sets NULL.
    ''' </summary>
    Friend Shared Sub UpdateAufgabe(pItem As AufgabeNGItem)
        Dim msSQL As String = "UPDATE A SET TITEL = @TITEL, BESCHREIBUNG = @BESCHREIBUNG
                , ID_USERS_AUFGABE = @ID_USERS_AUFGABE, DATUM_VON = @DATUM_VON, DATUM_BIS = @DATUM_BIS
                , ID_T_AUFGABE_STATUS = S.ID, ID_T_AUFGABE_PRIORITY = @ID_PRIORITY
                , DATUM_FINISH = CASE WHEN S.IST_ERLEDIGT = 1 THEN ISNULL(A.DATUM_FINISH, GETDATE()) ELSE NULL END
            FROM AUFGABE A
            INNER JOIN T_AUFGABE_STATUS S ON S.ID = @ID_STATUS
            WHERE A.ID = @ID"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindNVarCh("@TITEL", 250, pItem.Title),
            DorlaVex.C_Data.ParBindNVarCh("@BESCHREIBUNG", 1000, pItem.Description, True),
            DorlaVex.C_Data.ParBindInt32("@ID_USERS_AUFGABE", pItem.UserAufgabeId),
            ParDateTime("@DATUM_VON", pItem.DatumVon),
            ParDateTime("@DATUM_BIS", pItem.DatumBis),
            DorlaVex.C_Data.ParBindInt32("@ID_STATUS", pItem.StatusId),
            DorlaVex.C_Data.ParBindInt32("@ID_PRIORITY", pItem.PriorityId),
            DorlaVex.C_Data.ParBindInt32("@ID", pItem.Id)}

        DorlaVex.C_Data.ExecuteSQL(msSQL, oParams)
    End Sub

    Private Shared Function ParDateTime(pName As String, pValue As Date?) As SqlClient.SqlParameter
        ' ParBindDateTime sends DateTime.MinValue as DBNull, so both insert and update store NULL
        ' for an empty DATUM_VON or DATUM_BIS.
        Return DorlaVex.C_Data.ParBindDateTime(pName, If(pValue, DateTime.MinValue))
    End Function

    ''' <summary>
    ''' Applies the same finish-date rule as UpdateAufgabe, so a quick status change and a full save
    ''' leave DATUM_FINISH in the same state.
    ''' </summary>
    Friend Shared Sub UpdateStatus(pIdAufgabe As Integer, pIdStatus As Integer)
        Dim msSQL As String = "UPDATE A SET ID_T_AUFGABE_STATUS = S.ID
                , DATUM_FINISH = CASE WHEN S.IST_ERLEDIGT = 1 THEN ISNULL(A.DATUM_FINISH, GETDATE()) ELSE NULL END
            FROM AUFGABE A
            INNER JOIN T_AUFGABE_STATUS S ON S.ID = @ID_STATUS
            WHERE A.ID = @ID"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("@ID_STATUS", pIdStatus),
            DorlaVex.C_Data.ParBindInt32("@ID", pIdAufgabe)}

        DorlaVex.C_Data.ExecuteSQL(msSQL, oParams)
    End Sub

    ''' <summary>
    ''' Plain update with no join to the priority table, so the priority id is not checked here and
    ''' the finish date is left unchanged.
    ''' </summary>
    Friend Shared Sub UpdatePriority(pIdAufgabe As Integer, pIdPriority As Integer)
        Dim msSQL As String = "UPDATE AUFGABE SET ID_T_AUFGABE_PRIORITY = @ID_PRIORITY WHERE ID = @ID"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("@ID_PRIORITY", pIdPriority),
            DorlaVex.C_Data.ParBindInt32("@ID", pIdAufgabe)}

        DorlaVex.C_Data.ExecuteSQL(msSQL, oParams)
    End Sub

    ''' <summary>
    ''' Links an existing message to the task with IST_COMMUNICATION fixed at 0.
    ''' </summary>
    Friend Shared Sub InsertSourceMessage(pIdAufgabe As Integer, pIdMessage As Integer)
        Dim msSQL As String = "INSERT INTO AUFGABE_MESSAGE (ID_AUFGABE, ID_MESSAGE, IST_COMMUNICATION) VALUES (@ID_AUFGABE, @ID_MESSAGE, 0)"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("@ID_AUFGABE", pIdAufgabe),
            DorlaVex.C_Data.ParBindInt32("@ID_MESSAGE", pIdMessage)}

        DorlaVex.C_Data.ExecuteSQL(msSQL, oParams)
    End Sub

    Friend Shared Sub DeleteAufgabe(pIdAufgabe As Integer)
        RunDeleteAction(pIdAufgabe, "AUFGABE")
    End Sub

    ''' <summary>
    ''' Every delete in this class goes through wfp_AUFGABE_DEL, and the table name passed as pTYP
    ''' tells the procedure what kind of row the id belongs to. The parameter names must match the
    ''' procedure's, including the unprefixed "ID". It runs through Table and the result is
    ''' discarded.
    ''' </summary>
    Private Shared Sub RunDeleteAction(pIdItem As Integer, pTable As String)
        Dim msSQL As String = "wfp_AUFGABE_DEL"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("ID", pIdItem),
            DorlaVex.C_Data.ParBindNVarCh("pTYP", 50, pTable)}

        DorlaVex.C_Data.Table(msSQL, oParams)
    End Sub

    '*** USERS
    Friend Shared Function LoadUsers() As List(Of AufgabeNGLookupItem)
        ' Keeps only users whose UNZULASSIG equals 0. A NULL there does not satisfy "= 0" in SQL,
        ' so such users are left out too.
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ID, KURZ FROM USERS WHERE UNZULASSIG = 0 ORDER BY KURZ")

        Return (From x In dt Select New AufgabeNGLookupItem With {
            .Id = x.Field(Of Integer)("ID"),
            .Kurz = x.Field(Of String)("KURZ")}).ToList
    End Function

    ''' <summary>
    ''' Returns Nothing both when the task does not exist and when it has no finish date, so callers
    ''' cannot tell the two cases apart.
    ''' </summary>
    Friend Shared Function GetDatumFinish(pIdAufgabe As Integer) As Date?
        Dim msSQL As String = "SELECT DATUM_FINISH FROM AUFGABE WHERE ID = @ID"

        Dim oParams() As SqlClient.SqlParameter = {DorlaVex.C_Data.ParBindInt32("@ID", pIdAufgabe)}

        Dim dt As DataTable = DorlaVex.C_Data.Table(msSQL, oParams)

        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Return dt.Rows(0).Field(Of Date?)("DATUM_FINISH")
        End If
    End Function

    Friend Shared Function LoadAktivitat(pIdAufgabe As Integer) As List(Of AufgabeNGAktivitatItem)
        ' Newest entries come first, and ID breaks ties between entries with the same DATUM. The
        ' LEFT JOIN keeps entries whose user is missing, so USERS_KURZ can be Nothing.
        Dim msSQL As String = "SELECT AA.ID, AA.DATUM, AA.TYP, AA.ACTION, U.KURZ USERS_KURZ
            FROM AUFGABE_AKTIVITAT AA
            LEFT JOIN USERS U ON U.ID = AA.ID_USERS
            WHERE AA.ID_AUFGABE = @ID_AUFGABE
            ORDER BY AA.DATUM DESC, AA.ID DESC"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("@ID_AUFGABE", pIdAufgabe)}

        Dim dt As DataTable = DorlaVex.C_Data.Table(msSQL, oParams)

        ' A NULL TYP becomes Nothing. Otherwise the integer is converted to the enum without a
        ' range check, so an undefined number still passes through as an enum value. DATUM is read
        ' as a non-nullable Date and throws on NULL.
        Return (From x In dt Select New AufgabeNGAktivitatItem With {
            .Id = x.Field(Of Integer)("ID"),
            .Datum = x.Field(Of Date)("DATUM"),
            .Typ = If(IsDBNull(x("TYP")), CType(Nothing, AufgabeNGAktivitatTyp?), CType(CInt(x("TYP")), AufgabeNGAktivitatTyp)),
            .UserKurz = x.Field(Of String)("USERS_KURZ"),
            .Action = x.Field(Of String)("ACTION")}).ToList
    End Function

    ''' <summary>
    ''' Left cuts the text to the 2000 characters the parameter allows, and Left turns a Nothing
    ''' action into an empty string.
    ''' </summary>
    Friend Shared Sub InsertAktivitat(pIdAufgabe As Integer, pIdUser As Integer, pTyp As Integer, pAction As String)
        Dim msSQL As String = "INSERT INTO AUFGABE_AKTIVITAT (ID_AUFGABE, ID_USERS, TYP, ACTION) VALUES (@ID_AUFGABE, @ID_USERS, @TYP, @ACTION)"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("@ID_AUFGABE", pIdAufgabe),
            DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser),
            DorlaVex.C_Data.ParBindInt32("@TYP", pTyp),
            DorlaVex.C_Data.ParBindNVarCh("@ACTION", 2000, Left(pAction, 2000))}

        DorlaVex.C_Data.ExecuteSQL(msSQL, oParams)
    End Sub

    '*** DOKUMENTE
    Friend Shared Function LoadDokumente(pIdAufgabe As Integer) As List(Of AufgabeNGDokumentItem)
        ' Leaves out DOKUMENT_FILE so listing documents does not pull their contents.
        ' LoadDokumentFile fetches the bytes for a single document.
        Dim msSQL As String = "SELECT ID, ID_AUFGABE, DATUM, DOKUMENT
            FROM AUFGABE_DOKUMENTE
            WHERE ID_AUFGABE = @ID_AUFGABE
            ORDER BY DATUM DESC, ID DESC"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("@ID_AUFGABE", pIdAufgabe)}

        Dim dt As DataTable = DorlaVex.C_Data.Table(msSQL, oParams)

        ' A NULL DATUM becomes DateTime.MinValue because the item's Datum is not nullable.
        Return (From x In dt Select New AufgabeNGDokumentItem With {
            .Id = x.Field(Of Integer)("ID"),
            .IdAufgabe = x.Field(Of Integer)("ID_AUFGABE"),
            .Datum = If(x.Field(Of Date?)("DATUM"), DateTime.MinValue),
            .Name = x.Field(Of String)("DOKUMENT")}).ToList
    End Function

    Friend Shared Function LoadDokumentFile(pIdDokument As Integer) As Byte()
        Dim msSQL As String = "SELECT DOKUMENT_FILE FROM AUFGABE_DOKUMENTE WHERE ID = @ID"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("@ID", pIdDokument)}

        Dim dt As DataTable = DorlaVex.C_Data.Table(msSQL, oParams)
        ' The DBNull check must come before the cast. Nothing is returned both for an unknown id
        ' and for a document stored without content.
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)("DOKUMENT_FILE")) Then
            Return Nothing
        Else
            Return CType(dt.Rows(0)("DOKUMENT_FILE"), Byte())
        End If
    End Function

    ''' <summary>
    ''' The name is cut to 300 characters. The server sets DATUM, and no new ID is returned.
    ''' </summary>
    Friend Shared Sub InsertDokument(pIdAufgabe As Integer, pIdUser As Integer, pName As String, pFile As Byte())
        Dim msSQL As String = "INSERT INTO AUFGABE_DOKUMENTE (ID_AUFGABE, DOKUMENT, DOKUMENT_FILE, ID_USERS, DATUM) VALUES (@ID_AUFGABE, @DOKUMENT, @DOKUMENT_FILE, @ID_USERS, GETDATE())"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("@ID_AUFGABE", pIdAufgabe),
            DorlaVex.C_Data.ParBindNVarCh("@DOKUMENT", 300, Left(pName, 300)),
            DorlaVex.C_Data.ParBindVarBinary("@DOKUMENT_FILE", pFile),
            DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser)}

        DorlaVex.C_Data.ExecuteSQL(msSQL, oParams)
    End Sub

    Friend Shared Sub DeleteDokument(pIdDokument As Integer)
        RunDeleteAction(pIdDokument, "AUFGABE_DOKUMENTE")
    End Sub

    '*** NOTIZEN
    Friend Shared Function LoadNotizen(pIdAufgabe As Integer) As List(Of AufgabeNGNotizItem)
        ' Notes come newest first with ID as tie-break. The LEFT JOIN lets USERS_KURZ be Nothing,
        ' but ID_USERS is read as a non-nullable Integer.
        Dim msSQL As String = "SELECT N.ID, N.ID_AUFGABE, N.DATUM, N.ID_USERS, U.KURZ USERS_KURZ, N.NOTIZ
            FROM AUFGABE_NOTIZEN N
            LEFT JOIN USERS U ON U.ID = N.ID_USERS
            WHERE N.ID_AUFGABE = @ID_AUFGABE
            ORDER BY N.DATUM DESC, N.ID DESC"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("@ID_AUFGABE", pIdAufgabe)}

        Dim dt As DataTable = DorlaVex.C_Data.Table(msSQL, oParams)

        Return (From x In dt Select New AufgabeNGNotizItem With {
            .Id = x.Field(Of Integer)("ID"),
            .IdAufgabe = x.Field(Of Integer)("ID_AUFGABE"),
            .Datum = x.Field(Of Date)("DATUM"),
            .UserId = x.Field(Of Integer)("ID_USERS"),
            .UserKurz = x.Field(Of String)("USERS_KURZ"),
            .Notiz = x.Field(Of String)("NOTIZ")}).ToList
    End Function

    Friend Shared Function InsertNotiz(pIdAufgabe As Integer, pIdUser As Integer, pNotiz As String) As Integer
        Dim msSQL As String = "INSERT INTO AUFGABE_NOTIZEN (ID_AUFGABE, ID_USERS, DATUM, NOTIZ) VALUES (@ID_AUFGABE, @ID_USERS, GETDATE(), @NOTIZ)"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("@ID_AUFGABE", pIdAufgabe),
            DorlaVex.C_Data.ParBindInt32("@ID_USERS", pIdUser),
            DorlaVex.C_Data.ParBindNVarCh("@NOTIZ", 2000, Left(pNotiz, 2000))}

        DorlaVex.C_Data.ExecuteSQL(msSQL, oParams)

        Return DorlaVex.C_Data.Table("SELECT CAST(@@IDENTITY AS int) ID").Rows(0).Field(Of Integer)("ID")
    End Function

    ''' <summary>
    ''' Changes only the text. DATUM and the author of the note keep their original values.
    ''' </summary>
    Friend Shared Sub UpdateNotiz(pIdNotiz As Integer, pNotiz As String)
        Dim msSQL As String = "UPDATE AUFGABE_NOTIZEN SET NOTIZ = @NOTIZ WHERE ID = @ID"

        Dim oParams() As SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindNVarCh("@NOTIZ", 2000, Left(pNotiz, 2000)),
            DorlaVex.C_Data.ParBindInt32("@ID", pIdNotiz)}

        DorlaVex.C_Data.ExecuteSQL(msSQL, oParams)
    End Sub

    Friend Shared Sub DeleteNotiz(pIdNotiz As Integer)
        RunDeleteAction(pIdNotiz, "AUFGABE_NOTIZEN")
    End Sub

    '*** STATUS / PRIORITY
    Friend Shared Function LoadStatus() As List(Of AufgabeNGLookupItem)
        Return LoadLookup(AufgabeNGLookupTyp.Status, "T_AUFGABE_STATUS", "IST_ERLEDIGT")
    End Function

    Friend Shared Function LoadPriority() As List(Of AufgabeNGLookupItem)
        ' The priority table gets a constant false bit under the alias IST_ERLEDIGT, so both
        ' lookups return the same column set to LoadLookup.
        Return LoadLookup(AufgabeNGLookupTyp.Priority, "T_AUFGABE_PRIORITY", "CAST(0 AS bit)")
    End Function

    ''' <summary>
    ''' pTable and pIstErledigtExpr are spliced into the SQL text rather than bound as parameters,
    ''' so they must stay the fixed strings passed by LoadStatus and LoadPriority. Rows are ordered
    ''' by LDNR, then ID. Unlike LoadUsers, entries marked UNZULASSIG are returned and only flagged.
    ''' </summary>
    Private Shared Function LoadLookup(pTyp As AufgabeNGLookupTyp, pTable As String, pIstErledigtExpr As String) As List(Of AufgabeNGLookupItem)
        Dim dt As DataTable = DorlaVex.C_Data.Table(
            $"SELECT ID, NUMMER, KURZ, LANG, LDNR, STANDART, UNZULASSIG, SVG_IMG_NAME, {pIstErledigtExpr} IST_ERLEDIGT FROM {pTable} ORDER BY LDNR, ID")

        ' Nullable columns get defaults. Convert.ToString turns any NUMMER type into text and
        ' DBNull into an empty string. A NULL LDNR becomes 0, and a NULL STANDART, UNZULASSIG or
        ' IST_ERLEDIGT becomes False. For example, a status row with STANDART NULL and
        ' IST_ERLEDIGT 1 maps to Standart False and IstErledigt True.
        Return (From x In dt Select New AufgabeNGLookupItem With {
            .Typ = pTyp,
            .Id = x.Field(Of Integer)("ID"),
            .Nummer = System.Convert.ToString(x("NUMMER")),
            .Kurz = x.Field(Of String)("KURZ"),
            .Lang = x.Field(Of String)("LANG"),
            .Ldnr = If(IsDBNull(x("LDNR")), 0, CType(x("LDNR"), Integer)),
            .Standart = Not IsDBNull(x("STANDART")) AndAlso CType(x("STANDART"), Boolean),
            .Unzulassig = Not IsDBNull(x("UNZULASSIG")) AndAlso CType(x("UNZULASSIG"), Boolean),
            .SvgImgName = x.Field(Of String)("SVG_IMG_NAME"),
            .IstErledigt = Not IsDBNull(x("IST_ERLEDIGT")) AndAlso CType(x("IST_ERLEDIGT"), Boolean)}).ToList
    End Function

End Class
