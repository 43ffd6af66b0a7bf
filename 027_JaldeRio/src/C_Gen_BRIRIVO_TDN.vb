''' <summary>
''' Defines the selectable columns, base query and preview layout of a report module over the
''' LIEFERSCHEIN table. CreateGenerator registers each column on a ModuleBuilder under a numeric id,
''' together with its SQL expression, the LEFT JOIN it needs, the ids it depends on, caption ids and
''' an optional visibility predicate on the node tag. LoadAlLieferschein then adds further columns
''' for each row of a category table, and BuildAs hands the finished column dictionary to the
''' private constructor. At query time GetMainFromWhere supplies the FROM and WHERE pieces, chosen
''' by node tag and ACL id. GetDefaultColumnIds and GetPreviewConfig refer to columns only by id, so
''' those ids must match the ones registered in CreateGenerator. The shared colStringUni collection
''' is loaded once when the type initializes and is read only while columns 56 and 57 are being
''' built.
''' </summary>
Public Class C_Gen_BRIRIVO_TDN
    Inherits GenModule
    ''' <summary>
    ''' Loaded once, when the type is first initialized, and keyed by the id strings "1294" and
    ''' "1295". Columns 56 and 57 paste these two texts into their CASE expressions as the then and
    ''' else values. The SQL text therefore carries whatever wording was loaded at that moment, not
    ''' the wording in effect when a query runs.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1294,1295", "")

    ''' <summary>
    ''' Private, so the only way to get an instance is the lambda that CreateGenerator passes to
    ''' BuildAs. Every instance therefore holds the column dictionary that the builder assembled
    ''' there.
    ''' </summary>
    Private Sub New(moduleName As String, mainTable As String, columns As Dictionary(Of Integer, GenColumn))
        MyBase.New(moduleName, mainTable, columns)
    End Sub

    ''' <summary>
    ''' Starts from GetFromSQL(0, BaseTable) and the ACL filter for pId_ACL, then appends
    ''' conditions. Each condition is joined with " AND " only when whereSql is already non-empty,
    ''' so an empty ACL filter leaves the condition leading the WHERE. Example: an ACL filter of ""
    ''' with tag "X" gives " ISNULL(LIEFERSCHEIN.IST_VORLAGE,0) =0".
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        Dim fromSql As String = GetFromSQL(0, BaseTable)
        Dim whereSql As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        ' Exactly one of the two IST_VORLAGE conditions is always appended. The tag
        ' "LIEFERSCHEIN_VORLAGE" selects rows whose flag is 1. Any other tag, including an empty
        ' one, selects rows whose flag is 0 or NULL, because ISNULL maps NULL to 0. The two row
        ' sets never mix in one query.
        If pNodeTag = "LIEFERSCHEIN_VORLAGE" Then
            whereSql = whereSql & If(whereSql = "", "", " AND ") & " ISNULL(LIEFERSCHEIN.IST_VORLAGE,0) =1"
        Else
            whereSql = whereSql & If(whereSql = "", "", " AND ") & " ISNULL(LIEFERSCHEIN.IST_VORLAGE,0) =0"
        End If
        ' Column 80 is the registration that carries the LEFT JOIN for LIEFERSCHEIN_WAREN, which
        ' is the table the appended condition filters on. It is passed to GetFromSQL together with
        ' the FROM built so far. This tag is not the template tag, so the IST_VORLAGE =0 condition
        ' above also applies. Since the join is one-to-many, a note gives one row per goods line
        ' that has ID_WARENKATALOG_NUR_INFO set. Notes with a DATUM_STORNO value are left out.
        If pNodeTag = "LFS_RECH_WAREN" Then
            fromSql = GetFromSQL(80, fromSql)
            whereSql = whereSql & If(whereSql = "", "", " AND ") & " LIEFERSCHEIN.DATUM_STORNO IS NULL AND LIEFERSCHEIN_WAREN.ID_WARENKATALOG_NUR_INFO IS NOT NULL "
        End If
        Return (fromSql, whereSql)
    End Function

    ''' <summary>
    ''' Returns the same list whatever pNodeTag is. The ids point to NUMMER, NUMMER_EXTERN,
    ''' DATUM_LIEFERSCHEIN, the ADR_LIEFERANT and ADR_LIEFERUNG short names, MENGE and the T_ME
    ''' unit. Each id must stay registered in CreateGenerator.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {
            2, 3, 4, 6, 11, 13, 14
        }
    End Function

    Public Shared Function CreateGenerator() As GenModule
        Dim builder = New ModuleBuilder("LIEFERSCHEIN", "LIEFERSCHEIN")
        ' Caption groups are created once and passed to many columns. The strings are localization
        ' ids, and the same ids reappear in no other part of this method.
        Dim grLieferschein = StringsColumn.Group("2422")
        Dim grDetail = StringsColumn.Group("2424")
        Dim grWaren = StringsColumn.Group("2712")
        Dim grBelege = StringsColumn.Group("2651")
        Dim grFree = StringsColumn.Group("2856")
        Dim grBenutzerdefinierteFelder = StringsColumn.Group("4328")
        ' The only caption given as literal text ("ID") instead of through localization ids, with
        ' integer format "0".
        builder.AddColumn(1, "LIEFERSCHEIN.ID").
           WithCaption("ID").WithFormat("0").WithCaptionGroup(grLieferschein).
           Build()
        ' A plain header field needs no join, because LIEFERSCHEIN itself is always in the FROM
        ' that GetMainFromWhere builds.
        builder.AddColumn(2, "LIEFERSCHEIN.NUMMER").
           WithLocStringIds("2215").WithCaptionGroup(grLieferschein).
           Build()
        builder.AddColumn(3, "LIEFERSCHEIN.NUMMER_EXTERN").
           WithLocStringIds("2217").WithCaptionGroup(grLieferschein).
           Build()
        builder.AddColumn(4, "LIEFERSCHEIN.DATUM_LIEFERSCHEIN").
           WithLocStringIds("2218").WithFormat("dd.MM.yyyy").WithCaptionGroup(grLieferschein).
           Build()
        ' Column 6 owns the join that introduces the alias ADR_LIEFERANT. Column 7 reads the same
        ' alias and declares DependsOn(6), so selecting 7 on its own still brings in the join.
        ' Column pairs 9/10, 11/12, 65/66, 67/68, 69/70, 244/245, 246/247 and 248/249 follow the
        ' same pattern.
        builder.AddColumn(6, "ADR_LIEFERANT.KURZBEZEICHNUNG").
           WithLocStringIds("2201").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ADR ADR_LIEFERANT On ADR_LIEFERANT.ID = LIEFERSCHEIN.ID_ADR_LIEFERANT").
           Build()
        ' Two caption ids are given. The first matches column 6, and "721" is the second id on
        ' every NUMMER sibling of an address alias in this method.
        builder.AddColumn(7, "ADR_LIEFERANT.NUMMER").
           WithLocStringIds("2201", "721").WithCaptionGroup(grLieferschein).
           DependsOn(6).
           Build()

        ' ADR_EINKAUFER is joined here, but its NUMMER column is registered much later as id 243,
        ' which depends on 8.
        builder.AddColumn(8, "ADR_EINKAUFER.KURZBEZEICHNUNG").
           WithLocStringIds("2200").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = LIEFERSCHEIN.ID_ADR_EINKAUFER").
           Build()
        ' The ADR table is joined several times under different aliases (ADR_LIEFERANT,
        ' ADR_TRANSPORTER and so on), so each address role can appear in one FROM without an alias
        ' clash.
        builder.AddColumn(9, "ADR_TRANSPORTER.KURZBEZEICHNUNG").
           WithLocStringIds("2199").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ADR ADR_TRANSPORTER On ADR_TRANSPORTER.ID = LIEFERSCHEIN.ID_ADR_TRANSPORTER").
           Build()
        builder.AddColumn(10, "ADR_TRANSPORTER.NUMMER").
           WithLocStringIds("2199", "721").WithCaptionGroup(grLieferschein).
           DependsOn(9).
           Build()

        builder.AddColumn(11, "ADR_LIEFERUNG.KURZBEZEICHNUNG").
           WithLocStringIds("2205").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ADR ADR_LIEFERUNG On ADR_LIEFERUNG.ID = LIEFERSCHEIN.ID_ADR_LIEFERUNG").
           Build()
        builder.AddColumn(12, "ADR_LIEFERUNG.NUMMER").
           WithLocStringIds("2205", "721").WithCaptionGroup(grLieferschein).
           DependsOn(11).
           Build()
        ' Header quantity with three decimals. Unlike the detail and goods quantities, no
        ' aggregate is declared for it.
        builder.AddColumn(13, "LIEFERSCHEIN.MENGE").
           WithLocStringIds("2213").WithFormat("0.000").WithCaptionGroup(grLieferschein).
           Build()
        ' This join uses the bare name T_ME. Every other T_ME join in the file uses its own alias
        ' (DETAIL_ME, T_ME_RM, T_ME_VM, LIEFERSCHEIN_WAREN_T_ME, RECH_WAREN_T_ME, LRD_{typ}_ME),
        ' so all of them can coexist in one query.
        builder.AddColumn(14, "T_ME.KURZ").
           WithLocStringIds("511").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN T_ME On T_ME.ID = LIEFERSCHEIN.ID_T_ME").
           Build()
        'Lieferschein-Detail-----------------------------------------------------------
        builder.AddColumn(15, "").
           WithJoin("LEFT JOIN LIEFERSCHEIN_DETAIL On LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID").
           Build()
        ' Depends on column 15, which has no expression and exists only to add the one-to-many
        ' LEFT JOIN of LIEFERSCHEIN_DETAIL. Selecting any column that depends on 15 turns each
        ' note into one row per detail line, and a note with no detail lines gives NULLs.
        builder.AddColumn(16, "T_HOLZSORTE.KURZ").
           WithLocStringIds("2211").WithCaptionGroup(grDetail).
           DependsOn(15).
           WithJoin("LEFT JOIN T_HOLZSORTE On T_HOLZSORTE.ID = LIEFERSCHEIN_DETAIL.ID_T_HOLZSORTE").
           Build()
        builder.AddColumn(17, "T_HOLZART.KURZ").
           WithLocStringIds("487").WithCaptionGroup(grDetail).
           DependsOn(15).
           WithJoin("LEFT JOIN T_HOLZART On T_HOLZART.ID = LIEFERSCHEIN_DETAIL.ID_T_HOLZART").
           Build()

        ' Column 18 is a join-only registration with no expression. It exists so that column 19's
        ' VERTRAG_KOPF join and column 45's NUMMER both have TRANSPORTAUFTRAG in the FROM.
        builder.AddColumn(18, "").
           WithJoin("LEFT JOIN TRANSPORTAUFTRAG On TRANSPORTAUFTRAG.ID = LIEFERSCHEIN.ID_TRANSPORTAUFTRAG").
           Build()
        ' The join reads TRANSPORTAUFTRAG.ID_VERTRAG_KOPF, so column 18's join must come before
        ' this one in the FROM. DependsOn(18) is what ties the two together.
        builder.AddColumn(19, "VERTRAG_KOPF.NUMMER").
           WithLocStringIds("2194").WithCaptionGroup(grLieferschein).
           DependsOn(18).
           WithJoin("LEFT JOIN VERTRAG_KOPF On VERTRAG_KOPF.ID = TRANSPORTAUFTRAG.ID_VERTRAG_KOPF").
           Build()
        ' Uses the alias DETAIL_ME so that the unit of the detail line can be selected together
        ' with the header unit of column 14.
        builder.AddColumn(20, "DETAIL_ME.KURZ").
           WithLocStringIds("511").WithCaptionGroup(grDetail).
           DependsOn(15).
           WithJoin("LEFT JOIN T_ME AS DETAIL_ME On DETAIL_ME.ID = LIEFERSCHEIN_DETAIL.ID_T_ME").
           Build()
        ' A detail-level quantity with a SUM aggregate. The same holds for STUCK (31), HAB.KUBATUR
        ' (95), NL_MENGE_REST (207) and the goods quantities (83, 271).
        builder.AddColumn(21, "LIEFERSCHEIN_DETAIL.MENGE").
           WithLocStringIds("2547").WithFormat("0.000").WithAggregate("SUM").WithCaptionGroup(grDetail).
           DependsOn(15).
           Build()
        builder.AddColumn(22, "T_TRANSPORTMITTEL.KURZ").
           WithLocStringIds("2209").WithCaptionGroup(grDetail).
           DependsOn(15).
           WithJoin("LEFT JOIN T_TRANSPORTMITTEL On T_TRANSPORTMITTEL.ID = LIEFERSCHEIN_DETAIL.ID_T_TRANSPORTMITTEL").
           Build()
        ' Declares the same time format as columns 35, 36, 71, 72 and 240.
        builder.AddColumn(24, "LIEFERSCHEIN.DATUM_SENDEN").
           WithLocStringIds("2454").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(grLieferschein).
           Build()
        ' The derived table XML_HDS has one row per detail id, holding two comma-separated lists.
        ' Each list is built with FOR XML PATH from the HAB_KOPF rows linked through HAB. Items
        ' are prefixed with "#!", REPLACE turns each "#!" into ", ", and STUFF drops the first two
        ' characters. Example: names A and B give "#!A#!B", then ", A, B", then "A, B". DISTINCT
        ' removes repeated names and repeated rows. Dates use CONVERT style 104. Column 96 reads
        ' DATUM_HAB from this same table.
        builder.AddColumn(25, "XML_HDS.HAB_NAME").
           WithLocStringIds("432").WithCaptionGroup(grDetail).
           DependsOn(15).
           WithJoin("LEFT JOIN ( SELECT DISTINCT DETAIL_XML.ID, (SELECT STUFF(Replace((SELECT DISTINCT '#!' + LTRIM(RTRIM(HAB_KOPF.NAME)) AS [text()] FROM LIEFERSCHEIN_DETAIL LEFT JOIN HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID LEFT JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF WHERE LIEFERSCHEIN_DETAIL.ID = DETAIL_XML.ID FOR XML PATH('')),'#!',', '), 1, 2, '')) HAB_NAME, (SELECT STUFF(Replace((SELECT DISTINCT '#!' + LTRIM(RTRIM(convert(nvarchar(15), HAB_KOPF.DATUM_HAB,104))) AS [text()] FROM LIEFERSCHEIN_DETAIL LEFT JOIN HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID LEFT JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF WHERE LIEFERSCHEIN_DETAIL.ID = DETAIL_XML.ID FOR XML PATH('')),'#!',', '), 1, 2, '')) DATUM_HAB FROM LIEFERSCHEIN_DETAIL DETAIL_XML LEFT JOIN HAB ON DETAIL_XML.ID = HAB.ID_LIEFERSCHEIN_DETAIL) XML_HDS ON XML_HDS.ID = LIEFERSCHEIN_DETAIL.ID").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        ' The detail columns from here to 38 read LIEFERSCHEIN_DETAIL directly and need only
        ' DependsOn(15), with no join of their own.
        builder.AddColumn(26, "LIEFERSCHEIN_DETAIL.ORDNUNG").
           WithLocStringIds("2545").WithCaptionGroup(grDetail).
           DependsOn(15).
           Build()
        builder.AddColumn(27, "LIEFERSCHEIN_DETAIL.PROJEKT_NUMMER").
           WithLocStringIds("2546").WithCaptionGroup(grDetail).
           DependsOn(15).
           Build()

        builder.AddColumn(28, "LIEFERSCHEIN_DETAIL.TRANSPORTMITTEL_NR").
           WithLocStringIds("2210").WithCaptionGroup(grDetail).
           DependsOn(15).
           Build()
        ' Column 29 owns the AUFTRAG_KOPF join, and column 30 reads NAME from it through
        ' DependsOn(29). Both depend on 15, because the join reads a detail column.
        builder.AddColumn(29, "AUFTRAG_KOPF.NUMMER").
           WithLocStringIds("2093", "721").WithCaptionGroup(grDetail).
           DependsOn(15).
           WithJoin("LEFT JOIN AUFTRAG_KOPF On AUFTRAG_KOPF.ID = LIEFERSCHEIN_DETAIL.ID_AUFTRAG_KOPF").
           Build()
        builder.AddColumn(30, "AUFTRAG_KOPF.NAME").
           WithLocStringIds("2093").WithCaptionGroup(grDetail).
           DependsOn(29).
           Build()
        ' The piece count is shown as an integer (format "0") and summed.
        builder.AddColumn(31, "LIEFERSCHEIN_DETAIL.STUCK").
           WithLocStringIds("2542").WithFormat("0").WithAggregate("SUM").WithCaptionGroup(grDetail).
           DependsOn(15).
           Build()
        builder.AddColumn(32, "LIEFERSCHEIN_DETAIL.LAGER").
           WithLocStringIds("2544").WithCaptionGroup(grDetail).
           DependsOn(15).
           Build()
        builder.AddColumn(33, "LIEFERSCHEIN_DETAIL.LAGER_NR").
           WithLocStringIds("2543").WithCaptionGroup(grDetail).
           DependsOn(15).
           Build()
        builder.AddColumn(34, "LIEFERSCHEIN_DETAIL.BEMERKUNG").
           WithLocStringIds("2548").WithCaptionGroup(grDetail).
           DependsOn(15).
           Build()

        builder.AddColumn(35, "LIEFERSCHEIN_DETAIL.DATUM").
           WithLocStringIds("62").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(grDetail).
           DependsOn(15).
           Build()
        builder.AddColumn(36, "LIEFERSCHEIN_DETAIL.DATUM_ANDERUNG").
           WithLocStringIds("63").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(grDetail).
           DependsOn(15).
           Build()
        ' The aliases DETAIL_USERS and DETAIL_USERS_AND differ from USERS and USERS_AND in columns
        ' 73 and 74, so the users of the header and of the detail line can be joined in the same
        ' query.
        builder.AddColumn(37, "DETAIL_USERS.KURZ").
           WithLocStringIds("60").WithCaptionGroup(grDetail).
           DependsOn(15).
           WithJoin("LEFT JOIN USERS DETAIL_USERS On DETAIL_USERS.ID = LIEFERSCHEIN_DETAIL.ID_USERS").
           Build()
        builder.AddColumn(38, "DETAIL_USERS_AND.KURZ").
           WithLocStringIds("61").WithCaptionGroup(grDetail).
           DependsOn(15).
           WithJoin("LEFT JOIN USERS DETAIL_USERS_AND On DETAIL_USERS_AND.ID = LIEFERSCHEIN_DETAIL.ID_USERS_ANDERUNG").
           Build()

        'GEO
        builder.AddColumn(40, "dbo.GetCoordinate_Y(GEO_POSITION.GEO)").
           WithLocStringIds("1874").WithFormat("0f").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = LIEFERSCHEIN.ID_GEO_POSITION").
           Build()
        ' Columns 41 to 43 call further dbo scalar functions on the same GEO_POSITION.GEO value.
        ' They rely on column 40, through DependsOn(40), for the GEO_POSITION join.
        builder.AddColumn(41, "dbo.GetCoordinate_X(GEO_POSITION.GEO)").
           WithLocStringIds("1875").WithFormat("0f").WithCaptionGroup(grLieferschein).
           DependsOn(40).
           Build()
        builder.AddColumn(42, "dbo.GetCoordinate_Y_DMS(GEO_POSITION.GEO)").
           WithLocStringIds("1845").WithCaptionGroup(grLieferschein).
           DependsOn(40).
           Build()
        builder.AddColumn(43, "dbo.GetCoordinate_X_DMS(GEO_POSITION.GEO)").
           WithLocStringIds("1846").WithCaptionGroup(grLieferschein).
           DependsOn(40).
           Build()
        ' Its VisibleWhen predicate is false only for the tag "LIEFERSCHEIN_VORLAGE". Every other
        ' column in this file that carries a predicate uses the same test.
        builder.AddColumn(44, "BEREITSMELDUNG.NUMMER").
           WithLocStringIds("2191").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN BEREITSMELDUNG ON BEREITSMELDUNG.ID = LIEFERSCHEIN.ID_BEREITSMELDUNG").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        ' Column 45 has no join of its own. It reads TRANSPORTAUFTRAG.NUMMER from the join that
        ' column 18 supplies.
        builder.AddColumn(45, "TRANSPORTAUFTRAG.NUMMER").
           WithLocStringIds("2192").WithCaptionGroup(grLieferschein).
           DependsOn(18).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(46, "LIEFERSCHEIN.NUMMER_AN").
           WithLocStringIds("2216").WithCaptionGroup(grLieferschein).
           Build()
        ' The join reads LIEFERSCHEIN_ZERT, which only column 48 adds, so this column depends on
        ' 48 even though its id is lower. Both columns use the shared group
        ' C_Gen_Groups.GrUni_LogistikZert.
        builder.AddColumn(47, "T_ZERT_ART.KURZ").
           WithLocStringIds("2196").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikZert).DependsOn(48).
           WithJoin("LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = LIEFERSCHEIN_ZERT.ID_T_ZERT_ART").
           Build()
        ' A one-to-many join: a note with several LIEFERSCHEIN_ZERT rows gives one row for each of
        ' them.
        builder.AddColumn(48, "LIEFERSCHEIN_ZERT.PROZENT").
           WithLocStringIds("2252").WithFormat("0").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikZert).
           WithJoin("LEFT JOIN LIEFERSCHEIN_ZERT ON LIEFERSCHEIN_ZERT.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID").
           Build()
        builder.AddColumn(49, "LIEFERSCHEIN.NUMMER_DCN").
           WithLocStringIds("2219").WithCaptionGroup(grLieferschein).
           Build()
        ' The usual order is reversed here. The NUMMER column (50) owns the ADR_KUNDE join, and
        ' the short-name column 51 depends on it.
        builder.AddColumn(50, "ADR_KUNDE.NUMMER").
           WithLocStringIds("2198", "721").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ADR ADR_KUNDE On ADR_KUNDE.ID = LIEFERSCHEIN.ID_ADR_KUNDE").
           Build()

        builder.AddColumn(51, "ADR_KUNDE.KURZBEZEICHNUNG").
           WithLocStringIds("2198").WithCaptionGroup(grLieferschein).
           DependsOn(50).
           Build()
        builder.AddColumn(52, "ADR_LAGERPLATZ.LAGERNAME").
           WithLocStringIds("2142").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ADR_LAGERPLATZ On ADR_LAGERPLATZ.ID = LIEFERSCHEIN.ID_ADR_LAGERPLATZ").
           Build()
        builder.AddColumn(53, "LIEFERSCHEIN.REVIER").
           WithLocStringIds("2220").WithCaptionGroup(grLieferschein).
           Build()
        builder.AddColumn(54, "LIEFERSCHEIN.HERKUNFT").
           WithLocStringIds("2221").WithCaptionGroup(grLieferschein).
           Build()
        builder.AddColumn(55, "LIEFERSCHEIN.BELADEPUNKTE").
           WithLocStringIds("2222").WithCaptionGroup(grLieferschein).
           Build()
        ' Both texts are spliced between single quotes when the column is built. IST_SNOWCHAINS =
        ' 1 yields the "1294" text, while 0, any other value and NULL all yield the "1295" text,
        ' because a NULL comparison fails the WHEN.
        builder.AddColumn(56, "(CASE WHEN LIEFERSCHEIN.IST_SNOWCHAINS = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)").
           WithLocStringIds("2223").WithCaptionGroup(grLieferschein).
           Build()
        ' Same two-valued CASE as column 56, applied to IST_VORFRACHT.
        builder.AddColumn(57, "(CASE WHEN LIEFERSCHEIN.IST_VORFRACHT = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)").
           WithLocStringIds("2212").WithCaptionGroup(grLieferschein).
           Build()
        ' The remaining quantity. Its unit comes from a separate T_ME join under the alias T_ME_RM
        ' (column 59).
        builder.AddColumn(58, "LIEFERSCHEIN.RESTMENGE").
           WithLocStringIds("2224").WithFormat("0.000").WithCaptionGroup(grLieferschein).
           Build()
        builder.AddColumn(59, "T_ME_RM.KURZ").
           WithLocStringIds("2225").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN T_ME T_ME_RM On T_ME_RM.ID = LIEFERSCHEIN.ID_T_ME_RM").
           Build()
        builder.AddColumn(60, "LIEFERSCHEIN.BEMERKUNG").
           WithLocStringIds("2214").WithCaptionGroup(grLieferschein).
           Build()
        ' For each note, the derived table LAST_STATUS finds the latest Status_Date over its
        ' JALVEVIA transport records, skipping status id 40. Those records are then joined again
        ' to pick the status rows at that date and their LANG text. The INNER JOINs leave out
        ' notes that have no qualifying status, and for those the outer LEFT JOIN leaves the
        ' values NULL. Example: status P on day 1 and status Q on day 5 give STATUS_DATUM day 5
        ' and Q's text. If two records share the latest date, the note appears twice.
        builder.AddColumn(61, "LIEFERSCHEIN_STATUS.STATUS_GER").
           WithLocStringIds("2249").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ( SELECT LIEFERSCHEIN.ID, LAST_STATUS.DATUM AS STATUS_DATUM, T_JALVEVIA_STATUS.LANG STATUS_GER FROM LIEFERSCHEIN LEFT JOIN JALVEVIA_FILE FF_STATUS ON FF_STATUS.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID LEFT JOIN JALVEVIA_TRANSPORT_DELIVERY_NOTE FTDN_STATUS ON FTDN_STATUS.ID_JALVEVIA_FILE = FF_STATUS.ID INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = FTDN_STATUS.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40 INNER JOIN (SELECT LIEFERSCHEIN.ID, MAX(D.Status_Date) AS DATUM FROM LIEFERSCHEIN LEFT JOIN JALVEVIA_FILE F ON F.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID LEFT JOIN JALVEVIA_TRANSPORT_DELIVERY_NOTE D ON D.ID_JALVEVIA_FILE = F.ID INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = D.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40 GROUP BY LIEFERSCHEIN.ID) LAST_STATUS ON LAST_STATUS.ID = LIEFERSCHEIN.ID AND LAST_STATUS.DATUM = FTDN_STATUS.Status_Date) LIEFERSCHEIN_STATUS On LIEFERSCHEIN_STATUS.ID = LIEFERSCHEIN.ID").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        ' Reads the date column of the same LIEFERSCHEIN_STATUS table that column 61 joins.
        builder.AddColumn(62, "LIEFERSCHEIN_STATUS.STATUS_DATUM").
           WithLocStringIds("2250").WithCaptionGroup(grLieferschein).
           DependsOn(61).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        ' The cancellation user and date (63, 64) are hidden for the template tag. They are also
        ' the fields that the LFS_RECH_WAREN filter tests through DATUM_STORNO.
        builder.AddColumn(63, "USERS_STORNO.KURZ").
           WithLocStringIds("2630").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN USERS USERS_STORNO ON USERS_STORNO.ID = LIEFERSCHEIN.ID_USERS_STORNO").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(64, "LIEFERSCHEIN.DATUM_STORNO").
           WithLocStringIds("2631").WithFormat("dd.MM.yyyy").WithCaptionGroup(grLieferschein).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(65, "ADR_ERSTELLER.KURZBEZEICHNUNG").
           WithLocStringIds("2642").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ADR ADR_ERSTELLER ON ADR_ERSTELLER.ID = LIEFERSCHEIN.ID_ADR_ERSTELLER").
           Build()
        builder.AddColumn(66, "ADR_ERSTELLER.NUMMER").
           WithLocStringIds("2642", "721").WithCaptionGroup(grLieferschein).
           DependsOn(65).
           Build()

        builder.AddColumn(67, "ADR_FAHRER.KURZBEZEICHNUNG").
           WithLocStringIds("2644").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ADR ADR_FAHRER ON ADR_FAHRER.ID = LIEFERSCHEIN.ID_ADR_FAHRER").
           Build()
        builder.AddColumn(68, "ADR_FAHRER.NUMMER").
           WithLocStringIds("2644", "721").WithCaptionGroup(grLieferschein).
           DependsOn(67).
           Build()
        builder.AddColumn(69, "ADR_FRACHTZAHLER.KURZBEZEICHNUNG").
           WithLocStringIds("2643").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ADR ADR_FRACHTZAHLER ON ADR_FRACHTZAHLER.ID = LIEFERSCHEIN.ID_ADR_FRACHTZAHLER").
           Build()
        builder.AddColumn(70, "ADR_FRACHTZAHLER.NUMMER").
           WithLocStringIds("2643", "721").WithCaptionGroup(grLieferschein).
           DependsOn(69).
           Build()

        ' Header created and changed timestamps. Columns 35 and 36 are the detail-level
        ' counterparts and reuse the same caption ids "62" and "63".
        builder.AddColumn(71, "LIEFERSCHEIN.DATUM").
           WithLocStringIds("62").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(grLieferschein).
           Build()
        builder.AddColumn(72, "LIEFERSCHEIN.DATUM_ANDERUNG").
           WithLocStringIds("63").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(grLieferschein).
           Build()
        ' The bare USERS name belongs to the header's ID_USERS. USERS_AND, USERS_STORNO and
        ' USERS_FREIGABE_ABGLEICH are separate aliases for the other user references.
        builder.AddColumn(73, "USERS.KURZ").
           WithLocStringIds("60").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN USERS On USERS.ID = LIEFERSCHEIN.ID_USERS").
           Build()
        builder.AddColumn(74, "USERS_AND.KURZ").
           WithLocStringIds("61").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN USERS USERS_AND On USERS_AND.ID = LIEFERSCHEIN.ID_USERS_ANDERUNG").
           Build()

        ' Column 75 (NUMMER) owns the ADR_ABHOLADRESSE join, as column 50 does, and column 76
        ' depends on it.
        builder.AddColumn(75, "ADR_ABHOLADRESSE.NUMMER").
           WithLocStringIds("2703", "721").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ADR ADR_ABHOLADRESSE On ADR_ABHOLADRESSE.ID = LIEFERSCHEIN.ID_ADR_ABHOLADRESSE").
           Build()
        builder.AddColumn(76, "ADR_ABHOLADRESSE.KURZBEZEICHNUNG").
           WithLocStringIds("2703").WithCaptionGroup(grLieferschein).
           DependsOn(75).
           Build()

        ' Joins the ACL table on the note's ID_ACL_ORG under its own alias. This is separate from
        ' the ACL filter that GetMainFromWhere puts into the WHERE.
        builder.AddColumn(77, "LIEFERSCHEIN_ACL_ORG.KURZ").
           WithLocStringIds("91").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ACL LIEFERSCHEIN_ACL_ORG ON LIEFERSCHEIN_ACL_ORG.ID = LIEFERSCHEIN.ID_ACL_ORG").
           Build()


        ' For each note M, lists the NUMMER of every LIEFERSCHEIN sharing M's GUID_GROUPING,
        ' including M itself, joined by ", ". STUFF removes the leading separator. Example: three
        ' notes numbered 10, 11 and 12 in one group each show "10, 11, 12". If GUID_GROUPING is
        ' NULL the equality matches nothing, so the list and the column are NULL. The derived
        ' table covers the whole LIEFERSCHEIN table, not just the filtered rows.
        builder.AddColumn(78, "LI_GROUP_XML.LI_GROUP").
                  WithLocStringIds("2954").
                  WithJoin("LEFT JOIN ( SELECT M.ID, STUFF((
                        SELECT ', ' + LTRIM(RTRIM(LI_GROUP.NUMMER))
                        FROM LIEFERSCHEIN LI_GROUP
                        WHERE LI_GROUP.GUID_GROUPING = M.GUID_GROUPING
                        FOR XML PATH('')
                    ), 1, 2, '') AS LI_GROUP 
                     FROM LIEFERSCHEIN M  ) LI_GROUP_XML ON LI_GROUP_XML.ID = LIEFERSCHEIN.ID ").
                  WithCaptionGroup(grLieferschein).
                  Build()

        ' Same construction as column 78, grouped by GUID_LADUNG instead.
        builder.AddColumn(79, "LI_LADUNG_XML.LI_LADUNG").
                  WithLocStringIds("4273").
                  WithJoin("LEFT JOIN ( SELECT M.ID, STUFF((
                        SELECT ', ' + LTRIM(RTRIM(LI_GROUP.NUMMER))
                        FROM LIEFERSCHEIN LI_GROUP
                        WHERE LI_GROUP.GUID_LADUNG = M.GUID_LADUNG
                        FOR XML PATH('')
                    ), 1, 2, '') AS LI_LADUNG 
                    FROM LIEFERSCHEIN M  ) LI_LADUNG_XML ON LI_LADUNG_XML.ID = LIEFERSCHEIN.ID ").
                  WithCaptionGroup(grLieferschein).
                  Build()

        ' Owns the one-to-many LIEFERSCHEIN_WAREN join. Every goods column depends on it, directly
        ' or through 270, and GetMainFromWhere passes this id for the LFS_RECH_WAREN tag.
        ' Selecting goods columns together with detail columns multiplies detail lines by goods
        ' lines.
        builder.AddColumn(80, "LIEFERSCHEIN_WAREN.ORDNUNG").
           WithLocStringIds("2545").WithCaptionGroup(grWaren).
           WithJoin("LEFT JOIN LIEFERSCHEIN_WAREN On LIEFERSCHEIN_WAREN.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID").
           Build()
        builder.AddColumn(81, "LIEFERSCHEIN_WAREN.NUMMER").
           WithLocStringIds("2695").WithCaptionGroup(grWaren).
           DependsOn(80).
           Build()
        builder.AddColumn(82, "LIEFERSCHEIN_WAREN.BEZEICHNUNG").
           WithLocStringIds("2696").WithCaptionGroup(grWaren).
           DependsOn(80).
           Build()
        ' The goods quantity is summed with two decimals. Detail quantities (21) use three.
        builder.AddColumn(83, "LIEFERSCHEIN_WAREN.MENGE").
           WithLocStringIds("2547").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(grWaren).
           DependsOn(80).
           Build()
        builder.AddColumn(84, "LIEFERSCHEIN_WAREN_T_ME.KURZ").
           WithLocStringIds("511").WithCaptionGroup(grWaren).
           DependsOn(80).
           WithJoin("LEFT JOIN T_ME LIEFERSCHEIN_WAREN_T_ME On LIEFERSCHEIN_WAREN_T_ME.ID = LIEFERSCHEIN_WAREN.ID_T_ME").
           Build()
        ' The raw goods-line key, with neither caption ids nor a format.
        builder.AddColumn(85, "LIEFERSCHEIN_WAREN.ID").
           WithCaptionGroup(grWaren).
           DependsOn(80).
           Build()
        ' The address alias LIEFERSCHEIN_WAREN_ADR keeps the goods-line address apart from the
        ' many header ADR aliases.
        builder.AddColumn(86, "LIEFERSCHEIN_WAREN_ADR.KURZBEZEICHNUNG").
           WithLocStringIds("728").WithCaptionGroup(grWaren).ForceAddSuffix.
           DependsOn(80).
           WithJoin("LEFT JOIN ADR LIEFERSCHEIN_WAREN_ADR On LIEFERSCHEIN_WAREN_ADR.ID = LIEFERSCHEIN_WAREN.ID_ADR").
           Build()

        'BELEGE
        builder.AddColumn(91, "SUB_TDN.LIEFERSCHEIN_ORIG").
           WithLocStringIds("3002").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN (SELECT LIEFERSCHEIN.ID ,LIEFERSCHEIN_ORIG = CASE WHEN O.ID IS NOT NULL THEN O.NUMMER WHEN S.ID IS NOT NULL THEN O2.NUMMER END ,LIEFERSCHEIN_SUB  = CASE WHEN S.ID IS NOT NULL THEN S.NUMMER WHEN O.ID IS NOT NULL THEN S2.NUMMER END FROM ( SELECT ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT ID from LIEFERSCHEIN WHERE ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT IS NOT NULL UNION SELECT ID from LIEFERSCHEIN WHERE ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT IS NOT NULL ) M INNER JOIN LIEFERSCHEIN ON LIEFERSCHEIN.ID = M.ID LEFT JOIN LIEFERSCHEIN O  ON O.ID  = LIEFERSCHEIN.ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT LEFT JOIN LIEFERSCHEIN S  ON S.ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT = LIEFERSCHEIN.ID LEFT JOIN LIEFERSCHEIN O2 ON O2.ID = S.ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT LEFT JOIN LIEFERSCHEIN S2 ON S2.ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT = O.ID) SUB_TDN ON SUB_TDN.ID = LIEFERSCHEIN.ID").
           Build()
        ' Reads the second output of SUB_TDN, the derived table that column 91 joins. M holds
        ' notes that point to an original through ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT, plus the
        ' originals they point to. ORIG and SUB are worked out from whichever side the note is on.
        ' Example: original 100 with sub-note 200 gives ORIG 100 and SUB 200 on both rows. An
        ' original with two sub-notes yields two rows.
        builder.AddColumn(92, "SUB_TDN.LIEFERSCHEIN_SUB").
           WithLocStringIds("3003").WithCaptionGroup(grLieferschein).
           DependsOn(91).
           Build()

        ' Besides being shown, this text value is the join key for the VERTRAG_KOPF alias LVK in
        ' column 264.
        builder.AddColumn(93, "LIEFERSCHEIN.KUNDE_VERTRAG_NR").
           WithLocStringIds("2710").WithCaptionGroup(grLieferschein).
           Build()

        ' ISO week number of the delivery note date, from 1 to 53. Days late in December can
        ' therefore show 1, and days early in January can show 52 or 53. The caption combines the
        ' date's caption id with a second id.
        builder.AddColumn(94, "datepart(iso_week, LIEFERSCHEIN.DATUM_LIEFERSCHEIN)").
           WithLocStringIds("2218", "4425").WithFormat("0").WithCaptionGroup(grLieferschein).
           Build()

        ' Joins HAB again at detail level. This is separate from the HAB joins inside XML_HDS, so
        ' a detail line with several HAB rows gives several rows, and KUBATUR is summed across
        ' them.
        builder.AddColumn(95, "HAB.KUBATUR").
           WithLocStringIds("576").WithFormat("0.000").WithAggregate("SUM").WithCaptionGroup(grDetail).
           DependsOn(15).
           WithJoin("LEFT JOIN HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        ' DependsOn(25) brings in the XML_HDS derived table, so the list of dates needs no join of
        ' its own. Its caption group, however, is the header group.
        builder.AddColumn(96, "XML_HDS.DATUM_HAB").
           WithLocStringIds("434").WithCaptionGroup(grLieferschein).
           DependsOn(25).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        ' Join-only. Column 180 builds on it to reach EUDR_KOPF.
        builder.AddColumn(97, "").
           WithJoin("LEFT JOIN LIEFERSCHEIN_EUDR_KOPF  ON LIEFERSCHEIN_EUDR_KOPF.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID").
           Build()

        ' OUTER APPLY with TOP 1 picks at most one JALVEVIA transport record per note, the one
        ' with the latest Status_Date. The address joins of columns 101 to 112 therefore do not
        ' multiply across transport records, and notes without any record keep JALVEVIA_DATA.ID as
        ' NULL. Unlike column 61, no status id is excluded here.
        builder.AddColumn(100, "").
           WithJoin("OUTER APPLY (SELECT TOP 1 JALVEVIA.ID FROM dbo.JALVEVIA_TRANSPORT_DELIVERY_NOTE JALVEVIA LEFT JOIN dbo.JALVEVIA_FILE FF ON JALVEVIA.ID_JALVEVIA_FILE = FF.ID" &
           " WHERE FF.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID ORDER BY JALVEVIA.Status_Date desc) JALVEVIA_DATA").
           Build()

        ' Each JALVEVIA address column is the same transport record filtered to a single
        ' ID_T_JALVEVIA_ADRESS_TYP. If Addressname is NULL, the value falls back to first name and
        ' surname with NULLs treated as empty. Example: "Anna" + " " + "Berg" gives "Anna Berg".
        ' When all three are NULL, the result is a single space rather than NULL.
        builder.AddColumn(101, "ISNULL(JALVEVIA_KUNDE.Addressname, ISNULL(JALVEVIA_KUNDE.FirstName,'') + ' ' + ISNULL(JALVEVIA_KUNDE.Surname,''))").
           WithLocStringIds("2198").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix.DependsOn(100).
           WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_KUNDE ON JALVEVIA_DATA.ID = JALVEVIA_KUNDE.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_KUNDE.ID_T_JALVEVIA_ADRESS_TYP = 1").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        ' Columns 102 to 112 repeat column 101 with address type numbers 2 to 12, each under its
        ' own alias. Their first caption id matches the header ADR column of the same role (2200
        ' as on column 8, for example). If one transport record has two address rows of the same
        ' type, that column's join duplicates the note row.
        builder.AddColumn(102, "ISNULL(JALVEVIA_EINKAUFER.Addressname, ISNULL(JALVEVIA_EINKAUFER.FirstName,'') + ' ' + ISNULL(JALVEVIA_EINKAUFER.Surname,''))").
           WithLocStringIds("2200").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix.DependsOn(100).
           WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_EINKAUFER ON JALVEVIA_DATA.ID = JALVEVIA_EINKAUFER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_EINKAUFER.ID_T_JALVEVIA_ADRESS_TYP = 2").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(103, "ISNULL(JALVEVIA_LIEFERANT.Addressname, ISNULL(JALVEVIA_LIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERANT.Surname,''))").
           WithLocStringIds("2201").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix.DependsOn(100).
           WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERANT.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_LIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 3").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(104, "ISNULL(JALVEVIA_SUBLIEFERANT.Addressname, ISNULL(JALVEVIA_SUBLIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_SUBLIEFERANT.Surname,''))").
           WithLocStringIds("2202").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix.DependsOn(100).
           WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_SUBLIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_SUBLIEFERANT.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_SUBLIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 4").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(105, "ISNULL(JALVEVIA_ERSTELLER.Addressname, ISNULL(JALVEVIA_ERSTELLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ERSTELLER.Surname,''))").
           WithLocStringIds("2642").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix.DependsOn(100).
           WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ERSTELLER ON JALVEVIA_DATA.ID = JALVEVIA_ERSTELLER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_ERSTELLER.ID_T_JALVEVIA_ADRESS_TYP = 5").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(106, "ISNULL(JALVEVIA_TRANSPORTER.Addressname, ISNULL(JALVEVIA_TRANSPORTER.FirstName,'') + ' ' + ISNULL(JALVEVIA_TRANSPORTER.Surname,''))").
           WithLocStringIds("2199").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix.DependsOn(100).
           WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_TRANSPORTER ON JALVEVIA_DATA.ID = JALVEVIA_TRANSPORTER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_TRANSPORTER.ID_T_JALVEVIA_ADRESS_TYP = 6").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(107, "ISNULL(JALVEVIA_FAHRER.Addressname, ISNULL(JALVEVIA_FAHRER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FAHRER.Surname,''))").
           WithLocStringIds("2644").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix.DependsOn(100).
           WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FAHRER ON JALVEVIA_DATA.ID = JALVEVIA_FAHRER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_FAHRER.ID_T_JALVEVIA_ADRESS_TYP = 7").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(108, "ISNULL(JALVEVIA_ABHOLUNG.Addressname, ISNULL(JALVEVIA_ABHOLUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_ABHOLUNG.Surname,''))").
           WithLocStringIds("2703").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix.DependsOn(100).
           WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ABHOLUNG ON JALVEVIA_DATA.ID = JALVEVIA_ABHOLUNG.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_ABHOLUNG.ID_T_JALVEVIA_ADRESS_TYP = 8").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(109, "ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Addressname, ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.FirstName,'') + ' ' + ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Surname,''))").
           WithLocStringIds("2203").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix.DependsOn(100).
           WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LOGISTIKKOORDINATOR ON JALVEVIA_DATA.ID = JALVEVIA_LOGISTIKKOORDINATOR.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_LOGISTIKKOORDINATOR.ID_T_JALVEVIA_ADRESS_TYP = 9").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(110, "ISNULL(JALVEVIA_ANSPRECHPARTNER.Addressname, ISNULL(JALVEVIA_ANSPRECHPARTNER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ANSPRECHPARTNER.Surname,''))").
           WithLocStringIds("2204").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix.DependsOn(100).
           WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ANSPRECHPARTNER ON JALVEVIA_DATA.ID = JALVEVIA_ANSPRECHPARTNER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_ANSPRECHPARTNER.ID_T_JALVEVIA_ADRESS_TYP = 10").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(111, "ISNULL(JALVEVIA_FRACHTZAHLER.Addressname, ISNULL(JALVEVIA_FRACHTZAHLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FRACHTZAHLER.Surname,''))").
           WithLocStringIds("2643").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix.DependsOn(100).
           WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FRACHTZAHLER ON JALVEVIA_DATA.ID = JALVEVIA_FRACHTZAHLER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_FRACHTZAHLER.ID_T_JALVEVIA_ADRESS_TYP = 11").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(112, "ISNULL(JALVEVIA_LIEFERUNG.Addressname, ISNULL(JALVEVIA_LIEFERUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERUNG.Surname,''))").
           WithLocStringIds("2205").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix.DependsOn(100).
           WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERUNG ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERUNG.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_LIEFERUNG.ID_T_JALVEVIA_ADRESS_TYP = 12").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        ' Join-only link from LIEFERSCHEIN_EUDR_KOPF to EUDR_KOPF, so columns 181 to 183 resolve
        ' through the chain 180, then 97.
        builder.AddColumn(180, "").
           WithJoin("LEFT JOIN EUDR_KOPF ON EUDR_KOPF.ID = LIEFERSCHEIN_EUDR_KOPF.ID_EUDR_KOPF").DependsOn(97).
           Build()
        builder.AddColumn(181, "EUDR_KOPF.REFERENZNUMMER").
           WithLocStringIds("4599").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(180).
           Build()
        builder.AddColumn(182, "EUDR_KOPF.VERIFIZIERUNGSNUMMER").
           WithLocStringIds("4600").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(180).
           Build()
        builder.AddColumn(183, "EUDR_KOPF.NAME").
           WithLocStringIds("4605").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(180).
           Build()

        ' The NL_ detail fields from 200 to 207 read LIEFERSCHEIN_DETAIL directly through
        ' DependsOn(15), and all of them are hidden for the template tag.
        builder.AddColumn(200, "LIEFERSCHEIN_DETAIL.NL_POLTER_ID").
           WithLocStringIds("3248").WithFormat("0x").WithCaptionGroup(grDetail).
           DependsOn(15).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(201, "LIEFERSCHEIN_DETAIL.NL_POLTER_NR").
           WithLocStringIds("3247").WithCaptionGroup(grDetail).
           DependsOn(15).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(202, "LIEFERSCHEIN_DETAIL.NL_LOS").
           WithLocStringIds("3246").WithCaptionGroup(grDetail).
           DependsOn(15).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(203, "LIEFERSCHEIN_DETAIL.NL_LISTE").
           WithLocStringIds("3253").WithCaptionGroup(grDetail).
           DependsOn(15).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(204, "LIEFERSCHEIN_DETAIL.NL_LKW_NR").
           WithLocStringIds("3249").WithCaptionGroup(grDetail).
           DependsOn(15).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(205, "LIEFERSCHEIN_DETAIL.NL_FAHRER").
           WithLocStringIds("3250").WithCaptionGroup(grDetail).
           DependsOn(15).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(206, "LIEFERSCHEIN_DETAIL.NL_WAGGON").
           WithLocStringIds("3251").WithCaptionGroup(grDetail).
           DependsOn(15).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        ' The only NL_ field with a SUM aggregate.
        builder.AddColumn(207, "LIEFERSCHEIN_DETAIL.NL_MENGE_REST").
           WithLocStringIds("3252").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(grDetail).
           DependsOn(15).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        'FREI_FELDER**************************************************
        builder.AddColumn(210, "LIEFERSCHEIN_DETAIL_FREE.FREIDATUM1").
           WithLocStringIds("548").WithFormat("dd.MM.yyyy").WithCaptionGroup(grFree).
           DependsOn(15).
           WithJoin("LEFT JOIN LIEFERSCHEIN_DETAIL_FREE ON LIEFERSCHEIN_DETAIL_FREE.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        ' Columns 211 to 239 depend on column 210, which owns the LIEFERSCHEIN_DETAIL_FREE join
        ' and itself depends on 15. The FREE join therefore always comes after the detail join.
        builder.AddColumn(211, "LIEFERSCHEIN_DETAIL_FREE.FREIDATUM2").
           WithLocStringIds("549").WithFormat("dd.MM.yyyy").WithCaptionGroup(grFree).
           DependsOn(210).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(212, "LIEFERSCHEIN_DETAIL_FREE.FREIDATUM3").
           WithLocStringIds("550").WithFormat("dd.MM.yyyy").WithCaptionGroup(grFree).
           DependsOn(210).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(213, "LIEFERSCHEIN_DETAIL_FREE.FREIDATUM4").
           WithLocStringIds("551").WithFormat("dd.MM.yyyy").WithCaptionGroup(grFree).
           DependsOn(210).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(214, "LIEFERSCHEIN_DETAIL_FREE.FREIDATUM5").
           WithLocStringIds("552").WithFormat("dd.MM.yyyy").WithCaptionGroup(grFree).
           DependsOn(210).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        ' The free text, number and date fields differ only in caption id and format. They all
        ' share one join.
        builder.AddColumn(215, "LIEFERSCHEIN_DETAIL_FREE.FREITEXT1").
           WithLocStringIds("553").WithCaptionGroup(grFree).
           DependsOn(210).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(216, "LIEFERSCHEIN_DETAIL_FREE.FREITEXT2").
           WithLocStringIds("554").WithCaptionGroup(grFree).
           DependsOn(210).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(217, "LIEFERSCHEIN_DETAIL_FREE.FREITEXT3").
           WithLocStringIds("555").WithCaptionGroup(grFree).
           DependsOn(210).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(218, "LIEFERSCHEIN_DETAIL_FREE.FREITEXT4").
           WithLocStringIds("556").WithCaptionGroup(grFree).
           DependsOn(210).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(219, "LIEFERSCHEIN_DETAIL_FREE.FREITEXT5").
           WithLocStringIds("557").WithCaptionGroup(grFree).
           DependsOn(210).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(220, "LIEFERSCHEIN_DETAIL_FREE.FREINUM1").
           WithLocStringIds("558").WithFormat("0.00").WithCaptionGroup(grFree).
           DependsOn(210).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(221, "LIEFERSCHEIN_DETAIL_FREE.FREINUM2").
           WithLocStringIds("559").WithFormat("0.00").WithCaptionGroup(grFree).
           DependsOn(210).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(222, "LIEFERSCHEIN_DETAIL_FREE.FREINUM3").
           WithLocStringIds("560").WithFormat("0.00").WithCaptionGroup(grFree).
           DependsOn(210).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(223, "LIEFERSCHEIN_DETAIL_FREE.FREINUM4").
           WithLocStringIds("561").WithFormat("0.00").WithCaptionGroup(grFree).
           DependsOn(210).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(224, "LIEFERSCHEIN_DETAIL_FREE.FREINUM5").
           WithLocStringIds("562").WithFormat("0.00").WithCaptionGroup(grFree).
           DependsOn(210).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        ' Five alias triples follow (DETAIL_T_RELTABLE1 to 5). In each, the KURZ column owns the
        ' T_RELTABLE join and the LANG and BESCHREIBUNG columns depend on it. The DETAIL_ prefix
        ' keeps these aliases apart from T_RELTABLE1 to 5 in columns 321 to 335.
        builder.AddColumn(225, "DETAIL_T_RELTABLE1.KURZ").
           WithLocStringIds("543", "1070").WithCaptionGroup(grFree).
           DependsOn(210).
           WithJoin("LEFT JOIN T_RELTABLE DETAIL_T_RELTABLE1 ON DETAIL_T_RELTABLE1.ID = LIEFERSCHEIN_DETAIL_FREE.ID_T_RELTABLE1").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(226, "DETAIL_T_RELTABLE1.LANG").
           WithLocStringIds("543", "1071").WithCaptionGroup(grFree).
           DependsOn(225).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(227, "DETAIL_T_RELTABLE1.BESCHREIBUNG").
           WithLocStringIds("543", "2768").WithCaptionGroup(grFree).
           DependsOn(225).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(228, "DETAIL_T_RELTABLE2.KURZ").
           WithLocStringIds("544", "1070").WithCaptionGroup(grFree).
           DependsOn(210).
           WithJoin("LEFT JOIN T_RELTABLE DETAIL_T_RELTABLE2 ON DETAIL_T_RELTABLE2.ID = LIEFERSCHEIN_DETAIL_FREE.ID_T_RELTABLE2").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(229, "DETAIL_T_RELTABLE2.LANG").
           WithLocStringIds("544", "1071").WithCaptionGroup(grFree).
           DependsOn(228).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(230, "DETAIL_T_RELTABLE2.BESCHREIBUNG").
           WithLocStringIds("544", "2768").WithCaptionGroup(grFree).
           DependsOn(228).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(231, "DETAIL_T_RELTABLE3.KURZ").
           WithLocStringIds("545", "1070").WithCaptionGroup(grFree).
           DependsOn(210).
           WithJoin("LEFT JOIN T_RELTABLE DETAIL_T_RELTABLE3 ON DETAIL_T_RELTABLE3.ID = LIEFERSCHEIN_DETAIL_FREE.ID_T_RELTABLE3").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(232, "DETAIL_T_RELTABLE3.LANG").
           WithLocStringIds("545", "1071").WithCaptionGroup(grFree).
           DependsOn(231).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(233, "DETAIL_T_RELTABLE3.BESCHREIBUNG").
           WithLocStringIds("545", "2768").WithCaptionGroup(grFree).
           DependsOn(231).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(234, "DETAIL_T_RELTABLE4.KURZ").
           WithLocStringIds("546", "1070").WithCaptionGroup(grFree).
           DependsOn(210).
           WithJoin("LEFT JOIN T_RELTABLE DETAIL_T_RELTABLE4 ON DETAIL_T_RELTABLE4.ID = LIEFERSCHEIN_DETAIL_FREE.ID_T_RELTABLE4").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(235, "DETAIL_T_RELTABLE4.LANG").
           WithLocStringIds("546", "1071").WithCaptionGroup(grFree).
           DependsOn(234).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(236, "DETAIL_T_RELTABLE4.BESCHREIBUNG").
           WithLocStringIds("546", "2768").WithCaptionGroup(grFree).
           DependsOn(234).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(237, "DETAIL_T_RELTABLE5.KURZ").
           WithLocStringIds("547", "1070").WithCaptionGroup(grFree).
           DependsOn(210).
           WithJoin("LEFT JOIN T_RELTABLE DETAIL_T_RELTABLE5 ON DETAIL_T_RELTABLE5.ID = LIEFERSCHEIN_DETAIL_FREE.ID_T_RELTABLE5").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(238, "DETAIL_T_RELTABLE5.LANG").
           WithLocStringIds("547", "1071").WithCaptionGroup(grFree).
           DependsOn(237).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(239, "DETAIL_T_RELTABLE5.BESCHREIBUNG").
           WithLocStringIds("547", "2768").WithCaptionGroup(grFree).
           DependsOn(237).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        ' A plain header timestamp with no join. Its user (column 241) has its own USERS alias.
        builder.AddColumn(240, "LIEFERSCHEIN.DATUM_FREIGABE_ABGLEICH").
           WithLocStringIds("3776").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(grLieferschein).
           Build()

        builder.AddColumn(241, "USERS_FREIGABE_ABGLEICH.KURZ").
           WithLocStringIds("3775").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN USERS USERS_FREIGABE_ABGLEICH ON USERS_FREIGABE_ABGLEICH.ID = LIEFERSCHEIN.ID_USERS_FREIGABE_ABGLEICH").
           Build()
        ' This NUMMER column for ADR_EINKAUFER relies on column 8's join.
        builder.AddColumn(243, "ADR_EINKAUFER.NUMMER").
           WithLocStringIds("2200", "721").WithCaptionGroup(grLieferschein).
           DependsOn(8).
           Build()
        ' Columns 244, 246 and 248 each own an ADR join, and 245, 247 and 249 read their NUMMER
        ' through DependsOn.
        builder.AddColumn(244, "ADR_SUBLIEFERANT.KURZBEZEICHNUNG").
           WithLocStringIds("2202").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ADR ADR_SUBLIEFERANT ON ADR_SUBLIEFERANT.ID = LIEFERSCHEIN.ID_ADR_SUBLIEFERANT").
           Build()
        builder.AddColumn(245, "ADR_SUBLIEFERANT.NUMMER").
           WithLocStringIds("2202", "721").WithCaptionGroup(grLieferschein).
           DependsOn(244).
           Build()
        builder.AddColumn(246, "ADR_LOGISTIKKOORDINATOR.KURZBEZEICHNUNG").
           WithLocStringIds("2203").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR ON ADR_LOGISTIKKOORDINATOR.ID = LIEFERSCHEIN.ID_ADR_LOGISTIKKOORDINATOR").
           Build()
        builder.AddColumn(247, "ADR_LOGISTIKKOORDINATOR.NUMMER").
           WithLocStringIds("2203", "721").WithCaptionGroup(grLieferschein).
           DependsOn(246).
           Build()
        builder.AddColumn(248, "ADR_LOGISTIKANSPRECHPARTNER.KURZBEZEICHNUNG").
           WithLocStringIds("2204").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER ON ADR_LOGISTIKANSPRECHPARTNER.ID = LIEFERSCHEIN.ID_ADR_LOGISTIKANSPRECHPARTNER").
           Build()
        builder.AddColumn(249, "ADR_LOGISTIKANSPRECHPARTNER.NUMMER").
           WithLocStringIds("2204", "721").WithCaptionGroup(grLieferschein).
           DependsOn(248).
           Build()
        builder.AddColumn(250, "LIEFERSCHEIN.LIEFERANT_VERTRAG_NR").
           WithLocStringIds("2708").WithCaptionGroup(grLieferschein).
           Build()
        builder.AddColumn(251, "LIEFERSCHEIN.TRANSPORT_VERTRAG_NR").
           WithLocStringIds("3313").WithCaptionGroup(grLieferschein).
           Build()
        builder.AddColumn(252, "LIEFERSCHEIN.TRANSPORT_BEDARFS_NR").
           WithLocStringIds("3314").WithCaptionGroup(grLieferschein).
           Build()

        ' Join-only. Column 254 reaches MODELS through JALVEVIA_APP_KONFIG_KOPF, which this join
        ' provides.
        builder.AddColumn(253, "").
           WithJoin("LEFT JOIN JALVEVIA_APP_KONFIG_KOPF ON JALVEVIA_APP_KONFIG_KOPF.ID = LIEFERSCHEIN.ID_JALVEVIA_APP_KONFIG_KOPF").
           Build()
        builder.AddColumn(254, "MODELS_APP_KONFIG.NAME").
           WithLocStringIds("3896").WithCaptionGroup(grLieferschein).
           DependsOn(253).
           WithJoin("LEFT JOIN MODELS MODELS_APP_KONFIG on MODELS_APP_KONFIG.ID = JALVEVIA_APP_KONFIG_KOPF.ID_MODELS").
           Build()

        ' T_ME_VM is another distinct unit alias, resolving ID_T_ME_VM.
        builder.AddColumn(255, "T_ME_VM.KURZ").
           WithLocStringIds("2226").WithCaptionGroup(grLieferschein).
           WithJoin("LEFT JOIN T_ME T_ME_VM On T_ME_VM.ID = LIEFERSCHEIN.ID_T_ME_VM").
           Build()

        ' Column 256 owns the T_QUASATOR join, and column 257 reads its long text through
        ' DependsOn(256).
        builder.AddColumn(256, "T_QUASATOR.WO_KURZ").
           WithLocStringIds("2806").WithCaptionGroup(grDetail).
           DependsOn(15).
           WithJoin("LEFT JOIN T_QUASATOR On T_QUASATOR.ID = LIEFERSCHEIN_DETAIL.ID_T_QUASATOR").
           Build()

        builder.AddColumn(257, "T_QUASATOR.WO_LANG").
           WithLocStringIds("2807").WithCaptionGroup(grDetail).
           DependsOn(256).
           Build()

        ' Column 258 owns T_GEMARKUNG, and column 259 depends on it. Both sit at detail level
        ' behind column 15.
        builder.AddColumn(258, "T_GEMARKUNG.GEM_KURZ").
           WithLocStringIds("4426").WithCaptionGroup(grDetail).
           DependsOn(15).
           WithJoin("LEFT JOIN T_GEMARKUNG On T_GEMARKUNG.ID = LIEFERSCHEIN_DETAIL.ID_T_GEMARKUNG").
           Build()

        builder.AddColumn(259, "T_GEMARKUNG.GEM_LANG").
           WithLocStringIds("4427").WithCaptionGroup(grDetail).
           DependsOn(258).
           Build()

        builder.AddColumn(260, "T_NA.KURZ").
           WithLocStringIds("340").WithCaptionGroup(grDetail).
           DependsOn(15).
           WithJoin("LEFT JOIN T_NA On T_NA.ID = LIEFERSCHEIN_DETAIL.ID_T_NA").
           Build()

        builder.AddColumn(261, "T_KALAMITAET.KURZ").
           WithLocStringIds("949").WithCaptionGroup(grDetail).
           DependsOn(15).
           WithJoin("LEFT JOIN T_KALAMITAET On T_KALAMITAET.ID = LIEFERSCHEIN_DETAIL.ID_T_KALAMITAET").
           Build()

        ' Release and completion dates are shown without a time part, unlike
        ' DATUM_FREIGABE_ABGLEICH in column 240.
        builder.AddColumn(262, "LIEFERSCHEIN.DATUM_FREIGABE").
           WithLocStringIds("3020").WithFormat("dd.MM.yyyy").WithCaptionGroup(grLieferschein).
           Build()

        builder.AddColumn(263, "LIEFERSCHEIN.DATUM_ABGESCHLOSSEN").
           WithLocStringIds("2669").WithFormat("dd.MM.yyyy").WithCaptionGroup(grLieferschein).
           Build()

        ' Matches VERTRAG_KOPF by NUMMER against the note's KUNDE_VERTRAG_NR text, not by an id.
        ' No match leaves LVK NULL, and several contracts with the same number duplicate the row.
        ' LVK is a separate alias from the VERTRAG_KOPF joined for column 19.
        builder.AddColumn(264, "").
           WithJoin("LEFT JOIN VERTRAG_KOPF LVK ON LVK.NUMMER = LIEFERSCHEIN.KUNDE_VERTRAG_NR").
           Build()

        ' Column 265 owns the T_LIEFERART join through LVK, and column 266 depends on it, so both
        ' need the contract join of column 264.
        builder.AddColumn(265, "T_LIEFERART.KURZ").
           WithLocStringIds("1971", "1070").WithCaptionGroup(grBelege).ForceAddSuffix.DependsOn(264).
           WithJoin("LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = LVK.ID_T_LIEFERART").
           Build()
        builder.AddColumn(266, "T_LIEFERART.LANG").
           WithLocStringIds("1971", "1071").WithCaptionGroup(grBelege).ForceAddSuffix.DependsOn(265).
           Build()


        ' Join-only step from each goods line to its RECH_WAREN row. Columns 271 to 278 build on
        ' it.
        builder.AddColumn(270, "").
           DependsOn(80).
           WithJoin("LEFT JOIN RECH_WAREN On RECH_WAREN.ID = LIEFERSCHEIN_WAREN.ID_RECH_WAREN").
           Build()

        builder.AddColumn(271, "RECH_WAREN.MENGE").
           WithLocStringIds("4402", "575").WithFormat("#,##0.000").WithAggregate("SUM").WithCaptionGroup(grWaren).DependsOn(270).
           Build()

        ' Rounds to two decimals before casting to numeric(14,2). Example: 12.345 becomes 12.35.
        builder.AddColumn(272, "CAST(ROUND(RECH_WAREN.PREIS_EINH,2) as numeric(14,2))").
           WithLocStringIds("4402", "685").WithFormat("#,##0.00").WithCaptionGroup(grWaren).DependsOn(270).
           Build()

        ' Join-only unit lookup for RECH_WAREN. Column 274 needs its PROZENT flag.
        builder.AddColumn(273, "").DependsOn(270).
           WithJoin("LEFT JOIN T_ME RECH_WAREN_T_ME On RECH_WAREN_T_ME.ID = RECH_WAREN.ID_T_ME").Build()

        ' UsesColumns(272) ties the "@272" token to column 272's rounded price. The result is
        ' ROUND(ROUND(price*MENGE*factor,2)*(1-RABATT/100),2), where factor is 0.01 when the
        ' unit's PROZENT is 1 and 1 otherwise, and a NULL RABATT counts as 0. Example: price
        ' 12.50, quantity 4, factor 1 gives 50.00, and a RABATT of 10 gives 45.00. With a percent
        ' unit, price 200 and quantity 3 give 6.00.
        builder.AddColumn(274, "ROUND(ROUND(@272*RECH_WAREN.MENGE*CASE WHEN RECH_WAREN_T_ME.PROZENT = 1 THEN 0.01 ELSE 1 END,2)*(1-ISNULL(RECH_WAREN.RABATT,0)/100),2)").
           WithLocStringIds("4402", "734").UsesColumns(272).
           WithFormat("#,##0.00").WithAggregate("SUM").WithCaptionGroup(grWaren).DependsOn(273).
           Build()

        ' Column 275 owns the RECH_KOPF join under the alias RECH_KOPF_WAREN. Columns 276 to 278
        ' depend on it and add their own ADR and T_KAT_ADRESS joins.
        builder.AddColumn(275, "RECH_KOPF_WAREN.NUMMER").
           WithLocStringIds("4401", "696").WithCaptionGroup(grWaren).DependsOn(270).
           WithJoin("LEFT JOIN RECH_KOPF RECH_KOPF_WAREN On RECH_KOPF_WAREN.ID = RECH_WAREN.ID_RECH_KOPF").
           Build()
        builder.AddColumn(276, "RECH_KOPF_WAREN.DATUM_RECH").
           WithLocStringIds("4401", "698").WithFormat("dd.MM.yyyy").WithCaptionGroup(grWaren).DependsOn(275).
           Build()
        builder.AddColumn(277, "RECH_KOPF_ADR.KURZBEZEICHNUNG").
           WithLocStringIds("4401", "728").WithCaptionGroup(grWaren).DependsOn(275).
           WithJoin("LEFT JOIN ADR RECH_KOPF_ADR On RECH_KOPF_ADR.ID = RECH_KOPF_WAREN.ID_ADR_KU").
           Build()
        ' Falls back from BEZEICHNUNG_RECH to LANG and then to KURZ, so the first non-NULL text
        ' wins.
        builder.AddColumn(278, "ISNULL(ISNULL(RECH_KOPF_KAT.BEZEICHNUNG_RECH,RECH_KOPF_KAT.LANG),RECH_KOPF_KAT.KURZ)").
           WithLocStringIds("4401", "3718").WithCaptionGroup(grWaren).DependsOn(275).
           WithJoin("LEFT JOIN T_KAT_ADRESS RECH_KOPF_KAT On RECH_KOPF_KAT.ID = RECH_KOPF_WAREN.ID_T_KAT_ADRESS").
           Build()

        'Felder---------------------------------------------------------------------------------------------------------------------------------------------------------------

        builder.AddColumn(300, "").
           WithJoin("LEFT JOIN LIEFERSCHEIN_FREE ON LIEFERSCHEIN_FREE.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID").
           Build()

        ' Columns 301 to 335 all depend on column 300's LIEFERSCHEIN_FREE join, are hidden for the
        ' template tag and carry ForceAddSuffix.
        builder.AddColumn(301, "LIEFERSCHEIN_FREE.FREIDATUM1").
           WithLocStringIds("4900").WithFormat("dd.MM.yyyy").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(302, "LIEFERSCHEIN_FREE.FREIDATUM2").
           WithLocStringIds("4901").WithFormat("dd.MM.yyyy").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(303, "LIEFERSCHEIN_FREE.FREIDATUM3").
           WithLocStringIds("4902").WithFormat("dd.MM.yyyy").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(304, "LIEFERSCHEIN_FREE.FREIDATUM4").
           WithLocStringIds("4903").WithFormat("dd.MM.yyyy").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(305, "LIEFERSCHEIN_FREE.FREIDATUM5").
           WithLocStringIds("4904").WithFormat("dd.MM.yyyy").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(306, "LIEFERSCHEIN_FREE.FREITEXT1").
           WithLocStringIds("4905").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(307, "LIEFERSCHEIN_FREE.FREITEXT2").
           WithLocStringIds("4906").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(308, "LIEFERSCHEIN_FREE.FREITEXT3").
           WithLocStringIds("4907").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(309, "LIEFERSCHEIN_FREE.FREITEXT4").
           WithLocStringIds("4908").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(310, "LIEFERSCHEIN_FREE.FREITEXT5").
           WithLocStringIds("4909").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(311, "LIEFERSCHEIN_FREE.FREINUM1").
           WithLocStringIds("4910").WithFormat("0.00").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(312, "LIEFERSCHEIN_FREE.FREINUM2").
           WithLocStringIds("4911").WithFormat("0.00").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(313, "LIEFERSCHEIN_FREE.FREINUM3").
           WithLocStringIds("4912").WithFormat("0.00").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(314, "LIEFERSCHEIN_FREE.FREINUM4").
           WithLocStringIds("4913").WithFormat("0.00").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(315, "LIEFERSCHEIN_FREE.FREINUM5").
           WithLocStringIds("4914").WithFormat("0.00").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        ' The FREIBIT fields declare no format, unlike the date and number fields above them.
        builder.AddColumn(316, "LIEFERSCHEIN_FREE.FREIBIT1").
           WithLocStringIds("4915").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(317, "LIEFERSCHEIN_FREE.FREIBIT2").
           WithLocStringIds("4916").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(318, "LIEFERSCHEIN_FREE.FREIBIT3").
           WithLocStringIds("4917").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(319, "LIEFERSCHEIN_FREE.FREIBIT4").
           WithLocStringIds("4918").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(320, "LIEFERSCHEIN_FREE.FREIBIT5").
           WithLocStringIds("4919").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        ' In each of the five triples, the KURZ column owns the T_RELTABLE join, and the LANG and
        ' BESCHREIBUNG columns depend on that KURZ id.
        builder.AddColumn(321, "T_RELTABLE1.KURZ").
           WithLocStringIds("4920", "1070").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE1").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(322, "T_RELTABLE1.LANG").
           WithLocStringIds("4920", "1071").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(321).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(323, "T_RELTABLE1.BESCHREIBUNG").
           WithLocStringIds("4920", "2768").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(321).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(324, "T_RELTABLE2.KURZ").
           WithLocStringIds("4921", "1070").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE2").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(325, "T_RELTABLE2.LANG").
           WithLocStringIds("4921", "1071").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(324).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(326, "T_RELTABLE2.BESCHREIBUNG").
           WithLocStringIds("4921", "2768").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(324).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(327, "T_RELTABLE3.KURZ").
           WithLocStringIds("4922", "1070").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE3").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(328, "T_RELTABLE3.LANG").
           WithLocStringIds("4922", "1071").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(327).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(329, "T_RELTABLE3.BESCHREIBUNG").
           WithLocStringIds("4922", "2768").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(327).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(330, "T_RELTABLE4.KURZ").
           WithLocStringIds("4923", "1070").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE4").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(331, "T_RELTABLE4.LANG").
           WithLocStringIds("4923", "1071").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(330).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(332, "T_RELTABLE4.BESCHREIBUNG").
           WithLocStringIds("4923", "2768").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(330).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(333, "T_RELTABLE5.KURZ").
           WithLocStringIds("4924", "1070").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(300).
           WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE5").
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()
        builder.AddColumn(334, "T_RELTABLE5.LANG").
           WithLocStringIds("4924", "1071").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(333).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        builder.AddColumn(335, "T_RELTABLE5.BESCHREIBUNG").
           WithLocStringIds("4924", "2768").WithCaptionGroup(grBenutzerdefinierteFelder).ForceAddSuffix.DependsOn(333).
           VisibleWhen(Function(tag) tag <> "LIEFERSCHEIN_VORLAGE").
           Build()

        ' Called last and given 15, so every generated join chains onto the LIEFERSCHEIN_DETAIL
        ' join. The generated ids start at 700000, well above the fixed ids, which end at 335.
        ' Each call to CreateGenerator runs the category query again.
        LoadAlLieferschein(builder, 15)
        ' BuildAs receives a lambda because the constructor is private. The builder passes in the
        ' name, the table and the finished column dictionary.
        Return builder.BuildAs(Of C_Gen_BRIRIVO_TDN)(Function(name, table, cols) New C_Gen_BRIRIVO_TDN(name, table, cols))
    End Function

    ''' <summary>
    ''' Reads the categories and registers five columns per row: one join-only column plus four
    ''' value columns. dependOnRelId is the id of the column whose join provides
    ''' LIEFERSCHEIN_DETAIL, because the generated join refers to LIEFERSCHEIN_DETAIL.ID.
    ''' </summary>
    Protected Shared Sub LoadAlLieferschein(builder As ModuleBuilder, dependOnRelId As Integer)
        ' Caption suffixes keyed by id string. The captions below read keys "728", "724", "729"
        ' and "723".
        Dim colMain As Collection = C_GenLocalizer.LoadColString(0, "728,724,723,729,726", "")
        ' Read once per call, and applied to every category whose IST_AUSGANGSRECHNUNG flag is
        ' set.
        Dim allowLRD As Boolean = C_Gen_Comm.AllowAusgangRechData()
        ' Uses the same caption id "2651" as grBelege in CreateGenerator.
        Dim grZertifizierung = StringsColumn.Group("2651")
        ' Rows whose UNZULASSIG is NULL count as allowed, and rows whose IST_RECHNUNG is NULL are
        ' left out. LANG falls back to KURZ. Rows come in LDNR order, which sets the order in
        ' which columns are added. An empty result adds no columns.
        Dim dt As DataTable = DALLgen.C_Data.Table("SELECT ID,ISNULL(LANG,KURZ) AS LANG,TYP , ISNULL(IST_AUSGANGSRECHNUNG,0) IST_AUSGANGSRECHNUNG  FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim visible As Boolean = True
            ' A category flagged as IST_AUSGANGSRECHNUNG follows allowLRD, and any other category
            ' stays visible. A hidden category still registers all its ids and joins, but its
            ' value expressions become the literal NULL.
            If dt.Rows(i)("IST_AUSGANGSRECHNUNG") = True Then
                visible = allowLRD
            End If
            ' TYP becomes part of every alias, so each returned category needs a distinct TYP for
            ' the aliases to stay apart within one FROM.
            Dim typ As String = dt.Rows(i)("TYP")
            Dim id As Integer = dt.Rows(i)("ID")
            Dim idText As String = dt.Rows(i)("LANG")
            ' Each category gets its own block of 1000 ids. Example: category id 3 gives values
            ' 703000 to 703003 and the join-only id 703999.
            Dim idBase As Integer = (700000 + (id * 1000))
            ' Example: TYP "AB" gives the aliases LRD_AB, LRD_AB_ADR, LRD_AB_VERTRAG and
            ' LRD_AB_ME.
            Dim lrdName As String = $"LRD_{typ}"
            Dim lrdNameEingang As String = $"LRD_{typ}_ADR"
            Dim lrdNameEingangVertrag As String = $"LRD_{typ}_VERTRAG"
            Dim lrdVertragME As String = $"LRD_{typ}_ME"
            ' The category id is written into the ON clause as a literal, so each category joins
            ' only its own LIEFERSCHEIN_RECH_DATA row per detail line. The LEFT JOIN keeps detail
            ' lines that have none.
            Dim joinText As String = $" LEFT JOIN LIEFERSCHEIN_RECH_DATA {lrdName} ON {lrdName}.ID_T_KAT_ADRESS = {id} AND {lrdName}.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID"
            ' The last id of the block is reserved for the join-only column that all four value
            ' columns depend on.
            Dim lrdDepend As Integer = idBase + 999
            ' The join-only column depends on dependOnRelId, so LIEFERSCHEIN_DETAIL is joined
            ' before LIEFERSCHEIN_RECH_DATA is.
            builder.AddColumn(lrdDepend, "").
             DependsOn(dependOnRelId).
             WithJoin(joinText).
             WithCaptionGroup(grZertifizierung).
             Build()
            ' The caption is the category text, a hyphen and the "728" suffix. The ADR join stays
            ' registered even when the expression is NULL.
            builder.AddColumn(idBase + 0, If(visible = True, $"{lrdNameEingang}.KURZBEZEICHNUNG", "NULL")).
            DependsOn(lrdDepend).
            WithJoin($" LEFT JOIN ADR {lrdNameEingang} ON {lrdNameEingang}.ID = {lrdName}.ID_ADR").
            WithCaption($"{idText}-{colMain("728")}").WithCaptionGroup(grZertifizierung).
            Build()
            ' The price comes straight from the LRD alias, so this column needs no join of its own
            ' beyond lrdDepend.
            builder.AddColumn(idBase + 1, If(visible = True, $"{lrdName}.PREIS_EINH", "NULL")).
            DependsOn(lrdDepend).
            WithFormat("0.00").WithCaption($"{idText}-{colMain("724")}").WithCaptionGroup(grZertifizierung).
            Build()
            ' The contract number comes through a separate VERTRAG_KOPF alias for each category.
            builder.AddColumn(idBase + 2, If(visible = True, $"{lrdNameEingangVertrag}.NUMMER", "NULL")).
            DependsOn(lrdDepend).
            WithJoin($" LEFT JOIN VERTRAG_KOPF {lrdNameEingangVertrag} ON {lrdNameEingangVertrag}.ID = {lrdName}.ID_VERTRAG_KOPF").
            WithCaption($"{idText}-{colMain("729")}").WithCaptionGroup(grZertifizierung).
            Build()
            ' The unit text comes through a T_ME alias for each category, named LRD_{typ}_ME.
            builder.AddColumn(idBase + 3, If(visible = True, $"{lrdVertragME}.KURZ", "NULL")).
            DependsOn(lrdDepend).
            WithJoin($" LEFT JOIN T_ME {lrdVertragME} ON {lrdVertragME}.ID = {lrdName}.ID_T_ME").
            WithCaption($"{idText}-{colMain("723")}").WithCaptionGroup(grZertifizierung).
            Build()
        Next
        dt = Nothing
    End Sub

    ''' <summary>
    ''' pNodeTag is not read, so every tag gets the same nine sections in this order. Some listed
    ''' ids (25, 44, 45, 61 and 301 to 333) have VisibleWhen predicates that are false for the
    ''' template tag, but the ids are listed here regardless. Every listed id must be registered in
    ''' CreateGenerator.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Dim config As New GenDataPreview.PreviewConfig With {
            .ModuleType = Me.ModuleType
        }
        ' The header section shows NUMMER, the latest status (61), quantity and unit, remaining
        ' quantity and unit, and the note date.
        config.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Field,
            .Title = "Kopfdaten$", .TitleLocId = 2286,
            .ColumnIds = New List(Of Integer) From {2, 61, 13, 14, 58, 59, 4}
        })
        ' References and header text fields, including the ORIG and SUB numbers from SUB_TDN (91,
        ' 92) and the CASE-based columns 56 and 57.
        config.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Field,
            .Title = "Lieferschein 1$", .TitleLocId = 2180,
            .ColumnIds = New List(Of Integer) From {3, 91, 92, 19, 44, 45, 46, 49, 93, 250, 251, 252, 52, 53, 54, 55, 56, 57}
        })
        ' A card of address short names, one per ADR role. For customer and pickup it uses the
        ' short-name columns 51 and 76, not the join-owning ones.
        config.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Card,
            .Title = "Adressen$", .TitleLocId = 295,
            .ColumnIds = New List(Of Integer) From {6, 8, 9, 11, 51, 65, 67, 69, 76, 244, 246, 248}
        })
        ' Lists the free dates, texts, numbers and the KURZ column of each T_RELTABLE triple.
        ' FREIBIT (316 to 320) and the LANG and BESCHREIBUNG columns are not included.
        config.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Field,
            .Title = "Lieferschein Frei$", .TitleLocId = 4326,
            .ColumnIds = New List(Of Integer) From {301, 302, 303, 304, 305, 306, 307, 308, 309, 310, 311, 312, 313, 314, 315, 321, 324, 327, 330, 333}
        })
        ' A text section showing the comma-joined HAB_KOPF name list of column 25.
        config.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Text,
            .Title = "HDS$", .TitleLocId = 432,
            .ColumnIds = New List(Of Integer) From {25}
        })
        ' A list section fed by the detail PROJEKT_NUMMER column, which yields one value per
        ' detail row.
        config.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.List,
            .Title = "Projekten$", .TitleLocId = 3363,
            .ColumnIds = New List(Of Integer) From {27}
        })
        ' The table section columns all depend on column 15, so the table reflects the note's
        ' detail lines.
        config.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Table,
            .Title = "Lieferdaten$", .TitleLocId = 2284,
            .ColumnIds = New List(Of Integer) From {26, 22, 28, 21, 20}
        })
        ' A card made from the two certificate columns, 47 and 48. Column 47 depends on the
        ' LIEFERSCHEIN_ZERT join that 48 owns.
        config.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Card,
            .Title = "Zert$", .TitleLocId = 5036,
            .ColumnIds = New List(Of Integer) From {47, 48}
        })
        ' A text section showing the header BEMERKUNG.
        config.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Text,
            .Title = "Bemerkung$", .TitleLocId = 2214,
            .ColumnIds = New List(Of Integer) From {60}
        })
        Return config
    End Function

End Class
