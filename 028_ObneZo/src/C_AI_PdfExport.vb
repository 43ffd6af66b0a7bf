' Turns a list of chat messages into a PDF. BuildHtml assembles one styled HTML page: system
' messages and incoming messages are rendered from Markdown, outgoing messages become bold
' one-line entries, and an incoming message's chart specs follow it as bar tables. Save then loads
' that HTML into a RichEditDocumentServer and exports it. PrepareResourceDir copies the logo into
' a temp folder first. Its path, or an empty string on failure, decides whether the logo tag is
' emitted and which LoadDocument overload runs.
Imports System.IO
Imports System.Text
Imports DevExpress.XtraRichEdit
Imports Markdig
Imports ObneZo.MidetorAI_Entity

''' <summary>
''' Exportiert den KI-Chat-Verlauf als PDF via <see cref="RichEditDocumentServer"/>.
''' Die Nachrichten werden zu HTML aufbereitet (Markdown via Markdig), mit einem
''' Logo-Kopf versehen und gerendert. Diagramme (<c>C_AI_ChartSpec</c>) werden
''' als kompakte Balkentabelle eingefügt.
''' </summary>
Public Class C_AI_PdfExport

  Private Const LOGO_FILE As String = "signet_lb.png"
  Private Shared ReadOnly m_Pipeline As MarkdownPipeline =
    New MarkdownPipelineBuilder().UsePipeTables().DisableHtml().Build()

