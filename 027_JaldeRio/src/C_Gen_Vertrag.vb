''' <summary>
''' Defines the contract query module: a catalogue of numbered grid columns over VERTRAG_KOPF, each
''' with an SQL expression, an optional JOIN, caption ids, a caption group, a display format, an
''' optional aggregate and a rule for the tree nodes it shows in. CreateGenerator registers every
''' column with a ModuleBuilder and passes the result to the private constructor, which makes that
''' shared factory the only route to an instance. GetMainFromWhere turns the selected node tag into
''' the base FROM and WHERE text and appends the ACL restriction. GetDefaultColumnIds names the
''' columns shown first, and GetPreviewConfig arranges column ids into preview sections. Column ids
''' are the shared key among these methods and the DependsOn links, so they must stay stable.
''' </summary>
Public Class C_Gen_Vertrag
    Inherits GenModule
    ''' <summary>
    ''' Two localized texts, keyed "1294" and "1295", are loaded once for the class. They are
    ''' spliced as quoted literals into the CASE expressions of columns 46, 51 and 187. Because that
    ''' SQL text is assembled when CreateGenerator runs, those columns keep the texts as they were
    ''' loaded at that time.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1294,1295", "")

    ''' <summary>
    ''' The constructor is private, so instances come only from CreateGenerator. Its BuildAs
    ''' callback passes the module type, the base table and the finished column dictionary, and this
    ''' constructor hands them unchanged to GenModule.
    ''' </summary>
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    ''' <summary>
    ''' Returns the same three ids for every node, because the tag parameter is not read. Column 2
    ''' is the contract number and column 14 the contract date. Column 22 is the customer short
    ''' name, and it also carries the ADR join. A new list is built on each call, so a caller can
    ''' change it without affecting later calls.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {2, 14, 22}
    End Function

    ''' <summary>
    ''' Returns a tuple of FROM text and WHERE text for the grid of one tree node. Each of the three
    ''' branches sets a non-empty condition, and the ACL fragment is appended after it. The WHERE
    ''' item therefore always begins with the node condition.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        Dim fromSQL As String = GetFromSQL(0, BaseTable)
        Dim whereSQL As String = ""
        ' Column 25 is the column whose join attaches T_KAT_ADRESS. The KVIZ branch and the
        ' fallback branch both filter on T_KAT_ADRESS, so the FROM text built from this column has
        ' to supply that table.
        fromSQL = GetFromSQL(25, "")
        ' In the TA_VERTRAG node, a contract is listed only when DATUM_FREIGABE is set and
        ' DATUM_ABGESCHLOSSEN is still empty.
        If pNodeTag = "TA_VERTRAG" Then
            whereSQL = "VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS  NULL AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL"
        ElseIf pNodeTag = "KVIZ" Then
            whereSQL = "ISNULL(T_KAT_ADRESS.IST_WALDBESITZER,0) = 0 AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL"
        Else
            ' Any other tag is read as a 13-character prefix followed by a category type, and
            ' everything from character 14 onward is compared with T_KAT_ADRESS.TYP. For example,
            ' a 16-character tag compares its last 3 characters. Single quotes are doubled before
            ' the value goes between quotes, so a quote in the tag stays inside the literal.
            whereSQL = "T_KAT_ADRESS.TYP = '" & Replace(Mid(pNodeTag, 14), "'", "''") & "'"
        End If
        ' The ACL fragment is concatenated directly after the node condition with no separator
        ' added here. Any joining operator therefore has to come from what GetWhereACLAdd returns
        ' for the base table and ACL id.
        whereSQL += C_SqlDataSource.GetWhereACLAdd(BaseTable, pId_ACL)
        Return (fromSQL, whereSQL)
    End Function


    ''' <summary>
    ''' Builds the whole column catalogue and returns a new generator. Each AddColumn chain ends in
    ''' Build, which registers the column under its integer id. DependsOn, GetDefaultColumnIds and
    ''' GetPreviewConfig all refer to these ids, so renumbering a column means updating every one of
    ''' those references. Ids do not have to be contiguous, and a column may depend on one declared
    ''' later, as column 44 does on column 130.
    ''' </summary>
    Public Shared Function CreateGenerator() As C_Gen_Vertrag
        ' The two arguments are the module type and the base table that BuildAs later passes to
        ' the constructor. GetMainFromWhere uses this base table for the ACL filter.
        Dim b As New ModuleBuilder("VERTRAG", "VERTRAG_KOPF")
        ' Column Groups
        Dim GrVertrag As StringsColumn = StringsColumn.Group("2384") 'Kopf
        Dim GrAdr As StringsColumn = StringsColumn.Group("2451")  'Adr
        Dim GrVertrag_Waren As StringsColumn = StringsColumn.Group("2386")

        Dim GrVertrag_Preise As StringsColumn = StringsColumn.Group("2392")
        Dim GrVertragwertung As StringsColumn = StringsColumn.Group("2394")
        Dim GrVertrag_Bestand As StringsColumn = StringsColumn.Group("3537")
        Dim GrVertrag_Zertifizierung As StringsColumn = StringsColumn.Group("3827")
        Dim GrVertrag_Gruppen As StringsColumn = StringsColumn.Group("4811")

        ' The ACL id is read once here and concatenated as a number into the SQL of columns 47,
        ' 131, 132 and 159. Those expressions keep the value that was current when CreateGenerator
        ' ran.
        Dim ID_ACL As Integer = C_ObneZoGenDLL.ID_ACL

        ' Column 1 shows the primary key with format "0", so it displays as a plain whole number.
        b.AddColumn(1, "VERTRAG_KOPF.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(GrVertrag).Build()
        ' Most columns follow one pattern: an SQL expression, localization ids for the caption, an
        ' optional format, a caption group, then Build. Columns that read straight from
        ' VERTRAG_KOPF need no join.
        b.AddColumn(2, "VERTRAG_KOPF.NUMMER").WithLocStringIds(New String() {"762"}).WithCaptionGroup(GrVertrag).Build()
        ' Column 3 selects nothing. It only carries the join to VERTRAG_KOPF_FREE for the columns
        ' that depend on it. Because this is an INNER JOIN, contracts without a VERTRAG_KOPF_FREE
        ' row drop out of the result whenever this column is pulled in.
        b.AddColumn(3, "").WithJoin("INNER JOIN VERTRAG_KOPF_FREE ON VERTRAG_KOPF_FREE.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID").Build()
        ' Column 4 owns the join to ACL. Column 5 reads ACL.LANG through DependsOn(4) instead of
        ' repeating the join, so ACL is joined only once under that name. Column 74 joins ACL
        ' again under the alias ACL_ORG because it follows a different key.
        b.AddColumn(4, "ACL.KURZ").WithLocStringIds(New String() {"90"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN ACL ON ACL.ID = VERTRAG_KOPF.ID_ACL").Build()
        b.AddColumn(5, "ACL.LANG").WithLocStringIds(New String() {"947"}).WithCaptionGroup(GrVertrag).DependsOn(4).Build()
        ' VisibleWhen receives the node tag, and this column and the other audit columns are
        ' hidden in the VERTRAG_AUSWAHL node. USERS is joined several times in one statement, so
        ' each later reference needs its own alias: USERS_AND, USERS_GESPERRT, USERS_FREIGABE,
        ' USERS_ABGESCHLOSSEN, USER_UNTERSCHRIFT and USER_UNTERSCHRIFT_2.
        b.AddColumn(6, "USERS.KURZ").WithLocStringIds(New String() {"60"}).WithCaptionGroup(GrVertrag).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").WithJoin("LEFT JOIN USERS ON USERS.ID = VERTRAG_KOPF.ID_USERS").Build()
        ' Date columns use the pattern dd.MM.yyyy: two-digit day, two-digit month and four-digit
        ' year, separated by dots.
        b.AddColumn(7, "VERTRAG_KOPF.DATUM").WithLocStringIds(New String() {"62"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).Build()
        b.AddColumn(8, "USERS_AND.KURZ").WithLocStringIds(New String() {"61"}).WithCaptionGroup(GrVertrag).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = VERTRAG_KOPF.ID_USERS_ANDERUNG").Build()
        b.AddColumn(9, "VERTRAG_KOPF.DATUM_ANDERUNG").WithLocStringIds(New String() {"63"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").Build()
        b.AddColumn(10, "VERTRAG_KOPF.DATUM_GESPERRT").WithLocStringIds(New String() {"806"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").Build()
        b.AddColumn(11, "USERS_GESPERRT.KURZ").WithLocStringIds(New String() {"807"}).WithCaptionGroup(GrVertrag).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").WithJoin("LEFT JOIN USERS USERS_GESPERRT ON USERS_GESPERRT.ID = VERTRAG_KOPF.ID_USERS_GESPERRT").Build()
        b.AddColumn(12, "VERTRAG_KOPF.DATUM_FREIGABE").WithLocStringIds(New String() {"808"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").Build()
        b.AddColumn(13, "USERS_FREIGABE.KURZ").WithLocStringIds(New String() {"809"}).WithCaptionGroup(GrVertrag).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").WithJoin("LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = VERTRAG_KOPF.ID_USERS_FREIGABE").Build()
        b.AddColumn(14, "VERTRAG_KOPF.DATUM_VERTRAG").WithLocStringIds(New String() {"764"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).Build()
        ' Day counts use format "0", so they display as whole numbers.
        b.AddColumn(15, "VERTRAG_KOPF.NETTOTAGE").WithLocStringIds(New String() {"122"}).WithFormat("0").WithCaptionGroup(GrVertrag).Build()
        b.AddColumn(16, "VERTRAG_KOPF.SKONTOTAGE1").WithLocStringIds(New String() {"118"}).WithFormat("0").WithCaptionGroup(GrVertrag).Build()
        b.AddColumn(17, "VERTRAG_KOPF.DATUM_LIEFER_VON").WithLocStringIds(New String() {"767"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).Build()
        b.AddColumn(18, "VERTRAG_KOPF.DATUM_LIEFER_BIS").WithLocStringIds(New String() {"768"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).Build()
        b.AddColumn(19, "VERTRAG_KOPF.SKONTOTAGE2").WithLocStringIds(New String() {"120"}).WithFormat("0").WithCaptionGroup(GrVertrag).Build()
        ' Column 20 owns the T_RECHNUNGSART join. Column 21 reads that table's LANG text through
        ' DependsOn(20) instead of joining it again.
        b.AddColumn(20, "T_RECHNUNGSART.NUMMER").WithLocStringIds(New String() {"810"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN T_RECHNUNGSART ON T_RECHNUNGSART.ID = VERTRAG_KOPF.ID_T_RECHNUNGSART").Build()
        b.AddColumn(21, "T_RECHNUNGSART.LANG").WithLocStringIds(New String() {"763"}).WithCaptionGroup(GrVertrag).DependsOn(20).Build()
        ' Column 22 owns the join to ADR over ID_ADR_KU. The address columns 136 to 145 and the
        ' group columns 197 to 202 depend on it. Columns 200 to 202 join their subqueries on
        ' ADR.ID, so they cannot work without this join.
        b.AddColumn(22, "ADR.KURZBEZEICHNUNG").WithLocStringIds(New String() {"796"}).WithCaptionGroup(GrAdr).WithJoin("LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU").Build()
        b.AddColumn(23, "VERTRAG_KOPF.BEMERKUNG_INTERN").WithLocStringIds(New String() {"782"}).WithCaptionGroup(GrVertrag).Build()
        b.AddColumn(24, "VERTRAG_KOPF.BEMERKUNG_EXTERN").WithLocStringIds(New String() {"781"}).WithCaptionGroup(GrVertrag).Build()
        ' Column 25 has no caption and no group, so its main role is to supply the T_KAT_ADRESS
        ' join. GetMainFromWhere builds its FROM text from it, and column 56 depends on it.
        b.AddColumn(25, "T_KAT_ADRESS.LANG").WithJoin("LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS").Build()

        b.AddColumn(26, "T_HABART.KURZ").WithLocStringIds(New String() {"1974"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN T_HABART ON T_HABART.ID = VERTRAG_KOPF.ID_T_HABART").Build()
        b.AddColumn(27, "T_HABART.LANG").WithLocStringIds(New String() {"1970"}).WithCaptionGroup(GrVertrag).DependsOn(26).Build()
        b.AddColumn(28, "T_LIEFERART.KURZ").WithLocStringIds(New String() {"1975"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART").Build()
        b.AddColumn(29, "T_LIEFERART.LANG").WithLocStringIds(New String() {"1971"}).WithCaptionGroup(GrVertrag).DependsOn(28).Build()

        ' The free-data block reads from VERTRAG_KOPF_FREE, so every column in it depends on
        ' column 3 and its INNER JOIN. Numeric free fields use format 0.00, while text fields have
        ' no format.
        b.AddColumn(30, "VERTRAG_KOPF_FREE.FREIDATUM1").WithLocStringIds(New String() {"769"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(31, "VERTRAG_KOPF_FREE.FREIDATUM2").WithLocStringIds(New String() {"770"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(32, "VERTRAG_KOPF_FREE.FREIDATUM3").WithLocStringIds(New String() {"771"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(33, "VERTRAG_KOPF_FREE.FREITEXT1").WithLocStringIds(New String() {"772"}).WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(34, "VERTRAG_KOPF_FREE.FREITEXT2").WithLocStringIds(New String() {"773"}).WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(35, "VERTRAG_KOPF_FREE.FREITEXT3").WithLocStringIds(New String() {"774"}).WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(36, "VERTRAG_KOPF_FREE.FREINUM1").WithLocStringIds(New String() {"775"}).WithFormat("0.00").WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(37, "VERTRAG_KOPF_FREE.FREINUM2").WithLocStringIds(New String() {"776"}).WithFormat("0.00").WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(38, "VERTRAG_KOPF_FREE.FREINUM3").WithLocStringIds(New String() {"777"}).WithFormat("0.00").WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        ' VERTRAG_KOPF_FREE refers to T_RELTABLE up to five times, so each reference gets its own
        ' alias, T_RELTABLE1 to T_RELTABLE5. The matching LANG and BESCHREIBUNG columns further
        ' down depend on these KURZ columns to reuse their join.
        b.AddColumn(39, "T_RELTABLE1.KURZ").WithLocStringIds(New String() {"778"}).WithCaptionGroup(GrVertrag).DependsOn(3).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE1").Build()
        b.AddColumn(40, "T_RELTABLE2.KURZ").WithLocStringIds(New String() {"779"}).WithCaptionGroup(GrVertrag).DependsOn(3).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE2").Build()
        b.AddColumn(41, "T_RELTABLE3.KURZ").WithLocStringIds(New String() {"780"}).WithCaptionGroup(GrVertrag).DependsOn(3).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE3").Build()

        ' The closing date and closing user are also hidden in VERTRAG_AUSWAHL.
        ' DATUM_ABGESCHLOSSEN is the field that GetMainFromWhere tests for NULL in the TA_VERTRAG
        ' and KVIZ nodes.
        b.AddColumn(42, "VERTRAG_KOPF.DATUM_ABGESCHLOSSEN").WithLocStringIds(New String() {"804"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").Build()
        b.AddColumn(43, "USERS_ABGESCHLOSSEN.KURZ").WithLocStringIds(New String() {"805"}).WithCaptionGroup(GrVertrag).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").WithJoin("LEFT JOIN USERS USERS_ABGESCHLOSSEN ON USERS_ABGESCHLOSSEN.ID = VERTRAG_KOPF.ID_USERS_ABGESCHLOSSEN").Build()

        ' The quantity columns reach VERTRAG_MENGEN through column 130, which holds the LEFT JOIN
        ' on ID_VERTRAG. When a contract has several VERTRAG_MENGEN rows, selecting any of these
        ' columns repeats the contract once per row. These columns are hidden in both
        ' VERTRAG_AUSWAHL and KVIZ.
        b.AddColumn(44, "VERTRAG_MENGEN.ORDNUNG").WithLocStringIds(New String() {"752"}).WithCaptionGroup(GrVertragwertung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso
                       tag <> "KVIZ").DependsOn(130).Build()

        b.AddColumn(45, "VERTRAG_MENGEN.BEZEICHNUNG").WithLocStringIds(New String() {"783"}).WithCaptionGroup(GrVertragwertung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso
                       tag <> "KVIZ").DependsOn(130).Build()

        ' Shows the "1294" text from colStringUni when SELEKTION_NG is set and the "1295" text
        ' otherwise. Both texts are placed between single quotes in the SQL exactly as loaded.
        b.AddColumn(46, "(Case When VERTRAG_MENGEN.SELEKTION_NG Is Not NULL Then '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)") _
                       .WithLocStringIds(New String() {"784"}).WithCaptionGroup(GrVertragwertung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso tag <> "KVIZ").DependsOn(130).Build()

        ' A database function computes the value for each quantity row, taking the row id and the
        ' ACL id as arguments. WithAggregate("SUM") marks the column for summing in totals.
        b.AddColumn(47, "dbo.f_wfp_VERTRAG_MENGEN_MENGE(VERTRAG_MENGEN.ID," & ID_ACL & ")").WithLocStringIds(New String() {"786"}).WithFormat("0").WithAggregate("SUM").WithCaptionGroup(GrVertragwertung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso
                       tag <> "KVIZ").DependsOn(130).Build()

        ' T_ME is joined under several names: T_ME_MENGEN here, T_ME_PREIS, WAREN_T_ME, ZUME, and
        ' plain T_ME for the transport unit. Each follows a different foreign key, and every join
        ' in one statement needs a distinct name. This column depends on 44, which in turn depends
        ' on 130 for VERTRAG_MENGEN.
        b.AddColumn(48, "T_ME_MENGEN.KURZ").WithLocStringIds(New String() {"367"}).WithCaptionGroup(GrVertragwertung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso
                       tag <> "KVIZ").DependsOn(44).WithJoin("LEFT JOIN T_ME T_ME_MENGEN ON T_ME_MENGEN.ID = VERTRAG_MENGEN.ID_T_ME").Build()
        'PREISE
        b.AddColumn(49, "VERTRAG_PREIS.ORDNUNG").WithLocStringIds(New String() {"752"}).WithCaptionGroup(GrVertrag_Preise).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso
                       tag <> "KVIZ" AndAlso tag <> "TA_VERTRAG").WithJoin("LEFT JOIN VERTRAG_PREIS ON VERTRAG_PREIS.ID_VERTRAG = VERTRAG_KOPF.ID").Build()

        ' Column 49 above owns the LEFT JOIN to VERTRAG_PREIS, and the other price columns depend
        ' on it. Apart from VERTRAG_AUSWAHL and KVIZ, the price block is also hidden in
        ' TA_VERTRAG. When a contract has several price rows, joining them repeats the contract
        ' once per row.
        b.AddColumn(50, "VERTRAG_PREIS.BEZEICHNUNG").WithLocStringIds(New String() {"783"}).WithCaptionGroup(GrVertrag_Preise).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso
                       tag <> "KVIZ" AndAlso tag <> "TA_VERTRAG").DependsOn(49).Build()

        ' Uses the same two-text CASE as column 46, here tested on VERTRAG_PREIS.SELEKTION_NG.
        b.AddColumn(51, "(CASE WHEN VERTRAG_PREIS.SELEKTION_NG IS NOT NULL THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)") _
                        .WithLocStringIds(New String() {"784"}).WithCaptionGroup(GrVertrag_Preise).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso tag <> "KVIZ" AndAlso tag <> "TA_VERTRAG").DependsOn(49).Build()

        ' T_ME_PREIS follows VERTRAG_PREIS.ID_T_ME. It is kept apart from T_ME_MENGEN because
        ' quantity rows and price rows may carry different units.
        b.AddColumn(52, "T_ME_PREIS.KURZ").WithLocStringIds(New String() {"367"}).WithCaptionGroup(GrVertrag_Preise).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso
                       tag <> "KVIZ" AndAlso tag <> "TA_VERTRAG").DependsOn(49).WithJoin("LEFT JOIN T_ME T_ME_PREIS ON T_ME_PREIS.ID = VERTRAG_PREIS.ID_T_ME").Build()

        ' PREIS has no format set.
        b.AddColumn(53, "VERTRAG_PREIS.PREIS").WithLocStringIds(New String() {"725"}).WithCaptionGroup(GrVertrag_Preise).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso tag <> "KVIZ" AndAlso tag <> "TA_VERTRAG").DependsOn(49).Build()

        ' ADR is joined again under ANSPP_KU, ADR_ANSPP_WB and ADR_ES for the keys
        ' ID_ADR_ANSPP_KU, ID_ADR_ANSPP_WB and ID_ADR_ES. These joins are independent of the
        ' customer join on column 22.
        b.AddColumn(54, "ANSPP_KU.KURZBEZEICHNUNG").WithLocStringIds(New String() {"1972"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN ADR ANSPP_KU ON ANSPP_KU.ID = VERTRAG_KOPF.ID_ADR_ANSPP_KU").Build()
        b.AddColumn(55, "ADR_ANSPP_WB.KURZBEZEICHNUNG").WithLocStringIds(New String() {"1973"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN ADR ADR_ANSPP_WB ON ADR_ANSPP_WB.ID = VERTRAG_KOPF.ID_ADR_ANSPP_WB").Build()
        ' Takes the first non-null value of BEZEICHNUNG_VERTRAG, LANG and KURZ from the address
        ' category. For example, if BEZEICHNUNG_VERTRAG is null and LANG is set, LANG is shown.
        ' The column depends on 25 for the T_KAT_ADRESS join.
        b.AddColumn(56, "ISNULL(ISNULL(T_KAT_ADRESS.BEZEICHNUNG_VERTRAG,T_KAT_ADRESS.LANG),T_KAT_ADRESS.KURZ)").WithLocStringIds(New String() {"945"}).WithCaptionGroup(GrVertrag).DependsOn(25).Build()

        b.AddColumn(57, "ADR_ES.KURZBEZEICHNUNG").WithLocStringIds(New String() {"2156"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN ADR ADR_ES ON ADR_ES.ID = VERTRAG_KOPF.ID_ADR_ES").Build()
        ' ADR_LAGERPLATZ is joined under its own name through ID_ADR_LAGERPLATZ_ES.
        b.AddColumn(58, "ADR_LAGERPLATZ.LAGERNAME").WithLocStringIds(New String() {"2157"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES").Build()
        b.AddColumn(59, "T_ERFUELLUNGSORT_TYP.KURZ").WithLocStringIds(New String() {"2155"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN T_ERFUELLUNGSORT_TYP ON T_ERFUELLUNGSORT_TYP.ID = VERTRAG_KOPF.ID_T_ERFUELLUNGSORT_TYP").Build()
        b.AddColumn(60, "VERTRAG_KOPF.PLZ_ES").WithLocStringIds(New String() {"2160"}).WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(61, "VERTRAG_KOPF.ORT_ES").WithLocStringIds(New String() {"2161"}).WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        ' T_NATIONEN is joined here under its own name. The address nation in column 145 and the
        ' fiscal-representation nation in column 227 therefore use the aliases ADR_T_NATIONEN and
        ' T_NATIONEN_FIS.
        b.AddColumn(62, "T_NATIONEN.KURZ_NATIO").WithLocStringIds(New String() {"2158"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = VERTRAG_KOPF.ID_T_NATIONEN_ES").Build()
        b.AddColumn(63, "T_BUNDESLAND.KURZ").WithLocStringIds(New String() {"2159"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = VERTRAG_KOPF.ID_T_BUNDESLAND_ES").Build()

        ' Column 64 owns the join to GEO_POSITION under the alias GEO_POS and returns the Y
        ' coordinate. The X column and the two _DMS columns depend on it, so they reuse that join.
        b.AddColumn(64, "dbo.GetCoordinate_Y(GEO_POS.GEO)").WithLocStringIds(New String() {"1874"}).WithFormat("0f").WithCaptionGroup(GrVertrag).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").WithJoin("LEFT JOIN GEO_POSITION GEO_POS ON GEO_POS.ID = VERTRAG_KOPF.ID_GEO_POSITION_ES").Build()
        b.AddColumn(65, "dbo.GetCoordinate_X(GEO_POS.GEO)").WithLocStringIds(New String() {"1875"}).WithFormat("0f").WithCaptionGroup(GrVertrag).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(64).Build()
        b.AddColumn(66, "dbo.GetCoordinate_Y_DMS(GEO_POS.GEO)").WithLocStringIds(New String() {"1845"}).WithCaptionGroup(GrVertrag).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(64).Build()
        b.AddColumn(67, "dbo.GetCoordinate_X_DMS(GEO_POS.GEO)").WithLocStringIds(New String() {"1846"}).WithCaptionGroup(GrVertrag).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(64).Build()
        ' The LANG and BESCHREIBUNG columns for relation tables 1 to 3 each carry two localization
        ' ids. The first is the relation's own id and the second is shared: 1071 for LANG and 2768
        ' for BESCHREIBUNG. Each depends on the matching KURZ column, 39, 40 or 41, for its join.
        b.AddColumn(68, "T_RELTABLE1.LANG").WithLocStringIds(New String() {"778", "1071"}).WithCaptionGroup(GrVertrag).DependsOn(39).Build()
        b.AddColumn(69, "T_RELTABLE2.LANG").WithLocStringIds(New String() {"779", "1071"}).WithCaptionGroup(GrVertrag).DependsOn(40).Build()
        b.AddColumn(70, "T_RELTABLE3.LANG").WithLocStringIds(New String() {"780", "1071"}).WithCaptionGroup(GrVertrag).DependsOn(41).Build()
        b.AddColumn(71, "T_RELTABLE1.BESCHREIBUNG").WithLocStringIds(New String() {"778", "2768"}).WithCaptionGroup(GrVertrag).DependsOn(39).Build()
        b.AddColumn(72, "T_RELTABLE2.BESCHREIBUNG").WithLocStringIds(New String() {"779", "2768"}).WithCaptionGroup(GrVertrag).DependsOn(40).Build()
        b.AddColumn(73, "T_RELTABLE3.BESCHREIBUNG").WithLocStringIds(New String() {"780", "2768"}).WithCaptionGroup(GrVertrag).DependsOn(41).Build()
        ' ACL_ORG follows ID_ACL_ORG, separate from the ACL join on column 4.
        b.AddColumn(74, "ACL_ORG.KURZ").WithLocStringIds(New String() {"91"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = VERTRAG_KOPF.ID_ACL_ORG").Build()
        b.AddColumn(75, "T_WAEHRUNG.KURZ").WithLocStringIds(New String() {"3312"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN T_WAEHRUNG ON T_WAEHRUNG.ID = VERTRAG_KOPF.ID_T_WAEHRUNG").Build()
        b.AddColumn(76, "VERTRAG_KOPF.VERTRAG_NR_EXTERN").WithLocStringIds(New String() {"2182"}).WithCaptionGroup(GrVertrag).Build()
        ' Ids jump from 76 to 78, so column 77 is not defined. T_NETTOTAGE gets its own join
        ' through ID_T_NETTOTAGE.
        b.AddColumn(78, "T_NETTOTAGE.LANG").WithLocStringIds(New String() {"122", "1071"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN T_NETTOTAGE ON T_NETTOTAGE.ID = VERTRAG_KOPF.ID_T_NETTOTAGE").Build()
        ' The exchange-rate-style KURS column uses format 0.0000, which shows four decimal places.
        b.AddColumn(79, "VERTRAG_KOPF.KURS").WithLocStringIds(New String() {"3973"}).WithFormat("0.0000").WithCaptionGroup(GrVertrag).Build()

        ' Free fields 4 and 5 extend the block at 30 to 41 and likewise depend on column 3.
        b.AddColumn(80, "VERTRAG_KOPF_FREE.FREIDATUM4").WithLocStringIds(New String() {"4358"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(81, "VERTRAG_KOPF_FREE.FREIDATUM5").WithLocStringIds(New String() {"4359"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(82, "VERTRAG_KOPF_FREE.FREITEXT4").WithLocStringIds(New String() {"4360"}).WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(83, "VERTRAG_KOPF_FREE.FREITEXT5").WithLocStringIds(New String() {"4361"}).WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(84, "VERTRAG_KOPF_FREE.FREINUM4").WithLocStringIds(New String() {"4362"}).WithFormat("0.00").WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(85, "VERTRAG_KOPF_FREE.FREINUM5").WithLocStringIds(New String() {"4363"}).WithFormat("0.00").WithCaptionGroup(GrVertrag).DependsOn(3).Build()

        ' T_RELTABLE4 and T_RELTABLE5 follow the same pattern as 1 to 3. Their LANG and
        ' BESCHREIBUNG columns depend on the KURZ columns 86 and 89.
        b.AddColumn(86, "T_RELTABLE4.KURZ").WithLocStringIds(New String() {"4364"}).WithCaptionGroup(GrVertrag).DependsOn(3).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE4").Build()
        b.AddColumn(87, "T_RELTABLE4.LANG").WithLocStringIds(New String() {"4364", "1071"}).WithCaptionGroup(GrVertrag).DependsOn(86).Build()
        b.AddColumn(88, "T_RELTABLE4.BESCHREIBUNG").WithLocStringIds(New String() {"4364", "2768"}).WithCaptionGroup(GrVertrag).DependsOn(86).Build()
        b.AddColumn(89, "T_RELTABLE5.KURZ").WithLocStringIds(New String() {"4365"}).WithCaptionGroup(GrVertrag).DependsOn(3).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE5").Build()
        b.AddColumn(90, "T_RELTABLE5.LANG").WithLocStringIds(New String() {"4365", "1071"}).WithCaptionGroup(GrVertrag).DependsOn(89).Build()
        b.AddColumn(91, "T_RELTABLE5.BESCHREIBUNG").WithLocStringIds(New String() {"4365", "2768"}).WithCaptionGroup(GrVertrag).DependsOn(89).Build()

        ' The five free bit fields have no format set.
        b.AddColumn(92, "VERTRAG_KOPF_FREE.FREIBIT1").WithLocStringIds(New String() {"4366"}).WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(93, "VERTRAG_KOPF_FREE.FREIBIT2").WithLocStringIds(New String() {"4367"}).WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(94, "VERTRAG_KOPF_FREE.FREIBIT3").WithLocStringIds(New String() {"4368"}).WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(95, "VERTRAG_KOPF_FREE.FREIBIT4").WithLocStringIds(New String() {"4369"}).WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        b.AddColumn(96, "VERTRAG_KOPF_FREE.FREIBIT5").WithLocStringIds(New String() {"4370"}).WithCaptionGroup(GrVertrag).DependsOn(3).Build()

        'Waren
        b.AddColumn(100, "").WithJoin("LEFT JOIN VERTRAG_WAREN ON VERTRAG_WAREN.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID").Build()
        ' Column 100 above is a LEFT JOIN to VERTRAG_WAREN with no expression of its own. Every
        ' article column depends on it. When a contract has several article rows, selecting these
        ' columns repeats the contract once per row. All article columns are hidden in
        ' VERTRAG_AUSWAHL.
        b.AddColumn(101, "VERTRAG_WAREN.NUMMER").WithLocStringIds(New String() {"680"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(102, "VERTRAG_WAREN.KURZ").WithLocStringIds(New String() {"695"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(103, "VERTRAG_WAREN.LANG").WithLocStringIds(New String() {"682"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(104, "VERTRAG_WAREN.BEZEICHNUNG").WithLocStringIds(New String() {"683"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(105, "VERTRAG_WAREN.BEMERKUNG").WithLocStringIds(New String() {"684"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        ' The CASE always yields 1 because 1=1 is true, so the value is PREIS_EINH rounded to two
        ' places and cast to numeric(14,2). For example, 12.346 becomes 12.35. The T_MWST join
        ' attached here is also used by column 124.
        b.AddColumn(106, "CAST(ROUND(VERTRAG_WAREN.PREIS_EINH/(CASE WHEN 1=1 THEN 1 ELSE ISNULL(T_MWST.PROZENT,0)/100+1 END),2) as numeric(14,2))").WithLocStringIds(New String() {"685"}).WithFormat("#,##0.00").WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).WithJoin("LEFT JOIN T_MWST ON T_MWST.ID = VERTRAG_WAREN.ID_T_MWST").Build()
        ' The article quantity is summed in totals.
        b.AddColumn(107, "VERTRAG_WAREN.MENGE").WithLocStringIds(New String() {"575"}).WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()

        ' WARENKATALOG is joined through ID_WARENKATALOG_NUR_INFO and uses the shared Warenkatalog
        ' caption group. Column 109 depends on 108 to reuse this join.
        b.AddColumn(108, "WARENKATALOG.NUMMER").WithLocStringIds(New String() {"735", "721"}).WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).WithJoin("LEFT JOIN WARENKATALOG ON VERTRAG_WAREN.ID_WARENKATALOG_NUR_INFO = WARENKATALOG.ID").Build()
        b.AddColumn(109, "WARENKATALOG.LANG").WithLocStringIds(New String() {"735"}).WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(108).Build()

        ' T_WAREN_GR is joined through the article's ID_T_WAREN_GR. Column 111 depends on 110 to
        ' reuse the join.
        b.AddColumn(110, "T_WAREN_GR.NUMMER").WithLocStringIds(New String() {"681", "721"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).WithJoin("LEFT JOIN T_WAREN_GR ON VERTRAG_WAREN.ID_T_WAREN_GR = T_WAREN_GR.ID").Build()
        b.AddColumn(111, "T_WAREN_GR.LANG").WithLocStringIds(New String() {"681"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(110).Build()
        ' WAREN_T_ME is the article's unit, kept apart from the other T_ME aliases.
        b.AddColumn(112, "WAREN_T_ME.KURZ").WithLocStringIds(New String() {"723", "720"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).WithJoin("LEFT JOIN T_ME WAREN_T_ME ON VERTRAG_WAREN.ID_T_ME = WAREN_T_ME.ID").Build()
        b.AddColumn(113, "WAREN_T_ME.LANG").WithLocStringIds(New String() {"723"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(112).Build()
        ' Multiplies the two-place unit price by MENGE, rounds to two places, applies the discount
        ' and rounds again. For example, price 10.00 times 3.5 gives 35.00, and with RABATT 10
        ' that becomes 35.00 × 0.9 = 31.50. ISNULL treats a missing RABATT as no discount.
        b.AddColumn(114, "ROUND(ROUND(CAST(ROUND(VERTRAG_WAREN.PREIS_EINH/(CASE WHEN 1=1 THEN 1 ELSE ISNULL(T_MWST.PROZENT,0)/100+1 END),2) as numeric(14,2))*VERTRAG_WAREN.MENGE,2)*(1-ISNULL(VERTRAG_WAREN.RABATT,0)/100),2)").WithLocStringIds(New String() {"734"}).WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(106).Build()

        ' AUFTRAG_KOPF is joined per article row through VERTRAG_WAREN.ID_AUFTRAG_KOPF. The
        ' header-level reference in column 224 uses the alias AK_VK, so the two joins do not
        ' clash.
        b.AddColumn(115, "AUFTRAG_KOPF.NUMMER").WithLocStringIds(New String() {"1556"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).WithJoin("LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = VERTRAG_WAREN.ID_AUFTRAG_KOPF").Build()
        b.AddColumn(116, "AUFTRAG_KOPF.NAME").WithLocStringIds(New String() {"1557"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(115).Build()
        b.AddColumn(117, "AUFTRAG_KOPF.BESCHREIBUNG").WithLocStringIds(New String() {"1562"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(115).Build()

        ' The project and operation lookups each follow a NUMMER/KURZ/LANG triple. The KURZ and
        ' LANG columns depend on the NUMMER column that owns the join.
        b.AddColumn(118, "T_KLR_PROJEKT.NUMMER").WithLocStringIds(New String() {"1550", "73"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).WithJoin("LEFT JOIN T_KLR_PROJEKT ON T_KLR_PROJEKT.ID = VERTRAG_WAREN.ID_T_KLR_PROJEKT").Build()
        b.AddColumn(119, "T_KLR_PROJEKT.KURZ").WithLocStringIds(New String() {"1550", "1070"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(118).Build()
        b.AddColumn(120, "T_KLR_PROJEKT.LANG").WithLocStringIds(New String() {"1550", "1071"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(118).Build()
        b.AddColumn(121, "T_KLR_BETRIEBSNR.NUMMER").WithLocStringIds(New String() {"1546", "73"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).WithJoin("LEFT JOIN T_KLR_BETRIEBSNR ON T_KLR_BETRIEBSNR.ID = VERTRAG_WAREN.ID_T_KLR_BETRIEBSNR").Build()
        b.AddColumn(122, "T_KLR_BETRIEBSNR.KURZ").WithLocStringIds(New String() {"1546", "1070"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(121).Build()
        b.AddColumn(123, "T_KLR_BETRIEBSNR.LANG").WithLocStringIds(New String() {"1546", "1071"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(121).Build()

        ' T_MWST is not joined here. The column depends on 106, whose join brings T_MWST in.
        b.AddColumn(124, "T_MWST.KURZ").WithLocStringIds(New String() {"726"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(106).Build()
        ' RABATT uses format 0.0, so a discount of 10 shows as 10.0.
        b.AddColumn(125, "VERTRAG_WAREN.RABATT").WithLocStringIds(New String() {"757"}).WithFormat("0.0").WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        ' This is the article amount before discount: rounded unit price times MENGE, rounded to
        ' two places. In the example at 186 it is 35.00.
        b.AddColumn(126, "ROUND(CAST(ROUND(VERTRAG_WAREN.PREIS_EINH/(CASE WHEN 1=1 THEN 1 ELSE ISNULL(T_MWST.PROZENT,0)/100+1 END),2) as numeric(14,2))*VERTRAG_WAREN.MENGE,2)").WithLocStringIds(New String() {"1821"}).WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(106).Build()

        ' Column 130 selects the quantity row id and owns the LEFT JOIN to VERTRAG_MENGEN. Every
        ' quantity column depends on it, either directly or through 44. Unlike the columns that
        ' use it, this column has no visibility rule.
        b.AddColumn(130, "VERTRAG_MENGEN.ID").WithJoin("LEFT JOIN VERTRAG_MENGEN ON VERTRAG_MENGEN.ID_VERTRAG = VERTRAG_KOPF.ID").Build()
        ' The database function computes a per-row value using the ACL id, and the column is
        ' summed in totals.
        b.AddColumn(131, "dbo.f_wfp_VERTRAG_MENGEN_OFFEN_ZUGEORDNET(VERTRAG_MENGEN.ID," & ID_ACL & ")").WithLocStringIds(New String() {"785"}).WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(GrVertragwertung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(130).Build()
        ' Subtracts, per quantity row, the total MENGE of transport orders that are not cancelled.
        ' The subquery groups TRANSPORTAUFTRAG by ID_VERTRAG_MENGE, so it returns at most one row
        ' per quantity line. ISNULL counts a line with no orders as 0. For example, a function
        ' result of 100 with orders of 30 and 10 gives 60. This column appears only in TA_VERTRAG.
        b.AddColumn(132, "dbo.f_wfp_VERTRAG_MENGEN_OFFEN_ZUGEORDNET(VERTRAG_MENGEN.ID," & ID_ACL & ") - ISNULL(TA_MENGE.MENGE,0)").WithLocStringIds(New String() {"2224"}).WithFormat("0.00").WithCaptionGroup(GrVertragwertung).VisibleInNodes("TA_VERTRAG").DependsOn(44).WithJoin("LEFT JOIN ( SELECT SUM(MENGE) As MENGE, ID_VERTRAG_MENGE FROM TRANSPORTAUFTRAG WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL GROUP BY ID_VERTRAG_MENGE ) TA_MENGE ON TA_MENGE.ID_VERTRAG_MENGE = VERTRAG_MENGEN.ID").Build()
        ' These three columns pass SELEKTION_NG with a fixed code to the same database function.
        ' They appear only in the TA_VERTRAG node.
        b.AddColumn(133, "dbo.f_wfp_SQL_QuickSelection_Column(VERTRAG_MENGEN.SELEKTION_NG,'HA')").WithLocStringIds(New String() {"489"}).WithCaptionGroup(GrVertragwertung).VisibleInNodes("TA_VERTRAG").DependsOn(130).Build()
        b.AddColumn(134, "dbo.f_wfp_SQL_QuickSelection_Column(VERTRAG_MENGEN.SELEKTION_NG,'HS')").WithLocStringIds(New String() {"491"}).WithCaptionGroup(GrVertragwertung).VisibleInNodes("TA_VERTRAG").DependsOn(130).Build()
        b.AddColumn(135, "dbo.f_wfp_SQL_QuickSelection_Column(VERTRAG_MENGEN.SELEKTION_NG,'GKL')").WithLocStringIds(New String() {"497"}).WithCaptionGroup(GrVertragwertung).VisibleInNodes("TA_VERTRAG").DependsOn(130).Build()

        ' ADR.NUMMER has no visibility rule, so it also shows in VERTRAG_AUSWAHL. The other
        ' address details are hidden there. All of them reuse the ADR join of column 22.
        b.AddColumn(136, "ADR.NUMMER").WithLocStringIds(New String() {"1000"}).WithCaptionGroup(GrAdr).DependsOn(22).Build()
        b.AddColumn(137, "ADR.MATCHCODE").WithLocStringIds(New String() {"1002"}).WithCaptionGroup(GrAdr).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(22).Build()
        b.AddColumn(138, "ADR.FIRMA").WithLocStringIds(New String() {"1004"}).WithCaptionGroup(GrAdr).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(22).Build()
        b.AddColumn(139, "ADR.VORNAME").WithLocStringIds(New String() {"1006"}).WithCaptionGroup(GrAdr).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(22).Build()
        b.AddColumn(140, "ADR.NAME").WithLocStringIds(New String() {"1007"}).WithCaptionGroup(GrAdr).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(22).Build()
        b.AddColumn(141, "ADR.NAMENSZUSATZ").WithLocStringIds(New String() {"1764"}).WithCaptionGroup(GrAdr).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(22).Build()
        b.AddColumn(142, "ADR.ORTTEIL").WithLocStringIds(New String() {"869"}).WithCaptionGroup(GrAdr).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(22).Build()
        b.AddColumn(143, "ADR.PLZ").WithLocStringIds(New String() {"1009"}).WithCaptionGroup(GrAdr).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(22).Build()
        b.AddColumn(144, "ADR.ORT").WithLocStringIds(New String() {"1010"}).WithCaptionGroup(GrAdr).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(22).Build()
        ' ADR_T_NATIONEN follows ADR.ID_T_NATIONEN and is kept apart from the T_NATIONEN join of
        ' column 62.
        b.AddColumn(145, "ADR_T_NATIONEN.KURZ_INTER").WithLocStringIds(New String() {"1011"}).WithCaptionGroup(GrAdr).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(22).WithJoin("LEFT JOIN T_NATIONEN ADR_T_NATIONEN ON ADR_T_NATIONEN.ID = ADR.ID_T_NATIONEN").Build()

        ' The article free fields depend on column 100 and are hidden in VERTRAG_AUSWAHL. The two
        ' numeric fields use format 0.00.
        b.AddColumn(146, "VERTRAG_WAREN.FREIDATUM1").WithLocStringIds(New String() {"759"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(147, "VERTRAG_WAREN.FREIDATUM2").WithLocStringIds(New String() {"760"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(148, "VERTRAG_WAREN.FREITEXT1").WithLocStringIds(New String() {"686"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(149, "VERTRAG_WAREN.FREITEXT2").WithLocStringIds(New String() {"687"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(150, "VERTRAG_WAREN.FREITEXT3").WithLocStringIds(New String() {"688"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(151, "VERTRAG_WAREN.FREITEXT4").WithLocStringIds(New String() {"689"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(152, "VERTRAG_WAREN.FREITEXT5").WithLocStringIds(New String() {"690"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(153, "VERTRAG_WAREN.FREINUM1").WithLocStringIds(New String() {"691"}).WithFormat("0.00").WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(154, "VERTRAG_WAREN.FREINUM2").WithLocStringIds(New String() {"692"}).WithFormat("0.00").WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(155, "VERTRAG_WAREN.FREIBIT1").WithLocStringIds(New String() {"1817"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(156, "VERTRAG_WAREN.FREIBIT2").WithLocStringIds(New String() {"1818"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(157, "VERTRAG_WAREN.FREIBIT3").WithLocStringIds(New String() {"1819"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(158, "VERTRAG_WAREN.FREIBIT4").WithLocStringIds(New String() {"1820"}).WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()

        ' Another per-row database function over the quantity line and the ACL id, summed in
        ' totals.
        b.AddColumn(159, "dbo.f_wfp_VERTRAG_MENGEN_OFFEN_VERRECHNET(VERTRAG_MENGEN.ID," & ID_ACL & ")").WithLocStringIds(New String() {"1797"}).WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(GrVertragwertung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(130).Build()

        ' The gross, tare and net weights show four decimal places and are each summed.
        b.AddColumn(160, "VERTRAG_WAREN.GEWICHT_BRUTTO").WithLocStringIds(New String() {"2682"}).WithFormat("0.0000").WithAggregate("SUM").WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(161, "VERTRAG_WAREN.GEWICHT_TARA").WithLocStringIds(New String() {"2683"}).WithFormat("0.0000").WithAggregate("SUM").WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()
        b.AddColumn(162, "VERTRAG_WAREN.GEWICHT_NETTO").WithLocStringIds(New String() {"2684"}).WithFormat("0.0000").WithAggregate("SUM").WithCaptionGroup(GrVertrag_Waren).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(100).Build()

        'Kalkulationsvermerk

        b.AddColumn(170, "").WithJoin("LEFT JOIN VERTRAG_KOPF_KV ON VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = VERTRAG_KOPF.ID").Build()

        ' Column 170 above joins VERTRAG_KOPF_KV on ID_VERTRAG_KOPF_KV. This column then joins
        ' VERTRAG_KOPF a second time, under the alias ZUGEORDNETE_VERTRAG, through
        ' VERTRAG_KOPF_KV.ID_VERTRAG_KOPF. The result is a link from one contract to another.
        b.AddColumn(171, "ZUGEORDNETE_VERTRAG.NUMMER").WithLocStringIds(New String() {"3538", "762"}).ForceAddSuffix().WithCaptionGroup(GrVertrag_Bestand).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(170).WithJoin("LEFT JOIN VERTRAG_KOPF ZUGEORDNETE_VERTRAG ON ZUGEORDNETE_VERTRAG.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF").Build()
        ' The linked contract's customer is joined under its own ADR alias. Column 173 depends on
        ' 172, and 172 depends on 171, so one column pulls in the whole chain of joins.
        b.AddColumn(172, "ZUGEORDNETE_VERTRAG_ADR.NUMMER").WithLocStringIds(New String() {"3538", "796", "1000"}).ForceAddSuffix().WithCaptionGroup(GrVertrag_Bestand).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(171).WithJoin("LEFT JOIN ADR ZUGEORDNETE_VERTRAG_ADR ON ZUGEORDNETE_VERTRAG_ADR.ID = ZUGEORDNETE_VERTRAG.ID_ADR_KU").Build()
        b.AddColumn(173, "ZUGEORDNETE_VERTRAG_ADR.KURZBEZEICHNUNG").WithLocStringIds(New String() {"3538", "796"}).ForceAddSuffix().WithCaptionGroup(GrVertrag_Bestand).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(172).Build()
        ' Applies the same BEZEICHNUNG_VERTRAG, LANG, KURZ fallback as column 56, but to the
        ' linked contract's category, joined under a separate alias.
        b.AddColumn(174, "ISNULL(ISNULL(ZUGEORDNETE_VERTRAG_KAT.BEZEICHNUNG_VERTRAG,ZUGEORDNETE_VERTRAG_KAT.LANG),ZUGEORDNETE_VERTRAG_KAT.KURZ)").WithLocStringIds(New String() {"3538", "945"}).ForceAddSuffix().WithCaptionGroup(GrVertrag_Bestand).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(171).WithJoin("LEFT JOIN T_KAT_ADRESS ZUGEORDNETE_VERTRAG_KAT ON ZUGEORDNETE_VERTRAG_KAT.ID = ZUGEORDNETE_VERTRAG.ID_T_KAT_ADRESS").Build()

        'Zertifizierung

        b.AddColumn(180, "VERTRAG_ZERT.PROZENT").WithLocStringIds(New String() {"1877"}).WithFormat("0").ForceAddSuffix().WithCaptionGroup(GrVertrag_Zertifizierung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").WithJoin("LEFT JOIN VERTRAG_ZERT ON VERTRAG_ZERT.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID").Build()
        ' Column 180 owns the LEFT JOIN to VERTRAG_ZERT. This column joins ADR_ZERT from there,
        ' and columns 182 to 187 depend on it. Column 184 adds T_ZERT_ART, which column 185
        ' reuses.
        b.AddColumn(181, "ADR_ZERT.NUMMER").WithLocStringIds(New String() {"34"}).ForceAddSuffix().WithCaptionGroup(GrVertrag_Zertifizierung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(180).WithJoin("LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = VERTRAG_ZERT.ID_ADR_ZERT").Build()
        b.AddColumn(182, "ADR_ZERT.DAT_VON").WithLocStringIds(New String() {"196"}).WithFormat("dd.MM.yyyy").ForceAddSuffix().WithCaptionGroup(GrVertrag_Zertifizierung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(181).Build()
        b.AddColumn(183, "ADR_ZERT.DAT_BIS").WithLocStringIds(New String() {"197"}).WithFormat("dd.MM.yyyy").ForceAddSuffix().WithCaptionGroup(GrVertrag_Zertifizierung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(181).Build()
        b.AddColumn(184, "T_ZERT_ART.KURZ").WithLocStringIds(New String() {"33"}).ForceAddSuffix().WithCaptionGroup(GrVertrag_Zertifizierung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(181).WithJoin("LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART").Build()
        ' Column 185 has no localization ids, no caption group and no visibility rule.
        b.AddColumn(185, "T_ZERT_ART.LANG").DependsOn(184).Build()
        b.AddColumn(186, "ADR_ZERT.BEMERKUNG").WithLocStringIds(New String() {"1969"}).ForceAddSuffix().WithCaptionGroup(GrVertrag_Zertifizierung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(181).Build()
        ' UNZULASSIG = 1 selects the "1294" text. A value of 0 or NULL selects the "1295" text,
        ' because NULL = 1 is not true in SQL.
        b.AddColumn(187, "(CASE WHEN ADR_ZERT.UNZULASSIG = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)").WithLocStringIds(New String() {"165"}).ForceAddSuffix().WithCaptionGroup(GrVertrag_Zertifizierung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL").DependsOn(181).Build()

        'Dokumente
        b.AddColumn(188, "VERTRAG_KOPF_DOKUMENTE.DOKUMENT").WithLocStringIds(New String() {"4271"}).ForceAddSuffix().WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN VERTRAG_KOPF_DOKUMENTE ON VERTRAG_KOPF_DOKUMENTE.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID").Build()


        ' The quantity line's T_RELTABLE reference gets the alias T_RELTABLE1_MENGEN. That keeps
        ' it apart from T_RELTABLE1, which follows VERTRAG_KOPF_FREE.
        b.AddColumn(189, "T_RELTABLE1_MENGEN.KURZ").WithLocStringIds(New String() {"4435"}).WithCaptionGroup(GrVertragwertung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso tag <> "KVIZ").DependsOn(44).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1_MENGEN ON T_RELTABLE1_MENGEN.ID = VERTRAG_MENGEN.ID_T_RELTABLE1").Build()
        b.AddColumn(190, "T_RELTABLE1_MENGEN.LANG").WithLocStringIds(New String() {"4435", "1071"}).WithCaptionGroup(GrVertragwertung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso tag <> "KVIZ").DependsOn(189).Build()
        b.AddColumn(191, "T_RELTABLE1_MENGEN.BESCHREIBUNG").WithLocStringIds(New String() {"4435", "2768"}).WithCaptionGroup(GrVertragwertung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso tag <> "KVIZ").DependsOn(189).Build()

        ' T_HABART_MENGEN follows VERTRAG_MENGEN.ID_T_HABART, separate from the header join in
        ' column 26. It reuses the same caption ids, 1974 and 1970.
        b.AddColumn(192, "T_HABART_MENGEN.KURZ").WithLocStringIds(New String() {"1974"}).ForceAddSuffix().WithCaptionGroup(GrVertragwertung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso tag <> "KVIZ").DependsOn(44).WithJoin("LEFT JOIN T_HABART T_HABART_MENGEN ON T_HABART_MENGEN.ID = VERTRAG_MENGEN.ID_T_HABART").Build()
        b.AddColumn(193, "T_HABART_MENGEN.LANG").WithLocStringIds(New String() {"1970"}).ForceAddSuffix().WithCaptionGroup(GrVertragwertung).VisibleWhen(Function(tag) tag <> "VERTRAG_AUSWAHL" AndAlso tag <> "KVIZ").DependsOn(192).Build()

        ' Reads the header's LANGUAGE field with no join and no format.
        b.AddColumn(194, "VERTRAG_KOPF.LANGUAGE").WithLocStringIds(New String() {"294"}).WithCaptionGroup(GrVertrag).Build()

        'Zugeordneter VK- Preis
        b.AddColumn(195, "ZUVP.SUMPREIS").WithLocStringIds(New String() {"725"}).ForceAddSuffix().WithFormat("0.00").WithCaptionGroup(GrVertrag_Bestand).VisibleInNodes("KVIZ").WithJoin("LEFT JOIN (SELECT MIN(VERTRAG_PREIS.ID) ID_VERTRAG_PREIS,VERTRAG_PREIS.ID_VERTRAG FROM (SELECT MIN(VERTRAG_PREIS.ORDNUNG) ORDNUNG,VERTRAG_PREIS.ID_VERTRAG FROM VERTRAG_PREIS WHERE VERTRAG_PREIS.IST_ZU_ABSCHLAG = 0 GROUP BY VERTRAG_PREIS.ID_VERTRAG) A INNER JOIN VERTRAG_PREIS ON VERTRAG_PREIS.ID_VERTRAG = A.ID_VERTRAG AND VERTRAG_PREIS.ORDNUNG = A.ORDNUNG AND VERTRAG_PREIS.IST_ZU_ABSCHLAG = 0 GROUP BY VERTRAG_PREIS.ID_VERTRAG) ZUPREIS ON ZUPREIS.ID_VERTRAG = VERTRAG_KOPF.ID LEFT JOIN VERTRAG_PREIS ZUVP ON ZUVP.ID = ZUPREIS.ID_VERTRAG_PREIS").Build()
        ' Column 195 picks exactly one price row per contract. Among rows with IST_ZU_ABSCHLAG =
        ' 0, it takes the lowest ORDNUNG, then the smallest ID at that ORDNUNG. For example, rows
        ' (ID 7, ORDNUNG 2), (ID 5, ORDNUNG 1) and (ID 9, ORDNUNG 1) give ORDNUNG 1 and then ID 5.
        ' The contract therefore is not repeated. This column reuses the ZUVP alias through
        ' DependsOn(195).
        b.AddColumn(196, "ZUME.KURZ").WithLocStringIds(New String() {"723"}).ForceAddSuffix().WithCaptionGroup(GrVertrag_Bestand).VisibleInNodes("KVIZ").DependsOn(195).WithJoin("LEFT JOIN T_ME ZUME ON ZUME.ID = ZUVP.ID_T_ME").Build()

        'Adressgruppen
        b.AddColumn(197, "").DependsOn(22).WithJoin("LEFT JOIN ADR_GR ON ADR_GR.ID_ADR = VERTRAG_KOPF.ID_ADR_KU").Build()
        ' Column 197 above joins ADR_GR with one row per group membership, so a customer in three
        ' groups repeats the contract three times. This column adds T_GR_ADRESS through that join,
        ' and column 199 reuses it.
        b.AddColumn(198, "T_GR_ADRESS.LANG").WithLocStringIds(New String() {"364"}).WithCaptionGroup(GrVertrag_Gruppen).DependsOn(197).WithJoin("LEFT JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS").Build()
        b.AddColumn(199, "T_GR_ADRESS.KURZ").WithLocStringIds(New String() {"363"}).WithCaptionGroup(GrVertrag_Gruppen).DependsOn(198).Build()
        ' Gives one row per address, so it does not multiply rows the way column 198 does. FOR XML
        ' PATH('') concatenates ", " plus each trimmed group KURZ, and STUFF removes the first two
        ' characters. For example, groups A and B become ", A, B" and then "A, B". An address with
        ' no groups yields NULL.
        b.AddColumn(200, "ADR_GR_XML.GR").WithLocStringIds(New String() {"1794"}).WithCaptionGroup(GrVertrag_Gruppen).DependsOn(22).WithJoin("LEFT JOIN (SELECT ADR.ID, STUFF((SELECT ', ' + LTRIM(RTRIM(T_GR_ADRESS.KURZ)) FROM ADR_GR INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS WHERE ADR_GR.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') GR FROM ADR) ADR_GR_XML ON ADR_GR_XML.ID = ADR.ID").Build()
        ' Does the same for the group's subareas, and DISTINCT lists a subarea shared by several
        ' groups only once.
        b.AddColumn(201, "ADR_UNTERBEREICH_XML.UNTERBEREICH").WithLocStringIds(New String() {"1796"}).WithCaptionGroup(GrVertrag_Gruppen).DependsOn(22).WithJoin("LEFT JOIN (SELECT ADR.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_GR_ADRESS_UNTERBEREICH.KURZ)) FROM ADR_GR INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS INNER JOIN T_GR_ADRESS_UNTERBEREICH ON T_GR_ADRESS_UNTERBEREICH.ID = T_GR_ADRESS.ID_T_GR_ADRESS_UNTERBEREICH WHERE ADR_GR.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') UNTERBEREICH FROM ADR) ADR_UNTERBEREICH_XML ON ADR_UNTERBEREICH_XML.ID = ADR.ID").Build()
        ' Goes one level further, from group to subarea to area, again keeping distinct values in
        ' a single comma-separated string.
        b.AddColumn(202, "ADR_BEREICH_XML.BEREICH").WithLocStringIds(New String() {"1795"}).WithCaptionGroup(GrVertrag_Gruppen).DependsOn(22).WithJoin("LEFT JOIN (SELECT ADR.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_GR_ADRESS_BEREICH.KURZ)) FROM ADR_GR INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS INNER JOIN T_GR_ADRESS_UNTERBEREICH ON T_GR_ADRESS_UNTERBEREICH.ID = T_GR_ADRESS.ID_T_GR_ADRESS_UNTERBEREICH INNER JOIN T_GR_ADRESS_BEREICH ON T_GR_ADRESS_BEREICH.ID = T_GR_ADRESS_UNTERBEREICH.ID_T_GR_ADRESS_BEREICH WHERE ADR_GR.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') BEREICH FROM ADR) ADR_BEREICH_XML ON ADR_BEREICH_XML.ID = ADR.ID").Build()

        ' The signature fields read straight from VERTRAG_KOPF. Their users come through the
        ' aliases USER_UNTERSCHRIFT and USER_UNTERSCHRIFT_2.
        b.AddColumn(210, "VERTRAG_KOPF.UNTERSCHRIFT_BEZEICHNUNG").WithLocStringIds(New String() {"4857"}).WithCaptionGroup(GrVertrag).Build()
        b.AddColumn(211, "VERTRAG_KOPF.UNTERSCHRIFT_2_BEZEICHNUNG").WithLocStringIds(New String() {"4858"}).WithCaptionGroup(GrVertrag).Build()
        b.AddColumn(212, "VERTRAG_KOPF.UNTERSCHRIFT_FREIGABE_MANDATORY").WithLocStringIds(New String() {"4861"}).WithCaptionGroup(GrVertrag).Build()
        b.AddColumn(213, "VERTRAG_KOPF.UNTERSCHRIFT_2_FREIGABE_MANDATORY").WithLocStringIds(New String() {"4862"}).WithCaptionGroup(GrVertrag).Build()
        b.AddColumn(214, "VERTRAG_KOPF.DATUM_ANDERUNG_UNTERSCHRIFT").WithLocStringIds(New String() {"4863"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).Build()
        b.AddColumn(215, "VERTRAG_KOPF.DATUM_ANDERUNG_UNTERSCHRIFT_2").WithLocStringIds(New String() {"4864"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(GrVertrag).Build()
        b.AddColumn(216, "USER_UNTERSCHRIFT.KURZ").WithLocStringIds(New String() {"4859"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN USERS USER_UNTERSCHRIFT ON USER_UNTERSCHRIFT.ID = VERTRAG_KOPF.ID_USERS_UNTERSCHRIFT").Build()
        b.AddColumn(217, "USER_UNTERSCHRIFT_2.KURZ").WithLocStringIds(New String() {"4860"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN USERS USER_UNTERSCHRIFT_2 ON USER_UNTERSCHRIFT_2.ID = VERTRAG_KOPF.ID_USERS_UNTERSCHRIFT_2").Build()

        ' Column 218 selects nothing and joins VERTRAG_EUDR_KOPF. Column 230's join refers to
        ' VERTRAG_EUDR_KOPF and declares DependsOn(218), so this join has to come into the
        ' statement with it.
        b.AddColumn(218, "").WithJoin("LEFT JOIN VERTRAG_EUDR_KOPF ON VERTRAG_EUDR_KOPF.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID").Build()

        b.AddColumn(220, "VERTRAG_KOPF.RAHMENVERTRAG").WithLocStringIds(New String() {"4572"}).WithCaptionGroup(GrVertrag).DependsOn(3).Build()
        ' This is the one join of T_ME under its plain name, following ID_T_ME_TRANSPORT. All the
        ' other T_ME joins use aliases.
        b.AddColumn(221, "T_ME.KURZ").WithLocStringIds(New String() {"4573"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN T_ME ON T_ME.ID = VERTRAG_KOPF.ID_T_ME_TRANSPORT").Build()
        b.AddColumn(222, "T_TRANSPORTMITTEL.LANG").WithLocStringIds(New String() {"2209"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = VERTRAG_KOPF.ID_T_TRANSPORTMITTEL").Build()
        ' HOLZLAGER and the contract-level AUFTRAG_KOPF (alias AK_VK) are each joined through
        ' their own key on the header.
        b.AddColumn(223, "HOLZLAGER.NUMMER").WithLocStringIds(New String() {"3971"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN HOLZLAGER ON HOLZLAGER.ID = VERTRAG_KOPF.ID_HOLZLAGER").Build()
        b.AddColumn(224, "AK_VK.NAME").WithLocStringIds(New String() {"2093"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN AUFTRAG_KOPF AK_VK ON AK_VK.ID = VERTRAG_KOPF.ID_AUFTRAG_KOPF").Build()
        ' Concatenates the contract's nation codes into one string ordered by T_NATIONEN.LDNR.
        ' STUFF removes the leading ", ". The subquery gives one row per contract, so joining it
        ' does not repeat contracts.
        b.AddColumn(225, "NAT_VK.KURZ").WithLocStringIds(New String() {"4571"}).WithCaptionGroup(GrVertrag).WithJoin("LEFT JOIN (SELECT VERTRAG_KOPF.ID, STUFF((SELECT ', ' + LTRIM(RTRIM(T_NATIONEN.KURZ_NATIO)) FROM VERTRAG_KOPF_NATIONEN INNER JOIN T_NATIONEN ON T_NATIONEN.ID = VERTRAG_KOPF_NATIONEN.ID_T_NATIONEN WHERE VERTRAG_KOPF_NATIONEN.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID ORDER BY T_NATIONEN.LDNR FOR XML PATH('')), 1, 2, '') KURZ FROM VERTRAG_KOPF) NAT_VK ON NAT_VK.ID = VERTRAG_KOPF.ID").Build()

        ' Column 226 selects nothing and joins ADR_FISKALVERTRETUNG. Column 227 depends on it to
        ' read that record's nation under the alias T_NATIONEN_FIS.
        b.AddColumn(226, "").WithJoin("LEFT JOIN ADR_FISKALVERTRETUNG ON ADR_FISKALVERTRETUNG.ID = VERTRAG_KOPF.ID_ADR_FISKALVERTRETUNG").Build()
        b.AddColumn(227, "T_NATIONEN_FIS.KURZ_NATIO").WithLocStringIds(New String() {"4744"}).WithCaptionGroup(GrVertrag).DependsOn(226).WithJoin("LEFT JOIN T_NATIONEN AS T_NATIONEN_FIS ON T_NATIONEN_FIS.ID = ADR_FISKALVERTRETUNG.ID_T_NATIONEN").Build()

        ' EUDR_KOPF is reached in two steps, header to VERTRAG_EUDR_KOPF to EUDR_KOPF. Columns 231
        ' to 233 depend on 230, which depends on 218.
        b.AddColumn(230, "").WithJoin("LEFT JOIN EUDR_KOPF ON EUDR_KOPF.ID = VERTRAG_EUDR_KOPF.ID_EUDR_KOPF").DependsOn(218).Build()
        b.AddColumn(231, "EUDR_KOPF.REFERENZNUMMER").WithLocStringIds(New String() {"4599"}).WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(230).Build()
        b.AddColumn(232, "EUDR_KOPF.VERIFIZIERUNGSNUMMER").WithLocStringIds(New String() {"4600"}).WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(230).Build()
        b.AddColumn(233, "EUDR_KOPF.NAME").WithLocStringIds(New String() {"4605"}).WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(230).Build()

        ' BuildAs passes the collected module type, base table and column dictionary to the
        ' lambda. The lambda calls the private constructor, so this line is where the generator
        ' instance is created.
        Return b.BuildAs(Function(name, table, cols) New C_Gen_Vertrag(name, table, cols))
    End Function

    ''' <summary>
    ''' The tag parameter is not read, so every node gets the same preview. Each section lists
    ''' column ids from CreateGenerator, and an id missing there would have no column to show.
    ''' Sections are added in the order they are meant to appear.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As JaldeRio.GenDataPreview.PreviewConfig
        Dim config As New GenDataPreview.PreviewConfig With {.ModuleType = ModuleType}
        ' The header section uses columns 2, 14, 24, 21, 22, 26 and 28. Column 21 needs the join
        ' of column 20, which CreateGenerator attaches through DependsOn.
        config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Field, .Title = "kopf$", .TitleLocId = 797, .ColumnIds = New List(Of Integer) From {2, 14, 24, 21, 22, 26, 28}})
        ' The address card combines the customer (22) with the other ADR aliases 54, 55 and 57.
        config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Card, .Title = "Adress$", .TitleLocId = 295, .ColumnIds = New List(Of Integer) From {22, 54, 55, 57}})
        ' The free-data section lists ids 30 to 41, which all depend on the INNER JOIN of column
        ' 3. Its TitleLocId is 0.
        config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Field, .Title = "Freidaten$", .TitleLocId = 0, .ColumnIds = New List(Of Integer) From {30, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41}})
        config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Text, .Title = "bemer$", .TitleLocId = 781, .ColumnIds = New List(Of Integer) From {23}})
        ' The quantity table shows columns 45, 47 and 48. All three are tied to VERTRAG_MENGEN
        ' through 130 or 44.
        config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Table, .Title = "menge$", .TitleLocId = 798, .ColumnIds = New List(Of Integer) From {45, 47, 48}})
        ' The price table shows columns 50, 53 and 52, which all depend on column 49's
        ' VERTRAG_PREIS join.
        config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Table, .Title = "preis$", .TitleLocId = 799, .ColumnIds = New List(Of Integer) From {50, 53, 52}})
        ' The certificate card shows the type (184) before the number (181). Column 184 depends on
        ' 181, which depends on 180.
        config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Card, .Title = "zert$", .TitleLocId = 2263, .ColumnIds = New List(Of Integer) From {184, 181}})
        Return config
    End Function

End Class
