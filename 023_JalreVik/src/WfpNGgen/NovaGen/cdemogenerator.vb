Imports WfpCommGl.G_GlDx
Imports WfpDAL
Imports Wfp.Comp
Imports Wfp.G_GlDx.G_Chart
Imports WfpCommGl.G_GlDx.G_Controls
Imports System.Text
Imports System.Text.RegularExpressions
Imports Wfp
Imports WfpCommGl.Comm
Imports WfpCommGl.Structs

Imports WfpCommGl.G_GlDx.Controls.CustomFilterWindowExtensions




Namespace WfpNGgen.NovaGen
Public Class C_DemoGenerator

End Class

''' <summary>
''' Definícia stĺpca s komplexnými metadátami pre moderný SQL builder
''' </summary>
Public Class GenColumn

    ' === POVINNÉ VLASTNOSTI ===
    ''' <summary>
    ''' Unikátny ID stĺpca
    ''' </summary>
    Public Property ID As Integer

    ''' <summary>
    ''' Mapovanie na DB pole (môže obsahovať @ID pre referencie)
    ''' </summary>
    Public Property Field As String

    ' === VOLITEĽNÉ VLASTNOSTI ===
    Public Property AggregateType As String ' "SUM", "MAX", "MIN", "COUNT", "AVG"
    Public Property Format As String ' "#,##0.00", ...
    Public Property LocStringId As String ' Stringové ID pre lokalizáciu
    Public Property DefaultCaption As String ' Záložný názov keby lokalizácia zlyhala
    Public Property Group As String ' k čomu sa stĺpec viaže
    Public Property JoinSQL As String ' "LEFT JOIN ACL..." definícia JOIN pre stĺpec
    Public Property JoinDependencies As New List(Of Integer) ' ID stĺpcov ktoré musia byť joinnuté
    Public Property ColumnReferences As New List(Of Integer) ' ID stĺpcov použité v @ID notácii


    ''' <summary>
    ''' Ak True, stĺpec bude zahrnutý do GROUP BY klauzuly
    ''' </summary>
    Public Property IncludeInGroupBy As Boolean = True

End Class

