' Checks VAT identification numbers with the eVATR confirmation service over HTTP and JSON, and
' turns each reply into a ValidationResult. The outer class reads the service base URL once; each
' public method then builds a private APIeVATRClient inside a Using block, so its HttpClient is
' disposed when the call ends. A validation posts the two VAT IDs and gets back an ApiResponse.
' GetResultAsync then maps its status code to text, using a status list fetched from the service
' and held for an hour in shared fields, or built-in German messages when the code is not in that
' list. Transport and HTTP failures become APIeVATRException, and ValidateUST turns any exception
' into a ValidationResult that carries the message.
Option Strict On
Option Explicit On
Imports System.Net.Http
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Serialization
Imports System.Text
Imports CalneRio.eVATRModels

Public Class C_WebApiUIDeVATR
    ''' <summary>
    ''' Set only in the constructor, so a change to the option after construction does not reach
    ''' this instance; every client created here uses it as its base address.
    ''' </summary>
    Private ReadOnly serviceBaseUrl As String

    Public Sub New()

        ' The value comes from the option store under this key; ValidateUST checks it for
        ' emptiness before use, but TestEu and TestStatus pass it to the client unchecked.
        serviceBaseUrl = LanviVo.C_Optionen.GetText("WEBAPI_UID_URL")
    End Sub


