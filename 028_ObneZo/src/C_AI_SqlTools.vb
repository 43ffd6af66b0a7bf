' Exposes four database tools to an AI tool registry: three browse the SQL Server schema through
' catalog views, and one runs model-written queries after guarding them. RegisterAll binds each
' tool name, description and JSON input schema to a handler. Each handler reads its JSON input and
' returns compact JSON wrapped in an already completed Task. All handlers filter their output
' through the shared blocked-table list and the sensitive-column patterns. execute_sql passes its
' text through ValidateReadOnly and ValidateNoSensitiveAccess, caps the rows with
' InjectTopIfPossible, hands the result to the session and chart helpers, and returns a
' size-limited rendering.
Imports System.Data
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.SqlClient
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports LanviVo
Imports DorlaVex
Imports ObneZo.MidetorAI_Entity


''' <summary>
''' All members are Shared, and the only state is the two read-only arrays below, so handlers share
''' nothing that changes between calls.
''' </summary>
Public Class C_AI_SqlTools
  '******************************************************************************************************
  'Klasse        : C_AI_SqlTools
  '
  'Beschreibung  : Datenbank-Tools für das Agentic Tool Calling von MidetorAI: schrittweises Schema-Browsing
  '                (list_tables, describe_table, search_columns) und selbst geschriebene Abfragen
  '                (execute_sql).
  '
  '                SICHERHEITSKONZEPT (execute_sql):
  '                - Nur lesend: das Statement muss mit SELECT oder WITH beginnen, manipulierende
  '                  Schlüsselwörter und Systemprozeduren werden abgewiesen. Zeilenzahl ≤ MaxRows
  '                  (AI_TOOLS_MAX_ROWS, Default 200), Timeout aus dem CommandTimeOut.
  '                - Gesperrte Tabellen (Anmelde-/Zugangsdaten, Schlüssel) und jede Spalte mit
  '                  Passwort/Key/Token/Kennwort im Namen werden von execute_sql, describe_table,
  '                  list_tables und search_columns verweigert bzw. ausgeblendet.
  '                - 'SELECT *' ist verboten (nur benötigte Spalten anfordern).
  '                  COUNT(*) als Funktion bleibt erlaubt (Aggregat).
  '
  '******************************************************************************************************

  ' -------------------------------------------------------------------------------------------------
  ' Gesperrte Datenbank-Objekte – die KI lernt DIESE Strukturen nicht kennen und kann sie nicht lesen.
  ' -------------------------------------------------------------------------------------------------
  Private Shared ReadOnly DefaultBlockedTables() As String = {
    "USERS", "WEB_USERS", "USERS_SECRET_KEY",
    "PASSWORD_DPAPI_KEYS", "LIZENZ_KEY", "LIZENZ_MODULE",
    "EINST_EMAIL", "EINST_FTP",
    "FIREBASE_TOKENS", "NEWS_GELESEN", "T_NEWS_TARGETS", "OPTIONEN"}

  ' Spaltennamen-Muster (enthalten) für Passwörter/Kennwörter/Schlüssel – unabhängig von der Tabelle.
  Private Shared ReadOnly SensitiveColumnPatterns() As String = {
    "PASSW", "KENNWORT", "SECRET", "PWD", "CREDENTIAL",
    "MASTER_KEY", "API_KEY", "LIZENZ_KEY", "MODULE_KEY", "TOKEN"}

  ''' <summary>
  ''' The descriptions and JSON schemas are the text the model reads to pick a tool and build its
  ''' input, so the rules they state should match what the handlers actually enforce.
  ''' </summary>
  Public Shared Sub RegisterAll(pRegistry As C_AI_ToolRegistry)
    ' Both properties are optional here, and the handler treats a missing searchTerm as no filter.
    pRegistry.RegisterTool(New AIToolDefinition(
      "list_tables",
      "Listet Tabellen und Views der ObneZo-Datenbank mit geschätzter Zeilenzahl. Mit searchTerm filtern " &
      "(z.B. 'HAB', 'LIEFER', 'ADR'). Namenskonventionen: T_* = Stammdaten/Typen, TSP_*/TSM_* = " &
      "Verknüpfungstabellen, *_KOPF = Dokumentkopf (Detailtabelle heißt wie der Kopf ohne _KOPF), " &
      "LOG_* = Protokolle.",
      JObject.Parse("{""type"":""object"",""properties"":{""searchTerm"":{""type"":""string"",""description"":""Teil des Tabellennamens (optional)""},""onlyWithData"":{""type"":""boolean"",""description"":""true = nur Tabellen mit Zeilen"",""default"":false}}}")),
      AddressOf HandleListTables)

    pRegistry.RegisterTool(New AIToolDefinition(
      "describe_table",
      "Liefert Spalten (Name, Typ, NULL-barkeit), Primärschlüssel und Fremdschlüssel-Beziehungen einer " &
      "Tabelle. Vor dem Schreiben von SQL für unbekannte Tabellen immer aufrufen.",
      JObject.Parse("{""type"":""object"",""properties"":{""tableName"":{""type"":""string""}},""required"":[""tableName""]}")),
      AddressOf HandleDescribeTable)

    pRegistry.RegisterTool(New AIToolDefinition(
      "search_columns",
      "Sucht Spalten nach Namensteil über alle Tabellen (z.B. 'MENGE', 'DATUM', 'ID_ADR'). Hilft den " &
      "richtigen Join-Schlüssel oder das richtige Feld zu finden.",
      JObject.Parse("{""type"":""object"",""properties"":{""searchTerm"":{""type"":""string""}},""required"":[""searchTerm""]}")),
      AddressOf HandleSearchColumns)

    ' Only sql is required; purpose is optional and labels the result for the session, the chart
    ' and the formatter.
    pRegistry.RegisterTool(New AIToolDefinition(
      "execute_sql",
      "Führt eine eigene SELECT-Abfrage (T-SQL, SQL Server) aus – Joins, Aggregate, CTEs und " &
      "Unterabfragen sind erlaubt. NUR lesend: ein einzelnes SELECT- oder WITH-Statement, kein " &
      "INSERT/UPDATE/DELETE/DROP/EXEC/SELECT INTO. Die Abfrage läuft in einer Transaktion, die immer " &
      "zurückgerollt wird – Schreiben ist technisch unmöglich. Gesperrt sind Anmelde- und Zugangsdaten: " &
      "die Tabellen USERS, WEB_USERS, OPTIONEN, LIZENZ_KEY u.a. sowie jede Spalte mit Passwort/Schlüssel/" &
      "Token im Namen. 'SELECT *' ist nicht erlaubt – Spalten immer einzeln angeben (COUNT(*) geht). Die " &
      "Zeilenzahl wird begrenzt; schreibe für Übersichten selbst aggregierte Abfragen " &
      "(COUNT/SUM/GROUP BY) statt Rohdaten.",
      JObject.Parse("{""type"":""object"",""properties"":{""sql"":{""type"":""string"",""description"":""Vollständiges SELECT- oder WITH-Statement""},""purpose"":{""type"":""string"",""description"":""Kurz: was die Abfrage beantworten soll (für Audit/Status)""}},""required"":[""sql""]}")),
      AddressOf HandleExecuteSql)
  End Sub

  ' -------------------------------------------------------------------------------------------------
  ' Tool: list_tables
  ' -------------------------------------------------------------------------------------------------
  Private Shared Function HandleListTables(pInput As JObject, pContext As C_AI_ToolContext, pCt As Threading.CancellationToken) As Task(Of String)
    ' A missing or null searchTerm becomes an empty string, which skips the WHERE clause entirely.
    Dim lSearch As String = (If(pInput("searchTerm")?.ToString(), "")).Trim()
    ' Only a real JSON boolean counts, so a string such as "true" leaves the flag False.
    Dim lOnlyWithData As Boolean = (pInput("onlyWithData") IsNot Nothing AndAlso pInput("onlyWithData").Type = JTokenType.Boolean AndAlso CBool(pInput("onlyWithData")))

    Dim lSql As New StringBuilder()
    lSql.Append("SELECT TOP (300) t.name AS TABELLE, ")
    lSql.Append("CASE WHEN t.type = 'V' THEN 'VIEW' ELSE 'TABLE' END AS TYP, ")
    ' Only heap (index_id 0) and clustered index (1) partitions are summed, so nonclustered
    ' indexes do not count the same rows twice; a clustered table with three partitions of 100
    ' rows gives 300. Views have no partition stats, so the LEFT JOIN yields NULL and ISNULL turns
    ' it into 0.
    lSql.Append("ISNULL(SUM(CASE WHEN ps.index_id IN (0,1) THEN ps.row_count ELSE 0 END),0) AS ZEILEN ")
    ' The derived table tags user tables as 'U' and views as 'V', so the CASE above can label each
    ' row.
    lSql.Append("FROM (SELECT object_id, name, 'U' AS type FROM sys.tables UNION ALL SELECT object_id, name, 'V' FROM sys.views) t ")
    lSql.Append("LEFT JOIN sys.dm_db_partition_stats ps ON ps.object_id = t.object_id ")
    If lSearch <> "" Then
      ' The term is escaped for LIKE with backslash as escape character, so searching ID_ADR
      ' matches a literal underscore instead of any single character.
      lSql.Append("WHERE t.name LIKE N'%" & EscapeLikeLiteral(lSearch) & "%' ESCAPE '\' ")
    End If
    ' Grouping collapses the one-row-per-partition join back to one row per object.
    lSql.Append("GROUP BY t.name, t.type ")
    If lOnlyWithData Then
      ' The aggregate is repeated because a SELECT alias cannot be used in HAVING.
      lSql.Append("HAVING ISNULL(SUM(CASE WHEN ps.index_id IN (0,1) THEN ps.row_count ELSE 0 END),0) > 0 ")
    End If
    lSql.Append("ORDER BY t.name")

    Dim lIst As New JArray()
    ' Decides whether a "rows" field is emitted; the fallback path clears it because its query has
    ' no ZEILEN column.
    Dim lHasRowCounts As Boolean = True
    Dim lDt As DataTable
    Try
      lDt = C_AI_Dal.QueryTableLimited(lSql.ToString(), TimeoutSeconds(), 300)
    Catch lEx As Exception
      ' dm_db_partition_stats nicht freigegeben (seltene Berechtigungslage) → ohne Zeilenzahl weiter
      lHasRowCounts = False
      ' The fallback reads sys.objects without partition stats but keeps the TABELLE and TYP
      ' column names, so the loop below works on either result.
      Dim lSqlSimple As New StringBuilder()
      lSqlSimple.Append("SELECT TOP (300) name AS TABELLE, CASE WHEN type = 'V' THEN 'VIEW' ELSE 'TABLE' END AS TYP ")
      lSqlSimple.Append("FROM sys.objects WHERE type IN ('U','V') ")
      If lSearch <> "" Then
        lSqlSimple.Append("AND name LIKE N'%" & EscapeLikeLiteral(lSearch) & "%' ESCAPE '\' ")
      End If
      lSqlSimple.Append("ORDER BY name")
      lDt = C_AI_Dal.QueryTableLimited(lSqlSimple.ToString(), TimeoutSeconds(), 300)
    End Try

    ' Blocked tables are removed after the query, so fewer than 300 entries can come back even
    ' when the truncation note is set.
    Dim lBlocked As HashSet(Of String) = BlockedTables()
    For Each lRow As DataRow In lDt.Rows
      Dim lName As String = lRow("TABELLE").ToString()
      If lBlocked.Contains(lName) Then Continue For
      Dim lItem As New JObject From {
        {"table", lName},
        {"kind", lRow("TYP").ToString()}
      }
      If lHasRowCounts Then lItem("rows") = Convert.ToInt64(lRow("ZEILEN"))
      lIst.Add(lItem)
    Next

    Dim lOut As New JObject From {
      {"tables", lIst},
      {"count", lIst.Count}
    }
    ' The note is based on the raw row count before filtering, so it appears whenever the query
    ' hit its TOP (300) cap.
    If lDt.Rows.Count >= 300 Then lOut("note") = "Auf 300 Tabellen begrenzt – searchTerm verwenden."
    Return Task.FromResult(lOut.ToString(Formatting.None))
  End Function

  ' -------------------------------------------------------------------------------------------------
  ' Tool: describe_table
  ' -------------------------------------------------------------------------------------------------
  Private Shared Function HandleDescribeTable(pInput As JObject, pContext As C_AI_ToolContext, pCt As Threading.CancellationToken) As Task(Of String)
    Dim lName As String = (If(pInput("tableName")?.ToString(), "")).Trim()
    If lName = "" Then Throw New ArgumentException("tableName fehlt")

    ' The lookup returns the name as stored in the catalog; the blocked check and the OBJECT_ID
    ' literals below all use that value. For example, "[dbo].[ADRESSEN]" is looked up as ADRESSEN.
    Dim lObjName As String = ResolveObjectName(lName)
    If lObjName = "" Then Throw New ArgumentException("Tabelle/View '" & lName & "' existiert nicht. Mit list_tables suchen.")
    ' This check runs after resolution and against a case-insensitive set, so bracketed,
    ' schema-qualified or differently cased spellings of a blocked table are all refused.
    If BlockedTables().Contains(lObjName) _
    Then Throw New ArgumentException("Tabelle '" & lObjName & "' ist für den Assistenten gesperrt (Anmelde-/Zugangsdaten bzw. Schlüssel).")

    Dim lOut As New JObject From {{"table", lObjName}}

    ' Spalten inkl. Typangaben (Länge/Genauigkeit/Skala)
    Dim lColSql As String =
      "SELECT c.name AS SPALTE, ty.name AS TYP, c.max_length AS LAENGE, " &
      "c.precision AS PRAEZ, c.scale AS SKALA, c.is_nullable AS NULLBAR, c.is_identity AS IDENTITAET " &
      "FROM sys.columns c JOIN sys.types ty ON ty.user_type_id = c.user_type_id " &
      "WHERE c.object_id = OBJECT_ID(N'" & lObjName.Replace("'", "''") & "') ORDER BY c.column_id"
    ' Counts matching columns that are left out, so the caller learns that hidden columns exist
    ' without seeing their names.
    Dim lCols As New JArray()
    Dim lHiddenCount As Integer = 0
    ' Columns arrive in column_id order. The object name is placed in an N'' literal with
    ' apostrophes doubled, so a quote in a table name cannot end the literal.
    For Each lRow As DataRow In C_AI_Dal.QueryTableLimited(lColSql, TimeoutSeconds(), 500).Rows
      Dim lColName As String = lRow("SPALTE").ToString()
      ' Sensitive columns are counted but not listed, which keeps their names out of the model's
      ' view.
      If IsSensitiveColumn(lColName) Then
        lHiddenCount += 1
        Continue For
      End If

      Dim lColItem As New JObject From {
        {"column", lColName},
        {"type", BuildTypeText(lRow)},
        {"nullable", CBool(lRow("NULLBAR"))}
      }
      ' The identity flag is added only when true, which keeps the JSON short.
      If CBool(lRow("IDENTITAET")) Then lColItem("identity") = True
      lCols.Add(lColItem)
    Next
    lOut("columns") = lCols
    If lHiddenCount > 0 Then
      lOut("hiddenColumns") = lHiddenCount
      lOut("hiddenNote") = "Vertrauliche Spalten (Passwörter/Schlüssel) sind ausgeblendet und nicht abfragbar."
    End If

    ' Primärschlüssel
    Dim lPkSql As String =
      "SELECT c.name AS SPALTE FROM sys.indexes i " &
      "JOIN sys.index_columns ic ON ic.object_id = i.object_id AND ic.index_id = i.index_id " &
      "JOIN sys.columns c ON c.object_id = ic.object_id AND c.column_id = ic.column_id " &
      "WHERE i.is_primary_key = 1 AND i.object_id = OBJECT_ID(N'" & lObjName.Replace("'", "''") & "') " &
      "ORDER BY ic.key_ordinal"
    ' Key columns are read in key_ordinal order, so a composite primary key keeps its declared
    ' order.
    Dim lPk As New JArray()
    For Each lRow As DataRow In C_AI_Dal.QueryTableLimited(lPkSql, TimeoutSeconds(), 50).Rows
      lPk.Add(lRow("SPALTE").ToString())
    Next
    If lPk.Count > 0 Then lOut("primaryKey") = lPk

    ' Fremdschlüssel: ausgehend (diese Tabelle → andere) und eingehend (andere → diese Tabelle)
    Dim lFkSql As String =
      "SELECT 'OUT' AS RICHTUNG, pc.name AS SPALTE, rt.name AS ZIEL_TABELLE, rc.name AS ZIEL_SPALTE " &
      "FROM sys.foreign_key_columns fkc " &
      "JOIN sys.columns pc ON pc.object_id = fkc.parent_object_id AND pc.column_id = fkc.parent_column_id " &
      "JOIN sys.tables rt ON rt.object_id = fkc.referenced_object_id " &
      "JOIN sys.columns rc ON rc.object_id = fkc.referenced_object_id AND rc.column_id = fkc.referenced_column_id " &
      "WHERE fkc.parent_object_id = OBJECT_ID(N'" & lObjName.Replace("'", "''") & "') " &
      "UNION ALL " &
      "SELECT 'IN', rc.name, pt.name, pc.name " &
      "FROM sys.foreign_key_columns fkc " &
      "JOIN sys.columns rc ON rc.object_id = fkc.referenced_object_id AND rc.column_id = fkc.referenced_column_id " &
      "JOIN sys.tables pt ON pt.object_id = fkc.parent_object_id " &
      "JOIN sys.columns pc ON pc.object_id = fkc.parent_object_id AND pc.column_id = fkc.parent_column_id " &
      "WHERE fkc.referenced_object_id = OBJECT_ID(N'" & lObjName.Replace("'", "''") & "')"
    ' A single UNION query returns both directions tagged OUT or IN. For IN rows, SPALTE is the
    ' column in this table and the ZIEL_ fields name the referencing table and column.
    Dim lFkOut As New JArray()
    Dim lFkIn As New JArray()
    For Each lRow As DataRow In C_AI_Dal.QueryTableLimited(lFkSql, TimeoutSeconds(), 200).Rows
      Dim lFk As New JObject From {
        {"column", lRow("SPALTE").ToString()},
        {"refTable", lRow("ZIEL_TABELLE").ToString()},
        {"refColumn", lRow("ZIEL_SPALTE").ToString()}
      }
      ' Any tag other than OUT is treated as an incoming reference.
      If lRow("RICHTUNG").ToString() = "OUT" Then
        lFkOut.Add(lFk)
      Else
        lFkIn.Add(lFk)
      End If
    Next
    ' Empty arrays are omitted, so the absence of a key means no relationships in that direction.
    If lFkOut.Count > 0 Then lOut("foreignKeys") = lFkOut
    If lFkIn.Count > 0 Then lOut("referencedBy") = lFkIn

    Return Task.FromResult(lOut.ToString(Formatting.None))
  End Function

  ' -------------------------------------------------------------------------------------------------
  ' Tool: search_columns
  ' -------------------------------------------------------------------------------------------------
  Private Shared Function HandleSearchColumns(pInput As JObject, pContext As C_AI_ToolContext, pCt As Threading.CancellationToken) As Task(Of String)
    Dim lSearch As String = (If(pInput("searchTerm")?.ToString(), "")).Trim()
    ' An empty or whitespace-only term is refused instead of matching every column.
    If lSearch = "" Then Throw New ArgumentException("searchTerm fehlt")

    Dim lSql As String =
      "SELECT TOP (200) t.name AS TABELLE, c.name AS SPALTE, ty.name AS TYP " &
      "FROM sys.columns c JOIN sys.tables t ON t.object_id = c.object_id " &
      "JOIN sys.types ty ON ty.user_type_id = c.user_type_id " &
      "WHERE c.name LIKE N'%" & EscapeLikeLiteral(lSearch) & "%' ESCAPE '\' " &
      "ORDER BY t.name, c.name"

    ' The query joins sys.tables, so columns of views never appear in the matches.
    Dim lTrefferArr As New JArray()
    Dim lVerborgen As HashSet(Of String) = BlockedTables()
    For Each lRow As DataRow In C_AI_Dal.QueryTableLimited(lSql, TimeoutSeconds(), 200).Rows
      Dim lTbl As String = lRow("TABELLE").ToString()
      Dim lCol As String = lRow("SPALTE").ToString()
      ' Matches in blocked tables and sensitive column names are both dropped after the query
      ' returns.
      If lVerborgen.Contains(lTbl) OrElse IsSensitiveColumn(lCol) Then Continue For
      lTrefferArr.Add(New JObject From {
        {"table", lTbl},
        {"column", lCol},
        {"type", lRow("TYP").ToString()}
      })
    Next
    Dim lOut As New JObject From {{"matches", lTrefferArr}}
    ' Unlike list_tables, the note uses the count after filtering, so a full 200-row result that
    ' lost some entries to filtering produces no note.
    If lTrefferArr.Count >= 200 Then lOut("note") = "Auf 200 Treffer begrenzt – Suchbegriff verfeinern."
    Return Task.FromResult(lOut.ToString(Formatting.None))
  End Function

  ' -------------------------------------------------------------------------------------------------
  ' Tool: execute_sql
  ' -------------------------------------------------------------------------------------------------
  Private Shared Function HandleExecuteSql(pInput As JObject, pContext As C_AI_ToolContext, pCt As Threading.CancellationToken) As Task(Of String)
    Dim lSql As String = (If(pInput("sql")?.ToString(), "")).Trim()
    ' Whitespace-only input is refused before any validation runs.
    If lSql = "" Then Throw New ArgumentException("sql fehlt")

    ' Both checks throw ArgumentException before any database access, so a refused statement never
    ' reaches the server.
    ValidateReadOnly(lSql)        ' nur SELECT – Manipulierendes hart verboten
    ValidateNoSensitiveAccess(lSql) ' keine vertraulichen Tabellen lesen

    Dim lMaxRows As Integer = MaxRows()
    ' With a limit of 200, "SELECT name FROM T" becomes "SELECT TOP (200) name FROM T"; statements
    ' the method does not rewrite rely only on the limit argument passed on the next line.
    Dim lExecSql As String = InjectTopIfPossible(lSql, lMaxRows)
    Dim lDt As DataTable = C_AI_Dal.QueryTableLimited(lExecSql, TimeoutSeconds(), lMaxRows)

    ' A missing purpose falls back to the label "SQL".
    Dim lPurpose As String = If(pInput("purpose")?.ToString(), "SQL")
    ' The full DataTable goes to the session and the chart helper before the reply is shrunk, so
    ' only the text returned to the model is truncated.
    C_AI_ToolSession.SetLastResult(lPurpose, lDt)
    ' Letztes SQL-Ergebnis ggf. automatisch als Diagramm darstellen.
    C_AI_ChartTools.TryAutoChart(lPurpose, lDt, Nothing)

    ' Antwort schrumpfen (Kontextfenster schonen): nur JSON-kompakt, harte Obergrenze, Begleitinfos kurz.
    Dim lMaxKb As Integer = LanviVo.C_Optionen.GetNumber("AI_TOOLS_MAX_RESULT_KB")
    ' A missing or non-positive option gives 64 KB, which is passed on as 65536 bytes.
    If lMaxKb <= 0 Then lMaxKb = 64
    Return Task.FromResult(C_AI_ToolResultFormatter.ToCompactJsonFromDataTable(
        lPurpose, lDt, lMaxKb * 1024, 20))
  End Function

  ' -------------------------------------------------------------------------------------------------
  ' Schreibschutz: nach Entfernung aller Kommentare und Literale muss das Statement mit SELECT oder
  ' WITH beginnen, es darf kein manipulierendes Schlüsselwort vorkommen und keine zweite Anweisung
  ' (Semikolon in der Mitte). Damit ist auch 'SELECT INTO' ausgeschlossen.
  ' -------------------------------------------------------------------------------------------------
  Friend Shared Sub ValidateReadOnly(pSql As String)
    ' Only a trailing semicolon is tolerated, so "SELECT 1;" passes. Because literals are blanked
    ' first, a semicolon inside a string such as 'a;b' does not count as a second statement.
    Dim lBody As String = StripCommentsAndStrings(pSql).Trim().TrimEnd(";"c).Trim()

    If lBody.Contains(";") _
    Then Throw New ArgumentException("Nur EIN Statement pro Aufruf erlaubt (kein Semikolon in der Mitte).")

    ' The start is checked on the stripped text, so a leading comment cannot hide a different
    ' first keyword.
    If Not Regex.IsMatch(lBody, "^\s*(SELECT|WITH)\b", RegexOptions.IgnoreCase) _
    Then Throw New ArgumentException("Nur lesende Abfragen erlaubt – das Statement muss mit SELECT oder WITH beginnen.")

    ' Keywords match only as whole words: UPDATED_AT or DATA_UPDATE pass because the underscore is
    ' a word character, while a bracketed [INTO] is still refused because brackets create a word
    ' boundary.
    Dim lManipulierend As String() = {
      "INSERT", "UPDATE", "DELETE", "DROP", "ALTER", "CREATE", "TRUNCATE", "MERGE",
      "EXEC", "EXECUTE", "GRANT", "REVOKE", "DENY", "BACKUP", "RESTORE", "SHUTDOWN",
      "RECONFIGURE", "WAITFOR", "OPENROWSET", "OPENQUERY", "OPENDATASOURCE", "BULK",
      "INTO", ' verhindert 'SELECT ... INTO'
      "COMMIT", "ROLLBACK", "TRAN", "TRANSACTION", "SAVEPOINT"}
    For Each lKeyword As String In lManipulierend
      If Regex.IsMatch(lBody, "\b" & lKeyword & "\b", RegexOptions.IgnoreCase) _
      Then Throw New ArgumentException("Schlüsselwort '" & lKeyword & "' ist nicht erlaubt – der " &
                                       "Assistent darf ausschließlich lesen (kein Ändern, kein SELECT INTO, kein EXEC).")
    Next
    ' The prefix must start a word, so sp_who is refused while a column such as ISP_X is not.
    If Regex.IsMatch(lBody, "\b(xp_|sp_)\w+", RegexOptions.IgnoreCase) _
    Then Throw New ArgumentException("Systemprozeduren (sp_/xp_) sind nicht erlaubt.")
  End Sub

  ' Entfernt Blockkommentare, Zeilenkommentare und String-Literale, damit Schlüsselwörter und
  ' Tabellennamen nur dort geprüft werden, wo sie wirklich als SQL wirken.
  Private Shared Function StripCommentsAndStrings(pSql As String) As String
    ' The three alternatives are single-quoted literals with doubled quotes, block comments
    ' (Singleline lets them span lines) and line comments. A literal becomes '' so the statement
    ' keeps its shape, and a comment becomes a space so the tokens on either side stay apart;
    ' "WHERE x = 'DROP'" becomes "WHERE x = ''".
    Return Regex.Replace(pSql, "'(?:[^']|'')*'|/\*.*?\*/|--[^\r\n]*",
                         Function(pMatch As Match) If(pMatch.Value.StartsWith("'"), "''", " "),
                         RegexOptions.Singleline)
  End Function

  ' -------------------------------------------------------------------------------------------------
  ' Begrenzung auf ≤ MaxRows Zeilen per TOP-Injection am ersten SELECT – pragmatisch (kein Parser):
  ' - Statement beginnt nicht mit SELECT (z.B. WITH) → unverändert
  ' - bereits ein TOP vorhanden → unverändert
  ' - bereits OFFSET vorhanden → unverändert (bewusste Paginierung)
  ' - SELECT [DISTINCT] ohne TOP → TOP (n) injiziert
  ' -------------------------------------------------------------------------------------------------
  Friend Shared Function InjectTopIfPossible(pSql As String, pMaxRows As Integer) As String
    ' The stripped text is used only for the decisions below; any rewrite is applied to the
    ' original pSql.
    Dim lOhneDeko As String = StripCommentsAndStrings(pSql).TrimStart()

    If Not lOhneDeko.StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) _
    Then Return pSql      ' WITH <cte> AS (…) SELECT … usw. → nicht raten, Statement unverändert lassen

    ' Vorhandenes TOP/OFFSET wird toleriert (bewusste Begrenzung/Paginierung).
    If Regex.IsMatch(lOhneDeko, "^\s*SELECT\s+(DISTINCT\s+)?TOP\b", RegexOptions.IgnoreCase) _
    Then Return pSql
    ' OFFSET anywhere, including inside a subquery, leaves the statement unchanged.
    If Regex.IsMatch(lOhneDeko, "\bOFFSET\b", RegexOptions.IgnoreCase) _
    Then Return pSql

    ' SELECT DISTINCT darf nicht zu SELECT TOP (n) DISTINCT umgebaut werden.
    Dim lMatchDistinct As Match = Regex.Match(pSql, "^(\s*SELECT\s+DISTINCT\s+)", RegexOptions.IgnoreCase)
    ' This match runs on the original text, so a comment before SELECT makes it fail. "SELECT
    ' DISTINCT a FROM t" becomes "SELECT DISTINCT TOP (200) a FROM t".
    If lMatchDistinct.Success _
    Then Return lMatchDistinct.Groups(1).Value & $"TOP ({pMaxRows}) " & pSql.Substring(lMatchDistinct.Length)

    Dim lMatchKopf As Match = Regex.Match(pSql, "^(\s*SELECT\s+)", RegexOptions.IgnoreCase)
    ' This is reached when the original text starts with a comment or other characters before
    ' SELECT; the statement is then returned untouched.
    If Not lMatchKopf.Success _
    Then Return pSql
    ' Groups(1) keeps the original whitespace and casing, and only the TOP clause is inserted
    ' after it.
    Return lMatchKopf.Groups(1).Value & $"TOP ({pMaxRows}) " & pSql.Substring(lMatchKopf.Length)
  End Function

  ' -------------------------------------------------------------------------------------------------
  ' Sperrung vertraulicher Daten (siehe Klassenkopf zum Sicherheitskonzept).
  ' -------------------------------------------------------------------------------------------------
  Friend Shared Function BlockedTables() As HashSet(Of String)
    ' A new set is built on each call, so a caller changing it affects no other caller. The
    ' case-insensitive comparer makes "users" match USERS.
    Return New HashSet(Of String)(DefaultBlockedTables, StringComparer.OrdinalIgnoreCase)
  End Function

  Friend Shared Function IsSensitiveColumn(pColumnName As String) As Boolean
    ' A Nothing name becomes empty and is never sensitive. Matching is a substring test on the
    ' upper-cased name, so ADR_PASSWORT matches PASSW and ID_TOKEN_TYP matches TOKEN.
    Dim lName As String = If(pColumnName, "").ToUpperInvariant()
    For Each lPattern As String In SensitiveColumnPatterns
      If lName.Contains(lPattern) Then Return True
    Next
    Return False
  End Function

  ' Verweigert Abfragen, die gesperrte Tabellen nennen oder auf Passwort/Kennwort-Spalten verweisen.
  Friend Shared Sub ValidateNoSensitiveAccess(pSql As String)
    ' Literals are blanked first, so WHERE NAME = 'USERS' is allowed. The SELECT * check below
    ' first replaces COUNT(*) with COUNT_ALL. It then refuses a * that follows SELECT (optionally
    ' with ALL or DISTINCT and a TOP clause with PERCENT or WITH TIES) or a comma, even when
    ' qualified, as in t.* or [dbo].[T].*. For example, "SELECT a, t.* FROM t" is refused, while
    ' "SELECT a*2" passes.
    Dim lOhneDeko As String = StripCommentsAndStrings(pSql)
    For Each lTable As String In BlockedTables()
      ' Table names match as whole words, so dbo.USERS and [USERS] are refused while USERS_GROUPS
      ' is not.
      If Regex.IsMatch(lOhneDeko, "\b" & Regex.Escape(lTable) & "\b", RegexOptions.IgnoreCase) _
      Then Throw New ArgumentException("Tabelle '" & lTable & "' ist für den Assistenten gesperrt " &
                                       "(Anmelde-/Zugangsdaten bzw. Schlüssel). Diese Daten dürfen nicht abgefragt werden.")
    Next
    For Each lPattern As String In SensitiveColumnPatterns
      ' The \w* on both sides adds nothing to whether a match is found, so this is effectively a
      ' substring test: any identifier, alias or keyword containing a pattern, such as an alias
      ' TOKEN_COUNT, refuses the whole query.
      If Regex.IsMatch(lOhneDeko, "\w*" & Regex.Escape(lPattern) & "\w*", RegexOptions.IgnoreCase) _
      Then Throw New ArgumentException("Die Abfrage verweist auf ein gesperrtes Feld " &
                                       "(Muster '" & lPattern & "'). Passwörter, Schlüssel und Zugangsdaten " &
                                       "dürfen nicht gelesen werden.")
    Next
    ' Sparsamkeit: 'SELECT *' transportiert ungefragt alles. COUNT(*) ist ein Aggregat und bleibt erlaubt.
    If Regex.IsMatch(Regex.Replace(lOhneDeko, "COUNT\s*\(\s*\*\s*\)", "COUNT_ALL", RegexOptions.IgnoreCase),
                     "(?:\bSELECT(?:\s+(?:ALL|DISTINCT)\b)?(?:\s*\bTOP\s*(?:\([^()]*\)|[\d.]+)(?:\s*PERCENT\b)?(?:\s*WITH\s+TIES\b)?)?|,)\s*(?:(?:\[[^\]]*\]|""[^""]*""|\w+)\s*\.\s*)*\*", RegexOptions.IgnoreCase) _
    Then Throw New ArgumentException("'SELECT *' ist nicht erlaubt – benötigte Spalten einzeln angeben " &
                                     "(COUNT(*) ist erlaubt).")
  End Sub

  ''' <summary>
  ''' A configured timeout of zero or less falls back to 30 seconds.
  ''' </summary>
  Private Shared Function TimeoutSeconds() As Integer
    Dim lTimeout As Integer = C_Data.SQLCommandTimeOut
    Return If(lTimeout > 0, lTimeout, 30)
  End Function

  ''' <summary>
  ''' A missing or non-positive AI_TOOLS_MAX_ROWS falls back to 200 rows.
  ''' </summary>
  Private Shared Function MaxRows() As Integer
    Dim lMaxRows As Integer = C_Optionen.GetNumber("AI_TOOLS_MAX_ROWS")
    Return If(lMaxRows > 0, lMaxRows, 200)
  End Function

  Private Shared Function ResolveObjectName(pName As String) As String
    ' Brackets are removed and only the part after the last dot is kept, so the schema is ignored:
    ' "[sales].[ADR]" is looked up as ADR.
    Dim lName As String = pName.Replace("[", "").Replace("]", "").Trim()
    Dim lPunkt As Integer = lName.LastIndexOf("."c)
    If lPunkt >= 0 Then lName = lName.Substring(lPunkt + 1)
    ' The name is bound as an NVARCHAR(128) parameter instead of being concatenated into the SQL;
    ' if several schemas hold the same name, the first returned row wins.
    Dim lDt As DataTable = C_AI_Dal.QueryTable(
      "SELECT name FROM sys.objects WHERE type IN ('U','V') AND name = @NAME",
      New SqlParameter() {C_AI_Dal.ParBindNVarCh("@NAME", 128, lName)})
    ' An empty string means the object was not found, and the caller turns that into an error
    ' message.
    Return If(lDt.Rows.Count > 0, lDt.Rows(0)("name").ToString(), "")
  End Function

  ' Baut die gut lesbare Typangabe inkl. Länge bzw. Genauigkeit/Skala.
  Private Shared Function BuildTypeText(pRow As DataRow) As String
    Dim lTyp As String = pRow("TYP").ToString()
    Select Case lTyp.ToLowerInvariant()
      Case "nvarchar", "nchar"
        ' For nvarchar and nchar, max_length is stored in bytes at two per character, so 100 is
        ' shown as nvarchar(50), and -1 is shown as max.
        Dim lBytes As Integer = CInt(pRow("LAENGE"))
        Return lTyp & "(" & If(lBytes = -1, "max", CStr(lBytes \ 2)) & ")"
      Case "varchar", "char", "varbinary", "binary"
        Dim lLen As Integer = CInt(pRow("LAENGE"))
        Return lTyp & "(" & If(lLen = -1, "max", CStr(lLen)) & ")"
      ' Precision and scale are shown together, for example decimal(18,2).
      Case "decimal", "numeric"
        Return lTyp & "(" & pRow("PRAEZ").ToString() & "," & pRow("SKALA").ToString() & ")"
      Case Else
        Return lTyp
    End Select
  End Function

  Private Shared Function EscapeLikeLiteral(pValue As String) As String
    ' The backslash is escaped first so the backslashes added afterwards are not doubled again. [
    ' is escaped because LIKE treats it as a character class, and the apostrophe is doubled for
    ' the enclosing N'' literal; "50%_a" becomes "50\%\_a".
    Return pValue.Replace("\", "\\").Replace("[", "\[").Replace("%", "\%").Replace("_", "\_").Replace("'", "''")
  End Function

End Class
