' Looks up company master data for an address form by asking an AI tool service to search the web
' for a short name, optionally narrowed by an address category. SearchCompanyAsync sends a fixed
' system prompt, the user text and two tool definitions, then ExtractData pulls the JSON result
' out of the reply and MapCandidate turns each entry into a C_AdrPrefillResult. A single candidate
' is taken directly, while several go to a selection dialog. The chosen entry then gets its logo
' bytes from DownloadLogoAsync, which uses one static HttpClient for every call. Register hooks
' IsAvailable and SearchCompanyAsync into the two C_FormAction delegates, and every run that gets
' past the availability and disclaimer checks is written to the tool audit.
Option Strict On
Option Explicit On
Option Infer Off

Imports ObneZo.WfpAI_Service
Imports ObneZo.WfpAI_Entity
Imports Newtonsoft.Json.Linq
Imports CalneRio

''' <summary>
''' Adress-Stammdatenvorbelegung (Recherche) über C_FormAction.AIAdrPrefillProvider.
''' Sucht per Gallebex-Websuche anhand der Kurzbezeichnung (+ Adresskategorie bei mehreren Treffern)
''' eine Firma und liefert die gefundenen Stammdaten als C_AdrPrefillResult zurück.
''' Interaktiv: mehrere Treffer (bis 10) werden in F_AI_AdrAuswahl zur Auswahl
''' präsentiert; ein eindeutiger Treffer geht direkt an die Aufrufstelle. Erforderlich: Provider Gallebex
''' + API-Key, web_search-Tool. Jeder Aufruf wird über C_AI_ToolAudit auditiert.
''' </summary>
Public Class C_AI_AdrSearch

    ''' <summary>
    ''' Only assigns method references and calls nothing; running it again overwrites both delegates
    ''' with the same targets.
    ''' </summary>
    Public Shared Sub Register()
        C_FormAction.AIAdrPrefillAvailable = AddressOf IsAvailable
        C_FormAction.AIAdrPrefillProvider = AddressOf SearchCompanyAsync
    End Sub

    ''' <summary>
    ''' Verfügbarkeit: Gallebex als Provider mit API-Key, Recht HIZ_AI sichtbar und nicht Read-Only.
    ''' </summary>
    Public Shared Function IsAvailable() As Boolean
        ' Any exception while reading configuration or rights yields False, so a broken setup
        ' hides the feature instead of failing the caller.
        Try
            ' The checks stop at the first failure, and all four must pass: provider Gallebex, a
            ' non-blank API key, and a node HIZ_AI that is visible and not read-only.
            If AIConfig.Instance.SelectedProvider <> AIProviderType.Gallebex Then Return False
            If String.IsNullOrWhiteSpace(AIConfig.Instance.GallebexApiKey) Then Return False
            ' Visibility alone is not enough, because a visible but read-only HIZ_AI node still
            ' returns False at the next check.
            If Not LanviVo.C_Rights.IsNodeVisible("HIZ_AI") Then Return False
            If LanviVo.C_Rights.IsNodeReadOnly("HIZ_AI") Then Return False
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Tool-Definitionen: web_search (Anthropic Server-Tool, pro Call max. 5 Suchen) plus
    ''' return_address_data (akzeptiert ein Array "treffer" mit bis zu 10 Firmen).
    ''' </summary>
    Private Shared Function BuildTools() As List(Of AIToolDefinition)

        Dim lWebSearchDef As New AIToolDefinition With {
            .Name = "web_search"
        }
        ' The search tool carries this raw object instead of an input schema, so its type, name
        ' and max_uses are given here directly.
        lWebSearchDef.RawDefinition = New JObject From {
            {"type", "web_search_20250305"},
            {"name", "web_search"},
            {"max_uses", 5}
        }

        ' Each of the 19 fields per entry is required but typed string-or-null, so the model must
        ' emit every key and uses null for unknown values, which JStr later turns into empty
        ' strings. Coordinates are strings too, so Latitude and Longitude receive text such as
        ' "47.7376". These keys must stay identical to the ones read in MapCandidate and named in
        ' BuildSystemPrompt.
        Dim lReturnDef As New AIToolDefinition("return_address_data",
            "Liefert die per Websuche gefundenen Firmen-Stammdaten strukturiert zurück. IMMER als letzter Schritt aufrufen; unbekannte Felder = null.",
            JObject.Parse("
        {
          ""type"": ""object"",
          ""properties"": {
            ""treffer"": {
              ""type"": ""array"",
              ""maxItems"": 10,
              ""description"": ""Gefundene Firmen: bei eindeutigem Treffer genau eine, bei mehreren passenden Firmen bis zu 10 Kandidaten, sonst leer"",
              ""items"": {
          ""type"": ""object"",
          ""properties"": {
            ""name"":           { ""type"": [""string"", ""null""], ""description"": ""Firmenname ohne Rechtsform; bei Einzelpersonen der Nachname"" },
            ""firma"":          { ""type"": [""string"", ""null""], ""description"": ""Vollständiger Firmenwortlaut mit Rechtsform lt. Impressum"" },
            ""anrede"":         { ""type"": [""string"", ""null""], ""description"": ""Nur bei Einzelpersonen/Einzelunternehmen: Herr/Frau, sonst null"" },
            ""vorname"":        { ""type"": [""string"", ""null""], ""description"": ""Nur bei Einzelpersonen/Einzelunternehmen: Vorname des Inhabers lt. Impressum, sonst null"" },
            ""strasse"":        { ""type"": [""string"", ""null""], ""description"": ""Straße und Hausnummer"" },
            ""postfach"":       { ""type"": [""string"", ""null""], ""description"": ""Postfach, nur wenn angegeben"" },
            ""ortsteil"":       { ""type"": [""string"", ""null""], ""description"": ""Ortsteil/Stadtteil, nur wenn angegeben"" },
            ""plz"":            { ""type"": [""string"", ""null""], ""description"": ""Postleitzahl"" },
            ""ort"":            { ""type"": [""string"", ""null""], ""description"": ""Ort"" },
            ""nation_name_de"": { ""type"": [""string"", ""null""], ""description"": ""Land auf Deutsch, z.B. Österreich"" },
            ""nation_iso2"":    { ""type"": [""string"", ""null""], ""description"": ""Land als ISO-3166-1 alpha-2, z.B. AT"" },
            ""telefon"":        { ""type"": [""string"", ""null""], ""description"": ""Zentrale Telefonnummer, international"" },
            ""telefax"":        { ""type"": [""string"", ""null""], ""description"": ""Faxnummer, nur wenn angegeben"" },
            ""mobil"":          { ""type"": [""string"", ""null""], ""description"": ""Zentrale Mobilnummer, nur wenn angegeben"" },
            ""email"":          { ""type"": [""string"", ""null""], ""description"": ""Zentrale E-Mail-Adresse"" },
            ""lat"":            { ""type"": [""string"", ""null""], ""description"": ""Breitengrad Firmensitz, WGS84 Dezimalgrad mit Punkt, z.B. 47.7376 – nur wenn belegt"" },
            ""lon"":            { ""type"": [""string"", ""null""], ""description"": ""Längengrad Firmensitz, WGS84 Dezimalgrad mit Punkt, z.B. 13.0925 – nur wenn belegt"" },
            ""logo_url"":       { ""type"": [""string"", ""null""], ""description"": ""Direkte URL zur Logo-Bilddatei der Firma (PNG/JPG, keine HTML-Seite), sonst null"" },
            ""quelle"":         { ""type"": [""string"", ""null""], ""description"": ""URL der Hauptquelle (Impressum/Kontaktseite)"" }
          },
          ""required"": [""name"", ""firma"", ""anrede"", ""vorname"", ""strasse"", ""postfach"", ""ortsteil"", ""plz"", ""ort"", ""nation_name_de"", ""nation_iso2"", ""telefon"", ""telefax"", ""mobil"", ""email"", ""lat"", ""lon"", ""logo_url"", ""quelle""]
              }
            }
          },
          ""required"": [""treffer""]
        }"))

        ' New definitions are built on every call, so no tool object is shared between requests.
        Return New List(Of AIToolDefinition) From {
            lWebSearchDef, lReturnDef
        }

    End Function

    ''' <summary>
    ''' The prose repeats the schema rules: null for anything uncertain, one entry for a clear
    ''' match, up to 10 candidates otherwise, and an empty list only when nothing fits. A change to
    ''' field names or to the limit of 10 needs the same change in BuildTools and in the cap in
    ''' SearchCompanyAsync.
    ''' </summary>
    Private Shared Function BuildSystemPrompt() As String
        Return "Du bist ein Recherche-Assistent für Firmen-Stammdaten einer Forstwirtschafts-Software. " &
            "Der Benutzer nennt dir die Kurzbezeichnung einer Firma und gegebenenfalls die Adresskategorie " &
            "(z.B. Transporteur, Kunde, Waldbesitzer) – nutze die Kategorie, um bei mehreren Treffern die " &
            "passende Firma zu wählen (Transporteur = Spedition/Frächter usw.). " &
            "Suche mit web_search nach dieser Firma. Die Firmen stammen hauptsächlich aus dem DACH-Raum (Österreich, " &
            "Deutschland, Schweiz), gelegentlich aus dessen Nachbarländern, selten von weiter weg – gewichte Treffer " &
            "entsprechend. Häufig forst- und holzwirtschaftliches Umfeld. Bevorzuge die offizielle Firmenwebsite, " &
            "insbesondere Impressum bzw. Kontaktseite. " &
            "Rufe am Ende IMMER das Werkzeug return_address_data auf und fülle ALLE Felder, die du sicher belegen kannst. " &
            "Setze jedes Feld, das du nicht sicher belegen kannst, auf null – NIEMALS raten oder erfinden. " &
            "Telefon-/Fax-/Mobilnummern im internationalen Format (+43 ..., +49 ..., +41 ...). " &
            "Zentrale E-Mail-Adresse der Firma (z.B. office@, info@), keine personenbezogenen Adressen. " &
            "anrede und vorname nur bei Einzelpersonen bzw. Einzelunternehmen (Inhaber lt. Impressum), bei Gesellschaften null. " &
            "Geokoordinaten (lat/lon) des Firmensitzes nur angeben, wenn sie aus einer Quelle belegt sind (z.B. Karteneintrag) – " &
            "WGS84 Dezimalgrad mit Punkt als Dezimaltrenner, sonst null. " &
            "logo_url nur, wenn du eine direkte URL zu einer Logo-BILDDATEI der Firma kennst (endet z.B. auf .png/.jpg oder ist " &
            "ein Bild-Link von der Firmenwebsite) – niemals eine HTML-Seite. " &
            "Ist der Treffer eindeutig, liefere GENAU EINEN Eintrag in treffer. " &
            "Gibt es mehrere Firmen, die zur Kurzbezeichnung passen (z.B. gleichnamige Firmen an verschiedenen Orten), " &
            "liefere bis zu 10 Kandidaten – jeweils mit allen sicher belegbaren Feldern, damit der Benutzer auswählen kann. " &
            "Ist der Suchbegriff eine Gattungsbezeichnung statt eines Firmennamens (z.B. 'Forstunternehmen'), liefere die " &
            "10 relevantesten Firmen unter Berücksichtigung von Adresskategorie und Region – nicht mehr. " &
            "Nur wenn du gar keine passende Firma findest, liefere eine leere treffer-Liste."
    End Function

    ''' <summary>
    ''' Zieht die Ergebnisdaten aus der Antwort. Bevorzugt den tool_use-Block von
    ''' return_address_data; Fallback: JSON-Objekt im Antworttext.
    ''' </summary>
    Private Shared Function ExtractData(pResponse As AIResponse) As JObject

        ' Tool calls are checked first. A matching call whose InputJson fails to parse is skipped,
        ' and the loop tries any further return_address_data call before it falls back to the
        ' reply text.
        If pResponse.ToolCalls IsNot Nothing Then
            For Each lCall As AIToolCall In pResponse.ToolCalls
                If String.Equals(lCall.Name, "return_address_data", StringComparison.OrdinalIgnoreCase) Then
                    Try
                        Return JObject.Parse(lCall.InputJson)
                    Catch ex As System.Exception
                        ' weiter zum Fallback
                    End Try
                End If
            Next
        End If

        ' The fallback takes the text from the first "{" to the last "}", so "Result:
        ' {"treffer":[]} end" yields {"treffer":[]}. Other braces in the surrounding prose make
        ' the parse fail, and the method then returns Nothing.
        Dim lContent As String = If(pResponse.Content, "")
        Dim lStart As Integer = lContent.IndexOf("{"c)
        Dim lEnd As Integer = lContent.LastIndexOf("}"c)
        ' lEnd > lStart rules out a reply with no braces, and one whose last closing brace comes
        ' before the first opening brace.
        If lStart >= 0 AndAlso lEnd > lStart Then
            Try
                Return JObject.Parse(lContent.Substring(lStart, lEnd - lStart + 1))
            Catch ex As System.Exception
                ' nichts extrahierbar
            End Try
        End If

        ' Nothing means that neither source gave a JSON object, and the caller treats that as a
        ' successful "not found", not as an error.
        Return Nothing

    End Function

    ''' <summary>
    ''' Bildet ein JObject auf C_AdrPrefillResult ab (ohne Meta-Felder IsSuccess/ErrorMessage).
    ''' </summary>
    Private Shared Function MapCandidate(pData As JObject) As C_AdrPrefillResult
        ' Only the data fields are filled. IsSuccess, NotFound, ErrorMessage and LogoBytes keep
        ' their defaults until SearchCompanyAsync sets them on the chosen candidate.
        Return New C_AdrPrefillResult With {
            .Name = JStr(pData, "name"),
            .Firma = JStr(pData, "firma"),
            .Anrede = JStr(pData, "anrede"),
            .Vorname = JStr(pData, "vorname"),
            .Strasse = JStr(pData, "strasse"),
            .Postfach = JStr(pData, "postfach"),
            .Ortsteil = JStr(pData, "ortsteil"),
            .PLZ = JStr(pData, "plz"),
            .Ort = JStr(pData, "ort"),
            .NationNameDe = JStr(pData, "nation_name_de"),
            .NationIso2 = JStr(pData, "nation_iso2"),
            .Telefon = JStr(pData, "telefon"),
            .Telefax = JStr(pData, "telefax"),
            .Mobil = JStr(pData, "mobil"),
            .Email = JStr(pData, "email"),
            .Latitude = JStr(pData, "lat"),
            .Longitude = JStr(pData, "lon"),
            .LogoUrl = JStr(pData, "logo_url"),
            .Quelle = JStr(pData, "quelle")
        }
    End Function

    ''' <summary>
    ''' A missing key and a JSON null both become "", so callers test for empty strings instead of
    ''' Nothing.
    ''' </summary>
    Private Shared Function JStr(pData As JObject, pKey As String) As String
        Dim lToken As JToken = pData(pKey)
        If lToken Is Nothing OrElse lToken.Type = JTokenType.Null Then Return ""
        ' A string token gives its raw text without quotes, trimmed, so "  Wien " arrives as
        ' "Wien".
        Return lToken.ToString().Trim()
    End Function

    ''' <summary>
    ''' 2 * 1024 * 1024 = 2,097,152 bytes. A larger body is discarded after it has been fully read;
    ''' it is not cut off while streaming.
    ''' </summary>
    Private Const LOGO_MAX_BYTES As Integer = 2 * 1024 * 1024
    ''' <summary>
    ''' Being Shared ReadOnly, this client lives for the whole process and serves every logo
    ''' download, with 15 seconds allowed per request.
    ''' </summary>
    Private Shared ReadOnly LogoHttpClient As New System.Net.Http.HttpClient With {
        .Timeout = TimeSpan.FromSeconds(15)
    }

    ''' <summary>
    ''' Lädt das Firmenlogo von der ermittelten URL (keine HTML-Seite) und liefert die Bytes zurück,
    ''' Nothing bei Fehler/Timeout/ungültigem Bild-Header. Fail-safe – das Lookup liefert sonst ohne Logo zurück.
    ''' </summary>
    Private Shared Async Function DownloadLogoAsync(pUrl As String, ct As Threading.CancellationToken) As Task(Of Byte())
        ' An empty LogoUrl, which is also what a JSON null becomes, skips the download entirely.
        If pUrl = "" Then Return Nothing
        Try
            Dim lUri As Uri = Nothing
            ' A relative or malformed URL returns Nothing before any request is made.
            If Not Uri.TryCreate(pUrl, UriKind.Absolute, lUri) Then Return Nothing
            ' Only http and https pass; file, ftp and any other scheme are refused.
            If lUri.Scheme <> Uri.UriSchemeHttp AndAlso lUri.Scheme <> Uri.UriSchemeHttps Then Return Nothing

            ' A non-success status makes EnsureSuccessStatusCode throw, and the general catch
            ' turns that into Nothing.
            Dim lBytes As Byte() = Await (Await LogoHttpClient.GetAsync(lUri, ct)).EnsureSuccessStatusCode().Content.ReadAsByteArrayAsync()
            ' An empty body and a body above LOGO_MAX_BYTES are both dropped.
            If lBytes Is Nothing OrElse lBytes.Length = 0 OrElse lBytes.Length > LOGO_MAX_BYTES Then
                Return Nothing
            End If

            ' Validierung: Bildheader prüfen, damit keine HTML-Seite angenommen wird
            Using lStream As New System.IO.MemoryStream(lBytes)
                ' Image.FromStream throws for data it cannot decode as an image, such as an HTML
                ' page. The image serves only as this check and is disposed, while the unchanged
                ' bytes are returned.
                Using lImage As System.Drawing.Image = System.Drawing.Image.FromStream(lStream)
                    ' Header ok → Rohbytes weiterreichen
                    Return lBytes
                End Using
            End Using
        Catch ex As OperationCanceledException When ct.IsCancellationRequested
            ' Only a cancellation requested through ct is passed on. An HttpClient timeout also
            ' raises an OperationCanceledException, but ct is not cancelled then, so it reaches
            ' the next catch and yields Nothing.
            Throw
        Catch ex As System.Exception
            ' Every other failure means "no logo", and the selected company is still returned.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Führt die Stammdatenrecherche aus: Suche mit web_search, Kandidaten per return_address_data.
    ''' Bis zu 10 Kandidaten; ein eindeutiger Treffer geht direkt zurück, sonst Auswahlmaske.
    ''' Fehlertoleranz: Fehler → IsSuccess=False + ErrorMessage; ein Abbruch wird weitergereicht. Audit über C_AI_ToolAudit.
    ''' </summary>
    Public Shared Async Function SearchCompanyAsync(pKurzbezeichnung As String, pKategorie As String, ct As Threading.CancellationToken) As Task(Of C_AdrPrefillResult)

        ' lResult is the object the Finally block audits. It carries the failure or not-found
        ' state until a chosen candidate replaces it.
        Dim lResult As New C_AdrPrefillResult()
        ' This return and the disclaimer return below come before the Try, so neither produces an
        ' audit entry.
        If Not IsAvailable() Then
            lResult.ErrorMessage = WfpLocCore.C_Loc.MeldungText("FE-G1-25")
            Return lResult
        End If
        ' A declined disclaimer is reported as success with NotFound, the same as an empty search,
        ' not as an error.
        If Not C_AI.ShowDisclaimerMesagebox() Then
            lResult.IsSuccess = True
            lResult.NotFound = True
            Return lResult
        End If

        ' Timing starts after both checks, so the audited duration covers service creation, the AI
        ' call, the selection dialog and the logo download.
        Dim lSw As Stopwatch = Stopwatch.StartNew()
        Dim lSearchCount As Integer = 0
        Dim lFoundCount As Integer = 0

        Try
            ' The default service must also implement IAIToolService; otherwise no tool-based
            ' request can be made, and an error message is returned.
            Dim lService As IAIToolService = TryCast(WfpAI_Service.AIServiceFactory.CreateDefaultService(), IAIToolService)
            If lService Is Nothing Then
                lResult.ErrorMessage = WfpLocCore.C_Loc.MeldungText("FE-AI-07")
                Return lResult
            End If

            ' A Nothing short name throws here, and the general catch turns that into
            ' ErrorMessage. Example: "Huber" with category "Transporteur" becomes two lines,
            ' "Firma (Kurzbezeichnung): Huber" and "Adresskategorie im Programm: Transporteur".
            Dim lUserText As String = "Firma (Kurzbezeichnung): " & pKurzbezeichnung.Trim()
            If Not String.IsNullOrWhiteSpace(pKategorie) Then
                lUserText &= Environment.NewLine & "Adresskategorie im Programm: " & pKategorie.Trim()
            End If
            Dim lMessages As New List(Of ConversationMessage) From {
                New ConversationMessage("user", lUserText)
            }

            ' The prompt and the tools are built fresh for each call, and ct is passed on to the
            ' service.
            Dim lResponse As AIResponse = Await lService.GetResponseWithToolsAsync(BuildSystemPrompt(), lMessages, BuildTools(), ct)

            ' A failed response passes the service's own message through unchanged.
            If Not lResponse.IsSuccess Then
                lResult.ErrorMessage = lResponse.ErrorMessage
                Return lResult
            End If

            ' The search count only feeds the audit. It is read before extraction, so a not-found
            ' result still logs how many searches were used.
            If lResponse.Metadata.ContainsKey("web_search_requests") Then
                lSearchCount = CInt(lResponse.Metadata("web_search_requests"))
            End If

            Dim lData As JObject = ExtractData(lResponse)
            If lData Is Nothing Then
                lResult.IsSuccess = True
                lResult.NotFound = True
                Return lResult
            End If

            Dim lCandidates As New List(Of C_AdrPrefillResult)()
            ' With a treffer array, each object entry becomes a candidate and non-object entries
            ' are skipped.
            Dim lArray As JArray = TryCast(lData("treffer"), JArray)
            If lArray IsNot Nothing Then
                For Each lItem As JToken In lArray
                    Dim lObj As JObject = TryCast(lItem, JObject)
                    If lObj IsNot Nothing Then lCandidates.Add(MapCandidate(lObj))
                Next
            ElseIf lData("name") IsNot Nothing Then
                ' Without the array, a top-level object that has a name key is taken as a single
                ' candidate.
                lCandidates.Add(MapCandidate(lData))
            End If

            ' Leere Kandidaten entfernen
            lCandidates.RemoveAll(Function(c) c.Name = "" AndAlso c.Strasse = "" AndAlso c.Ort = "")

            ' Sicherheitskappe
            If lCandidates.Count > 10 Then lCandidates.RemoveRange(10, lCandidates.Count - 10)
            ' The audited count is taken after empty entries are removed and the list is capped.
            ' For example, 13 entries with one that has no name, street or city leave 12, which
            ' the cap reduces to 10.
            lFoundCount = lCandidates.Count

            ' When nothing is left after filtering, the run counts as a successful not-found.
            If lCandidates.Count = 0 Then
                lResult.IsSuccess = True
                lResult.NotFound = True
                Return lResult
            End If

            ' Auswahl: ein eindeutiger Treffer direkt, mehrere über die Auswahlmaske
            Dim lChosen As C_AdrPrefillResult
            ' Exactly one candidate skips the dialog, whatever the model intended.
            If lCandidates.Count = 1 Then
                lChosen = lCandidates(0)
            Else
                ' The dialog runs inside this async method, so the wait for it is part of the
                ' audited time.
                lChosen = F_AI_AdrAuswahl.Run(lCandidates)
                ' A Nothing from the dialog is handled as not found, not as an error.
                If lChosen Is Nothing Then
                    lResult.IsSuccess = True
                    lResult.NotFound = True
                    Return lResult
                End If
            End If

            ' Firmenlogo laden (fail-safe – ausgewählte Firma kommt sonst ohne Logo zurück)
            lChosen.LogoBytes = Await DownloadLogoAsync(lChosen.LogoUrl, ct)

            ' The chosen candidate replaces lResult, so the caller and the Finally audit both see
            ' this object with its logo bytes.
            lChosen.IsSuccess = True
            lResult = lChosen

            Return lResult

        Catch ex As OperationCanceledException
            ' A cancellation from the service call or from the logo download is rethrown. The
            ' Finally block still logs it, with IsSuccess False, because lResult has not been
            ' replaced yet.
            Throw
        Catch ex As System.Exception
            ' Only the exception message reaches the caller, and IsSuccess stays False.
            lResult.ErrorMessage = ex.Message
            Return lResult
        Finally
            lSw.Stop()
            ' Runs on every exit from the Try, including errors and cancellation. "found" is true
            ' only for IsSuccess without NotFound, and candidates and searches stay 0 when the run
            ' stopped before they were set.
            C_AI_ToolAudit.Log(LanviVo.C_SharedData.User_Kurz, "web_search_adr_prefill", "ADR",
                lResult.IsSuccess, lSw.ElapsedMilliseconds,
                New JObject From {{"found", lResult.IsSuccess AndAlso Not lResult.NotFound},
                                  {"candidates", lFoundCount},
                                  {"searches", lSearchCount}})
        End Try

    End Function

End Class
