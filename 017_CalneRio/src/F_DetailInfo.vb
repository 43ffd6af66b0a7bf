' Shows a modal dialog listing the audit details of one database record, identified by a record
' key and a table name. Run stores both values in the form's fields and loads the form's strings
' and action menu. It then fills the grid through RefreshDetail, restores the saved layout and
' blocks in ShowDialog; closing the form writes the layout back. RefreshDetail asks the stored
' procedure wfp_FROM_DETAIL_INFO_SEL for caption/value pairs and pivots them into a one-row table
' whose columns carry the captions. RefreshDetailOld builds a per-table SELECT of creator, changer
' and status users with their timestamps, binds the result and captions the control's rows by name
' from a localized string collection.
Imports WfpLocCore
Imports DorlaVex
Imports LanviVo
Imports DevExpress.LookAndFeel
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls

''' <summary>
''' Keeps the record key and table name for the lifetime of one dialog. Both fields are written by
''' Run and read by the refresh methods; the generic branch of RefreshDetailOld also rewrites Table.
''' </summary>
Public Class F_DetailInfo
#Region "CONST"
    ''' <summary>
    ''' Record key kept as text. RefreshDetail hands it to an Int32 parameter. RefreshDetailOld
    ''' first normalizes it through Val in a local of the same name and then splices that text into
    ''' SQL.
    ''' </summary>
    Private ID As String
    ''' <summary>
    ''' Table name as given by the caller, possibly with a GTO_ prefix. RefreshDetail strips the
    ''' prefix only in a local copy, so this field keeps it there. The generic branch of
    ''' RefreshDetailOld overwrites the field with the stripped name.
    ''' </summary>
    Private Table As String