#Region "eVATR API Client"


    ' ========================================================================================
    ''' <summary>
    ''' API Client pre eVatR Umsatzsteuer-Identifikationsnummer Bestätigungsverfahren
    ''' </summary>
    ''' <remarks>
    ''' WebService URL: eVatr BZSt - https://www.evatr.bff-online.de/eVatR/
    ''' </remarks>
    Private Class APIeVATRClient
        Implements IDisposable

        ''' <summary>
        ''' Shared by all client instances in the process, so the status list fetched by one
        ''' validation serves later ones until _cacheExpiry passes.
        ''' </summary>
        Private Shared _statusMessagesCache As List(Of Statusmeldung)
        ''' <summary>
        ''' Starts at DateTime.MinValue, so the first lookup always counts as a miss, even if the
        ''' list field were somehow set.
        ''' </summary>
        Private Shared _cacheExpiry As DateTime = DateTime.MinValue
        ''' <summary>
        ''' Guards reads and writes of the two cache fields; it is never held across the HTTP call,
        ''' because an Await is not allowed inside a SyncLock.
        ''' </summary>
        Private Shared ReadOnly _cacheLock As Object = New Object()
        Private ReadOnly _httpClient As HttpClient
        Private ReadOnly BASE_URL As String = ""


        ' Konstruktor
        Public Sub New(apiUrl As String)
            ' Also stored in BASE_URL, but only the HttpClient's BaseAddress is used by the
            ' request methods.
            BASE_URL = apiUrl
            _httpClient = New HttpClient()
            ' New Uri throws when the URL is Nothing or not absolute, so a bad configured value
            ' fails here, inside the caller's Try. The request paths start with "/", so they
            ' resolve against the host root and any path in this base address is replaced.
            _httpClient.BaseAddress = New Uri(BASE_URL)

            ' Sent with every request made by this instance, since it is a default header rather
            ' than a per-request one.
            _httpClient.DefaultRequestHeaders.Add("Accept", "application/json")

        End Sub

        ' ========================================================================================
        ''' <summary>
        ''' Returns the hardcoded message for the status code
        ''' </summary>
        Private Function GetFallbackStatusMessage(ByVal statusCode As String) As String
            ' Used when a status code is missing from the fetched status list, and by
            ' InterpretStatusCode. The match is exact and case-sensitive, so "EVATR-0000" falls to
            ' Case Else.
            Select Case statusCode
                Case "evatr-0000"
                    Return "Die angefragte Ust-IdNr. ist zum Anfragezeitpunkt gültig."
                Case "evatr-2002"
                    Return "Die angefragte USt-IdNr. ist zum Anfragezeitpunkt nicht gültig. Sie ist erst gültig ab dem Datum im Feld gueltigAb."
                Case "evatr-2006"
                    Return "Die angefragte Ust-IdNr. ist zum Anfragezeitpunkt nicht gültig. Sie war gültig im Zeitraum, der durch die Werte in den Feldern gueltigAb und gueltigBis beschrieben ist."
                Case "evatr-2008"
                    Return "Die angefragte Ust-IdNr. ist zum Anfragezeitpunkt gültig. Für die qualifizierte Bestätigungsanfrage liegt einer Besonderheit vor. Für Rückfragen wenden Sie sich an das BZSt."
                Case "evatr-0001"
                    Return "Bitte bestätigen Sie den Datenschutzhinweis."
                Case "evatr-0002"
                    Return "Mindestens eins der Pflichtfelder ist nicht besetzt."
                Case "evatr-0003"
                    Return "Die angefragte Ust-IdNr. ist zum Anfragezeitpunkt gültig. Mindestens eines der Pflichtfelder für eine qualifizierte Bestätigungsanfrage ist nicht besetzt."
                Case "evatr-0006"
                    Return "Die anfragende DE USt-IdNr. ist nicht berechtigt eine DE Ust-IdNr. anzufragen."
                Case "evatr-0007"
                    Return "Fehlerhafter Aufruf."
                Case "evatr-0008"
                    Return "Die maximale Anzahl von qualifizierten Bestätigungsabfragen für diese Session wurde erreicht. Bitte starten Sie erneut mit einer einfachen Bestätigungsabfrage."
                Case "evatr-2001"
                    Return "Die angefragte USt-IdNr. ist zum Anfragezeitpunkt nicht vergeben."
                Case "evatr-0004"
                    Return "Die anfragende DE Ust-IdNr. ist syntaktisch falsch. Sie passt nicht in das deutsche Erzeugungsschema."
                Case "evatr-0005"
                    Return "Die angegebene angefragte Ust-IdNr. ist syntaktisch falsch."
                Case "evatr-0012"
                    Return "Die angefrage USt-IdNr. ist syntaktisch falsch. Sie passt nicht in das Erzeugungsschema."
                Case "evatr-2003"
                    Return "Das angegebene Länderkennzeichen der angefragten USt-IdNr. ist nicht gültig."
                Case "evatr-2005"
                    Return "Die angegebene eigene DE Ust-IdNr. ist zum Anfragezeitpunkt nicht gültig."
                Case "evatr-2007"
                    Return "Bei der Verarbeitung der Daten aus dem angefragten EU-Mitgliedstaat ist ein Fehler aufgetreten. Ihre Anfrage kann deshalb nicht bearbeitet werden."
                Case "evatr-0011"
                    Return "Eine Bearbeitung Ihrer Anfrage ist zurzeit nicht möglich. Bitte versuchen Sie es später noch einmal."
                Case "evatr-0013"
                    Return "Eine Bearbeitung Ihrer Anfrage ist zurzeit nicht möglich. Bitte versuchen Sie es später noch einmal."
                Case "evatr-1001"
                    Return "Eine Bearbeitung Ihrer Anfrage ist zurzeit nicht möglich. Bitte versuchen Sie es später noch einmal."
                Case "evatr-1002"
                    Return "Eine Bearbeitung Ihrer Anfrage ist zurzeit nicht möglich. Bitte versuchen Sie es später noch einmal."
                Case "evatr-1003"
                    Return "Eine Bearbeitung Ihrer Anfrage ist zurzeit nicht möglich. Bitte versuchen Sie es später noch einmal."
                Case "evatr-1004"
                    Return "Eine Bearbeitung Ihrer Anfrage ist zurzeit nicht möglich. Bitte versuchen Sie es später noch einmal."
                Case "evatr-2004"
                    Return "Eine Bearbeitung Ihrer Anfrage ist zurzeit nicht möglich. Bitte versuchen Sie es später noch einmal."
                Case "evatr-2011"
                    Return "Eine Bearbeitung Ihrer Anfrage ist zurzeit nicht möglich. Bitte versuchen Sie es später noch einmal."
                Case "evatr-3011"
                    Return "Eine Bearbeitung Ihrer Anfrage ist zurzeit nicht möglich. Bitte versuchen Sie es später noch einmal."
                ' Unlisted or Nothing codes still give a message, with the raw code appended, so
                ' callers always receive text.
                Case Else
                    Return $"Unbekannter Status: {statusCode}"
            End Select
        End Function

        ' ========================================================================================
        ''' <summary>
        ''' Checks if the status code is a success 
        ''' </summary>
        Private Function IsSuccessStatus(ByVal statusCode As String) As Boolean
            ' Only "evatr-0000" counts as success. "evatr-2008" and "evatr-0003", whose messages
            ' also report a valid ID, return False here.
            Select Case statusCode
                Case "evatr-0000"
                    Return True
                Case Else
                    Return False
            End Select
        End Function

        ' ========================================================================================
        ''' <summary>
        ''' Checks if the status code is an error
        ''' </summary>
        Private Function IsErrorStatus(ByVal statusCode As String) As Boolean
            ' Codes in neither this list nor IsSuccessStatus, such as "evatr-2001" or
            ' "evatr-0001", give IsSuccess = False and IsError = False together. Callers must
            ' therefore treat the two flags as independent and not as opposites.
            Select Case statusCode
                Case "evatr-0004",
                     "evatr-0005",
                     "evatr-0011",
                     "evatr-0012",
                     "evatr-0013",
                     "evatr-1001",
                     "evatr-1002",
                     "evatr-1003",
                     "evatr-1004",
                     "evatr-2003",
                     "evatr-2004",
                     "evatr-2005",
                     "evatr-2007",
                     "evatr-2011",
                     "evatr-3011"
                    Return True
                Case Else
                    Return False
            End Select
        End Function


        ' ========================================================================================
        ''' <summary>
        ''' Interprets the comparison result from Statusmeldung
        ''' </summary>
        Public Function InterpretComparisonResult(result As String) As String
            ' Maps the one-letter comparison codes A to D to German text; anything else, including
            ' Nothing or lowercase letters, gives "Unbekanntes Ergebnis".
            Select Case result
                Case "A"
                    Return "Die Angaben zu angefragteUstid stimmen mit den registrierten Daten überein"
                Case "B"
                    Return "Die Angaben zu angefragteUstid stimmen mit den registrierten Daten nicht überein"
                Case "C"
                    Return "Die Angaben zu angefragteUstid wurden nicht angefragt."
                Case "D"
                    Return "Die Angaben zu angefragteUstid wurden vom EU-Mitgliedsstaat nicht mitgeteilt."
                Case Else
                    Return "Unbekanntes Ergebnis"
            End Select
        End Function

        ' ========================================================================================
        ''' <summary>
        ''' Interprets the status code and returns a human-readable message from the hardcoded messages
        ''' </summary>
        Public Function InterpretStatusCode(statusCode As String) As String

            ' Uses only the built-in table; it never consults the cached status list that
            ' GetResultAsync prefers.
            Return GetFallbackStatusMessage(statusCode)
        End Function

        ' ========================================================================================
        ''' <summary>
        ''' IDisposable implementation, HTTP client disposal
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            ' The null-conditional call guards against a constructor that threw before _httpClient
            ' was set.
            _httpClient?.Dispose()
        End Sub

        ' ========================================================================================
        ''' <summary>
        ''' In-memory cached status messages from the API
        ''' </summary>
        Private Async Function GetCachedStatusMessagesAsync() As Task(Of List(Of Statusmeldung))
            ' In-memory cache valid for 1 hour
            SyncLock _cacheLock
                ' A hit needs both a list and an unexpired time; on a miss the lock is released
                ' before the network call.
                If _statusMessagesCache IsNot Nothing AndAlso DateTime.Now < _cacheExpiry Then
                    Return _statusMessagesCache
                End If
            End SyncLock

            ' Load fresh data on cache miss or expiration
            Dim messages As List(Of Statusmeldung) = Await GetStatusMessagesAsync().ConfigureAwait(False)
            ' Two callers that miss at the same moment both fetch the list, and the later write
            ' replaces the earlier one. If GetStatusMessagesAsync throws, the old list and expiry
            ' stay unchanged and the exception goes to the caller.
            SyncLock _cacheLock
                _statusMessagesCache = messages
                ' Local time is used both here and in the check above. A list loaded at 10:15 is
                ' served until 11:15 and refetched on the first call after that.
                _cacheExpiry = DateTime.Now.AddHours(1)
            End SyncLock

            ' Returns the same List instance that is now cached, so a caller that changes it
            ' changes the shared cache.
            Return messages

        End Function
