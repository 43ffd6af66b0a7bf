''' <summary>
''' Builds the column catalogue and the base query for a generic list over TRANSPORTAUFTRAG rows,
''' under the module name BRIRIVO_TO. CreateGenerator registers each column with ModuleBuilder,
''' giving it an SQL expression, caption ids, a format, a caption group and an optional join, and
''' BuildAs hands the finished column dictionary to the private constructor. Columns with an empty
''' expression only add a join. A column whose expression uses an alias from another column's join
''' names that column in DependsOn. GetMainFromWhere separates templates from normal orders by the
''' node tag, and the same tag "TRANS_AUF_VORLAGE" hides many columns through VisibleWhen.
''' GetDefaultColumnIds and GetPreviewConfig pick from the ids registered in CreateGenerator.
''' </summary>
Public Class C_Gen_BRIRIVO_TO
    Inherits GenModule

    ''' <summary>
    ''' Holds the two localized strings with ids 1294 and 1295, which columns 36 and 73 embed as SQL
    ''' literals. The field initializer runs when the type is initialized and before the shared
    ''' constructor body, so both are ready by the time CreateGenerator reads them.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1294,1295", "")

    ''' <summary>
    ''' Number format for the length column 204. The shared constructor sets it once from a program
    ''' option, and it stays the same for the lifetime of the type.
    ''' </summary>
    Private Shared ReadOnly laengeDezFormat As String
    ''' <summary>
    ''' Runs once before the class is first used, so CreateGenerator always finds laengeDezFormat
    ''' already set. LAENGE_DEC gives the number of decimal places, and zero or negative values fall
    ''' back to one place.
    ''' </summary>
    Shared Sub New()
        ' The option is read only here, so later changes of LAENGE_DEC do not reach this type,
        ' because the result sits in a shared read-only field.
        Dim dec As Integer = C_ObneZoGenDLL.OptionenGetNumber("LAENGE_DEC")
        ' Example: LAENGE_DEC = 3 gives "0.000", while LAENGE_DEC = 0 or -2 gives "0.0". The
        ' leading 0 always keeps at least one integer digit in the displayed length.
        laengeDezFormat = "0." & New String("0"c, If(dec > 0, dec, 1))
    End Sub

    ''' <summary>
    ''' Private, so instances come only from the factory lambda that CreateGenerator passes to
    ''' BuildAs. That lambda forwards the module name, the main table and the full column
    ''' dictionary.
    ''' </summary>
    Private Sub New(moduleName As String, mainTable As String, columns As Dictionary(Of Integer, GenColumn))
        MyBase.New(moduleName, mainTable, columns)
    End Sub

    ''' <summary>
    ''' Returns the FROM and WHERE parts of the main query as a pair. The WHERE part starts from the
    ''' ACL filter for pId_ACL and then always gets exactly one IST_VORLAGE condition, so templates
    ''' and normal orders never appear in the same list.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        Dim fromStr As String = GetFromSQL(0, BaseTable)
        ' This may be an empty string. In that case the IST_VORLAGE condition below becomes the
        ' whole WHERE clause, with no leading AND.
        Dim whereStr As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        ' Only this exact tag selects templates. Any other tag, including an empty one, falls to
        ' the Else branch and lists normal orders.
        If pNodeTag = "TRANS_AUF_VORLAGE" Then
            ' ISNULL maps a NULL flag to 0, so rows without a value count as normal orders and are
            ' never listed as templates. Example: an ACL filter X gives "X AND
            ' ISNULL(TRANSPORTAUFTRAG.IST_VORLAGE,0) =1", and an empty filter gives only the
            ' condition.
            whereStr = whereStr & If(whereStr = "", "", " AND ") & " ISNULL(TRANSPORTAUFTRAG.IST_VORLAGE,0) =1"
        Else
            whereStr = whereStr & If(whereStr = "", "", " AND ") & " ISNULL(TRANSPORTAUFTRAG.IST_VORLAGE,0) =0"
        End If
        Return (fromStr, whereStr)
    End Function

    ''' <summary>
    ''' The tag is not consulted, so template lists and normal lists start with the same seven
    ''' columns.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' The ids refer to columns registered in CreateGenerator: NUMMER, NUMMER_EXTERN,
        ' DATUM_VON, DATUM_BIS, the ADR_LIEFERANT short name, MENGE and the T_ME short code.
        Return New List(Of Integer) From {2, 3, 4, 5, 6, 13, 14}
    End Function

    ''' <summary>
    ''' Registers the columns in the order written. The integer ids are the keys used by
    ''' GetDefaultColumnIds, GetPreviewConfig and every DependsOn call, so renumbering a column
    ''' breaks those references. Gaps in the numbering, such as 21 or 33, are allowed.
    ''' </summary>
    Public Shared Function CreateGenerator() As GenModule
        ' All join conditions below attach to the main table by its plain name TRANSPORTAUFTRAG.
        ' Self-joins of that table therefore use the aliases SUBTRANSPORT, M, O, S, O2, S2 and
        ' TA_GROUP.
        Dim builder = New ModuleBuilder("BRIRIVO_TO", "TRANSPORTAUFTRAG")

        ' Each caption group is created once and passed by reference to many columns. The main
        ' block uses group2420, and the free-field columns 301 to 335 use group4329.
        Dim group2420 = StringsColumn.Group("2420")
        Dim group4329 = StringsColumn.Group("4329")


        ' Column 1 uses the fixed caption "ID" rather than localized ids, and an integer format.
        builder.AddColumn(1, "TRANSPORTAUFTRAG.ID") _
        .WithCaption("ID") _
        .WithFormat("0") _
        .WithCaptionGroup(group2420).Build()

        ' Hauptdaten des transportauftrags
        builder.AddColumn(2, "TRANSPORTAUFTRAG.NUMMER") _
            .WithLocStringIds("2192") _
            .WithCaptionGroup(group2420).Build()

        builder.AddColumn(3, "TRANSPORTAUFTRAG.NUMMER_EXTERN") _
            .WithLocStringIds("2193") _
            .WithCaptionGroup(group2420).Build()

        ' Date-only format, so any time part stored in DATUM_VON is not shown. Column 200 derives
        ' the ISO week from the same field.
        builder.AddColumn(4, "TRANSPORTAUFTRAG.DATUM_VON") _
            .WithLocStringIds("2206") _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(group2420).Build()

        ' Date-only like column 4. Column 201 shows the ISO week of this field.
        builder.AddColumn(5, "TRANSPORTAUFTRAG.DATUM_BIS") _
            .WithLocStringIds("2207") _
            .WithFormat("dd.MM.yyyy") _
            .WithCaptionGroup(group2420).Build()

        ' Each address role joins the same ADR table under its own alias, such as ADR_LIEFERANT
        ' here. Several roles can then be read in one row without name clashes, and each alias
        ' must stay unique when a role is added.
        builder.AddColumn(6, "ADR_LIEFERANT.KURZBEZEICHNUNG") _
            .WithLocStringIds("2201") _
            .WithCaptionGroup(group2420) _
            .WithJoin("LEFT JOIN ADR ADR_LIEFERANT On ADR_LIEFERANT.ID = TRANSPORTAUFTRAG.ID_ADR_LIEFERANT").Build()

        ' Needs the ADR_LIEFERANT alias from column 6's join, hence DependsOn(6). It pairs the
        ' role's caption id with 721, the same pattern used by the other NUMMER columns of address
        ' roles.
        builder.AddColumn(7, "ADR_LIEFERANT.NUMMER") _
            .WithLocStringIds("2201", "721") _
            .WithCaptionGroup(group2420) _
            .DependsOn(6).Build()

        ' ADR_EINKAUFER has only this short-name column, and no NUMMER column follows it, unlike
        ' most other ADR roles.
        builder.AddColumn(8, "ADR_EINKAUFER.KURZBEZEICHNUNG") _
            .WithLocStringIds("2200") _
            .WithCaptionGroup(group2420) _
            .WithJoin("LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = TRANSPORTAUFTRAG.ID_ADR_EINKAUFER").Build()

        ' Joins ADR as ADR_TRANSPORTER through ID_ADR_TRANSPORTER. Column 10 reads NUMMER from
        ' this alias.
        builder.AddColumn(9, "ADR_TRANSPORTER.KURZBEZEICHNUNG") _
            .WithLocStringIds("2199") _
            .WithCaptionGroup(group2420) _
            .WithJoin("LEFT JOIN ADR ADR_TRANSPORTER On ADR_TRANSPORTER.ID = TRANSPORTAUFTRAG.ID_ADR_TRANSPORTER").Build()

        ' Depends on column 9, which supplies the ADR_TRANSPORTER alias.
        builder.AddColumn(10, "ADR_TRANSPORTER.NUMMER") _
            .WithLocStringIds("2199", "721") _
            .WithCaptionGroup(group2420) _
            .DependsOn(9).Build()

        ' Joins ADR as ADR_LIEFERUNG. Column 12 depends on this join for its NUMMER.
        builder.AddColumn(11, "ADR_LIEFERUNG.KURZBEZEICHNUNG") _
            .WithLocStringIds("2205") _
            .WithCaptionGroup(group2420) _
            .WithJoin("LEFT JOIN ADR ADR_LIEFERUNG On ADR_LIEFERUNG.ID = TRANSPORTAUFTRAG.ID_ADR_LIEFERUNG").Build()

        ' Depends on column 11 for the ADR_LIEFERUNG alias.
        builder.AddColumn(12, "ADR_LIEFERUNG.NUMMER") _
            .WithLocStringIds("2205", "721") _
            .WithCaptionGroup(group2420) _
            .DependsOn(11).Build()

        ' Quantity with three fixed decimals. Its unit is the T_ME short code of column 14.
        builder.AddColumn(13, "TRANSPORTAUFTRAG.MENGE") _
            .WithLocStringIds("2213") _
            .WithFormat("0.000") _
            .WithCaptionGroup(group2420).Build()

        ' T_ME is joined here under its own name. Column 210 joins the same table again as T_ME_RM
        ' for the unit of the remaining quantity, so the two aliases must stay distinct.
        builder.AddColumn(14, "T_ME.KURZ") _
            .WithLocStringIds("511") _
            .WithCaptionGroup(group2420) _
            .WithJoin("LEFT JOIN T_ME On T_ME.ID = TRANSPORTAUFTRAG.ID_T_ME").Build()

        ' T_GKL, T_HOLZSORTE and T_HOLZART are each joined only once in this module, so they use
        ' their table names without an alias.
        builder.AddColumn(15, "T_GKL.KURZ") _
            .WithLocStringIds("495") _
            .WithCaptionGroup(group2420) _
            .WithJoin("LEFT JOIN T_GKL On T_GKL.ID = TRANSPORTAUFTRAG.ID_T_GKL").Build()

        builder.AddColumn(16, "T_HOLZSORTE.KURZ") _
            .WithLocStringIds("2211") _
            .WithCaptionGroup(group2420) _
            .WithJoin("LEFT JOIN T_HOLZSORTE On T_HOLZSORTE.ID = TRANSPORTAUFTRAG.ID_T_HOLZSORTE").Build()

        builder.AddColumn(17, "T_HOLZART.KURZ") _
            .WithLocStringIds("487") _
            .WithCaptionGroup(group2420) _
            .WithJoin("LEFT JOIN T_HOLZART On T_HOLZART.ID = TRANSPORTAUFTRAG.ID_T_HOLZART").Build()

        ' The derived table keeps, per order, the JALVEVIA status rows whose Status_Date equals the
        ' latest date. Status 40 is excluded in both the inner MAX and the outer join, so the
        ' maximum is taken over the same set that is matched. If an order has only status-40
        ' entries, the INNER JOINs drop it and the column is NULL.
        builder.AddColumn(18, "TRANSPORTAUFTRAG_STATUS.STATUS_GER") _
            .WithLocStringIds("2249") _
            .WithCaptionGroup(group2420) _
            .WithJoin("LEFT JOIN ( SELECT TRANSPORTAUFTRAG.ID ,LAST_STATUS.DATUM AS ST_DAT, T_JALVEVIA_STATUS.LANG STATUS_GER FROM TRANSPORTAUFTRAG LEFT JOIN JALVEVIA_FILE FF_STATUS ON FF_STATUS.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID LEFT JOIN JALVEVIA_TRANSPORT_ORDER FTO_STATUS ON FTO_STATUS.ID_JALVEVIA_FILE = FF_STATUS.ID INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = FTO_STATUS.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40 INNER JOIN ( SELECT TRANSPORTAUFTRAG.ID ,MAX( T.Status_Date ) AS DATUM FROM TRANSPORTAUFTRAG LEFT JOIN JALVEVIA_FILE F ON F.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID LEFT JOIN JALVEVIA_TRANSPORT_ORDER T ON T.ID_JALVEVIA_FILE = F.ID INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = T.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40 GROUP BY TRANSPORTAUFTRAG.ID) LAST_STATUS ON LAST_STATUS.ID = TRANSPORTAUFTRAG.ID AND LAST_STATUS.DATUM = FTO_STATUS.Status_Date ) TRANSPORTAUFTRAG_STATUS On TRANSPORTAUFTRAG_STATUS.ID = TRANSPORTAUFTRAG.ID").Build()

        ' Joins VERTRAG_KOPF under its plain name. Column 32 reads T_LIEFERART through this alias,
        ' and columns 90 and 91 join the same table under other aliases.
        builder.AddColumn(19, "VERTRAG_KOPF.NUMMER") _
            .WithLocStringIds("2194") _
            .WithCaptionGroup(group2420) _
            .WithJoin("LEFT JOIN VERTRAG_KOPF On VERTRAG_KOPF.ID = TRANSPORTAUFTRAG.ID_VERTRAG_KOPF").Build()

        ' ST_DAT exists only in the derived table that column 18 joins, so this column needs 18.
        ' It shows the chosen status date with time in 24-hour form.
        builder.AddColumn(20, "TRANSPORTAUFTRAG_STATUS.ST_DAT") _
            .WithLocStringIds("2250") _
            .WithFormat("dd.MM.yyyy HH:mm:ss") _
            .WithCaptionGroup(group2420) _
            .DependsOn(18).Build()

        ' Join-only column: the empty expression adds no output value. Column 37 depends on it to
        ' read T_TRANSPORTMITTEL.
        builder.AddColumn(22, "") _
            .WithJoin("LEFT JOIN T_TRANSPORTMITTEL On T_TRANSPORTMITTEL.ID = TRANSPORTAUFTRAG.ID_T_TRANSPORTMITTEL").Build()

        ' For each order, lists the trimmed NUMMER of every order with the same GUID_GROUPING,
        ' including the order itself, separated by comma and space. FOR XML PATH('') joins the
        ' rows into one string, and STUFF(...,1,2,'') removes the leading separator. Example:
        ' members A1 and B2 give ", A1, B2", then "A1, B2". A NULL GUID_GROUPING matches no row,
        ' so the value is NULL.
        builder.AddColumn(23, "TA_LADUNG_XML.TA_GROUP") _
            .WithLocStringIds("4270") _
            .WithJoin("LEFT JOIN ( SELECT M.ID, STUFF((
                        SELECT ', ' + LTRIM(RTRIM(TA_GROUP.NUMMER))
                        FROM TRANSPORTAUFTRAG TA_GROUP
                        WHERE TA_GROUP.GUID_GROUPING = M.GUID_GROUPING
                        FOR XML PATH('')
                    ), 1, 2, '') AS TA_GROUP 
                    FROM TRANSPORTAUFTRAG M  ) TA_LADUNG_XML ON TA_LADUNG_XML.ID = TRANSPORTAUFTRAG.ID ") _
            .WithCaptionGroup(group2420).Build()

        '-- Logistik Zertifikat Begin

        builder.AddColumn(24, "TRANSPORTAUFTRAG_ZERT.PROZENT") _
            .WithLocStringIds("2252") _
            .WithFormat("0") _
            .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikZert) _
            .WithJoin("LEFT JOIN TRANSPORTAUFTRAG_ZERT ON TRANSPORTAUFTRAG_ZERT.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID").Build()

        ' Reads T_ZERT_ART through TRANSPORTAUFTRAG_ZERT, which only column 24's join provides,
        ' hence DependsOn(24).
        builder.AddColumn(25, "T_ZERT_ART.KURZ") _
            .WithLocStringIds("2196") _
            .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikZert) _
            .DependsOn(24) _
            .WithJoin("LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = TRANSPORTAUFTRAG_ZERT.ID_T_ZERT_ART").Build()

        '-- Logistik Zertifikat End

        builder.AddColumn(26, "ADR_SUBLIEFERANT.KURZBEZEICHNUNG") _
            .WithLocStringIds("2202") _
            .WithCaptionGroup(group2420) _
            .WithJoin("LEFT JOIN ADR ADR_SUBLIEFERANT On ADR_SUBLIEFERANT.ID = TRANSPORTAUFTRAG.ID_ADR_SUBLIEFERANT").Build()

        ' Needs the ADR_SUBLIEFERANT alias from column 26.
        builder.AddColumn(27, "ADR_SUBLIEFERANT.NUMMER") _
            .WithLocStringIds("2202", "721") _
            .WithCaptionGroup(group2420) _
            .DependsOn(26).Build()

        ' Joins ADR as ADR_LOGISTIKKOORDINATOR. Column 29 reads its NUMMER.
        builder.AddColumn(28, "ADR_LOGISTIKKOORDINATOR.KURZBEZEICHNUNG") _
            .WithLocStringIds("2203") _
            .WithCaptionGroup(group2420) _
            .WithJoin("LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR On ADR_LOGISTIKKOORDINATOR.ID = TRANSPORTAUFTRAG.ID_ADR_LOGISTIKKOORDINATOR").Build()

        ' Depends on column 28 for the ADR_LOGISTIKKOORDINATOR alias.
        builder.AddColumn(29, "ADR_LOGISTIKKOORDINATOR.NUMMER") _
            .WithLocStringIds("2203", "721") _
            .WithCaptionGroup(group2420) _
            .DependsOn(28).Build()

        ' Joins ADR as ADR_LOGISTIKANSPRECHPARTNER. Column 48 reads its NUMMER through
        ' DependsOn(30).
        builder.AddColumn(30, "ADR_LOGISTIKANSPRECHPARTNER.KURZBEZEICHNUNG") _
            .WithLocStringIds("2204") _
            .WithCaptionGroup(group2420) _
            .WithJoin("LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER On ADR_LOGISTIKANSPRECHPARTNER.ID = TRANSPORTAUFTRAG.ID_ADR_LOGISTIKANSPRECHPARTNER").Build()

        ' ADR_LAGERPLATZ is its own table joined by name, not another alias of ADR, and it shows
        ' LAGERNAME instead of KURZBEZEICHNUNG.
        builder.AddColumn(31, "ADR_LAGERPLATZ.LAGERNAME") _
            .WithLocStringIds("2142") _
            .WithCaptionGroup(group2420) _
            .WithJoin("LEFT JOIN ADR_LAGERPLATZ On ADR_LAGERPLATZ.ID = TRANSPORTAUFTRAG.ID_ADR_LAGERPLATZ").Build()

        ' T_LIEFERART hangs off the contract head rather than the order, so the VERTRAG_KOPF join
        ' of column 19 must be present. An order without ID_VERTRAG_KOPF gets NULL here.
        builder.AddColumn(32, "T_LIEFERART.KURZ") _
            .WithLocStringIds("2195") _
            .WithCaptionGroup(group2420) _
            .DependsOn(19) _
            .WithJoin("LEFT JOIN T_LIEFERART On T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART").Build()


        builder.AddColumn(35, "TRANSPORTAUFTRAG.BEMERKUNG") _
            .WithLocStringIds("2214") _
            .WithCaptionGroup(group2420).Build()

        ' Builds a CASE that shows one of the two strings loaded into colStringUni, depending on
        ' IST_IMMER_BEFAHRBAR. Quotes in the texts are doubled so each stays a valid SQL literal,
        ' for example it's becomes 'it''s'. Only the value 1 picks string 1294, while 0 and NULL
        ' both pick 1295.
        builder.AddColumn(36, "(CASE WHEN TRANSPORTAUFTRAG.IST_IMMER_BEFAHRBAR = 1 THEN '" & Replace(CStr(colStringUni("1294")), "'", "''") & "' ELSE '" & Replace(CStr(colStringUni("1295")), "'", "''") & "' END)") _
            .WithLocStringIds("2208") _
            .WithCaptionGroup(group2420).Build()

        ' Reads T_TRANSPORTMITTEL through the join-only column 22.
        builder.AddColumn(37, "T_TRANSPORTMITTEL.KURZ") _
            .WithLocStringIds("2209") _
            .WithCaptionGroup(group2420) _
            .DependsOn(22).Build()

        ' ACL of the order via ID_ACL. Column 41 reuses this alias, and column 77 joins ACL again
        ' as TRANSPORTAUFTRAG_ACL_ORG for ID_ACL_ORG.
        builder.AddColumn(40, "ACL.KURZ") _
        .WithLocStringIds("90") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN ACL ON ACL.ID = TRANSPORTAUFTRAG.ID_ACL").Build()

        ' LANG of the same ACL row that column 40 joins.
        builder.AddColumn(41, "ACL.LANG") _
        .WithLocStringIds("947") _
        .WithCaptionGroup(group2420) _
        .DependsOn(40).Build()

        ' USERS is joined under different names for ID_USERS here, ID_USERS_ANDERUNG in column 44
        ' and ID_USERS_STORNO in column 46, so all three can be shown together.
        builder.AddColumn(42, "USERS.KURZ") _
        .WithLocStringIds("60") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN USERS ON USERS.ID = TRANSPORTAUFTRAG.ID_USERS").Build()

        builder.AddColumn(43, "TRANSPORTAUFTRAG.DATUM") _
        .WithLocStringIds("62") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithCaptionGroup(group2420).Build()

        ' Alias USERS_AND keeps this join apart from the plain USERS join of column 42.
        builder.AddColumn(44, "USERS_AND.KURZ") _
        .WithLocStringIds("61") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = TRANSPORTAUFTRAG.ID_USERS_ANDERUNG").Build()

        builder.AddColumn(45, "TRANSPORTAUFTRAG.DATUM_ANDERUNG") _
        .WithLocStringIds("63") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithCaptionGroup(group2420).Build()

        ' Hidden when the tag is TRANS_AUF_VORLAGE, the same tag for which GetMainFromWhere lists
        ' only templates. Many later columns carry the same predicate.
        builder.AddColumn(46, "USERS_STORNO.KURZ") _
        .WithLocStringIds("2630") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN USERS USERS_STORNO ON USERS_STORNO.ID = TRANSPORTAUFTRAG.ID_USERS_STORNO") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Date-only storno date, also hidden for the template tag like column 46.
        builder.AddColumn(47, "TRANSPORTAUFTRAG.DATUM_STORNO") _
        .WithLocStringIds("2631") _
        .WithFormat("dd.MM.yyyy") _
        .WithCaptionGroup(group2420) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' BEGIN ===== neue Spalten wegen Division 4 (Holz) Support 8851 ===========================
        builder.AddColumn(48, "ADR_LOGISTIKANSPRECHPARTNER.NUMMER") _
        .WithLocStringIds("2204", "721") _
        .WithCaptionGroup(group2420) _
        .DependsOn(30).Build()
        ' Transportmittelnr
        builder.AddColumn(51, "TRANSPORTAUFTRAG.TRANSPORTMITTEL_NR") _
        .WithLocStringIds("2210") _
        .WithCaptionGroup(group2420).Build()

                ' Bereitsmeldungsnummer
        builder.AddColumn(52, "BEREITSMELDUNG.NUMMER") _
        .WithLocStringIds("2191") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN BEREITSMELDUNG On BEREITSMELDUNG.ID = TRANSPORTAUFTRAG.ID_BEREITSMELDUNG") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Anliefererbestätigungsnummer
        builder.AddColumn(56, "ANLIEFERBESTAETIGUNG.NUMMER") _
        .WithLocStringIds("2270") _
        .WithCaptionGroup(group2420) _
        .DependsOn(80) _
        .WithJoin("LEFT JOIN ANLIEFERBESTAETIGUNG ON ANLIEFERBESTAETIGUNG.ID = ISNULL(SUBTRANSPORT.ID_ANLIEFERBESTAETIGUNG, TRANSPORTAUFTRAG.ID_ANLIEFERBESTAETIGUNG)") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' (Letzte) Versanddatumseintrag
        builder.AddColumn(59, "TRANSPORTAUFTRAG.DATUM_SENDEN") _
        .WithLocStringIds("2454") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithCaptionGroup(group2420) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()
        ' Breitengrad Y aus Geo_Point
        builder.AddColumn(60, "dbo.GetCoordinate_Y(GEO_POSITION.GEO)") _
        .WithLocStringIds("1874") _
        .WithFormat("0f") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = TRANSPORTAUFTRAG.ID_GEO_POSITION").Build()

        ' Längengrad X aus Geo_Point
        builder.AddColumn(61, "dbo.GetCoordinate_X(GEO_POSITION.GEO)") _
        .WithLocStringIds("1875") _
        .WithFormat("0f") _
        .WithCaptionGroup(group2420) _
        .DependsOn(60).Build()

        ' Breitengrad Y aus Geo_Point in DMS
        builder.AddColumn(62, "dbo.GetCoordinate_Y_DMS(GEO_POSITION.GEO)") _
        .WithLocStringIds("1845") _
        .WithCaptionGroup(group2420) _
        .DependsOn(60).Build()

        ' Längengrad X aus Geo_Point in DMS
        builder.AddColumn(63, "dbo.GetCoordinate_X_DMS(GEO_POSITION.GEO)") _
        .WithLocStringIds("1846") _
        .WithCaptionGroup(group2420) _
        .DependsOn(60).Build()
        ' END ===== neue Spalten wegen Division 4 (Holz) Support 8851 ===========================

        ' BEGIN ===== neue Spalten wegen Division 4 (Holz) Support 9195 ===========================
        builder.AddColumn(65, "ADR_ERSTELLER.KURZBEZEICHNUNG") _
        .WithLocStringIds("2642") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN ADR ADR_ERSTELLER ON ADR_ERSTELLER.ID = TRANSPORTAUFTRAG.ID_ADR_ERSTELLER").Build()

        ' Depends on column 65 for the ADR_ERSTELLER alias.
        builder.AddColumn(66, "ADR_ERSTELLER.NUMMER") _
        .WithLocStringIds("2642", "721") _
        .WithCaptionGroup(group2420) _
        .DependsOn(65).Build()

                ' Joins ADR as ADR_FAHRER through ID_ADR_FAHRER. Column 68 reads its NUMMER.
                builder.AddColumn(67, "ADR_FAHRER.KURZBEZEICHNUNG") _
        .WithLocStringIds("2644") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN ADR ADR_FAHRER ON ADR_FAHRER.ID = TRANSPORTAUFTRAG.ID_ADR_FAHRER").Build()

        ' Needs the ADR_FAHRER alias from column 67.
        builder.AddColumn(68, "ADR_FAHRER.NUMMER") _
        .WithLocStringIds("2644", "721") _
        .WithCaptionGroup(group2420) _
        .DependsOn(67).Build()

        ' Joins ADR as ADR_FRACHTZAHLER. Column 70 depends on it.
        builder.AddColumn(69, "ADR_FRACHTZAHLER.KURZBEZEICHNUNG") _
        .WithLocStringIds("2643") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN ADR ADR_FRACHTZAHLER ON ADR_FRACHTZAHLER.ID = TRANSPORTAUFTRAG.ID_ADR_FRACHTZAHLER").Build()

        ' Needs the ADR_FRACHTZAHLER alias from column 69.
        builder.AddColumn(70, "ADR_FRACHTZAHLER.NUMMER") _
        .WithLocStringIds("2643", "721") _
        .WithCaptionGroup(group2420) _
        .DependsOn(69).Build()

        ' Joins ADR as ADR_KUNDE through ID_ADR_KUNDE. Column 72 reads its NUMMER.
        builder.AddColumn(71, "ADR_KUNDE.KURZBEZEICHNUNG") _
        .WithLocStringIds("2198") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN ADR ADR_KUNDE ON ADR_KUNDE.ID = TRANSPORTAUFTRAG.ID_ADR_KUNDE").Build()

        ' Needs the ADR_KUNDE alias from column 71.
        builder.AddColumn(72, "ADR_KUNDE.NUMMER") _
        .WithLocStringIds("2198", "721") _
        .WithCaptionGroup(group2420) _
        .DependsOn(71).Build()
        ' END ===== neue Spalten wegen Division 4 (Holz) Support 9195 ===========================

        ' BEGIN ===== neue Spalten wegen Ladung Support 9830 ===========================
        builder.AddColumn(73, "(CASE WHEN TRANSPORTAUFTRAG.IST_VORFRACHT = 1 THEN '" & Replace(CStr(colStringUni("1294")), "'", "''") & "' ELSE '" & Replace(CStr(colStringUni("1295")), "'", "''") & "' END)") _
        .WithLocStringIds("2212") _
        .WithCaptionGroup(group2420).Build()
        ' END ===== neue Spalten wegen Ladung Support 9830 ===========================

        builder.AddColumn(74, "ADR_ABHOLADRESSE.NUMMER") _
        .WithLocStringIds("2703", "721") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN ADR ADR_ABHOLADRESSE On ADR_ABHOLADRESSE.ID = TRANSPORTAUFTRAG.ID_ADR_ABHOLADRESSE").Build()
        ' The pairing is reversed here: column 74, the NUMMER, carries the ADR_ABHOLADRESSE join,
        ' and the short name depends on it. The address preview card lists this column 75.
        builder.AddColumn(75, "ADR_ABHOLADRESSE.KURZBEZEICHNUNG") _
        .WithLocStringIds("2703") _
        .WithCaptionGroup(group2420) _
        .DependsOn(74).Build()

        ' LIEFERSCHEIN is joined from the delivery-note side through ID_TRANSPORTAUFTRAG, so an
        ' order with several LIEFERSCHEIN rows yields one result row per note when this column is
        ' used. Column 96 instead sums inside a derived table grouped by order.
        builder.AddColumn(76, "LIEFERSCHEIN.NUMMER") _
        .WithLocStringIds("2215") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN LIEFERSCHEIN On LIEFERSCHEIN.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID").Build()

        ' Second ACL alias for ID_ACL_ORG, separate from the ACL join of column 40.
        builder.AddColumn(77, "TRANSPORTAUFTRAG_ACL_ORG.KURZ") _
        .WithLocStringIds("91") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN ACL TRANSPORTAUFTRAG_ACL_ORG ON TRANSPORTAUFTRAG_ACL_ORG.ID = TRANSPORTAUFTRAG.ID_ACL_ORG").Build()

        builder.AddColumn(78, "TRANSPORTAUFTRAG.LIEFERANT_VERTRAG_NR") _
        .WithLocStringIds("3358") _
        .WithCaptionGroup(group2420).Build()

        builder.AddColumn(79, "TRANSPORTAUFTRAG.TRANSPORT_VERTRAG_NR") _
        .WithLocStringIds("3371") _
        .WithCaptionGroup(group2420).Build()

        ' Join-only: SUBTRANSPORT is any order whose ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT
        ' points back to this order. Column 56 depends on it so that the sub-transport's
        ' ID_ANLIEFERBESTAETIGUNG takes precedence over the order's own.
        builder.AddColumn(80, "") _
        .WithJoin("LEFT JOIN TRANSPORTAUFTRAG SUBTRANSPORT ON SUBTRANSPORT.ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT = TRANSPORTAUFTRAG.ID").Build()

        ' M collects every order that is referenced as an original or that references one, and
        ' UNION removes duplicates. O is the row's original, S a sub pointing to it, and O2 and S2
        ' close the loop. Example: order 2 points to order 1. Row 1 has no O and S is 2, so ORIG
        ' is O2 = 1 and SUB is 2. Row 2 has O = 1, so ORIG is 1 and SUB is S2 = 2. Orders outside
        ' M get NULL.
        builder.AddColumn(81, "SUB_TO.TRANSPORTAUFTRAG_ORIG") _
        .WithLocStringIds("3000") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN (SELECT TRANSPORTAUFTRAG.ID ,TRANSPORTAUFTRAG_ORIG = CASE " & _
          "WHEN O.ID IS NOT NULL THEN O.NUMMER WHEN S.ID IS NOT NULL THEN O2.NUMMER END ,TRANSPORTAUFTRAG_SUB  = CASE " & _
          "WHEN S.ID IS NOT NULL THEN S.NUMMER WHEN O.ID IS NOT NULL THEN S2.NUMMER END FROM ( SELECT " & _
          "ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT ID from TRANSPORTAUFTRAG WHERE ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT IS NOT NULL " & _
          "UNION SELECT ID from TRANSPORTAUFTRAG WHERE ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT IS NOT NULL ) M INNER JOIN " & _
          "TRANSPORTAUFTRAG ON TRANSPORTAUFTRAG.ID = M.ID LEFT JOIN TRANSPORTAUFTRAG O  ON O.ID  = TRANSPORTAUFTRAG.ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT LEFT JOIN " & _
          "TRANSPORTAUFTRAG S  ON S.ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT = TRANSPORTAUFTRAG.ID LEFT JOIN TRANSPORTAUFTRAG " & _
          "O2 ON O2.ID = S.ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT LEFT JOIN TRANSPORTAUFTRAG S2 ON S2.ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT = O.ID ) " & _
          "SUB_TO ON SUB_TO.ID = TRANSPORTAUFTRAG.ID").Build()

        ' Second value of the SUB_TO derived table, so it needs column 81's join.
        builder.AddColumn(82, "SUB_TO.TRANSPORTAUFTRAG_SUB") _
        .WithLocStringIds("3001") _
        .WithCaptionGroup(group2420) _
        .DependsOn(81).Build()

        ' EUDR
        builder.AddColumn(84, "") _
        .WithJoin("LEFT JOIN TRANSPORTAUFTRAG_EUDR_KOPF  ON TRANSPORTAUFTRAG_EUDR_KOPF.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID").Build()

        ' Columns 85 to 89 are plain fields stored on TRANSPORTAUFTRAG and need no join. Columns
        ' 90 and 91 resolve contract heads by id instead.
        builder.AddColumn(85, "TRANSPORTAUFTRAG.KUNDE_VERTRAG_NR") _
        .WithLocStringIds("2231") _
        .WithCaptionGroup(group2420).Build()

        builder.AddColumn(86, "TRANSPORTAUFTRAG.DIENSTLEISTER_VERTRAG_NR") _
        .WithLocStringIds("3369") _
        .WithCaptionGroup(group2420).Build()

        builder.AddColumn(87, "TRANSPORTAUFTRAG.BESCHRAENKUNGEN") _
        .WithLocStringIds("3361") _
        .WithCaptionGroup(group2420).Build()

        builder.AddColumn(88, "TRANSPORTAUFTRAG.TRANSPORT_BEDARF_NR") _
        .WithLocStringIds("3362") _
        .WithCaptionGroup(group2420).Build()


        builder.AddColumn(89, "TRANSPORTAUFTRAG.LIEFERANT_PROJEKT_NR") _
        .WithLocStringIds("3363") _
        .WithCaptionGroup(group2420).Build()


        ' VERTRAG_KOPF joined a second time as VERTRAG_KUNDE through ID_VERTRAG_KOPF_KUNDE. The
        ' alias keeps it apart from the join of column 19.
        builder.AddColumn(90, "VERTRAG_KUNDE.NUMMER") _
        .WithLocStringIds("3364") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN VERTRAG_KOPF VERTRAG_KUNDE On VERTRAG_KUNDE.ID = TRANSPORTAUFTRAG.ID_VERTRAG_KOPF_KUNDE").Build()

        ' Third alias of VERTRAG_KOPF, this time through ID_VERTRAG_KOPF_TRANSPORT.
        builder.AddColumn(91, "VERTRAG_TRANSPORT.NUMMER") _
        .WithLocStringIds("3370") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN VERTRAG_KOPF VERTRAG_TRANSPORT On VERTRAG_TRANSPORT.ID = TRANSPORTAUFTRAG.ID_VERTRAG_KOPF_TRANSPORT").Build()

        ' Joins AUFTRAG_KOPF through ID_AUFTRAG_KOPF. Column 93 reads NAME from the same row.
        builder.AddColumn(92, "AUFTRAG_KOPF.NUMMER") _
        .WithLocStringIds("2094") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN AUFTRAG_KOPF On AUFTRAG_KOPF.ID = TRANSPORTAUFTRAG.ID_AUFTRAG_KOPF").Build()

        ' Depends on column 92 for the AUFTRAG_KOPF join.
        builder.AddColumn(93, "AUFTRAG_KOPF.NAME") _
        .WithLocStringIds("2095") _
        .WithCaptionGroup(group2420) _
        .DependsOn(92).Build()


        ' BEGIN JALVEVIA -----------------------
        builder.AddColumn(94, "") _
        .WithJoin("LEFT JOIN JALVEVIA_APP_KONFIG_KOPF ON JALVEVIA_APP_KONFIG_KOPF.ID = TRANSPORTAUFTRAG.ID_JALVEVIA_APP_KONFIG_KOPF").Build()

        ' Reaches MODELS through JALVEVIA_APP_KONFIG_KOPF, which only the join-only column 94 provides.
        builder.AddColumn(95, "MODELS_APP_KONFIG.NAME") _
        .WithLocStringIds("3896") _
        .WithCaptionGroup(group2420) _
        .DependsOn(94) _
        .WithJoin("LEFT JOIN MODELS MODELS_APP_KONFIG on MODELS_APP_KONFIG.ID = JALVEVIA_APP_KONFIG_KOPF.ID_MODELS").Build()
        ' END JALVEVIA --------------------

        builder.AddColumn(96, "LI_SUM.MENGE") _
        .WithLocStringIds("3359") _
        .WithFormat("0.000") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_Lieferschei) _
        .WithJoin("LEFT JOIN ( SELECT SUM(MENGE) As MENGE ,ID_TRANSPORTAUFTRAG FROM LIEFERSCHEIN WHERE LIEFERSCHEIN.IST_VORFRACHT = 0 AND LIEFERSCHEIN.DATUM_STORNO IS NULL GROUP BY ID_TRANSPORTAUFTRAG) LI_SUM On LI_SUM.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID").Build()

        ' Takes RESTMENGE from the LIEFERSCHEIN rows whose DATUM_LIEFERSCHEIN equals the latest
        ' one of their order, and the inner query skips notes without an order. Unlike column 96,
        ' no filter on IST_VORFRACHT or DATUM_STORNO applies. An order without notes gets NULL.
        builder.AddColumn(97, "LI_LAST.RESTMENGE") _
        .WithLocStringIds("3360") _
        .WithFormat("0.000") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_Lieferschei) _
        .WithJoin("LEFT JOIN ( SELECT T.ID_TRANSPORTAUFTRAG,T.RESTMENGE FROM LIEFERSCHEIN T INNER JOIN ( SELECT ID_TRANSPORTAUFTRAG,MAX(DATUM_LIEFERSCHEIN) as LAST_LIEFER_DATUM FROM LIEFERSCHEIN WHERE ID_TRANSPORTAUFTRAG IS NOT NULL GROUP BY ID_TRANSPORTAUFTRAG) L ON L.ID_TRANSPORTAUFTRAG = T.ID_TRANSPORTAUFTRAG and L.LAST_LIEFER_DATUM = T.DATUM_LIEFERSCHEIN ) LI_LAST on LI_LAST.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID").Build()


        ' BEGIN JALVEVIA -----------------------
        builder.AddColumn(98, "") _
        .WithJoin("LEFT JOIN JALVEVIA_FILE ON JALVEVIA_FILE.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID").Build()

        ' Needs JALVEVIA_FILE from column 98. Together they yield one row per JALVEVIA file and transport
        ' order, which is why the status dates 151–165 are aggregated.
        builder.AddColumn(99, "") _
        .DependsOn(98).WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER ON JALVEVIA_TRANSPORT_ORDER.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID").Build()

        ' OUTER APPLY with TOP 1 ordered by Status_Date desc picks a single JALVEVIA transport order
        ' per order. The address joins 101–112 therefore attach to one order only and do not
        ' multiply rows. JALVEVIA_DATA is NULL when the order has no JALVEVIA data, and so are those
        ' columns.
        builder.AddColumn(100, "") _
        .WithJoin("OUTER APPLY (SELECT TOP 1 JALVEVIA.ID FROM dbo.JALVEVIA_TRANSPORT_ORDER JALVEVIA LEFT JOIN dbo.JALVEVIA_FILE FF ON JALVEVIA.ID_JALVEVIA_FILE = FF.ID WHERE FF.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID ORDER BY JALVEVIA.Status_Date desc) JALVEVIA_DATA").Build()

        ' ID_T_JALVEVIA_ADRESS_TYP selects the role, running 1 to 12 across columns 101–112.
        ' Addressname wins when present, otherwise FirstName + ' ' + Surname is used, where either
        ' part may be missing; both missing gives a single space.
        builder.AddColumn(101, "ISNULL(JALVEVIA_KUNDE.Addressname, ISNULL(JALVEVIA_KUNDE.FirstName,'') + ' ' + ISNULL(JALVEVIA_KUNDE.Surname,''))") _
        .WithLocStringIds("2198") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_KUNDE ON JALVEVIA_DATA.ID = JALVEVIA_KUNDE.ID_JALVEVIA_TRANSPORT_ORDER AND JALVEVIA_KUNDE.ID_T_JALVEVIA_ADRESS_TYP = 1") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Address type 2 from the single transport order chosen by column 100. It shares caption
        ' id 2200 with column 8 and, like every column in this JALVEVIA group, sets
        ' ForceAddSuffix.
        builder.AddColumn(102, "ISNULL(JALVEVIA_EINKAUFER.Addressname, ISNULL(JALVEVIA_EINKAUFER.FirstName,'') + ' ' + ISNULL(JALVEVIA_EINKAUFER.Surname,''))") _
        .WithLocStringIds("2200") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_EINKAUFER ON JALVEVIA_DATA.ID = JALVEVIA_EINKAUFER.ID_JALVEVIA_TRANSPORT_ORDER AND JALVEVIA_EINKAUFER.ID_T_JALVEVIA_ADRESS_TYP = 2") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Address type 3. It shares caption id 2201 with the ADR_LIEFERANT column 6.
        builder.AddColumn(103, "ISNULL(JALVEVIA_LIEFERANT.Addressname, ISNULL(JALVEVIA_LIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERANT.Surname,''))") _
        .WithLocStringIds("2201") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERANT.ID_JALVEVIA_TRANSPORT_ORDER AND JALVEVIA_LIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 3") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Address type 4. It shares caption id 2202 with column 26.
        builder.AddColumn(104, "ISNULL(JALVEVIA_SUBLIEFERANT.Addressname, ISNULL(JALVEVIA_SUBLIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_SUBLIEFERANT.Surname,''))") _
        .WithLocStringIds("2202") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_SUBLIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_SUBLIEFERANT.ID_JALVEVIA_TRANSPORT_ORDER AND JALVEVIA_SUBLIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 4") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Address type 5. It shares caption id 2642 with column 65.
        builder.AddColumn(105, "ISNULL(JALVEVIA_ERSTELLER.Addressname, ISNULL(JALVEVIA_ERSTELLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ERSTELLER.Surname,''))") _
        .WithLocStringIds("2642") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ERSTELLER ON JALVEVIA_DATA.ID = JALVEVIA_ERSTELLER.ID_JALVEVIA_TRANSPORT_ORDER AND JALVEVIA_ERSTELLER.ID_T_JALVEVIA_ADRESS_TYP = 5") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Address type 6. It shares caption id 2199 with column 9.
        builder.AddColumn(106, "ISNULL(JALVEVIA_TRANSPORTER.Addressname, ISNULL(JALVEVIA_TRANSPORTER.FirstName,'') + ' ' + ISNULL(JALVEVIA_TRANSPORTER.Surname,''))") _
        .WithLocStringIds("2199") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_TRANSPORTER ON JALVEVIA_DATA.ID = JALVEVIA_TRANSPORTER.ID_JALVEVIA_TRANSPORT_ORDER AND JALVEVIA_TRANSPORTER.ID_T_JALVEVIA_ADRESS_TYP = 6") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Address type 7. It shares caption id 2644 with column 67.
        builder.AddColumn(107, "ISNULL(JALVEVIA_FAHRER.Addressname, ISNULL(JALVEVIA_FAHRER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FAHRER.Surname,''))") _
        .WithLocStringIds("2644") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FAHRER ON JALVEVIA_DATA.ID = JALVEVIA_FAHRER.ID_JALVEVIA_TRANSPORT_ORDER AND JALVEVIA_FAHRER.ID_T_JALVEVIA_ADRESS_TYP = 7") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Address type 8. It shares caption id 2703 with columns 74 and 75.
        builder.AddColumn(108, "ISNULL(JALVEVIA_ABHOLUNG.Addressname, ISNULL(JALVEVIA_ABHOLUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_ABHOLUNG.Surname,''))") _
        .WithLocStringIds("2703") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ABHOLUNG ON JALVEVIA_DATA.ID = JALVEVIA_ABHOLUNG.ID_JALVEVIA_TRANSPORT_ORDER AND JALVEVIA_ABHOLUNG.ID_T_JALVEVIA_ADRESS_TYP = 8") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Address type 9. It shares caption id 2203 with column 28.
        builder.AddColumn(109, "ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Addressname, ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.FirstName,'') + ' ' + ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Surname,''))") _
        .WithLocStringIds("2203") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LOGISTIKKOORDINATOR ON JALVEVIA_DATA.ID = JALVEVIA_LOGISTIKKOORDINATOR.ID_JALVEVIA_TRANSPORT_ORDER AND JALVEVIA_LOGISTIKKOORDINATOR.ID_T_JALVEVIA_ADRESS_TYP = 9") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Address type 10. It shares caption id 2204 with column 30.
        builder.AddColumn(110, "ISNULL(JALVEVIA_ANSPRECHPARTNER.Addressname, ISNULL(JALVEVIA_ANSPRECHPARTNER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ANSPRECHPARTNER.Surname,''))") _
        .WithLocStringIds("2204") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ANSPRECHPARTNER ON JALVEVIA_DATA.ID = JALVEVIA_ANSPRECHPARTNER.ID_JALVEVIA_TRANSPORT_ORDER AND JALVEVIA_ANSPRECHPARTNER.ID_T_JALVEVIA_ADRESS_TYP = 10") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Address type 11. It shares caption id 2643 with column 69.
        builder.AddColumn(111, "ISNULL(JALVEVIA_FRACHTZAHLER.Addressname, ISNULL(JALVEVIA_FRACHTZAHLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FRACHTZAHLER.Surname,''))") _
        .WithLocStringIds("2643") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FRACHTZAHLER ON JALVEVIA_DATA.ID = JALVEVIA_FRACHTZAHLER.ID_JALVEVIA_TRANSPORT_ORDER AND JALVEVIA_FRACHTZAHLER.ID_T_JALVEVIA_ADRESS_TYP = 11") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Address type 12, the last of the series. It shares caption id 2205 with column 11.
        builder.AddColumn(112, "ISNULL(JALVEVIA_LIEFERUNG.Addressname, ISNULL(JALVEVIA_LIEFERUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERUNG.Surname,''))") _
        .WithLocStringIds("2205") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(100) _
        .WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERUNG ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERUNG.ID_JALVEVIA_TRANSPORT_ORDER AND JALVEVIA_LIEFERUNG.ID_T_JALVEVIA_ADRESS_TYP = 12") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' JALVEVIA10 matches the same transport order row only when its status is 10, so each row
        ' carries that date or NULL. MAX then keeps the latest of these dates over the rows
        ' produced by joins 98 and 99. Columns 152–165 repeat this for the other status values.
        builder.AddColumn(151, "JALVEVIA10.Status_Date") _
        .WithLocStringIds("3256") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA10 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA10.ID AND JALVEVIA10.ID_T_JALVEVIA_STATUS=10") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(152, "JALVEVIA20.Status_Date") _
        .WithLocStringIds("3257") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA20 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA20.ID AND JALVEVIA20.ID_T_JALVEVIA_STATUS=20") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(153, "JALVEVIA30.Status_Date") _
        .WithLocStringIds("3258") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA30 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA30.ID AND JALVEVIA30.ID_T_JALVEVIA_STATUS=30") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Status 40 gets its own date column here, even though the derived table of column 18
        ' leaves that status out.
        builder.AddColumn(154, "JALVEVIA40.Status_Date") _
        .WithLocStringIds("3259") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA40 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA40.ID AND JALVEVIA40.ID_T_JALVEVIA_STATUS=40") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(155, "JALVEVIA50.Status_Date") _
        .WithLocStringIds("3260") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA50 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA50.ID AND JALVEVIA50.ID_T_JALVEVIA_STATUS=50") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(156, "JALVEVIA60.Status_Date") _
        .WithLocStringIds("3261") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA60 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA60.ID AND JALVEVIA60.ID_T_JALVEVIA_STATUS=60") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(157, "JALVEVIA70.Status_Date") _
        .WithLocStringIds("3262") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA70 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA70.ID AND JALVEVIA70.ID_T_JALVEVIA_STATUS=70") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(158, "JALVEVIA80.Status_Date") _
        .WithLocStringIds("3263") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA80 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA80.ID AND JALVEVIA80.ID_T_JALVEVIA_STATUS=80") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(159, "JALVEVIA90.Status_Date") _
        .WithLocStringIds("3264") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA90 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA90.ID AND JALVEVIA90.ID_T_JALVEVIA_STATUS=90") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(160, "JALVEVIA100.Status_Date") _
        .WithLocStringIds("3265") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA100 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA100.ID AND JALVEVIA100.ID_T_JALVEVIA_STATUS=100") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(161, "JALVEVIA110.Status_Date") _
        .WithLocStringIds("3266") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA110 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA110.ID AND JALVEVIA110.ID_T_JALVEVIA_STATUS=110") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(162, "JALVEVIA120.Status_Date") _
        .WithLocStringIds("3267") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA120 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA120.ID AND JALVEVIA120.ID_T_JALVEVIA_STATUS=120") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(163, "JALVEVIA130.Status_Date") _
        .WithLocStringIds("3268") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA130 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA130.ID AND JALVEVIA130.ID_T_JALVEVIA_STATUS=130") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(164, "JALVEVIA140.Status_Date") _
        .WithLocStringIds("3269") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA140 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA140.ID AND JALVEVIA140.ID_T_JALVEVIA_STATUS=140") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Last of the per-status columns. Each status needs its own alias such as JALVEVIA150
        ' because all these joins can run in one query, so adding a status means adding a new id,
        ' alias and caption.
        builder.AddColumn(165, "JALVEVIA150.Status_Date") _
        .WithLocStringIds("3270") _
        .WithFormat("dd.MM.yyyy hh:mi:ss") _
        .WithAggregate("MAX") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA) _
        .ForceAddSuffix() _
        .DependsOn(99) _
        .WithJoin("LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA150 ON JALVEVIA_TRANSPORT_ORDER.ID = JALVEVIA150.ID AND JALVEVIA150.ID_T_JALVEVIA_STATUS=150") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        '************ ab hier EUDR ************** NEU ab hier ************************************
        builder.AddColumn(180, "") _
            .WithJoin("LEFT JOIN EUDR_KOPF ON EUDR_KOPF.ID = TRANSPORTAUFTRAG_EUDR_KOPF.ID_EUDR_KOPF").DependsOn(84).Build()

        ' EUDR_KOPF arrives through two join-only columns in sequence: 84 joins
        ' TRANSPORTAUFTRAG_EUDR_KOPF and 180 joins EUDR_KOPF through it. Columns 181 to 183 name
        ' only 180, which in turn names 84.
        builder.AddColumn(181, "EUDR_KOPF.REFERENZNUMMER") _
        .WithLocStringIds("4599") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_Eudr) _
        .DependsOn(180).Build()

        ' Same EUDR_KOPF row as column 181, so it also depends on 180.
        builder.AddColumn(182, "EUDR_KOPF.VERIFIZIERUNGSNUMMER") _
        .WithLocStringIds("4600") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_Eudr) _
        .DependsOn(180).Build()

        ' NAME of the EUDR_KOPF row joined by column 180.
        builder.AddColumn(183, "EUDR_KOPF.NAME") _
        .WithLocStringIds("4605") _
        .WithCaptionGroup(C_Gen_Groups.GrUni_Eudr) _
        .DependsOn(180).Build()

        ' ========== Begin neue Spalten 23.11.22

        builder.AddColumn(200, "datepart(iso_week, TRANSPORTAUFTRAG.DATUM_VON)") _
        .WithLocStringIds("2206", "4425") _
        .WithFormat("0") _
        .WithCaptionGroup(group2420) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' ISO week of DATUM_BIS. datepart(iso_week) yields 1 to 53, and dates in early January can
        ' fall into week 52 or 53 of the previous year. Format "0" shows the plain integer.
        builder.AddColumn(201, "datepart(iso_week, TRANSPORTAUFTRAG.DATUM_BIS)") _
        .WithLocStringIds("2207", "4425") _
        .WithFormat("0") _
        .WithCaptionGroup(group2420) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' ISO week of DATUM_AUSSTELLUNG, a field this module shows nowhere else.
        builder.AddColumn(202, "datepart(iso_week, TRANSPORTAUFTRAG.DATUM_AUSSTELLUNG)") _
        .WithLocStringIds("3608", "4425") _
        .WithFormat("0") _
        .WithCaptionGroup(group2420) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' T_STKL is joined only here, so no alias is needed. The column is hidden for the template
        ' tag.
        builder.AddColumn(203, "T_STKL.KURZ") _
        .WithLocStringIds("499") _
        .WithCaptionGroup(group2420) _
        .WithJoin("LEFT JOIN T_STKL On T_STKL.ID = TRANSPORTAUFTRAG.ID_T_STKL") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

		' The format comes from laengeDezFormat, so the number of decimals follows the LAENGE_DEC
		' option read once in the shared constructor.
		builder.AddColumn(204, "TRANSPORTAUFTRAG.LAENGE") _
		.WithLocStringIds("4588") _
		.WithFormat(laengeDezFormat) _
		.WithCaptionGroup(group2420) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

		' Date-only format, so any time part of DATUM_FREIGABE is not shown.
		builder.AddColumn(205, "TRANSPORTAUFTRAG.DATUM_FREIGABE") _
		.WithLocStringIds("3020") _
		.WithFormat("dd.MM.yyyy") _
		.WithCaptionGroup(group2420) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

		' Date-only format for DATUM_ABGESCHLOSSEN, hidden for the template tag like the other
		' columns of this block.
		builder.AddColumn(206, "TRANSPORTAUFTRAG.DATUM_ABGESCHLOSSEN") _
		.WithLocStringIds("2669") _
		.WithFormat("dd.MM.yyyy") _
		.WithCaptionGroup(group2420) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build() 

		builder.AddColumn(207, "TRANSPORTAUFTRAG.LAGER_ZU_ABGANG") _
		.WithLocStringIds("2544") _
		.WithFormat("0x") _
		.WithCaptionGroup(group2420) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

		builder.AddColumn(208, "TRANSPORTAUFTRAG.LAGERBEZEICHNUNG") _
		.WithLocStringIds("2543") _
		.WithCaptionGroup(group2420) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

		' RESTMENGE stored on the order itself, which is separate from column 97, where RESTMENGE
		' comes from the latest LIEFERSCHEIN. Its unit is column 210.
		builder.AddColumn(209, "TRANSPORTAUFTRAG.RESTMENGE") _
		.WithLocStringIds("2224") _
		.WithFormat("0.000") _
		.WithCaptionGroup(group2420) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

		' Second T_ME alias for ID_T_ME_RM, so it does not clash with the T_ME join of column 14.
		builder.AddColumn(210, "T_ME_RM.KURZ") _
		.WithLocStringIds("2225") _
		.WithCaptionGroup(group2420) _
		.WithJoin("LEFT JOIN T_ME T_ME_RM On T_ME_RM.ID = TRANSPORTAUFTRAG.ID_T_ME_RM") _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

		'*** ab hier freie Felder ******************************************************************

        builder.AddColumn(300, "") _
        .WithJoin("LEFT JOIN TRANSPORTAUFTRAG_FREE ON TRANSPORTAUFTRAG_FREE.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID").Build()

		' Freidatum
        builder.AddColumn(301, "TRANSPORTAUFTRAG_FREE.FREIDATUM1") _
		.WithLocStringIds("4925") _
		.WithFormat("dd.MM.yyyy") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Every field read directly from TRANSPORTAUFTRAG_FREE needs the join-only column 300,
        ' hence DependsOn(300) here and on the other date, text, numeric, bit and lookup-key
        ' columns of this block.
        builder.AddColumn(302, "TRANSPORTAUFTRAG_FREE.FREIDATUM2") _
		.WithLocStringIds("4926") _
		.WithFormat("dd.MM.yyyy") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(303, "TRANSPORTAUFTRAG_FREE.FREIDATUM3") _
		.WithLocStringIds("4927") _
		.WithFormat("dd.MM.yyyy") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(304, "TRANSPORTAUFTRAG_FREE.FREIDATUM4") _
		.WithLocStringIds("4928") _
		.WithFormat("dd.MM.yyyy") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(305, "TRANSPORTAUFTRAG_FREE.FREIDATUM5") _
		.WithLocStringIds("4929") _
		.WithFormat("dd.MM.yyyy") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

		' Freitext
        builder.AddColumn(306, "TRANSPORTAUFTRAG_FREE.FREITEXT1") _
		.WithLocStringIds("4930") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Free text slots take no format and show the stored text.
        builder.AddColumn(307, "TRANSPORTAUFTRAG_FREE.FREITEXT2") _
		.WithLocStringIds("4931") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(308, "TRANSPORTAUFTRAG_FREE.FREITEXT3") _
		.WithLocStringIds("4932") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(309, "TRANSPORTAUFTRAG_FREE.FREITEXT4") _
		.WithLocStringIds("4933") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(310, "TRANSPORTAUFTRAG_FREE.FREITEXT5") _
		.WithLocStringIds("4934") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

		' Freinum
        builder.AddColumn(311, "TRANSPORTAUFTRAG_FREE.FREINUM1") _
		.WithLocStringIds("4935") _
		.WithFormat("0.00") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Numeric free fields all use two fixed decimals.
        builder.AddColumn(312, "TRANSPORTAUFTRAG_FREE.FREINUM2") _
		.WithLocStringIds("4936") _
		.WithFormat("0.00") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(313, "TRANSPORTAUFTRAG_FREE.FREINUM3") _
		.WithLocStringIds("4937") _
		.WithFormat("0.00") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(314, "TRANSPORTAUFTRAG_FREE.FREINUM4") _
		.WithLocStringIds("4938") _
		.WithFormat("0.00") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(315, "TRANSPORTAUFTRAG_FREE.FREINUM5") _
		.WithLocStringIds("4939") _
		.WithFormat("0.00") _
		.WithCaptionGroup(group4329) _
		.ForceAddSuffix() _
		.DependsOn(300) _
		.VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Freibit
        builder.AddColumn(316, "TRANSPORTAUFTRAG_FREE.FREIBIT1") _
        .WithLocStringIds("4940") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Bit free fields set no format, unlike the numeric slots.
        builder.AddColumn(317, "TRANSPORTAUFTRAG_FREE.FREIBIT2") _
        .WithLocStringIds("4941") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(318, "TRANSPORTAUFTRAG_FREE.FREIBIT3") _
        .WithLocStringIds("4942") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(319, "TRANSPORTAUFTRAG_FREE.FREIBIT4") _
        .WithLocStringIds("4943") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(320, "TRANSPORTAUFTRAG_FREE.FREIBIT5") _
        .WithLocStringIds("4944") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(300) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Frei Reltables
        builder.AddColumn(321, "T_RELTABLE1.KURZ") _
        .WithLocStringIds("4945", "1070") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(300) _
        .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = TRANSPORTAUFTRAG_FREE.ID_T_RELTABLE1") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Reads the T_RELTABLE1 alias joined by column 321, so it depends on 321 rather than
        ' directly on 300.
        builder.AddColumn(322, "T_RELTABLE1.LANG") _
        .WithLocStringIds("4945", "1071") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(321) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' BESCHREIBUNG of the same T_RELTABLE1 row. It pairs caption 4945 with 2768, while KURZ
        ' and LANG use 1070 and 1071.
        builder.AddColumn(323, "T_RELTABLE1.BESCHREIBUNG") _
        .WithLocStringIds("4945", "2768") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(321) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Second lookup into T_RELTABLE under the alias T_RELTABLE2 through ID_T_RELTABLE2. Each
        ' of the five slots needs its own alias because all of them can be joined in one query.
        builder.AddColumn(324, "T_RELTABLE2.KURZ") _
        .WithLocStringIds("4946", "1070") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(300) _
        .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = TRANSPORTAUFTRAG_FREE.ID_T_RELTABLE2") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()


        ' Depends on column 324 for the T_RELTABLE2 alias.
        builder.AddColumn(325, "T_RELTABLE2.LANG") _
        .WithLocStringIds("4946", "1071") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(324) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(326, "T_RELTABLE2.BESCHREIBUNG") _
        .WithLocStringIds("4946", "2768") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(324) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Third T_RELTABLE slot, joined as T_RELTABLE3 through TRANSPORTAUFTRAG_FREE.
        builder.AddColumn(327, "T_RELTABLE3.KURZ") _
        .WithLocStringIds("4947", "1070") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(300) _
        .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = TRANSPORTAUFTRAG_FREE.ID_T_RELTABLE3") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Depends on column 327 for the T_RELTABLE3 alias.
        builder.AddColumn(328, "T_RELTABLE3.LANG") _
        .WithLocStringIds("4947", "1071") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(327) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(329, "T_RELTABLE3.BESCHREIBUNG") _
        .WithLocStringIds("4947", "2768") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(327) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Fourth slot, joined as T_RELTABLE4.
        builder.AddColumn(330, "T_RELTABLE4.KURZ") _
        .WithLocStringIds("4948", "1070") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(300) _
        .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = TRANSPORTAUFTRAG_FREE.ID_T_RELTABLE4") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Depends on column 330 for the T_RELTABLE4 alias.
        builder.AddColumn(331, "T_RELTABLE4.LANG") _
        .WithLocStringIds("4948", "1071") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(330) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(332, "T_RELTABLE4.BESCHREIBUNG") _
        .WithLocStringIds("4948", "2768") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(330) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' Fifth and last slot, joined as T_RELTABLE5.
        builder.AddColumn(333, "T_RELTABLE5.KURZ") _
        .WithLocStringIds("4949", "1070") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(300) _
        .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = TRANSPORTAUFTRAG_FREE.ID_T_RELTABLE5") _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()


        ' Depends on column 333 for the T_RELTABLE5 alias.
        builder.AddColumn(334, "T_RELTABLE5.LANG") _
        .WithLocStringIds("4949", "1071") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(333) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        builder.AddColumn(335, "T_RELTABLE5.BESCHREIBUNG") _
        .WithLocStringIds("4949", "2768") _
        .WithCaptionGroup(group4329) _
        .ForceAddSuffix() _
        .DependsOn(333) _
        .VisibleWhen(Function(tag) tag <> "TRANS_AUF_VORLAGE").Build()

        ' BuildAs gets a factory, so the builder can create this subclass through its private
        ' constructor, passing the module name, the main table and the dictionary of all columns
        ' registered above.
        Return builder.BuildAs(Of C_Gen_BRIRIVO_TO)(Function(name, table, cols) New C_Gen_BRIRIVO_TO(name, table, cols))

    End Function


    ''' <summary>
    ''' Describes the detail preview as five sections, each with a fallback title, a title
    ''' localization id and the column ids to show, added in this order. pNodeTag is not consulted,
    ''' so template lists get the same layout, although column 56, for example, carries a
    ''' VisibleWhen for the template tag.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        ' Ties the config to this module's ModuleType.
        Dim config As New GenDataPreview.PreviewConfig() With {
            .ModuleType = Me.ModuleType
        }

        ' First field section. It opens with NUMMER and the status text of column 18, followed by
        ' quantity, unit, dates and transport data.
        config.Sections.Add(New GenDataPreview.PreviewSection() With {
            .SectionType = GenDataPreview.PreviewSectionType.Field,
            .Title = "Transport 1$",
            .TitleLocId = 2286,
            .ColumnIds = New List(Of Integer) From {2, 18, 13, 14, 4, 5, 37, 51, 16, 17, 15}
        })
        ' Same fallback title as the first section but a different TitleLocId. The ids mix
        ' external number, delivery-note and confirmation references, the sub-transport pair 81
        ' and 82, contract numbers and the coordinates 60 and 61.
        config.Sections.Add(New GenDataPreview.PreviewSection() With {
            .SectionType = GenDataPreview.PreviewSectionType.Field,
            .Title = "Transport 1$",
            .TitleLocId = 2179,
            .ColumnIds = New List(Of Integer) From {3, 76, 56, 81, 82, 19, 32, 78, 90, 85, 93, 85, 79, 87, 88, 89, 36, 73, 60, 61}
        })
        ' Card section listing the short-name column of each address role. For the pickup address
        ' it lists column 75, which relies on the join of column 74.
        config.Sections.Add(New GenDataPreview.PreviewSection() With {
            .SectionType = GenDataPreview.PreviewSectionType.Card,
            .Title = "Adressen$",
            .TitleLocId = 295,
            .ColumnIds = New List(Of Integer) From {71, 8, 6, 9, 11, 26, 28, 30, 65, 67, 69, 75}
        })
        ' Covers the date, text and numeric free fields 301 to 315 and the KURZ column of each of
        ' the five T_RELTABLE slots. The bit fields 316 to 320 are not listed.
        config.Sections.Add(New GenDataPreview.PreviewSection() With {
            .SectionType = GenDataPreview.PreviewSectionType.Field,
            .Title = "Transport frei$",
            .TitleLocId = 4326,
            .ColumnIds = New List(Of Integer) From {301, 302, 303, 304, 305, 306, 307, 308, 309, 310, 311, 312, 313, 314, 315, 321, 324, 327, 330, 333}
        })
        ' Shows the T_ZERT_ART short code before PROZENT. Both read the TRANSPORTAUFTRAG_ZERT join
        ' of column 24.
        config.Sections.Add(New GenDataPreview.PreviewSection() With {
            .SectionType = GenDataPreview.PreviewSectionType.Card,
            .Title = "Zert$",
            .TitleLocId = 5036,
            .ColumnIds = New List(Of Integer) From {25, 24}
        })

        ' A new config is built on each call, so a caller that changes it does not affect later
        ' calls.
        Return config
    End Function

End Class
