' Validates an XML file at a given path through one of two services, chosen by an option read once
' at construction, and offers a static check of whether a URL answers successfully.
Imports System.Net.Http
Imports System.ServiceModel
Imports System.Xml.Serialization
Imports LanviVo

Public Class C_XrechValidation

    ''' <summary>
    ''' The initial True is overwritten in the constructor. An option value of 1 selects the Peppol
    ''' service, and any other value selects the URL-configured one.
    ''' </summary>
    Private ReadOnly useExtern As Boolean = True

    Public Sub New()
        useExtern = (C_Optionen.GetNumber("XRECH_VALID_EXTERN") = 1)
    End Sub
    Public Function ValidateXrech(ByVal pPathXml As String) As XrechValidationResult

        If useExtern Then
            Dim xrechValidationService As New C_XrechValidationServicePeppol
            Return xrechValidationService.ValidateXrech(pPathXml)
        Else
            ' The URL option is read again on every call.
            Dim xrechValidationService As New C_XrechValidationService(C_Optionen.GetText("XRECH_VALID_URL"))
            Return xrechValidationService.ValidateXrech(pPathXml)

        End If
    End Function

    ''' <summary>
    ''' A non-success status, a timeout after 5 seconds, or any other exception all yield False.
    ''' </summary>
    Public Shared Async Function CheckUrlAvailabilityAsync(ByVal wsdlUrl As String) As Task(Of Boolean)
        Try
            Using client As New System.Net.Http.HttpClient()
                client.Timeout = TimeSpan.FromSeconds(5)
                Dim response = Await client.GetAsync(wsdlUrl)
                Return response.IsSuccessStatusCode
            End Using
        Catch ex As Exception
            Console.WriteLine($"Error checking WSDL: {ex.Message}")
            Return False
        End Try

    End Function

End Class
