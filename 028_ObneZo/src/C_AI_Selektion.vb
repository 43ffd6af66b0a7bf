' Turns a user's free-text filter description into a semicolon-separated selection token string by
' asking a tool-capable AI service and strictly validating its answer. BuildSelektionAsync drives
' the flow: it checks availability and the disclaimer, then builds a column catalog from the
' node's module configuration. It sends today's date, the catalog and the request, together with a
' knowledge-enriched system prompt and a single tool schema, and extracts the tool's JSON.
' BuildTokens checks each condition against the catalog types and the operator map, with
' ValidateValue doing the per-type value checks, and groups OR-linked conditions. The tokens are
' then resolved to SQL as a check and rendered as display text, and every run that gets past the
' disclaimer is audit-logged with its duration.
Imports LanviVo
Imports CalbeTra
Imports WfpLocCore
Imports ObneZo.WfpAI_Entity
Imports ObneZo.WfpAI_Service
Imports WfpNGgen
Imports JaldeRio

''' <summary>
''' KI-Selektion: wandelt eine natürlichsprachige Filterbeschreibung in
''' strukturierte Selektions-Bedingungen um.
'''
''' Ablauf:
''' 1. BuildColumnCatalog : Spaltenkatalog ColumnID -> Bezeichnung + Typ (aus ModuleConfig),
'''                        ohne ausgeschlossene Spalten; Typen über C_Sel.TypOfField.
''' 2. BuildTools         : JSON-Schema für die Werkzeug-Rückgabe (return_selektion).
''' 3. Gallebex-Aufruf     : GetResponseWithToolsAsync mit BuildSystemPromptWithKnowledge
'''                        (Fachwissen SPRACHE_HOLZ + Betriebsmerkmale).
''' 4. BuildTokens        : Validierung + Normalisierung der Bedingungen -> Token-String.
'''
''' Der Token-String wird verwendet für:
'''   - Gegenprobe als SQL-Filter      : KonvToSQL(tokens, node, ...)
'''   - Anzeige                        : KonvToText(tokens, ModuleConfig)
''' Token-Typen der Werte:
'''   • Numeric   -> Punkt als Dezimaltrenner.
'''   • Date/Datetime -> TT.MM.JJJJ oder Tagesversatz als Zahl (relativ zu heute).
'''   • In        -> kommagetrennt.
''' Validiert strikt; KEIN Auto-Quoting.
''' </summary>
Public Class C_AI_Selektion

    ''' <summary>
    ''' The rules given to the model mirror what BuildTokens and ValidateValue enforce afterwards:
    ''' the ban on | and ; matches the separator check, and the date forms match the date parsing,
    ''' so a model that ignores them gets the result rejected.
    ''' </summary>
    Private Const SYSTEM_PROMPT As String =
        "Du übersetzt eine natürlichsprachige Filterbeschreibung in eine Selektion für eine " &
        "Forstwirtschafts-Software. Du bekommst den Spaltenkatalog (id, Bezeichnung, Typ) und " &
        "die Beschreibung des Benutzers. Rufe IMMER das Werkzeug return_selektion auf. " &
        "Verwende NUR Spalten-IDs aus dem Katalog. " &
        "Regeln für Werte: Datum als TT.MM.JJJJ, ODER als ganze Zahl = relativer Tagesversatz " &
        "zu heute (z.B. -30 = vor 30 Tagen, 0 = heute) – relative Angaben wie 'letzte 30 Tage' " &
        "immer als Zahl ausdrücken. " &
        "Zahlen mit Punkt als Dezimaltrenner, ohne Tausendertrennzeichen. " &
        "Operator like nur bei Text-Spalten; das Prozentzeichen selbst setzen (z.B. %Fichte%). " &
        "Operator in: Werte kommagetrennt. isnull/isnotnull ohne Wert. " &
        "orWithPrevious=true verknüpft eine Bedingung per ODER mit der vorherigen; aufeinander" &
        "folgende ODER-Bedingungen werden automatisch geklammert. " &
        "Werte dürfen keine Zeichen | oder ; enthalten. " &
        "Wenn die Beschreibung keiner Spalte zuordenbar ist, liefere eine leere conditions-Liste – " &
        "niemals raten."

    ' Fachwissen, das als Artikel in C_AI_Knowledge bereitliegt und hier berücksichtigt wird.
    Private Shared ReadOnly PROMPT_ARTIKEL() As String = {"SPRACHE_HOLZ"}

    ' Operator-Katalog: Operator-ID (für Selektionstoken) je Token-Operator.
    Private Shared ReadOnly OpMap As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase) From {
        {"eq", 1}, {"gt", 2}, {"lt", 3}, {"gte", 4}, {"lte", 5},
        {"ne", 6}, {"like", 7}, {"in", 8}, {"isnull", 9}, {"isnotnull", 10}}

    ''' <summary>
    ''' Holds two views built in the same loop: PromptLines for the AI request, and Types keyed by
    ''' column ID, which BuildTokens uses both to reject unknown IDs and to pick the value check.
    ''' </summary>
    Private Class ColumnCatalog
        Public Sub New()
            PromptLines = New List(Of String)()
            Types = New Dictionary(Of Integer, String)()
        End Sub
        ''' <summary>Zeilen für den Prompt: "id: Bezeichnung [typ]".</summary>
        Public ReadOnly PromptLines As List(Of String)
        ''' <summary>Spaltentyp je ColumnID (date/datetime/numeric/text).</summary>
        Public ReadOnly Types As Dictionary(Of Integer, String)
    End Class

    ''' <summary>
    ''' IsSuccess with NotFound True means no usable condition (empty list, no readable tool output,
    ''' or a declined disclaimer), while IsSuccess False carries ErrorMessage; Tokens and
    ''' DisplayText are filled only on a full success.
    ''' </summary>
    Public Class Result
        Public Property IsSuccess As Boolean
        ''' <summary>True, wenn keine Selektion zuordenbar war.</summary>
        Public Property NotFound As Boolean
        Public Property ErrorMessage As String = ""
        ''' <summary>Selektions-Tokens (für Integration in den Selektions-Editor).</summary>
        Public Property Tokens As String = ""
        ''' <summary>Lesbare Übersicht der Bedingungen.</summary>
        Public Property DisplayText As String = ""
    End Class

    ''' <summary>
    ''' Verfügbarkeit.
    ''' </summary>
    Public Shared Function IsAvailable() As Boolean
        ' All four conditions must hold: the configured provider, a non-blank key, and the HIZ_AI
        ' node being both visible and not read-only; any exception while reading config or rights
        ' counts as unavailable instead of propagating.
        Try
            If AIConfig.Instance.SelectedProvider <> AIProviderType.Gallebex Then Return False
            If String.IsNullOrWhiteSpace(AIConfig.Instance.GallebexApiKey) Then Return False
            If Not C_Rights.IsNodeVisible("HIZ_AI") Then Return False
            If C_Rights.IsNodeReadOnly("HIZ_AI") Then Return False
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Spaltenkatalog des Knotens (ColumnID -> Bezeichnung / Typ), ausgeschlossene Spalten entfernt.
    ''' </summary>
    Private Shared Function BuildColumnCatalog(pNodeTag As String, pCmb As ModuleConfig) As ColumnCatalog
        Dim pCatalog As New ColumnCatalog()
        ' Starts empty, so a blank generator type or a failing lookup leaves every column in the
        ' catalog.
        Dim pExcluded As New HashSet(Of Integer)()
        Try
            Dim pGenerator As String = C_Gen_Typ.getGeneratorType(pNodeTag)
            If pGenerator <> "" Then pExcluded = C_AI_QueryTools.ExcludedColumnIds(pGenerator)
        Catch
        End Try

        ' Prompt lines follow the order of pCmb.Columns; a column whose type lookup throws is
        ' still offered as text, which means ValidateValue applies only the empty and separator
        ' checks to its values.
        For Each oCol As ModuleConfigColumn In pCmb.Columns
            If pExcluded.Contains(oCol.ColumnID) Then Continue For
            Dim pTyp As String = "text"
            Try
                pTyp = C_Sel.TypOfField(pNodeTag, oCol.ColumnID)   ' date/datetime/numeric/text
            Catch
            End Try
            ' Assigning through the indexer means a repeated ColumnID keeps the last type without
            ' throwing, while its prompt line is added a second time.
            pCatalog.Types(oCol.ColumnID) = pTyp
            ' Example: column 12 with Caption 'Volumen', GroupSuffix 'Fm' and type numeric gives
            ' the prompt line '12: Volumen Fm [numeric]'.
            Dim pLabel As String = oCol.Caption & If(String.IsNullOrEmpty(oCol.GroupSuffix), "", " " & oCol.GroupSuffix)
            pCatalog.PromptLines.Add($"{oCol.ColumnID}: {pLabel} [{pTyp}]")
        Next
        Return pCatalog
    End Function

    ''' <summary>
    ''' Systemprompt mit Fachwissen: Grundprompt, Fachartikel, Betriebsmerkmale.
    ''' </summary>
    Private Shared Function BuildSystemPromptWithKnowledge() As String
        ' Starts from the fixed rules and appends each knowledge article only when its third item
        ' is True and its text (Item2) is non-empty, headed by its title (Item1), then the
        ' installation profile, each block set off by a blank line.
        Dim pSb As New System.Text.StringBuilder(SYSTEM_PROMPT)
        For Each pKey In PROMPT_ARTIKEL
            ' Errors for a single article, or for the profile below, are swallowed, so the prompt
            ' falls back to the base rules instead of failing the request.
            Try
                Dim pInfo = C_AI_Knowledge.GetArticle(pKey)
                If pInfo.Item3 AndAlso pInfo.Item2 <> "" Then
                    pSb.AppendLine()
                    pSb.AppendLine()
                    pSb.AppendLine("== Fachwissen: " & pInfo.Item1 & " ==")
                    pSb.Append(pInfo.Item2)
                End If
            Catch
            End Try
        Next
        Try
            Dim pProfile As String = C_AI_InstProfil.Build()
            If pProfile <> "" Then
                pSb.AppendLine()
                pSb.AppendLine()
                pSb.Append(pProfile)
            End If
        Catch
        End Try
        Return pSb.ToString()
    End Function

    ''' <summary>
    ''' Werkzeug-Schema der Selektionsrückgabe.
    ''' </summary>
    Private Shared Function BuildTools() As List(Of AIToolDefinition)
        ' The schema caps conditions at 10, restricts op to exactly the keys of OpMap, and
        ' requires value to be present but allows null, which BuildTokens turns into an empty
        ' string.
        Dim pItemSchema As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse("
        {
          ""type"": ""object"",
          ""properties"": {
            ""conditions"": {
              ""type"": ""array"",
              ""maxItems"": 10,
              ""items"": {
                ""type"": ""object"",
                ""properties"": {
                  ""columnId"":       { ""type"": ""integer"", ""description"": ""Spalten-ID aus dem Katalog"" },
                  ""op"":             { ""type"": ""string"", ""enum"": [""eq"",""gt"",""lt"",""gte"",""lte"",""ne"",""like"",""in"",""isnull"",""isnotnull""] },
                  ""value"":          { ""type"": [""string"", ""null""], ""description"": ""Wert; null bei isnull/isnotnull"" },
                  ""orWithPrevious"": { ""type"": ""boolean"", ""description"": ""true = ODER-Verknüpfung mit der vorherigen Bedingung"" }
                },
                ""required"": [""columnId"", ""op"", ""value"", ""orWithPrevious""]
              }
            }
          },
          ""required"": [""conditions""]
        }")
        ' Only one tool is offered, and its name must match the one BuildSelektionAsync passes to
        ' ExtractToolJson.
        Return New List(Of AIToolDefinition) From {
            New AIToolDefinition("return_selektion",
                "Liefert die Selektionsbedingungen strukturiert zurück. IMMER aufrufen; " &
                "leere Liste wenn nichts zuordenbar.", pItemSchema)}
    End Function

    ''' <summary>
    ''' Wandelt die validierten Bedingungen in den Selektions-Token-String.
    ''' Token je Bedingung: columnId|opId|value (opId numerisch).
    ''' isnull/isnotnull: value leer. orWithPrevious=true + vorherige vorhanden -> mit vorheriger
    ''' in Klammern "(" ... ")" gruppiert, "OR" dazwischen.
    ''' AND ist implizit. Trenner: Semikolon.
    ''' </summary>
    Private Shared Function BuildTokens(pConditions As Newtonsoft.Json.Linq.JArray, pCatalog As ColumnCatalog) As String
        ' 1. Bedingungen validieren -> je Bedingung "columnId|opId|value", Gruppen nach orWithPrevious
        Dim pItems As New List(Of List(Of String))()   ' je Eintrag: [col|op|val, col|op|val, ...] (Alternativen OR-verknüpft)
        ' Every condition is checked before the result is returned, so the first invalid one
        ' throws ArgumentException and discards the whole selection; BuildSelektionAsync turns
        ' that message into ErrorMessage.
        For Each oC As Newtonsoft.Json.Linq.JToken In pConditions
            Dim pColumnId As Integer = CInt(oC("columnId"))
            Dim pOp As String = oC("op")?.ToString()
            ' A missing or JSON null value becomes an empty string; any other value is stringified
            ' and trimmed, so a JSON number such as 2.5 arrives as text.
            Dim pValue As String = If(oC("value") Is Nothing OrElse oC("value").Type = Newtonsoft.Json.Linq.JTokenType.Null, "", oC("value")?.ToString()).Trim()
            ' A missing orWithPrevious defaults to False, meaning an AND link.
            Dim pOrPrev As Boolean = CBool(If(oC("orWithPrevious"), New Newtonsoft.Json.Linq.JValue(False)))

            If Not pCatalog.Types.ContainsKey(pColumnId) Then Throw New ArgumentException($"Ungültige Spalten-ID {pColumnId}.")
            If pOp Is Nothing OrElse Not OpMap.ContainsKey(pOp) Then Throw New ArgumentException($"Ungültiger Operator '{pOp}'.")
            Dim pOpId As Integer = OpMap(pOp)
            ValidateValue(pCatalog.Types(pColumnId), pOpId, pValue)
            ' Drops any value the model sent with isnull (9) or isnotnull (10); ValidateValue has
            ' already skipped these operators.
            If pOpId = 9 OrElse pOpId = 10 Then pValue = ""

            ' Example: column 12, op gte, value 2.5 gives '12|4|2.5'; column 7 with isnull gives
            ' '7|9' without a trailing separator.
            Dim pToken As String = pColumnId & "|" & pOpId & If(pValue = "", "", "|" & pValue)
            ' An OR on the very first condition has no group to join, so it opens its own group
            ' and acts as a plain condition.
            If pOrPrev AndAlso pItems.Count > 0 Then
                pItems(pItems.Count - 1).Add(pToken)
            Else
                pItems.Add(New List(Of String) From {pToken})
            End If
        Next

        ' 2. Mit Klammergruppen serialisieren
        Dim pParts As New List(Of String)()
        ' Example: conditions A, B (orWithPrevious) and C give the groups [A, B] and [C],
        ' serialised as '(;A;OR;B;);C', because parentheses and OR are separate parts joined by
        ' semicolons like the tokens.
        For Each pGroup In pItems
            If pGroup.Count = 1 Then
                pParts.Add(pGroup(0))
            Else
                pParts.Add("(")
                For i As Integer = 0 To pGroup.Count - 1
                    If i > 0 Then pParts.Add("OR")
                    pParts.Add(pGroup(i))
                Next
                pParts.Add(")")
            End If
        Next
        Return String.Join(";", pParts)
    End Function

    ''' <summary>Prüfung der Werte je Spaltentyp (Token-Typmodell), ohne Quoting.</summary>
    Private Shared Sub ValidateValue(pTyp As String, pOpId As Integer, pValue As String)
        If pOpId = 9 OrElse pOpId = 10 Then Return        ' isnull/isnotnull: kein Wert
        If pValue = "" Then Throw New ArgumentException("Leerer Wert bei Operator, der einen Wert erfordert.")
        ' These characters separate fields within a token and tokens from each other, so a value
        ' containing them would split or shift the token.
        If pValue.Contains("|"c) OrElse pValue.Contains(";"c) Then Throw New ArgumentException("Wert enthält unzulässige Zeichen (| oder ;).")
        Select Case pTyp
            Case "date", "datetime"
                ' Token-Datum: TT.MM.JJJJ oder Tagesversatz als Ganzzahl (relativ zu heute).
                Dim pDate As Date
                Dim pOffset As Integer
                ' Both padded and unpadded day and month are accepted, always parsed as de-DE.
                ' In an in list, each comma-separated entry is checked on its own.
                For Each pPart As String In If(pOpId = 8, pValue.Split(","c), New String() {pValue})
                    Dim pItem As String = pPart.Trim()
                    ' Example: '1.3.2024' and '01.03.2024' both parse; '-30' fails as a date, then
                    ' passes as an integer day offset; '2024-03-01' fails both and throws. The
                    ' parsed values are discarded, since only validity matters; outside an in list
                    ' a comma makes the value invalid.
                    Dim pOk As Boolean = DateTime.TryParseExact(pItem, {"dd.MM.yyyy", "d.M.yyyy"},
                                                                Globalization.CultureInfo.GetCultureInfo("de-DE"),
                                                                Globalization.DateTimeStyles.None, pDate)
                    If Not pOk Then pOk = Integer.TryParse(pItem, pOffset)
                    If Not pOk Then Throw New ArgumentException($"Ungültiger Datumswert '{pItem}' (erwartet TT.MM.JJJJ oder Tagesversatz).")
                Next
            Case "numeric"
                ' Token-Zahl: Punkt als Dezimaltrenner.
                If pOpId = 8 Then
                    ' Dots are replaced by the current culture's decimal separator before
                    ' Decimal.TryParse, so '1.5,2' is checked as the two entries 1.5 and 2.
                    For Each pPart As String In pValue.Split(","c)
                        Dim pNum As Decimal
                        If Not Decimal.TryParse(pPart.Trim().Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator), pNum) Then
                            Throw New ArgumentException($"Ungültiger Zahlenwert '{pPart}'.")
                        End If
                    Next
                Else
                    ' A single numeric value goes to c_format.to_decimal and its result is
                    ' ignored; any exception it raises propagates as the validation failure.
                    c_format.to_decimal(pValue)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Liest die JSON-Eingabe des genannten Werkzeugaufrufs; sonst das erste JSON-Objekt im Antworttext.
    ''' </summary>
    Friend Shared Function ExtractToolJson(pResponse As AIResponse, pToolName As String) As Newtonsoft.Json.Linq.JObject
        ' Prefers the first call of the named tool whose input parses; a matching call with
        ' unparsable InputJson is skipped, and later matching calls are still tried.
        If pResponse.ToolCalls IsNot Nothing Then
            For Each oCall As AIToolCall In pResponse.ToolCalls
                If String.Equals(oCall.Name, pToolName, StringComparison.OrdinalIgnoreCase) Then
                    Try
                        Return Newtonsoft.Json.Linq.JObject.Parse(oCall.InputJson)
                    Catch
                    End Try
                End If
            Next
        End If
        ' Fallback for answers given as text: the span from the first '{' to the last '}' is
        ' parsed, so JSON wrapped in prose can still be read.
        Dim pContent As String = If(pResponse.Content, "")
        Dim pStart As Integer = pContent.IndexOf("{"c)
        Dim pEnd As Integer = pContent.LastIndexOf("}"c)
        If pStart >= 0 AndAlso pEnd > pStart Then
            Try
                Return Newtonsoft.Json.Linq.JObject.Parse(pContent.Substring(pStart, pEnd - pStart + 1))
            Catch
            End Try
        End If
        ' Nothing makes BuildSelektionAsync report NotFound rather than an error.
        Return Nothing
    End Function

    ''' <summary>
    ''' Hauptfunktion: Benutzerbeschreibung -> Selektions-Tokens.
    ''' </summary>
    ''' <param name="pNodeTag">Knoten-Tag.</param>
    ''' <param name="pPrompt">Freitext-Beschreibung des Benutzers.</param>
    Public Shared Async Function BuildSelektionAsync(pNodeTag As String, pPrompt As String, ct As System.Threading.CancellationToken) As Task(Of Result)
        Dim pResult As New Result()
        ' Availability is checked before the disclaimer; declining the disclaimer is reported as
        ' success with NotFound, not as an error, and neither of these early exits reaches the
        ' audit log.
        If Not IsAvailable() Then
            pResult.ErrorMessage = C_Loc.MeldungText("FE-G1-25")
            Return pResult
        End If
        If Not C_AI.ShowDisclaimerMesagebox() Then
            pResult.IsSuccess = True : pResult.NotFound = True
            Return pResult
        End If

        ' Started here so that the Finally block logs duration and outcome for every path below,
        ' including errors and cancellation.
        Dim pAuditWatch As Stopwatch = Stopwatch.StartNew()
        Try

            ' 1. Spaltenkatalog laden
            Dim pCmb As ModuleConfig = C_Gen.FillModuleColumns(pNodeTag, "")
            ' Without columns nothing could be validated, so the request is not sent at all.
            If pCmb Is Nothing OrElse pCmb.Columns Is Nothing OrElse pCmb.Columns.Count = 0 Then
                pResult.ErrorMessage = C_Loc.MeldungText("FE-AI-07{" & pNodeTag & "}")
                Return pResult
            End If
            Dim pCatalog As ColumnCatalog = BuildColumnCatalog(pNodeTag, pCmb)

            ' 2. Provider-Service (tool-fähig)
            Dim pToolSvc = TryCast(AIServiceFactory.CreateDefaultService(), IAIToolService)
            ' The default service must implement IAIToolService, because the answer is read from a
            ' tool call.
            If pToolSvc Is Nothing Then
                pResult.ErrorMessage = C_Loc.MeldungText("FE-AI-07{Tools}")
                Return pResult
            End If

            ' 3. Anfrage: heutiges Datum (für relative Datumsangaben) +
            '           Katalog + Beschreibung
            Dim pTxt As New System.Text.StringBuilder()
            ' Today's date, in the same TT.MM.JJJJ form, lets the model turn relative phrases into
            ' day offsets, e.g. 'last 30 days' into -30.
            pTxt.AppendLine("Heutiges Datum: " & Format(Today(), "dd.MM.yyyy"))
            pTxt.AppendLine("Verfügbare Spalten (id: Bezeichnung [typ]):")
            For Each pLine In pCatalog.PromptLines
                pTxt.AppendLine(pLine)
            Next
            pTxt.AppendLine()
            pTxt.AppendLine("Gewünschte Selektion: " & pPrompt.Trim())
            ' The request is a single user message; no earlier conversation is carried over.
            Dim pConversationHistory As New List(Of ConversationMessage) From {New ConversationMessage("user", pTxt.ToString())}

            ' 4. Tool-Abfrage über Gallebex
            Dim pAiResponse As AIResponse = Await pToolSvc.GetResponseWithToolsAsync(
                    BuildSystemPromptWithKnowledge(), pConversationHistory, BuildTools(), ct)

            ' A failed provider call passes its own error message through unchanged.
            If Not pAiResponse.IsSuccess Then
                pResult.ErrorMessage = pAiResponse.ErrorMessage : Return pResult
            End If

            ' 5. Rückgabe lesen
            Dim pJson As Newtonsoft.Json.Linq.JObject = ExtractToolJson(pAiResponse, "return_selektion")
            ' The null-conditional access makes a missing object, a missing conditions key or a
            ' non-array value all count as no selection found.
            Dim pConditions As Newtonsoft.Json.Linq.JArray = TryCast(pJson?("conditions"), Newtonsoft.Json.Linq.JArray)
            If pConditions Is Nothing OrElse pConditions.Count = 0 Then
                pResult.IsSuccess = True : pResult.NotFound = True
                Return pResult
            End If

            ' 6. Validieren -> Selektions-Tokens
            Dim pTokens As String = BuildTokens(pConditions, pCatalog)
            ' Gegenprobe: die Tokens müssen sich als SQL-Filter auflösen lassen.
            Dim strFrom As String = ""
            Dim strWhere As String = ""
            ' The node's base FROM/WHERE for the user's access list is built first, then the
            ' tokens are applied on top; an exception from either call fails the whole result and
            ' leaves Tokens empty.
            C_Selection.MainFromWhere(pNodeTag, strFrom, strWhere, C_SharedData.ID_ACL)
            C_Sel.KonvToSQL(pTokens, pNodeTag, strFrom, strWhere)

            pResult.Tokens = pTokens
            pResult.DisplayText = C_Sel.KonvToText(pTokens, pCmb)
            pResult.IsSuccess = True
            Return pResult
        Catch ex As OperationCanceledException
            ' Cancellation is rethrown to the caller, after the Finally block has logged the run
            ' as unsuccessful.
            Throw
        Catch ex As Exception
            pResult.ErrorMessage = ex.Message
            Return pResult
        Finally
            pAuditWatch.Stop()
            Dim pAuditDetails As New Newtonsoft.Json.Linq.JObject()
            ' found is true only for a full success with tokens, not for NotFound or errors.
            pAuditDetails.Add("found", pResult.IsSuccess AndAlso Not pResult.NotFound)
            C_AI_ToolAudit.Log(C_SharedData.User_Kurz, "ai_selektion", pNodeTag, pResult.IsSuccess, pAuditWatch.ElapsedMilliseconds, pAuditDetails)
        End Try
    End Function

End Class
