' Round-trips the CyvaTra file helpers through temporary files. It covers XML config keys, xlsx
' cells and sheets, sheet exports to tab-separated text, and docx documents. C_ExcelWriter is
' driven as AddSheet, FileOpen, FileCell calls, then FileClose, and one test adds a sheet while
' the file is open. The written files are read back through C_ExcelReader or directly with the
' Open XML SDK. Every test deletes its files in a Finally.
Imports System.IO
Imports Xunit

Public Class CyvaTraTests

    ''' <summary>
    ''' The GUID in N format gives 32 hex digits without dashes, so tests don't share a path.
    ''' </summary>
    Private Shared Function TempFile(ext As String) As String
        Return Path.Combine(Path.GetTempPath(), "cyvatra_" & Guid.NewGuid.ToString("N") & ext)
    End Function

    <Fact>
    Public Sub IniValueIsWrittenAndReadBack_DefaultNeverOverwrites()
        Dim ini = TempFile(".config")
        Try
            CyvaTra.C_XML.IniXmlConfigOpen(ini)
            ' A new key takes the default; a later default leaves the stored value alone.
            Assert.Equal("10", CyvaTra.C_XML.IniXmlConfigKey("Zoom", "10", ini))
            CyvaTra.C_XML.SaveXmlConfigKey("Zoom", "25", ini)
            Assert.Equal("25", CyvaTra.C_XML.IniXmlConfigKey("Zoom", "10", ini))
            ' Without a default, an existing key returns its stored value and a missing key
            ' returns an empty string.
            Assert.Equal("25", CyvaTra.C_XML.IniXmlConfigKey("Zoom", ini))
            Assert.Equal("", CyvaTra.C_XML.IniXmlConfigKey("Fehlt", ini))
        Finally
            File.Delete(ini)
        End Try
    End Sub

    <Fact>
    Public Sub XlsxCellIsWrittenAndReadBack()
        Dim xlsx = TempFile(".xlsx")
        Try
            Dim writer As New CyvaTra.C_ExcelWriter(xlsx)
            writer.AddSheet("Polter/Liste")
            writer.FileOpen("", xlsx)
            writer.FileCell("B2", 0UI, "Fichte")
            writer.FileClose()

            ' AddSheet turns "/" into "_" in the sheet name.
            Assert.Equal("Fichte", CyvaTra.C_ExcelReader.GetCellValue(xlsx, "Polter_Liste", "B2"))
            ' A cell absent from an existing sheet reads as an empty string, while a sheet that
            ' does not exist gives Nothing, so callers can tell the two apart.
            Assert.Equal("", CyvaTra.C_ExcelReader.GetCellValue(xlsx, "Polter_Liste", "C9"))
            Assert.Null(CyvaTra.C_ExcelReader.GetCellValue(xlsx, "Fehlt", "B2"))
        Finally
            File.Delete(xlsx)
        End Try
    End Sub

    <Fact>
    Public Sub XlsxCellOfALaterColumnIsWrittenAfterTheRowsCells()
        Dim xlsx = TempFile(".xlsx")
        Try
            Dim writer As New CyvaTra.C_ExcelWriter(xlsx)
            writer.AddSheet("Polter")
            writer.FileOpen("", xlsx)
            writer.FileCell("B2", 0UI, "Fichte")
            ' As text, AA2 sorts before B2, so the expected order B2, AA2 shows cells are placed
            ' by column number, which SpreadsheetML requires within a row.
            writer.FileCell("AA2", 0UI, "Summe")
            writer.FileClose()

            Using doc = DocumentFormat.OpenXml.Packaging.SpreadsheetDocument.Open(xlsx, False)
                Dim cells = doc.WorkbookPart.WorksheetParts.First().Worksheet.Descendants(Of DocumentFormat.OpenXml.Spreadsheet.Cell)()
                Assert.Equal({"B2", "AA2"}, cells.Select(Function(c) c.CellReference.Value).ToArray())
            End Using
        Finally
            File.Delete(xlsx)
        End Try
    End Sub

    ''' <summary>An ABIES sheet with pA1 in A1 and "Blochholz" in B1, exported; returns the lines written.</summary>
    Private Shared Function AbiesLines(pA1 As String) As String()
        Dim xlsx = TempFile(".xlsx")
        Dim result = TempFile(".txt")
        Try
            Dim writer As New CyvaTra.C_ExcelWriter(xlsx)
            writer.AddSheet("ABIES")
            writer.FileOpen("", xlsx)
            writer.FileCell("A1", 0UI, pA1)
            writer.FileCell("B1", 0UI, "Blochholz")
            writer.FileClose()

            ' The tests below expect one output line per sheet row, with that row's cells joined
            ' by tabs.
            CyvaTra.C_ExcelReader.GetSheetvalue(xlsx, result)

            Return File.ReadAllLines(result)
        Finally
            File.Delete(xlsx)
            File.Delete(result)
        End Try
    End Function

    <Fact>
    Public Sub AbiesSheetWithShortRowsIsExported()
        ' Row 1 holds only A and B, so the line ends after Blochholz with no trailing tabs.
        Assert.Equal({"Fichte" & vbTab & "Blochholz"}, AbiesLines("Fichte"))
    End Sub

    <Fact>
    Public Sub AbiesCellWithLineBreakStaysOnItsRow()
        ' A line feed inside a cell is written as the marker <ENTER>, which keeps the exported row
        ' on a single line.
        Assert.Equal({"Fichte<ENTER>Tanne" & vbTab & "Blochholz"}, AbiesLines("Fichte" & vbLf & "Tanne"))
    End Sub

    <Fact>
    Public Sub XlsxSheetAddedWhileTheFileIsOpenIsSavedWithIt()
        Dim xlsx = TempFile(".xlsx")
        Try
            Dim writer As New CyvaTra.C_ExcelWriter(xlsx)
            writer.AddSheet("Polter")
            writer.FileOpen("", xlsx)
            writer.FileCell("B2", 0UI, "Fichte")
            ' This sheet is added after FileOpen. The checks below show it is saved after Polter,
            ' and Polter's cell B2 survives.
            writer.AddSheet("Summen")
            writer.FileClose()

            Using doc = DocumentFormat.OpenXml.Packaging.SpreadsheetDocument.Open(xlsx, False)
                Assert.Equal({"Polter", "Summen"}, doc.WorkbookPart.Workbook.Descendants(Of DocumentFormat.OpenXml.Spreadsheet.Sheet)().Select(Function(s) s.Name.Value).ToArray())
            End Using
            Assert.Equal("Fichte", CyvaTra.C_ExcelReader.GetCellValue(xlsx, "Polter", "B2"))
        Finally
            File.Delete(xlsx)
        End Try
    End Sub

    <Fact>
    Public Sub HarvesterSheetWithoutItsEmptyRowsIsExported()
        Dim xlsx = TempFile(".xlsx")
        Dim result = TempFile(".txt")
        Try
            ' Only rows 5, 7, 10 and 11 hold values, so the empty rows are not stored.
            Dim writer As New CyvaTra.C_ExcelWriter(xlsx)
            writer.AddSheet("Holzdaten")
            writer.FileOpen("", xlsx)
            writer.FileCell("V5", 0UI, "2")
            writer.FileCell("C7", 0UI, "1")
            writer.FileCell("U7", 0UI, "PRDra V1.x")
            writer.FileCell("A10", 0UI, "1")
            writer.FileCell("B10", 0UI, "Fichte")
            writer.FileCell("A11", 0UI, "2")
            writer.FileCell("B11", 0UI, "Tanne")
            writer.FileClose()

            ' Only rows 10 and 11 reach the output, and rows 5 and 7 are left out even though they
            ' hold values. Column A's numbers do not appear either, so each line starts with an
            ' empty field.
            CyvaTra.C_ExcelReader.GetSheetHarvester(xlsx, result)

            ' The leading empty field, the tree name and 23 more tabs give 25 tab-separated fields
            ' per line.
            Dim rest As New String(CChar(vbTab), 23)
            Assert.Equal({vbTab & "Fichte" & rest, vbTab & "Tanne" & rest}, File.ReadAllLines(result))
        Finally
            File.Delete(xlsx)
            File.Delete(result)
        End Try
    End Sub

    <Fact>
    Public Sub DocxContentGoesBeforeTheSectionProperties()
        Dim docx = TempFile(".docx")
        Dim msg As String = ""
        Try
            Dim doc As New CyvaTra.C_Docx
            ' DocumentNew reports its error through msg, which becomes the assertion's message on
            ' failure.
            Assert.True(doc.DocumentNew("", docx, msg), msg)
            doc.LineLeft(10, "Polterliste")
            doc.PageBreak()
            Dim body = doc.ObjDocument.MainDocumentPart.Document.Body
            ' Word requires SectionProperties to stay the body's last child, so LineLeft and
            ' PageBreak must insert before it rather than append.
            Assert.IsType(Of DocumentFormat.OpenXml.Wordprocessing.SectionProperties)(body.LastChild)
            Assert.True(doc.DocumentSave(msg), msg)
        Finally
            File.Delete(docx)
        End Try
    End Sub

    <Fact>
    Public Sub DocxVariableParagraphIsReplaced()
        Dim docx = TempFile(".docx")
        Dim msg As String = ""
        Try
            Dim doc As New CyvaTra.C_Docx
            Assert.True(doc.DocumentNew("", docx, msg), msg)
            doc.LineLeft(10, "HOLZART")
            doc.LineLeft(10, "Menge: 12 fm")
            Assert.True(doc.DocumentSave(msg), msg)

            Dim doc2 As New CyvaTra.C_Docx
            Assert.True(doc2.DocumentOpen(docx, msg), msg)
            ' The lower-case name still matches the paragraph HOLZART, and that whole paragraph is
            ' replaced while the other stays as it was.
            doc2.VariableUpdate("holzart", "Fichte")
            ' The text is read before saving. InnerText joins paragraphs with no separator, which
            ' is why Fichte and Menge run together in the expected text.
            Dim text = doc2.ObjDocument.MainDocumentPart.Document.Body.InnerText
            Assert.True(doc2.DocumentSave(msg), msg)

            Assert.Equal("FichteMenge: 12 fm", text)
        Finally
            File.Delete(docx)
        End Try
    End Sub

End Class
