' Registers report columns for HAB rows on a ModuleBuilder and supplies expression resolvers for
' grouped queries. LoadAlHabart adds one summed volume column per T_HABART row. LoadAlHabZert adds
' two aggregated certificate-list columns plus an EK and a VK block of detail columns per
' T_ZERT_ART row. In both methods, captions come from C_GenLocalizer and each column depends on
' another column through DependsOn; the certificate columns build chains that reach a column
' carrying the SQL join they need. The resolver factories return closures that rewrite a column's
' SQL depending on whether grouping is active and whether the GROUP BY list is being built.
Imports CalbeTra
Imports JaldeRio.DALLgen

Partial Public Class C_Gen_HAB
    Inherits GenModule

    Private Shared Sub LoadAlHabart(builder As ModuleBuilder, dependOnHabId As Integer)
        ' Loaded once, before the loop, so every generated column shares the same localized
        ' caption prefix.
        Dim cols As Collection = C_GenLocalizer.LoadColString(0, "2106", "")
        ' The caption group is hidden when the tag is "RECH_HW" and shown for any other tag.
        Dim clmGroupCaption = StringsColumn.Group("2293").VisibleWhen(Function(tag) tag <> "RECH_HW")


        Dim dtHabart = C_Data.Table("SELECT ID,LANG FROM T_HABART")
        For i As Integer = 0 To dtHabart.Rows.Count - 1
            Dim id As Integer = CInt(dtHabart.Rows(i)("ID"))
            Dim lang As String = CStr(dtHabart.Rows(i)("LANG"))

            ' Column ids are offset from 99900 by the type id, so each type gets its own id; for
            ' example, type 3 becomes column 99903.
            Dim id_habart As Integer = 99900 + id
            ' The CASE keeps HAB.KUBATUR only for rows of this type and yields NULL otherwise, so
            ' the SUM aggregate totals the volume for that type alone.
            builder.AddColumn(id_habart, $"(CASE WHEN HAB.ID_T_HABART={id} THEN HAB.KUBATUR ELSE NULL END)") _
                 .WithFormat("0.000").WithAggregate("SUM").WithCaption($"{cols("2106")}-{lang}").DependsOn(dependOnHabId).WithCaptionGroup(clmGroupCaption).Build()
        Next
        dtHabart = Nothing
    End Sub

    ''' <summary>
    ''' Certificate columns for the rows selected through dependOnRelHabId, with separate EK and VK
    ''' variants that read HAB_ZERT_EK and HAB_ZERT_VK.
    ''' </summary>
    Protected Shared Sub LoadAlHabZert(builder As ModuleBuilder, dependOnRelHabId As Integer)
        Dim cols As Collection = C_GenLocalizer.LoadColString(0, "33,34,1877,196,197,165,1969,3852,3853", "")
        Dim clmGroupCaption = StringsColumn.Group("3854").VisibleWhen(Function(tag) tag <> "RECH_HW")
        Dim clmGroupCaptionVk = StringsColumn.Group("3856").VisibleWhen(Function(tag) tag <> "RECH_HW")

        ' LANG falls back to KURZ when no language text is stored, so the per-type captions are
        ' never built from a NULL.
        Dim dtZertArt = C_Data.Table("SELECT ID, ISNULL(LANG,KURZ) LANG, ISNULL(UNZULASSIG,0) UNZULASSIG FROM T_ZERT_ART")

        ' The correlated subquery gathers the distinct certificate labels of one HAB, each as
        ' KURZ, an optional NUMMER and an optional "(n%)" part, joined by FOR XML PATH. STUFF then
        ' removes the leading ", ". The link percentage overrides the certificate percentage when
        ' present.
        Dim _joinZertEK As String = " LEFT JOIN (SELECT HAB.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_ZERT_ART.KURZ + ISNULL(' ' + ADR_ZERT.NUMMER,'') + ISNULL(' (' + cast(ISNULL(HAB_ZERT_EK.PROZENT, ADR_ZERT.PROZENT) as nvarchar(25)) + '%)','')) )  " _
                                            & "FROM HAB_ZERT_EK INNER JOIN ADR_ZERT ON ADR_ZERT.ID = HAB_ZERT_EK.ID_ADR_ZERT  INNER JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART  WHERE HAB_ZERT_EK.ID_HAB = HAB.ID FOR XML PATH('')), 1, 2, '') ZERT_EK FROM HAB ) ZERT_EK_HAB_XML ON ZERT_EK_HAB_XML.ID = HAB.ID "
        ' Same construction as the EK list but reads HAB_ZERT_VK; the derived table has its own
        ' alias, so both joins can appear in one query.
        Dim _joinZertVK As String = " LEFT JOIN (SELECT HAB.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_ZERT_ART.KURZ + ISNULL(' ' + ADR_ZERT.NUMMER,'') + ISNULL(' (' + cast(ISNULL(HAB_ZERT_VK.PROZENT, ADR_ZERT.PROZENT) as nvarchar(25)) + '%)','')) )  " _
                                            & "FROM HAB_ZERT_VK INNER JOIN ADR_ZERT ON ADR_ZERT.ID = HAB_ZERT_VK.ID_ADR_ZERT  INNER JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART  WHERE HAB_ZERT_VK.ID_HAB = HAB.ID FOR XML PATH('')), 1, 2, '') ZERT_VK FROM HAB ) ZERT_VK_HAB_XML ON ZERT_VK_HAB_XML.ID = HAB.ID "

        ' Fixed ids 98901 and 98902 hold the comma-separated lists, and each brings its own LEFT
        ' JOIN when the column is used.
        builder.AddColumn(98901, "ZERT_EK_HAB_XML.ZERT_EK") _
            .DependsOn(dependOnRelHabId).WithJoin(_joinZertEK).WithCaption($"{cols("3853")} EK").WithCaptionGroup(clmGroupCaption).Build()
        builder.AddColumn(98902, "ZERT_VK_HAB_XML.ZERT_VK") _
            .DependsOn(dependOnRelHabId).WithJoin(_joinZertVK).WithCaption($"{cols("3853")} VK").WithCaptionGroup(clmGroupCaptionVk).Build()


        ' One block of columns per certificate type, taken in the order the rows are returned.
        For i As Integer = 0 To dtZertArt.Rows.Count - 1
            Dim id As Integer = CInt(dtZertArt.Rows(i)("ID"))
            Dim lang As String = CStr(dtZertArt.Rows(i)("LANG"))
            ' Each type reserves a range of 50 ids. For example, type 2 gives base 99000: EK
            ' columns use 99000–99008 and 99019, and VK columns use 99020–99028 and 99039.
            Dim zertBasisId = 98900 + id * 50


            ' The aliases embed the type id, so the OUTER APPLY and T_ZERT_ART joins of different
            ' types never clash in one statement.
            Dim aliasHzek As String = $"HZEK_{id}"
            Dim aliasHzekZerArt As String = $"{aliasHzek}_ZERT_ART"

            Dim aliasHzvk As String = $"HZVK_{id}"
            Dim aliasHzvkZerArt As String = $"{aliasHzvk}_ZERT_ART"

            ' OUTER APPLY with TOP 1 returns at most one certificate of this type per HAB, so the
            ' outer row count stays unchanged and HABs without one get NULLs. UNZULASSIG is 1 if
            ' either the link or the certificate is flagged.
            Dim joinHzek As String = " OUTER APPLY ( SELECT TOP 1 ISNULL(HAB_ZERT_EK.PROZENT,ADR_ZERT.PROZENT) PROZENT ,ADR_ZERT.ID_ADR, ADR_ZERT.ID_T_ZERT_ART, ADR_ZERT.NUMMER, ADR_ZERT.DAT_VON, ADR_ZERT.DAT_BIS ," &
            "CAST(CASE WHEN ISNULL(HAB_ZERT_EK.UNZULASSIG,0)=1 OR ISNULL(ADR_ZERT.UNZULASSIG,0)=1 THEN 1 ELSE 0 END AS BIT) UNZULASSIG ,ADR_ZERT.BEMERKUNG" &
            $" FROM HAB_ZERT_EK LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = HAB_ZERT_EK.ID_ADR_ZERT" &
            $" WHERE HAB_ZERT_EK.ID_HAB = HAB.ID AND ADR_ZERT.ID_T_ZERT_ART = {id} ) {aliasHzek}"

            Dim joinHzvk As String = " OUTER APPLY ( SELECT TOP 1 ISNULL(HAB_ZERT_VK.PROZENT,ADR_ZERT.PROZENT) PROZENT ,ADR_ZERT.ID_ADR, ADR_ZERT.ID_T_ZERT_ART, ADR_ZERT.NUMMER, ADR_ZERT.DAT_VON, ADR_ZERT.DAT_BIS ," &
            "CAST(CASE WHEN ISNULL(HAB_ZERT_VK.UNZULASSIG,0)=1 OR ISNULL(ADR_ZERT.UNZULASSIG,0)=1 THEN 1 ELSE 0 END AS BIT) UNZULASSIG ,ADR_ZERT.BEMERKUNG" &
            $" FROM HAB_ZERT_VK LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = HAB_ZERT_VK.ID_ADR_ZERT" &
            $" WHERE HAB_ZERT_VK.ID_HAB = HAB.ID AND ADR_ZERT.ID_T_ZERT_ART = {id} ) {aliasHzvk}"

            ' The column has no select expression; it only carries the OUTER APPLY. The EK detail
            ' columns depend on it, so the join enters the query whenever one of them is chosen.
            builder.AddColumn(zertBasisId + 0, String.Empty) _
                   .DependsOn(dependOnRelHabId).WithJoin(joinHzek).Build()

            ' Offset 19 adds the T_ZERT_ART lookup on top of the applied row. It depends on offset
            ' 0 because it references that alias.
            builder.AddColumn(zertBasisId + 19, String.Empty) _
                   .DependsOn(zertBasisId + 0).WithJoin($" LEFT JOIN T_ZERT_ART {aliasHzekZerArt} ON {aliasHzekZerArt}.ID = {aliasHzek}.ID_T_ZERT_ART").Build()

            ' The short name is the only column that needs the extra T_ZERT_ART join, so it
            ' depends on offset 19 rather than on offset 0.
            builder.AddColumn(zertBasisId + 1, $"{aliasHzekZerArt}.KURZ") _
                   .DependsOn(zertBasisId + 19).WithCaption($"{lang}-{cols("33")} EK").WithCaptionGroup(clmGroupCaption).Build()
            builder.AddColumn(zertBasisId + 2, $"{aliasHzek}.NUMMER") _
                   .DependsOn(zertBasisId + 0).WithCaption($"{lang}-{cols("34")} EK").WithCaptionGroup(clmGroupCaption).Build()
            builder.AddColumn(zertBasisId + 3, $"{aliasHzek}.PROZENT") _
                   .DependsOn(zertBasisId + 0).WithFormat("0.00").WithCaption($"{lang}-{cols("1877")} EK").WithCaptionGroup(clmGroupCaption).Build()
            builder.AddColumn(zertBasisId + 4, $"{aliasHzek}.DAT_VON") _
                   .DependsOn(zertBasisId + 0).WithFormat("dd.MM.yyyy").WithCaption($"{lang}-{cols("196")} EK").WithCaptionGroup(clmGroupCaption).Build()
            builder.AddColumn(zertBasisId + 5, $"{aliasHzek}.DAT_BIS") _
                   .DependsOn(zertBasisId + 0).WithFormat("dd.MM.yyyy").WithCaption($"{lang}-{cols("197")} EK").WithCaptionGroup(clmGroupCaption).Build()
            builder.AddColumn(zertBasisId + 6, $"{aliasHzek}.UNZULASSIG") _
                   .DependsOn(zertBasisId + 0).WithCaption($"{lang}-{cols("165")} EK").WithCaptionGroup(clmGroupCaption).Build()
            builder.AddColumn(zertBasisId + 7, $"{aliasHzek}.BEMERKUNG") _
                   .DependsOn(zertBasisId + 0).WithCaption($"{lang}-{cols("1969")} EK").WithCaptionGroup(clmGroupCaption).Build()
            ' The expression refers to column 67 as @67 and declares it through UsesColumns. A
            ' missing percentage counts as 0; for example, 200 with 25% gives 50. The results are
            ' summed when aggregated.
            builder.AddColumn(zertBasisId + 8, $"@67*ISNULL({aliasHzek}.PROZENT,0)/100") _
                   .DependsOn(zertBasisId + 0).UsesColumns(67).WithFormat("0.00").WithAggregate("SUM").WithCaption($"{lang}-{cols("3852")} EK").WithCaptionGroup(clmGroupCaption).Build()


            ' The VK block mirrors the EK block at offsets 20–28 and 39, using joinHzvk and the VK
            ' caption group.
            builder.AddColumn(zertBasisId + 20, String.Empty) _
                   .DependsOn(dependOnRelHabId).WithJoin(joinHzvk).Build()
            builder.AddColumn(zertBasisId + 39, String.Empty) _
                   .DependsOn(zertBasisId + 20).WithJoin($" LEFT JOIN T_ZERT_ART {aliasHzvkZerArt} ON {aliasHzvkZerArt}.ID = {aliasHzvk}.ID_T_ZERT_ART").Build()
            builder.AddColumn(zertBasisId + 21, $"{aliasHzvkZerArt}.KURZ") _
                   .DependsOn(zertBasisId + 39).WithCaption($"{lang}-{cols("33")} VK").WithCaptionGroup(clmGroupCaptionVk).Build()
            builder.AddColumn(zertBasisId + 22, $"{aliasHzvk}.NUMMER") _
                   .DependsOn(zertBasisId + 20).WithCaption($"{lang}-{cols("34")} VK").WithCaptionGroup(clmGroupCaptionVk).Build()
            builder.AddColumn(zertBasisId + 23, $"{aliasHzvk}.PROZENT") _
                   .DependsOn(zertBasisId + 20).WithFormat("0.00").WithCaption($"{lang}-{cols("1877")} VK").WithCaptionGroup(clmGroupCaptionVk).Build()
            builder.AddColumn(zertBasisId + 24, $"{aliasHzvk}.DAT_VON") _
                   .DependsOn(zertBasisId + 20).WithFormat("dd.MM.yyyy").WithCaption($"{lang}-{cols("196")} VK").WithCaptionGroup(clmGroupCaptionVk).Build()
            builder.AddColumn(zertBasisId + 25, $"{aliasHzvk}.DAT_BIS") _
                   .DependsOn(zertBasisId + 20).WithFormat("dd.MM.yyyy").WithCaption($"{lang}-{cols("197")} VK").WithCaptionGroup(clmGroupCaptionVk).Build()
            builder.AddColumn(zertBasisId + 26, $"{aliasHzvk}.UNZULASSIG") _
                   .DependsOn(zertBasisId + 20).WithCaption($"{lang}-{cols("165")} VK").WithCaptionGroup(clmGroupCaptionVk).Build()
            builder.AddColumn(zertBasisId + 27, $"{aliasHzvk}.BEMERKUNG") _
                   .DependsOn(zertBasisId + 20).WithCaption($"{lang}-{cols("1969")} VK").WithCaptionGroup(clmGroupCaptionVk).Build()
            ' The VK counterpart of the EK amount column: column 67 weighted by the VK percentage
            ' and summed.
            builder.AddColumn(zertBasisId + 28, $"@67*ISNULL({aliasHzvk}.PROZENT,0)/100") _
                   .DependsOn(zertBasisId + 20).UsesColumns(67).WithFormat("0.00").WithAggregate("SUM").WithCaption($"{lang}-{cols("3852")} VK").WithCaptionGroup(clmGroupCaptionVk).Build()
        Next

    End Sub

    ''' <summary>
    ''' Without grouping, the column's own SQL is kept. In the GROUP BY list it contributes an empty
    ''' string, so rows are not split by this value.
    ''' </summary>
    Private Shared Function CustomResolver_ErlosEinehit(mengeField As String, showAusgangRechData As Boolean) As ColumnExpressionResolver
        Return New ColumnExpressionResolver(Function(sqlExpression, useGrouping, inGroupBy)
                                                If useGrouping AndAlso inGroupBy Then
                                                    Return ""
                                                ElseIf useGrouping AndAlso Not inGroupBy Then
                                                    ' With showAusgangRechData set, the result is the
                                                    ' summed ERLOS.PREIS divided by the summed quantity,
                                                    ' and the CASE returns NULL when the quantity total
                                                    ' is zero so the division never runs.
                                                    Return If(showAusgangRechData, $"CASE WHEN SUM(ISNULL({mengeField},0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM({mengeField}) END", $"CASE WHEN 0=0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM({mengeField}) END")
                                                Else
                                                    Return sqlExpression
                                                End If
                                            End Function)
    End Function

    ''' <summary>
    ''' Uses the same grouping rules as CustomResolver_ErlosEinehit but divides
    ''' ERLOS.PREIS_ABSCHLAG.
    ''' </summary>
    Private Shared Function CustomResolver_ErlosAbschlagEinehit(mengeField As String, showAusgangRechData As Boolean) As ColumnExpressionResolver
        Return New ColumnExpressionResolver(Function(sqlExpression, useGrouping, inGroupBy)
                                                If useGrouping AndAlso inGroupBy Then
                                                    Return ""
                                                ElseIf useGrouping AndAlso Not inGroupBy Then
                                                    Return If(showAusgangRechData, $"CASE WHEN SUM(ISNULL({mengeField},0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM({mengeField}) END", $"CASE WHEN 1=1 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM({mengeField}) END")
                                                Else
                                                    Return sqlExpression
                                                End If
                                            End Function)
    End Function


    ''' <summary>
    ''' The divisor is fixed to HAB.KUBATUR, while the numerator is the field passed in as
    ''' preisField.
    ''' </summary>
    Private Shared Function CustomResolver_ErlosFM(preisField As String, showAusgangRechData As Boolean) As ColumnExpressionResolver
        Return New ColumnExpressionResolver(Function(sqlExpression, useGrouping, inGroupBy)
                                                If useGrouping AndAlso inGroupBy Then
                                                    Return ""
                                                ElseIf useGrouping AndAlso Not inGroupBy Then
                                                    ' With showAusgangRechData set, a zero or NULL
                                                    ' volume total gives NULL instead of dividing by
                                                    ' zero.
                                                    Return If(showAusgangRechData, $"CASE WHEN SUM(ISNULL(HAB.KUBATUR,0)) = 0 THEN NULL ELSE SUM({preisField})/SUM(HAB.KUBATUR) END", $"CASE WHEN 0 = 0 THEN NULL ELSE SUM({preisField})/SUM(HAB.KUBATUR) END")
                                                Else
                                                    Return sqlExpression
                                                End If
                                            End Function)
    End Function


    ''' <summary>
    ''' Collapses a grouped column into a single value when all rows agree, otherwise into
    ''' "min-max".
    ''' </summary>
    Private Shared Function CustomResolver_MinMax() As ColumnExpressionResolver
        Return New ColumnExpressionResolver(Function(sqlExpression, useGrouping, inGroupBy)
                                                If Not useGrouping Then
                                                    Return sqlExpression
                                                End If
                                                If inGroupBy Then
                                                    Return ""
                                                Else
                                                    ' MIN and MAX are joined with '-' as strings; for
                                                    ' example, values A, B and C give "A-C", and a group
                                                    ' holding only B gives "B".
                                                    Return $"CASE WHEN MIN({sqlExpression}) = MAX({sqlExpression}) THEN MIN({sqlExpression}) ELSE MIN({sqlExpression}) + '-' + MAX({sqlExpression}) END"
                                                End If
                                            End Function)

    End Function


    ''' <summary>
    ''' The numeric variant passes each bound through FORMAT before joining, which avoids adding a
    ''' number to a string.
    ''' </summary>
    Private Shared Function CustomResolver_MinMaxDecimal(decFormat As String) As ColumnExpressionResolver
        Return New ColumnExpressionResolver(Function(sqlExpression, useGrouping, inGroupBy)
                                                If Not useGrouping Then
                                                    Return sqlExpression
                                                End If
                                                If inGroupBy Then
                                                    Return ""
                                                Else
                                                    ' With decFormat "0.00", a group ranging from 1.5 to
                                                    ' 3 gives "1.50-3.00", and a group where every row
                                                    ' is 2 gives "2.00".
                                                    Return $"CASE WHEN MIN({sqlExpression}) = MAX({sqlExpression}) THEN FORMAT(MIN({sqlExpression}), N'{decFormat}') " &
                             $" ELSE FORMAT(MIN({sqlExpression}), N'{decFormat}') + '-' + FORMAT(MAX({sqlExpression}), N'{decFormat}') END"
                                                End If
                                            End Function)

    End Function

End Class
