' Checks that the WfpNGxml.C_XML export methods write DataTable rows into an XML file begun by
' CyvaTra.C_XML.CreateXMLHead. Each test writes to its own temporary file, reloads it with
' XDocument.Load and reads the first entry under the root's DATA element. The Finally block
' deletes the file whether or not the asserts pass.
Imports System.IO
Imports Xunit

Public Class WfpNGxmlTests

    <Fact>
    Public Sub AddressWithBankIsExportedToXml()
        Dim xmlFile = Path.Combine(Path.GetTempPath(), "wfpngxml_" & Guid.NewGuid.ToString("N") & ".xml")
        Try
            Dim doc As XDocument = Nothing
            CyvaTra.C_XML.CreateXMLHead(doc, xmlFile, "Test", "ADRESSES", "EXPORT", "tester", "")

            Dim adr As New DataTable
            adr.Columns.Add("GUID", GetType(String))
            adr.Columns.Add("NAME", GetType(String))
            adr.Columns.Add("ORT", GetType(String))
            adr.Columns.Add("ERSTELLT", GetType(DateTime))
            ' ORT is DBNull and is expected as an empty element. ERSTELLT 2024-03-05 14:07:09 is
            ' expected as "05.03.2024 14:07:09" (day.month.year, 24-hour clock).
            adr.Rows.Add("g-1", "Forstbetrieb Tann", DBNull.Value, New DateTime(2024, 3, 5, 14, 7, 9))
            WfpNGxml.C_XML.CreateXMLAdresses(doc, xmlFile, 0, adr)

            Dim bank As New DataTable
            bank.Columns.Add("IBAN", GetType(String))
            bank.Rows.Add("DE00123")
            ' This call is given the same 0 as the address call, and its row ends up in an
            ' ADR_BANK element inside that ADR entry.
            WfpNGxml.C_XML.CreateXMLAdressesBank(doc, xmlFile, 0, bank)

            Dim entry = XDocument.Load(xmlFile).Root.Element("DATA").Element("ADR")
            Assert.Equal("Forstbetrieb Tann", entry.Element("NAME").Value)
            Assert.Equal("", entry.Element("ORT").Value)
            Assert.Equal("05.03.2024 14:07:09", entry.Element("ERSTELLT").Value)
            Assert.Equal("DE00123", entry.Element("ADR_BANK").Element("IBAN").Value)
        Finally
            File.Delete(xmlFile)
        End Try
    End Sub

    <Fact>
    Public Sub GeoPositionRowIsExportedToXml()
        Dim xmlFile = Path.Combine(Path.GetTempPath(), "wfpngxml_" & Guid.NewGuid.ToString("N") & ".xml")
        Try
            Dim doc As XDocument = Nothing
            CyvaTra.C_XML.CreateXMLHead(doc, xmlFile, "Test", "GEO_POSITION", "EXPORT", "tester", "")

            Dim geo As New DataTable
            geo.Columns.Add("ID", GetType(Integer))
            geo.Columns.Add("BEZEICHNUNG", GetType(String))
            geo.Columns.Add("GEO_TEXT", GetType(String))
            geo.Columns.Add("ERFASST", GetType(DateTime))
            geo.Rows.Add(3, "Polter 12", DBNull.Value, New DateTime(2025, 11, 2, 8, 30, 0))
            geo.Rows.Add(4, "Polter 13", "POINT (11.5 48.2)", DBNull.Value)
            ' The table has two rows and 1 is passed. The first GEO element read back holds the
            ' second row (ID 4), whose DBNull ERFASST is expected as an empty element.
            WfpNGxml.C_XML.CreateXMLGEO_POSITION(doc, xmlFile, 1, geo)

            Dim entry = XDocument.Load(xmlFile).Root.Element("DATA").Element("GEO")
            Assert.Equal("4", entry.Element("ID").Value)
            Assert.Equal("Polter 13", entry.Element("BEZEICHNUNG").Value)
            Assert.Equal("POINT (11.5 48.2)", entry.Element("GEO_TEXT").Value)
            Assert.Equal("", entry.Element("ERFASST").Value)
        Finally
            File.Delete(xmlFile)
        End Try
    End Sub

End Class