''' <summary>
''' Modul s kompletnou definíciou dát pre generovanie SQL
''' </summary>
Public Class GenModule
    ''' <summary>
    ''' Typ modulu 
    ''' </summary>
    Public Property ModuleType As String

    ''' <summary>
    ''' FROM klauzula
    ''' </summary>
    Public Property BaseTable As String

    ''' <summary>
    ''' Všetky dostupné stĺpce v module
    ''' </summary>
    Public Property Columns As Dictionary(Of Integer, GenColumn)

    Public Sub New(moduleType As String, baseTable As String)
        Me.ModuleType = moduleType
        Me.BaseTable = baseTable
        Me.Columns = New Dictionary(Of Integer, GenColumn)
    End Sub

    ''' <summary>
    ''' Pridá pomocou buildera vytvorený stĺpec
    ''' </summary>
    Public Sub AddColumn(column As GenColumn)
        ' A duplicate ID throws, so calling ColumnBuilder.Build twice for the same builder also
        ' throws.
        If Columns.ContainsKey(column.ID) Then
            Throw New InvalidOperationException($"Stĺpec s ID {column.ID} už existuje v module {ModuleType}")
        End If

        Columns.Add(column.ID, column)
    End Sub

    Public Function GetColumn(id As Integer) As GenColumn
        ' Returns Nothing for an unknown ID. The generator relies on this to report or skip
        ' missing columns.
        Return If(Columns.ContainsKey(id), Columns(id), Nothing)
    End Function

End Class

''' <summary>
''' Fluent Builder pre vytváranie stĺpcov
''' </summary>
Public Class ColumnBuilder

    Private _column As GenColumn
    Private _module As GenModule

    Public Sub New(pModule As GenModule, id As Integer, field As String)
        _module = pModule
        _column = New GenColumn With {
            .ID = id,
            .Field = field
        }
    End Sub

    ''' <summary>
    ''' Nastaví caption pomocou LocStringId (odporúčané)
    ''' </summary>
    Public Function WithLocStringId(locStringId As String) As ColumnBuilder
        _column.LocStringId = locStringId
        Return Me
    End Function

    ''' <summary>
    ''' Nastaví hardcodovaný caption (pre internal/testing)
    ''' </summary>
    Public Function WithCaption(caption As String) As ColumnBuilder
        _column.DefaultCaption = caption
        Return Me
    End Function

    Public Function WithAggregate(aggregateType As String) As ColumnBuilder
        _column.AggregateType = aggregateType
        Return Me
    End Function

    Public Function WithFormat(format As String) As ColumnBuilder
        _column.Format = format
        Return Me
    End Function

    Public Function WithGroup(group As String) As ColumnBuilder
        _column.Group = group
        Return Me
    End Function


    ''' <summary>
    ''' Nastaví JOIN SQL pre tento stĺpec
    ''' </summary>
    Public Function WithJoin(joinSQL As String) As ColumnBuilder
        _column.JoinSQL = joinSQL
        Return Me
    End Function

    ''' <summary>
    ''' Pridá závislosti na iné stĺpce (tiež vyžadovajú JOIN)
    ''' </summary>
    Public Function DependsOn(ParamArray columnIds As Integer()) As ColumnBuilder
        _column.JoinDependencies.AddRange(columnIds)
        Return Me
    End Function

    ''' <summary>
    ''' Pridá referencie na iné stĺpce pomocou @ID notácie
    ''' </summary>
    Public Function UsesColumns(ParamArray columnIds As Integer()) As ColumnBuilder
        _column.ColumnReferences.AddRange(columnIds)
        Return Me
    End Function

    ''' <summary>
    ''' Nastaví či stĺpec bude súčasťou GROUP BY
    ''' </summary>
    Public Function InGroupBy(include As Boolean) As ColumnBuilder
        _column.IncludeInGroupBy = include
        Return Me
    End Function

    ''' <summary>
    ''' Dokončí vytváranie stĺpca a vráti ho
    ''' </summary>
    Public Function Build() As GenColumn
        ' The column is registered only here. A chain without Build leaves the module unchanged.
        ' The returned instance is the one stored in the module.
        _module.AddColumn(_column)
        Return _column
    End Function
End Class

''' <summary>
''' Builder pre vytváranie modulov
''' </summary>
Public Class ModuleBuilder

    Private _module As GenModule

    Public Sub New(moduleType As String, baseTable As String)
        _module = New GenModule(moduleType, baseTable)
    End Sub

    Public Function AddColumn(id As Integer, field As String) As ColumnBuilder
        Return New ColumnBuilder(_module, id, field)
    End Function

    Public Function Build() As GenModule
        ' Each call returns the same module instance.
        Return _module
    End Function
End Class


Public Class GeneratorExample

    Shared Function CreateSonstigeModule() As GenModule
        Dim builder = New ModuleBuilder("SO", "SONSTIGE")

        builder.AddColumn(1, "SONSTIGE.ID") _
               .WithCaption("ID") _
               .Build()

        ' NON-AGGREGATED (zobrazia sa v každom riadku)
        builder.AddColumn(2, "T_PLANJAHR.SHORT") _
               .WithLocStringId("2") _
               .WithCaption("Planjahr") _
               .WithJoin("LEFT JOIN T_PLANJAHR ON T_PLANJAHR.ID = SONSTIGE.ID_T_PLANJAHR") _
               .Build()

        ' NON-AGGREGATED stĺpec, slúži ako závislosť pre ID 8
        builder.AddColumn(7, "ACL.NAME") _
               .WithJoin("LEFT JOIN ACL ON ACL.ID = SONSTIGE.ID_ACL") _
               .Build()

        ' NON-AGGREGATED so závislosťou definovanou v DependsOn
        builder.AddColumn(8, "ACL0.NAME_LANG") _
               .WithLocStringId("5") _
               .WithCaption("FOA") _
               .DependsOn(7) _
               .WithJoin("LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0") _
               .Build()

        ' AGGREGATED (sumuje sa)
        builder.AddColumn(20, "SONSTIGE.C_AUFWAND_FB_UL") _
               .WithAggregate("SUM") _
               .WithFormat("#,##0.00") _
               .Build()

        ' Stĺpec počíta hodnotu cez iný stĺpec - referencia cez @ID
        builder.AddColumn(126, "ROUND(@106 * ANGEBOT_WAREN.MENGE, 2)") _
               .WithAggregate("SUM") _
               .WithFormat("#,##0.00") _
               .UsesColumns(106) _
               .Build()

        builder.AddColumn(50, "SONSTIGE.BESCHREIBUNG") _
               .WithLocStringId("62") _
               .WithCaption("Beschreibung") _
               .WithGroup("SONSTIGE") _
               .Build()

        Return builder.Build()
    End Function

