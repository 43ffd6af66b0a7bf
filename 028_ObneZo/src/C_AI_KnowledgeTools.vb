' Exposes six lookup tools to an AI tool registry: navigation paths, field captions across query
' modules, program messages, knowledge-base articles and a help-portal link. RegisterAll binds
' each tool name and the JSON Schema of its arguments to a private handler, and the registry later
' calls that handler with the parsed argument object. Each handler trims its required string
' argument and throws ArgumentException when it is empty. It then queries its source and returns a
' compact JSON string wrapped in an already completed task. Empty results come back as an empty
' "matches" array plus a "note" that steers the model towards another tool or a rephrased search.
Imports System.Security.Cryptography
Imports System.Text
Imports Newtonsoft.Json.Linq
Imports LanviVo
Imports JaldeRio

Public Class C_AI_KnowledgeTools


	''' <summary>Meldet die Knowledge-Werkzeuge an der Registry an.</summary>
	Public Shared Sub RegisterAll(pRegistry As C_AI_ToolRegistry)
		' The model reads these descriptions and schemas to choose a tool, so their wording steers
		' its behaviour. The argument in each schema's "required" list is the one its handler
		' rejects when empty.
		pRegistry.RegisterTool(
		  New WfpAI_Entity.AIToolDefinition(
		   "get_navigation_path",
		   "Findet Programmbereiche/Funktionen in der Navigation und liefert den Pfad (z.B. 'Logistik > Lieferschein'). Für 'Wo finde ich...?'-Fragen.",
		   JObject.Parse("{""type"":""object"",""properties"":{""searchTerm"":{""type"":""string""}},""required"":[""searchTerm""]}")),
		   AddressOf HandleGetNavigationPath)

		pRegistry.RegisterTool(
		  New WfpAI_Entity.AIToolDefinition(
		   "search_field_dictionary",
		   "Sucht Felder/Spalten über alle abfragbaren Module (lokalisierte Bezeichnung => Modul + columnId). Für 'Was bedeutet Feld X?' und um das richtige Modul für eine Datenfrage zu finden.",
		   JObject.Parse("{""type"":""object"",""properties"":{""searchTerm"":{""type"":""string""},""module"":{""type"":""string"",""description"":""Optional: nur dieses Modul durchsuchen""}},""required"":[""searchTerm""]}")),
		   AddressOf HandleSearchFieldDictionary)

		pRegistry.RegisterTool(
		  New WfpAI_Entity.AIToolDefinition(
		   "explain_message",
		   "Erklärt eine Programm-Meldung: Suche per Meldungsschlüssel (z.B. FE-AD-12) oder per Meldungstext. Liefert den Originaltext und, falls vorhanden, einen Lösungsartikel.",
		   JObject.Parse("{""type"":""object"",""properties"":{""keyOrText"":{""type"":""string""}},""required"":[""keyOrText""]}")),
		   AddressOf HandleExplainMessage)

		pRegistry.RegisterTool(
		  New WfpAI_Entity.AIToolDefinition(
		   "search_knowledge",
		   "Durchsucht die ObneZo-Wissensdatenbank. Immer zuerst hier suchen bevor du Prozessfragen aus eigenem Wissen beantwortest. Jeder Treffer nennt seinen typ - nutze ihn, um den passenden Artikel zu waehlen: PROZESS = Ablauf im Programm (Schritt fuer Schritt), MODUL = eine Maske oder Tabelle, GLOSSAR = Begriff oder Kuerzel, FAQ = erprobtes Vorgehen und Rezepte fuer Auswertungen, MELDUNG = Erklaerung einer Programmmeldung.",
		   JObject.Parse("{""type"":""object"",""properties"":{""searchTerm"":{""type"":""string""}},""required"":[""searchTerm""]}")),
		   AddressOf HandleSearchKnowledge)

		pRegistry.RegisterTool(
		  New WfpAI_Entity.AIToolDefinition(
		   "get_knowledge_article",
		   "Liest einen vollständigen Wissensartikel (Markdown) per topicKey aus search_knowledge.",
		   JObject.Parse("{""type"":""object"",""properties"":{""topicKey"":{""type"":""string""}},""required"":[""topicKey""]}")),
		   AddressOf HandleGetKnowledgeArticle)

		pRegistry.RegisterTool(
		  New WfpAI_Entity.AIToolDefinition(
		   "get_help_portal_link",
		   "Erzeugt einen gültigen Link ins offizielle Hilfeportal (hilfeportal.example) für einen Suchbegriff. Anbieten wenn die Wissensdatenbank keine Antwort hat.",
		   JObject.Parse("{""type"":""object"",""properties"":{""searchTerm"":{""type"":""string""}},""required"":[""searchTerm""]}")),
		   AddressOf HandleGetHelpPortalLink)
	End Sub


	''' <summary>
	''' Filters the navigation snapshot from C_AI_ContextProvider with a case-insensitive substring
	''' match on caption or tag. It keeps the first 15 hits in snapshot order and returns tag and
	''' path for each; for example, "liefer" matches a node captioned "Lieferschein".
	''' </summary>
	Private Shared Function HandleGetNavigationPath(pInput As JObject, pContext As C_AI_ToolContext, pCt As Threading.CancellationToken) As Task(Of String)
		Dim searchTerm As String = (If(pInput("searchTerm")?.ToString(), "")).Trim
		If searchTerm = "" Then Throw New ArgumentException("searchTerm fehlt")

		Dim navigation As IReadOnlyList(Of C_AI_NavNode) = C_AI_ContextProvider.GetNavigationSnapshot()
		Dim result As New JObject
		' An empty snapshot returns only a note and no "matches" key, so the model can tell a
		' missing snapshot apart from a search with no hits.
		If navigation.Count = 0 Then
			result("note") = "Navigations-Snapshot nicht verfügbar."
			Return Task.FromResult(result.ToString(Newtonsoft.Json.Formatting.None))
		End If

		' Treffer über Beschriftung oder Tag sammeln
		Dim matches = (From n In navigation Where n.Caption.IndexOf(searchTerm, StringComparison.OrdinalIgnoreCase) >= 0 OrElse n.Tag.IndexOf(searchTerm, StringComparison.OrdinalIgnoreCase) >= 0).Take(15).ToList

		Dim matchArray As New JArray
		For Each m As C_AI_NavNode In matches
			matchArray.Add(New JObject From {{"tag", m.Tag}, {"path", m.Path}})
		Next
		result("matches") = matchArray
		If matches.Count = 0 Then
			result("note") = "Kein Treffer in der Navigation. Eventuell anderes Stichwort versuchen oder get_help_portal_link anbieten."
		End If
		Return Task.FromResult(result.ToString(Newtonsoft.Json.Formatting.None))
	End Function


	''' <summary>
	''' Walks the query modules of C_AI_QueryTools, optionally narrowed to one module key, and
	''' collects each AI-visible column whose localized caption contains the search term. Each hit
	''' carries module, column id, caption, field type and, when present, the caption group.
	''' </summary>
	Private Shared Function HandleSearchFieldDictionary(pInput As JObject, pContext As C_AI_ToolContext, pCt As Threading.CancellationToken) As Task(Of String)
		Dim searchTerm As String = (If(pInput("searchTerm")?.ToString(), "")).Trim
		If searchTerm = "" Then Throw New ArgumentException("searchTerm fehlt")
		Dim moduleFilter As String = (If(pInput("module")?.ToString(), "")).Trim

		Dim matchArray As New JArray
		For Each moduleDef As C_AI_QueryTools.AiQueryModuleDef In C_AI_QueryTools.Modules
			If moduleFilter <> "" AndAlso Not moduleDef.ModuleKey.Equals(moduleFilter, StringComparison.OrdinalIgnoreCase) Then Continue For
			' Modules whose rights node C_Rights reports as not visible are skipped, so their
			' fields are not listed for the current user.
			If Not C_Rights.IsNodeVisible(moduleDef.RightsNode) Then Continue For

			Dim generator As GenModule = C_AI_QueryTools.GetGenerator(moduleDef)
			For Each genColumn As GenColumn In C_AI_QueryTools.GetAiVisibleColumns(generator, moduleDef)
				If genColumn.Caption.IndexOf(searchTerm, StringComparison.OrdinalIgnoreCase) >= 0 Then
					Dim item As New JObject From {{"module", moduleDef.ModuleKey}, {"columnId", genColumn.ID},
					 {"caption", genColumn.Caption}, {"type", genColumn.TypOfField}}
					If genColumn.CaptionGroup IsNot Nothing AndAlso genColumn.CaptionGroup.Caption IsNot Nothing Then item("group") = genColumn.CaptionGroup.Caption
					matchArray.Add(item)
					' This Exit For only leaves the column loop; the same check after the loop
					' stops the module loop too, capping the total at 50 items.
					If matchArray.Count >= 50 Then Exit For
				End If
			Next
			If matchArray.Count >= 50 Then Exit For
		Next

		Dim result As New JObject
		result("matches") = matchArray
		' The note also appears when exactly 50 matches exist, because the loops stop without
		' looking for a 51st.
		If matchArray.Count >= 50 Then result("note") = $"Auf {50} Treffer begrenzt – Suchbegriff verfeinern."
		Return Task.FromResult(result.ToString(Newtonsoft.Json.Formatting.None))
	End Function


	''' <summary>
	''' Looks a message up first by exact key, then by text, and returns up to five rows. Each row
	''' has its key, a kind derived from the key prefix, its text and, when C_AI_Knowledge has one,
	''' a linked solution article.
	''' </summary>
	Private Shared Function HandleExplainMessage(pInput As JObject, pContext As C_AI_ToolContext, pCt As Threading.CancellationToken) As Task(Of String)
		Dim keyOrText As String = (If(pInput("keyOrText")?.ToString(), "")).Trim
		If keyOrText = "" Then Throw New ArgumentException("keyOrText fehlt")

		' Only the trimmed part before the first "{" is tried as the exact key, so "FE-AD-12
		' {Datei}" becomes "FE-AD-12"; input without a brace is used whole.
		Dim brace As Integer = keyOrText.IndexOf("{"c)
		Dim numberPart As String = (If(brace >= 0, keyOrText.Substring(0, brace), keyOrText)).Trim
		Dim result As New JObject
		Dim matchArray As New JArray

		Dim table As DataTable = C_AI_Dal.QueryTable("SELECT TOP (5) NUMMER, TEXT FROM MELDUNGEN WHERE NUMMER = @NUMMER",
		 C_AI_Dal.ParBindNVarCh("@NUMMER", 10, numberPart))

		' The text search runs only when the key lookup found nothing, and it uses the full input,
		' braces included.
		If table.Rows.Count = 0 Then
			Dim pattern As String = keyOrText
			If pattern.Length > 80 Then pattern = pattern.Substring(0, 80)
			' LIKE wildcards in the input are wrapped in bracket classes so they match literally,
			' e.g. "50%_" becomes "50[%][_]". "[" must be replaced first, otherwise the brackets
			' added for "%" and "_" would be escaped again.
			pattern = pattern.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]")
			table = C_AI_Dal.QueryTable("SELECT TOP (5) NUMMER, TEXT FROM MELDUNGEN WHERE TEXT LIKE @PATTERN", C_AI_Dal.ParBindNVarCh("@PATTERN", 200, "%" & pattern & "%"))
		End If

		For Each row As DataRow In table.Rows
			Dim nummer As String = row("NUMMER").ToString
			Dim item As New JObject From {{"key", nummer}, {"kind", DecodeMessageKind(nummer)}, {"text", row("TEXT").ToString}}
			' One article lookup runs per returned row, so a call makes at most five.
			Dim article As (Title As String, Text As String, Found As Boolean) = C_AI_Knowledge.GetArticleForMeldung(nummer)
			If article.Found Then
				item("solutionTitle") = article.Title
				item("solution") = article.Text
			End If
			matchArray.Add(item)
		Next
		result("matches") = matchArray
		If matchArray.Count = 0 Then
			result("note") = "Keine passende Meldung gefunden. Der Benutzer kann den exakten Meldungsschlüssel (z.B. FE-AD-12) aus dem Meldungsfenster nennen."
		End If
		Return Task.FromResult(result.ToString(Newtonsoft.Json.Formatting.None))
	End Function


	''' <summary>
	''' Passes the term to C_AI_Knowledge.Search with a limit of 20 and maps each row to topic key,
	''' type and title. The model then fetches the full text through get_knowledge_article using
	''' that topic key.
	''' </summary>
	Private Shared Function HandleSearchKnowledge(pInput As JObject, pContext As C_AI_ToolContext, pCt As Threading.CancellationToken) As Task(Of String)
		Dim searchTerm As String = (If(pInput("searchTerm")?.ToString(), "")).Trim
		If searchTerm = "" Then Throw New ArgumentException("searchTerm fehlt")

		Dim matchArray As New JArray
		For Each row As DataRow In C_AI_Knowledge.Search(searchTerm, 20).Rows
			matchArray.Add(New JObject From {{"topicKey", row("TOPIC_KEY").ToString}, {"typ", row("TYP").ToString}, {"titel", row("TITEL").ToString}})
		Next
		Dim result As New JObject
		result("matches") = matchArray
		If matchArray.Count = 0 Then
			result("note") = "Kein Wissensartikel gefunden – mit Synonymen erneut suchen oder get_help_portal_link anbieten."
		End If
		Return Task.FromResult(result.ToString(Newtonsoft.Json.Formatting.None))
	End Function


	''' <summary>
	''' Unlike the search handlers, an unknown topic key raises ArgumentException instead of
	''' returning a note, and the message points the model back to search_knowledge.
	''' </summary>
	Private Shared Function HandleGetKnowledgeArticle(pInput As JObject, pContext As C_AI_ToolContext, pCt As Threading.CancellationToken) As Task(Of String)
		Dim topicKey As String = (If(pInput("topicKey")?.ToString(), "")).Trim
		If topicKey = "" Then Throw New ArgumentException("topicKey fehlt")
		Dim article As (Title As String, Text As String, Found As Boolean) = C_AI_Knowledge.GetArticle(topicKey)
		If Not article.Found Then Throw New ArgumentException($"Artikel '{topicKey}' nicht gefunden. Gültige topicKeys über search_knowledge.")
		Return Task.FromResult(New JObject From {{"topicKey", topicKey}, {"titel", article.Title}, {"text", article.Text}}.ToString(Newtonsoft.Json.Formatting.None))
	End Function


	''' <summary>
	''' Builds a help-portal search URL from the configured HELP_URL, a product id and an access
	''' code that changes with each UTC hour.
	''' </summary>
	Private Shared Function HandleGetHelpPortalLink(pInput As JObject, pContext As C_AI_ToolContext, pCt As Threading.CancellationToken) As Task(Of String)
		Dim searchTerm As String = (If(pInput("searchTerm")?.ToString(), "")).Trim
		If searchTerm = "" Then Throw New ArgumentException("searchTerm fehlt")

		Dim baseUrl As String = C_Optionen.GetText("HELP_URL")
		' A missing base URL is reported as an ArgumentException, the same way the handlers report
		' bad input.
		If String.IsNullOrEmpty(baseUrl) Then Throw New ArgumentException("Hilfeportal ist nicht konfiguriert (HELP_URL).")
		Dim productId As Integer = C_Optionen.GetNumber("HELP_PRODUCT_ID")
		' A product id of 0 is replaced by 1.
		If productId = 0 Then productId = 1

		' Zeitbegrenzte Authentifizierung
		Dim nowUtc As DateTime = DateTime.UtcNow
		' Minutes and seconds are dropped, so every call within the same UTC hour yields the same
		' code, while links built at 14:59 and 15:00 carry different codes.
		Dim submitDate As New DateTime(nowUtc.Year, nowUtc.Month, nowUtc.Day, nowUtc.Hour, 0, 0)
		' The hashed text joins the product id, the hour formatted as yyyyMMddHH and a fixed text
		' with hyphens.
		Dim accessCode As String = Sha256Hex($"{productId}-{submitDate:yyyyMMddHH}-{"SharedSecret"}")
		' The search term is percent-encoded so that spaces or "&" in it cannot break the query
		' string; the hex code needs no encoding.
		Dim url As String = $"{baseUrl}?search={Uri.EscapeDataString(searchTerm)}&productId={productId}&AccessCode={accessCode}"
		Return Task.FromResult(New JObject From {{"url", url}, {"note", "Link ist ca. 1 Stunde gültig. Als Markdown-Link in die Antwort einbetten."}}.ToString(Newtonsoft.Json.Formatting.None))
	End Function

	''' <summary>
	''' Maps a message key prefix to its German kind label. Matching is case-sensitive, so any other
	''' prefix, including "fe-" in lower case, yields an empty string.
	''' </summary>
	Private Shared Function DecodeMessageKind(pNummer As String) As String
		If pNummer.StartsWith("FE-") Then Return "Fehler"
		If pNummer.StartsWith("IN-") Then Return "Info"
		If pNummer.StartsWith("SI-") Then Return "Sicherheitsabfrage"
		Return ""
	End Function

	''' <summary>
	''' Returns the SHA-256 of the UTF-8 bytes as 64 lowercase hex characters, two per byte via
	''' "x2".
	''' </summary>
	Private Shared Function Sha256Hex(pRaw As String) As String
		Using md5 As SHA256 = SHA256.Create()
			Dim hash As Byte() = md5.ComputeHash(Encoding.UTF8.GetBytes(pRaw))
			Dim sb As New StringBuilder(hash.Length * 2)
			For Each b As Byte In hash
				sb.Append(b.ToString("x2"))
			Next
			Return sb.ToString
		End Using
	End Function

End Class
