' Shared helpers print a document file, export DevExpress grid, layout and tile views to HTML,
' MHT, PDF, RTF, text, XLS, XLSX or JSON files, write a DataTable to an XLSX workbook, and show a
' ribbon print preview for a grid. In the export methods, the Name of the clicked bar item picks
' the format. A non-empty resulting path is then opened with the shell "Open" verb, except that
' the grid-view export skips opening Excel files while Print_XLS is True. PDF output takes its
' metadata from AddPdfDocumentDescription. The DataTable overloads first build a detached grid
' through CreateGridFromDatatable. PrintFile hands its copy count to the StartPrint handler
' through the shared cntCopies field.
Imports DevExpress.Drawing.Printing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Drawing
Imports DevExpress.Pdf

Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports MidetorCommGl

Public Class C_PrintXtra
    ''' <summary>
    ''' Carries the copy count from PrintFile to ReportOnStartPrint, because the StartPrint event
    ''' arguments do not include it. It keeps the last value between calls.
    ''' </summary>
    Private Shared cntCopies As Integer
    ''' <summary>
    ''' Claims only the ExportFile command. For every other command CanHandleCommand returns False,
    ''' HandleCommand returns without setting handled, and the print control's own handling stays in
    ''' effect.
    ''' </summary>
    Public Class ExportToCommandHandler
        Implements DevExpress.XtraPrinting.ICommandHandler
        Public Sub HandleCommand(ByVal command As DevExpress.XtraPrinting.PrintingSystemCommand, ByVal args() As Object, ByVal printControl As DevExpress.XtraPrinting.IPrintControl, ByRef handled As Boolean) Implements DevExpress.XtraPrinting.ICommandHandler.HandleCommand
            If Not CanHandleCommand(command, printControl) Then
                Return
            End If
            ' The document goes to a fixed path, and the args array is never consulted.
            If command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportFile Then
                printControl.PrintingSystem.ExportToPdf("C:\Report.pdf")
            End If
            ' Marking the command handled makes the print control skip its default export
            ' processing.
            handled = True
        End Sub
        Public Function CanHandleCommand(ByVal command As DevExpress.XtraPrinting.PrintingSystemCommand, ByVal printControl As DevExpress.XtraPrinting.IPrintControl) As Boolean Implements DevExpress.XtraPrinting.ICommandHandler.CanHandleCommand
            Return command = DevExpress.XtraPrinting.PrintingSystemCommand.ExportFile
        End Function
    End Class
    Private Shared bolPrint_XLS As Boolean
    ''' <summary>
    ''' When True, the grid-view ExportTo still writes .xls and .xlsx files but returns without
    ''' opening them. Other formats still open, and ExportToFromLv and ExportToFromTv never read
    ''' this flag.
    ''' </summary>
    Public Shared Property Print_XLS() As Boolean
        Get
            Return bolPrint_XLS
        End Get
        Set(ByVal value As Boolean)
            bolPrint_XLS = value
        End Set
    End Property

    ''' <summary>
    ''' Loads the file into a RichEditDocumentServer, wraps it in a PrintableComponentLink on a new
    ''' PrintingSystem, and prints it. The ByRef path is never changed. The result is True once
    ''' Print has returned, and any exception from loading or printing propagates rather than
    ''' producing False.
    ''' </summary>
    Public Shared Function PrintFile(ByRef pFilePathByRef As String, ByVal pCntCopies As Integer) As Boolean
        ' Must be stored before Print runs, because the StartPrint handler reads it while the job
        ' starts.
        cntCopies = pCntCopies
        Dim bolDruck As Boolean = False
        Using wordOutput As DevExpress.XtraRichEdit.RichEditDocumentServer = New DevExpress.XtraRichEdit.RichEditDocumentServer()

        wordOutput.LoadDocument(pFilePathByRef)
        Using ps As DevExpress.XtraPrinting.PrintingSystem = New DevExpress.XtraPrinting.PrintingSystem()
            ' Start the print job programmatically.
            AddHandler ps.StartPrint, AddressOf ReportOnStartPrint

            ' The link is disposed straight after printing, and the PrintingSystem and the
            ' document server are disposed in that order as the outer Using blocks close.
            Using link As PrintableComponentLink = New PrintableComponentLink(ps)
                link.Component = wordOutput
                link.Print()
            End Using
            bolDruck = True
        End Using
        End Using
        Return bolDruck
    End Function

    Private Shared Sub ReportOnStartPrint(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.PrintDocumentEventArgs)
        ' PrinterSettings.Copies is a Short, so a count above 32767 makes CShort throw an
        ' OverflowException. For example, a pCntCopies of 3 prints three copies.
        e.PrintDocument.PrinterSettings.Copies = CShort(cntCopies)

    End Sub

    ''' <summary>
    ''' Builds PDF export options whose metadata comes from the running application's assembly info.
    ''' An empty pUserName falls back to the Windows user name, and an empty pSubject falls back to
    ''' the assembly trademark; in VB, Nothing compares equal to "", so Nothing falls back too.
    ''' Keywords join the product name, trademark, description and title with commas, for example
    ''' "ProductName,Trademark,Description,Orders" for the title "Orders".
    ''' </summary>
    Public Shared Function AddPdfDocumentDescription(ByVal pTitle As String, ByVal pSubject As String, ByVal pUserName As String, ByVal pImgQuality As PdfJpegImageQuality) As PdfExportOptions
        Dim eo As PdfExportOptions = New PdfExportOptions()
        eo.DocumentOptions.Application = System.Windows.Forms.Application.ProductName & ", v. " & My.Application.Info.Version.ToString
        eo.DocumentOptions.Author = If(pUserName = "", Environment.UserName, pUserName)
        eo.DocumentOptions.Title = pTitle
        eo.DocumentOptions.Subject = If(pSubject = "", My.Application.Info.Trademark, pSubject)
        eo.DocumentOptions.Producer = My.Application.Info.CompanyName
        eo.ImageQuality = pImgQuality
        eo.DocumentOptions.Keywords = Windows.Forms.Application.ProductName & "," & My.Application.Info.Trademark & "," & My.Application.Info.Description & "," & eo.DocumentOptions.Title
        Return eo
    End Function
    ''' <summary>
    ''' Replaces each of &lt; &gt; : " / \ | ? * with "_". Because the path separators are replaced
    ''' as well, "C:\Temp\a.pdf" becomes "C__Temp_a.pdf", so this is suited to names only.
    ''' </summary>
    Private Shared Function ReplaceInvalidCharacters(pFilePath As String) As String
        Dim Pattern As String = "[<>:""/\\|?*]"
        Return Regex.Replace(pFilePath, Pattern, "_")
    End Function
    ''' <summary>
    ''' Derives the title from the sanitized text with its last extension removed, using subject
    ''' "Export", the Windows user as author and the highest JPEG quality. For example,
    ''' "Export_1.pdf" gives title "Export_1", "Sales: Q1" gives "Sales_ Q1", and "Report 1.5" gives
    ''' "Report 1".
    ''' </summary>
    Private Shared Function AddPdfDocumentDescription(ByVal pFilePath As String) As PdfExportOptions
        pFilePath = ReplaceInvalidCharacters(pFilePath)
        Dim eo As PdfExportOptions = AddPdfDocumentDescription(Path.GetFileNameWithoutExtension(pFilePath), "Export", "", PdfJpegImageQuality.Highest)
        Return eo
    End Function


    ''' <summary>
    ''' Uses the default timestamped file name and no sheet caption.
    ''' </summary>
    Public Shared Sub ExportTo(ByVal pGC As GridControl, ByVal pGV As DevExpress.XtraGrid.Views.Grid.GridView, ByVal pBiDx As DevExpress.XtraBars.BarItem, ByVal pFilePath As String)
        ExportTo(pGC, pGV, pBiDx, pFilePath, "")
    End Sub
    ''' <summary>
    ''' Exports pGV, or for PDF the whole pGC, in the format named by pBiDx.Name, and then opens the
    ''' file. An unmatched name leaves FilePath empty, so nothing is written or opened. Exceptions
    ''' from the exports propagate, except in the XLSX branch and the JSON branch.
    ''' </summary>
    Public Shared Sub ExportTo(ByVal pGC As GridControl, ByVal pGV As DevExpress.XtraGrid.Views.Grid.GridView, ByVal pBiDx As DevExpress.XtraBars.BarItem, ByVal pFilePath As String, ByVal pFileName As String, pCaption As String)
        Dim pGroupName = pBiDx.Category
        Dim FilePath As String = ""
        ' The "ffff" part adds ten-thousandths of a second, so two exports within the same second
        ' still get distinct names.
        If pFileName = "" Then
            pFileName = "Export_" & Date.Now.ToString("yyyyMMdd_HHmmss_ffff")
        End If
        ' A backslash is appended so that plain concatenation forms a full path, turning "C:\Temp"
        ' into "C:\Temp\". An empty folder stays empty, and the file then lands relative to the
        ' current directory.
        If pFilePath <> "" Then
            If Right(pFilePath, 1) <> "\" Then
                pFilePath &= "\"
            End If
        End If
        ' Only the file name, not the folder, passes through c_format.replaceIlegallCharFilename,
        ' with "_" as the replacement.
        pFileName = c_format.replaceIlegallCharFilename(pFileName, "_")
        Dim MyCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' Columns keep their own widths instead of being fitted to the page width. The setting
        ' stays on the view after the export.
        pGV.OptionsPrint.AutoWidth = False
        Select Case pBiDx.Name
            Case "bbiExportToHTML"
                FilePath = pFilePath & pFileName & ".html"
                pGV.ExportToHtml(FilePath)
            Case "bbiExportToMHT"
                FilePath = pFilePath & pFileName & ".mht"
                pGV.ExportToMht(FilePath)
            Case "bbiExportToPDF"
                ' PDF goes through a printable link over the whole GridControl: landscape A4 with
                ' left and right margins of 20. CreateDocument must build the pages before
                ' ExportToPdf. The PDF subject is the bar item's category name, or "Export" when
                ' the item has no category.
                Dim ps As DevExpress.XtraPrinting.PrintingSystemBase = New PrintingSystemBase()

                Dim pcl As PrintableComponentLinkBase = New PrintableComponentLinkBase(ps)
                pcl.Component = pGC

                pcl.Landscape = True
                pcl.Margins.Left = 20
                pcl.Margins.Right = 20
                pcl.PaperKind = DXPaperKind.A4
                pcl.CreateDocument()
                FilePath = pFilePath & pFileName & ".pdf"
                pcl.PrintingSystemBase.ExportToPdf(FilePath, AddPdfDocumentDescription(Path.GetFileNameWithoutExtension(FilePath), If(pBiDx.Category IsNot Nothing, pBiDx.Category.Name, "Export"), "", PdfJpegImageQuality.Highest))
                pcl.Dispose()
                ps.Dispose()

            Case "bbiExportToRTF"
                FilePath = pFilePath & pFileName & ".rtf"
                pGV.ExportToRtf(FilePath)
            Case "bbiExportToText"
                FilePath = pFilePath & pFileName & ".txt"
                pGV.ExportToText(FilePath)
            Case "bbiExportToXLS"
                ' WYSIWYG export writes the view as it is laid out. The sheet name is overridden
                ' only when a caption is given.
                Dim options As DevExpress.XtraPrinting.XlsExportOptionsEx = New DevExpress.XtraPrinting.XlsExportOptionsEx()
                options.ExportType = DevExpress.Export.ExportType.WYSIWYG
                FilePath = pFilePath & pFileName & ".xls"
                If pCaption <> "" Then
                    options.SheetName = pCaption
                End If
                pGV.ExportToXls(FilePath, options)
            Case "bbiExportToXLSX"
                FilePath = pFilePath & pFileName & ".xlsx"

                Dim xlsxoptions As DevExpress.XtraPrinting.XlsxExportOptionsEx = New DevExpress.XtraPrinting.XlsxExportOptionsEx()
                xlsxoptions.ExportType = DevExpress.Export.ExportType.WYSIWYG
                If pCaption <> "" Then
                    xlsxoptions.SheetName = pCaption
                End If

                ' Unlike the other branches, a failed XLSX export is caught: the message is shown,
                ' and the Sub returns before anything is opened.
                Try
                    pGV.ExportToXlsx(FilePath, xlsxoptions)
                Catch ex As Exception
                    MsgBox(ex.Message.ToString)
                    Exit Sub
                End Try

            Case "bbiExporttoJSON", "JSON"

                ' ExportToJson names the file from pFileName with a ".json" extension. On a write
                ' failure it returns "", and then nothing is opened.
                FilePath = ExportToJson(pGV, pFilePath, pFileName)


        End Select
        Cursor.Current = MyCursor
        If FilePath <> "" Then
            ' With Print_XLS set, a written Excel file is left unopened, while every other format
            ' falls through to be opened.
            If Print_XLS Then
                Select Case pBiDx.Name
                    Case "bbiExportToXLS", "bbiExportToXLSX"
                        Exit Sub
                End Select

            End If
            Try
                ' The shell opens the file with its associated application. Disposing the Process
                ' object releases only its handle, so the opened application keeps running.
                Using process = New Process()
                    process.StartInfo.FileName = FilePath
                    process.StartInfo.Verb = "Open"
                    process.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    process.Start()
                End Using
            Catch ex As Exception
                ' The dialog title is German whenever the UI culture name contains "de", as with
                ' "de-DE" or "de-CH", and English otherwise.
                XtraMessageBox.Show(ex.Message, IIf(Threading.Thread.CurrentThread.CurrentUICulture.ToString.Contains("de"), "Fehlermeldung", "Error message"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Collects the visible columns in collection order. Each contributes its caption, its index
    ''' and its field name, twice, to a MyList entry, which the other overload reads back through
    ''' Name, TagParent and Tag. The result is indented JSON.
    ''' </summary>
    Public Shared Function ExportToJson(pGV As GridView, pFilePath As String, ByVal pFileName As String) As String

        Dim pList As List(Of MyList) = New List(Of MyList)
        For i As Integer = 0 To pGV.Columns.Count - 1
            If pGV.Columns(i).Visible Then
                pList.Add(New MyList(pGV.Columns(i).Caption, i, pGV.Columns(i).FieldName, pGV.Columns(i).FieldName))
            End If
        Next

        Return ExportToJson(pGV, pList, False, pFilePath, pFileName)
    End Function

    ''' <summary>
    ''' Writes {"DATASET":[one object per row], "COLUMN":{key: caption}}. For a column with key
    ''' "Qty", caption "Quantity" and rows holding 3 and 5, the output is DATASET
    ''' [{"Qty":3},{"Qty":5}] and COLUMN {"Qty":"Quantity"}. Returns the written path, or "" when
    ''' writing fails.
    ''' </summary>
    Public Shared Function ExportToJson(pGV As GridView, plColumn As List(Of MyList), ByVal pRemoveLineBreak As Boolean, pFilePath As String, ByVal pFileName As String) As String
        Dim pJsonArr = New Newtonsoft.Json.Linq.JArray
        ' Row handles 0 to DataRowCount-1 are the view's data rows in their current order, so
        ' filtered-out rows and group rows are not exported.
        For i As Integer = 0 To pGV.DataRowCount - 1
            Dim pRow As DataRow = pGV.GetDataRow(i)
            Dim pJsonObj As Newtonsoft.Json.Linq.JObject = New Newtonsoft.Json.Linq.JObject()
            For ii As Integer = 0 To plColumn.Count - 1
                Dim pKey As String = plColumn(ii).TagParent
                Dim pfFieldName As String = plColumn(ii).Tag
                ' The value is read from the underlying DataRow by field name, so each Tag must
                ' name a column of that row's table.
                Dim pFieldValue = pRow(pfFieldName)
                ' JObject.Add throws when a key is already present, so two entries with the same
                ' TagParent stop the export.
                pJsonObj.Add(pKey, Newtonsoft.Json.Linq.JToken.FromObject(pFieldValue))
            Next
            pJsonArr.Add(pJsonObj)
        Next

        Dim pJsonColumn As Newtonsoft.Json.Linq.JObject = New Newtonsoft.Json.Linq.JObject
        For ii As Integer = 0 To plColumn.Count - 1
            Dim pKey As String = plColumn(ii).TagParent
            Dim pCaption As String = plColumn(ii).Name()
            pJsonColumn.Add(pKey, Newtonsoft.Json.Linq.JToken.FromObject(pCaption))
        Next
        Dim jsonOutput As Newtonsoft.Json.Linq.JObject = New Newtonsoft.Json.Linq.JObject
        jsonOutput.Add("DATASET", pJsonArr)
        jsonOutput.Add("COLUMN", pJsonColumn)
        ' With pRemoveLineBreak the JSON is written on one line; otherwise it is indented.
        Dim json As String = Newtonsoft.Json.JsonConvert.SerializeObject(jsonOutput, If(pRemoveLineBreak, Newtonsoft.Json.Formatting.None, Newtonsoft.Json.Formatting.Indented))
        If pRemoveLineBreak Then
            ' The one-line text is also passed through c_format.RemoveCarriageChar, with " " as
            ' the replacement.
            json = c_format.RemoveCarriageChar(json, " ")
        End If
        Dim FilePath As String
        Try
            ' ".json" is always appended. Without a name, the default omits the "ffff" fraction
            ' that ExportTo adds, and an empty folder yields a path relative to the current
            ' directory.
            FilePath = Path.Combine(pFilePath, (If(pFileName = "", "Export_" & Date.Now.ToString("yyyyMMdd_HHmmss"), pFileName) & ".json"))
            Using fs As FileStream = File.Create(FilePath)
                ' GetBytes returns only the encoded text; the byte-order mark enabled by True
                ' comes from GetPreamble, which is not written.
                Dim info As Byte() = New UTF8Encoding(True).GetBytes(json)
                fs.Write(info, 0, info.Length)
            End Using
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, IIf(Threading.Thread.CurrentThread.CurrentUICulture.ToString.Contains("de"), "Fehlermeldung", "Error message"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' An empty return tells ExportTo that there is nothing to open.
            Return ""
        End Try
        Return FilePath
    End Function

    ''' <summary>
    ''' The worksheet is named "Export_" plus the current date in yyyyMMdd form.
    ''' </summary>
    Public Shared Sub ExportToExcel(pDTsource As DataTable, pFileNamePath As String)

        ExportToExcel(pDTsource, pFileNamePath, "Export_" & DateTime.Now.ToString("yyyyMMdd"))
    End Sub
    ''' <summary>
    ''' Builds a workbook in a SpreadsheetControl that is never shown, fills its first sheet from
    ''' the table, saves it as XLSX and opens the saved file. Exceptions from the import or the save
    ''' propagate, and the wait cursor is then not restored.
    ''' </summary>
    Public Shared Sub ExportToExcel(pDTsource As DataTable, pFileNamePath As String, pWorksheetName As String)
        Dim prevCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        Using spreadsheetControl As New DevExpress.XtraSpreadsheet.SpreadsheetControl()
            Dim workbook As DevExpress.Spreadsheet.IWorkbook = spreadsheetControl.Document
            Dim worksheet As DevExpress.Spreadsheet.Worksheet = workbook.Worksheets(0)
            worksheet.Name = pWorksheetName
            ' True writes the column names as a header row, with the data starting at cell A1 (row
            ' 0, column 0).
            worksheet.Import(pDTsource, True, 0, 0)
            ' Fits each column from index 0 to the table's last column to its content.
            worksheet.Columns.AutoFit(0, pDTsource.Columns.Count - 1)
            workbook.SaveDocument(pFileNamePath, DevExpress.Spreadsheet.DocumentFormat.Xlsx)
        End Using
        Cursor.Current = prevCursor
        If pFileNamePath <> "" Then
            Try
                Using process = New Process()
                    process.StartInfo.FileName = pFileNamePath
                    process.StartInfo.Verb = "Open"
                    process.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    process.Start()
                End Using
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, IIf(Threading.Thread.CurrentThread.CurrentUICulture.ToString.Contains("de"), "Fehlermeldung", "Error message"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' No caption is given, so XLS and XLSX exports keep the default sheet name.
    ''' </summary>
    Public Shared Sub ExportTo(ByVal pGC As GridControl, ByVal pGV As DevExpress.XtraGrid.Views.Grid.GridView, ByVal pBiDx As DevExpress.XtraBars.BarItem, ByVal pFilePath As String, ByVal pFileName As String)
        ExportTo(pGC, pGV, pBiDx, pFilePath, pFileName, "")
    End Sub
    ''' <summary>
    ''' The file name doubles as the caption, so Excel exports name their sheet after the file
    ''' whenever a name is supplied.
    ''' </summary>
    Public Shared Sub ExportTo(pDTsource As DataTable, pBarItem As DevExpress.XtraBars.BarItem, pFilePath As String, pFileName As String)
        Dim pGC As DevExpress.XtraGrid.GridControl = CreateGridFromDatatable(pDTsource)
        ExportTo(pGC, CType(pGC.MainView, DevExpress.XtraGrid.Views.Grid.GridView), pBarItem, pFilePath, pFileName, pFileName)
    End Sub
    Public Shared Sub ExportTo(pDTsource As DataTable, pBarItem As DevExpress.XtraBars.BarItem, pFilePath As String)
        ExportTo(pDTsource, pBarItem, pFilePath, "")
    End Sub

    ''' <summary>
    ''' Uses a timestamped default file name.
    ''' </summary>
    Public Shared Sub ExportToFromLv(ByVal pGC As GridControl, pLv As DevExpress.XtraGrid.Views.Layout.LayoutView, ByVal pBarItem As DevExpress.XtraBars.BarItem, pFilePath As String)
        ExportToFromLv(pGC, pLv, pBarItem, pFilePath, "")
    End Sub
    ''' <summary>
    ''' Follows the same path and naming rules as the grid-view ExportTo, with these differences:
    ''' the file name is not passed through the illegal-character replacement, Excel exports use
    ''' default options, no JSON case exists, and Print_XLS is ignored. The PDF title comes from the
    ''' file name.
    ''' </summary>
    Public Shared Sub ExportToFromLv(ByVal pGC As GridControl, pLv As DevExpress.XtraGrid.Views.Layout.LayoutView, ByVal pBarItem As DevExpress.XtraBars.BarItem, pFilePath As String, ByVal pFileName As String)
        Dim FilePath As String = ""
        If pFileName = "" Then
            pFileName = "Export_" & Date.Now.ToString("yyyyMMdd_HHmmss_ffff")
        End If
        If pFilePath <> "" Then
            If Right(pFilePath, 1) <> "\" Then
                pFilePath &= "\"
            End If
        End If
        Dim MyCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        Select Case pBarItem.Name
            Case "bbiExportToHTML"
                FilePath = pFilePath & pFileName & ".html"
                pLv.ExportToHtml(FilePath)
            Case "bbiExportToMHT"
                FilePath = pFilePath & pFileName & ".mht"
                pLv.ExportToMht(FilePath)
            Case "bbiExportToPDF"
                Dim ps As DevExpress.XtraPrinting.PrintingSystemBase = New PrintingSystemBase()

                Dim pcl As PrintableComponentLinkBase = New PrintableComponentLinkBase(ps)
                pcl.Component = pGC

                pcl.Landscape = True
                pcl.Margins.Left = 20
                pcl.Margins.Right = 20
                pcl.PaperKind = DXPaperKind.A4
                pcl.CreateDocument()
                FilePath = pFilePath & pFileName & ".pdf"
                ' Only the file name is passed here, so the PDF title is built from the file name.
                pcl.PrintingSystemBase.ExportToPdf(FilePath, AddPdfDocumentDescription(Path.GetFileName(FilePath)))
                pcl.Dispose()
                ps.Dispose()


            Case "bbiExportToRTF"
                FilePath = pFilePath & pFileName & ".rtf"
                pLv.ExportToRtf(FilePath)
            Case "bbiExportToText"
                FilePath = pFilePath & pFileName & ".txt"
                pLv.ExportToText(FilePath)
            Case "bbiExportToXLS"
                FilePath = pFilePath & pFileName & ".xls"
                pLv.ExportToXls(FilePath)
            Case "bbiExportToXLSX"
                FilePath = pFilePath & pFileName & ".xlsx"
                pLv.ExportToXlsx(FilePath)
        End Select
        Cursor.Current = MyCursor
        If FilePath <> "" Then
            Try
                Using process = New Process()
                    process.StartInfo.FileName = FilePath
                    process.StartInfo.Verb = "Open"
                    process.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    process.Start()
                End Using
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, IIf(Threading.Thread.CurrentThread.CurrentUICulture.ToString.Contains("de"), "Fehlermeldung", "Error message"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
    Public Shared Sub ExportToFromTv(ByVal pGC As GridControl, pTv As DevExpress.XtraGrid.Views.Tile.TileView, ByVal pBarItem As DevExpress.XtraBars.BarItem, pFilePath As String)
        ExportToFromTv(pGC, pTv, pBarItem, pFilePath, "")
    End Sub
    ''' <summary>
    ''' Mirrors ExportToFromLv for a TileView: the same branches, file naming and PDF setup, and it
    ''' also opens the file afterwards.
    ''' </summary>
    Public Shared Sub ExportToFromTv(ByVal pGC As GridControl, pTv As DevExpress.XtraGrid.Views.Tile.TileView, ByVal pBarItem As DevExpress.XtraBars.BarItem, pFilePath As String, ByVal pFileName As String)
        Dim FilePath As String = ""
        If pFileName = "" Then
            pFileName = "Export_" & Date.Now.ToString("yyyyMMdd_HHmmss_ffff")
        End If
        If pFilePath <> "" Then
            If Right(pFilePath, 1) <> "\" Then
                pFilePath &= "\"
            End If
        End If
        Dim MyCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        Select Case pBarItem.Name
            Case "bbiExportToHTML"
                FilePath = pFilePath & pFileName & ".html"
                pTv.ExportToHtml(FilePath)
            Case "bbiExportToMHT"
                FilePath = pFilePath & pFileName & ".mht"
                pTv.ExportToMht(FilePath)
            Case "bbiExportToPDF"
                Dim ps As DevExpress.XtraPrinting.PrintingSystemBase = New PrintingSystemBase()

                Dim pcl As PrintableComponentLinkBase = New PrintableComponentLinkBase(ps)
                pcl.Component = pGC

                pcl.Landscape = True
                pcl.Margins.Left = 20
                pcl.Margins.Right = 20
                pcl.PaperKind = DXPaperKind.A4
                pcl.CreateDocument()
                FilePath = pFilePath & pFileName & ".pdf"
                ' With "Export_1.pdf", the PDF title becomes "Export_1" and the subject "Export".
                pcl.PrintingSystemBase.ExportToPdf(FilePath, AddPdfDocumentDescription(Path.GetFileName(FilePath)))
                pcl.Dispose()
                ps.Dispose()


            Case "bbiExportToRTF"
                FilePath = pFilePath & pFileName & ".rtf"
                pTv.ExportToRtf(FilePath)
            Case "bbiExportToText"
                FilePath = pFilePath & pFileName & ".txt"
                pTv.ExportToText(FilePath)
            Case "bbiExportToXLS"
                FilePath = pFilePath & pFileName & ".xls"
                pTv.ExportToXls(FilePath)
            Case "bbiExportToXLSX"
                FilePath = pFilePath & pFileName & ".xlsx"
                pTv.ExportToXlsx(FilePath)
        End Select
        Cursor.Current = MyCursor
        If FilePath <> "" Then
            Try

                Using process = New Process()
                    process.StartInfo.FileName = FilePath
                    process.StartInfo.Verb = "Open"
                    process.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    process.Start()
                End Using

            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, IIf(Threading.Thread.CurrentThread.CurrentUICulture.ToString.Contains("de"), "Fehlermeldung", "Error message"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows a modal ribbon preview of the grid. pOrientation 1 gives landscape and any other value
    ''' portrait, on A4. The header and footer come from the serialized bytes when these load, or
    ''' from a default otherwise. After the preview closes, the current header and footer are
    ''' written back into the ByRef array, so a caller can keep the user's edits and pass them in
    ''' next time.
    ''' </summary>
    Public Shared Sub DruckPreview(ByVal pGC As GridControl, pCaption As String, pOrientation As Integer, ByRef bByteHeaderFooterSettingsByRef As Byte())

        Dim compositeLink As CompositeLink = New CompositeLink

        compositeLink.PrintingSystem = New PrintingSystem

        Dim titleLink As PrintableComponentLink = New PrintableComponentLink
        titleLink.Component = pGC

        compositeLink.Links.Add(titleLink)
        If pOrientation = 1 Then
            compositeLink.Landscape = True
        Else
            compositeLink.Landscape = False
        End If

        compositeLink.PaperKind = DXPaperKind.A4
        ' Removes the multiple-copies and watermark commands from the preview.
        compositeLink.PrintingSystem.SetCommandVisibility(PrintingSystemCommand.MultipleCopies, CommandVisibility.None)
        compositeLink.PrintingSystem.SetCommandVisibility(PrintingSystemCommand.Watermark, CommandVisibility.None)

        Dim bCreateNew As Boolean = True
        ' An empty array counts the same as Nothing. A stream that fails to restore is ignored,
        ' and the default header is built instead.
        If bByteHeaderFooterSettingsByRef IsNot Nothing AndAlso bByteHeaderFooterSettingsByRef.Length > 0 Then
            Try
                Dim ms As MemoryStream = New MemoryStream(bByteHeaderFooterSettingsByRef)
                compositeLink.RestorePageHeaderFooterFromStream(ms)
                bCreateNew = False
            Catch ex As Exception
            End Try
        End If
        If bCreateNew Then
            ' The three strings fill the left, centre and right sections. The caption is centred,
            ' the print date sits on the right of the header, and the page numbering sits on the
            ' right of the footer; the bracketed texts follow the UI language.
            With CType(compositeLink.PageHeaderFooter, DevExpress.XtraPrinting.PageHeaderFooter)

                If Threading.Thread.CurrentThread.CurrentUICulture.ToString.Contains("de") Then
                    .Header.Content.AddRange(New String() {"", pCaption, "[Druckdatum]"})

                    .Footer.Content.AddRange(New String() {"", "", "[Seite # von #]"})
                Else
                    .Header.Content.AddRange(New String() {"", pCaption, "[Date Printed]"})

                    .Footer.Content.AddRange(New String() {"", "", "[Page # of Pages #]"})
                End If
                .Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                .Header.LineAlignment = BrickAlignment.Center
            End With
        End If
        ' The pages must exist before the preview opens.
        compositeLink.CreateDocument()

        Dim printTool = New Links.LinkPrintTool(compositeLink)

        printTool.PreviewRibbonForm.AllowFormGlass = DevExpress.Utils.DefaultBoolean.True
        printTool.PreviewRibbonForm.RibbonControl.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        Dim k As Integer
        ' Stops the ribbon group named "Close" on the first page from collapsing. When no pages
        ' exist, nothing changes.
        If printTool.PreviewRibbonForm.RibbonControl.Pages.Count > 0 Then
            For k = 0 To printTool.PreviewRibbonForm.RibbonControl.Pages(0).Groups.Count - 1
                If printTool.PreviewRibbonForm.RibbonControl.Pages(0).Groups(k).Name = "Close" Then
                    printTool.PreviewRibbonForm.RibbonControl.Pages(0).Groups(k).AllowMinimize = False
                    Exit For
                End If
            Next
        End If
        printTool.PreviewRibbonForm.RibbonControl.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide
        printTool.PreviewRibbonForm.RibbonControl.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Hidden
        printTool.PreviewRibbonForm.MinimizeBox = False
        ' The PDF metadata comes from the caption through the private overload, so "Sales: Q1" is
        ' saved with the title "Sales_ Q1".
        Dim docOpt As PdfDocumentOptions = AddPdfDocumentDescription(pCaption).DocumentOptions
        printTool.PrintingSystem.ExportOptions.Pdf.DocumentOptions.Application = docOpt.Application
        printTool.PrintingSystem.ExportOptions.Pdf.DocumentOptions.Author = docOpt.Author
        printTool.PrintingSystem.ExportOptions.Pdf.DocumentOptions.Keywords = docOpt.Keywords
        printTool.PrintingSystem.ExportOptions.Pdf.DocumentOptions.Producer = docOpt.Producer
        printTool.PrintingSystem.ExportOptions.Pdf.DocumentOptions.Subject = docOpt.Subject
        printTool.PrintingSystem.ExportOptions.Pdf.DocumentOptions.Title = docOpt.Title
        docOpt = Nothing


        ' Blocks until the preview closes, so any header or footer changes made in the preview are
        ' saved below.
        printTool.ShowRibbonPreviewDialog(DevExpress.LookAndFeel.UserLookAndFeel.Default)
        Dim ms2 As MemoryStream = New MemoryStream()
        compositeLink.SavePageHeaderFooterToStream(ms2)
        ' Replaces whatever array the caller passed. Callers that pass a literal Nothing never
        ' receive the result.
        bByteHeaderFooterSettingsByRef = ms2.ToArray
        printTool.Dispose()
        compositeLink.PrintingSystem.Dispose()
        compositeLink.Dispose()

    End Sub

    ''' <summary>
    ''' Always starts from the default header and footer and discards the edited settings.
    ''' </summary>
    Public Shared Sub DruckPreview(ByVal pGC As GridControl, pCaption As String, pOrientation As Integer)
        DruckPreview(pGC, pCaption, pOrientation, Nothing)
    End Sub

    ''' <summary>
    ''' Builds a detached grid for the table and previews it like any other grid.
    ''' </summary>
    Public Shared Sub DruckPreview(pDTsource As DataTable, pCaption As String, pOrientation As Integer)
        DruckPreview(CreateGridFromDatatable(pDTsource), pCaption, pOrientation)
    End Sub

    ''' <summary>
    ''' Builds a GridControl with one GridView that belongs to no form. It therefore needs its own
    ''' BindingContext, and ForceInitialize runs so the view creates its columns when DataSource is
    ''' assigned. Columns whose field name starts with "ID" are hidden, case-sensitively: "IDX" is
    ''' hidden but "Id" and "Identifier" stay visible. Every other column takes its header from
    ''' pfHeaderFx.
    ''' </summary>
    Private Shared Function CreateGridFromDatatable(pDTsource As DataTable) As DevExpress.XtraGrid.GridControl
        ' Returns the DataColumn caption when it is non-empty and otherwise the field name. A
        ' DataColumn caption defaults to its column name, so the two differ only when a caption
        ' was set.
        Dim pfHeaderFx As Func(Of String, String) = Function(fieldName As String)
                                                         If pDTsource.Columns.Count > 0 AndAlso pDTsource.Columns.Contains(fieldName) AndAlso pDTsource.Columns(fieldName).Caption <> "" Then
                                                             Return pDTsource.Columns(fieldName).Caption
                                                         Else
                                                             Return fieldName
                                                         End If
                                                     End Function

        Dim grid As DevExpress.XtraGrid.GridControl = New DevExpress.XtraGrid.GridControl()
        grid.Name = "gcExportData"
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        grid.MainView = gridView
        gridView.Name = "gvExportData"
        gridView.GridControl = grid
        grid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gridView})
        grid.BindingContext = New BindingContext()
        grid.ForceInitialize()

        grid.DataSource = pDTsource
        With gridView
            For i As Integer = 0 To .Columns.Count - 1
                If .Columns(i).FieldName.StartsWith("ID") Then
                    .Columns(i).Visible = False
                Else
                    .Columns(i).Caption = pfHeaderFx(.Columns(i).FieldName)
                End If
            Next
        End With
        Return grid
    End Function
End Class