End Class

''' <summary>
''' Generator pre SQL na základe modulu a zvolených stĺpcov
''' </summary>
Public Class SqlGenerator

    ' Vstupné parametre
    Private _module As GenModule
    Private _selectedColumnIds As List(Of Integer)
    Private _whereClause As String
    Private _useGrouping As Boolean

    ' Výstupné časti SQL
    Private _selectParts As List(Of String)
    Private _fromParts As List(Of String)
    Private _groupByParts As List(Of String)
    Private _orderByParts As List(Of String)

    ' Tracking spracovaných stĺpcov
    Private _processedColumns As HashSet(Of Integer)
    Private _processedForJoinOnly As HashSet(Of Integer)
    Private _addedJoins As HashSet(Of String)

    ' Počítadlo pre aliasy
    Private _aliasCounter As Integer = 0

    Public Sub New(genModule As GenModule, selectedColumnIds As List(Of Integer), Optional useGrouping As Boolean = True, Optional whereClause As String = "")
        _module = genModule
        _selectedColumnIds = selectedColumnIds
        _useGrouping = useGrouping
        _whereClause = whereClause

        ' Inicializácia
        _selectParts = New List(Of String)
        _fromParts = New List(Of String)
        _groupByParts = New List(Of String)
        _orderByParts = New List(Of String)
        _processedColumns = New HashSet(Of Integer)
        _processedForJoinOnly = New HashSet(Of Integer)
        _addedJoins = New HashSet(Of String)
    End Sub

    ''' <summary>
    ''' Hlavná metóda - generuje kompletný SQL
    ''' </summary>
    Public Function GenerateSql() As String
        ' GenerateSql can be called more than once on the same instance. All parts are cleared,
        ' and alias numbering starts again at AGR1.
        Reset()

        ' Spracuj všetky zvolené stĺpce
        For Each colId In _selectedColumnIds
            ' Selection order sets the SELECT and GROUP BY order. A repeated ID is emitted only
            ' once.
            ProcessColumn(colId, False)
        Next

        ' Zostav finálny SQL
        Return BuildFinalSql()
    End Function

    ''' <summary>
    ''' Resetuje všetky pomocné struktúry pred novou operáciou
    ''' </summary>
    Private Sub Reset()
        _selectParts.Clear()
        _fromParts.Clear()
        _groupByParts.Clear()
        _orderByParts.Clear()
        _processedColumns.Clear()
        _processedForJoinOnly.Clear()
        _addedJoins.Clear()
        _aliasCounter = 0
    End Sub

    ''' <summary>
    ''' Spracuje jeden stĺpec - pridá ho do príslušných častí SQL
    ''' </summary>
    Private Sub ProcessColumn(columnId As Integer, joinOnly As Boolean)
        ' Only columns that reached SELECT are recorded here. A join-only column can be walked
        ' again, and then only _addedJoins keeps its JOIN from appearing twice.
        If _processedColumns.Contains(columnId) Then Return

        ' Ak už existuje v _processedForJoinOnly, vymaž ho z tam kde bol a pridaj do _processedColumns
        If Not joinOnly AndAlso _processedForJoinOnly.Contains(columnId) Then
            ' A column first reached as a dependency and later selected is moved out of the
            ' join-only set and goes on to full processing.
            _processedForJoinOnly.Remove(columnId)
        End If

        ' Dependencies and @ID references are walked before this column's own JOIN is added, so
        ' their joins come first in FROM. Column 8's "ACL ACL0" join reads ACL.ID_ACL_0, so column
        ' 7's ACL join has to come before it.
        Dim col = _module.GetColumn(columnId)
        If col Is Nothing Then
            If Not joinOnly Then
                ' A selected ID that is not in the module still gets a literal text column, so the
                ' query runs and the missing ID shows up in the result.
                _selectParts.Add($"'!!!Column ID {columnId} not found!!!'")
            End If
            ' An unknown ID reached as a dependency or reference adds nothing.
            Return
        End If

        ' KROK 1: Spracuj všetky závislosti ako joinOnly = True
        ProcessDependencies(col)

        ' KROK 1b: Spracuj referencie na iné stĺpce cez @ID
        ProcessColumnReferences(col)

        ' KROK 2: Pridaj vlastný JOIN ak existuje
        AddJoinIfNeeded(col)

        ' Ak stĺpec nemá definíciu (len slúži ako dependency), nepridáme ho do SELECT/GROUP BY
        If String.IsNullOrEmpty(col.Field) Then
            ' A column with an empty Field only contributes its JOIN. It is never put into SELECT,
            ' GROUP BY or ORDER BY, even when it is selected directly (e.g. column 130 in the ADR
            ' module).
            _processedForJoinOnly.Add(columnId)
            Return
        End If

        ' KROK 3: Pridaj vlastný stĺpec (iba ak nie je joinOnly)
        If Not joinOnly Then
            AddToSelect(col)
            AddToGroupBy(col)
            AddToOrderBy(col)
            ' The column is marked only after its dependencies have been walked.
            _processedColumns.Add(columnId)
        Else
            _processedForJoinOnly.Add(columnId)
        End If
    End Sub

    ''' <summary>
    ''' cez JoinDependencies - Spracuje závislosti ako join-only stĺpce
    ''' </summary>
    Private Sub ProcessDependencies(col As GenColumn)
        ' JoinDependencies and ColumnReferences must not form a cycle. Join-only columns are never
        ' marked before their dependencies return, so a cycle such as A → B → A recurses until the
        ' stack overflows.
        If col.JoinDependencies Is Nothing OrElse col.JoinDependencies.Count = 0 Then Return

        For Each dependencyId In col.JoinDependencies
            ProcessColumn(dependencyId, True)
        Next
    End Sub

    ''' <summary>
    ''' cez ColumnReferences - Spracuje referencie na iné stĺpce cez @ID
    ''' </summary>
    Private Sub ProcessColumnReferences(col As GenColumn)
        If col.ColumnReferences Is Nothing OrElse col.ColumnReferences.Count = 0 Then Return

        For Each refId In col.ColumnReferences
            ProcessColumn(refId, True)
        Next
    End Sub

    ''' <summary>
    ''' Pridá JOIN ak ho ešte nemáme
    ''' </summary>
    Private Sub AddJoinIfNeeded(col As GenColumn)
        If String.IsNullOrEmpty(col.JoinSQL) Then Return

        ' Joins are deduplicated by their trimmed, upper-cased text. Texts that differ only in
        ' case or in outer whitespace count as one join, while different inner spacing counts as
        ' two.
        Dim joinKey = col.JoinSQL.Trim().ToUpper()
        If _addedJoins.Contains(joinKey) Then Return

        ' The original text is emitted, not the normalized key.
        _fromParts.Add(col.JoinSQL)
        _addedJoins.Add(joinKey)
    End Sub

    ''' <summary>
    ''' Pridá stĺpec do SELECT časti - s aplikovaním ColumnReferences a aliasov
    ''' </summary>
    Private Sub AddToSelect(col As GenColumn)
        ' The same column is resolved twice, without and with its aggregate. Comparing the two
        ' results is how an aggregated column is recognized.
        Dim fieldWithoutAggregate = ResolveFieldExpression(col, False, False)
        Dim fieldWithAggregate = ResolveFieldExpression(col, True, False)

        Dim selectExpression As String
        Dim needsAlias As Boolean = False

        ' Pri groupingu použijeme výraz s agregačnou funkciou (napr. SUM(...))
        If _useGrouping Then
            selectExpression = fieldWithAggregate
            ' Ak sa výraz líši, znamená to, že sa aplikovala nejaká agregácia
            If fieldWithoutAggregate <> fieldWithAggregate Then
                ' Only aggregated columns get an alias, because SQL Server gives an unnamed
                ' expression column no name.
                needsAlias = True
            End If
        Else
            ' Ak nevyužívame agregáciu/grouping, pridáme výraz len s rozviazanými referenciami
            selectExpression = fieldWithoutAggregate
        End If

        ' Ak potrebuje alias, pridaj automaticky 
        If needsAlias Then
            ' The counter runs across the whole query. With columns {1, 2, 8, 20, 50} only column
            ' 20 is aggregated, so it becomes "SUM(SONSTIGE.C_AUFWAND_FB_UL) AS AGR1".
            _aliasCounter += 1
            selectExpression &= " AS AGR" & _aliasCounter
        End If

        _selectParts.Add(selectExpression)
    End Sub

    ''' <summary>
    ''' Rieši referencie @ID na Field výrazy ostatných stĺpcov s možnosťou agregácie
    ''' </summary>
    Private Function ResolveFieldExpression(col As GenColumn, agregate As Boolean, inGroupBy As Boolean) As String
        Dim fieldExpression = col.Field

        ' Rieši referencie @ID na Field výrazy ostatných stĺpcov
        If col.ColumnReferences IsNot Nothing AndAlso col.ColumnReferences.Count > 0 Then
            For Each refId In col.ColumnReferences
                Dim refColumn = _module.GetColumn(refId)
                If refColumn IsNot Nothing Then
                    ' Pre referencie použijeme Field bez agregácie
                    Dim refExpression = ResolveFieldExpression(refColumn, False, False)
                    ' Each @ID is replaced only as a whole token. An @ID whose column is not in the module
                    ' stays in the SQL unchanged. A referenced column is always inlined without
                    ' its aggregate, and its own references are resolved recursively first.
                    fieldExpression = Regex.Replace(fieldExpression, $"@{refId}(?!\d)", Function(m) refExpression)
                End If
            Next
        End If

        ' Agregované stĺpce sa do GROUP BY nepridávajú
        If agregate AndAlso Not String.IsNullOrEmpty(col.AggregateType) Then
            If inGroupBy Then
                ' The empty result tells AddToGroupBy and AddToOrderBy to skip aggregated columns,
                ' since an aggregate cannot appear in GROUP BY.
                Return String.Empty
            Else
                Return $"{col.AggregateType}({fieldExpression})"
            End If

        Else
            Return fieldExpression
        End If
    End Function


    ''' <summary>
    ''' Pridá stĺpec do GROUP BY časti
    ''' </summary>
    Private Sub AddToGroupBy(col As GenColumn)
        If Not _useGrouping OrElse Not col.IncludeInGroupBy Then Return

        Dim agregate As String
        ' _useGrouping is always True here because of the guard above. Non-aggregated columns
        ' return their resolved Field.
        agregate = ResolveFieldExpression(col, _useGrouping, True)

        If Not String.IsNullOrEmpty(agregate) Then
            _groupByParts.Add(agregate)
        End If
    End Sub

    Private Sub AddToOrderBy(col As GenColumn)
        ' ORDER BY repeats the GROUP BY list and is built only when grouping. Without grouping the
        ' query has no ORDER BY.
        If Not _useGrouping OrElse Not col.IncludeInGroupBy Then Return

        Dim agregate As String
        agregate = ResolveFieldExpression(col, _useGrouping, True)

        If Not String.IsNullOrEmpty(agregate) Then
            _orderByParts.Add(agregate)
        End If
    End Sub


    ''' <summary>
    ''' Zostaví finálny SQL z jednotlivých častí
    ''' </summary>
    Private Function BuildFinalSql() As String
        Dim sb As New StringBuilder()

        ' SELECT
        sb.Append("SELECT ")
        If _selectParts.Count > 0 Then
            sb.Append(String.Join(", ", _selectParts))
        Else
            ' When nothing was selectable (e.g. only join-only columns), the query falls back to
            ' "*".
            sb.Append("*")
        End If

        ' FROM + JOINs
        sb.Append(" FROM ")
        ' Clause order is SELECT, FROM, JOINs, WHERE, GROUP BY, ORDER BY, as SQL requires.
        sb.Append(_module.BaseTable)

        If _fromParts.Count > 0 Then
            sb.Append(" ")
            sb.Append(String.Join(" ", _fromParts))
        End If

        ' WHERE
        If Not String.IsNullOrEmpty(_whereClause) Then
            sb.Append(" WHERE ")
            ' The WHERE text is appended as given, without a parameter or escaping.
            sb.Append(_whereClause)
        End If

        ' GROUP BY - s podmienkou
        If _useGrouping AndAlso _groupByParts.Count > 0 Then
            sb.Append(" GROUP BY ")
            sb.Append(String.Join(", ", _groupByParts))
        End If

        ' ORDER BY
        If _orderByParts.Count > 0 Then
            sb.Append(" ORDER BY ")
            sb.Append(String.Join(", ", _orderByParts))
        End If

        Return sb.ToString()
    End Function


End Class


''' <summary>
''' Príklad použitia SQL generátora
''' </summary>
Public Class SqlGeneratorExample

    Shared Sub TestGeneratorWithGrouping()
        Console.WriteLine("=== TEST S GROUPING ===")

        Dim sonstigeModule = GeneratorExample.CreateSonstigeModule()
        Dim selectedColumns As New List(Of Integer) From {1, 2, 8, 20, 50}

        ' This produces SELECT SONSTIGE.ID, T_PLANJAHR.SHORT, ACL0.NAME_LANG,
        ' SUM(SONSTIGE.C_AUFWAND_FB_UL) AS AGR1, SONSTIGE.BESCHREIBUNG FROM SONSTIGE with the
        ' T_PLANJAHR, ACL and ACL0 joins, WHERE SONSTIGE.ID > 100, and GROUP BY and ORDER BY on
        ' the four non-aggregated columns. ACL.NAME is joined but not selected.
        Dim generator As New SqlGenerator(sonstigeModule, selectedColumns, True, "SONSTIGE.ID > 100")
        Dim sql = generator.GenerateSql()

        Console.WriteLine(sql)
    End Sub

    Shared Sub TestGeneratorWithoutGrouping()
        Console.WriteLine("=== TEST BEZ GROUPING ===")

        Dim sonstigeModule = GeneratorExample.CreateSonstigeModule()
        Dim selectedColumns As New List(Of Integer) From {1, 2, 8, 20}

        ' This produces the four raw fields with no SUM, no alias, no GROUP BY and no ORDER BY.
        Dim generator As New SqlGenerator(sonstigeModule, selectedColumns, False)
        Dim sql = generator.GenerateSql()

        Console.WriteLine(sql)
    End Sub

    Shared Sub TestAdrModuleWithJoinOnly()
        Console.WriteLine("=== TEST ADR MODULE (prázdny field) ===")

        Dim adrModule = CreateAdrModule()
        Dim selectedColumns As New List(Of Integer) From {2, 5, 9, 138, 140}

        ' Column 138 pulls in 130's ADR_ZERT join and then its own T_ZERT_ART join, and becomes
        ' SUM(...) AS AGR1. Column 140 relies on 138, which is already processed, so
        ' ADR_ZERT.DAT_VON uses the ADR_ZERT join that came in through 130.
        Dim generator As New SqlGenerator(adrModule, selectedColumns, True)
        Dim sql = generator.GenerateSql()

        Console.WriteLine(sql)
    End Sub

    Shared Function CreateAdrModule() As GenModule
        Dim builder = New ModuleBuilder("ADR", "ADR")

        builder.AddColumn(1, "ADR.ID") _
               .WithCaption("ID") _
               .Build()

        builder.AddColumn(2, "CONVERT(NUMERIC,ADR.NUMMER)") _
               .Build()

        builder.AddColumn(5, "ADR.KURZBEZEICHNUNG") _
                  .Build()

        builder.AddColumn(9, "ADR.NAME") _
               .Build()

        ' Stĺpec bez definície - len pre JOIN
        builder.AddColumn(130, "") _
               .WithJoin("LEFT JOIN ADR_ZERT ON ADR_ZERT.ID_ADR = ADR.ID") _
               .Build()

        builder.AddColumn(138, "T_ZERT_ART.KURZ") _
                   .WithLocStringId("156") _
                   .WithGroup("XXXX") _
                   .WithAggregate("SUM") _
                   .DependsOn(130) _
                   .WithJoin("LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART") _
                   .Build()

        ' This column has no JOIN of its own. Its table is reachable only through the chain 140 →
        ' 138 → 130.
        builder.AddColumn(140, "ADR_ZERT.DAT_VON") _
               .WithCaption("Datum Von") _
               .DependsOn(138) _
               .Build()

        Return builder.Build()
    End Function

