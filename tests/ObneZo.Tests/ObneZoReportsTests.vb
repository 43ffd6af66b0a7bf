' Runs the reports program as a separate mono process and checks what it saves or logs. Exec
' writes each test's rows over a direct SqlConnection, with the environment pointing at this
' test's temp folder. Run and RunClosing start the program, collect its standard output (the saved
' file's path), and optionally close a titled window while the process runs. Saved reads that file
' so the tests can assert on its lines. Dispose clears the folder variable and deletes the folder.
Imports System.IO
Imports Microsoft.Data.SqlClient
Imports Xunit

''' <summary>
''' 020_ObneZoReports (ObneZo_Reports.exe) run as the main program starts it (016 C_Reports.ReportExe_GenReport):
''' connection string, user, ACL, report type, module, template, ids; on a fresh stand-in database with rows the
''' test inserts. Message boxes are written to a log file (OBNEZO_MESSAGEBOX_LOG) instead of waiting for a user.
''' </summary>
Public Class ObneZoReportsTests
    Implements IDisposable

    ''' <summary>
    ''' A Guid in "N" format has 32 hex digits and no dashes, so each test instance gets its own
    ''' folder; the constructor creates it and Dispose deletes it recursively.
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "obnezorep-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The same string is passed as the program's first argument, so the test's inserts and the
    ''' program use one connection setting.
    ''' </summary>
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=ReportsTest;Integrated Security=True"
    Private ReadOnly _log As String

    Public Sub New()
        Directory.CreateDirectory(_dir)
        _log = Path.Combine(_dir, "messages.txt")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Exec leaves OBNEZO_DB_DIR set in this process; clearing it before deleting the folder
        ' keeps a later test from seeing a path that no longer exists.
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    ''' <summary>
    ''' Walks up from the test's base directory to the first ancestor that holds db/01_schema.sql.
    ''' If there is none, the walk reaches the root, whose Parent is Nothing, and the next check
    ''' throws.
    ''' </summary>
    Private Shared Function RepoDbFolder() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, "db")
    End Function

    Private Sub Exec(sql As String)
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", RepoDbFolder())
        ' Each statement opens its own connection, so the inserts run strictly in order. The tests
        ' rely on that when they refer to rows as ids 1, 2 in insert order.
        Using c As New SqlConnection(_connStr)
            c.Open()
            Using cmd As New SqlCommand(sql, c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
    End Sub

    ''' <summary>Runs the program with these arguments; gives its exit code and what it printed. A dialog whose title
    ''' starts with closeTitle is closed once it shows.</summary>
    Private Function Run(ParamArray args As String()) As Tuple(Of Integer, String)
        ' A Nothing title skips the closing loop in RunClosing.
        Return RunClosing(Nothing, args)
    End Function

    Private Function RunClosing(closeTitle As String, ParamArray args As String()) As Tuple(Of Integer, String)
        ' UseShellExecute must be False for standard output to be redirected.
        Dim psi As New ProcessStartInfo("mono") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        ' Every argument is quoted so that an empty one still counts. For example, ("x", "", "1")
        ' becomes "x" "" "1", i.e. three arguments, which keeps the empty template in its place.
        psi.Arguments = """" & GetType(ObneZo_Reports.AppMgr).Assembly.Location & """ " & String.Join(" ", args.Select(Function(a) """" & a & """"))
        psi.EnvironmentVariables("OBNEZO_DB_DIR") = _dir
        psi.EnvironmentVariables("OBNEZO_MESSAGEBOX_LOG") = _log
        ' MONO_IOMAP "all" makes Mono map Windows-style paths, with backslashes and any letter
        ' case, onto the file system.
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(psi)
            ' Standard output is read asynchronously before waiting, so the child cannot block on
            ' a full pipe while the loop polls.
            Dim reading = p.StandardOutput.ReadToEndAsync()
            ' With a title, the loop polls every 500 ms and calls CloseWindows after each poll
            ' that finds the process still running.
            While closeTitle IsNot Nothing AndAlso Not p.WaitForExit(500)
                X11Windows.CloseWindows(closeTitle)
            End While
            ' Result blocks until standard output closes, normally at exit; the 120-second wait
            ' then turns a hang into a failed assert.
            Dim output As String = reading.Result
            Assert.True(p.WaitForExit(120000), "the program did not end")
            Return Tuple.Create(p.ExitCode, output)
        End Using
    End Function

    Private Shared Function Saved(path As String) As String()
        ' The printed path ends with a line break and may use backslashes. For example,
        ' "dir\Rep_RECH_1_a.txt" plus a newline becomes "dir/Rep_RECH_1_a.txt".
        Return File.ReadAllLines(path.Trim().Replace("\", "/"))
    End Function

    <Fact>
    Public Sub Pnrx_Invoice_SavesTheFilledReportAndPrintsItsPath()
        Exec("INSERT INTO ADR (KURZ, NUMMER, FIRMA, STRASSE, PLZ, ORT) VALUES (N'SAEGE', N'K-4711', N'Sägewerk Berger', N'Talweg 3', N'4020', N'Linz')")
        Exec("INSERT INTO T_ME (KURZ) VALUES (N'Fm')")
        ' The gross price and the discount percentage give the two amounts checked below: 1130 ×
        ' 2.5 / 100 = 28.25, printed as 28,25.
        Exec("INSERT INTO RECH_KOPF (ID_ACL, ID_ADR_KU, NUMMER, BERICHTART, DATUM_RECH, BRUTTOPREIS, SKONTO1) VALUES (1, 1, N'RE-2026-17', N'Rechnung', '2026-03-02', 1130.00, 2.5)")
        Exec("INSERT INTO RECH_HOLZ (ID_RECH_KOPF, MENGE, ID_T_ME, PREIS, MWST) VALUES (1, 12.5, 1, 1000.00, 13)")
        ' This second position is marked as a subtotal and must not appear, which is why 428
        ' expects a single matching row.
        Exec("INSERT INTO RECH_HOLZ (ID_RECH_KOPF, SUBTOTAL, MENGE, ID_T_ME, PREIS, MWST) VALUES (1, 1, 12.5, 1, 1000.00, 13)")

        ' The arguments are connection, user 1, ACL 1, PNRX, module RECH, no template, and id 1.
        Dim r = Run(_connStr, "1", "1", "PNRX", "RECH", "", "1")

        Assert.Equal(0, r.Item1)
        ' Standard output is the saved file's path, whose name contains the module and the id.
        Assert.Contains("Rep_RECH_1_", r.Item2)
        Dim lines = Saved(r.Item2)
        Assert.Contains("RE-2026-17", lines)
        ' The timber rows from C_R_Rech.GenTabrowHolz: caption row, one row per position (the subtotal left out).
        Assert.Contains("Menge" & vbTab & "ME" & vbTab & "Preis" & vbTab & "MwSt", lines)
        Assert.Single(lines, Function(l) l.StartsWith("12") AndAlso l.Contains(vbTab & "Fm" & vbTab))
        ' The customer block and the gross total with its cash discount come from the report's other queries.
        Assert.Contains("K-4711", lines)
        Assert.Contains("Sägewerk Berger", lines)
        Assert.Contains("Talweg 3", lines)
        Assert.Contains("Linz", lines)
        ' Amounts use German formatting, with a dot for thousands and a comma for decimals.
        Assert.Contains("1.130,00", lines)
        Assert.Contains("28,25", lines)
    End Sub

    <Fact>
    Public Sub Pnrx_Address_SavesTheAddressReport()
        Exec("INSERT INTO ADR (KURZ, FIRMA, STRASSE, PLZ, ORT) VALUES (N'SAEGE', N'Sägewerk Berger', N'Talweg 3', N'4020', N'Linz')")
        ' The id argument selects the first address, so this second one must stay out of the file.
        Exec("INSERT INTO ADR (KURZ, FIRMA) VALUES (N'ANDERE', N'Andere Firma')")

        Dim r = Run(_connStr, "1", "1", "PNRX", "ADR02", "", "1")

        Assert.Equal(0, r.Item1)
        Dim lines = Saved(r.Item2)
        Assert.Contains("Sägewerk Berger", lines)
        Assert.Contains("Talweg 3", lines)
        Assert.DoesNotContain("Andere Firma", lines)
    End Sub

    <Fact>
    Public Sub Pnrx_Users_SavesTheUsersReport()
        Exec("INSERT INTO USERS (KURZ, LANG, LANGUAGE) VALUES (N'HUBER', N'Hans Huber', N'DE')")
        Exec("INSERT INTO USERS (KURZ, LANG, LANGUAGE) VALUES (N'MAIER', N'Max Maier', N'DE')")

        ' The id 2 selects HUBER, so MAIER, inserted after it, must be absent.
        Dim r = Run(_connStr, "1", "1", "PNRX", "USERS", "", "2")

        Assert.Equal(0, r.Item1)
        Dim lines = Saved(r.Item2)
        Assert.Contains("HUBER", lines)
        Assert.Contains("Hans Huber", lines)
        Assert.DoesNotContain("MAIER", lines)
    End Sub

    <Fact>
    Public Sub Pnrx_Contract_SavesTheContractWithItsClientCustomerQuantitiesAndPrices()
        Exec("INSERT INTO ADR (KURZ, FIRMA, STRASSE, PLZ, ORT) VALUES (N'FBG', N'FBG Waldhof', N'Forstweg 1', N'8010', N'Graz')")
        Exec("INSERT INTO ADR (KURZ, VORNAME, NAME, STRASSE, PLZ, ORT) VALUES (N'HOLZ', N'Anna', N'Holzer', N'Talweg 3', N'4020', N'Linz')")
        ' ACL 1 takes address 1 as its client, while the contract's customer is address 2.
        Exec("UPDATE ACL SET ID_ADR = 1 WHERE ID = 1")
        Exec("INSERT INTO T_ME (KURZ) VALUES (N'Fm')")
        Exec("INSERT INTO VERTRAG_KOPF (NUMMER, DATUM_VERTRAG, ID_ADR_KU, ID_ACL_ORG) VALUES (N'V-2026-3', '2026-04-01', 2, 1)")
        Exec("INSERT INTO VERTRAG_MENGEN (ID_VERTRAG, BEZEICHNUNG, MENGE, ID_T_ME, SELEKTION_NG) VALUES (1, N'Fichte Blochholz', 120, 1, N'FI;2a')")
        Exec("INSERT INTO VERTRAG_PREIS (ID_VERTRAG, BEZEICHNUNG, PREIS, ID_T_ME) VALUES (1, N'Fichte B', 95.5, 1)")
        ' The price row marked NICHT_DRUCKEN must be left out, as checked at 489.
        Exec("INSERT INTO VERTRAG_PREIS (ID_VERTRAG, BEZEICHNUNG, PREIS, ID_T_ME, NICHT_DRUCKEN) VALUES (1, N'Intern', 1, 1, 1)")

        Dim r = Run(_connStr, "1", "1", "PNRX", "VERTRAG", "", "1")

        Assert.Equal(0, r.Item1)
        Dim lines = Saved(r.Item2)
        Assert.Contains("Vertrag V-2026-3", lines)
        Assert.Contains("FBG Waldhof", lines)
        Assert.Contains("4020 Linz", lines)
        Assert.Contains("Anna Holzer", lines)
        ' Each line of quantities and prices with its unit and its selection (C_R_Vertrag.GenTableSelectionTexts).
        Assert.Contains("Fichte Blochholz" & vbTab & "120" & vbTab & "Fm" & vbTab & "FI", lines)
        Assert.Contains("2a", lines)
        Assert.Contains("Fichte B" & vbTab & "95,5" & vbTab & "Fm" & vbTab, lines)
        Assert.DoesNotContain(lines, Function(l) l.StartsWith("Intern"))
    End Sub

    <Fact>
    Public Sub Pnrx_WorkOrder_SavesTheOrderWithTheGoodsOfItsTypeUnderTheOrganisationsLetterhead()
        Exec("INSERT INTO ADR (KURZ, FIRMA, STRASSE, PLZ, ORT) VALUES (N'GEM', N'Gemeinde Au', N'Platz 1', N'6874', N'Au')")
        ' The organisation's address with its report text, kept as the address form's report text dialog keeps it.
        Using box As New System.Windows.Forms.RichTextBox With {.Text = "Forstbetrieb Waldhof - Briefkopf"}
            ' The letterhead is stored as RTF, so the report must turn it back into plain text for
            ' the check at 513.
            Exec("INSERT INTO ADR (KURZ, FIRMA, ACL_ORG_BERICHTINFO) VALUES (N'ORG', N'Forstbetrieb Waldhof', N'" & box.Rtf & "')")
        End Using
        Exec("UPDATE ACL SET ID_ADR = 2 WHERE ID = 1")
        Exec("INSERT INTO AUFTRAG_KOPF (NUMMER, NAME, ID_ADR_AUFTRAGGEBER, ID_ACL) VALUES (N'A-77', N'Durchforstung Au', 1, 1)")
        ' Each order table holds one ANGEBOT and one KALKUL row. The eighth argument picks
        ' ANGEBOT, so 1250 and 12,5 appear while 999 and 7 do not.
        Exec("INSERT INTO AUFTRAG_KOPF_WAREN (ID_AUFTRAG_KOPF, TYP, NETTOPREIS) VALUES (1, N'ANGEBOT', 1250)")
        Exec("INSERT INTO AUFTRAG_KOPF_WAREN (ID_AUFTRAG_KOPF, TYP, NETTOPREIS) VALUES (1, N'KALKUL', 999)")
        Exec("INSERT INTO AUFTRAG_WAREN (ID_AUFTRAG_KOPF, TYP, MENGE) VALUES (1, N'ANGEBOT', 12.5)")
        Exec("INSERT INTO AUFTRAG_WAREN (ID_AUFTRAG_KOPF, TYP, MENGE) VALUES (1, N'KALKUL', 7)")

        Dim r = Run(_connStr, "1", "1", "PNRX", "AUFTRAG", "", "1", "ANGEBOT")

        Assert.Equal(0, r.Item1)
        Dim lines = Saved(r.Item2)
        Assert.Contains("Angebot zu Auftrag A-77", lines)
        Assert.Contains("Durchforstung Au", lines)
        Assert.Contains("Gemeinde Au", lines)
        Assert.Contains("Forstbetrieb Waldhof - Briefkopf", lines)
        Assert.Contains("1.250,00", lines)
        ' The goods rows of the offer only (C_R_Auftrag.GenTabrowWaren).
        Assert.Contains("12,500", lines)
        Assert.DoesNotContain("7,000", lines)
    End Sub

    ''' <summary>A standing-timber protocol: two species, the trees of three diameter stages.</summary>
    Private Sub InsertStandingTimberProtocol()
        Exec("INSERT INTO ADR (KURZ, VORNAME, NAME, STRASSE, PLZ, ORT) VALUES (N'WB', N'Eva', N'Wald', N'Bergweg 2', N'6800', N'Feldkirch')")
        Exec("INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'FI', N'Fichte'), (N'BU', N'Buche')")
        Exec("INSERT INTO T_STEH_BHD_STUFEN (STUFE, BHD) VALUES (N'3', 15), (N'5', 25), (N'9', 45)")
        Exec("INSERT INTO STEH_PROTOKOLL_KOPF (NUMMER, ID_ACL, ID_ADR_WB) VALUES (N'SP-12', 1, 1)")
        Exec("INSERT INTO STEH_PROTOKOLL (ID_STEH_PROTOKOLL_KOPF, ID_T_HOLZART, ID_T_STEH_BHD_STUFEN, STUCK, KUBATUR) VALUES " &
             "(1, 1, 1, 4, 0.8), (1, 1, 3, 2, 3.0), (1, 1, 3, 1, 1.5), (1, 2, 2, 3, 1.2)")
    End Sub

    <Fact>
    Public Sub Pnrx_StandingTimber_SumsTheTreesPerSpeciesAndDiameterStage()
        InsertStandingTimberProtocol()

        Dim r = Run(_connStr, "1", "1", "PNRX", "STEH", "", "1")

        Assert.Equal(0, r.Item1)
        Dim lines = Saved(r.Item2)
        Assert.Contains("SP-12", lines)
        ' Per species: volume, share of stems, stems, mean volume, mean diameter; then the protocol's total.
        Assert.Contains("Fichte" & vbTab & "5,30" & vbTab & "70,00" & vbTab & "7" & vbTab & "0,76" & vbTab & "28", lines)
        ' For Fichte, 4 + 2 + 1 = 7 stems and 0.8 + 3.0 + 1.5 = 5.3 volume. That gives 7/10 = 70
        ' %, 5.3/7 ≈ 0.76, and a mean diameter of (4×15 + 3×45)/7 ≈ 27.9, shown as 28. Adding
        ' Buche's 3 stems and 1.2 gives 10 stems, 6.5 volume, 0.65, and 270/10 = 27.
        Assert.Contains("Total" & vbTab & "6,50" & vbTab & "100,00" & vbTab & "10" & vbTab & "0,65" & vbTab & "27", lines)
        ' The stage/diameter rows with each species' stems and volume.
        Assert.Contains("9/45" & vbTab & "3" & vbTab & "4,5" & vbTab & vbTab, lines)
    End Sub

    <Fact>
    Public Sub Pnrx_StandingTimberSizeClasses_SumsTheTreesPerSpeciesInTheClassesOfTheirStages()
        InsertStandingTimberProtocol()

        Dim r = Run(_connStr, "1", "1", "PNRX", "STEH_STKL", "", "1")

        Assert.Equal(0, r.Item1)
        Dim lines = Saved(r.Item2)
        ' Stages 3 and 5 are in class II, stage 9 in class III (the report's caption: I 1-2, II 3-5, III 6-9, IV 10-14, V 15-24).
        Assert.Contains(lines, Function(l) l.StartsWith("FI" & vbTab & "0" & vbTab & ",00" & vbTab & "4" & vbTab & ",80" & vbTab & "3" & vbTab & "4,50" & vbTab))
        ' Class II adds Fichte's 4 stems at stage 3 to Buche's 3 at stage 5, giving 7. Class III
        ' holds Fichte's 3 stems with 4.5, and all classes together give 10 stems and 6.5.
        Assert.Contains(lines, Function(l) l.StartsWith("Summe" & vbTab & "0" & vbTab & "0" & vbTab & "7" & vbTab) AndAlso l.Contains(vbTab & "3" & vbTab & "4,5" & vbTab) AndAlso l.Contains(vbTab & "10" & vbTab & "6,5" & vbTab))
    End Sub

    <Fact>
    Public Sub Pnrx_ForestCareContract_SavesTheContractWithItsPlanProofAndPlots()
        Exec("INSERT INTO ADR (KURZ, VORNAME, NAME, STRASSE, PLZ, ORT) VALUES (N'WALD', N'Eva', N'Wald', N'Bergweg 2', N'6800', N'Feldkirch')")
        Exec("INSERT INTO T_MASSNAHME (KURZ, LANG) VALUES (N'DF', N'Durchforstung')")
        Exec("INSERT INTO WPV_KOPF (NUMMER, ID_ADR, ID_ACL) VALUES (N'WPV-9', 1, 1)")
        ' The second contract has its own plan line (Talgrund), which must not leak into the first
        ' contract's report.
        Exec("INSERT INTO WPV_KOPF (NUMMER, ID_ACL) VALUES (N'WPV-10', 1)")
        Exec("INSERT INTO WPV_PLAN (ID_WPV_KOPF, ID_T_MASSNAHME, ORTSNAME) VALUES (1, 1, N'Hangwald')")
        Exec("INSERT INTO WPV_PLAN (ID_WPV_KOPF, ORTSNAME) VALUES (2, N'Talgrund')")
        Exec("INSERT INTO WPV_NACHWEIS (ID_WPV_KOPF, DATUM_RECH, NUMMER_RECH, DATUM_LEIST) VALUES (1, '2026-03-02', N'R-5', '2026-02-10')")
        Exec("INSERT INTO T_GEMARKUNG (KURZ, GEMARKUNG, FLURSTUECK) VALUES (N'AU', N'Au', N'12/3')")
        Exec("INSERT INTO WPV_PLAN_T_GEMARKUNG (ID_WPV_PLAN, ID_T_GEMARKUNG) VALUES (1, 1)")

        Dim r = Run(_connStr, "1", "1", "PNRX", "WPV01", "", "1")

        Assert.Equal(0, r.Item1)
        Dim lines = Saved(r.Item2)
        Assert.Contains("WPV-9", lines)
        Assert.Contains("Eva Wald, Bergweg 2 ,6800 Feldkirch", lines)
        ' The other contract's plan line is not in this one's (the plan, proof and plot queries take no id: the relation picks).
        Assert.Single(lines, Function(l) l.Contains(vbTab & "Hangwald" & vbTab & "Durchforstung"))
        Assert.DoesNotContain(lines, Function(l) l.Contains("Talgrund"))
        Assert.Single(lines, Function(l) l.Contains("02.03.2026" & vbTab & "R-5" & vbTab & "10.02.2026"))
        Assert.Single(lines, Function(l) l.Contains("Au" & vbTab & "12/3"))
    End Sub

    <Fact>
    Public Sub Pnrx_ForestCareContractWithoutOrganisation_SavesTheContract()
        Exec("INSERT INTO ADR (KURZ, VORNAME, NAME, STRASSE, PLZ, ORT) VALUES (N'WALD', N'Eva', N'Wald', N'Bergweg 2', N'6800', N'Feldkirch')")
        ' This contract has no ACL, so the report is built without an organisation row.
        Exec("INSERT INTO WPV_KOPF (NUMMER, ID_ADR) VALUES (N'WPV-11', 1)")

        Dim r = Run(_connStr, "1", "1", "PNRX", "WPV01", "", "1")

        Assert.Equal(0, r.Item1)
        Dim lines = Saved(r.Item2)
        Assert.Contains("WPV-11", lines)
        Assert.Contains("Eva Wald, Bergweg 2 ,6800 Feldkirch", lines)
    End Sub

    <Fact>
    Public Sub Pnrx_EmployeesOverviewWithoutPeriod_SavesTheLastMonth()
        Exec("INSERT INTO ADR (KURZ, NAME) VALUES (N'HOLZER', N'Holzer')")
        ' A booking seven days back falls inside the default window of one month.
        Exec("INSERT INTO ZEIT_ERFASSUNG (ID_ACL, ID_ADR_ARB, DATUM_BUCHUNG, MENGE) VALUES (1, 1, '" & Today.AddDays(-7).ToString("yyyy-MM-dd") & "', 8)")

        ' No period argument, as the command line allows: the report covers a month ago up to now.
        Dim r = Run(_connStr, "1", "1", "PNRX", "LOHN_ARB_ALL", "", "0")

        Assert.Equal(0, r.Item1)
        Dim lines = Saved(r.Item2)
        ' The report's first line begins with the window's start, which is one month before today.
        Assert.StartsWith(Today.AddMonths(-1).ToString("dd.MM.yyyy"), lines(0))
        Assert.Contains(lines, Function(l) l.Contains("Holzer"))
    End Sub

    <Fact>
    Public Sub WrongArgumentCount_ShowsItsMessageAndEndsWithOne()
        ' With a single argument, the program writes its message to the log instead of showing it,
        ' and ends with code 1.
        Dim r = Run(_connStr, "1")

        Assert.Equal(1, r.Item1)
        Assert.Contains("Invalid count of parameters, Count {2}", File.ReadAllText(_log))
    End Sub

    <Fact>
    Public Sub UserWithoutRow_ShowsItsMessageAndEndsWithOne()
        Exec("INSERT INTO USERS (KURZ, LANG, LANGUAGE) VALUES (N'HUBER', N'Hans Huber', N'DE')")
        ' After this insert and delete, user 2 names no row, so the check on the user argument
        ' fails.
        Exec("DELETE FROM USERS WHERE KURZ = N'HUBER'")

        Dim r = Run(_connStr, "2", "1", "PNRX", "RECH", "", "1")

        Assert.Equal(1, r.Item1)
        Assert.Contains("Invalid property value ID_User", File.ReadAllText(_log))
    End Sub

    <Fact>
    Public Sub BadConnectionString_ShowsTheSqlErrorAndEndsWithOne()
        ' The message with the stack trace is long: the program's own message form shows it (closed here as a user would).
        Dim r = RunClosing("Fehlermeldung", "Data Source=.;Initial Catalog=NotThere;Integrated Security=True", "1", "1", "PNRX", "RECH", "", "1")

        ' The output is empty because no report file was saved before the error ended the program.
        Assert.Equal(1, r.Item1)
        Assert.Equal("", r.Item2)
    End Sub

    <Fact>
    Public Sub ReportSelection_ListsTheTemplatesNotYetInXml()
        Dim folder = Path.Combine(_dir, "templates")
        Directory.CreateDirectory(folder)
        ' Two of these are code-serialized layouts and one is XML. HAB_ALT also has a .BAK beside
        ' it, so only ADR02_WB is expected.
        File.WriteAllText(Path.Combine(folder, "ADR02_WB.repx"), "namespace XtraReportSerialization { }")
        File.WriteAllText(Path.Combine(folder, "RECH_NEU.repx"), "<?xml version=""1.0""?><XtraReportsLayoutSerializer />")
        File.WriteAllText(Path.Combine(folder, "HAB_ALT.repx"), "namespace XtraReportSerialization { }")
        File.WriteAllText(Path.Combine(folder, "HAB_ALT.BAK"), "namespace XtraReportSerialization { }")
        ' This sets a shared value in the test process itself; it is not passed to a child
        ' process.
        LanviVo.C_SharedData.PathPrintTempLates = folder

        Using f As New ObneZo_Reports.F_ReportAuswahl()
            ' The selection form runs in this process and reads the folder set at 647.
            f.RefreshData()
            Dim list = CType(f.Controls.Find("lcReports", True)(0), DevExpress.XtraEditors.ListBoxControl)
            ' The names come from the FILE_NAME column of the list's bound DataTable.
            Dim names = CType(list.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(row) row("FILE_NAME").ToString()).ToList()
            ' XML layouts are converted already; a template with a .BAK was edited already.
            Assert.Equal({"ADR02_WB.repx"}, names)
        End Using
    End Sub
End Class
