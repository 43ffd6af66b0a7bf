' Turns grid contents, data tables and documents into exported files, print previews and printed
' copies, all through shared methods on a single class. Each grid export picks its format from the
' clicked bar item's Name, writes the file into a folder path plus a generated or given file name,
' and then hands the finished file to OpenFile, which waits for it to be unlocked and opens it
' with the shell. DataTable callers are routed through CreateGridFromDatatable, which builds an
' off-screen grid first. PDF metadata for both exports and the preview dialog comes from
' AddPdfDocumentDescription. PrintFile and its StartPrint handler pass the copy count through a
' shared field.
Imports System.IO
Imports System.Text
Imports System.Threading

Imports DevExpress.Spreadsheet
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpreadsheet

Imports CalbeTra

Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class C_PrintXtra
#Region "Printer"
	''' <summary>
	''' Copy count for the print job that is running: PrintFile writes it and ReportOnStartPrint
	''' reads it. Because it is shared, two prints running at once would see each other's value.
	''' </summary>
	Private Shared _Copies As Integer

	Private Shared bolPrint_XLS As Boolean
	''' <summary>
	''' When True, ExportTo still writes XLS and XLSX files but does not open them afterwards. Every
	''' other format is opened as usual.
	''' </summary>
	Public Shared Property Print_XLS As Boolean
		Get
			Return bolPrint_XLS
		End Get
		Set(value As Boolean)
			bolPrint_XLS = value
		End Set
	End Property

	''' <summary>
	''' Loads the file into a RichEditDocumentServer and prints it through a PrintableComponentLink.
	''' The StartPrint handler applies the copy count. The result is True only when Print returns
	''' without throwing; an exception propagates to the caller, and filePath is never changed.
	''' </summary>
	Public Shared Function PrintFile(ByRef filePath As String, Copies As Integer) As Boolean
		'Datei über den RichEditDocumentServer drucken
		_Copies = Copies
		Dim printComplete As Boolean = False
		Using reds As RichEditDocumentServer = New RichEditDocumentServer()
			reds.LoadDocument(filePath)
			Using ps As PrintingSystem = New PrintingSystem()
				AddHandler ps.StartPrint, AddressOf ReportOnStartPrint
				Using compositeLink As PrintableComponentLink = New PrintableComponentLink(ps)
					compositeLink.Component = reds
					compositeLink.Print()
				End Using

				printComplete = True
			End Using
		End Using

		Return printComplete
	End Function

	Private Shared Sub ReportOnStartPrint(sender As Object, e As PrintDocumentEventArgs)
		' CShort throws an OverflowException if the requested copy count is above 32767.
		e.PrintDocument.PrinterSettings.Copies = CShort(_Copies)
	End Sub

#End Region

#Region "Export mit Drucken (Preview) aus Datentabelle"

	''' <summary>
	''' Builds PDF metadata from the arguments and the application's product and company names. An
	''' empty userName falls back to the Windows user name, and an empty Subject falls back to the
	''' product name.
	''' </summary>
	Public Shared Function AddPdfDocumentDescription(Title As String, Subject As String, userName As String, pImageQuality As PdfJpegImageQuality) As PdfExportOptions

		Dim exportOptions As PdfExportOptions = New PdfExportOptions()
		exportOptions.DocumentOptions.Application = Application.ProductName + ", v. " + Application.ProductVersion
		exportOptions.DocumentOptions.Author = If(userName = "", Environment.UserName, userName)
		exportOptions.DocumentOptions.Title = Title
		exportOptions.DocumentOptions.Subject = If(Subject = "", Application.ProductName, Subject)
		exportOptions.DocumentOptions.Producer = Application.CompanyName
		exportOptions.ImageQuality = pImageQuality
		' Keywords are read from the Title that was set just above, so this line must stay after
		' it. For example, the title "Orders" gives "<ProductName>,Orders".
		exportOptions.DocumentOptions.Keywords = Application.ProductName & "," & exportOptions.DocumentOptions.Title

		Return exportOptions
	End Function

	Private Shared Function AddPdfDocumentDescription(filePath As String) As PdfExportOptions
		' The title is the file name without its extension, the subject is "Export", and images
		' use the highest JPEG quality. When DruckPreview passes a caption instead of a path, any
		' text after its last dot is cut off: "Report v1.2" becomes "Report v1".
		Return AddPdfDocumentDescription(Path.GetFileNameWithoutExtension(filePath), "Export", "", PdfJpegImageQuality.Highest)
	End Function
