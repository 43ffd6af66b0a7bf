' Writes .xlsx workbooks through the Open XML SDK in two ways. In the buffered path, RunExport
' turns an ArrayList, a bound DataGridView or a DataTable into a header row plus data rows.
' AddSheet creates the file or appends a sheet, ExportDataTable and AddRow collect Row objects in
' ArrRow, and SaveSheet reopens the file and appends those rows to its last worksheet. In the
' template path, FileOpen keeps a package open in fields, FileStyle, FileCell, RowBorders,
' ColumnWidth and Protect edit its last worksheet and stylesheet, and FileClose saves and disposes
' it. GetColumnName numbers cells in the buffered path and GetColumnIndex orders cells in the
' template path.
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Text

Partial Public Class C_ExcelWriter

    ''' <summary>
    ''' Path of the workbook, set by the constructor and replaced by FileOpen; AddSheet, SaveSheet
    ''' and ShowFile reopen the file from it.
    ''' </summary>
    Dim _filename As String
    ''' <summary>
    ''' While False, AddSheet creates a brand new file; once True, AddSheet opens _filename and
    ''' appends a sheet instead. FileOpen also sets it to True.
    ''' </summary>
    Dim isExistsFirstSheet As Boolean

    ''' <summary>
    ''' Row objects waiting for SaveSheet; its count gives the next row number, so AddSheet and
    ''' SaveSheet reset it to start again at row 1.
    ''' </summary>
    Dim ArrRow As New ArrayList

    ''' <summary>
    ''' Package kept open from FileOpen to FileClose; the style and cell methods reach the workbook
    ''' and stylesheet through it.
    ''' </summary>
    Dim spreadSheet As SpreadsheetDocument
    ''' <summary>
    ''' Last worksheet part of the open package; FileCell, RowBorders, ColumnWidth, Protect and
    ''' FileClose work on it.
    ''' </summary>
    Dim worksheetPart As WorksheetPart
    ''' <summary>
    ''' Shared string part of the open package; FileCell appends texts to its table and FileClose
    ''' saves it.
    ''' </summary>
    Dim shareStringPart As SharedStringTablePart

    ''' <summary>
    ''' Only stores the path; no file is touched until AddSheet or FileOpen runs.
    ''' </summary>
    Public Sub New(ByVal pfilename As String)
        _filename = pfilename
        isExistsFirstSheet = False
    End Sub

    Public Sub SetSheet()

        For i = 0 To spreadSheet.WorkbookPart.WorksheetParts.Count - 1

        Next

    End Sub


    ''' <summary>
    ''' Adds a worksheet named pSheetName to the file at _filename, creating the whole package on
    ''' the first call. Each call also clears ArrRow, so rows buffered for a previous sheet and not
    ''' yet written by SaveSheet are dropped.
    ''' </summary>
    Public Sub AddSheet(ByVal pSheetName As String)

        ArrRow = New ArrayList

        ' Quotes are removed, slashes replaced, and the name cut to the 31-character sheet name
        ' limit; a 40-character name keeps its first 31 characters.
        pSheetName = pSheetName.Replace("""", "")
        pSheetName = pSheetName.Replace("/", "_")
        pSheetName = Left(pSheetName, 31)

        If isExistsFirstSheet = False Then

            isExistsFirstSheet = True

            ' The Using variable is a local that hides the spreadSheet field, so this branch
            ' leaves the field unset and the new file is closed before AddSheet returns.
            Using spreadSheet As SpreadsheetDocument = SpreadsheetDocument.Create(_filename, JaldeRio.Workbook)

                Dim workbookpart1 As WorkbookPart = spreadSheet.AddWorkbookPart()
                ' The shared string part starts as an empty sst element written as raw XML by
                ' AddPartXml.
                Dim sharedStringPart = workbookpart1.AddNewPart(Of SharedStringTablePart)
                AddPartXml(sharedStringPart, "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?> <sst xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""> </sst>")

                '<NEW>
                Dim xStyleString As String
                Dim xstylesPart As WorkbookStylesPart

                ' Builds a styleSheet tree in memory with eight custom number formats, ids 1 to 8,
                ' and a cellXfs list where entry 0 is a bare xf and entry n, for n from 1 to 8,
                ' applies numFmt n.
                Dim xDoc As New XDocument(New XDeclaration("1.0", "UTF-8", "yes"))
                Dim xRoot As XElement = _
                New XElement(XName.Get("styleSheet", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                    New XAttribute(XName.Get("xmlns", ""), "http://schemas.openxmlformats.org/spreadsheetml/2006/main"))

                Dim xEl As XElement
                '''numFmt
                xEl = New XElement(XName.Get("numFmts", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"), New XAttribute(XName.Get("count", ""), "8"))
                xEl.Add(
                    New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                    New XAttribute(XName.Get("numFmtId", ""), "1"),
                    New XAttribute(XName.Get("formatCode", ""), "#,##0.00\ ""EUR"";\-#,##0.00\ ""EUR""")))

                xEl.Add(
                    New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                    New XAttribute(XName.Get("numFmtId", ""), "2"),
                    New XAttribute(XName.Get("formatCode", ""), "[$-F800]dddd\,\ mmmm\ dd\,\ yyyy")))

                xEl.Add(
                    New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                    New XAttribute(XName.Get("numFmtId", ""), "3"),
                    New XAttribute(XName.Get("formatCode", ""), "[$-407]dd/mm/yyyy")))

                xEl.Add(
                    New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                    New XAttribute(XName.Get("numFmtId", ""), "4"),
                    New XAttribute(XName.Get("formatCode", ""), "0")))

                xEl.Add(
                    New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                    New XAttribute(XName.Get("numFmtId", ""), "5"),
                    New XAttribute(XName.Get("formatCode", ""), "0.0")))

                xEl.Add(
                    New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                    New XAttribute(XName.Get("numFmtId", ""), "6"),
                    New XAttribute(XName.Get("formatCode", ""), "0.00")))

                xEl.Add(
                    New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                    New XAttribute(XName.Get("numFmtId", ""), "7"),
                    New XAttribute(XName.Get("formatCode", ""), "0.000")))

                xEl.Add(
                    New XElement(XName.Get("numFmt", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                    New XAttribute(XName.Get("numFmtId", ""), "8"),
                    New XAttribute(XName.Get("formatCode", ""), "0.0000")))
                xRoot.Add(xEl)
                'fonts
                xEl = New XElement(XName.Get("fonts", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"), New XAttribute(XName.Get("count", ""), "1"))
                xEl.Add(New XElement(XName.Get("font", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")))
                xRoot.Add(xEl)
                'fills
                xEl = New XElement(XName.Get("fills", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"), New XAttribute(XName.Get("count", ""), "1"))
                xEl.Add(New XElement(XName.Get("fill", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")))
                xRoot.Add(xEl)
                'borders
                xEl = New XElement(XName.Get("borders", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"), New XAttribute(XName.Get("count", ""), "1"))
                xEl.Add(New XElement(XName.Get("border", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")))
                xRoot.Add(xEl)
                'cellXfs
                xEl = New XElement(XName.Get("cellXfs", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"), New XAttribute(XName.Get("count", ""), "8"))
                xEl.Add(New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")))

                xEl.Add(New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                New XAttribute(XName.Get("numFmtId", ""), "1"),
                New XAttribute(XName.Get("applyNumberFormat", ""), "1"),
                New XAttribute(XName.Get("fontId", ""), "0"),
                New XAttribute(XName.Get("fillId", ""), "0"),
                New XAttribute(XName.Get("borderId", ""), "0"),
                New XAttribute(XName.Get("xfId", ""), "0")))

                xEl.Add(New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                New XAttribute(XName.Get("numFmtId", ""), "2"),
                New XAttribute(XName.Get("applyNumberFormat", ""), "1"),
                New XAttribute(XName.Get("fontId", ""), "0"),
                New XAttribute(XName.Get("fillId", ""), "0"),
                New XAttribute(XName.Get("borderId", ""), "0"),
                New XAttribute(XName.Get("xfId", ""), "0")))

                xEl.Add(New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                New XAttribute(XName.Get("numFmtId", ""), "3"),
                New XAttribute(XName.Get("applyNumberFormat", ""), "1"),
                New XAttribute(XName.Get("fontId", ""), "0"),
                New XAttribute(XName.Get("fillId", ""), "0"),
                New XAttribute(XName.Get("borderId", ""), "0"),
                New XAttribute(XName.Get("xfId", ""), "0")))

                xEl.Add(New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                New XAttribute(XName.Get("numFmtId", ""), "4"),
                New XAttribute(XName.Get("applyNumberFormat", ""), "1"),
                New XAttribute(XName.Get("fontId", ""), "0"),
                New XAttribute(XName.Get("fillId", ""), "0"),
                New XAttribute(XName.Get("borderId", ""), "0"),
                New XAttribute(XName.Get("xfId", ""), "0")))

                xEl.Add(New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                New XAttribute(XName.Get("numFmtId", ""), "5"),
                New XAttribute(XName.Get("applyNumberFormat", ""), "1"),
                New XAttribute(XName.Get("fontId", ""), "0"),
                New XAttribute(XName.Get("fillId", ""), "0"),
                New XAttribute(XName.Get("borderId", ""), "0"),
                New XAttribute(XName.Get("xfId", ""), "0")))

                xEl.Add(New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                New XAttribute(XName.Get("numFmtId", ""), "6"),
                New XAttribute(XName.Get("applyNumberFormat", ""), "1"),
                New XAttribute(XName.Get("fontId", ""), "0"),
                New XAttribute(XName.Get("fillId", ""), "0"),
                New XAttribute(XName.Get("borderId", ""), "0"),
                New XAttribute(XName.Get("xfId", ""), "0")))

                xEl.Add(New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                New XAttribute(XName.Get("numFmtId", ""), "7"),
                New XAttribute(XName.Get("applyNumberFormat", ""), "1"),
                New XAttribute(XName.Get("fontId", ""), "0"),
                New XAttribute(XName.Get("fillId", ""), "0"),
                New XAttribute(XName.Get("borderId", ""), "0"),
                New XAttribute(XName.Get("xfId", ""), "0")))

                xEl.Add(New XElement(XName.Get("xf", "http://schemas.openxmlformats.org/spreadsheetml/2006/main"),
                New XAttribute(XName.Get("numFmtId", ""), "8"),
                New XAttribute(XName.Get("applyNumberFormat", ""), "1"),
                New XAttribute(XName.Get("fontId", ""), "0"),
                New XAttribute(XName.Get("fillId", ""), "0"),
                New XAttribute(XName.Get("borderId", ""), "0"),
                New XAttribute(XName.Get("xfId", ""), "0")))
                xRoot.Add(xEl)

                '</NEW>

                xDoc.Add(xRoot)
                ' The serialized text lands in xStyleString; the styles part below receives the
                ' Stylesheet object returned by CreateStylesheet.
                xStyleString = xDoc.ToString

                xstylesPart = workbookpart1.AddNewPart(Of WorkbookStylesPart)

                xstylesPart.Stylesheet = CreateStylesheet()

                'XML per la creazione del workbook
                'Aggiungiamo al workbook una first sheet

                xstylesPart.Stylesheet.Save()

                ' The worksheet part is added before the workbook XML is written because the sheet
                ' element needs its relationship id.
                Dim xSheet As WorksheetPart = workbookpart1.AddNewPart(Of WorksheetPart)()
                Dim xID As String = workbookpart1.GetIdOfPart(xSheet)


                ' SecurityElement.Escape turns characters such as & and < in the sheet name into
                ' XML entities before the name goes into the attribute; the single sheet gets
                ' sheetId 1.
                AddPartXml(workbookpart1, String.Format("<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?> <workbook  " &
                                                        " xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""   " &
                                                         "xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships"">" & _
                                                          "  <sheets> <sheet name=""{1}"" sheetId=""1"" r:id=""{0}"" /> </sheets> </workbook>", xID, System.Security.SecurityElement.Escape(pSheetName)))
                ' The new worksheet holds an empty sheetData, which SaveSheet later fills with the
                ' buffered rows.
                AddPartXml(xSheet, "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?> <worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" >" & _
                                   "<sheetData/> </worksheet>")

                'Completata la generazione base del documento salviamo e chiudiamo
                spreadSheet.Dispose()

            End Using

        Else

            'aggiunta della SHEET
            Using spreadSheet As SpreadsheetDocument = SpreadsheetDocument.Open(_filename, True)
                ' Add a WorksheetPart to the WorkbookPart.
                Dim workbookPart As WorkbookPart = spreadSheet.WorkbookPart

                ' Here the new part is built with the SDK object model instead of raw XML; the
                ' local worksheetPart again hides the field of the same name.
                Dim worksheetPart As WorksheetPart = workbookPart.AddNewPart(Of WorksheetPart)
                worksheetPart.Worksheet = New Worksheet(New SheetData())

                ' Add Sheets to the Workbook.

                Dim sheets As Sheets = CType(workbookPart.Workbook(), Workbook).GetFirstChild(Of Sheets)()

                ' Get a unique ID for the new worksheet.

                Dim relationshipId As String = CType(workbookPart, WorkbookPart).GetIdOfPart(worksheetPart)

                ' Append the new worksheet and associate it with the workbook.
                Dim sheetId As UInteger = 1UI

                ' Sheet ids continue from the highest existing one, not from the count; with ids 1
                ' and 3 present the new sheet gets 4.
                If sheets.Elements(Of Sheet)().Count() > 0 Then

                    sheetId = sheets.Elements(Of Sheet)().Max(Function(s) s.SheetId.Value) + 1

                End If

                Dim sheet As New Sheet()
                sheet.Id = relationshipId
                sheet.SheetId = sheetId
                ' The SDK serializes the attribute itself, so the name is not escaped by hand as
                ' in the first branch.
                sheet.Name = pSheetName
                sheets.Append(sheet)

            End Using

        End If


    End Sub

    ''' <summary>
    ''' Writes the XML text as UTF-8 bytes into the part's stream; disposing the stream completes
    ''' the write.
    ''' </summary>
    Private Sub AddPartXml(ByVal pPart As OpenXmlPart, ByVal pXml As String)
        Using LStream As Stream = pPart.GetStream
            Dim LByteArray As Byte() = New UTF8Encoding().GetBytes(pXml)
            LStream.Write(LByteArray, 0, LByteArray.Length)
        End Using
    End Sub
    ''' <summary>
    ''' Exports three text columns: each item of pArrListByRef must be indexable as (0), (1) and
    ''' (2), and those values fill one row. The header and format lists start empty, so the main
    ''' overload takes the headers from pCol1 to pCol3 and gives every column the empty format,
    ''' written as text.
    ''' </summary>
    Public Function RunExport(ByRef pMssgByRef As String, ByVal pSheetName As String, pCol1 As String, pCol2 As String, pCol3 As String, ByRef pArrListByRef As ArrayList) As Boolean

        Dim LlstHeader As New ArrayList
        Dim LlstFormat As New ArrayList

        Using LDataTable As New DataTable

            'compongo pDataTableByRef
            LDataTable.Columns.Add(pCol1, Type.GetType("System.String"))
            ' DataTable rejects duplicate column names, so pCol1, pCol2 and pCol3 must differ.
            LDataTable.Columns.Add(pCol2, Type.GetType("System.String"))
            LDataTable.Columns.Add(pCol3, Type.GetType("System.String"))

            For LrowCurr = 0 To pArrListByRef.Count - 1
                Dim LDataRow As DataRow
                LDataRow = LDataTable.NewRow

                ' Values are read late-bound, so any item with a default index, such as an array
                ' or another ArrayList, can supply them.
                LDataRow(0) = pArrListByRef(LrowCurr)(0)
                LDataRow(1) = pArrListByRef(LrowCurr)(1)
                LDataRow(2) = pArrListByRef(LrowCurr)(2)

                LDataTable.Rows.Add(LDataRow)
            Next

            ' The DataTable is disposed after the main overload returns; by then its rows have
            ' already become Row objects in ArrRow.
            Return RunExport(pMssgByRef, pSheetName, LDataTable, LlstHeader, LlstFormat)

        End Using

    End Function
    ''' <summary>
    ''' Exports what the grid shows: its DataSource must be a BindingSource whose DataSource is a
    ''' DataTable. Only grid columns bound to a column of that table are exported, in grid order,
    ''' each with its header text and its DefaultCellStyle.Format, which the main overload
    ''' translates into a spreadsheet format.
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
                ' Columns whose DataPropertyName is not in the table are skipped, so headers,
                ' formats and table columns stay aligned by position.
                LTableView = CType(.DataSource, BindingSource).DataSource
                If LTableView.Columns.Contains(.Columns(icol).DataPropertyName) Then
                    ColHead = LTableView.Columns(.Columns(icol).DataPropertyName)
                    LDataTable.Columns.Add(ColHead.ColumnName, ColHead.DataType)
                    LlstHeader.Add(.Columns(icol).HeaderText)
                    LlstFormat.Add(.Columns(icol).DefaultCellStyle.Format)
                End If
                LTableView = Nothing

            Next

            'popola le righe
            For LrowCurr = 0 To .Rows.Count - 1
                ' The grid's placeholder row for new entries has no data behind it and is left
                ' out.
                If .Rows(LrowCurr).IsNewRow Then Continue For
                Dim LDataRow As DataRow
                LDataRow = LDataTable.NewRow
                For LCurCol = 0 To LDataTable.Columns.Count - 1
                    ' Values come from each row's DataRowView by column name, so exported rows
                    ' follow the order the grid displays them in.
                    LDataRow(LDataTable.Columns(LCurCol).ColumnName) = CType(.Rows(LrowCurr).DataBoundItem, DataRowView).Item(LDataTable.Columns(LCurCol).ColumnName)
                Next
                LDataTable.Rows.Add(LDataRow)
            Next
        End With

        Return RunExport(pMssgByRef, pSheetName, LDataTable, LlstHeader, LlstFormat)

    End Function
    ''' <summary>
    ''' Main export: completes pFormat and pColHeader to one entry per column, then adds the sheet
    ''' and buffers the header and data rows; the caller still has to call SaveSheet. Both lists are
    ''' changed in place. Failures inside AddSheet or ExportDataTable come back as False with the
    ''' message in pMssgByRef, while errors during format completion propagate.
    ''' </summary>
    Public Function RunExport(ByRef pMssgByRef As String, ByVal pSheetName As String, ByVal pDataTable As DataTable, pColHeader As ArrayList, pFormat As ArrayList) As Boolean

        Dim lRet As Boolean = True

        Dim Ltable As DataTable
        Ltable = pDataTable

        ' With no formats given, each column's format follows its data type: integers and whole
        ' Decimal values get "0", Double and fractional Decimal "0.00", DateTime "dd.mm.yyyy", and
        ' anything else "", which ExcelCell writes as text.
        If pFormat.Count = 0 Then
            For iCol = 0 To Ltable.Columns.Count - 1
                Dim systemType As String
                systemType = Ltable.Columns(iCol).DataType.Name
                Select Case systemType
                    Case "Decimal"
                        ' Copied into a local so the lambda below captures this column's index.
                        Dim LcolIndex As Integer = iCol
                        ' A Decimal column gets two decimals only if its name does not start with
                        ' ID and at least one non-null value has a fractional part; values 3 and
                        ' 4.5 give "0.00", while a column named ID_ART holding 4.5 still gets "0".
                        ' Take(1) stops the scan at the first fractional value.
                        If Not (Mid(Ltable.Columns(iCol).ColumnName, 1, 2) = "ID") AndAlso
                        pDataTable.Rows.Cast(Of DataRow).Where(Function(row) Not IsDBNull(row(LcolIndex)) AndAlso Math.Truncate(row(LcolIndex)) <> row(LcolIndex)).Take(1).Count <> 0 Then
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
            For iCol = 0 To Ltable.Columns.Count - 1
                ' Given formats are matched case-insensitively and mapped onto the numeric
                ' formats, the date format or text; a grid format "n2" becomes "0.00", while "C2"
                ' becomes "" and that column is written as text.
                If iCol <= pFormat.Count - 1 Then
                    'definizione dei formati x Excell
                    Select Case UCase(pFormat(iCol))
                        ' These values, like "0.0000" below, are formats ExcelCell already handles
                        ' and stay unchanged.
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
                    ' Columns beyond the given list get "", so they are written as text.
                    pFormat.Add("")
                End If
            Next
        End If
        'COMPLETA LA DESCRIZIONE DEI CAMPI
        If pColHeader.Count = 0 Then
            ' Without given headers, the DataTable column names become the header texts.
            For iCol = 0 To Ltable.Columns.Count - 1
                pColHeader.Add(Ltable.Columns(iCol).ColumnName)
            Next
        Else
            For iCol = 0 To Ltable.Columns.Count - 1
                If iCol <= pColHeader.Count - 1 Then
                    'nop
                Else
                    ' Missing header texts are padded with empty strings so ExportDataTable can
                    ' index every column.
                    pColHeader.Add("")
                End If
            Next
        End If

        Ltable = Nothing
        'prosegue
        Try
            ' AddSheet runs first because it clears ArrRow, which makes the header land in row 1
            ' of the new sheet.
            AddSheet(pSheetName)
            ExportDataTable(pDataTable, pColHeader, pFormat)

        Catch ex As Exception
            pMssgByRef = ex.Message
            lRet = False
        End Try

        Return lRet

    End Function

    ''' <summary>
    ''' Buffers one header row and one Row per DataRow in ArrRow. Header cells are inline strings
    ''' with explicit references; data cells come from ExcelCell using the column's format, so
    ''' pFormat and pColHeader must hold an entry for every column.
    ''' </summary>
    Private Sub ExportDataTable(ByRef pDataTableByRef As DataTable, ByVal pColHeader As ArrayList, pFormat As ArrayList)

        'CREAZIONE ROW HEADER
        Dim xRow As New Row()
        ' After AddSheet ArrRow is empty, so the header is row 1 and its cells are A1, B1 and
        ' onward; GetColumnName turns a 1-based column number such as 28 into "AB".
        xRow.RowIndex = ArrRow.Count + 1
        For LCurCol = 0 To pDataTableByRef.Columns.Count - 1

            Dim xDocument As New Text()
            Dim xElement As New InlineString()
            Dim xCell As New Cell() With {.DataType = CellValues.InlineString, .CellReference = GetColumnName(pDataTableByRef.Columns.IndexOf(pDataTableByRef.Columns(LCurCol)) + 1) & ArrRow.Count + 1}
            xDocument.Text = pColHeader(LCurCol).ToString
            xElement.AppendChild(xDocument)
            xCell.AppendChild(xElement)
            xRow.AppendChild(xCell)
        Next
        ArrRow.Add(xRow)


        For LRowCurr = 0 To pDataTableByRef.Rows.Count - 1
            Dim Lrow As DataRow
            Lrow = pDataTableByRef.Rows(LRowCurr)

            Dim xRowData As New Row()

            For LCurCol = 0 To Lrow.Table.Columns.Count - 1

                'rimuove il carattere \u001F  x il separatore nella lista
                If InStr(Lrow(LCurCol).ToString(), ChrW(31)) <> 0 Then
                    ' That control character is not allowed in XML 1.0 text, so it is stripped;
                    ' the cleaned value is written back into the source DataRow.
                    Lrow(LCurCol) = Lrow(LCurCol).ToString().Replace(ChrW(31), "")
                End If

                ' Data cells carry no CellReference and are appended in column order.
                xRowData.AppendChild(ExcelCell(Lrow(LCurCol), pFormat(LCurCol)))

            Next
            ' Data rows are added without a RowIndex and follow the header in ArrRow order.
            ArrRow.Add(xRowData)

        Next


    End Sub


    'Creazione di una row nel documento 
    Public Sub AddRow(ParamArray pCell() As Cell)
        ' The row number is the next free one in ArrRow; after a header and ten data rows it is
        ' 12, and the cells become A12, B12 and onward in argument order, overwriting any
        ' reference they had.
        Dim xRow As New Row()
        xRow.RowIndex = ArrRow.Count + 1
        For LCurCol = 0 To UBound(pCell)
            pCell(LCurCol).CellReference = GetColumnName(LCurCol + 1) & ArrRow.Count + 1
            xRow.AppendChild(pCell(LCurCol))
        Next
        ' Like the exported rows, this row reaches the file only when SaveSheet runs.
        ArrRow.Add(xRow)
    End Sub

    'aggiunge la roe al document esistente
    'crea le righe nel documento
    Public Sub SaveSheet()

        ' Opens the file anew; the package is written back when the Using block disposes it.
        Using xSpreadSheet As SpreadsheetDocument = SpreadsheetDocument.Open(_filename, True)

            'recupera l'ultima sheet che necessariamente è quella in trattamento
            Dim xWorkbookPart As WorkbookPart = xSpreadSheet.WorkbookPart
            Dim xWorksheetPart As WorksheetPart = xWorkbookPart.WorksheetParts().Last

            Dim xData As SheetData = xWorksheetPart.Worksheet.GetFirstChild(Of SheetData)()
            'aggiunta delle righe
            For LIndex = 0 To ArrRow.Count - 1
                ' Rows are appended after any rows the sheetData already holds.
                xData.AppendChild(CType(ArrRow(LIndex), Row))
            Next

        End Using

        ' Clearing the buffer makes the next AddRow or export start again at row 1.
        ArrRow = New ArrayList

    End Sub

    ''' <summary>
    ''' Opens a workbook for cell-level editing and keeps it open in the fields until FileClose.
    ''' With an empty pTemplate it opens pFileName itself; otherwise pFileName is first replaced by
    ''' a copy of pTemplate.
    ''' </summary>
    Public Sub FileOpen(ByVal pTemplate As String, ByVal pFileName As String)

        _filename = pFileName
        Dim lWorkbookPart As WorkbookPart

        If pTemplate = "" Then

            Dim xInf As New FileInfo(pFileName)
            ' The read-only attribute is cleared because the package is opened for writing below.
            If xInf.IsReadOnly Then
                'modifico il medata del file
                xInf.IsReadOnly = False
                xInf.Refresh()
            End If

        Else

            'copia file
            If IO.File.Exists(pFileName) Then
                ' The old output file is deleted so the copy can take its place.
                My.Computer.FileSystem.DeleteFile(pFileName)
            End If

            ' If the template is missing nothing is copied, and the Open below then fails on the
            ' deleted file.
            If IO.File.Exists(pTemplate) Then
                ' AllDialogs shows the system progress and error dialogs; on a user cancel,
                ' DoNothing returns without an exception.
                My.Computer.FileSystem.CopyFile(pTemplate, pFileName, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)

                Dim xInf As New FileInfo(pFileName)
                If xInf.IsReadOnly Then
                    'modifico il medata del file
                    xInf.IsReadOnly = False
                    xInf.Refresh()
                End If
            End If
        End If

        'apre la spreadsheet
        spreadSheet = SpreadsheetDocument.Open(_filename, True)
        lWorkbookPart = spreadSheet.WorkbookPart
        ' The last worksheet part in the package's part list becomes the target of every later
        ' cell, border, width and protection call.
        worksheetPart = lWorkbookPart.WorksheetParts.Last

        ' An existing shared string part is reused, otherwise one is added, so FileCell always has
        ' a table to write into.
        If spreadSheet.WorkbookPart.GetPartsOfType(Of SharedStringTablePart).Count > 0 Then
            shareStringPart = spreadSheet.WorkbookPart.GetPartsOfType(Of SharedStringTablePart).First
        Else
            shareStringPart = spreadSheet.WorkbookPart.AddNewPart(Of SharedStringTablePart)
        End If

        ' Marks a sheet as existing so a later AddSheet appends instead of recreating the file.
        isExistsFirstSheet = True


        ' A newly added part has no table yet; FileCell and FileClose both expect one.
        If shareStringPart.SharedStringTable Is Nothing Then
            shareStringPart.SharedStringTable = New SharedStringTable()
        End If

    End Sub

    ''' <summary>
    ''' Appends a cell format copied from the one at index pFormatID with pCellAligment added, and
    ''' returns the new format's index; with 10 formats present the copy gets index 10 and Count
    ''' becomes 11. An index past the end yields Nothing and the Clone call fails.
    ''' </summary>
    Public Function FileStyleAlignment(ByVal pFormatID As UInt32Value, pCellAligment As Alignment) As UInt32Value

        'può anche essere un code formato che corrisponde a uno specifico formato predefinito di excel
        'https://docs.microsoft.com/it-it/dotnet/api/documentformat.openxml.spreadsheet.numberingformat
        'tutti i formati predefiniti corrispondono ad altri già esistenti e non è necessario aggiungerli
        'qui deve essere ottenuto il reference al formato inm cui memorizzare sia il formato che il font
        'può essere cercato il pFormatID da una serie predefinita

        Dim mStylesheet As Stylesheet
        mStylesheet = spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet

        Dim cellFormat As CellFormat

        'deve caricare il formato esistente quindi deve prima cercare il formato esistente ...
        Dim mCellStyle As CellFormat = mStylesheet.CellFormats.ElementAtOrDefault(pFormatID.Value)
        ' The clone keeps the number format, font, fill and border of the source; only the
        ' alignment is added.
        cellFormat = mCellStyle.Clone
        cellFormat.Alignment = pCellAligment
        cellFormat.ApplyAlignment = True
        mStylesheet.CellFormats.Append(cellFormat)
        ' The returned index is the position of the appended format, taken from the actual number
        ' of children before Count is updated.
        FileStyleAlignment = UInt32Value.FromUInt32(CType(mStylesheet.CellFormats.ChildElements.Count - 1, UInteger))
        mStylesheet.CellFormats.Count = UInt32Value.FromUInt32(CType(mStylesheet.CellFormats.ChildElements.Count, UInteger))

        'Salva le modifiche della classe Stilesheet
        mStylesheet.Save()

    End Function

    ''' <summary>
    ''' Sets the width of one column named by one or two uppercase letters; "C" gives 3 and "AB"
    ''' gives 1*26+2 = 28. The worksheet must already contain a cols element, as a template may, and
    ''' the value is stored unchanged as the column width.
    ''' </summary>
    Public Sub ColumnWidth(pColName As String, pColumnWidthmm As Decimal)

        'crea le colonne
        Dim ColumnCounter As Int32

        'calcolo della column
        ColumnCounter = Asc(Mid(pColName, 1, 1)) - 64
        If Len(pColName) = 2 Then
            ColumnCounter = (ColumnCounter * 26) + Asc(Mid(pColName, 2, 1)) - 64
        End If

        ' Min and Max are equal, so the entry covers this single column; CustomWidth marks the
        ' width as set explicitly.
        Dim col As New Column With {.Min = ColumnCounter, .Max = ColumnCounter, .Width = Convert.ToDouble(pColumnWidthmm), .CustomWidth = True}

        Dim cols As Columns = worksheetPart.Worksheet.GetFirstChild(Of Columns)()
        ' The entry goes at the end of cols, after whatever columns it already lists.
        cols.Append(col)

    End Sub

    ''' <summary>
    ''' Frames cells A to D of row pRowIndex. pTopBottomLeftRight holds one digit per side in the
    ''' order top, bottom, left, right, where 1 is thin, 2 is double and anything else leaves the
    ''' side out; "1121" gives thin top, bottom and right with a double left side.
    ''' </summary>
    Public Sub RowBorders(ByVal pRowIndex As Integer, pTopBottomLeftRight As String)
        'pTopBottomLeftRight = 1,1,2,1 = fastidiosa por esempio 1,1,1,1 = rectangulo completo

        Dim data As SheetData = worksheetPart.Worksheet.GetFirstChild(Of SheetData)()
        Dim LCurrRow As Row
        ' The row is found by its RowIndex or created and appended at the end of sheetData.
        If data.Elements(Of Row)().Where(Function(r) r.RowIndex.Value = pRowIndex).Count <> 0 Then
            LCurrRow = data.Elements(Of Row)().Where(Function(r) r.RowIndex.Value = pRowIndex).First
        Else
            LCurrRow = New Row
            LCurrRow.RowIndex = pRowIndex
            data.Append(LCurrRow)
        End If

        Dim xBorder As New DocumentFormat.OpenXml.Spreadsheet.Border

        ' Mid returns an empty string past the end of the text, so a shorter code such as "11"
        ' draws only top and bottom.
        Select Case Mid(pTopBottomLeftRight, 1, 1)
            Case "1"
                xBorder.TopBorder = New TopBorder With {.Style = BorderStyleValues.Thin}
            Case "2"
                xBorder.TopBorder = New TopBorder With {.Style = BorderStyleValues.Double}
        End Select
        Select Case Mid(pTopBottomLeftRight, 2, 1)
            Case "1"
                xBorder.BottomBorder = New BottomBorder With {.Style = BorderStyleValues.Thin}
            Case "2"
                xBorder.BottomBorder = New BottomBorder With {.Style = BorderStyleValues.Double}
        End Select
        Select Case Mid(pTopBottomLeftRight, 3, 1)
            Case "1"
                xBorder.LeftBorder = New LeftBorder With {.Style = BorderStyleValues.Thin}
            Case "2"
                xBorder.LeftBorder = New LeftBorder With {.Style = BorderStyleValues.Double}
        End Select
        Select Case Mid(pTopBottomLeftRight, 4, 1)
            Case "1"
                xBorder.RightBorder = New RightBorder With {.Style = BorderStyleValues.Thin}
            Case "2"
                xBorder.RightBorder = New RightBorder With {.Style = BorderStyleValues.Double}
        End Select

        'Crea lo stileSheet è obbligatoria la dichiarazione dello stileSheet anche se inutilizzata altrimenti errori al save
        Dim mStylesheet As New DocumentFormat.OpenXml.Spreadsheet.Stylesheet
        mStylesheet = spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet

        'aggiunge il bordo solo se non esiste
        If mStylesheet.Borders.Contains(xBorder) = False Then
            mStylesheet.Borders.Append(xBorder)
        End If
        'recupera l'indice del bordo
        Dim index As Integer = mStylesheet.Borders.ChildElements.ToList.IndexOf(xBorder)
        ' Cells take the index of a cell format that holds the border, not the border's own index.
        Dim styleIndex As Integer = mStylesheet.CellFormats.ChildElements.Count
        ' The new format sets only BorderId, so cells A to D take it in place of their previous
        ' style, font and number format included.
        mStylesheet.CellFormats.Append(New CellFormat With {.BorderId = CUInt(index), .ApplyBorder = True})
        ' Count is kept equal to the number of xf entries after the append.
        mStylesheet.CellFormats.Count = CUInt(styleIndex + 1)

        'assegna lo style al bordo
        Dim cellRef As String = "A" & CStr(pRowIndex)
        Dim ls As New ListValue(Of StringValue)()

        Dim xCell As New Cell With {.CellReference = cellRef, .StyleIndex = index}

        LCurrRow.Spans = ls
        ' Only columns A to D of the row receive the style; cells the row already has there are reused.
        InsertCellInWorksheet("A" & CStr(pRowIndex), worksheetPart).StyleIndex = CUInt(styleIndex)
        InsertCellInWorksheet("B" & CStr(pRowIndex), worksheetPart).StyleIndex = CUInt(styleIndex)
        InsertCellInWorksheet("C" & CStr(pRowIndex), worksheetPart).StyleIndex = CUInt(styleIndex)
        InsertCellInWorksheet("D" & CStr(pRowIndex), worksheetPart).StyleIndex = CUInt(styleIndex)


    End Sub


    ''' <summary>
    ''' Builds a new cell format from the one at pFormatID, keeping its font and, where set, its
    ''' number format and border, then optionally adds a custom number format and a new border.
    ''' Returns the new format's index, which FileCell takes as pStyleCell.
    ''' </summary>
    Public Function FileStyle(ByVal pFormatID As UInt32Value, pFormat As String, pTopBottomLeftRight As String) As UInt32Value
        'può anche essere un code formato che corrisponde a uno specifico formato predefinito di excel
        'https://docs.microsoft.com/it-it/dotnet/api/documentformat.openxml.spreadsheet.numberingformat
        'tutti i formati predefiniti corrispondono ad altri già esistenti e non è necessario aggiungerli
        'qui deve essere ottenuto il reference al formato inm cui memorizzare sia il formato che il font
        'può essere cercato il pFormatID da una serie predefinita

        'pTopBottomLeftRight = 1,1,2,1 = fastidiosa por esempio 1,1,1,1 = rectangulo completo
        Dim mStylesheet As New Stylesheet
        mStylesheet = spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet
        Dim cellFormat As New CellFormat

        'deve caricare il formato esistente quindi deve prima cercare il formato esistente ...
        Dim mCellStyle As CellFormat = mStylesheet.CellFormats.ElementAtOrDefault(pFormatID.Value)
        ' Fill and alignment of the source format are not carried over.
        cellFormat.FontId = mCellStyle.FontId
        cellFormat.ApplyFont = True

        'carica anche i formati e tutto il resto

        'recupera il format ID

        If IsNothing(mCellStyle.NumberFormatId) = False Then
            cellFormat.NumberFormatId = mCellStyle.NumberFormatId
            cellFormat.ApplyNumberFormat = True
        End If
        If Not IsNothing(mCellStyle.BorderId) Then
            cellFormat.BorderId = mCellStyle.BorderId
            cellFormat.ApplyBorder = True
        End If
        mCellStyle = Nothing

        'formato
        If InStr(pFormat, "0") <> 0 Then

            ' Only a pFormat containing the digit 0 adds a number format. For example,
            ' "dd.mm.yyyy" or "@" leave the copied number format as it is.
            ' Custom ids start at 164, after the built-in ones, and follow the highest id present.
            Dim LInd As Integer = 164

            ' A stylesheet without numFmts gets an empty list and the id stays 164; otherwise the
            ' id passes the highest one present, so ids 164 and 166 give 167.
            If mStylesheet.NumberingFormats Is Nothing Then
                mStylesheet.NumberingFormats = New NumberingFormats
            Else
                For Each nf As NumberingFormat In mStylesheet.NumberingFormats.Elements(Of NumberingFormat)()
                    If nf.NumberFormatId.Value >= LInd Then LInd = CInt(nf.NumberFormatId.Value) + 1
                Next
            End If

            Dim numbFormat As New NumberingFormat With {
            .FormatCode = pFormat,
            .NumberFormatId = UInt32Value.FromUInt32(CType(LInd, UInteger))
        }
            mStylesheet.NumberingFormats.Append(numbFormat)
            ' Count follows the number of numFmt entries.
            mStylesheet.NumberingFormats.Count = CUInt(mStylesheet.NumberingFormats.ChildElements.Count)

            ' This id replaces the number format copied from the source format.
            cellFormat.NumberFormatId = UInt32Value.FromUInt32(CType(LInd, UInteger))
            cellFormat.ApplyNumberFormat = True
        End If
        ' An empty code keeps the border copied from the source format; any other code appends a
        ' new border, even when an identical one already exists.
        If pTopBottomLeftRight <> "" Then
            'BorderStyle
            Dim xBorder As New DocumentFormat.OpenXml.Spreadsheet.Border

            Select Case Mid(pTopBottomLeftRight, 1, 1)
                Case "1"
                    xBorder.TopBorder = New TopBorder With {.Style = BorderStyleValues.Thin}
                Case "2"
                    xBorder.TopBorder = New TopBorder With {.Style = BorderStyleValues.Double}
            End Select
            Select Case Mid(pTopBottomLeftRight, 2, 1)
                Case "1"
                    xBorder.BottomBorder = New BottomBorder With {.Style = BorderStyleValues.Thin}
                Case "2"
                    xBorder.BottomBorder = New BottomBorder With {.Style = BorderStyleValues.Double}
            End Select
            Select Case Mid(pTopBottomLeftRight, 3, 1)
                Case "1"
                    xBorder.LeftBorder = New LeftBorder With {.Style = BorderStyleValues.Thin}
                Case "2"
                    xBorder.LeftBorder = New LeftBorder With {.Style = BorderStyleValues.Double}
            End Select
            Select Case Mid(pTopBottomLeftRight, 4, 1)
                Case "1"
                    xBorder.RightBorder = New RightBorder With {.Style = BorderStyleValues.Thin}
                Case "2"
                    xBorder.RightBorder = New RightBorder With {.Style = BorderStyleValues.Double}
            End Select

            'aggiunta dei bordi

            Dim ind As Integer = 0
            ' The new border's id is the child count before appending; with three borders present
            ' it gets id 3 and Count becomes 4.
            ind = mStylesheet.Borders.ChildElements.Count
            mStylesheet.Borders.Append(xBorder)
            mStylesheet.Borders.Count = ind + 1
            cellFormat.BorderId = UInt32Value.FromUInt32(CType(ind, UInteger))
            cellFormat.ApplyBorder = True


        End If


        mStylesheet.CellFormats.Append(cellFormat)
        ' The returned index is the position of the appended format, 12 when 12 formats existed
        ' before.
        FileStyle = UInt32Value.FromUInt32(CType(mStylesheet.CellFormats.ChildElements.Count - 1, UInteger))
        mStylesheet.CellFormats.Count = CUInt(mStylesheet.CellFormats.ChildElements.Count)

        'Salva le modifiche della classe Stilesheet
        mStylesheet.Save()

    End Function


    'Memorizzazione del CellForm per la successiva assegnazione al cellStype
    'Ogni document xml usa i formati conservando l'index corrispondente
    Public Function FileStyle(ByVal pFontName As String, ByVal pFontSize As Double, pBold As Boolean) As UInt32Value
        ' Same as the four-argument overload with italic off.
        Return FileStyle(pFontName, pFontSize, pBold, False)
    End Function

    ''' <summary>
    ''' Appends a font with the given name and size, bold and italic as requested, plus a cell
    ''' format that uses only that font, and returns the format's index for FileCell. Number format,
    ''' border and fill of the new format are left at their defaults.
    ''' </summary>
    Public Function FileStyle(ByVal pFontName As String, ByVal pFontSize As Double, pBold As Boolean, pItalic As Boolean) As UInt32Value

        Dim mStylesheet As New Stylesheet
        mStylesheet = spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet

        'font
        Dim LFont1 As New Font(New DocumentFormat.OpenXml.OpenXmlElement() {
                                                        New FontSize() With {.Val = pFontSize},
                                                        New FontName() With {.Val = pFontName}})

        If pBold = True Then
            LFont1.Bold = New Bold()
        End If

        If pItalic = True Then
            LFont1.Italic = New Italic()
        End If

        mStylesheet.Fonts.Append(LFont1)
        ' The font id is the last position in Fonts, 5 when five fonts existed before; Count is
        ' kept equal to the number of children.
        mStylesheet.Fonts.Count = CType(mStylesheet.Fonts.ChildElements.Count, UInteger)

        Dim cellFormat As New CellFormat With {.FontId = mStylesheet.Fonts.ChildElements.Count - 1,
                                                   .ApplyFont = True
                                               }

        mStylesheet.CellFormats.Append(cellFormat)
        FileStyle = CType(mStylesheet.CellFormats.ChildElements.Count - 1, UInteger)
        mStylesheet.CellFormats.Count = CUInt(mStylesheet.CellFormats.ChildElements.Count)

        'Salva le modifiche della classe Stilesheet
        mStylesheet.Save()

    End Function

    ''' <summary>
    ''' Saves the shared strings and the worksheet, then disposes the package, which writes it to
    ''' _filename. The fields still refer to the closed package afterwards, so another FileOpen is
    ''' needed before further edits.
    ''' </summary>
    Public Sub FileClose()

        shareStringPart.SharedStringTable.Save()
        worksheetPart.Worksheet.Save()

        Dim mWorkbook As Workbook = spreadSheet.WorkbookPart.Workbook
        ' When the workbook has calcPr, the spreadsheet application is told to recalculate every
        ' formula on opening, so formulas in a template reflect the cells just written.
        If IsNothing(mWorkbook.CalculationProperties) = False Then
            mWorkbook.CalculationProperties.ForceFullCalculation = True
            mWorkbook.CalculationProperties.FullCalculationOnLoad = True
        End If
        mWorkbook = Nothing

        spreadSheet.Dispose()

    End Sub

    ''' <summary>
    ''' Writes text into a cell, typically of a template, keeping the cell's style; empty text
    ''' leaves the cell untouched. The cell must already carry a StyleIndex, because its style is
    ''' looked up from it.
    ''' </summary>
    Public Sub FileCell(ByVal pCellReference As String, pText As String)
        If pText = "" Then Exit Sub
        Dim cell As Cell = InsertCellInWorksheet(pCellReference, worksheetPart)

        Dim mStylesheet As New Stylesheet
        mStylesheet = spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet
        Dim mCellStyle As CellFormat = mStylesheet.CellFormats.ElementAtOrDefault(cell.StyleIndex.Value)

        'Non sempre assegna la numberFormatID
        'quindi recupera il formato del format style
        If IsNothing(mCellStyle.ApplyNumberFormat) = False AndAlso mCellStyle.ApplyNumberFormat Then
            ' When the style applies a number format, text with two dots is read as day.month.year
            ' and stored as its OLE Automation serial number; text with one dot or none is kept.
            ' With more than two dots, or parts that cannot be converted, pText stays empty and
            ' the cell gets an empty value.
            If InStr(pText, ".") <> 0 AndAlso InStrRev(pText, ".") <> 0 AndAlso InStr(pText, ".") <> InStrRev(pText, ".") Then
                Dim xPieces = Split(pText, ".")
                pText = ""
                If UBound(xPieces) = 2 Then
                    Try
                        pText = DateSerial(CType(xPieces(2), Integer), CType(xPieces(1), Integer), CType(xPieces(0), Integer)).ToOADate.ToString
                    Catch ex As Exception

                    End Try
                End If
            End If

            ' Commas become dots, so "12,5" is stored as "12.5"; the cell's DataType is left as it
            ' was.
            pText = pText.Replace(",", ".")
            cell.CellValue = New CellValue(pText)
        Else
            ' IsNumeric and CDbl follow the current culture while the stored text is
            ' culture-invariant; under an Italian culture "1,5" is stored as "1.5".
            If IsNumeric(pText) Then
                cell.DataType = CellValues.Number
                cell.CellValue = New CellValue(CDbl(pText).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Else
                ' Other text is stored directly in the cell, not in the shared string table.
                cell.DataType = CellValues.String
                cell.CellValue = New CellValue(pText)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes pText with the style pStyleCell: if that style has no number format the text goes
    ''' into the shared string table, otherwise it is stored as a number. Empty text only sets the
    ''' style and keeps any value the cell already had.
    ''' </summary>
    Public Sub FileCell(ByVal pCellReference As String, ByVal pStyleCell As UInt32Value, pText As String)
        '******************************************************************************
        'Inserisce il testo della singola cella con referenza della colonna e riga
        '******************************************************************************
        'CellRef: riferimento colonna e riga secondo gli standard xlsx
        'Text: testo destinato alla cella
        'StyleCell: valore esito della richiesta dell'attributo di stile della cella
        '******************************************************************************
        'Dichiara la cella nella row

        Dim cell As Cell = InsertCellInWorksheet(pCellReference, worksheetPart)
        Dim SharedStringExist As Boolean

        If pText <> "" Then

            Dim mStylesheet As New Stylesheet
            mStylesheet = spreadSheet.WorkbookPart.WorkbookStylesPart.Stylesheet
            ' pStyleCell must be an existing cellXfs index, such as one returned by FileStyle.
            Dim mCellStyle As CellFormat = mStylesheet.CellFormats.ElementAtOrDefault(pStyleCell.Value)

            If IsNothing(mCellStyle.NumberFormatId) Then
                'gestione Del shared

                'cerca se esiste gia il valore
                SharedStringExist = False
                Dim riga As Integer = 0
                ' riga counts the items before the match; without a match it ends at the table
                ' size, which is the index of the item appended below, so three non-matching items
                ' give 3.
                For Each r As SharedStringItem In shareStringPart.SharedStringTable.Elements(Of SharedStringItem)()
                    If r.InnerText = pText Then
                        SharedStringExist = True
                        Exit For
                    End If
                    riga += 1
                Next


                If SharedStringExist = False Then
                    ' Each distinct text is stored once, so cells with the same text share one
                    ' index.
                    shareStringPart.SharedStringTable.AppendChild(New SharedStringItem(New Text(pText)))
                End If
                cell.CellValue = New CellValue(riga.ToString)
                cell.DataType = New EnumValue(Of CellValues)(CellValues.SharedString)

            Else
                'imposta lo stile
                cell.DataType = CellValues.Number
                ' Commas become dots so the stored value is culture-invariant; the text is not
                ' checked for being numeric.
                cell.CellValue = New CellValue(pText.Replace(",", "."))
            End If

        End If

        'Dichiarazione dello style index
        cell.StyleIndex = pStyleCell

    End Sub

    ''' <summary>
    ''' Returns the cell at pCellReference in pWorksheetPart, creating its row and the cell when
    ''' needed. Cells stay in column order within the row, as SpreadsheetML requires.
    ''' </summary>
    Private Function InsertCellInWorksheet(pCellReference As String, pWorksheetPart As WorksheetPart) As Cell

        Dim RowIndex As UInteger
        Dim CellIndex As String
        'estrae il valore numerico che rappresenta l'indice della cella
        Dim LRegex As New Regex("\d+")
        ' Digits give the row and letters the column, so "C12" gives row 12 and column C; a
        ' reference without digits makes Parse throw.
        RowIndex = UInteger.Parse(LRegex.Match(pCellReference).Value)

        'Estrae il valore alpha che rappresenta il riferimento alla colonna e si appresta a memorizzare anche il riferimento
        'al reference completo UCase(pCellReference)
        LRegex = New Regex("[A-Za-z]+")
        CellIndex = LRegex.Match(pCellReference).Value

        Dim worksheet As Worksheet = pWorksheetPart.Worksheet
        Dim sheetData As SheetData = worksheet.GetFirstChild(Of SheetData)()
        Dim row As Row

        ' A missing row is created and appended after the existing rows.
        If sheetData.Elements(Of Row)().Where(Function(r) r.RowIndex.Value = RowIndex).Count <> 0 Then
            row = sheetData.Elements(Of Row)().Where(Function(r) r.RowIndex.Value = RowIndex).First
        Else
            row = New Row()
            row.RowIndex = RowIndex
            sheetData.Append(row)
        End If
        ' Se la cella che si inserisce esiste già la ritorna senza creare una nuova cella
        If row.Elements(Of Cell)().Where(Function(c) c.CellReference.Value = CellIndex & RowIndex.ToString()).Count > 0 Then
            InsertCellInWorksheet = row.Elements(Of Cell)().Where(Function(c) c.CellReference.Value = pCellReference).First
        Else
            ' Cerca per verificare dov'è collocata l'eventuale cella con indice successivo alla nuova cella da inerire
            Dim refCell As Cell = Nothing
            For Each c As Cell In row.Elements(Of Cell)()
                ' The new cell goes before the first cell with a greater column number.
                If GetColumnIndex(LRegex.Match(c.CellReference.Value).Value) > GetColumnIndex(CellIndex) Then
                    refCell = c
                    Exit For
                End If
            Next
            'crea la nuova cella da inserire in riga
            Dim newCell As Cell = New Cell()
            newCell.CellReference = pCellReference
            ' With no later cell, refCell stays Nothing and InsertBefore appends the cell at the
            ' end of the row.
            row.InsertBefore(newCell, refCell)

            ' The worksheet is saved after every new cell.
            worksheet.Save()
            InsertCellInWorksheet = newCell
        End If
    End Function

    ''' <summary>
    ''' Starts a process for the file at _filename.
    ''' </summary>
    Public Sub ShowFile()
        System.Diagnostics.Process.Start(_filename)
    End Sub

    ''' <summary>
    ''' Reads the letters as a base-26 number with A = 1; "AB" gives 1*26+2 = 28, and lowercase
    ''' letters are accepted.
    ''' </summary>
    Private Function GetColumnIndex(ByVal pColumnName As String) As Integer
        Dim index As Integer = 0
        For Each ch As Char In pColumnName.ToUpperInvariant()
            index = index * 26 + AscW(ch) - 64
        Next
        Return index
    End Function

    ''' <summary>
    ''' Inverse of GetColumnIndex: 28 gives remainder 1 ('B'), then (28-1)/26 rounds to 1, which
    ''' gives remainder 0 ('A'), so "AB"; 26 gives "Z", and 0 or less gives an empty string.
    ''' </summary>
    Private Function GetColumnName(ByVal pColumnIndex As Integer) As String
        Dim dividend As Integer = pColumnIndex
        Dim columnName As String = String.Empty
        Dim modifier As Integer

        Do While dividend > 0
            modifier = (dividend - 1) Mod 26
            columnName = Convert.ToChar(AscW("A"c) + modifier).ToString() & columnName
            dividend = CInt(((dividend - modifier) / 26))
        Loop

        Return columnName

    End Function

    ''' <summary>
    ''' Builds a cell for pObject in the given format. Numeric formats give number cells with
    ''' StyleIndex 2 to 6 into the workbook's cellXfs, the date format a serial number with
    ''' StyleIndex 1, and anything else an inline string. DBNull and values that cannot be converted
    ''' give a cell with an empty value.
    ''' </summary>
    Public Function ExcelCell(pObject As Object, ByVal pFormat As String) As Cell

        'pObject può essere o dichiararto o NULL
        'se DBNULL deve restituire una cella vuota senza tipo e data

        'Crea una nuova cella e gli Associa 
        ExcelCell = New Cell
        Dim xridNumb As Integer
        Dim xvalue As Double
        Dim mCellValue As New CellValue

        Select Case pFormat
            Case "0"
                ExcelCell.DataType = CellValues.Number
                ExcelCell.StyleIndex = 2

                If IsDBNull(pObject) = False Then
                    ' Format(0, "0.0") shows the current culture's decimal separator as its second
                    ' character; the other separator is turned into it so the conversion below
                    ' reads the number in that culture.
                    Select Case Mid(Format(0, "0.0"), 2, 1)
                        Case "."
                            pObject = pObject.ToString().Replace(",", ".")
                        Case ","
                            pObject = pObject.ToString().Replace(".", ",")
                    End Select

                    Try
                        ' Converting the text to Integer rounds, so "12,7" gives 13; if it fails
                        ' the cell keeps an empty value.
                        xridNumb = CType(pObject, Integer)
                        mCellValue.Text = xridNumb
                    Catch ex As Exception

                    End Try

                End If
                ExcelCell.AppendChild(mCellValue)


            Case "0.0", "0.00", "0.000", "0.0000"
                ExcelCell.DataType = CellValues.Number
                Select Case pFormat
                    Case "0.0" ' come nel datagrid
                        ExcelCell.StyleIndex = 3
                    Case "0.00" ' come nel datagrid
                        ExcelCell.StyleIndex = 4
                    Case "0.000" ' come nel datagrid
                        ExcelCell.StyleIndex = 5
                    Case "0.0000" ' come nel datagrid
                        ExcelCell.StyleIndex = 6
                End Select
                If IsDBNull(pObject) = False Then
                    ' TryParse follows the current culture; Format rounds to the format's decimals
                    ' and commas become dots, so 2.456 with "0.00" is stored as "2.46".
                    If Double.TryParse(pObject.ToString(), xvalue) = True Then
                        mCellValue.Text = Replace(Format(xvalue, pFormat), ",", ".")
                    End If
                End If
                ExcelCell.AppendChild(mCellValue)


            Case "dd.mm.yyyy"
                ExcelCell.StyleIndex = 1
                ExcelCell.DataType = CellValues.Number
                ' Only actual DateTime values are written; any other value leaves the cell empty.
                If IsDBNull(pObject) = False AndAlso pObject.GetType().Name = "DateTime" Then
                    ' That specific day is treated as a missing value and also leaves the cell
                    ' empty.
                    If CType(pObject, Date).Day = 1 And CType(pObject, Date).Month = 1 And CType(pObject, Date).Year = 1901 Then
                        'errore di DBNUL
                    Else
                        ' The time of day is dropped before conversion, so the serial is a whole
                        ' number.
                        mCellValue.Text = CType(pObject, Date).Date.ToOADate
                    End If
                Else

                End If
                'oppure gestire il valore sotto forma di data
                ExcelCell.AppendChild(mCellValue)


            Case Else
                ' ecostruisce il valore
                'deve ragionare se ha un format
                'porta tutto a string

                ExcelCell.DataType = CellValues.InlineString
                ' DBNull gives an inline-string cell with an empty value and no text.
                If IsDBNull(pObject) Then
                    ExcelCell.AppendChild(mCellValue)
                Else
                    ' Non-string values are turned into text with VB's String conversion.
                    ExcelCell.AppendChild(New InlineString(New Text(CType(pObject, String))))
                End If

        End Select

    End Function

    ''' <summary>
    ''' Protects the last worksheet of the open package with the hash from GetSheetPassword; the
    ''' element is written when FileClose saves the worksheet.
    ''' </summary>
    Public Sub Protect(ByVal pPassword As String)
        'Create a protection object
        Dim sp As SheetProtection = New SheetProtection()
        Dim passwordValue As String = GetSheetPassword(pPassword)

        'Focus on sheet protection and other options needed
        sp.Sheet = True
        sp.Objects = True
        sp.Scenarios = True
        sp.SelectLockedCells = True
        sp.SelectUnlockedCells = True
        sp.Password = passwordValue

        'Get the sheet and crete a protetion inset the worksheet
        Dim worksheet As Worksheet = worksheetPart.Worksheet
        ' sheetProtection is inserted directly after sheetData because the worksheet schema orders
        ' it after that element.
        worksheet.InsertAfter(sp, worksheet.Descendants(Of SheetData)().LastOrDefault())

    End Sub

    ''' <summary>
    ''' Computes the 16-bit legacy sheet password hash as uppercase hex: characters are processed
    ''' from last to first, each step rotating a 15-bit value left by one and XORing in the
    ''' character code; the result is rotated once more and XORed with a constant and the length. An
    ''' empty password gives "0".
    ''' </summary>
    Private Function GetSheetPassword(ByVal pPassword As String) As String

        Dim PassLength As Integer = pPassword.Length
        Dim Hash As Integer = 0

        If PassLength = 0 Then Return Hash.ToString("X")

        For curChar As Integer = PassLength - 1 To 0 Step -1

            ' Rotation within 15 bits: bit 14 moves to bit 0, so &H4001 becomes &H0003.
            Hash = ((Hash >> 14) And &H1) Or ((Hash << 1) And &H7FFF)
            ' Asc gives the character's code in the system ANSI code page.
            Hash = Hash Xor Asc(pPassword(curChar))
        Next

        Hash = ((Hash >> 14) And &H1) Or ((Hash << 1) And &H7FFF)
        Hash = Hash Xor &HCE4B
        Hash = Hash Xor PassLength
        ' No zero padding is applied, so small hashes give fewer than four hex digits.
        Return Hash.ToString("X")

    End Function

End Class
