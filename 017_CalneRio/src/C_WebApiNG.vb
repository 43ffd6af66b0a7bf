' Calls a remote web service over HTTP and blocks until each answer arrives. It logs in for a
' bearer token, sends XML files for validation, uploads GPX data, and reads, uploads or deletes
' Hab data. Every request method builds its own HttpClient and adds two headers: NgApi-Metadata, a
' JSON dictionary of user, device, app and action, and a Bearer Authorization header. The
' validation and Hab methods get their token from getLoginToken first, while upLoadGPXFile and
' getTableData take one from the caller. Validation results go to the user through C_MssgBox and
' C_PrintXtra.OpenFile, while the other functions return the raw response body.
Imports System.IO
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports Newtonsoft.Json
Imports LanviVo
Imports JalviVia
Imports CalneRio.Models
Imports System.Net

Public Class C_WebApiNG

    ''' <summary>
    ''' Base address shared by login, validation and the Hab methods. upLoadGPXFile and getTableData
    ''' build their URLs from their own literals, so changing this does not move them.
    ''' </summary>
    Shared ReadOnly urlService As String = "http://localhost:5025"
    ''' <summary>
    ''' Returns the token, or an empty string when the service cannot be reached or refuses the
    ''' login. Callers in this class pass it on without checking it. pAppName defaults to NG, which
    ''' the Hab methods rely on, while the validation methods pass XRECH.
    ''' </summary>
    Shared Function getLoginToken(ByVal pUserName As String, ByVal pPsw As String, Optional ByVal pAppName As String = "NG") As String
        Dim bearerToken As String = ""
        Dim loginUrl As String = urlService + "/api/Service/Login"
        ' The anonymous type serializes to a JSON object with UserName, Password and AppName
        ' properties.
        Dim loginData = New With {.UserName = pUserName, .Password = pPsw, .AppName = pAppName}

        Dim jsonContent = JsonConvert.SerializeObject(loginData)
        Dim httpContent = New StringContent(jsonContent, Encoding.UTF8, "application/json")

        Dim _httpClient = New HttpClient()
        Dim response As HttpResponseMessage
        Try
            ' Result blocks until the post completes and wraps any failure in an
            ' AggregateException, which the bare Catch accepts whatever its inner type.
            response = _httpClient.PostAsync(loginUrl, httpContent).Result
        Catch
            ' An unreachable service gives no token, as a refused login does.
            Return bearerToken
        End Try

        If response.IsSuccessStatusCode Then
            Dim responseContent = response.Content.ReadAsStringAsync().Result
            ' The success body must be a flat JSON object whose values are all strings and which
            ' has a token key. Any other shape throws here, outside the Try, and reaches the
            ' caller.
            Dim result = JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(responseContent)
            bearerToken = result("token")
        Else
            ' Concatenating the status enum with & writes its number, so a refused login logs
            ' "Login failed: 401" rather than the status name.
            Console.WriteLine("Login failed: " & response.StatusCode)
        End If

        Return bearerToken
    End Function
    ''' <summary>
    ''' Sends the XML file as a multipart upload to the ValidateFile endpoint and expects a binary
    ''' answer on success. That answer is saved beside the input with a .zip extension, e.g.
    ''' data.xml gives data.zip, replacing any file of that name. Every failure after the Try begins
    ''' is folded into a ServiceResponse with a message and error code and shown to the user, and
    ''' nothing is returned to the caller.
    ''' </summary>
    Public Shared Sub validateXrechnungFile(pFilePath As String)
        Dim pathOutputFile As String = System.IO.Path.ChangeExtension(pFilePath, "zip")

        ' Collects the outcome of every branch, so one block at the end decides what the user
        ' sees.
        Dim result As New WebApi.Uni.ServiceResponse(Of String)

        Dim apiUrl As String = urlService + "/api/XRechnung"
        Dim httpClient As System.Net.Http.HttpClient = New HttpClient()
        ' When these five minutes elapse, HttpClient cancels the request, and that surfaces as the
        ' TaskCanceledException caught below.
        httpClient.Timeout = TimeSpan.FromMinutes(5)

        Dim metaDataHeader = "NgApi-Metadata"
        Dim metaDataContent As String = JsonConvert.SerializeObject(New Dictionary(Of String, String) From {
            {"UserName", "zalvonex"},
            {"DeviceID", "mydevID"},
            {"AppName", "ObneZo"},
            {"Action", "Xrech Validation"}
        })
        ' The login runs before the Try, so an exception from getLoginToken itself is not turned
        ' into a result and goes to the caller.
        Dim bearerToken = getLoginToken("LAT", "YOUR_PASSWORD", "XRECH")
        ' The headers go on this client's defaults; each call builds a new client, so they cannot
        ' pile up across calls.
        httpClient.DefaultRequestHeaders.Add(metaDataHeader, metaDataContent)
        httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & bearerToken)

        ' Used only for error bodies. Camel-case names and case-insensitive matching let JSON keys
        ' such as message and errorCode fill the Message and ErrorCode properties.
        Dim jsonOptions As New System.Text.Json.JsonSerializerOptions() With {
            .PropertyNamingPolicy = System.Text.Json.JsonNamingPolicy.CamelCase,
            .PropertyNameCaseInsensitive = True
        }

        Try

            Using formContent As New MultipartFormDataContent()

                ' Opening the file inside the Try lets a missing or locked file land in the
                ' IOException handler, since FileNotFoundException is an IOException. The nested
                ' Using blocks keep the stream open until the post has sent it and the response
                ' has been handled.
                Using fileStream = New FileStream(pFilePath, FileMode.Open, FileAccess.Read)
                    Using fileContent As New StreamContent(fileStream)
                        fileContent.Headers.ContentType = New System.Net.Http.Headers.MediaTypeHeaderValue("application/xml")

                        ' The form field is named xmlFile and carries only the file name, not the
                        ' directory part of the path.
                        formContent.Add(fileContent, "xmlFile", Path.GetFileName(pFilePath))

                        ' GetAwaiter().GetResult() rethrows the original exception rather than an
                        ' AggregateException, which is what lets the typed Catch clauses below
                        ' match.
                        Dim fileResponse = httpClient.PostAsync($"{apiUrl}/ValidateFile", formContent).GetAwaiter().GetResult()

                        If fileResponse.IsSuccessStatusCode Then
                            Dim fileBytes = fileResponse.Content.ReadAsByteArrayAsync().GetAwaiter().GetResult()
                            ' WriteAllBytes replaces an existing file of the same name. A write
                            ' failure here is also an IOException and is reported with CLI06.
                            File.WriteAllBytes(pathOutputFile, fileBytes)

                            ' Create success result
                            result.Success = True
                            result.Message = ""
                            result.Data = pathOutputFile
                        Else
                            Dim errorJson = fileResponse.Content.ReadAsStringAsync().GetAwaiter().GetResult()
                            ' Try to deserialize structured error response
                            Try
                                ' If the body is the JSON literal null, Deserialize returns
                                ' Nothing and reading Message throws, so the fallback below
                                ' handles it just like malformed JSON.
                                Dim errorResponse = System.Text.Json.JsonSerializer.Deserialize(Of WebApi.Uni.ServiceResponse(Of String))(errorJson, jsonOptions)
                                result.Success = False
                                result.Message = errorResponse.Message
                                result.ErrorCode = errorResponse.ErrorCode
                            Catch parseEx As Exception
                                ' Fallback if response is not structured
                                result.Success = False
                                ' Interpolation uses the enum name, so a 400 status with a
                                ' plain-text body shows as "HTTP BadRequest: " followed by that
                                ' text.
                                result.Message = $"HTTP {fileResponse.StatusCode}: {errorJson}"
                                result.ErrorCode = "CLI02"
                            End Try
                        End If
                    End Using
                End Using
            End Using

        Catch httpEx As System.Net.Http.HttpRequestException
            ' Catch order matters here: the specific exception types must come before Exception,
            ' or they would never be reached.
            result.Success = False
            result.Message = $"Network error: {httpEx.Message}"
            result.ErrorCode = "CLI03"
        Catch timeoutEx As System.Threading.Tasks.TaskCanceledException
            result.Success = False
            result.Message = "Request timeout"
            result.ErrorCode = "CLI04"
        Catch fileEx As System.IO.IOException
            result.Success = False
            result.Message = $"File I/O error: {fileEx.Message}"
            result.ErrorCode = "CLI06"
        Catch ex As Exception
            result.Success = False
            result.Message = $"Unexpected error: {ex.Message}"
            result.ErrorCode = "CLI05"
        End Try

        ' Handle results
        If result.Success Then
            ' Both branches use the Info message type, so only the text tells success from
            ' failure. The output file is opened only after a success.
            C_MssgBox.ucMssgBox("OK", ucMssgBoxTyp.Info, "", "")
            C_PrintXtra.OpenFile(pathOutputFile)
        Else
            C_MssgBox.ucMssgBox("Error" + vbCrLf & result.Message, ucMssgBoxTyp.Info, "", "")
        End If

    End Sub
    ''' <summary>
    ''' Posts the same multipart upload to the Validate endpoint, but here the server answers with
    ''' JSON in every case. On success, Data holds base64 text, which is decoded and written to the
    ''' .zip path beside the input. There is no IOException handler, so a file that cannot be opened
    ''' is reported with the Unexpected error prefix and CLI05.
    ''' </summary>
    Public Shared Sub validateXrechnung(pFilePath As String)
        Dim result As New WebApi.Uni.ServiceResponse(Of String)

        Dim pathOutputFile As String = System.IO.Path.ChangeExtension(pFilePath, "zip")

        Dim apiUrl As String = urlService + "/api/XRechnung"
        Dim httpClient As System.Net.Http.HttpClient = New HttpClient()
        httpClient.Timeout = TimeSpan.FromMinutes(5)

        Dim metaDataHeader = "NgApi-Metadata"
        Dim metaDataContent As String = JsonConvert.SerializeObject(New Dictionary(Of String, String) From {
            {"UserName", "zalvonex"},
            {"DeviceID", "mydevID"},
            {"AppName", "ObneZo"},
            {"Action", "Xrech Validation"}
        })
        Dim bearerToken = getLoginToken("LAT", "YOUR_PASSWORD", "XRECH")
        httpClient.DefaultRequestHeaders.Add(metaDataHeader, metaDataContent)
        httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & bearerToken)

        Dim jsonOptions As New System.Text.Json.JsonSerializerOptions() With {
            .PropertyNamingPolicy = System.Text.Json.JsonNamingPolicy.CamelCase,
            .PropertyNameCaseInsensitive = True
        }

        Try

            Using formContent As New MultipartFormDataContent()

                Using fileStream = New FileStream(pFilePath, FileMode.Open, FileAccess.Read)
                    Using fileContent As New StreamContent(fileStream)
                        fileContent.Headers.ContentType = New System.Net.Http.Headers.MediaTypeHeaderValue("application/xml")

                        formContent.Add(fileContent, "xmlFile", Path.GetFileName(pFilePath))

                        Dim apiResponse = httpClient.PostAsync($"{apiUrl}/Validate", formContent).GetAwaiter().GetResult()

                        ' Read response string once
                        Dim responseJson = apiResponse.Content.ReadAsStringAsync().GetAwaiter().GetResult()

                        ' On a success status the whole result is replaced by the server's object.
                        ' result.Success then follows the server's own flag rather than the HTTP
                        ' status, so a 200 carrying Success false still reaches the error branch
                        ' at the end.
                        If apiResponse.IsSuccessStatusCode Then
                            ' Deserialize as ServiceResponse
                            result = System.Text.Json.JsonSerializer.Deserialize(Of WebApi.Uni.ServiceResponse(Of String))(responseJson, jsonOptions)
                        Else
                            ' Try to deserialize structured error response
                            Try
                                Dim errorResponse = System.Text.Json.JsonSerializer.Deserialize(Of WebApi.Uni.ServiceResponse(Of String))(responseJson, jsonOptions)
                                result.Success = False
                                result.Message = errorResponse.Message
                                result.ErrorCode = errorResponse.ErrorCode
                            Catch parseEx As Exception
                                ' Fallback if response is not structured
                                result.Success = False
                                ' Same fallback format as validateXrechnungFile, e.g. "HTTP
                                ' Unauthorized: " followed by the raw body.
                                result.Message = $"HTTP {apiResponse.StatusCode}: {responseJson}"
                                result.ErrorCode = "CLI02"
                            End Try
                        End If
                    End Using
                End Using
            End Using

        Catch httpEx As System.Net.Http.HttpRequestException
            result.Success = False
            result.Message = $"Network error: {httpEx.Message}"
            result.ErrorCode = "CLI03"
        Catch timeoutEx As System.Threading.Tasks.TaskCanceledException
            result.Success = False
            result.Message = "Request timeout"
            result.ErrorCode = "CLI04"
        Catch ex As Exception
            result.Success = False
            result.Message = $"Unexpected error: {ex.Message}"
            result.ErrorCode = "CLI05"
        End Try

        ' Handle results
        If result.Success Then
            C_MssgBox.ucMssgBox("OK", ucMssgBoxTyp.Info, "", "")
            ' Runs after the OK message has already been shown. Data must be base64 text. Decoding
            ' and writing happen outside the Try, so a bad string or a failed write is not turned
            ' into a message.
            Dim pdfBytes As Byte() = System.Convert.FromBase64String(result.Data)
            File.WriteAllBytes(pathOutputFile, pdfBytes)
            C_PrintXtra.OpenFile(pathOutputFile)
        Else
            C_MssgBox.ucMssgBox("Error" + vbCrLf & result.Message, ucMssgBoxTyp.Info, "", "")
        End If

    End Sub
    ''' <summary>
    ''' Validates by sending JSON rather than a file upload. The XML and, when given, the schema are
    ''' loaded, turned back into text and placed in an XRechValidationRequest posted to
    ''' XRech/Validate. On success the returned Data is parsed as XML, saved next to the input as
    ''' name_Output.xml (e.g. a.xml gives a_Output.xml) and then opened.
    ''' </summary>
    Public Shared Sub validateXrech(pFilePath As String, pSchemaPath As String, pSchemName As String)
        Dim httpClient As System.Net.Http.HttpClient = New HttpClient()
        Dim metaDataHeader = "NgApi-Metadata"
        Dim metaDatarequestContent As New Dictionary(Of String, String)
        metaDatarequestContent.Add("UserName", "zalvonex")
        metaDatarequestContent.Add("DeviceID", "mydevID")
        metaDatarequestContent.Add("AppName", "ObneZo")
        metaDatarequestContent.Add("Action", "Xrech Validation")
        Dim bearerToken = getLoginToken("LAT", "YOUR_PASSWORD", "XRECH")
        ' The load runs outside the Try, so malformed XML or a missing file throws to the caller.
        ' XDocument.ToString() writes the tree indented and without its XML declaration, so the
        ' service gets the content, not the original bytes.
        Dim xRechStr = System.Xml.Linq.XDocument.Load(pFilePath).ToString()

        Dim outputFilePath As String = Path.Combine(Path.GetDirectoryName(pFilePath), Path.GetFileNameWithoutExtension(pFilePath) & "_Output.xml")

        Dim reqPar = New WebApi.Xrech.XRechValidationRequest
        reqPar.XmlContent = xRechStr
        reqPar.FileName = Path.GetFileName(pFilePath)
        ' VB treats Nothing as equal to an empty string here, so both choose the schema name. This
        ' method never sends a schema file and a schema name together.
        If pSchemaPath <> "" Then
            reqPar.SchemaContent = System.Xml.Linq.XDocument.Load(pSchemaPath).ToString()
        Else
            reqPar.SchemaName = pSchemName
        End If

        Dim metaDataContent = JsonConvert.SerializeObject(metaDatarequestContent)
        httpClient.DefaultRequestHeaders.Add(metaDataHeader, metaDataContent)
        httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & bearerToken)
        Dim strUrl As String = urlService + "/api/XRech/Validate"
        Dim xRechJson = JsonConvert.SerializeObject(reqPar)
        Dim httpContent = New StringContent(xRechJson, Encoding.UTF8, "application/json")
        Try
            ' Wait throws an AggregateException on failure, so the Catch below receives that
            ' wrapper rather than the inner exception.
            Dim pp = httpClient.PostAsync(strUrl, httpContent)
            pp.Wait()

            Dim res As HttpResponseMessage = pp.Result
            Dim resJson As Task(Of String) = res.Content.ReadAsStringAsync()
            resJson.Wait()

            Dim xRechResponseJson = resJson.Result
            ' An empty body with an error status gets its own message, and execution then
            ' continues. Deserializing an empty string yields Nothing, so the next access throws
            ' and the Catch shows a second message.
            If xRechResponseJson = "" Then
                If res.IsSuccessStatusCode = False Then
                    C_MssgBox.ucMssgBox("Service Error" + vbCrLf + res.StatusCode.ToString, ucMssgBoxTyp.Info, "", "")
                End If
            End If
            Dim xRechResult As WebApi.Uni.ServiceResponse(Of String) =
                        JsonConvert.DeserializeObject(Of WebApi.Uni.ServiceResponse(Of String))(xRechResponseJson)

            ' Success here is the flag in the JSON body, not the HTTP status. An error status
            ' whose body still parses therefore goes to the else branch and shows GetErrorMessage.
            If xRechResult.Success = True Then
                C_MssgBox.ucMssgBox("Valid OK", ucMssgBoxTyp.Info, "", "")
                ' Data must be XML text. Parse throws on anything else, and the Catch then reports
                ' it after Valid OK has already been shown.
                System.Xml.Linq.XDocument.Parse(xRechResult.Data).Save(outputFilePath)
                C_PrintXtra.OpenFile(outputFilePath)
            Else
                C_MssgBox.ucMssgBox("Valid Error" + vbCrLf + xRechResult.GetErrorMessage, ucMssgBoxTyp.Info, "", "")
            End If
        Catch ex As Exception
            C_MssgBox.ucMssgBox("Error Xrech" & vbCrLf & ex.Message, ucMssgBoxTyp.Err, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Posts a multipart form to XRech/ValidateFile, sending the XML as raw bytes so the server
    ''' gets the file unchanged. pFilePath may be either a path or the XML text itself. The schema
    ''' file goes as an xsltFile part and the name as a schemaName part, and both can be sent
    ''' together. The response is handled as in validateXrech.
    ''' </summary>
    Public Shared Sub validateXrechFiles(pFilePath As String, pSchemaPath As String, pSchemName As String)
        Dim httpClient As System.Net.Http.HttpClient = New HttpClient()
        Dim metaDataHeader = "NgApi-Metadata"
        Dim metaDataContent As String = JsonConvert.SerializeObject(New Dictionary(Of String, String) From {
            {"UserName", "zalvonex"},
            {"DeviceID", "mydevID"},
            {"AppName", "ObneZo"},
            {"Action", "Xrech Validation"}
        })
        Dim bearerToken = getLoginToken("LAT", "YOUR_PASSWORD", "XRECH")
        httpClient.DefaultRequestHeaders.Add(metaDataHeader, metaDataContent)
        httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & bearerToken)

        Dim outputFilePath As String = Path.Combine(Path.GetDirectoryName(pFilePath), Path.GetFileNameWithoutExtension(pFilePath) & "_Output.xml")

        Using formContent As New MultipartFormDataContent()
            ' Add XML file from local path or content
            Dim xmlFileBytes As Byte()
            ' A string that names no existing file is taken as the XML itself and encoded as
            ' UTF-8. That same string still supplies the part's file name and the output path.
            If File.Exists(pFilePath) Then
                ' It's a file path - read the file
                xmlFileBytes = File.ReadAllBytes(pFilePath)
            Else
                ' It's content - convert to bytes
                xmlFileBytes = Encoding.UTF8.GetBytes(pFilePath)
            End If

            Dim xmlFileContent As New ByteArrayContent(xmlFileBytes)
            xmlFileContent.Headers.ContentType = New System.Net.Http.Headers.MediaTypeHeaderValue("application/xml")
            formContent.Add(xmlFileContent, "xmlFile", Path.GetFileName(pFilePath))

            ' Add XSLT file if provided
            If pSchemaPath <> "" AndAlso File.Exists(pSchemaPath) Then
                ' Reached only when the schema path is set and the file exists; otherwise no
                ' xsltFile part is sent and no message says so.
                Dim xsltBytes = File.ReadAllBytes(pSchemaPath)
                Dim xsltContent As New ByteArrayContent(xsltBytes)
                xsltContent.Headers.ContentType = New System.Net.Http.Headers.MediaTypeHeaderValue("application/xml")
                formContent.Add(xsltContent, "xsltFile", Path.GetFileName(pSchemaPath))
            End If

            ' Add schema name if provided
            If pSchemName <> "" Then
                ' Added independently of the schema file, so the server may receive both, whereas
                ' validateXrech picks one.
                formContent.Add(New StringContent(pSchemName), "schemaName")
            End If
            Dim strUrl As String = urlService + "/api/XRech/ValidateFile"

            Try
                ' The form is posted while the Using that owns it is still open, and it is
                ' disposed only after the response has been handled.
                Dim apiResponse = httpClient.PostAsync(strUrl, formContent)
                apiResponse.Wait()
                Dim xRechResp As HttpResponseMessage = apiResponse.Result

                Dim resJson As Task(Of String) = xRechResp.Content.ReadAsStringAsync()
                resJson.Wait()

                Dim xRechResponseJson = resJson.Result
                ' Same handling as validateXrech: the status message for an empty error body can
                ' be followed by the Catch message once deserialization returns Nothing.
                If xRechResponseJson = "" Then
                    If xRechResp.IsSuccessStatusCode = False Then
                        C_MssgBox.ucMssgBox("Service Error" + vbCrLf + xRechResp.StatusCode.ToString, ucMssgBoxTyp.Info, "", "")
                    End If
                End If
                Dim xRechServResp As WebApi.Uni.ServiceResponse(Of String) =
                                JsonConvert.DeserializeObject(Of WebApi.Uni.ServiceResponse(Of String))(xRechResponseJson)

                If xRechServResp.Success = True Then
                    C_MssgBox.ucMssgBox("Valid OK", ucMssgBoxTyp.Info, "", "")
                    ' Saved as name_Output.xml in the directory of pFilePath, replacing any
                    ' earlier output.
                    System.Xml.Linq.XDocument.Parse(xRechServResp.Data).Save(outputFilePath)
                    C_PrintXtra.OpenFile(outputFilePath)
                Else
                    C_MssgBox.ucMssgBox("Valid Error" + vbCrLf + xRechServResp.GetErrorMessage, ucMssgBoxTyp.Info, "", "")
                End If
            Catch ex As Exception
                C_MssgBox.ucMssgBox("Error Xrech" & vbCrLf & ex.Message, ucMssgBoxTyp.Err, "", "")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Lets the user pick a file and uploads it with the caller's token, returning the response
    ''' body whether the status is success or not. With bolFile True the file goes as a multipart
    ''' part named file to Geo/GpxUploadFile; otherwise its text is sent as a JSON string to
    ''' Geo/GpxUploadData. If the dialog is cancelled, funcRtn is never assigned and the function
    ''' returns Nothing rather than an empty string.
    ''' </summary>
    Public Shared Function upLoadGPXFile(jwtAuthToken As String, bolFile As Boolean) As String
        Dim funcRtn As String
        Dim baseUrl As String = "http://localhost:5025/api/"
        baseUrl = "http://203.0.113.10:35795/obnezo-webapi/api/"

        ' ShowDialog requires an STA thread, and the blocking waits that follow hold that same
        ' thread until each request completes.
        Dim ofd As OpenFileDialog = New OpenFileDialog()
        If ofd.ShowDialog() = DialogResult.OK Then
            Dim filePath = ofd.FileName

            Dim respFromServ As String = String.Empty
            Dim httpClient = New HttpClient()
            Dim metaDataHeader = "NgApi-Metadata"
            Dim metaDataContent As String = JsonConvert.SerializeObject(New Dictionary(Of String, String) From {
                {"UserName", "zalvonex"},
                {"DeviceID", "mydevID"},
                {"AppName", "ObneZo"},
                {"Action", "Test"}
            })
            httpClient.DefaultRequestHeaders.Add(metaDataHeader, metaDataContent)
            httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & jwtAuthToken)

            Dim url As String = ""
            ' Only this branch returns from inside the Using blocks, which disposes the stream and
            ' the form before the value leaves. The data branch below runs only when bolFile is
            ' False.
            If bolFile Then
                url = baseUrl + "Geo/GpxUploadFile"

                Using fileStream = File.OpenRead(filePath)
                    Using multipartContent = New MultipartFormDataContent
                        Dim fileContent = New StreamContent(fileStream)
                        fileContent.Headers.ContentType = New System.Net.Http.Headers.MediaTypeHeaderValue("application/octet-stream")
                        multipartContent.Add(fileContent, "file", System.IO.Path.GetFileName(filePath))
                        ' This branch has no Try, so a failed post throws an AggregateException to
                        ' the caller instead of returning.
                        Dim pp = httpClient.PostAsync(url, multipartContent)
                        pp.Wait()

                        Dim res As HttpResponseMessage = pp.Result
                        If res.IsSuccessStatusCode Then
                            Dim appEUI As Task(Of String) = res.Content.ReadAsStringAsync()
                            appEUI.Wait()
                            respFromServ = appEUI.Result
                        Else
                            ' Logs the numeric status and still returns the body, so callers must
                            ' inspect the text to tell an error from a result.
                            Console.WriteLine("Request failed with status: " & res.StatusCode)
                            Dim appEUI As Task(Of String) = res.Content.ReadAsStringAsync()
                            appEUI.Wait()
                            respFromServ = appEUI.Result
                        End If

                        funcRtn = respFromServ
                        Return funcRtn
                    End Using
                End Using

            End If

            url = baseUrl + "Geo/GpxUploadData"

            ' Serializing a plain string produces a JSON string literal. File text a"b becomes
            ' "a\"b", with surrounding quotes and escapes, and that literal is the request body.
            Dim strFile = JsonConvert.SerializeObject(System.IO.File.ReadAllText(filePath))
            Dim httpContent = New StringContent(strFile, Encoding.UTF8, "application/json")

            ' Any exception in this branch is caught with no action, leaving funcRtn unassigned,
            ' so the function returns Nothing.
            Try
                Dim pp = httpClient.PostAsync(url, httpContent)
                pp.Wait()

                Dim res As HttpResponseMessage = pp.Result
                If res.IsSuccessStatusCode Then
                    Dim appEUI As Task(Of String) = res.Content.ReadAsStringAsync()
                    appEUI.Wait()
                    respFromServ = appEUI.Result
                Else
                    Console.WriteLine("Request failed with status: " & res.StatusCode)
                    Dim appEUI As Task(Of String) = res.Content.ReadAsStringAsync()
                    appEUI.Wait()
                    respFromServ = appEUI.Result
                End If

                funcRtn = respFromServ

            Catch ex As Exception

            End Try

        End If

        Return funcRtn

    End Function

    ''' <summary>
    ''' Fetches one table's data with a GET on Stammdaten/Data/{tableName}/ and returns the body, or
    ''' an empty string on an error status. String.Format inserts tableName as given, e.g. Orders
    ''' gives a path ending in Data/Orders/. There is no Try, so a failed request reaches the caller
    ''' as an AggregateException.
    ''' </summary>
    Public Shared Function getTableData(jwtAuthToken As String, tableName As String) As String
        Dim funcRtn As String = ""

        Dim httpClient = New HttpClient()
        Dim metaDataHeader = "NgApi-Metadata"
        Dim metaDataContent As String = JsonConvert.SerializeObject(New Dictionary(Of String, String) From {
                {"UserName", "zalvonex"},
                {"DeviceID", "mydevID"},
                {"AppName", "ObneZo"},
                {"Action", "Test"}
            })
        httpClient.DefaultRequestHeaders.Add(metaDataHeader, metaDataContent)
        httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & jwtAuthToken)

        Dim url = String.Format("http://203.0.113.10:35795/obnezo-webapi/api/Stammdaten/Data/{0}/", tableName)

        Dim pp = httpClient.GetAsync(url)
        pp.Wait()

        Dim res As HttpResponseMessage = pp.Result
        If res.IsSuccessStatusCode Then
            Dim appEUI As Task(Of String) = res.Content.ReadAsStringAsync()
            appEUI.Wait()
            funcRtn = appEUI.Result
        Else
            ' On an error status the body is discarded and only the numeric status is written to
            ' the console.
            Console.WriteLine("Request failed with status: " & res.StatusCode)
        End If

        Return funcRtn

    End Function

    ''' <summary>
    ''' Logs in with the default app name NG, then reads GetHabDataMain with that token. Returns the
    ''' body, or an empty string on an error status.
    ''' </summary>
    Public Shared Function TestGetHab() As String
        Dim funcRtn As String = ""

        Dim httpClient = New HttpClient()
        Dim metaDataHeader = "NgApi-Metadata"

        Dim metaDatarequestContent As New Dictionary(Of String, String)
        metaDatarequestContent.Add("UserName", "zalvonex")
        metaDatarequestContent.Add("DeviceID", "mydevID")
        metaDatarequestContent.Add("AppName", "ObneZo")
        metaDatarequestContent.Add("Action", "Test")

        ' The token is not checked. If the login fails the GET still goes out, and a refusal shows
        ' up only as an empty return value.
        Dim bearerToken = getLoginToken("zalvonex", "YOUR_PASSWORD")

        Dim metaDataContent = JsonConvert.SerializeObject(metaDatarequestContent)
        httpClient.DefaultRequestHeaders.Add(metaDataHeader, metaDataContent)
        httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & bearerToken)

        Dim url = urlService + "/api/Hab/GetHabDataMain"

        Dim pp = httpClient.GetAsync(url)
        pp.Wait()

        Dim res As HttpResponseMessage = pp.Result
        If res.IsSuccessStatusCode Then
            Dim appEUI As Task(Of String) = res.Content.ReadAsStringAsync()
            appEUI.Wait()
            funcRtn = appEUI.Result
        Else
            Console.WriteLine("Request failed with status: " & res.StatusCode)
        End If

        Return funcRtn

    End Function
    ''' <summary>
    ''' Posts the JSON text of a fixed local file to Hab/UploadHab and returns the response body for
    ''' success and error statuses alike. The login request is made before the file is read, so a
    ''' missing file throws only after a token has been fetched.
    ''' </summary>
    Public Shared Function UploadHab() As String
        Dim funcRtn As String = ""

        Dim httpClient = New HttpClient()
        Dim metaDataHeader = "NgApi-Metadata"

        Dim metaDatarequestContent As New Dictionary(Of String, String)
        metaDatarequestContent.Add("UserName", "zalvonex")
        metaDatarequestContent.Add("DeviceID", "mydevID")
        metaDatarequestContent.Add("AppName", "ObneZo")
        metaDatarequestContent.Add("Action", "Test")

        Dim bearerToken = getLoginToken("zalvonex", "YOUR_PASSWORD")

        Dim metaDataContent = JsonConvert.SerializeObject(metaDatarequestContent)
        httpClient.DefaultRequestHeaders.Add(metaDataHeader, metaDataContent)
        httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & bearerToken)

        Dim url = urlService + "/api/Hab/UploadHab"

        ' The file text is sent unchanged as the JSON body, without being parsed or checked first.
        Dim jsonContent = IO.File.ReadAllText("C:\Users\zalvonex\Downloads\uploadHAB_20_20260824_113438.json")
        Dim httpContent = New StringContent(jsonContent, Encoding.UTF8, "application/json")

        Dim pp = httpClient.PostAsync(url, httpContent)
        pp.Wait()

        Dim res As HttpResponseMessage = pp.Result
        If res.IsSuccessStatusCode Then
            Dim appEUI As Task(Of String) = res.Content.ReadAsStringAsync()
            appEUI.Wait()
            funcRtn = appEUI.Result
        Else
            Console.WriteLine("Request failed with status: " & res.StatusCode)
            Dim appEUI As Task(Of String) = res.Content.ReadAsStringAsync()
            appEUI.Wait()
            funcRtn = appEUI.Result
        End If

        Return funcRtn
    End Function


    ''' <summary>
    ''' Runs the same sequence as UploadHab against Hab/DeleteHabData, with its body taken from
    ''' another fixed local file. The request carries nothing but that file's text and the two
    ''' headers.
    ''' </summary>
    Public Shared Function DeleteHab() As String
        Dim funcRtn As String = ""

        Dim httpClient = New HttpClient()
        Dim metaDataHeader = "NgApi-Metadata"

        Dim metaDatarequestContent As New Dictionary(Of String, String)
        metaDatarequestContent.Add("UserName", "zalvonex")
        metaDatarequestContent.Add("DeviceID", "mydevID")
        metaDatarequestContent.Add("AppName", "ObneZo")
        metaDatarequestContent.Add("Action", "Test")

        Dim bearerToken = getLoginToken("zalvonex", "YOUR_PASSWORD")

        Dim metaDataContent = JsonConvert.SerializeObject(metaDatarequestContent)
        httpClient.DefaultRequestHeaders.Add(metaDataHeader, metaDataContent)
        httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & bearerToken)

        Dim url = urlService + "/api/Hab/DeleteHabData"

        Dim jsonContent = IO.File.ReadAllText("C:\Users\zalvonex\Downloads\WebApi\delHAB_XXX.json")

        Dim httpContent = New StringContent(jsonContent, Encoding.UTF8, "application/json")

        Dim pp = httpClient.PostAsync(url, httpContent)
        pp.Wait()

        Dim res As HttpResponseMessage = pp.Result
        If res.IsSuccessStatusCode Then
            Dim appEUI As Task(Of String) = res.Content.ReadAsStringAsync()
            appEUI.Wait()
            funcRtn = appEUI.Result
        Else
            ' As in UploadHab, the numeric status goes to the console and the error body is still
            ' returned to the caller.
            Console.WriteLine("Request failed with status: " & res.StatusCode)
            Dim appEUI As Task(Of String) = res.Content.ReadAsStringAsync()
            appEUI.Wait()
            funcRtn = appEUI.Result
        End If

        Return funcRtn
    End Function

End Class
