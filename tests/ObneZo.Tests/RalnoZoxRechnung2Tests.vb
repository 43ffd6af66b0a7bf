' Checks that RalnoZo.Gen.GenXML turns an invoice header table, a line table and an empty
' allowance table into a UBL invoice file. The test checks GenXML's return codes for a wrong gross
' amount, a correct one and a schema failure, and reads the written file back with LINQ to XML.
' While generating, the working directory is moved to the test assembly's folder, and it is
' restored in Finally. The temporary output folder is deleted there too.
Imports System.IO
Imports System.Xml.Linq
Imports Xunit

Public Class RalnoZoxRechnung2Tests

    ''' <summary>
    ''' UBL namespace URIs. Each is turned into an XNamespace so that elements can be looked up by
    ''' their qualified names.
    ''' </summary>
    Private Const Cbc As String = "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"
    Private Const Cac As String = "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"
    Private Const Inv As String = "urn:oasis:names:specification:ubl:schema:xsd:Invoice-2"

    ''' <summary>
    ''' Builds an empty table from three name groups: decimal columns, then date columns, then
    ''' string columns. An empty array adds no columns of that type. A name repeated across the
    ''' groups makes Columns.Add throw. Columns the test never sets stay DBNull in new rows.
    ''' </summary>
    Private Shared Function NewTable(ByVal pDecimals As String(), ByVal pDates As String(), ByVal pStrings As String()) As DataTable
        Dim lTable As New DataTable
        For Each lName In pDecimals : lTable.Columns.Add(lName, GetType(Decimal)) : Next
        For Each lName In pDates : lTable.Columns.Add(lName, GetType(Date)) : Next
        For Each lName In pStrings : lTable.Columns.Add(lName, GetType(String)) : Next
        Return lTable
    End Function

    <Fact>
    Public Sub GenXML_WritesInvoiceWithTotalsTaxAndLines()
        ' Uses a fresh GUID folder ("N" format gives 32 hex digits with no dashes), so concurrent
        ' or repeated runs never share an output file.
        Dim lDir As String = Path.Combine(Path.GetTempPath(), "xr2_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(lDir)
        ' GenXML reads the UBL schema files shipped with 035 from UblXSD beside the program (here the
        ' test assembly), by paths relative to the working directory.
        Dim lOldDir As String = Environment.CurrentDirectory
        ' Environment.CurrentDirectory is process-wide state. The Finally block restores it so
        ' that later tests resolve relative paths as before.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Try
            ' Header table. The generator reads it by these column names. Only the first row is
            ' set, and the unset columns remain DBNull.
            Dim dtRech = NewTable({}, {"BT2", "BT7", "BT9", "BT72", "BT73", "BT74"},
                {"BT1", "BT3", "BT5", "BT10", "BT11", "BT12", "BT13", "BT17", "BT19", "BT20", "BT22", "BT27", "BT31", "BT32", "BT35", "BT37", "BT38", "BT40",
                 "BT41", "BT42", "BT43", "BT44", "BT48", "BT49", "BT50", "BT52", "BT53", "BT55", "BT56", "BT57", "BT58", "BT81", "BT83", "BT84", "BT85", "BT86"})
            Dim r = dtRech.NewRow()
            r("BT1") = "R-2026-0042" : r("BT2") = New Date(2026, 3, 2) : r("BT3") = "380" : r("BT5") = "EUR" : r("BT10") = "04011000-12345-03"
            r("BT27") = "Forstbetrieb Muster GmbH" : r("BT31") = "DE123456789" : r("BT35") = "Waldweg 1" : r("BT37") = "Eichstadt" : r("BT38") = "12345" : r("BT40") = "DE"
            r("BT44") = "Sägewerk Beispiel KG" : r("BT48") = "DE987654321" : r("BT52") = "Holzhausen" : r("BT55") = "DE"
            r("BT81") = "58" : r("BT84") = "DE02120300000000202051"
            dtRech.Rows.Add(r)

            ' Line table with a single row. The row sets a quantity of 10, an amount of 200, a
            ' rate of 19 and a unit code. The asserted totals below come from these values: tax 38
            ' = 200 × 19 %, payable 238.
            Dim dtItem = NewTable({"BT129", "BT131", "BT136", "BT138", "BT141", "BT146", "BT152"}, {},
                {"BT120", "BT121", "BT130", "BT139", "BT144", "BT151", "BT153", "BT154", "BT155"})
            dtItem.Rows.Add(dtItem.NewRow())
            With dtItem.Rows(0)
                .Item("BT129") = 10D : .Item("BT130") = "MTQ" : .Item("BT131") = 200D : .Item("BT146") = 20D
                .Item("BT151") = "S" : .Item("BT152") = 19D : .Item("BT153") = "Fichte Stammholz"
            End With
            ' The allowance table has columns but no rows, so nothing is added to or taken from
            ' the line amount.
            Dim dtAbschlag = NewTable({"BT92", "BT96"}, {}, {"BT95", "BT97", "BT120", "BT121"})

            Dim lOut As String = Path.Combine(lDir, "rechnung.xml")
            Dim lGen As New RalnoZo.Gen("", "test", "")
            ' 200.00 net + 19 % VAT = 238.00; any other gross price is refused before XML is built.
            Assert.Equal(3, lGen.GenXML(dtRech, dtItem, dtAbschlag, lOut, 237D, New ArrayList()))
            ' Return code 1 is success. The file at lOut is written only by this call, because the
            ' call with 237 is refused before any XML is built.
            Assert.Equal(1, lGen.GenXML(dtRech, dtItem, dtAbschlag, lOut, 238D, New ArrayList()))

            Dim x = XDocument.Load(lOut).Root
            Dim b As XNamespace = Cbc, a As XNamespace = Cac
            Assert.Equal(XName.Get("Invoice", Inv), x.Name)
            Assert.Equal("R-2026-0042", x.Element(b + "ID").Value)
            Assert.Equal("2026-03-02", x.Element(b + "IssueDate").Value)
            Assert.Equal("380", x.Element(b + "InvoiceTypeCode").Value)
            Assert.Equal("Forstbetrieb Muster GmbH", x.Element(a + "AccountingSupplierParty").Descendants(b + "RegistrationName").First().Value)
            Assert.Equal("DE987654321", x.Element(a + "AccountingCustomerParty").Descendants(b + "CompanyID").First().Value)
            Dim lTax = x.Element(a + "TaxTotal")
            Assert.Equal(38D, Decimal.Parse(lTax.Element(b + "TaxAmount").Value, Globalization.CultureInfo.InvariantCulture))
            ' The percent may be written with trailing zeros, for example "19.00". Trimming the
            ' zeros and then the dot leaves "19".
            Assert.Equal("19", lTax.Descendants(b + "Percent").First().Value.TrimEnd("0"c).TrimEnd("."c))
            Dim lTotal = x.Element(a + "LegalMonetaryTotal")
            Assert.Equal(200D, Decimal.Parse(lTotal.Element(b + "TaxExclusiveAmount").Value, Globalization.CultureInfo.InvariantCulture))
            Assert.Equal(238D, Decimal.Parse(lTotal.Element(b + "PayableAmount").Value, Globalization.CultureInfo.InvariantCulture))
            Assert.Equal("EUR", lTotal.Element(b + "PayableAmount").Attribute("currencyID").Value)
            Dim lLine = x.Element(a + "InvoiceLine")
            Assert.Equal("MTQ", lLine.Element(b + "InvoicedQuantity").Attribute("unitCode").Value)
            Assert.Equal("Fichte Stammholz", lLine.Element(a + "Item").Element(b + "Name").Value)
            ' After a successful run, errSepa stays empty. The failing call below fills it.
            Assert.Equal("", lGen.errSepa)

            ' Without an invoice number the required cbc:ID is missing: the schema refuses the invoice.
            r("BT1") = ""
            ' Return code 9 means schema validation refused the file. The assertion expects
            ' errSepa to name IssueDate, the element reached where the missing ID was required.
            Assert.Equal(9, lGen.GenXML(dtRech, dtItem, dtAbschlag, lOut, 238D, New ArrayList()))
            Assert.Contains("IssueDate", lGen.errSepa)
        Finally
            ' The directory is restored before the delete, so the deletion runs with the caller's
            ' working directory back in place.
            Environment.CurrentDirectory = lOldDir
            Directory.Delete(lDir, True)
        End Try
    End Sub

End Class
