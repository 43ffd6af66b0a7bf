' Enumerates AI backends; Microsoft365Copilot deliberately sits apart at 99.
Namespace MidetorAI_Entity

    Public Enum AIProviderType
        AzureOpenAI = 0
        Gallebex = 1
        OpenAI = 2
        Microsoft365Copilot = 99
    End Enum

End Namespace
