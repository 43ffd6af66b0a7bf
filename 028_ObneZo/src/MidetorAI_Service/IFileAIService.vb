' Extends IAIService for providers that keep an uploaded file server-side and reference it in
' later requests.
Imports Newtonsoft.Json.Linq

Namespace MidetorAI_Service

    ''' <summary>
    ''' Opt-in Interface fuer Provider, die Datei-Daten serverseitig verarbeiten.
    ''' </summary>
    Public Interface IFileAIService : Inherits IAIService

        Function UploadDataAsync(fileBytes As Byte(), fileName As String, mimeType As String) As Task(Of (Success As Boolean, ErrorMessage As String))
        ''' <summary>
        ''' Removes the file tracked as current.
        ''' </summary>
        Function DeleteCurrentFileAsync() As Task

        ReadOnly Property HasUploadedFile As Boolean
        ReadOnly Property CurrentFileId As String
        ''' <summary>
        ''' Builds a JSON content block for the given file id.
        ''' </summary>
        Function CreateFileContentBlock(fileId As String) As JObject

    End Interface

End Namespace