#Region "Public API"

  ''' <summary>Schreibt die Konversation als PDF nach <paramref name="pFilePath"/>.</summary>
  Public Shared Sub Save(ByVal pMessages As IEnumerable(Of ChatUIMessage),
                         ByVal pFilePath As String, ByVal pTitle As String,
                         ByVal pSubTitle As String)
    ' An empty result means the logo could not be written; it then suppresses the img tag and
    ' selects the overload without a base directory, so a relative image source is only emitted
    ' when it can resolve.
    Dim _resDir As String = PrepareResourceDir()
    Dim _html As String = BuildHtml(pMessages, pTitle, pSubTitle, _resDir <> "")
    Using _server As New RichEditDocumentServer()
      ' The HTML is encoded as UTF-8 bytes to match the charset declared in its head.
      Using _ms As New MemoryStream(System.Text.Encoding.UTF8.GetBytes(_html))
        If _resDir = "" Then
          _server.LoadDocument(_ms, DevExpress.XtraRichEdit.DocumentFormat.Html)
        Else
          ' The third argument is the base directory against which the relative src LOGO_FILE
          ' resolves; it needs the trailing separator that PrepareResourceDir appends.
          _server.LoadDocument(_ms, DevExpress.XtraRichEdit.DocumentFormat.Html, _resDir)
        End If
      End Using
      ' Export runs after the stream is disposed because the document is already loaded into the
      ' server.
      _server.ExportToPdf(pFilePath)
    End Using
  End Sub

  ''' <summary>
  ''' Legt im Temp-Verzeichnis ein Bildverzeichnis an und schreibt das
  ''' Logo dorthin. Liefert den Verzeichnispfad (mit abschließendem
  ''' Trennzeichen) — nur so erreicht <c>LoadDocument</c> ein lokal liegendes Bild.
  ''' </summary>
  Private Shared Function PrepareResourceDir() As String
    Try
      ' A fixed folder shared by every export, so the logo written once is reused by later calls.
      Dim _dir As String = Path.Combine(Path.GetTempPath(), "ObneZo_AI_Pdf")
      Directory.CreateDirectory(_dir)
      Dim _logoPath As String = Path.Combine(_dir, LOGO_FILE)
      ' An existing file is kept, so repeated exports skip saving the resource image.
      If Not File.Exists(_logoPath) Then
        My.Resources.Images.signet_LB.Save(_logoPath, System.Drawing.Imaging.ImageFormat.Png)
      End If
      Return _dir & Path.DirectorySeparatorChar
    Catch ex As Exception
      ' Any exception yields an empty string, and Save then produces a PDF without the logo
      ' instead of failing.
      Return ""
    End Try
  End Function

#End Region

#Region "HTML-Aufbereitung"

  ''' <summary>
  ''' Baut aus der Konversation ein gestyltes HTML-Dokument. Der Nachrichtentext
  ''' ist Markdown und wird mittels Markdig zu HTML gerendert.
  ''' </summary>
  Public Shared Function BuildHtml(ByVal pMessages As IEnumerable(Of ChatUIMessage),
                                   ByVal pTitle As String, ByVal pSubTitle As String,
                                   Optional ByVal pWithLogo As Boolean = False) As String
    Dim _sb As New StringBuilder()
    _sb.Append("<html><head><meta charset='utf-8'/><style>")
    _sb.Append("body{font-family:'Segoe UI',Arial,sans-serif;font-size:10pt;color:#1A1A1A;}")
    _sb.Append("h1{font-size:15pt;margin:0 0 2pt 0;}")
    _sb.Append("h2{font-size:12pt;margin:10pt 0 3pt 0;}")
    _sb.Append("h3{font-size:11pt;margin:9pt 0 3pt 0;}")
    _sb.Append(".sub{font-size:8pt;color:#666666;margin:0 0 12pt 0;}")
    _sb.Append(".q{font-weight:bold;font-size:10.5pt;margin:14pt 0 3pt 0;}")
    _sb.Append(".a{margin:0 0 4pt 0;}")
    _sb.Append(".sys{font-size:8.5pt;color:#666666;margin:6pt 0;}")
    _sb.Append(".time{font-size:8pt;color:#888888;}")
    _sb.Append("table{border-collapse:collapse;margin:5pt 0;}")
    _sb.Append("th{border:1px solid #999999;padding:3pt 5pt;background-color:#EEEEEE;text-align:left;font-weight:bold;}")
    _sb.Append("td{border:1px solid #BBBBBB;padding:3pt 5pt;}")
    _sb.Append("blockquote{margin:4pt 0;padding:2pt 8pt;color:#555555;}")
    _sb.Append("code{font-family:Consolas,monospace;font-size:9pt;background-color:#F0F0F0;}")
    _sb.Append("pre{font-family:Consolas,monospace;font-size:9pt;background-color:#F5F5F5;padding:5pt;}")
    _sb.Append(".chart{margin:4pt 0 8pt 0;}")
    _sb.Append(".chartcap{font-size:9pt;}")
    _sb.Append("</style></head><body>")
    ' The src is relative and only resolves when Save passes the resource directory, so direct
    ' callers of BuildHtml should leave pWithLogo False.
    If pWithLogo Then
      _sb.Append("<div><img src='").Append(LOGO_FILE).Append("' width='170'/></div>")
    End If
    _sb.Append("<h1>").Append(Esc(pTitle)).Append("</h1>")
    _sb.Append("<div class='sub'>").Append(Esc(pSubTitle)).Append("</div>")
    For Each _msg As ChatUIMessage In pMessages
      ' Null messages and messages with empty text are skipped entirely, including any chart specs
      ' they carry.
      If _msg Is Nothing OrElse String.IsNullOrEmpty(_msg.Text) Then Continue For
      If _msg.IsSystem Then
        _sb.Append("<div class='sys'>").Append(ToHtml(_msg.Text)).Append("</div>")
      ElseIf Not _msg.IsIncoming Then
        ' Question text is escaped as plain text, not Markdown; CRLF pairs become spaces so it
        ' stays on one bold line, followed by the status text in the small grey style.
        _sb.Append("<div class='q'>").Append(Esc(_msg.Text.Replace(ControlChars.CrLf, " ").Trim()))
        _sb.Append(" <span class='time'>").Append(Esc(_msg.StatusText)).Append("</span></div>")
      Else
        _sb.Append("<div class='a'>").Append(ToHtml(_msg.Text)).Append("</div>")
        ' Charts are added only when ChartSpecs really is a List(Of C_AI_ChartSpec); any other
        ' type or Nothing adds none.
        Dim _specs = TryCast(_msg.ChartSpecs, List(Of C_AI_ChartSpec))
        If _specs IsNot Nothing Then
          For Each _spec As C_AI_ChartSpec In _specs
            _sb.Append(ChartTable(_spec))
          Next
        End If
      End If
    Next
    _sb.Append("</body></html>")
    Return _sb.ToString()
  End Function

  ''' <summary>
  ''' Rendert eine <c>C_AI_ChartSpec</c> als kompakte Tabelle mit Balken
  ''' (höchstens 20 Zeilen).
  ''' </summary>
  Private Shared Function ChartTable(ByVal pSpec As C_AI_ChartSpec) As String
    If pSpec Is Nothing OrElse pSpec.Data Is Nothing Then Return ""
    ' Only value columns that exist in the table are kept, and only the first of them is drawn.
    Dim _valueCols As List(Of String) = pSpec.ValueColumns.Where(Function(c) _
        pSpec.Data.Columns.Contains(c)).ToList()
    If _valueCols.Count = 0 OrElse Not pSpec.Data.Columns.Contains(pSpec.LabelColumn) Then Return ""
    Dim _valueCol As String = _valueCols(0)

    ' DBNull values are dropped before the 20-row cap, so the cap counts only drawable rows.
    Dim _rows As List(Of DataRow) =
      pSpec.Data.Rows.Cast(Of DataRow).Where(Function(r) Not IsDBNull(r(_valueCol))).Take(20).ToList()
    If _rows.Count = 0 Then Return ""
    Dim _max As Double = _rows.Max(Function(r) Math.Abs(Convert.ToDouble(r(_valueCol))))
    ' With every value zero, the maximum is 0 and the percentage below would divide by zero, so no
    ' table is emitted.
    If _max <= 0 Then Return ""
    ' The total sums absolute values, so a negative value counts by its magnitude in pie shares.
    Dim _total As Double = _rows.Sum(Function(r) Math.Abs(Convert.ToDouble(r(_valueCol))))
    Dim _isPie As Boolean = String.Equals(pSpec.ChartType, "pie", StringComparison.OrdinalIgnoreCase)

    Dim _sb As New StringBuilder()
    _sb.Append("<div class='chart'>")
    If Not String.IsNullOrWhiteSpace(pSpec.Title) Then
      _sb.Append("<div class='chartcap'><b>").Append(Esc(pSpec.Title)).Append("</b></div>")
    End If
    _sb.Append("<table style='width:100%;'>")
    For Each _r As DataRow In _rows
      Dim _v As Double = Convert.ToDouble(_r(_valueCol))
      Dim _abs As Double = Math.Abs(_v)
      ' The bar width is relative to the largest magnitude: values 50 and 200 give max 200, hence
      ' 25% and 100%.
      Dim _pct As Integer = CInt(_abs / _max * 100)
      ' A floor of 1% keeps a visible sliver even for a zero value.
      If _pct < 1 Then _pct = 1
      Dim _label As String = If(IsDBNull(_r(pSpec.LabelColumn)), "(leer)", _r(pSpec.LabelColumn).ToString())
      _sb.Append("<tr>")
      _sb.Append("<td style='width:32%;border:none;'>").Append(Esc(_label)).Append("</td>")
      _sb.Append("<td style='width:44%;border:none;'><table style='width:100%;'><tr>")
      _sb.Append("<td style='width:").Append(_pct).Append("%;background-color:#EB6909;border:none;'>&nbsp;</td>")
      ' At 100% the grey remainder cell is left out instead of being emitted with zero width.
      If _pct < 100 Then _sb.Append("<td style='width:").Append(100 - _pct).Append("%;background-color:#EDEDED;border:none;'>&nbsp;</td>")
      _sb.Append("</tr></table></td>")
      _sb.Append("<td style='width:24%;border:none;text-align:right;'><b>").Append(Esc(FormatValue(_v))).Append("</b>")
      If _isPie AndAlso _total > 0 Then
        ' Example: magnitude 30 of total 120 gives 25, formatted with de-DE as "25,0".
        Dim _share As String = (_abs / _total * 100.0).ToString("N1", Ci())
        _sb.Append(" <span class='time'>").Append(Esc(_share)).Append(" %</span>")
      End If
      _sb.Append("</td></tr>")
    Next
    _sb.Append("</table>")
    ' The count compares against all rows, so it covers both rows past the cap and DBNull rows: 25
    ' rows with 2 DBNull show 20 and report 5 more.
    If pSpec.Data.Rows.Count > _rows.Count Then
      _sb.Append("<div class='time'>… ").Append(pSpec.Data.Rows.Count - _rows.Count).Append(" weitere Einträge</div>")
    End If
    _sb.Append("</div>")
    Return _sb.ToString()
  End Function

  Private Shared Function ToHtml(ByVal pMarkdown As String) As String
    ' A null input becomes empty text; the pipeline renders pipe tables and does not pass raw HTML
    ' in the message through as markup.
    Return Markdig.Markdown.ToHtml(If(pMarkdown, ""), m_Pipeline)
  End Function

  Private Shared Function Ci() As System.Globalization.CultureInfo
    Return Globalization.CultureInfo.GetCultureInfo("de-DE")
  End Function

  Private Shared Function FormatValue(ByVal pValue As Double) As String
    ' Magnitudes of 1000 or more drop decimals (12345.6 gives "12.346"); smaller ones keep two
    ' (3.5 gives "3,50").
    If Math.Abs(pValue) >= 1000 Then Return pValue.ToString("N0", Ci())
    Return pValue.ToString("N2", Ci())
  End Function

  Private Shared Function Esc(ByVal pText As String) As String
    If String.IsNullOrEmpty(pText) Then Return ""
    ' The ampersand is replaced first; otherwise the entities produced by the later replacements
    ' would be escaped a second time.
    Return pText.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
  End Function

#End Region

End Class
