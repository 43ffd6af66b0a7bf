' Produces .xlsx workbooks through the Open XML SDK in two ways. The export path turns a
' DataTable, a DataGridView or a list of three-value items into a DataTable, and RunExport
' normalises per-column formats and headers. AddSheet then creates or extends the file,
' ExportDataTable or AddRow buffer Row elements in _arrRow, and the rows reach the last worksheet
' part only when SaveSheet runs. The template path opens or copies a file with FileOpen and keeps
' the package, its last worksheet part and its shared-string part in fields. FileStyle functions
' create cell formats, FileCell and RowBorders write single cells, and FileClose must run to save
' and release the package. Helper functions convert between column letters and 1-based column
' numbers and find or insert cells in column order.
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports System.IO

Imports System.Xml
Imports System.Xml.Linq
Imports Document = DocumentFormat.OpenXml.Wordprocessing.Document

Imports Paragraph = DocumentFormat.OpenXml.Wordprocessing.Paragraph
Imports ListItem = DocumentFormat.OpenXml.Wordprocessing.ListItem

Imports System.Data

Imports System.Security.Cryptography

Imports System.Text
Imports System.Text.RegularExpressions


Partial Public Class C_ExcelWriter
    ''' <summary>
    ''' The class has two modes. AddSheet, AddRow and SaveSheet open and close the file on each
    ''' call. FileOpen through FileClose keep one document open in spreadSheet and write to its last
    ''' worksheet part; AddSheet in between adds its sheet to that open document.
    ''' </summary>
    Private _filename As String
    ''' <summary>
    ''' True once a file exists for AddSheet to extend. The first AddSheet call and FileOpen set it,
    ''' and nothing resets it, so every later AddSheet call on the same instance appends a sheet
    ''' instead of recreating the file.
    ''' </summary>
    Private _ExistsFirstSheet As Boolean
    ''' <summary>
    ''' Rows waiting for SaveSheet, as Row elements in sheet order. Count+1 is the row number the
    ''' next header row or AddRow row receives. AddSheet and SaveSheet replace it with an empty
    ''' list.
    ''' </summary>
    Private _arrRow As New ArrayList()

    ''' <summary>
    ''' Package held open between FileOpen and FileClose, Nothing otherwise. AddSheet checks it to
    ''' decide whether to open the file itself.
    ''' </summary>
    Private spreadSheet As SpreadsheetDocument
    ''' <summary>
    ''' Worksheet that FileCell, RowBorders, ColumnWidth and Protect write to; FileOpen sets it to
    ''' the last worksheet part.
    ''' </summary>
    Private worksheetPart As WorksheetPart
    ''' <summary>
    ''' Shared-string table used by the styled FileCell overload; FileOpen reuses the first existing
    ''' one or adds one.
    ''' </summary>
    Private shareStringPart As SharedStringTablePart

    ''' <summary>
    ''' Only records the target path; the file is not touched until AddSheet or FileOpen.
    ''' </summary>
    Public Sub New(filename As String)
        _filename = filename
        _ExistsFirstSheet = False
    End Sub
    Public Sub SetSheet()

        For i = 0 To spreadSheet.WorkbookPart.WorksheetParts.Count - 1

        Next

    End Sub
    ''' <summary>
    ''' Adds a worksheet named SheetName, either by creating the whole file or by appending a sheet
    ''' to the existing workbook. Rows still buffered and not yet saved are discarded.
    ''' </summary>
    Public Sub AddSheet(SheetName As String)

        _arrRow = New ArrayList()

        ' Double quotes are dropped, slashes become underscores and the result is cut to 31
        ' characters, e.g. Sales/2020 "A" becomes Sales_2020 A.
        SheetName = SheetName.Replace("""", "")
        SheetName = SheetName.Replace("/", "_")
        SheetName = Left(SheetName, 31)

        ' FileOpen also sets this flag, so AddSheet after FileOpen takes the Else branch and
        ' appends to the document that FileOpen holds open.
        If Not _ExistsFirstSheet Then
            _ExistsFirstSheet = True

            ' SpreadsheetDocument.Create replaces any file already at _filename, so the first
            ' AddSheet starts from an empty workbook.
            Using document As SpreadsheetDocument = SpreadsheetDocument.Create(_filename, DocumentFormat.OpenXml.SpreadsheetDocumentType.Workbook)

                Dim workbookpart As WorkbookPart = document.AddWorkbookPart()

                ' Writes a shared-string table with no entries as raw XML straight into the new
                ' part's stream.
                AddPartXml(workbookpart.AddNewPart(Of SharedStringTablePart)(), "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?> <sst xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""> </sst>")
                Dim xDoc As XDocument = New XDocument(New XDeclaration("1.0", "UTF-8", "yes"))



                Dim root As XElement = New XElement(XName.Get("styleSheet", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                root.Add(New XAttribute(XName.Get("xmlns", ""), "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))

                Dim numFmts = New XElement(XName.Get("numFmts", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")) 'numFmts
                numFmts.Add(New XAttribute(XName.Get("count", ""), "8"))
                Dim numFmt As XElement = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId", ""), "1"))
                numFmt.Add(New XAttribute(XName.Get("formatCode", ""), "#,##0.00\ ""EUR"";\-#,##0.00\ ""EUR"""))
                numFmts.Add(numFmt)


                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId", ""), "2"))
                numFmt.Add(New XAttribute(XName.Get("formatCode", ""), "[$-F800]dddd\,\ mmmm\ dd\,\ yyyy"))
                numFmts.Add(numFmt)

                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId", ""), "3"))
                numFmt.Add(New XAttribute(XName.Get("formatCode", ""), "[$-407]dd/mm/yyyy"))
                numFmts.Add(numFmt)

                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId", ""), "4"))
                numFmt.Add(New XAttribute(XName.Get("formatCode", ""), "0"))
                numFmts.Add(numFmt)

                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId", ""), "5"))
                numFmt.Add(New XAttribute(XName.Get("formatCode", ""), "0.0"))
                numFmts.Add(numFmt)

                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId", ""), "6"))
                numFmt.Add(New XAttribute(XName.Get("formatCode", ""), "0.00"))
                numFmts.Add(numFmt)

                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId", ""), "7"))
                numFmt.Add(New XAttribute(XName.Get("formatCode", ""), "0.000"))
                numFmts.Add(numFmt)


                numFmt = New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))
                numFmt.Add(New XAttribute(XName.Get("numFmtId", ""), "8"))
                numFmt.Add(New XAttribute(XName.Get("formatCode", ""), "0.0000"))
                numFmts.Add(numFmt)

                root.Add(numFmts)

                Dim fonts As XElement = New XElement(XName.Get("fonts", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")) 'fonts
                fonts.Add(New XAttribute(XName.Get("count", ""), "1"))
                fonts.Add(New XElement(XName.Get("font", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")))
                root.Add(fonts)

                Dim fills As XElement = New XElement(XName.Get("fills", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")) 'Fills
                fills.Add(New XAttribute(XName.Get("count", ""), "1"))
                fills.Add(New XElement(XName.Get("fill", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")))
                root.Add(fills)

                Dim borders As XElement = New XElement(XName.Get("borders", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")) 'Borders
                borders.Add(New XAttribute(XName.Get("count", ""), "1"))
                borders.Add(New XElement(XName.Get("border", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")))
                root.Add(borders)

                Dim cellXfs As XElement = New XElement(XName.Get("cellXfs", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")) 'Cell Styles
                cellXfs.Add(New XAttribute(XName.Get("count", ""), "8"))
                cellXfs.Add(New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")))

                Dim xf As XElement = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")) 'Cuntom Format 1
                xf.Add(New XAttribute(XName.Get("numFmtId", ""), "1"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat", ""), "1"))
                xf.Add(New XAttribute(XName.Get("fontId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("fillId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("borderId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("xfId", ""), "0"))
                cellXfs.Add(xf)


                xf = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")) 'Cuntom Format 2
                xf.Add(New XAttribute(XName.Get("numFmtId", ""), "2"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat", ""), "1"))
                xf.Add(New XAttribute(XName.Get("fontId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("fillId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("borderId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("xfId", ""), "0"))
                cellXfs.Add(xf)

                xf = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")) 'Cuntom Format 3
                xf.Add(New XAttribute(XName.Get("numFmtId", ""), "3"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat", ""), "1"))
                xf.Add(New XAttribute(XName.Get("fontId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("fillId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("borderId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("xfId", ""), "0"))
                cellXfs.Add(xf)

                xf = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")) 'Cuntom Format 4
                xf.Add(New XAttribute(XName.Get("numFmtId", ""), "4"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat", ""), "1"))
                xf.Add(New XAttribute(XName.Get("fontId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("fillId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("borderId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("xfId", ""), "0"))
                cellXfs.Add(xf)

                xf = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")) 'Cuntom Format 5
                xf.Add(New XAttribute(XName.Get("numFmtId", ""), "5"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat", ""), "1"))
                xf.Add(New XAttribute(XName.Get("fontId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("fillId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("borderId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("xfId", ""), "0"))
                cellXfs.Add(xf)

                xf = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")) 'Cuntom Format 6
                xf.Add(New XAttribute(XName.Get("numFmtId", ""), "6"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat", ""), "1"))
                xf.Add(New XAttribute(XName.Get("fontId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("fillId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("borderId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("xfId", ""), "0"))
                cellXfs.Add(xf)

                xf = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")) 'Cuntom Format 7
                xf.Add(New XAttribute(XName.Get("numFmtId", ""), "7"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat", ""), "1"))
                xf.Add(New XAttribute(XName.Get("fontId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("fillId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("borderId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("xfId", ""), "0"))
                cellXfs.Add(xf)

                xf = New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")) 'Cuntom Format 8
                xf.Add(New XAttribute(XName.Get("numFmtId", ""), "8"))
                xf.Add(New XAttribute(XName.Get("applyNumberFormat", ""), "1"))
                xf.Add(New XAttribute(XName.Get("fontId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("fillId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("borderId", ""), "0"))
                xf.Add(New XAttribute(XName.Get("xfId", ""), "0"))
                cellXfs.Add(xf)

                root.Add(cellXfs)


                xDoc.Add(root)

                Dim xmlString As String = xDoc.ToString()

                ' The styles part stored in the file gets its content from CreateStylesheet. The
                ' StyleIndex values that ExcelCell assigns point into the cellXfs list of this
                ' stylesheet.
                Dim workbookStylesPart = document.WorkbookPart.AddNewPart(Of DocumentFormat.OpenXml.Packaging.WorkbookStylesPart)()
                workbookStylesPart.Stylesheet = CreateStylesheet()
                workbookStylesPart.Stylesheet.Save()


                ' The worksheet part is added before workbook.xml is written because the sheet
                ' entry needs its relationship id.
                Dim newworksheetPart As WorksheetPart = workbookpart.AddNewPart(Of WorksheetPart)()

                Dim relationshipId As String = workbookpart.GetIdOfPart(newworksheetPart)
                ' Writes workbook.xml by hand with a single sheet, sheetId 1, linked through the
                ' relationship id. The name is XML-escaped because it is placed into a string
                ' rather than set through the SDK.
                AddPartXml(workbookpart, String.Format("<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?> " & _
                                                       "<workbook  " & _
                                                       " xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""  " & _
                                                       " xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships"">  " & _
                                                            "<sheets> " & _
                                                             "<sheet name=""{1}"" sheetId=""1"" r:id=""{0}"" /> " & _
                                                            "</sheets> " & _
                                                       "</workbook>", relationshipId, System.Security.SecurityElement.Escape(SheetName)))
                ' The sheet gets an empty sheetData element, which SaveSheet later finds with
                ' GetFirstChild and appends rows to.
                AddPartXml(newworksheetPart, "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?> " & _
                                               "<worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" >" & _
                                                "<sheetData/> " & _
                                               "</worksheet>")

                document.Dispose()
            End Using
        Else
            ' Open an existing document for edit, unless FileOpen holds it open already.
            Using existingDocument As SpreadsheetDocument = If(spreadSheet Is Nothing, SpreadsheetDocument.Open(_filename, True), Nothing)

                Dim workbookpart As WorkbookPart = If(existingDocument, spreadSheet).WorkbookPart
                ' The worksheetPart field is not moved to this new sheet. After FileOpen the
                ' cell-writing methods keep targeting the sheet FileOpen picked, while SaveSheet
                ' targets the last worksheet part.
                Dim newWorksheetPart As WorksheetPart = workbookpart.AddNewPart(Of WorksheetPart)()
                newWorksheetPart.Worksheet = New Worksheet(New SheetData())

                ' Add Sheets to the Workbook.
                Dim sheets As Sheets = workbookpart.Workbook.GetFirstChild(Of Sheets)()

                ' Get a unique ID for the new worksheet.
                Dim relationshipId As String = workbookpart.GetIdOfPart(newWorksheetPart)

                ' Get a unique sheet id.
                Dim sheetId As UInteger = 1
                ' The new id is one above the highest existing sheetId, not the sheet count, so
                ' gaps cannot cause a duplicate; e.g. ids 1 and 4 give 5.
                If sheets.Elements(Of Sheet)().Any() Then
                    sheetId = sheets.Elements(Of Sheet)().Select(Function(s) s.SheetId.Value).Max() + 1
                End If

                ' Append the new worksheet and associate it with the workbook.
                Dim sheet As New Sheet()
                sheet.Id = relationshipId
                sheet.SheetId = sheetId
                ' Here the name is set through the SDK, which escapes it when the part is saved.
                sheet.Name = SheetName
                sheets.Append(sheet)

            End Using
        End If
    End Sub

    ''' <summary>
    ''' Encodes the XML text as UTF-8 and writes it into the part's stream. It is called only on
    ''' newly added parts, whose streams are empty.
    ''' </summary>
    Private Shared Sub AddPartXml(ByVal part As OpenXmlPart, ByVal xml As String)

        Using stream As Stream = part.GetStream()
            Dim buffer() As Byte = (New System.Text.UTF8Encoding()).GetBytes(xml)
            stream.Write(buffer, 0, buffer.Length)
        End Using
    End Sub

    ''' <summary>
    ''' Exports a list whose items can be indexed with (0), (1) and (2), e.g. three-element arrays,
    ''' as three text columns named pCol1 to pCol3. Headers and formats are passed empty, so the
    ''' main overload takes the column names as headers and gives every String column the text
    ''' format.
    ''' </summary>
    Public Function RunExport(ByRef pMssgByRef As String, ByVal pSheetName As String, pCol1 As String, pCol2 As String, pCol3 As String, ByRef pArrListByRef As ArrayList) As Boolean

        Dim LlstHeader As New ArrayList
        Dim LlstFormat As New ArrayList

        Using LDataTable As New DataTable

            'compongo pDataTableByRef
            LDataTable.Columns.Add(pCol1, Type.GetType("System.String"))
            LDataTable.Columns.Add(pCol2, Type.GetType("System.String"))
            LDataTable.Columns.Add(pCol3, Type.GetType("System.String"))

            For LrowCurr = 0 To pArrListByRef.Count - 1
                Dim LDataRow As DataRow
                LDataRow = LDataTable.NewRow

                ' Access is late-bound, so each item must support indexing; an item with fewer
                ' than three values throws here, outside the main overload's error handling.
                LDataRow(0) = pArrListByRef(LrowCurr)(0)
                LDataRow(1) = pArrListByRef(LrowCurr)(1)
                LDataRow(2) = pArrListByRef(LrowCurr)(2)

                LDataTable.Rows.Add(LDataRow)
            Next

            ' Returning inside the Using block disposes LDataTable only after the main overload
            ' has finished with it.
            Return RunExport(pMssgByRef, pSheetName, LDataTable, LlstHeader, LlstFormat)

        End Using

    End Function
    ''' <summary>
    ''' Exports the grid's bound data, not its displayed text. The grid must use a BindingSource
    ''' over a DataTable. Only grid columns whose DataPropertyName exists in that table are
    ''' exported, in grid column order.
    ''' </summary>
    Public Function RunExport(ByRef pMssgByRef As String, ByVal pSheetName As String, ByRef pDGV As Windows.Forms.DataGridView) As Boolean

        Dim LlstHeader As New ArrayList
        Dim LlstFormat As New ArrayList
        Dim LDataTable As New DataTable

        With pDGV
            'crea il datatable vuto in base alle colonne visibili
            Dim icol As Integer
            Dim LTableView As DataTable
            Dim ColHead As DataColumn
            For icol = 0 To .Columns.Count - 1
                ' The bound DataTable is looked up again for every grid column; a DataSource that
                ' is not a BindingSource wrapping a DataTable makes this conversion throw.
                LTableView = CType(.DataSource, BindingSource).DataSource
                If LTableView.Columns.Contains(.Columns(icol).DataPropertyName) Then
                    ColHead = LTableView.Columns(.Columns(icol).DataPropertyName)
                    ' Header text and cell-style format are added in the same step as the column,
                    ' so the three lists stay index-aligned. Formats such as N2 are translated
                    ' later by the main overload.
                    LDataTable.Columns.Add(ColHead.ColumnName, ColHead.DataType)
                    LlstHeader.Add(.Columns(icol).HeaderText)
                    LlstFormat.Add(.Columns(icol).DefaultCellStyle.Format)
                End If
                LTableView = Nothing

            Next

            'popola le righe
            For LrowCurr = 0 To .Rows.Count - 1
                ' Skips the placeholder row the grid shows for adding records.
                If .Rows(LrowCurr).IsNewRow Then Continue For
                Dim LDataRow As DataRow
                LDataRow = LDataTable.NewRow
                For LCurCol = 0 To LDataTable.Columns.Count - 1
                    ' Values come from the DataRowView behind each grid row, so they keep their
                    ' typed values and follow the grid's current row order.
                    LDataRow(LDataTable.Columns(LCurCol).ColumnName) = CType(.Rows(LrowCurr).DataBoundItem, DataRowView).Item(LDataTable.Columns(LCurCol).ColumnName)
                Next
                LDataTable.Rows.Add(LDataRow)
            Next
        End With

        Return RunExport(pMssgByRef, pSheetName, LDataTable, LlstHeader, LlstFormat)

    End Function
    ''' <summary>
    ''' Normalises formats and headers, then creates the sheet and buffers the rows; they reach the
    ''' file only when SaveSheet is called afterwards. pFormat and pColHeader are changed in place,
    ''' so a caller's lists come back with one entry per column. Returns False with the exception
    ''' message in pMssgByRef when AddSheet or ExportDataTable fails.
    ''' </summary>
    Public Function RunExport(ByRef pMssgByRef As String, ByVal pSheetName As String, ByVal pDataTable As DataTable, pColHeader As ArrayList, pFormat As ArrayList) As Boolean

        Dim lRet As Boolean = True

        Dim Ltable As DataTable
        Ltable = pDataTable

        ' With no formats given, each column's format is derived from its data type.
        If pFormat.Count = 0 Then
            For iCol = 0 To Ltable.Columns.Count - 1
                Dim systemType As String
                systemType = Ltable.Columns(iCol).DataType.Name
                Select Case systemType
                    Case "Decimal"
                        Dim LcolIndex As Integer = iCol
                        ' A Decimal column gets two decimals only if its name does not start with
                        ' ID and at least one non-null value has a fraction. Values 3 and 4.5 give
                        ' "0.00" because Truncate(4.5)=4, while an all-whole column or a column
                        ' named IDOrder gets "0". Take(1) stops the scan at the first fractional
                        ' value.
                        If Not (Mid(Ltable.Columns(iCol).ColumnName, 1, 2) = "ID") AndAlso
                        pDataTable.Rows.Cast(Of DataRow).Where(Function(row) Not IsDBNull(row(LcolIndex)) AndAlso System.Math.Truncate(row(LcolIndex)) <> row(LcolIndex)).Take(1).Count <> 0 Then
                            pFormat.Add("0.00")
                        Else
                            pFormat.Add("0")
                        End If
                    Case "Int64", "Int32", "Int16"
                        pFormat.Add("0")
                    Case "Double"
                        pFormat.Add("0.00")
                    Case "DateTime"
                        pFormat.Add("dd.mm.yyyy")
                    Case Else
                        pFormat.Add("")
                End Select
            Next
        Else
            ' Given formats are mapped onto the few codes ExcelCell understands. N0 to N3 become
            ' fixed-decimal codes, D and any casing of dd.mm.yyyy become "dd.mm.yyyy", the plain
            ' codes stay, and anything else becomes "" and is written as text. Columns beyond the
            ' list get "".
            For iCol = 0 To Ltable.Columns.Count - 1
                If iCol <= pFormat.Count - 1 Then
                    'definizione dei formati x Excell
                    Select Case UCase(pFormat(iCol))
                        Case "", "0", "0.0", "0.00", "0.000"
                            'nop
                        Case "0.0000"
                        Case UCase("dd.mm.yyyy")
                            pFormat(iCol) = "dd.mm.yyyy"
                        Case "N0"
                            pFormat(iCol) = "0"
                        Case "N1"
                            pFormat(iCol) = "0.0"
                        Case "N2"
                            pFormat(iCol) = "0.00"
                        Case "N3"
                            pFormat(iCol) = "0.000"
                        Case "D"
                            pFormat(iCol) = "dd.mm.yyyy"
                        Case Else
                            pFormat(iCol) = ""
                    End Select
                Else
                    pFormat.Add("")
                End If
            Next
        End If
        'COMPLETA LA DESCRIZIONE DEI CAMPI
        If pColHeader.Count = 0 Then
            ' Without headers, the DataTable column names are used.
            For iCol = 0 To Ltable.Columns.Count - 1
                pColHeader.Add(Ltable.Columns(iCol).ColumnName)
            Next
        Else
            ' Missing trailing headers are padded with empty strings, so ExportDataTable can index
            ' one header per column.
            For iCol = 0 To Ltable.Columns.Count - 1
                If iCol <= pColHeader.Count - 1 Then
                    'nop
                Else
                    pColHeader.Add("")
                End If
            Next
        End If

        Ltable = Nothing
        'prosegue
        Try
            ' AddSheet also empties the row buffer, so the header written next lands in row 1.
            AddSheet(pSheetName)
            ExportDataTable(pDataTable, pColHeader, pFormat)

        Catch ex As Exception
            pMssgByRef = ex.Message
            lRet = False
        End Try

        Return lRet

    End Function
    ''' <summary>
    ''' Buffers one header row and one Row per DataRow in _arrRow; nothing is written to the file
    ''' here. colHeader and format need at least one entry per column, which RunExport ensures.
    ''' </summary>
    Private Sub ExportDataTable(ByRef table As System.Data.DataTable, colHeader As ArrayList, format As ArrayList)

        Dim dataRow As System.Data.DataRow
        Dim rowPos As Integer = 0

        Dim row As New Row()
        ' The header row takes the next free row number, which is 1 right after AddSheet.
        row.RowIndex = CUInt(_arrRow.Count + 1)

        For iCol As Integer = 0 To table.Columns.Count - 1
            Dim txt = New Text()
            Dim str = New InlineString()
            Dim cell = New Cell()
            cell.DataType = CellValues.InlineString
            ' IndexOf gives back iCol, so column i gets the letters of i+1; e.g. the third column
            ' of row 1 becomes C1.
            cell.CellReference = getColumnName(table.Columns.IndexOf(table.Columns(iCol)) + 1) & CStr(_arrRow.Count + 1)
            txt.Text = colHeader(iCol).ToString
            str.AppendChild(txt)
            cell.AppendChild(str)
            row.AppendChild(cell)
        Next

        _arrRow.Add(row)

        For rowPos = 0 To table.Rows.Count - 1
            dataRow = table.Rows(rowPos)

            ' Data rows get no RowIndex and their cells no CellReference, so their place in the
            ' sheet follows from their order after the header in sheetData.
            Dim row2 As New Row()

            For i As Integer = 0 To dataRow.Table.Columns.Count - 1
                ' ExcelCell picks the cell's type, style index and value text from the column's
                ' normalised format.
                row2.AppendChild(ExcelCell(dataRow(i), CStr(format(i))))
            Next

            _arrRow.Add(row2)
        Next
    End Sub

    ''' <summary>
    ''' Buffers one row built from the given cells and sets each cell's reference from its position,
    ''' overwriting any reference it had. With two rows already buffered, three cells become A3, B3
    ''' and C3. A call with no cells still adds an empty row.
    ''' </summary>
    Public Sub AddRow(ParamArray Cell As Cell())
        Dim row As New Row()
        row.RowIndex = CUInt(_arrRow.Count + 1)

        For i As Integer = 0 To UBound(Cell)
            Cell(i).CellReference = getColumnName(i + 1) & CStr(_arrRow.Count + 1)
            row.AppendChild(Cell(i))
        Next
        _arrRow.Add(row)
    End Sub
    ''' <summary>
    ''' Writes the buffered rows into the sheetData of the last worksheet part the package lists,
    ''' and the file is saved when the document is disposed.
    ''' </summary>
    Public Sub SaveSheet()
        ' Open an existing document for edit.
        Using document As SpreadsheetDocument = SpreadsheetDocument.Open(_filename, True)

            ' The target sheet must contain a sheetData element, as the sheets AddSheet creates
            ' do.
            Dim sheetData As SheetData = document.WorkbookPart.WorksheetParts.Last().Worksheet.GetFirstChild(Of SheetData)()

            For i As Integer = 0 To _arrRow.Count - 1
                sheetData.AppendChild(CType(_arrRow(i), Row))
            Next

        End Using
        ' The Row objects now belong to the document and cannot be appended a second time, so the
        ' buffer starts empty for the next sheet.
        _arrRow = New ArrayList()
    End Sub

    ''' <summary>
    ''' Opens filename for cell-by-cell editing and keeps it open until FileClose. With an empty
    ''' Template the existing file is edited in place. Otherwise any file at filename is deleted and
    ''' replaced by a copy of Template.
    ''' </summary>
    Public Sub FileOpen(Template As String, filename As String)

        _filename = filename

        If Template = "" Then
            Dim newFileInfo As FileInfo = New FileInfo(filename)
            ' Read-only is cleared so the package can be opened for writing; Refresh reloads the
            ' cached attributes.
            If newFileInfo.IsReadOnly Then
                newFileInfo.IsReadOnly = False
                newFileInfo.Refresh()
            End If
        Else

            ' The old target is deleted before the template is checked, so a missing template
            ' leaves no file and the Open below throws.
            If System.IO.File.Exists(filename) Then
                System.IO.File.Delete(filename)
            End If

            If System.IO.File.Exists(Template) Then
                ' File.Copy keeps the template's attributes, so a read-only template yields a
                ' read-only copy that has to be cleared.
                System.IO.File.Copy(Template, filename)

                Dim newFileInfo As FileInfo = New FileInfo(filename)
                If newFileInfo.IsReadOnly Then
                    newFileInfo.IsReadOnly = False
                    newFileInfo.Refresh()
                End If
            End If
        End If

        spreadSheet = SpreadsheetDocument.Open(_filename, True)
        Dim workbookpart As WorkbookPart = spreadSheet.WorkbookPart
        ' The last worksheet part becomes the target of all later cell, border, width and
        ' protection calls.
        worksheetPart = workbookpart.WorksheetParts.Last()

        ' Strings written by the styled FileCell overload go into an existing shared-string table,
        ' so the indexes that template cells already use stay valid.
        If spreadSheet.WorkbookPart.GetPartsOfType(Of SharedStringTablePart)().Any() Then
            shareStringPart = spreadSheet.WorkbookPart.GetPartsOfType(Of SharedStringTablePart)().First()
        Else
            shareStringPart = spreadSheet.WorkbookPart.AddNewPart(Of SharedStringTablePart)
        End If
        ' Makes AddSheet append to this open package rather than recreate the file.
        _ExistsFirstSheet = True
        ' A newly added part has no table yet; creating one lets FileCell enumerate and append
        ' items.
        If shareStringPart.SharedStringTable Is Nothing Then shareStringPart.SharedStringTable = New SharedStringTable()
    End Sub
    ''' <summary>
    ''' Returns the index of a new cell format that copies the format at FormatID and adds the given
    ''' alignment. With 10 formats, cloning index 3 appends the copy at index 10 and sets the count
    ''' to 11. FormatID must be an existing index, because ElementAtOrDefault returns Nothing past
    ''' the end and Clone then fails.
    ''' </summary>
    Public Function FileStyleAlignment(FormatID As UInt32Value, cellAligment As Alignment) As UInt32Value
        Dim stylesheet = spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet
        Dim cellFormat As CellFormat = DirectCast(stylesheet.CellFormats.ElementAtOrDefault(CInt(FormatID.Value)), CellFormat).Clone()
        cellFormat.Alignment = cellAligment
        cellFormat.ApplyAlignment = True

        ' Every call appends a format even when an identical one already exists, so repeated calls
        ' grow the stylesheet.
        stylesheet.CellFormats.Append(cellFormat)

        Dim currentIndex As UInt32Value = UInt32Value.FromUInt32(CType(stylesheet.CellFormats.ChildElements.Count - 1, UInteger))
        stylesheet.CellFormats.Count = UInt32Value.FromUInt32(CType(stylesheet.CellFormats.ChildElements.Count, UInteger))
        stylesheet.Save()
        Return currentIndex
    End Function
    ''' <summary>
    ''' Sets the width of one column given as one or two capital letters; "AB" gives 1*26+2 = 28.
    ''' The value goes unchanged into the Width attribute, which SpreadsheetML measures in character
    ''' widths.
    ''' </summary>
    Public Sub ColumnWidth(colName As String, ColumnWidthmm As Decimal)
        Dim iColName As Integer = Asc(Mid(colName, 1, 1)) - 64
        If Len(colName) = 2 Then
            iColName = iColName * 26 + Asc(Mid(colName, 2, 1)) - 64
        End If

        Dim newColumn As New Column() With {
            .Min = CUInt(iColName),
            .Max = CUInt(iColName),
            .Width = Convert.ToDouble(ColumnWidthmm),
            .CustomWidth = True
        }
        ' The worksheet must already contain a cols element, as a template may, since
        ' GetFirstChild returns Nothing otherwise. Entries are appended without merging, so a
        ' second call for the same column adds another Column.
        worksheetPart.Worksheet.GetFirstChild(Of Columns)().Append(newColumn)
    End Sub
    ''' <summary>
    ''' Gives cells A to D of row rowIndex a new cell format with the border that TopBottomLeftRight
    ''' describes. Each character sets one side in the order top, bottom, left, right: "1" thin, "2"
    ''' double, anything else or a missing character no line. "2100" draws a double top and a thin
    ''' bottom.
    ''' </summary>
    Public Sub RowBorders(rowIndex As Integer, TopBottomLeftRight As String)

        Dim tempValue As Integer = rowIndex
        Dim SheetData As SheetData = _
        worksheetPart.Worksheet.GetFirstChild(Of SheetData)()

        Dim T As Row

        ' An existing row with this index is reused, so its other cells and values are kept.
        If SheetData.Elements(Of Row)().Where( _
            Function(r) r.RowIndex.Value = tempValue).Any Then
            ' The row already exists.
            T = SheetData.Elements(Of Row)().Where( _
                Function(r) r.RowIndex.Value = tempValue).First
        Else
            ' The row does not exist, create a new row.
            T = New Row()
            T.RowIndex = CType(tempValue, UInteger)
            ' A new row is appended at the end of sheetData without sorting, so a row number lower
            ' than existing ones ends up after them.
            SheetData.Append(T)
        End If


        'top
        Dim B As New Border()

        Select Case Mid(TopBottomLeftRight, 1, 1)
            Case "1"
                B.TopBorder = New TopBorder() With {
            .Style = BorderStyleValues.Thin
        }

            Case "2"
                B.TopBorder = New TopBorder() With {
            .Style = BorderStyleValues.Double
        }
        End Select

        Select Case Mid(TopBottomLeftRight, 2, 1)
            Case "1"
                B.BottomBorder = New BottomBorder() With {
            .Style = BorderStyleValues.Thin
        }

            Case "2"
                B.BottomBorder = New BottomBorder() With {
            .Style = BorderStyleValues.Double
        }
        End Select

        Select Case Mid(TopBottomLeftRight, 3, 1)
            Case "1"
                B.LeftBorder = New LeftBorder() With {
            .Style = BorderStyleValues.Thin
        }

            Case "2"
                B.LeftBorder = New LeftBorder() With {
            .Style = BorderStyleValues.Double
        }
        End Select

        Select Case Mid(TopBottomLeftRight, 4, 1)
            Case "1"
                B.RightBorder = New RightBorder() With {
            .Style = BorderStyleValues.Thin
        }

            Case "2"
                B.RightBorder = New RightBorder() With {
            .Style = BorderStyleValues.Double
        }
        End Select

        Dim stylesheet = New DocumentFormat.OpenXml.Spreadsheet.Stylesheet()
        stylesheet = spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet

        If Not stylesheet.Borders.Contains(B) Then
            stylesheet.Borders.Append(B)
        End If

        ' The border's position in the Borders list becomes the BorderId of the new cell format.
        Dim BorderId As Integer = stylesheet.Borders.ChildElements.ToList().IndexOf(B)
        ' The new format's index is the current number of formats, i.e. the position it takes when
        ' appended; with 12 formats the cells get style 12.
        Dim StyleId As Integer = stylesheet.CellFormats.ChildElements.Count
        ' This format sets only the border, so its number format, font and fill ids default to 0.
        ' Because the cells' StyleIndex is replaced, any format they had before is lost.
        stylesheet.CellFormats.Append(New CellFormat() With {
                     .BorderId = CUInt(BorderId),
                     .ApplyBorder = True
                 })
        stylesheet.CellFormats.Count = CUInt(StyleId + 1)
        Dim SpanList As New ListValue(Of StringValue)()


        T.Spans = SpanList
        ' Only columns A to D get cells. Cells the row already has there are reused.
        InsertCellInWorksheet("A" & rowIndex, worksheetPart).StyleIndex = CUInt(StyleId)
        InsertCellInWorksheet("B" & rowIndex, worksheetPart).StyleIndex = CUInt(StyleId)
        InsertCellInWorksheet("C" & rowIndex, worksheetPart).StyleIndex = CUInt(StyleId)
        InsertCellInWorksheet("D" & rowIndex, worksheetPart).StyleIndex = CUInt(StyleId)

    End Sub

    ''' <summary>
    ''' Builds a new cell format from the one at FormatID. It copies the font, number format and
    ''' border, then optionally adds a custom number format and a new border, and returns the new
    ''' format's index.
    ''' </summary>
    Public Function FileStyle(FormatID As UInt32Value, strFormat As String, TopBottomLeftRight As String) As UInt32Value
        Dim newFormatId As UInt32Value

        Dim stylesheet = New DocumentFormat.OpenXml.Spreadsheet.Stylesheet()
        stylesheet = spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet

        Dim _format = New CellFormat()
        Dim format As CellFormat = DirectCast(stylesheet.CellFormats.ElementAtOrDefault(CInt(FormatID.Value)), CellFormat)
        _format.FontId = format.FontId
        _format.ApplyFont = True
        If Not IsNothing(format.NumberFormatId) Then
            _format.NumberFormatId = format.NumberFormatId
            _format.ApplyNumberFormat = True
        End If
        If Not IsNothing(format.BorderId) Then
            _format.BorderId = format.BorderId
            _format.ApplyBorder = True
        End If
        format = Nothing
        ' Only a format string containing the digit 0 is registered as a number format, e.g.
        ' #,##0.00 but not dd/mm/yyyy; InStr returns a position, and nonzero means found.
        If InStr(strFormat, "0", CompareMethod.Binary) Then
            ' 164 is used when the stylesheet has no custom formats yet; an empty numFmts element
            ' is created in that case.
            Dim numberingFormatId As Integer = 164
            If IsNothing(stylesheet.NumberingFormats) Then
                stylesheet.NumberingFormats = New NumberingFormats()
            Else
                ' The new id follows the highest id already present and is at least 164, the first
                ' id outside the built-in range. Count becomes the number of formats.
                For Each nf As NumberingFormat In stylesheet.NumberingFormats.Elements(Of NumberingFormat)()
                    If nf.NumberFormatId.Value >= numberingFormatId Then
                        numberingFormatId = CInt(nf.NumberFormatId.Value) + 1
                    End If
                Next
            End If
            Dim numberingFormat = New NumberingFormat()
            numberingFormat.FormatCode = New StringValue(strFormat)
            numberingFormat.NumberFormatId = UInt32Value.FromUInt32(CUInt(numberingFormatId))
            stylesheet.NumberingFormats.Append(numberingFormat)
            ' The count attribute is kept equal to the number of numFmt elements.
            stylesheet.NumberingFormats.Count = UInt32Value.FromUInt32(CUInt(stylesheet.NumberingFormats.ChildElements.Count))
            _format.NumberFormatId = UInt32Value.FromUInt32(CUInt(numberingFormatId))
            _format.ApplyNumberFormat = New BooleanValue(True)
        End If

        ' TopBottomLeftRight uses the same codes as RowBorders; an empty string keeps the border
        ' copied from FormatID.
        If TopBottomLeftRight <> "" Then

            Dim B As New Border()

            Select Case Mid(TopBottomLeftRight, 1, 1)
                Case "1"
                    B.TopBorder = New TopBorder() With {
                .Style = BorderStyleValues.Thin
            }

                Case "2"
                    B.TopBorder = New TopBorder() With {
                .Style = BorderStyleValues.Double
            }
            End Select

            Select Case Mid(TopBottomLeftRight, 2, 1)
                Case "1"
                    B.BottomBorder = New BottomBorder() With {
                .Style = BorderStyleValues.Thin
            }

                Case "2"
                    B.BottomBorder = New BottomBorder() With {
                .Style = BorderStyleValues.Double
            }
            End Select

            Select Case Mid(TopBottomLeftRight, 3, 1)
                Case "1"
                    B.LeftBorder = New LeftBorder() With {
                .Style = BorderStyleValues.Thin
            }

                Case "2"
                    B.LeftBorder = New LeftBorder() With {
                .Style = BorderStyleValues.Double
            }
            End Select

            Select Case Mid(TopBottomLeftRight, 4, 1)
                Case "1"
                    B.RightBorder = New RightBorder() With {
                .Style = BorderStyleValues.Thin
            }

                Case "2"
                    B.RightBorder = New RightBorder() With {
                .Style = BorderStyleValues.Double
            }
            End Select
            Dim borderID As Integer = 0
            ' The new border's index equals the number of borders before it is appended.
            borderID = stylesheet.Borders.ChildElements.Count
            stylesheet.Borders.Append(B)
            stylesheet.Borders.Count = UInt32Value.FromUInt32(CUInt(borderID + 1))
            _format.BorderId = UInt32Value.FromUInt32(CUInt(borderID))
            _format.ApplyBorder = True

        End If

        ' Every call appends a new format even when an equal one exists; the returned index is its
        ' position.
        stylesheet.CellFormats.Append(_format)
        newFormatId = UInt32Value.FromUInt32(CUInt(stylesheet.CellFormats.ChildElements.Count - 1))
        stylesheet.CellFormats.Count = UInt32Value.FromUInt32(CUInt(stylesheet.CellFormats.ChildElements.Count))
        stylesheet.Save()
        Return newFormatId
    End Function
    ''' <summary>
    ''' Same as the four-argument overload with italic off.
    ''' </summary>
    Public Function FileStyle(fontName As String, fontSize As Double, isBold As Boolean) As UInt32Value
        Return FileStyle(fontName, fontSize, isBold, False)
    End Function

    ''' <summary>
    ''' Appends a font of the given name and size, optionally bold or italic, and a cell format that
    ''' uses only that font, then returns the new format's index. Number format and border are not
    ''' taken from any other format.
    ''' </summary>
    Public Function FileStyle(fontName As String, fontSize As Double, isBold As Boolean, isItalic As Boolean) As UInt32Value
        Dim stylesheet = New DocumentFormat.OpenXml.Spreadsheet.Stylesheet()
        stylesheet = spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet

        Dim font = New Font(New OpenXmlElement() {
            New FontSize() With {
                .Val = fontSize
            },
            New FontName() With {
                .Val = fontName
            }
            })
        If isBold = True Then
            font.Bold = New Bold
        End If

        If isItalic = True Then
            font.Italic = New Italic
        End If

        stylesheet.Fonts.Append(font)
        stylesheet.Fonts.Count = CUInt(stylesheet.Fonts.ChildElements.Count)

        Dim _format = New CellFormat()
        ' The font was just appended, so its id is the font count minus one.
        _format.FontId = CUInt(stylesheet.Fonts.ChildElements.Count - 1)
        _format.ApplyFont = True

        stylesheet.CellFormats.Append(_format)
        Dim newFormatId As UInt32Value = CUInt(stylesheet.CellFormats.ChildElements.Count - 1)
        stylesheet.CellFormats.Count = CUInt(stylesheet.CellFormats.ChildElements.Count)
        stylesheet.Save()
        Return newFormatId
    End Function

    ''' <summary>
    ''' Saves the shared strings and the target worksheet, then disposes the package, which writes
    ''' all parts. It must follow FileOpen. Afterwards the cell and style methods cannot be used
    ''' until FileOpen runs again.
    ''' </summary>
    Public Sub FileClose()
        shareStringPart.SharedStringTable.Save()
        worksheetPart.Worksheet.Save()
        Dim workbook As Workbook = spreadSheet.WorkbookPart.Workbook
        ' When the workbook has calculation properties, Excel is told to recalculate all formulas
        ' on load, so template formulas reflect the values written by FileCell.
        If Not IsNothing(workbook.CalculationProperties) Then
            workbook.CalculationProperties.ForceFullCalculation = True
            workbook.CalculationProperties.FullCalculationOnLoad = True
        End If

        workbook = Nothing
        spreadSheet.Dispose()
        spreadSheet = Nothing
    End Sub

    ''' <summary>
    ''' Writes text into a cell and keeps the cell's existing style; empty text leaves the sheet
    ''' untouched and creates no cell. The cell must already carry a StyleIndex, as template cells
    ''' do, because its Value is read without a check.
    ''' </summary>
    Public Sub FileCell(CellReference As String, text As String)
        If text <> "" Then
            Dim cell As Cell = InsertCellInWorksheet(CellReference, worksheetPart)
            Dim cellFormat As CellFormat = DirectCast(spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet.CellFormats.ElementAtOrDefault(CInt(cell.StyleIndex.Value)), CellFormat)

            ' Cells whose format applies a number format receive the text as a number or as a date
            ' serial.
            If Not IsNothing(cellFormat.ApplyNumberFormat) AndAlso cellFormat.ApplyNumberFormat.Value = True Then
                If InStr(text, ".", CompareMethod.Binary) Then
                    If InStrRev(text, ".", -1, CompareMethod.Binary) Then
                        ' Text with at least two dots is read as day.month.year, so 31.12.2020
                        ' becomes DateSerial(2020,12,31), serial 44196. Any other number of parts,
                        ' or parts that fail to convert, leave the text empty.
                        If InStr(text, ".", CompareMethod.Binary) <> InStrRev(text, ".", -1, CompareMethod.Binary) Then
                            Dim D() As String = Split(text, ".")
                            text = ""
                            If UBound(D) = 2 Then
                                Try
                                    text = DateSerial(CInt(D(2)), CInt(D(1)), CInt(D(0))).ToOADate.ToString
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    End If
                End If

                ' Decimal commas become dots, e.g. 1,5 becomes 1.5. DataType is not set in this
                ' branch, so the cell keeps whatever type it had.
                text = text.Replace(",", ".")


                cell.CellValue = New CellValue(text)
            Else

                ' IsNumeric and CDbl follow the current culture, and the number is stored in
                ' invariant form; under a comma culture, 1,5 is stored as 1.5.
                If IsNumeric(text) Then
                    cell.DataType = CellValues.Number
                    cell.CellValue = New CellValue(CDbl(text).ToString(System.Globalization.CultureInfo.InvariantCulture))
                Else
                    ' Any other text is stored directly in the cell with the string type.
                    cell.DataType = CellValues.String
                    cell.CellValue = New CellValue(text)
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes text into a cell and always sets its style to StyleCell, so empty text still creates
    ''' and styles the cell.
    ''' </summary>
    Public Sub FileCell(CellReference As String, StyleCell As UInt32Value, text As String)
        Dim cell As Cell = InsertCellInWorksheet(CellReference, worksheetPart)
        If text <> "" Then

            ' A format without a number format id gets the text as a shared string. Any other
            ' format gets it as a number, with commas turned into dots and no further check.
            If IsNothing(DirectCast(spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet.CellFormats.ElementAtOrDefault(CInt(StyleCell.Value)), CellFormat).NumberFormatId) Then  'Format = None
                Dim valueExists As Boolean = False
                Dim index As Integer = 0
                ' index counts items until a match. When nothing matches it ends equal to the item
                ' count, which is the position of the item appended below: with three items and no
                ' match, index is 3 and the new item becomes item 3. Equal texts therefore share
                ' one entry.
                For Each item As SharedStringItem In shareStringPart.SharedStringTable.Elements(Of SharedStringItem)()
                    If item.InnerText = text Then
                        valueExists = True
                        Exit For
                    End If
                    index += 1
                Next

                If valueExists = False Then
                    shareStringPart.SharedStringTable.AppendChild(New SharedStringItem(New Text(text)))
                End If
                cell.CellValue = New CellValue(index.ToString)
                cell.DataType = New EnumValue(Of CellValues)(CellValues.SharedString)
            Else
                cell.DataType = CellValues.Number
                cell.CellValue = New CellValue(text.Replace(",", "."))
            End If

        End If
        cell.StyleIndex = StyleCell
    End Sub
    ''' <summary>
    ''' Returns the cell at cellReference and creates its row and the cell when absent. The first
    ''' run of digits gives the row and the first run of letters the column, so "C5" gives row 5 and
    ''' column C.
    ''' </summary>
    Private Shared Function InsertCellInWorksheet(cellReference As String, worksheetPart As WorksheetPart) As Cell
        Dim row As UInteger = UInteger.Parse(New Regex("\d+").Match(cellReference).Value)
        Dim columnName As String = New Regex("[A-Za-z]+").Match(cellReference).Value

        Dim worksheet As Worksheet = worksheetPart.Worksheet
        Dim sheetData As SheetData = worksheet.GetFirstChild(Of SheetData)()

        Dim T As Row
        If sheetData.Elements(Of Row)().Where(Function(r) r.RowIndex.Value = row).Any() Then
            T = sheetData.Elements(Of Row)().Where(Function(r) r.RowIndex.Value = row).First()
        Else
            Dim R As New Row()
            R.RowIndex = row
            sheetData.Append(R)
            T = R
        End If

        If T.Elements(Of Cell).Where(Function(c) c.CellReference.Value = columnName & row.ToString()).Any() Then
            Return T.Elements(Of Cell).Where(Function(c) c.CellReference.Value = cellReference).First()
        Else
            Dim refCell As Cell = Nothing
            ' Columns are compared by number, not text, so a cell in column AA counts as after one
            ' in Z.
            For Each cell As Cell In T.Elements(Of Cell)()
                ' Cells are kept in the order of their column number. When no cell has a greater
                ' column, refCell stays Nothing and InsertBefore adds the cell at the end.
                If getColumnIndex(New Regex("[A-Za-z]+").Match(cell.CellReference.Value).Value) > getColumnIndex(columnName) Then
                    refCell = cell
                    Exit For
                End If
            Next

            Dim newCell As Cell = New Cell With {
                .CellReference = cellReference
            }
            T.InsertBefore(newCell, refCell)

            ' The worksheet is saved after each insertion, which writes the part to the package.
            worksheet.Save()
            Return newCell
        End If

    End Function
    ''' <summary>
    ''' Opens the file through the shell with the application registered for its extension; the file
    ''' should be saved and closed first.
    ''' </summary>
    Public Sub ShowFile()
        Process.Start(New ProcessStartInfo(_filename) With {.UseShellExecute = True})
    End Sub

    ''' <summary>
    ''' Turns a 1-based column number into letters, base 26 without a zero digit. For 28, modulo 1
    ''' gives B, then (28-1)/26 ≈ 1.04 rounds to 1 and modulo 0 gives A, so the result is AB; 26
    ''' gives Z. Zero or negative input yields an empty string.
    ''' </summary>
    Private Shared Function getColumnName(columnIndex As Integer) As String
        Dim dividend As Integer = columnIndex
        Dim columnName As String = String.Empty
        Dim modulo As Integer

        While dividend > 0
            modulo = (dividend - 1) Mod 26
            columnName = Convert.ToChar(65 + modulo).ToString() & columnName
            ' dividend-modulo is always one more than a multiple of 26, so rounding the quotient
            ' gives the same as integer division of dividend-1 by 26.
            dividend = CInt(CDbl(dividend - modulo) / 26.0)
        End While

        Return (columnName)
    End Function

    ''' <summary>
    ''' Inverse of getColumnName, case-insensitive: "ab" gives 1*26+2 = 28, and an empty name gives
    ''' 0.
    ''' </summary>
    Private Shared Function getColumnIndex(columnName As String) As Integer
        Dim index As Integer = 0
        For Each ch As Char In columnName.ToUpperInvariant()
            index = index * 26 + AscW(ch) - 64
        Next
        Return index
    End Function

    ''' <summary>
    ''' Builds a cell for one value according to a normalised format, without a CellReference.
    ''' Format "0" uses style 2, "0.0" to "0.0000" use styles 3 to 6, "dd.mm.yyyy" uses style 1, and
    ''' other formats set no style. A null value gives a cell with no value text.
    ''' </summary>
    Public Function ExcelCell(value As Object, format As String) As Cell
        Dim cell = New Cell()
        Dim valueV = New CellValue()
        Select Case format
            Case "0"
                cell.DataType = CellValues.Number
                cell.StyleIndex = 2
                If Not IsDBNull(value) Then
                    Dim sepd As String
                    ' Formatting zero with "0.0" yields 0.0 or 0,0 under the current culture, so
                    ' the second character is the decimal separator. The value is rewritten to use
                    ' it before CInt, which parses with that culture.
                    sepd = Mid(Strings.Format(CDbl(0), "0.0"), 2, 1)
                    Select Case sepd
                        Case "."
                            value = value.ToString.Replace(",", ".")
                        Case ","
                            value = value.ToString.Replace(".", ",")
                    End Select
                    Try
                        ' CInt rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4. A value
                        ' that cannot convert leaves the value text empty.
                        Dim iValue = CInt(value)
                        valueV.Text = CStr(iValue)
                    Catch ex As Exception

                    End Try

                End If
                cell.AppendChild(Of CellValue)(valueV)
            Case "0.0", "0.00", "0.000", "0.0000"
                cell.DataType = CellValues.Number
                Select Case format
                    Case "0.0"
                        cell.StyleIndex = 3
                    Case "0.00"
                        cell.StyleIndex = 4
                    Case "0.000"
                        cell.StyleIndex = 5
                    Case "0.0000"
                        cell.StyleIndex = 6
                End Select
                Dim value1 As Double
                ' TryParse uses the current culture. Format rounds to the format's decimals, and
                ' the comma is replaced so the stored text uses a dot: 1234.567 with "0.00" gives
                ' 1234.57.
                If Not IsDBNull(value) AndAlso Double.TryParse(value.ToString, value1) Then
                    valueV.Text = Replace(Strings.Format(value1, format), ",", ".")
                End If
                cell.AppendChild(Of CellValue)(valueV)

            Case "dd.mm.yyyy"
                cell.StyleIndex = 1
                cell.DataType = CellValues.Number
                If Not IsDBNull(value) Then
                    ' Only DateTime values are written, and 1 January 1901 is left empty as no
                    ' date. The time of day is dropped and the date becomes its serial number,
                    ' e.g. 31.12.2020 gives 44196.
                    If value.GetType().Name = "DateTime" Then
                        If Not (CDate(value).Day = 1 And CDate(value).Month = 1 And CDate(value).Year = 1901) Then
                            valueV.Text = CStr(CDate(value).Date.ToOADate)
                        End If
                    End If

                End If
                cell.AppendChild(Of CellValue)(valueV)
            Case Else
                ' Any other format stores the value as an inline string; a null gets an empty
                ' CellValue instead.
                cell.DataType = CellValues.InlineString
                If IsDBNull(value) Then
                    cell.AppendChild(Of CellValue)(valueV)
                Else
                    cell.AppendChild(New InlineString(New Text(CStr(value))))
                End If
        End Select
        Return cell
    End Function

    ''' <summary>
    ''' Protects the sheet FileOpen selected with the given password, setting the sheet, objects,
    ''' scenarios and both cell-selection flags. Only the hash of the password is stored.
    ''' </summary>
    Public Sub Protect(password As String)
        Dim pass As String = GetSheetPassword(password)


        Dim sp As New SheetProtection() With {
            .Sheet = True,
            .Objects = True,
            .Scenarios = True,
            .SelectLockedCells = True,
            .SelectUnlockedCells = True,
            .Password = pass
        }

        ' The worksheet schema places sheetProtection after sheetData, so the element is inserted
        ' right after the last sheetData.
        worksheetPart.Worksheet.InsertAfter(
        sp, worksheetPart.Worksheet.Descendants(Of SheetData)().LastOrDefault())
    End Sub

    ''' <summary>
    ''' Computes a 16-bit hash of the password and returns it as uppercase hex without leading
    ''' zeros; an empty password gives "0".
    ''' </summary>
    Private Shared Function GetSheetPassword(password As String) As String
        Dim pwd As Integer = 0

        Dim i As Integer = 0
        Dim len As Integer = password.Length

        If len = 0 Then
            Return pwd.ToString("X")
        End If

        ' Characters are processed from last to first. Before each one, pwd is rotated left by one
        ' bit within 15 bits, bit 14 moving to bit 0, and then the character's code is XORed in.
        For i = len - 1 To 0 Step -1
            pwd = (((pwd >> 14) And &H1) Or ((pwd << 1) And &H7FFF))
            ' xor byte
            pwd = (pwd Xor Asc(password.Chars(i)))
        Next
        ' After one more rotation the length and a fixed constant are XORed in. For "a", 0x61
        ' rotates to 0xC2, XOR 1 gives 0xC3, and XOR 0xCE4B gives CE88.
        pwd = (((pwd >> 14) And &H1) Or ((pwd << 1) And &H7FFF))
        pwd = (pwd Xor len)
        pwd = (pwd Xor &HCE4B)
        Return pwd.ToString("X")
    End Function
End Class