#End Region
    ''' <summary>
    ''' Entry point for the dialog. The caller passes the record key and table, and the call returns
    ''' only after the user closes the form, because the method ends in ShowDialog.
    ''' </summary>
    Public Sub Run(_ID As String, _Table As String)
        ' Both fields must be set before RefreshDetail runs below, since it reads them to build
        ' its procedure parameters.
        ID = _ID
        Table = _Table
        ' Localized form strings are loaded before anything else. The action menu is then set up
        ' through a C_FormAction that lives only in this local variable.
        C_Loc.LoadFormStrings(Me, True)
        Dim formAction As New C_FormAction(Me)
        formAction.InitCustomActionMenu()
        ' Binds the grid before the saved position is applied and before the dialog is shown. The
        ' data is therefore already in place when the modal loop starts.
        RefreshDetail()
        ' Restores the stored form layout. F_DetailInfo_FormClosing writes it back through
        ' C_Position.SaveFormDX, so these two calls form a pair around the dialog's lifetime.
        C_Position.LoadFormDX(Me)
        ' Modal: execution stays here until the form closes, for example through
        ' sbSchliessen_Click, and only then does Run return to its caller.
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' Fetches the detail fields from the database and pivots them into a single row. Each row
    ''' returned by the procedure becomes one string column: its FIELD_CAPTION is the column caption
    ''' and its FIELD_VALUE is the value in the one data row. Example: three result rows give
    ''' columns Field1, Field2 and Field3 and one data row holding the three values in that order.
    ''' </summary>
    Private Sub RefreshDetail()
        ' This local copy shadows the field, so stripping the prefix below leaves Me.Table
        ' unchanged. A repeated refresh therefore starts again from the caller's original name and
        ' strips it the same way.
        Dim Table = Me.Table
        ' Im Falle ein eine GTO Tabelle wird übergeben, muss das "GTO_" abgeschnitten werden,da die Lookup Ansicht immer selber die Tabelle mit GTO_ vorbereitet und an die Ansicht weitergibt
        If Strings.Left(Table, 4) = "GTO_" Then
            ' Example: GTO_ADR becomes ADR. Strings.Left returns the whole string when it is
            ' shorter than four characters, so a short name is compared as it is and passes
            ' through unchanged without an exception.
            Table = Table.Substring(4)
        End If
        ' The table-specific selection lives in this procedure. It receives the record key, the
        ' stripped table name (declared with 128 characters) and the current UI language (declared
        ' with 3 characters).
        Dim proc As String = "wfp_FROM_DETAIL_INFO_SEL"
        ' Spaltenüberschriften
        Dim parameters() As SqlParameter = {C_Data.ParBindInt32("pID", ID),
            C_Data.ParBindNVarCh("pTABLE", 128, Table),
            C_Data.ParBindNVarCh("pLANGUAGE", 3, C_Loc.Language)
        }
        ' The result is expected to hold one row per displayed field, with the columns
        ' FIELD_CAPTION and FIELD_VALUE. The order of these rows decides the order of the columns
        ' built below.
        Dim dt As DataTable = C_Data.Table(proc, parameters)
        ' Target table that is bound to vgcDetail. Its shape depends only on how many rows the
        ' procedure returned: one column per returned row.
        Dim dtVGC As New DataTable
        ' Column names are built as Field1, Field2 and so on. A DataTable rejects duplicate column
        ' names, so two fields with the same caption can still coexist; the readable text travels
        ' only in Caption. If the procedure returns no rows, the table ends up with no columns at
        ' all.
        For i As Integer = 0 To dt.Rows.Count - 1
            dtVGC.Columns.Add($"Field{i + 1}", GetType(System.String)).Caption = dt.Rows(i)("FIELD_CAPTION").ToString
        Next

        ' Werte
        Dim dr As DataRow = dtVGC.NewRow
        ' Second pass over the same rows in the same order. Value number i therefore lands in the
        ' column created for caption number i in the first loop.
        For i As Integer = 0 To dt.Rows.Count - 1
            ' FIELD_VALUE may hold any type. It is turned into text below because every column was
            ' created as String.
            Dim o As Object = dt.Rows(i)("FIELD_VALUE")
            ' A database NULL becomes an empty string rather than DBNull, so missing values show
            ' as blank text; everything else is stored as its ToString form.
            dr($"Field{i + 1}") = If(o Is Convert.DBNull, String.Empty, o.ToString)
        Next
        ' Exactly one data row is added, even when the procedure returned no rows and the row
        ' therefore has no fields.
        dtVGC.Rows.Add(dr)
        ' Replacing the DataSource discards whatever the grid showed before, so repeated calls do
        ' not stack results.
        vgcDetail.DataSource = dtVGC
    End Sub
    ''' <summary>
    ''' Builds the SQL for a fixed list of tables on the client. Each Case selects the creating
    ''' user, the changing user and their timestamps, and some add ACL, GUID, lock, release,
    ''' completion, not-needed or mail columns. After binding, row captions are assigned by matching
    ''' each grid row's Name to a column alias from these queries.
    ''' </summary>
    Private Sub RefreshDetailOld()
        ' Stays empty until a Case assigns it. Every branch, including Case Else, assigns it
        ' before the query runs.
        Dim sql As String = ""
        ' This local ID shadows the field for the rest of the method, so every WHERE clause and
        ' the later TYP lookups use the normalized text. Val reads the leading number and ignores
        ' the rest: 15 stays 15, 12abc becomes 12, and a non-numeric or empty key becomes 0.
        ' InvariantCulture makes any fraction print with a point rather than a comma.
        Dim ID As String = Val(Me.ID).ToString(System.Globalization.CultureInfo.InvariantCulture)
        ' Stops before any query when the name is Nothing or contains anything besides word
        ' characters (letters, digits, underscore). ADR_BANK passes and ADR BANK does not; in that
        ' case the grid keeps its previous contents.
        If Table Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(Table, "^\w+$") Then Exit Sub
        ' Loads the localized texts once, keyed by the numbers in this list. The caption loop at
        ' the end reads them by the same keys as strings, so any key used there must also appear
        ' in this list, or the Collection lookup has nothing to return.
        Dim _col As Collection = C_Loc.LoadColString(0, "60,61,62,63,90,430,804,805,806,807,808,809,1752,1753,2399,2400,2402,2403,2405,2406,2408,2409,3775,3776, 3779, 3780, 3781", "")
        ' Matching is by exact text under VB's default binary comparison, so a lower-case or
        ' prefixed name such as GTO_ADR falls through to Case Else.
        Select Case Table
            Case "POLTER_LOGISTIK"
                ' Uses the alias TBL, with the matched name spliced into FROM. The WHERE clause
                ' appends the normalized ID after a literal 0: ID 15 yields TBL.ID= 015, which SQL
                ' Server reads as 15, and -3 yields 0-3, which evaluates to -3. Each timestamp is
                ' style 104 (dd.mm.yyyy, ten characters), a space, then style 108 (hh:mi:ss, eight
                ' characters).
                sql = "SELECT USERS.KURZ AS USER_KURZ, " _
                     & "CONVERT(NVARCHAR(10),TBL.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), TBL.DATUM,108) AS DATUM, " _
                     & "USERS_AND.KURZ AS USER_AND_KURZ, " _
                     & "CONVERT(NVARCHAR(10),TBL.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), TBL.DATUM_ANDERUNG,108) AS DATUM_ANDERUNG " _
                     & "FROM " + Table + " TBL " _
                     & "LEFT JOIN USERS ON USERS.ID = TBL.ID_USERS " _
                     & "LEFT JOIN USERS USERS_AND ON USERS_AND.ID = TBL.ID_USERS_ANDERUNG " _
                     & "WHERE TBL.ID= 0" & ID
            ' Besides creation and change, this table carries lock, release and completion stamps.
            ' Each stamp is joined to its own USERS alias, so several user names come from one
            ' row. A NULL timestamp turns the whole concatenated text into NULL, because CONVERT
            ' of NULL is NULL.
            Case "VERTRAG_KOPF"
                sql = "SELECT ACL.KURZ AS ACL_KURZ, USERS.KURZ AS USER_KURZ, " _
                    & "CONVERT(NVARCHAR(10),VERTRAG_KOPF.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), VERTRAG_KOPF.DATUM,108) AS DATUM,  " _
                    & " USERS_AND.KURZ AS USER_AND_KURZ, " _
                    & "CONVERT(NVARCHAR(10),VERTRAG_KOPF.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), VERTRAG_KOPF.DATUM_ANDERUNG,108) AS DATUM_ANDERUNG, " _
                    & " USERS_GESPERRT.KURZ AS USERS_GESPERRT_KURZ, " _
                    & "CONVERT(NVARCHAR(10),VERTRAG_KOPF.DATUM_GESPERRT, 104) + ' ' + CONVERT(NVARCHAR(8), VERTRAG_KOPF.DATUM_GESPERRT,108) AS DATUM_GESPERRT, " _
                    & " USERS_FREIGABE.KURZ AS USERS_FREIGABE_KURZ, " _
                    & "CONVERT(NVARCHAR(10),VERTRAG_KOPF.DATUM_FREIGABE, 104) + ' ' + CONVERT(NVARCHAR(8), VERTRAG_KOPF.DATUM_FREIGABE,108) AS DATUM_FREIGABE, " _
                    & " USERS_ABGESCHLOSSEN.KURZ AS USERS_ABGESCHLOSSEN_KURZ, " _
                    & "CONVERT(NVARCHAR(10),VERTRAG_KOPF.DATUM_ABGESCHLOSSEN, 104) + ' ' + CONVERT(NVARCHAR(8), VERTRAG_KOPF.DATUM_ABGESCHLOSSEN,108) AS DATUM_ABGESCHLOSSEN   " _
                    & " FROM VERTRAG_KOPF LEFT JOIN ACL ON ACL.ID = VERTRAG_KOPF.ID_ACL " _
                    & " LEFT JOIN USERS ON USERS.ID = VERTRAG_KOPF.ID_USERS" _
                    & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = VERTRAG_KOPF.ID_USERS_ANDERUNG" _
                    & " LEFT JOIN USERS USERS_GESPERRT ON USERS_GESPERRT.ID = VERTRAG_KOPF.ID_USERS_GESPERRT" _
                    & " LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = VERTRAG_KOPF.ID_USERS_FREIGABE" _
                    & " LEFT JOIN USERS USERS_ABGESCHLOSSEN ON USERS_ABGESCHLOSSEN.ID = VERTRAG_KOPF.ID_USERS_ABGESCHLOSSEN" _
                    & " WHERE VERTRAG_KOPF.ID= 0" & ID
            ' Uses the same stamps as VERTRAG_KOPF except completion, plus three mail timestamps
            ' that have no user column. Those three are captioned with keys 3779, 3780 and 3781 in
            ' the loop below.
            Case "RECH_KOPF"
                sql = "SELECT ACL.KURZ AS ACL_KURZ, USERS.KURZ AS USER_KURZ, " _
                    & "CONVERT(NVARCHAR(10),RECH_KOPF.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), RECH_KOPF.DATUM,108) AS DATUM,  " _
                    & " USERS_AND.KURZ AS USER_AND_KURZ, " _
                    & "CONVERT(NVARCHAR(10),RECH_KOPF.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), RECH_KOPF.DATUM_ANDERUNG,108) AS DATUM_ANDERUNG, " _
                    & " USERS_GESPERRT.KURZ AS USERS_GESPERRT_KURZ, " _
                    & "CONVERT(NVARCHAR(10),RECH_KOPF.DATUM_GESPERRT, 104) + ' ' + CONVERT(NVARCHAR(8), RECH_KOPF.DATUM_GESPERRT,108) AS DATUM_GESPERRT, " _
                    & " USERS_FREIGABE.KURZ AS USERS_FREIGABE_KURZ, " _
                    & "CONVERT(NVARCHAR(10),RECH_KOPF.DATUM_FREIGABE, 104) + ' ' + CONVERT(NVARCHAR(8), RECH_KOPF .DATUM_FREIGABE,108) AS DATUM_FREIGABE, " _
                    & " CONVERT(NVARCHAR(10),RECH_KOPF.DATUM_MAIL, 104) + ' ' + CONVERT(NVARCHAR(8), RECH_KOPF.DATUM_MAIL,108) AS DATUM_MAIL, " _
                    & " CONVERT(NVARCHAR(10),RECH_KOPF.DATUM_MAIL_LIEFER, 104) + ' ' + CONVERT(NVARCHAR(8), RECH_KOPF.DATUM_MAIL_LIEFER,108) AS DATUM_MAIL_LIEFER, " _
                    & " CONVERT(NVARCHAR(10),RECH_KOPF.DATUM_MAIL_STORNO, 104) + ' ' + CONVERT(NVARCHAR(8), RECH_KOPF.DATUM_MAIL_STORNO,108) AS DATUM_MAIL_STORNO   " _
                    & " FROM RECH_KOPF LEFT JOIN ACL ON ACL.ID = RECH_KOPF.ID_ACL " _
                    & " LEFT JOIN USERS ON USERS.ID = RECH_KOPF.ID_USERS" _
                    & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = RECH_KOPF.ID_USERS_ANDERUNG" _
                    & " LEFT JOIN USERS USERS_GESPERRT ON USERS_GESPERRT.ID = RECH_KOPF.ID_USERS_GESPERRT" _
                    & " LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = RECH_KOPF.ID_USERS_FREIGABE" _
                    & " WHERE RECH_KOPF.ID= 0" & ID
            ' One branch serves three tables with the same column layout. FROM uses the matched
            ' name with alias TBL, so each of the three must carry ID_ACL and all the user and
            ' status columns referenced here.
            Case "ANGEBOT_KOPF", "BM_KOPF", "EUDR_KOPF"
                sql = "SELECT ACL.KURZ AS ACL_KURZ, USERS.KURZ AS USER_KURZ, " _
                    & "CONVERT(NVARCHAR(10),TBL.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), TBL.DATUM,108) AS DATUM,  " _
                    & " USERS_AND.KURZ AS USER_AND_KURZ, " _
                    & "CONVERT(NVARCHAR(10),TBL.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), TBL.DATUM_ANDERUNG,108) AS DATUM_ANDERUNG, " _
                    & " USERS_GESPERRT.KURZ AS USERS_GESPERRT_KURZ, " _
                    & "CONVERT(NVARCHAR(10),TBL.DATUM_GESPERRT, 104) + ' ' + CONVERT(NVARCHAR(8), TBL.DATUM_GESPERRT,108) AS DATUM_GESPERRT, " _
                    & " USERS_FREIGABE.KURZ AS USERS_FREIGABE_KURZ, " _
                    & "CONVERT(NVARCHAR(10),TBL.DATUM_FREIGABE, 104) + ' ' + CONVERT(NVARCHAR(8), TBL.DATUM_FREIGABE,108) AS DATUM_FREIGABE   " _
                    & " FROM " + Table + " TBL LEFT JOIN ACL ON ACL.ID = TBL.ID_ACL " _
                    & " LEFT JOIN USERS ON USERS.ID = TBL.ID_USERS" _
                    & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = TBL.ID_USERS_ANDERUNG" _
                    & " LEFT JOIN USERS USERS_GESPERRT ON USERS_GESPERRT.ID = TBL.ID_USERS_GESPERRT" _
                    & " LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = TBL.ID_USERS_FREIGABE" _
                    & " WHERE TBL.ID= 0" & ID
            ' The case name differs from the table read: this branch queries WARENKATALOG, with
            ' ACL, creator and changer.
            Case "WARENKAT"
                sql = " SELECT ACL.KURZ AS ACL_KURZ, USERS.KURZ AS USER_KURZ, " _
               & "CONVERT(NVARCHAR(10),WARENKATALOG.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), WARENKATALOG.DATUM,108) AS DATUM,  " _
               & " USERS_AND.KURZ AS USER_AND_KURZ, " _
               & "CONVERT(NVARCHAR(10),WARENKATALOG.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), WARENKATALOG.DATUM_ANDERUNG,108) AS DATUM_ANDERUNG   " _
               & " FROM WARENKATALOG LEFT JOIN ACL ON ACL.ID = WARENKATALOG.ID_ACL " _
               & " LEFT JOIN USERS ON USERS.ID = WARENKATALOG.ID_USERS" _
               & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = WARENKATALOG.ID_USERS_ANDERUNG" _
               & " WHERE WARENKATALOG.ID= 0" & ID
            ' Reads T_GEMARKUNG, not a table named GEMARKUNG. ADR_GEM further down reads the same
            ' table by the same ID, but without the ACL column.
            Case "GEMARKUNG"
                sql = " SELECT ACL.KURZ AS ACL_KURZ, USERS.KURZ AS USER_KURZ, " _
               & "CONVERT(NVARCHAR(10),T_GEMARKUNG.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), T_GEMARKUNG.DATUM,108) AS DATUM,  " _
               & " USERS_AND.KURZ AS USER_AND_KURZ, " _
               & "CONVERT(NVARCHAR(10),T_GEMARKUNG.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), T_GEMARKUNG.DATUM_ANDERUNG,108) AS DATUM_ANDERUNG   " _
               & " FROM T_GEMARKUNG LEFT JOIN ACL ON ACL.ID = T_GEMARKUNG.ID_ACL " _
               & " LEFT JOIN USERS ON USERS.ID = T_GEMARKUNG.ID_USERS" _
               & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = T_GEMARKUNG.ID_USERS_ANDERUNG" _
               & " WHERE T_GEMARKUNG.ID= 0" & ID
            ' Basic layout: ACL, creator and changer, with both timestamps formatted as
            ' date-and-time text.
            Case "MASCHINENBUCH"
                sql = " SELECT ACL.KURZ AS ACL_KURZ, USERS.KURZ AS USER_KURZ, " _
               & "CONVERT(NVARCHAR(10),MASCHINENBUCH.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), MASCHINENBUCH.DATUM,108) AS DATUM,  " _
               & " USERS_AND.KURZ AS USER_AND_KURZ, " _
               & "CONVERT(NVARCHAR(10),MASCHINENBUCH.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), MASCHINENBUCH.DATUM_ANDERUNG,108) AS DATUM_ANDERUNG   " _
               & " FROM MASCHINENBUCH LEFT JOIN ACL ON ACL.ID = MASCHINENBUCH.ID_ACL " _
               & " LEFT JOIN USERS ON USERS.ID = MASCHINENBUCH.ID_USERS" _
               & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = MASCHINENBUCH.ID_USERS_ANDERUNG" _
               & " WHERE MASCHINENBUCH.ID= 0" & ID
            ' Same four stamp columns as MASCHINENBUCH. The ACL join names the table column first,
            ' which matches the same rows as the reverse order.
            Case "STEH_PROTOKOLL_KOPF"
                sql = " SELECT " _
               & " ACL.KURZ AS ACL_KURZ, USERS.KURZ AS USER_KURZ," _
               & " CONVERT(NVARCHAR(10), STEH_PROTOKOLL_KOPF.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), STEH_PROTOKOLL_KOPF.DATUM, 108) AS DATUM," _
               & " USERS_AND.KURZ AS USER_AND_KURZ, " _
               & " CONVERT(NVARCHAR(10), STEH_PROTOKOLL_KOPF.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), STEH_PROTOKOLL_KOPF.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
               & " FROM STEH_PROTOKOLL_KOPF " _
               & " LEFT JOIN ACL ON  STEH_PROTOKOLL_KOPF.ID_ACL = ACL.ID" _
               & " LEFT JOIN USERS ON USERS.ID = STEH_PROTOKOLL_KOPF.ID_USERS " _
               & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  STEH_PROTOKOLL_KOPF.ID_USERS_ANDERUNG " _
               & " WHERE STEH_PROTOKOLL_KOPF.ID= 0" & ID

            ' Adds the record's GUID as the first column, captioned by key 430 in the loop below.
            ' ACL comes from ID_ACL; the ACL_ORG join adds no selected column.
            Case "ADR"
                sql = " SELECT " _
              & " ADR.GUID, ACL.KURZ AS ACL_KURZ, USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR " _
              & " LEFT JOIN ACL ACL_ORG ON ADR.ID_ACL_ORG = ACL_ORG.ID " _
              & " LEFT JOIN ACL ON ADR.ID_ACL = ACL.ID" _
              & " LEFT JOIN USERS ON USERS.ID = ADR.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR.ID_USERS_ANDERUNG " _
              & " WHERE ADR.ID= 0" & ID
            ' Contact rows have no ACL column in this query; only GUID, creator, changer and their
            ' timestamps are selected.
            Case "ADR_ANSPRECH"
                sql = " SELECT ADR_ANSPRECH.GUID, " _
               & " USERS.KURZ AS USER_KURZ," _
               & " CONVERT(NVARCHAR(10), ADR_ANSPRECH.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ANSPRECH.DATUM, 108) AS DATUM," _
               & " USERS_AND.KURZ AS USER_AND_KURZ, " _
               & " CONVERT(NVARCHAR(10), ADR_ANSPRECH.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ANSPRECH.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
               & " FROM ADR_ANSPRECH " _
               & " LEFT JOIN USERS ON USERS.ID = ADR_ANSPRECH.ID_USERS " _
               & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_ANSPRECH.ID_USERS_ANDERUNG " _
               & " WHERE ADR_ANSPRECH.ID= 0" & ID
            ' Same GUID, user and timestamp layout as ADR_ANSPRECH, filtered on the row's own ID.
            Case "ADR_BANK"
                sql = " SELECT ADR_BANK.GUID," _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_BANK.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_BANK.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_BANK.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_BANK.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_BANK " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_BANK.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_BANK.ID_USERS_ANDERUNG " _
              & " WHERE ADR_BANK.ID= 0" & ID
            ' Unlike its neighbours, this branch filters on ID_ADR. The key passed in is matched
            ' against that column, and every matching row is bound, so the grid can receive more
            ' than one record.
            Case "ADR_WB"
                sql = " SELECT ADR_WB.GUID," _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_WB.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_WB.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_WB.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_WB.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_WB " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_WB.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_WB.ID_USERS_ANDERUNG " _
              & " WHERE ADR_WB.ID_ADR= 0" & ID
            ' GUID, creator and changer for the single row selected by its own ID.
            Case "ADR_ZERT"
                sql = " SELECT ADR_ZERT.GUID," _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_ZERT.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ZERT.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_ZERT.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ZERT.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_ZERT " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_ZERT.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_ZERT.ID_USERS_ANDERUNG " _
              & " WHERE ADR_ZERT.ID= 0" & ID
            ' Same four user and timestamp columns plus GUID, selected by ID.
            Case "ADR_BEITRAEGE"
                sql = " SELECT ADR_BEITRAEGE.GUID," _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_BEITRAEGE.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_BEITRAEGE.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_BEITRAEGE.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_BEITRAEGE.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_BEITRAEGE " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_BEITRAEGE.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_BEITRAEGE.ID_USERS_ANDERUNG " _
              & " WHERE ADR_BEITRAEGE.ID= 0" & ID
            ' Same layout as the other address sub-tables: GUID, creator, changer and formatted
            ' timestamps.
            Case "ADR_GEBUHREN_FBG"
                sql = " SELECT ADR_GEBUHREN_FBG.GUID," _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_GEBUHREN_FBG.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_GEBUHREN_FBG.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_GEBUHREN_FBG.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_GEBUHREN_FBG.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_GEBUHREN_FBG " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_GEBUHREN_FBG.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_GEBUHREN_FBG.ID_USERS_ANDERUNG " _
              & " WHERE ADR_GEBUHREN_FBG.ID= 0" & ID
            ' GUID, users and timestamps, filtered on the row's own ID.
            Case "ADR_FOERDER"
                sql = " SELECT ADR_FOERDER.GUID," _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_FOERDER.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_FOERDER.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_FOERDER.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_FOERDER.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_FOERDER " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_FOERDER.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_FOERDER.ID_USERS_ANDERUNG " _
              & " WHERE ADR_FOERDER.ID= 0" & ID
            ' Same pattern, with no ACL join.
            Case "ADR_LAGERPLATZ"
                sql = " SELECT ADR_LAGERPLATZ.GUID," _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_LAGERPLATZ.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_LAGERPLATZ.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_LAGERPLATZ.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_LAGERPLATZ.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_LAGERPLATZ " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_LAGERPLATZ.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_LAGERPLATZ.ID_USERS_ANDERUNG " _
              & " WHERE ADR_LAGERPLATZ.ID= 0" & ID
            ' Same pattern; the GUID row takes its caption from key 430 like every branch that
            ' selects GUID.
            Case "ADR_JOURNAL"
                sql = " SELECT ADR_JOURNAL.GUID," _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_JOURNAL.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_JOURNAL.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_JOURNAL.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_JOURNAL.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_JOURNAL " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_JOURNAL.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_JOURNAL.ID_USERS_ANDERUNG " _
              & " WHERE ADR_JOURNAL.ID= 0" & ID
            ' Same GUID, user and timestamp layout, selected by ID.
            Case "ADR_DOKUMENTE"
                sql = " SELECT ADR_DOKUMENTE.GUID," _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_DOKUMENTE.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_DOKUMENTE.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_DOKUMENTE.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_DOKUMENTE.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_DOKUMENTE " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_DOKUMENTE.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_DOKUMENTE.ID_USERS_ANDERUNG " _
              & " WHERE ADR_DOKUMENTE.ID= 0" & ID
            ' The case name and the table differ: ADR_GEM reads T_GEMARKUNG by its ID, without the
            ' ACL join used in the GEMARKUNG branch.
            Case "ADR_GEM"
                sql = " SELECT T_GEMARKUNG.GUID," _
                & " USERS.KURZ AS USER_KURZ," _
                & " CONVERT(NVARCHAR(10), T_GEMARKUNG.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), T_GEMARKUNG.DATUM, 108) AS DATUM," _
                & " USERS_AND.KURZ AS USER_AND_KURZ, " _
                & " CONVERT(NVARCHAR(10), T_GEMARKUNG.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), T_GEMARKUNG.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
                & " FROM T_GEMARKUNG " _
                & " LEFT JOIN USERS ON USERS.ID = T_GEMARKUNG.ID_USERS " _
                & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  T_GEMARKUNG.ID_USERS_ANDERUNG " _
                & " WHERE T_GEMARKUNG.ID= 0" & ID
            ' The case name differs from the table read: this reads T_QUASATOR.
            Case "ADR_WALD"
                ' Filters on T_QUASATOR.ID and selects the same GUID, creator and changer columns
                ' as the other address sub-tables.
                sql = " SELECT T_QUASATOR.GUID," _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), T_QUASATOR.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), T_QUASATOR.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), T_QUASATOR.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), T_QUASATOR.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM T_QUASATOR " _
              & " LEFT JOIN USERS ON USERS.ID = T_QUASATOR.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  T_QUASATOR.ID_USERS_ANDERUNG " _
              & " WHERE T_QUASATOR.ID= 0" & ID
            ' Reads ADR_ARB_LOHN and, like ADR_WB, filters on ID_ADR, so the passed key is matched
            ' against that parent column rather than the row's own ID.
            Case "ADR_LOHN"
                sql = " SELECT ADR_ARB_LOHN.GUID," _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_ARB_LOHN " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_ARB_LOHN.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_ARB_LOHN.ID_USERS_ANDERUNG " _
              & " WHERE ADR_ARB_LOHN.ID_ADR= 0" & ID
            ' This and the following wage sub-tables select no GUID and no ACL, only the two users
            ' and the two formatted timestamps.
            Case "ADR_ARB_LOHN_FERIENGUT"
                sql = " SELECT " _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN_FERIENGUT.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN_FERIENGUT.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN_FERIENGUT.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN_FERIENGUT.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_ARB_LOHN_FERIENGUT " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_ARB_LOHN_FERIENGUT.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_ARB_LOHN_FERIENGUT.ID_USERS_ANDERUNG " _
              & " WHERE ADR_ARB_LOHN_FERIENGUT.ID= 0" & ID
            ' Same two-user, two-timestamp layout, selected by ID.
            Case "ADR_ARB_LOHN_UEBERZEIT"
                sql = " SELECT " _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN_UEBERZEIT.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN_UEBERZEIT.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN_UEBERZEIT.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN_UEBERZEIT.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_ARB_LOHN_UEBERZEIT " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_ARB_LOHN_UEBERZEIT.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_ARB_LOHN_UEBERZEIT.ID_USERS_ANDERUNG " _
              & " WHERE ADR_ARB_LOHN_UEBERZEIT.ID= 0" & ID
            ' Same layout as the other wage sub-tables.
            Case "ADR_ARB_LOHN_DIENSTALTGESCHENK"
                sql = " SELECT " _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN_DIENSTALTGESCHENK.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN_DIENSTALTGESCHENK.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN_DIENSTALTGESCHENK.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN_DIENSTALTGESCHENK.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_ARB_LOHN_DIENSTALTGESCHENK " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_ARB_LOHN_DIENSTALTGESCHENK.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_ARB_LOHN_DIENSTALTGESCHENK.ID_USERS_ANDERUNG " _
              & " WHERE ADR_ARB_LOHN_DIENSTALTGESCHENK.ID= 0" & ID
            ' Same layout; any stamp left NULL shows up as an empty value.
            Case "ADR_ARB_LOHN_FREI_GUTHABEN"
                sql = " SELECT " _
                & " USERS.KURZ AS USER_KURZ," _
                & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN_FREI_GUTHABEN.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN_FREI_GUTHABEN.DATUM, 108) AS DATUM," _
                & " USERS_AND.KURZ AS USER_AND_KURZ, " _
                & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN_FREI_GUTHABEN.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN_FREI_GUTHABEN.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
                & " FROM ADR_ARB_LOHN_FREI_GUTHABEN " _
                & " LEFT JOIN USERS ON USERS.ID = ADR_ARB_LOHN_FREI_GUTHABEN.ID_USERS " _
                & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_ARB_LOHN_FREI_GUTHABEN.ID_USERS_ANDERUNG " _
                & " WHERE ADR_ARB_LOHN_FREI_GUTHABEN.ID= 0" & ID
            ' Same two-user, two-timestamp layout.
            Case "ADR_ARB_LOHN_SOLLSTUNDENFAKTOR"
                sql = " SELECT " _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_ARB_LOHN_SOLLSTUNDENFAKTOR " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.ID_USERS_ANDERUNG " _
              & " WHERE ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.ID= 0" & ID
            ' Same layout, filtered on the row's own ID.
            Case "ADR_ARB_LOHN_LOHNGRUPPE"
                sql = " SELECT " _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN_LOHNGRUPPE.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN_LOHNGRUPPE.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN_LOHNGRUPPE.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN_LOHNGRUPPE.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_ARB_LOHN_LOHNGRUPPE " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_ARB_LOHN_LOHNGRUPPE.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_ARB_LOHN_LOHNGRUPPE.ID_USERS_ANDERUNG " _
              & " WHERE ADR_ARB_LOHN_LOHNGRUPPE.ID= 0" & ID
            ' Same layout as the wage sub-tables above.
            Case "ADR_ARB_LOHN_FREI_WERT"
                sql = " SELECT " _
              & " USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN_FREI_WERT.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN_FREI_WERT.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ADR_ARB_LOHN_FREI_WERT.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ADR_ARB_LOHN_FREI_WERT.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ADR_ARB_LOHN_FREI_WERT " _
              & " LEFT JOIN USERS ON USERS.ID = ADR_ARB_LOHN_FREI_WERT.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ADR_ARB_LOHN_FREI_WERT.ID_USERS_ANDERUNG " _
              & " WHERE ADR_ARB_LOHN_FREI_WERT.ID= 0" & ID

            ' GUID, ACL, creator and changer; the ACL join names the table column first.
            Case "WPV_KOPF"
                sql = " SELECT WPV_KOPF.GUID, " _
              & "ACL.KURZ AS ACL_KURZ, USERS.KURZ AS USER_KURZ," _
              & " CONVERT(NVARCHAR(10), WPV_KOPF.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), WPV_KOPF.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), WPV_KOPF.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), WPV_KOPF.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM WPV_KOPF" _
              & " LEFT JOIN ACL ON WPV_KOPF.ID_ACL = ACL.ID" _
              & " LEFT JOIN USERS ON USERS.ID = WPV_KOPF.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = WPV_KOPF.ID_USERS_ANDERUNG " _
              & " WHERE WPV_KOPF.ID= 0" & ID
            ' No ACL column here; GUID plus creator and changer with formatted timestamps.
            Case "HAB"
                sql = " SELECT HAB.GUID, " _
             & "  USERS.KURZ AS USER_KURZ, CONVERT(NVARCHAR(10), HAB.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), HAB.DATUM, 108) AS DATUM," _
             & " USERS_AND.KURZ AS USER_AND_KURZ, CONVERT(NVARCHAR(10), HAB.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8),HAB.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG" _
             & " FROM HAB " _
             & " LEFT JOIN USERS ON USERS.ID = HAB.ID_USERS " _
             & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = HAB.ID_USERS_ANDERUNG" _
             & " WHERE HAB.ID= 0" & ID
            ' Release, lock and completion stamps come from HAB_KOPF_DEF, joined by ID_HAB_KOPF,
            ' and are selected raw rather than through CONVERT, so their display format is left to
            ' the control. With no HAB_KOPF_DEF row, the LEFT JOIN keeps the record and these
            ' columns are NULL; with several, the record appears once per definition row.
            Case "HAB_KOPF"
                sql = " SELECT  HAB_KOPF.GUID, " _
              & "ACL.KURZ AS ACL_KURZ, USERS.KURZ AS USER_KURZ, CONVERT(NVARCHAR(10), HAB_KOPF.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), HAB_KOPF.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), HAB_KOPF.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), HAB_KOPF.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG," _
              & "HAB_KOPF_DEF.DATUM_FREIGABE, " _
              & " USERS_FREIG.KURZ AS USERS_FREIGABE_KURZ_AB, " _
              & "HAB_KOPF_DEF.DATUM_GESPERRT AS DATUM_GESPERRT, " _
              & " USERS_GESP.KURZ AS USERS_GESPERRT_KURZ, " _
              & " HAB_KOPF_DEF.DATUM_ABGESCHLOSSEN, " _
              & " USERS_ABGES.KURZ USERS_ABSCHLIESEN_KURZ " _
              & " FROM HAB_KOPF " _
              & " LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID" _
              & " LEFT JOIN USERS USERS_FREIG ON USERS_FREIG.ID = HAB_KOPF_DEF.ID_USERS_FREIGABE " _
              & " LEFT JOIN USERS USERS_GESP ON USERS_GESP.ID = HAB_KOPF_DEF.ID_USERS_GESPERRT " _
              & " LEFT JOIN USERS USERS_ABGES ON USERS_ABGES.ID = HAB_KOPF_DEF.ID_USERS_ABGESCHLOSSEN " _
              & " LEFT JOIN ACL ON HAB_KOPF.ID_ACL = ACL.ID" _
              & " LEFT JOIN USERS ON USERS.ID = HAB_KOPF.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = HAB_KOPF.ID_USERS_ANDERUNG " _
              & " WHERE HAB_KOPF.ID= 0" & ID
            ' Release and lock stamps live on HAB_LOS_KOPF itself and, as in HAB_KOPF, are
            ' selected as raw datetime values. The release user uses the _AB alias, so it gets key
            ' 3775.
            Case "HAB_LOS_KOPF"
                sql = " SELECT USERS.KURZ AS USER_KURZ, CONVERT(NVARCHAR(10), HAB_LOS_KOPF.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), HAB_LOS_KOPF.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), HAB_LOS_KOPF.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), HAB_LOS_KOPF.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG," _
              & "HAB_LOS_KOPF.DATUM_FREIGABE, " _
              & " USERS_FREIG.KURZ AS USERS_FREIGABE_KURZ_AB, " _
              & "HAB_LOS_KOPF.DATUM_GESPERRT, " _
              & " USERS_GESP.KURZ AS USERS_GESPERRT_KURZ" _
              & " FROM HAB_LOS_KOPF " _
              & " LEFT JOIN USERS ON USERS.ID = HAB_LOS_KOPF.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = HAB_LOS_KOPF.ID_USERS_ANDERUNG " _
              & " LEFT JOIN USERS USERS_FREIG ON USERS_FREIG.ID = HAB_LOS_KOPF.ID_USERS_FREIGABE " _
              & " LEFT JOIN USERS USERS_GESP ON USERS_GESP.ID = HAB_LOS_KOPF.ID_USERS_GESPERRT " _
              & " WHERE HAB_LOS_KOPF.ID= 0" & ID
            ' GUID, creator and changer with formatted timestamps, selected by ID.
            Case "POLTER"
                sql = " SELECT POLTER.GUID, " _
                & " USERS.KURZ AS USER_KURZ, CONVERT(NVARCHAR(10), POLTER.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), POLTER.DATUM, 108) AS DATUM," _
                & " USERS_AND.KURZ AS USER_AND_KURZ, " _
                & " CONVERT(NVARCHAR(10), POLTER.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), POLTER.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG" _
                & " FROM POLTER " _
                & " LEFT JOIN USERS ON USERS.ID = POLTER.ID_USERS " _
                & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = POLTER.ID_USERS_ANDERUNG " _
                & " WHERE POLTER.ID= 0" & ID
            ' DATUM and DATUM_ANDERUNG are returned as stored, without the style 104/108 text
            ' formatting used in most other branches.
            Case "HEF_KOSTEN_ERLOESE"
                sql = " SELECT  USERS.KURZ AS USER_KURZ, HEF_KOSTEN_ERLOESE.DATUM, " _
                    & " USERS_AND.KURZ AS USER_AND_KURZ, HEF_KOSTEN_ERLOESE.DATUM_ANDERUNG " _
                    & " FROM HEF_KOSTEN_ERLOESE " _
                    & " LEFT JOIN USERS ON USERS.ID = HEF_KOSTEN_ERLOESE.ID_USERS " _
                    & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = HEF_KOSTEN_ERLOESE.ID_USERS_ANDERUNG " _
                    & " WHERE HEF_KOSTEN_ERLOESE.ID= 0" & ID
            ' Same raw-date layout as HEF_KOSTEN_ERLOESE.
            Case "HEF_BIOPROD"
                sql = " SELECT  USERS.KURZ AS USER_KURZ, HEF_BIOPROD.DATUM, " _
                    & " USERS_AND.KURZ AS USER_AND_KURZ, HEF_BIOPROD.DATUM_ANDERUNG " _
                    & " FROM HEF_BIOPROD " _
                    & " LEFT JOIN USERS ON USERS.ID = HEF_BIOPROD.ID_USERS " _
                    & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = HEF_BIOPROD.ID_USERS_ANDERUNG " _
                    & " WHERE HEF_BIOPROD.ID= 0" & ID
            ' Same raw-date layout as the two branches above.
            Case "HEF_HOLZERNTE"
                sql = " SELECT  USERS.KURZ AS USER_KURZ, HEF_HOLZERNTE.DATUM, " _
                    & " USERS_AND.KURZ AS USER_AND_KURZ, HEF_HOLZERNTE.DATUM_ANDERUNG " _
                    & " FROM HEF_HOLZERNTE " _
                    & " LEFT JOIN USERS ON USERS.ID = HEF_HOLZERNTE.ID_USERS " _
                    & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = HEF_HOLZERNTE.ID_USERS_ANDERUNG " _
                    & " WHERE HEF_HOLZERNTE.ID= 0" & ID
            ' Only creator and changer with formatted timestamps, with no ACL or GUID.
            Case "GEO_GTO_JOURNAL"
                sql = " SELECT USERS.KURZ AS USER_KURZ, " _
              & " CONVERT(NVARCHAR(10), GEO_GTO_JOURNAL.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), GEO_GTO_JOURNAL.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), GEO_GTO_JOURNAL.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), GEO_GTO_JOURNAL.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG" _
              & " FROM GEO_GTO_JOURNAL " _
              & " LEFT JOIN USERS ON USERS.ID = GEO_GTO_JOURNAL.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = GEO_GTO_JOURNAL.ID_USERS_ANDERUNG " _
              & " WHERE GEO_GTO_JOURNAL.ID= 0" & ID
            ' Same layout as GEO_GTO_JOURNAL.
            Case "GEO_GTO_DOKUMENTE"
                sql = " SELECT USERS.KURZ AS USER_KURZ, " _
              & "  CONVERT(NVARCHAR(10), GEO_GTO_DOKUMENTE.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), GEO_GTO_DOKUMENTE.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), GEO_GTO_DOKUMENTE.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), GEO_GTO_DOKUMENTE.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG" _
              & " FROM GEO_GTO_DOKUMENTE " _
              & " LEFT JOIN USERS ON USERS.ID = GEO_GTO_DOKUMENTE.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = GEO_GTO_DOKUMENTE.ID_USERS_ANDERUNG " _
              & " WHERE GEO_GTO_DOKUMENTE.ID= 0" & ID
            ' ACL plus creator and changer, each timestamp formatted as text.
            Case "ZEIT_KOMM_GEHEN"
                sql = " SELECT ACL.KURZ AS ACL_KURZ, USERS.KURZ AS USER_KURZ, " _
              & " CONVERT(NVARCHAR(10), ZEIT_KOMM_GEHEN.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ZEIT_KOMM_GEHEN.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ZEIT_KOMM_GEHEN.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ZEIT_KOMM_GEHEN.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ZEIT_KOMM_GEHEN " _
              & " LEFT JOIN ACL ON ZEIT_KOMM_GEHEN.ID_ACL = ACL.ID" _
              & " LEFT JOIN USERS ON USERS.ID = ZEIT_KOMM_GEHEN.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ZEIT_KOMM_GEHEN.ID_USERS_ANDERUNG " _
              & " WHERE ZEIT_KOMM_GEHEN.ID= 0" & ID
            ' ACL_KURZ comes before GUID in this select list. Captions are assigned by row name,
            ' so the column order does not change which text a row gets.
            Case "BELEGE_KOPF"
                sql = " SELECT ACL.KURZ AS ACL_KURZ,BELEGE_KOPF.GUID, " _
              & " USERS.KURZ AS USER_KURZ, " _
              & " CONVERT(NVARCHAR(10), BELEGE_KOPF.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), BELEGE_KOPF.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), BELEGE_KOPF.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), BELEGE_KOPF.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM BELEGE_KOPF " _
              & " LEFT JOIN ACL ON BELEGE_KOPF.ID_ACL = ACL.ID" _
              & " LEFT JOIN USERS ON USERS.ID = BELEGE_KOPF.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  BELEGE_KOPF.ID_USERS_ANDERUNG " _
              & " WHERE BELEGE_KOPF.ID= 0" & ID
            ' Creator and changer only, with formatted timestamps.
            Case "BELEGE"
                sql = " SELECT USERS.KURZ AS USER_KURZ, " _
                      & " CONVERT(NVARCHAR(10), BELEGE.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), BELEGE.DATUM, 108) AS DATUM, " _
                      & " USERS_AND.KURZ AS USER_AND_KURZ, " _
                      & " CONVERT(NVARCHAR(10), BELEGE.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), BELEGE.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
                      & " FROM BELEGE " _
                      & " LEFT JOIN USERS ON USERS.ID = BELEGE.ID_USERS " _
                      & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  BELEGE.ID_USERS_ANDERUNG " _
                      & " WHERE BELEGE.ID= 0" & ID
            ' FROM splices the matched name, which in this branch is always AUFTRAG_KOPF, so the
            ' unaliased AUFTRAG_KOPF column references resolve. Adds a completion user and
            ' timestamp, captioned by keys 1753 and 1752 below.
            Case "AUFTRAG_KOPF"
                sql = " SELECT   ACL.KURZ AS ACL_KURZ, USERS.KURZ AS USER_KURZ,  " _
                    & " CONVERT(NVARCHAR(10), AUFTRAG_KOPF.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), AUFTRAG_KOPF.DATUM, 108) AS DATUM," _
                    & " USERS_AND.KURZ AS USER_AND_KURZ, " _
                    & " CONVERT(NVARCHAR(10), AUFTRAG_KOPF.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), AUFTRAG_KOPF.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG," _
                    & " USERS_ABSCHLIESEN.KURZ AS USERS_ABSCHLIESEN_KURZ, " _
                    & " CONVERT(NVARCHAR(10), AUFTRAG_KOPF.DATUM_ABSCHLIESEN, 104) + ' ' + CONVERT(NVARCHAR(8), AUFTRAG_KOPF.DATUM_ABSCHLIESEN, 108) AS DATUM_ABSCHLIESEN" _
                    & " FROM " + Table + " LEFT JOIN ACL ON AUFTRAG_KOPF.ID_ACL = ACL.ID" _
                    & " LEFT JOIN USERS ON USERS.ID = AUFTRAG_KOPF.ID_USERS " _
                    & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = AUFTRAG_KOPF.ID_USERS_ANDERUNG " _
                    & " LEFT JOIN USERS USERS_ABSCHLIESEN ON USERS_ABSCHLIESEN.ID = AUFTRAG_KOPF.ID_USERS_ABSCHLIESEN " _
                    & " WHERE AUFTRAG_KOPF.ID= 0" & ID
            ' Adds a not-needed user and timestamp. Their captions depend on the record's TYP,
            ' which the loop below looks up with an extra query.
            Case "AUFTRAG_KOPF_WAREN"
                sql = " SELECT ACL.KURZ AS ACL_KURZ, USERS.KURZ AS USER_KURZ,  " _
                    & " CONVERT(NVARCHAR(10), AUFTRAG_KOPF_WAREN.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), AUFTRAG_KOPF_WAREN.DATUM, 108) AS DATUM," _
                    & " USERS_AND.KURZ AS USER_AND_KURZ, " _
                    & " CONVERT(NVARCHAR(10), AUFTRAG_KOPF_WAREN.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), AUFTRAG_KOPF_WAREN.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG," _
                    & " USERS_NICHT_NOTIG.KURZ AS USERS_NICHT_NOTIG_KURZ, " _
                    & " CONVERT(NVARCHAR(10), AUFTRAG_KOPF_WAREN.DATUM_NICHT_NOTIG, 104) + ' ' + CONVERT(NVARCHAR(8), AUFTRAG_KOPF_WAREN.DATUM_NICHT_NOTIG, 108) AS DATUM_NICHT_NOTIG" _
                    & " FROM AUFTRAG_KOPF_WAREN LEFT JOIN ACL ON AUFTRAG_KOPF_WAREN.ID_ACL = ACL.ID" _
                    & " LEFT JOIN USERS ON USERS.ID = AUFTRAG_KOPF_WAREN.ID_USERS " _
                    & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = AUFTRAG_KOPF_WAREN.ID_USERS_ANDERUNG " _
                    & " LEFT JOIN USERS USERS_NICHT_NOTIG ON USERS_NICHT_NOTIG.ID = AUFTRAG_KOPF_WAREN.ID_USERS_NICHT_NOTIG" _
                    & " WHERE AUFTRAG_KOPF_WAREN.ID= 0" & ID
            ' Creator and changer only; the WHERE clause has a space before the equals sign, which
            ' does not change the comparison.
            Case "AUFTRAG_DOKUMENTE"
                sql = " SELECT USERS.KURZ AS USER_KURZ, " _
              & " CONVERT(NVARCHAR(10), AUFTRAG_DOKUMENTE.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), AUFTRAG_DOKUMENTE.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), AUFTRAG_DOKUMENTE.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), AUFTRAG_DOKUMENTE.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM AUFTRAG_DOKUMENTE " _
              & " LEFT JOIN USERS ON USERS.ID = AUFTRAG_DOKUMENTE.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  AUFTRAG_DOKUMENTE.ID_USERS_ANDERUNG " _
              & " WHERE AUFTRAG_DOKUMENTE.ID = 0" & ID
            ' Same creator and changer layout, selected by ID.
            Case "AUFTRAG_JOURNAL"
                sql = " SELECT USERS.KURZ AS USER_KURZ, " _
              & " CONVERT(NVARCHAR(10), AUFTRAG_JOURNAL.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), AUFTRAG_JOURNAL.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), AUFTRAG_JOURNAL.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), AUFTRAG_JOURNAL.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM AUFTRAG_JOURNAL " _
              & " LEFT JOIN USERS ON USERS.ID = AUFTRAG_JOURNAL.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  AUFTRAG_JOURNAL.ID_USERS_ANDERUNG " _
              & " WHERE AUFTRAG_JOURNAL.ID= 0" & ID
            ' Same creator and changer layout.
            Case "RECH_KLR"
                sql = " SELECT USERS.KURZ AS USER_KURZ, " _
              & " CONVERT(NVARCHAR(10), RECH_KLR.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), RECH_KLR.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), RECH_KLR.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), RECH_KLR.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM RECH_KLR " _
              & " LEFT JOIN USERS ON USERS.ID = RECH_KLR.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  RECH_KLR.ID_USERS_ANDERUNG " _
              & " WHERE RECH_KLR.ID= 0" & ID
            ' Same creator and changer layout, selected by ID.
            Case "TRANSPORTAUFTRAG"
                sql = " SELECT USERS.KURZ AS USER_KURZ, " _
              & " CONVERT(NVARCHAR(10), TRANSPORTAUFTRAG.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), TRANSPORTAUFTRAG.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), TRANSPORTAUFTRAG.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), TRANSPORTAUFTRAG.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM TRANSPORTAUFTRAG " _
              & " LEFT JOIN USERS ON USERS.ID = TRANSPORTAUFTRAG.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  TRANSPORTAUFTRAG.ID_USERS_ANDERUNG " _
              & " WHERE TRANSPORTAUFTRAG.ID= 0" & ID
            ' Same creator and changer layout.
            Case "ANLIEFERBESTAETIGUNG"
                sql = " SELECT USERS.KURZ AS USER_KURZ, " _
              & " CONVERT(NVARCHAR(10), ANLIEFERBESTAETIGUNG.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ANLIEFERBESTAETIGUNG.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ANLIEFERBESTAETIGUNG.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ANLIEFERBESTAETIGUNG.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ANLIEFERBESTAETIGUNG " _
              & " LEFT JOIN USERS ON USERS.ID = ANLIEFERBESTAETIGUNG.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ANLIEFERBESTAETIGUNG.ID_USERS_ANDERUNG " _
              & " WHERE ANLIEFERBESTAETIGUNG.ID= 0" & ID
            ' The release-for-comparison stamp is aliased with an _AB suffix. That routes its
            ' captions to keys 3775 and 3776 instead of the ordinary release keys 809 and 808.
            Case "LIEFERSCHEIN"
                sql = " SELECT USERS.KURZ AS USER_KURZ, " _
              & " CONVERT(NVARCHAR(10), LIEFERSCHEIN.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), LIEFERSCHEIN.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), LIEFERSCHEIN.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), LIEFERSCHEIN.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG," _
              & " USERS_FREIGABE.KURZ AS USERS_FREIGABE_KURZ_AB, " _
              & " CONVERT(NVARCHAR(10), LIEFERSCHEIN.DATUM_FREIGABE_ABGLEICH, 104) + ' ' + CONVERT(NVARCHAR(8), LIEFERSCHEIN.DATUM_FREIGABE_ABGLEICH, 108) AS DATUM_FREIGABE_AB" _
              & " FROM LIEFERSCHEIN " _
              & " LEFT JOIN USERS ON USERS.ID = LIEFERSCHEIN.ID_USERS " _
              & " LEFT JOIN USERS AS USERS_FREIGABE ON USERS_FREIGABE.ID = LIEFERSCHEIN.ID_USERS_FREIGABE_ABGLEICH " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  LIEFERSCHEIN.ID_USERS_ANDERUNG " _
              & " WHERE LIEFERSCHEIN.ID= 0" & ID
            ' Creator and changer only, with formatted timestamps.
            Case "ANNAHMESCHEIN"
                sql = " SELECT USERS.KURZ AS USER_KURZ, " _
              & " CONVERT(NVARCHAR(10), ANNAHMESCHEIN.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), ANNAHMESCHEIN.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), ANNAHMESCHEIN.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), ANNAHMESCHEIN.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM ANNAHMESCHEIN " _
              & " LEFT JOIN USERS ON USERS.ID = ANNAHMESCHEIN.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  ANNAHMESCHEIN.ID_USERS_ANDERUNG " _
              & " WHERE ANNAHMESCHEIN.ID= 0" & ID
            ' No user joins here. Both user columns are NULL literals that keep the USER_KURZ and
            ' USER_AND_KURZ aliases, so their captions are still set in the loop below; only the
            ' two timestamps carry data.
            Case "FBW_KOPF"
                sql = " SELECT NULL AS USER_KURZ, " _
              & " CONVERT(NVARCHAR(10), FBW_KOPF.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), FBW_KOPF.DATUM, 108) AS DATUM," _
              & " NULL AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), FBW_KOPF.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), FBW_KOPF.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM FBW_KOPF " _
              & " WHERE FBW_KOPF.ID= 0" & ID
            ' Same creator and changer layout, selected by ID.
            Case "OBRINO_KOPF"
                sql = " SELECT USERS.KURZ AS USER_KURZ, " _
              & " CONVERT(NVARCHAR(10), OBRINO_KOPF.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), OBRINO_KOPF.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), OBRINO_KOPF.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), OBRINO_KOPF.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM OBRINO_KOPF " _
              & " LEFT JOIN USERS ON USERS.ID = OBRINO_KOPF.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  OBRINO_KOPF.ID_USERS_ANDERUNG " _
              & " WHERE OBRINO_KOPF.ID= 0" & ID
            ' Same creator and changer layout.
            Case "T_KAT_ADRESS"
                sql = " SELECT USERS.KURZ AS USER_KURZ, " _
              & " CONVERT(NVARCHAR(10), T_KAT_ADRESS.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), T_KAT_ADRESS.DATUM, 108) AS DATUM," _
              & " USERS_AND.KURZ AS USER_AND_KURZ, " _
              & " CONVERT(NVARCHAR(10), T_KAT_ADRESS.DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), T_KAT_ADRESS.DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG " _
              & " FROM T_KAT_ADRESS " _
              & " LEFT JOIN USERS ON USERS.ID = T_KAT_ADRESS.ID_USERS " _
              & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID =  T_KAT_ADRESS.ID_USERS_ANDERUNG " _
              & " WHERE T_KAT_ADRESS.ID= 0" & ID
            ' Any other name gets a generic query. It assumes the table has DATUM, DATUM_ANDERUNG,
            ' ID_ACL, ID_USERS, ID_USERS_ANDERUNG and ID columns. A GTO_ name such as GTO_ADR
            ' lands here because matching happened before the prefix was removed.
            Case Else
                ' Im Falle ein eine GTO Tabelle wird übergeben, muss das "GTO_" abgeschnitten werden,da die Lookup Ansicht immer selber die Tabelle mit GTO_ vorbereitet und an die Ansicht weitergibt
                If Strings.Left(Table, 4) = "GTO_" Then
                    ' Here Table is the form field, not a local, so the stripped name replaces
                    ' Me.Table for later calls. Example: GTO_ADR becomes ADR and is then queried
                    ' with this generic layout, not the ADR branch above.
                    Table = Table.Substring(4)
                End If
                ' The table name is repeated in every column reference and join condition. It was
                ' checked against the word-character pattern at the top of the method, and
                ' removing the prefix keeps it within that pattern.
                sql = " SELECT   ACL.KURZ AS ACL_KURZ, USERS.KURZ AS USER_KURZ,  " _
                    & " CONVERT(NVARCHAR(10), " + Table + ".DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), " + Table + ".DATUM, 108) AS DATUM," _
                    & " USERS_AND.KURZ AS USER_AND_KURZ, " _
                    & " CONVERT(NVARCHAR(10), " + Table + ".DATUM_ANDERUNG, 104) + ' ' + CONVERT(NVARCHAR(8), " + Table + ".DATUM_ANDERUNG, 108) AS DATUM_ANDERUNG" _
                    & " FROM " + Table + " LEFT JOIN ACL ON " + Table + ".ID_ACL = ACL.ID" _
                    & " LEFT JOIN USERS ON USERS.ID = " + Table + ".ID_USERS " _
                    & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = " + Table + ".ID_USERS_ANDERUNG " _
                    & " WHERE " + Table + ".ID= 0" & ID
        End Select

        ' Binds the raw query result. The control's rows are then captioned by the loop below,
        ' which relies on row names formed from row followed by the column alias.
        vgcDetail.DataSource = C_Data.Table(sql)
        ' Rows whose name matches no Case keep whatever caption they already had.
        For i = 0 To vgcDetail.Rows.Count - 1
            ' Each Case pairs a column alias from the queries above with a key of _col. Renaming
            ' an alias in a query requires renaming the matching Case here, and the key must be in
            ' the list loaded at the top.
            Select Case vgcDetail.Rows(i).Name
                ' The first six Cases cover the columns most branches share: GUID, ACL, creator,
                ' creation time, changer and change time.
                Case "rowGUID"
                    vgcDetail.Rows(i).Properties.Caption = _col("430")
                Case "rowACL_KURZ"
                    vgcDetail.Rows(i).Properties.Caption = _col("90")
                Case "rowUSER_KURZ"
                    vgcDetail.Rows(i).Properties.Caption = _col("60")
                Case "rowDATUM"
                    vgcDetail.Rows(i).Properties.Caption = _col("62")
                Case "rowUSER_AND_KURZ"
                    vgcDetail.Rows(i).Properties.Caption = _col("61")
                Case "rowDATUM_ANDERUNG"
                    vgcDetail.Rows(i).Properties.Caption = _col("63")

                ' Lock, release, completion and mail captions apply only to tables whose branch
                ' selects those aliases; for other tables these Cases never match.
                Case "rowUSERS_GESPERRT_KURZ"
                    vgcDetail.Rows(i).Properties.Caption = _col("807")
                Case "rowDATUM_GESPERRT"
                    vgcDetail.Rows(i).Properties.Caption = _col("806")
                Case "rowUSERS_FREIGABE_KURZ"
                    vgcDetail.Rows(i).Properties.Caption = _col("809")
                Case "rowDATUM_FREIGABE"
                    vgcDetail.Rows(i).Properties.Caption = _col("808")
                ' USERS_FREIGABE_KURZ_AB is selected by HAB_KOPF, HAB_LOS_KOPF and LIEFERSCHEIN,
                ' while DATUM_FREIGABE_AB is selected only by LIEFERSCHEIN.
                Case "rowUSERS_FREIGABE_KURZ_AB"
                    vgcDetail.Rows(i).Properties.Caption = _col("3775")
                Case "rowDATUM_FREIGABE_AB"
                    vgcDetail.Rows(i).Properties.Caption = _col("3776")
                ' The ABGESCHLOSSEN aliases come from VERTRAG_KOPF. HAB_KOPF selects
                ' DATUM_ABGESCHLOSSEN but names its user column USERS_ABSCHLIESEN_KURZ, so its
                ' date row takes key 804 and its user row key 1753.
                Case "rowUSERS_ABGESCHLOSSEN_KURZ"
                    vgcDetail.Rows(i).Properties.Caption = _col("805")
                Case "rowDATUM_ABGESCHLOSSEN"
                    vgcDetail.Rows(i).Properties.Caption = _col("804")
                ' The ABSCHLIESEN aliases come from AUFTRAG_KOPF, plus the HAB_KOPF user column
                ' noted above.
                Case "rowUSERS_ABSCHLIESEN_KURZ"
                    vgcDetail.Rows(i).Properties.Caption = _col("1753")
                Case "rowDATUM_ABSCHLIESEN"
                    vgcDetail.Rows(i).Properties.Caption = _col("1752")
                ' The three mail rows exist only for RECH_KOPF.
                Case "rowDATUM_MAIL"
                    vgcDetail.Rows(i).Properties.Caption = _col("3779")
                Case "rowDATUM_MAIL_LIEFER"
                    vgcDetail.Rows(i).Properties.Caption = _col("3780")
                Case "rowDATUM_MAIL_STORNO"
                    vgcDetail.Rows(i).Properties.Caption = _col("3781")
                ' Only AUFTRAG_KOPF_WAREN selects this alias. The caption depends on the record's
                ' TYP, read with a separate query built from the normalized local ID. Rows(0) is
                ' read directly, so the record must exist for the lookup to succeed.
                Case "rowUSERS_NICHT_NOTIG_KURZ"
                    ' Art is typed Object, so the string comparisons below are resolved at run
                    ' time.
                    Dim Art = C_Data.Table("SELECT TYP FROM AUFTRAG_KOPF_WAREN WHERE ID = " + ID).Rows(0)(0)
                    ' Each of the four TYP values picks a pair of keys, one for the user row here
                    ' and one for the date row below: 2399/2400, 2402/2403, 2405/2406 and
                    ' 2408/2409. Any other TYP leaves the caption unchanged.
                    If Art = "KALKUL" Then
                        vgcDetail.Rows(i).Properties.Caption = _col("2399")
                    ElseIf Art = "ANGEBOT" Then
                        vgcDetail.Rows(i).Properties.Caption = _col("2402")
                    ElseIf Art = "BESTAT" Then
                        vgcDetail.Rows(i).Properties.Caption = _col("2405")
                    ElseIf Art = "ABNAHME" Then
                        vgcDetail.Rows(i).Properties.Caption = _col("2408")
                    End If
                ' Repeats the same TYP lookup for the date row, so a record showing both rows
                ' queries the database twice.
                Case "rowDATUM_NICHT_NOTIG"
                    ' Same lookup as for the user row; the key chosen here is always the second
                    ' key of the pair for that TYP.
                    Dim Art = C_Data.Table("SELECT TYP FROM AUFTRAG_KOPF_WAREN WHERE ID = " + ID).Rows(0)(0)
                    If Art = "KALKUL" Then
                        vgcDetail.Rows(i).Properties.Caption = _col("2400")
                    ElseIf Art = "ANGEBOT" Then
                        vgcDetail.Rows(i).Properties.Caption = _col("2403")
                    ElseIf Art = "BESTAT" Then
                        vgcDetail.Rows(i).Properties.Caption = _col("2406")
                    ElseIf Art = "ABNAHME" Then
                        vgcDetail.Rows(i).Properties.Caption = _col("2409")
                    End If
            End Select
        Next

    End Sub
    ''' <summary>
    ''' Runs for closes through the button as well as through the window frame. It saves the layout
    ''' that Run restored before the dialog was shown.
    ''' </summary>
    Private Sub F_DetailInfo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub
    ''' <summary>
    ''' Close raises FormClosing, so the layout is saved before the modal ShowDialog in Run returns.
    ''' </summary>
    Private Sub sbSchliessen_Click(sender As Object, e As EventArgs) Handles sbSchliessen.Click
        Me.Close()
    End Sub
End Class
