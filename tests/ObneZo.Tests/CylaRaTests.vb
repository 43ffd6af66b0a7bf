' Checks the report layer end to end against a freshly created database. The constructor gives
' each test its own folder and environment variables, then opens one connection while
' OBNEZO_DB_SCHEMA points at the repository's db folder. It then sets the report module's shared
' connection string, user, ACL and language. Each test inserts rows with Exec, asks C_Reports (or
' C_R_Rech directly) for its result, and Printed turns a report into exported text lines for
' whole-line assertions. Dispose closes both shared connections and clears the folder variable
' before deleting the folder.
Imports System.IO
Imports DevExpress.XtraReports.UI
Imports Microsoft.Data.SqlClient
Imports ObtaTro
Imports Xunit

''' <summary>
''' The reports that 016_CylaRa's C_Reports creates (the copies built in 026_ObtaTro), on rows inserted into a fresh
''' stand-in database: the report's stored procedures fill it, the printed text is read from the export.
''' </summary>
Public Class CylaRaTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for every test, so the GUID gives each test a folder of its own.
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "cylara-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Exec and the report module both use this string, so the reports see the rows each test
    ''' inserts.
    ''' </summary>
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=CylaRaTest;Integrated Security=True"

    Public Sub New()
        Directory.CreateDirectory(_dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        ' The stand-in makes the missing database from db/ at its first open.
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", RepoDbFolder())
        ' The connection is opened and closed at once. This triggers the first-open creation while
        ' the schema variable is set, and the variable is cleared right after.
        Using c As New SqlConnection(_connStr)
            c.Open()
        End Using
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
        ' As the program at its start: the reports' connection, the user, ACL and language that C_Reports hands on.
        C_RepSharedData.CloseSqlConnection()
        C_RepSharedData.SetConnectionString = _connStr
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        WfpLocCore.C_Loc.Language = "DE"
    End Sub

    ''' <summary>
    ''' Walks up from the test binaries' folder until one holds db/01_schema.sql. If no ancestor
    ''' does, d.Parent becomes Nothing and the next loop test throws instead of ending.
    ''' </summary>
    Private Shared Function RepoDbFolder() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, "db")
    End Function

    ''' <summary>
    ''' Both shared connections are closed and the folder variable is cleared before the folder and
    ''' its contents are deleted recursively.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        C_RepSharedData.CloseSqlConnection()
        DorlaVex.C_Data.CloseConnection()
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    ''' <summary>
    ''' Each statement runs on its own short-lived connection without a transaction, so it is
    ''' committed before the report's stored procedures read it.
    ''' </summary>
    Private Sub Exec(sql As String)
        Using c As New SqlConnection(_connStr)
            c.Open()
            Using cmd As New SqlCommand(sql, c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The Finally removes the temporary export even when the export or the read throws. The
    ''' assertions expect the cells of one table row on a single line, joined by tabs.
    ''' </summary>
    Private Shared Function Printed(rep As XtraReport) As String()
        Dim file As String = Path.GetTempFileName()
        Try
            rep.ExportToText(file)
            Return IO.File.ReadAllLines(file)
        Finally
            IO.File.Delete(file)
        End Try
    End Function

    <Fact>
    Public Sub TimberList_PrintsTheListItsLotsAndTimberRows()
        ' The literal ids used below (ADR 1, HAB_KOPF 1 and 2, HAB_LOS_KOPF 1) assume every
        ' identity starts at 1 in the fresh database.
        Exec("INSERT INTO ADR (KURZ, FIRMA) VALUES (N'WB Huber', N'Forstbetrieb Huber')")
        Exec("UPDATE ACL SET ID_ADR = 1 WHERE ID = 1")
        Exec("INSERT INTO T_FWJ (KURZ) VALUES (N'FWJ26')")
        Exec("INSERT INTO T_HOLZART (KURZ) VALUES (N'FI')")
        Exec("INSERT INTO T_HOLZSORTE (KURZ) VALUES (N'ST')")
        Exec("INSERT INTO T_ME (KURZ) VALUES (N'Fm')")
        Exec("INSERT INTO HAB_KOPF (NAME, ID_ACL, ID_T_FWJ, BEMERKUNG_INTERN) VALUES (N'Hieb Nordhang', 1, 1, N'Abfuhr bis Mai')")
        ' This second list carries row 900, so the test can show the report prints only the list
        ' whose id is passed.
        Exec("INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Anderer Hieb', 1)")
        Exec("INSERT INTO HAB_LOS_KOPF (ID_HAB_KOPF, LOSNR, ID_ADR_WB) VALUES (1, N'L-7', 1)")
        Exec("INSERT INTO HAB (ID_HAB_KOPF, ID_LOS_KOPF, NUMMER, POLTER_NUMMER, ID_T_HOLZART, ID_T_HOLZSORTE, ID_T_ME, MENGE) VALUES (1, 1, N'101', N'P1', 1, 1, 1, 12.5)")
        Exec("INSERT INTO HAB (ID_HAB_KOPF, ID_LOS_KOPF, NUMMER, POLTER_NUMMER, ID_T_HOLZART, ID_T_HOLZSORTE, ID_T_ME, MENGE) VALUES (1, 1, N'102', N'P1', 1, 1, 1, 3.25)")
        Exec("INSERT INTO HAB (ID_HAB_KOPF, NUMMER, MENGE) VALUES (2, N'900', 1)")

        ' As the program asks C_Reports for it (no template: the designed layout).
        Dim lines As String() = Printed(CylaRa.C_Reports.Get_R_HAB("", "1"))

        ' Assert.Contains with a string array compares whole lines, so each value must stand alone
        ' on its exported line.
        Assert.Contains("Hieb Nordhang", lines)
        Assert.Contains("FWJ26", lines)
        Assert.Contains("L-7", lines)
        Assert.Contains("WB Huber", lines)
        Assert.Contains("101" & vbTab & "P1" & vbTab & "ST" & vbTab & "FI" & vbTab & vbTab & vbTab & "12.5" & vbTab & "Fm", lines)
        ' Both rows share ST and FI in lot L-7, so the sum line checked next is 12.5 + 3.25 =
        ' 15.75.
        Assert.Contains("102" & vbTab & "P1" & vbTab & "ST" & vbTab & "FI" & vbTab & vbTab & vbTab & "3.25" & vbTab & "Fm", lines)
        ' The sums per assortment and species of the lot.
        Assert.Contains("ST" & vbTab & "FI" & vbTab & vbTab & vbTab & "15.75" & vbTab & "Fm", lines)
        ' Only the list asked for.
        Assert.DoesNotContain("Anderer Hieb", lines)
        ' A prefix check catches row 900 however its remaining cells are laid out.
        Assert.DoesNotContain(lines, Function(l) l.StartsWith("900"))
    End Sub

    ''' <summary>
    ''' Builds one row of text cells in the order given, as the caller of Get_R_RechSo supplies the
    ''' timber table's caption and rows.
    ''' </summary>
    Private Shared Function TableRow(ParamArray texts As String()) As XRTableRow
        Dim row As New XRTableRow()
        For Each t In texts
            row.Cells.Add(New XRTableCell() With {.Text = t})
        Next
        Return row
    End Function

    <Fact>
    Public Sub Invoice_PrintsHeaderTimberRowsAndVatFromTheDatabase()
        Exec("INSERT INTO ADR (KURZ, FIRMA, STRASSE, PLZ, ORT) VALUES (N'SAEGE', N'Sägewerk Berger', N'Talweg 3', N'4020', N'Linz')")
        Exec("INSERT INTO T_ME (KURZ) VALUES (N'Fm')")
        Exec("INSERT INTO MELDUNGEN (NUMMER, TEXT, TEXT_GB) VALUES (N'IN-HV-04', N'Gesamtbetrag brutto', N'Total gross')")
        ' BRUTTOPREIS 1130.00 is the 1000.00 net price plus 13 % VAT of 130.00.
        Exec("INSERT INTO RECH_KOPF (ID_ACL, ID_ADR_KU, NUMMER, BERICHTART, DATUM_RECH, BRUTTOPREIS, SKONTO1) VALUES (1, 1, N'RE-2026-17', N'Rechnung', '2026-03-02', 1130.00, 2)")
        Exec("INSERT INTO RECH_HOLZ (ID_RECH_KOPF, MENGE, ID_T_ME, PREIS, MWST) VALUES (1, 12.5, 1, 1000.00, 13)")
        ' This row is flagged SUBTOTAL. If it were counted, the quantity would be 25 and the net
        ' 2.000,00, but the test expects 12,500 Fm and 1.000,00.
        Exec("INSERT INTO RECH_HOLZ (ID_RECH_KOPF, SUBTOTAL, MENGE, ID_T_ME, PREIS, MWST) VALUES (1, 1, 12.5, 1, 1000.00, 13)")

        ' As C_Rech.CreateRechnungDocument asks C_Reports for it (no template): the timber table's
        ' caption row and rows come from the caller, no goods rows.
        Dim holz As XRTableRow() = {TableRow("Menge", "Preis"), TableRow("12,5 Fm", "1.000,00")}
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' de-DE makes the date print as 02.03.2026 and amounts as 1.000,00. The Finally restores
        ' the thread's culture so later tests on this thread are unaffected.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Dim lines As String()
        Try
            lines = Printed(CylaRa.C_Reports.Get_R_RechSo("", "1", holz, New XRTableRow() {}, Nothing, 0, 0, 0))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try

        Assert.Contains("RE-2026-17", lines)
        Assert.Contains("02.03.2026", lines)
        Assert.Contains("Menge" & vbTab & "Preis", lines)
        Assert.Contains("12,5 Fm" & vbTab & "1.000,00", lines)
        ' The sums of the timber rows (the subtotal row left out) and the VAT per rate, from the database.
        Assert.Contains("12,500 Fm", lines)
        Assert.Contains("1.000,00", lines)
        Assert.Contains("13" & vbTab & "ja" & vbTab & "1.000,00", lines)
        ' EndsWith is used because the line opens with cells this test does not check. The VAT
        ' 130,00 is 13 % of 1.000,00.
        Assert.Contains(lines, Function(l) l.EndsWith("1.000,00" & vbTab & "13" & vbTab & "130,00"))
        ' The message text comes from the database, in the report's language.
        Assert.Contains("Gesamtbetrag brutto", lines)
    End Sub

    <Fact>
    Public Sub InvoiceSums_QuantitiesPerUnitWithoutSubtotals()
        ' Points DorlaVex.C_Data's shared instance at this database before SumHolzMengen runs.
        ' Dispose closes it again.
        DorlaVex.C_Data.Instance(_connStr)
        Exec("INSERT INTO T_ME (KURZ) VALUES (N'Fm')")
        Exec("INSERT INTO T_ME (KURZ) VALUES (N'Rm')")
        Exec("INSERT INTO RECH_KOPF (RE_NUMMER) VALUES (N'RE-1')")
        Exec("INSERT INTO RECH_HOLZ (ID_RECH_KOPF, MENGE, ID_T_ME, PREIS) VALUES (1, 10.25, 1, 500)")
        Exec("INSERT INTO RECH_HOLZ (ID_RECH_KOPF, MENGE, ID_T_ME, PREIS) VALUES (1, 2.25, 1, 120)")
        Exec("INSERT INTO RECH_HOLZ (ID_RECH_KOPF, MENGE, ID_T_ME, PREIS) VALUES (1, 4, 2, 80)")
        ' Without this subtotal row, Fm sums to 10.25 + 2.25 = 12.5, printed 12,500. Rm sums to 4,
        ' printed 4,000, and the units are joined by a comma and space.
        Exec("INSERT INTO RECH_HOLZ (ID_RECH_KOPF, SUBTOTAL, MENGE, ID_T_ME, PREIS) VALUES (1, 1, 12.5, 1, 620)")

        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Assert.Equal("12,500 Fm, 4,000 Rm", New CylaRa.C_R_Rech().SumHolzMengen(1))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub AddressReport_PrintsThePhoneNumberInItsPhoneField()
        ' TELEFON and TELEFAX hold different numbers, so finding 0711 123 shows the phone value,
        ' not the fax, fills the field.
        Exec("INSERT INTO ADR (KURZ, FIRMA, NAME, TELEFON, TELEFAX) VALUES (N'HUBER', N'Forstbetrieb Huber', N'Huber', N'0711 123', N'0711 999')")

        Dim lines As String() = Printed(CylaRa.C_Reports.Get_R_AdrDemo("", "1"))

        Assert.Contains("0711 123", lines)
    End Sub

End Class
