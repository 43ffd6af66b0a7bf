' Tests for the JaldeRio generators. The first class needs no database: it checks the SQL text
' built from a module's columns, joins and column references, the preview SQL's placeholders, and
' the two-digit-year date reading. The second class fills a SQL Server database in its constructor
' and follows a tree node tag through the registry, the main FROM/WHERE and the SQL generator to
' the list rows. It also runs the selection strings through C_SqlSelektion and the WfpNGgen entry
' points. The static ACL and user ids and the connection string are shared state, and each test
' sets them again before use.
Imports JaldeRio
Imports JaldeRio.GenDataPreview
Imports System.Text.RegularExpressions
Imports Xunit

Public Class JaldeRioTests

    <Fact>
    Public Sub TableListGeneratorBuildsSelectOverItsUnion()
        ' The table-list generator gets a derived table aliased T as its FROM part and an empty
        ' WHERE, so every selected column is expected to be qualified by T.
        Dim gm As C_Gen_Tabelle = C_Gen_Tabelle.CreateGenerator()
        Dim sql As String = New SqlGenerator(gm, New List(Of Integer) From {C_GenTags.Gen_Tabelle_NAME, C_GenTags.Gen_Tabelle_AUSWAHL}, False,
                                             " ( SELECT 5 AS ID , N'Lose' AS NAME ,  0 as AUSWAHL ) T ", "").GenerateSql()
        Assert.Contains("T.NAME", sql)
        Assert.Contains("T.AUSWAHL", sql)
        Assert.Contains("FROM  ( SELECT 5 AS ID", sql)
    End Sub

    <Fact>
    Public Sub FromClauseTakesDependencyJoinsFirstAndOnce()
        ' Column 6 depends on 5, which depends on 3. Asking for 6 must therefore pull in the joins
        ' of 3 and 5 in that order, each only once, even though 6 has no join of its own.
        Dim b As New ModuleBuilder("X", "HAB")
        b.AddColumn(3, "ACL.LANG").WithCaption("ACL").WithJoin("LEFT JOIN ACL ON ACL.ID = HAB.ID_ACL").Build()
        b.AddColumn(5, "ADR.KURZ").WithCaption("Adr").DependsOn(3).WithJoin("LEFT JOIN ADR ON ADR.ID = ACL.ID_ADR").Build()
        b.AddColumn(6, "ADR.LANG").WithCaption("Adr2").DependsOn(5).Build()
        Dim gm As GenModule = b.Build()
        ' Whitespace is collapsed before comparing, so the spacing the builder puts between joins
        ' does not matter; only the order and count of the joins do.
        Assert.Equal("HAB LEFT JOIN ACL ON ACL.ID = HAB.ID_ACL LEFT JOIN ADR ON ADR.ID = ACL.ID_ADR", Regex.Replace(gm.GetFromSQL(6), "\s+", " ").Trim())
        ' An id the module does not know gives back the bare base table.
        Assert.Equal("HAB", gm.GetFromSQL(99))
    End Sub

    <Fact>
    Public Sub ColumnReferencesReplaceWholeIdsOnly()
        Dim b As New ModuleBuilder("X", "HAB")
        b.AddColumn(1, "HAB.KUBATUR").WithCaption("K").Build()
        b.AddColumn(12, "HAB.MENGE").WithCaption("M").Build()
        ' @1 is a prefix of @12. A plain text replace of @1 would turn @12 into HAB.KUBATUR2, so
        ' the expected text proves that only whole ids are replaced.
        b.AddColumn(20, "@1 + @12").WithCaption("S").UsesColumns(1, 12).Build()
        Dim gm As GenModule = b.Build()
        Assert.Equal("HAB.KUBATUR + HAB.MENGE", New SqlGenerator(gm, New List(Of Integer) From {20}, False).GenerateSqlSelectPart())
    End Sub

    <Fact>
    Public Sub CustomSqlSectionReplacesAclAndUserBeforeId()
        ' These are shared static values, so any test that reads them must set them first.
        C_ObneZoGenDLL.ID_ACL = 7
        C_ObneZoGenDLL.ID_USER = 9
        ' @ID is also a prefix of @ID_ACL and @ID_USERS. The expected text shows that the longer
        ' placeholders are replaced before @ID, which would otherwise leave 42_ACL and 42_USERS.
        Dim sec As New PreviewSection With {.SectionType = PreviewSectionType.CustomSQL,
            .RawSqlQuery = "SELECT * FROM X WHERE ID = @ID AND ID_ACL = @ID_ACL AND ID_USERS = @ID_USERS"}
        Assert.Equal("SELECT * FROM X WHERE ID = 42 AND ID_ACL = 7 AND ID_USERS = 9",
                     C_PreviewConfig.getDataPreviewSectionSQL(42, "ADR", sec))
        ' A query that is only whitespace gives an empty string rather than SQL.
        sec.RawSqlQuery = "  "
        Assert.Equal("", C_PreviewConfig.getDataPreviewSectionSQL(42, "ADR", sec))
    End Sub

    <Fact>
    Public Sub DateWithATwoDigitYear_IsReadInThisCentury()
        ' The generator DAL is Friend to its assembly.
        Dim convert = GetType(C_ObneZoGenDLL).Assembly.GetType("JaldeRio.DALLgen.C_Data").GetMethod("ConvertDateValue")
        ' The input is day.month.year, so 5.3.24 is read as 5 March, and the year 24 is expected
        ' as 2024.
        Assert.Equal(New Date(2024, 3, 5, 8, 15, 0), convert.Invoke(Nothing, {"5.3.24 8:15"}))
    End Sub