#Region "Async API wraper"

        ' ========================================================================================
        ''' <summary>
        ''' Asynchronní metoda pro volání API endpointu "bestaetigungsabfrage"
        ''' </summary>
        ''' <param name="request">Request object s parametry pro ověření</param>
        ''' <returns>Task with ApiResponse, or throws APIeVATRException on error</returns>
        ''' <example>
        ''' Dim client As New APIeVATRClient("https://www.evatr.bff-online.de/eVatR/")
        ''' Dim request As new eVATRModels.ApiRequest() with {
        '''    .anfragendeUstid = "DE123456789",
        '''    .angefragteUstid = "IT9999999999999",
        '''    .firmenname = "Firma AG",
        '''    .ort = "Berlin",
        '''    .plz = "10115",
        '''    .strasse = "Musterstraße 1"
        ''' }     
        ''' Dim response As eVATRModels.ApiResponse = Await client.ValidateVatAsync(request)
        ''' </example>
        Public Async Function ValidationUSTAsync(pEmpfangerVatId As String, pKundeVatId As String) As Task(Of ApiResponse)
            ' Only the two IDs are set; the address fields stay Nothing and are left out of the
            ' JSON by the NullValueHandling setting in ValidateVatAsync.
            Dim request = New ApiRequest With {.anfragendeUstid = pEmpfangerVatId, .angefragteUstid = pKundeVatId}
            Return Await ValidateVatAsync(request).ConfigureAwait(False)
        End Function


        Public Async Function ValidationUSTAddressAsync(pEmpfangerVatId As String, pKundeVatId As String, companyName As String, city As String, Optional street As String = Nothing, Optional postalCode As String = Nothing) As Task(Of ApiResponse)
            ' Street and postal code are optional; when they are Nothing they are omitted from the
            ' request body instead of being sent as null.
            Dim request = New ApiRequest With {.anfragendeUstid = pEmpfangerVatId, .angefragteUstid = pKundeVatId, .firmenname = companyName, .ort = city, .strasse = street, .plz = postalCode}
            Return Await ValidateVatAsync(request).ConfigureAwait(False)
        End Function

#End Region

        ' ========================================================================================
        ''' <summary>
        ''' Asynchronní metoda pro volání API endpointu "bestaetigungsabfrage"
        ''' </summary>
        ''' <param name="request">Request object s parametry pro ověření</param>
        ''' <returns>Task with ApiResponse, or throws APIeVATRException on error</returns>
        ''' <example>
        ''' Dim client As New APIeVATRClient("https://www.evatr.bff-online.de/eVatR/")
        ''' Dim request As new eVATRModels.ApiRequest() with {
        '''    .anfragendeUstid = "DE123456789",
        '''    .angefragteUstid = "IT9999999999999",
        '''    .firmenname = "Firma AG",
        '''    .ort = "Berlin",
        '''    .plz = "10115",
        '''    .strasse = "Musterstraße 1"
        ''' }     
        ''' Dim response As eVATRModels.ApiResponse = Await client.ValidateVatAsync(request)
        ''' </example>
        Private Async Function ValidateVatAsync(request As ApiRequest) As Task(Of ApiResponse)

            ' The ArgumentExceptions below are not caught by either Catch clause, so a blank ID
            ' reaches the caller as a plain ArgumentException, not as an APIeVATRException.
            Try
                ' Validace povinných parametrů
                If String.IsNullOrWhiteSpace(request.anfragendeUstid) Then
                    Throw New ArgumentException("anfragendeUstid je povinné")
                End If
                If String.IsNullOrWhiteSpace(request.angefragteUstid) Then
                    Throw New ArgumentException("angefragteUstid je povinné")
                End If

                ' Serializace request do JSON
                Dim jsonSettings = New JsonSerializerSettings With {
                    .ContractResolver = New CamelCasePropertyNamesContractResolver(),
                    .NullValueHandling = NullValueHandling.Ignore
                }
                ' The camel-case resolver lowers only the first letter of each property name, and
                ' NullValueHandling.Ignore drops unset fields. For example, a request with only
                ' the two IDs is sent as {"anfragendeUstid":"…","angefragteUstid":"…"}.
                Dim jsonContent As String = JsonConvert.SerializeObject(request, jsonSettings)

                ' Vytvoření HTTP requestu
                Dim content As New StringContent(jsonContent, Encoding.UTF8, "application/json")

                ' Volání API endpointu "bestaetigungsabfrage"
                Dim response As HttpResponseMessage = Await _httpClient.PostAsync("/v1/abfrage", content).ConfigureAwait(False)
                ' The body is read before the status is checked, because the error branch below
                ' needs it as well.
                Dim responseContent As String = Await response.Content.ReadAsStringAsync().ConfigureAwait(False)

                ' Kontrola HTTP statusu
                If response.IsSuccessStatusCode Then
                    ' Deserializace odpovědi pro úspěšný stav
                    Dim result As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(responseContent)
                    ' The success flag is set from the HTTP status, not from the eVATR status code
                    ' inside the body.
                    result.isOk = True
                    Return result
                Else
                    ' A failing status with a non-empty body is returned as a normal ApiResponse
                    ' with isOk = False, so its eVATR status can still be interpreted. Only an
                    ' empty body leads to an exception. A body that is not valid JSON raises a
                    ' Newtonsoft exception that no Catch here handles.
                    If responseContent <> "" Then
                        ' Deserializace odpovědi pro chybový stav
                        Dim result As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(responseContent)
                        result.isOk = False
                        Return result

                    Else
                        ' Zpracování chyby API
                        Select Case response.StatusCode
                            ' The body is empty on this branch, so every message below ends with
                            ' ": " and nothing after it; the HTTP status is kept in the
                            ' exception's HttpStatusCode property.
                            Case System.Net.HttpStatusCode.BadRequest
                                Throw New APIeVATRException($"BadRequest (400): {responseContent}", response.StatusCode)
                            Case System.Net.HttpStatusCode.Forbidden
                                Throw New APIeVATRException($"Forbidden (403): {responseContent}", response.StatusCode)
                            Case System.Net.HttpStatusCode.NotFound
                                Throw New APIeVATRException($"NotFound (404): {responseContent}", response.StatusCode)
                            Case System.Net.HttpStatusCode.InternalServerError
                                Throw New APIeVATRException($"InternalServerError (500): {responseContent}", response.StatusCode)
                            Case System.Net.HttpStatusCode.ServiceUnavailable
                                Throw New APIeVATRException($"ServiceUnavailable (503): {responseContent}", response.StatusCode)
                            Case Else
                                Throw New APIeVATRException($"Unexpected error ({response.StatusCode}): {responseContent}", response.StatusCode)
                        End Select
                    End If

                End If

            Catch ex As HttpRequestException
                ' Transport failures such as DNS or connection errors carry no HTTP status, so
                ' HttpStatusCode stays Nothing and the original exception is kept as
                ' InnerException.
                Throw New APIeVATRException($"HTTP Fehler: {ex.Message}", Nothing, ex)
            Catch ex As TaskCanceledException
                ' HttpClient reports its timeout (100 seconds unless changed) as
                ' TaskCanceledException, so it is mapped to the timeout message.
                Throw New APIeVATRException("Timeout Fehler", Nothing, ex)
            End Try


        End Function

        ''' <summary>
        ''' Loads the EU member states.
        ''' </summary>
        ''' <returns>Task with List of EU member states</returns>
        Public Async Function GetEuMemberStatesAsync() As Task(Of List(Of EuMitgliedstaat))
            Try
                ' Unlike ValidateVatAsync, this method catches no TaskCanceledException, so a
                ' timeout here reaches the caller unwrapped.
                Dim response As HttpResponseMessage = Await _httpClient.GetAsync("/v1/info/eu_mitgliedstaaten").ConfigureAwait(False)
                Dim responseContent As String = Await response.Content.ReadAsStringAsync().ConfigureAwait(False)

                If response.IsSuccessStatusCode Then
                    Dim result As List(Of EuMitgliedstaat) = JsonConvert.DeserializeObject(Of List(Of EuMitgliedstaat))(responseContent)
                    Return result
                Else
                    ' Any non-success status throws, even when the body is empty, with the status
                    ' code kept on the exception.
                    Throw New APIeVATRException($"Fehler [eu_mitgliedstaaten]: {responseContent}", response.StatusCode)
                End If

            Catch ex As HttpRequestException
                Throw New APIeVATRException($"HTTP Fehler: {ex.Message}", Nothing, ex)
            End Try
        End Function

        ''' <summary>
        ''' Loads the status messages. 
        ''' </summary>
        ''' <returns>Task with List of status messages</returns>

        Public Async Function GetStatusMessagesAsync() As Task(Of List(Of Statusmeldung))
            ' Supplies the data behind GetCachedStatusMessagesAsync, and through it the status
            ' lookup in GetResultAsync; calling it directly bypasses the cache.
            Try
                Dim response As HttpResponseMessage = Await _httpClient.GetAsync("/v1/info/statusmeldungen").ConfigureAwait(False)
                Dim responseContent As String = Await response.Content.ReadAsStringAsync().ConfigureAwait(False)

                If response.IsSuccessStatusCode Then
                    ' Each Statusmeldung supplies status, meldung, kategorie, httpcode, quelle and
                    ' feld, which GetResultAsync copies into the ValidationResult.
                    Dim result As List(Of Statusmeldung) = JsonConvert.DeserializeObject(Of List(Of Statusmeldung))(responseContent)
                    Return result
                Else
                    Throw New APIeVATRException($"Fehler [statusmeldungen]: {responseContent}", response.StatusCode)
                End If

            Catch ex As HttpRequestException
                Throw New APIeVATRException($"HTTP Fehler: {ex.Message}", Nothing, ex)
            End Try
        End Function


