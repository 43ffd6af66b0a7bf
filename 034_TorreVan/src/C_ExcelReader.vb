' Exports worksheet contents from an Excel workbook into a tab-separated text file, or writes a
' single status code instead when a check fails. Each of the two public routines creates the
' result file, opens the workbook read-only and finds a named sheet. It then reads control cells
' through GetCellValue, which opens the same file again for each lookup. Finally it walks the
' sheet's row elements and converts each stored cell to text through RetValueCell. Because the
' result file is created first, it is truncated even when opening the workbook fails.
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Public Class C_ExcelReader
    ''' <summary>
    ''' Writes "1" when sheet ABIES is absent and "2" when its cell J3 reads exactly "nein".
    ''' Otherwise it writes one line per stored row.
    ''' </summary>
    Public Sub GetSheetvalue(ByVal docName As String, ByVal ResultFile As String)
        Using ExcelStreamWriter As System.IO.StreamWriter = System.IO.File.CreateText(ResultFile)
        Using spreadDoc As SpreadsheetDocument = SpreadsheetDocument.Open(docName, False)
            Dim bookPart As WorkbookPart = spreadDoc.WorkbookPart
            Dim foundSheet As Sheet = bookPart.Workbook.Descendants(Of Sheet)().Where(Function(s) s.Name = "ABIES").FirstOrDefault()
            Dim vstr As String
            Dim rstr As String
            If foundSheet Is Nothing Then
                ExcelStreamWriter.WriteLine("1")
            Else
                ' GetCellValue opens the workbook a second time while spreadDoc is still open;
                ' both opens are read-only.
                If GetCellValue(docName, "ABIES", "J3") = "nein" Then
                    ExcelStreamWriter.WriteLine("2")
                Else
                    Dim ws As Worksheet = DirectCast(bookPart.GetPartById(foundSheet.Id), WorksheetPart).Worksheet
                    Dim sheetRows As SheetData = ws.GetFirstChild(Of SheetData)()
                    ' The loop counts row elements stored in SheetData, not sheet row numbers. If
                    ' only rows 1, 2, 3 and 7 are stored, i = 3 is row 7, and rows the file does
                    ' not store never appear.
                    For i As Integer = 0 To sheetRows.ChildElements.Count - 1
                        Dim lCell As List(Of Cell) = sheetRows.ChildElements(i).Elements(Of Cell)().ToList()
                        ' lCell(4) is the fifth stored cell in the row; a row with fewer stored
                        ' cells counts as empty there. From the fifth row element on, rows where
                        ' that cell is empty are skipped. The first four rows are always written.
                        If lCell.Count < 5 OrElse IsNothing(lCell(4).CellValue) Then rstr = "" Else rstr = lCell(4).CellValue.Text

                        If i >= 4 AndAlso rstr = "" Then
                            Continue For
                        End If


                        vstr = ""
                        ' A column with no stored cell adds no tab, so later values shift left on
                        ' that line.
                        For y As Integer = 0 To lCell.Count - 1
                            rstr = RetValueCell(bookPart, lCell(y))
                            ' Tabs, CRLFs and line feeds are replaced so that each row stays on one line with
                            ' its columns aligned.
                            vstr = vstr & IIf(y = 0, "", vbTab) & rstr.Replace(vbTab, "<TAB>").Replace(vbCrLf, "<ENTER>").Replace(vbLf, "<ENTER>")
                        Next
                        ExcelStreamWriter.WriteLine(vstr)
                    Next
                End If
            End If
        End Using
        ExcelStreamWriter.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Writes "2" when sheet Holzdaten is absent, "1" when U7 is not exactly "PRDra V1.x", "2" when
    ''' V5 is not a nonzero number and "3" when C7 is not the number 1. Only when every check passes
    ''' does it dump V5 rows.
    ''' </summary>
    Public Sub GetSheetHarvester(ByVal docName As String, ByVal ResultFile As String)
        Using ExcelStreamWriter As System.IO.StreamWriter = System.IO.File.CreateText(ResultFile)
        Dim sName As String
        Using spreadDoc As SpreadsheetDocument = SpreadsheetDocument.Open(docName, False)
            Dim bookPart As WorkbookPart = spreadDoc.WorkbookPart
            Dim foundSheet As Sheet = bookPart.Workbook.Descendants(Of Sheet)().Where(Function(s) s.Name = "Holzdaten").FirstOrDefault()
            Dim result As String
            If foundSheet Is Nothing Then
                ExcelStreamWriter.WriteLine("2")
            Else
                Dim ws As Worksheet = DirectCast(bookPart.GetPartById(foundSheet.Id), WorksheetPart).Worksheet
                Dim sheetRows As SheetData = ws.GetFirstChild(Of SheetData)()
                'Plausibilität Holzernte
                Dim Check As String
                Check = GetCellValue(docName, "Holzdaten", "U7")
                Dim quantAbt As String = GetCellValue(docName, "Holzdaten", "V5")
                Dim xWork As String = GetCellValue(docName, "Holzdaten", "C7")

                If Check <> "PRDra V1.x" Then
                    ExcelStreamWriter.WriteLine("1")
                Else
                    If IsNumeric(quantAbt) = False Then
                        ExcelStreamWriter.WriteLine("2")
                    ElseIf CDbl(quantAbt) = 0 Then
                        ExcelStreamWriter.WriteLine("2")
                    ElseIf IsNumeric(xWork) = False Then
                        ExcelStreamWriter.WriteLine("3")
                    ElseIf CDbl(xWork) <> 1 Then
                        ExcelStreamWriter.WriteLine("3")
                    Else
                        ' With V5 = 3, i runs 9, 10, 11, the 10th to 12th stored row elements. The
                        ' sheet must store at least 9 + V5 row elements. CInt rounds to even, so
                        ' 2.5 gives 2, and a negative count writes nothing.
                        For i As Integer = 9 To 8 + CInt(quantAbt)
                            Dim lCell As List(Of Cell) = sheetRows.ChildElements(i).Elements(Of Cell)().ToList()


                            sName = ""
                            ' Cells come from a list of stored cells, so index 1 to 24 means the
                            ' 2nd to 25th cells present in the row, not fixed columns. Cells a
                            ' row does not store are written empty.
                            For x As Integer = 1 To 24
                                result = RetValueCell(bookPart, If(x < lCell.Count, lCell(x), Nothing))
                                ' Since x starts at 1, the IIf never yields "" and every line
                                ' begins with a tab followed by 24 fields.
                                sName = sName & IIf(x = 0, "", vbTab) & result.Replace(vbTab, "<TAB>").Replace(vbCrLf, "<ENTER>").Replace(vbLf, "<ENTER>")
                            Next
                            ExcelStreamWriter.WriteLine(sName)
                        Next
                    End If
                End If
            End If
        End Using
        ExcelStreamWriter.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Returns "" for a missing cell. Untyped cells give the raw stored text, so numbers and dates
    ''' appear as their stored numeric form.
    ''' </summary>
    Private Function RetValueCell(ByRef wbPart As WorkbookPart, ByRef theCell As Cell) As String
        Dim sValue As String = ""
        If theCell Is Nothing Then
        Else
            If theCell.DataType Is Nothing Then
                If Not theCell.CellValue Is Nothing Then
                    sValue = theCell.CellValue.Text
                End If
            Else
                ' String, SharedString, Boolean and inline string types are read. Other typed
                ' cells come back as "".
                Select Case theCell.DataType.Value
                    Case CellValues.Boolean
                        If Not theCell.CellValue Is Nothing Then sValue = theCell.CellValue.Text
                    Case CellValues.InlineString
                        If Not theCell.InlineString Is Nothing Then sValue = theCell.InlineString.InnerText
                    Case CellValues.String
                        sValue = theCell.CellValue.Text
                    Case CellValues.SharedString
                        Dim stringTable As SharedStringTablePart = wbPart.GetPartsOfType(Of SharedStringTablePart)().FirstOrDefault()
                        If stringTable IsNot Nothing Then
                            ' The cell's text is a zero-based index into the shared string table;
                            ' a stored "5" returns the sixth entry's full text, including all
                            ' runs.
                            sValue = stringTable.SharedStringTable.ElementAt(Integer.Parse(theCell.InnerText)).InnerText
                        End If
                End Select
            End If
        End If

        Return sValue
    End Function

    ''' <summary>
    ''' Returns Nothing when the sheet is missing, and "" when the sheet exists but no cell has
    ''' exactly that reference, such as "J3".
    ''' </summary>
    Public Function GetCellValue(ByVal fileName As String, ByVal sheetName As String, ByVal addressName As String) As String

        Dim value As String = Nothing

        Using Document As SpreadsheetDocument = SpreadsheetDocument.Open(fileName, False)


            'Selekt für Inhalt
            Dim bookPart As WorkbookPart = Document.WorkbookPart

            Dim sheets As IEnumerable(Of Sheet) = bookPart.Workbook.Descendants(Of Sheet)().Where(Function(s) s.Name = sheetName)

            Dim foundSheet As Sheet = sheets.FirstOrDefault()
            If foundSheet Is Nothing Then Return value
            Dim wsPart As WorksheetPart = DirectCast(bookPart.GetPartById(foundSheet.Id), WorksheetPart)

            ' Every cell in the worksheet is scanned until the first match, and the workbook is
            ' reopened on each call, so repeated lookups cost a full open each time.
            Dim cells As IEnumerable(Of Cell) = wsPart.Worksheet.Descendants(Of Cell)().Where(Function(c) c.CellReference = addressName)

            Dim foundCell As Cell = cells.FirstOrDefault()

            value = RetValueCell(bookPart, foundCell)

        End Using
        Return value
    End Function
End Class