End Class

''' <summary>
''' The list generators on a fresh stand-in database (made from db/): the main window's path from a node tag
''' (C_Gen_Typ, GenModuleRegistry, GetMainFromWhere, SqlGenerator) to the rows of the list.
''' </summary>
Public Class JaldeRioListTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own uniquely named temporary folder, so tests running in parallel
    ''' classes do not share files.
    ''' </summary>
    Private ReadOnly _dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "jalderio-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=ObneZoGen;Integrated Security=True"

    Public Sub New()
        ' The folder must exist before its path is published in OBNEZO_DB_DIR.
        IO.Directory.CreateDirectory(_dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        Dim d As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' The loop walks up from the test binaries until it finds a parent holding
        ' db/01_schema.sql.
        While Not IO.File.Exists(IO.Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        ' OBNEZO_DB_SCHEMA is present only while the first statement runs and is cleared before
        ' all later ones.
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", IO.Path.Combine(d.FullName, "db"))
        ' The later inserts use hard-coded 1s for ACL, fiscal year and header. They assume the
        ' first row of each table gets ID 1, so Müller is address 1.
        Exec("INSERT INTO ADR (KURZ, NAME, ORT, ID_ACL) VALUES (N'MUELLER', N'Müller', N'Bonn', 1), (N'HUBER', N'Huber', N'Ulm', 1)")
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
        Exec("INSERT INTO T_FWJ (KURZ, LANG) VALUES (N'25', N'2025')")
        Exec("INSERT INTO HAB_KOPF (NAME, ID_ACL, ID_T_FWJ, DATUM_HAB) VALUES (N'Fichte Nord', 1, 1, '2025-03-01')")
        Exec("INSERT INTO HAB (ID_HAB_KOPF, NUMMER, KUBATUR) VALUES (1, N'1', 12.5), (1, N'2', 7.25)")
        ' The generator library is pointed at this database only after the rows exist, and ACL and
        ' user are set to 1 for every test.
        C_ObneZoGenDLL.SetConnectionString = _connStr
        C_ObneZoGenDLL.ID_ACL = 1
        C_ObneZoGenDLL.ID_USER = 1
    End Sub

    ''' <summary>
    ''' Runs one statement on its own connection, which is closed again on return.
    ''' </summary>
    Private Sub Exec(sql As String)
        Using c As New Microsoft.Data.SqlClient.SqlConnection(_connStr)
            c.Open()
            Using cmd As New Microsoft.Data.SqlClient.SqlCommand(sql, c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        ' Pooled connections are closed before the folder is deleted with everything in it.
        Microsoft.Data.SqlClient.SqlConnection.ClearAllPools()
        IO.Directory.Delete(_dir, True)
    End Sub

    ''' <summary>What the main window does for a node: generator of the tag, main FROM/WHERE, the SQL of the default columns, its rows.</summary>
    Private Function ListRows(nodeTag As String, columnIds As List(Of Integer)) As DataTable
        ' The node tag picks the generator type and then the registered module. The main
        ' FROM/WHERE is built for the current ACL, so the list shows only that ACL's rows.
        Dim gm As GenModule = GenModuleRegistry.GetModule(C_Gen_Typ.getGeneratorType(nodeTag), nodeTag)
        Dim fw = gm.GetMainFromWhere(nodeTag, C_ObneZoGenDLL.ID_ACL)
        Dim sql As String = New SqlGenerator(gm, columnIds, False, fw.Item1, fw.Item2).GenerateSql()
        Dim dt As New DataTable
        Using c As New Microsoft.Data.SqlClient.SqlConnection(_connStr)
            ' The adapter opens and closes the closed connection itself during Fill.
            Using da As New Microsoft.Data.SqlClient.SqlDataAdapter(sql, c)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    <Fact>
    Public Sub AddressAndTimberListsShowTheRowsOfTheirTables()
        Dim adr = ListRows("ADR", GenModuleRegistry.GetModule("ADR").GetDefaultColumnIds("ADR"))
        Assert.Equal(2, adr.Rows.Count)
        Assert.Contains(adr.Rows.Cast(Of DataRow)(), Function(r) r.ItemArray.Contains("Müller"))

        ' Both HAB rows belong to the single header Fichte Nord in fiscal year 2025, so every row
        ' carries the same NAME and LANG.
        Dim hab = ListRows("HAB", New List(Of Integer) From {10, 12, 13, 71})
        Assert.Equal(2, hab.Rows.Count)
        Assert.All(hab.Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal({"Fichte Nord", "2025"}, {r("NAME"), r("LANG")}))
        ' AGR3 is summed over both HAB rows: 12.5 + 7.25 = 19.75.
        Assert.Equal(19.75D, hab.Rows.Cast(Of DataRow)().Sum(Function(r) CDec(r("AGR3"))))
    End Sub

    <Fact>
    Public Sub InvoiceListShowsTheInvoicesOfTheAclWithTheirFreeFields()
        ' Invoice RE-2 belongs to ACL 2. The current ACL is 1, so the list must show only RE-1.
        Exec("INSERT INTO RECH_KOPF (ID_ACL, NUMMER, BRUTTOPREIS) VALUES (1, N'RE-1', 119), (2, N'RE-2', 50)")
        Exec("INSERT INTO RECH_KOPF_FREE (ID_RECH_KOPF, FREITEXT1) VALUES (1, N'Los 7'), (2, N'Los 8')")
        Dim rech = ListRows("RECH", GenModuleRegistry.GetModule("RECH").GetDefaultColumnIds("RECH"))
        Assert.Equal(1, rech.Rows.Count)
        Assert.Contains("RE-1", rech.Rows(0).ItemArray)
        ' With columns 2 and 3, the first column of the single row is the invoice number.
        Dim free = ListRows("RECH", New List(Of Integer) From {2, 3})
        Assert.Equal("RE-1", free.Rows.Cast(Of DataRow)().Single()(0))
    End Sub

    <Fact>
    Public Sub InvoiceListJoinsTheFreeFieldsBeforeTheirLookups()
        Dim from As String = GenModuleRegistry.GetModule("RECH").GetFromSQL(39)
        ' The free-field table must be inner-joined straight after RECH_KOPF. The lookup
        ' T_RELTABLE1 joins on a RECH_KOPF_FREE column, so it can only come later.
        Assert.Matches("^RECH_KOPF +INNER JOIN RECH_KOPF_FREE .* LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = RECH_KOPF_FREE.ID_T_RELTABLE1", from)
    End Sub

    <Fact>
    Public Sub GoodsInvoiceNodeListsTheNotesWithInfoGoodsLines()
        Exec("INSERT INTO LIEFERSCHEIN (NUMMER) VALUES (N'LS-1'), (N'LS-2')")
        ' Only note 1 has a line with a non-null info-goods reference, so only LS-1 is expected in
        ' the list.
        Exec("INSERT INTO LIEFERSCHEIN_WAREN (ID_LIEFERSCHEIN, ID_WARENKATALOG_NUR_INFO) VALUES (1, 5), (2, NULL)")
        Dim notes = ListRows("LFS_RECH_WAREN", New List(Of Integer) From {2})
        Assert.Equal({"LS-1"}, notes.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub SelectionOnEmptyFieldsNarrowsTheAddressList()
        ' The third address has no ORT. It is the row the empty-field condition must find.
        Exec("INSERT INTO ADR (KURZ, NAME, ID_ACL) VALUES (N'OHNE', N'Ohne Ort', 1)")
        Dim gm As GenModule = GenModuleRegistry.GetModule("ADR")
        Dim names = Function(sel As String)
                        Dim fw = gm.GetMainFromWhere("ADR", 1)
                        Dim q = New C_SqlSelektion(gm).ParseToSQL(sel, fw.Item1, fw.Item2)
                        Dim dt As New DataTable
                        Using c As New Microsoft.Data.SqlClient.SqlConnection(_connStr)
                            ' WHERE is appended only when the parsed condition is non-empty. ORDER
                            ' BY keeps the array comparison independent of row order.
                            Using da As New Microsoft.Data.SqlClient.SqlDataAdapter("SELECT ADR.NAME FROM " & q.Item1 & If(q.Item2 = "", "", " WHERE " & q.Item2) & " ORDER BY ADR.NAME", c)
                                da.Fill(dt)
                            End Using
                        End Using
                        Return dt.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray()
                    End Function
        ' 12|9 is expected to match only the address without ORT. The second string joins two
        ' conditions with a semicolon and is expected to leave only Huber.
        Assert.Equal({"Ohne Ort"}, names("12|9"))
        Assert.Equal({"Huber"}, names("9|7|Hub%;12|10"))
    End Sub

    <Fact>
    Public Sub StoredSelectionNarrowsTheAddressList()
        ' 023's entry points (C_Selection, C_Sel over C_Gen) on the same database, through DorlaVex's connection. C_Gen takes
        ' 027's generators when DEMO_GENERATOR_USE is 1 (read once); the old C_GenOld needs the group captions in STRINGS.
        Dim useNew = GetType(WfpNGgen.C_Gen).GetField("_useNewGenerator", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        ' The private static field is saved here and restored in Finally, so later tests see the
        ' value they would have seen without this test.
        Dim before As Object = useNew.GetValue(Nothing) ' read before the option is set: C_Gen's first read takes a fresh database's value
        Exec("INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'DEMO_GENERATOR_USE', 1)")
        ' The shared DorlaVex connection is closed and reopened on this database, so the option
        ' read below and the queries go to the rows inserted here.
        DorlaVex.C_Data.CloseConnection()
        DorlaVex.C_Data.Instance(_connStr)
        ' C_Gen reads the option once per process; another test may have made it read first: the field takes this database's value.
        useNew.SetValue(Nothing, LanviVo.C_Optionen.GetNumber("DEMO_GENERATOR_USE") = 1)
        Try
            Dim names = Function(sel As String)
                            Dim from As String = "", where As String = ""
                            WfpNGgen.C_Selection.MainFromWhere("ADR", from, where, 1)
                            WfpNGgen.C_Sel.KonvToSQL(sel, "ADR", from, where)
                            Return DorlaVex.C_Data.Table("SELECT ADR.NAME FROM " & from & " WHERE " & where & " ORDER BY ADR.NAME").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray()
                        End Function
            ' Bracket and OR tokens combine the Bonn condition and the Hub% condition, so both
            ' addresses are expected, in name order.
            Assert.Equal({"Huber", "Müller"}, names("(;12|1|Bonn;OR;9|7|Hub%;)"))
            Assert.Equal({"Müller"}, names("12|1|Bonn"))
            ' This test adds no address without ORT, so 12|9 is expected to match nothing.
            Assert.Empty(names("12|9"))
        Finally
            useNew.SetValue(Nothing, before)
            DorlaVex.C_Data.CloseConnection()
        End Try
    End Sub

    <Fact>
    Public Sub AddressSearchAndNestedBracketsGiveRunnableSql()
        Dim useNew = GetType(WfpNGgen.C_Gen).GetField("_useNewGenerator", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim before As Object = useNew.GetValue(Nothing)
        Exec("INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'DEMO_GENERATOR_USE', 1)")
        DorlaVex.C_Data.CloseConnection()
        DorlaVex.C_Data.Instance(_connStr)
        useNew.SetValue(Nothing, LanviVo.C_Optionen.GetNumber("DEMO_GENERATOR_USE") = 1)
        Try
            ' The address search passes no select list; here no FROM part either.
            Dim ids = DorlaVex.C_Data.Table(WfpNGgen.C_Gen.SQLAdr("", "", "ADR.ORT = N'Bonn'", "")).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToArray()
            Assert.Equal({1}, ids)
            ' A token of two opening brackets right after an opening bracket.
            Dim from As String = "", where As String = ""
            WfpNGgen.C_Selection.MainFromWhere("ADR", from, where, 1)
            ' The (( token sits directly after an opening bracket, which gives three levels of
            ' nesting. The expected row count of 2 shows that the brackets balance in the SQL.
            WfpNGgen.C_Sel.KonvToSQL("(;((;12|1|Bonn;OR;9|7|Hub%;));)", "ADR", from, where)
            Assert.Equal(2, DorlaVex.C_Data.Table("SELECT ADR.NAME FROM " & from & " WHERE " & where).Rows.Count)
        Finally
            useNew.SetValue(Nothing, before)
            DorlaVex.C_Data.CloseConnection()
        End Try
    End Sub

    <Fact>
    Public Sub InvoiceListShowsTheUserWhoLastChangedTheTimberRow()
        ' With the user from the schema as ID 1, this new user becomes ID 2. The timber row then
        ' records user 1 as its creator and user 2 as its last editor.
        Exec("INSERT INTO USERS (KURZ, NAME, UNZULASSIG) VALUES (N'EDIT', N'Editor', 0)")
        Exec("UPDATE HAB SET ID_USERS = 1, ID_USERS_ANDERUNG = 2 WHERE ID = 1")
        Exec("INSERT INTO RECH_KOPF (ID_ACL, NUMMER) VALUES (1, N'RE-1')")
        ' Invoice 1 reaches HAB row 1 only through RECH_HOLZ_HAB, so columns 245 and 246 are
        ' expected to follow that link.
        Exec("INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF, ID_HAB) VALUES (1, 1)")
        Dim row = ListRows("RECH", New List(Of Integer) From {245, 246}).Rows.Cast(Of DataRow)().Single()
        ' OfType(Of String) drops non-string items such as DBNull, leaving only the two user short
        ' names.
        Assert.Equal({"ADMIN", "EDIT"}, row.ItemArray.OfType(Of String)().ToArray())
    End Sub

End Class
