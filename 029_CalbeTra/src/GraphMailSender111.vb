' Sends one fixed test email through Microsoft Graph using the OAuth client-credentials flow. A
' token is first obtained from the Microsoft identity platform token endpoint. It is then passed
' as a bearer token to the sendMail endpoint of the mailbox named in SEND_AS_EMAIL. Both public
' entry points run these two steps in that order, because the send needs the token string the
' first step returns. Failures are written to the console and returned as False or Nothing rather
' than thrown.
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports System.Text.Json

Public Class GraphMailSender111

    ' Konfigurácia - na mailserver sa používa nasledovná konfigurácia: 

    Private Const APP_ID As String = "YOUR_APP_ID" ' Aplikaciá ID
    ''' <summary>
    ''' The app ID, secret and tenant together form the token request, while the sender address
    ''' selects the mailbox in the sendMail URL.
    ''' </summary>
    Private Const APP_SECRET As String = "YOUR_APP_SECRET" ' Secret
    Private Const TENANT_ID As String = "YOUR_TENANT_ID" ' Directory - tenantný identifikátor
    Private Const SEND_AS_EMAIL As String = "mailer@sender.example"

    ' ASYNC verzia - RECOMMENDED!
    Public Async Function SendEmailAsync() As Task(Of Boolean)
        Try
            Dim token As String = Await GetAccessTokenAsync()
            ' GetAccessTokenAsync returns Nothing on any non-success status or exception, so this
            ' check stops before a send is attempted without a token.
            If String.IsNullOrEmpty(token) Then
                Console.WriteLine("CHYBA: Nepodarilo sa získať token")
                Return False
            End If

            Console.WriteLine("✓ Token získaný")

            Dim success As Boolean = Await SendMailViaGraphAsync(token)

            If success Then
                Console.WriteLine("Email úspešne odoslaný!")
            Else
                Console.WriteLine("Email sa nepodarilo odoslať")
            End If
            Return success

        Catch ex As Exception
            Console.WriteLine("CHYBA: " & ex.ToString())
            Return False
        End Try
    End Function

    ' Získa OAuth access token
    Private Async Function GetAccessTokenAsync() As Task(Of String)
        Try
            Using client As New HttpClient()
                Dim url As String = $"https://login.microsoftonline.com/{TENANT_ID}/oauth2/v2.0/token"

                Dim parameters As New Dictionary(Of String, String) From {
                {"client_id", APP_ID},
                {"client_secret", APP_SECRET},
                {"scope", "https://graph.microsoft.com/.default"},
                {"grant_type", "client_credentials"}
            }

                Dim content As New FormUrlEncodedContent(parameters)
                Dim response As HttpResponseMessage = Await client.PostAsync(url, content)
                ' The body is read before the status check so that it can be logged as the error
                ' text on failure; on success only its access_token property is used.
                Dim jsonResponse As String = Await response.Content.ReadAsStringAsync()

                If response.IsSuccessStatusCode Then
                    Dim doc As JsonElement = JsonDocument.Parse(jsonResponse).RootElement
                    Return doc.GetProperty("access_token").GetString()
                Else
                    Console.WriteLine("Token Error: " & jsonResponse)
                    Return Nothing
                End If
            End Using
        Catch ex As Exception
            Console.WriteLine("GetAccessToken Error: " & ex.Message)
            Return Nothing
        End Try
    End Function

    ' Odošle email cez Microsoft Graph
    Private Async Function SendMailViaGraphAsync(accessToken As String) As Task(Of Boolean)
        Try
            Using client As New HttpClient()
                ' The bearer header is set on this client's defaults, which is enough because the
                ' client lives only for this one request.
                client.DefaultRequestHeaders.Add("Authorization", "Bearer " & accessToken)

                Dim url As String = $"https://graph.microsoft.com/v1.0/users/{SEND_AS_EMAIL}/sendMail"

                ' Vytvorenie správy
                ' Adresáti - musia byť v {"emailAddress": {"address": "..."}} formáte
                Dim json As String = JsonSerializer.Serialize(New With {
    .message = New With {
        .subject = "TEST Email z VB.NET",
        .body = New With {
            .contentType = "Text",
            .content = "Toto je testovací email poslaný cez Microsoft Graph API."
        },
        .toRecipients = New Object() {
            New With {.emailAddress = New With {.address = "recipient@mail.example"}}
        },
        .ccRecipients = New Object() {
            New With {.emailAddress = New With {.address = "copy@mail.example"}}
        }
    },
    .saveToSentItems = True
}, New JsonSerializerOptions() With {
      .PropertyNamingPolicy = JsonNamingPolicy.CamelCase,
          .WriteIndented = False
      })

            Dim requestContent As New StringContent(json, Encoding.UTF8, "application/json")

                Dim response As HttpResponseMessage = Await client.PostAsync(url, requestContent)

                ' Any success status counts as sent, and the response body is read only on failure
                ' so that the status code and error text can be logged.
                If response.IsSuccessStatusCode Then
                    Return True
                Else
                    Dim errorContent As String = Await response.Content.ReadAsStringAsync()
                    Console.WriteLine($"SendMail Error ({response.StatusCode}): {errorContent}")
                    Return False
                End If
            End Using
        Catch ex As Exception
            Console.WriteLine("SendMail Error: " & ex.Message)
            Return False
        End Try
    End Function

    ' SYNCHRONNA verzia - iba pre .NET 4.8 alebo ako fallback
    Public Function SendEmailSync() As Boolean
        Try
            ' Each async step runs on a thread-pool thread, and .Result blocks until it finishes.
            ' The token is not checked here, so a Nothing token goes on to the send, which then
            ' returns False when Graph rejects the request.
            Dim tokenTask As Task(Of String) = Task.Run(Async Function() Await GetAccessTokenAsync())
            Dim token As String = tokenTask.Result

            Dim sendTask As Task(Of Boolean) = Task.Run(Async Function() Await SendMailViaGraphAsync(token))
            Dim success As Boolean = sendTask.Result

            If success Then
                Console.WriteLine("Email úspešne odoslaný!")
            Else
                Console.WriteLine("Email sa nepodarilo odoslať")
            End If
            Return success

        Catch ex As Exception
            Console.WriteLine("CHYBA: " & ex.ToString())
            Return False
        End Try
    End Function

End Class
