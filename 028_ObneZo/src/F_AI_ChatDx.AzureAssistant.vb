Imports DevExpress.AIIntegration
Imports DevExpress.AIIntegration.Blazor.Chat
Imports DevExpress.AIIntegration.WinForms.Chat
Imports DevExpress.Mvvm
Imports GMap.NET.MapProviders
Imports Microsoft.AspNetCore.Components.WebView
Imports Microsoft.Extensions.AI
Imports Microsoft.Extensions.DependencyInjection
Imports Microsoft.Extensions.DependencyInjection.Extensions
Imports System.Net.Http.Json
Imports System.Text.Json.Serialization

Imports OpenAI
Imports OpenAI.Assistants
Imports OpenAI.Files
Imports System.ClientModel
Imports System.IO ' For MemoryStream and file operations

Partial Public Class F_AI_ChatDx
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Private Methods"

    '// [AI][OpenAI] Create Azure OpenAI Assistant
    '   REF: https://learn.microsoft.com/en-us/azure/ai-foundry/agents/quickstart?tabs=windows-command-prompt%2Csdkpython&pivots=programming-language-csharp
    '       + https://learn.microsoft.com/en-us/azure/ai-foundry/openai/assistants-quickstart?tabs=python-new%2Ckeyless%2Ctypescript-keyless
    '
    'Create Azure OpenAI Assistant - using config from logic
    'Upload JSON File & Configure Tools
    'Supports File Upload
    'Uses the configured deployment as model
    Private Async Function CreateAzureOpenAIAssistantAsync() As Task(Of String)
        '// Create / Add Azure OpenAI Assistant
        '   REF: https://platform.openai.com/docs/assistants/overview
        '   REF: https://learn.microsoft.com/en-us/azure/ai-foundry/agents/quickstart?tabs=windows-command-prompt%2Csdkpython&pivots=programming-language-csharp

        '---------------------------------------------------------
        '// Configuration
        '---------------------------------------------------------
        '    Load Azure OpenAI configuration from MidetorAI_Service logic
        '    Azure endpoint = logic's Azure OpenAI endpoint
        '    Azure key = logic's Azure OpenAI key
        '    Azure deployment name = logic's deployment (as model)
        '        https://learn.microsoft.com/en-us/azure/ai-foundry/agents/concepts/model-region-support
        '    OpenAI Azure client configured with logic keys
        Dim AzureEndpoint As String = MidetorAI_Service.AIConfig.Instance.AzureOpenAIEndpoint
        Dim AzureKey As String = MidetorAI_Service.AIConfig.Instance.AzureOpenAIKey
        ' The deployment name is passed as the model argument when the assistant is created.
        Dim sAzureDpName As String = MidetorAI_Service.AIConfig.Instance.AzureDeploymentName

        ' New Uri throws on a null or malformed endpoint before any network call is made.
        Dim vAzureClient = New Azure.AI.OpenAI.AzureOpenAIClient(New Uri(AzureEndpoint), New System.ClientModel.ApiKeyCredential(AzureKey))
        Dim assistantClient = vAzureClient.GetAssistantClient()

        ' File client - For File Upload
        Dim fileClient = vAzureClient.GetOpenAIFileClient()

        '// [AI] Create OpenAI assistant
        '   REF: https://platform.openai.com/docs/assistants/quickstart?context=csharp

        '---------------------------------------------------------
        '// Add Assistant (Base On JSON Data & File)
        '---------------------------------------------------------

        'Upload JSON File
        Dim vJsonData = Me.m_JsonData
        ' A null m_JsonData makes GetBytes throw before anything is uploaded. An empty string
        ' uploads a zero-byte file.
        Dim jsonBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(vJsonData)
        Using memoryStream As New IO.MemoryStream(jsonBytes)

            ' Reads the upload from the first byte.
            memoryStream.Position = 0
            Dim uploadResult = Await fileClient.UploadFileAsync(
                memoryStream,
                "data.json",
                FileUploadPurpose.Assistants
            )
            ' The file is referred to later only by the id the service assigns. The name
            ' "data.json" is just the label sent with the upload.
            Dim readyFile = uploadResult.Value

            ' Configure tools - Set up file_search + code_interpreter
            Dim toolResources = New ToolResources() With {
                                .CodeInterpreter = New CodeInterpreterToolResources(),
                                .FileSearch = New FileSearchToolResources()
                            }
            ' The same uploaded file feeds both tools: file_search gets a new vector store built
            ' from it when the assistant is created, and code_interpreter gets the file id
            ' directly.
            toolResources.FileSearch.NewVectorStores.Add(
                            New VectorStoreCreationHelper({readyFile.Id}))
            toolResources.CodeInterpreter.FileIds.Add(readyFile.Id)

            ' Configure assistant creation options
            Dim assistantOptions = New AssistantCreationOptions() With {
                                .Name = "JSON Data Analyst",
                                .Instructions = Me.GetSystemInstructions(),
                                .ToolResources = toolResources
                            }
            ' Tool definitions are added as well as tool resources, so both tools are switched on
            ' for this assistant.
            assistantOptions.Tools.Add(New CodeInterpreterToolDefinition())
            assistantOptions.Tools.Add(New FileSearchToolDefinition())

            ' Create assistant instance - With Deployment Name (From Logic)
            Dim assistantResult = Await assistantClient.CreateAssistantAsync(
                        sAzureDpName,
                        assistantOptions
                    )
            ' Only the assistant id goes back to the caller. The uploaded file id stays inside the
            ' tool resources.
            Return assistantResult.Value().Id
        End Using

    End Function

#End Region

End Class
