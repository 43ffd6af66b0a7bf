Imports System.net.Http
Imports System.Text.Json
Imports System.Xml.Linq
Imports Newtonsoft.Json
Imports CalneRio.XrechValidationPeppol
Imports CalneRio.Models.WebApi.Uni

''' <summary>
''' Xrech Validation API
''' </summary>
''' <remarks>Validierungsschnittstelle von Peppol (externe Schnittstelle)</remarks>
Public Class C_XrechValidationServicePeppol

    ' -- Properties --
#Region "Properties"

    ' Externe URL für die Xrech-Schnittstelle (Validierungsschnittstelle von Peppol)
    Private ReadOnly serviceExternalEndPointUrl As String = ""
    Private ReadOnly serviceExternalWsdlUrl As String = ""
    Private ReadOnly serviceExternalUblSchema As String = ""
    ' Interne URL für die Xrech-Schnittstelle
    Private ReadOnly serviceInternalUrl As String = ""

    Public ReadOnly Property GetExternalServiceWsdlUrl() As String
        Get
            Return serviceExternalWsdlUrl
        End Get
    End Property

#End Region

    ' -- Constructor --
#Region "Constructor"

    Public Sub New()
        ' The validator is reached only at the address of the setting XRECH_VALID_PEPPOL_URL (on this machine).
        serviceExternalEndPointUrl = LanviVo.C_Optionen.GetText("XRECH_VALID_PEPPOL_URL")
        serviceExternalWsdlUrl = serviceExternalEndPointUrl & "?wsdl"
        serviceExternalUblSchema = "de.xrechnung:ubl-invoice:3"
    End Sub

#End Region

    ' -- Methods --
#Region "Methods"

    ' Validate Xrech XML using the external service
    Public Function ValidateXrech(pPathXml As String) As XrechValidationResult
        ' Falls back to the XRechnung UBL invoice VESID set in the constructor.
        Return ValidateXrech(pPathXml, serviceExternalUblSchema)
    End Function
    ' end Function     


    ' Validate Xrech XML using the external service
    Public Function ValidateXrech(pPathXml As String, pUblSchema As String) As XrechValidationResult

        ' Check if the service URL is available
        Dim isAvailable = Task.Run(Function() C_XrechValidation.CheckUrlAvailabilityAsync(serviceExternalWsdlUrl)).Result
        If Not isAvailable Then
            Return New XrechValidationResult("Xrech-Schnittstelle ist nicht verfügbar")
        End If

        'Create a new ValidationResult object
        Dim validationResult As New XrechValidationResult

        Dim client As New WSDVSPortClient(WSDVSPortClient.EndpointConfiguration.WSDVSPort, serviceExternalEndPointUrl)
        Try
            ' Create the request object
            Dim vRequest As New RequestType With {.XML = XDocument.Load(pPathXml).ToString(), .VESID = pUblSchema, .displayLocale = "de"}
            ' Verwende die generierten WCF-Proxy-Klassen für die Kommunikation mit dem Webservice
            Dim vResponse As ResponseType = client.validate(vRequest)

            ' The response arrays can be Nothing, so both levels are checked before iterating.
            If vResponse.Result IsNot Nothing Then
                For Each result In vResponse.Result
                    If result.Item IsNot Nothing Then
                        For Each item In result.Item
                            ' The error and fatal levels count as errors. Every other level is
                            ' recorded as a warning.
                            Dim isError As Boolean = (item.errorLevel = ErrorLevelType.ERROR OrElse item.errorLevel = ErrorLevelType.fatal)
                            validationResult.AddError(isError, item.errorID, item.errorFieldName, item.errorText, item.errorLocation)
                        Next
                    End If
                Next
            End If

            Return validationResult

        Catch ex As ServiceModel.CommunicationException
            ' The inner exception message is appended after a blank line, so the cause appears
            ' alongside the outer message.
            Dim sMsg = "Xrech-Schnittstelle - Communication Error" & vbNewLine
            sMsg &= ex.Message
            If ex.InnerException IsNot Nothing Then
                sMsg &= vbNewLine & vbNewLine
                sMsg &= ex.InnerException.Message
            End If
            Return New XrechValidationResult(sMsg)
        Catch ex As Exception
            Dim sMsg = "Xrech-Schnittstelle - Ein unerwarteter Fehler ist aufgetreten" & vbNewLine
            sMsg &= ex.Message
            If ex.InnerException IsNot Nothing Then
                sMsg &= vbNewLine & vbNewLine
                sMsg &= ex.InnerException.Message
            End If
            Return New XrechValidationResult(sMsg)
        Finally

            ' Always close the client to release resources
            If client.State = ServiceModel.CommunicationState.Opened Then
                client.Close()
            ElseIf client.State = ServiceModel.CommunicationState.Faulted Then
                client.Abort()
            End If
        End Try

    End Function
    ' end Function     

    ' Prüft, ob der angegebene Endpunkt verfügbar ist
    Public Shared Async Function CheckEndpointAvailabilityAsync(url As String) As Task(Of Boolean)
        Try
            Using client As New HttpClient()
                ' Sends a HEAD request with a five-second limit. A timeout, a network failure
                ' or a non-success status all yield False.
                client.Timeout = TimeSpan.FromSeconds(5)
                Dim req As New HttpRequestMessage(HttpMethod.Head, url)
                Dim response = Await client.SendAsync(req).ConfigureAwait(False)
                Return response.IsSuccessStatusCode
            End Using
        Catch
            Return False
        End Try
    End Function

#End Region ' Methods

End Class
