''' <summary>
''' Defines the selectable columns, default columns, base query and preview layout for listing
''' ANLIEFERBESTAETIGUNG rows. Each column carries a SQL expression, caption ids, an optional format
''' and, where needed, the join that introduces its table alias. CreateGenerator registers the
''' columns on a ModuleBuilder and hands the result to the private constructor through BuildAs, so
''' outside code obtains instances through that factory. GetMainFromWhere supplies FROM and WHERE
''' for a node tag: it separates template rows from real ones and, for "TA_DC", narrows the list to
''' released confirmations without a transport order. Column ids are the shared keys between
''' DependsOn, GetDefaultColumnIds, GetPreviewConfig and GetFromSQL(56, ...), so renumbering a
''' column in one place breaks the others.
''' </summary>
Public Class C_Gen_BRIRIVO_DC
    Inherits GenModule

    ''' <summary>
    ''' Private so that instances are created by CreateGenerator, whose BuildAs lambda is the caller
    ''' shown here; the three arguments reach GenModule unchanged.
    ''' </summary>
    Private Sub New(moduleName As String, mainTable As String, columns As Dictionary(Of Integer, GenColumn))
        MyBase.New(moduleName, mainTable, columns)
    End Sub

    ''' <summary>
    ''' Builds the FROM and WHERE pieces for one tree node. Every tag gets the ACL filter plus a
    ''' template-flag test. Only "ANLIEFERBESTAETIGUNG_VORLAGE" selects templates; any other tag,
    ''' including an empty or unknown one, selects non-templates, and "TA_DC" adds one more filter
    ''' on top.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (fromSQL As String, whereSQL As String)
        ' GetFromSQL is called with id 0 and the base table to get the starting FROM text; the
        ' TA_DC branch passes this result back in to extend it rather than starting over.
        Dim mainFromSQL = GetFromSQL(0, BaseTable)
        ' Every later append checks for "" before adding AND, so an empty ACL filter is handled.
        ' Example: with an empty filter, the template branch yields "
        ' ISNULL(ANLIEFERBESTAETIGUNG.IST_VORLAGE,0) =1"; with a filter F, it yields F, then " AND
        ' ", then that test.
        Dim mainWhereSQL = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)

        ' An exact string match; the same literal appears in every VisibleWhen lambda in
        ' CreateGenerator, so both must change together.
        If pNodeTag = "ANLIEFERBESTAETIGUNG_VORLAGE" Then
            ' ISNULL maps a missing flag to 0, so a row whose IST_VORLAGE is NULL never appears
            ' under the template tag.
            mainWhereSQL &= If(mainWhereSQL = "", "", " AND ") & " ISNULL(ANLIEFERBESTAETIGUNG.IST_VORLAGE,0) =1"
        Else
            ' Non-template branch: NULL counts as 0 here, so only rows flagged exactly 1 are
            ' excluded. Because one of the two tests is always appended, the returned WHERE text
            ' is never empty.
            mainWhereSQL &= If(mainWhereSQL = "", "", " AND ") & " ISNULL(ANLIEFERBESTAETIGUNG.IST_VORLAGE,0) =0"

            ' Only "TA_DC" has extra rules; every other non-template tag ends with just the ACL
            ' and flag filters.
            Select Case pNodeTag
                Case "TA_DC"
                    ' Passing 56 extends the FROM text for column 56. That column's join is the
                    ' only place the alias TA is defined, and the TA.ID test below refers to it.
                    mainFromSQL = GetFromSQL(56, mainFromSQL) 'Col.56 ist nötig wie TA ausgelesen wird
                    ' Column 56 reaches TRANSPORTAUFTRAG through LEFT JOINs, so TA.ID IS NULL
                    ' keeps confirmations with no transport order at all. Combined with a set
                    ' DATUM_FREIGABE, the node shows released confirmations that have no transport
                    ' order.
                    mainWhereSQL &= If(mainWhereSQL = "", "", " AND ") & " ANLIEFERBESTAETIGUNG.DATUM_FREIGABE IS NOT NULL AND TA.ID IS NULL "
            End Select
        End If

        ' The tuple fields are named fromSQL and whereSQL by the signature. The WHERE text carries
        ' no WHERE keyword and may begin with a space.
        Return (mainFromSQL, mainWhereSQL)
    End Function

    ''' <summary>
    ''' The node tag is not read, so every node, templates included, starts with the same six
    ''' columns: 2, 11, 4, 5, 13 and 14. A new list is built on each call, so a caller that edits it
    ''' does not affect later calls.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return {2, 11, 4, 5, 13, 14}.ToList
    End Function

    ''' <summary>
    ''' Registers all columns on one ModuleBuilder, each AddColumn chain ending in Build, then
    ''' builds the module. A column whose expression names an alias from another column's join
    ''' declares that column with DependsOn. Rows 73, 74, 100 and 300 have an empty expression and
    ''' exist only to carry a join for their dependants.
    ''' </summary>
    Public Shared Function CreateGenerator() As GenModule
        ' The second argument names ANLIEFERBESTAETIGUNG, the table that every join condition
        ' below ultimately hangs from.
        Dim builder As New ModuleBuilder("ANLIEFERUNG", "ANLIEFERBESTAETIGUNG")
        ' Two local caption groups are used. Most columns take the first; columns 301 to 335 on
        ' ANLIEFERBESTAETIGUNG_FREE take the second. Certificate, EUDR and JALVEVIA address
        ' columns use groups from C_Gen_Groups instead.
        Dim groupAnlieferbest = StringsColumn.Group("2426")
        Dim groupAnlieferbestFree = StringsColumn.Group("4445")
        ' Fetched once per build and used only by the LAENGE column 54.
        Dim laengeFormat = C_Gen_Comm.GetLangeFormat()

        'Nummer
        builder.AddColumn(1, "ANLIEFERBESTAETIGUNG.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(groupAnlieferbest).Build()
        ' Columns 1 to 5 read the main table directly and need no join. Column 1 sets a literal
        ' caption, while the others take localized string ids.
        builder.AddColumn(2, "ANLIEFERBESTAETIGUNG.NUMMER").WithLocStringIds("2270").WithCaptionGroup(groupAnlieferbest).Build()
        builder.AddColumn(3, "ANLIEFERBESTAETIGUNG.NUMMER_EXTERN").WithLocStringIds("2554").WithCaptionGroup(groupAnlieferbest).Build()

        'Datum
        builder.AddColumn(4, "ANLIEFERBESTAETIGUNG.DATUM_VON").WithLocStringIds("2206").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupAnlieferbest).Build()
        ' Columns 71 and 72 compute ISO weeks from these same two fields in SQL rather than
        ' referring to these columns.
        builder.AddColumn(5, "ANLIEFERBESTAETIGUNG.DATUM_BIS").WithLocStringIds("2207").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupAnlieferbest).Build()

        'Referenzen
        builder.AddColumn(6, "ADR_LIEFERANT.KURZBEZEICHNUNG").WithLocStringIds("2201").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN ADR ADR_LIEFERANT On ADR_LIEFERANT.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERANT").Build()
        ' ADR_LIEFERANT is aliased only in column 6's join, so this column declares that
        ' dependency instead of repeating the join. The second caption id, 721, recurs on every
        ' address NUMMER column.
        builder.AddColumn(7, "ADR_LIEFERANT.NUMMER").WithLocStringIds("2201", "721").WithCaptionGroup(groupAnlieferbest).DependsOn(6).Build()

        ' ADR is joined once per role under distinct aliases such as ADR_EINKAUFER and
        ' ADR_TRANSPORTER. Two columns adding joins under the same alias would put a duplicate
        ' alias into one query.
        builder.AddColumn(8, "ADR_EINKAUFER.KURZBEZEICHNUNG").WithLocStringIds("2200").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = ANLIEFERBESTAETIGUNG.ID_ADR_EINKAUFER").Build()
        builder.AddColumn(9, "ADR_TRANSPORTER.KURZBEZEICHNUNG").WithLocStringIds("2199").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN ADR ADR_TRANSPORTER On ADR_TRANSPORTER.ID = ANLIEFERBESTAETIGUNG.ID_ADR_TRANSPORTER").Build()
        ' Same scheme as 6 and 7: one column of each pair holds the join and the other depends on
        ' it. The pairs 11/12, 24/25, 26/27, 28/29, 30/48 and 65/66 follow it too.
        builder.AddColumn(10, "ADR_TRANSPORTER.NUMMER").WithLocStringIds("2199", "721").WithCaptionGroup(groupAnlieferbest).DependsOn(9).Build()

        builder.AddColumn(11, "ADR_LIEFERUNG.KURZBEZEICHNUNG").WithLocStringIds("2205").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN ADR ADR_LIEFERUNG On ADR_LIEFERUNG.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERUNG").Build()
        builder.AddColumn(12, "ADR_LIEFERUNG.NUMMER").WithLocStringIds("2205", "721").WithCaptionGroup(groupAnlieferbest).DependsOn(11).Build()

        'Menge/Mengeneinheit/Sortiment
        builder.AddColumn(13, "ANLIEFERBESTAETIGUNG.MENGE").WithLocStringIds("2213").WithFormat("0.000").WithCaptionGroup(groupAnlieferbest).Build()
        ' Lookup tables T_ME, T_GKL, T_HOLZSORTE and T_HOLZART each hang off a foreign key on the
        ' main row. LEFT JOIN keeps the confirmation when the key is NULL and leaves the value
        ' empty.
        builder.AddColumn(14, "T_ME.KURZ").WithLocStringIds("511").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN T_ME On T_ME.ID = ANLIEFERBESTAETIGUNG.ID_T_ME").Build()
        builder.AddColumn(15, "T_GKL.KURZ").WithLocStringIds("495").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN T_GKL On T_GKL.ID = ANLIEFERBESTAETIGUNG.ID_T_GKL").Build()
        builder.AddColumn(16, "T_HOLZSORTE.KURZ").WithLocStringIds("2211").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN T_HOLZSORTE On T_HOLZSORTE.ID = ANLIEFERBESTAETIGUNG.ID_T_HOLZSORTE").Build()
        builder.AddColumn(17, "T_HOLZART.KURZ").WithLocStringIds("487").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN T_HOLZART On T_HOLZART.ID = ANLIEFERBESTAETIGUNG.ID_T_HOLZART").Build()

        'Status
        builder.AddColumn(18, "AN_STATUS.STATUS_GER").WithLocStringIds("2249").WithCaptionGroup(groupAnlieferbest _
        ).WithJoin("LEFT JOIN (  SELECT ANLIEFERBESTAETIGUNG.ID ,LAST_STATUS.DATUM AS ST_DAT, T_JALVEVIA_STATUS.LANG STATUS_GER FROM ANLIEFERBESTAETIGUNG" _
        & " LEFT JOIN JALVEVIA_FILE FF_STATUS ON FF_STATUS.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID" _
        & " LEFT JOIN JALVEVIA_DELIVERY_CONFIRMATION FDC_STATUS ON FDC_STATUS.ID_JALVEVIA_FILE = FF_STATUS.ID" _
        & " INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = FDC_STATUS.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40" _
        & " INNER JOIN (" _
        & " SELECT ANLIEFERBESTAETIGUNG.ID ,MAX( D.Status_Date) AS DATUM" _
        & " FROM ANLIEFERBESTAETIGUNG LEFT JOIN JALVEVIA_FILE F ON F.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID LEFT JOIN JALVEVIA_DELIVERY_CONFIRMATION D ON D.ID_JALVEVIA_FILE = F.ID" _
        & " INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = D.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40" _
        & " GROUP BY ANLIEFERBESTAETIGUNG.ID)" _
        & " LAST_STATUS ON LAST_STATUS.ID = ANLIEFERBESTAETIGUNG.ID AND LAST_STATUS.DATUM = FDC_STATUS.Status_Date" _
        & " ) AN_STATUS On AN_STATUS.ID = ANLIEFERBESTAETIGUNG.ID"
        ).Build()

        'Allgemein
        builder.AddColumn(19, "VERTRAG_KOPF.NUMMER").WithLocStringIds("2194").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN VERTRAG_KOPF On VERTRAG_KOPF.ID = ANLIEFERBESTAETIGUNG.ID_VERTRAG_KOPF").Build()

        ' AN_STATUS is the derived table from column 18's join. Its inner LAST_STATUS finds, per
        ' confirmation, the newest Status_Date among messages whose status id is not 40. The outer
        ' part keeps messages with exactly that date, exposing the date as ST_DAT and the status
        ' text as STATUS_GER. If two messages share the newest date, both match and the
        ' confirmation yields one row per message.
        builder.AddColumn(20, "AN_STATUS.ST_DAT").WithLocStringIds("2250").WithFormat("dd.MM.yyyy HH:mm:ss").WithCaptionGroup(groupAnlieferbest).DependsOn(18).Build()


        builder.AddColumn(23, "ADR_LAGERPLATZ.LAGERNAME").WithLocStringIds("2142").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN ADR_LAGERPLATZ On ADR_LAGERPLATZ.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LAGERPLATZ").Build()
        builder.AddColumn(24, "ADR_KUNDE.NUMMER").WithLocStringIds("2198", "721").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN ADR ADR_KUNDE On ADR_KUNDE.ID = ANLIEFERBESTAETIGUNG.ID_ADR_KUNDE").Build()
        builder.AddColumn(25, "ADR_KUNDE.KURZBEZEICHNUNG").WithLocStringIds("2198").WithCaptionGroup(groupAnlieferbest).DependsOn(24).Build()

        builder.AddColumn(26, "ADR_SUBLIEFERANT.KURZBEZEICHNUNG").WithLocStringIds("2202").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN ADR ADR_SUBLIEFERANT On ADR_SUBLIEFERANT.ID = ANLIEFERBESTAETIGUNG.ID_ADR_SUBLIEFERANT").Build()
        builder.AddColumn(27, "ADR_SUBLIEFERANT.NUMMER").WithLocStringIds("2202", "721").WithCaptionGroup(groupAnlieferbest).DependsOn(26).Build()

        builder.AddColumn(28, "ADR_LOGISTIKKOORDINATOR.KURZBEZEICHNUNG").WithLocStringIds("2203").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR On ADR_LOGISTIKKOORDINATOR.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LOGISTIKKOORDINATOR").Build()
        builder.AddColumn(29, "ADR_LOGISTIKKOORDINATOR.NUMMER").WithLocStringIds("2203", "721").WithCaptionGroup(groupAnlieferbest).DependsOn(28).Build()

        builder.AddColumn(30, "ADR_LOGISTIKANSPRECHPARTNER.KURZBEZEICHNUNG").WithLocStringIds("2204").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER On ADR_LOGISTIKANSPRECHPARTNER.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LOGISTIKANSPRECHPARTNER").Build()

        ' T_LIEFERART is reached through VERTRAG_KOPF, which only column 19 joins, hence the
        ' dependency on 19. Column 68 repeats this through column 67 with separate aliases, so
        ' both contract heads can appear in one query.
        builder.AddColumn(32, "T_LIEFERART.KURZ").WithLocStringIds("2195").WithCaptionGroup(groupAnlieferbest).DependsOn(19).WithJoin("LEFT JOIN T_LIEFERART On T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART").Build()

        builder.AddColumn(35, "ANLIEFERBESTAETIGUNG.BEMERKUNG").WithLocStringIds("2214").WithCaptionGroup(groupAnlieferbest).Build()


        builder.AddColumn(37, "T_TRANSPORTMITTEL.KURZ").WithLocStringIds("2209").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN T_TRANSPORTMITTEL On T_TRANSPORTMITTEL.ID = ANLIEFERBESTAETIGUNG.ID_T_TRANSPORTMITTEL").Build()

        ' ACL and USERS are joined again later under other aliases (ANLIEFERBESTAETIGUNG_ACL_ORG,
        ' USERS_AND, USERS_STORNO, USERS_FREIGABE). Several user and ACL references on the same
        ' row can then be selected together without alias clashes.
        builder.AddColumn(40, "ACL.KURZ").WithLocStringIds("90").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN ACL ON ACL.ID = ANLIEFERBESTAETIGUNG.ID_ACL").Build()
        builder.AddColumn(41, "ACL.LANG").WithLocStringIds("947").WithCaptionGroup(groupAnlieferbest).DependsOn(40).Build()
        builder.AddColumn(42, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN USERS ON USERS.ID = ANLIEFERBESTAETIGUNG.ID_USERS").Build()
        builder.AddColumn(43, "ANLIEFERBESTAETIGUNG.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupAnlieferbest).Build()
        builder.AddColumn(44, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = ANLIEFERBESTAETIGUNG.ID_USERS_ANDERUNG").Build()
        builder.AddColumn(45, "ANLIEFERBESTAETIGUNG.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupAnlieferbest).Build()

        ' Columns with this VisibleWhen are not offered under the template tag. That covers
        ' storno, release, sending, ready message, transport order, JALVEVIA addresses and free
        ' fields. The tag string must match the one in GetMainFromWhere.
        builder.AddColumn(46, "USERS_STORNO.KURZ").WithLocStringIds("2630").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN USERS USERS_STORNO ON USERS_STORNO.ID = ANLIEFERBESTAETIGUNG.ID_USERS_STORNO") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(47, "ANLIEFERBESTAETIGUNG.DATUM_STORNO").WithLocStringIds("2631").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupAnlieferbest) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(48, "ADR_LOGISTIKANSPRECHPARTNER.NUMMER").WithLocStringIds("2204", "721").WithCaptionGroup(groupAnlieferbest).DependsOn(30).Build()
        ' T_ZERT_ART is joined through ANLIEFERBESTAETIGUNG_ZERT, which only column 50 joins, so
        ' 49 depends on the higher-numbered 50. The ZERT table is a child of the confirmation:
        ' selecting either column yields one output row per certificate row, and a row with none
        ' gives NULLs.
        builder.AddColumn(49, "T_ZERT_ART.KURZ").WithLocStringIds("2196").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikZert).DependsOn(50).WithJoin("LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ANLIEFERBESTAETIGUNG_ZERT.ID_T_ZERT_ART").Build()
        builder.AddColumn(50, "ANLIEFERBESTAETIGUNG_ZERT.PROZENT").WithLocStringIds("2252").WithFormat("0").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikZert).WithJoin("LEFT JOIN ANLIEFERBESTAETIGUNG_ZERT ON ANLIEFERBESTAETIGUNG_ZERT.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID").Build()

        ' Transport-chain columns 52 and 56 are not offered under the template tag, matching the
        ' filter GetMainFromWhere applies for that tag.
        builder.AddColumn(52, "BEREITSMELDUNG.NUMMER").WithLocStringIds("2191").WithCaptionGroup(groupAnlieferbest) _
        .WithJoin("LEFT JOIN BEREITSMELDUNG On BEREITSMELDUNG.ID = ANLIEFERBESTAETIGUNG.ID_BEREITSMELDUNG") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(53, "T_STKL.KURZ").WithLocStringIds("499").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN T_STKL On T_STKL.ID = ANLIEFERBESTAETIGUNG.ID_T_STKL").Build()

        ' The format comes from C_Gen_Comm.GetLangeFormat at the start of this method, not from a
        ' literal like the other numeric columns.
        builder.AddColumn(54, "ANLIEFERBESTAETIGUNG.LAENGE").WithLocStringIds("4588").WithFormat(laengeFormat).WithCaptionGroup(groupAnlieferbest).Build()

        ' TA0 picks the smallest TRANSPORTAUFTRAG.ID per confirmation, so at most one transport
        ' order joins, and a confirmation with several orders still gives one row.
        ' GetMainFromWhere pulls in this same join for "TA_DC" and tests TA.ID, so the alias TA
        ' must keep its name.
        builder.AddColumn(56, "TA.NUMMER").WithLocStringIds("2192").WithCaptionGroup(groupAnlieferbest) _
        .WithJoin("LEFT JOIN (SELECT ID_ANLIEFERBESTAETIGUNG,MIN(ID) ID FROM TRANSPORTAUFTRAG GROUP BY ID_ANLIEFERBESTAETIGUNG) TA0 ON TA0.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID LEFT JOIN TRANSPORTAUFTRAG TA On TA.ID = TA0.ID") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(57, "USERS_FREIGABE.KURZ").WithLocStringIds("2244").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = ANLIEFERBESTAETIGUNG.ID_USERS_FREIGABE") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(58, "ANLIEFERBESTAETIGUNG.DATUM_FREIGABE").WithLocStringIds("2243").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupAnlieferbest) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(59, "ANLIEFERBESTAETIGUNG.DATUM_SENDEN").WithLocStringIds("2454").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(groupAnlieferbest) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        ' A second ACL alias for ID_ACL_ORG, kept apart from the ACL alias that columns 40 and 41
        ' share.
        builder.AddColumn(60, "ANLIEFERBESTAETIGUNG_ACL_ORG.KURZ").WithLocStringIds("91").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN ACL ANLIEFERBESTAETIGUNG_ACL_ORG ON ANLIEFERBESTAETIGUNG_ACL_ORG.ID = ANLIEFERBESTAETIGUNG.ID_ACL_ORG").Build()

        'GPS Koordinaten
        builder.AddColumn(61, "dbo.GetCoordinate_Y(GEO_POSITION.GEO)").WithLocStringIds("1874").WithFormat("0f").WithCaptionGroup(groupAnlieferbest) _
        .WithJoin("LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = ANLIEFERBESTAETIGUNG.ID_GEO_POSITION").Build()
        ' Columns 62 to 64 reuse column 61's GEO_POSITION join. A confirmation without
        ' ID_GEO_POSITION passes NULL to each dbo coordinate function.
        builder.AddColumn(62, "dbo.GetCoordinate_X(GEO_POSITION.GEO)").WithLocStringIds("1875").WithFormat("0f").WithCaptionGroup(groupAnlieferbest) _
        .DependsOn(61).Build()
        builder.AddColumn(63, "dbo.GetCoordinate_Y_DMS(GEO_POSITION.GEO)").WithLocStringIds("1845").WithCaptionGroup(groupAnlieferbest) _
        .DependsOn(61).Build()
        builder.AddColumn(64, "dbo.GetCoordinate_X_DMS(GEO_POSITION.GEO)").WithLocStringIds("1846").WithCaptionGroup(groupAnlieferbest) _
        .DependsOn(61).Build()

        'Abholung
        builder.AddColumn(65, "ADR_ABHOLADRESSE.NUMMER").WithLocStringIds("2703", "721").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN ADR ADR_ABHOLADRESSE On ADR_ABHOLADRESSE.ID = ANLIEFERBESTAETIGUNG.ID_ADR_ABHOLADRESSE").Build()
        builder.AddColumn(66, "ADR_ABHOLADRESSE.KURZBEZEICHNUNG").WithLocStringIds("2703").WithCaptionGroup(groupAnlieferbest).DependsOn(65).Build()

        'Vertragsnummer Lieferant/Kunde
        builder.AddColumn(67, "VERTRAG_KOPF_KUNDE.NUMMER").WithLocStringIds("3364").WithCaptionGroup(groupAnlieferbest).WithJoin("LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_KUNDE ON VERTRAG_KOPF_KUNDE.ID = ANLIEFERBESTAETIGUNG.ID_VERTRAG_KOPF_KUNDE").Build()
        ' The alias T_LIEFERART_KUNDE lets this join coexist with column 32's T_LIEFERART join
        ' when both columns are selected.
        builder.AddColumn(68, "T_LIEFERART_KUNDE.KURZ").WithLocStringIds("3365").WithCaptionGroup(groupAnlieferbest).DependsOn(67).WithJoin("LEFT JOIN T_LIEFERART T_LIEFERART_KUNDE ON T_LIEFERART_KUNDE.ID = VERTRAG_KOPF_KUNDE.ID_T_LIEFERART").Build()

        ' Columns 69 and 70 are plain text stored on the main row, unlike 19 and 67, which resolve
        ' contract heads through joins.
        builder.AddColumn(69, "ANLIEFERBESTAETIGUNG.LIEFERANT_VERTRAG_NR").WithLocStringIds("3358").WithCaptionGroup(groupAnlieferbest).Build()
        builder.AddColumn(70, "ANLIEFERBESTAETIGUNG.KUNDE_VERTRAG_NR").WithLocStringIds("2231").WithCaptionGroup(groupAnlieferbest).Build()

        'Auswertungen
        builder.AddColumn(71, "datepart(iso_week, ANLIEFERBESTAETIGUNG.DATUM_VON)").WithLocStringIds("2206", "4425").WithFormat("0").WithCaptionGroup(groupAnlieferbest).Build()
        ' datepart(iso_week, ...) returns the ISO 8601 week number, 1 to 53, computed in SQL. A
        ' NULL date gives NULL, and format "0" prints the week as a plain integer.
        builder.AddColumn(72, "datepart(iso_week, ANLIEFERBESTAETIGUNG.DATUM_BIS)").WithLocStringIds("2207", "4425").WithFormat("0").WithCaptionGroup(groupAnlieferbest).Build()

        'EUDR
        builder.AddColumn(73, "").WithJoin("LEFT JOIN ANLIEFERBESTAETIGUNG_EUDR_KOPF ON ANLIEFERBESTAETIGUNG_EUDR_KOPF.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID").Build()
        ' Columns 73 and 74 select nothing and only chain joins: first the link table, then
        ' EUDR_KOPF through it. That is why 74 depends on 73 and 75 to 77 depend on 74. If several
        ' EUDR heads are linked to one confirmation, each yields its own output row.
        builder.AddColumn(74, "").WithJoin("LEFT JOIN EUDR_KOPF ON EUDR_KOPF.ID = ANLIEFERBESTAETIGUNG_EUDR_KOPF.ID_EUDR_KOPF").DependsOn(73).Build()
        builder.AddColumn(75, "EUDR_KOPF.REFERENZNUMMER").WithLocStringIds("4599").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(74).Build()
        builder.AddColumn(76, "EUDR_KOPF.VERIFIZIERUNGSNUMMER").WithLocStringIds("4600").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(74).Build()
        builder.AddColumn(77, "EUDR_KOPF.NAME").WithLocStringIds("4605").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(74).Build()

        'Adressen 
        builder.AddColumn(100, "").WithJoin(
            "OUTER APPLY (SELECT TOP 1 JALVEVIA.ID FROM dbo.JALVEVIA_DELIVERY_CONFIRMATION JALVEVIA LEFT JOIN dbo.JALVEVIA_FILE FF ON JALVEVIA.ID_JALVEVIA_FILE = FF.ID " &
            "WHERE FF.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID ORDER BY JALVEVIA.Status_Date desc) JALVEVIA_DATA").Build()

        ' JALVEVIA_DATA comes from the OUTER APPLY in column 100. It holds the single newest
        ' JALVEVIA_DELIVERY_CONFIRMATION by Status_Date for this confirmation, and unlike column 18
        ' it excludes no status. OUTER APPLY keeps confirmations that have no such message.
        builder.AddColumn(101, "ISNULL(JALVEVIA_KUNDE.Addressname, ISNULL(JALVEVIA_KUNDE.FirstName,'') + ' ' + ISNULL(JALVEVIA_KUNDE.Surname,''))").WithLocStringIds("2198") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_KUNDE ON JALVEVIA_DATA.ID = JALVEVIA_KUNDE.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_KUNDE.ID_T_JALVEVIA_ADRESS_TYP = 1") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        ' Columns 101 to 112 each join JALVEVIA_ADDRESS under their own alias with a different
        ' ID_T_JALVEVIA_ADRESS_TYP, 1 to 12, all against column 100's JALVEVIA_DATA row. The name
        ' prefers Addressname; when that is NULL, it joins FirstName, a space and Surname, with
        ' NULL parts treated as empty. Surname "S" with no first name gives " S", and all three
        ' NULL give a single space.
        builder.AddColumn(102, "ISNULL(JALVEVIA_EINKAUFER.Addressname, ISNULL(JALVEVIA_EINKAUFER.FirstName,'') + ' ' + ISNULL(JALVEVIA_EINKAUFER.Surname,''))").WithLocStringIds("2200") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_EINKAUFER ON JALVEVIA_DATA.ID = JALVEVIA_EINKAUFER.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_EINKAUFER.ID_T_JALVEVIA_ADRESS_TYP = 2") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        ' If a message holds several address rows of the same type, the confirmation repeats once
        ' per row whenever that column is selected.
        builder.AddColumn(103, "ISNULL(JALVEVIA_LIEFERANT.Addressname, ISNULL(JALVEVIA_LIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERANT.Surname,''))").WithLocStringIds("2201") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERANT.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_LIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 3") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(104, "ISNULL(JALVEVIA_SUBLIEFERANT.Addressname, ISNULL(JALVEVIA_SUBLIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_SUBLIEFERANT.Surname,''))").WithLocStringIds("2202") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_SUBLIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_SUBLIEFERANT.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_SUBLIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 4") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(105, "ISNULL(JALVEVIA_ERSTELLER.Addressname, ISNULL(JALVEVIA_ERSTELLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ERSTELLER.Surname,''))").WithLocStringIds("2642") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ERSTELLER ON JALVEVIA_DATA.ID = JALVEVIA_ERSTELLER.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_ERSTELLER.ID_T_JALVEVIA_ADRESS_TYP = 5") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(106, "ISNULL(JALVEVIA_TRANSPORTER.Addressname, ISNULL(JALVEVIA_TRANSPORTER.FirstName,'') + ' ' + ISNULL(JALVEVIA_TRANSPORTER.Surname,''))").WithLocStringIds("2199") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_TRANSPORTER ON JALVEVIA_DATA.ID = JALVEVIA_TRANSPORTER.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_TRANSPORTER.ID_T_JALVEVIA_ADRESS_TYP = 6") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(107, "ISNULL(JALVEVIA_FAHRER.Addressname, ISNULL(JALVEVIA_FAHRER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FAHRER.Surname,''))").WithLocStringIds("2644") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FAHRER ON JALVEVIA_DATA.ID = JALVEVIA_FAHRER.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_FAHRER.ID_T_JALVEVIA_ADRESS_TYP = 7") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(108, "ISNULL(JALVEVIA_ABHOLUNG.Addressname, ISNULL(JALVEVIA_ABHOLUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_ABHOLUNG.Surname,''))").WithLocStringIds("2703") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ABHOLUNG ON JALVEVIA_DATA.ID = JALVEVIA_ABHOLUNG.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_ABHOLUNG.ID_T_JALVEVIA_ADRESS_TYP = 8") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(109, "ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Addressname, ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.FirstName,'') + ' ' + ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Surname,''))").WithLocStringIds("2203") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LOGISTIKKOORDINATOR ON JALVEVIA_DATA.ID = JALVEVIA_LOGISTIKKOORDINATOR.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_LOGISTIKKOORDINATOR.ID_T_JALVEVIA_ADRESS_TYP = 9") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(110, "ISNULL(JALVEVIA_ANSPRECHPARTNER.Addressname, ISNULL(JALVEVIA_ANSPRECHPARTNER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ANSPRECHPARTNER.Surname,''))").WithLocStringIds("2204") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ANSPRECHPARTNER ON JALVEVIA_DATA.ID = JALVEVIA_ANSPRECHPARTNER.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_ANSPRECHPARTNER.ID_T_JALVEVIA_ADRESS_TYP = 10") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(111, "ISNULL(JALVEVIA_FRACHTZAHLER.Addressname, ISNULL(JALVEVIA_FRACHTZAHLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FRACHTZAHLER.Surname,''))").WithLocStringIds("2643") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FRACHTZAHLER ON JALVEVIA_DATA.ID = JALVEVIA_FRACHTZAHLER.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_FRACHTZAHLER.ID_T_JALVEVIA_ADRESS_TYP = 11") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(112, "ISNULL(JALVEVIA_LIEFERUNG.Addressname, ISNULL(JALVEVIA_LIEFERUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERUNG.Surname,''))").WithLocStringIds("2205") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERUNG ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERUNG.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_LIEFERUNG.ID_T_JALVEVIA_ADRESS_TYP = 12") _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()


        'Infos DC Neu + frei Text
        builder.AddColumn(300, "").WithJoin("LEFT JOIN ANLIEFERBESTAETIGUNG_FREE ON ANLIEFERBESTAETIGUNG_FREE.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID").Build()
        ' Column 300 only carries the join to ANLIEFERBESTAETIGUNG_FREE. Every free-field column
        ' from 301 to 335 depends on it, directly or through its KURZ column, and all of them are
        ' hidden under the template tag while 300 itself has no VisibleWhen.
        builder.AddColumn(301, "ANLIEFERBESTAETIGUNG_FREE.FREIDATUM1").WithLocStringIds("4875").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(302, "ANLIEFERBESTAETIGUNG_FREE.FREIDATUM2").WithLocStringIds("4876").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(303, "ANLIEFERBESTAETIGUNG_FREE.FREIDATUM3").WithLocStringIds("4877").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(304, "ANLIEFERBESTAETIGUNG_FREE.FREIDATUM4").WithLocStringIds("4878").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(305, "ANLIEFERBESTAETIGUNG_FREE.FREIDATUM5").WithLocStringIds("4879").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(306, "ANLIEFERBESTAETIGUNG_FREE.FREITEXT1").WithLocStringIds("4880").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(307, "ANLIEFERBESTAETIGUNG_FREE.FREITEXT2").WithLocStringIds("4881").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(308, "ANLIEFERBESTAETIGUNG_FREE.FREITEXT3").WithLocStringIds("4882").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(309, "ANLIEFERBESTAETIGUNG_FREE.FREITEXT4").WithLocStringIds("4883").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(310, "ANLIEFERBESTAETIGUNG_FREE.FREITEXT5").WithLocStringIds("4884").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        ' FREINUM values print with two decimals. The FREIDATUM columns above use dd.MM.yyyy, so
        ' any time part stored in them is not displayed.
        builder.AddColumn(311, "ANLIEFERBESTAETIGUNG_FREE.FREINUM1").WithLocStringIds("4885").WithFormat("0.00").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(312, "ANLIEFERBESTAETIGUNG_FREE.FREINUM2").WithLocStringIds("4886").WithFormat("0.00").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(313, "ANLIEFERBESTAETIGUNG_FREE.FREINUM3").WithLocStringIds("4887").WithFormat("0.00").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(314, "ANLIEFERBESTAETIGUNG_FREE.FREINUM4").WithLocStringIds("4888").WithFormat("0.00").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(315, "ANLIEFERBESTAETIGUNG_FREE.FREINUM5").WithLocStringIds("4889").WithFormat("0.00").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        ' The FREIBIT columns carry no format, and none of 316 to 320 appears in the preview
        ' sections.
        builder.AddColumn(316, "ANLIEFERBESTAETIGUNG_FREE.FREIBIT1").WithLocStringIds("4890").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(317, "ANLIEFERBESTAETIGUNG_FREE.FREIBIT2").WithLocStringIds("4891").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(318, "ANLIEFERBESTAETIGUNG_FREE.FREIBIT3").WithLocStringIds("4892").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(319, "ANLIEFERBESTAETIGUNG_FREE.FREIBIT4").WithLocStringIds("4893").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(320, "ANLIEFERBESTAETIGUNG_FREE.FREIBIT5").WithLocStringIds("4894").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        ' There are five T_RELTABLE aliases, one per ID_T_RELTABLE1 to 5 on the free row. Each
        ' KURZ column carries its join and depends on 300, while LANG and BESCHREIBUNG depend on
        ' their KURZ column; for example, 322 and 323 depend on 321.
        builder.AddColumn(321, "T_RELTABLE1.KURZ").WithLocStringIds("4895", "1070").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = ANLIEFERBESTAETIGUNG_FREE.ID_T_RELTABLE1").VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(322, "T_RELTABLE1.LANG").WithLocStringIds("4895", "1071").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(321) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(323, "T_RELTABLE1.BESCHREIBUNG").WithLocStringIds("4895", "2768").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(321) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(324, "T_RELTABLE2.KURZ").WithLocStringIds("4896", "1070").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = ANLIEFERBESTAETIGUNG_FREE.ID_T_RELTABLE2").VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(325, "T_RELTABLE2.LANG").WithLocStringIds("4896", "1071").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(324) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(326, "T_RELTABLE2.BESCHREIBUNG").WithLocStringIds("4896", "2768").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(324) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(327, "T_RELTABLE3.KURZ").WithLocStringIds("4897", "1070").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = ANLIEFERBESTAETIGUNG_FREE.ID_T_RELTABLE3").VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(328, "T_RELTABLE3.LANG").WithLocStringIds("4897", "1071").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(327) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(329, "T_RELTABLE3.BESCHREIBUNG").WithLocStringIds("4897", "2768").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(327) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(330, "T_RELTABLE4.KURZ").WithLocStringIds("4898", "1070").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = ANLIEFERBESTAETIGUNG_FREE.ID_T_RELTABLE4").VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(331, "T_RELTABLE4.LANG").WithLocStringIds("4898", "1071").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(330) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(332, "T_RELTABLE4.BESCHREIBUNG").WithLocStringIds("4898", "2768").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(330) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        builder.AddColumn(333, "T_RELTABLE5.KURZ").WithLocStringIds("4899", "1070").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(300) _
        .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = ANLIEFERBESTAETIGUNG_FREE.ID_T_RELTABLE5").VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(334, "T_RELTABLE5.LANG").WithLocStringIds("4899", "1071").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(333) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()
        builder.AddColumn(335, "T_RELTABLE5.BESCHREIBUNG").WithLocStringIds("4899", "2768").WithCaptionGroup(groupAnlieferbestFree).ForceAddSuffix().DependsOn(333) _
        .VisibleWhen(Function(tag) tag <> "ANLIEFERBESTAETIGUNG_VORLAGE").Build()

        ' BuildAs receives a factory because the constructor is private; the lambda forwards the
        ' three values it is given to that constructor unchanged.
        Return builder.BuildAs(Of C_Gen_BRIRIVO_DC)(Function(name, table, cols) New C_Gen_BRIRIVO_DC(name, table, cols))
    End Function

    ''' <summary>
    ''' pNodeTag is not read, so every node gets the same layout. Each of the five sections pairs a
    ''' literal fallback title with a localization id and lists column ids registered in
    ''' CreateGenerator.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Dim config As New GenDataPreview.PreviewConfig() With {
            .ModuleType = ModuleType
        }
        ' Mixes main-row fields with column 18's status text, the lookup columns and length column
        ' 54.
        config.Sections.Add(
            New GenDataPreview.PreviewSection With {
                .SectionType = GenDataPreview.PreviewSectionType.Field,
                .Title = "DC 1$", .TitleLocId = 2286,
                .ColumnIds = New List(Of Integer) From {
                    2, 18, 4, 5, 13, 14, 16, 17, 15, 54
                }
            })
        config.Sections.Add(
            New GenDataPreview.PreviewSection With {
                .SectionType = GenDataPreview.PreviewSectionType.Field,
                .Title = "DC 2$", .TitleLocId = 2269,
                .ColumnIds = New List(Of Integer) From {
                    3, 19, 32, 67, 68, 52, 56, 23, 61, 62
                }
            })
        ' The address card lists the KURZBEZEICHNUNG column of each ADR role (25 for ADR_KUNDE, 66
        ' for ADR_ABHOLADRESSE), not their NUMMER partners.
        config.Sections.Add(
            New GenDataPreview.PreviewSection With {
                .SectionType = GenDataPreview.PreviewSectionType.Card,
                .Title = "Adressen$", .TitleLocId = 295,
                .ColumnIds = New List(Of Integer) From {
                    6, 8, 9, 11, 25, 26, 28, 30, 66
                }
            })
        ' Lists free dates, texts and numbers 301 to 315 and only the KURZ column of each
        ' T_RELTABLE alias; the LANG and BESCHREIBUNG columns are left out.
        config.Sections.Add(
            New GenDataPreview.PreviewSection With {
                .SectionType = GenDataPreview.PreviewSectionType.Field,
                .Title = "DC frei$", .TitleLocId = 4326,
                .ColumnIds = New List(Of Integer) From {
                    301, 302, 303, 304, 305, 306, 307, 308, 309, 310, 311, 312, 313, 314, 315,
                    321, 324, 327, 330, 333
                }
            })
        ' Card of columns 49 and 50, the two that read from ANLIEFERBESTAETIGUNG_ZERT.
        config.Sections.Add(
            New GenDataPreview.PreviewSection With {
                .SectionType = GenDataPreview.PreviewSectionType.Card,
                .Title = "Zert$", .TitleLocId = 5036,
                .ColumnIds = New List(Of Integer) From {
                    49, 50
                }
            })
        Return config
    End Function

End Class
