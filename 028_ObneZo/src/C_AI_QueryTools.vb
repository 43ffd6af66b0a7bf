' Exposes four AI tools that let a model list the queryable modules, inspect their columns, fetch
' rows and count records, all through the module's SQL generator. Each data handler takes the same
' path: ResolveModule checks the key and its rights node, and GetGenerator sets the shared user,
' ACL and language fields and fetches the module. GetAiVisibleColumns then builds a whitelist of
' column IDs, and each requested column, filter column and sort column is checked against it.
' Filters become SQL predicates that are joined with AND after the ACL condition, and the
' statement is assembled clause by clause and run with a timeout. Query results are also renamed
' to captions, stored in the tool session, offered to the chart helper and returned as compact
' JSON.
Imports System.Text
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports JaldeRio
Imports ObneZo.WfpAI_Entity

''' <summary>
''' Generische Query-Tools: list_query_modules, get_module_columns, query_module_data, count_module_data.
''' Nutzt den existierenden SQL-Generator (C_ObneZoGenDLL / SqlGenerator) – dieselbe
''' Engine wie das Infozentrum. Ermöglicht der AI freie Multi-Spalten-Abfragen mit
''' Filtern, ohne für jede Kombination ein eigenes typisiertes Tool anbieten zu müssen.
''' </summary>
Public Class C_AI_QueryTools

    ''' <summary>
    ''' Abfragbare Module. RequiresAcl steuert, ob die Abfrage abgelehnt wird, wenn keine
    ''' Berechtigungs-Bedingung (WHERE-Teil) vorliegt. NodeTag wird für die sichtbaren
    ''' Spalten und den FROM/WHERE-Rahmen benötigt.
    ''' </summary>
    Friend Class AiQueryModuleDef
        ''' <summary>
        ''' Key that the model passes as "module"; ResolveModule matches it ignoring case.
        ''' </summary>
        Public Property ModuleKey As String
        ''' <summary>
        ''' Looked up in ExcludedColumns and passed as the first argument to
        ''' GenModuleRegistry.GetModule.
        ''' </summary>
        Public Property GenTag As String
        ''' <summary>
        ''' Passed to GetModule, GetVisibleColumns and GetMainFromWhere, so this one tag selects
        ''' both the column set and the FROM/WHERE frame.
        ''' </summary>
        Public Property NodeTag As String
        ''' <summary>
        ''' Tested with C_Rights.IsNodeVisible both when listing and when resolving, so a module the
        ''' user cannot see is neither offered nor queryable.
        ''' </summary>
        Public Property RightsNode As String
        ''' <summary>
        ''' Set to True on every entry in Modules.
        ''' </summary>
        Public Property RequiresAcl As Boolean
        ''' <summary>
        ''' Sent unchanged to the model by list_query_modules.
        ''' </summary>
        Public Property Description As String
    End Class

    ''' <summary>
    ''' Fixed catalogue of six modules. ModuleKey and GenTag differ only for RECHNUNG (GenTag RECH),
    ''' and the rights node can differ from both, for example AUFTRAG is checked against AUFTRAGE.
    ''' </summary>
    Friend Shared ReadOnly Modules As New List(Of AiQueryModuleDef) From {
        New AiQueryModuleDef With {.ModuleKey = "ADR", .GenTag = "ADR", .NodeTag = "AIZ", .RightsNode = "ADR", .RequiresAcl = True,
                                   .Description = "Adressen: Kunden, Lieferanten, Geschäftspartner, Waldbesitzer"},
        New AiQueryModuleDef With {.ModuleKey = "HAB", .GenTag = "HAB", .NodeTag = "HIZ", .RightsNode = "HAB", .RequiresAcl = True,
                                   .Description = "Holzaufnahmebuch: Lose, Polter, Holzmengen, Sorten"},
        New AiQueryModuleDef With {.ModuleKey = "AUFTRAG", .GenTag = "AUFTRAG", .NodeTag = "AUFTRAG", .RightsNode = "AUFTRAGE", .RequiresAcl = True,
                                   .Description = "Aufträge: von Anfrage über Kalkulation bis Abrechnung"},
        New AiQueryModuleDef With {.ModuleKey = "BELEG", .GenTag = "BELEG", .NodeTag = "BIZ", .RightsNode = "BELEGE", .RequiresAcl = True,
                                   .Description = "Belege: Eingangs- und Ausgangsbelege"},
        New AiQueryModuleDef With {.ModuleKey = "STEH", .GenTag = "STEH", .NodeTag = "SIZ", .RightsNode = "STEH", .RequiresAcl = True,
                                   .Description = "Stehendverkauf-Protokolle"},
        New AiQueryModuleDef With {.ModuleKey = "RECHNUNG", .GenTag = "RECH", .NodeTag = "VIZ", .RightsNode = "RECHFA", .RequiresAcl = True,
                                   .Description = "Rechnungen: Fakturierung, Rechnungsköpfe"}
    }

    ''' <summary>
    ''' Spalten die aus der AI-Abfrage entfernt werden, je GenTag.
    ''' </summary>
    Friend Shared ReadOnly ExcludedColumns As New Dictionary(Of String, HashSet(Of Integer))(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' Assigns the shared user, ACL and language fields on C_ObneZoGenDLL before the module lookup,
    ''' because they are process-wide settings rather than arguments. Keep this order when changing
    ''' the lookup.
    ''' </summary>
    Friend Shared Function GetGenerator(pModuleDef As AiQueryModuleDef) As GenModule
        C_ObneZoGenDLL.ID_USER = C_SharedData.ID_User
        C_ObneZoGenDLL.ID_ACL = C_SharedData.ID_ACL
        C_ObneZoGenDLL.Language = C_Loc.Language
        Return GenModuleRegistry.GetModule(pModuleDef.GenTag, pModuleDef.NodeTag)
    End Function

    ''' <summary>
    ''' Looks up the exclusion set for a GenTag case-insensitively, and a Nothing tag is looked up
    ''' as an empty key instead of throwing. A missing entry yields a new empty set, so callers can
    ''' use Contains without a null check.
    ''' </summary>
    Friend Shared Function ExcludedColumnIds(pGenTag As String) As HashSet(Of Integer)
        Dim lSet As HashSet(Of Integer) = Nothing
        If ExcludedColumns.TryGetValue(If(pGenTag, ""), lSet) Then Return lSet
        Return New HashSet(Of Integer)
    End Function

    ''' <summary>
    ''' Whitelist used by every handler: the generator's visible columns for NodeTag minus the
    ''' excluded IDs for GenTag. ValidateColumnId rejects any ID that is not in the dictionary built
    ''' from this list.
    ''' </summary>
    Friend Shared Function GetAiVisibleColumns(pGen As GenModule, pModuleDef As AiQueryModuleDef) As List(Of GenColumn)
        Dim lExcluded = ExcludedColumnIds(pModuleDef.GenTag)
        Return pGen.GetVisibleColumns(pModuleDef.NodeTag).Where(Function(c) Not lExcluded.Contains(c.ID)).ToList
    End Function

    ''' <summary>
    ''' Benennt die Ergebnis-Spalten in den Anzeigenamen (lokalisierte Bezeichnung) um;
    ''' Spalten ohne Bezeichnung behalten ihren Rohnamen. Zurückgegeben werden die
    ''' (ggf. umbenannten) Namen der ID-Spalten.
    ''' </summary>
    Private Shared Function RenameToCaptions(pData As System.Data.DataTable, pColumnIdsInOrder As IReadOnlyList(Of Integer), pCaptions As Dictionary(Of Integer, String)) As List(Of String)
        Dim lResult As New List(Of String)
        If pData Is Nothing OrElse pColumnIdsInOrder Is Nothing Then Return lResult
        ' Walks the result columns and the ID list in parallel and stops at the shorter one, so
        ' position i of the table is paired with ID i. For example, 5 columns and 4 IDs rename at
        ' most the first 4 columns.
        For i = 0 To Math.Min(pData.Columns.Count, pColumnIdsInOrder.Count) - 1
            Dim lColumnId As Integer = pColumnIdsInOrder(i)
            ' A -1 entry has no module column to take a caption from, so that result column keeps
            ' its raw name.
            If lColumnId = -1 Then Continue For
            Dim lCaption As String = Nothing
            If Not pCaptions.TryGetValue(lColumnId, lCaption) OrElse String.IsNullOrWhiteSpace(lCaption) Then Continue For
            Dim lOrgName As String = pData.Columns(i).ColumnName
            ' Decided from the raw name before the rename, because afterwards the column carries
            ' the caption and this test would no longer see the original name.
            Dim lIsId = lOrgName.Equals("ID", StringComparison.OrdinalIgnoreCase) _
                        OrElse lOrgName.StartsWith("ID_", StringComparison.OrdinalIgnoreCase)
            ' An identical name is left alone, otherwise UniqueColumnName would find the column
            ' itself and append a suffix.
            If Not lOrgName.Equals(lCaption, StringComparison.Ordinal) Then
                pData.Columns(i).ColumnName = UniqueColumnName(pData, lCaption)
            End If
            ' The final names of the ID columns are collected so callers can still find them after
            ' renaming; TryAutoChart receives this list.
            If lIsId Then
                lResult.Add(pData.Columns(i).ColumnName)
            End If
        Next
        Return lResult
    End Function

    ''' <summary>
    ''' Returns the caption if it is free, otherwise the first free "caption (n)" counting up from n
    ''' = 2. For example, with "Menge" and "Menge (2)" taken it returns "Menge (3)". The loop tries
    ''' Count suffixed names before falling back to four hex characters taken from a new GUID.
    ''' </summary>
    Private Shared Function UniqueColumnName(pData As System.Data.DataTable, pCaption As String) As String
        If Not pData.Columns.Contains(pCaption) Then Return pCaption
        For i = 2 To pData.Columns.Count + 1
            Dim lName = pCaption & " (" & CStr(i) & ")"
            If Not pData.Columns.Contains(lName) Then Return lName
        Next
        Return pCaption & " " & Guid.NewGuid().ToString("N").Substring(0, 4)
    End Function

    Private Shared Function ResolveModule(pModuleKey As String) As AiQueryModuleDef
        Dim lKey = pModuleKey
        ' A Nothing key is compared as an empty string, which matches no entry because every
        ' ModuleKey is non-empty.
        Dim lDef = Modules.FirstOrDefault(Function(m) m.ModuleKey.Equals(If(lKey, ""), StringComparison.OrdinalIgnoreCase))
        ' An unknown key and a module hidden by rights raise the same localized message, so the
        ' model cannot tell them apart; "?" is inserted when no key was given.
        If lDef Is Nothing OrElse Not C_Rights.IsNodeVisible(lDef.RightsNode) Then
            Throw New ArgumentException(C_Loc.MeldungText("FE-AI-07{" & If(lKey, "?") & "}"))
        End If
        Return lDef
    End Function

    ''' <summary>
    ''' Registers the four tools, each with its JSON input schema, and binds each one to its handler
    ''' below. The schemas advertise limits such as 30 columns, 10 filters and topN 1–200.
    ''' HandleQueryModuleData re-checks the column count and clamps topN itself, so those two limits
    ''' hold whatever the caller sends.
    ''' </summary>
    Public Shared Sub RegisterAll(pRegistry As C_AI_ToolRegistry)

        pRegistry.RegisterTool(New AIToolDefinition("list_query_modules",
            "Listet die Datenmodule auf, die der aktuelle Benutzer abfragen darf. Immer zuerst aufrufen.",
            Newtonsoft.Json.Linq.JObject.Parse("{""type"":""object"",""properties"":{}}")), AddressOf HandleListModules)

        pRegistry.RegisterTool(New AIToolDefinition("get_module_columns",
            "Listet die verfügbaren Spalten eines Moduls (id, lokalisierte Bezeichnung, Gruppe, Typ, Aggregat). Vor query_module_data aufrufen um gültige columnIds zu erhalten.",
            Newtonsoft.Json.Linq.JObject.Parse("{""type"":""object"",""properties"":{""module"":{""type"":""string"",""description"":""Module-Key aus list_query_modules""},""searchTerm"":{""type"":""string"",""description"":""Optionaler Filter auf die Spaltenbezeichnung""}},""required"":[""module""]}")), AddressOf HandleGetModuleColumns)

        ' The description tells the model that filter and sort columns must be listed in
        ' columnIds, which the handler enforces by throwing.
        pRegistry.RegisterTool(New AIToolDefinition("query_module_data",
            "Fragt Daten eines Moduls ab. Filter- und Sortierspalten MÜSSEN in columnIds enthalten sein. groupData=true aggregiert wie im Infozentrum (Spalten mit Aggregat werden summiert, Rest GROUP BY).",
            Newtonsoft.Json.Linq.JObject.Parse("{""type"":""object"",""properties"":{""module"":{""type"":""string""},""columnIds"":{""type"":""array"",""items"":{""type"":""integer""},""minItems"":1,""maxItems"":30},""filters"":{""type"":""array"",""maxItems"":10,""items"":{""type"":""object"",""properties"":{""columnId"":{""type"":""integer""},""op"":{""type"":""string"",""enum"":[""eq"",""ne"",""gt"",""gte"",""lt"",""lte"",""contains"",""startsWith"",""between"",""in"",""isNull"",""isNotNull""]},""value"":{""type"":[""string"",""number"",""boolean"",""null""],""description"":""Datumsformat: yyyy-MM-dd""},""value2"":{""type"":[""string"",""number"",""null""],""description"":""Nur für between""},""values"":{""type"":""array"",""items"":{""type"":[""string"",""number""]},""maxItems"":50,""description"":""Nur für in""}},""required"":[""columnId"",""op""]}},""groupData"":{""type"":""boolean"",""default"":true},""orderBy"":{""type"":""object"",""properties"":{""columnId"":{""type"":""integer""},""direction"":{""type"":""string"",""enum"":[""asc"",""desc""]}}},""topN"":{""type"":""integer"",""minimum"":1,""maximum"":200}},""required"":[""module"",""columnIds""]}")), AddressOf HandleQueryModuleData)

        ' Takes no column list, because the handler builds its own list from column 1 plus the
        ' filter columns.
        pRegistry.RegisterTool(New AIToolDefinition("count_module_data",
            "Zählt Datensätze eines Moduls (COUNT DISTINCT auf den Basisdatensatz). Für 'wie viele...'-Fragen effizienter als query_module_data.",
            Newtonsoft.Json.Linq.JObject.Parse("{""type"":""object"",""properties"":{""module"":{""type"":""string""},""filters"":{""type"":""array"",""maxItems"":10,""items"":{""type"":""object"",""properties"":{""columnId"":{""type"":""integer""},""op"":{""type"":""string"",""enum"":[""eq"",""ne"",""gt"",""gte"",""lt"",""lte"",""contains"",""startsWith"",""between"",""in"",""isNull"",""isNotNull""]},""value"":{""type"":[""string"",""number"",""boolean"",""null""]},""value2"":{""type"":[""string"",""number"",""null""]},""values"":{""type"":""array"",""items"":{""type"":[""string"",""number""]}}},""required"":[""columnId"",""op""]}}},""required"":[""module""]}")), AddressOf HandleCountModuleData)

    End Sub

    ''' <summary>
    ''' Lists only modules whose rights node is visible, the same check ResolveModule applies.
    ''' Returns unindented JSON of the form {"modules":[{module, description}]}; the input, context
    ''' and token are not read.
    ''' </summary>
    Private Shared Function HandleListModules(pInput As Newtonsoft.Json.Linq.JObject, pContext As C_AI_ToolContext, pCt As System.Threading.CancellationToken) As Task(Of String)
        Dim lArr As New Newtonsoft.Json.Linq.JArray
        For Each lDef In Modules
            If C_Rights.IsNodeVisible(lDef.RightsNode) Then
                lArr.Add(New Newtonsoft.Json.Linq.JObject From {
                    {"module", lDef.ModuleKey}, {"description", lDef.Description}})
            End If
        Next
        Dim lRoot As New Newtonsoft.Json.Linq.JObject From {{"modules", lArr}}
        Return Task.FromResult(lRoot.ToString(Newtonsoft.Json.Formatting.None))
    End Function

    Private Shared Function HandleGetModuleColumns(pInput As Newtonsoft.Json.Linq.JObject, pContext As C_AI_ToolContext, pCt As System.Threading.CancellationToken) As Task(Of String)
        Dim lDef = ResolveModule(pInput("module")?.ToString)
        Dim lGen = GetGenerator(lDef)
        Dim lCols = GetAiVisibleColumns(lGen, lDef)
        Dim lSearchTerm = pInput("searchTerm")?.ToString
        If Not String.IsNullOrWhiteSpace(lSearchTerm) Then
            ' Case-insensitive substring match on the caption, so "menge" also matches a caption
            ' that contains "Menge".
            lCols = lCols.Where(Function(c) c.Caption.IndexOf(lSearchTerm, StringComparison.OrdinalIgnoreCase) >= 0).ToList
        End If
        ' Counted after the search filter but before truncation, so the note can report how many
        ' matches were cut off.
        Dim lTotal = lCols.Count
        ' At most 60 columns are returned per call; the note asks the model to narrow its search
        ' instead.
        If lCols.Count > 60 Then lCols = lCols.Take(60).ToList
        Dim lArr As New Newtonsoft.Json.Linq.JArray
        For Each lCol In lCols
            Dim lObj As New Newtonsoft.Json.Linq.JObject From {
                {"id", lCol.ID}, {"caption", lCol.Caption}, {"type", lCol.TypOfField}}
            ' The group caption is added only when both the group and its caption are present, and
            ' the aggregate only when one is set.
            If lCol.CaptionGroup?.Caption IsNot Nothing Then lObj("group") = lCol.CaptionGroup.Caption
            If Not String.IsNullOrEmpty(lCol.AggregateType) Then lObj("aggregate") = lCol.AggregateType
            lArr.Add(lObj)
        Next
        Dim lRoot As New Newtonsoft.Json.Linq.JObject From {{"module", lDef.ModuleKey}, {"totalColumns", lTotal}, {"columns", lArr}}
        If lTotal > 60 Then lRoot("note") = $"Nur die ersten {60} von {lTotal} Spalten – mit searchTerm gezielt suchen (z.B. 'Menge', 'Datum', 'Kunde'), statt die vollständige Liste anzufordern."
        Return Task.FromResult(lRoot.ToString(Newtonsoft.Json.Formatting.None))
    End Function

    ''' <summary>
    ''' Runs a free query on one module: validates columns and filters, builds WHERE from the ACL
    ''' part plus the filters, and assembles SELECT TOP … FROM … WHERE … GROUP BY … ORDER BY. The
    ''' table is then renamed, stored and formatted.
    ''' </summary>
    Private Shared Function HandleQueryModuleData(pInput As Newtonsoft.Json.Linq.JObject, pContext As C_AI_ToolContext, pCt As System.Threading.CancellationToken) As Task(Of String)
        Dim lDef = ResolveModule(pInput("module")?.ToString)
        Dim lGen = GetGenerator(lDef)
        Dim lVisible = GetAiVisibleColumns(lGen, lDef)
        Dim lAllowed = lVisible.ToDictionary(Function(c) c.ID)

        Dim lColumnIdsToken = TryCast(pInput("columnIds"), Newtonsoft.Json.Linq.JArray)
        If lColumnIdsToken Is Nothing OrElse lColumnIdsToken.Count = 0 Then
            Throw New ArgumentException("columnIds fehlt oder ist leer. Gültige IDs über get_module_columns.")
        End If
        ' Checked before Distinct, so duplicate IDs count toward the limit of 30.
        If lColumnIdsToken.Count > 30 Then Throw New ArgumentException("columnIds: maximal 30 Spalten")
        Dim lColumnIds = lColumnIdsToken.Select(Function(t) CInt(t)).Distinct.ToList
        For Each lId In lColumnIds
            ValidateColumnId(lId, lAllowed, lDef.ModuleKey)
        Next

        ' Only a JSON boolean is honoured; a missing value or one of another type, such as the
        ' string "false", leaves grouping on.
        Dim lGroupData As Boolean =
            If(pInput("groupData") IsNot Nothing AndAlso pInput("groupData").Type = Newtonsoft.Json.Linq.JTokenType.Boolean,
               CBool(pInput("groupData")), True)

        Dim lFilters = AiQueryFilter.ParseList(pInput("filters"))
        Dim lFilterWhereParts As New List(Of String)

        For Each lFilter In lFilters
            ValidateColumnId(lFilter.ColumnId, lAllowed, lDef.ModuleKey)
            ' The caller must list the filter column explicitly; the count handler adds filter
            ' columns to its list by itself instead.
            If Not lColumnIds.Contains(lFilter.ColumnId) Then
                Throw New ArgumentException($"Filter-Spalte {lFilter.ColumnId} muss in columnIds enthalten sein – bitte hinzufügen.")
            End If
            Dim lCol = lAllowed(lFilter.ColumnId)
            ' Predicates go into WHERE, which SQL evaluates before grouping, so an aggregated
            ' column cannot be filtered there while groupData is on.
            If lGroupData AndAlso Not String.IsNullOrEmpty(lCol.AggregateType) Then
                Throw New ArgumentException($"Spalte {lFilter.ColumnId} ist aggregiert (SUM/COUNT/...) – Filter auf Aggregate sind nicht unterstützt. groupData=false verwenden oder andere Spalte filtern.")
            End If
            ' Non-aggregated column expression; BuildOrderBy passes True as the second argument
            ' when it needs the aggregated form.
            Dim lColSql = lGen.GetColumnSQL(lFilter.ColumnId, False, False)
            lFilterWhereParts.Add(C_AI_SqlLiteral.RenderPredicate(lColSql, lCol.TypOfField, lFilter))
        Next

        Dim lMainFromWhere = lGen.GetMainFromWhere(lDef.NodeTag, pContext.ID_ACL)
        ' For modules that require an ACL, an empty WHERE part is refused with the same message as
        ' an unknown module, so no unrestricted query runs.
        If lDef.RequiresAcl AndAlso String.IsNullOrWhiteSpace(lMainFromWhere.Item2) Then
            Throw New ArgumentException(C_Loc.MeldungText("FE-AI-07{" & lDef.ModuleKey & "}"))
        End If

        ' ACL condition first, then each filter predicate, all joined with AND; an ACL part "a"
        ' with filters "b" and "c" gives "a AND b AND c".
        Dim lWhereParts As New List(Of String)
        If Not String.IsNullOrWhiteSpace(lMainFromWhere.Item2) Then lWhereParts.Add(lMainFromWhere.Item2)
        lWhereParts.AddRange(lFilterWhereParts)

        Dim lGenerator As New SqlGenerator(lGen, lColumnIds, lGroupData,
                                           lMainFromWhere.Item1, String.Join(" AND ", lWhereParts))

        ' The row limit is the option value, or 200 when the option is unset or not positive; topN
        ' can only lower it.
        Dim lMaxRows = C_Optionen.GetNumber("AI_TOOLS_MAX_ROWS")
        If lMaxRows <= 0 Then lMaxRows = 200
        Dim lTopN = lMaxRows
        ' Only an integer token counts: topN 500 under a limit of 200 gives 200, topN 0 gives 1,
        ' and 10.5 is ignored, so the limit applies.
        If pInput("topN") IsNot Nothing AndAlso pInput("topN").Type = Newtonsoft.Json.Linq.JTokenType.Integer Then
            lTopN = Math.Min(Math.Max(CInt(pInput("topN")), 1), lMaxRows)
        End If

        ' Clauses are appended in SQL order; WHERE and GROUP BY are left out when the generator
        ' returns empty text for them.
        Dim lSql As New StringBuilder
        lSql.Append("SELECT TOP (").Append(lTopN).Append(") ").Append(lGenerator.GenerateSqlSelectPart())
        lSql.Append(" FROM ").Append(lGenerator.GenerateSqlFromPart())
        Dim lGeneratorWhere = lGenerator.GenerateSqlWherePart()
        If Not String.IsNullOrEmpty(lGeneratorWhere) Then
            lSql.Append(" WHERE ").Append(lGeneratorWhere)
        End If
        Dim lGroupBy = lGenerator.GenerateSqlGroupByPart()
        If Not String.IsNullOrEmpty(lGroupBy) Then
            lSql.Append(" GROUP BY ").Append(lGroupBy)
        End If

        ' Returns its own leading space and ORDER BY keyword, or an empty string, so it is
        ' appended directly.
        Dim lOrderByPart = BuildOrderBy(pInput("orderBy"), lColumnIds, lAllowed, lGen, lGroupData, lGenerator.GenerateSqlOrderByPart())
        lSql.Append(lOrderByPart)

        ' Falls back to 30 seconds when no positive command timeout is configured.
        Dim lTimeout = C_Data.SQLCommandTimeOut
        If lTimeout <= 0 Then lTimeout = 30
        Dim lData As System.Data.DataTable = C_AI_Dal.QueryTable(lSql.ToString, lTimeout)

        ' Spalten im Ergebnis auf die lokalisierte Bezeichnung umbenennen (wie das Infozentrum).
        Dim lCaptions = lAllowed.Values.ToDictionary(Function(c) c.ID, Function(c) c.Caption)
        ' SQLOrderColumnIds serves as the per-position column ID list for the renaming, the
        ' session copy and the formatter alike.
        Dim lCaptionReferences = RenameToCaptions(lData, lGenerator.SQLOrderColumnIds, lCaptions)
        ' Strukturiertes Ergebnis für Chart-Tool vormerken
        C_AI_ToolSession.SetLastResult(lDef.ModuleKey, lData, lGenerator.SQLOrderColumnIds, lCaptions)
        C_AI_ChartTools.TryAutoChart(lDef.ModuleKey, lData, lCaptionReferences)
        ' Result budget in KB, defaulting to 64 and passed in bytes, so the default becomes 65536.
        Dim lMaxKb = C_Optionen.GetNumber("AI_TOOLS_MAX_RESULT_KB")
        If lMaxKb <= 0 Then lMaxKb = 64
        Return Task.FromResult(C_AI_ToolResultFormatter.ToCompactJson(lDef.ModuleKey, lData, lGenerator.SQLOrderColumnIds, lCaptions, lMaxKb * 1024, 20))
    End Function

    ''' <summary>
    ''' Counts distinct base records under the ACL part and the filters, using the generator only
    ''' for FROM and WHERE.
    ''' </summary>
    Private Shared Function HandleCountModuleData(pInput As Newtonsoft.Json.Linq.JObject, pContext As C_AI_ToolContext, pCt As System.Threading.CancellationToken) As Task(Of String)
        Dim lDef = ResolveModule(pInput("module")?.ToString)
        Dim lGen = GetGenerator(lDef)
        Dim lVisible = GetAiVisibleColumns(lGen, lDef)
        Dim lAllowed = lVisible.ToDictionary(Function(c) c.ID)

        Dim lFilters = AiQueryFilter.ParseList(pInput("filters"))
        ' Basis-Datensatz (Spalte 1) immer in die Spaltenliste des Generators aufnehmen.
        Dim lColumnIdsForFilter As New List(Of Integer) From {1}
        Dim lFilterWhereParts As New List(Of String)
        For Each lFilter In lFilters
            ValidateColumnId(lFilter.ColumnId, lAllowed, lDef.ModuleKey)
            ' Each filter column is added once next to column 1, so the generator is built with
            ' what the filters reference.
            If Not lColumnIdsForFilter.Contains(lFilter.ColumnId) Then lColumnIdsForFilter.Add(lFilter.ColumnId)
            Dim lCol = lAllowed(lFilter.ColumnId)
            ' Aggregated columns are refused whatever the grouping, because the count query never
            ' groups.
            If Not String.IsNullOrEmpty(lCol.AggregateType) Then
                Throw New ArgumentException($"Spalte {lFilter.ColumnId} ist aggregiert – für count_module_data eine nicht-aggregierte Spalte filtern.")
            End If
            Dim lColSql = lGen.GetColumnSQL(lFilter.ColumnId, False, False)
            lFilterWhereParts.Add(C_AI_SqlLiteral.RenderPredicate(lColSql, lCol.TypOfField, lFilter))
        Next

        Dim lMainFromWhere = lGen.GetMainFromWhere(lDef.NodeTag, pContext.ID_ACL)
        If lDef.RequiresAcl AndAlso String.IsNullOrWhiteSpace(lMainFromWhere.Item2) Then
            Throw New ArgumentException(C_Loc.MeldungText("FE-AI-07{" & lDef.ModuleKey & "}"))
        End If

        Dim lWhereParts As New List(Of String)
        If Not String.IsNullOrWhiteSpace(lMainFromWhere.Item2) Then lWhereParts.Add(lMainFromWhere.Item2)
        lWhereParts.AddRange(lFilterWhereParts)

        ' Grouping is off, and only the FROM and WHERE parts of this generator are read below.
        Dim lGenerator As New SqlGenerator(lGen, lColumnIdsForFilter, False, lMainFromWhere.Item1, String.Join(" AND ", lWhereParts))

        ' The raw expression of column 1 is counted DISTINCT, so a base record that appears in
        ' several joined rows is counted once.
        Dim lIdColExpr = lGen.GetColumnSQL(1, False, False)

        Dim lSql As New StringBuilder
        lSql.Append("SELECT COUNT(DISTINCT ").Append(lIdColExpr).Append(") AS CNT")
        lSql.Append(" FROM ").Append(lGenerator.GenerateSqlFromPart())
        Dim lGeneratorWhere = lGenerator.GenerateSqlWherePart()
        If Not String.IsNullOrEmpty(lGeneratorWhere) Then
            lSql.Append(" WHERE ").Append(lGeneratorWhere)
        End If

        Dim lTimeout = C_Data.SQLCommandTimeOut
        If lTimeout <= 0 Then lTimeout = 30
        Dim lData As System.Data.DataTable = C_AI_Dal.QueryTable(lSql.ToString, lTimeout)

        Dim lCount As Long = 0
        ' An empty table or a NULL value leaves the count at 0.
        If lData.Rows.Count > 0 AndAlso Not IsDBNull(lData.Rows(0)(0)) Then
            lCount = CLng(lData.Rows(0)(0))
        End If
        Dim lRoot As New Newtonsoft.Json.Linq.JObject From {{"module", lDef.ModuleKey}, {"count", lCount}}
        Return Task.FromResult(lRoot.ToString(Newtonsoft.Json.Formatting.None))
    End Function

    ''' <summary>
    ''' Shared whitelist check; the module key only appears in the error message, and BuildOrderBy
    ''' passes "orderBy" there instead.
    ''' </summary>
    Private Shared Sub ValidateColumnId(pColumnId As Integer, pAllowed As Dictionary(Of Integer, GenColumn), pModuleKey As String)
        If Not pAllowed.ContainsKey(pColumnId) Then
            Throw New ArgumentException($"Ungültige columnId {pColumnId} für Modul {pModuleKey}. Gültige IDs über get_module_columns.")
        End If
    End Sub

    ''' <summary>
    ''' Without an orderBy object, the generator's default order is used if it has one. Otherwise
    ''' the column must be allowed and selected. Under grouping, an aggregated column is sorted by
    ''' its aggregated expression, so the ORDER BY refers to the grouped value.
    ''' </summary>
    Private Shared Function BuildOrderBy(pOrderByToken As Newtonsoft.Json.Linq.JToken,
                                         pColumnIds As List(Of Integer),
                                         pAllowed As Dictionary(Of Integer, GenColumn),
                                         pGen As GenModule,
                                         pGroupData As Boolean,
                                         pGeneratorOrderBy As String) As String
        Dim lOrderBy = TryCast(pOrderByToken, Newtonsoft.Json.Linq.JObject)
        If lOrderBy Is Nothing Then
            Return If(String.IsNullOrEmpty(pGeneratorOrderBy), "", " ORDER BY " & pGeneratorOrderBy)
        End If
        ' A missing columnId becomes 0, which must then pass ValidateColumnId like any other ID.
        Dim lColId = CInt(If(lOrderBy("columnId"), CType(0, Newtonsoft.Json.Linq.JToken)))
        ValidateColumnId(lColId, pAllowed, "orderBy")
        If Not pColumnIds.Contains(lColId) Then
            Throw New ArgumentException($"orderBy-Spalte {lColId} muss in columnIds enthalten sein.")
        End If
        Dim lCol = pAllowed(lColId)
        Dim lAggregate As Boolean = pGroupData AndAlso Not String.IsNullOrEmpty(lCol.AggregateType)
        Dim lOrderExpr = pGen.GetColumnSQL(lColId, lAggregate, False)
        ' Any direction other than "desc" (in any case), including a missing one, sorts ascending.
        Dim lDir As String = If(lOrderBy("direction")?.ToString?.ToLowerInvariant = "desc", "DESC", "ASC")
        Return $" ORDER BY {lOrderExpr} {lDir}"
    End Function

End Class
