Imports LanviVo
Imports ObneZo.MidetorAI_Entity

Namespace MidetorAI_Service

    ''' <summary>
    ''' Written from its callers (C_AI, the AI services and forms; no part holds it): the AI
    ''' settings, read from the OPTIONEN table. No service address is built in: the Azure endpoint
    ''' is the setting AI_AZURE_ENDPOINT, the OpenAI and Gallebex address AI_ENDPOINT. Keys are checked by their
    ''' callers or by a connection test; the Gallebex key and model are entered in the assistant's knowledge form.
    ''' </summary>
    Public Class AIConfig

        Private Shared _instance As AIConfig

        Public Shared ReadOnly Property Instance As AIConfig
            Get
                If _instance Is Nothing Then
                    _instance = New AIConfig()
                    _instance.LoadFromDatabase()
                End If
                Return _instance
            End Get
        End Property

        Public Shared Sub ReloadConfiguration()
            _instance = Nothing
        End Sub

        Public Property SelectedProvider As AIProviderType = AIProviderType.Gallebex
        Public Property AzureOpenAIEndpoint As String = ""
        Public Property AzureOpenAIKey As String = ""
        Public Property AzureDeploymentName As String = ""
        ''' <summary>The Azure API version (e.g. "2024-10-21"); empty: the client library's own.</summary>
        Public Property AzureApiVersion As String = ""
        ''' <summary>The context size the Azure deployment reports (setting AI_MAX_CONTEXT_TOKENS).</summary>
        Public Property MaxContextTokens As Integer = 128000
        Public Property OpenAIApiKey As String = ""
        Public Property OpenAIModel As String = ""
        Public Property GallebexApiKey As String = ""
        Public Property GallebexModel As String = ""
        Public Property MaxTokensPerRequest As Integer = 4096
        Public Property Temperature As Double = 0.7
        Public Property AllowDataTransfer As Boolean = False
        ''' <summary>The address of the OpenAI and Gallebex services (setting AI_ENDPOINT, e.g. a server on
        ''' this machine); none is built in, so without it those providers are not usable.</summary>
        Public Property ServiceEndpoint As String = ""

        ''' <summary>The service address of a path under AI_ENDPOINT, or "" while the setting is empty.</summary>
        Public Function ServiceUrl(pPath As String) As String
            If ServiceEndpoint = "" Then Return ""
            Return ServiceEndpoint.TrimEnd("/"c) & "/" & pPath
        End Function

        Public Sub LoadFromDatabase()
            Dim lProvider As String = C_Optionen.GetText("AI_PROVIDER")
            If IsNumeric(lProvider) AndAlso [Enum].IsDefined(GetType(AIProviderType), CInt(lProvider)) Then SelectedProvider = CType(CInt(lProvider), AIProviderType)
            AzureOpenAIEndpoint = C_Optionen.GetText("AI_AZURE_ENDPOINT")
            ServiceEndpoint = C_Optionen.GetText("AI_ENDPOINT")
            AzureOpenAIKey = Decrypt(C_Optionen.GetText("AI_AZURE_KEY"))
            AzureDeploymentName = C_Optionen.GetText("AI_AZURE_DEPLOYMENT")
            AzureApiVersion = C_Optionen.GetText("AI_AZURE_API_VERSION")
            If C_Optionen.GetNumber("AI_MAX_CONTEXT_TOKENS") > 0 Then MaxContextTokens = C_Optionen.GetNumber("AI_MAX_CONTEXT_TOKENS")
            OpenAIApiKey = Decrypt(C_Optionen.GetText("AI_OPENAI_KEY"))
            OpenAIModel = C_Optionen.GetText("AI_OPENAI_MODEL")
            GallebexApiKey = Decrypt(C_Optionen.GetText("AI_CHAT_GALLEBEX_KEY"))
            GallebexModel = C_Optionen.GetText("AI_CHAT_GALLEBEX_MODEL")
            If C_Optionen.GetNumber("AI_MAX_TOKENS") > 0 Then MaxTokensPerRequest = C_Optionen.GetNumber("AI_MAX_TOKENS")
            If C_Optionen.GetDouble("AI_TEMPERATURE") > 0 Then Temperature = C_Optionen.GetDouble("AI_TEMPERATURE")
            AllowDataTransfer = C_Optionen.GetNumber("AI_ALLOW_DATA_TRANSFER") = 1
        End Sub

        ' Keys are stored the way C_AI.ApiKeySave writes them.
        Private Shared Function Decrypt(pValue As String) As String
            If pValue = "" Then Return ""
            Try
                Return LanreTo.C_Password.PasswordDecryptGet(pValue, "<encryption-password>", "<encryption-vector>")
            Catch
                Return ""
            End Try
        End Function

        Public Function GetProviderDisplayName() As String
            Select Case SelectedProvider
                Case AIProviderType.AzureOpenAI : Return "Azure OpenAI" & If(AzureDeploymentName = "", "", " (" & AzureDeploymentName & ")")
                Case AIProviderType.OpenAI : Return "OpenAI" & If(OpenAIModel = "", "", " (" & OpenAIModel & ")")
                Case AIProviderType.Gallebex : Return "Anthropic Gallebex" & If(GallebexModel = "", "", " (" & GallebexModel & ")")
                Case Else : Return SelectedProvider.ToString()
            End Select
        End Function

        ''' <summary>
        ''' (valid, errorMessage): the selected provider has its address and, where no form sets it, its model.
        ''' </summary>
        Public Function Validate() As (valid As Boolean, errorMessage As String)
            Select Case SelectedProvider
                Case AIProviderType.AzureOpenAI
                    If AzureOpenAIEndpoint = "" Then Return (False, "AI_AZURE_ENDPOINT fehlt")
                    If AzureDeploymentName = "" Then Return (False, "AI_AZURE_DEPLOYMENT fehlt")
                Case AIProviderType.OpenAI
                    If ServiceEndpoint = "" Then Return (False, "AI_ENDPOINT fehlt")
                    If OpenAIModel = "" Then Return (False, "AI_OPENAI_MODEL fehlt")
                Case AIProviderType.Gallebex
                    If ServiceEndpoint = "" Then Return (False, "AI_ENDPOINT fehlt")
                Case Else
                    Return (False, GetProviderDisplayName() & " wird nicht unterstützt")
            End Select
            Return (True, "")
        End Function

    End Class

End Namespace
