' Builds bar, pie or line chart specifications from the last query result held by
' C_AI_ToolSession, either when the model calls the registered create_chart tool or automatically
' after a query. HandleCreateChart checks the requested type and columns against that result's
' columns and stores the spec through SetLastChart with True. TryAutoChart instead picks a
' category column and up to three numeric columns itself and stores a bar spec with False. Both
' paths share ResolveColumn and IsNumericColumn. A query result must already be in the session
' before create_chart can succeed.
Imports Newtonsoft.Json.Linq
Imports ObneZo.WfpAI_Entity

Public Class C_AI_ChartTools

    ' Erlaubte Diagrammtypen – nur das, was wir wirklich darstellen können.
    Friend Shared ReadOnly AllowedTypes() As String = {"bar", "pie", "line"}

    Public Shared Sub RegisterAll(pRegistry As C_AI_ToolRegistry)
        ' The schema requires chartType, labelColumn and valueColumns and limits valueColumns to
        ' one to five entries; the handler repeats every check except the upper limit of five.
        pRegistry.RegisterTool(New AIToolDefinition(
            "create_chart",
            "Stellt das ZULETZT abgefragte Ergebnis als Diagramm direkt im Chat dar. " &
            "Zuerst eine Abfrage ausführen (query_module_data oder execute_sql), dann dieses Werkzeug aufrufen. " &
            "Es gibt genau drei Darstellungen: 'bar' = liegende Balken (Rangfolgen, Vergleiche), " &
            "'pie' = Kreisdiagramm (Anteile am Ganzen, nur positive Werte, eine Wertespalte), " &
            "'line' = Linie mit Achsen (nur für Zeitreihen, Zeilen chronologisch sortiert). " &
            "Nenne in der Antwort die Darstellung, die du wirklich angefordert hast – also Balken-, Kreis- oder Liniendiagramm. " &
            "labelColumn = Kategorie/Beschriftung, valueColumns = eine oder mehrere Zahlenspalten – " &
            "beide müssen exakt so heißen wie im Abfrageergebnis.",
            JObject.Parse(
              "{""type"":""object"",""properties"":{" &
                """chartType"":{""type"":""string"",""enum"":[""bar"",""pie"",""line""],""description"":""bar = liegende Balken (Rangfolgen, Vergleiche), pie = Kreisdiagramm für Anteile am Ganzen, line = Zeitreihe mit Achsen (chronologisch sortiert)""}," &
                """labelColumn"":{""type"":""string""}," &
                """valueColumns"":{""type"":""array"",""items"":{""type"":""string""},""minItems"":1,""maxItems"":5}," &
                """title"":{""type"":""string""}" &
              "},""required"":[""chartType"",""labelColumn"",""valueColumns""]}")),
            AddressOf HandleCreateChart)
    End Sub

    Private Shared Function HandleCreateChart(pInput As JObject, pContext As C_AI_ToolContext,
                                              pCt As System.Threading.CancellationToken) As Task(Of String)
        ' Every validation failure is thrown as ArgumentException, and the message lists the
        ' allowed values or the available columns.
        If Not C_AI_ToolSession.HasResult Then
            Throw New ArgumentException("Kein Abfrageergebnis vorhanden – zuerst eine Abfrage ausführen (query_module_data oder execute_sql).")
        End If
        ' A missing chartType becomes "" and fails the AllowedTypes check; " Bar " is normalized
        ' to "bar".
        Dim chartType = If(pInput("chartType")?.ToString(), "").Trim.ToLowerInvariant
        If Not AllowedTypes.Contains(chartType) Then
            Throw New ArgumentException($"chartType muss einer von {String.Join(", ", AllowedTypes)} sein.")
        End If
        Dim dt = C_AI_ToolSession.LastResult
        Dim available = dt.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToList
        Dim labelArg = If(pInput("labelColumn")?.ToString(), "").Trim
        ' Matching ignores case, so "kunde" resolves to the actual column name "Kunde", and the
        ' spec stores the real name.
        Dim label = ResolveColumn(labelArg, available)
        If label = "" Then
            Throw New ArgumentException($"labelColumn '{labelArg}' nicht im Ergebnis. Verfügbar: {String.Join(", ", available)}")
        End If
        Dim valuesArg = TryCast(pInput("valueColumns"), JArray)
        If valuesArg Is Nothing OrElse valuesArg.Count = 0 Then
            Throw New ArgumentException("valueColumns fehlt.")
        End If
        Dim values As New List(Of String)
        For Each t As JToken In valuesArg
            ' Each entry is resolved and checked for a numeric type in order; duplicates are kept
            ' as given.
            Dim v = ResolveColumn(t.ToString.Trim, available)
            If v = "" Then
                Throw New ArgumentException($"valueColumn '{t}' nicht im Ergebnis. Verfügbar: {String.Join(", ", available)}")
            End If
            If Not IsNumericColumn(dt.Columns(v)) Then
                Throw New ArgumentException($"Spalte '{v}' ist nicht numerisch – für Diagrammwerte eine Zahlenspalte wählen (z.B. Summe/Anzahl).")
            End If
            values.Add(v)
        Next
        ' This runs after all columns are resolved, so an unknown or non-numeric column is
        ' reported before the pie count error.
        If chartType = "pie" AndAlso values.Count > 1 Then
            Throw New ArgumentException("Für pie ist nur eine Wertespalte möglich.")
        End If

        Dim cSpec As New C_AI_ChartSpec
        cSpec.ChartType = chartType
        ' The title is optional and becomes an empty string when absent.
        cSpec.Title = If(pInput("title")?.ToString(), "")
        cSpec.LabelColumn = label
        cSpec.ValueColumns = values

        ' Tool-requested charts pass True here, while TryAutoChart passes False for its own
        ' suggestions.
        C_AI_ToolSession.SetLastChart(cSpec, dt, True)

        Dim cResult As New JObject
        cResult.Add("status", "chart_created")
        cResult.Add("chartType", chartType)
        cResult.Add("labelColumn", label)
        cResult.Add("valueColumns", New JArray(values.ToArray()))
        ' The row count of the whole result is returned, since all rows go into the chart.
        cResult.Add("rows", dt.Rows.Count)
        cResult.Add("note", "Das Diagramm erscheint direkt im Chat. In der Antwort kurz erwähnen, was es zeigt – die Zahlen nicht zusätzlich als Tabelle wiederholen.")

        ' The result is compact JSON in an already completed task; the cancellation token is not
        ' consulted.
        Return Task.FromResult(cResult.ToString(Newtonsoft.Json.Formatting.None))
    End Function

    ''' <summary>
    ''' Automatische Diagrammvorschläge: nach einer erfolgreichen Datenabfrage erkennt der
    ''' Host eine plausible Kategorie/Werte-Spalte und hinterlegt einen Balkenvorschlag – der Chat
    ''' zeichnet ihn, ohne dass das LLM das Tool aufruft.
    ''' </summary>
    Friend Shared Sub TryAutoChart(pLabel As String, pData As System.Data.DataTable,
                                   Optional pIdColumns As ICollection(Of String) = Nothing)
        Try
            If pData Is Nothing Then Exit Sub
            ' Only results with 2 to 60 rows get a suggestion.
            If pData.Rows.Count < 2 OrElse pData.Rows.Count > 60 Then Exit Sub

            Dim values As New List(Of String)
            Dim cat As String = ""
            ' The first non-numeric column in column order becomes the category, and every numeric
            ' column that is not a key column becomes a value series.
            For Each c As DataColumn In pData.Columns
                If IsNumericColumn(c) Then
                    If Not IsKeyColumn(c.ColumnName, pIdColumns) Then values.Add(c.ColumnName)
                ElseIf cat = "" Then
                    cat = c.ColumnName
                End If
            Next
            ' Example: columns Name (String), ID (Int32) and Summe (Decimal) give cat = Name and
            ' values = [Summe], so a chart is stored; with four value columns nothing is stored.
            If cat = "" OrElse values.Count = 0 OrElse values.Count > 3 Then Exit Sub
            ' At least two distinct labels are needed, and DBNull counts as "".
            If pData.Rows.Cast(Of DataRow)().Select(Function(r) If(IsDBNull(r(cat)), "", r(cat).ToString)).Distinct.Count < 2 Then Exit Sub

            C_AI_ToolSession.SetLastChart(New C_AI_ChartSpec() With {
                .ChartType = "bar", .Title = pLabel, .LabelColumn = cat, .ValueColumns = values}, pData, False)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Schlüsselspalten (exakt ID / ID_*) sind nie eine Zahlen-Kennzahl, auch wenn sie numerisch sind.
    ''' </summary>
    Private Shared Function IsKeyColumn(pName As String, pIdColumns As ICollection(Of String)) As Boolean
        ' The explicit list uses the collection's own comparer; the name rule ignores case, so
        ' "id" and "ID_Kunde" match but "KundenID" does not.
        If pIdColumns IsNot Nothing AndAlso pIdColumns.Contains(pName) Then Return True
        Return pName.Equals("ID", StringComparison.OrdinalIgnoreCase) OrElse pName.StartsWith("ID_", StringComparison.OrdinalIgnoreCase)
    End Function

    Private Shared Function ResolveColumn(pName As String, pAvailable As List(Of String)) As String
        If pName = "" Then Return ""
        If pAvailable.Contains(pName) Then Return pName
        ' An exact match wins; otherwise the first column in column order that differs only by
        ' case is taken.
        Return If(pAvailable.FirstOrDefault(Function(c) String.Equals(c, pName, StringComparison.OrdinalIgnoreCase)), "")
    End Function

    Private Shared Function IsNumericColumn(pColumn As DataColumn) As Boolean
        ' Only the type name is compared, so SByte and the unsigned types other than Byte count as
        ' non-numeric.
        Select Case pColumn.DataType.Name
            Case "Int16", "Int32", "Int64", "Decimal", "Double", "Single", "Byte"
                Return True
            Case Else
                Return False
        End Select
    End Function

End Class
