Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports System.IO

Public Class C_ExcelReader
    Public Shared Sub GetSheetvalue(ByVal docName As String, ByVal ResultFile As String)
        Using sw As StreamWriter = File.CreateText(ResultFile)
        Dim spreadDoc As SpreadsheetDocument = SpreadsheetDocument.Open(docName, False)

        Using spreadDoc
            Dim wbPart As WorkbookPart = spreadDoc.WorkbookPart
            Dim pk = wbPart.Workbook.Descendants(Of Sheet)
            Dim mySheet As Sheet = pk.Where(Function(s) s.Name = "ABIES").FirstOrDefault
            If mySheet Is Nothing Then
                'ABIES not found
                sw.WriteLine("1")
                GoTo Finish
            End If
            ' GetCellValue opens the file again by name, and it returns Nothing when the sheet is
            ' missing.
            If GetCellValue(docName, "ABIES", "J3") = "nein" Then
                'ABIES no calculation made
                sw.WriteLine("2")
                GoTo Finish
            End If
            Dim theSheet = CType(wbPart.GetPartById(mySheet.Id), WorksheetPart).Worksheet
            Dim sData = theSheet.GetFirstChild(Of SheetData)
            Dim strLine As String = ""
            Dim vCell As String = ""
            ' Each child of SheetData is a stored row, and empty rows are usually not stored, so
            ' inx counts stored rows rather than sheet row numbers.
            For inx = 0 To sData.ChildElements.Count - 1 Step 1
                ' Positions in l count only stored cells, so l(4) is the fifth stored cell and
                ' matches column E only when no earlier cell in the row is omitted.
                Dim l As List(Of Cell) = sData.ChildElements(inx).Elements(Of Cell)().ToList()
                ' A row with fewer than five stored cells is treated as having an empty fifth cell.
                If l.Count < 5 OrElse IsNothing(l(4).CellValue) Then
                    vCell = ""
                Else
                    vCell = l(4).CellValue.Text
                End If
                ' The first four stored rows are always copied; later rows only when their fifth
                ' stored cell holds a value.
                If inx < 4 Then
                    strLine = ""
                    For crange As Integer = 0 To l.Count - 1
                        vCell = RetValueCell(wbPart, l(crange))
                        ' Tabs, CRLF and line feeds inside a value are escaped so each row stays one
                        ' tab-separated line.
                        strLine &= IIf(crange = 0, "", vbTab) & vCell.Replace(vbTab, "<TAB>").Replace(vbCrLf, "<ENTER>").Replace(vbLf, "<ENTER>")
                    Next
                    sw.WriteLine(strLine)
                Else
                    If vCell <> "" Then
                        strLine = ""
                        For crange As Integer = 0 To l.Count - 1
                            vCell = RetValueCell(wbPart, l(crange))
                            strLine &= IIf(crange = 0, "", vbTab) & vCell.Replace(vbTab, "<TAB>").Replace(vbCrLf, "<ENTER>").Replace(vbLf, "<ENTER>")
                        Next
                        sw.WriteLine(strLine)
                    End If
                End If
            Next
        End Using
