' Supplies a column-based query generator with selectable columns, SQL column expressions and
' FROM/JOIN text for OBRINO plan heads, their plan tables and work order heads. ComboTypArr lists
' numbered entries with captions and groups for a tree node tag. A chosen number then goes to
' GetColumn, which returns the alias-qualified column and its display format, and to GetFrom,
' which appends the join that brings that alias into the FROM text. The three methods must agree
' on every number and every alias. A shared flag, read once from the DEMO_GENERATOR option, sends
' each call to the matching Demo_ method first.
Imports LanviVo
Imports WfpLocCore
Imports JaldeRio

Namespace WfpNGgen
    ''' <summary>
    ''' All members are Shared, so no instance is needed. GetFrom calls C_GenOld.GetFrom by name to
    ''' add a parent join before its own. It does so with the join-only ids 70, 80, 90, 150, 300,
    ''' 400, 500, 600, 700 and 800, which ComboTypArr never offers and GetColumn has no case for.
    ''' </summary>
    Public Class C_Gen_PlanOBRINO
        Inherits C_GenOld
        ''' <summary>
        ''' Evaluated once, when the type is initialised, so the DEMO_GENERATOR option is read a
        ''' single time and a later change to it is not seen by this class. Only the value 1 turns
        ''' the demo path on. Any other number keeps the legacy mapping.
        ''' </summary>
        Private Shared useNewGenerator As Boolean = C_Optionen.GetNumber("DEMO_GENERATOR") = 1

        ''' <summary>
        ''' Runs once before the first use of a Shared member, and after the field above is set,
        ''' since Shared field initialisers run before the body of a Shared Sub New. With the flag
        ''' on, it looks up the module under PLAN_OBRINO, the same key that ComboTypArr passes to
        ''' Demo_ComboTypArr. The returned value is not kept.
        ''' </summary>
        Shared Sub New()
            If useNewGenerator Then GenModuleRegistry.GetModule("PLAN_OBRINO", Nothing)
        End Sub
        ''' <summary>
        ''' Fills pArrComboByRef with the selectable entries for one node. Every number passed to
        ''' Addlv is the pId that GetColumn and GetFrom later receive. An entry added here needs a
        ''' matching Case in GetColumn, and also in GetFrom when it reads a table other than
        ''' OBRINO_KOPF. Entries 1 to 155 and those from 801 on are offered for every node. The 3xx to
        ''' 7xx blocks are offered only for their node tag, so an unmatched tag gets just the common
        ''' entries. With the demo generator on, the legacy list is not built at all.
        ''' </summary>
        Public Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), ByVal pNodeTag As String)
            ' The demo path replaces the whole legacy list and returns at once, so none of the
            ' Addlv calls below run. Unlike GetColumn and GetFrom, there is no fallback to the
            ' legacy entries when the demo fills nothing.
            If useNewGenerator Then
                Demo_ComboTypArr(pArrComboByRef, pNodeTag, "PLAN_OBRINO")
                Return
            End If

            ' Level-1 entries are the group headings passed as the last Addlv argument. The
            ' dictionary is read by key, so every key used below must be in this list, or the
            ' indexer throws KeyNotFoundException. coI groups the head fields 1 to 39 and 71 to
            ' 93, and coD the free fields 40 to 51. coF, coH, coP, coW and coS each group one plan
            ' block, and coAA groups the work order entries from 801 on.
            Dim ColGr As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 1, "3091,3092,3093,3094,3095,3096,3097,3100, 3773", "")
            Dim coI As StringsColumn = ColGr("3091"), coD As StringsColumn = ColGr("3100")
            Dim coK As StringsColumn = ColGr("3092"), coH As StringsColumn = ColGr("3093"), coP As StringsColumn = ColGr("3094")
            Dim coW As StringsColumn = ColGr("3095"), coF As StringsColumn = ColGr("3096"), coS As StringsColumn = ColGr("3097")
            Dim coAA As StringsColumn = ColGr("3773")

            ' Level-2 entries are the captions. One caption may label several ids: 3731 labels 73,
            ' 83 and 93, and 3141 labels the first entry of every plan block as well as 809. As
            ' with the groups, a ColLv key that is absent from this list makes the lookup throw.
            Dim ColLv As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, " 60, 61, 62, 63, 90,91,947,3020,2244,3098,3099, 3038,3049,3083,3047,3082,3044,3081,3042,3080,3055,3054,3053,3063,3037,3062,3061,3060,3065,3064,331,446, 3036,3035,3034,3052,3051,3050,3041,3040,3039,3059,3058,3057,3105,3107,3106,3045, 3089,3090,3731,3087,3088,3084,3086, 3142,3144,3141,3140,3139,3138,3137,3136, 3147,3148,3145,3146, 3132,3133,3135,3134,3149,3150, 3439,3440,3441,3442,3443,3438,341,1071, 3761, 3450,3452,3451,3444,3445,3447,3446,3448,3449,3760,3759, 3106, 3045, 3758, 3055, 3054, 3056, 3063, 3037, 3064,  3762, 3764, 3765, 3766,3490,1377,1556,1557,1558,2091,2092", "")
            ' Id 1 has no loaded caption. It gets a StringsColumn made from the literal text ID,
            ' and GetColumn maps it to OBRINO_KOPF.ID.
            Addlv(pArrComboByRef, 1, New StringsColumn("ID"), coI)

            ' Ids 2 to 13 are the head's own fields plus the ACL and USERS entries joined to it.
            ' Example: id 5 with caption 62 becomes OBRINO_KOPF.DATUM with format dd.MM.yyyy in
            ' GetColumn and needs no join in GetFrom. Id 6 reads USERS.KURZ and makes GetFrom add
            ' the USERS join.
            Addlv(pArrComboByRef, 2, ColLv("3038"), coI)
            Addlv(pArrComboByRef, 3, ColLv("90"), coI)
            Addlv(pArrComboByRef, 4, ColLv("947"), coI)
            Addlv(pArrComboByRef, 5, ColLv("62"), coI)
            Addlv(pArrComboByRef, 6, ColLv("60"), coI)
            Addlv(pArrComboByRef, 7, ColLv("63"), coI)
            Addlv(pArrComboByRef, 8, ColLv("61"), coI)
            Addlv(pArrComboByRef, 9, ColLv("91"), coI)
            Addlv(pArrComboByRef, 10, ColLv("3020"), coI)
            Addlv(pArrComboByRef, 11, ColLv("2244"), coI)
            Addlv(pArrComboByRef, 12, ColLv("3099"), coI)
            Addlv(pArrComboByRef, 13, ColLv("3098"), coI)

            ' Ids 14 to 21 come in KURZ and LANG pairs of four lookup tables. Both ids of a pair
            ' return the same join text in GetFrom, so choosing 14 and 15 together joins
            ' T_OBRINO_MASSNAHMEN once.
            Addlv(pArrComboByRef, 14, ColLv("3049"), coI)
            Addlv(pArrComboByRef, 15, ColLv("3083"), coI)
            Addlv(pArrComboByRef, 16, ColLv("3047"), coI)
            Addlv(pArrComboByRef, 17, ColLv("3082"), coI)
            Addlv(pArrComboByRef, 18, ColLv("3044"), coI)
            Addlv(pArrComboByRef, 19, ColLv("3081"), coI)
            Addlv(pArrComboByRef, 20, ColLv("3042"), coI)
            Addlv(pArrComboByRef, 21, ColLv("3080"), coI)


            ' Ids 22 to 25 read NUMMER and KURZBEZEICHNUNG of two different ADR rows, under the
            ' aliases ADR_ANSPP and ADR_EINSATZLEITER. Both pairs can therefore be chosen at once
            ' without an alias clash.
            Addlv(pArrComboByRef, 22, ColLv("3107"), coI)
            Addlv(pArrComboByRef, 23, ColLv("3106"), coI)
            Addlv(pArrComboByRef, 24, ColLv("3105"), coI)
            Addlv(pArrComboByRef, 25, ColLv("3045"), coI)

            ' Ids 26 to 29 read OBRINO_KOPF columns directly, so GetFrom adds no join for them.
            ' Ids 26 to 28 are dates formatted dd.MM.yyyy.
            Addlv(pArrComboByRef, 26, ColLv("3055"), coI)
            Addlv(pArrComboByRef, 27, ColLv("3054"), coI)
            Addlv(pArrComboByRef, 28, ColLv("3053"), coI)
            Addlv(pArrComboByRef, 29, ColLv("3063"), coI)

            ' Id 30 reads the head directly. Ids 31 and 32 join T_FWJ through ID_T_FWJ, and id 33
            ' is another direct head column.
            Addlv(pArrComboByRef, 30, ColLv("3037"), coI)
            Addlv(pArrComboByRef, 31, ColLv("331"), coI)
            Addlv(pArrComboByRef, 32, ColLv("446"), coI)
            Addlv(pArrComboByRef, 33, ColLv("3062"), coI)

            ' Ids 34 to 37 are direct head columns. Ids 38 and 39 read the ADR row joined as
            ' ADR_WB through ID_ADR_WALDBESITZER.
            Addlv(pArrComboByRef, 34, ColLv("3061"), coI)
            Addlv(pArrComboByRef, 35, ColLv("3060"), coI)
            Addlv(pArrComboByRef, 36, ColLv("3065"), coI)
            Addlv(pArrComboByRef, 37, ColLv("3064"), coI)
            Addlv(pArrComboByRef, 38, ColLv("3490"), coI)
            Addlv(pArrComboByRef, 39, ColLv("1377"), coI)

            ' Ids 40 to 51 are the head's free fields in groups of three: dates, texts, numbers,
            ' then bits. They are grouped under coD rather than coI. The free numbers get format
            ' 0.00 in GetColumn, so a stored 2.5 shows as 2.50.
            Addlv(pArrComboByRef, 40, ColLv("3052"), coD)
            Addlv(pArrComboByRef, 41, ColLv("3051"), coD)
            Addlv(pArrComboByRef, 42, ColLv("3050"), coD)
            Addlv(pArrComboByRef, 43, ColLv("3036"), coD)
            Addlv(pArrComboByRef, 44, ColLv("3035"), coD)
            Addlv(pArrComboByRef, 45, ColLv("3034"), coD)
            Addlv(pArrComboByRef, 46, ColLv("3041"), coD)
            Addlv(pArrComboByRef, 47, ColLv("3040"), coD)
            Addlv(pArrComboByRef, 48, ColLv("3039"), coD)
            Addlv(pArrComboByRef, 49, ColLv("3059"), coD)
            Addlv(pArrComboByRef, 50, ColLv("3058"), coD)
            Addlv(pArrComboByRef, 51, ColLv("3057"), coD)
            ' Ids 71 to 93 read three link tables of the head in blocks of ten. In each block, x1
            ' and x2 are a looked-up value and x3 is the BEMERKUNG of the link row. The block's x0
            ' id is never offered here; GetFrom uses it only as the link-table join that x1 and x2
            ' build on.
            Addlv(pArrComboByRef, 71, ColLv("3089"), coI)
            Addlv(pArrComboByRef, 72, ColLv("3090"), coI)
            Addlv(pArrComboByRef, 73, ColLv("3731"), coI)
            Addlv(pArrComboByRef, 81, ColLv("3087"), coI)
            Addlv(pArrComboByRef, 82, ColLv("3088"), coI)
            Addlv(pArrComboByRef, 83, ColLv("3731"), coI)
            Addlv(pArrComboByRef, 91, ColLv("3084"), coI)
            Addlv(pArrComboByRef, 92, ColLv("3086"), coI)
            Addlv(pArrComboByRef, 93, ColLv("3731"), coI)
            ' Ids 151 to 155 read AUFTRAG_KOPF and its ADR_AUFTRAGGEBER row, reached through the
            ' AUFTRAG_OBRINO_MASSNAHME link that GetFrom joins under id 150. Unlike every other
            ' entry, they take GrUni_AuftragAnfrage as group and an extra True argument.
            Addlv(pArrComboByRef, 151, ColLv("1556"), GrUni_AuftragAnfrage, True)
            Addlv(pArrComboByRef, 152, ColLv("1557"), GrUni_AuftragAnfrage, True)
            Addlv(pArrComboByRef, 153, ColLv("1558"), GrUni_AuftragAnfrage, True)
            Addlv(pArrComboByRef, 154, ColLv("2091"), GrUni_AuftragAnfrage, True)
            Addlv(pArrComboByRef, 155, ColLv("2092"), GrUni_AuftragAnfrage, True)
            ' Käfer
            If pNodeTag = "OBRINO_KAEFER" Then
                Addlv(pArrComboByRef, 301, ColLv("3141"), coF)
                Addlv(pArrComboByRef, 302, ColLv("3140"), coF)
                Addlv(pArrComboByRef, 303, ColLv("3139"), coF)
                Addlv(pArrComboByRef, 304, ColLv("3138"), coF)
                Addlv(pArrComboByRef, 305, ColLv("3137"), coF)
                Addlv(pArrComboByRef, 306, ColLv("3136"), coF)
                Addlv(pArrComboByRef, 307, ColLv("3144"), coF)
                Addlv(pArrComboByRef, 308, ColLv("3142"), coF)
                ' Ids 309 to 312 are KURZ and LANG of two lookups that hang off
                ' OBRINO_PLAN_KAEFER. For them GetFrom first requests the plan-table join through
                ' id 300.
                Addlv(pArrComboByRef, 309, ColLv("3145"), coF)
                Addlv(pArrComboByRef, 310, ColLv("3146"), coF)
                Addlv(pArrComboByRef, 311, ColLv("3147"), coF)
                Addlv(pArrComboByRef, 312, ColLv("3148"), coF)
            End If

            ' Holzeinschlag
            If pNodeTag = "OBRINO_HOLZEINSCHLAG" Then
                Addlv(pArrComboByRef, 401, ColLv("3141"), coH)
                Addlv(pArrComboByRef, 402, ColLv("3140"), coH)
                Addlv(pArrComboByRef, 403, ColLv("3139"), coH)
                Addlv(pArrComboByRef, 404, ColLv("3138"), coH)
                Addlv(pArrComboByRef, 405, ColLv("3137"), coH)
                Addlv(pArrComboByRef, 406, ColLv("3136"), coH)
                Addlv(pArrComboByRef, 407, ColLv("3144"), coH)
                Addlv(pArrComboByRef, 408, ColLv("3142"), coH)
                ' Ids 409 and 410 are text columns of OBRINO_PLAN_HOLZEINSCHLAG, and 411 and 412
                ' are numbers formatted 0.00. Pflege reuses captions 3133 and 3132 for the same
                ' two column names in its own table.
                Addlv(pArrComboByRef, 409, ColLv("3133"), coH)
                Addlv(pArrComboByRef, 410, ColLv("3132"), coH)
                Addlv(pArrComboByRef, 411, ColLv("3135"), coH)
                Addlv(pArrComboByRef, 412, ColLv("3134"), coH)

                ' Ids 413 and 414 read T_NA under the alias HE_T_NA. Captions 3149 and 3150 also
                ' label the Pflege entries 512 and 513, which read the same table as PFLEGE_T_NA.
                Addlv(pArrComboByRef, 413, ColLv("3149"), coH)
                Addlv(pArrComboByRef, 414, ColLv("3150"), coH)
            End If
            ' Pflege
            If pNodeTag = "OBRINO_PFLEGE" Then
                Addlv(pArrComboByRef, 501, ColLv("3141"), coP)
                Addlv(pArrComboByRef, 502, ColLv("3140"), coP)
                Addlv(pArrComboByRef, 503, ColLv("3139"), coP)
                Addlv(pArrComboByRef, 504, ColLv("3138"), coP)
                Addlv(pArrComboByRef, 505, ColLv("3137"), coP)
                Addlv(pArrComboByRef, 506, ColLv("3136"), coP)
                Addlv(pArrComboByRef, 507, ColLv("3144"), coP)
                Addlv(pArrComboByRef, 508, ColLv("3142"), coP)
                Addlv(pArrComboByRef, 509, ColLv("3133"), coP)
                Addlv(pArrComboByRef, 510, ColLv("3132"), coP)

                ' Id 511 is ART of the Pflege plan row. Ids 514 to 518 are KURZ of five T_HOLZART
                ' rows, one per ID_T_HOLZART_HIERACHIE column, each joined under its own alias so
                ' that all five can be chosen together.
                Addlv(pArrComboByRef, 511, ColLv("3438"), coP)
                Addlv(pArrComboByRef, 512, ColLv("3149"), coP)
                Addlv(pArrComboByRef, 513, ColLv("3150"), coP)
                Addlv(pArrComboByRef, 514, ColLv("3439"), coP)
                Addlv(pArrComboByRef, 515, ColLv("3440"), coP)

                Addlv(pArrComboByRef, 516, ColLv("3441"), coP)
                Addlv(pArrComboByRef, 517, ColLv("3442"), coP)
                Addlv(pArrComboByRef, 518, ColLv("3443"), coP)

            End If
            ' Pflanzung
            If pNodeTag = "OBRINO_PFLANZUNG" Then
                Addlv(pArrComboByRef, 601, ColLv("3141"), coW)
                Addlv(pArrComboByRef, 602, ColLv("3140"), coW)
                Addlv(pArrComboByRef, 603, ColLv("3139"), coW)
                Addlv(pArrComboByRef, 604, ColLv("3138"), coW)
                Addlv(pArrComboByRef, 605, ColLv("3137"), coW)
                Addlv(pArrComboByRef, 606, ColLv("3136"), coW)
                Addlv(pArrComboByRef, 607, ColLv("3144"), coW)
                Addlv(pArrComboByRef, 608, ColLv("3142"), coW)
                ' Ids 609 to 611 are the quality and two dates of the planting row. Ids 612 to 617
                ' are KURZ of six lookup tables, each joined under a PFLANZ_ prefixed alias.
                Addlv(pArrComboByRef, 609, ColLv("3450"), coW)
                Addlv(pArrComboByRef, 610, ColLv("3452"), coW)
                Addlv(pArrComboByRef, 611, ColLv("3451"), coW)
                Addlv(pArrComboByRef, 612, ColLv("3444"), coW)
                Addlv(pArrComboByRef, 613, ColLv("3446"), coW)
                Addlv(pArrComboByRef, 614, ColLv("3447"), coW)
                Addlv(pArrComboByRef, 615, ColLv("3448"), coW)
                Addlv(pArrComboByRef, 616, ColLv("3449"), coW)
                Addlv(pArrComboByRef, 617, ColLv("3445"), coW)

            End If

            ' Sonstige Massnahmen 
            If pNodeTag = "OBRINO_SONSTIGES" Then
                Addlv(pArrComboByRef, 701, ColLv("3141"), coS)
                Addlv(pArrComboByRef, 702, ColLv("3140"), coS)
                Addlv(pArrComboByRef, 703, ColLv("3139"), coS)
                Addlv(pArrComboByRef, 704, ColLv("3138"), coS)
                Addlv(pArrComboByRef, 705, ColLv("3137"), coS)
                Addlv(pArrComboByRef, 706, ColLv("3136"), coS)
                Addlv(pArrComboByRef, 707, ColLv("3144"), coS)
                Addlv(pArrComboByRef, 708, ColLv("3142"), coS)
                ' Ids 709 and 710 are KURZ and LANG of T_MASSNAHME under the alias
                ' SONSTIGE_T_MASSNAHME. Entry 710 gets two captions, 341 and 1071, passed as a
                ' StringsColumn array to another form of Addlv.
                Addlv(pArrComboByRef, 709, ColLv("341"), coS)
                Addlv(pArrComboByRef, 710, New StringsColumn() {ColLv("341"), ColLv("1071")}, coS)
            End If
            ' Auftrag
            Addlv(pArrComboByRef, 801, ColLv("3760"), coAA)
            ' Entries from 801 on read the work order head OBRINO_AA_KOPF and its joins, and are
            ' added for every node tag. Ids 809 to 811 reuse the SOLL captions of the plan blocks
            ' but read the summed table T.
            Addlv(pArrComboByRef, 802, ColLv("3056"), coAA)
            Addlv(pArrComboByRef, 803, ColLv("3759"), coAA)
            ' Ids 803 to 806 read four ADR rows of the work order head. Ids 804 and 805 share
            ' captions with 23 and 25 but use the aliases ADR_ANSPP_AA and ADR_EINSATZLEITER_AA,
            ' so head and work order addresses never share a name in one FROM text.
            Addlv(pArrComboByRef, 804, ColLv("3106"), coAA)
            Addlv(pArrComboByRef, 805, ColLv("3045"), coAA)
            Addlv(pArrComboByRef, 806, ColLv("3758"), coAA)
            Addlv(pArrComboByRef, 807, ColLv("3055"), coAA)
            Addlv(pArrComboByRef, 808, ColLv("3054"), coAA)
            Addlv(pArrComboByRef, 809, ColLv("3141"), coAA)
            Addlv(pArrComboByRef, 810, ColLv("3139"), coAA)
            Addlv(pArrComboByRef, 811, ColLv("3137"), coAA)
            ' Ids 812 to 836 reuse the captions of head ids that read the same column names but
            ' point at OBRINO_AA_KOPF in GetColumn. Examples are 812 and 29 for FOERDERUNG, 815
            ' and 10 for DATUM_FREIGABE, 822 and 40 for FREIDATUM1, and 833 and 33 for
            ' VERKEHRSSICHERUNG.
            Addlv(pArrComboByRef, 812, ColLv("3063"), coAA)
            Addlv(pArrComboByRef, 813, ColLv("3037"), coAA)
            Addlv(pArrComboByRef, 814, ColLv("3064"), coAA)
            Addlv(pArrComboByRef, 815, ColLv("3020"), coAA)
            Addlv(pArrComboByRef, 816, ColLv("3099"), coAA)
            Addlv(pArrComboByRef, 817, ColLv("2244"), coAA)
            Addlv(pArrComboByRef, 818, ColLv("3098"), coAA)
            Addlv(pArrComboByRef, 819, ColLv("3036"), coAA)
            Addlv(pArrComboByRef, 820, ColLv("3035"), coAA)
            Addlv(pArrComboByRef, 821, ColLv("3034"), coAA)
            Addlv(pArrComboByRef, 822, ColLv("3052"), coAA)
            Addlv(pArrComboByRef, 823, ColLv("3051"), coAA)
            Addlv(pArrComboByRef, 824, ColLv("3050"), coAA)
            Addlv(pArrComboByRef, 825, ColLv("3041"), coAA)
            Addlv(pArrComboByRef, 826, ColLv("3040"), coAA)
            Addlv(pArrComboByRef, 827, ColLv("3039"), coAA)
            Addlv(pArrComboByRef, 828, ColLv("3059"), coAA)
            Addlv(pArrComboByRef, 829, ColLv("3058"), coAA)
            Addlv(pArrComboByRef, 830, ColLv("3057"), coAA)
            ' Ids 831, 832 and 834 to 836 have captions of their own and read text columns that
            ' only OBRINO_AA_KOPF has.
            Addlv(pArrComboByRef, 831, ColLv("3761"), coAA)
            Addlv(pArrComboByRef, 832, ColLv("3762"), coAA)
            Addlv(pArrComboByRef, 833, ColLv("3062"), coAA)
            Addlv(pArrComboByRef, 834, ColLv("3764"), coAA)
            Addlv(pArrComboByRef, 835, ColLv("3765"), coAA)
            Addlv(pArrComboByRef, 836, ColLv("3766"), coAA)

        End Sub

        ''' <summary>
        ''' Maps an entry number from ComboTypArr to the alias-qualified column the query selects.
        ''' It also sets pstrFormatByRef to a display format: dd.MM.yyyy for dates, 0.00 for masses,
        ''' effort and most numbers, and 0.0000 for areas. The legacy path never sets an aggregate
        ''' and uses pTyp, pAgregate and pInGroupBy only by passing them to Demo_GetColumn. Each
        ''' returned alias must be one that GetFrom brings in for the same id.
        ''' </summary>
        Public Shared Function GetColumn(ByVal pTyp As String, ByVal pId As Integer, ByVal pAgregate As Boolean, ByVal pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String
            Dim col As Dictionary(Of String, String) = C_Loc.LoadColString(0, "1294,1295", "")
            Dim strColName As String = ""
            ' Both ByRef outputs are cleared first, so a caller's earlier values never carry into
            ' this result, and ids without a format come back with an empty one.
            pstrAgregateByRef = ""
            pstrFormatByRef = ""

            ' A non-empty demo result wins. An empty result, or Nothing, which compares equal to
            ' an empty string here, falls through to the legacy Select, so the demo can take over
            ' single ids while the rest keep the mapping below.
            If useNewGenerator Then
                Dim result As Object = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
                If result <> "" Then
                    Return CStr(result)
                End If
            End If

            ' Each result has the form alias.COLUMN. Ids with the prefix OBRINO_KOPF need no join;
            ' every other prefix is an alias that GetFrom joins for the same id. Example: id 23
            ' returns ADR_ANSPP.KURZBEZEICHNUNG, and GetFrom for 23 appends LEFT JOIN ADR
            ' ADR_ANSPP ON ADR_ANSPP.ID = OBRINO_KOPF.ID_ADR_ANSPP.
            Select Case pId

                Case 1
                    strColName = "OBRINO_KOPF.ID"
                    pstrFormatByRef = "0x"
                Case 2 : strColName = "OBRINO_KOPF.NAME"
                ' ACL is joined twice. Ids 3 and 4 use the bare table name and id 9 the alias
                ' ACL_ORG through ID_ACL_ORG, so both can appear in one query.
                Case 3 : strColName = "ACL.KURZ"
                Case 4 : strColName = "ACL.LANG"
                Case 5
                    strColName = "OBRINO_KOPF.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                ' USERS appears under four names, USERS, USERS_AND, USERS_FREIGABE and
                ' USERS_GESPERRT. GetFrom ties each one to a different OBRINO_KOPF column.
                Case 6 : strColName = "USERS.KURZ"
                Case 7
                    strColName = "OBRINO_KOPF.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 8 : strColName = "USERS_AND.KURZ"
                Case 9 : strColName = "ACL_ORG.KURZ"
                Case 10
                    strColName = "OBRINO_KOPF.DATUM_FREIGABE"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 11 : strColName = "USERS_FREIGABE.KURZ"
                Case 12
                    strColName = "OBRINO_KOPF.DATUM_GESPERRT"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 13 : strColName = "USERS_GESPERRT.KURZ"
                Case 14 : strColName = "T_OBRINO_MASSNAHMEN.KURZ"
                Case 15 : strColName = "T_OBRINO_MASSNAHMEN.LANG"
                Case 16 : strColName = "T_OBRINO_DRINGLICHKEIT.KURZ"
                Case 17 : strColName = "T_OBRINO_DRINGLICHKEIT.LANG"
                Case 18 : strColName = "T_OBRINO_MERKMAL.KURZ"
                Case 19 : strColName = "T_OBRINO_MERKMAL.LANG"
                Case 20 : strColName = "T_OBRINO_SCHAEDLING.KURZ"
                Case 21 : strColName = "T_OBRINO_SCHAEDLING.LANG"
                Case 22 : strColName = "ADR_ANSPP.NUMMER"
                Case 23 : strColName = "ADR_ANSPP.KURZBEZEICHNUNG"
                Case 24 : strColName = "ADR_EINSATZLEITER.NUMMER"
                Case 25 : strColName = "ADR_EINSATZLEITER.KURZBEZEICHNUNG"
                Case 26
                    strColName = "OBRINO_KOPF.DATUM_BEGINN"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 27
                    strColName = "OBRINO_KOPF.DATUM_ENDE"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 28
                    strColName = "OBRINO_KOPF.DATUM_TURNUS"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 29 : strColName = "OBRINO_KOPF.FOERDERUNG"
                Case 30 : strColName = "OBRINO_KOPF.FOERDER_NUMMER"
                Case 31 : strColName = "T_FWJ.KURZ"
                Case 32 : strColName = "T_FWJ.LANG"
                Case 33 : strColName = "OBRINO_KOPF.VERKEHRSSICHERUNG"
                Case 34 : strColName = "OBRINO_KOPF.AUSFALLGEFAEHRDUNG"
                Case 35 : strColName = "OBRINO_KOPF.ZUFAELLIGES_EREIGNIS"
                Case 36 : strColName = "OBRINO_KOPF.GEFAHRENLAGE"
                Case 37 : strColName = "OBRINO_KOPF.BEMERKUNG"
                Case 38 : strColName = "ADR_WB.NUMMER"
                Case 39 : strColName = "ADR_WB.KURZBEZEICHNUNG"


                Case 40
                    strColName = "OBRINO_KOPF.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 41
                    strColName = "OBRINO_KOPF.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 42
                    strColName = "OBRINO_KOPF.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 43 : strColName = "OBRINO_KOPF.FREITEXT1"
                Case 44 : strColName = "OBRINO_KOPF.FREITEXT2"
                Case 45 : strColName = "OBRINO_KOPF.FREITEXT3"
                Case 46
                    strColName = "OBRINO_KOPF.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case 47
                    strColName = "OBRINO_KOPF.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case 48
                    strColName = "OBRINO_KOPF.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case 49 : strColName = "OBRINO_KOPF.FREIBIT1"
                Case 50 : strColName = "OBRINO_KOPF.FREIBIT2"
                Case 51 : strColName = "OBRINO_KOPF.FREIBIT3"

                ' Ids 71 to 93 read through a link table joined on ID_OBRINO_KOPF. If a head has
                ' several link rows, the LEFT JOIN yields one result row per link row.
                Case 71 : strColName = "ADR_AUSFUEHRENDE.NUMMER"
                Case 72 : strColName = "ADR_AUSFUEHRENDE.KURZBEZEICHNUNG"
                Case 73 : strColName = "OBRINO_KOPF_AUSFUEHRENDE.BEMERKUNG"
                Case 81 : strColName = "T_OBRINO_VERFAHREN.KURZ"
                Case 82 : strColName = "T_OBRINO_VERFAHREN.LANG"
                Case 83 : strColName = "OBRINO_KOPF_VERFAHREN.BEMERKUNG"
                Case 91 : strColName = "T_OBRINO_WERKZEUG.KURZ"
                Case 92 : strColName = "T_OBRINO_WERKZEUG.LANG"
                Case 93 : strColName = "OBRINO_KOPF_WERKZEUG.BEMERKUNG"
                ' Ids 151 to 155 read AUFTRAG_KOPF and ADR_AUFTRAGGEBER, which GetFrom reaches
                ' through AUFTRAG_OBRINO_MASSNAHME. DATUM_VON and DATUM_BIS get no format here.
                Case 151 : strColName = "AUFTRAG_KOPF.NUMMER"
                Case 152 : strColName = "AUFTRAG_KOPF.NAME"
                Case 153 : strColName = "ADR_AUFTRAGGEBER.KURZBEZEICHNUNG"
                Case 154 : strColName = "AUFTRAG_KOPF.DATUM_VON"
                Case 155 : strColName = "AUFTRAG_KOPF.DATUM_BIS"
                    ' Käfer
                Case 301
                    ' All five plan blocks share this layout and differ only in the table name.
                    ' Masses and effort take two decimals, so 12.5 shows as 12.50, and areas take
                    ' four, so 1.25 shows as 1.2500.
                    strColName = "OBRINO_PLAN_KAEFER.MASSE_SOLL"
                    pstrFormatByRef = "0.00"
                Case 302
                    strColName = "OBRINO_PLAN_KAEFER.MASSE_IST"
                    pstrFormatByRef = "0.00"
                Case 303
                    strColName = "OBRINO_PLAN_KAEFER.FLAECHE_SOLL_FBW"
                    pstrFormatByRef = "0.0000"
                Case 304
                    strColName = "OBRINO_PLAN_KAEFER.FLAECHE_IST_FBW"
                    pstrFormatByRef = "0.0000"
                Case 305
                    strColName = "OBRINO_PLAN_KAEFER.AUFWAND_SOLL"
                    pstrFormatByRef = "0.00"
                Case 306
                    strColName = "OBRINO_PLAN_KAEFER.AUFWAND_IST"
                    pstrFormatByRef = "0.00"
                Case 307 : strColName = "OBRINO_PLAN_KAEFER.BEMERKUNG"
                Case 308 : strColName = "OBRINO_PLAN_KAEFER.NOTIZ"
                Case 309 : strColName = "T_OBRINO_BEFALLSKATEGORIE.KURZ"
                Case 310 : strColName = "T_OBRINO_BEFALLSKATEGORIE.LANG"
                Case 311 : strColName = "T_OBRINO_BEHANDLUNGSMASSNAHME.KURZ"
                Case 312 : strColName = "T_OBRINO_BEHANDLUNGSMASSNAHME.LANG"
                    ' Holzeinschlag
                Case 401
                    strColName = "OBRINO_PLAN_HOLZEINSCHLAG.MASSE_SOLL"
                    pstrFormatByRef = "0.00"
                Case 402
                    strColName = "OBRINO_PLAN_HOLZEINSCHLAG.MASSE_IST"
                    pstrFormatByRef = "0.00"
                Case 403
                    strColName = "OBRINO_PLAN_HOLZEINSCHLAG.FLAECHE_SOLL_FBW"
                    pstrFormatByRef = "0.0000"
                Case 404
                    strColName = "OBRINO_PLAN_HOLZEINSCHLAG.FLAECHE_IST_FBW"
                    pstrFormatByRef = "0.0000"
                Case 405
                    strColName = "OBRINO_PLAN_HOLZEINSCHLAG.AUFWAND_SOLL"
                    pstrFormatByRef = "0.00"
                Case 406
                    strColName = "OBRINO_PLAN_HOLZEINSCHLAG.AUFWAND_IST"
                    pstrFormatByRef = "0.00"
                Case 407 : strColName = "OBRINO_PLAN_HOLZEINSCHLAG.BEMERKUNG"
                Case 408 : strColName = "OBRINO_PLAN_HOLZEINSCHLAG.NOTIZ"
                Case 409 : strColName = "OBRINO_PLAN_HOLZEINSCHLAG.BESTAND"
                Case 410 : strColName = "OBRINO_PLAN_HOLZEINSCHLAG.BESTOCKUNGSZIEL"
                Case 411
                    strColName = "OBRINO_PLAN_HOLZEINSCHLAG.EINREIHUNG"
                    pstrFormatByRef = "0.00"
                Case 412
                    strColName = "OBRINO_PLAN_HOLZEINSCHLAG.EINGRIFF"
                    pstrFormatByRef = "0.00"
                Case 413 : strColName = "HE_T_NA.KURZ"
                Case 414 : strColName = "HE_T_NA.LANG"
                    ' Pflege
                Case 501
                    ' HE_T_NA and PFLEGE_T_NA are two aliases of T_NA. The distinct names keep the
                    ' Holzeinschlag and Pflege joins apart when both appear in one FROM text.
                    strColName = "OBRINO_PLAN_PFLEGE.MASSE_SOLL"
                    pstrFormatByRef = "0.00"
                Case 502
                    strColName = "OBRINO_PLAN_PFLEGE.MASSE_IST"
                    pstrFormatByRef = "0.00"
                Case 503
                    strColName = "OBRINO_PLAN_PFLEGE.FLAECHE_SOLL_FBW"
                    pstrFormatByRef = "0.0000"
                Case 504
                    strColName = "OBRINO_PLAN_PFLEGE.FLAECHE_IST_FBW"
                    pstrFormatByRef = "0.0000"
                Case 505
                    strColName = "OBRINO_PLAN_PFLEGE.AUFWAND_SOLL"
                    pstrFormatByRef = "0.00"
                Case 506
                    strColName = "OBRINO_PLAN_PFLEGE.AUFWAND_IST"
                    pstrFormatByRef = "0.00"
                Case 507 : strColName = "OBRINO_PLAN_PFLEGE.BEMERKUNG"
                Case 508 : strColName = "OBRINO_PLAN_PFLEGE.NOTIZ"
                Case 509 : strColName = "OBRINO_PLAN_PFLEGE.BESTAND"
                Case 510 : strColName = "OBRINO_PLAN_PFLEGE.BESTOCKUNGSZIEL"
                Case 511 : strColName = "OBRINO_PLAN_PFLEGE.ART"
                Case 512 : strColName = "PFLEGE_T_NA.KURZ"
                Case 513 : strColName = "PFLEGE_T_NA.LANG"
                ' These are five aliases of T_HOLZART, one per hierarchy column of
                ' OBRINO_PLAN_PFLEGE, so ids 514 to 518 read five different rows.
                Case 514 : strColName = "PFLEGE_T_HOLZART1.KURZ"
                Case 515 : strColName = "PFLEGE_T_HOLZART2.KURZ"
                Case 516 : strColName = "PFLEGE_T_HOLZART3.KURZ"
                Case 517 : strColName = "PFLEGE_T_HOLZART4.KURZ"
                Case 518 : strColName = "PFLEGE_T_HOLZART5.KURZ"
                    ' Pflanzung
                Case 601
                    strColName = "OBRINO_PLAN_PFLANZUNG.MASSE_SOLL"
                    pstrFormatByRef = "0.00"
                Case 602
                    strColName = "OBRINO_PLAN_PFLANZUNG.MASSE_IST"
                    pstrFormatByRef = "0.00"
                Case 603
                    strColName = "OBRINO_PLAN_PFLANZUNG.FLAECHE_SOLL_FBW"
                    pstrFormatByRef = "0.0000"
                Case 604
                    strColName = "OBRINO_PLAN_PFLANZUNG.FLAECHE_IST_FBW"
                    pstrFormatByRef = "0.0000"
                Case 605
                    strColName = "OBRINO_PLAN_PFLANZUNG.AUFWAND_SOLL"
                    pstrFormatByRef = "0.00"
                Case 606
                    strColName = "OBRINO_PLAN_PFLANZUNG.AUFWAND_IST"
                    pstrFormatByRef = "0.00"
                Case 607 : strColName = "OBRINO_PLAN_PFLANZUNG.BEMERKUNG"
                Case 608 : strColName = "OBRINO_PLAN_PFLANZUNG.NOTIZ"
                Case 609 : strColName = "OBRINO_PLAN_PFLANZUNG.QUALITAET"
                Case 610
                    strColName = "OBRINO_PLAN_PFLANZUNG.DATUM_LIEFERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 611
                    strColName = "OBRINO_PLAN_PFLANZUNG.DATUM_PFLANZUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                ' Each PFLANZ_ alias stands for the table of the same name without the prefix.
                ' GetFrom joins it on the matching ID_ column of OBRINO_PLAN_PFLANZUNG.
                Case 612 : strColName = "PFLANZ_T_OBRINO_PFLANZSCHUTZ.KURZ"
                Case 613 : strColName = "PFLANZ_T_OBRINO_PFLANZVERBISS.KURZ"
                Case 614 : strColName = "PFLANZ_T_OBRINO_PFLANZVERFAHREN.KURZ"
                Case 615 : strColName = "PFLANZ_T_OBRINO_PFLANZPFLEGESTAND.KURZ"
                Case 616 : strColName = "PFLANZ_T_OBRINO_PFLANZZUSATZ.KURZ"
                Case 617 : strColName = "PFLANZ_T_OBRINO_PFLANZARBEITSSTAND.KURZ"
                    ' Sonstiges
                Case 701
                    strColName = "OBRINO_PLAN_SONSTIGE.MASSE_SOLL"
                    pstrFormatByRef = "0.00"
                Case 702
                    strColName = "OBRINO_PLAN_SONSTIGE.MASSE_IST"
                    pstrFormatByRef = "0.00"
                Case 703
                    strColName = "OBRINO_PLAN_SONSTIGE.FLAECHE_SOLL_FBW"
                    pstrFormatByRef = "0.0000"
                Case 704
                    strColName = "OBRINO_PLAN_SONSTIGE.FLAECHE_IST_FBW"
                    pstrFormatByRef = "0.0000"
                Case 705
                    strColName = "OBRINO_PLAN_SONSTIGE.AUFWAND_SOLL"
                    pstrFormatByRef = "0.00"
                Case 706
                    strColName = "OBRINO_PLAN_SONSTIGE.AUFWAND_IST"
                    pstrFormatByRef = "0.00"
                Case 707 : strColName = "OBRINO_PLAN_SONSTIGE.BEMERKUNG"
                Case 708 : strColName = "OBRINO_PLAN_SONSTIGE.NOTIZ"
                Case 709 : strColName = "SONSTIGE_T_MASSNAHME.KURZ"
                Case 710 : strColName = "SONSTIGE_T_MASSNAHME.LANG"
                ' Auftrag
                Case 801 : strColName = "OBRINO_AA_KOPF.NAME"
                Case 802 : strColName = "OBRINO_AA_KOPF.DATUM"
                Case 803 : strColName = "ADR_AUFTRAG.KURZBEZEICHNUNG"
                ' The _AA suffix keeps these ADR and USERS joins apart from the head's ADR_ANSPP,
                ' ADR_EINSATZLEITER, USERS_FREIGABE and USERS_GESPERRT.
                Case 804 : strColName = "ADR_ANSPP_AA.KURZBEZEICHNUNG"
                Case 805 : strColName = "ADR_EINSATZLEITER_AA.KURZBEZEICHNUNG"
                Case 806 : strColName = "ADR_KOORDINATOR.KURZBEZEICHNUNG"
                Case 807
                    strColName = "OBRINO_AA_KOPF.DATUM_BEGINN"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 808
                    strColName = "OBRINO_AA_KOPF.DATUM_ENDE"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 809
                    ' T is the derived table GetFrom builds for ids 809 to 811. These are sums
                    ' over all five plan tables, not columns of OBRINO_AA_KOPF.
                    strColName = "T.MASSE_SOLL"
                    pstrFormatByRef = "0.00"
                Case 810
                    strColName = "T.FLAECHE_SOLL_FBW"
                    pstrFormatByRef = "0.0000"
                Case 811
                    strColName = "T.AUFWAND_SOLL"
                    pstrFormatByRef = "0.00"
                Case 812 : strColName = "OBRINO_AA_KOPF.FOERDERUNG"
                Case 813 : strColName = "OBRINO_AA_KOPF.FOERDER_NUMMER"
                Case 814 : strColName = "OBRINO_AA_KOPF.BEMERKUNG"
                Case 815
                    strColName = "OBRINO_AA_KOPF.DATUM_FREIGABE"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 816
                    strColName = "OBRINO_AA_KOPF.DATUM_GESPERRT"
                    pstrFormatByRef = "dd.MM.yyyy"
                ' Own alias, joined in GetFrom through OBRINO_AA_KOPF.ID_USERS_FREIGABE.
                Case 817 : strColName = "USERS_FREIGABE_AA.KURZ"
                Case 818 : strColName = "USERS_GESPERRT_AA.KURZ"
                Case 819 : strColName = "OBRINO_AA_KOPF.FREITEXT1"
                Case 820 : strColName = "OBRINO_AA_KOPF.FREITEXT2"
                Case 821 : strColName = "OBRINO_AA_KOPF.FREITEXT3"
                Case 822
                    strColName = "OBRINO_AA_KOPF.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 823
                    strColName = "OBRINO_AA_KOPF.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 824
                    strColName = "OBRINO_AA_KOPF.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 825 : strColName = "OBRINO_AA_KOPF.FREINUM1"
                Case 826 : strColName = "OBRINO_AA_KOPF.FREINUM2"
                Case 827 : strColName = "OBRINO_AA_KOPF.FREINUM3"
                Case 828 : strColName = "OBRINO_AA_KOPF.FREIBIT1"
                Case 829 : strColName = "OBRINO_AA_KOPF.FREIBIT2"
                Case 830 : strColName = "OBRINO_AA_KOPF.FREIBIT3"
                Case 831 : strColName = "OBRINO_AA_KOPF.AUSFUEHRUNG"
                Case 832 : strColName = "OBRINO_AA_KOPF.DURCHFUEHRUNGSHINWEIS"
                Case 833 : strColName = "OBRINO_AA_KOPF.VERKEHRSSICHERUNG"
                Case 834 : strColName = "OBRINO_AA_KOPF.SONSTIGES"
                Case 835 : strColName = "OBRINO_AA_KOPF.RETTUNGSPUNKTE"
                Case 836 : strColName = "OBRINO_AA_KOPF.RETTUNGSKETTE"
            End Select
            ' Returns an empty string for any id without a case, such as 52 to 70 or a join-only
            ' id like 300. In the legacy path the format and aggregate are then empty too.
            Return strColName
        End Function
        ''' <summary>
        ''' Returns the FROM text with the join that pId needs appended once to pStrFrom. Ids that
        ''' read OBRINO_KOPF directly have no case here. They return pStrFrom unchanged, or OBRINO_KOPF
        ''' when it is empty. pBasicTableByRef is set to OBRINO_KOPF before the demo call.
        ''' </summary>
        Public Shared Function GetFrom(ByVal pTyp As String, ByVal pId As Integer, ByVal pStrFrom As String, ByRef pBasicTableByRef As String) As String
            Dim blnWithFrom As Boolean
            Dim strResult As String
            Dim strTableName As String = ""
            pBasicTableByRef = "OBRINO_KOPF"

            ' A non-empty demo join text is returned as it stands. An empty one, or Nothing, which
            ' compares equal to an empty string, falls back to the Select below, with
            ' pBasicTableByRef as the demo left it.
            If useNewGenerator Then
                Dim result As String = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
                If result <> "" Then
                    Return result
                End If
            End If

            ' Every ON clause below names OBRINO_KOPF or an alias that a parent case joins. The
            ' base table therefore has to start the FROM text, and parent joins have to come
            ' before their children.
            Select Case pId
                Case 3, 4
                    strTableName = " LEFT JOIN ACL  ON ACL.ID = OBRINO_KOPF.ID_ACL "
                Case 6
                    strTableName = " LEFT JOIN USERS ON USERS.ID = OBRINO_KOPF.ID_USERS "
                Case 8
                    ' Each head user column gets its own alias. Id 6 already uses the bare name
                    ' USERS, so these aliases let all four user joins sit in one FROM text.
                    strTableName = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = OBRINO_KOPF.ID_USERS_ANDERUNG "
                Case 9
                    strTableName = " LEFT JOIN ACL ACL_ORG  ON ACL_ORG.ID = OBRINO_KOPF.ID_ACL_ORG "
                ' Id 817 reads the release user of the work order head under its own alias, so it
                ' and id 11 can be chosen together.
                Case 11
                    strTableName = " LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = OBRINO_KOPF.ID_USERS_FREIGABE "
                Case 13
                    strTableName = " LEFT JOIN USERS USERS_GESPERRT ON USERS_GESPERRT.ID = OBRINO_KOPF.ID_USERS_GESPERRT "
                Case 14, 15
                    strTableName = " LEFT JOIN T_OBRINO_MASSNAHMEN On T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN "
                Case 16, 17
                    strTableName = " LEFT JOIN T_OBRINO_DRINGLICHKEIT On T_OBRINO_DRINGLICHKEIT.ID = OBRINO_KOPF.ID_T_OBRINO_DRINGLICHKEIT "
                Case 18, 19
                    strTableName = " LEFT JOIN T_OBRINO_MERKMAL On T_OBRINO_MERKMAL.ID = OBRINO_KOPF.ID_T_OBRINO_MERKMAL "
                Case 20, 21
                    strTableName = " LEFT JOIN T_OBRINO_SCHAEDLING On T_OBRINO_SCHAEDLING.ID = OBRINO_KOPF.ID_T_OBRINO_SCHAEDLING "
                Case 22, 23
                    ' The ADR table is joined under a separate alias for each address column:
                    ' ADR_ANSPP, ADR_EINSATZLEITER and ADR_WB here, and more in the later cases.
                    strTableName = " LEFT JOIN ADR ADR_ANSPP ON ADR_ANSPP.ID = OBRINO_KOPF.ID_ADR_ANSPP "
                Case 24, 25
                    strTableName = " LEFT JOIN ADR ADR_EINSATZLEITER ON ADR_EINSATZLEITER.ID = OBRINO_KOPF.ID_ADR_EINSATZLEITER "
                Case 31, 32
                    strTableName = " LEFT JOIN T_FWJ ON T_FWJ.ID = OBRINO_KOPF.ID_T_FWJ "

                Case 38, 39
                    strTableName = " LEFT JOIN ADR ADR_WB ON ADR_WB.ID = OBRINO_KOPF.ID_ADR_WALDBESITZER"
                ' Ids 70 and 73 share this text. Id 73 reads the BEMERKUNG of the link row
                ' directly, and id 70 is not offered by ComboTypArr but is the id that 71 and 72
                ' request.
                Case 70, 73
                    strTableName = " LEFT JOIN OBRINO_KOPF_AUSFUEHRENDE On OBRINO_KOPF_AUSFUEHRENDE.ID_OBRINO_KOPF =  OBRINO_KOPF.ID "
                Case 71, 72
                    ' The ON clause below refers to OBRINO_KOPF_AUSFUEHRENDE, which only the id-70
                    ' join brings in. So pStrFrom is rebuilt from that request first, and this
                    ' join is appended after it. Dropping the call or swapping the two steps
                    ' leaves the alias unknown where it is used. Cases 81/82 with 80 and 91/92
                    ' with 90 follow the same rule.
                    pStrFrom = C_GenOld.GetFrom(pTyp, 70, pStrFrom)
                    strTableName = " LEFT JOIN ADR ADR_AUSFUEHRENDE ON ADR_AUSFUEHRENDE.ID = OBRINO_KOPF_AUSFUEHRENDE.ID_ADR_AUSFUEHRENDE "
                ' This follows the same scheme as 70 to 73, for OBRINO_KOPF_VERFAHREN and its
                ' lookup T_OBRINO_VERFAHREN.
                Case 80, 83
                    strTableName = " LEFT JOIN OBRINO_KOPF_VERFAHREN On OBRINO_KOPF_VERFAHREN.ID_OBRINO_KOPF =  OBRINO_KOPF.ID "
                Case 81, 82
                    pStrFrom = C_GenOld.GetFrom(pTyp, 80, pStrFrom)
                    strTableName = " LEFT JOIN T_OBRINO_VERFAHREN ON T_OBRINO_VERFAHREN.ID = OBRINO_KOPF_VERFAHREN.ID_T_OBRINO_VERFAHREN "
                ' This follows the same scheme again, for OBRINO_KOPF_WERKZEUG and its lookup
                ' T_OBRINO_WERKZEUG.
                Case 90, 93
                    strTableName = " LEFT JOIN OBRINO_KOPF_WERKZEUG On OBRINO_KOPF_WERKZEUG.ID_OBRINO_KOPF =  OBRINO_KOPF.ID "
                Case 91, 92
                    pStrFrom = C_GenOld.GetFrom(pTyp, 90, pStrFrom)
                    strTableName = " LEFT JOIN T_OBRINO_WERKZEUG ON T_OBRINO_WERKZEUG.ID = OBRINO_KOPF_WERKZEUG.ID_T_OBRINO_WERKZEUG "
                ' Id 150 is not offered by ComboTypArr. In the shown code it is requested by the
                ' chained calls of 151 to 155.
                Case 150
                    strTableName = " LEFT JOIN AUFTRAG_OBRINO_MASSNAHME On AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF =  OBRINO_KOPF.ID "
                ' The four AUFTRAG_KOPF columns share one join text, so choosing several of them
                ' appends it once.
                Case 151, 152, 154, 155
                    pStrFrom = C_GenOld.GetFrom(pTyp, 150, pStrFrom)
                    strTableName = " LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF "
                Case 153
                    ' Id 153 chains to 151, which in turn chains to 150. The text therefore ends
                    ' with AUFTRAG_OBRINO_MASSNAHME, AUFTRAG_KOPF and ADR_AUFTRAGGEBER in that order,
                    ' each ON clause using the alias joined just before it.
                    pStrFrom = C_GenOld.GetFrom(pTyp, 151, pStrFrom)
                    strTableName = " LEFT JOIN ADR ADR_AUFTRAGGEBER ON ADR_AUFTRAGGEBER.ID = AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER"
                    ' Käfer
                Case 300, 301, 302, 303, 304, 305, 306, 307, 308
                    strTableName = " LEFT JOIN OBRINO_PLAN_KAEFER ON OBRINO_PLAN_KAEFER.ID_OBRINO_KOPF = OBRINO_KOPF.ID "
                ' Both Käfer lookups hang off OBRINO_PLAN_KAEFER, so each first requests id 300
                ' and then adds its own table.
                Case 309, 310
                    pStrFrom = C_GenOld.GetFrom(pTyp, 300, pStrFrom)
                    strTableName = " LEFT JOIN T_OBRINO_BEFALLSKATEGORIE ON T_OBRINO_BEFALLSKATEGORIE.ID= OBRINO_PLAN_KAEFER.ID_T_OBRINO_BEFALLSKATEGORIE "
                Case 311, 312
                    pStrFrom = C_GenOld.GetFrom(pTyp, 300, pStrFrom)
                    strTableName = " LEFT JOIN T_OBRINO_BEHANDLUNGSMASSNAHME ON T_OBRINO_BEHANDLUNGSMASSNAHME.ID= OBRINO_PLAN_KAEFER.ID_T_OBRINO_BEHANDLUNGSMASSNAHME "
                    ' Holzeinschlag
                Case 400, 401, 402, 403, 404, 405, 406, 407, 408, 409, 410, 411, 412
                    strTableName = " LEFT JOIN OBRINO_PLAN_HOLZEINSCHLAG ON OBRINO_PLAN_HOLZEINSCHLAG.ID_OBRINO_KOPF = OBRINO_KOPF.ID "
                Case 413, 414
                    pStrFrom = C_GenOld.GetFrom(pTyp, 400, pStrFrom)
                    strTableName = " LEFT JOIN T_NA HE_T_NA ON HE_T_NA.ID= OBRINO_PLAN_HOLZEINSCHLAG.ID_T_NA "
                    ' Pflege
                Case 500, 501, 502, 503, 504, 505, 506, 507, 508, 509, 510, 511
                    strTableName = " LEFT JOIN OBRINO_PLAN_PFLEGE ON OBRINO_PLAN_PFLEGE.ID_OBRINO_KOPF = OBRINO_KOPF.ID "
                Case 512, 513
                    pStrFrom = C_GenOld.GetFrom(pTyp, 500, pStrFrom)
                    strTableName = " LEFT JOIN T_NA PFLEGE_T_NA ON PFLEGE_T_NA.ID= OBRINO_PLAN_PFLEGE.ID_T_NA "
                Case 514
                    pStrFrom = C_GenOld.GetFrom(pTyp, 500, pStrFrom)
                    strTableName = " LEFT JOIN T_HOLZART PFLEGE_T_HOLZART1 ON PFLEGE_T_HOLZART1.ID= OBRINO_PLAN_PFLEGE.ID_T_HOLZART_HIERACHIE1 "
                Case 515
                    pStrFrom = C_GenOld.GetFrom(pTyp, 500, pStrFrom)
                    strTableName = " LEFT JOIN T_HOLZART PFLEGE_T_HOLZART2 ON PFLEGE_T_HOLZART2.ID= OBRINO_PLAN_PFLEGE.ID_T_HOLZART_HIERACHIE2 "
                Case 516
                    pStrFrom = C_GenOld.GetFrom(pTyp, 500, pStrFrom)
                    strTableName = " LEFT JOIN T_HOLZART PFLEGE_T_HOLZART3 ON PFLEGE_T_HOLZART3.ID= OBRINO_PLAN_PFLEGE.ID_T_HOLZART_HIERACHIE3 "
                Case 517
                    pStrFrom = C_GenOld.GetFrom(pTyp, 500, pStrFrom)
                    strTableName = " LEFT JOIN T_HOLZART PFLEGE_T_HOLZART4 ON PFLEGE_T_HOLZART4.ID= OBRINO_PLAN_PFLEGE.ID_T_HOLZART_HIERACHIE4 "
                Case 518
                    pStrFrom = C_GenOld.GetFrom(pTyp, 500, pStrFrom)
                    strTableName = " LEFT JOIN T_HOLZART PFLEGE_T_HOLZART5 ON PFLEGE_T_HOLZART5.ID= OBRINO_PLAN_PFLEGE.ID_T_HOLZART_HIERACHIE5 "
                    ' Pflanzung
                Case 600, 601, 602, 603, 604, 605, 606, 607, 608, 609, 610, 611
                    strTableName = " LEFT JOIN OBRINO_PLAN_PFLANZUNG ON OBRINO_PLAN_PFLANZUNG.ID_OBRINO_KOPF = OBRINO_KOPF.ID "
                Case 612
                    pStrFrom = C_GenOld.GetFrom(pTyp, 600, pStrFrom)
                    strTableName = " LEFT JOIN T_OBRINO_PFLANZSCHUTZ PFLANZ_T_OBRINO_PFLANZSCHUTZ ON PFLANZ_T_OBRINO_PFLANZSCHUTZ.ID= OBRINO_PLAN_PFLANZUNG.ID_T_OBRINO_PFLANZSCHUTZ "
                Case 613
                    pStrFrom = C_GenOld.GetFrom(pTyp, 600, pStrFrom)
                    strTableName = " LEFT JOIN T_OBRINO_PFLANZVERBISS PFLANZ_T_OBRINO_PFLANZVERBISS ON PFLANZ_T_OBRINO_PFLANZVERBISS.ID= OBRINO_PLAN_PFLANZUNG.ID_T_OBRINO_PFLANZVERBISS "
                Case 614
                    pStrFrom = C_GenOld.GetFrom(pTyp, 600, pStrFrom)
                    strTableName = " LEFT JOIN T_OBRINO_PFLANZVERFAHREN PFLANZ_T_OBRINO_PFLANZVERFAHREN ON PFLANZ_T_OBRINO_PFLANZVERFAHREN.ID= OBRINO_PLAN_PFLANZUNG.ID_T_OBRINO_PFLANZVERFAHREN "
                Case 615
                    pStrFrom = C_GenOld.GetFrom(pTyp, 600, pStrFrom)
                    strTableName = " LEFT JOIN T_OBRINO_PFLANZPFLEGESTAND PFLANZ_T_OBRINO_PFLANZPFLEGESTAND ON PFLANZ_T_OBRINO_PFLANZPFLEGESTAND.ID= OBRINO_PLAN_PFLANZUNG.ID_T_OBRINO_PFLANZPFLEGESTAND "
                Case 616
                    pStrFrom = C_GenOld.GetFrom(pTyp, 600, pStrFrom)
                    strTableName = " LEFT JOIN T_OBRINO_PFLANZZUSATZ PFLANZ_T_OBRINO_PFLANZZUSATZ ON PFLANZ_T_OBRINO_PFLANZZUSATZ.ID= OBRINO_PLAN_PFLANZUNG.ID_T_OBRINO_PFLANZZUSATZ "
                Case 617
                    pStrFrom = C_GenOld.GetFrom(pTyp, 600, pStrFrom)
                    strTableName = " LEFT JOIN T_OBRINO_PFLANZARBEITSSTAND PFLANZ_T_OBRINO_PFLANZARBEITSSTAND ON PFLANZ_T_OBRINO_PFLANZARBEITSSTAND.ID= OBRINO_PLAN_PFLANZUNG.ID_T_OBRINO_PFLANZARBEITSSTAND "
                    ' Sonstiges
                Case 700, 701, 702, 703, 704, 705, 706, 707, 708
                    strTableName = " LEFT JOIN OBRINO_PLAN_SONSTIGE ON OBRINO_PLAN_SONSTIGE.ID_OBRINO_KOPF = OBRINO_KOPF.ID "
                Case 709, 710
                    pStrFrom = C_GenOld.GetFrom(pTyp, 700, pStrFrom)
                    strTableName = " LEFT JOIN T_MASSNAHME SONSTIGE_T_MASSNAHME ON SONSTIGE_T_MASSNAHME.ID= OBRINO_PLAN_SONSTIGE.ID_T_MASSNAHME "
                    ' Auftrag 
                Case 800, 801, 802, 807, 808, 812, 813, 814, 815, 816, 819, 820, 821, 822, 823, 824, 825, 826, 827, 828, 829, 830, 831, 832, 833, 834, 835, 836
                    strTableName = " LEFT JOIN OBRINO_AA_KOPF ON OBRINO_AA_KOPF.ID_OBRINO_KOPF = OBRINO_KOPF.ID "
                ' The four ADR aliases differ, so 803 to 806 can all be chosen together. Each adds
                ' its own join after the 800 request.
                Case 803
                    pStrFrom = C_GenOld.GetFrom(pTyp, 800, pStrFrom)
                    strTableName = " LEFT JOIN ADR ADR_AUFTRAG ON ADR_AUFTRAG.ID = OBRINO_AA_KOPF.ID_ADR_AUFTRAGNEHMER "
                Case 804
                    pStrFrom = C_GenOld.GetFrom(pTyp, 800, pStrFrom)
                    strTableName = " LEFT JOIN ADR ADR_ANSPP_AA ON ADR_ANSPP_AA.ID = OBRINO_AA_KOPF.ID_ADR_ANSPP "
                Case 805
                    pStrFrom = C_GenOld.GetFrom(pTyp, 800, pStrFrom)
                    strTableName = " LEFT JOIN ADR ADR_EINSATZLEITER_AA ON ADR_EINSATZLEITER_AA.ID = OBRINO_AA_KOPF.ID_ADR_EINSATZLEITER "
                Case 806
                    pStrFrom = C_GenOld.GetFrom(pTyp, 800, pStrFrom)
                    strTableName = "  LEFT JOIN ADR ADR_KOORDINATOR ON ADR_KOORDINATOR.ID = OBRINO_AA_KOPF.ID_ADR_KOORDINATOR "
                Case 817
                    pStrFrom = C_GenOld.GetFrom(pTyp, 800, pStrFrom)
                    strTableName = " LEFT JOIN USERS USERS_FREIGABE_AA ON USERS_FREIGABE_AA.ID = OBRINO_AA_KOPF.ID_USERS_FREIGABE "
                Case 818
                    pStrFrom = C_GenOld.GetFrom(pTyp, 800, pStrFrom)
                    strTableName = " LEFT JOIN USERS USERS_GESPERRT_AA ON USERS_GESPERRT_AA.ID = OBRINO_AA_KOPF.ID_USERS_GESPERRT "
                ' Ids 809 to 811 share one identical join text, so choosing two or three of them
                ' still joins T only once. T is built from five per-table sums grouped by
                ' ID_OBRINO_KOPF and combined with UNION ALL. M is summed again per head, so a head
                ' with rows in two plan tables joins one T row. Example: OBRINO_PLAN_HOLZEINSCHLAG
                ' MASSE_SOLL totals of 10 and OBRINO_PLAN_PFLEGE totals of 3 for one head give one
                ' row of 13. T hangs off OBRINO_KOPF.ID, so these columns need neither
                ' the 800 join nor any plan-table join. The tabs and line breaks only shape the
                ' SQL, but they are part of the text the InStr check compares.
                Case 809, 810, 811 ' die Summen sind hier versuchsweise !!! aufgenommen, sie koennen dann in getColumn auskommentiert werden
                    strTableName = " " & vbCrLf &
                        vbTab & "            LEFT JOIN (select ID_OBRINO_KOPF, SUM(MASSE_SOLL) MASSE_SOLL, SUM(FLAECHE_SOLL_FBW) FLAECHE_SOLL_FBW, SUM(AUFWAND_SOLL) AUFWAND_SOLL from (" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "SELECT ID_OBRINO_KOPF, SUM(MASSE_SOLL) MASSE_SOLL,SUM( FLAECHE_SOLL_FBW) FLAECHE_SOLL_FBW, SUM(AUFWAND_SOLL) AUFWAND_SOLL FROM OBRINO_PLAN_HOLZEINSCHLAG GROUP BY ID_OBRINO_KOPF" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "union all" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "SELECT ID_OBRINO_KOPF, SUM(MASSE_SOLL) MASSE_SOLL,SUM( FLAECHE_SOLL_FBW) FLAECHE_SOLL_FBW, SUM(AUFWAND_SOLL) AUFWAND_SOLL FROM OBRINO_PLAN_KAEFER GROUP BY ID_OBRINO_KOPF" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "union all" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "SELECT ID_OBRINO_KOPF, SUM(MASSE_SOLL) MASSE_SOLL,SUM( FLAECHE_SOLL_FBW) FLAECHE_SOLL_FBW, SUM(AUFWAND_SOLL) AUFWAND_SOLL FROM OBRINO_PLAN_PFLANZUNG GROUP BY ID_OBRINO_KOPF" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "union all" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "SELECT ID_OBRINO_KOPF, SUM(MASSE_SOLL) MASSE_SOLL,SUM( FLAECHE_SOLL_FBW) FLAECHE_SOLL_FBW, SUM(AUFWAND_SOLL) AUFWAND_SOLL FROM OBRINO_PLAN_PFLEGE GROUP BY ID_OBRINO_KOPF" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "union all" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "SELECT ID_OBRINO_KOPF, SUM(MASSE_SOLL) MASSE_SOLL,SUM( FLAECHE_SOLL_FBW) FLAECHE_SOLL_FBW, SUM(AUFWAND_SOLL) AUFWAND_SOLL FROM OBRINO_PLAN_SONSTIGE GROUP BY ID_OBRINO_KOPF" & vbTab & vbTab & vbTab & vbCrLf &
                        vbTab & vbTab & vbTab & "    ) M GROUP BY ID_OBRINO_KOPF" & vbCrLf &
                        vbTab & vbTab & "        ) T ON T.ID_OBRINO_KOPF = OBRINO_KOPF.ID "

            End Select
            ' insgesamt den ersten Namen aller Tabellen nehmen 
            If pStrFrom = "" Then
                pStrFrom = pBasicTableByRef
            End If
            If blnWithFrom Then
                strResult = " FROM " & pStrFrom & IIf(InStr(pStrFrom, strTableName) = 0, strTableName, "")
            Else
                ' A join is appended only when its exact text is not already in pStrFrom, so each
                ' alias appears once even when several chosen columns need it. Example: id 6 on an
                ' empty pStrFrom gives "OBRINO_KOPF LEFT JOIN USERS ON USERS.ID = OBRINO_KOPF.ID_USERS
                ' ". Passing that back with id 6 returns it unchanged. For ids with no join case,
                ' strTableName is empty and pStrFrom comes back as it is. Because the match is on
                ' exact text, two ids sharing a join must build it character for character alike,
                ' spaces included.
                strResult = pStrFrom & If(InStr(pStrFrom, strTableName) = 0, strTableName, "")
            End If
            Return strResult
        End Function

    End Class
End Namespace
