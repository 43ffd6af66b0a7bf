''' <summary>
''' Defines the ANNAHMESCHEIN data module for the generic query generator. CreateGenerator registers
''' numbered column definitions, each with a SQL expression, joins, format, caption group,
''' dependencies and tag-based visibility, and passes them through the builder to the private
''' constructor. GetMainFromWhere supplies the base FROM clause and a WHERE clause that combines the
''' ACL filter with a template flag picked by the node tag. The same ANNAHMESCHEIN_VORLAGE tag hides
''' several columns through VisibleWhen. GetDefaultColumnIds, GetPreviewConfig and every DependsOn
''' call refer to columns only by the integer ids assigned in CreateGenerator, so those ids act as
''' shared keys and must stay stable.
''' </summary>
Public Class C_Gen_BRIRIVO_AN
    Inherits GenModule

    ''' <summary>
    ''' Shared and ReadOnly, so the collection is loaded once when the type initializes and reused
    ''' by every CreateGenerator call. Columns 56 to 58 interpolate its two entries into CASE
    ''' expressions, so the text baked into the SQL is whatever this collection held at
    ''' initialization.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Microsoft.VisualBasic.Collection = C_GenLocalizer.LoadColString(0, "1294,1295", "")

    ''' <summary>
    ''' Private, so instances come only from the factory lambda that CreateGenerator hands to
    ''' BuildAs; the builder supplies the name, table and column dictionary.
    ''' </summary>
    Private Sub New(moduleName As String, mainTable As String, columns As Dictionary(Of Integer, GenColumn))
        MyBase.New(moduleName, mainTable, columns)
    End Sub

    ''' <summary>
    ''' Builds the FROM clause from GetFromSQL with index 0 and starts the WHERE clause with the ACL
    ''' filter for this table. The template condition is then appended, and the If inserts " AND "
    ''' only when the ACL part is non-empty. For example, an ACL filter "X" with tag
    ''' ANNAHMESCHEIN_VORLAGE gives "X AND  ISNULL(ANNAHMESCHEIN.IST_VORLAGE,0) =1", while an empty
    ''' ACL filter gives the condition alone.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        Dim lFrom As String = GetFromSQL(0, BaseTable)
        Dim lWhere As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)

        ' Only the exact tag ANNAHMESCHEIN_VORLAGE selects templates. Every other tag, including
        ' an empty one, falls to the non-template branch. ISNULL makes a NULL IST_VORLAGE count as
        ' 0, so unflagged rows always land in the non-template list.
        If pNodeTag = "ANNAHMESCHEIN_VORLAGE" Then
            lWhere = lWhere & (If(lWhere = "", "", " AND ")) & " ISNULL(ANNAHMESCHEIN.IST_VORLAGE,0) =1"
        Else
            lWhere = lWhere & (If(lWhere = "", "", " AND ")) & " ISNULL(ANNAHMESCHEIN.IST_VORLAGE,0) =0"
        End If

        Return (lFrom, lWhere)
    End Function

    ''' <summary>
    ''' The tag is ignored and the same six ids are returned each time, all of them defined in
    ''' CreateGenerator. A new list is built on every call, so a caller can change it without
    ''' affecting later calls.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {2, 3, 4, 6, 13, 14}
    End Function

    ''' <summary>
    ''' Registers every column of the module on a builder whose module name and main table are both
    ''' ANNAHMESCHEIN. Each chain ends in Build(), and the ids need not be contiguous or added in
    ''' ascending order. DependsOn refers to other ids, so a column with no join of its own can use
    ''' an alias that another column's join introduces. Renumbering a column would break those
    ''' references as well as the lists in GetDefaultColumnIds and GetPreviewConfig.
    ''' </summary>
    Public Shared Function CreateGenerator() As GenModule
        Dim b As New ModuleBuilder("ANNAHMESCHEIN", "ANNAHMESCHEIN")

        ' Three caption groups: lStrings2713 is used for the header fields, lStrings2714 for the
        ' ANNAHMESCHEIN_DETAIL columns and lStrings2715 for the ANNAHMESCHEIN_WAREN columns.
        Dim lStrings2713 = StringsColumn.Group("2713")
        Dim lStrings2714 = StringsColumn.Group("2714")
        Dim lStrings2715 = StringsColumn.Group("2715")

        ' The only column given a literal caption instead of localization ids.
        b.AddColumn(1, "ANNAHMESCHEIN.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(2, "ANNAHMESCHEIN.NUMMER").WithLocStringIds("2216").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(3, "ANNAHMESCHEIN.NUMMER_EXTERN").WithLocStringIds("2711").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(4, "ANNAHMESCHEIN.DATUM_ANNAHMESCHEIN").WithLocStringIds("2706").WithFormat("dd.MM.yyyy").WithCaptionGroup(lStrings2713).Build()

        ' Joins ADR under the alias ADR_LIEFERANT. Column 7 has no join of its own, but its
        ' expression uses that alias, which is why it declares DependsOn(6). The same
        ' owner/dependent pattern is used for the transporter, delivery, customer, creator,
        ' driver, freight-payer and pickup address pairs further down.
        b.AddColumn(6, "ADR_LIEFERANT.KURZBEZEICHNUNG").WithLocStringIds("2201").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN ADR ADR_LIEFERANT On ADR_LIEFERANT.ID = ANNAHMESCHEIN.ID_ADR_LIEFERANT").Build()
        b.AddColumn(7, "ADR_LIEFERANT.NUMMER").WithLocStringIds("2201", "721").WithCaptionGroup(lStrings2713).DependsOn(6).Build()

        b.AddColumn(8, "ADR_EINKAUFER.KURZBEZEICHNUNG").WithLocStringIds("2200").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = ANNAHMESCHEIN.ID_ADR_EINKAUFER").Build()

        b.AddColumn(9, "ADR_TRANSPORTER.KURZBEZEICHNUNG").WithLocStringIds("2199").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN ADR ADR_TRANSPORTER On ADR_TRANSPORTER.ID = ANNAHMESCHEIN.ID_ADR_TRANSPORTER").Build()
        b.AddColumn(10, "ADR_TRANSPORTER.NUMMER").WithLocStringIds("2199", "721").WithCaptionGroup(lStrings2713).DependsOn(9).Build()

        b.AddColumn(11, "ADR_LIEFERUNG.KURZBEZEICHNUNG").WithLocStringIds("2205").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN ADR ADR_LIEFERUNG On ADR_LIEFERUNG.ID = ANNAHMESCHEIN.ID_ADR_LIEFERUNG").Build()
        b.AddColumn(12, "ADR_LIEFERUNG.NUMMER").WithLocStringIds("2205", "721").WithCaptionGroup(lStrings2713).DependsOn(11).Build()

        b.AddColumn(13, "ANNAHMESCHEIN.MENGE").WithLocStringIds("2213").WithFormat("0.000").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(14, "T_ME.KURZ").WithLocStringIds("511").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN T_ME On T_ME.ID = ANNAHMESCHEIN.ID_T_ME").Build()

        'Annahmeschein Detail
        b.AddColumn(15, "").WithJoin("LEFT JOIN ANNAHMESCHEIN_DETAIL On ANNAHMESCHEIN_DETAIL.ID_ANNAHMESCHEIN = ANNAHMESCHEIN.ID").Build()

        ' Join-only column with an empty expression. It exists so that column 19, and column 45
        ' further down, can share one TRANSPORTAUFTRAG join through DependsOn(18). Column 15 above
        ' works the same way for ANNAHMESCHEIN_DETAIL.
        b.AddColumn(18, "").WithJoin("LEFT JOIN TRANSPORTAUFTRAG On TRANSPORTAUFTRAG.ID = ANNAHMESCHEIN.ID_TRANSPORTAUFTRAG").Build()
        ' The VERTRAG_KOPF join refers to TRANSPORTAUFTRAG, so it is only valid after column 18's
        ' join has been emitted. DependsOn(18) expresses that order.
        b.AddColumn(19, "VERTRAG_KOPF.NUMMER").WithLocStringIds("2194").WithCaptionGroup(lStrings2713).DependsOn(18).WithJoin("LEFT JOIN VERTRAG_KOPF On VERTRAG_KOPF.ID = TRANSPORTAUFTRAG.ID_VERTRAG_KOPF").Build()

        ' Detail columns depend on the join-only column 15. Because ANNAHMESCHEIN_DETAIL is keyed
        ' by ID_ANNAHMESCHEIN, one header with three detail rows produces three result rows, each
        ' repeating the header fields.
        b.AddColumn(16, "T_HOLZSORTE.KURZ").WithLocStringIds("2211").WithCaptionGroup(lStrings2714).DependsOn(15).WithJoin("LEFT JOIN T_HOLZSORTE On T_HOLZSORTE.ID = ANNAHMESCHEIN_DETAIL.ID_T_HOLZSORTE").Build()
        b.AddColumn(17, "T_HOLZART.KURZ").WithLocStringIds("487").WithCaptionGroup(lStrings2714).DependsOn(15).WithJoin("LEFT JOIN T_HOLZART On T_HOLZART.ID = ANNAHMESCHEIN_DETAIL.ID_T_HOLZART").Build()
        ' T_ME is already joined under its own name for column 14, so the detail unit needs the
        ' separate alias DETAIL_ME. Two joins of one table under the same name would make the
        ' query ambiguous.
        b.AddColumn(20, "DETAIL_ME.KURZ").WithLocStringIds("511").WithCaptionGroup(lStrings2714).DependsOn(15).WithJoin("LEFT JOIN T_ME AS DETAIL_ME On DETAIL_ME.ID = ANNAHMESCHEIN_DETAIL.ID_T_ME").Build()
        ' Detail quantity carries a SUM aggregate and three decimals; the header quantity in
        ' column 13 has neither an aggregate nor that role.
        b.AddColumn(21, "ANNAHMESCHEIN_DETAIL.MENGE").WithLocStringIds("2547").WithFormat("0.000").WithAggregate("SUM").WithCaptionGroup(lStrings2714).DependsOn(15).Build()
        b.AddColumn(22, "T_TRANSPORTMITTEL.KURZ").WithLocStringIds("2209").WithCaptionGroup(lStrings2714).DependsOn(15).WithJoin("LEFT JOIN T_TRANSPORTMITTEL On T_TRANSPORTMITTEL.ID = ANNAHMESCHEIN_DETAIL.ID_T_TRANSPORTMITTEL").Build()
        'Annahmeschein Detail ENDE


        b.AddColumn(24, "ANNAHMESCHEIN.DATUM_SENDEN").WithLocStringIds("2454").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(lStrings2713).VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()

        ' Calculated column: SQL Server's datepart with iso_week returns the ISO week of the
        ' document date. Days early in January can therefore report week 52 or 53 of the previous
        ' year.
        b.AddColumn(25, "datepart(iso_week, ANNAHMESCHEIN.DATUM_ANNAHMESCHEIN)").WithLocStringIds("2706", "4425").WithFormat("0").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(26, "ANNAHMESCHEIN_DETAIL.ORDNUNG").WithLocStringIds("2545").WithCaptionGroup(lStrings2714).DependsOn(15).Build()
        b.AddColumn(27, "ANNAHMESCHEIN_DETAIL.PROJEKT_NUMMER").WithLocStringIds("2546").WithCaptionGroup(lStrings2714).DependsOn(15).Build()
        b.AddColumn(28, "ANNAHMESCHEIN_DETAIL.TRANSPORTMITTEL_NR").WithLocStringIds("2210").WithCaptionGroup(lStrings2714).DependsOn(15).Build()
        b.AddColumn(29, "AUFTRAG_KOPF.NUMMER").WithLocStringIds("2093", "721").WithCaptionGroup(lStrings2714).DependsOn(15).WithJoin("LEFT JOIN AUFTRAG_KOPF On AUFTRAG_KOPF.ID = ANNAHMESCHEIN_DETAIL.ID_AUFTRAG_KOPF").Build()
        ' Two-step chain: 30 reuses the AUFTRAG_KOPF alias joined by 29, and 29 in turn needs the
        ' detail join from 15.
        b.AddColumn(30, "AUFTRAG_KOPF.NAME").WithLocStringIds("2093").WithCaptionGroup(lStrings2714).DependsOn(29).Build()
        b.AddColumn(31, "ANNAHMESCHEIN_DETAIL.STUCK").WithLocStringIds("2542").WithFormat("0").WithAggregate("SUM").WithCaptionGroup(lStrings2714).DependsOn(15).Build()
        b.AddColumn(32, "ANNAHMESCHEIN_DETAIL.LAGER").WithLocStringIds("2544").WithCaptionGroup(lStrings2714).DependsOn(15).Build()
        b.AddColumn(33, "ANNAHMESCHEIN_DETAIL.LAGER_NR").WithLocStringIds("2543").WithCaptionGroup(lStrings2714).DependsOn(15).Build()
        b.AddColumn(34, "ANNAHMESCHEIN_DETAIL.BEMERKUNG").WithLocStringIds("2548").WithCaptionGroup(lStrings2714).DependsOn(15).Build()

        b.AddColumn(35, "ANNAHMESCHEIN_DETAIL.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(lStrings2714).DependsOn(15).Build()
        b.AddColumn(36, "ANNAHMESCHEIN_DETAIL.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(lStrings2714).DependsOn(15).Build()
        b.AddColumn(37, "DETAIL_USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(lStrings2714).DependsOn(15).WithJoin("LEFT JOIN USERS DETAIL_USERS On DETAIL_USERS.ID = ANNAHMESCHEIN_DETAIL.ID_USERS").Build()
        b.AddColumn(38, "DETAIL_USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(lStrings2714).DependsOn(15).WithJoin("LEFT JOIN USERS DETAIL_USERS_AND On DETAIL_USERS_AND.ID = ANNAHMESCHEIN_DETAIL.ID_USERS_ANDERUNG").Build()

        ' Owns the GEO_POSITION join. Columns 41 to 43 only reuse it through DependsOn(40), and
        ' all four values come from database functions applied to GEO_POSITION.GEO.
        b.AddColumn(40, "dbo.GetCoordinate_Y(GEO_POSITION.GEO)").WithLocStringIds("1874").WithFormat("0f").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = ANNAHMESCHEIN.ID_GEO_POSITION").Build()
        b.AddColumn(41, "dbo.GetCoordinate_X(GEO_POSITION.GEO)").WithLocStringIds("1875").WithFormat("0f").WithCaptionGroup(lStrings2713).DependsOn(40).Build()
        b.AddColumn(42, "dbo.GetCoordinate_Y_DMS(GEO_POSITION.GEO)").WithLocStringIds("1845").WithCaptionGroup(lStrings2713).DependsOn(40).Build()
        b.AddColumn(43, "dbo.GetCoordinate_X_DMS(GEO_POSITION.GEO)").WithLocStringIds("1846").WithCaptionGroup(lStrings2713).DependsOn(40).Build()

        ' VisibleWhen hides this column when the node tag is ANNAHMESCHEIN_VORLAGE. The same
        ' condition is attached to the other follow-up document numbers, the sent date, the status
        ' and cancellation columns, and all JALVEVIA address columns.
        b.AddColumn(44, "BEREITSMELDUNG.NUMMER").WithLocStringIds("2191").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN BEREITSMELDUNG ON BEREITSMELDUNG.ID = ANNAHMESCHEIN.ID_BEREITSMELDUNG").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()

        ' No join here: the TRANSPORTAUFTRAG alias comes from the join-only column 18.
        b.AddColumn(45, "TRANSPORTAUFTRAG.NUMMER").WithLocStringIds("2192").WithCaptionGroup(lStrings2713).DependsOn(18).VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()

        b.AddColumn(46, "ANLIEFERBESTAETIGUNG.NUMMER").WithLocStringIds("2219").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN ANLIEFERBESTAETIGUNG ON ANLIEFERBESTAETIGUNG.ID = ANNAHMESCHEIN.ID_ANLIEFERBESTAETIGUNG").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()


        'Annahmeschein Zert
        b.AddColumn(47, "T_ZERT_ART.KURZ").WithLocStringIds("2196").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikZert).DependsOn(48).WithJoin("LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ANNAHMESCHEIN_ZERT.ID_T_ZERT_ART").Build()
        ' Column 48 owns the ANNAHMESCHEIN_ZERT join, although column 47, declared just before it,
        ' depends on it. The dependency, not the declaration order, ties them together. Several
        ' certificate rows per header multiply result rows just as the detail join does.
        b.AddColumn(48, "ANNAHMESCHEIN_ZERT.PROZENT").WithLocStringIds("2252").WithFormat("0").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikZert).WithJoin("LEFT JOIN ANNAHMESCHEIN_ZERT ON ANNAHMESCHEIN_ZERT.ID_ANNAHMESCHEIN = ANNAHMESCHEIN.ID").Build()
        'Annahmeschein Zert ENDE

        b.AddColumn(49, "LIEFERSCHEIN.NUMMER").WithLocStringIds("2215").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN LIEFERSCHEIN ON LIEFERSCHEIN.ID = ANNAHMESCHEIN.ID_LIEFERSCHEIN").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()

        ' Here the number column owns the ADR_KUNDE join and the short name depends on it, the
        ' reverse of the supplier pair.
        b.AddColumn(50, "ADR_KUNDE.NUMMER").WithLocStringIds("2198", "721").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN ADR ADR_KUNDE On ADR_KUNDE.ID = ANNAHMESCHEIN.ID_ADR_KUNDE").Build()
        b.AddColumn(51, "ADR_KUNDE.KURZBEZEICHNUNG").WithLocStringIds("2198").WithCaptionGroup(lStrings2713).DependsOn(50).Build()

        b.AddColumn(52, "ADR_LAGERPLATZ.LAGERNAME").WithLocStringIds("2142").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN ADR_LAGERPLATZ On ADR_LAGERPLATZ.ID = ANNAHMESCHEIN.ID_ADR_LAGERPLATZ").Build()

        b.AddColumn(53, "ANNAHMESCHEIN.REVIER").WithLocStringIds("2220").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(54, "ANNAHMESCHEIN.HERKUNFT").WithLocStringIds("2221").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(55, "ANNAHMESCHEIN.BELADEPUNKTE").WithLocStringIds("2222").WithCaptionGroup(lStrings2713).Build()
        ' The CASE maps a flag of exactly 1 to the first string and anything else, including 0 and
        ' NULL, to the second. The same pattern is used for columns 57 and 58.
        b.AddColumn(56, $"(CASE WHEN ANNAHMESCHEIN.IST_SNOWCHAINS = 1 THEN '{colStringUni("1294")}' ELSE '{colStringUni("1295")}' END)").WithLocStringIds("2223").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(57, $"(CASE WHEN ANNAHMESCHEIN.IST_VORFRACHT = 1 THEN '{colStringUni("1294")}' ELSE '{colStringUni("1295")}' END)").WithLocStringIds("2212").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(58, $"(CASE WHEN ANNAHMESCHEIN.IST_WARENANNAHME = 1 THEN '{colStringUni("1294")}' ELSE '{colStringUni("1295")}' END)").WithLocStringIds("2716").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(60, "ANNAHMESCHEIN.BEMERKUNG").WithLocStringIds("2214").WithCaptionGroup(lStrings2713).Build()


        ' Derived table that yields one status per header. The inner LAST_STATUS query takes, per
        ' ANNAHMESCHEIN.ID, the latest Status_Date among acceptance notes whose status id is not
        ' 40. The outer query then picks the note rows carrying that date and returns the status
        ' LANG text and date. Example: notes on day 1 with status 5 and on day 2 with status 40
        ' give status 5's text with date day 1. The INNER JOINs drop notes without a status, so
        ' headers with no qualifying note get NULL through the outer LEFT JOIN. Two notes sharing
        ' the latest date yield two rows for that header.
        b.AddColumn(61, "ANNAHMESCHEIN_STATUS.STATUS_GER").WithLocStringIds("2249").WithCaptionGroup(lStrings2713).
            WithJoin("LEFT JOIN ( " &
                     " SELECT ANNAHMESCHEIN.ID ,LAST_STATUS.DATUM AS STATUS_DATUM, T_JALVEVIA_STATUS.LANG STATUS_GER FROM ANNAHMESCHEIN" &
                     " LEFT JOIN JALVEVIA_FILE FF_STATUS ON FF_STATUS.ID_ANNAHMESCHEIN = ANNAHMESCHEIN.ID" &
                     " LEFT JOIN JALVEVIA_ACCEPTANCE_NOTE FAN_STATUS ON FAN_STATUS.ID_JALVEVIA_FILE = FF_STATUS.ID" &
                     " INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = FAN_STATUS.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40" &
                     " INNER JOIN ( SELECT ANNAHMESCHEIN.ID ,MAX(A.Status_Date) AS DATUM FROM ANNAHMESCHEIN" &
                     " LEFT JOIN JALVEVIA_FILE F ON F.ID_ANNAHMESCHEIN = ANNAHMESCHEIN.ID" &
                     " LEFT JOIN JALVEVIA_ACCEPTANCE_NOTE A ON A.ID_JALVEVIA_FILE = F.ID" &
                     " INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = A.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40" &
                     " GROUP BY ANNAHMESCHEIN.ID) LAST_STATUS ON LAST_STATUS.ID = ANNAHMESCHEIN.ID AND LAST_STATUS.DATUM = FAN_STATUS.Status_Date" &
                     " ) ANNAHMESCHEIN_STATUS On ANNAHMESCHEIN_STATUS.ID = ANNAHMESCHEIN.ID").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()
        ' Reads the date from the derived table joined by column 61, so it must depend on 61
        ' rather than join again.
        b.AddColumn(62, "ANNAHMESCHEIN_STATUS.STATUS_DATUM").WithLocStringIds("2250").WithCaptionGroup(lStrings2713).DependsOn(61).VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()

        ' USERS is joined several times, so this one takes the alias USERS_STORNO, apart from the
        ' plain USERS join of column 73.
        b.AddColumn(63, "USERS_STORNO.KURZ").WithLocStringIds("2630").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN USERS USERS_STORNO ON USERS_STORNO.ID = ANNAHMESCHEIN.ID_USERS_STORNO").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()
        b.AddColumn(64, "ANNAHMESCHEIN.DATUM_STORNO").WithLocStringIds("2631").WithFormat("dd.MM.yyyy").WithCaptionGroup(lStrings2713).VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()


        b.AddColumn(65, "ADR_ERSTELLER.KURZBEZEICHNUNG").WithLocStringIds("2642").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN ADR ADR_ERSTELLER ON ADR_ERSTELLER.ID = ANNAHMESCHEIN.ID_ADR_ERSTELLER").Build()
        b.AddColumn(66, "ADR_ERSTELLER.NUMMER").WithLocStringIds("2642", "721").WithCaptionGroup(lStrings2713).DependsOn(65).Build()

        b.AddColumn(67, "ADR_FAHRER.KURZBEZEICHNUNG").WithLocStringIds("2644").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN ADR ADR_FAHRER ON ADR_FAHRER.ID = ANNAHMESCHEIN.ID_ADR_FAHRER").Build()
        b.AddColumn(68, "ADR_FAHRER.NUMMER").WithLocStringIds("2644", "721").WithCaptionGroup(lStrings2713).DependsOn(67).Build()

        b.AddColumn(69, "ADR_FRACHTZAHLER.KURZBEZEICHNUNG").WithLocStringIds("2643").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN ADR ADR_FRACHTZAHLER ON ADR_FRACHTZAHLER.ID = ANNAHMESCHEIN.ID_ADR_FRACHTZAHLER").Build()
        b.AddColumn(70, "ADR_FRACHTZAHLER.NUMMER").WithLocStringIds("2643", "721").WithCaptionGroup(lStrings2713).DependsOn(69).Build()

        ' Creation and change date and user of the header. The detail rows carry the same set in
        ' columns 35 to 38 under their own aliases.
        b.AddColumn(71, "ANNAHMESCHEIN.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(72, "ANNAHMESCHEIN.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(73, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN USERS On USERS.ID = ANNAHMESCHEIN.ID_USERS").Build()
        b.AddColumn(74, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN USERS USERS_AND On USERS_AND.ID = ANNAHMESCHEIN.ID_USERS_ANDERUNG").Build()

        b.AddColumn(75, "ADR_ABHOLADRESSE.NUMMER").WithLocStringIds("2703", "721").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN ADR ADR_ABHOLADRESSE On ADR_ABHOLADRESSE.ID = ANNAHMESCHEIN.ID_ADR_ABHOLADRESSE").Build()
        b.AddColumn(76, "ADR_ABHOLADRESSE.KURZBEZEICHNUNG").WithLocStringIds("2703").WithCaptionGroup(lStrings2713).DependsOn(75).Build()

        ' ACL is joined under the alias ANNAHMESCHEIN_ACL_ORG and matched through ID_ACL_ORG.
        b.AddColumn(77, "ANNAHMESCHEIN_ACL_ORG.KURZ").WithLocStringIds("91").WithCaptionGroup(lStrings2713).WithJoin("LEFT JOIN ACL ANNAHMESCHEIN_ACL_ORG ON ANNAHMESCHEIN_ACL_ORG.ID = ANNAHMESCHEIN.ID_ACL_ORG").Build()


        ' Owns the ANNAHMESCHEIN_WAREN join, and columns 81 to 84 depend on it. Combined with
        ' detail columns, the two one-to-many joins multiply: three detail rows and two goods rows
        ' for one header give six result rows.
        b.AddColumn(80, "ANNAHMESCHEIN_WAREN.ORDNUNG").WithLocStringIds("2545").WithCaptionGroup(lStrings2715).WithJoin("LEFT JOIN ANNAHMESCHEIN_WAREN On ANNAHMESCHEIN_WAREN.ID_ANNAHMESCHEIN = ANNAHMESCHEIN.ID").Build()
        b.AddColumn(81, "ANNAHMESCHEIN_WAREN.NUMMER").WithLocStringIds("2695").WithCaptionGroup(lStrings2715).DependsOn(80).Build()
        b.AddColumn(82, "ANNAHMESCHEIN_WAREN.BEZEICHNUNG").WithLocStringIds("2696").WithCaptionGroup(lStrings2715).DependsOn(80).Build()
        ' Goods quantity is summed with two decimals, unlike the three-decimal detail quantity in
        ' column 21.
        b.AddColumn(83, "ANNAHMESCHEIN_WAREN.MENGE").WithLocStringIds("2547").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(lStrings2715).DependsOn(80).Build()
        b.AddColumn(84, "ANNAHMESCHEIN_WAREN_T_ME.KURZ").WithLocStringIds("511").WithCaptionGroup(lStrings2715).DependsOn(80).WithJoin("LEFT JOIN T_ME ANNAHMESCHEIN_WAREN_T_ME On ANNAHMESCHEIN_WAREN_T_ME.ID = ANNAHMESCHEIN_WAREN.ID_T_ME").Build()

        ' Join-only link table. Column 86 joins EUDR_KOPF through it, and columns 87 to 89 depend
        ' on 86, so selecting any EUDR field pulls in the whole chain.
        b.AddColumn(85, "").WithJoin("LEFT JOIN ANNAHMESCHEIN_EUDR_KOPF ON ANNAHMESCHEIN_EUDR_KOPF.ID_ANNAHMESCHEIN = ANNAHMESCHEIN.ID").Build()

        b.AddColumn(86, "").WithJoin("LEFT JOIN EUDR_KOPF ON EUDR_KOPF.ID = ANNAHMESCHEIN_EUDR_KOPF.ID_EUDR_KOPF").DependsOn(85).Build()

        'Annahmeschein Eudr
        b.AddColumn(87, "EUDR_KOPF.REFERENZNUMMER").WithLocStringIds("4599").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(86).Build()
        b.AddColumn(88, "EUDR_KOPF.VERIFIZIERUNGSNUMMER").WithLocStringIds("4600").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(86).Build()
        b.AddColumn(89, "EUDR_KOPF.NAME").WithLocStringIds("4605").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(86).Build()
        'Annahmeschein Eudr ENDE

        'JALVEVIA
        b.AddColumn(100, "").WithJoin("OUTER APPLY (SELECT TOP 1 JALVEVIA.ID FROM dbo.JALVEVIA_ACCEPTANCE_NOTE JALVEVIA LEFT JOIN dbo.JALVEVIA_FILE FF ON JALVEVIA.ID_JALVEVIA_FILE = FF.ID WHERE FF.ID_ANNAHMESCHEIN = ANNAHMESCHEIN.ID ORDER BY JALVEVIA.Status_Date desc) JALVEVIA_DATA").Build()

        ' JALVEVIA_DATA (column 100) is the newest note of any status, including 40. The status in
        ' column 61 ignores status 40, so these addresses can come from a different note than the
        ' shown status.
        b.AddColumn(101, "ISNULL(JALVEVIA_KUNDE.Addressname, ISNULL(JALVEVIA_KUNDE.FirstName,'') + ' ' + ISNULL(JALVEVIA_KUNDE.Surname,''))").WithLocStringIds("2198").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_KUNDE ON JALVEVIA_DATA.ID = JALVEVIA_KUNDE.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_KUNDE.ID_T_JALVEVIA_ADRESS_TYP = 1").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()
        ' Every JALVEVIA address column follows one pattern. It left-joins JALVEVIA_ADDRESS under
        ' its own alias to the single note chosen by the OUTER APPLY TOP 1 in column 100,
        ' restricted to one ID_T_JALVEVIA_ADRESS_TYP value. It shows Addressname, or, when that is
        ' NULL, FirstName + ' ' + Surname with NULL parts as empty strings. For example, a NULL
        ' Addressname, FirstName 'A' and a NULL Surname give 'A ', and all three NULL give a
        ' single space.
        b.AddColumn(102, "ISNULL(JALVEVIA_EINKAUFER.Addressname, ISNULL(JALVEVIA_EINKAUFER.FirstName,'') + ' ' + ISNULL(JALVEVIA_EINKAUFER.Surname,''))").WithLocStringIds("2200").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_EINKAUFER ON JALVEVIA_DATA.ID = JALVEVIA_EINKAUFER.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_EINKAUFER.ID_T_JALVEVIA_ADRESS_TYP = 2").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()
        b.AddColumn(103, "ISNULL(JALVEVIA_LIEFERANT.Addressname, ISNULL(JALVEVIA_LIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERANT.Surname,''))").WithLocStringIds("2201").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERANT.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_LIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 3").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()
        b.AddColumn(104, "ISNULL(JALVEVIA_SUBLIEFERANT.Addressname, ISNULL(JALVEVIA_SUBLIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_SUBLIEFERANT.Surname,''))").WithLocStringIds("2202").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_SUBLIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_SUBLIEFERANT.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_SUBLIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 4").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()
        b.AddColumn(105, "ISNULL(JALVEVIA_ERSTELLER.Addressname, ISNULL(JALVEVIA_ERSTELLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ERSTELLER.Surname,''))").WithLocStringIds("2642").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ERSTELLER ON JALVEVIA_DATA.ID = JALVEVIA_ERSTELLER.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_ERSTELLER.ID_T_JALVEVIA_ADRESS_TYP = 5").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()

        ' Columns 101 to 112 use type ids 1 to 12, one id per column, each under a distinct alias.
        ' A further address type would need its own alias and join. More than one address row of
        ' the same type on the chosen note would duplicate the header row.
        b.AddColumn(106, "ISNULL(JALVEVIA_TRANSPORTER.Addressname, ISNULL(JALVEVIA_TRANSPORTER.FirstName,'') + ' ' + ISNULL(JALVEVIA_TRANSPORTER.Surname,''))").WithLocStringIds("2199").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_TRANSPORTER ON JALVEVIA_DATA.ID = JALVEVIA_TRANSPORTER.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_TRANSPORTER.ID_T_JALVEVIA_ADRESS_TYP = 6").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()
        b.AddColumn(107, "ISNULL(JALVEVIA_FAHRER.Addressname, ISNULL(JALVEVIA_FAHRER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FAHRER.Surname,''))").WithLocStringIds("2644").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FAHRER ON JALVEVIA_DATA.ID = JALVEVIA_FAHRER.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_FAHRER.ID_T_JALVEVIA_ADRESS_TYP = 7").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()
        b.AddColumn(108, "ISNULL(JALVEVIA_ABHOLUNG.Addressname, ISNULL(JALVEVIA_ABHOLUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_ABHOLUNG.Surname,''))").WithLocStringIds("2703").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ABHOLUNG ON JALVEVIA_DATA.ID = JALVEVIA_ABHOLUNG.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_ABHOLUNG.ID_T_JALVEVIA_ADRESS_TYP = 8").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()
        b.AddColumn(109, "ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Addressname, ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.FirstName,'') + ' ' + ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Surname,''))").WithLocStringIds("2203").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LOGISTIKKOORDINATOR ON JALVEVIA_DATA.ID = JALVEVIA_LOGISTIKKOORDINATOR.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_LOGISTIKKOORDINATOR.ID_T_JALVEVIA_ADRESS_TYP = 9").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()

        b.AddColumn(110, "ISNULL(JALVEVIA_ANSPRECHPARTNER.Addressname, ISNULL(JALVEVIA_ANSPRECHPARTNER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ANSPRECHPARTNER.Surname,''))").WithLocStringIds("2204").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ANSPRECHPARTNER ON JALVEVIA_DATA.ID = JALVEVIA_ANSPRECHPARTNER.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_ANSPRECHPARTNER.ID_T_JALVEVIA_ADRESS_TYP = 10").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()
        b.AddColumn(111, "ISNULL(JALVEVIA_FRACHTZAHLER.Addressname, ISNULL(JALVEVIA_FRACHTZAHLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FRACHTZAHLER.Surname,''))").WithLocStringIds("2643").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FRACHTZAHLER ON JALVEVIA_DATA.ID = JALVEVIA_FRACHTZAHLER.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_FRACHTZAHLER.ID_T_JALVEVIA_ADRESS_TYP = 11").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()
        b.AddColumn(112, "ISNULL(JALVEVIA_LIEFERUNG.Addressname, ISNULL(JALVEVIA_LIEFERUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERUNG.Surname,''))").WithLocStringIds("2205").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERUNG ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERUNG.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_LIEFERUNG.ID_T_JALVEVIA_ADRESS_TYP = 12").VisibleWhen(Function(tag) tag <> "ANNAHMESCHEIN_VORLAGE").Build()

        ' Gewichtsmessung
        b.AddColumn(120, "ANNAHMESCHEIN.UA_ID").WithLocStringIds("2717").WithCaptionGroup(lStrings2713).Build()
        ' Measurement fields are read straight from ANNAHMESCHEIN columns with no joins or
        ' dependencies.
        b.AddColumn(121, "ANNAHMESCHEIN.FUHR_ID").WithLocStringIds("2718").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(122, "ANNAHMESCHEIN.MESS_DATUM").WithLocStringIds("2719").WithFormat("dd.MM.yyyy").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(123, "ANNAHMESCHEIN.MESS_TIME_IN").WithLocStringIds("2720").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(124, "ANNAHMESCHEIN.MESS_TIME_OUT").WithLocStringIds("2721").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(125, "ANNAHMESCHEIN.KU_UEBRNR_ID").WithLocStringIds("2722").WithCaptionGroup(lStrings2713).Build()
        ' Gross, tare and net weights, and the two entered weights in columns 130 and 131, are
        ' summed with two decimals. Net is the stored FUHR_NETTO value, not computed here from
        ' gross minus tare.
        b.AddColumn(126, "ANNAHMESCHEIN.FUHR_BRUTTO").WithLocStringIds("2723").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(127, "ANNAHMESCHEIN.FUHR_TARA").WithLocStringIds("2724").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(128, "ANNAHMESCHEIN.FUHR_NETTO").WithLocStringIds("2725").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(lStrings2713).Build()
        ' Unlike the weight columns around it, EH_GES_MENGE has no format and no aggregate.
        b.AddColumn(129, "ANNAHMESCHEIN.EH_GES_MENGE").WithLocStringIds("2726").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(130, "ANNAHMESCHEIN.EINGABE_BRUTTO").WithLocStringIds("2727").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(lStrings2713).Build()
        b.AddColumn(131, "ANNAHMESCHEIN.EINGABE_TARA").WithLocStringIds("2728").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(lStrings2713).Build()


        ' BuildAs receives a factory because the constructor is private. The builder calls it with
        ' the name, table and collected column dictionary to produce the final module.
        Return b.BuildAs(Of C_Gen_BRIRIVO_AN)(Function(name, table, cols) New C_Gen_BRIRIVO_AN(name, table, cols))
    End Function

    ''' <summary>
    ''' pNodeTag is not consulted, so every tag gets the same five sections. Field and Card sections
    ''' list header-level columns. The Table section lists detail columns 27, 22, 28, 21 and 20,
    ''' which vary per ANNAHMESCHEIN_DETAIL row. Every id listed is one defined in CreateGenerator,
    ''' and each section pairs a literal title with a TitleLocId.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Return New GenDataPreview.PreviewConfig() With {
        .ModuleType = ModuleType,
        .Sections = {
                New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Field,
                    .Title = "AN 1$",
                    .TitleLocId = 2286,
                    .ColumnIds = New List(Of Integer) From {
                        2, 61, 13, 14, 4
                    }
                },
                New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Field,
                    .Title = "AN 2$",
                    .TitleLocId = 2705,
                    .ColumnIds = New List(Of Integer) From {
                        3, 19, 44, 45, 46, 49, 53, 54, 55, 56, 57, 40, 41
                    }
                },
                New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Card,
                    .Title = "Adressen$",
                    .TitleLocId = 295,
                    .ColumnIds = New List(Of Integer) From {
                        6, 8, 9, 11, 51, 65, 67, 69, 76
                    }
                },
                New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Card,
                    .Title = "Zert$",
                    .TitleLocId = 5036,
                    .ColumnIds = New List(Of Integer) From {
                        47, 48
                    }
                },
                New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Table,
                    .Title = "AN daten$",
                    .TitleLocId = 2707,
                    .ColumnIds = New List(Of Integer) From {
                        27, 22, 28, 21, 20
                    }
                }
            }
        }
    End Function
End Class
