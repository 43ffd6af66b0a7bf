' Opens a modal chat window over a DataTable. Run turns the rows into JSON, sets up the status bar
' and chat control, then waits in ShowDialog until the user closes the form. When the chat control
' raises Initialized, the handler creates a hosted assistant for the configured provider and binds
' the control to it. For OpenAI, the JSON is uploaded once and attached to both the code
' interpreter and file search tools. The same JSON string in m_JsonData also feeds the export
' button, and the window position is restored on open and saved on closing.
Imports System.IO
Imports DevExpress.XtraEditors

Imports OpenAI ' https://github.com/openai/openai-dotnet
Imports Azure.AI.OpenAI
Imports Microsoft.Extensions.AI

Imports MidetorAI


Partial Public Class F_AI_ChatDx
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Variables"

    Private WithEvents badcChat As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' Reads ucAI's ChatControl on every access rather than caching it.
    ''' </summary>
    Private ReadOnly Property aiControl As DevExpress.AIIntegration.WinForms.Chat.AIChatControl
        Get
            Return ucAI.ChatControl
        End Get
    End Property
#End Region


#Region "Run"
    ''' <summary>
    ''' Callers are held here until the modal dialog closes, and only then receive bolChange; the
    ''' wait form is closed just before ShowDialog so it never sits over the chat window.
    ''' </summary>
    Public Function Run(ByVal pParentForm As System.Windows.Forms.Form,
                        ByVal pData As DataTable) As Boolean

        ValvaLia.WaitFormDialog.ShowForm(pParentForm, ColString.Item("311"), ColString.Item("205"))

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Dim ActionMenu As New CalneRio.C_FormAction(Me)
        ActionMenu.InitCustomActionMenu()

        Me.Text += "   -   " + MidetorAI_Service.AIConfig.Instance.GetProviderDisplayName()
        lcAiInfo.Text = MidetorLocCore.C_Loc.MeldungText("IN-AI-06")

        ' Init attaches the chat control's Initialized and MarkdownConvert handlers before
        ' ucAI.Run is called.
        Init()

        ucAI.Run()

        UpdateStatus(ColString.Item("5158"))
        UpdateTokenCount(0)

        ' The JSON text is kept in m_JsonData for the life of the dialog; the assistant upload and
        ' the export button both read this string, not the DataTable.
        m_JsonData = C_AI.ExportDataTableToJson(pData, Nothing)
        m_TotalRecords = pData.Rows.Count

        ' The row count fills {0} and the column count fills {1}; for example, 250 rows and 8
        ' columns put 250 and 8 into the localized template.
        UpdateStatus(String.Format(ColString.Item("5159"), m_TotalRecords, pData.Columns.Count))
        aiControl.EmptyStateText = String.Format("Daten geladen: {0} Zeilen. Sie können Fragen stellen.", m_TotalRecords)

        LanviVo.C_Position.LoadFormDX(Me)

        ValvaLia.WaitFormDialog.CloseForm()

        Me.ShowDialog()

        Return bolChange

    End Function
#End Region


#Region "Init"
    Private Sub Init()

        AddHandler aiControl.Initialized, AddressOf AiChatControl1_Initialized
        AddHandler aiControl.MarkdownConvert, AddressOf AiChatControl1_MarkdownConvert

        Dim Config = MidetorAI_Service.AIConfig.Instance

        ' Temperature comes from the shared config singleton and is converted to Single for the
        ' control's property.
        aiControl.Temperature = CType(Config.Temperature, Single)


    End Sub
#End Region

    Private Sub AiChatControl1_MarkdownConvert(sender As Object, e As DevExpress.AIIntegration.Blazor.Chat.WebView.AIChatControlMarkdownConvertEventArgs)
        Dim cleaned = System.Text.RegularExpressions.Regex.Replace(e.MarkdownText, "【.*?】", "")
    End Sub


    ''' <summary>
    ''' Pairs with LoadFormDX in Run, so the form's size and position carry over between openings.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub

#Region "Close Form"
    Private Sub bbiClose_Click(sender As Object, e As System.EventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
#End Region

#Region "Group Export"
    Private Sub btnExportProcessdata_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportProcessdata.ItemClick
        Using sfd As New SaveFileDialog()
            sfd.Filter = "Json (*.json)|*.json"
            sfd.DefaultExt = "json"
            ' The default name carries a timestamp down to the second, so exports made in
            ' different seconds propose different file names.
            sfd.FileName = $"AI_Data_{DateTime.Now:yyyyMMdd_HHmmss}.json"
            If sfd.ShowDialog() = DialogResult.OK Then
                Try
                    ' False overwrites an existing file instead of appending, and WriteLine adds a
                    ' trailing line break after the JSON.
                    Using writer As New StreamWriter(sfd.FileName, False, System.Text.Encoding.UTF8)
                        writer.WriteLine(m_JsonData)
                    End Using

                    ' Opening the file happens inside the Try, so a failure to launch it is
                    ' reported by the same message box as a write failure.
                    JalviVia.C_PrintXtra.OpenFile(sfd.FileName)
                Catch ex As Exception
                    LanviVo.C_MssgBox.Meldung("FE-G1-14{" + vbCrLf + vbCrLf + ex.Message + "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
                End Try
            End If
        End Using
    End Sub
#End Region

    Private Sub UpdateStatus(ByVal statusText As String)
        bsiStatus.Caption = $"{ColString.Item("5155")}: {statusText}"
    End Sub

    Private Sub UpdateTokenCount(ByVal tokens As Integer)
        ' N0 groups thousands with no decimals using the current culture; for example, 12345 shows
        ' as 12,345 under an English culture.
        bsiToken.Caption = $"{ColString.Item("5156")}: {tokens:N0}"
    End Sub


#Region "AI"
    Private Function GetSystemInstructions() As String
        ' This multi-line literal keeps its leading and trailing line breaks and is passed
        ' unchanged as the assistant's Instructions.
        Return "
You are a data analyst assistant specializing in JSON data analysis.
The user has uploaded a JSON file containing structured data.

Your responsibilities:
1. Answer questions about the data accurately and precisely
2. Always cite specific values from the JSON when answering
3. Perform calculations and aggregations when requested
4. Identify patterns and trends in the data
5. Format your responses clearly with proper structure

When referencing data, always quote the exact field names and values from the JSON.
If you're unsure about something in the data, ask for clarification rather than guessing.
"
    End Function

    ''' <summary>
    ''' An Async Sub cannot hand errors back to the event raiser, so every failure, including one
    ''' from assistant creation or setup, is caught here and shown in a message box.
    ''' </summary>
    Private Async Sub AiChatControl1_Initialized(ByVal sender As Object, ByVal e As DevExpress.AIIntegration.Blazor.Chat.WebView.AIChatControlInitializedEventArgs)
        Try
            Dim assistantId As String = Nothing
            Dim provider = MidetorAI_Service.AIConfig.Instance.SelectedProvider
            ' Create the assistant for the selected provider
            Select Case provider
                Case MidetorAI_Entity.AIProviderType.AzureOpenAI
                    assistantId = Await CreateAzureOpenAIAssistantAsync()
                Case MidetorAI_Entity.AIProviderType.OpenAI
                    assistantId = Await CreateOpenAIAssistantAsync()
                Case Else
                    ' Any other provider leaves the control without an assistant, because
                    ' SetupAssistantAsync is skipped.
                    Return
            End Select

            ' Binds the chat to the newly created assistant; this line is reached only for the two
            ' handled providers.
            Await e.SetupAssistantAsync(assistantId, Nothing)

        Catch ex As Exception
            LanviVo.C_MssgBox.Meldung("FE-G1-14{Initialized - AI" + vbCrLf + vbCrLf + ex.Message + "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Each call uploads a fresh copy of m_JsonData and creates a new assistant, then returns that
    ''' assistant's Id.
    ''' </summary>
    Private Async Function CreateOpenAIAssistantAsync() As Task(Of String)
        Dim result As String

        ' Get services from configuration
        Dim aKey = MidetorAI_Service.AIConfig.Instance.OpenAIApiKey
        Dim assistantModel = MidetorAI_Service.AIConfig.Instance.OpenAIModel

        ' Initialize OpenAI SDK directly
        Dim openAIClient As New OpenAIClient(aKey)
        Dim assistantClient = openAIClient.GetAssistantClient()
        Dim fileClient = openAIClient.GetOpenAIFileClient()

        ' Convert JSON string to memory stream for upload
        Using fileStream As New MemoryStream(System.Text.Encoding.UTF8.GetBytes(Me.m_JsonData))
            fileStream.Position = 0

            ' Upload file to OpenAI
            Dim uploadResult = Await fileClient.UploadFileAsync(fileStream, "data.json", OpenAI.Files.FileUploadPurpose.Assistants)
            Dim jsonFile = uploadResult.Value

            Dim ToolResources As New OpenAI.Assistants.ToolResources With {
                    .CodeInterpreter = New OpenAI.Assistants.CodeInterpreterToolResources(),
                    .FileSearch = New OpenAI.Assistants.FileSearchToolResources()
            }
            ' The same file Id goes into a new vector store for file search and straight into the
            ' code interpreter, so the assistant can both search the data and compute over it.
            ToolResources.FileSearch.NewVectorStores.Add(New OpenAI.Assistants.VectorStoreCreationHelper(New String() {jsonFile.Id}))
            ToolResources.CodeInterpreter.FileIds.Add(jsonFile.Id)


            ' Create assistant config with file-backed tools
            Dim assistantOptions As New OpenAI.Assistants.AssistantCreationOptions With
                    {
                        .Name = "JSON Data Analyst",
                        .Instructions = GetSystemInstructions(),
                        .ToolResources = ToolResources
                    }

            assistantOptions.Tools.Add(New Assistants.CodeInterpreterToolDefinition())
            assistantOptions.Tools.Add(New Assistants.FileSearchToolDefinition())

            ' Create assistant
            Dim resultAssistantId As ClientModel.ClientResult(Of OpenAI.Assistants.Assistant) = Await assistantClient.CreateAssistantAsync(assistantModel, assistantOptions)

            result = resultAssistantId.Value.Id
        End Using
        Return result
    End Function

#End Region
End Class
