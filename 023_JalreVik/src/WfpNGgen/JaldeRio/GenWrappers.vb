' Defines the WPV module's columns through a fluent builder, registers module factories by key in
' GenModuleRegistry, and localizes GenColumn captions from the database. The example methods fetch
' modules from that registry, build SqlGenerator instances and print the resulting SQL.
' DesktopColumnLocalizer works in place on the columns it receives. It collects their string IDs,
' loads captions and suffixes in batches through a stored procedure, and writes them back into
' each column's CaptionGroup, DefaultCaption and TypString. RegisterAllModules fills the registry
' that the rest of the code reads, so it has to run first.
Imports DorlaVex
Imports WfpNGgen.WfpGenComm

Namespace WfpNGgen.JaldeRio

''' <summary>
''' Modul definícia pre WPV
''' </summary>
Public Class WpvModuleDefinition
    
    ''' <summary>
    ''' Each column is declared by a numeric ID and a field expression, configured by the chained
    ''' calls, and closed with Build(); the final builder.Build() returns the finished module.
    ''' </summary>
    Public Shared Function Create() As GenModule
        Dim builder As New ModuleBuilder("WPV", "WPV")
        
        ' Stĺpce definíciu
        builder.AddColumn(1, "WPV.ID").Build()
        ' The IDs passed to WithLocStringIds are what ApplyLocalization later sends to the
        ' database to resolve the caption; "dd.MM.yyyy" is a .NET date format pattern.
        builder.AddColumn(12, "WPV.DATUM").WithLocStringIds("715").WithFormat("dd.MM.yyyy").Build()
        builder.AddColumn(13, "WPV.NUMMER").WithLocStringIds("716").Build()
        ' Columns 26 and 27 carry a node-name rule, so GetVisibleColumns only offers them for the
        ' WPV_PLAN node.
        builder.AddColumn(26, "WPV_PLAN.ORTSNAME").WithLocStringIds("347").VisibleInNodes("WPV_PLAN").Build()
        builder.AddColumn(27, "WPV_PLAN.BESCHREIBUNG").WithLocStringIds("349").VisibleInNodes("WPV_PLAN").Build()
        ' Uses a prefix rule, so any node tag starting with "WPV_" matches, including both
        ' WPV_PLAN and WPV_IST.
        builder.AddColumn(50, "WPV.SPECIAL_FIELD").WithLocStringIds("600").VisibleForNodePrefix("WPV_").Build()
        ' Uses a predicate on the node tag: "WPV_PLAN_X" and "WPV_SPECIAL" pass, while "WPV_IST"
        ' fails both tests.
        builder.AddColumn(60, "WPV.COMPLEX").WithLocStringIds("700").VisibleWhen(Function(tag) tag.StartsWith("WPV_PLAN") OrElse tag = "WPV_SPECIAL").Build()
        
        Return builder.Build()
    End Function
    
End Class
''' <summary>
''' Inicializácia všetkých modulov
''' Zavolajte pri štarte aplikácie
''' </summary>
Public Class ModuleInitializer
    
    ''' <summary>
    ''' Registers the Create methods themselves as delegates, not built modules, under the keys
    ''' "ADR" and "WPV".
    ''' </summary>
    Public Shared Sub RegisterAllModules()
        ' Register all modules
        GenModuleRegistry.Register("ADR", AddressOf C_Gen_ADR_New.Create)
        GenModuleRegistry.Register("WPV", AddressOf WpvModuleDefinition.Create)

        
    End Sub
    
End Class
''' <summary>
''' Helper trieda pre Desktop UI
''' 
''' ZODPOVEDNOSŤ:
''' - Príjme zoznam GenColumn objektov
''' - Resolvne všetky jazykové texty a suffixy
''' - Regeneruje DefaultCaption pre každý stĺpec na základe aktuálneho jazyka
''' 
''' POUŽITIE:
''' 1. Generátor vytvorí stĺpce s locStringIds (neresolvujú captiony)
''' 2. UI zavolá ApplyLocalization() s aktuálnym jazykom
''' 3. Stĺpce majú naplnený DefaultCaption pre zobrazenie
''' </summary>
Public Class DesktopColumnLocalizer

    ''' <summary>
    ''' Used only when ApplyLocalization is called with appendSuffix True.
    ''' </summary>
    Private _captionResolver As New CaptionResolver()

    ''' <summary>
    ''' Aplikuje lokalizáciu na zoznam stĺpcov
    ''' </summary>
    ''' <param name="columns">Stĺpce na lokalizáciu</param>
    ''' <param name="language">Jazyk (DE, EN, HR, ...)</param>
    ''' <param name="appendSuffix">Či pridávať suffixy (True pre Grid)</param>
    Public Sub ApplyLocalization(columns As IEnumerable(Of GenColumn), language As String, Optional appendSuffix As Boolean = True)
        ' 1. Zbieraj všetky unikátne locStringIds
        Dim locStringIdSet As New HashSet(Of String)()
        ' Caption IDs and suffix-group IDs go into separate sets because they are loaded with
        ' different type codes (2 and 1). The HashSets make each ID reach the query once, however
        ' many columns share it.
        Dim suffixStringIdSet As New HashSet(Of String)()

        For Each col In columns
            For Each locId In col.LocStringIds
                If Not String.IsNullOrEmpty(locId) Then
                    locStringIdSet.Add(locId)
                End If
            Next

            ' A group's ID is collected only when the column has a group and that group has a
            ' non-empty ID.
            If col.CaptionGroup IsNot Nothing AndAlso Not String.IsNullOrEmpty(col.CaptionGroup.LocStringId) Then
                suffixStringIdSet.Add(col.CaptionGroup.LocStringId)
            End If
        Next

        ' 2. Načítaj jazykové texty z DB
        If locStringIdSet.Count > 0 OrElse suffixStringIdSet.Count > 0 Then
            ' Both dictionaries start empty, so when one kind of ID was not collected, the lookups
            ' below simply find nothing.
            Dim locStrings As New Dictionary(Of String, CaptionGroup)()
            Dim suffixStrings As New Dictionary(Of String, CaptionGroup)()

            If locStringIdSet.Count > 0 Then
                Dim idStrings = String.Join(",", locStringIdSet)
                ' The node tag "nieco" has no effect on the result, because the Select Case in
                ' LoadGeneratorColString has no branch body.
                locStrings = LoadGeneratorColString("nieco", 2, idStrings, language)
            End If

            If suffixStringIdSet.Count > 0 Then
                Dim idStrings = String.Join(",", suffixStringIdSet)
                suffixStrings = LoadGeneratorColString("nieco", 1, idStrings, language)
            End If

            ' Naplň CaptionGroup pre suffix (unique per ColumnGroup instance)
            Dim assignedGroups As New HashSet(Of CaptionGroup)()
            ' Several columns may point at the same CaptionGroup object; assignedGroups makes each
            ' group get filled only once. A group whose ID is not found is still marked as done
            ' and keeps its previous values.
            For Each col In columns
                If col.CaptionGroup IsNot Nothing AndAlso Not assignedGroups.Contains(col.CaptionGroup) Then
                    If Not String.IsNullOrEmpty(col.CaptionGroup.LocStringId) AndAlso suffixStrings.ContainsKey(col.CaptionGroup.LocStringId) Then
                        Dim cg = suffixStrings(col.CaptionGroup.LocStringId)
                        ' Copies the loaded values into the column's own group object. Setting cg
                        ' to Nothing afterwards only clears the local variable.
                        col.CaptionGroup.Suffix = cg.Suffix
                        col.CaptionGroup.Caption = cg.Caption
                        col.CaptionGroup.GroupType = cg.GroupType
                        cg = Nothing
                    End If
                    assignedGroups.Add(col.CaptionGroup)
                End If
            Next

            ' Naplň DefaultCaption pre každý stĺpec
            For Each col In columns
                ' Columns without string IDs are skipped entirely, including the suffix step.
                If col.LocStringIds.Count > 0 Then
                    Dim captionParts As New List(Of String)()
                    Dim typ As String = ""

                    ' Found captions are joined with spaces in the column's ID order, so captions
                    ' "A" and "B" give "A B". TypString takes the GroupType of the last ID that
                    ' was found.
                    For Each locStringId In col.LocStringIds
                        If locStrings.ContainsKey(locStringId) Then
                            captionParts.Add(locStrings(locStringId).Caption)
                            typ = locStrings(locStringId).GroupType
                        End If
                    Next

                    ' If no ID was found, DefaultCaption and TypString keep whatever they held
                    ' before.
                    If captionParts.Count > 0 Then
                        col.DefaultCaption = String.Join(" ", captionParts)
                        col.TypString = typ
                    End If

                    ' Pridaj suffix ak je požadovaný
                    If appendSuffix Then
                        ' ResolveCaption sees the column with its new DefaultCaption and its
                        ' filled group, and its result replaces the caption. This also runs when
                        ' no caption part was found.
                        col.DefaultCaption = _captionResolver.ResolveCaption(col)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Načíta GeneratorColStrings z DB pre daný parameter
    ''' </summary>
    Private Function LoadGeneratorColString(pNodeTag As String, pTypString As Integer, pIdStrings As String, Optional pLanguage As String = "DE") As Dictionary(Of String, CaptionGroup)
        ' Načíta vždy pre jazyk v pLanguage.

        Select Case pNodeTag
            Case ""
        End Select

        Dim IdStrings As List(Of String)
        ' Splits on commas, trims, drops blanks and removes duplicates through GroupBy, so "715,
        ' 716,715," becomes {"715","716"}.
        IdStrings = Split(pIdStrings, ",").ToList()
        IdStrings = IdStrings.GroupBy(Function(v) Trim(v)).Where(Function(e) e.Key.ToString <> "").Select(Function(n) Trim(n.Key)).ToList()
            
        Dim dTab As DataTable
        Dim dColumnsStrings As New Dictionary(Of String, CaptionGroup)
        ' IDs are queried in batches of at most 50. A batch is flushed when it reaches 50 or at
        ' the last index, so 120 IDs give batches of 50, 50 and 20. An empty list skips the loop
        ' and returns an empty dictionary.
        Dim stepNum As Integer = 50
        Dim RecordsCount As Integer = IdStrings.Count
        Dim IdColList As New List(Of String)
        For i2 As Integer = 0 To RecordsCount - 1
            IdColList.Add(IdStrings.Item(i2))
            If (IdColList.Count = stepNum) Or (i2 = RecordsCount - 1) Then

                Dim idsStr As String = Join(IdColList.ToArray, ",")
                Dim qstr As String = "wfp_LOAD_COL_STRING_SEL"

                ' Each batch is sent to the stored procedure as bound parameters: the language,
                ' the type code and the comma-joined IDs.
                dTab = C_Data.Table(qstr,
                               {C_Data.ParBindNVarCh("LANGUAGE", 3, pLanguage),
                               C_Data.ParBindInt32("TYP", pTypString),
                               C_Data.ParBindNVarCh("ID_STRINGS", 3000, idsStr)})
                For dRow As Integer = 0 To dTab.Rows.Count - 1
                    ' Result columns 0 to 3 are read as ID, caption, group type and suffix.
                    ' Dictionary.Add throws if the same ID comes back twice.
                    dColumnsStrings.Add(dTab.Rows(dRow).Item(0).ToString, New CaptionGroup With {.Caption = dTab.Rows(dRow).Item(1).ToString, .GroupType = dTab.Rows(dRow).Item(2).ToString, .Suffix = dTab.Rows(dRow).Item(3).ToString})
                Next
                ' Starts a new batch after each flush.
                IdColList = New List(Of String)
            End If
        Next
        Return dColumnsStrings

    End Function

