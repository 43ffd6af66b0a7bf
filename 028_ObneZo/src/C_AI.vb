' Connects a grid-based data screen to AI chat services: it exports the visible grid contents,
' checks user consent, data size and the AI connection, and then opens an analysis or chat dialog.
' Each entry point (RunChatAssitent, RunChatAssitentDX, RunChatAssitentTooling) first rejects an
' empty grid, then shows the consent dialog, then runs a configuration check, and only then hands
' a DataTable or the grid itself to a dialog. ConvertGridToDataTable is the common bridge from the
' DevExpress grid to a DataTable. The CSV and JSON exporters then turn that table into text with
' fixed formats for dates, numbers and booleans. Shared state is the AIConfig singleton and the
' _allowDevexpressAI flag, which only RegisterAIForDevexpress sets.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports Azure.AI.OpenAI
Imports DevExpress.AIIntegration
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports Microsoft.Extensions.AI
Imports Newtonsoft.Json.Linq
Imports OpenAI
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObneZo.MidetorAI_Entity
Imports ObneZo.MidetorAI_Service
Imports LanreTo

Public Class C_AI

    ''' <summary>
    ''' Shared across the application and written only by RegisterAIForDevexpress, so
    ''' AllowDevexpressAI reflects the outcome of the most recent registration attempt.
    ''' </summary>
    Private Shared _allowDevexpressAI As Boolean = False

    Public Shared ReadOnly Property AllowDevexpressAI() As Boolean
        Get
            Return _allowDevexpressAI
        End Get
    End Property

    '-------------------------------------------------------------------------------------------
    Private Shared Function CheckConfigurationDevexpress(bShowMsg As Boolean) As Boolean
        ' hat keinen CHAT ASSISTANT
        Return False
    End Function
    '-------------------------------------------------------------------------------------------
    Public Shared Function RegisterAIForDevexpress(bShowMsg As Boolean) As Boolean
        ' Reset first so that any early return below leaves the flag False, not the value from an
        ' earlier successful call.
        _allowDevexpressAI = False

        ' When the configuration check fails, nothing is built or registered and the reset False
        ' is returned.
        If CheckConfigurationDevexpress(bShowMsg) = False Then
            Return _allowDevexpressAI
        End If

        ' Register AI services
        Dim aiContainer = DevExpress.AIIntegration.AIExtensionsContainerDesktop.Default
        Dim chatClient As IChatClient
        Dim model As String = ""
        ' Provider choice comes from the AIConfig singleton, so it must already be loaded; both
        ' supported branches build the same pipeline and differ only in how the client is
        ' constructed.
        Select Case AIConfig.Instance.SelectedProvider

            Case AIProviderType.AzureOpenAI
                Dim C = AIConfig.Instance
                model = C.AzureDeploymentName
                Dim openAIClient = New AzureOpenAIClient(New Uri(C.AzureOpenAIEndpoint), New System.ClientModel.ApiKeyCredential(C.AzureOpenAIKey))
                ' The pipeline wraps the provider chat client with DevExpress tools and function
                ' invocation, and applies the configured temperature and output-token limit to
                ' every request's options before it is built against the shared container.
                chatClient = New ChatClientBuilder(openAIClient.GetChatClient(C.AzureDeploymentName).AsIChatClient()) _
                            .UseDXTools().UseFunctionInvocation.ConfigureOptions(Function(options)
                                                                                     options.Temperature = CSng(C.Temperature)
                                                                                     options.MaxOutputTokens = C.MaxTokensPerRequest
                                                                                     Return options
                                                                                 End Function).Build(aiContainer)
                ' Assistants are registered with the same client and model as the chat client, so
                ' both use one deployment.
                DXOpenAIExtensions.RegisterOpenAIAssistants(aiContainer, openAIClient, model)
                _allowDevexpressAI = True

            Case AIProviderType.OpenAI
                Dim C = AIConfig.Instance
                model = C.OpenAIModel
                Dim openAIClient = New OpenAI.OpenAIClient(C.OpenAIApiKey)
                chatClient = New ChatClientBuilder(openAIClient.GetChatClient(C.OpenAIModel).AsIChatClient()) _
                            .UseDXTools().UseFunctionInvocation.ConfigureOptions(Function(options)
                                                                                     options.Temperature = CSng(C.Temperature)
                                                                                     options.MaxOutputTokens = C.MaxTokensPerRequest
                                                                                     Return options
                                                                                 End Function).Build(aiContainer)
                DXOpenAIExtensions.RegisterOpenAIAssistants(aiContainer, openAIClient, model)
                _allowDevexpressAI = True

            ' Unknown providers return False directly; the flag is still False from the reset, and
            ' no chat client is registered.
            Case Else
                Return False
        End Select
        ' The guard also keeps chatClient from being used when it was never assigned.
        If _allowDevexpressAI Then AIExtensionsContainerDesktop.RegisterChatClient(aiContainer, chatClient)

        Return _allowDevexpressAI
    End Function
    '-------------------------------------------------------------------------------------------
    Public Shared Function ApiKeySave(pPlainKey As String, ByRef pErrText As String) As Boolean
        Try
            ' The key is trimmed before encryption, so surrounding whitespace from pasting is not
            ' stored; a Nothing key makes Trim throw, which lands in the Catch and returns the
            ' message.
            Dim pPlainKey2 As String = LanreTo.C_Password.PasswordEncryptSet(pPlainKey.Trim(), "<encryption-password>", "<encryption-vector>")
            ' Upsert in one batch: the UPDATE runs first and the INSERT runs only when it touched
            ' no row, so the option row exists exactly once after the first save.
            C_AI_Dal.ExecuteSQL(
                "UPDATE OPTIONEN SET TEXT_VALUE = @KEY WHERE PROPERTY_NAME = 'AI_CHAT_GALLEBEX_KEY' " &
                "IF @@ROWCOUNT = 0 INSERT INTO OPTIONEN (PROPERTY_NAME, TEXT_VALUE, BEMERKUNG) " &
                "VALUES ('AI_CHAT_GALLEBEX_KEY', @KEY, 'Anthropic API-Key (verschluesselt)')",
                C_AI_Dal.ParBindNVarChMax("@KEY", pPlainKey2))
            ' Reloading is needed so the in-memory configuration uses the newly stored key instead
            ' of the value cached before the save.
            MidetorAI_Service.AIConfig.ReloadConfiguration()
            Return True
        Catch ex As Exception
            ' pErrText is written only on failure; callers should read it only when the function
            ' returns False.
            pErrText = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the database configuration validates and a live connection test
    ''' succeeds, and shows its own message on each failure, so callers just abort on False.
    ''' </summary>
    Public Shared Function CheckConfigurationAccess(pFrmParent As Form) As Boolean
        Try
            ' AIConfig aus Datenbank laden und validieren
            AIConfig.Instance.LoadFromDatabase()
            ' Validation runs on freshly loaded database values, so changes saved elsewhere, such
            ' as by ApiKeySave, are picked up here.
            Dim vRes = AIConfig.Instance.Validate()
            If Not vRes.valid Then
                C_MssgBox.ucMssgBox(vRes.errorMessage, ucMssgBoxTyp.Exclamation)
                Return False
            End If

            ' AI Service erstellen (AOP)
            WaitFormDialog.ShowForm(pFrmParent, "Bitte warten ...", "Test KI Verbindung...")
            ' The wait form is already showing at this point, so every path after it must close
            ' it, which is why the Catch closes it too.
            Dim aiService As IAIService = AIServiceFactory.CreateDefaultService()

            ' Verbindung testen (synchron)
            Dim testResult = Task.Run(Function() aiService.TestConnectionAsync()).GetAwaiter().GetResult()
            ' Closed before any result message so the message box is not hidden behind the wait
            ' form.
            WaitFormDialog.CloseForm()
            If Not testResult.success Then
                C_MssgBox.ucMssgBox(testResult.errorMessage, ucMssgBoxTyp.Exclamation)
                Return False
            End If

            Return True
        Catch ex As Exception
            ' Exceptions from loading, validating, creating the service or testing all end here,
            ' show a single generic error and fall through to return False.
            WaitFormDialog.CloseForm()
            C_MssgBox.ucMssgBox("Fehler KI Verbindung" & vbCrLf & ex.Message, ucMssgBoxTyp.Exclamation)
        End Try

        Return False

    End Function


    '-------------------------------------------------------------------------------------------
    Public Shared Function RunChatAssitent(pFrmParent As Form, pGridView As GridView) As Boolean
        ' An empty grid is rejected before any dialog is shown, so the user is not asked for
        ' consent for nothing.
        If pGridView.DataRowCount = 0 Then
            C_MssgBox.Meldung("FE-G1-42")
            Return False
        End If

        Dim useFileMode As Boolean = False

        ' Modus-Auswahl: Data vs. File Mode
        LanviVo.C_MssgBox.textYes = "Einfach (Data)"
        LanviVo.C_MssgBox.textNo = "Erweitert (File Api)"
        ' The button captions are replaced before the prompt; "No" means the file-based mode, and
        ' anything else, including closing the box, selects the data mode.
        useFileMode = C_MssgBox.ucMssgBox("Wählen Sie die Methode aus, mit der Sie die Daten analysieren möchten.$", ucMssgBoxTyp.YesNo,,) = MsgBoxResult.No

        ' If the chosen analysis form is already open, the call stops here and returns False
        ' without a consent prompt or data export.
        If useFileMode Then
            If c_mdiRun.RunF_AIAnalyzeFile_isOpen() Then Return False
        Else
            If c_mdiRun.RunF_AIAnalyzeData_isOpen() Then Return False
        End If

        ' Disclaimer anzeigen
        If Not ShowDisclaimerMesagebox() Then Return False

        Dim dataTable As DataTable = ConvertGridToDataTable(pGridView)

        ' The size estimate uses the exported table's counts, which include only visible grid
        ' columns.
        If Not ValidateDataSize(dataTable.Rows.Count, dataTable.Columns.Count) Then Return False

        ' Berechtigung prüfen
        If Not CheckConfigurationAccess(pFrmParent) Then Return False

        ' The connection check above has already passed, so the analysis form receives a table
        ' from a validated configuration.
        If useFileMode Then
            c_mdiRun.RunF_AIAnalyzeFile(pFrmParent, dataTable)
        Else
            c_mdiRun.RunF_AIAnalyzeData(pFrmParent, dataTable)
        End If

        Return True
    End Function
    '-------------------------------------------------------------------------------------------
    Public Shared Function ShowDisclaimerMesagebox() As Boolean
        ' Disclaimer anzeigen

        'Isolated functioN, for yes button Text To "Ja, dauerhaft"
        Dim showingHandler As New EventHandler(Of DevExpress.XtraEditors.XtraMessageShowingArgs)(
        Sub(sender, e)
            ' Runs for every XtraMessageBox shown while the handler is attached, and relabels
            ' buttons by their DialogResult so both consent dialogs get German captions.
            For Each item In e.MessageBoxForm.Controls
                Dim btn As SimpleButton = TryCast(item, SimpleButton)
                If btn IsNot Nothing Then
                    ' Matching is done on the DialogResult name, so a button with any other result
                    ' keeps its default text.
                    Select Case btn.DialogResult.ToString()
                        Case "Continue"
                            btn.Text = "Ja, dauerhaft"
                        Case "Cancel"
                            btn.Text = "Nein"
                        Case "Yes"
                            btn.Text = "Ja"
                    End Select
                End If
            Next
        End Sub)
        ' Attached just for this method; the Finally below detaches it even on an early Return, so
        ' later message boxes elsewhere keep their normal captions.
        AddHandler XtraMessageBox.Showing, showingHandler
        Try

        ' Two-step consent: the first dialog asks in general, and only a Yes there leads to the
        ' second confirmation, which defaults to its second button, No.
        If C_MssgBox.Meldung("SI-AI-02", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
            ' On Yes, the permission is stored both in the AIConfig instance and as the persistent
            ' option AI_ALLOW_DATA_TRANSFER; on No, both are set to False and the method returns
            ' False.
            If DialogResult.Yes = XtraMessageBox.Show("Der fortgesetzte Austausch von Daten mit dem Anbieter wurde generell gestattet. Die Erlaubnis zum Austausch von Daten wurde erteilt. Bestätigen Sie, ob Sie jetzt die Datenübermittlung zulassen, um fortzufahren?",
                     "Datenübermittlung fortsetzen", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) Then

                AIConfig.Instance.AllowDataTransfer = True
                ' Persisting the flag means the stored permission outlives this session, while
                ' AIConfig.Instance holds it for the current one.
                C_Optionen.SetBoolResource("AI_ALLOW_DATA_TRANSFER", True)
            Else
                AIConfig.Instance.AllowDataTransfer = False
                C_Optionen.SetBoolResource("AI_ALLOW_DATA_TRANSFER", False)
                Return False
            End If
        Else
            Return False
        End If

        Return True
        Finally
            ' Detaches the relabeling handler on every path, including the early Return False
            ' branches inside the Try.
            RemoveHandler XtraMessageBox.Showing, showingHandler
        End Try
    End Function

    '-------------------------------------------------------------------------------------------
    Public Shared Function RunChatAssitentDX(pFrmParent As Form, pGridView As GridView) As Boolean
        ' Same empty-grid guard as the other entry points, checked before consent is asked.
        If pGridView.DataRowCount = 0 Then
            C_MssgBox.Meldung("FE-G1-42")
            Return False
        End If

        ' Disclaimer anzeigen
        If Not ShowDisclaimerMesagebox() Then Return False

        ' Konfiguration prüfen
        If Not CheckConfigurationDevexpress(True) Then Return False

        Dim dataTable As DataTable = ConvertGridToDataTable(pGridView)

        ' Receives a DataTable copy of the visible columns, while the tooling variant below passes
        ' the live GridView itself.
        Dim _dialogChatDX As New F_AI_ChatDx()
        _dialogChatDX.Run(pFrmParent, dataTable)
        _dialogChatDX.Dispose()

        Return True
    End Function


    '-------------------------------------------------------------------------------------------
    Public Shared Function RunChatAssitentTooling(pFrmParent As Form, pGridView As GridView) As Boolean
        If pGridView.DataRowCount = 0 Then
            C_MssgBox.Meldung("FE-G1-42")
            Return False
        End If

        ' Disclaimer anzeigen
        If Not ShowDisclaimerMesagebox() Then Return False

        ' Konfiguration prüfen
        If Not CheckConfigurationDevexpress(True) Then Return False

        ' The grid view is passed directly, so this dialog works on the grid as displayed rather
        ' than on a DataTable snapshot.
        Dim _dialogChatGrid As New F_AI_ChatGrid()
        _dialogChatGrid.Run(pFrmParent, pGridView)
        _dialogChatGrid.Dispose()

        Return True
    End Function

    '-------------------------------------------------------------------------------------------
    Public Shared Function ExportGridToJson(pGridView As GridView) As String
        ' Schritt 1: Grid zu DataTable konvertieren
        Dim dataTable As DataTable = ConvertGridToDataTable(pGridView)
        ' Captions are keyed by field name, or by column name when the field name is empty, which
        ' matches the DataTable column names from ConvertGridToDataTable.
        Dim columnCaptions As Dictionary(Of String, String) = ExtractGridColumnCaptions(pGridView)

        ' Schritt 2: DataTable mit Spaltenüberschriften exportieren
        Return ExportDataTableToJson(dataTable, columnCaptions)
    End Function


    '-------------------------------------------------------------------------------------------
    Public Shared Function ExportDataTableToPdf(dataTable As DataTable)
        Dim csv As String = ExportDataTableToCsv(dataTable)
        ' Written to the Windows temp folder with a timestamp in the name, so repeated exports in
        ' different seconds do not overwrite each other.
        Dim aiTextFile As String = System.IO.Path.Combine(C_SharedData.WindowsTempPath, $"dataAI_{Date.Now: yyyyMMdd_HHmmss}.txt")
        ' The file is written as UTF-8 with a byte-order mark, and the file is overwritten rather
        ' than appended.
        Using sw As New StreamWriter(aiTextFile, False, Encoding.UTF8)  'Gallebex should open with UTF8
            sw.WriteLine(csv)
        End Using

        ' Returns the path of the written text file when the conversion call reports success, and
        ' an empty string otherwise.
        If c_convertFile.toPDF(aiTextFile) Then
            Return aiTextFile
        End If

        Return ""
    End Function

    '-------------------------------------------------------------------------------------------
    Public Shared Function ExportDataTableToJson(dataTable As DataTable, Optional columnCaptions As Dictionary(Of String, String) = Nothing) As String
        ' A missing table is a programming error and throws, while an empty table is a user
        ' situation handled with a message below.
        If dataTable Is Nothing Then Throw New ArgumentNullException(NameOf(dataTable))

        ' Zero rows shows the shared "no data" message and returns an empty string, so callers
        ' must treat "" as nothing to send.
        If dataTable.Rows.Count = 0 Then
            C_MssgBox.Meldung("FE-G1-42")
            Return ""
        End If

        ' Schema extrahieren
        Dim schema = ExtractDataTableSchema(dataTable, columnCaptions)

        ' Daten extrahieren
        Dim data = ExtractDataTableData(dataTable)

        ' JSON-Objekt erstellen
        Dim JsonObject As New JObject() From {
            {"rowCount", dataTable.Rows.Count},
            {"data", data}
        }
        ' Compact formatting without indentation keeps the payload small; the result has the shape
        ' {"rowCount":n,"data":[...]}.
        Return JsonObject.ToString(Newtonsoft.Json.Formatting.None)
    End Function
    '-------------------------------------------------------------------------------------------
    Public Shared Function ExportDataTableToCsv(pData As DataTable) As String
        ' Nothing and a table without rows both return an empty string, so a header-only CSV is
        ' never produced.
        If pData Is Nothing OrElse pData.Rows.Count = 0 Then Return String.Empty

        Dim sb As New StringBuilder()
        ' A semicolon is used because decimal commas in German values would clash with a comma
        ' separator; numbers are written with a point anyway in FormatCsvValue.
        Dim separator As Char = ";"  ';' für deutschen Kontext, ',' für Standard-CSV

        ' Header
        Dim headers As New List(Of String)
        ' The header uses the caption only when it is non-blank and differs from the column name,
        ' e.g. caption "Kunde" on column KD_NR gives "Kunde", an unchanged caption gives "KD_NR".
        For Each column As DataColumn In pData.Columns
            ' Verwende Caption falls vorhanden, sonst ColumnName
            Dim headerText As String = If(Not String.IsNullOrWhiteSpace(column.Caption) AndAlso column.Caption <> column.ColumnName,
                                column.Caption,
                                column.ColumnName)
            headers.Add(CsvQuote(headerText, separator))
        Next
        sb.AppendLine(String.Join(separator, headers))

        ' Daten
        For Each row As DataRow In pData.Rows
            Dim values As New List(Of String)
            For Each column As DataColumn In pData.Columns
                ' Each cell is formatted by the column's declared type, so all values in one
                ' column follow the same format.
                values.Add(FormatCsvValue(row(column), column.DataType, separator))
            Next
            sb.AppendLine(String.Join(separator, values))
        Next

        Return sb.ToString()
    End Function

    '-------------------------------------------------------------------------------------------
    Private Shared Function FormatCsvValue(value As Object, dataType As Type, separator As Char) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""

        Dim result As String

        ' Branch order matters: dates are checked first, including DateTime values in non-date
        ' columns; a midnight value such as 2024-03-01 00:00 becomes "2024-03-01", anything else
        ' keeps the time. Floating-point types then go through Double with the invariant culture,
        ' so 2,5 becomes "2.5"; whole numbers use plain ToString; booleans become lower-case
        ' "true" or "false"; all others are trimmed text.
        If dataType Is GetType(DateTime) OrElse TypeOf value Is DateTime Then
            ' Datum iso 8601
            Dim dt As DateTime = CDate(value)
            result = If(dt.TimeOfDay = TimeSpan.Zero,
                   dt.ToString("yyyy-MM-dd"),
                   dt.ToString("yyyy-MM-dd HH:mm:ss"))

        ElseIf dataType Is GetType(Decimal) OrElse dataType Is GetType(Double) OrElse dataType Is GetType(Single) Then
            ' Zahlen Punkt als Dezimaltrenner IMMER referenz z.B. 2,5 → 2.5
            result = Convert.ToDouble(value).ToString(Globalization.CultureInfo.InvariantCulture)

        ElseIf dataType Is GetType(Integer) OrElse dataType Is GetType(Long) OrElse dataType Is GetType(Short) Then
            ' ganze Zahlen
            result = value.ToString()

        ElseIf dataType Is GetType(Boolean) Then
            ' English
            result = If(CBool(value), "true", "false")

        Else
            ' Strings: Leerraum am Rand entfernen, Rest quoten
            result = value.ToString().Trim()


        End If

        ' Quoting anwenden
        Return CsvQuote(result, separator)
    End Function

    '-------------------------------------------------------------------------------------------
    Private Shared Function CsvQuote(value As String, separator As Char) As String
        ' Empty values and Nothing both become an empty field with no quotes.
        If String.IsNullOrEmpty(value) Then Return ""

        ' Quoting is needed only when a value contains the separator, a quote or a line break;
        ' other values pass through unchanged.
        If value.Contains(separator) OrElse value.Contains(""""c) OrElse
             value.Contains(vbCr) OrElse value.Contains(vbLf) Then
            ' Inner quotes are doubled and the value is wrapped, e.g. 5" Rohr becomes "5"" Rohr"
            ' and Meier;Sohn becomes "Meier;Sohn".
            Return $"""{value.Replace("""", """""")}"""  ' Quotes escapen
        Else
            Return value
        End If
    End Function

    ' ===== GRID EXTRACTION METHODEN =====

    '-------------------------------------------------------------------------------------------
    ' NEUE METHODE: Grid zu DataTable konvertieren
    Private Shared Function ConvertGridToDataTable(gridView As GridView) As DataTable
        Dim dataTable As New DataTable()

        ' Schema aus Grid-Spalten erstellen
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In gridView.Columns
            ' Hidden grid columns are left out of both the schema and the rows, so they never
            ' reach the AI provider.
            If col.Visible Then
                ' The name falls back to the column's Name when the FieldName is empty, and the
                ' same rule is used in the row loop below so cells land in the right column.
                Dim columnName = If(String.IsNullOrEmpty(col.FieldName), col.Name, col.FieldName)
                Dim dataType = GetColumnDataType(col, gridView)

                ' When adding with the detected type fails, the column is added again as String
                ' with the same caption.
                Try
                    Dim dataColumn = dataTable.Columns.Add(columnName, dataType)
                    dataColumn.Caption = col.Caption
                Catch ex As Exception
                    ' Fallback: Als String hinzufügen falls Type-Probleme
                    Dim dataColumn = dataTable.Columns.Add(columnName, GetType(String))
                    dataColumn.Caption = col.Caption
                End Try
            End If
        Next

        ' Daten-Zeilen hinzufügen
        For i As Integer = 0 To gridView.DataRowCount - 1
            ' Data row handles 0 to DataRowCount - 1 follow the grid's current filtering and
            ' sorting, so the table mirrors what the user sees.
            Dim row As DataRow = dataTable.NewRow()

            For Each col As DevExpress.XtraGrid.Columns.GridColumn In gridView.Columns
                If col.Visible Then
                    Dim columnName = If(String.IsNullOrEmpty(col.FieldName), col.Name, col.FieldName)
                    ' Values are read through the grid, so they are the grid's cell values;
                    ' Nothing and DBNull are both stored as DBNull.
                    Dim value = gridView.GetRowCellValue(i, col)

                    ' Null-Werte behandeln
                    row(columnName) = If(value Is Nothing OrElse IsDBNull(value), DBNull.Value, value)
                End If
            Next

            ' Datatablezeile einfügen
            dataTable.Rows.Add(row)
        Next

        Return dataTable
    End Function


    '-------------------------------------------------------------------------------------------
    Private Shared Function ExtractGridColumnCaptions(gridView As GridView) As Dictionary(Of String, String)
        Dim captions As New Dictionary(Of String, String)

        For Each col As DevExpress.XtraGrid.Columns.GridColumn In gridView.Columns
            If col.Visible Then
                Dim fieldName = If(String.IsNullOrEmpty(col.FieldName), col.Name, col.FieldName)
                Dim caption = If(String.IsNullOrEmpty(col.Caption), fieldName, col.Caption)
                ' The indexer overwrites, so if two visible columns map to the same field name,
                ' the later column's caption wins.
                captions(fieldName) = caption
            End If
        Next

        Return captions
    End Function

    '-------------------------------------------------------------------------------------------
    Private Shared Function ExtractGridData(gridView As GridView) As JArray
        ' Builds one JSON object per visible data row, keyed by field name, with values converted
        ' by ConvertToJToken.
        Dim dataArray As New JArray()

        ' Für jede Datenzeile ein JSON-Objekt erstellen
        For rowHandle As Integer = 0 To gridView.DataRowCount - 1
            Dim rowObject As New JObject()

            ' Jede sichtbare Spalte als JSON-Property hinzufügen
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In gridView.Columns
                If col.Visible Then
                    Dim fieldName = If(String.IsNullOrEmpty(col.FieldName), col.Name, col.FieldName)
                    Dim value = gridView.GetRowCellValue(rowHandle, col)

                    ' Wert in JSON-kompatiblen Typ konvertieren
                    rowObject(fieldName) = ConvertToJToken(value)
                End If
            Next

            dataArray.Add(rowObject)
        Next

        Return dataArray
    End Function

    ' ===== DATATABLE EXTRAKTION METHODEN =====

    '-------------------------------------------------------------------------------------------
    Private Shared Function GetColumnDataType(col As DevExpress.XtraGrid.Columns.GridColumn, gridView As GridView) As Type
        Try
            ' The type is taken from the first row's value when it has one; e.g. a first-row value
            ' of Decimal 12.5 gives Decimal even if the grid column declares another type.
            If gridView.DataRowCount > 0 Then
                Dim sampleValue = gridView.GetRowCellValue(0, col)
                If sampleValue IsNot Nothing AndAlso Not IsDBNull(sampleValue) Then
                    Return sampleValue.GetType()
                End If
            End If

            ' When there are no rows, or the first value is empty, the column's declared type is
            ' used instead.
            If col.ColumnType IsNot Nothing Then
                Return col.ColumnType
            End If
        Catch ex As Exception
            ' Ignore errors, fallback below
        End Try

        ' Reached when neither source gives a type or when reading them throws; String can hold
        ' any value.
        Return GetType(String)  ' Fallback
    End Function


    '-------------------------------------------------------------------------------------------
    Private Shared Function ExtractDataTableSchema(dataTable As DataTable, columnCaptions As Dictionary(Of String, String)) As JObject
        Dim schemaObject As New JObject()
        Dim columnsArray As New JArray()

        For Each col As DataColumn In dataTable.Columns
            Dim columnInfo As New JObject()
            columnInfo("name") = col.ColumnName

            ' Caption aus Dictionary oder DataColumn.Caption
            Dim caption = col.ColumnName
            ' Caption priority: the passed dictionary first, then the DataColumn's own caption,
            ' else the column name.
            If columnCaptions IsNot Nothing AndAlso columnCaptions.ContainsKey(col.ColumnName) Then
                caption = columnCaptions(col.ColumnName)
            ElseIf Not String.IsNullOrEmpty(col.Caption) Then
                caption = col.Caption
            End If
            columnInfo("caption") = caption

            ' Only the short .NET type name is stored, e.g. "Decimal" or "DateTime", not the full
            ' namespace name.
            columnInfo("type") = col.DataType.Name  ' String, Int32, etc.
            columnsArray.Add(columnInfo)
        Next

        schemaObject("columns") = columnsArray
        Return schemaObject
    End Function

    '-------------------------------------------------------------------------------------------
    Private Shared Function ExtractDataTableData(dataTable As DataTable) As JArray
        Dim dataArray As New JArray()

        For i As Integer = 0 To dataTable.Rows.Count - 1
            Dim row As DataRow = dataTable.Rows(i)
            Dim rowObject As New JObject()

            For Each col As DataColumn In dataTable.Columns
                ' DataColumn.Caption defaults to the column name, so the caption branch is the
                ' usual case and the empty-caption branch applies only when a caption was
                ' explicitly cleared.
                If String.IsNullOrEmpty(col.Caption) Then
                    ' Verwende ColumnName statt Caption für JSON-Properties
                    rowObject(col.ColumnName) = ConvertToJToken(row(col))
                Else
                    ' Ersetze Leerzeichen und problematische Zeichen
                    Dim safePropertyName As String = col.Caption.Replace(" ", "_").Replace("(", "").Replace(")", "")
                    ' Spaces become underscores and parentheses are dropped, e.g. "Betrag (EUR)"
                    ' becomes "Betrag_EUR"; when two columns end up with the same name, the later
                    ' value replaces the earlier one in the row object.
                    rowObject(safePropertyName) = ConvertToJToken(row(col))
                End If
            Next

            dataArray.Add(rowObject)
        Next

        Return dataArray
    End Function

    ' ===== GEMEINSAME HELPER METHODEN =====

    '-------------------------------------------------------------------------------------------
    Private Shared Function ConvertToJToken(value As Object) As JToken
        ' Nothing and DBNull become JSON null, so missing cells keep their key in each row object.
        If value Is Nothing OrElse IsDBNull(value) Then
            Return JValue.CreateNull()
        ElseIf TypeOf value Is DateTime Then
            ' Datum iso 8601
            Return New JValue(DirectCast(value, DateTime).ToString("yyyy-MM-dd HH:mm:ss"))
        ElseIf TypeOf value Is Decimal OrElse TypeOf value Is Double OrElse TypeOf value Is Single Then
            Return New JValue(value)
        ElseIf TypeOf value Is Integer OrElse TypeOf value Is Long OrElse TypeOf value Is Short Then
            Return New JValue(value)
        ElseIf TypeOf value Is Boolean Then
            Return New JValue(DirectCast(value, Boolean))
        ElseIf TypeOf value Is Byte() Then
            ' Binary values are replaced by a fixed marker text, so no raw bytes are put in the
            ' JSON.
            Return New JValue("[Binary Data]")  ' Oder Base64-encode falls gewünscht
        Else
            Return New JValue(value.ToString())
        End If
    End Function

    '-------------------------------------------------------------------------------------------
    Public Shared Function ValidateDataSize(rowCount As Integer, columnCount As Integer) As Boolean
        ' ===== PERFORMANCE SCHUTZ =====
        Dim estimatedSizeMB = CLng(rowCount) * columnCount * 50 ' 50 bytes per cell average
        ' The limit option is read in megabytes and turned into bytes, while the estimate assumes
        ' 50 bytes per cell; e.g. 10,000 rows × 20 columns × 50 = 10,000,000 bytes, against a
        ' limit of 5 giving 5,242,880 bytes.
        Dim maxSizeMB As Double = C_Optionen.GetDouble("AI_CHAT_MAX_FILE") * 1024 * 1024

        If estimatedSizeMB > maxSizeMB Then
            ' Above the limit the user may still go on; the shown sizes are whole megabytes by
            ' integer division, e.g. 10,000,000 \ 1024 \ 1024 = 9 against 5, and anything but Yes
            ' cancels.
            If C_MssgBox.Meldung("SI-AI-01{" & c_format.to_decimal(estimatedSizeMB \ 1024 \ 1024, 2) & "}{" & c_format.to_decimal(maxSizeMB \ 1024 \ 1024, 2) & "}", ucMssgBoxTyp.YesNo) <> MsgBoxResult.Yes Then
                Return False
            End If
        End If
        Return True
    End Function


End Class
