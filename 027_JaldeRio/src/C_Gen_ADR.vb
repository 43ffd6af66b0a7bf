' Defines the address (ADR) report module. It holds a catalog of numbered SQL columns, each with
' its select expression, caption ids, caption group, display format and the LEFT JOIN it needs. It
' also turns a tree node tag into the FROM and WHERE parts of the main query. CreateGenerator
' registers every column on a ModuleBuilder and returns an instance through a factory lambda,
' because the constructor is private. GetMainFromWhere picks a FROM through the inherited
' GetFromSQL, builds a WHERE from the tag and, for most tags, adds an ACL condition at the end.
' GetDefaultColumnIds and GetPreviewConfig refer to the same column ids, so those ids must stay in
' step with the catalog.
Imports CalbeTra
Public Class C_Gen_ADR
 Inherits GenModule

    ''' <summary>
    ''' Private, so the only way to create an instance is the factory lambda that CreateGenerator
    ''' passes to BuildAs. All three arguments go unchanged to GenModule.
    ''' </summary>
    Private Sub New(
    moduleName As String, mainTable As String, columns As Dictionary(Of Integer, GenColumn))
        MyBase.New(moduleName, mainTable, columns)

    End Sub

    ''' <summary>
    ''' Loaded once for the type from C_GenLocalizer with the keys 1294 and 1295. Every CASE column
    ''' in CreateGenerator puts these two texts into single-quoted SQL literals: the 1294 text when
    ''' the flag equals 1, and the 1295 text otherwise. The otherwise case includes NULL, because
    ''' NULL = 1 is not true in SQL. The texts are copied into the column strings when
    ''' CreateGenerator runs, and the ReadOnly shared field cannot be reassigned afterwards.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1294, 1295", "")
   ''' <summary>
    ''' Class <c>GetMainFromWhere</c> returns To the Main Table the Fromsting and for the basetable the wherecondition
    ''' </summary>
    ''' <param name="pNodeTag">tag of node.</param>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        ' The method starts from BaseTable and an empty condition. The branches below replace the
        ' FROM through GetFromSQL and build the WHERE text from the tag. The numbers passed to
        ' GetFromSQL (24, 110, 90) match catalog columns whose joins bring in the tables that the
        ' WHERE then refers to: T_KAT_ADRESS, ADR_ANSPRECH and ADR_WB. The WHERE is returned
        ' without the WHERE keyword, and the tuple is ordered (FROM, WHERE).
        Dim fromString As String = BaseTable
        Dim whereString As String = ""
        ' Set only in the generic _HELP branch, when one of the tag's tokens is RAHMENVERTRAG. At
        ' the end it replaces the ACL filter with ADR.ID_ACL_ORG IS NULL.
        Dim isRahmenVertrag As Boolean = False
        ' The MITARBEIT_MONATRAP tag is matched exactly, before any prefix test. It gets column
        ' 24's joins so that the T_KAT_ADRESS.TYP condition can be used.
        If pNodeTag = "MITARBEIT_MONATRAP" Then
            fromString = GetFromSQL(24, BaseTable)
            ' The ACL condition for BaseTable comes first. Because this tag is not ADR_ZUGEORD_,
            ' the final block later appends GetWhereACLAdd for ADR as well, so the result carries
            ' both ACL texts.
            whereString = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
            ' The If only adds AND when GetWhereACL returned something, so an empty ACL text
            ' leaves just the category condition.
            whereString += If(whereString = "", "", " AND ") & " T_KAT_ADRESS.TYP = 'ARBEI' "
        ElseIf Mid(pNodeTag, 1, 12) = "ADR_ZUGEORD_" Then
            ' Column 110's join provides ADR_ANSPRECH. The FROM built so far (BaseTable) is passed
            ' as the second argument.
            fromString = GetFromSQL(110, fromString)
            ' Mid from position 13 is the rest of the tag, appended as the id exactly as written.
            ' Example: ADR_ZUGEORD_57 gives ADR.UNZULASSIG=0 AND ADR_ANSPRECH.ID_ADR_ANSPP = 57.
            ' The final block skips the ACL step for this prefix.
            whereString += If(whereString = "", "", " AND ") & "ADR.UNZULASSIG=0 AND ADR_ANSPRECH.ID_ADR_ANSPP = " & Mid(pNodeTag, 13)
        ElseIf Mid(pNodeTag, 5) = "" Or Mid(pNodeTag, 5) = "ALL" Or pNodeTag = "AIZ" Then
            ' Unlike the other branches, this one does not ask for column 24's T_KAT_ADRESS join,
            ' and its WHERE never refers to that table.
            fromString = GetFromSQL(0, "")
        Else
            ' Every remaining tag gets column 24's joins. Of the sub-branches below, all except
            ' ADR_HELP and the JALVEVIA one filter on the outer T_KAT_ADRESS.
            fromString = GetFromSQL(24, "")
            ' ADR_HELP also ends in _HELP. Because it is tested first, it gets only the UNZULASSIG
            ' filter and none of the category conditions or the common suffix handling below.
            If pNodeTag = "ADR_HELP" Then
                whereString = whereString & IIf(whereString = "", "", " AND ") & "ADR.UNZULASSIG=0"
            ElseIf Mid(pNodeTag, pNodeTag.Length - 4) = "_HELP" Then
                ' The sub-branches are tried in order, and the Contains tests match anywhere in
                ' the tag. A tag that contains ALL_OHNEANSPP, IS_WALDB or IS_LIEFR therefore takes
                ' that branch even if it starts with ADR_KAT_ or ADR_JALVEVIA_. Each sub-branch
                ' assigns the condition outright instead of appending to it.
                If pNodeTag.Contains("ALL_OHNEANSPP") Then
                    ' Rows whose category type is ANSPP are excluded. A row whose TYP is NULL is
                    ' excluded too, because NULL <> 'ANSPP' is not true in SQL.
                    whereString = "T_KAT_ADRESS.TYP <> 'ANSPP'"
                ElseIf pNodeTag = "ADR_FO1RD_HELP" Then
                    ' Column 90's join adds ADR_WB, which the ID_ADR_WBFBG test needs. The FROM
                    ' already built for column 24 is passed as the second argument, so both sets
                    ' of joins are requested.
                    fromString = GetFromSQL(90, fromString)
                    ' With the LEFT JOIN, addresses without an ADR_WB row have NULL in
                    ' ID_ADR_WBFBG, so the IS NOT NULL test drops them as well.
                    whereString = "T_KAT_ADRESS.IST_WALDBESITZER = 1 AND ADR_WB.ID_ADR_WBFBG IS NOT NULL"
                ElseIf pNodeTag = "ADR_AUSFUHRENDE_HELP" Then
                    whereString = "T_KAT_ADRESS.IST_AUSFUHRENDE = 1"
                ElseIf pNodeTag.Contains("IS_WALDB") Then
                    ' IST_WALDBESITZER and IST_LIEFERANT (next branch) are read from the joined
                    ' T_KAT_ADRESS row. The match therefore depends on the category linked to the
                    ' address, not on a column of ADR.
                    whereString = "T_KAT_ADRESS.IST_WALDBESITZER = 1"
                ElseIf pNodeTag.Contains("IS_LIEFR") Then
                    whereString = "T_KAT_ADRESS.IST_LIEFERANT = 1"
                ElseIf pNodeTag.StartsWith("ADR_JALVEVIA_") Then
                    ' The id sits between the 13-character prefix "ADR_JALVEVIA_" and the 5-character
                    ' "_HELP", so its length is Length - 18. Example: "ADR_JALVEVIA_12_HELP" (20 chars)
                    ' gives Mid(tag, 14, 2) = "12", then "012", then 12. The leading "0" makes an
                    ' empty id yield 0 instead of failing CInt. A non-numeric id still throws
                    ' InvalidCastException.
                    Dim idTadrFhpadresstyp As Integer = CInt("0" & Mid(pNodeTag, 14, pNodeTag.Length - 13 - 5))
                    Dim addString As String = ""
                    ' For type id 9, the subquery also lets in every address whose
                    ' IST_LOGISTIKKOORDINATOR is 1. The OR sits inside the subquery's WHERE, and
                    ' the subquery uses LEFT JOINs from ADR, so such an address qualifies even
                    ' without any category linked to type 9. ISNULL treats a NULL flag as 0.
                    If idTadrFhpadresstyp = 9 Then
                        addString = "  OR ISNULL(ADR.IST_LOGISTIKKOORDINATOR,0) = 1"
                    End If
                    ' The subquery uses the name ADR in its own scope and is not tied to the outer
                    ' row. It lists the addresses linked through ADR_KAT, T_KAT_ADRESS and
                    ' TSP_T_KAT_ADRESS_JALVEVIA_ADRESS to the given type, and the outer ADR.ID IN
                    ' keeps only those. Example: ADR_JALVEVIA_4_HELP (19 characters) gives
                    ' Mid(tag, 14, 1) = 4, so the text ends in ID_T_JALVEVIA_ADRESS_TYP =4 ). The
                    ' common AND ADR.UNZULASSIG=0 follows later.
                    whereString = " ADR.ID IN (" _
                    & "  SELECT ADR.ID FROM ADR " _
                    & " LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID" _
                    & " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS" _
                    & " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" _
                    & " WHERE TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP =" & idTadrFhpadresstyp & addString & " ) "

                ElseIf pNodeTag.StartsWith("ADR_KAT_") Then
                    ' Tags of the form ADR_KAT_<code>_<code>..._HELP. The 8-character prefix and
                    ' the 5-character suffix are cut off, which leaves Length - 13 characters
                    ' starting at position 9.
                    whereString = ""
                    ' Example: ADR_KAT_X1_X2_HELP (18 characters) gives Mid(tag, 9, 5) = X1_X2,
                    ' which splits into X1 and X2, so the condition becomes T_KAT_ADRESS.TYP IN
                    ' ('X1','X2'). For ADR_KAT__HELP the length is 0; Split of an empty string
                    ' returns one empty element, so the result is TYP IN ('').
                    Dim katList As String() = Split(Mid(pNodeTag, 9, pNodeTag.Length - 12 - 1), "_")
                    For idx As Integer = 0 To UBound(katList)
                        ' The IIf inserts a comma only once the list is non-empty, so the first
                        ' code gets no leading comma.
                        whereString = whereString & IIf(whereString = "", "", ",") & "'" & katList(idx) & "'"
                    Next
                    whereString = "T_KAT_ADRESS.TYP IN (" & whereString & ")"
                Else
                    ' Generic _HELP tag. A 4-character prefix and the _HELP suffix are stripped,
                    ' which leaves Length - 9 characters from position 5. The rest is split on
                    ' underscores, and every token except RAHMENVERTRAG becomes a quoted category
                    ' code.
                    whereString = ""
                    ' Example: ADR_X1_RAHMENVERTRAG_HELP (25 characters) gives Mid(tag, 5, 16) =
                    ' X1_RAHMENVERTRAG. X1 becomes 'X1' and RAHMENVERTRAG sets isRahmenVertrag.
                    ' After the suffix step and the final block, the condition is T_KAT_ADRESS.TYP
                    ' IN ('X1') AND ADR.UNZULASSIG=0 AND ADR.ID_ACL_ORG IS NULL.
                    Dim tempList As String() = Split(Mid(pNodeTag, 5, pNodeTag.Length - 8 - 1), "_")
                    For idx As Integer = 0 To UBound(tempList)
                        If tempList(idx) = "RAHMENVERTRAG" Then
                            ' The RAHMENVERTRAG token adds nothing to the IN list. It only sets
                            ' the flag that the final block reads.
                            isRahmenVertrag = True
                        Else
                            whereString = whereString & If(whereString = "", "", ",") & "'" & tempList(idx) & "'"
                        End If
                    Next
                    whereString = "T_KAT_ADRESS.TYP IN (" & whereString & ")"

                End If
                ' Appended after every _HELP sub-branch, including the JALVEVIA subquery and both
                ' category-list forms. All of them therefore exclude addresses that have
                ' UNZULASSIG set.
                whereString = whereString & " AND ADR.UNZULASSIG=0"
            Else
                ' Any other tag is read as ADR_ plus one category code, taken as written from
                ' position 5. Example: ADR_WALDB, the node named in grWald's VisibleInNodes, gives
                ' T_KAT_ADRESS.TYP = 'WALDB'. No UNZULASSIG filter is added on this path.
                whereString = "T_KAT_ADRESS.TYP = '" & Mid(pNodeTag, 5) & "'"
            End If
        End If
        ' RAHMENVERTRAG replaces the ACL filter with ADR.ID_ACL_ORG IS NULL. The condition is
        ' already non-empty here, because the _HELP path always ends with the UNZULASSIG suffix,
        ' so the IIf always adds AND.
        If isRahmenVertrag Then
            whereString = whereString & IIf(whereString = "", "", " AND ") & "ADR.ID_ACL_ORG IS NULL"
        ElseIf Mid(pNodeTag, 1, 12) <> "ADR_ZUGEORD_" Then
            If whereString = "" Then
                whereString = C_SqlDataSource.GetWhereACL("ADR", pId_ACL)
            Else
                whereString += C_SqlDataSource.GetWhereACLAdd("ADR", pId_ACL)
            End If
        End If

        Return (fromString, whereString)
    End Function
    ''' <summary>
    ''' Returns the same seven columns for every tag: 2 (NUMMER as a number), 5 (KURZBEZEICHNUNG), 8
    ''' and 9 (VORNAME, NAME), and 10 to 12 (STRASSE, PLZ, ORT). A new list is created on each call,
    ''' so a caller can change it without affecting later calls. All ids must exist in
    ''' CreateGenerator.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {2, 5, 8, 9, 10, 11, 12}
    End Function
    ''' <summary>
    ''' Builds the preview layout as an ordered list of sections. Each section gives a section type,
    ''' a title text with a TitleLocId, and catalog column ids from CreateGenerator. A column listed
    ''' here brings the joins it depends on, so renumbering a catalog column means updating these
    ''' lists too.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Dim config As New GenDataPreview.PreviewConfig() With {
            .ModuleType = Me.ModuleType
        }
        With config.Sections
            ' Columns 14, 15 and 450 need the T_BUNDESLAND, T_LANDKREIS and T_GEMEINDE joins; 450
            ' gets its join through 449. Columns 2, 4 and 5 read ADR directly.
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Field, .Title = "Adresse1$", .TitleLocId = 170, .ColumnIds = New List(Of Integer) From {2, 5, 4, 14, 15, 450}})
            ' Columns 53, 66, 68, 79, 80 and 40 bring in their lookup joins: T_NATIONEN_LI, the
            ' two T_KONTO aliases, T_MWST, T_KAT_PREISE and T_WAEHRUNG. The other ids read ADR
            ' directly, with 59 to 63 going through the CASE texts.
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Field, .Title = "Adresse2$", .TitleLocId = 169, .ColumnIds = New List(Of Integer) From {50, 51, 52, 53, 55, 56, 57, 58, 59, 60, 61, 62, 63, 64, 66, 68, 70, 71, 72, 73, 74, 75, 76, 77, 78, 79, 80, 40}})
            ' The first five ids are the KURZ fields of the ADR_T_RELTABLE1 to 5 lookups. They are
            ' followed by the ADR_FREE dates, numbers and texts, all of which depend on column
            ' 270's ADR_FREE join. The FREIBIT columns 290 to 294 are not in this list.
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Field, .Title = "Adresse3$", .TitleLocId = 1372, .ColumnIds = New List(Of Integer) From {304, 307, 310, 313, 316, 270, 271, 272, 273, 274, 275, 276, 277, 278, 279, 280, 281, 282, 283, 284, 285, 286, 287, 288, 289, 295, 296, 297, 298, 299}})
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Text, .Title = "Bemerkung$", .TitleLocId = 166, .ColumnIds = New List(Of Integer) From {31}})
            ' AddWhere keeps only rows that have an ADR_WB record. Every id here except 59 and 60
            ' is column 90 or depends on it, and 90's join is what introduces ADR_WB.
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Field, .Title = "Waldbesitzer$", .TitleLocId = 22, .ColumnIds = New List(Of Integer) From {100, 99, 90, 91, 93, 94, 95, 96, 97, 98, 99, 102, 103, 104, 105, 106, 107, 108, 109, 59, 60}, .AddWhere = "ADR_WB.ID IS NOT NULL"})
            ' A List section over column 24, which needs column 23's ADR_KAT join first. This
            ' gives one entry per linked category, unlike the comma-joined text of column 36.
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.List, .Title = "Kategorien$", .TitleLocId = 359, .ColumnIds = New List(Of Integer) From {24}})
            ' Columns 111 to 114 read the contact's own ADR row through ADR_ALL_ANSPRECH. That
            ' alias depends on 111 and, through it, on 110's ADR_ANSPRECH join, so there is one
            ' table row per contact link.
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Table, .Title = "Aprechpartner$", .TitleLocId = 19, .ColumnIds = New List(Of Integer) From {111, 112, 113, 114}})
            ' These columns walk the link in the other direction. Column 259 joins the
            ' ADR_ANSPRECH rows in which this address is the contact, and 250 reads the address it
            ' is assigned to.
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Card, .Title = "Zugeordnete Adressen$", .TitleLocId = 1021, .ColumnIds = New List(Of Integer) From {250, 251, 252, 253, 255, 256}})
            ' Column 434 is T_BLZ.LANG. It is reached through 130's T_BLZ join, which in turn
            ' needs 129's ADR_BANK join.
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Table, .Title = "Bank$", .TitleLocId = 20, .ColumnIds = New List(Of Integer) From {434, 132, 133, 134, 135}})
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Card, .Title = "Zertifikaten$", .TitleLocId = 24, .ColumnIds = New List(Of Integer) From {138, 139}})
            ' AddWhere removes the section's rows when column 142's ADR_BEITRAEGE join found no
            ' record.
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Table, .Title = "Beitrege$", .TitleLocId = 25, .ColumnIds = New List(Of Integer) From {148, 143, 144, 145, 146, 147}, .AddWhere = "ADR_BEITRAEGE.ID IS NOT NULL"})
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Card, .Title = "Gebuhren$", .TitleLocId = 171, .ColumnIds = New List(Of Integer) From {150, 151, 152}})
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Table, .Title = "Journal$", .TitleLocId = 26, .ColumnIds = New List(Of Integer) From {159, 156, 154, 155}})
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Table, .Title = "Dokumente$", .TitleLocId = 27, .ColumnIds = New List(Of Integer) From {248}})
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Card, .Title = "Belege$", .TitleLocId = 28, .ColumnIds = New List(Of Integer) From {166, 167, 168, 210, 211, 212}})
            ' Column 215 depends on 442, so ADR_GEMARKUNGEN is joined before T_GEMARKUNG. Column
            ' 219 is the HEKTAR column with the SUM aggregate.
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Table, .Title = "Gemarkung$", .TitleLocId = 366, .ColumnIds = New List(Of Integer) From {215, 216, 217, 218, 219}})
            ' All ids here depend on column 220's T_QUASATOR join, and 228 is its SUM-aggregated
            ' HEKTAR.
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Table, .Title = "Quasator$", .TitleLocId = 23, .ColumnIds = New List(Of Integer) From {220, 221, 222, 223, 224, 225, 228}})
            ' Lists the ADR_ARB_LOHN fields 351 to 372 and the latest-value columns 378 to 404.
            ' The raw FREIBIT columns 373 to 377 and the lookups 405 to 410 are left out.
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Card, .Title = "Lohn$", .TitleLocId = 1612, .ColumnIds = New List(Of Integer) From {351, 352, 353, 354, 355, 356, 357, 358, 359, 360, 361, 362, 363, 364, 365, 366, 367, 368, 369, 370, 371, 372, 378, 379, 380, 381, 382, 383, 384, 385, 386, 387, 388, 389, 390, 391, 392, 393, 394, 395, 396, 397, 398, 399, 400, 401, 402, 403, 404}})
            ' Column 421 comes from 420's ADR_LAGERPLATZ join. Columns 428 and 429 are the Y and X
            ' values taken from GEO_POS_LAGER.
            .Add(New GenDataPreview.PreviewSection() With {.SectionType = GenDataPreview.PreviewSectionType.Table, .Title = "Lagerplatz$", .TitleLocId = 2142, .ColumnIds = New List(Of Integer) From {421, 428, 429}})
        End With
        Return config
    End Function

    ''' <summary>
    ''' Registers every column on a ModuleBuilder and returns the finished module. Ids are the keys
    ''' that DependsOn, GetDefaultColumnIds, GetPreviewConfig and the GetFromSQL calls in
    ''' GetMainFromWhere refer to, so renumbering one breaks those references. The numbering has
    ''' gaps, for example 16, 17 and 46 to 49.
    ''' </summary>
    Public Shared Function CreateGenerator() As GenModule
        ' Module name and main table are both ADR. BuildAs passes them, together with the
        ' collected columns, to the factory lambda at the end.
        Dim builder = New ModuleBuilder("ADR", "ADR")

        ' --- 1. ColumnGroups ---
        Dim grAdress = StringsColumn.Group("2318")

        ' Each group is created once from a string id and then shared by all columns that name it
        ' in WithCaptionGroup.
        Dim grAdressFREE = StringsColumn.Group("2319")

        Dim grAdditional = StringsColumn.Group("2320")

        Dim grBeiratRat = StringsColumn.Group("2324")

        Dim grAnprechp = StringsColumn.Group("2325")

        Dim grZugeorA = StringsColumn.Group("2326")

        Dim grBank = StringsColumn.Group("2327")

        ' The only group given VisibleInNodes. Its tag ADR_WALDB maps in GetMainFromWhere to
        ' T_KAT_ADRESS.TYP = 'WALDB'.
        Dim grWald = StringsColumn.Group("2328").VisibleInNodes("ADR_WALDB")

        Dim grZert = StringsColumn.Group("2329")

        Dim grBeitr = StringsColumn.Group("2330")

        Dim grGeb = StringsColumn.Group("2331")

        Dim grJourn = StringsColumn.Group("2332")

        Dim grDokum = StringsColumn.Group("2333")

        Dim grBelege = StringsColumn.Group("2334")

        Dim grGemarkung = StringsColumn.Group("2335")

        Dim grQuasator = StringsColumn.Group("2336")

        Dim grArbLohn = StringsColumn.Group("2337")

        Dim grLager = StringsColumn.Group("2338")

        Dim grSocialMedia = StringsColumn.Group("3988")

        Dim grMspo = StringsColumn.Group("4721")

        ' Used by a single column, 392, inside the wage block.
        Dim grWarenkatalog = StringsColumn.Group("2515")


        ' --- 2. columns IDs must Be unique
        With builder

            ' Column 1 gets a fixed caption text instead of localization ids.
            .AddColumn(1, "ADR.ID").WithCaption("ID").WithCaptionGroup(grAdress).WithFormat("0").Build()

            ' NUMMER is converted to NUMERIC in SQL. A NUMMER value that SQL Server cannot convert
            ' makes the whole query fail with a conversion error.
            .AddColumn(2, "CONVERT(NUMERIC,ADR.NUMMER)").WithLocStringIds("1000").WithCaptionGroup(grAdress).Build()

            .AddColumn(3, "CONVERT(NVARCHAR(50),ADR.GUID)").WithLocStringIds("1001").WithCaptionGroup(grAdditional).Build()

            .AddColumn(4, "ADR.MATCHCODE").WithLocStringIds("1002").WithCaptionGroup(grAdress).Build()

            .AddColumn(5, "ADR.KURZBEZEICHNUNG").WithLocStringIds("1003").WithCaptionGroup(grAdress).Build()

            .AddColumn(6, "ADR.FIRMA").WithLocStringIds("1004").WithCaptionGroup(grAdress).Build()

            .AddColumn(7, "ADR.ANREDE").WithLocStringIds("1005").WithCaptionGroup(grAdress).Build()

            .AddColumn(8, "ADR.VORNAME").WithLocStringIds("1006").WithCaptionGroup(grAdress).Build()

            .AddColumn(9, "ADR.NAME").WithLocStringIds("1007").WithCaptionGroup(grAdress).Build()

            .AddColumn(10, "ADR.STRASSE").WithLocStringIds("1008").WithCaptionGroup(grAdress).Build()

            .AddColumn(11, "ADR.PLZ").WithLocStringIds("1009").WithCaptionGroup(grAdress).Build()

            .AddColumn(12, "ADR.ORT").WithLocStringIds("1010").WithCaptionGroup(grAdress).Build()

            ' Lookup joins like this one are LEFT JOINs, so an address without a nation still
            ' appears, with NULL in this column.
            .AddColumn(13, "T_NATIONEN.LANG").WithLocStringIds("1011").WithCaptionGroup(grAdress).WithJoin("LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = ADR.ID_T_NATIONEN").Build()

            .AddColumn(14, "T_BUNDESLAND.LANG").WithLocStringIds("1012").WithCaptionGroup(grAdress).WithJoin("LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = ADR.ID_T_BUNDESLAND").Build()

            .AddColumn(15, "T_LANDKREIS.LANG").WithLocStringIds("1013").WithCaptionGroup(grAdress).WithJoin("LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = ADR.ID_T_LANDKREIS").Build()

            .AddColumn(18, "ADR.TELEFON").WithLocStringIds("97").WithCaptionGroup(grAdress).Build()

            .AddColumn(19, "ADR.TELEFAX").WithLocStringIds("98").WithCaptionGroup(grAdress).Build()

            .AddColumn(20, "ADR.MOBIL").WithLocStringIds("99").WithCaptionGroup(grAdress).Build()

            .AddColumn(21, "ADR.EMAIL").WithLocStringIds("100").WithCaptionGroup(grAdress).Build()

            ' ACL is joined twice under different aliases: ACL_ORG here on ID_ACL_ORG, and plain
            ' ACL in column 25 on ID_ACL. ID_ACL_ORG is the reference that GetMainFromWhere tests
            ' with IS NULL for RAHMENVERTRAG tags. Column 32 reuses this join for the LANG text.
            .AddColumn(22, "ACL_ORG.KURZ").WithLocStringIds("91").WithCaptionGroup(grAdress).WithJoin("LEFT JOIN ACL ACL_ORG ON ADR.ID_ACL_ORG = ACL_ORG.ID").Build()

            ' A join-only column with an empty expression and no caption group. It exists so that
            ' 24 can depend on it and bring in ADR_KAT. Each linked category repeats the address
            ' row.
            .AddColumn(23, "").WithJoin("LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID").Build()

            ' T_KAT_ADRESS is the table that the category conditions in GetMainFromWhere filter
            ' on, and GetFromSQL(24, ...) there names this column. Column 163 reads KURZ through
            ' this same join.
            .AddColumn(24, "T_KAT_ADRESS.LANG").WithLocStringIds("362").WithCaptionGroup(grAdress).WithJoin("LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS").DependsOn(23).Build()

            .AddColumn(25, "ACL.KURZ").WithLocStringIds("90").WithCaptionGroup(grAdress).WithJoin("LEFT JOIN ACL ON ADR.ID_ACL = ACL.ID").Build()

            ' Columns without WithLocStringIds, like this one, carry only a group. Column 26
            ' reuses column 25's ACL join through DependsOn.
            .AddColumn(26, "ACL.LANG").WithCaptionGroup(grAdress).DependsOn(25).Build()

            ' USERS is joined under a separate alias for each user reference. Examples are this
            ' one, USERS_AND in 29, and one pair for each sub-table further down, so several user
            ' columns can be selected together.
            .AddColumn(27, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(grAdress).WithJoin("LEFT JOIN USERS ON USERS.ID = ADR.ID_USERS").Build()

            .AddColumn(28, "ADR.DATUM").WithLocStringIds("62").WithCaptionGroup(grAdress).WithFormat("dd.MM.yyyy").Build()

            .AddColumn(29, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(grAdress).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = ADR.ID_USERS_ANDERUNG").Build()

            .AddColumn(30, "ADR.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(grAdress).WithFormat("dd.MM.yyyy").Build()

            .AddColumn(31, "ADR.BEMERKUNG").WithLocStringIds("166").WithCaptionGroup(grAdress).Build()

            .AddColumn(32, "ACL_ORG.LANG").WithCaptionGroup(grAdress).DependsOn(22).Build()

            .AddColumn(33, "ADR.ORTTEIL").WithLocStringIds("869").WithCaptionGroup(grAdress).Build()

            .AddColumn(34, "ADR.AKADEMISCHER_TITEL").WithLocStringIds("1763").WithCaptionGroup(grAdress).Build()

            .AddColumn(35, "ADR.NAMENSZUSATZ").WithLocStringIds("1764").WithCaptionGroup(grAdress).Build()

            ' STUFF(... FOR XML PATH(''), 1, 2, '') joins the linked names and drops the leading
            ' separator: rows A and B give ', A, B', and removing two characters from position 1
            ' leaves 'A, B'. The derived table has one row per ADR.ID, so unlike column 24 it does
            ' not repeat address rows. DISTINCT removes repeated names, and FOR XML PATH turns
            ' characters such as & into entities like &amp;.
            .AddColumn(36, "ADR_KAT_XML.KAT").WithLocStringIds("1765").WithCaptionGroup(grBeiratRat).WithJoin("LEFT JOIN (SELECT ADR.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_KAT_ADRESS.LANG)) FROM ADR_KAT INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS WHERE ADR_KAT.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') KAT FROM ADR) ADR_KAT_XML ON ADR_KAT_XML.ID = ADR.ID").Build()

            ' Same pattern as 36 but without DISTINCT, so a group linked twice to the address is
            ' shown twice.
            .AddColumn(37, "ADR_GR_XML.GR").WithLocStringIds("1794").WithCaptionGroup(grBeiratRat).WithJoin("LEFT JOIN (SELECT ADR.ID, STUFF((SELECT ', ' + LTRIM(RTRIM(T_GR_ADRESS.KURZ)) FROM ADR_GR INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS WHERE ADR_GR.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') GR FROM ADR) ADR_GR_XML ON ADR_GR_XML.ID = ADR.ID").Build()

            ' Walks ADR_GR, T_GR_ADRESS and T_GR_ADRESS_UNTERBEREICH. DISTINCT collapses a
            ' sub-area that several linked groups point to.
            .AddColumn(38, "ADR_UNTERBEREICH_XML.UNTERBEREICH").WithLocStringIds("1796").WithCaptionGroup(grBeiratRat).WithJoin("LEFT JOIN (SELECT ADR.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_GR_ADRESS_UNTERBEREICH.KURZ)) FROM ADR_GR INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS INNER JOIN T_GR_ADRESS_UNTERBEREICH ON T_GR_ADRESS_UNTERBEREICH.ID = T_GR_ADRESS.ID_T_GR_ADRESS_UNTERBEREICH WHERE ADR_GR.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') UNTERBEREICH FROM ADR) ADR_UNTERBEREICH_XML ON ADR_UNTERBEREICH_XML.ID = ADR.ID").Build()

            ' Goes one level further, to T_GR_ADRESS_BEREICH, with the same DISTINCT collapse.
            .AddColumn(39, "ADR_BEREICH_XML.BEREICH").WithLocStringIds("1795").WithCaptionGroup(grBeiratRat).WithJoin("LEFT JOIN (SELECT ADR.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_GR_ADRESS_BEREICH.KURZ)) FROM ADR_GR INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS INNER JOIN T_GR_ADRESS_UNTERBEREICH ON T_GR_ADRESS_UNTERBEREICH.ID = T_GR_ADRESS.ID_T_GR_ADRESS_UNTERBEREICH INNER JOIN T_GR_ADRESS_BEREICH ON T_GR_ADRESS_BEREICH.ID = T_GR_ADRESS_UNTERBEREICH.ID_T_GR_ADRESS_BEREICH WHERE ADR_GR.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') BEREICH FROM ADR) ADR_BEREICH_XML ON ADR_BEREICH_XML.ID = ADR.ID").Build()

            .AddColumn(40, "T_WAEHRUNG.KURZ").WithLocStringIds("3312").WithCaptionGroup(grAdditional).WithJoin("LEFT JOIN T_WAEHRUNG ON T_WAEHRUNG.ID = ADR.ID_T_WAEHRUNG").Build()

            ' The flag-column pattern used throughout the list: the 1294 text for 1, and the 1295
            ' text for 0 or NULL, both taken from colStringUni.
            .AddColumn(41, $"(CASE WHEN ADR.IST_ANLIEFERBESTAETIGUNG=1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("2283").WithCaptionGroup(grAdress).Build()

            .AddColumn(42, $"(CASE WHEN ADR.IST_LOGISTIKKOORDINATOR=1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("2278").WithCaptionGroup(grAdress).Build()

            .AddColumn(43, "ADR.KARTE_SYMBOL").WithLocStringIds("4834").WithCaptionGroup(grAdditional).Build()

            .AddColumn(44, "ADR.KARTE_FARBE_TEXT").WithLocStringIds("4835").WithCaptionGroup(grAdditional).Build()

            .AddColumn(45, "ADR.KARTE_FARBE_HINTERGRUND").WithLocStringIds("4836").WithCaptionGroup(grAdditional).Build()

            .AddColumn(50, "ADR.STRASSE_LI").WithLocStringIds("86").WithCaptionGroup(grAdditional).Build()

            .AddColumn(51, "ADR.PLZ_LI").WithLocStringIds("87").WithCaptionGroup(grAdditional).Build()

            .AddColumn(52, "ADR.ORT_LI").WithLocStringIds("88").WithCaptionGroup(grAdditional).Build()

            ' A second T_NATIONEN join under the alias T_NATIONEN_LI, separate from column 13's,
            ' so both nations can appear in one query. Column 54 reads LANG through it.
            .AddColumn(53, "T_NATIONEN_LI.KURZ_NATIO").WithLocStringIds("89").WithCaptionGroup(grAdditional).WithJoin("LEFT JOIN T_NATIONEN T_NATIONEN_LI ON T_NATIONEN_LI.ID = ADR.ID_T_NATIONEN_LI").Build()

            .AddColumn(54, "T_NATIONEN_LI.LANG").WithCaptionGroup(grAdditional).DependsOn(53).Build()

            .AddColumn(55, "ADR.INTERNET").WithLocStringIds("101").WithCaptionGroup(grAdditional).Build()

            .AddColumn(56, "ADR.SOCIALMEDIA").WithLocStringIds("102").WithCaptionGroup(grAdditional).Build()

            .AddColumn(57, "ADR.VOIP").WithLocStringIds("103").WithCaptionGroup(grAdditional).Build()

            .AddColumn(58, "ADR.GEBURTSDATUM").WithLocStringIds("104").WithCaptionGroup(grAdditional).WithFormat("dd.MM.yyyy").Build()

            ' Columns 59 and 60 are ADR flags but sit in grWald, and they are listed in the
            ' Waldbesitzer preview section.
            .AddColumn(59, $"(CASE WHEN ADR.IST_BANKEINZUG_BEITRAG=1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("106").WithCaptionGroup(grWald).Build()

            .AddColumn(60, $"(CASE WHEN ADR.IST_RECHNUNG_BEITRAG=1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("107").WithCaptionGroup(grWald).Build()

            .AddColumn(61, $"(CASE WHEN ADR.IST_BANK_EINZUG=1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("108").WithCaptionGroup(grAdditional).Build()

            .AddColumn(62, $"(CASE WHEN ADR.IST_BANK_UEBERW=1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("109").WithCaptionGroup(grAdditional).Build()

            .AddColumn(63, $"(CASE WHEN ADR.IST_KLEINMENGEN=1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("110").WithCaptionGroup(grAdditional).Build()

            .AddColumn(64, "ADR.NL_GUID_WEBFIRMA").WithLocStringIds("111").WithCaptionGroup(grAdditional).Build()

            ' Only displays the flag. GetMainFromWhere filters on ADR.UNZULASSIG=0 separately for
            ' help lists and assigned addresses.
            .AddColumn(65, $"(CASE WHEN ADR.UNZULASSIG=1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("165").WithCaptionGroup(grAdditional).Build()

            ' KONTO_DEBITOR and KONTO_KREDITOR (68) are two aliases of T_KONTO for the two account
            ' references. Columns 67 and 69 add the LANG texts through DependsOn.
            .AddColumn(66, "KONTO_DEBITOR.NUMMER").WithLocStringIds("113").WithCaptionGroup(grAdditional).WithJoin("LEFT JOIN T_KONTO KONTO_DEBITOR ON KONTO_DEBITOR.ID = ADR.ID_KONTO_DEBITOR").Build()

            .AddColumn(67, "KONTO_DEBITOR.LANG").WithCaptionGroup(grAdditional).DependsOn(66).Build()

            .AddColumn(68, "KONTO_KREDITOR.NUMMER").WithLocStringIds("114").WithCaptionGroup(grAdditional).WithJoin("LEFT JOIN T_KONTO KONTO_KREDITOR ON KONTO_KREDITOR.ID = ADR.ID_KONTO_KREDITOR").Build()

            .AddColumn(69, "KONTO_KREDITOR.LANG").WithCaptionGroup(grAdditional).DependsOn(68).Build()

            .AddColumn(70, "ADR.FIBU_DEBITORKONTO").WithLocStringIds("115").WithCaptionGroup(grAdditional).Build()

            .AddColumn(71, "ADR.FIBU_KREDITORKONTO").WithLocStringIds("116").WithCaptionGroup(grAdditional).Build()

            ' Two localization ids. The second ids 118 to 122 are shared with the set 460 to 464,
            ' so the first id (4403 here, 4404 there) is what tells the two sets apart.
            .AddColumn(72, "ADR.SKONTOTAGE1").WithLocStringIds("4403", "118").WithCaptionGroup(grAdditional).WithFormat("0").Build()

            .AddColumn(73, "ADR.SKONTO1").WithLocStringIds("4403", "119").WithCaptionGroup(grAdditional).WithFormat("0.0").Build()

            .AddColumn(74, "ADR.SKONTOTAGE2").WithLocStringIds("4403", "120").WithCaptionGroup(grAdditional).WithFormat("0").Build()

            .AddColumn(75, "ADR.SKONTO2").WithLocStringIds("4403", "121").WithCaptionGroup(grAdditional).WithFormat("0.0").Build()

            .AddColumn(76, "ADR.NETTOTAGE").WithLocStringIds("4403", "122").WithCaptionGroup(grAdditional).WithFormat("0").Build()

            .AddColumn(77, "ADR.STEUERNUMMER").WithLocStringIds("710").WithCaptionGroup(grAdditional).Build()

            .AddColumn(78, "ADR.UID_NUMMER").WithLocStringIds("711").WithCaptionGroup(grAdditional).Build()

            .AddColumn(79, "T_MWST.KURZ").WithLocStringIds("712").WithCaptionGroup(grAdditional).WithJoin("LEFT JOIN T_MWST ON T_MWST.ID = ADR.ID_T_MWST").Build()

            .AddColumn(80, "T_KAT_PREISE.KURZ").WithLocStringIds("842").WithCaptionGroup(grAdditional).WithJoin("LEFT JOIN T_KAT_PREISE ON T_KAT_PREISE.ID = ADR.ID_T_KAT_PREISE").Build()

            ' Shows only whether a password value is present; the value itself is never selected.
            .AddColumn(81, $"(CASE WHEN ADR.JALVEVIA_PASSWORT IS NOT NULL THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("2417").WithCaptionGroup(grAdditional).Build()

            .AddColumn(82, "T_UNZULASSIG_GRUND.KURZ").WithLocStringIds("3222").WithCaptionGroup(grAdditional).WithJoin("LEFT JOIN T_UNZULASSIG_GRUND ON T_UNZULASSIG_GRUND.ID = ADR.ID_T_UNZULASSIG_GRUND").Build()

            .AddColumn(83, "T_UNZULASSIG_GRUND.LANG").WithLocStringIds("3223").WithCaptionGroup(grAdditional).DependsOn(82).Build()

            .AddColumn(84, "ADR.DUNS_NUMMER").WithLocStringIds("4276").WithCaptionGroup(grAdress).Build()

            ' GEO_POSITION is joined as GEO_POS_ADR, and columns 86 to 88 reuse that join through
            ' DependsOn(85). The Lagerplatz block joins GEO_POS_LAGER instead, so both positions
            ' can appear together.
            .AddColumn(85, "dbo.GetCoordinate_Y(GEO_POS_ADR.GEO)").WithLocStringIds("1874").WithCaptionGroup(grAdditional).WithFormat("0f").WithJoin("LEFT JOIN GEO_POSITION GEO_POS_ADR ON GEO_POS_ADR.ID = ADR.ID_GEO_POSITION").Build()

            .AddColumn(86, "dbo.GetCoordinate_X(GEO_POS_ADR.GEO)").WithLocStringIds("1875").WithCaptionGroup(grAdditional).WithFormat("0f").DependsOn(85).Build()

            .AddColumn(87, "dbo.GetCoordinate_Y_DMS(GEO_POS_ADR.GEO)").WithLocStringIds("1845").WithCaptionGroup(grAdditional).DependsOn(85).Build()

            .AddColumn(88, "dbo.GetCoordinate_X_DMS(GEO_POS_ADR.GEO)").WithLocStringIds("1846").WithCaptionGroup(grAdditional).DependsOn(85).Build()

            .AddColumn(89, "ADR.POSTFACH").WithLocStringIds("5077").WithCaptionGroup(grAdress).Build()

            ' Column 90 introduces ADR_WB. The Waldbesitzer columns 91 to 109, 165, 188 to 191 and
            ' 439 depend on it directly. Columns 435 to 438 and 440 depend on it through 100 and
            ' 439.
            .AddColumn(90, "ADR_WB.DATUM_EINTRITT").WithLocStringIds("301").WithCaptionGroup(grWald).WithFormat("dd.MM.yyyy").WithJoin("LEFT JOIN ADR_WB ON ADR_WB.ID_ADR = ADR.ID").Build()

            .AddColumn(91, "ADR_WB.DATUM_AUSTRITT").WithLocStringIds("302").WithCaptionGroup(grWald).WithFormat("dd.MM.yyyy").DependsOn(90).Build()

            .AddColumn(92, "ADR_WB.ID").WithCaptionGroup(grWald).WithFormat("0").DependsOn(90).Build()

            .AddColumn(93, "ADR_WB.ORTSVERBAND").WithLocStringIds("306").WithCaptionGroup(grWald).DependsOn(90).Build()

            .AddColumn(94, "ADR_WB.FLAECHE_WALD").WithLocStringIds("303").WithCaptionGroup(grWald).WithFormat("0.0000").DependsOn(90).Build()

            .AddColumn(95, "ADR_WB.FLAECHE_GESAMT").WithLocStringIds("304").WithCaptionGroup(grWald).WithFormat("0.0000").DependsOn(90).Build()

            .AddColumn(96, "ADR_WB.HAUSNAME").WithLocStringIds("305").WithCaptionGroup(grWald).DependsOn(90).Build()

            .AddColumn(97, "T_MITGLIEDSART.KURZ").WithLocStringIds("307").WithCaptionGroup(grWald).WithJoin("LEFT JOIN T_MITGLIEDSART ON T_MITGLIEDSART.ID = ADR_WB.ID_T_MITGLIEDSART").DependsOn(90).Build()

            .AddColumn(98, "ADR_WB.AUSTRITTSGRUND").WithLocStringIds("308").WithCaptionGroup(grWald).DependsOn(90).Build()

            .AddColumn(99, "T_EIGENTUMSART.KURZ").WithLocStringIds("309").WithCaptionGroup(grWald).WithJoin("LEFT JOIN T_EIGENTUMSART ON T_EIGENTUMSART.ID = ADR_WB.ID_T_EIGENTUMSART").DependsOn(90).Build()

            ' ADR joined to itself under the alias ADR_WBFBG through ADR_WB.ID_ADR_WBFBG. The
            ' alias is required because ADR is already the main table. Columns 435 to 438 read
            ' further fields of that address.
            .AddColumn(100, "ADR_WBFBG.NUMMER").WithLocStringIds("2762").WithCaptionGroup(grWald).WithJoin("LEFT JOIN ADR ADR_WBFBG ON ADR_WBFBG.ID = ADR_WB.ID_ADR_WBFBG").DependsOn(90).Build()

            .AddColumn(101, "ADR_WB.BEMERKUNG").WithLocStringIds("310").WithCaptionGroup(grWald).DependsOn(90).Build()

            .AddColumn(102, "ADR_WB.ZUS_FORSTAMT").WithLocStringIds("46").WithCaptionGroup(grWald).DependsOn(90).Build()

            .AddColumn(103, "ADR_WB.ZUS_REVIER").WithLocStringIds("47").WithCaptionGroup(grWald).DependsOn(90).Build()

            .AddColumn(104, $"(CASE WHEN ADR_WB.OBMANN = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("48").WithCaptionGroup(grWald).DependsOn(90).Build()

            .AddColumn(105, $"(CASE WHEN ADR_WB.OBMANN_STV = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("49").WithCaptionGroup(grWald).DependsOn(90).Build()

            .AddColumn(106, $"(CASE WHEN ADR_WB.VORSTAND = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("50").WithCaptionGroup(grWald).DependsOn(90).Build()

            .AddColumn(107, $"(CASE WHEN ADR_WB.VERTEILER1 = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("51").WithCaptionGroup(grWald).DependsOn(90).Build()

            .AddColumn(108, $"(CASE WHEN ADR_WB.VERTEILER2 = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("52").WithCaptionGroup(grWald).DependsOn(90).Build()

            .AddColumn(109, $"(CASE WHEN ADR_WB.VERTEILER3 = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("53").WithCaptionGroup(grWald).DependsOn(90).Build()

            ' Joins every ADR_ANSPRECH row of the address, so an address with three contacts
            ' appears three times. Columns 111 to 118 and 179 to 183 read from this join.
            .AddColumn(110, $"(CASE WHEN ADR_ANSPRECH.STANDART = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("241").WithCaptionGroup(grAnprechp).WithJoin("LEFT JOIN ADR_ANSPRECH ON ADR_ANSPRECH.ID_ADR = ADR.ID").Build()

            .AddColumn(111, "ADR_ALL_ANSPRECH.NUMMER").WithLocStringIds("240").WithCaptionGroup(grAnprechp).WithJoin("LEFT JOIN ADR ADR_ALL_ANSPRECH ON ADR_ALL_ANSPRECH.ID = ADR_ANSPRECH.ID_ADR_ANSPP").DependsOn(110).Build()

            .AddColumn(112, "ADR_ALL_ANSPRECH.VORNAME").WithLocStringIds("242").WithCaptionGroup(grAnprechp).DependsOn(111).Build()

            .AddColumn(113, "ADR_ALL_ANSPRECH.NAME").WithLocStringIds("243").WithCaptionGroup(grAnprechp).DependsOn(111).Build()

            .AddColumn(114, "ADR_ALL_ANSPRECH.TELEFON").WithLocStringIds("244").WithCaptionGroup(grAnprechp).DependsOn(111).Build()

            .AddColumn(115, "ADR_ALL_ANSPRECH.TELEFAX").WithLocStringIds("245").WithCaptionGroup(grAnprechp).DependsOn(111).Build()

            .AddColumn(116, "ADR_ALL_ANSPRECH.MOBIL").WithLocStringIds("246").WithCaptionGroup(grAnprechp).DependsOn(111).Build()

            .AddColumn(117, "ADR_ALL_ANSPRECH.EMAIL").WithLocStringIds("247").WithCaptionGroup(grAnprechp).DependsOn(111).Build()

            .AddColumn(118, "ADR_ALL_ANSPRECH.BEMERKUNG").WithLocStringIds("248").WithCaptionGroup(grAnprechp).DependsOn(111).Build()

            ' Picks one contact per address without repeating rows. Standard contacts enter with a
            ' positive id and the others negated; MAX takes the largest and ABS removes the sign.
            ' Example: contacts 5 (standard), 8 and 3 give 5, -8, -3, so MAX is 5 and the result
            ' is 5. With no standard contact, 8 and 3 give -8 and -3, MAX is -3, and the result is
            ' 3, the smallest id. Several standard contacts give the largest of their ids. This
            ' relies on positive ids.
            .AddColumn(120, "").WithCaptionGroup(grAnprechp).WithJoin("LEFT JOIN (Select ID_ADR,ABS(MAX(Case When ADR_ANSPRECH.STANDART=1 Then ID_ADR_ANSPP Else -1*ID_ADR_ANSPP End )) As ID_ADR_ANSPP FROM ADR_ANSPRECH GROUP BY ID_ADR) ST_ANSPRECH ON ST_ANSPRECH.ID_ADR = ADR.ID").Build()

            ' The chosen contact's ADR row is read under ADR_ST_ANSPRECH, distinct from
            ' ADR_ALL_ANSPRECH in 111, so the all-contacts columns and the chosen-contact columns
            ' can be combined.
            .AddColumn(121, "ADR_ST_ANSPRECH.NUMMER").WithLocStringIds("5137").WithCaptionGroup(grAnprechp).WithJoin("LEFT JOIN ADR ADR_ST_ANSPRECH ON ADR_ST_ANSPRECH.ID = ST_ANSPRECH.ID_ADR_ANSPP").DependsOn(120).Build()

            .AddColumn(122, "ADR_ST_ANSPRECH.VORNAME").WithLocStringIds("5138").WithCaptionGroup(grAnprechp).DependsOn(121).Build()

            .AddColumn(123, "ADR_ST_ANSPRECH.NAME").WithLocStringIds("5139").WithCaptionGroup(grAnprechp).DependsOn(121).Build()

            .AddColumn(124, "ADR_ST_ANSPRECH.TELEFON").WithLocStringIds("5140").WithCaptionGroup(grAnprechp).DependsOn(121).Build()

            .AddColumn(125, "ADR_ST_ANSPRECH.TELEFAX").WithLocStringIds("5141").WithCaptionGroup(grAnprechp).DependsOn(121).Build()

            .AddColumn(126, "ADR_ST_ANSPRECH.MOBIL").WithLocStringIds("5142").WithCaptionGroup(grAnprechp).DependsOn(121).Build()

            .AddColumn(127, "ADR_ST_ANSPRECH.EMAIL").WithLocStringIds("5143").WithCaptionGroup(grAnprechp).DependsOn(121).Build()

            .AddColumn(128, "ADR_ST_ANSPRECH.BEMERKUNG").WithLocStringIds("5144").WithCaptionGroup(grAnprechp).DependsOn(121).Build()

            ' A join-only column for ADR_BANK. Columns 130 to 136, 184 to 187 and 444 to 447
            ' depend on it, as do 433 and 434 through 130.
            .AddColumn(129, "").WithCaptionGroup(grBank).WithJoin("LEFT JOIN ADR_BANK ON ADR_BANK.ID_ADR = ADR.ID").Build()

            .AddColumn(130, "T_BLZ.NUMMER").WithLocStringIds("177").WithCaptionGroup(grBank).WithJoin("LEFT JOIN T_BLZ ON T_BLZ.ID = ADR_BANK.ID_T_BLZ").DependsOn(129).Build()

            .AddColumn(131, "ADR_BANK.KONTO").WithLocStringIds("67").WithCaptionGroup(grBank).DependsOn(129).Build()

            .AddColumn(132, "ADR_BANK.IBAN").WithLocStringIds("68").WithCaptionGroup(grBank).DependsOn(129).Build()

            .AddColumn(133, "ADR_BANK.KONTOINHABER").WithLocStringIds("70").WithCaptionGroup(grBank).DependsOn(129).Build()

            .AddColumn(134, "ADR_BANK.DAT_VON").WithLocStringIds("172").WithCaptionGroup(grBank).WithFormat("dd.MM.yyyy").DependsOn(129).Build()

            .AddColumn(135, "ADR_BANK.DAT_BIS").WithLocStringIds("173").WithCaptionGroup(grBank).WithFormat("dd.MM.yyyy").DependsOn(129).Build()

            .AddColumn(136, "ADR_BANK.BEMERKUNG").WithLocStringIds("174").WithCaptionGroup(grBank).DependsOn(129).Build()

            ' Join-only columns such as 137, 142 and 153 follow the same pattern: an empty
            ' expression, a LEFT JOIN, and detail columns that name them in DependsOn.
            .AddColumn(137, "").WithCaptionGroup(grZert).WithJoin("LEFT JOIN ADR_ZERT ON ADR_ZERT.ID_ADR = ADR.ID").Build()

            .AddColumn(138, "T_ZERT_ART.KURZ").WithLocStringIds("33").WithCaptionGroup(grZert).WithJoin("LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART").DependsOn(137).Build()

            .AddColumn(139, "ADR_ZERT.NUMMER").WithLocStringIds("34").WithCaptionGroup(grZert).DependsOn(137).Build()

            .AddColumn(140, "ADR_ZERT.DAT_VON").WithLocStringIds("196").WithCaptionGroup(grZert).WithFormat("dd.MM.yyyy").DependsOn(137).Build()

            .AddColumn(141, "ADR_ZERT.DAT_BIS").WithLocStringIds("197").WithCaptionGroup(grZert).WithFormat("dd.MM.yyyy").DependsOn(137).Build()

            .AddColumn(142, "").WithCaptionGroup(grBeitr).WithJoin("LEFT JOIN ADR_BEITRAEGE ON ADR_BEITRAEGE.ID_ADR = ADR.ID").Build()

            .AddColumn(143, "ADR_BEITRAEGE.FIXBEITRAG").WithLocStringIds("128").WithCaptionGroup(grBeitr).WithFormat("0.00").DependsOn(142).Build()

            .AddColumn(144, "ADR_BEITRAEGE.FLACHE").WithLocStringIds("129").WithCaptionGroup(grBeitr).WithFormat("0.0000").DependsOn(142).Build()

            .AddColumn(145, "ADR_BEITRAEGE.WEITERE").WithLocStringIds("130").WithCaptionGroup(grBeitr).WithFormat("0.00").DependsOn(142).Build()

            .AddColumn(146, $"(CASE WHEN ADR_BEITRAEGE.ANGEFANGENE=1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("131").WithCaptionGroup(grBeitr).DependsOn(142).Build()

            .AddColumn(147, "ADR_BEITRAEGE.FLACHENBEIRTRAG").WithLocStringIds("132").WithCaptionGroup(grBeitr).WithFormat("0.00").DependsOn(142).Build()

            .AddColumn(148, "T_BEITRAGTYP.NUMMER").WithLocStringIds("133").WithCaptionGroup(grBeitr).WithJoin("LEFT JOIN T_BEITRAGTYP ON T_BEITRAGTYP.ID = ADR_BEITRAEGE.ID_T_BEITRAGTYP").DependsOn(142).Build()

            .AddColumn(150, "ADR_GEBUHREN_FBG.NAME").WithLocStringIds("198").WithCaptionGroup(grGeb).WithJoin("LEFT JOIN ADR_GEBUHREN_FBG ON ADR_GEBUHREN_FBG.ID_ADR = ADR.ID").Build()

            .AddColumn(151, "ADR_GEBUHREN_FBG.WERT").WithLocStringIds("199").WithCaptionGroup(grGeb).WithFormat("0.00").DependsOn(150).Build()

            .AddColumn(152, "ADR_GEBUHREN_FBG.KENNZEICHEN").WithLocStringIds("200").WithCaptionGroup(grGeb).DependsOn(150).Build()

            .AddColumn(153, "").WithCaptionGroup(grJourn).WithJoin("LEFT JOIN ADR_JOURNAL ON ADR_JOURNAL.ID_ADR = ADR.ID").Build()

            .AddColumn(154, "ADR_JOURNAL.TIME_FROM").WithLocStringIds("54").WithCaptionGroup(grJourn).DependsOn(153).Build()

            .AddColumn(155, "ADR_JOURNAL.TIME_TO").WithLocStringIds("55").WithCaptionGroup(grJourn).DependsOn(153).Build()

            .AddColumn(156, "ADR_JOURNAL.BETREFF").WithLocStringIds("56").WithCaptionGroup(grJourn).DependsOn(153).Build()

            .AddColumn(157, "ADR_JOURNAL.NOTIZ").WithLocStringIds("57").WithCaptionGroup(grJourn).DependsOn(153).Build()

            ' SCH_APPOINTMENTS is joined from ADR_JOURNAL, so it needs 153 first. Each appointment
            ' linked to a journal entry repeats that entry.
            .AddColumn(158, "SCH_APPOINTMENTS.STARTDATE").WithLocStringIds("623").WithCaptionGroup(grJourn).WithJoin("LEFT JOIN SCH_APPOINTMENTS ON SCH_APPOINTMENTS.ID_ADR_JOURNAL = ADR_JOURNAL.ID").DependsOn(153).Build()

            .AddColumn(159, "T_KAT_JOURNAL.KURZ").WithLocStringIds("59").WithCaptionGroup(grJourn).WithJoin("LEFT JOIN T_KAT_JOURNAL ON T_KAT_JOURNAL.ID = ADR_JOURNAL.ID_T_KAT_JOURNAL").DependsOn(153).Build()

            ' ADR_GR is joined row by row here, unlike the concatenated list in 37. Columns 161
            ' and 162 depend on it.
            .AddColumn(160, "").WithCaptionGroup(grBeiratRat).WithJoin("LEFT JOIN ADR_GR ON ADR_GR.ID_ADR = ADR.ID").Build()

            .AddColumn(161, "T_GR_ADRESS.LANG").WithLocStringIds("364").WithCaptionGroup(grBeiratRat).WithJoin("LEFT JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS").DependsOn(160).Build()

            .AddColumn(162, "T_GR_ADRESS.KURZ").WithLocStringIds("363").WithCaptionGroup(grBeiratRat).DependsOn(161).Build()

            ' Reuses column 24's T_KAT_ADRESS join, so choosing this column also pulls in the
            ' joins of 24 and 23.
            .AddColumn(163, "T_KAT_ADRESS.KURZ").WithLocStringIds("361").WithCaptionGroup(grBeiratRat).DependsOn(24).Build()

            .AddColumn(165, $"(CASE WHEN ADR_WB.FOERDERFAEHIG = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("620").WithCaptionGroup(grWald).DependsOn(90).Build()

            ' MIDETOR32_DOKUMENTE is joined on ID_ADR. Columns 167, 168 and 210 to 214 depend on
            ' it.
            .AddColumn(166, "MIDETOR32_DOKUMENTE.ART").WithLocStringIds("314").WithCaptionGroup(grBelege).WithJoin("LEFT JOIN MIDETOR32_DOKUMENTE ON MIDETOR32_DOKUMENTE.ID_ADR = ADR.ID").Build()

            .AddColumn(167, "MIDETOR32_DOKUMENTE.DATUM").WithLocStringIds("315").WithCaptionGroup(grBelege).WithFormat("dd.MM.yyyy").DependsOn(166).Build()

            .AddColumn(168, "MIDETOR32_DOKUMENTE.DOC_NUMMER").WithLocStringIds("316").WithCaptionGroup(grBelege).DependsOn(166).Build()

            .AddColumn(170, "ADR.TELEFON_PRIVAT").WithLocStringIds("992").WithCaptionGroup(grAdress).Build()

            .AddColumn(171, "ADR.TELEFON_GESCH").WithLocStringIds("993").WithCaptionGroup(grAdress).Build()

            .AddColumn(172, "ADR.MOBIL_PRIVAT").WithLocStringIds("994").WithCaptionGroup(grAdress).Build()

            .AddColumn(173, "ADR.MOBIL_GESCH").WithLocStringIds("995").WithCaptionGroup(grAdress).Build()

            ' Reads the ADR_ANSPRECH row from 110, so it shares that column's repetition per
            ' contact.
            .AddColumn(179, "ADR_ANSPRECH.FUNKTION").WithLocStringIds("4399").WithCaptionGroup(grAnprechp).DependsOn(110).Build()

            .AddColumn(180, "USERS_ANSPRECH.KURZ").WithLocStringIds("60").WithCaptionGroup(grAnprechp).WithJoin("LEFT JOIN USERS USERS_ANSPRECH ON USERS_ANSPRECH.ID = ADR_ANSPRECH.ID_USERS").DependsOn(110).Build()

            .AddColumn(181, "ADR_ANSPRECH.DATUM").WithLocStringIds("62").WithCaptionGroup(grAnprechp).WithFormat("dd.MM.yyyy").DependsOn(110).Build()

            .AddColumn(182, "USERS_ANSPRECH_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(grAnprechp).WithJoin("LEFT JOIN USERS USERS_ANSPRECH_AND ON USERS_ANSPRECH_AND.ID = ADR_ANSPRECH.ID_USERS_ANDERUNG").DependsOn(110).Build()

            .AddColumn(183, "ADR_ANSPRECH.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(grAnprechp).WithFormat("dd.MM.yyyy").DependsOn(110).Build()

            .AddColumn(184, "USERS_BANK.KURZ").WithLocStringIds("60").WithCaptionGroup(grBank).WithJoin("LEFT JOIN USERS USERS_BANK ON USERS_BANK.ID = ADR_BANK.ID_USERS").DependsOn(129).Build()

            .AddColumn(185, "ADR_BANK.DATUM").WithLocStringIds("62").WithCaptionGroup(grBank).WithFormat("dd.MM.yyyy").DependsOn(129).Build()

            .AddColumn(186, "USERS_BANK_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(grBank).WithJoin("LEFT JOIN USERS USERS_BANK_AND ON USERS_BANK_AND.ID = ADR_BANK.ID_USERS_ANDERUNG").DependsOn(129).Build()

            .AddColumn(187, "ADR_BANK.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(grBank).WithFormat("dd.MM.yyyy").DependsOn(129).Build()

            .AddColumn(188, "USERS_WB.KURZ").WithLocStringIds("60").WithCaptionGroup(grWald).WithJoin("LEFT JOIN USERS USERS_WB ON USERS_WB.ID = ADR_WB.ID_USERS").DependsOn(90).Build()

            .AddColumn(189, "ADR_WB.DATUM").WithLocStringIds("62").WithCaptionGroup(grWald).WithFormat("dd.MM.yyyy").DependsOn(90).Build()

            .AddColumn(190, "USERS_WB_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(grWald).WithJoin("LEFT JOIN USERS USERS_WB_AND ON USERS_WB_AND.ID = ADR_WB.ID_USERS_ANDERUNG").DependsOn(90).Build()

            .AddColumn(191, "ADR_WB.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(grWald).WithFormat("dd.MM.yyyy").DependsOn(90).Build()

            .AddColumn(192, "USERS_ZERT.KURZ").WithLocStringIds("60").WithCaptionGroup(grZert).WithJoin("LEFT JOIN USERS USERS_ZERT ON USERS_ZERT.ID = ADR_ZERT.ID_USERS").DependsOn(137).Build()

            .AddColumn(193, "ADR_ZERT.DATUM").WithLocStringIds("62").WithCaptionGroup(grZert).WithFormat("dd.MM.yyyy").DependsOn(137).Build()

            .AddColumn(194, "USERS_ZERT_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(grZert).WithJoin("LEFT JOIN USERS USERS_ZERT_AND ON USERS_ZERT_AND.ID = ADR_ZERT.ID_USERS_ANDERUNG").DependsOn(137).Build()

            .AddColumn(195, "ADR_ZERT.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(grZert).WithFormat("dd.MM.yyyy").DependsOn(137).Build()

            .AddColumn(196, "USERS_BEITRAEGE.KURZ").WithLocStringIds("60").WithCaptionGroup(grBeitr).WithJoin("LEFT JOIN USERS USERS_BEITRAEGE ON USERS_BEITRAEGE.ID = ADR_BEITRAEGE.ID_USERS").DependsOn(142).Build()

            .AddColumn(197, "ADR_BEITRAEGE.DATUM").WithLocStringIds("62").WithCaptionGroup(grBeitr).WithFormat("dd.MM.yyyy").DependsOn(142).Build()

            .AddColumn(198, "USERS_BEITRAEGE_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(grBeitr).WithJoin("LEFT JOIN USERS USERS_BEITRAEGE_AND ON USERS_BEITRAEGE_AND.ID = ADR_BEITRAEGE.ID_USERS_ANDERUNG").DependsOn(142).Build()

            .AddColumn(199, "ADR_BEITRAEGE.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(grBeitr).WithFormat("dd.MM.yyyy").DependsOn(142).Build()

            .AddColumn(200, "USERS_GEBUHREN_FBG.KURZ").WithLocStringIds("60").WithCaptionGroup(grGeb).WithJoin("LEFT JOIN USERS USERS_GEBUHREN_FBG ON USERS_GEBUHREN_FBG.ID = ADR_GEBUHREN_FBG.ID_USERS").DependsOn(150).Build()

            .AddColumn(201, "ADR_GEBUHREN_FBG.DATUM").WithLocStringIds("62").WithCaptionGroup(grGeb).WithFormat("dd.MM.yyyy").DependsOn(150).Build()

            .AddColumn(202, "USERS_GEBUHREN_FBG_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(grGeb).WithJoin("LEFT JOIN USERS USERS_GEBUHREN_FBG_AND ON USERS_GEBUHREN_FBG_AND.ID = ADR_GEBUHREN_FBG.ID_USERS_ANDERUNG").DependsOn(150).Build()

            .AddColumn(203, "ADR_GEBUHREN_FBG.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(grGeb).WithFormat("dd.MM.yyyy").DependsOn(150).Build()

            .AddColumn(204, "USERS_JOURNAL.KURZ").WithLocStringIds("60").WithCaptionGroup(grJourn).WithJoin("LEFT JOIN USERS USERS_JOURNAL ON USERS_JOURNAL.ID = ADR_JOURNAL.ID_USERS").DependsOn(153).Build()

            .AddColumn(205, "ADR_JOURNAL.DATUM").WithLocStringIds("62").WithCaptionGroup(grJourn).WithFormat("dd.MM.yyyy").DependsOn(153).Build()

            .AddColumn(206, "USERS_JOURNAL_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(grJourn).WithJoin("LEFT JOIN USERS USERS_JOURNAL_AND ON USERS_JOURNAL_AND.ID = ADR_JOURNAL.ID_USERS_ANDERUNG").DependsOn(153).Build()

            .AddColumn(207, "ADR_JOURNAL.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(grJourn).WithFormat("dd.MM.yyyy").DependsOn(153).Build()

            .AddColumn(208, $"(CASE WHEN ADR_JOURNAL.IST_ERINNERUNG = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("4027").WithCaptionGroup(grJourn).DependsOn(153).Build()

            .AddColumn(210, "MIDETOR32_DOKUMENTE.VERTRAG").WithLocStringIds("602").WithCaptionGroup(grBelege).DependsOn(166).Build()

            .AddColumn(211, "MIDETOR32_DOKUMENTE.ZAHLBETRAG").WithLocStringIds("603").WithCaptionGroup(grBelege).DependsOn(166).Build()

            .AddColumn(212, "MIDETOR32_DOKUMENTE.ZAHLDATUM").WithLocStringIds("604").WithCaptionGroup(grBelege).WithFormat("dd.MM.yyyy").DependsOn(166).Build()

            .AddColumn(213, "MIDETOR32_DOKUMENTE.DOC_FILENAME").WithLocStringIds("612").WithCaptionGroup(grBelege).DependsOn(166).Build()

            .AddColumn(214, "MIDETOR32_DOKUMENTE.BEMERKUNG").WithLocStringIds("358").WithCaptionGroup(grBelege).DependsOn(166).Build()

            ' Depends on 442, which is added near the end of the list and whose join introduces
            ' ADR_GEMARKUNGEN. The order of the AddColumn calls does not follow the dependencies.
            .AddColumn(215, "T_GEMARKUNG.GEMEINDE").WithLocStringIds("619").WithCaptionGroup(grGemarkung).WithJoin("LEFT JOIN T_GEMARKUNG ON ADR_GEMARKUNGEN.ID_T_GEMARKUNG = T_GEMARKUNG.ID").DependsOn(442).ForceAddSuffix().Build()

            .AddColumn(216, "T_GEMARKUNG.GEMARKUNG").WithLocStringIds("328").WithCaptionGroup(grGemarkung).DependsOn(215).Build()

            .AddColumn(217, "T_GEMARKUNG.FLURSTUECK").WithLocStringIds("329").WithCaptionGroup(grGemarkung).DependsOn(215).Build()

            .AddColumn(218, "T_GEMARKUNG.ORTSNAME").WithLocStringIds("324").WithCaptionGroup(grGemarkung).DependsOn(215).Build()

            ' The only numeric columns here marked with a SUM aggregate, together with 228
            ' (T_QUASATOR.HEKTAR).
            .AddColumn(219, "T_GEMARKUNG.HEKTAR").WithLocStringIds("325").WithCaptionGroup(grGemarkung).WithFormat("0.0000").WithAggregate("SUM").DependsOn(215).Build()

            ' Joined on ID_ADR_WB = ADR.ID directly, like column 442, without going through column
            ' 90. Each Quasator row of the address can repeat the address row.
            .AddColumn(220, "T_QUASATOR.WO1").WithLocStringIds("317").WithCaptionGroup(grQuasator).WithJoin("LEFT JOIN T_QUASATOR ON ADR.ID = T_QUASATOR.ID_ADR_WB").Build()

            .AddColumn(221, "T_QUASATOR.WO2").WithLocStringIds("318").WithCaptionGroup(grQuasator).DependsOn(220).Build()

            .AddColumn(222, "T_QUASATOR.WO3").WithLocStringIds("319").WithCaptionGroup(grQuasator).DependsOn(220).Build()

            .AddColumn(223, "T_QUASATOR.WO4").WithLocStringIds("320").WithCaptionGroup(grQuasator).DependsOn(220).Build()

            .AddColumn(224, "T_QUASATOR.WO5").WithLocStringIds("321").WithCaptionGroup(grQuasator).DependsOn(220).Build()

            .AddColumn(225, "T_QUASATOR.WO6").WithLocStringIds("322").WithCaptionGroup(grQuasator).DependsOn(220).Build()

            .AddColumn(226, "T_QUASATOR.ORTSNAME").WithLocStringIds("324").WithCaptionGroup(grQuasator).DependsOn(220).Build()

            .AddColumn(227, "T_QUASATOR.LANG").WithLocStringIds("339").WithCaptionGroup(grQuasator).DependsOn(220).Build()

            .AddColumn(228, "T_QUASATOR.HEKTAR").WithLocStringIds("325").WithCaptionGroup(grQuasator).WithFormat("0.0000").WithAggregate("SUM").DependsOn(220).Build()

            .AddColumn(229, "T_GEMARKUNG.FLUR").WithLocStringIds("3177").WithCaptionGroup(grGemarkung).WithFormat("0x").DependsOn(215).Build()

            ' ACL_GEM, and the T_NATIONEN_GEM, T_BUNDESLAND_GEM, T_LANDKREIS_GEM and USERS_GEM
            ' aliases below, keep the Gemarkung lookups apart from the address's own joins of the
            ' same tables.
            .AddColumn(230, "ACL_GEM.KURZ").WithLocStringIds("6").WithCaptionGroup(grGemarkung).WithJoin("LEFT JOIN ACL ACL_GEM ON ACL_GEM.ID = T_GEMARKUNG.ID_ACL").DependsOn(215).Build()

            .AddColumn(231, "T_NATIONEN_GEM.KURZ_NATIO").WithLocStringIds("618").WithCaptionGroup(grGemarkung).WithJoin("LEFT JOIN T_NATIONEN T_NATIONEN_GEM ON T_NATIONEN_GEM.ID = T_GEMARKUNG.ID_T_NATIONEN").DependsOn(215).Build()

            .AddColumn(232, "T_BUNDESLAND_GEM.KURZ").WithLocStringIds("616").WithCaptionGroup(grGemarkung).WithJoin("LEFT JOIN T_BUNDESLAND T_BUNDESLAND_GEM ON T_BUNDESLAND_GEM.ID = T_GEMARKUNG.ID_T_BUNDESLAND").DependsOn(215).Build()

            .AddColumn(233, "T_LANDKREIS_GEM.NUMMER").WithLocStringIds("617").WithCaptionGroup(grGemarkung).WithJoin("LEFT JOIN T_LANDKREIS T_LANDKREIS_GEM ON T_LANDKREIS_GEM.ID = T_GEMARKUNG.ID_T_LANDKREIS").DependsOn(215).Build()

            .AddColumn(234, "T_GEMARKUNG.GEMEINDESCHLUESSEL").WithLocStringIds("924").WithCaptionGroup(grGemarkung).ForceAddSuffix().DependsOn(215).Build()

            .AddColumn(235, "T_GEMARKUNG.GEMARKUNGSKENNZAHL").WithLocStringIds("925").WithCaptionGroup(grGemarkung).DependsOn(215).Build()

            .AddColumn(236, "T_GEMARKUNG.ZAEHLER").WithLocStringIds("922").WithCaptionGroup(grGemarkung).DependsOn(215).Build()

            .AddColumn(237, "T_GEMARKUNG.NENNER").WithLocStringIds("923").WithCaptionGroup(grGemarkung).DependsOn(215).Build()

            .AddColumn(239, $"(CASE WHEN T_GEMARKUNG.UNZULASSIG = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("165").WithCaptionGroup(grGemarkung).DependsOn(215).Build()

            .AddColumn(240, "USERS_GEM.KURZ").WithLocStringIds("60").WithCaptionGroup(grGemarkung).WithJoin("LEFT JOIN USERS USERS_GEM ON USERS_GEM.ID = T_GEMARKUNG.ID_USERS").DependsOn(215).Build()

            .AddColumn(241, "T_GEMARKUNG.DATUM").WithLocStringIds("62").WithCaptionGroup(grGemarkung).WithFormat("dd.MM.yyyy").DependsOn(215).Build()

            .AddColumn(242, "USERS_GEM_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(grGemarkung).WithJoin("LEFT JOIN USERS USERS_GEM_AND ON USERS_GEM_AND.ID = T_GEMARKUNG.ID_USERS_ANDERUNG").DependsOn(215).Build()

            .AddColumn(243, "T_GEMARKUNG.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(grGemarkung).WithFormat("dd.MM.yyyy").DependsOn(215).Build()

            .AddColumn(244, "USERS_WALD.KURZ").WithLocStringIds("60").WithCaptionGroup(grQuasator).WithJoin("LEFT JOIN USERS USERS_WALD ON USERS_WALD.ID = T_QUASATOR.ID_USERS").DependsOn(220).Build()

            .AddColumn(245, "T_QUASATOR.DATUM").WithLocStringIds("62").WithCaptionGroup(grQuasator).WithFormat("dd.MM.yyyy").DependsOn(220).Build()

            .AddColumn(246, "USERS_WALD_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(grQuasator).WithJoin("LEFT JOIN USERS USERS_WALD_AND ON USERS_WALD_AND.ID = T_QUASATOR.ID_USERS_ANDERUNG").DependsOn(220).Build()

            .AddColumn(247, "T_QUASATOR.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(grQuasator).WithFormat("dd.MM.yyyy").DependsOn(220).Build()

            .AddColumn(248, "ADR_DOKUMENTE.DOKUMENT").WithLocStringIds("27").WithCaptionGroup(grDokum).WithJoin("LEFT JOIN ADR_DOKUMENTE ON ADR.ID = ADR_DOKUMENTE.ID_ADR").Build()

            ' Depends on 259, which is added a few lines further down. ADR_ZUORD is the address on
            ' the other side of the link, reached through ADR_ANSPRECH_ZUORD.ID_ADR.
            .AddColumn(250, "ADR_ZUORD.NUMMER").WithLocStringIds("1000").WithCaptionGroup(grZugeorA).WithJoin("LEFT JOIN ADR ADR_ZUORD ON ADR_ZUORD.ID = ADR_ANSPRECH_ZUORD.ID_ADR").DependsOn(259).Build()

            .AddColumn(251, "ADR_ZUORD.VORNAME").WithLocStringIds("2357").WithCaptionGroup(grZugeorA).DependsOn(250).Build()

            .AddColumn(252, "ADR_ZUORD.NAME").WithLocStringIds("2358").WithCaptionGroup(grZugeorA).DependsOn(250).Build()

            .AddColumn(253, "ADR_ZUORD.TELEFON").WithLocStringIds("2359").WithCaptionGroup(grZugeorA).DependsOn(250).Build()

            .AddColumn(254, "ADR_ZUORD.TELEFAX").WithLocStringIds("2360").WithCaptionGroup(grZugeorA).DependsOn(250).Build()

            .AddColumn(255, "ADR_ZUORD.MOBIL").WithLocStringIds("2361").WithCaptionGroup(grZugeorA).DependsOn(250).Build()

            .AddColumn(256, "ADR_ZUORD.EMAIL").WithLocStringIds("2362").WithCaptionGroup(grZugeorA).DependsOn(250).Build()

            .AddColumn(257, "ADR_ZUORD.BEMERKUNG").WithLocStringIds("2363").WithCaptionGroup(grZugeorA).DependsOn(250).Build()

            .AddColumn(258, "USERS_ANSPRECH_ZUORD.KURZ").WithLocStringIds("60").WithCaptionGroup(grZugeorA).WithJoin("LEFT JOIN USERS USERS_ANSPRECH_ZUORD ON USERS_ANSPRECH_ZUORD.ID = ADR_ANSPRECH_ZUORD.ID_USERS").DependsOn(259).Build()

            ' ADR_ANSPRECH under the alias ADR_ANSPRECH_ZUORD, joined in the reverse direction
            ' from column 110: it finds the rows in which this address is the contact. The alias
            ' lets it be used together with 110.
            .AddColumn(259, "").WithCaptionGroup(grZugeorA).WithJoin("LEFT JOIN ADR_ANSPRECH ADR_ANSPRECH_ZUORD ON ADR_ANSPRECH_ZUORD.ID_ADR_ANSPP = ADR.ID").Build()

            .AddColumn(260, "USERS_ANSPRECH_ZUORD_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(grZugeorA).WithJoin("LEFT JOIN USERS USERS_ANSPRECH_ZUORD_AND ON USERS_ANSPRECH_ZUORD_AND.ID = ADR_ANSPRECH_ZUORD.ID_USERS_ANDERUNG").DependsOn(259).Build()

            .AddColumn(261, "ADR_ANSPRECH_ZUORD.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(grZugeorA).WithFormat("dd.MM.yyyy").DependsOn(259).Build()

            ' Column 270 introduces ADR_FREE. The free-field columns 271 to 299 and the lookups
            ' 304, 307, 310, 313 and 316 depend on it, and the remaining lookup fields depend on
            ' those.
            .AddColumn(270, "ADR_FREE.FREIDATUM1").WithLocStringIds("1342").WithCaptionGroup(grAdressFREE).WithFormat("dd.MM.yyyy").WithJoin("LEFT JOIN ADR_FREE ON ADR_FREE.ID_ADR = ADR.ID").Build()

            .AddColumn(271, "ADR_FREE.FREIDATUM2").WithLocStringIds("1343").WithCaptionGroup(grAdressFREE).WithFormat("dd.MM.yyyy").DependsOn(270).Build()

            .AddColumn(272, "ADR_FREE.FREIDATUM3").WithLocStringIds("1344").WithCaptionGroup(grAdressFREE).WithFormat("dd.MM.yyyy").DependsOn(270).Build()

            .AddColumn(273, "ADR_FREE.FREIDATUM4").WithLocStringIds("1345").WithCaptionGroup(grAdressFREE).WithFormat("dd.MM.yyyy").DependsOn(270).Build()

            .AddColumn(274, "ADR_FREE.FREIDATUM5").WithLocStringIds("1346").WithCaptionGroup(grAdressFREE).WithFormat("dd.MM.yyyy").DependsOn(270).Build()

            .AddColumn(275, "ADR_FREE.FREINUM1").WithLocStringIds("1347").WithCaptionGroup(grAdressFREE).WithFormat("0").DependsOn(270).Build()

            .AddColumn(276, "ADR_FREE.FREINUM2").WithLocStringIds("1348").WithCaptionGroup(grAdressFREE).WithFormat("0").DependsOn(270).Build()

            .AddColumn(277, "ADR_FREE.FREINUM3").WithLocStringIds("1349").WithCaptionGroup(grAdressFREE).WithFormat("0").DependsOn(270).Build()

            .AddColumn(278, "ADR_FREE.FREINUM4").WithLocStringIds("1350").WithCaptionGroup(grAdressFREE).WithFormat("0").DependsOn(270).Build()

            .AddColumn(279, "ADR_FREE.FREINUM5").WithLocStringIds("1351").WithCaptionGroup(grAdressFREE).WithFormat("0").DependsOn(270).Build()

            .AddColumn(280, "ADR_FREE.FREINUM6").WithLocStringIds("1352").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(281, "ADR_FREE.FREINUM7").WithLocStringIds("1353").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(282, "ADR_FREE.FREINUM8").WithLocStringIds("1354").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(283, "ADR_FREE.FREINUM9").WithLocStringIds("1355").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(284, "ADR_FREE.FREINUM10").WithLocStringIds("1356").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(285, "ADR_FREE.FREITEXT1").WithLocStringIds("1357").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(286, "ADR_FREE.FREITEXT2").WithLocStringIds("1358").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(287, "ADR_FREE.FREITEXT3").WithLocStringIds("1359").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(288, "ADR_FREE.FREITEXT4").WithLocStringIds("1360").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(289, "ADR_FREE.FREITEXT5").WithLocStringIds("1361").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(290, $"(CASE WHEN ADR_FREE.FREIBIT1 = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("1362").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(291, $"(CASE WHEN ADR_FREE.FREIBIT2 = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("1363").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(292, $"(CASE WHEN ADR_FREE.FREIBIT3 = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("1364").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(293, $"(CASE WHEN ADR_FREE.FREIBIT4 = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("1365").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(294, $"(CASE WHEN ADR_FREE.FREIBIT5 = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("1366").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(295, "ADR_FREE.FREITEXT6").WithLocStringIds("1367").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(296, "ADR_FREE.FREITEXT7").WithLocStringIds("1368").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(297, "ADR_FREE.FREITEXT8").WithLocStringIds("1369").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(298, "ADR_FREE.FREITEXT9").WithLocStringIds("1370").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(299, "ADR_FREE.FREITEXT10").WithLocStringIds("1371").WithCaptionGroup(grAdressFREE).DependsOn(270).Build()

            .AddColumn(300, "T_ZAHLART_AUSGANGSRECH.LANG").WithLocStringIds("1473").WithCaptionGroup(grAdditional).WithJoin("LEFT JOIN T_ZAHLART T_ZAHLART_AUSGANGSRECH ON ADR.ID_T_ZAHLART_AUSGANGSRECH = T_ZAHLART_AUSGANGSRECH.ID").Build()

            .AddColumn(301, "T_ZAHLART_EINGANGSRECH.LANG").WithLocStringIds("1474").WithCaptionGroup(grAdditional).WithJoin("LEFT JOIN T_ZAHLART T_ZAHLART_EINGANGSRECH ON ADR.ID_T_ZAHLART_EINGANGSRECH = T_ZAHLART_EINGANGSRECH.ID").Build()

            .AddColumn(302, "ADR_ZERT.PROZENT").WithLocStringIds("1877").WithCaptionGroup(grZert).DependsOn(137).Build()

            .AddColumn(303, "ADR_ZERT.DOKUMENT").WithLocStringIds("1968").WithCaptionGroup(grZert).DependsOn(137).ForceAddSuffix().Build()

            ' The first id (2798 to 2802) tells the five lookups apart, and the second names the
            ' field: 1070, 1071 and 2768 for KURZ, LANG and BESCHREIBUNG. The aliases
            ' ADR_T_RELTABLE1 to 5 differ from T_RELTABLE1 to 5 in 406 to 410, so both sets fit
            ' into one query.
            .AddColumn(304, "ADR_T_RELTABLE1.KURZ").WithLocStringIds("2798", "1070").WithCaptionGroup(grAdressFREE).WithJoin("LEFT JOIN T_RELTABLE ADR_T_RELTABLE1 ON ADR_T_RELTABLE1.ID = ADR_FREE.ID_T_RELTABLE1").DependsOn(270).Build()

            .AddColumn(305, "ADR_T_RELTABLE1.LANG").WithLocStringIds("2798", "1071").WithCaptionGroup(grAdressFREE).DependsOn(304).Build()

            .AddColumn(306, "ADR_T_RELTABLE1.BESCHREIBUNG").WithLocStringIds("2798", "2768").WithCaptionGroup(grAdressFREE).DependsOn(304).Build()

            .AddColumn(307, "ADR_T_RELTABLE2.KURZ").WithLocStringIds("2799", "1070").WithCaptionGroup(grAdressFREE).WithJoin("LEFT JOIN T_RELTABLE ADR_T_RELTABLE2 ON ADR_T_RELTABLE2.ID = ADR_FREE.ID_T_RELTABLE2").DependsOn(270).Build()

            .AddColumn(308, "ADR_T_RELTABLE2.LANG").WithLocStringIds("2799", "1071").WithCaptionGroup(grAdressFREE).DependsOn(307).Build()

            .AddColumn(309, "ADR_T_RELTABLE2.BESCHREIBUNG").WithLocStringIds("2799", "2768").WithCaptionGroup(grAdressFREE).DependsOn(307).Build()

            .AddColumn(310, "ADR_T_RELTABLE3.KURZ").WithLocStringIds("2800", "1070").WithCaptionGroup(grAdressFREE).WithJoin("LEFT JOIN T_RELTABLE ADR_T_RELTABLE3 ON ADR_T_RELTABLE3.ID = ADR_FREE.ID_T_RELTABLE3").DependsOn(270).Build()

            .AddColumn(311, "ADR_T_RELTABLE3.LANG").WithLocStringIds("2800", "1071").WithCaptionGroup(grAdressFREE).DependsOn(310).Build()

            .AddColumn(312, "ADR_T_RELTABLE3.BESCHREIBUNG").WithLocStringIds("2800", "2768").WithCaptionGroup(grAdressFREE).DependsOn(310).Build()

            .AddColumn(313, "ADR_T_RELTABLE4.KURZ").WithLocStringIds("2801", "1070").WithCaptionGroup(grAdressFREE).WithJoin("LEFT JOIN T_RELTABLE ADR_T_RELTABLE4 ON ADR_T_RELTABLE4.ID = ADR_FREE.ID_T_RELTABLE4").DependsOn(270).Build()

            .AddColumn(314, "ADR_T_RELTABLE4.LANG").WithLocStringIds("2801", "1071").WithCaptionGroup(grAdressFREE).DependsOn(313).Build()

            .AddColumn(315, "ADR_T_RELTABLE4.BESCHREIBUNG").WithLocStringIds("2801", "2768").WithCaptionGroup(grAdressFREE).DependsOn(313).Build()

            .AddColumn(316, "ADR_T_RELTABLE5.KURZ").WithLocStringIds("2802", "1070").WithCaptionGroup(grAdressFREE).WithJoin("LEFT JOIN T_RELTABLE ADR_T_RELTABLE5 ON ADR_T_RELTABLE5.ID = ADR_FREE.ID_T_RELTABLE5").DependsOn(270).Build()

            .AddColumn(317, "ADR_T_RELTABLE5.LANG").WithLocStringIds("2802", "1071").WithCaptionGroup(grAdressFREE).DependsOn(316).Build()

            .AddColumn(318, "ADR_T_RELTABLE5.BESCHREIBUNG").WithLocStringIds("2802", "2768").WithCaptionGroup(grAdressFREE).DependsOn(316).Build()

            .AddColumn(320, "ADR_ZERT.BEMERKUNG").WithLocStringIds("1969").WithCaptionGroup(grZert).DependsOn(137).ForceAddSuffix().Build()

            .AddColumn(321, $"(CASE WHEN ADR_ZERT.UNZULASSIG = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("165").WithCaptionGroup(grZert).DependsOn(137).ForceAddSuffix().Build()

            ' Column 351 introduces ADR_ARB_LOHN, and the columns 352 to 377 and 405 to 410 depend
            ' on it. The latest-value columns from 378 on join their own tables from ADR.ID and
            ' have no DependsOn.
            .AddColumn(351, "ADR_ARB_LOHN.DATUM_EINTRITT").WithLocStringIds("1610").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").WithJoin("LEFT JOIN ADR_ARB_LOHN ON ADR_ARB_LOHN.ID_ADR = ADR.ID").Build()

            .AddColumn(352, "ADR_ARB_LOHN.DATUM_AUSTRITT").WithLocStringIds("1611").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(351).Build()

            .AddColumn(353, "ADR_ARB_LOHN.FREIDATUM1").WithLocStringIds("1585").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(351).Build()

            .AddColumn(354, "ADR_ARB_LOHN.FREIDATUM2").WithLocStringIds("1586").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(351).Build()

            .AddColumn(355, "ADR_ARB_LOHN.FREIDATUM3").WithLocStringIds("1587").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(351).Build()

            .AddColumn(356, "ADR_ARB_LOHN.FREIDATUM4").WithLocStringIds("1588").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(351).Build()

            .AddColumn(357, "ADR_ARB_LOHN.FREIDATUM5").WithLocStringIds("1589").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(351).Build()

            .AddColumn(358, "ADR_ARB_LOHN.FREINUM1").WithLocStringIds("1590").WithCaptionGroup(grArbLohn).WithFormat("0").DependsOn(351).Build()

            .AddColumn(359, "ADR_ARB_LOHN.FREINUM2").WithLocStringIds("1591").WithCaptionGroup(grArbLohn).WithFormat("0").DependsOn(351).Build()

            .AddColumn(360, "ADR_ARB_LOHN.FREINUM3").WithLocStringIds("1592").WithCaptionGroup(grArbLohn).WithFormat("0").DependsOn(351).Build()

            .AddColumn(361, "ADR_ARB_LOHN.FREINUM4").WithLocStringIds("1593").WithCaptionGroup(grArbLohn).WithFormat("0").DependsOn(351).Build()

            .AddColumn(362, "ADR_ARB_LOHN.FREINUM5").WithLocStringIds("1594").WithCaptionGroup(grArbLohn).WithFormat("0").DependsOn(351).Build()

            .AddColumn(363, "ADR_ARB_LOHN.FREINUM6").WithLocStringIds("1595").WithCaptionGroup(grArbLohn).WithFormat("0.0000").DependsOn(351).Build()

            .AddColumn(364, "ADR_ARB_LOHN.FREINUM7").WithLocStringIds("1596").WithCaptionGroup(grArbLohn).WithFormat("0.0000").DependsOn(351).Build()

            .AddColumn(365, "ADR_ARB_LOHN.FREINUM8").WithLocStringIds("1597").WithCaptionGroup(grArbLohn).WithFormat("0.0000").DependsOn(351).Build()

            .AddColumn(366, "ADR_ARB_LOHN.FREINUM9").WithLocStringIds("1598").WithCaptionGroup(grArbLohn).WithFormat("0.0000").DependsOn(351).Build()

            .AddColumn(367, "ADR_ARB_LOHN.FREINUM10").WithLocStringIds("1599").WithCaptionGroup(grArbLohn).WithFormat("0.0000").DependsOn(351).Build()

            .AddColumn(368, "ADR_ARB_LOHN.FREITEXT1").WithLocStringIds("1600").WithCaptionGroup(grArbLohn).DependsOn(351).Build()

            .AddColumn(369, "ADR_ARB_LOHN.FREITEXT2").WithLocStringIds("1601").WithCaptionGroup(grArbLohn).DependsOn(351).Build()

            .AddColumn(370, "ADR_ARB_LOHN.FREITEXT3").WithLocStringIds("1602").WithCaptionGroup(grArbLohn).DependsOn(351).Build()

            .AddColumn(371, "ADR_ARB_LOHN.FREITEXT4").WithLocStringIds("1603").WithCaptionGroup(grArbLohn).DependsOn(351).Build()

            .AddColumn(372, "ADR_ARB_LOHN.FREITEXT5").WithLocStringIds("1604").WithCaptionGroup(grArbLohn).DependsOn(351).Build()

            ' FREIBIT1 to 5 here are selected as raw values, unlike ADR_FREE.FREIBIT1 to 5 (290 to
            ' 294), which go through the CASE texts.
            .AddColumn(373, "ADR_ARB_LOHN.FREIBIT1").WithLocStringIds("1605").WithCaptionGroup(grArbLohn).DependsOn(351).Build()

            .AddColumn(374, "ADR_ARB_LOHN.FREIBIT2").WithLocStringIds("1606").WithCaptionGroup(grArbLohn).DependsOn(351).Build()

            .AddColumn(375, "ADR_ARB_LOHN.FREIBIT3").WithLocStringIds("1607").WithCaptionGroup(grArbLohn).DependsOn(351).Build()

            .AddColumn(376, "ADR_ARB_LOHN.FREIBIT4").WithLocStringIds("1608").WithCaptionGroup(grArbLohn).DependsOn(351).Build()

            .AddColumn(377, "ADR_ARB_LOHN.FREIBIT5").WithLocStringIds("1609").WithCaptionGroup(grArbLohn).DependsOn(351).Build()

            ' Two joins in one string, separated by a line break. A derived table ranks each
            ' address's rows by DATUM_FERIEN, newest first, then by MANUELLE_BUCHUNG ascending,
            ' and keeps rank 1. The second join fetches that row's full record. Example: if the
            ' two latest rows share a date and have MANUELLE_BUCHUNG 0 and 1, the 0 row ranks 1
            ' and the other ranks 2. RANK gives tied rows the same rank, so two rows equal on both
            ' keys both match and repeat the address row.
            .AddColumn(378, "ADR_ARB_LOHN_FERIENGUT.GUTHABEN").WithLocStringIds("1613").WithCaptionGroup(grArbLohn).WithFormat("0.00").WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_FERIEN DESC, MANUELLE_BUCHUNG ASC) AS ITEM FROM ADR_ARB_LOHN_FERIENGUT) FERIENGUT ON FERIENGUT.ITEM = 1 And FERIENGUT.ID_ADR = ADR.ID" & vbCrLf & "LEFT JOIN ADR_ARB_LOHN_FERIENGUT ON ADR_ARB_LOHN_FERIENGUT.ID = FERIENGUT.ID").Build()

            .AddColumn(379, "ADR_ARB_LOHN_FERIENGUT.DATUM_FERIEN").WithLocStringIds("2123").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(378).Build()

            ' The same latest-row pattern as 378, for ADR_ARB_LOHN_UEBERZEIT ordered by
            ' DATUM_UEBERZEIT. Column 836 repeats it for DIENSTALTGESCHENK.
            .AddColumn(380, "ADR_ARB_LOHN_UEBERZEIT.GUTHABEN").WithLocStringIds("1614").WithCaptionGroup(grArbLohn).WithFormat("0.00").WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_UEBERZEIT DESC, MANUELLE_BUCHUNG ASC) AS ITEM FROM ADR_ARB_LOHN_UEBERZEIT) UEBERZEIT ON UEBERZEIT.ITEM = 1 AND UEBERZEIT.ID_ADR = ADR.ID" & vbCrLf & "LEFT JOIN ADR_ARB_LOHN_UEBERZEIT ON ADR_ARB_LOHN_UEBERZEIT.ID = UEBERZEIT.ID").Build()

            .AddColumn(381, "ADR_ARB_LOHN_UEBERZEIT.DATUM_UEBERZEIT").WithLocStringIds("2124").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(380).Build()

            .AddColumn(382, "ADR_ARB_LOHN_DIENSTALTGESCHENK.GUTHABEN").WithLocStringIds("1615").WithCaptionGroup(grArbLohn).WithFormat("0.00").WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_DIENSTALTGESCHENK DESC, MANUELLE_BUCHUNG ASC) AS ITEM FROM ADR_ARB_LOHN_DIENSTALTGESCHENK) DIENSTALTGESCHENK ON DIENSTALTGESCHENK.ITEM = 1 AND DIENSTALTGESCHENK.ID_ADR = ADR.ID" & vbCrLf & "LEFT JOIN ADR_ARB_LOHN_DIENSTALTGESCHENK ON ADR_ARB_LOHN_DIENSTALTGESCHENK.ID = DIENSTALTGESCHENK.ID").Build()

            .AddColumn(383, "ADR_ARB_LOHN_DIENSTALTGESCHENK.DATUM_DIENSTALTGESCHENK").WithLocStringIds("2125").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(382).Build()

            ' The same table is joined twice, as ADR_ARB_LOHN_FREI_GUTHABEN_1 and _2 (386), and
            ' each join ranks only the rows of its TYP. There is no MANUELLE_BUCHUNG tie-breaker,
            ' so two rows with the same TYP and date both keep rank 1.
            .AddColumn(384, "ADR_ARB_LOHN_FREI_GUTHABEN_1.GUTHABEN").WithLocStringIds("1616").WithCaptionGroup(grArbLohn).WithFormat("0.00").WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_FREI_GUTHABEN DESC) AS ITEM FROM ADR_ARB_LOHN_FREI_GUTHABEN WHERE TYP =1) FREI_GUTHABEN_1 ON FREI_GUTHABEN_1.ITEM = 1 And FREI_GUTHABEN_1.ID_ADR = ADR.ID" & vbCrLf & "LEFT JOIN ADR_ARB_LOHN_FREI_GUTHABEN ADR_ARB_LOHN_FREI_GUTHABEN_1 ON ADR_ARB_LOHN_FREI_GUTHABEN_1.ID = FREI_GUTHABEN_1.ID").Build()

            .AddColumn(385, "ADR_ARB_LOHN_FREI_GUTHABEN_1.DATUM_FREI_GUTHABEN").WithLocStringIds("2126").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(384).Build()

            .AddColumn(386, "ADR_ARB_LOHN_FREI_GUTHABEN_2.GUTHABEN").WithLocStringIds("1617").WithCaptionGroup(grArbLohn).WithFormat("0.00").WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_FREI_GUTHABEN DESC) AS ITEM FROM ADR_ARB_LOHN_FREI_GUTHABEN WHERE TYP =2) FREI_GUTHABEN_2 ON FREI_GUTHABEN_2.ITEM = 1 AND FREI_GUTHABEN_2.ID_ADR = ADR.ID" & vbCrLf & "LEFT JOIN ADR_ARB_LOHN_FREI_GUTHABEN ADR_ARB_LOHN_FREI_GUTHABEN_2 ON ADR_ARB_LOHN_FREI_GUTHABEN_2.ID = FREI_GUTHABEN_2.ID").Build()

            .AddColumn(387, "ADR_ARB_LOHN_FREI_GUTHABEN_2.DATUM_FREI_GUTHABEN").WithLocStringIds("2127").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(386).Build()

            ' The newest DATUM_VON wins. DATUM_VON and DATUM_BIS (389, 390) come from that same
            ' row, so they give the period of the factor that is shown.
            .AddColumn(388, "ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.FAKTOR").WithLocStringIds("1618").WithCaptionGroup(grArbLohn).WithFormat("0.00000000").WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_VON DESC) AS ITEM FROM ADR_ARB_LOHN_SOLLSTUNDENFAKTOR) SOLLSTUNDENFAKTOR ON SOLLSTUNDENFAKTOR.ITEM = 1 AND SOLLSTUNDENFAKTOR.ID_ADR = ADR.ID" & vbCrLf & "LEFT JOIN ADR_ARB_LOHN_SOLLSTUNDENFAKTOR ON ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.ID = SOLLSTUNDENFAKTOR.ID").Build()

            .AddColumn(389, "ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.DATUM_VON").WithLocStringIds("2128").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(388).Build()

            .AddColumn(390, "ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.DATUM_BIS").WithLocStringIds("2129").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(388).Build()

            ' Unlike the ranked joins, this picks the row valid today. It keeps rows whose
            ' DATUM_VON and DATUM_BIS enclose the current date, with BETWEEN including both ends,
            ' and takes the highest ID per address. CAST to date removes the time, so the end date
            ' itself still counts. A row with NULL DATUM_BIS never matches, and an address with no
            ' current row gets NULLs. Columns 391 and 392 read their foreign keys from the chosen
            ' row.
            .AddColumn(393, "ADR_ARB_LOHN_LOHNGRUPPE.KOSTENSATZ").WithLocStringIds("1672").WithCaptionGroup(grArbLohn).WithFormat("0.00").WithJoin("LEFT JOIN (SELECT MAX(ID) ID,ID_ADR FROM ADR_ARB_LOHN_LOHNGRUPPE WHERE CAST(GETDATE() as date) BETWEEN DATUM_VON AND DATUM_BIS GROUP BY ID_ADR) LOHNGRUPPE ON LOHNGRUPPE.ID_ADR = ADR.ID" & vbCrLf & "LEFT JOIN ADR_ARB_LOHN_LOHNGRUPPE ON ADR_ARB_LOHN_LOHNGRUPPE.ID = LOHNGRUPPE.ID").Build()

            .AddColumn(391, "T_KLR_MITARBEIT_FUNKT.LANG").WithLocStringIds("1619").WithCaptionGroup(grArbLohn).WithJoin("LEFT JOIN T_KLR_MITARBEIT_FUNKT ON T_KLR_MITARBEIT_FUNKT.ID = ADR_ARB_LOHN_LOHNGRUPPE.ID_T_KLR_MITARBEIT_FUNKT").DependsOn(393).Build()

            .AddColumn(392, "WARENKATALOG.LANG").WithLocStringIds("1671").WithCaptionGroup(grWarenkatalog).WithJoin("LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = ADR_ARB_LOHN_LOHNGRUPPE.ID_WARENKATALOG").DependsOn(393).Build()

            .AddColumn(394, "ADR_ARB_LOHN_LOHNGRUPPE.DATUM_VON").WithLocStringIds("2130").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(393).Build()

            .AddColumn(395, "ADR_ARB_LOHN_LOHNGRUPPE.DATUM_BIS").WithLocStringIds("2131").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(393).Build()

            ' Takes FREI_WERT rows of TYP 1 with the newest DATUM_VON first. Columns 399 and 402
            ' repeat this for TYP 2 and 3 under their own aliases.
            .AddColumn(396, "ADR_ARB_LOHN_FREI_WERT_1.WERT").WithLocStringIds("1620").WithCaptionGroup(grArbLohn).WithFormat("0.00").WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_VON DESC) AS ITEM FROM ADR_ARB_LOHN_FREI_WERT WHERE TYP = 1) FREI_WERT_1 ON FREI_WERT_1.ITEM = 1 AND FREI_WERT_1.ID_ADR = ADR.ID" & vbCrLf & "LEFT JOIN ADR_ARB_LOHN_FREI_WERT ADR_ARB_LOHN_FREI_WERT_1 ON ADR_ARB_LOHN_FREI_WERT_1.ID = FREI_WERT_1.ID").Build()

            .AddColumn(397, "ADR_ARB_LOHN_FREI_WERT_1.DATUM_VON").WithLocStringIds("2132").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(396).Build()

            .AddColumn(398, "ADR_ARB_LOHN_FREI_WERT_1.DATUM_BIS").WithLocStringIds("2133").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(396).Build()

            .AddColumn(399, "ADR_ARB_LOHN_FREI_WERT_2.WERT").WithLocStringIds("1621").WithCaptionGroup(grArbLohn).WithFormat("0.00").WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_VON DESC) AS ITEM FROM ADR_ARB_LOHN_FREI_WERT WHERE TYP = 2) FREI_WERT_2 ON FREI_WERT_2.ITEM = 1 And FREI_WERT_2.ID_ADR = ADR.ID" & vbCrLf & "LEFT JOIN ADR_ARB_LOHN_FREI_WERT ADR_ARB_LOHN_FREI_WERT_2 ON ADR_ARB_LOHN_FREI_WERT_2.ID = FREI_WERT_2.ID").Build()

            .AddColumn(400, "ADR_ARB_LOHN_FREI_WERT_2.DATUM_VON").WithLocStringIds("2134").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(399).Build()

            .AddColumn(401, "ADR_ARB_LOHN_FREI_WERT_2.DATUM_BIS").WithLocStringIds("2135").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(399).Build()

            .AddColumn(402, "ADR_ARB_LOHN_FREI_WERT_3.WERT").WithLocStringIds("1622").WithCaptionGroup(grArbLohn).WithFormat("0.00").WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_VON DESC) AS ITEM FROM ADR_ARB_LOHN_FREI_WERT WHERE TYP = 3) FREI_WERT_3 ON FREI_WERT_3.ITEM = 1 AND FREI_WERT_3.ID_ADR = ADR.ID" & vbCrLf & "LEFT JOIN ADR_ARB_LOHN_FREI_WERT ADR_ARB_LOHN_FREI_WERT_3 ON ADR_ARB_LOHN_FREI_WERT_3.ID = FREI_WERT_3.ID").Build()

            .AddColumn(403, "ADR_ARB_LOHN_FREI_WERT_3.DATUM_VON").WithLocStringIds("2136").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(402).Build()

            .AddColumn(404, "ADR_ARB_LOHN_FREI_WERT_3.DATUM_BIS").WithLocStringIds("2137").WithCaptionGroup(grArbLohn).WithFormat("dd.MM.yyyy").DependsOn(402).Build()

            ' ACL_ZEIT is a third alias of ACL, for ADR_ARB_LOHN.ID_ACL_ZEIT.
            .AddColumn(405, "ACL_ZEIT.KURZ").WithLocStringIds("1876").WithCaptionGroup(grArbLohn).WithJoin("LEFT JOIN ACL ACL_ZEIT ON ACL_ZEIT.ID = ADR_ARB_LOHN.ID_ACL_ZEIT").DependsOn(351).Build()

            .AddColumn(406, "T_RELTABLE1.KURZ").WithLocStringIds("4689").WithCaptionGroup(grArbLohn).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = ADR_ARB_LOHN.ID_T_RELTABLE1").DependsOn(351).Build()

            .AddColumn(407, "T_RELTABLE2.KURZ").WithLocStringIds("4690").WithCaptionGroup(grArbLohn).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = ADR_ARB_LOHN.ID_T_RELTABLE2").DependsOn(351).Build()

            .AddColumn(408, "T_RELTABLE3.KURZ").WithLocStringIds("4691").WithCaptionGroup(grArbLohn).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = ADR_ARB_LOHN.ID_T_RELTABLE3").DependsOn(351).Build()

            .AddColumn(409, "T_RELTABLE4.KURZ").WithLocStringIds("4692").WithCaptionGroup(grArbLohn).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = ADR_ARB_LOHN.ID_T_RELTABLE4").DependsOn(351).Build()

            .AddColumn(410, "T_RELTABLE5.KURZ").WithLocStringIds("4693").WithCaptionGroup(grArbLohn).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = ADR_ARB_LOHN.ID_T_RELTABLE5").DependsOn(351).Build()

            ' A join-only column for ADR_FHPDATLOG_STATUS_MEDIA. Columns 412 to 414 depend on it.
            .AddColumn(411, "").WithCaptionGroup(grMspo).WithJoin("LEFT JOIN ADR_FHPDATLOG_STATUS_MEDIA ON ADR_FHPDATLOG_STATUS_MEDIA.ID_ADR = ADR.ID").Build()

            .AddColumn(412, "T_JALVEVIA_DATLOG_TYP.LANG").WithLocStringIds("4722").WithCaptionGroup(grMspo).WithJoin("LEFT JOIN T_JALVEVIA_DATLOG_TYP ON T_JALVEVIA_DATLOG_TYP.ID = ADR_FHPDATLOG_STATUS_MEDIA.ID_T_JALVEVIA_DATLOG_TYP").DependsOn(411).Build()

            .AddColumn(413, "ADR_FHPDATLOG_STATUS_MEDIA.STATUS_ID").WithLocStringIds("4723").WithCaptionGroup(grMspo).DependsOn(411).Build()

            .AddColumn(414, "ADR_FHPDATLOG_STATUS_MEDIA.MEDIENTYP").WithLocStringIds("4724").WithCaptionGroup(grMspo).DependsOn(411).Build()

            ' A join-only column for ADR_LAGERPLATZ. Columns 421 to 431 depend on it directly or
            ' through 428.
            .AddColumn(420, "").WithCaptionGroup(grLager).WithJoin("LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID_ADR = ADR.ID").Build()

            .AddColumn(421, "ADR_LAGERPLATZ.LAGERNAME").WithLocStringIds("2143").WithCaptionGroup(grLager).DependsOn(420).Build()

            .AddColumn(422, "ADR_LAGERPLATZ.ORT").WithLocStringIds("2151").WithCaptionGroup(grLager).DependsOn(420).Build()

            .AddColumn(423, "ADR_LAGERPLATZ.PLZ").WithLocStringIds("2145").WithCaptionGroup(grLager).DependsOn(420).Build()

            .AddColumn(424, "ADR_LAGERPLATZ.STRASSE").WithLocStringIds("2144").WithCaptionGroup(grLager).DependsOn(420).Build()

            .AddColumn(425, "ADR_LAGERPLATZ.TECH_EMAIL").WithLocStringIds("2146").WithCaptionGroup(grLager).DependsOn(420).Build()

            .AddColumn(426, "T_NATIONEN_LAGER.KURZ_NATIO").WithLocStringIds("2147").WithCaptionGroup(grLager).WithJoin("LEFT JOIN T_NATIONEN T_NATIONEN_LAGER ON T_NATIONEN_LAGER.ID = ADR_LAGERPLATZ.ID_T_NATIONEN").DependsOn(420).Build()

            .AddColumn(427, "T_BUNDESLAND_LAGER.KURZ").WithLocStringIds("2148").WithCaptionGroup(grLager).WithJoin("LEFT JOIN T_BUNDESLAND T_BUNDESLAND_LAGER ON T_BUNDESLAND_LAGER.ID = ADR_LAGERPLATZ.ID_T_BUNDESLAND").DependsOn(420).Build()

            ' Uses GEO_POS_LAGER, not column 85's GEO_POS_ADR, so Lagerplatz and address
            ' coordinates can appear in one query. Columns 429 to 431 reuse this join.
            .AddColumn(428, "dbo.GetCoordinate_Y(GEO_POS_LAGER.GEO)").WithLocStringIds("1874").WithCaptionGroup(grLager).WithFormat("0f").WithJoin("LEFT JOIN GEO_POSITION GEO_POS_LAGER ON GEO_POS_LAGER.ID = ADR_LAGERPLATZ.ID_GEO_POSITION").DependsOn(420).Build()

            .AddColumn(429, "dbo.GetCoordinate_X(GEO_POS_LAGER.GEO)").WithLocStringIds("1875").WithCaptionGroup(grLager).WithFormat("0f").DependsOn(428).Build()

            .AddColumn(430, "dbo.GetCoordinate_Y_DMS(GEO_POS_LAGER.GEO)").WithLocStringIds("1845").WithCaptionGroup(grLager).DependsOn(428).Build()

            .AddColumn(431, "dbo.GetCoordinate_X_DMS(GEO_POS_LAGER.GEO)").WithLocStringIds("1846").WithCaptionGroup(grLager).DependsOn(428).Build()

            .AddColumn(432, "ADR.TECH_EMAIL").WithLocStringIds("2271").WithCaptionGroup(grAdress).Build()

            .AddColumn(433, "T_BLZ.BIC").WithLocStringIds("66").WithCaptionGroup(grBank).DependsOn(130).Build()

            .AddColumn(434, "T_BLZ.LANG").WithLocStringIds("176").WithCaptionGroup(grBank).DependsOn(130).Build()

            .AddColumn(435, "ADR_WBFBG.KURZBEZEICHNUNG").WithLocStringIds("2763").WithCaptionGroup(grWald).DependsOn(100).Build()

            .AddColumn(436, "ADR_WBFBG.FIRMA").WithLocStringIds("2764").WithCaptionGroup(grWald).DependsOn(100).Build()

            .AddColumn(437, "ADR_WBFBG.VORNAME").WithLocStringIds("2765").WithCaptionGroup(grWald).DependsOn(100).Build()

            .AddColumn(438, "ADR_WBFBG.NAME").WithLocStringIds("2766").WithCaptionGroup(grWald).DependsOn(100).Build()

            .AddColumn(439, "T_ORTSVERBAND_WBV.KURZ").WithLocStringIds("2816").WithCaptionGroup(grWald).WithJoin("LEFT JOIN T_ORTSVERBAND_WBV ON T_ORTSVERBAND_WBV.ID = ADR_WB.ID_T_ORTSVERBAND_WBV").DependsOn(90).Build()

            .AddColumn(440, "T_ORTSVERBAND_WBV.LANG").WithLocStringIds("2817").WithCaptionGroup(grWald).DependsOn(439).Build()

            .AddColumn(441, "ADR_BEITRAEGE.MIN_BEITRAG").WithLocStringIds("2875").WithCaptionGroup(grBeitr).WithFormat("0.00").DependsOn(142).Build()

            ' ADR_GEMARKUNGEN is joined on ID_ADR_WB = ADR.ID directly, not through column 90's
            ' ADR_WB. Columns 215 and 443 depend on it, and each linked row repeats the address.
            .AddColumn(442, "").WithCaptionGroup(grGemarkung).WithJoin("LEFT JOIN ADR_GEMARKUNGEN ON ADR_GEMARKUNGEN.ID_ADR_WB = ADR.ID").Build()

            .AddColumn(443, "ADR_GEMARKUNGEN.ANTEIL").WithLocStringIds("2931").WithCaptionGroup(grGemarkung).WithFormat("0.00").DependsOn(442).Build()

            .AddColumn(444, "ADR_BANK.MANDAT_NR").WithLocStringIds("987").WithCaptionGroup(grBank).DependsOn(129).Build()

            .AddColumn(445, "ADR_BANK.GLAUBIGER_ID").WithLocStringIds("1476").WithCaptionGroup(grBank).DependsOn(129).Build()

            .AddColumn(446, $"(CASE WHEN ADR_BANK.UNZULASSIG = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("165").WithCaptionGroup(grBank).DependsOn(129).Build()

            ' The only column here given VisibleForNodePrefix.
            .AddColumn(447, $"(CASE WHEN ADR_BANK.STANDART = 1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("71").WithCaptionGroup(grBank).DependsOn(129).VisibleForNodePrefix("XYZ").Build()

            ' T_GEMEINDE is joined for the address itself, and 450 reads LANG through it. The
            ' Gemarkung block reads GEMEINDE from T_GEMARKUNG instead.
            .AddColumn(449, "T_GEMEINDE.NUMMER").WithLocStringIds("924").WithCaptionGroup(grAdress).WithJoin("LEFT JOIN T_GEMEINDE ON T_GEMEINDE.ID = ADR.ID_T_GEMEINDE").Build()

            .AddColumn(450, "T_GEMEINDE.LANG").WithLocStringIds("619").WithCaptionGroup(grAdress).DependsOn(449).Build()

            ' WEB_USERS is joined on ID_ADR, and columns 452 to 458 depend on it. Columns 457 and
            ' 458 join ACL and USERS under their own aliases.
            .AddColumn(451, "WEB_USERS.USERNAME").WithLocStringIds("152").WithCaptionGroup(grSocialMedia).WithJoin("LEFT JOIN WEB_USERS ON WEB_USERS.ID_ADR = ADR.ID").Build()

            .AddColumn(452, "WEB_USERS.CREATION_DATE").WithLocStringIds("62").WithCaptionGroup(grSocialMedia).WithFormat("dd.MM.yyyy").DependsOn(451).Build()

            .AddColumn(453, "WEB_USERS.IS_APPROVED").WithLocStringIds("3983").WithCaptionGroup(grSocialMedia).DependsOn(451).Build()

            .AddColumn(454, "WEB_USERS.IS_LOCKED").WithLocStringIds("3984").WithCaptionGroup(grSocialMedia).DependsOn(451).Build()

            .AddColumn(455, "WEB_USERS.LAST_LOGIN_DATE").WithLocStringIds("3985").WithCaptionGroup(grSocialMedia).WithFormat("dd.MM.yyyy").DependsOn(451).Build()

            .AddColumn(456, "WEB_USERS.LAST_ACTIVITY_DATE").WithLocStringIds("3986").WithCaptionGroup(grSocialMedia).WithFormat("dd.MM.yyyy").DependsOn(451).Build()

            .AddColumn(457, "WEB_USERS_ACL.KURZ").WithLocStringIds("3157").WithCaptionGroup(grSocialMedia).WithJoin("LEFT JOIN ACL WEB_USERS_ACL ON WEB_USERS_ACL.ID = WEB_USERS.ID_ACL").DependsOn(451).Build()

            .AddColumn(458, "WEB_USERS_BENUTZER.KURZ").WithLocStringIds("295").WithCaptionGroup(grSocialMedia).WithJoin("LEFT JOIN USERS WEB_USERS_BENUTZER ON WEB_USERS_BENUTZER.ID = WEB_USERS.ID_USERS").DependsOn(451).Build()

            .AddColumn(459, "ADR.RECHNUNG_EMAIL").WithLocStringIds("2679").WithCaptionGroup(grAdress).Build()

            .AddColumn(460, "ADR.SKONTOTAGE1_KREDITOR").WithLocStringIds("4404", "118").WithCaptionGroup(grAdditional).WithFormat("0").Build()

            .AddColumn(461, "ADR.SKONTO1_KREDITOR").WithLocStringIds("4404", "119").WithCaptionGroup(grAdditional).WithFormat("0.0").Build()

            .AddColumn(462, "ADR.SKONTOTAGE2_KREDITOR").WithLocStringIds("4404", "120").WithCaptionGroup(grAdditional).WithFormat("0").Build()

            .AddColumn(463, "ADR.SKONTO2_KREDITOR").WithLocStringIds("4404", "121").WithCaptionGroup(grAdditional).WithFormat("0.0").Build()

            .AddColumn(464, "ADR.NETTOTAGE_KREDITOR").WithLocStringIds("4404", "122").WithCaptionGroup(grAdditional).WithFormat("0").Build()

            .AddColumn(465, "ADR.LANGUAGE").WithLocStringIds("294").WithCaptionGroup(grAdditional).Build()

            .AddColumn(466, $"(CASE WHEN ADR.XRECH_ERHALTEN=1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("4795").WithCaptionGroup(grAdress).Build()

            ' A join-only column without a caption group, for ADR_EUDR_KOPF. Column 473 depends on
            ' it, and 474 to 476 depend on 473, so two joins come before any EUDR_KOPF field can
            ' be read.
            .AddColumn(467, "").WithJoin("LEFT JOIN ADR_EUDR_KOPF ON ADR_EUDR_KOPF.ID_ADR = ADR.ID").Build()

            .AddColumn(468, "ADR.LEITWEG_ID").WithLocStringIds("4726").WithCaptionGroup(grAdress).Build()

            .AddColumn(469, $"(CASE WHEN ADR.BELEG_ELDAT_ERHALTEN=1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("5269").WithCaptionGroup(grAdress).Build()

            .AddColumn(470, $"(CASE WHEN ADR.BM_ELDAT_ERHALTEN=1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("5270").WithCaptionGroup(grAdress).Build()

            .AddColumn(471, $"(CASE WHEN ADR.IST_MSPO=1 THEN '{colStringUni.Item("1294")}' ELSE '{colStringUni.Item("1295")}' END)").WithLocStringIds("5415").WithCaptionGroup(grAdditional).Build()

            .AddColumn(473, "").WithJoin("LEFT JOIN EUDR_KOPF ON EUDR_KOPF.ID = ADR_EUDR_KOPF.ID_EUDR_KOPF").DependsOn(467).Build()

            ' Uses the shared group C_Gen_Groups.GrUni_Eudr instead of a group created in this
            ' method.
            .AddColumn(474, "EUDR_KOPF.REFERENZNUMMER").WithLocStringIds("4599").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(473).Build()

            .AddColumn(475, "EUDR_KOPF.VERIFIZIERUNGSNUMMER").WithLocStringIds("4600").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(473).Build()

            .AddColumn(476, "EUDR_KOPF.NAME").WithLocStringIds("4605").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(473).Build()

        End With

       ' The private constructor can be called from this lambda because the lambda is written
       ' inside the class. BuildAs invokes it with the module name, the main table and the column
       ' dictionary the builder collected.
       Return builder.BuildAs(Of C_Gen_ADR)(Function(name, table, cols) New C_Gen_ADR(name, table, cols))

    End Function

End Class
