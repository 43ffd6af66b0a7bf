' Builds a record-edit form whose input controls are generated from field metadata for the table
' named in TableName. The form also lists that record's documents and starts new entries from the
' ribbon. LoadControls reads the field definitions and skips audit columns. It stacks a lookup,
' number, text, rich-text, checkbox or date control per field in xsc and records each in alCtrl as
' {control, SELECT returning its current value for record IdGTO, column name}. RefreshDoc binds
' the record's documents to gcDoc, and bbiNeu_ItemClick on the journal tab resets the journal
' inputs and inserts a journal row immediately, keeping its key in ID_Journal. TableName and IdGTO
' must be set before any of these run.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.Utils
Imports ObraBex
Imports DorlaVex
Imports LanviVo

Partial Public Class F_A_GTO
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub LoadControls()
        Dim I As Integer = -1
        ' Null IST_FK and IST_TABELLE become 0 so they can be tested as booleans, and null LDNR
        ' becomes 10000 so fields without an order number sort after all numbered ones, tied by
        ' ID.
        Dim sdr As String =
                $" SELECT GEO_TYP_OBJECT_FIELD.ID, " +
                $"GEO_TYP_OBJECT_FIELD.FIELD_NAME_LOGIC," +
                $"GEO_TYP_OBJECT_FIELD.FIELD_NAME_PHYSICAL, " +
                $"GEO_TYP_OBJECT_FIELD.DATA_TYPE, " +
                $"ISNULL(GEO_TYP_OBJECT_FIELD.IST_FK,0) IST_FK, " +
                $"GEO_TYP_OBJECT_FIELD.FK_TYP_T_GEO_TYP_RELTABLE, " +
                $"GEO_TYP_OBJECT_FIELD.PFLICHT," +
                $"ISNULL(GEO_TYP_OBJECT_FIELD.LDNR,10000) as LDNR," +
                $"GEO_TYP_OBJECT_FIELD.IST_SYSTEM, " +
                $" ISNULL(GEO_TYP_OBJECT_FIELD.IST_TABELLE,0) IST_TABELLE ," +
                $" T_GEO_TABELLE.NAME," +
                $" GEO_TYP_OBJECT_FIELD.FK_NAME_T_GEO_TABELLE" +
                $" FROM GEO_TYP_OBJECT_FIELD" +
                $" LEFT JOIN T_GEO_TABELLE ON T_GEO_TABELLE.ID = GEO_TYP_OBJECT_FIELD.ID_T_GEO_TABELLE" +
                $" WHERE GEO_TYP_OBJECT_FIELD.ID_GEO_TYP_OBJECT_TABLE = (SELECT ID FROM GEO_TYP_OBJECT_TABLE WHERE TABLE_NAME_PHYSICAL = '" + Replace(TableName, "'", "''") + "')" +
                $" ORDER BY LDNR,ID"
        ' The list is replaced on each call, but controls already in xsc are not removed here.
        alCtrl = New ArrayList
        Dim dtC As DataTable = C_Data.Table(sdr)
        For I3 As Integer = 0 To dtC.Rows.Count - 1
            Select Case dtC.Rows(I3).Item("FIELD_NAME_PHYSICAL").ToString
                ' Audit and key columns get no control, no alCtrl entry and no layout row.
                Case "ID", "ID_ACL", "ID_USERS", "ID_USERS_ANDERUNG", "DATUM", "DATUM_ANDERUNG", "GUID", "DATUM_SYNC"
                    Continue For
            End Select
            Dim s As String = dtC.Rows(I3).Item("FIELD_NAME_PHYSICAL").ToString
            ' Lookup fields are tested before DATA_TYPE, so an integer foreign-key column becomes
            ' a ucHelp lookup rather than a number box; both flags are evaluated because Or does
            ' not short-circuit, which is harmless since ISNULL removed DBNull.
            If dtC.Rows(I3).Item("IST_FK") Or dtC.Rows(I3).Item("IST_TABELLE") Then
                I = I + 1
                Dim uch As New ucHelp
                Dim sFieldTag As String = ""
                ' Tag carries the relation type for foreign keys or the referenced table name for
                ' table fields; if both flags are set, the foreign-key branch wins.
                If dtC.Rows(I3).Item("IST_FK") Then
                    sFieldTag = "FK_TYP_T_GEO_TYP_RELTABLE"
                ElseIf dtC.Rows(I3).Item("IST_TABELLE") Then
                    sFieldTag = "NAME"
                End If
                uch.Name = "uch" & dtC.Rows(I3).Item("FIELD_NAME_PHYSICAL").ToString
                uch.ValueCaption = dtC.Rows(I3).Item("FIELD_NAME_LOGIC").ToString
                uch.ValueRequired = CBool(dtC.Rows(I3).Item("PFLICHT"))
                ' Tab order follows LDNR, so unnumbered fields get 10000 and tab last.
                uch.TabIndex = CInt(dtC.Rows(I3).Item("LDNR").ToString)
                uch.Tag = dtC.Rows(I3).Item(sFieldTag).ToString
                xsc.Controls.Add(uch)
                ' Each row is 20 pixels below the previous one: row 0 sits at y 5, row 3 at y 65.
                uch.Location = New System.Drawing.Point(5, 5 + (20 * I))
                ' The ACL owner column uses the shared user query for its pick list and reads its
                ' current entry from the ACL table instead of the relation table.
                If dtC.Rows(I3).Item("FIELD_NAME_PHYSICAL").ToString = "ID_ACL_ORG" Then
                    C_Comm.uchSQL(uch, C_Uni.SQL_ACL_User)
                    alCtrl.Add(New Object() {uch,
                                             "SELECT ID,KURZ,LANG FROM ACL WHERE ID IN (SELECT " & s & " FROM " & TableName & " WHERE ID = " & IdGTO & ")", s})
                ElseIf dtC.Rows(I3).Item("IST_FK") Then
                    ' Pick list holds only allowed relation entries whose TYP equals this field's
                    ' relation type, ordered by LDNR.
                    C_Comm.uchSQL(uch, "SELECT ID,KURZ,LANG FROM T_GEO_TYP_RELTABLE WHERE ISNULL(UNZULASSIG,0) = 0 AND TYP = '" & Replace(dtC.Rows(I3).Item(sFieldTag).ToString, "'", "''") & "' ORDER BY LDNR")
                    alCtrl.Add(New Object() {uch,
                                             "SELECT ID,KURZ,LANG FROM T_GEO_TYP_RELTABLE WHERE ID IN (SELECT " & s & " FROM " & TableName & " WHERE ID = " & IdGTO & ")",
                                             s})
                ElseIf dtC.Rows(I3).Item("IST_TABELLE") Then
                    ' Looks up a UNIQUE-constrained column on the referenced table; the first one
                    ' found replaces KURZ as the short display column, e.g. a unique CODE column
                    ' yields SELECT ID, CODE ,LANG.
                    Dim dtCon As DataTable = C_Data.Table("SELECT CU.COLUMN_NAME FROM INFORMATION_SCHEMA.TABLE_CONSTRAINTS TC JOIN INFORMATION_SCHEMA.CONSTRAINT_COLUMN_USAGE CU ON CU.CONSTRAINT_NAME = TC.CONSTRAINT_NAME WHERE TC.TABLE_NAME = '" & Replace(dtC.Rows(I3).Item("NAME").ToString, "'", "''") & "' AND CONSTRAINT_TYPE='UNIQUE'")
                    Dim sConstraint As String = ""
                    If dtCon.Rows.Count > 0 Then sConstraint = dtCon.Rows(0).Item("COLUMN_NAME").ToString

                    C_Comm.uchSQL(uch, "SELECT ID, " & IIf(sConstraint = "", "KURZ", sConstraint) & " ,LANG FROM " & dtC.Rows(I3).Item("NAME") & " WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
                    alCtrl.Add(New Object() {uch, "SELECT ID, " & IIf(sConstraint = "", "KURZ", sConstraint) & " ,LANG FROM " & dtC.Rows(I3).Item("NAME") & " WHERE ID IN (SELECT " & s & " FROM " & TableName & " WHERE ID = " & IdGTO & ")", s})
                End If

            ElseIf dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim.Contains("INT") Or
                Strings.Left(dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim, 7) = "NUMERIC" Or
                Strings.Left(dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim, 7) = "DECIMAL" Then
                I = I + 1
                Dim ucn As New ucNumber
                ' Defaults are 9 digits and no decimals, which plain INT keeps.
                Dim l As Integer = 9
                Dim D As Integer = 0
                If Not dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim.Contains("INT") Then
                    ' Strips the 7-letter type name and parentheses, then splits on the comma:
                    ' NUMERIC(10,2) gives "10,2", so 10 digits and 2 decimals; a bare DECIMAL
                    ' leaves an empty first item and falls back to 18.
                    Dim arCoord As Array = Strings.Right(dtC.Rows(I3).Item("DATA_TYPE").ToString, dtC.Rows(I3).Item("DATA_TYPE").ToString.Length - 7).Replace("(", "").Replace(")", "").Split(",")
                    If arCoord(0) <> "" Then
                        l = CInt(arCoord(0))
                    Else
                        l = 18
                    End If
                    If arCoord.GetUpperBound(0) = 1 Then
                        D = CInt(arCoord(1))
                    End If
                Else
                    ' Only these integer widths differ from the 9-digit default.
                    Select Case dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim
                        Case "BIGINT"
                            l = 18
                        Case "SMALLINT"
                            l = 4
                        Case "TINYINT"
                            l = 2
                    End Select
                End If
                ucn.Name = "ucn" & s
                ucn.ValueCaption = dtC.Rows(I3).Item("FIELD_NAME_LOGIC").ToString
                ucn.ValueRequired = CBool(dtC.Rows(I3).Item("PFLICHT"))
                ucn.TabIndex = CInt(dtC.Rows(I3).Item("LDNR").ToString)
                ucn.ValueSize = l
                ucn.ValueDecimal = D
                xsc.Controls.Add(ucn)
                ucn.Location = New System.Drawing.Point(5, 5 + (20 * I))
                ' The value query returns this record's raw column value.
                alCtrl.Add(New Object() {ucn, "SELECT " & s & " FROM " & TableName & " WHERE ID = " & IdGTO, s})

            ElseIf dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim = "TEXT" Or
                    Strings.Left(dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim, 8) = "NVARCHAR" Or
                    Strings.Left(dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim, 7) = "VARCHAR" Or
                    Strings.Left(dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim, 4) = "CHAR" Or
                    Strings.Left(dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim, 5) = "NCHAR" Then
                I = I + 1
                Dim sSize As String
                ' sSize holds the length text after the type name with parentheses removed, e.g.
                ' NVARCHAR(50) gives "50"; VARCHAR falls to the Else branch with its 7-letter
                ' prefix, and TEXT or MAX map to 4000.
                If dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim = "TEXT" Then
                    sSize = 4000
                ElseIf Strings.Left(dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim, 4) = "CHAR" Then
                    sSize = Strings.Right(dtC.Rows(I3).Item("DATA_TYPE").ToString, dtC.Rows(I3).Item("DATA_TYPE").ToString.Length - 4).Replace("(", "").Replace(")", "")
                ElseIf Strings.Left(dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim, 5) = "NCHAR" Then
                    sSize = Strings.Right(dtC.Rows(I3).Item("DATA_TYPE").ToString, dtC.Rows(I3).Item("DATA_TYPE").ToString.Length - 5).Replace("(", "").Replace(")", "")
                ElseIf Strings.Left(dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim, 8) = "NVARCHAR" Then
                    sSize = Strings.Right(dtC.Rows(I3).Item("DATA_TYPE").ToString, dtC.Rows(I3).Item("DATA_TYPE").ToString.Length - 8).Replace("(", "").Replace(")", "")
                Else
                    sSize = Strings.Right(dtC.Rows(I3).Item("DATA_TYPE").ToString, dtC.Rows(I3).Item("DATA_TYPE").ToString.Length - 7).Replace("(", "").Replace(")", "")
                End If
                If sSize.ToUpper = "MAX" Then sSize = 4000

                ' sSize is a string compared to a number, so VB converts it. Lengths up to 40 get
                ' a single-line ucText, marked long above 10, while 41 and more get a multi-line
                ' ucRTF. For example, VARCHAR(40) becomes a long text box and VARCHAR(41) becomes
                ' rich text.
                If sSize < 41 Then
                    Dim uct As New ucText
                    uct.Name = "uct" & s
                    uct.ValueCaption = dtC.Rows(I3).Item("FIELD_NAME_LOGIC").ToString
                    uct.ValueRequired = CBool(dtC.Rows(I3).Item("PFLICHT"))
                    uct.TabIndex = CInt(dtC.Rows(I3).Item("LDNR").ToString)
                    uct.ValueMaxLenght = CInt(sSize)
                    If sSize > 10 Then uct.ValueSizeLong = True
                    xsc.Controls.Add(uct)
                    uct.Location = New System.Drawing.Point(5, 5 + (20 * I))
                    alCtrl.Add(New Object() {uct, "SELECT " & s & " FROM " & TableName & " WHERE ID = " & IdGTO, s})
                Else
                    Dim ucr As New ucRTF
                    ucr.Name = "ucr" & s
                    ucr.ValueCaption = dtC.Rows(I3).Item("FIELD_NAME_LOGIC").ToString
                    ucr.ValueRequired = CBool(dtC.Rows(I3).Item("PFLICHT"))
                    ucr.TabIndex = CInt(dtC.Rows(I3).Item("LDNR").ToString)
                    ucr.ValueMaxLenght = CInt(sSize)
                    xsc.Controls.Add(ucr)
                    ucr.Location = New System.Drawing.Point(5, 5 + (20 * I))

                    With ucr
                        .Height = 60
                        .Width = ucr.Width - 5
                    End With
                    I = I + 2
                    alCtrl.Add(New Object() {ucr, "SELECT " & s & " FROM " & TableName & " WHERE ID = " & IdGTO, s})
                End If

            ElseIf dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim = "BIT" Then
                ' Checkboxes get no required flag.
                I = I + 1
                Dim ucc As New ucCheckbox
                ucc.Name = "ucc" & s
                ucc.ValueCaption = dtC.Rows(I3).Item("FIELD_NAME_LOGIC").ToString
                ucc.TabIndex = CInt(dtC.Rows(I3).Item("LDNR").ToString)
                xsc.Controls.Add(ucc)
                ucc.Location = New System.Drawing.Point(5, 5 + (20 * I))
                alCtrl.Add(New Object() {ucc, "SELECT " & s & " FROM " & TableName & " WHERE ID = " & IdGTO, s})

            ElseIf dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim = "DATETIME" Or
                    dtC.Rows(I3).Item("DATA_TYPE").ToString.ToUpper.Trim = "DATE" Then
                ' Types matching none of the branches get no control and use no row.
                I = I + 1
                Dim ucd As New ucDate
                ucd.Name = "ucd" & s
                ucd.ValueCaption = dtC.Rows(I3).Item("FIELD_NAME_LOGIC").ToString
                ucd.ValueRequired = CBool(dtC.Rows(I3).Item("PFLICHT"))
                ucd.TabIndex = CInt(dtC.Rows(I3).Item("LDNR").ToString)
                xsc.Controls.Add(ucd)
                ucd.Location = New System.Drawing.Point(5, 5 + (20 * I))
                alCtrl.Add(New Object() {ucd, "SELECT " & s & " FROM " & TableName & " WHERE ID = " & IdGTO, s})

            End If
        Next

        'Höhe der Form einstellen
        Me.Height = If((10 + (20 * I) + 20) > gcMain.Height, Me.Height + ((10 + (20 * I) + 20) - gcMain.Height), Me.Height)
        ' The height step before this grows the form only when the rows need more than gcMain
        ' offers. For example, I = 20 needs 10 + 400 + 20 = 430 pixels, so with gcMain at 400 the
        ' form grows by 30. Locking that size as the minimum keeps the generated controls from
        ' being cut off.
        Me.MinimumSize = Me.Size


    End Sub

    ''' <summary>
    ''' Loads only documents whose GTO_ID and GTO_TABLE_NAME match the current record and table.
    ''' </summary>
    Private Sub RefreshDoc(pSelID As Integer)
        Dim sqlDoc As String = " SELECT GEO_GTO_DOKUMENTE.ID, GEO_GTO_DOKUMENTE.GTO_ID, GEO_GTO_DOKUMENTE.GTO_TABLE_NAME, GEO_GTO_DOKUMENTE.DOKUMENT, GEO_GTO_DOKUMENTE.DOKUMENT_FILE, GEO_GTO_DOKUMENTE.BEMERKUNG FROM GEO_GTO_DOKUMENTE WHERE GEO_GTO_DOKUMENTE.GTO_ID = " & IdGTO & " AND GEO_GTO_DOKUMENTE.GTO_TABLE_NAME = '" & Replace(TableName, "'", "''") & "'"
        gcDoc.DataSource = C_Data.Table(sqlDoc)

        With gvDoc
            ' Every column except DOKUMENT is hidden, and DOKUMENT takes its caption from the
            ' ColString entry.
            For I2 As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(I2).FieldName
                    Case "DOKUMENT"
                        .Columns(I2).Caption = ColString.Item("1111")
                    Case Else
                        .Columns(I2).Visible = False
                End Select
            Next
        End With

        ' Grouping is cleared and the grid is initialised against the new source, and the focused
        ' cell is not drawn separately from its row.
        gvDoc.ClearGrouping()
        gcDoc.ForceInitialize()
        gvDoc.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    ''' <summary>
    ''' Buttons are disabled and the Tag marks new-entry mode; the document tab does nothing further
    ''' in this handler.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        Dim txpg As XtraTabPage = xtcGTO.SelectedTabPage

        Select Case txpg.Name
            Case xtpDoc.Name

            Case xtpJournal.Name
                ' The default journal category is the first allowed category flagged STANDART; if
                ' none exists, the lookup is cleared.
                Dim dt As DataTable = C_Data.Table(" SELECT T_KAT_JOURNAL.ID,T_KAT_JOURNAL.KURZ, T_KAT_JOURNAL.LANG FROM T_KAT_JOURNAL WHERE T_KAT_JOURNAL.STANDART = 1 AND T_KAT_JOURNAL.UNZULASSIG=0 ")
                'REFRESH KAT JOURNAL
                If dt.Rows.Count > 0 Then
                    uchKatJournal.ValueID = dt.Rows(0).Item("ID").ToString
                    uchKatJournal.Value = dt.Rows(0).Item("KURZ").ToString
                    uchKatJournal.ValueLong = dt.Rows(0).Item("LANG").ToString
                Else
                    uchKatJournal.ValueID = ""
                    uchKatJournal.Value = ""
                    uchKatJournal.ValueLong = ""
                End If

                'REFRESH DatumVon
                Dim dt_Vergangene As Date = Date.Now
                ' One timestamp feeds the From fields and the TIME_FROM, DATUM and DATUM_ANDERUNG
                ' parameters, so they all match.
                deFrom.DateTime = dt_Vergangene
                teTimeFrom.Time = dt_Vergangene
                ' The end date and time are emptied, with null input allowed, and the end-date
                ' change handler is run directly so its logic applies to the cleared value.
                deTo.Text = ""
                teTimeTo.Properties.AllowNullInput = DefaultBoolean.True
                teTimeTo.EditValue = Nothing
                teTimeTo.Properties.NullText = ""
                teTimeTo.Text = ""
                deBis_EditValueChanged(Nothing, Nothing)
                uctBetreff.Value = ""
                ucrNotiz.Value = ""

                deTimeRemember.Text = ""
                teTimeRemember.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
                teTimeRemember.EditValue = Nothing
                teTimeRemember.Properties.NullText = ""

                ' The journal row is inserted before the user enters anything, and the first
                ' column of the first returned row becomes ID_Journal. Because uctBetreff was just
                ' cleared, BETREFF is always passed as Nothing here, and ENTRY_ID is always null.
                ID_Journal = C_Data.Table("midetor_GEO_GTO_JOURNAL_INS",
                                          C_Data.ParBindInt32("GTO_ID", IdGTO),
                                          C_Data.ParBindNVarCh("GTO_TABLE_NAME", 50, TableName),
                                          C_Data.ParBindDate("TIME_FROM", dt_Vergangene),
                                          C_Data.ParBindNVarCh("BETREFF", 100, IIf(uctBetreff.Value = "", Nothing, uctBetreff.Value)),
                                          C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                          C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User),
                                          C_Data.ParBindDate("DATUM", dt_Vergangene),
                                          C_Data.ParBindDate("DATUM_ANDERUNG", dt_Vergangene),
                                          C_Data.ParBindNVarCh("ENTRY_ID", 256, Nothing)).Rows(0)(0)

                ' Focus goes to the start time, the first field the user is expected to adjust.
                teTimeFrom.Focus()
        End Select

    End Sub

End Class
