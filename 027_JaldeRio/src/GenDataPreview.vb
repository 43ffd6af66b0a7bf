''' <summary>
''' Trieda na vytvorenie zoznamov dát na náhľad dát v module
''' </summary>
Public Class StringsColumn
    Public Shared Function GroupColumn(pCaption As String, pLVSuffix As String) As StringsColumn
        Dim l_col As New StringsColumn(pCaption)
        ' A group header carries its caption and a separate LVCaption, which becomes GroupSuffix
        ' in GetColumnsList.
        l_col.LVCaption = pLVSuffix
        Return l_col
    End Function
    Public Shared Function Group(pLocStringId As String) As StringsColumn
        Dim l_col As New StringsColumn
        ' A group created this way has no Caption until one is set, so ToString returns "".
        l_col.LocStringId = pLocStringId
        Return l_col
    End Function
    Public Sub New()
    End Sub
    Public Sub New(pCaption As String)
        Me.Caption = pCaption
    End Sub
    ''' <summary>
    ''' Lokalizačný ID pre texty stĺpcov strings_columns.loc_string_id
    ''' </summary>
    Public Property LocStringId As String = ""
    ''' <summary>
    ''' Node Tag stĺpcov strings_columns.nodetag
    ''' </summary>
    Public Property NodeTag As String = ""
    ''' <summary>
    ''' Popis uzla zo strings_columns.caption ak je definovaný
    ''' </summary>
    Public Property Caption As String = ""
    ''' <summary>
    ''' Popis uzla zo strings_columns.lv_caption ak je definovaný
    ''' </summary>
    Public Property LVCaption As String = ""
    ''' <summary>
    ''' Typ stĺpca zo strings_columns.typ
    ''' </summary>
    Public Property StringType  As String = ""
    ''' <summary>
    ''' Je stĺpec univerzálny?
    ''' </summary>
    Public ReadOnly Property IsUniversal As Boolean
        Get
            ' A column counts as universal when its type is "uni" or "organisation", ignoring
            ' case.
            Return Me.StringType.Equals("uni", StringComparison.CurrentCultureIgnoreCase) Or Me.StringType.Equals("organisation", StringComparison.CurrentCultureIgnoreCase)
        End Get
    End Property
    Public Overrides Function ToString() As String
        Return Caption
    End Function

    ''' <summary>
    ''' Podmienka viditeľnosti tohto stĺpca v rámci uzla.
    ''' Promenné je celé Node Tag aktuálneho uzla. Treba definovať pre všetky uzly pre ktoré sa má stĺpec zobraziť.
    ''' Ak nie je táto podmienka definované, stĺpec je zobrazený vo všetkých uzloch.
    ''' </summary>
    Public Property VisibilityCondition As Func(Of String, Boolean)

    ''' <summary>Viditeľný len v zadaných uzloch.</summary>
    Public Function VisibleInNodes(ParamArray contexts As String()) As StringsColumn
        ' Exact, case-sensitive match on the whole node tag, unlike VisibleForNodePrefix, which
        ' ignores case.
        Me.VisibilityCondition = Function(nodeTag) contexts.Contains(nodeTag)
        Return Me
    End Function

    ''' <summary>Viditeľný pre všetky uzly začínajúce zadaným prefixom.</summary>
    Public Function VisibleForNodePrefix(prefix As String) As StringsColumn
        ' Each Visible* call replaces any earlier condition rather than combining with it.
        Me.VisibilityCondition = Function(nodeTag) nodeTag.StartsWith(prefix, StringComparison.OrdinalIgnoreCase)
        Return Me
    End Function

    ''' <summary>Viditeľný ak plati vlastná podmienka.</summary>
    Public Function VisibleWhen(condition As Func(Of String, Boolean)) As StringsColumn
        Me.VisibilityCondition = condition
        Return Me
    End Function
End Class

''' <summary>
''' Základná trieda modulu. Každý konkrétny modul dedí z tejto triedy.
''' </summary>
Public MustInherit Class GenModule

    Public Property ModuleType As String
    Public Property BaseTable As String
    Private Property Columns As Dictionary(Of Integer, GenColumn)
    Private _duplicateColumns As IReadOnlyList(Of GenColumnDuplicate) = New List(Of GenColumnDuplicate)
    Public Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        Me.ModuleType = pModuleType
        Me.BaseTable = pBaseTable
        Me.Columns = pColumns
    End Sub
    Public Sub AddColumn(column As GenColumn)
        ' Duplicate IDs are rejected here, whereas ModuleBuilder silently keeps the last one.
        If Columns.ContainsKey(column.ID) Then
            Throw New InvalidOperationException($"Stĺpec s ID {column.ID} už existuje v module {Me.ModuleType}")
        End If
        Columns.Add(column.ID, column)
    End Sub
    Public Function GetColumn(id As Integer) As GenColumn
        If Columns.ContainsKey(id) Then
            Return Columns(id) 'Pokusime sa vratit hodnotu
        Else
            ' Callers must handle Nothing for an unknown ID.
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Vráti zoznam stĺpcov viditeľných v zadanom uzle.
    ''' </summary>
    Public Function GetVisibleColumns(nodeTag As String) As List(Of GenColumn)
        ' A column is listed only if it has both a Field and a Caption. Its group's condition and
        ' its own condition must both pass, and a missing condition counts as visible in every
        ' node.
        Dim lReturn = From col In Columns.Values
            Where Not String.IsNullOrEmpty(col.Field) AndAlso Not String.IsNullOrEmpty(col.Caption) AndAlso
                (col.CaptionGroup Is Nothing OrElse col.CaptionGroup.VisibilityCondition Is Nothing OrElse col.CaptionGroup.VisibilityCondition(nodeTag)) AndAlso
                (col.VisibilityCondition Is Nothing OrElse col.VisibilityCondition(nodeTag))
            Select col

        Return lReturn.ToList
    End Function
    ''' <summary>Vráti kópiu dictionary všetkých stĺpcov modulu. K hodnotám nie je možné pristupovať pomocou .key. 
    ''' Na vyfiltrovanie je potrebné použiť linq.</summary>
    Public Function GetAllColumns() As IReadOnlyDictionary(Of Integer, GenColumn)

        Return Columns

    End Function
    Public ReadOnly Property DuplicateColumns As IReadOnlyList(Of GenColumnDuplicate)
        Get
            Return _duplicateColumns
        End Get
    End Property

    Friend Sub SetDuplicateColumns(duplicates As IReadOnlyList(Of GenColumnDuplicate))
        _duplicateColumns = duplicates
    End Sub
    ''' <summary>Vráti ModuleConfigColumn pre všetky vo visible stĺpce.</summary>
    Public Function GetColumnsList(nodeTag As String) As List(Of CalbeTra.ModuleConfigColumn)
        Dim lVisibleColumns As List(Of GenColumn) = GetVisibleColumns(nodeTag)
        ' An empty list is returned rather than Nothing when no column is visible.
        If lVisibleColumns.Count = 0 Then Return New List(Of CalbeTra.ModuleConfigColumn)

        ' Group and GroupSuffix stay Nothing for a column without a caption group.
        Return lVisibleColumns.Select(Function(x) New CalbeTra.ModuleConfigColumn With {.ColumnID = x.ID, .Caption = x.Caption, .Group = x.CaptionGroup?.Caption, .GroupSuffix = x.CaptionGroup?.LVCaption}).ToList()

    End Function

    ''' <summary>
    ''' Rekurzívne načíta recurzívne záviosti kvôli definícii JOINov pre zadaný stĺpec.
    ''' Vráti SQL with začiatkom base table
    ''' </summary>
    Public Function GetFromSQL(columnId As Integer, Optional pStrFrom As String = "") As String
        ' An empty start falls back to the base table, so the top-level call can pass "" and
        ' recursive calls keep extending the same string.
        If String.IsNullOrEmpty(pStrFrom) Then
            pStrFrom = Me.BaseTable
        End If


        Dim col As GenColumn = Me.GetColumn(columnId)   'Informacie o stlpci
        ' An unknown ID adds nothing, and the FROM text built so far is returned unchanged.
        If col Is Nothing Then Return pStrFrom  'Stlpec neexistuje

        Dim generator As New SqlGenerator(Me, New List(Of Integer), True, "", "")

        'Z/Do rozšírť pStrFrom podľa závislostí
        For Each depId As Integer In col.JoinDependencies
            ' Dependencies are resolved before this column's own join, so a join that refers to a
            ' table brought in by a dependency is appended after it. Example: column 5 depends on
            ' column 3, so the result is "base JOIN-of-3 JOIN-of-5".
            pStrFrom = Me.GetFromSQL(depId, pStrFrom)
        Next

        'Z/Do rozšírť pStrFrom o vlastné JOINy ak ešee nie je prítomný
        If Not String.IsNullOrEmpty(col.JoinSQL) Then
            ' A join already contained in the text, by case-insensitive substring match, is not
            ' appended again. This keeps shared dependencies from producing the same JOIN twice.
            If pStrFrom.IndexOf(col.JoinSQL, StringComparison.OrdinalIgnoreCase) < 0 Then
                pStrFrom += " " + col.JoinSQL
            End If

        End If
        Return pStrFrom
    End Function

    ''' <summary>
    ''' Vráti stlpec, ktory priamo vrati select, teda nesmie obsahovať agregačnú funkciu
    ''' </summary>
    Public Function GetColumnSQL(columnId As Integer, agregate As Boolean, inGroupBy As Boolean) As String
        Dim lReturn As String = ""
        Dim col As GenColumn = Me.GetColumn(columnId)
        ' An unknown ID yields an empty expression rather than Nothing.
        If col Is Nothing Then Return ""
        Dim generator As New SqlGenerator(Me, New List(Of Integer), True, "", "")
        lReturn = generator.ResolveFieldExpression(col, agregate, inGroupBy, False)
    Return lReturn
    End Function

    Public Overrides Function ToString() As String
        Return $"{Me.ModuleType} ({Me.Columns.Count} columns)"
    End Function
    ''' <summary>
    ''' Vráti celý from a where pre počiatočné načítania aj pre následné načínanie ale bez podmienkok na ID radku
    ''' </summary>
    Public Overridable Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (from As String, where As String)
        ' The default uses the base table with no WHERE, and ignores both the node tag and
        ' pId_ACL.
        Return (Me.BaseTable, "")
    End Function
    ''' <summary>
    ''' Vrati default columns kedy nema ziadankz
    ''' </summary>
    Public Overridable Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' The default is IDs 1 and 2 for every node. These IDs are not checked against the
        ' registered columns.
        Return New List(Of Integer)({1, 2})
    End Function

    Public Overridable Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        ' Modules without a preview configuration return Nothing.
        Return Nothing
    End Function

End Class

Public Class GenColumnDuplicate

    ''' <summary>Stĺpec ktorý bol prepísaný (pôvodný, nahradený registráciou).</summary>
    Public ReadOnly Property Overwritten As GenColumn
    ''' <summary>Platný stĺpec (ten, ktorý ostal v registri — ten z posledného Add()).</summary>
    Public ReadOnly Property Winner As GenColumn

    Public Sub New(pOverwritten As GenColumn, pWinner As GenColumn)
        Me.Overwritten = pOverwritten
        Me.Winner = pWinner
    End Sub

End Class

''' <summary>
''' Fluent builder pre konštrukciu konkrétneho modulu.
''' Každý konkrétny modul môže mať vlastný builder pomocou -BuildAs().
''' </summary>
Public Class ModuleBuilder

    ''' <summary>Jednoduchá implementácia modulu — pre moduly bez vlastného správania.</summary>
    Friend Class GenModuleDefault
        Inherits GenModule
        Public Sub New(moduleName As String, mainTable As String,
                       columns As Dictionary(Of Integer, GenColumn))
            MyBase.New(moduleName, mainTable, columns)
        End Sub
    End Class

    Private ReadOnly _moduleName As String
    Private ReadOnly _mainTable As String
    Private ReadOnly _columns As New Dictionary(Of Integer, GenColumn)
    Private ReadOnly _duplicates As New List(Of GenColumnDuplicate)

    Public Sub New(moduleType As String, baseTable As String)
        _moduleName = moduleType
        _mainTable = baseTable
    End Sub

    ''' <summary>Spustí definíciu stĺpca s daným ID a Field.</summary>
    Public Function AddColumn(id As Integer, field As String) As ColumnBuilder
        Return New ColumnBuilder(Me, id, field)
    End Function

    ''' <summary>Volané z ColumnBuilder po dokončení stĺpca.</summary>
    Friend Sub RegisterColumn(col As GenColumn)
        Dim lOriginal As GenColumn = Nothing
        ' The later registration of an ID replaces the earlier one. The replaced column is
        ' recorded with the winner instead of raising an error, unlike GenModule.AddColumn.
        If _columns.TryGetValue(col.ID, lOriginal) Then
            _duplicates.Add(New GenColumnDuplicate(lOriginal, col))
        End If
        _columns(col.ID) = col
    End Sub

    ''' <summary>Vytvorí modul s predvoleným typom GenModuleDefault.</summary>
    Public Function Build() As GenModule
        Return BuildAs(Of GenModuleDefault)(Function(name, table, cols) New GenModuleDefault(name, table, cols))
    End Function

    ''' <summary>Vytvorí modul konkrétnej triedy T.</summary>
    Public Function BuildAs(Of T As GenModule)(factory As Func(Of String, String,
                            Dictionary(Of Integer, GenColumn), T)) As T
        ' The module receives the builder's own dictionary and duplicate list, not copies of them.
        Dim result = factory(_moduleName, _mainTable, _columns)
        result.SetDuplicateColumns(_duplicates)
        Return result
    End Function

End Class