End Class

End Namespace

Namespace WfpNGgen


    Friend Class C_GenHelpers

        Public Shared t As String

        Protected Shared LoadAlAuftragTypIZ As String = ""

        Protected Shared alLieferschein As New List(Of GeneratorColumn)
        Protected Shared alHabVertrag As New List(Of GeneratorColumn)

    End Class
End Namespace

Namespace WfpNGgen.WfpGenComm
''' <summary>
''' Definuje skupinu popisky pre stĺpce v zostavách
''' Podporuje 3 body prístupu k lokalizácii:
''' 1. LocStringId + Suffix (Firma/Netto) → "WORD_FIRMA_(NETTO)"
''' 2. LocStringId + GroupType="ADR" → dynamicky generuje suffix (Absender/Kunde/Lieferant)
''' 3. Caption + Suffix → rovnaký Suffix na všetky (fixné, bez lokalizácie)
''' Pre generovanie hlavičiek stlpcov
''' </summary>
Public Class CaptionGroup
    ''' <summary>
    ''' Caption pre fixný režim (1 suffix na všetky stĺpce)
    ''' </summary>
    Public Property Caption As String

    ''' <summary>
    ''' LocStringId pre stringovú tabuľku - použi "GROUPED_" prefix pre skupiny
    ''' </summary>
    Public Property LocStringId As String

    ''' <summary>
    ''' Suffix v zátvorkách - fixný alebo z lokalizácie (napr. "(Firma)", "(Netto)")
    ''' </summary>
    Public Property Suffix As String

    ''' <summary>
    ''' Typ skupiny (napr. "uni", "organisation")
    ''' </summary>
    Public Property GroupType As String

    Public ReadOnly Property IsUniversal As Boolean
        Get
            ' The comparison ignores case, and a null GroupType is not universal.
            Return String.Equals(GroupType, "uni", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(GroupType, "organisation", StringComparison.OrdinalIgnoreCase)
        End Get
    End Property

    ''' <summary>
    ''' Konštruktor - caption + suffix (celý caption s fixným suffixom bez lokalizácie)
    ''' </summary>
    Public Sub New(caption As String, suffix As String)
        Me.Caption = caption
        Me.Suffix = suffix
        ' This is set to an empty string rather than Nothing, so callers can test LocStringId
        ' without a null check.
        LocStringId = ""
    End Sub

    ''' <summary>
    ''' Konštruktor - len LocStringId, Caption bude doplnený z lokalizácie, Suffix je v lokalizačnom stringu
    ''' </summary>
    Public Sub New(locStringId As String)
        ' Caption and Suffix stay Nothing until they are filled in from localization.
        Me.LocStringId = locStringId
    End Sub

    ''' <summary>
    ''' Default konštruktor pre Dictionary s inicializáciou cez Props
    ''' </summary>
    Public Sub New()
    End Sub

    Public Overrides Function ToString() As String
        ' Missing parts interpolate as empty text, so an unfilled group prints as a single space.
        Return $"{Caption} {Suffix}"
    End Function

End Class


Public Class GenColumn

    ' === POVINNÉ VLASTNOSTI ===
    ''' <summary>
    ''' Unikátny ID stĺpca
    ''' </summary>
    Public Property ID As Integer

    ''' <summary>
    ''' Mapovanie na DB pole (môže obsahovať @ID pre referencie)
    ''' </summary>
    Public Property Field As String

    ''' <summary>
    ''' Typ agregácie: SUM, MAX, MIN atď
    ''' </summary>
    Public Property AggregateType As String

    Public Property IncludeInGroupBy As Boolean = True

    ' === VOLITEĽNÉ VLASTNOSTI ===
    ''' <summary>
    ''' viacero lokalizačných stringov pre caption, napr. "HAB_VERTRAG_START"
    ''' </summary>
    Public Property LocStringIds As List(Of String)

    ''' <summary>
    ''' Záložný názov keby lokalizácia zlyhala
    ''' </summary>
    Public Property DefaultCaption As String

    ''' <summary>
    ''' Namiesto LocStringIds, kombinácia LocStringId z vyššie (predvolené), jeho prefix a suffix
    ''' </summary>
    Public Property TypString As String = ""

    ''' <summary>
    ''' Podľa skupinového prefixu aby sme vedeli zhrnúť Textbausteiny
    ''' </summary>
    Public Property CaptionGroup As CaptionGroup

    ''' <summary>
    ''' Flag či pridať suffix k captionu (napr. "(Firma)")
    ''' </summary>
    Public Property AddCaptionSuffix As Boolean

    ''' <summary>
    ''' JOIN SQL pre tento stĺpec (ak stĺpec potrebuje JOIN)
    ''' </summary>
    Public Property JoinSQL As String

    ''' <summary>
    ''' ID stĺpcov ktoré musia byť joinnuté (iba pridá do JOIN bez pridania do select)
    ''' Napr. pre stĺpec 138 musíme joinnúť aj stĺpec 130
    ''' </summary>
    Public Property JoinDependencies As New List(Of Integer)

    ''' <summary>
    ''' ID stĺpcov použité v @ID notácii v rámci vzorca stĺpca
    ''' </summary>
    Public Property ColumnReferences As New List(Of Integer)

    ''' <summary>
    ''' Podmienka viditeľnosti stĺpca --- aby vedel rozpoznať či je stlpec v danom kontexte relevantný
    ''' Funkcia dostane kontext a vráti či stĺpec má byť zobrazený
    ''' </summary>
    Public Property VisibilityCondition As Func(Of String, Boolean)

    ''' <summary>
    ''' ORDER BY výraz pre triedenie (ak je iný ako základný Field)
    ''' </summary>
    Public Property OrderByExpression As String

    ''' <summary>
    ''' ASC/DESC pre ORDER BY (predvolene prázdne = ASC)
    ''' </summary>
    Public Property OrderByDirection As String = ""

    Public Property Format As String

    Public Sub New()
        ' The list is always created, so code that reads it never meets Nothing.
        LocStringIds = New List(Of String)
    End Sub

    Public Overrides Function ToString() As String
        Return $"[{ID}] {DefaultCaption} ({Field})"
    End Function
End Class

''' <summary>
''' Modul s kompletnou definíciou dát pre generovanie SQL
''' </summary>
Public Class GenModule
    ''' <summary>
    ''' Typ modulu 
    ''' </summary>
    Public Property ModuleType As String

    ''' <summary>
    ''' FROM klauzula
    ''' </summary>
    Public Property BaseTable As String

    ''' <summary>
    ''' Všetky dostupné stĺpce v module
    ''' </summary>
    Public Property Columns As Dictionary(Of Integer, GenColumn)

    Public Sub New(moduleType As String, baseTable As String)
        Me.ModuleType = moduleType
        Me.BaseTable = baseTable
        Me.Columns = New Dictionary(Of Integer, GenColumn)
    End Sub

    ''' <summary>
    ''' Pridá pomocou buildera vytvorený stĺpec
    ''' </summary>
    Public Sub AddColumn(column As GenColumn)
        If Columns.ContainsKey(column.ID) Then
            Throw New InvalidOperationException($"Stĺpec s ID {column.ID} už existuje v module {ModuleType}")
        End If

        Columns.Add(column.ID, column)
    End Sub

    Public Function GetColumn(id As Integer) As GenColumn
        Return If(Columns.ContainsKey(id), Columns(id), Nothing)
    End Function


    ''' <summary>
    ''' Vráti stĺpce relevantné pre daný kontext
    ''' </summary>
    Public Function GetVisibleColumns(context As String) As List(Of GenColumn)
        Return Columns.Values.Where(
            Function(c)
                ' Columns with an empty Field serve only as JOIN carriers and are never offered as
                ' visible.
                If String.IsNullOrEmpty(c.Field) Then Return False
                ' No condition means the column is visible in every context.
                If c.VisibilityCondition Is Nothing Then Return True
                Return c.VisibilityCondition(context)
            End Function).ToList()
    End Function

    Public Overrides Function ToString() As String
        Return $"{ModuleType} ({Columns.Count} columns)"
    End Function

End Class




End Namespace