#Region "High Level API Methods"

        ' ========================================================================================
        ''' <summary>
        ''' Asynchronous method that converts the API response into a readable result.
        ''' Returns result by status message or error text.
        ''' </summary>
        Public Async Function GetResultAsync(respValue As ApiResponse) As Task(Of ValidationResult)
            ' Any failure to get the status list, whether network, HTTP or JSON, is caught below
            ' and reported as a result with IsSystemError = True, so this method returns a value
            ' even when the service's info endpoint is down.
            Try
                ' Pokus o načtení kompletní objekt ze cache z API
                Dim statusMessages As List(Of Statusmeldung) = Await GetCachedStatusMessagesAsync().ConfigureAwait(False)
                ' Exact string match on the status code. For example, a reply with status
                ' "evatr-2001" found in the list takes its message and category from the service,
                ' while IsSuccess and IsError still come from the local code lists.
                Dim statusInfo As Statusmeldung = statusMessages.FirstOrDefault(Function(s) s.status = respValue.status)

                ' When the code is missing from the list, the fallback always sets Category
                ' "Fehler" and HttpCode 0. For example, "evatr-0000" then yields IsSuccess = True
                ' with Category "Fehler".
                If statusInfo IsNot Nothing Then
                    Return New ValidationResult() With {
                         .StatusCode = statusInfo.status,        ' Id "evatr-0000"
                         .Message = statusInfo.meldung,          ' "Die angefragte Ust-IdNr. ist zum Anfragezeitpunkt gültig."
                         .Category = statusInfo.kategorie,       ' "Erfolgsmeldung / positives Ergebnis"
                         .HttpCode = statusInfo.httpcode,        ' HTTP code 200
                         .Source = statusInfo.quelle,            ' Zdroj "API E-VatR Bestätigungsverfahren"
                         .Field = statusInfo.feld,               ' Pole ("")
                         .IsSuccess = IsSuccessStatus(respValue.status),
                         .IsError = IsErrorStatus(respValue.status),
                         .Reposne = respValue
                    }

                Else
                    ' fallback - slover a switch
                    Return New ValidationResult() With {
                     .StatusCode = respValue.status,
                     .Message = GetFallbackStatusMessage(respValue.status),
                     .Category = "Fehler",
                     .HttpCode = 0,
                     .IsSuccess = IsSuccessStatus(respValue.status),
                     .IsError = IsErrorStatus(respValue.status),
                     .Reposne = respValue
                }

                End If
            Catch ex As Exception
                ' System chyba
                Return New ValidationResult() With {
                     .StatusCode = respValue.status,
                     .Message = ex.Message,
                     .Category = "System Fehler",
                     .HttpCode = 0,
                     .IsSuccess = IsSuccessStatus(respValue.status),
                     .IsError = IsErrorStatus(respValue.status),
                     .IsSystemError = True,
                     .Reposne = respValue
                }
            End Try

        End Function