End Class



''' <summary>
''' Príklady použitia generátora
''' </summary>
Public Class GeneratorUsageExamples
    
    ''' <summary>
    ''' Príklad 1: Základné použitie
    ''' </summary>
    Public Shared Sub Example1_BasicUsage()
        ' Selects four ADR columns and passes False as the third argument, where Example 2, titled
        ' grouping and aggregation, passes True.
        Console.WriteLine("=== PRÍKLAD 1: Základné použitie ===")
        
        ' 1. Získaj modul
        Dim [module] = GenModuleRegistry.GetModule("ADR")
        
        ' 2. Zadefinuj výber stĺpcov
        Dim selectedColumnIds As New List(Of Integer) From {2, 5, 9, 138}
        
        ' 3. Vytvor generátor
        Dim generator As New SqlGenerator(
            [module],
            selectedColumnIds,
            False,
            "",
            ""
        )
        
        ' 4. Generuj SQL
        Dim sql = generator.GenerateSql()
        
        Console.WriteLine(sql)
    End Sub
    
    ''' <summary>
    ''' Príklad 2: S grouping a agregáciou
    ''' </summary>
    Public Shared Sub Example2_WithGrouping()
        Console.WriteLine("=== PRÍKLAD 2: S grouping a agregáciou ===")
        
        Dim [module] = GenModuleRegistry.GetModule("SO")
        
        Dim selectedColumnIds As New List(Of Integer) From {1, 2, 8, 20, 21}
        
        ' The fifth argument carries a SQL condition text, which is left empty in every other
        ' example.
        Dim generator As New SqlGenerator(
            [module],
            selectedColumnIds,
            True,
            "",
            "SONSTIGE.ID > 100"
        )
        
        Dim sql = generator.GenerateSql()
        
        Console.WriteLine(sql)
    End Sub
    
    ''' <summary>
    ''' Príklad 3: Referencie na iné stĺpce (kvalifikátory)
    ''' </summary>
    Public Shared Sub Example3_WithColumnReferences()
        Console.WriteLine("=== PRÍKLAD 3: Referencie na iné stĺpce ===")
        
        Dim [module] = GenModuleRegistry.GetModule("SO")
        
        Dim selectedColumnIds As New List(Of Integer) From {1, 126}
        
        Dim generator As New SqlGenerator([module], selectedColumnIds, True, "", "")
        
        Dim sql = generator.GenerateSql()
        
        Console.WriteLine(sql)
    End Sub
    
    ''' <summary>
    ''' Príklad 4: Conditional visibility
    ''' </summary>
    Public Shared Sub Example4_ConditionalVisibility()
        Console.WriteLine("=== PRÍKLAD 4: Conditional visibility ===")
        
        Dim [module] = GenModuleRegistry.GetModule("WPV")
        
        ' The WPV_PLAN tag satisfies the visibility rules declared on columns 26, 27, 50 and 60.
        Dim visibleForPlan = [module].GetVisibleColumns("WPV_PLAN")
        Console.WriteLine($"Viditeľné stĺpce pre WPV_PLAN: {visibleForPlan.Count}")
        For Each col In visibleForPlan
            Console.WriteLine($"  - {col.ID}: {col.Field}")
        Next
        
        ' Pre WPV_IST node sa zobrazia iné stĺpce
        Dim visibleForIst = [module].GetVisibleColumns("WPV_IST")
        ' For WPV_IST only column 50's prefix rule still matches among the rule-bearing columns.
        Console.WriteLine($"Viditeľné stĺpce pre WPV_IST: {visibleForIst.Count}")
    End Sub
    
    ''' <summary>
    ''' Príklad 5: Kompletný workflow
    ''' </summary>
    Public Shared Sub Example5_CompleteWorkflow()
        Console.WriteLine("=== PRÍKLAD 5: Kompletný workflow ===")
        
        ' 1. Získaj modul
        Dim [module] = GenModuleRegistry.GetModule("SO")
        
        ' 2. Zisti viditeľné stĺpce pre daný namespace
        Dim nsTag = "SO_AUSWERTUNG"
        Dim visibleColumns = [module].GetVisibleColumns(nsTag)
        
        ' 3. User vybral niektoré stĺpce
        Dim userSelectedIds = New List(Of Integer) From {1, 2, 20, 50}
        
        ' 4. Získaj GenColumn objekty
        Dim selectedColumns As New List(Of GenColumn)
        ' Unknown IDs are dropped here, but the SqlGenerator further down receives the raw
        ' userSelectedIds list.
        For Each colId In userSelectedIds
            Dim col = [module].GetColumn(colId)
            If col IsNot Nothing Then selectedColumns.Add(col)
        Next
        
        ' 5. Lokalizuj stĺpce
        Dim localizer As New DesktopColumnLocalizer()
        ' Mutates the selected columns in place, so the loop below prints the DefaultCaption
        ' values filled in with German text and suffixes.
        localizer.ApplyLocalization(selectedColumns, "DE", True)
        
        ' 6. Zobraz captiony
        Console.WriteLine("Lokalizované captiony:")
        For Each col In selectedColumns
            Console.WriteLine($"  {col.ID}: {col.DefaultCaption}")
        Next
        
        ' 7. Generuj SQL
        Dim generator As New SqlGenerator([module], userSelectedIds, True, "", "")
        Dim sql = generator.GenerateSql()
        
        Console.WriteLine()
        Console.WriteLine("Vygenerovaný SQL:")
        Console.WriteLine(sql)
    End Sub
    
    ''' <summary>
    ''' Príklad 6: Custom ORDER BY
    ''' </summary>
    Public Shared Sub Example6_CustomOrderBy()
        Console.WriteLine("=== PRÍKLAD 6: Custom ORDER BY ===")
        
        Dim [module] = GenModuleRegistry.GetModule("SO")
        
        Dim selectedColumnIds As New List(Of Integer) From {1, 2, 100}
        
        Dim generator As New SqlGenerator([module], selectedColumnIds, True, "", "")
        
        Dim sql = generator.GenerateSql()
        
        Console.WriteLine(sql)
    End Sub
    
End Class

End Namespace
