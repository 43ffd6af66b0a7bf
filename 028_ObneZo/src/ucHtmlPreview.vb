' Renders an HTML preview of one record, identified by id and node tag, into a DevExpress
' HtmlContentControl, and can export it as a standalone HTML file. RefreshData loads icons and
' CSS, then asks getGeneratorHTML for markup. That markup comes either from a preview
' configuration, whose sections are converted into tables with GROUP, GROUP_CAPTION and
' GROUP_VALUE columns, or from getDefaultHTML's per-tag generators and stored-procedure dataset.
' generateHTML turns each table into a section by its GROUP tag and places the sections into the
' header's [CONTENT] placeholder. The last id, tag and caption are kept for re-rendering and
' export, and localized captions are cached across refreshes.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports DevExpress.Data.Helpers
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.Utils.Html
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports MidetorLocCore
Imports JaldeRio
Imports JaldeRio.GenDataPreview

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucHtmlPreview
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cHTML = New DevExpress.XtraEditors.HtmlContentControl()
        CType(Me.cHTML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cHTML
        '
        Me.cHTML.AllowContentSelection = DevExpress.Utils.DefaultBoolean.[True]
        Me.cHTML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cHTML.Location = New System.Drawing.Point(0, 0)
        Me.cHTML.Name = "cHTML"
        Me.cHTML.Size = New System.Drawing.Size(469, 301)
        Me.cHTML.TabIndex = 0
        '
        'ucHtmlPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cHTML)
        Me.Name = "ucHtmlPreview"
        Me.Size = New System.Drawing.Size(469, 301)
        CType(Me.cHTML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Receives the CSS in HtmlTemplate.Styles, the markup in HtmlTemplate.Template and the icons
    ''' from imgCollection via HtmlImages.
    ''' </summary>
    Friend WithEvents cHTML As DevExpress.XtraEditors.HtmlContentControl

    ''' <summary>
    ''' Return value of RefreshData: set True before rendering and cleared by getDefaultHTML when no
    ''' markup could be produced, so callers can tell a real preview from the placeholder.
    ''' </summary>
    Private bolCheck As Boolean = False
    ''' <summary>
    ''' Arguments of the last RefreshData call, reused by AllowEditPreview, by the settings handler
    ''' to re-render and by the export file name.
    ''' </summary>
    Private actualNode As String = ""
    Private actualCaption As String = ""
    Private actualId As Integer = 0
    ''' <summary>
    ''' VB Collection whose key is a numeric column name and whose item is its localized caption; it
    ''' survives refreshes and is only emptied once it holds more than 5000 entries.
    ''' </summary>
    Private listStrings As Collection = New Collection
    ''' <summary>
    ''' Cleared and refilled on every refresh; its keys are the names under which the template
    ''' refers to the icons.
    ''' </summary>
    Private imgCollection As ImageCollection = New ImageCollection With {.IsDpiAware = DefaultBoolean.True}
    ''' <summary>
    ''' Tags stored in the GROUP column of each preview table; generateHTML picks the rendering of a
    ''' table by comparing against these.
    ''' </summary>
    Private Const grTypHEADER As String = "HEADER"
    Private Const grTypFIELD As String = "FIELD"
    Private Const grTypTEXT As String = "TEXT"
    Private Const grTypCARD As String = "CARD"
    Private Const grTypTABLE As String = "TABLE"
    Private Const grTypRTF As String = "RTF"
    Private Const grTypHTML As String = "HTML"
    Private Const grTypLIST As String = "LIST"

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns False at once for id 0, otherwise the final bolCheck; the previous template and
    ''' styles are wiped first, so an id of 0 leaves the control empty.
    ''' </summary>
    Public Function RefreshData(pIdItem As Integer, pNodeTag As String, Optional pNodeCaption As String = "") As Boolean
        Me.actualNode = pNodeTag
        Me.actualId = pIdItem
        Me.actualCaption = pNodeCaption
        Me.cHTML.HtmlTemplate.Template = ""
        Me.cHTML.HtmlTemplate.Styles = ""
        If pIdItem = 0 Then Return False
        ' Captured before the wait cursor appears so focus can be returned in Finally; this line
        ' needs the control to be hosted on a form, since ParentForm is dereferenced directly.
        Dim conParent = Me.ParentForm.ActiveControl
        If listStrings.Count > 5000 Then listStrings.Clear()

        ' Icons are rebuilt each time; ImageAddByName silently skips any resource path the
        ' DevExpress image cache cannot resolve.
        imgCollection.Clear()
        ImageAddByName("exporttohtml", "Office2013/Export/ExportToHTML_16x16.png")
        ImageAddByName("settings", "Office2013/Setup/Properties_16x16.png")
        ImageAddByName(grTypFIELD, "Office2013/Format/Columns_16x16.png")
        ImageAddByName(grTypTEXT, "Office2013/Alignment/ContentAutoArrange_16x16.png")
        ImageAddByName(grTypCARD, "Office2013/Alignment/ContentArrangeInRows_16x16.png")
        ImageAddByName(grTypTABLE, "Office2013/Grid/Grid_16x16.png")
        ImageAddByName(grTypLIST, "Office2013/Format/ListBullets_16x16.png")
        ImageAddByName("TAG", "Office2013/Programming/tag_16x16.png")

        ' Assumed successful until getDefaultHTML falls back to the placeholder text.
        bolCheck = True

        WaitCursor.Show(Me.ParentForm)
        Try

        Dim isCustom As Boolean = False
        Dim sourceHTML As String = ""
        If isCustom = False Then
            ' CSS comes from a file next to the executable and is empty when that file is missing;
            ' the markup below may still use the classes it defines.
            cHTML.HtmlTemplate.Styles = getDefaultCss()
            sourceHTML = getGeneratorHTML(pIdItem, pNodeTag)
        End If


        ' Images are attached before the template is assigned, so icon references in the markup
        ' can be resolved when it is applied.
        cHTML.HtmlImages = imgCollection
        Try
            ' A template the control rejects is reported in a critical message box instead of
            ' aborting; the method still returns bolCheck.
            cHTML.HtmlTemplate.Template = sourceHTML
        Catch ex As Exception
            C_MssgBox.ucMssgBox($"Fehler in HTML data Preview Mode: {If(isCustom, " [Custom] ", "[Code]")}{vbNewLine}" & ex.Message, ucMssgBoxTyp.Kritisch, "", "")
        End Try

        Finally
            ' Runs even when markup generation throws, so the wait cursor is always closed and
            ' focus returned; such exceptions still propagate to the caller.
            WaitCursor.Close()
            conParent?.Focus()
        End Try
        Return bolCheck
    End Function

    ''' <summary>Prüft ob Generator-basierte Vorschau verfügbar ist (PreviewConfig existiert).</summary>
    Private Function AllowEditPreview() As Boolean
        Dim bolRitorno = True
        If bolRitorno = False Then Return False

        Dim generatorType As String = ""
        Try
            ' A NotImplementedException means the node tag has no generator type, so no configured
            ' preview is possible; any other exception propagates.
            generatorType = C_Gen_Typ.getGeneratorType(Me.actualNode)
        Catch ex As NotImplementedException
            Return False
        End Try

        ' Configured preview is only offered when a module is registered for the generator type
        ' and its configuration has at least one section.
        Dim ctrlData As GenModule = GenModuleRegistry.GetModule(generatorType, Nothing)
        If ctrlData Is Nothing Then Return False

        Dim config As PreviewConfig = ctrlData.GetPreviewConfig(Me.actualNode)
        If config Is Nothing OrElse config.Sections.Count = 0 Then Return False

        Return bolRitorno
    End Function


#Region "Event Handlers"
    Private Sub OnExportHTMLClick(sender As Object, args As DxHtmlElementMouseEventArgs)
        ' Handler for the export element in the rendered template.
        ExportToHtml()
    End Sub

    Private Sub OnSettingsClick(sender As Object, args As DxHtmlElementMouseEventArgs)
        ' Opens the preview editor for the current node; Run's result tells whether the user
        ' saved.
        Dim frmEdit As New F_HtmlPreviewEdit
        Dim isSaved As Boolean = frmEdit.Run(False, Me.actualNode, Me.actualCaption)
        frmEdit.Dispose()
        If isSaved Then
            ' Re-renders with the stored id and tag but an empty caption, so actualCaption is
            ' empty for any later settings click.
            Me.RefreshData(Me.actualId, Me.actualNode, "")
        End If
    End Sub

    ''' <summary>Exportiert die Html-Preview in eine Datei.</summary>
    Private Sub ExportToHtml()
        ' The active skin supplies the colors that the style sheet names with @ references.
        Dim userSkin As Skin = CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)

        Dim styleContent As String = Me.cHTML.HtmlTemplate.Styles
        Dim htmlContent As String = Me.cHTML.HtmlTemplate.Template

        ' Replaces each @Name in the CSS with an HTML color string, taken from the skin or, when
        ' the skin returns an empty color, from Color.FromName; repeated names are found again but
        ' have nothing left to replace.
        Dim pattern As String = "@\w+"
        Dim matches As MatchCollection = Regex.Matches(styleContent, pattern)
        For Each colorMatch As Match In matches
            Dim colorName As String = colorMatch.Value.Substring(1)
            Dim colorValue As Color = userSkin.Colors.GetColor(colorName)
            If colorValue.IsEmpty Then colorValue = Color.FromName(colorName)
            Dim colorHex As String = ColorTranslator.ToHtml(colorValue)
            ' The (?!\w) lookahead keeps "@Window" from also rewriting the first part of
            ' "@WindowText".
            styleContent = Regex.Replace(styleContent, Regex.Escape(colorMatch.Value) & "(?!\w)", colorHex)
        Next colorMatch


        ' An empty template produces no file and no message.
        If htmlContent <> "" Then
            ' Regex zum Entfernen des Export-Buttons
            Dim buttonRegex As String = "<div\s+class=""btn-export""[^>]*>[\s\S]*?</div>"
            ' Drops the export button block from the page, matching non-greedily up to the first
            ' closing div after it.
            htmlContent = System.Text.RegularExpressions.Regex.Replace(htmlContent, buttonRegex, String.Empty)
            ' Wraps the resolved styles and the markup into a self-contained HTML document.
            Dim preview As String = String.Format(" <!DOCTYPE html>
            <html>
                <head>
                    <title>Export</title>
                    <style>
                        {0}
                    </style>
                </head>
                <body>
                      {1}
                </body>
            </html> ", styleContent, htmlContent)

            ' The file name depends only on the record id, so exporting the same record again
            ' replaces the earlier file.
            Dim resultFilePath = Path.Combine(C_SharedData.WindowsTempPath, "ExportData" & Me.actualId & ".html")
            Try
                If File.Exists(resultFilePath) Then File.Delete(resultFilePath)
            Catch ex As Exception
            End Try

            Try
                ' Any failure while writing or opening the file is swallowed, so the user gets no
                ' message.
                Dim previewFile As FileStream = File.Create(resultFilePath)
                Dim info As Byte() = New UTF8Encoding(True).GetBytes(preview)
                previewFile.Write(info, 0, info.Length)
                previewFile.Close()
                C_PrintXtra.OpenFile(resultFilePath)
            Catch ex As Exception
            End Try
        End If
    End Sub
#End Region

#Region "Rendering Htlm"
    ''' <summary>
    ''' Header markup is collected in strHtml and section markup in tmpHtml; at the end every
    ''' [CONTENT] in the header is replaced by the sections. If no HEADER table is present, strHtml
    ''' stays empty and the result is empty.
    ''' </summary>
    Private Function generateHTML(ds As DataSet) As String
        If ds Is Nothing Then Return ""
        If ds.Tables.Count = 0 Then Return ""

        Dim strHtml As String = ""
        Dim tmpHtml As String = ""
        Dim htmlDT As String = ""

        For index = 0 To ds.Tables.Count - 1
            Dim dt = ds.Tables(index)
            ' Numeric column names are given localized captions before any section reads Caption.
            StringsLoad(dt)

            ' Checks run in the order HEADER, HTML, TEXT, RTF, FIELD, TABLE, CARD, LIST, and the
            ' first match decides; a table matching none adds nothing.
            If IsHeader(dt) Then
                strHtml &= htmlContent_Main(getGroupValueText(dt))
            ElseIf IsHTML(dt) Then
                htmlDT = htmlContent_AddFreeHTML(getGroupCaption(dt), getGroupValueText(dt), True)
                If htmlDT <> "" Then
                    ' Each section that produced markup is preceded by a separator; empty sections
                    ' add neither.
                    tmpHtml &= htmlContent_AddSeparator()
                    tmpHtml &= htmlDT
                End If
            ElseIf IsText(dt) Then
                htmlDT = htmlContent_AddText(getGroupCaption(dt), getGroupValueText(dt), True)
                If htmlDT <> "" Then
                    tmpHtml &= htmlContent_AddSeparator()
                    tmpHtml &= htmlDT
                End If
            ElseIf IsRTF(dt) Then
                htmlDT = htmlContent_AddRTF(Me.actualId, getGroupCaption(dt), getGroupValue(dt), True)
                If htmlDT <> "" Then
                    tmpHtml &= htmlContent_AddSeparator()
                    tmpHtml &= htmlDT
                End If
            ElseIf IsFieldList(dt) Then
                ' Field list: every column that is not ignored becomes one field built from the
                ' first row, so such a table needs at least one row.
                Dim columnsField As New List(Of String)
                For indexCol = 0 To dt.Columns.Count - 1
                    Dim colName = dt.Columns(indexCol).ColumnName
                    If IgnoreColumn(colName) Then Continue For
                    columnsField.Add(htmlContent_AddField(dt.Columns(indexCol).Caption, dt.Rows(0)(indexCol), True))
                Next
                ' Fields that rendered to nothing are dropped before the split, so they do not
                ' unbalance the two columns.
                columnsField = columnsField.Where(Function(obj) Not String.IsNullOrEmpty(obj)).ToList
                If columnsField.Count > 0 Then
                    Dim column1 As String = ""
                    Dim column2 As String = ""
                    ' Fields before halfRows go to the left column and the rest to the right; e.g.
                    ' 6 fields give 3, so indexes 0–2 go left and 3–5 right.
                    Dim halfRows As Decimal = c_format.to_decimal(columnsField.Count / 2, 0)
                    For indexCol = 0 To columnsField.Count - 1
                        If indexCol < halfRows Then
                            column1 &= columnsField(indexCol)
                        Else
                            column2 &= columnsField(indexCol)
                        End If
                    Next
                    tmpHtml &= htmlContent_AddSeparator()
                    tmpHtml &= htmlContent_AddFieldArea(getGroupCaption(dt), column1, column2, "")
                End If
            ElseIf IsTable(dt) Then
                htmlDT = htmlContent_AddTable(getGroupCaption(dt), dt)
                If htmlDT <> "" Then
                    tmpHtml &= htmlContent_AddSeparator()
                    tmpHtml &= htmlDT
                End If
            ElseIf IsCard(dt) Then
                htmlDT = htmlContent_AddCard(getGroupCaption(dt), dt)
                If htmlDT <> "" Then
                    tmpHtml &= htmlContent_AddSeparator()
                    tmpHtml &= htmlDT
                End If
            ElseIf IsList(dt) Then
                htmlDT = htmlContent_AddList(getGroupCaption(dt), dt)
                If htmlDT <> "" Then
                    tmpHtml &= htmlContent_AddSeparator()
                    tmpHtml &= htmlDT
                End If
            End If
        Next
        strHtml = Replace(strHtml, "[CONTENT]", tmpHtml)
        Return strHtml
    End Function

#End Region

#Region "classic System"
    Private Function getDefaultCss() As String
        ' Looks for Templates\HtmlPreviewCSS.css under the startup path and returns an empty
        ' string when either the folder or the file is missing.
        Dim pathDir = Path.Combine(Application.StartupPath, "Templates")
        If Not Directory.Exists(pathDir) Then Return ""
        Dim pathFile = Path.Combine(pathDir, "HtmlPreviewCSS.css")
        If Not File.Exists(pathFile) Then Return ""
        Return My.Computer.FileSystem.ReadAllText(pathFile)
    End Function

    Private Function getGeneratorHTML(pIdItem As Integer, pNodeTag As String) As String
        ' Configured preview is used only when the generator module has sections and the
        ' configuration can be loaded; otherwise the per-tag default is used.
        If Not AllowEditPreview() Then Return getDefaultHTML(pIdItem, pNodeTag)

        Dim config = C_PreviewConfig.getDataPreviewConfig(pNodeTag)
        If config Is Nothing Then Return getDefaultHTML(pIdItem, pNodeTag)

        Dim dsResult As New DataSet

        ' A one-row HEADER table is always placed first so generateHTML has the header markup into
        ' which the sections are inserted.
        Dim dtH As New DataTable
        dtH.Columns.Add("GROUP", GetType(System.String))
        dtH.Columns.Add("GROUP_CAPTION", GetType(System.String))
        dtH.Columns.Add("GROUP_VALUE", GetType(System.String))
        dtH.Rows.Add(grTypHEADER, "", "")
        dsResult.Tables.Add(dtH)

        ' Sections keep their configured order; spacers are skipped, and sections that convert to
        ' Nothing (no rows or an unmapped type) are left out.
        For sIdx = 0 To config.Sections.Count - 1
            Dim section = config.Sections(sIdx)
            If section.SectionType = PreviewSectionType.Spacer Then Continue For
            Dim dt = C_PreviewConfig.getDataPreviewSection(pIdItem, pNodeTag, section)
            Dim legacy_dt = ConvertSectionToLegacyTable(dt, section)
            If legacy_dt IsNot Nothing Then dsResult.Tables.Add(legacy_dt)
        Next

        Return generateHTML(dsResult)
    End Function

    ''' <summary>Konvertiert ein Preview-Section DataTable in das Legacy-Format (GROUP, GROUP_CAPTION, GROUP_VALUE Spalten).</summary>
    Private Function ConvertSectionToLegacyTable(dtSection As DataTable, section As PreviewSection) As DataTable
        ' An empty or missing result drops the section entirely.
        If dtSection Is Nothing OrElse dtSection.Rows.Count = 0 Then Return Nothing

        ' CustomSQL: Spalte SECTION_TYPE enthält den Section-Typ
        If section.SectionType = PreviewSectionType.CustomSQL Then
            Return ConvertCustomSQLToLegacyTable(dtSection, section)
        End If

        Dim sectionTag As String
        ' Header sections are rendered as a field area and FieldList sections as text; every other
        ' type except CustomSQL yields Nothing.
        Select Case section.SectionType
            Case PreviewSectionType.Header : sectionTag = grTypFIELD
            Case PreviewSectionType.Card : sectionTag = grTypCARD
            Case PreviewSectionType.Table : sectionTag = grTypTABLE
            Case PreviewSectionType.List : sectionTag = grTypLIST
            Case PreviewSectionType.FieldList : sectionTag = grTypTEXT
            Case Else : Return Nothing
        End Select

        ' Kopiere die Datenzeilen
        Dim dtResult As DataTable = dtSection.Clone()
        ' The clone plus ImportRow copies schema and rows, so the three GROUP columns are appended
        ' after the data columns without touching the source table; source data that already has
        ' one of these names would make Add throw.
        For Each row As DataRow In dtSection.Rows
            dtResult.ImportRow(row)
        Next

        ' GROUP-Spalte hinzufügen (mit Sektion-Typ-Tag)
        dtResult.Columns.Add("GROUP", GetType(String))
        dtResult.Columns.Add("GROUP_CAPTION", GetType(String))
        dtResult.Columns.Add("GROUP_VALUE", GetType(Object))

        ' Bei List/FieldList die erste Nicht-Ignore-Spalte als Wert verwenden
        Dim firstValueColumn As String = Nothing
        ' Only List and FieldList sections take a value, from the first column that is not
        ' ignored; if every column is ignored, or for other types, GROUP_VALUE is DBNull.
        If section.SectionType = PreviewSectionType.List OrElse section.SectionType = PreviewSectionType.FieldList Then
            For Each col As DataColumn In dtSection.Columns
                If Not IgnoreColumn(col.ColumnName) Then
                    firstValueColumn = col.ColumnName
                    Exit For
                End If
            Next
        End If

        For Each dtRow As DataRow In dtResult.Rows
            dtRow("GROUP") = sectionTag
            dtRow("GROUP_CAPTION") = section.Title
            dtRow("GROUP_VALUE") = If(firstValueColumn IsNot Nothing, dtRow(firstValueColumn), DBNull.Value)
        Next

        Return dtResult
    End Function

    ''' <summary>Konvertiert ein CustomSQL-Preview-Section DataTable in das Legacy-Format.
    ''' Erkennt den Section-Typ aus der SECTION_TYPE-Spalte der Datenzeilen.</summary>
    Private Function ConvertCustomSQLToLegacyTable(dtSection As DataTable, section As PreviewSection) As DataTable
        ' Each row gets its tag from its own SECTION_TYPE value; a missing column or a DBNull
        ' value counts as "table".
        Dim hasSectionTypeCol As Boolean = dtSection.Columns.Contains("SECTION_TYPE")

        Dim dtResult As DataTable = dtSection.Clone()
        For Each row As DataRow In dtSection.Rows
            dtResult.ImportRow(row)
        Next

        dtResult.Columns.Add("GROUP", GetType(String))
        dtResult.Columns.Add("GROUP_CAPTION", GetType(String))
        dtResult.Columns.Add("GROUP_VALUE", GetType(Object))

        For Each dtRow As DataRow In dtResult.Rows
            Dim rowType As String = If(hasSectionTypeCol AndAlso Not IsDBNull(dtRow("SECTION_TYPE")),
                                       dtRow("SECTION_TYPE").ToString(), "table")
            Dim sectionTag As String = MapCustomSQLSectionType(rowType)
            dtRow("GROUP") = sectionTag
            dtRow("GROUP_CAPTION") = section.Title

            ' Bei List/Text-Sektionen: erste Nicht-Ignore-Spalte als Wert verwenden
            If sectionTag = grTypLIST OrElse sectionTag = grTypTEXT OrElse sectionTag = grTypHTML OrElse sectionTag = grTypRTF Then
                For Each col As DataColumn In dtSection.Columns
                    If col.ColumnName = "SECTION_TYPE" Then Continue For
                    If Not IgnoreColumn(col.ColumnName) Then
                        dtRow("GROUP_VALUE") = dtRow(col.ColumnName)
                        Exit For
                    End If
                Next
            Else
                dtRow("GROUP_VALUE") = DBNull.Value
            End If
        Next

        ' SECTION_TYPE-Spalte aus dem Ergebnis entfernen
        If hasSectionTypeCol Then
            ' Removed only after the loop, which still reads it, so the type column is not
            ' rendered as data.
            dtResult.Columns.Remove("SECTION_TYPE")
        End If

        Return dtResult
    End Function

    ''' <summary>Mapped einen CustomSQL SECTION_TYPE-Wert (aus der DB) auf den Legacy-Tag.</summary>
    Private Function MapCustomSQLSectionType(rawType As String) As String
        ' Matching ignores case and surrounding spaces, so " Card " maps to CARD; unknown values
        ' fall back to TABLE.
        Select Case rawType.Trim().ToLower()
            Case "field" : Return grTypFIELD
            Case "card" : Return grTypCARD
            Case "table" : Return grTypTABLE
            Case "list" : Return grTypLIST
            Case "text" : Return grTypTEXT
            Case "html" : Return grTypHTML
            Case "rtf" : Return grTypRTF
            Case Else : Return grTypTABLE ' Fallback
        End Select
    End Function

    Private Function getDefaultHTML(pIdItem As Integer, pNodeTag As String) As String
        Dim strHtml As String = ""
        ' Exact tags are tested first, then prefixes in order, e.g. "ADR_X" and
        ' "MITARBEIT_MONATRAP" both use the ADR generator.
        Select Case pNodeTag
            Case "MITARBEIT_MONATRAP" : strHtml = Me.generateHTML_ADR(pIdItem)
            Case "HAB" : strHtml = Me.generateHTML_HAB(pIdItem)
            Case Else
                If pNodeTag.StartsWith("ADR") Then
                    strHtml = Me.generateHTML_ADR(pIdItem)
                ElseIf pNodeTag.StartsWith("RECHFA") Then
                    strHtml = Me.generateHTML_RECHNUNG(pIdItem)
                ElseIf pNodeTag.StartsWith("ANGEBOT") Then
                    strHtml = Me.generateHTML_Angebot(pIdItem)
                ElseIf pNodeTag.StartsWith("HOLZVERTRAGE") Then
                    strHtml = Me.generateHTML_Vertrag(pIdItem)
                Else
                    ' Any other tag is loaded through the stored procedure, with the record id,
                    ' the current user and ACL, and the tag as a 50-character parameter.
                    Dim ds = C_Data.DataSet("midetor_HTML_PREVIEW_DATASOURCE_SEL", {
                                     C_Data.ParBindInt32("pID", pIdItem),
                                     C_Data.ParBindInt32("pID_USERS", ID_User),
                                     C_Data.ParBindInt32("pID_ACL", ID_ACL),
                                     C_Data.ParBindNVarCh("pNODE_TAG", 50, pNodeTag)})
                    strHtml = generateHTML(ds)
                End If
        End Select
        ' No markup means no preview: bolCheck is cleared and a notice naming the tag is returned,
        ' styled with skin color references.
        If strHtml = "" Then
            Me.bolCheck = False
            Return $"
                <div style=""background-color: @Window;padding: 10px;"">
                    <div style=""border-radius: 5px;background-color: @Control;padding: 5px;margin-top: 5px;text-align: center;"">
                        Im Moment haben wir keine Vorschau dieses Moduls: <b>{pNodeTag}</b>
                    </div>
                </div>"
        Else
            Return strHtml
        End If
    End Function


#End Region


#Region "imageCollection"

    ''' <summary>
    ''' Numeric column names are treated as localization keys; only the distinct keys not already
    ''' cached are requested, in one comma-joined call, and each result is stored under its key.
    ''' </summary>
    Private Sub StringsLoad(dt As DataTable)
        Dim fields As New List(Of String)
        For iDocs = 0 To dt.Columns.Count - 1
            If IgnoreColumn(dt.Columns(iDocs).ColumnName) Then Continue For
            If IsNumeric(dt.Columns(iDocs).ColumnName) Then
                fields.Add(dt.Columns(iDocs).ColumnName)
            End If
        Next
        fields = fields.Distinct.ToList

        Dim newFields As New List(Of String)
        For Each f In fields
            If Not listStrings.Contains(f) Then newFields.Add(f)
        Next

        If newFields.Count > 0 Then
            Dim DictOfstrings As Dictionary(Of String, String) = C_Loc.LoadColDictionaryString(1, Join(newFields.ToArray, ","), "")
            For Each dictStr In DictOfstrings
                listStrings.Add(dictStr.Value, dictStr.Key)
            Next
        End If

        ' Sets the caption of every non-ignored numeric column from the cache; e.g. a column
        ' "1234" that got no translation is captioned "Invalid [1234]".
        For iDocs = 0 To dt.Columns.Count - 1
            Dim strCol = dt.Columns(iDocs).ColumnName
            If IgnoreColumn(strCol) Then Continue For
            If IsNumeric(dt.Columns(iDocs).ColumnName) Then
                dt.Columns(iDocs).Caption = StringsGet(strCol)
            End If
        Next
    End Sub
    Private Function StringsGet(stringKey As String) As String
        If listStrings.Contains(stringKey) Then
            Return CStr(listStrings.Item(stringKey))
        Else
            Return "Invalid [" & stringKey & "]"
        End If
    End Function

    Private Sub ImageAddByName(imageKey As String, dxImagePath As String)
        ' An existing key is kept, so repeated refreshes never add duplicates; the path is
        ' lowercased before the cache lookup.
        If imgCollection.Images.Keys.IndexOf(imageKey) >= 0 Then Exit Sub
        Dim mImage = DevExpress.Images.ImageResourceCache.Default.GetImage(dxImagePath.ToLower)
        If mImage Is Nothing Then Exit Sub
        ImageAdd(imageKey, mImage)
    End Sub

    Private Sub ImageAdd(imageKey As String, image As Image)
        If image Is Nothing Then Exit Sub
        ' Repeats the null and duplicate-key guards so callers that pass their own image get the
        ' same rules.
        If imgCollection.Images.Keys.IndexOf(imageKey) >= 0 Then Exit Sub
        imgCollection.Images.Add(image, imageKey)
    End Sub
#End Region

#Region ""

    ''' <summary>
    ''' Each of these checks passes its GROUP tag to checkDT; generateHTML relies on them to pick
    ''' the rendering of a table.
    ''' </summary>
    Private Function IsHeader(dt As DataTable) As Boolean
        Return checkDT(dt, grTypHEADER)
    End Function


    Private Function IsFieldList(dt As DataTable) As Boolean
        Return checkDT(dt, grTypFIELD)
    End Function

    Private Function IsText(dt As DataTable) As Boolean
        Return checkDT(dt, grTypTEXT)
    End Function

    Private Function IsHTML(dt As DataTable) As Boolean
        Return checkDT(dt, grTypHTML)
    End Function

    Private Function IsRTF(dt As DataTable) As Boolean
        Return checkDT(dt, grTypRTF)
    End Function

    Private Function IsTable(dt As DataTable) As Boolean
        Return checkDT(dt, grTypTABLE)
    End Function

    Private Function IsList(dt As DataTable) As Boolean
        Return checkDT(dt, grTypLIST)
    End Function

    Private Function IsCard(dt As DataTable) As Boolean
        Return checkDT(dt, grTypCARD)
    End Function

#End Region


End Class