#End Region


    End Class

    ' Exception cover
    Private Class APIeVATRException
        Inherits Exception

        ''' <summary>
        ''' Nothing when the failure happened before any HTTP response, as in the transport and
        ''' timeout wrappers, or when the message-only constructor is used.
        ''' </summary>
        Public ReadOnly Property HttpStatusCode As System.Nullable(Of System.Net.HttpStatusCode)

        ' Constructor for exception with only message
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ' Constructor for exception with message and HTTP status code
        Public Sub New(message As String, statusCode As System.Nullable(Of System.Net.HttpStatusCode))
            MyBase.New(message)
            ' Read-only auto-properties may be assigned only in a constructor, which is why each
            ' overload sets it here.
            HttpStatusCode = statusCode
        End Sub

        ' Constructor for exception with message, HTTP status code, and inner exception
        Public Sub New(message As String, statusCode As System.Nullable(Of System.Net.HttpStatusCode), innerException As Exception)
            MyBase.New(message, innerException)
            HttpStatusCode = statusCode
        End Sub
    End Class
#End Region

    ' ZDAROVÝ URL - POUZITI
    Public Async Function TestEu() As Task(Of List(Of EuMitgliedstaat))
        ' Any exception, including a bad URL or an HTTP error, is swallowed by the empty Catch,
        ' and the function then completes with Nothing.
        Try
            ' A new client and HttpClient are created for each call and disposed when the Using
            ' block ends, even when the Await throws.
            Using verApi As APIeVATRClient = New APIeVATRClient(serviceBaseUrl)
                Dim zoznamCountries As List(Of EuMitgliedstaat) = Await verApi.GetEuMemberStatesAsync()
                Dim iFnum = zoznamCountries.Count
                Return zoznamCountries
            End Using
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Calls GetStatusMessagesAsync directly, so it always fetches fresh data and neither reads nor
    ''' fills the shared one-hour cache; like TestEu, it returns Nothing on any exception.
    ''' </summary>
    Public Async Function TestStatus() As Task(Of List(Of Statusmeldung))
        Try
            Using verApi As APIeVATRClient = New APIeVATRClient(serviceBaseUrl)
                Dim zoznams As List(Of Statusmeldung) = Await verApi.GetStatusMessagesAsync()
                Dim iFnum = zoznams.Count
                Return zoznams
            End Using
        Catch
        End Try

    End Function
    ''' <summary>
    ''' Entry point for a plain two-ID check; every outcome, including exceptions, comes back as a
    ''' ValidationResult rather than being thrown.
    ''' </summary>
    Public Async Function ValidateUST(pEmpfangerVatId As String, pKundeVatId As String) As Task(Of ValidationResult)
        ' In VB, comparing with "" is also True for a Nothing string, so a missing option takes
        ' this branch without creating a client.
        If serviceBaseUrl = "" Then
            Return New ValidationResult("URL ist nicht definiert")
        Else
            Dim Result As New ValidationResult
            Try
                Using verApi As APIeVATRClient = New APIeVATRClient(serviceBaseUrl)
                    ' A non-success HTTP reply that still has a JSON body comes back here as a
                    ' normal response, with isOk = False, and is interpreted like any other.
                    Dim response As ApiResponse = Await verApi.ValidationUSTAsync(pEmpfangerVatId, pKundeVatId).ConfigureAwait(False)
                    ' Must run before the Using block disposes the client, because the client's
                    ' HttpClient may be needed to load the status list.
                    Dim readableResult As ValidationResult = Await verApi.GetResultAsync(response).ConfigureAwait(False)
                    Result = readableResult
                End Using
            Catch ex As Exception
                ' Catches ArgumentException for blank IDs, APIeVATRException for HTTP or transport
                ' failures, and a UriFormatException from a malformed URL, and reduces each to its
                ' message.
                Return New ValidationResult(ex.Message)
            End Try
            ' Reached only after a successful call; the initial New ValidationResult is always
            ' replaced before this point.
            Return Result
        End If

    End Function

End Class