#Region "Export mit Drucken"

	Public Shared Sub ExportTo(gc As GridControl, gv As GridView, bbiItem As BarItem, strFilePath As String)
		ExportTo(gc, gv, bbiItem, strFilePath, "")
	End Sub

	''' <summary>
	''' Main grid export. The other ExportTo overloads all end here. caption is used only as the
	''' worksheet name for XLS and XLSX.
	''' </summary>
	Public Shared Sub ExportTo(gc As GridControl, gv As GridView, bbiItem As BarItem, strFilePath As String, strFileName As String, caption As String)
		Dim linkCategory As BarManagerCategory = bbiItem.Category
		Dim pathToExportedFile As String = ""

		' With no file name given, the name becomes "Export_" plus a timestamp down to
		' ten-thousandths of a second, so repeated clicks do not overwrite each other.
		If strFileName = "" Then strFileName = "Export_" & Date.Now.ToString("yyyyMMdd_HHmmss_ffff")
		' Adds a trailing backslash so the name can be appended directly: "Exports" becomes
		' "Exports\". An empty path stays empty, which makes the file relative to the current
		' directory.
		If strFilePath <> "" AndAlso Right(strFilePath, 1) <> "\" Then strFilePath &= "\"

		' The name is cleaned only here. The LayoutView and TileView exports use the name
		' unchanged.
		strFileName = c_format.replaceIlegallCharFilename(strFileName, "_")

		Dim currentCursor As Cursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

		' Turning AutoWidth off keeps the on-screen column widths instead of squeezing all columns
		' onto the page width.
		gv.OptionsPrint.AutoWidth = False

		' The format is chosen by matching the item's Name exactly. A name that matches no Case
		' leaves pathToExportedFile empty, so nothing is written or opened.
		Select Case bbiItem.Name
			Case "bbiExportToHTML"
				pathToExportedFile = strFilePath & strFileName & ".html"
				gv.ExportToHtml(pathToExportedFile)
			Case "bbiExportToMHT"
				pathToExportedFile = strFilePath & strFileName & ".mht"
				gv.ExportToMht(pathToExportedFile)
			Case "bbiExportToPDF"
				' PDF export prints the whole GridControl rather than the view: landscape A4 with
				' left and right margins of 20. The subject is the bar item's category name, or
				' "Export" when it has no category. The link and the printing system are disposed
				' right after writing.
				Dim psbPdfExport As PrintingSystemBase = New PrintingSystemBase()

				Dim printLink As PrintableComponentLinkBase = New PrintableComponentLinkBase(psbPdfExport) With {
					.Component = gc
				}
				printLink.Landscape = True
				printLink.Margins.Left = 20
				printLink.Margins.Right = 20
				printLink.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4

				printLink.CreateDocument()

				pathToExportedFile = strFilePath & strFileName & ".pdf"
				printLink.PrintingSystemBase.ExportToPdf(pathToExportedFile, AddPdfDocumentDescription(Path.GetFileNameWithoutExtension(pathToExportedFile), If(bbiItem.Category IsNot Nothing, bbiItem.Category.Name, "Export"), "", PdfJpegImageQuality.Highest))
				printLink.Dispose()
				psbPdfExport.Dispose()
			Case "bbiExportToRTF"
				pathToExportedFile = strFilePath & strFileName & ".rtf"
				gv.ExportToRtf(pathToExportedFile)

			Case "bbiExportToText"
				pathToExportedFile = strFilePath & strFileName & ".txt"
				gv.ExportToText(pathToExportedFile)

			Case "bbiExportToXLS"

				Dim opx = New XlsExportOptionsEx()
				opx.ExportType = DevExpress.Export.ExportType.WYSIWYG
				pathToExportedFile = strFilePath & strFileName & ".xls"
				' An empty caption leaves the library's default sheet name in place.
				If caption <> "" Then
					opx.SheetName = caption
				End If
				gv.ExportToXls(pathToExportedFile, opx)

			Case "bbiExportToXLSX"

				pathToExportedFile = strFilePath & strFileName & ".xlsx"
				Dim xopx = New XlsxExportOptionsEx()
				xopx.ExportType = DevExpress.Export.ExportType.WYSIWYG
				If caption <> "" Then
					xopx.SheetName = caption
				End If
				Try
					gv.ExportToXlsx(pathToExportedFile, xopx)
				Catch ex As Exception
					MsgBox(ex.Message.ToString)
					Exit Sub
				End Try

			' This Name differs in letter case from the other items, and "JSON" is also accepted.
			' If ExportToJson fails it returns "", so no file is opened.
			Case "bbiExporttoJSON", "JSON"

				pathToExportedFile = ExportToJson(gv, strFilePath, strFileName)

			Case "bbiExportToCSV"
				Dim opCsv = New CsvExportOptionsEx()
				' Semicolon separator, the usual choice for spreadsheets in locales that use a
				' comma as the decimal mark.
				opCsv.Separator = ";"

				pathToExportedFile = strFilePath & strFileName & ".csv"
				gv.ExportToCsv(pathToExportedFile, opCsv)

		End Select

		System.Windows.Forms.Cursor.Current = currentCursor

		' Checked only after the cursor has been restored, so the cursor is reset even when
		' opening is skipped.
		If Print_XLS AndAlso (bbiItem.Name = "bbiExportToXLS" OrElse bbiItem.Name = "bbiExportToXLSX") Then
			Exit Sub
		End If

		If pathToExportedFile <> "" Then
			OpenFile(pathToExportedFile)
		End If

	End Sub

	Public Shared Function ExportToJson(gv As GridView, strFilePath As String, strFileName As String) As String
		' Tostring der Werte, die in das JSON gebraucht werden
		Dim lColumn As New List(Of MyList)
		' Only visible columns are exported, in column-collection order. i is the column's index
		' in gv.Columns, not its visible position.
		For i = 0 To gv.Columns.Count - 1
			If gv.Columns(i).Visible Then
				Dim tValue As String = gv.Columns(i).Caption
				lColumn.Add(New MyList(tValue, i, gv.Columns(i).FieldName, gv.Columns(i).FieldName))
			End If
		Next

		ExportToJson = ExportToJson(gv, lColumn, False, strFilePath, strFileName)
	End Function

	''' <summary>
	''' Builds the JSON as {"DATASET":[one object per row], "COLUMN":{key: display name}}. The key
	''' is each entry's TagParent, and Tag names the DataRow column the value comes from. It returns
	''' the written path, or "" after showing an error message.
	''' </summary>
	Public Shared Function ExportToJson(gv As GridView, lColumn As List(Of MyList), removeLineBreak As Boolean, strFilePath As String, strFileName As String) As String
		ExportToJson = ""

		' load JSON data
		Dim jsonArray = New JArray()
		' Reads DataRowCount rows in view order, so filtering and sorting apply. GetDataRow needs
		' the grid to be bound to a DataTable or DataView.
		For row_i = 0 To gv.DataRowCount - 1
			Dim dr As DataRow = gv.GetDataRow(row_i)
			Dim jsondataRow = New JObject
			For col_i = 0 To lColumn.Count - 1
				Dim tagParnet As String = lColumn(col_i).TagParent
				Dim tag As String = lColumn(col_i).Tag
				' JObject.Add throws if two entries share the same TagParent, so keys must be
				' unique.
				jsondataRow.Add(tagParnet, JToken.FromObject(dr(tag)))
			Next
			jsonArray.Add(jsondataRow)
		Next

		Dim jsonColumn = New JObject

		For col_i = 0 To lColumn.Count - 1
			Dim tagParnet As String = lColumn(col_i).TagParent
			Dim tagName As String = lColumn(col_i).Name
			jsonColumn.Add(tagParnet, JToken.FromObject(tagName))
		Next

		Dim jsonObjGesamt = New JObject
		' DATASET is added before COLUMN, so it is the first property in the file.
		jsonObjGesamt.Add("DATASET", jsonArray)
		jsonObjGesamt.Add("COLUMN", jsonColumn)

		Dim jsonContainer = JsonConvert.SerializeObject(jsonObjGesamt, If(removeLineBreak, Newtonsoft.Json.Formatting.None, Newtonsoft.Json.Formatting.Indented))
		If removeLineBreak Then jsonContainer = c_format.RemoveCarriageChar(jsonContainer, " ")

		' write to disk
		Dim strFilePathJson As String = ""
		Try
			' Unlike ExportTo, the fallback name here has no milliseconds. Path.Combine accepts
			' strFilePath with or without a trailing backslash.
			Dim pathFilenameJson As String = Path.Combine(strFilePath, If(strFileName = "", "Export_" & Date.Now.ToString("yyyyMMdd_HHmmss"), strFileName) & ".json")
			strFilePathJson = pathFilenameJson
			Using fs = File.Create(pathFilenameJson)
				' GetBytes does not include the byte-order mark that UTF8Encoding(True) would put
				' in a preamble, so the file starts directly with the JSON text.
				Dim info = New UTF8Encoding(True).GetBytes(jsonContainer)
				fs.Write(info, 0, info.Length)
			End Using
		Catch ex As Exception
			' Any UI culture whose name contains "de", such as "de-CH", gets the German title; all
			' others get English.
			XtraMessageBox.Show(ex.Message, IIf(Thread.CurrentThread.CurrentUICulture.ToString.Contains("de"), "Fehlermeldung", "Error message"), MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return ""
		End Try

		Return strFilePathJson
	End Function

	Public Shared Sub ExportToExcel(dtSource As DataTable, strFileNamePath As String)
		ExportToExcel(dtSource, strFileNamePath, "Export_" & Date.Now.ToString("yyyyMMdd"))
	End Sub

	''' <summary>
	''' Uses a SpreadsheetControl only as a document container: it imports the table with its column
	''' headers starting at the top-left cell, auto-fits the used columns, saves as XLSX, and then
	''' opens the file.
	''' </summary>
	Public Shared Sub ExportToExcel(dtSource As DataTable, strFileNamePath As String, strWorksheetName As String)
		Dim currentCursor As Cursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
		' Create a blank document.
		Using spreadsheet As New SpreadsheetControl()
			Dim wbook As IWorkbook = spreadsheet.Document
			' Access the worksheet.
			Dim dataSheet As Worksheet = wbook.Worksheets(0)
			' Sheet names have length and character limits in Excel, so an unusual name can make
			' this assignment throw.
			dataSheet.Name = strWorksheetName
			' Import data starting from a specific cell.
			dataSheet.Import(dtSource, True, 0, 0)

			' Format the worksheet table.
			dataSheet.Columns.AutoFit(0, dtSource.Columns.Count - 1)
			' Save the document as an XLSX file.
			wbook.SaveDocument(strFileNamePath, DevExpress.Spreadsheet.DocumentFormat.Xlsx)
		End Using

		System.Windows.Forms.Cursor.Current = currentCursor
		If strFileNamePath <> "" Then OpenFile(strFileNamePath)
	End Sub

	''' <summary>
	''' exportiert die ausgebonen Klassen Eigenschaften
	''' </summary>
	''' <param name="gc">Gridcontrol in der View</param>
	''' <param name="gv">Gridview</param>
	''' <param name="bbiItem">BarbutonItem (Exportformat)</param>
	''' <param name="strFilePath">Zielverzeichnis</param>
	''' <param name="strFileName">Dateiname</param>
	Public Shared Sub ExportTo(gc As GridControl, gv As GridView, bbiItem As BarItem, strFilePath As String, strFileName As String)
		' Overload that passes an empty caption, so the worksheet keeps its default name.
		ExportTo(gc, gv, bbiItem, strFilePath, strFileName, "")
	End Sub

	Public Shared Sub ExportTo(dtSourse As DataTable, bbiItem As BarItem, strFilePath As String, strFileName As String)
		' The file name is also used as the worksheet caption. When it is empty, the file gets a
		' timestamped name but the sheet keeps its default name.
		Dim gcExportData As GridControl = CreateGridFromDatatable(dtSourse)
		ExportTo(gcExportData, CType(gcExportData.MainView, GridView), bbiItem, strFilePath, strFileName, strFileName)
	End Sub

	Public Shared Sub ExportTo(dtSourse As DataTable, bbiItem As BarItem, strFilePath As String)
		ExportTo(dtSourse, bbiItem, strFilePath, "")
	End Sub

	Public Shared Sub ExportToFromLv(gc As GridControl, lv As LayoutView, bbiItem As BarItem, strFilePath As String)
		ExportToFromLv(gc, lv, bbiItem, strFilePath, "")
	End Sub

	''' <summary>
	''' Same flow as the GridView export, with differences: it offers no JSON or CSV, sets no
	''' worksheet name, skips the Print_XLS check and does not clean the file name.
	''' </summary>
	Public Shared Sub ExportToFromLv(gc As GridControl, lv As LayoutView, bbiItem As BarItem, strFilePath As String, strFileName As String)
		Dim pathToExportedFile As String = ""

		If strFileName = "" Then strFileName = "Export_" & Date.Now.ToString("yyyyMMdd_HHmmss_ffff")

		If strFilePath <> "" AndAlso Right(strFilePath, 1) <> "\" Then strFilePath &= "\"

		Dim currentCursor As Cursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
		Select Case bbiItem.Name
			Case "bbiExportToHTML"
				pathToExportedFile = strFilePath & strFileName & ".html"
				lv.ExportToHtml(pathToExportedFile)
			Case "bbiExportToMHT"
				pathToExportedFile = strFilePath & strFileName & ".mht"
				lv.ExportToMht(pathToExportedFile)
			Case "bbiExportToPDF"
				Dim psbPdfExport As PrintingSystemBase = New PrintingSystemBase()

				Dim printLink As PrintableComponentLinkBase = New PrintableComponentLinkBase(psbPdfExport) With {
					.Component = gc
				}
				printLink.Landscape = True
				printLink.Margins.Left = 20
				printLink.Margins.Right = 20
				printLink.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4

				printLink.CreateDocument()

				pathToExportedFile = strFilePath & strFileName & ".pdf"
				' The PDF title comes from the generated file name, and the subject is always
				' "Export".
				printLink.PrintingSystemBase.ExportToPdf(pathToExportedFile, AddPdfDocumentDescription(pathToExportedFile))
				printLink.Dispose()
				psbPdfExport.Dispose()
			Case "bbiExportToRTF"
				pathToExportedFile = strFilePath & strFileName & ".rtf"
				lv.ExportToRtf(pathToExportedFile)
			Case "bbiExportToText"
				pathToExportedFile = strFilePath & strFileName & ".txt"
				lv.ExportToText(pathToExportedFile)
			Case "bbiExportToXLS"
				pathToExportedFile = strFilePath & strFileName & ".xls"
				lv.ExportToXls(pathToExportedFile)
			Case "bbiExportToXLSX"
				pathToExportedFile = strFilePath & strFileName & ".xlsx"
				lv.ExportToXlsx(pathToExportedFile)
		End Select
		System.Windows.Forms.Cursor.Current = currentCursor

		If pathToExportedFile <> "" Then
			OpenFile(pathToExportedFile)
		End If


	End Sub

	Public Shared Sub ExportToFromTv(gc As GridControl, tv As TileView, bbiItem As BarItem, strFilePath As String)
		ExportToFromTv(gc, tv, bbiItem, strFilePath, "")
	End Sub

	''' <summary>
	''' TileView twin of ExportToFromLv: the same formats, file naming, PDF settings and opening
	''' behavior.
	''' </summary>
	Public Shared Sub ExportToFromTv(gc As GridControl, tv As TileView, bbiItem As BarItem, strFilePath As String, strFileName As String)
		Dim pathToExportedFile As String = ""

		If strFileName = "" Then strFileName = "Export_" & Date.Now.ToString("yyyyMMdd_HHmmss_ffff")

		If strFilePath <> "" AndAlso Right(strFilePath, 1) <> "\" Then strFilePath &= "\"

		Dim currentCursor As Cursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
		Select Case bbiItem.Name
			Case "bbiExportToHTML"
				pathToExportedFile = strFilePath & strFileName & ".html"
				tv.ExportToHtml(pathToExportedFile)
			Case "bbiExportToMHT"
				pathToExportedFile = strFilePath & strFileName & ".mht"
				tv.ExportToMht(pathToExportedFile)
			Case "bbiExportToPDF"
				Dim psbPdfExport As PrintingSystemBase = New PrintingSystemBase()

				Dim printLink As PrintableComponentLinkBase = New PrintableComponentLinkBase(psbPdfExport) With {
					.Component = gc
				}
				printLink.Landscape = True
				printLink.Margins.Left = 20
				printLink.Margins.Right = 20
				printLink.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4

				printLink.CreateDocument()

				pathToExportedFile = strFilePath & strFileName & ".pdf"
				printLink.PrintingSystemBase.ExportToPdf(pathToExportedFile, AddPdfDocumentDescription(pathToExportedFile))
				printLink.Dispose()
				psbPdfExport.Dispose()
			Case "bbiExportToRTF"
				pathToExportedFile = strFilePath & strFileName & ".rtf"
				tv.ExportToRtf(pathToExportedFile)
			Case "bbiExportToText"
				pathToExportedFile = strFilePath & strFileName & ".txt"
				tv.ExportToText(pathToExportedFile)
			Case "bbiExportToXLS"
				pathToExportedFile = strFilePath & strFileName & ".xls"
				tv.ExportToXls(pathToExportedFile)
			Case "bbiExportToXLSX"
				pathToExportedFile = strFilePath & strFileName & ".xlsx"
				tv.ExportToXlsx(pathToExportedFile)
		End Select
		System.Windows.Forms.Cursor.Current = currentCursor

		If pathToExportedFile <> "" Then
			OpenFile(pathToExportedFile)
		End If


	End Sub
