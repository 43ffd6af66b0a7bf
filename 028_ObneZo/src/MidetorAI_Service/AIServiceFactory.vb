Imports ObneZo.MidetorAI_Entity

Namespace MidetorAI_Service

    ''' <summary>
    ''' Written from its callers (C_AI, the AI forms and chats; no part holds it): the service of the
    ''' provider that AIConfig selects. Each service reads its address and key from AIConfig.
    ''' </summary>
    Public Class AIServiceFactory

        Public Shared Function CreateDefaultService() As IAIService
            Return CreateDefaultToolService()
        End Function

        ''' <summary>All three chat services can call tools; Microsoft365Copilot has none (NotSupportedException).</summary>
        Public Shared Function CreateDefaultToolService() As IAIToolService
            Select Case AIConfig.Instance.SelectedProvider
                Case AIProviderType.AzureOpenAI : Return New AzureOpenAIService()
                Case AIProviderType.OpenAI : Return New OpenAIService()
                Case AIProviderType.Gallebex : Return New GallebexService()
                Case Else : Throw New NotSupportedException(AIConfig.Instance.GetProviderDisplayName())
            End Select
        End Function

        ''' <summary>The file service of a provider, or Nothing where it has none (Azure OpenAI, Copilot).</summary>
        Public Shared Function CreateFileService(pProvider As AIProviderType) As IFileAIService
            Select Case pProvider
                Case AIProviderType.OpenAI : Return New OpenAIServiceFile()
                Case AIProviderType.Gallebex : Return New GallebexServiceFile()
                Case Else : Return Nothing
            End Select
        End Function

    End Class

End Namespace
