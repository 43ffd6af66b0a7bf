' Configures a report module over the OBRINO_KOPF header table. CreateGenerator registers every
' selectable column with its SQL source, LEFT JOIN, display format, caption group, dependencies
' and node restriction, then hands the collected definitions to the private constructor through
' BuildAs. At query time, GetMainFromWhere builds the FROM and WHERE parts. It always joins the
' measure-type lookup and filters by deletion state, ACL and one category flag taken from the node
' tag. GetDefaultColumnIds supplies the starting header columns, and GetPreviewConfig arranges
' column ids into preview sections for the same tag. The integer column ids and the "OBRINO_" node
' tags are the shared keys between these members, so renumbering a column or renaming a tag means
' updating every place that names it.
Imports Microsoft.VisualBasic.Strings
Imports CalbeTra
Imports JaldeRio.GenDataPreview

''' <summary>
''' Overrides the FROM/WHERE builder, the default column list and the preview layout of GenModule.
''' It declares no fields of its own, so all per-instance state lives in the base class that the
''' constructor feeds.
''' </summary>
Public Class C_Gen_PlanOBRINO
    Inherits GenModule

    ''' <summary>
    ''' Private, so instances are only created through CreateGenerator, via the lambda handed to
    ''' BuildAs.
    ''' </summary>
    Private Sub New(moduleName As String, mainTable As String, columns As Dictionary(Of Integer, GenColumn))
        ' Forwards the three arguments unchanged and checks nothing. Whatever dictionary BuildAs
        ' passes in is what the base class receives, so every rule about ids and dependencies has
        ' to hold already when CreateGenerator finishes.
        MyBase.New(moduleName, mainTable, columns)
    End Sub

    ''' <summary>
    ''' Returns the (FROM, WHERE) pair for the grid query. The WHERE always excludes rows whose
    ''' DATUM_GELOESCHT is set, applies the ACL condition for pId_ACL, and then adds one category
    ''' flag chosen from pNodeTag.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)

        ' fromSQL is built in two GetFromSQL calls and whereSQL in two concatenations.
        ' specificFilter is reset to an empty string and then always overwritten by one branch of
        ' the Select Case, so the final append never adds a stale value.
        Dim fromSQL As String
        Dim whereSQL As String
        Dim specificFilter As String

        '********* FROM
        fromSQL = GetFromSQL(0, BaseTable)
        ' Column 14 carries the LEFT JOIN to T_OBRINO_MASSNAHMEN. The category filter below
        ' references that table, so this join has to be in the FROM clause even when column 14 is
        ' not selected.
        fromSQL = GetFromSQL(14, fromSQL)

        '********* WHERE
        whereSQL = " OBRINO_KOPF.DATUM_GELOESCHT IS NULL AND " & C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)

        ' spezial Filter
        specificFilter = ""
        ' Mid is 1-based, so it drops the first seven characters. Example: Mid("OBRINO_PFLEGE", 8)
        ' gives "PFLEGE". A tag of seven characters or fewer gives "" and falls to Case Else. Every
        ' category filter therefore relies on the "OBRINO_" tag prefix used by VisibleInNodes and
        ' GetPreviewConfig.
        Select Case Mid(pNodeTag, 8)
            ' Each Case label is the tag minus its seven-character prefix, and Mid never checks
            ' what those seven characters are. Example: "OBRINO_KAEFER" and "XXXXXXXKAEFER" both
            ' yield "KAEFER" and pick the beetle flag. "OBRINO_KAEFER " with a trailing space
            ' yields "KAEFER " and falls to Case Else.
            Case "HOLZEINSCHLAG"
                ' The flag lives on the measure-type lookup joined through column 14. A header
                ' with no ID_T_OBRINO_MASSNAHMEN, or one that matches no lookup row, gets NULL
                ' here. NULL = 1 is not true, so such headers appear in no category node even
                ' though the join itself is a LEFT JOIN.
                specificFilter = "T_OBRINO_MASSNAHMEN.IST_HOLZEINSCHLAG =1"
            Case "PFLANZUNG"
                ' Category membership comes from the measure type's flag, not from rows in
                ' OBRINO_PLAN_PFLANZUNG. A header whose type has the planting flag is listed even
                ' when it has no planting plan rows, and its 6xx columns then come back NULL
                ' through the LEFT JOIN of column 600.
                specificFilter = "T_OBRINO_MASSNAHMEN.IST_PFLANZUNG =1"
            Case "PFLEGE"
                ' Each node tests only its own flag. If one measure type has several IST_ flags
                ' set to 1, its headers are listed under every matching node, once per node.
                specificFilter = "T_OBRINO_MASSNAHMEN.IST_PFLEGE =1"
            Case "KAEFER"
                ' The flag is compared with the literal 1, so any other stored value, including 0
                ' and NULL, keeps the header out of the beetle node.
                specificFilter = "T_OBRINO_MASSNAHMEN.IST_KAEFER =1"
            Case "SONSTIGES"
                ' The tag suffix is SONSTIGES, while the matching plan table is
                ' OBRINO_PLAN_SONSTIGE and the column block uses the tag "OBRINO_SONSTIGES". The
                ' filter string only names the lookup flag, so renaming the plan table does not
                ' touch this branch.
                specificFilter = "T_OBRINO_MASSNAHMEN.IST_SONSTIGES =1"
            ' An empty tag, such as the optional default that GetPreviewConfig accepts, also ends
            ' up here, because Mid returns an empty string when the start position lies past the
            ' end of the string.
            Case Else
                ' An always-false predicate makes an unrecognised tag return an empty grid rather
                ' than every measure of every category.
                specificFilter = "1=0"
        End Select
        ' whereSQL always starts with the deleted-date test, so the empty check never applies and
        ' " AND " is always added. Example: for a care tag the clause ends with "... AND
        ' T_OBRINO_MASSNAHMEN.IST_PFLEGE =1"; the doubled space does no harm.
        whereSQL &= If(whereSQL = "", "", " AND ") & " " & specificFilter

        ' Item1 is the FROM part and Item2 the WHERE part. The WHERE part starts with a space and
        ' carries no WHERE keyword of its own, so it is a fragment meant to be placed after that
        ' keyword.
        Return (fromSQL, whereSQL)

    End Function

    ''' <summary>
    ''' None of the eight ids has a DependsOn, and only 31 adds a join: T_FWJ through the header's
    ''' ID_T_FWJ. No child-list, plan-table or work-order join is pulled in, so the default grid
    ''' avoids the repeated header rows those one-to-many joins cause.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' Ignores pNodeTag, so every category opens with the same header columns. Column 31 pulls
        ' in the T_FWJ join. No category-specific 3xx–7xx column is a default.
        Return New List(Of Integer) From {2, 31, 26, 27, 28, 37, 5, 7}
    End Function

    ''' <summary>
    ''' Defines every column of the module. The integer ids become the keys of the column
    ''' dictionary, so each id may be used only once. They are also what DependsOn,
    ''' GetDefaultColumnIds and the preview sections refer to. Ids are grouped in ranges: 1–51
    ''' header, 70–93 child lists, 150s orders, 300 beetle, 400 harvest, 500 care, 600 planting, 700
    ''' other, 800s work orders.
    ''' </summary>
    Public Shared Function CreateGenerator() As GenModule
        ' "PLAN_OBRINO" is the module name and "OBRINO_KOPF" the main table. The deleted-date filter in
        ' GetMainFromWhere names OBRINO_KOPF directly, so both must change together.
        Dim builder = New ModuleBuilder("PLAN_OBRINO", "OBRINO_KOPF")
        ' Each caption group labels one block of columns. A column belongs to a group only through
        ' its WithCaptionGroup call, so moving a column to another block means changing that call,
        ' not its id.
        Dim grBasis As StringsColumn
        ' Shared by the header columns and the executing, procedure and tool child lists.
        grBasis = StringsColumn.Group("3091")

        ' Labels only the free header fields 40 to 51. The work-order block's free fields 819 to
        ' 830 use grAusschreibung instead.
        Dim grFrei As StringsColumn
        grFrei = StringsColumn.Group("3100")

        ' Labels the harvest block 400 to 414. Every column in it except 400 is limited to the
        ' "OBRINO_HOLZEINSCHLAG" node.
        Dim grHolzeinschlag As StringsColumn
        grHolzeinschlag = StringsColumn.Group("3093")

        ' Labels the care block 500 to 518, whose visible columns are limited to the
        ' "OBRINO_PFLEGE" node.
        Dim grPflege As StringsColumn
        grPflege = StringsColumn.Group("3094")

        ' Labels the planting block 600 to 617, limited to the "OBRINO_PLANZUNG" node through
        ' VisibleInNodes on each data column.
        Dim grPflanzung As StringsColumn
        grPflanzung = StringsColumn.Group("3095")

        ' Labels the beetle block 300 to 312, including 307, which reads the tool child table
        ' rather than a plan table.
        Dim grKaefer As StringsColumn
        grKaefer = StringsColumn.Group("3096")

        ' Labels the block 700 to 710, limited to the "OBRINO_SONSTIGES" node.
        Dim grSonstiges As StringsColumn
        grSonstiges = StringsColumn.Group("3097")

        ' Labels the work-order block 800 to 836. The order columns 150 to 155 take their group
        ' from C_Gen_Groups.GrUni_AuftragAnfrage instead of a local group.
        Dim grAusschreibung As StringsColumn
        grAusschreibung = StringsColumn.Group("3773")

        'Pflicht Felder
        '-----------------------------------------
        builder.AddColumn(1, "OBRINO_KOPF.ID").WithCaption("ID").WithFormat("0x").WithCaptionGroup(grBasis).Build()
        ' Column 2 is the first default column and the first field of the preview header section.
        builder.AddColumn(2, "OBRINO_KOPF.NAME").WithLocStringIds(New String() {"3038"}).WithCaptionGroup(grBasis).Build()
        ' ACL is joined under its bare table name here. The second ACL join in column 9 therefore
        ' has to use a different alias, ACL_ORG, so that both can sit in one FROM clause.
        builder.AddColumn(3, "ACL.KURZ").WithLocStringIds(New String() {"90"}).WithCaptionGroup(grBasis).WithJoin("LEFT JOIN ACL ON ACL.ID = OBRINO_KOPF.ID_ACL").Build()
        ' Has no join of its own and depends on 3, so the ACL join from column 3 is pulled in
        ' whenever only the long text is selected. Every LANG or KURZBEZEICHNUNG column below
        ' follows this pattern.
        builder.AddColumn(4, "ACL.LANG").WithLocStringIds(New String() {"947"}).WithCaptionGroup(grBasis).DependsOn(New Integer() {3}).Build()
        ' The pattern gives a two-digit day, a two-digit month and a four-digit year separated by
        ' dots. The same pattern recurs on the header, free-field, planting and work-order date
        ' columns.
        builder.AddColumn(5, "OBRINO_KOPF.DATUM").WithLocStringIds(New String() {"62"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grBasis).Build()
        ' Joins the user referenced by ID_USERS. No other column depends on 6, so selecting any
        ' other user column never pulls this join in, and this one never pulls in theirs.
        builder.AddColumn(6, "USERS.KURZ").WithLocStringIds(New String() {"60"}).WithCaptionGroup(grBasis).WithJoin("LEFT JOIN USERS ON USERS.ID = OBRINO_KOPF.ID_USERS").Build()
        ' A plain header field with no join, so it adds nothing to the FROM clause. The same holds
        ' for every OBRINO_KOPF column below that has no WithJoin.
        builder.AddColumn(7, "OBRINO_KOPF.DATUM_ANDERUNG").WithLocStringIds(New String() {"63"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grBasis).Build()
        ' USERS is joined several times, under USERS, USERS_AND, USERS_FREIGABE and
        ' USERS_GESPERRT. The alias in the join and in the column source must match, and it must
        ' differ from the other USERS joins.
        builder.AddColumn(8, "USERS_AND.KURZ").WithLocStringIds(New String() {"61"}).WithCaptionGroup(grBasis).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = OBRINO_KOPF.ID_USERS_ANDERUNG").Build()
        ' Joins the organisation ACL through ID_ACL_ORG. Only the short text is offered, and no
        ' column depends on 9.
        builder.AddColumn(9, "ACL_ORG.KURZ").WithLocStringIds(New String() {"91"}).WithCaptionGroup(grBasis).WithJoin("LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = OBRINO_KOPF.ID_ACL_ORG").Build()
        ' Release date. Its user column 11 carries its own join and no DependsOn, so either column
        ' can be selected without the other.
        builder.AddColumn(10, "OBRINO_KOPF.DATUM_FREIGABE").WithLocStringIds(New String() {"3020"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grBasis).Build()
        ' Releasing user through ID_USERS_FREIGABE. The work-order block repeats this as 817 under
        ' the alias USERS_FREIGABE_AA, with the same caption 2244.
        builder.AddColumn(11, "USERS_FREIGABE.KURZ").WithLocStringIds(New String() {"2244"}).WithCaptionGroup(grBasis).WithJoin("LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = OBRINO_KOPF.ID_USERS_FREIGABE").Build()
        ' Locked date. Like 10 and 11, this date and its user column 13 are independent of each
        ' other.
        builder.AddColumn(12, "OBRINO_KOPF.DATUM_GESPERRT").WithLocStringIds(New String() {"3099"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grBasis).Build()
        ' Locking user through ID_USERS_GESPERRT. The work-order counterpart 818 joins under
        ' USERS_GESPERRT_AA from OBRINO_AA_KOPF.
        builder.AddColumn(13, "USERS_GESPERRT.KURZ").WithLocStringIds(New String() {"3098"}).WithCaptionGroup(grBasis).WithJoin("LEFT JOIN USERS USERS_GESPERRT ON USERS_GESPERRT.ID = OBRINO_KOPF.ID_USERS_GESPERRT").Build()
        ' This join text is also what GetMainFromWhere adds through GetFromSQL(14, ...). Its alias
        ' and ON clause therefore serve both this column and the category filter, and renaming the
        ' alias would break the IST_ flag tests.
        builder.AddColumn(14, "T_OBRINO_MASSNAHMEN.KURZ") _
            .WithLocStringIds(New String() {"3049"}) _
            .WithCaptionGroup(grBasis) _
            .WithJoin("LEFT JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN").Build()
        ' Reads T_OBRINO_MASSNAHMEN through the join carried by column 14.
        builder.AddColumn(15, "T_OBRINO_MASSNAHMEN.LANG") _
            .WithLocStringIds(New String() {"3083"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {14}).Build()
        ' Urgency lookup through ID_T_OBRINO_DRINGLICHKEIT. The long-text column 17 reaches it
        ' only through DependsOn 16, the same pairing as 19 on 18 and 21 on 20.
        builder.AddColumn(16, "T_OBRINO_DRINGLICHKEIT.KURZ") _
            .WithLocStringIds(New String() {"3047"}) _
            .WithCaptionGroup(grBasis) _
            .WithJoin("LEFT JOIN T_OBRINO_DRINGLICHKEIT ON T_OBRINO_DRINGLICHKEIT.ID = OBRINO_KOPF.ID_T_OBRINO_DRINGLICHKEIT").Build()
        ' Reads T_OBRINO_DRINGLICHKEIT through the join carried by column 16.
        builder.AddColumn(17, "T_OBRINO_DRINGLICHKEIT.LANG") _
            .WithLocStringIds(New String() {"3082"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {16}).Build()

        ' The preview header section lists 18 and 20 but not their long texts 19 and 21, so only
        ' these short-text columns and their joins are needed there.
        builder.AddColumn(18, "T_OBRINO_MERKMAL.KURZ") _
            .WithLocStringIds(New String() {"3044"}) _
            .WithCaptionGroup(grBasis) _
            .WithJoin("LEFT JOIN T_OBRINO_MERKMAL ON T_OBRINO_MERKMAL.ID = OBRINO_KOPF.ID_T_OBRINO_MERKMAL").Build()
        ' Reads T_OBRINO_MERKMAL through the join carried by column 18.
        builder.AddColumn(19, "T_OBRINO_MERKMAL.LANG") _
            .WithLocStringIds(New String() {"3081"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {18}).Build()

        ' Joins T_OBRINO_SCHAEDLING under its own table name. A second join of that table anywhere
        ' in the module would need an alias.
        builder.AddColumn(20, "T_OBRINO_SCHAEDLING.KURZ") _
            .WithLocStringIds(New String() {"3042"}) _
            .WithCaptionGroup(grBasis) _
            .WithJoin("LEFT JOIN T_OBRINO_SCHAEDLING ON T_OBRINO_SCHAEDLING.ID = OBRINO_KOPF.ID_T_OBRINO_SCHAEDLING").Build()
        ' Reads T_OBRINO_SCHAEDLING through the join carried by column 20.
        builder.AddColumn(21, "T_OBRINO_SCHAEDLING.LANG") _
            .WithLocStringIds(New String() {"3080"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {20}).Build()

        ' ADR is joined under many aliases: ADR_ANSPP, ADR_EINSATZLEITER, ADR_WB,
        ' ADR_AUSFUEHRENDE, ADR_AUFTRAGGEBER and the _AA and AUFTRAG ones. Each alias must stay
        ' unique across the module.
        builder.AddColumn(22, "ADR_ANSPP.NUMMER") _
            .WithLocStringIds(New String() {"3107"}) _
            .WithCaptionGroup(grBasis) _
            .WithJoin("LEFT JOIN ADR ADR_ANSPP ON ADR_ANSPP.ID = OBRINO_KOPF.ID_ADR_ANSPP").Build()
        ' Needs ADR_ANSPP from column 22. Without the DependsOn, selecting 23 alone would name an
        ' alias that no join declares. The preview header section lists 23 and relies on this
        ' chain.
        builder.AddColumn(23, "ADR_ANSPP.KURZBEZEICHNUNG") _
            .WithLocStringIds(New String() {"3106"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {22}).Build()
        ' Operation lead of the header through ID_ADR_EINSATZLEITER. The work order's own lead in
        ' 805 joins ADR as ADR_EINSATZLEITER_AA, so the two aliases must stay distinct.
        builder.AddColumn(24, "ADR_EINSATZLEITER.NUMMER") _
            .WithLocStringIds(New String() {"3105"}) _
            .WithCaptionGroup(grBasis) _
            .WithJoin("LEFT JOIN ADR ADR_EINSATZLEITER ON ADR_EINSATZLEITER.ID = OBRINO_KOPF.ID_ADR_EINSATZLEITER").Build()
        ' Listed in the preview header section. It brings the join of column 24 in through
        ' DependsOn.
        builder.AddColumn(25, "ADR_EINSATZLEITER.KURZBEZEICHNUNG") _
            .WithLocStringIds(New String() {"3045"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {24}).Build()

        ' Columns 26, 27 and 28 are all default columns and also sit in the preview header
        ' section, in that order.
        builder.AddColumn(26, "OBRINO_KOPF.DATUM_BEGINN") _
            .WithLocStringIds(New String() {"3055"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grBasis).Build()

        ' End date. The work-order block reuses its caption 3054 for 808.
        builder.AddColumn(27, "OBRINO_KOPF.DATUM_ENDE") _
            .WithLocStringIds(New String() {"3054"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grBasis).Build()
        ' Plain header date with the shared dd.MM.yyyy pattern. It needs no join.
        builder.AddColumn(28, "OBRINO_KOPF.DATUM_TURNUS") _
            .WithLocStringIds(New String() {"3053"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grBasis).Build()

        ' Columns 29, 30 and 33 to 36 set no WithFormat. The work-order block mirrors 29 and 30 as
        ' 812 and 813 with the same loc ids.
        builder.AddColumn(29, "OBRINO_KOPF.FOERDERUNG") _
            .WithLocStringIds(New String() {"3063"}) _
            .WithCaptionGroup(grBasis).Build()
        ' Plain text field with no join. It is listed in the preview header section.
        builder.AddColumn(30, "OBRINO_KOPF.FOERDER_NUMMER") _
            .WithLocStringIds(New String() {"3037"}) _
            .WithCaptionGroup(grBasis).Build()
        ' The only default column with a join, so every default grid query contains the T_FWJ
        ' join. Column 32 reuses it through DependsOn.
        builder.AddColumn(31, "T_FWJ.KURZ") _
            .WithLocStringIds(New String() {"331"}) _
            .WithCaptionGroup(grBasis) _
            .WithJoin("LEFT JOIN T_FWJ ON T_FWJ.ID = OBRINO_KOPF.ID_T_FWJ").Build()
        ' Reads T_FWJ through the join carried by column 31.
        builder.AddColumn(32, "T_FWJ.LANG") _
            .WithLocStringIds(New String() {"446"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {31}).Build()
        ' Work-order column 833 reads the same-named field from OBRINO_AA_KOPF with the same loc
        ' id 3062.
        builder.AddColumn(33, "OBRINO_KOPF.VERKEHRSSICHERUNG") _
            .WithLocStringIds(New String() {"3062"}) _
            .WithCaptionGroup(grBasis).Build()
        ' Plain header field. It is listed in the preview header section along with 33, 35 and 36.
        builder.AddColumn(34, "OBRINO_KOPF.AUSFALLGEFAEHRDUNG") _
            .WithLocStringIds(New String() {"3061"}) _
            .WithCaptionGroup(grBasis).Build()
        builder.AddColumn(35, "OBRINO_KOPF.ZUFAELLIGES_EREIGNIS") _
            .WithLocStringIds(New String() {"3060"}) _
            .WithCaptionGroup(grBasis).Build()
        builder.AddColumn(36, "OBRINO_KOPF.GEFAHRENLAGE") _
            .WithLocStringIds(New String() {"3065"}) _
            .WithCaptionGroup(grBasis).Build()
        ' Default column and remark field. Work-order column 814 mirrors it with loc id 3064.
        builder.AddColumn(37, "OBRINO_KOPF.BEMERKUNG") _
            .WithLocStringIds(New String() {"3064"}) _
            .WithCaptionGroup(grBasis).Build()

        ' Joins ADR through ID_ADR_WALDBESITZER under the alias ADR_WB. The preview header section
        ' lists only 39, which brings this join in through DependsOn.
        builder.AddColumn(38, "ADR_WB.NUMMER") _
            .WithLocStringIds(New String() {"3490"}) _
            .WithCaptionGroup(grBasis) _
            .WithJoin("LEFT JOIN ADR ADR_WB ON ADR_WB.ID = OBRINO_KOPF.ID_ADR_WALDBESITZER").Build()
        ' Reads ADR_WB through the join carried by column 38.
        builder.AddColumn(39, "ADR_WB.KURZBEZEICHNUNG") _
            .WithLocStringIds(New String() {"1377"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {38}).Build()

        'Frei Felder
        builder.AddColumn(40, "OBRINO_KOPF.FREIDATUM1") _
            .WithLocStringIds(New String() {"3052"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grFrei).Build()
        ' The free date, text, number and bit fields come in threes, numbered 1 to 3 in the column
        ' name while their loc ids count down. The work-order block repeats the same twelve fields
        ' at 819 to 830 with the same loc ids.
        builder.AddColumn(41, "OBRINO_KOPF.FREIDATUM2") _
            .WithLocStringIds(New String() {"3051"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grFrei).Build()
        builder.AddColumn(42, "OBRINO_KOPF.FREIDATUM3") _
            .WithLocStringIds(New String() {"3050"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grFrei).Build()
        ' Free text fields need no join and no format. They are never default columns.
        builder.AddColumn(43, "OBRINO_KOPF.FREITEXT1") _
            .WithLocStringIds(New String() {"3036"}) _
            .WithCaptionGroup(grFrei).Build()
        builder.AddColumn(44, "OBRINO_KOPF.FREITEXT2") _
            .WithLocStringIds(New String() {"3035"}) _
            .WithCaptionGroup(grFrei).Build()
        builder.AddColumn(45, "OBRINO_KOPF.FREITEXT3") _
            .WithLocStringIds(New String() {"3034"}) _
            .WithCaptionGroup(grFrei).Build()
        ' Two-decimal pattern: 12.5 is shown as 12.50 and 3 as 3.00.
        builder.AddColumn(46, "OBRINO_KOPF.FREINUM1") _
            .WithLocStringIds(New String() {"3041"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grFrei).Build()
        builder.AddColumn(47, "OBRINO_KOPF.FREINUM2") _
            .WithLocStringIds(New String() {"3040"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grFrei).Build()
        builder.AddColumn(48, "OBRINO_KOPF.FREINUM3") _
            .WithLocStringIds(New String() {"3039"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grFrei).Build()
        ' The free bit fields set no WithFormat.
        builder.AddColumn(49, "OBRINO_KOPF.FREIBIT1") _
            .WithLocStringIds(New String() {"3059"}) _
            .WithCaptionGroup(grFrei).Build()
        builder.AddColumn(50, "OBRINO_KOPF.FREIBIT2") _
            .WithLocStringIds(New String() {"3058"}) _
            .WithCaptionGroup(grFrei).Build()
        builder.AddColumn(51, "OBRINO_KOPF.FREIBIT3") _
            .WithLocStringIds(New String() {"3057"}) _
            .WithCaptionGroup(grFrei).Build()

        'AUSFUEHRENDE
        builder.AddColumn(70, "") _
            .WithCaptionGroup(grBasis) _
            .WithJoin("LEFT JOIN OBRINO_KOPF_AUSFUEHRENDE ON OBRINO_KOPF_AUSFUEHRENDE.ID_OBRINO_KOPF = OBRINO_KOPF.ID").Build()
        ' Depends on 70 because its join condition refers to OBRINO_KOPF_AUSFUEHRENDE, which only
        ' 70's join introduces. 70 has no SQL source of its own and exists only to carry that
        ' join. The child table is joined on the header id, so a header with several executing
        ' parties appears once per party.
        builder.AddColumn(71, "ADR_AUSFUEHRENDE.NUMMER") _
            .WithLocStringIds(New String() {"3089"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {70}) _
            .WithJoin("LEFT JOIN ADR ADR_AUSFUEHRENDE ON ADR_AUSFUEHRENDE.ID = OBRINO_KOPF_AUSFUEHRENDE.ID_ADR_AUSFUEHRENDE").Build()
        ' Reaches ADR_AUSFUEHRENDE through 71's join, which in turn needs 70. Example: for a
        ' header with two executing parties and three procedures, selecting 72 and 82 joins both
        ' child tables and yields 2 × 3 = 6 rows for that header.
        builder.AddColumn(72, "ADR_AUSFUEHRENDE.KURZBEZEICHNUNG") _
            .WithLocStringIds(New String() {"3090"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {71}).Build()
        ' Reads the remark on the link row itself, so it needs only 70 and not the ADR join of 71.
        ' The same loc id 3731 serves 83 and 93.
        builder.AddColumn(73, "OBRINO_KOPF_AUSFUEHRENDE.BEMERKUNG") _
            .WithLocStringIds(New String() {"3731"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {70}).Build()

        'VERFAHREN
        builder.AddColumn(80, "") _
            .WithCaptionGroup(grBasis) _
            .WithJoin("LEFT JOIN OBRINO_KOPF_VERFAHREN ON OBRINO_KOPF_VERFAHREN.ID_OBRINO_KOPF = OBRINO_KOPF.ID").Build()
        ' Chains the same way as 71. Its join refers to OBRINO_KOPF_VERFAHREN, which only column 80
        ' introduces, so 80 must be present whenever this column is.
        builder.AddColumn(81, "T_OBRINO_VERFAHREN.KURZ") _
            .WithLocStringIds(New String() {"3087"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {80}) _
            .WithJoin("LEFT JOIN T_OBRINO_VERFAHREN ON T_OBRINO_VERFAHREN.ID = OBRINO_KOPF_VERFAHREN.ID_T_OBRINO_VERFAHREN").Build()
        ' Long text read through 81's lookup join. Selecting 82 alone still brings in both 80 and
        ' 81, which is how the VERFAHREN preview list gets its joins.
        builder.AddColumn(82, "T_OBRINO_VERFAHREN.LANG") _
            .WithLocStringIds(New String() {"3088"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {81}).Build()
        ' Like 73, it needs only the child-table join from 80, so no lookup join is added.
        builder.AddColumn(83, "OBRINO_KOPF_VERFAHREN.BEMERKUNG") _
            .WithLocStringIds(New String() {"3731"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {80}).Build()

        'WERKZEUG
        builder.AddColumn(90, "") _
            .WithCaptionGroup(grBasis) _
            .WithJoin("LEFT JOIN OBRINO_KOPF_WERKZEUG ON OBRINO_KOPF_WERKZEUG.ID_OBRINO_KOPF = OBRINO_KOPF.ID").Build()
        ' Chains the same way as 71. Its join refers to OBRINO_KOPF_WERKZEUG, which only column 90
        ' introduces.
        builder.AddColumn(91, "T_OBRINO_WERKZEUG.KURZ") _
            .WithLocStringIds(New String() {"3084"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {90}) _
            .WithJoin("LEFT JOIN T_OBRINO_WERKZEUG ON T_OBRINO_WERKZEUG.ID = OBRINO_KOPF_WERKZEUG.ID_T_OBRINO_WERKZEUG").Build()
        ' Long text through 91. Selecting 92 alone pulls in 91 and, through it, 90, which the
        ' WERKZEUG preview list relies on.
        builder.AddColumn(92, "T_OBRINO_WERKZEUG.LANG") _
            .WithLocStringIds(New String() {"3086"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {91}).Build()
        ' Tool remark read directly from the link table. Beetle column 307 reads this same field
        ' through 90 under a different caption.
        builder.AddColumn(93, "OBRINO_KOPF_WERKZEUG.BEMERKUNG") _
            .WithLocStringIds(New String() {"3731"}) _
            .WithCaptionGroup(grBasis) _
            .DependsOn(New Integer() {90}).Build()


        'AUFTRAG
        builder.AddColumn(150, "") _
            .WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage) _
            .WithJoin("LEFT JOIN AUFTRAG_OBRINO_MASSNAHME ON AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF = OBRINO_KOPF.ID").Build()
        ' Its join refers to AUFTRAG_OBRINO_MASSNAHME, which only column 150 introduces. Columns 152
        ' to 155 in turn depend on this one for AUFTRAG_KOPF.
        builder.AddColumn(151, "AUFTRAG_KOPF.NUMMER") _
            .WithLocStringIds(New String() {"1556"}) _
            .WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage) _
            .ForceAddSuffix() _
            .DependsOn(New Integer() {150}) _
            .WithJoin("LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF").Build()
        ' Reads AUFTRAG_KOPF from 151's join, and through 151 also 150's link table. A header
        ' linked to two orders appears twice as soon as any 15x column is selected.
        builder.AddColumn(152, "AUFTRAG_KOPF.NAME") _
            .WithLocStringIds(New String() {"1557"}) _
            .WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage) _
            .ForceAddSuffix() _
            .DependsOn(New Integer() {151}).Build()
        ' Needs AUFTRAG_KOPF from 151's join before its own join to ADR can resolve
        ' AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER.
        builder.AddColumn(153, "ADR_AUFTRAGGEBER.KURZBEZEICHNUNG") _
            .WithLocStringIds(New String() {"1558"}) _
            .WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage) _
            .ForceAddSuffix() _
            .DependsOn(New Integer() {151}) _
            .WithJoin("LEFT JOIN ADR ADR_AUFTRAGGEBER ON ADR_AUFTRAGGEBER.ID = AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER").Build()
        ' Needs only AUFTRAG_KOPF, so it depends on 151 and not on 153's ADR join.
        builder.AddColumn(154, "AUFTRAG_KOPF.DATUM_VON") _
            .WithLocStringIds(New String() {"2091"}) _
            .WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage) _
            .ForceAddSuffix() _
            .DependsOn(New Integer() {151}).Build()
        builder.AddColumn(155, "AUFTRAG_KOPF.DATUM_BIS") _
            .WithLocStringIds(New String() {"2092"}) _
            .WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage) _
            .ForceAddSuffix() _
            .DependsOn(New Integer() {151}).Build()

        '200 Arbeitsstapel / Statusfelder -> Arbeitsstapelspalten
        builder.AddColumn(200, "") _
            .WithCaptionGroup(grBasis).Build()

        '*****************************************
        '300 Käfersanierung
        '*****************************************
        builder.AddColumn(300, "") _
            .WithCaptionGroup(grKaefer) _
            .WithJoin("LEFT JOIN OBRINO_PLAN_KAEFER ON OBRINO_PLAN_KAEFER.ID_OBRINO_KOPF = OBRINO_KOPF.ID").Build()
        ' Every 3xx column depends on 300, which carries the OBRINO_PLAN_KAEFER join. VisibleInNodes
        ' limits it to the "OBRINO_KAEFER" tag, the same tag GetPreviewConfig compares and that Mid
        ' turns into "KAEFER".
        builder.AddColumn(301, "OBRINO_PLAN_KAEFER.MASSE_SOLL") _
            .WithLocStringIds(New String() {"3141"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grKaefer) _
            .DependsOn(New Integer() {300}) _
            .VisibleInNodes(New String() {"OBRINO_KAEFER"}).Build()
        ' Every plan block repeats these six measure columns with the same loc ids, 3141 down to
        ' 3136. Quantity and effort use two decimals, area four.
        builder.AddColumn(302, "OBRINO_PLAN_KAEFER.MASSE_IST") _
            .WithLocStringIds(New String() {"3140"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grKaefer) _
            .DependsOn(New Integer() {300}) _
            .VisibleInNodes(New String() {"OBRINO_KAEFER"}).Build()
        ' Four-decimal area pattern: 0.25 is shown as 0.2500 and 1.5 as 1.5000.
        builder.AddColumn(303, "OBRINO_PLAN_KAEFER.FLAECHE_SOLL_FBW") _
            .WithLocStringIds(New String() {"3139"}) _
            .WithFormat("0.0000") _
            .WithCaptionGroup(grKaefer) _
            .DependsOn(New Integer() {300}) _
            .VisibleInNodes(New String() {"OBRINO_KAEFER"}).Build()
        builder.AddColumn(304, "OBRINO_PLAN_KAEFER.FLAECHE_IST_FBW") _
            .WithLocStringIds(New String() {"3138"}) _
            .WithFormat("0.0000") _
            .WithCaptionGroup(grKaefer) _
            .DependsOn(New Integer() {300}) _
            .VisibleInNodes(New String() {"OBRINO_KAEFER"}).Build()
        builder.AddColumn(305, "OBRINO_PLAN_KAEFER.AUFWAND_SOLL") _
            .WithLocStringIds(New String() {"3137"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grKaefer) _
            .DependsOn(New Integer() {300}) _
            .VisibleInNodes(New String() {"OBRINO_KAEFER"}).Build()
        builder.AddColumn(306, "OBRINO_PLAN_KAEFER.AUFWAND_IST") _
            .WithLocStringIds(New String() {"3136"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grKaefer) _
            .DependsOn(New Integer() {300}) _
            .VisibleInNodes(New String() {"OBRINO_KAEFER"}).Build()
        ' Reads the tool child table through 90 rather than OBRINO_PLAN_KAEFER. Selecting it adds
        ' the OBRINO_KOPF_WERKZEUG join, with one row per tool link. Its caption 3144 is the one
        ' the plan-table remark columns 407, 507, 607 and 707 use.
        builder.AddColumn(307, "OBRINO_KOPF_WERKZEUG.BEMERKUNG") _
            .WithLocStringIds(New String() {"3144"}) _
            .WithCaptionGroup(grKaefer) _
            .DependsOn(New Integer() {90}) _
            .VisibleInNodes(New String() {"OBRINO_KAEFER"}).Build()
        ' Lookup joined from OBRINO_PLAN_KAEFER. DependsOn 300 makes sure that table is in the
        ' FROM clause whenever this ON clause refers to it.
        builder.AddColumn(309, "T_OBRINO_BEFALLSKATEGORIE.KURZ") _
            .WithLocStringIds(New String() {"3145"}) _
            .WithCaptionGroup(grKaefer) _
            .DependsOn(New Integer() {300}) _
            .WithJoin("LEFT JOIN T_OBRINO_BEFALLSKATEGORIE ON T_OBRINO_BEFALLSKATEGORIE.ID = OBRINO_PLAN_KAEFER.ID_T_OBRINO_BEFALLSKATEGORIE") _
            .VisibleInNodes(New String() {"OBRINO_KAEFER"}).Build()
        ' Reads T_OBRINO_BEFALLSKATEGORIE through the join carried by column 309, which itself needs
        ' OBRINO_PLAN_KAEFER from 300.
        builder.AddColumn(310, "T_OBRINO_BEFALLSKATEGORIE.LANG") _
            .WithLocStringIds(New String() {"3146"}) _
            .WithCaptionGroup(grKaefer) _
            .DependsOn(New Integer() {309}) _
            .VisibleInNodes(New String() {"OBRINO_KAEFER"}).Build()
        ' Column 312 reaches this join through DependsOn 311, and 311 reaches OBRINO_PLAN_KAEFER
        ' through 300. Selecting 312 alone therefore pulls in both joins.
        builder.AddColumn(311, "T_OBRINO_BEHANDLUNGSMASSNAHME.KURZ") _
            .WithLocStringIds(New String() {"3147"}) _
            .WithCaptionGroup(grKaefer) _
            .DependsOn(New Integer() {300}) _
            .WithJoin("LEFT JOIN T_OBRINO_BEHANDLUNGSMASSNAHME ON T_OBRINO_BEHANDLUNGSMASSNAHME.ID = OBRINO_PLAN_KAEFER.ID_T_OBRINO_BEHANDLUNGSMASSNAHME") _
            .VisibleInNodes(New String() {"OBRINO_KAEFER"}).Build()
        ' Joins from OBRINO_PLAN_KAEFER, so it depends on 300 as well.
        builder.AddColumn(312, "T_OBRINO_BEHANDLUNGSMASSNAHME.LANG") _
            .WithLocStringIds(New String() {"3148"}) _
            .WithCaptionGroup(grKaefer) _
            .DependsOn(New Integer() {311}) _
            .VisibleInNodes(New String() {"OBRINO_KAEFER"}).Build()

        '*****************************************
        '400 Holzeinschlag
        '*****************************************
        builder.AddColumn(400, "") _
            .WithCaptionGroup(grHolzeinschlag) _
            .WithJoin("LEFT JOIN OBRINO_PLAN_HOLZEINSCHLAG ON OBRINO_PLAN_HOLZEINSCHLAG.ID_OBRINO_KOPF = OBRINO_KOPF.ID").Build()
        ' T_NA is also joined under the alias PFLEGE_T_NA in 512. The distinct alias HE_T_NA keeps
        ' the two joins apart when both appear in one query. Changing an alias means changing the
        ' column source too.
        builder.AddColumn(401, "OBRINO_PLAN_HOLZEINSCHLAG.MASSE_SOLL") _
            .WithLocStringIds(New String() {"3141"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grHolzeinschlag) _
            .DependsOn(New Integer() {400}) _
            .VisibleInNodes(New String() {"OBRINO_HOLZEINSCHLAG"}).Build()
        ' Because 400 joins the plan table one-to-many on ID_OBRINO_KOPF, a header with three
        ' harvest plan rows appears three times once any 4xx column is selected.
        builder.AddColumn(402, "OBRINO_PLAN_HOLZEINSCHLAG.MASSE_IST") _
            .WithLocStringIds(New String() {"3140"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grHolzeinschlag) _
            .DependsOn(New Integer() {400}) _
            .VisibleInNodes(New String() {"OBRINO_HOLZEINSCHLAG"}).Build()
        builder.AddColumn(403, "OBRINO_PLAN_HOLZEINSCHLAG.FLAECHE_SOLL_FBW") _
            .WithLocStringIds(New String() {"3139"}) _
            .WithFormat("0.0000") _
            .WithCaptionGroup(grHolzeinschlag) _
            .DependsOn(New Integer() {400}) _
            .VisibleInNodes(New String() {"OBRINO_HOLZEINSCHLAG"}).Build()
        ' Actual area next to the target area in 403. Both use the four-decimal pattern.
        builder.AddColumn(404, "OBRINO_PLAN_HOLZEINSCHLAG.FLAECHE_IST_FBW") _
            .WithLocStringIds(New String() {"3138"}) _
            .WithFormat("0.0000") _
            .WithCaptionGroup(grHolzeinschlag) _
            .DependsOn(New Integer() {400}) _
            .VisibleInNodes(New String() {"OBRINO_HOLZEINSCHLAG"}).Build()
        builder.AddColumn(405, "OBRINO_PLAN_HOLZEINSCHLAG.AUFWAND_SOLL") _
            .WithLocStringIds(New String() {"3137"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grHolzeinschlag) _
            .DependsOn(New Integer() {400}) _
            .VisibleInNodes(New String() {"OBRINO_HOLZEINSCHLAG"}).Build()
        builder.AddColumn(406, "OBRINO_PLAN_HOLZEINSCHLAG.AUFWAND_IST") _
            .WithLocStringIds(New String() {"3136"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grHolzeinschlag) _
            .DependsOn(New Integer() {400}) _
            .VisibleInNodes(New String() {"OBRINO_HOLZEINSCHLAG"}).Build()
        builder.AddColumn(407, "OBRINO_PLAN_HOLZEINSCHLAG.BEMERKUNG") _
            .WithLocStringIds(New String() {"3144"}) _
            .WithCaptionGroup(grHolzeinschlag) _
            .DependsOn(New Integer() {400}) _
            .VisibleInNodes(New String() {"OBRINO_HOLZEINSCHLAG"}).Build()
        ' NOTIZ and BEMERKUNG are separate fields with separate captions, 3142 and 3144. The pair
        ' is repeated in every plan block.
        builder.AddColumn(408, "OBRINO_PLAN_HOLZEINSCHLAG.NOTIZ") _
            .WithLocStringIds(New String() {"3142"}) _
            .WithCaptionGroup(grHolzeinschlag) _
            .DependsOn(New Integer() {400}) _
            .VisibleInNodes(New String() {"OBRINO_HOLZEINSCHLAG"}).Build()

        ' BESTAND and BESTOCKUNGSZIEL appear in both the harvest and the care block with the same
        ' loc ids, 3133 and 3132.
        builder.AddColumn(409, "OBRINO_PLAN_HOLZEINSCHLAG.BESTAND") _
            .WithLocStringIds(New String() {"3133"}) _
            .WithCaptionGroup(grHolzeinschlag) _
            .DependsOn(New Integer() {400}) _
            .VisibleInNodes(New String() {"OBRINO_HOLZEINSCHLAG"}).Build()
        builder.AddColumn(410, "OBRINO_PLAN_HOLZEINSCHLAG.BESTOCKUNGSZIEL") _
            .WithLocStringIds(New String() {"3132"}) _
            .WithCaptionGroup(grHolzeinschlag) _
            .DependsOn(New Integer() {400}) _
            .VisibleInNodes(New String() {"OBRINO_HOLZEINSCHLAG"}).Build()
        ' EINREIHUNG and EINGRIFF exist only in the harvest block and use the two-decimal pattern.
        builder.AddColumn(411, "OBRINO_PLAN_HOLZEINSCHLAG.EINREIHUNG") _
            .WithLocStringIds(New String() {"3135"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grHolzeinschlag) _
            .DependsOn(New Integer() {400}) _
            .VisibleInNodes(New String() {"OBRINO_HOLZEINSCHLAG"}).Build()
        builder.AddColumn(412, "OBRINO_PLAN_HOLZEINSCHLAG.EINGRIFF") _
            .WithLocStringIds(New String() {"3134"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grHolzeinschlag) _
            .DependsOn(New Integer() {400}) _
            .VisibleInNodes(New String() {"OBRINO_HOLZEINSCHLAG"}).Build()

        ' Joins from OBRINO_PLAN_HOLZEINSCHLAG, so it depends on 400.
        builder.AddColumn(413, "HE_T_NA.KURZ") _
            .WithLocStringIds(New String() {"3149"}) _
            .WithCaptionGroup(grHolzeinschlag) _
            .DependsOn(New Integer() {400}) _
            .WithJoin("LEFT JOIN T_NA HE_T_NA ON HE_T_NA.ID = OBRINO_PLAN_HOLZEINSCHLAG.ID_T_NA") _
            .VisibleInNodes(New String() {"OBRINO_HOLZEINSCHLAG"}).Build()
        ' Long text through HE_T_NA from 413. The care pair 512/513 follows the identical pattern
        ' under PFLEGE_T_NA.
        builder.AddColumn(414, "HE_T_NA.LANG") _
            .WithLocStringIds(New String() {"3150"}) _
            .WithCaptionGroup(grHolzeinschlag) _
            .DependsOn(New Integer() {413}) _
            .VisibleInNodes(New String() {"OBRINO_HOLZEINSCHLAG"}).Build()

        '*****************************************
        '500 Pflege
        '*****************************************
        builder.AddColumn(500, "") _
            .WithCaptionGroup(grPflege) _
            .WithJoin("LEFT JOIN OBRINO_PLAN_PFLEGE ON OBRINO_PLAN_PFLEGE.ID_OBRINO_KOPF = OBRINO_KOPF.ID").Build()
        ' Care plan rows are joined one-to-many through 500, so headers repeat per care row, just
        ' as in the harvest block.
        builder.AddColumn(501, "OBRINO_PLAN_PFLEGE.MASSE_SOLL") _
            .WithLocStringIds(New String() {"3141"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        builder.AddColumn(502, "OBRINO_PLAN_PFLEGE.MASSE_IST") _
            .WithLocStringIds(New String() {"3140"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        builder.AddColumn(503, "OBRINO_PLAN_PFLEGE.FLAECHE_SOLL_FBW") _
            .WithLocStringIds(New String() {"3139"}) _
            .WithFormat("0.0000") _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        builder.AddColumn(504, "OBRINO_PLAN_PFLEGE.FLAECHE_IST_FBW") _
            .WithLocStringIds(New String() {"3138"}) _
            .WithFormat("0.0000") _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        builder.AddColumn(505, "OBRINO_PLAN_PFLEGE.AUFWAND_SOLL") _
            .WithLocStringIds(New String() {"3137"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        builder.AddColumn(506, "OBRINO_PLAN_PFLEGE.AUFWAND_IST") _
            .WithLocStringIds(New String() {"3136"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()

        builder.AddColumn(507, "OBRINO_PLAN_PFLEGE.BEMERKUNG") _
            .WithLocStringIds(New String() {"3144"}) _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        builder.AddColumn(508, "OBRINO_PLAN_PFLEGE.NOTIZ") _
            .WithLocStringIds(New String() {"3142"}) _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        builder.AddColumn(509, "OBRINO_PLAN_PFLEGE.BESTAND") _
            .WithLocStringIds(New String() {"3133"}) _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        builder.AddColumn(510, "OBRINO_PLAN_PFLEGE.BESTOCKUNGSZIEL") _
            .WithLocStringIds(New String() {"3132"}) _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        ' ART exists only in the care block. It has no join and no format.
        builder.AddColumn(511, "OBRINO_PLAN_PFLEGE.ART") _
            .WithLocStringIds(New String() {"3438"}) _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        ' Joins from OBRINO_PLAN_PFLEGE, so it depends on 500.
        builder.AddColumn(512, "PFLEGE_T_NA.KURZ") _
            .WithLocStringIds(New String() {"3149"}) _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .WithJoin("LEFT JOIN T_NA PFLEGE_T_NA ON PFLEGE_T_NA.ID = OBRINO_PLAN_PFLEGE.ID_T_NA") _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        builder.AddColumn(513, "PFLEGE_T_NA.LANG") _
            .WithLocStringIds(New String() {"3150"}) _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {512}) _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()

        ' T_HOLZART is joined five times, once per hierarchy column ID_T_HOLZART_HIERACHIE1 to 5.
        ' Each join needs its own alias, PFLEGE_T_HOLZART1 to 5.
        builder.AddColumn(514, "PFLEGE_T_HOLZART1.KURZ") _
            .WithLocStringIds(New String() {"3439"}) _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .WithJoin("LEFT JOIN T_HOLZART PFLEGE_T_HOLZART1 ON PFLEGE_T_HOLZART1.ID = OBRINO_PLAN_PFLEGE.ID_T_HOLZART_HIERACHIE1") _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        ' Level 2 of the five hierarchy joins. Each level is joined independently from
        ' OBRINO_PLAN_PFLEGE, so selecting level 2 does not bring in level 1.
        builder.AddColumn(515, "PFLEGE_T_HOLZART2.KURZ") _
            .WithLocStringIds(New String() {"3440"}) _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .WithJoin("LEFT JOIN T_HOLZART PFLEGE_T_HOLZART2 ON PFLEGE_T_HOLZART2.ID = OBRINO_PLAN_PFLEGE.ID_T_HOLZART_HIERACHIE2") _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        builder.AddColumn(516, "PFLEGE_T_HOLZART3.KURZ") _
            .WithLocStringIds(New String() {"3441"}) _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .WithJoin("LEFT JOIN T_HOLZART PFLEGE_T_HOLZART3 ON PFLEGE_T_HOLZART3.ID = OBRINO_PLAN_PFLEGE.ID_T_HOLZART_HIERACHIE3") _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        builder.AddColumn(517, "PFLEGE_T_HOLZART4.KURZ") _
            .WithLocStringIds(New String() {"3442"}) _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .WithJoin("LEFT JOIN T_HOLZART PFLEGE_T_HOLZART4 ON PFLEGE_T_HOLZART4.ID = OBRINO_PLAN_PFLEGE.ID_T_HOLZART_HIERACHIE4") _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()
        ' Level 5 joins through ID_T_HOLZART_HIERACHIE5 and, like levels 1 to 4, has no long-text
        ' partner.
        builder.AddColumn(518, "PFLEGE_T_HOLZART5.KURZ") _
            .WithLocStringIds(New String() {"3443"}) _
            .WithCaptionGroup(grPflege) _
            .DependsOn(New Integer() {500}) _
            .WithJoin("LEFT JOIN T_HOLZART PFLEGE_T_HOLZART5 ON PFLEGE_T_HOLZART5.ID = OBRINO_PLAN_PFLEGE.ID_T_HOLZART_HIERACHIE5") _
            .VisibleInNodes(New String() {"OBRINO_PFLEGE"}).Build()

        '*****************************************
        '600 Pflanzung
        '*****************************************
        builder.AddColumn(600, "") _
            .WithCaptionGroup(grPflanzung) _
            .WithJoin("LEFT JOIN OBRINO_PLAN_PFLANZUNG ON OBRINO_PLAN_PFLANZUNG.ID_OBRINO_KOPF = OBRINO_KOPF.ID").Build()
        ' Planting plan rows are joined one-to-many through 600, with the same six measure columns
        ' and captions as the other plan blocks.
        builder.AddColumn(601, "OBRINO_PLAN_PFLANZUNG.MASSE_SOLL") _
            .WithLocStringIds(New String() {"3141"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        builder.AddColumn(602, "OBRINO_PLAN_PFLANZUNG.MASSE_IST") _
            .WithLocStringIds(New String() {"3140"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        builder.AddColumn(603, "OBRINO_PLAN_PFLANZUNG.FLAECHE_SOLL_FBW") _
            .WithLocStringIds(New String() {"3139"}) _
            .WithFormat("0.0000") _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        builder.AddColumn(604, "OBRINO_PLAN_PFLANZUNG.FLAECHE_IST_FBW") _
            .WithLocStringIds(New String() {"3138"}) _
            .WithFormat("0.0000") _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        builder.AddColumn(605, "OBRINO_PLAN_PFLANZUNG.AUFWAND_SOLL") _
            .WithLocStringIds(New String() {"3137"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        builder.AddColumn(606, "OBRINO_PLAN_PFLANZUNG.AUFWAND_IST") _
            .WithLocStringIds(New String() {"3136"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        builder.AddColumn(607, "OBRINO_PLAN_PFLANZUNG.BEMERKUNG") _
            .WithLocStringIds(New String() {"3144"}) _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        builder.AddColumn(608, "OBRINO_PLAN_PFLANZUNG.NOTIZ") _
            .WithLocStringIds(New String() {"3142"}) _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        ' QUALITAET exists only in the planting block and sets no format.
        builder.AddColumn(609, "OBRINO_PLAN_PFLANZUNG.QUALITAET") _
            .WithLocStringIds(New String() {"3450"}) _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        ' Delivery and planting dates use the same day.month.year pattern as the header dates.
        builder.AddColumn(610, "OBRINO_PLAN_PFLANZUNG.DATUM_LIEFERUNG") _
            .WithLocStringIds(New String() {"3452"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        ' Planting date with the shared date pattern. The planting preview field section lists it
        ' right after the delivery date 610.
        builder.AddColumn(611, "OBRINO_PLAN_PFLANZUNG.DATUM_PFLANZUNG") _
            .WithLocStringIds(New String() {"3451"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()

        ' Each planting lookup joins from OBRINO_PLAN_PFLANZUNG and depends on 600. Each lookup table
        ' has its own PFLANZ_ alias.
        builder.AddColumn(612, "PFLANZ_T_OBRINO_PFLANZSCHUTZ.KURZ") _
            .WithLocStringIds(New String() {"3444"}) _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .WithJoin("LEFT JOIN T_OBRINO_PFLANZSCHUTZ PFLANZ_T_OBRINO_PFLANZSCHUTZ ON PFLANZ_T_OBRINO_PFLANZSCHUTZ.ID = OBRINO_PLAN_PFLANZUNG.ID_T_OBRINO_PFLANZSCHUTZ") _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        ' Like 612 to 617, it is joined straight from OBRINO_PLAN_PFLANZUNG under a PFLANZ_ alias
        ' and has no long-text partner. Apart from its dependency on 600, each of these is a
        ' self-contained column.
        builder.AddColumn(613, "PFLANZ_T_OBRINO_PFLANZVERBISS.KURZ") _
            .WithLocStringIds(New String() {"3446"}) _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .WithJoin("LEFT JOIN T_OBRINO_PFLANZVERBISS PFLANZ_T_OBRINO_PFLANZVERBISS ON PFLANZ_T_OBRINO_PFLANZVERBISS.ID = OBRINO_PLAN_PFLANZUNG.ID_T_OBRINO_PFLANZVERBISS") _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        builder.AddColumn(614, "PFLANZ_T_OBRINO_PFLANZVERFAHREN.KURZ") _
            .WithLocStringIds(New String() {"3447"}) _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .WithJoin("LEFT JOIN T_OBRINO_PFLANZVERFAHREN PFLANZ_T_OBRINO_PFLANZVERFAHREN ON PFLANZ_T_OBRINO_PFLANZVERFAHREN.ID = OBRINO_PLAN_PFLANZUNG.ID_T_OBRINO_PFLANZVERFAHREN") _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        builder.AddColumn(615, "PFLANZ_T_OBRINO_PFLANZPFLEGESTAND.KURZ") _
            .WithLocStringIds(New String() {"3448"}) _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .WithJoin("LEFT JOIN T_OBRINO_PFLANZPFLEGESTAND PFLANZ_T_OBRINO_PFLANZPFLEGESTAND ON PFLANZ_T_OBRINO_PFLANZPFLEGESTAND.ID = OBRINO_PLAN_PFLANZUNG.ID_T_OBRINO_PFLANZPFLEGESTAND") _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        builder.AddColumn(616, "PFLANZ_T_OBRINO_PFLANZZUSATZ.KURZ") _
            .WithLocStringIds(New String() {"3449"}) _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .WithJoin("LEFT JOIN T_OBRINO_PFLANZZUSATZ PFLANZ_T_OBRINO_PFLANZZUSATZ ON PFLANZ_T_OBRINO_PFLANZZUSATZ.ID = OBRINO_PLAN_PFLANZUNG.ID_T_OBRINO_PFLANZZUSATZ") _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()
        ' Work-state lookup. The planting preview field section lists it after 615 and before the
        ' quality column 609.
        builder.AddColumn(617, "PFLANZ_T_OBRINO_PFLANZARBEITSSTAND.KURZ") _
            .WithLocStringIds(New String() {"3445"}) _
            .WithCaptionGroup(grPflanzung) _
            .DependsOn(New Integer() {600}) _
            .WithJoin("LEFT JOIN T_OBRINO_PFLANZARBEITSSTAND PFLANZ_T_OBRINO_PFLANZARBEITSSTAND ON PFLANZ_T_OBRINO_PFLANZARBEITSSTAND.ID = OBRINO_PLAN_PFLANZUNG.ID_T_OBRINO_PFLANZARBEITSSTAND") _
            .VisibleInNodes(New String() {"OBRINO_PFLANZUNG"}).Build()

        '*****************************************
        '700 Sonstige
        '*****************************************
        builder.AddColumn(700, "") _
            .WithCaptionGroup(grSonstiges) _
            .WithJoin("LEFT JOIN OBRINO_PLAN_SONSTIGE ON OBRINO_PLAN_SONSTIGE.ID_OBRINO_KOPF = OBRINO_KOPF.ID").Build()
        ' Rows of OBRINO_PLAN_SONSTIGE, joined one-to-many through 700, with the shared measure
        ' columns and captions.
        builder.AddColumn(701, "OBRINO_PLAN_SONSTIGE.MASSE_SOLL") _
            .WithLocStringIds(New String() {"3141"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grSonstiges) _
            .DependsOn(New Integer() {700}) _
            .VisibleInNodes(New String() {"OBRINO_SONSTIGES"}).Build()
        builder.AddColumn(702, "OBRINO_PLAN_SONSTIGE.MASSE_IST") _
            .WithLocStringIds(New String() {"3140"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grSonstiges) _
            .DependsOn(New Integer() {700}) _
            .VisibleInNodes(New String() {"OBRINO_SONSTIGES"}).Build()
        builder.AddColumn(703, "OBRINO_PLAN_SONSTIGE.FLAECHE_SOLL_FBW") _
            .WithLocStringIds(New String() {"3139"}) _
            .WithFormat("0.0000") _
            .WithCaptionGroup(grSonstiges) _
            .DependsOn(New Integer() {700}) _
            .VisibleInNodes(New String() {"OBRINO_SONSTIGES"}).Build()
        builder.AddColumn(704, "OBRINO_PLAN_SONSTIGE.FLAECHE_IST_FBW") _
            .WithLocStringIds(New String() {"3138"}) _
            .WithFormat("0.0000") _
            .WithCaptionGroup(grSonstiges) _
            .DependsOn(New Integer() {700}) _
            .VisibleInNodes(New String() {"OBRINO_SONSTIGES"}).Build()
        builder.AddColumn(705, "OBRINO_PLAN_SONSTIGE.AUFWAND_SOLL") _
            .WithLocStringIds(New String() {"3137"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grSonstiges) _
            .DependsOn(New Integer() {700}) _
            .VisibleInNodes(New String() {"OBRINO_SONSTIGES"}).Build()
        builder.AddColumn(706, "OBRINO_PLAN_SONSTIGE.AUFWAND_IST") _
            .WithLocStringIds(New String() {"3136"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grSonstiges) _
            .DependsOn(New Integer() {700}) _
            .VisibleInNodes(New String() {"OBRINO_SONSTIGES"}).Build()
        builder.AddColumn(707, "OBRINO_PLAN_SONSTIGE.BEMERKUNG") _
            .WithLocStringIds(New String() {"3144"}) _
            .WithCaptionGroup(grSonstiges) _
            .DependsOn(New Integer() {700}) _
            .VisibleInNodes(New String() {"OBRINO_SONSTIGES"}).Build()
        builder.AddColumn(708, "OBRINO_PLAN_SONSTIGE.NOTIZ") _
            .WithLocStringIds(New String() {"3142"}) _
            .WithCaptionGroup(grSonstiges) _
            .DependsOn(New Integer() {700}) _
            .VisibleInNodes(New String() {"OBRINO_SONSTIGES"}).Build()

        ' Joins from OBRINO_PLAN_SONSTIGE, so it depends on 700.
        builder.AddColumn(709, "SONSTIGE_T_MASSNAHME.KURZ") _
            .WithLocStringIds(New String() {"341"}) _
            .WithCaptionGroup(grSonstiges) _
            .DependsOn(New Integer() {700}) _
            .WithJoin("LEFT JOIN T_MASSNAHME SONSTIGE_T_MASSNAHME ON SONSTIGE_T_MASSNAHME.ID = OBRINO_PLAN_SONSTIGE.ID_T_MASSNAHME") _
            .VisibleInNodes(New String() {"OBRINO_SONSTIGES"}).Build()
        ' Reads SONSTIGE_T_MASSNAHME through the join carried by column 709.
        builder.AddColumn(710, "SONSTIGE_T_MASSNAHME.LANG") _
            .WithLocStringIds(New String() {"341", "1071"}) _
            .WithCaptionGroup(grSonstiges) _
            .DependsOn(New Integer() {709}) _
            .VisibleInNodes(New String() {"OBRINO_SONSTIGES"}).Build()


        '800er Felder; Auftraege

        'Auftrage
        builder.AddColumn(800, "") _
            .WithCaptionGroup(grAusschreibung) _
            .WithJoin("LEFT JOIN OBRINO_AA_KOPF ON OBRINO_AA_KOPF.ID_OBRINO_KOPF = OBRINO_KOPF.ID").Build()
        ' Work-order name. OBRINO_AA_KOPF is joined one-to-many on ID_OBRINO_KOPF by 800, so a
        ' plan header with two work orders appears twice when any 8xx column is selected.
        builder.AddColumn(801, "OBRINO_AA_KOPF.NAME") _
            .WithLocStringIds(New String() {"3760"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        ' Work-order date with its own caption 3056, distinct from the header date caption 62 of
        ' column 5.
        builder.AddColumn(802, "OBRINO_AA_KOPF.DATUM") _
            .WithLocStringIds(New String() {"3056"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        ' Its join refers to OBRINO_AA_KOPF, so it depends on 800, which introduces that table.
        builder.AddColumn(803, "ADR_AUFTRAG.KURZBEZEICHNUNG") _
            .WithLocStringIds(New String() {"3759"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .WithJoin("LEFT JOIN ADR ADR_AUFTRAG ON ADR_AUFTRAG.ID = OBRINO_AA_KOPF.ID_ADR_AUFTRAGNEHMER") _
            .Build()

        ' Joins ADR again as ADR_ANSPP_AA, distinct from the header's ADR_ANSPP in 22, and reuses
        ' caption 3106 from column 23.
        builder.AddColumn(804, "ADR_ANSPP_AA.KURZBEZEICHNUNG") _
            .WithLocStringIds(New String() {"3106"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .WithJoin("LEFT JOIN ADR ADR_ANSPP_AA ON ADR_ANSPP_AA.ID = OBRINO_AA_KOPF.ID_ADR_ANSPP") _
            .Build()

        ' Reuses caption 3045 from header column 25 under the alias ADR_EINSATZLEITER_AA.
        builder.AddColumn(805, "ADR_EINSATZLEITER_AA.KURZBEZEICHNUNG") _
            .WithLocStringIds(New String() {"3045"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .WithJoin("LEFT JOIN ADR ADR_EINSATZLEITER_AA ON ADR_EINSATZLEITER_AA.ID = OBRINO_AA_KOPF.ID_ADR_EINSATZLEITER") _
            .Build()

        ' The coordinator exists only on work orders and joins ADR as ADR_KOORDINATOR through
        ' OBRINO_AA_KOPF.
        builder.AddColumn(806, "ADR_KOORDINATOR.KURZBEZEICHNUNG") _
            .WithLocStringIds(New String() {"3758"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .WithJoin("LEFT JOIN ADR ADR_KOORDINATOR ON ADR_KOORDINATOR.ID = OBRINO_AA_KOPF.ID_ADR_KOORDINATOR") _
            .Build()

        ' 807 and 808 reuse captions 3055 and 3054 from header columns 26 and 27. The
        ' Arbeitsauftrag preview table shows both.
        builder.AddColumn(807, "OBRINO_AA_KOPF.DATUM_BEGINN") _
            .WithLocStringIds(New String() {"3055"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(808, "OBRINO_AA_KOPF.DATUM_ENDE") _
            .WithLocStringIds(New String() {"3054"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        ' Derived table T sums the target quantity, area and effort per header in each of the five
        ' plan tables and stacks the results with UNION ALL. The outer select passes rows through
        ' without summing again. A header with rows in two plan tables therefore gets two T rows
        ' and shows up once per row. Example: two harvest rows with MASSE_SOLL 10.5 and 4.5 for
        ' header 7 give the T row (7, 15.00). SUM ignores NULLs, and it yields NULL when a header
        ' has no non-null values in a table.
        builder.AddColumn(809, "T.MASSE_SOLL") _
            .WithLocStringIds(New String() {"3141"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grAusschreibung) _
            .WithJoin("LEFT JOIN (SELECT ID_OBRINO_KOPF, MASSE_SOLL, FLAECHE_SOLL_FBW, AUFWAND_SOLL FROM (SELECT ID_OBRINO_KOPF, SUM(MASSE_SOLL) MASSE_SOLL, SUM(FLAECHE_SOLL_FBW) FLAECHE_SOLL_FBW, SUM(AUFWAND_SOLL) AUFWAND_SOLL FROM OBRINO_PLAN_HOLZEINSCHLAG GROUP BY ID_OBRINO_KOPF UNION ALL SELECT ID_OBRINO_KOPF, SUM(MASSE_SOLL) MASSE_SOLL, SUM(FLAECHE_SOLL_FBW) FLAECHE_SOLL_FBW, SUM(AUFWAND_SOLL) AUFWAND_SOLL FROM OBRINO_PLAN_KAEFER GROUP BY ID_OBRINO_KOPF UNION ALL SELECT ID_OBRINO_KOPF, SUM(MASSE_SOLL) MASSE_SOLL, SUM(FLAECHE_SOLL_FBW) FLAECHE_SOLL_FBW, SUM(AUFWAND_SOLL) AUFWAND_SOLL FROM OBRINO_PLAN_PFLANZUNG GROUP BY ID_OBRINO_KOPF UNION ALL SELECT ID_OBRINO_KOPF, SUM(MASSE_SOLL) MASSE_SOLL, SUM(FLAECHE_SOLL_FBW) FLAECHE_SOLL_FBW, SUM(AUFWAND_SOLL) AUFWAND_SOLL FROM OBRINO_PLAN_PFLEGE GROUP BY ID_OBRINO_KOPF UNION ALL SELECT ID_OBRINO_KOPF, SUM(MASSE_SOLL) MASSE_SOLL, SUM(FLAECHE_SOLL_FBW) FLAECHE_SOLL_FBW, SUM(AUFWAND_SOLL) AUFWAND_SOLL FROM OBRINO_PLAN_SONSTIGE GROUP BY ID_OBRINO_KOPF) M) T ON T.ID_OBRINO_KOPF = OBRINO_KOPF.ID") _
            .Build()

        ' Takes no join of its own and depends on 809, so it reads the same derived table T. The
        ' alias T must match the one declared in 809's join.
        builder.AddColumn(810, "T.FLAECHE_SOLL_FBW") _
            .WithLocStringIds(New String() {"3139"}) _
            .WithFormat("0.0000") _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {809}) _
            .Build()

        ' Reuses derived table T through 809, the same way as 810.
        builder.AddColumn(811, "T.AUFWAND_SOLL") _
            .WithLocStringIds(New String() {"3137"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {809}) _
            .Build()

        ' Columns 812 to 814 mirror header columns 29, 30 and 37 with the same loc ids, but read
        ' them from OBRINO_AA_KOPF.
        builder.AddColumn(812, "OBRINO_AA_KOPF.FOERDERUNG") _
            .WithLocStringIds(New String() {"3063"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(813, "OBRINO_AA_KOPF.FOERDER_NUMMER") _
            .WithLocStringIds(New String() {"3037"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(814, "OBRINO_AA_KOPF.BEMERKUNG") _
            .WithLocStringIds(New String() {"3064"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        ' Columns 815 and 816 mirror header dates 10 and 12. The matching user columns are 817 and
        ' 818.
        builder.AddColumn(815, "OBRINO_AA_KOPF.DATUM_FREIGABE") _
            .WithLocStringIds(New String() {"3020"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(816, "OBRINO_AA_KOPF.DATUM_GESPERRT") _
            .WithLocStringIds(New String() {"3099"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(817, "USERS_FREIGABE_AA.KURZ") _
            .WithLocStringIds(New String() {"2244"}) _
            .WithCaptionGroup(grAusschreibung) _
            .WithJoin("LEFT JOIN USERS USERS_FREIGABE_AA ON USERS_FREIGABE_AA.ID = OBRINO_AA_KOPF.ID_USERS_FREIGABE") _
            .Build()

        ' Depends on 800 because its ON clause names OBRINO_AA_KOPF, which only 800's join
        ' introduces.
        builder.AddColumn(818, "USERS_GESPERRT_AA.KURZ") _
            .WithLocStringIds(New String() {"3098"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .WithJoin("LEFT JOIN USERS USERS_GESPERRT_AA ON USERS_GESPERRT_AA.ID = OBRINO_AA_KOPF.ID_USERS_GESPERRT") _
            .Build()

        ' Columns 819 to 830 repeat the header's free-field trio from OBRINO_AA_KOPF, each
        ' depending on 800 alone.
        builder.AddColumn(819, "OBRINO_AA_KOPF.FREITEXT1") _
            .WithLocStringIds(New String() {"3036"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(820, "OBRINO_AA_KOPF.FREITEXT2") _
            .WithLocStringIds(New String() {"3035"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(821, "OBRINO_AA_KOPF.FREITEXT3") _
            .WithLocStringIds(New String() {"3034"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(822, "OBRINO_AA_KOPF.FREIDATUM1") _
            .WithLocStringIds(New String() {"3052"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(823, "OBRINO_AA_KOPF.FREIDATUM2") _
            .WithLocStringIds(New String() {"3051"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(824, "OBRINO_AA_KOPF.FREIDATUM3") _
            .WithLocStringIds(New String() {"3050"}) _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(825, "OBRINO_AA_KOPF.FREINUM1") _
            .WithLocStringIds(New String() {"3041"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(826, "OBRINO_AA_KOPF.FREINUM2") _
            .WithLocStringIds(New String() {"3040"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(827, "OBRINO_AA_KOPF.FREINUM3") _
            .WithLocStringIds(New String() {"3039"}) _
            .WithFormat("0.00") _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(828, "OBRINO_AA_KOPF.FREIBIT1") _
            .WithLocStringIds(New String() {"3059"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(829, "OBRINO_AA_KOPF.FREIBIT2") _
            .WithLocStringIds(New String() {"3058"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(830, "OBRINO_AA_KOPF.FREIBIT3") _
            .WithLocStringIds(New String() {"3057"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        ' Columns 831, 832 and 834 to 836 exist only on work orders. 833 mirrors header column 33
        ' with loc id 3062.
        builder.AddColumn(831, "OBRINO_AA_KOPF.AUSFUEHRUNG") _
            .WithLocStringIds(New String() {"3761"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(832, "OBRINO_AA_KOPF.DURCHFUEHRUNGSHINWEIS") _
            .WithLocStringIds(New String() {"3762"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(833, "OBRINO_AA_KOPF.VERKEHRSSICHERUNG") _
            .WithLocStringIds(New String() {"3062"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(834, "OBRINO_AA_KOPF.SONSTIGES") _
            .WithLocStringIds(New String() {"3764"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        builder.AddColumn(835, "OBRINO_AA_KOPF.RETTUNGSPUNKTE") _
            .WithLocStringIds(New String() {"3765"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        ' Last column definition. Nothing is added to the builder after it before BuildAs collects
        ' the definitions.
        builder.AddColumn(836, "OBRINO_AA_KOPF.RETTUNGSKETTE") _
            .WithLocStringIds(New String() {"3766"}) _
            .WithCaptionGroup(grAusschreibung) _
            .DependsOn(New Integer() {800}) _
            .Build()

        ' BuildAs hands over the collected name, table and columns. The lambda can reach the
        ' private constructor because it is declared inside this class.
        Return builder.BuildAs(Function(name, table, cols) New C_Gen_PlanOBRINO(name, table, cols))
    End Function

    ''' <summary>
    ''' With the default empty tag no category block matches. The preview then holds only the header
    ''' section and the four list and table sections.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As PreviewConfig
        ' Sections are shown in the order they are added. The header section comes first for every
        ' tag.
        Dim config = New PreviewConfig() With {
            .ModuleType = ModuleType
        }

        ' --- Kopfdaten (immer) ---
        config.Sections.Add(New PreviewSection() With {
            .SectionType = PreviewSectionType.Field,
            .Title = "Maßnahme$",
            .TitleLocId = 3005,
            .ColumnIds = New List(Of Integer) From {2, 15, 31, 16, 39, 25, 23, 26, 27, 28, 29, 30, 33, 34, 35, 36, 18, 20}
        })

        ' Compares the whole tag, whereas GetMainFromWhere strips the prefix. Each block lists
        ' only ids whose VisibleInNodes names the same tag.
        If pNodeTag = "OBRINO_HOLZEINSCHLAG" Then
            ' Field sections list single labelled values, while the Card section groups the six
            ' measures. The harvest fields start with 413, which pulls in 400 through DependsOn.
            config.Sections.Add(New PreviewSection() With {
                .SectionType = PreviewSectionType.Field,
                .Title = "HOLZ$",
                .TitleLocId = 3010,
                .ColumnIds = New List(Of Integer) From {413, 409, 410, 411, 412, 407}
            })
            ' Every category card uses the same six ids ending in 01 to 06: target and actual
            ' quantity, area and effort.
            config.Sections.Add(New PreviewSection() With {
                .SectionType = PreviewSectionType.Card,
                .Title = "HOLZ Menge$",
                .TitleLocId = 3075,
                .ColumnIds = New List(Of Integer) From {401, 402, 403, 404, 405, 406}
            })
        End If

        ' The blocks are separate If statements rather than ElseIf. Each compares the same tag
        ' with a different literal, so at most one block adds sections.
        If pNodeTag = "OBRINO_PFLEGE" Then
            ' Lists 512 for the T_NA lookup and hierarchy levels 514 to 517, then stock, target,
            ' type, note and remark. Each of them depends on 500, directly or through 512.
            config.Sections.Add(New PreviewSection() With {
                .SectionType = PreviewSectionType.Field,
                .Title = "PFLEGE$",
                .TitleLocId = 3011,
                .ColumnIds = New List(Of Integer) From {512, 514, 515, 516, 517, 509, 510, 511, 508, 507}
            })
            ' The care card uses ids 501 to 506, which all depend on 500.
            config.Sections.Add(New PreviewSection() With {
                .SectionType = PreviewSectionType.Card,
                .Title = "PFLEGE$ Menge$",
                .TitleLocId = 3076,
                .ColumnIds = New List(Of Integer) From {501, 502, 503, 504, 505, 506}
            })
        End If

        ' Compares against "OBRINO_PFLANZUNG", the same literal the 6xx columns name in
        ' VisibleInNodes.
        If pNodeTag = "OBRINO_PFLANZUNG" Then
            ' Delivery and planting dates come first, then the lookup columns, which all join from
            ' OBRINO_PLAN_PFLANZUNG through 600.
            config.Sections.Add(New PreviewSection() With {
                .SectionType = PreviewSectionType.Field,
                .Title = "PFLANZUNG$",
                .TitleLocId = 3012,
                .ColumnIds = New List(Of Integer) From {610, 611, 612, 613, 614, 615, 617, 609, 608, 607}
            })
            ' The planting card uses ids 601 to 606.
            config.Sections.Add(New PreviewSection() With {
                .SectionType = PreviewSectionType.Card,
                .Title = "PFLANZUNG$ Menge$",
                .TitleLocId = 3077,
                .ColumnIds = New List(Of Integer) From {601, 602, 603, 604, 605, 606}
            })
        End If

        ' Compares against "OBRINO_KAEFER", the tag that the beetle columns name in
        ' VisibleInNodes.
        If pNodeTag = "OBRINO_KAEFER" Then
            ' Columns 309 and 311 bring in OBRINO_PLAN_KAEFER through 300, while 307 brings in the
            ' tool child table through 90.
            config.Sections.Add(New PreviewSection() With {
                .SectionType = PreviewSectionType.Field,
                .Title = "KAEFER$",
                .TitleLocId = 3013,
                .ColumnIds = New List(Of Integer) From {309, 311, 308, 307}
            })
            ' The beetle card uses ids 301 to 306, each depending on 300.
            config.Sections.Add(New PreviewSection() With {
                .SectionType = PreviewSectionType.Card,
                .Title = "KAEFER Menge$",
                .TitleLocId = 3078,
                .ColumnIds = New List(Of Integer) From {301, 302, 303, 304, 305, 306}
            })
        End If

        ' Compares against "OBRINO_SONSTIGES", the full tag whose suffix GetMainFromWhere maps to
        ' IST_SONSTIGES.
        If pNodeTag = "OBRINO_SONSTIGES" Then
            ' Column 709 pulls in 700 and its own T_MASSNAHME join. 707 and 708 need only 700.
            config.Sections.Add(New PreviewSection() With {
                .SectionType = PreviewSectionType.Field,
                .Title = "SONSTIGE$",
                .TitleLocId = 3014,
                .ColumnIds = New List(Of Integer) From {709, 708, 707}
            })
            ' The card uses ids 701 to 706.
            config.Sections.Add(New PreviewSection() With {
                .SectionType = PreviewSectionType.Card,
                .Title = "SONSTIGE Menge$",
                .TitleLocId = 3079,
                .ColumnIds = New List(Of Integer) From {701, 702, 703, 704, 705, 706}
            })
        End If

        ' Column 72 needs 71, which in turn needs 70. Selecting it drags in both child-table
        ' joins.
        config.Sections.Add(New PreviewSection() With {
            .SectionType = PreviewSectionType.List,
            .Title = "AUSFUEHRENDE$",
            .TitleLocId = 3068,
            .ColumnIds = New List(Of Integer) From {72}
        })

        ' Column 82 needs 81, which needs 80, so this list brings in the procedure child table and
        ' its lookup join.
        config.Sections.Add(New PreviewSection() With {
            .SectionType = PreviewSectionType.List,
            .Title = "VERFAHREN$",
            .TitleLocId = 3067,
            .ColumnIds = New List(Of Integer) From {82}
        })

        ' Column 92 needs 91, which needs 90, so the tool child table and its lookup are joined
        ' for this list.
        config.Sections.Add(New PreviewSection() With {
            .SectionType = PreviewSectionType.List,
            .Title = "WERKZEUG$",
            .TitleLocId = 3066,
            .ColumnIds = New List(Of Integer) From {92}
        })

        ' All four ids depend on 800, so this table always reads through the OBRINO_AA_KOPF join.
        config.Sections.Add(New PreviewSection() With {
            .SectionType = PreviewSectionType.Table,
            .Title = "Arbeitsauftrag$",
            .TitleLocId = 3738,
            .ColumnIds = New List(Of Integer) From {801, 803, 807, 808}
        })

        ' Every call builds a new PreviewConfig with new id lists, so changes a caller makes to
        ' the returned sections do not carry over to later calls.
        Return config
    End Function

End Class