' Both GoTo and the normal flow end here, and leaving the Using block by GoTo still disposes the
' workbook.
Finish:
        sw.Close()
        sw.Dispose()
        End Using
    End Sub

    Public Shared Sub GetSheetHarvester(ByVal docName As String, ByVal ResultFile As String)
        Using sw As StreamWriter = File.CreateText(ResultFile)
        Using spreadDoc As SpreadsheetDocument = SpreadsheetDocument.Open(docName, False)
            Dim wbPart As WorkbookPart = spreadDoc.WorkbookPart
            Dim pk = wbPart.Workbook.Descendants(Of Sheet)
            Dim mySheet As Sheet = pk.Where(Function(s) s.Name = "Holzdaten").FirstOrDefault
            If mySheet Is Nothing Then
                sw.WriteLine("2") 'Tabelle Holzdaten nicht gefunden
                GoTo Finish
            End If
            Dim theSheet As SheetData = CType(wbPart.GetPartById(mySheet.Id), WorksheetPart).Worksheet.GetFirstChild(Of SheetData)
            Dim PRDra As String = GetCellValue(docName, "Holzdaten", "U7") 'Check PRDra version
            Dim TreeCount As String = GetCellValue(docName, "Holzdaten", "V5") 'Number of trees
            Dim xCol As String = GetCellValue(docName, "Holzdaten", "C7")

            If PRDra <> "PRDra V1.x" Then
                sw.WriteLine("1") 'no PRDra 1.x
                GoTo Finish
            End If
            If IsNumeric(TreeCount) = False Then
                sw.WriteLine("2") 'no Tree Count
                GoTo Finish
            End If
            ' Status 2 covers a missing sheet, a non-numeric count and a zero count alike.
            If CType(TreeCount, Double) = 0 Then
                sw.WriteLine("2") 'no trees (Number = zero)
                GoTo Finish
            End If
            If IsNumeric(xCol) = False Then
                sw.WriteLine("3") 'no records
                GoTo Finish
            End If
            If CType(xCol, Double) <> 1 Then
                sw.WriteLine("3") 'no records
                GoTo Finish
            End If
            ' CType rounds a fractional count, so 2.5 becomes 2.
            Dim lRow As Integer = CType(TreeCount, Integer)
            ' Rows are picked by their row number 10 to 9+TreeCount, so a TreeCount of 3 reads rows
            ' 10, 11 and 12. A row that is not stored gives a line of empty cells.
            For colName As Integer = 9 To (8 + lRow)
                Dim theRow = theSheet.Elements(Of Row)().FirstOrDefault(Function(r) r.RowIndex.Value = colName + 1)
                Dim l As List(Of Cell) = If(theRow Is Nothing, New List(Of Cell), theRow.Elements(Of Cell)().ToList())
                Dim strLine As String = ""
                Dim vCell As String = ""
                ' Reading starts at the second stored cell, and since crange is never 0, each line
                ' begins with a tab.
                For crange As Integer = 1 To 24
                    vCell = RetValueCell(wbPart, If(crange < l.Count, l(crange), Nothing))
                    strLine &= IIf(crange = 0, "", vbTab) & vCell.Replace(vbTab, "<TAB>").Replace(vbCrLf, "<ENTER>").Replace(vbLf, "<ENTER>")
                Next
                sw.WriteLine(strLine)
            Next
        End Using
Finish:
        sw.Close()
        sw.Dispose()
        End Using
    End Sub

    Private Shared Function RetValueCell(ByRef wbPart As WorkbookPart, ByRef theCell As Cell) As String
        Dim value As String = ""
        If IsNothing(theCell) Then
            Return ""
        End If
        ' Without a data type the stored text is returned as is, so numbers come back as written
        ' in the file.
        If theCell.DataType Is Nothing Then
            If Not IsNothing(theCell.CellValue) Then
                value = CType(theCell.CellValue, CellValue).Text
            End If
        Else
            ' Any other type, such as a number or date, yields an empty string.
            Select Case theCell.DataType.Value
                Case CellValues.Boolean
                    If Not IsNothing(theCell.CellValue) Then
                        value = theCell.CellValue.Text
                    End If
                Case CellValues.InlineString
                    If Not IsNothing(theCell.InlineString) Then
                        value = theCell.InlineString.InnerText
                    End If
                Case CellValues.String
                    value = CType(theCell.CellValue, CellValue).Text
                Case CellValues.SharedString
                    Dim stringTable As SharedStringTablePart = wbPart.GetPartsOfType(Of SharedStringTablePart)().FirstOrDefault()
                    If stringTable IsNot Nothing Then
                        ' For shared strings the cell text is an index into the workbook's string
                        ' table.
                        value = stringTable.SharedStringTable.ElementAt(Int32.Parse(theCell.InnerText)).InnerText
                    End If
            End Select
        End If
        Return value
    End Function

    ''' <summary>
    ''' Find a cell with a value
    ''' </summary>
    ''' <param name="fileName">Name of the Excel file</param>
    ''' <param name="sheetName">Name of the sheet</param>
    ''' <param name="addressName">Reference to the cell</param>
    ''' <returns>cell value or null</returns>
    Public Shared Function GetCellValue(ByVal fileName As String, ByVal sheetName As String, ByVal addressName As String) As String
        Dim value As String = Nothing

        ' Open the spreadsheet document for read-only access.
        Using document As SpreadsheetDocument = SpreadsheetDocument.Open(fileName, False)
            Dim wbPart As WorkbookPart = document.WorkbookPart

            ' Retrieve a reference to the sheet.
            Dim mySheet As Sheet = wbPart.Workbook.Descendants(Of Sheet)().Where(Function(s) s.Name = sheetName).FirstOrDefault()

            ' Check to see if our search was successful.
            If mySheet Is Nothing Then
                ' Nothing means the sheet is missing, while a missing cell gives an empty string.
                Return value
            End If

            ' Retrieve a reference to the worksheet part.
            Dim theSheet As Worksheet = CType(wbPart.GetPartById(mySheet.Id), WorksheetPart).Worksheet

            ' Use its Worksheet property to get a reference to the cell with the matched address.
            Dim theCell As Cell = theSheet.Descendants(Of Cell)().Where(Function(c) c.CellReference = addressName).FirstOrDefault()
            value = RetValueCell(wbPart, theCell)
        End Using

        Return value
    End Function

End Class