#End Region


#Region "Drucken"
	''' <summary>
	''' Print-preview command handler that claims only the ExportTo command and replaces the export
	''' dialog with a direct PDF write to a fixed path.
	''' </summary>
	Public Class ExportToCommandHandler
		Implements ICommandHandler

		' Methods
		Public Overridable Sub HandleCommand(command As PrintingSystemCommand, args() As Object, printControl As IPrintControl, ByRef handled As Boolean) Implements ICommandHandler.HandleCommand
			' CanHandleCommand already limits handling to ExportTo, so the inner test is always
			' true when reached.
			If Me.CanHandleCommand(command, printControl) Then
				If command = PrintingSystemCommand.ExportTo Then
					printControl.PrintingSystem.ExportToPdf("C:\Report.pdf")
				End If
				' Setting handled keeps the preview's built-in export from running as well.
				handled = True
			End If
		End Sub

		Public Overridable Function CanHandleCommand(command As PrintingSystemCommand, printControl As IPrintControl) As Boolean Implements ICommandHandler.CanHandleCommand
			Return (command = PrintingSystemCommand.ExportTo)
		End Function

	End Class

	''' <summary>
	''' Shows a ribbon print preview of the grid. bHeaderFooterSettings round-trips the page header
	''' and footer: saved bytes are restored before the dialog, and the layout left after the dialog
	''' closes is written back so the caller can store it.
	''' </summary>
	Public Shared Sub DruckPreview(gc As GridControl, Caption As String, Orientation As Integer, ByRef bHeaderFooterSettings As Byte())

		Dim _Link As CompositeLink = New CompositeLink()
		_Link.PrintingSystem = New PrintingSystem()
		Dim printableComponentLink1 As PrintableComponentLink = New PrintableComponentLink()
		printableComponentLink1.Component = gc
		_Link.Links.Add(printableComponentLink1)
		' Only 1 means landscape; any other value gives portrait.
		If Orientation = 1 Then
			_Link.Landscape = True
		Else : _Link.Landscape = False
		End If

		_Link.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
		' Hides the keep-together and scale commands from the preview UI.
		_Link.PrintingSystem.SetCommandVisibility(PrintingSystemCommand.KeepTogether, CommandVisibility.None)
		_Link.PrintingSystem.SetCommandVisibility(PrintingSystemCommand.Scale, CommandVisibility.None)

		Dim bIsDefaultHeaderFooter As Boolean = True
		' Unreadable settings are ignored, and the default header and footer are used instead.
		If bHeaderFooterSettings IsNot Nothing AndAlso bHeaderFooterSettings.Length > 0 Then
			Try
				Dim memoryStream = New MemoryStream(bHeaderFooterSettings)
				_Link.RestorePageHeaderFooterFromStream(memoryStream)
				bIsDefaultHeaderFooter = False
			Catch ex As Exception
			End Try
		End If


		' Default layout: the header shows the caption in the center and the print date on the
		' right in bold 10 pt; the footer shows page numbering on the right. The placeholder text
		' depends on whether the UI culture name contains "de".
		If bIsDefaultHeaderFooter Then
			Dim strCurUiCulture = Thread.CurrentThread.CurrentUICulture.ToString
			Dim footer As PageHeaderFooter = CType(_Link.PageHeaderFooter, PageHeaderFooter)
			Dim oTextArray = {"", "", "[Seite # von #]"}
			If strCurUiCulture.Contains("de") Then
				footer.Header.Content.AddRange({"", Caption, "[Druckdatum]"})
				oTextArray = {"", "", "[Seite # von #]"}
				footer.Footer.Content.AddRange(oTextArray)
			Else
				footer.Header.Content.AddRange({"", Caption, "[Date Printed]"})
				oTextArray = {"", "", "[Page # of Pages #]"}
				footer.Footer.Content.AddRange(oTextArray)
			End If
			footer.Header.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
			footer.Header.LineAlignment = BrickAlignment.Center
		End If


		_Link.CreateDocument()
		Dim vPrintPreviewToo As DevExpress.XtraPrinting.Links.LinkPrintTool = New DevExpress.XtraPrinting.Links.LinkPrintTool(_Link)
		vPrintPreviewToo.PreviewRibbonForm.AllowFormGlass = DevExpress.Utils.DefaultBoolean.True

		vPrintPreviewToo.PreviewRibbonForm.RibbonControl.RibbonStyle = RibbonControlStyle.Office2010

		' Stops the first ribbon page's "Close" group from collapsing. The loop exits at the first
		' match.
		If vPrintPreviewToo.PreviewRibbonForm.RibbonControl.Pages.Count > 0 Then
			For i As Integer = 0 To vPrintPreviewToo.PreviewRibbonForm.RibbonControl.Pages(0).Groups.Count - 1 Step 1
				If vPrintPreviewToo.PreviewRibbonForm.RibbonControl.Pages(0).Groups(i).Name = "Close" Then
					vPrintPreviewToo.PreviewRibbonForm.RibbonControl.Pages(0).Groups(i).AllowMinimize = False
					Exit For
				End If
			Next
		End If

		vPrintPreviewToo.PreviewRibbonForm.RibbonControl.ShowPageHeadersMode = ShowPageHeadersMode.Show
		vPrintPreviewToo.PreviewRibbonForm.RibbonControl.ToolbarLocation = RibbonQuickAccessToolbarLocation.Hidden

		vPrintPreviewToo.PreviewRibbonForm.MinimizeBox = False

		' Copies the six metadata fields one by one, so a PDF exported from the preview gets the
		' caption as its title, cut at the last dot.
		Dim pdfDocumenteOption As PdfDocumentOptions = AddPdfDocumentDescription(Caption).DocumentOptions
		vPrintPreviewToo.PrintingSystem.ExportOptions.Pdf.DocumentOptions.Application = pdfDocumenteOption.Application
		vPrintPreviewToo.PrintingSystem.ExportOptions.Pdf.DocumentOptions.Author = pdfDocumenteOption.Author
		vPrintPreviewToo.PrintingSystem.ExportOptions.Pdf.DocumentOptions.Keywords = pdfDocumenteOption.Keywords
		vPrintPreviewToo.PrintingSystem.ExportOptions.Pdf.DocumentOptions.Producer = pdfDocumenteOption.Producer
		vPrintPreviewToo.PrintingSystem.ExportOptions.Pdf.DocumentOptions.Subject = pdfDocumenteOption.Subject
		vPrintPreviewToo.PrintingSystem.ExportOptions.Pdf.DocumentOptions.Title = pdfDocumenteOption.Title
		pdfDocumenteOption = Nothing

		vPrintPreviewToo.ShowRibbonPreviewDialog(DevExpress.LookAndFeel.UserLookAndFeel.Default)

		' Runs after the modal dialog returns, so it captures any header and footer edits the user
		' made in the preview.
		Dim o As New MemoryStream
		_Link.SavePageHeaderFooterToStream(o)
		bHeaderFooterSettings = o.ToArray
		vPrintPreviewToo.Dispose()
		_Link.PrintingSystem.Dispose()
		_Link.Dispose()
	End Sub
	Public Shared Sub DruckPreview(gc As GridControl, Caption As String)
		' Portrait preview with the default header and footer; the settings saved afterwards are
		' discarded.
		DruckPreview(gc, Caption, 0, Nothing)
	End Sub
	Public Shared Sub DruckPreview(gc As GridControl, Caption As String, Orientation As Integer)
		DruckPreview(gc, Caption, Orientation, Nothing)
	End Sub

	Public Shared Sub DruckPreview(dtSourse As DataTable, Caption As String, Orientation As Integer)
		' The temporary grid is not disposed here.
		Dim gcExportData As GridControl = CreateGridFromDatatable(dtSourse)

		DruckPreview(gcExportData, Caption, Orientation)
	End Sub
#End Region

#Region "Helper Funktions"
	''' <summary>
	''' Builds an unparented GridControl bound to the table so DataTable callers can reuse the grid
	''' export and preview code. Columns whose field names start with "ID" are hidden, and the rest
	''' get the table's captions.
	''' </summary>
	Private Shared Function CreateGridFromDatatable(dtSourse As DataTable) As GridControl
		Dim pColumnHearder = Function(fieldName As String) As String
			Dim defaultValue As String = fieldName

			' DataColumn.Caption returns the column name when no caption was set. The field name
			' is therefore used when the column is missing or its caption is empty.
			If dtSourse.Columns.Count > 0 AndAlso dtSourse.Columns.Contains(fieldName) AndAlso dtSourse.Columns(fieldName).Caption <> "" Then
				Return dtSourse.Columns(fieldName).Caption
			Else
				Return defaultValue
			End If
		End Function

		Dim gcExportData As New GridControl
		Dim gvExportData As New GridView

		gcExportData.Name = "gcExportData"
		gcExportData.MainView = gvExportData

		gvExportData.Name = "gvExportData"
		gvExportData.GridControl = gcExportData

		gcExportData.ViewCollection.AddRange(New BaseView() {gvExportData})
		' The own BindingContext and ForceInitialize come before DataSource, so the off-screen
		' grid creates its columns from the table immediately.
		gcExportData.BindingContext = New BindingContext
		gcExportData.ForceInitialize()
		gcExportData.DataSource = dtSourse

		With gvExportData
			For i As Integer = 0 To .Columns.Count - 1
				' The check is case-sensitive: "IDKunde" and "ID" are hidden, but "Id" is not.
				If .Columns(i).FieldName.StartsWith("ID") Then
					.Columns(i).Visible = False
				Else
					.Columns(i).Caption = pColumnHearder(.Columns(i).FieldName)
				End If
			Next

		End With

		Return gcExportData
	End Function

	''' <summary>
	''' Polls up to 10000 ms in 500 ms steps, 20 tries, until the file exists and can be opened
	''' exclusively. Then it asks the shell to open it with the default program. After the wait runs
	''' out, it tries to open the file anyway. The result is True, or False after showing the error.
	''' </summary>
	Public Shared Function OpenFile(pFilePath As String)
		Dim timeToWait As Integer = 10000
		Dim currentTime As Integer = 0

		While currentTime < timeToWait
			If File.Exists(pFilePath) Then
				Try
					' An exclusive open succeeds only when no other process still holds the file,
					' for example a writer that is still finishing.
					Using stream As FileStream = File.Open(pFilePath, FileMode.Open, FileAccess.Read, FileShare.None)
					End Using
					' Successfully opened and closed the file, so break out of the loop
					Exit While
				Catch ex As IOException
					' File is still locked by another process, wait and try again
				End Try
			End If

			Threading.Thread.Sleep(500)
			currentTime += 500
		End While

		' UseShellExecute with the "open" verb starts the application registered for the file
		' extension.
		Dim processStart As New ProcessStartInfo()
		processStart.FileName = pFilePath
		processStart.UseShellExecute = True
		processStart.Verb = "open"

		Try
			System.Diagnostics.Process.Start(processStart)
			Return True
		Catch ex As Exception
			XtraMessageBox.Show(ex.Message, IIf(Thread.CurrentThread.CurrentUICulture.ToString.Contains("de"), "Fehlermeldung", "Error message"), MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return False
		End Try
	End Function

#End Region

#End Region

End Class
