' Builds the column catalogue of the ADR module. The shared Create method feeds a ModuleBuilder
' one numbered column after another. Each column is a SQL select expression plus, where needed, a
' LEFT JOIN text, caption string ids, a caption group, a display format, an aggregate marker and a
' DependsOn link to another column number. When a column's expression reads an alias that another
' column's join introduces, it names that column in DependsOn. Renumbering a column therefore
' means updating every DependsOn that names it. Flag columns become SQL CASE expressions whose two
' literals come from a localized string collection, loaded once into a shared field and escaped by
' SqlText.
Imports WfpLocCore
Imports WfpNGgen.WfpGenComm

Namespace WfpNGgen.JaldeRio


''' <summary>
''' Definiert alle Felder und Verbindungen
''' </summary>
Public Class C_Gen_ADR_New


    ''' <summary>
    ''' Loaded once, on first use of the class, because a Shared ReadOnly initializer runs before
    ''' the shared Create can execute; every later Create call reads the same collection. SqlText
    ''' indexes it by the keys "1294" and "1295", the same two numbers given in the list passed
    ''' here. If the load throws, the error surfaces as a TypeInitializationException on first use,
    ''' and the class stays unusable for the rest of the process.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Collection = C_Loc.LoadColString(0, "1294, 1295", "")

    ''' <summary>
    ''' Returns the localized text stored under key, prepared for use inside a single-quoted SQL
    ''' literal. Every apostrophe is doubled, so a text such as it's becomes it''s and the CASE
    ''' expressions built below remain valid string literals. Indexing a Microsoft.VisualBasic
    ''' Collection with a key it does not hold raises an ArgumentException, so callers must pass a
    ''' key that the load in colStringUni provided.
    ''' </summary>
    Private Shared Function SqlText(key As String) As String
        ' The collection item is typed Object; Convert.ToString turns it into a String first, and
        ' turns a Nothing item into an empty string rather than failing.
        Return Replace(Convert.ToString(colStringUni(key)), "'", "''")
    End Function

    ''' <summary>
    ''' Builds and returns the complete ADR module description. It runs strictly top to bottom:
    ''' caption groups first, since every visible column receives one, then the columns, then
    ''' b.Build(). Each column chain ends in its own Build() whose return value is discarded, so
    ''' b.Build() at the end is the only result kept. Columns are not added in ascending order: 393
    ''' precedes 391, and 259 follows 250. DependsOn sometimes names a number added further down
    ''' (215 names 442, 250 and 258 name 259), so the links work by number, not by position in this
    ''' method.
    ''' </summary>
    Public Shared Function Create() As GenModule
        ' Every join below is written against the alias ADR (ADR.ID, ADR.ID_T_NATIONEN and so on),
        ' either directly or through an alias that itself hangs on ADR, so the query this module
        ' produces needs ADR as its base table.
        Dim b = New ModuleBuilder("ADR", "ADR")

        ' One CaptionGroup per section of the column list. Each object is created once per Create
        ' call and handed by reference to every column of its section, so columns given the same
        ' variable share one group instance. The constructor arguments are string ids written like
        ' those passed to WithLocStringIds. capWarenkatalog goes to a single column (392), which
        ' sits among the capLohn columns; capDoc also goes to a single column (248).
        Dim capAdr = New CaptionGroup("2318")
        Dim capAdrId = New CaptionGroup("2319")
        Dim capAdrG = New CaptionGroup("2320")
        Dim capKat = New CaptionGroup("2324")
        Dim capAnsp = New CaptionGroup("2325")
        Dim capAdrZuord = New CaptionGroup("2326")
        Dim capBank = New CaptionGroup("2327")
        Dim capWb = New CaptionGroup("2328")
        Dim capZert = New CaptionGroup("2329")
        Dim capBeitrag = New CaptionGroup("2330")
        Dim capGebFbg = New CaptionGroup("2331")
        Dim capJournl = New CaptionGroup("2332")
        Dim capDoc = New CaptionGroup("2333")
        Dim capFlaeche = New CaptionGroup("2334")
        Dim capGema = New CaptionGroup("2335")
        Dim capWald = New CaptionGroup("2336")
        Dim capLohn = New CaptionGroup("2337")
        Dim capLager = New CaptionGroup("2338")
        Dim capWebUsers = New CaptionGroup("3988")
        Dim capJalvevia = New CaptionGroup("4721")
        Dim capWarenkatalog = New CaptionGroup("2515")

        ' Column 1 is the only column here with a literal caption ("ID") instead of localized
        ' string ids. The format "0" shows the key as a whole number without decimals.
        b.AddColumn(1, "ADR.ID").WithCaption("ID").WithCaptionGroup(capAdr).WithFormat("0").Build()
        ' NUMMER is converted to NUMERIC in SQL so that it sorts and compares as a number: as text
        ' "10" sorts before "9", as NUMERIC 9 comes first. A NUMMER value that is not numeric text
        ' makes SQL Server raise a conversion error for the whole query, not just for this cell.
        b.AddColumn(2, "CONVERT(NUMERIC,ADR.NUMMER)").WithLocStringIds({"1000"}).WithCaptionGroup(capAdr).Build()
        ' Converting to NVARCHAR(50) yields the 36-character textual form of the GUID, so the
        ' column carries plain text rather than a uniqueidentifier value. Unlike its neighbours,
        ' it is placed in the capAdrG group.
        b.AddColumn(3, "CONVERT(NVARCHAR(50),ADR.GUID)").WithLocStringIds({"1001"}).WithCaptionGroup(capAdrG).Build()
        b.AddColumn(4, "ADR.MATCHCODE").WithLocStringIds({"1002"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(5, "ADR.KURZBEZEICHNUNG").WithLocStringIds({"1003"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(6, "ADR.FIRMA").WithLocStringIds({"1004"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(7, "ADR.ANREDE").WithLocStringIds({"1005"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(8, "ADR.VORNAME").WithLocStringIds({"1006"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(9, "ADR.NAME").WithLocStringIds({"1007"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(10, "ADR.STRASSE").WithLocStringIds({"1008"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(11, "ADR.PLZ").WithLocStringIds({"1009"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(12, "ADR.ORT").WithLocStringIds({"1010"}).WithCaptionGroup(capAdr).Build()
        ' First lookup join. Being a LEFT JOIN, it keeps addresses whose ID_T_NATIONEN is null or
        ' matches nothing, and shows null for the name instead of dropping the address. T_NATIONEN
        ' is joined again for other keys (columns 53, 231, 426), and those joins use their own
        ' aliases, because two joins under one alias cannot appear in the same query.
        b.AddColumn(13, "T_NATIONEN.LANG").WithLocStringIds({"1011"}).WithCaptionGroup(capAdr) _
            .WithJoin("LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = ADR.ID_T_NATIONEN").Build()
        b.AddColumn(14, "T_BUNDESLAND.LANG").WithLocStringIds({"1012"}).WithCaptionGroup(capAdr) _
            .WithJoin("LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = ADR.ID_T_BUNDESLAND").Build()
        b.AddColumn(15, "T_LANDKREIS.LANG").WithLocStringIds({"1013"}).WithCaptionGroup(capAdr) _
            .WithJoin("LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = ADR.ID_T_LANDKREIS").Build()
        b.AddColumn(18, "ADR.TELEFON").WithLocStringIds({"97"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(19, "ADR.TELEFAX").WithLocStringIds({"98"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(20, "ADR.MOBIL").WithLocStringIds({"99"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(21, "ADR.EMAIL").WithLocStringIds({"100"}).WithCaptionGroup(capAdr).Build()
        ' ACL is joined twice from ADR: here as ACL_ORG through ID_ACL_ORG, and at column 25 under
        ' its own name through ID_ACL. Column 32 reads ACL_ORG.LANG and names this column in
        ' DependsOn, because its expression needs the ACL_ORG alias.
        b.AddColumn(22, "ACL_ORG.KURZ").WithLocStringIds({"91"}).WithCaptionGroup(capAdr) _
            .WithJoin("LEFT JOIN ACL ACL_ORG ON ADR.ID_ACL_ORG = ACL_ORG.ID").Build()
        ' Join-only column: the empty expression adds nothing to the select list, and the column
        ' exists so that column 24 can name it in DependsOn and bring ADR_KAT into the query.
        ' ADR_KAT can match several rows per address, so with this join active an address appears
        ' once per matching row. An address without categories still appears once, with nulls.
        b.AddColumn(23, "").WithJoin("LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID").Build()
        ' T_KAT_ADRESS is reached through ADR_KAT.ID_T_KAT_ADRESS, so this join text on its own
        ' references an alias it does not define; DependsOn(23) links it to the column that does.
        b.AddColumn(24, "T_KAT_ADRESS.LANG").WithLocStringIds({"362"}).WithCaptionGroup(capAdr) _
            .WithJoin("LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS").DependsOn(23).Build()
        b.AddColumn(25, "ACL.KURZ").WithLocStringIds({"90"}).WithCaptionGroup(capAdr) _
            .WithJoin("LEFT JOIN ACL ON ADR.ID_ACL = ACL.ID").Build()
        ' Reads LANG from the ACL join of column 25 instead of joining ACL again. The expression
        ' is valid only while that join is part of the query.
        b.AddColumn(26, "ACL.LANG").WithCaptionGroup(capAdr).DependsOn(25).Build()
        ' USERS is joined under its own name here, through ID_USERS, and as USERS_AND at column
        ' 29, through ID_USERS_ANDERUNG. Many sections below repeat the same four columns: KURZ of
        ' the creating user, creation date, KURZ of the changing user, change date. Each section
        ' uses its own pair of USERS aliases so that all of them can share one query.
        b.AddColumn(27, "USERS.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(capAdr) _
            .WithJoin("LEFT JOIN USERS ON USERS.ID = ADR.ID_USERS").Build()
        ' dd.MM.yyyy is a .NET custom date format: two-digit day and month and four-digit year,
        ' separated by dots. Any time part of the stored value is not shown.
        b.AddColumn(28, "ADR.DATUM").WithLocStringIds({"62"}).WithCaptionGroup(capAdr) _
            .WithFormat("dd.MM.yyyy").Build()
        b.AddColumn(29, "USERS_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(capAdr) _
            .WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = ADR.ID_USERS_ANDERUNG").Build()
        b.AddColumn(30, "ADR.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithCaptionGroup(capAdr) _
            .WithFormat("dd.MM.yyyy").Build()
        b.AddColumn(31, "ADR.BEMERKUNG").WithLocStringIds({"166"}).WithCaptionGroup(capAdr).Build()
        ' Depends on column 22 for the ACL_ORG alias. Column 22 shows KURZ and this column shows
        ' LANG of the same ACL row.
        b.AddColumn(32, "ACL_ORG.LANG").WithCaptionGroup(capAdr).DependsOn(22).Build()
        b.AddColumn(33, "ADR.ORTTEIL").WithLocStringIds({"869"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(34, "ADR.AKADEMISCHER_TITEL").WithLocStringIds({"1763"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(35, "ADR.NAMENSZUSATZ").WithLocStringIds({"1764"}).WithCaptionGroup(capAdr).Build()

        'Kateogrien als Liste ausgeben
        b.AddColumn(36, "ADR_KAT_XML.KAT").WithLocStringIds({"1765"}).WithCaptionGroup(capKat) _
        .WithAggregate("FORXML") _
        .WithJoin("LEFT JOIN (SELECT ADR.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_KAT_ADRESS.LANG)) FROM ADR_KAT" +
                  " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS" +
                  " WHERE ADR_KAT.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') KAT FROM ADR) ADR_KAT_XML ON ADR_KAT_XML.ID = ADR.ID").Build()

        'Gruppen als Liste ausgeben
        b.AddColumn(37, "ADR_GR_XML.GR").WithLocStringIds({"1794"}).WithCaptionGroup(capKat) _
        .WithAggregate("FORXML") _
        .WithJoin("LEFT JOIN (SELECT ADR.ID, STUFF((SELECT ', ' + LTRIM(RTRIM(T_GR_ADRESS.KURZ)) FROM ADR_GR" +
                 " INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS" +
                 " WHERE ADR_GR.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') GR FROM ADR) ADR_GR_XML ON ADR_GR_XML.ID = ADR.ID").Build()

        'Unterbereiche als Liste ausgeben
        b.AddColumn(38, "ADR_UNTERBEREICH_XML.UNTERBEREICH").WithLocStringIds({"1796"}).WithCaptionGroup(capKat) _
        .WithAggregate("FORXML") _
        .WithJoin("LEFT JOIN (SELECT ADR.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_GR_ADRESS_UNTERBEREICH.KURZ)) FROM ADR_GR" +
                 " INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS" +
                 " INNER JOIN T_GR_ADRESS_UNTERBEREICH ON T_GR_ADRESS_UNTERBEREICH.ID = T_GR_ADRESS.ID_T_GR_ADRESS_UNTERBEREICH" +
                 " WHERE ADR_GR.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') UNTERBEREICH FROM ADR) ADR_UNTERBEREICH_XML ON ADR_UNTERBEREICH_XML.ID = ADR.ID").Build()

        'Bereiche als Liste ausgeben
        b.AddColumn(39, "ADR_BEREICH_XML.BEREICH").WithLocStringIds({"1795"}).WithCaptionGroup(capKat) _
        .WithAggregate("FORXML") _
        .WithJoin("LEFT JOIN (SELECT ADR.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_GR_ADRESS_BEREICH.KURZ)) FROM ADR_GR" +
                 " INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS" +
                 " INNER JOIN T_GR_ADRESS_UNTERBEREICH ON T_GR_ADRESS_UNTERBEREICH.ID = T_GR_ADRESS.ID_T_GR_ADRESS_UNTERBEREICH" +
                 " INNER JOIN T_GR_ADRESS_BEREICH ON T_GR_ADRESS_BEREICH.ID = T_GR_ADRESS_UNTERBEREICH.ID_T_GR_ADRESS_BEREICH" +
                 " WHERE ADR_GR.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') BEREICH FROM ADR) ADR_BEREICH_XML ON ADR_BEREICH_XML.ID = ADR.ID").Build()
        ' Columns 36 to 39 above each join a subquery over ADR that yields exactly one row per
        ' ADR.ID, so, unlike the ADR_KAT and ADR_GR joins, they never multiply address rows.
        ' Inside each, FOR XML PATH('') concatenates the strings ', ' + name into one text, and
        ' STUFF(…, 1, 2, '') deletes its first two characters. Names A and B give ', A, B', which
        ' becomes 'A, B'; no rows give NULL. Columns 36, 38 and 39 use DISTINCT and 37 does not,
        ' so a group linked twice is listed twice. Column 40 is a plain lookup.
        b.AddColumn(40, "T_WAEHRUNG.KURZ").WithLocStringIds({"3312"}).WithCaptionGroup(capAdrG) _
                    .WithJoin("LEFT JOIN T_WAEHRUNG ON T_WAEHRUNG.ID = ADR.ID_T_WAEHRUNG").Build()
        ' Flag pattern: the bit is tested in SQL, and the cell receives SqlText("1294") when it
        ' equals 1 and SqlText("1295") otherwise. A NULL flag falls to the ELSE branch, because
        ' NULL = 1 is not true, so null and 0 display alike. String.Format runs inside Create, so
        ' the texts are fixed in each module when it is built.
        b.AddColumn(41, String.Format("(CASE WHEN ADR.IST_ANLIEFERBESTAETIGUNG=1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"2283"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(42, String.Format("(CASE WHEN ADR.IST_LOGISTIKKOORDINATOR=1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"2278"}).WithCaptionGroup(capAdr).Build()

        b.AddColumn(43, "ADR.KARTE_SYMBOL").WithLocStringIds({"4834"}).WithCaptionGroup(capAdrG).Build()
        b.AddColumn(44, "ADR.KARTE_FARBE_TEXT").WithLocStringIds({"4835"}).WithCaptionGroup(capAdrG).Build()
        b.AddColumn(45, "ADR.KARTE_FARBE_HINTERGRUND").WithLocStringIds({"4836"}).WithCaptionGroup(capAdrG).Build()


        ' The _LI fields form a second street, postcode and place block on ADR. Its nation is
        ' looked up separately at column 53.
        b.AddColumn(50, "ADR.STRASSE_LI").WithLocStringIds({"86"}).WithCaptionGroup(capAdrG).Build()
        b.AddColumn(51, "ADR.PLZ_LI").WithLocStringIds({"87"}).WithCaptionGroup(capAdrG).Build()
        b.AddColumn(52, "ADR.ORT_LI").WithLocStringIds({"88"}).WithCaptionGroup(capAdrG).Build()
        ' Second T_NATIONEN join, aliased T_NATIONEN_LI so it can coexist with the join of column
        ' 13. It follows ID_T_NATIONEN_LI and shows KURZ_NATIO, while column 54 shows LANG of the
        ' same row by depending on this column.
        b.AddColumn(53, "T_NATIONEN_LI.KURZ_NATIO").WithLocStringIds({"89"}).WithCaptionGroup(capAdrG) _
            .WithJoin("LEFT JOIN T_NATIONEN T_NATIONEN_LI ON T_NATIONEN_LI.ID = ADR.ID_T_NATIONEN_LI").Build()
        b.AddColumn(54, "T_NATIONEN_LI.LANG").WithCaptionGroup(capAdrG).DependsOn(53).Build()
        b.AddColumn(55, "ADR.INTERNET").WithLocStringIds({"101"}).WithCaptionGroup(capAdrG).Build()
        b.AddColumn(56, "ADR.SOCIALMEDIA").WithLocStringIds({"102"}).WithCaptionGroup(capAdrG).Build()
        b.AddColumn(57, "ADR.VOIP").WithLocStringIds({"103"}).WithCaptionGroup(capAdrG).Build()
        b.AddColumn(58, "ADR.GEBURTSDATUM").WithLocStringIds({"104"}).WithCaptionGroup(capAdrG) _
            .WithFormat("dd.MM.yyyy").Build()
        ' Same CASE pattern as column 41. It reads ADR directly and needs no join, although it
        ' sits in the capWb group together with the ADR_WB columns.
        b.AddColumn(59, String.Format("(CASE WHEN ADR.IST_BANKEINZUG_BEITRAG=1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))) _
            .WithLocStringIds({"106"}).WithCaptionGroup(capWb).Build()
        b.AddColumn(60, String.Format("(CASE WHEN ADR.IST_RECHNUNG_BEITRAG=1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))) _
            .WithLocStringIds({"107"}).WithCaptionGroup(capWb).Build()
        b.AddColumn(61, String.Format("(CASE WHEN ADR.IST_BANK_EINZUG=1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))) _
            .WithLocStringIds({"108"}).WithCaptionGroup(capAdrG).Build()
        b.AddColumn(62, String.Format("(CASE WHEN ADR.IST_BANK_UEBERW=1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))) _
            .WithLocStringIds({"109"}).WithCaptionGroup(capAdrG).Build()
        b.AddColumn(63, String.Format("(CASE WHEN ADR.IST_KLEINMENGEN=1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))) _
            .WithLocStringIds({"110"}).WithCaptionGroup(capAdrG).Build()
        b.AddColumn(64, "ADR.NL_GUID_WEBFIRMA").WithLocStringIds({"111"}).WithCaptionGroup(capAdrG).Build()
        ' UNZULASSIG flags exist on several tables: ADR here, T_GEMARKUNG at 239, ADR_ZERT at 321
        ' and ADR_BANK at 446. All four use caption id "165" and are told apart only by their
        ' caption groups.
        b.AddColumn(65, String.Format("(CASE WHEN ADR.UNZULASSIG=1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"165"}).WithCaptionGroup(capAdrG).Build()

        ' T_KONTO is joined twice, as KONTO_DEBITOR and KONTO_KREDITOR, each through its own ADR
        ' foreign key. Columns 67 and 69 read LANG through these aliases and depend on 66 and 68
        ' respectively.
        b.AddColumn(66, "KONTO_DEBITOR.NUMMER").WithLocStringIds({"113"}).WithCaptionGroup(capAdrG) _
            .WithJoin("LEFT JOIN T_KONTO KONTO_DEBITOR ON KONTO_DEBITOR.ID = ADR.ID_KONTO_DEBITOR").Build()
        b.AddColumn(67, "KONTO_DEBITOR.LANG").WithCaptionGroup(capAdrG).DependsOn(66).Build()
        b.AddColumn(68, "KONTO_KREDITOR.NUMMER").WithLocStringIds({"114"}).WithCaptionGroup(capAdrG) _
            .WithJoin("LEFT JOIN T_KONTO KONTO_KREDITOR ON KONTO_KREDITOR.ID = ADR.ID_KONTO_KREDITOR").Build()
        b.AddColumn(69, "KONTO_KREDITOR.LANG").WithCaptionGroup(capAdrG).DependsOn(68).Build()
        ' FIBU_DEBITORKONTO and FIBU_KREDITORKONTO are read as stored on ADR and have no link to
        ' the T_KONTO joins above.
        b.AddColumn(70, "ADR.FIBU_DEBITORKONTO").WithLocStringIds({"115"}).WithCaptionGroup(capAdrG).Build()
        b.AddColumn(71, "ADR.FIBU_KREDITORKONTO").WithLocStringIds({"116"}).WithCaptionGroup(capAdrG).Build()
        ' Columns 72–76 pair the first string id "4403" with a field-specific second id (118–122).
        ' Columns 460–464 reuse the same second ids with "4404" first, so the pair tells the two
        ' sets apart, not the second id alone. Format "0" shows whole numbers; "0.0" keeps one
        ' decimal, so 3 prints as 3.0 and 2.5 as 2.5.
        b.AddColumn(72, "ADR.SKONTOTAGE1").WithLocStringIds({"4403", "118"}).WithCaptionGroup(capAdrG).WithFormat("0").Build()
        b.AddColumn(73, "ADR.SKONTO1").WithLocStringIds({"4403", "119"}).WithCaptionGroup(capAdrG).WithFormat("0.0").Build()
        b.AddColumn(74, "ADR.SKONTOTAGE2").WithLocStringIds({"4403", "120"}).WithCaptionGroup(capAdrG).WithFormat("0").Build()
        b.AddColumn(75, "ADR.SKONTO2").WithLocStringIds({"4403", "121"}).WithCaptionGroup(capAdrG).WithFormat("0.0").Build()
        b.AddColumn(76, "ADR.NETTOTAGE").WithLocStringIds({"4403", "122"}).WithCaptionGroup(capAdrG).WithFormat("0").Build()
        b.AddColumn(77, "ADR.STEUERNUMMER").WithLocStringIds({"710"}).WithCaptionGroup(capAdrG).Build()
        b.AddColumn(78, "ADR.UID_NUMMER").WithLocStringIds({"711"}).WithCaptionGroup(capAdrG).Build()
        b.AddColumn(79, "T_MWST.KURZ").WithLocStringIds({"712"}).WithCaptionGroup(capAdrG) _
                    .WithJoin("LEFT JOIN T_MWST ON T_MWST.ID = ADR.ID_T_MWST").Build()
        b.AddColumn(80, "T_KAT_PREISE.KURZ").WithLocStringIds({"842"}).WithCaptionGroup(capAdrG) _
                .WithJoin("LEFT JOIN T_KAT_PREISE ON T_KAT_PREISE.ID = ADR.ID_T_KAT_PREISE").Build()
        ' Tests only whether JALVEVIA_PASSWORT is set. The stored value itself never reaches the
        ' result; the cell shows one of the two localized texts instead.
        b.AddColumn(81, String.Format("(CASE WHEN ADR.JALVEVIA_PASSWORT IS NOT NULL THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"2417"}).WithCaptionGroup(capAdrG).Build()
        ' T_UNZULASSIG_GRUND is joined once here. Column 83 reads LANG from the same row by
        ' depending on this column.
        b.AddColumn(82, "T_UNZULASSIG_GRUND.KURZ").WithLocStringIds({"3222"}).WithCaptionGroup(capAdrG) _
            .WithJoin("LEFT JOIN T_UNZULASSIG_GRUND ON T_UNZULASSIG_GRUND.ID = ADR.ID_T_UNZULASSIG_GRUND").Build()

        b.AddColumn(83, "T_UNZULASSIG_GRUND.LANG").WithLocStringIds({"3223"}).WithCaptionGroup(capAdrG).DependsOn(82).Build()
        b.AddColumn(84, "ADR.DUNS_NUMMER").WithLocStringIds({"4276"}).WithCaptionGroup(capAdr).Build()

        ' GEO_POSITION is joined as GEO_POS_ADR through ADR.ID_GEO_POSITION, and the database
        ' functions dbo.GetCoordinate_* read its GEO value. Columns 86–88 reuse this join by
        ' depending on 85. The same four functions run against a separate alias, GEO_POS_LAGER, at
        ' columns 428–431, so both coordinate sets can appear in one query.
        b.AddColumn(85, "dbo.GetCoordinate_Y(GEO_POS_ADR.GEO)").WithLocStringIds({"1874"}).WithCaptionGroup(capAdrG).WithFormat("0f") _
            .WithJoin("LEFT JOIN GEO_POSITION GEO_POS_ADR ON GEO_POS_ADR.ID = ADR.ID_GEO_POSITION").Build()
        b.AddColumn(86, "dbo.GetCoordinate_X(GEO_POS_ADR.GEO)").WithLocStringIds({"1875"}).WithCaptionGroup(capAdrG).WithFormat("0f").DependsOn(85).Build()
        b.AddColumn(87, "dbo.GetCoordinate_Y_DMS(GEO_POS_ADR.GEO)").WithLocStringIds({"1845"}).WithCaptionGroup(capAdrG).DependsOn(85).Build()
        b.AddColumn(88, "dbo.GetCoordinate_X_DMS(GEO_POS_ADR.GEO)").WithLocStringIds({"1846"}).WithCaptionGroup(capAdrG).DependsOn(85).Build()
        b.AddColumn(89, "ADR.POSTFACH").WithLocStringIds({"5077"}).WithCaptionGroup(capAdr).Build()

        'Wald Informationen
        b.AddColumn(90, "ADR_WB.DATUM_EINTRITT").WithLocStringIds({"301"}).WithCaptionGroup(capWb).WithFormat("dd.MM.yyyy") _
            .WithJoin("LEFT JOIN ADR_WB ON ADR_WB.ID_ADR = ADR.ID").Build()
        ' Column 90 above carries the ADR_WB join. Every ADR_WB column names it in DependsOn, here
        ' and further down (91–109, 165, 188–191, 439). Because it is a LEFT JOIN, addresses
        ' without an ADR_WB row still appear, and all ADR_WB columns then read null. In that case
        ' the flag columns 104–109 and 165 show the ELSE text.
        b.AddColumn(91, "ADR_WB.DATUM_AUSTRITT").WithLocStringIds({"302"}).WithCaptionGroup(capWb) _
            .WithFormat("dd.MM.yyyy").DependsOn(90).Build()
        ' ADR_WB.ID is shown with format "0" and, unlike its neighbours, without caption string
        ' ids.
        b.AddColumn(92, "ADR_WB.ID").WithCaptionGroup(capWb) _
            .WithFormat("0").DependsOn(90).Build()
        b.AddColumn(93, "ADR_WB.ORTSVERBAND").WithLocStringIds({"306"}).WithCaptionGroup(capWb).DependsOn(90).Build()
        ' "0.0000" keeps four decimals, so 1.5 prints as 1.5000 and 0.12345 is rounded to four
        ' places.
        b.AddColumn(94, "ADR_WB.FLAECHE_WALD").WithLocStringIds({"303"}).WithCaptionGroup(capWb).WithFormat("0.0000").DependsOn(90).Build()
        b.AddColumn(95, "ADR_WB.FLAECHE_GESAMT").WithLocStringIds({"304"}).WithCaptionGroup(capWb).WithFormat("0.0000").DependsOn(90).Build()
        b.AddColumn(96, "ADR_WB.HAUSNAME").WithLocStringIds({"305"}).WithCaptionGroup(capWb).DependsOn(90).Build()
        ' T_MITGLIEDSART is reached through ADR_WB.ID_T_MITGLIEDSART, so this join needs the
        ' ADR_WB alias from column 90.
        b.AddColumn(97, "T_MITGLIEDSART.KURZ").WithLocStringIds({"307"}).WithCaptionGroup(capWb) _
            .WithJoin("LEFT JOIN T_MITGLIEDSART ON T_MITGLIEDSART.ID = ADR_WB.ID_T_MITGLIEDSART").DependsOn(90).Build()
        b.AddColumn(98, "ADR_WB.AUSTRITTSGRUND").WithLocStringIds({"308"}).WithCaptionGroup(capWb).DependsOn(90).Build()
        b.AddColumn(99, "T_EIGENTUMSART.KURZ").WithLocStringIds({"309"}).WithCaptionGroup(capWb) _
            .WithJoin("LEFT JOIN T_EIGENTUMSART ON T_EIGENTUMSART.ID = ADR_WB.ID_T_EIGENTUMSART").DependsOn(90).Build()
        ' ADR is joined to itself as ADR_WBFBG, following ADR_WB.ID_ADR_WBFBG to another address
        ' row. Columns 435–438 read more fields of that row and depend on this column, which in
        ' turn depends on 90 because its join reads ADR_WB. The chain 435 → 100 → 90 therefore
        ' needs both joins in the query.
        b.AddColumn(100, "ADR_WBFBG.NUMMER").WithLocStringIds({"2762"}).WithCaptionGroup(capWb) _
         .WithJoin("LEFT JOIN ADR ADR_WBFBG ON ADR_WBFBG.ID = ADR_WB.ID_ADR_WBFBG").DependsOn(90).Build()
        b.AddColumn(101, "ADR_WB.BEMERKUNG").WithLocStringIds({"310"}).WithCaptionGroup(capWb).DependsOn(90).Build()
        b.AddColumn(102, "ADR_WB.ZUS_FORSTAMT").WithLocStringIds({"46"}).WithCaptionGroup(capWb).DependsOn(90).Build()
        b.AddColumn(103, "ADR_WB.ZUS_REVIER").WithLocStringIds({"47"}).WithCaptionGroup(capWb).DependsOn(90).Build()
        ' Flags of the ADR_WB row, in the same CASE pattern as column 41. With no ADR_WB row for
        ' the address, the fields are null and each cell shows the ELSE text.
        b.AddColumn(104, String.Format("(CASE WHEN ADR_WB.OBMANN = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"48"}).WithCaptionGroup(capWb).DependsOn(90).Build()
        b.AddColumn(105, String.Format("(CASE WHEN ADR_WB.OBMANN_STV = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"49"}).WithCaptionGroup(capWb).DependsOn(90).Build()
        b.AddColumn(106, String.Format("(CASE WHEN ADR_WB.VORSTAND = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"50"}).WithCaptionGroup(capWb).DependsOn(90).Build()
        b.AddColumn(107, String.Format("(CASE WHEN ADR_WB.VERTEILER1 = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"51"}).WithCaptionGroup(capWb).DependsOn(90).Build()
        b.AddColumn(108, String.Format("(CASE WHEN ADR_WB.VERTEILER2 = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"52"}).WithCaptionGroup(capWb).DependsOn(90).Build()
        b.AddColumn(109, String.Format("(CASE WHEN ADR_WB.VERTEILER3 = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"53"}).WithCaptionGroup(capWb).DependsOn(90).Build()

        'Ansprechpartner
        b.AddColumn(110, String.Format("(CASE WHEN ADR_ANSPRECH.STANDART = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"241"}).WithCaptionGroup(capAnsp) _
            .WithJoin("LEFT JOIN ADR_ANSPRECH ON ADR_ANSPRECH.ID_ADR = ADR.ID").Build()
        ' Column 110 above joins ADR_ANSPRECH on ID_ADR = ADR.ID and shows its STANDART flag,
        ' giving one row per contact link of the address. This column joins ADR a second time, as
        ' ADR_ALL_ANSPRECH, through ID_ADR_ANSPP, because a contact is itself an ADR record.
        ' Columns 112–118 read that record's fields through this alias.
        b.AddColumn(111, "ADR_ALL_ANSPRECH.NUMMER").WithLocStringIds({"240"}).WithCaptionGroup(capAnsp) _
            .WithJoin("LEFT JOIN ADR ADR_ALL_ANSPRECH ON ADR_ALL_ANSPRECH.ID = ADR_ANSPRECH.ID_ADR_ANSPP").DependsOn(110).Build()
        b.AddColumn(112, "ADR_ALL_ANSPRECH.VORNAME").WithLocStringIds({"242"}).WithCaptionGroup(capAnsp).DependsOn(111).Build()
        b.AddColumn(113, "ADR_ALL_ANSPRECH.NAME").WithLocStringIds({"243"}).WithCaptionGroup(capAnsp).DependsOn(111).Build()
        b.AddColumn(114, "ADR_ALL_ANSPRECH.TELEFON").WithLocStringIds({"244"}).WithCaptionGroup(capAnsp).DependsOn(111).Build()
        b.AddColumn(115, "ADR_ALL_ANSPRECH.TELEFAX").WithLocStringIds({"245"}).WithCaptionGroup(capAnsp).DependsOn(111).Build()
        b.AddColumn(116, "ADR_ALL_ANSPRECH.MOBIL").WithLocStringIds({"246"}).WithCaptionGroup(capAnsp).DependsOn(111).Build()
        b.AddColumn(117, "ADR_ALL_ANSPRECH.EMAIL").WithLocStringIds({"247"}).WithCaptionGroup(capAnsp).DependsOn(111).Build()
        b.AddColumn(118, "ADR_ALL_ANSPRECH.BEMERKUNG").WithLocStringIds({"248"}).WithCaptionGroup(capAnsp).DependsOn(111).Build()
        'Ansprechpartner
        b.AddColumn(120, "").WithCaptionGroup(capAnsp) _
            .WithJoin("LEFT JOIN (Select ID_ADR,ABS(MAX(Case When ADR_ANSPRECH.STANDART=1 Then ID_ADR_ANSPP Else -1*ID_ADR_ANSPP End )) As ID_ADR_ANSPP FROM ADR_ANSPRECH GROUP BY ID_ADR) ST_ANSPRECH ON ST_ANSPRECH.ID_ADR = ADR.ID").Build()

        ' Column 120 above picks one contact per address. It groups ADR_ANSPRECH by ID_ADR, takes
        ' MAX over ID_ADR_ANSPP for STANDART = 1 rows and over its negation for the rest, then
        ' applies ABS. With positive IDs, a flagged contact beats every negated one, and the
        ' largest flagged ID wins. Without one, the largest negated value belongs to the smallest
        ' ID. Contacts 5 and 3 plain plus 8 flagged give -5, -3, 8, so 8. Contacts 5 and 3 alone
        ' give -3, so 3. Grouping keeps this at one row per address.
        b.AddColumn(121, "ADR_ST_ANSPRECH.NUMMER").WithLocStringIds({"5137"}).WithCaptionGroup(capAnsp) _
            .WithJoin("LEFT JOIN ADR ADR_ST_ANSPRECH ON ADR_ST_ANSPRECH.ID = ST_ANSPRECH.ID_ADR_ANSPP").DependsOn(120).Build()
        ' Columns 122–128 read the contact chosen by column 120 through the ADR_ST_ANSPRECH alias.
        ' They depend on 121, which depends on 120, so unlike columns 112–118 they add no extra
        ' rows per address.
        b.AddColumn(122, "ADR_ST_ANSPRECH.VORNAME").WithLocStringIds({"5138"}).WithCaptionGroup(capAnsp).DependsOn(121).Build()
        b.AddColumn(123, "ADR_ST_ANSPRECH.NAME").WithLocStringIds({"5139"}).WithCaptionGroup(capAnsp).DependsOn(121).Build()
        b.AddColumn(124, "ADR_ST_ANSPRECH.TELEFON").WithLocStringIds({"5140"}).WithCaptionGroup(capAnsp).DependsOn(121).Build()
        b.AddColumn(125, "ADR_ST_ANSPRECH.TELEFAX").WithLocStringIds({"5141"}).WithCaptionGroup(capAnsp).DependsOn(121).Build()
        b.AddColumn(126, "ADR_ST_ANSPRECH.MOBIL").WithLocStringIds({"5142"}).WithCaptionGroup(capAnsp).DependsOn(121).Build()
        b.AddColumn(127, "ADR_ST_ANSPRECH.EMAIL").WithLocStringIds({"5143"}).WithCaptionGroup(capAnsp).DependsOn(121).Build()
        b.AddColumn(128, "ADR_ST_ANSPRECH.BEMERKUNG").WithLocStringIds({"5144"}).WithCaptionGroup(capAnsp).DependsOn(121).Build()

        'Bank
        b.AddColumn(129, "").WithCaptionGroup(capBank) _
            .WithJoin("LEFT JOIN ADR_BANK ON ADR_BANK.ID_ADR = ADR.ID").Build()
        ' Column 129 above is the join-only anchor for ADR_BANK, which gives one row per bank
        ' record of the address. This column adds T_BLZ through ADR_BANK.ID_T_BLZ. Columns 433 and
        ' 434 read BIC and LANG from that alias and depend on this column rather than on 129.
        b.AddColumn(130, "T_BLZ.NUMMER").WithLocStringIds({"177"}).WithCaptionGroup(capBank) _
            .WithJoin("LEFT JOIN T_BLZ ON T_BLZ.ID = ADR_BANK.ID_T_BLZ").DependsOn(129).Build()
        b.AddColumn(131, "ADR_BANK.KONTO").WithLocStringIds({"67"}).WithCaptionGroup(capBank).DependsOn(129).Build()
        b.AddColumn(132, "ADR_BANK.IBAN").WithLocStringIds({"68"}).WithCaptionGroup(capBank).DependsOn(129).Build()
        b.AddColumn(133, "ADR_BANK.KONTOINHABER").WithLocStringIds({"70"}).WithCaptionGroup(capBank).DependsOn(129).Build()
        ' Validity dates of the bank record, read from the ADR_BANK row that column 129 joins.
        b.AddColumn(134, "ADR_BANK.DAT_VON").WithLocStringIds({"172"}).WithCaptionGroup(capBank).WithFormat("dd.MM.yyyy").DependsOn(129).Build()
        b.AddColumn(135, "ADR_BANK.DAT_BIS").WithLocStringIds({"173"}).WithCaptionGroup(capBank).WithFormat("dd.MM.yyyy").DependsOn(129).Build()
        b.AddColumn(136, "ADR_BANK.BEMERKUNG").WithLocStringIds({"174"}).WithCaptionGroup(capBank).DependsOn(129).Build()

        'zubehörverbände
        b.AddColumn(137, "").WithCaptionGroup(capZert) _
            .WithJoin("LEFT JOIN ADR_ZERT ON ADR_ZERT.ID_ADR = ADR.ID").Build()
        ' Column 137 above is the join-only anchor for ADR_ZERT. This column adds the T_ZERT_ART
        ' lookup, and every other ADR_ZERT column (139–141, 192–195, 302, 303, 320, 321) names 137
        ' in DependsOn.
        b.AddColumn(138, "T_ZERT_ART.KURZ").WithLocStringIds({"33"}).WithCaptionGroup(capZert) _
            .WithJoin("LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART").DependsOn(137).Build()
        b.AddColumn(139, "ADR_ZERT.NUMMER").WithLocStringIds({"34"}).WithCaptionGroup(capZert).DependsOn(137).Build()
        b.AddColumn(140, "ADR_ZERT.DAT_VON").WithLocStringIds({"196"}).WithCaptionGroup(capZert) _
            .WithFormat("dd.MM.yyyy").DependsOn(137).Build()
        b.AddColumn(141, "ADR_ZERT.DAT_BIS").WithLocStringIds({"197"}).WithCaptionGroup(capZert) _
            .WithFormat("dd.MM.yyyy").DependsOn(137).Build()

        'Beiträge (WBV)
        b.AddColumn(142, "").WithCaptionGroup(capBeitrag) _
            .WithJoin("LEFT JOIN ADR_BEITRAEGE ON ADR_BEITRAEGE.ID_ADR = ADR.ID").Build()
        ' Column 142 above anchors ADR_BEITRAEGE. Amounts use "0.00", two decimals, so 12 prints
        ' as 12.00. FLACHE at 144 uses four decimals instead.
        b.AddColumn(143, "ADR_BEITRAEGE.FIXBEITRAG").WithLocStringIds({"128"}).WithCaptionGroup(capBeitrag) _
            .WithFormat("0.00").DependsOn(142).Build()
        b.AddColumn(144, "ADR_BEITRAEGE.FLACHE").WithLocStringIds({"129"}).WithCaptionGroup(capBeitrag) _
            .WithFormat("0.0000").DependsOn(142).Build()
        b.AddColumn(145, "ADR_BEITRAEGE.WEITERE").WithLocStringIds({"130"}).WithCaptionGroup(capBeitrag) _
            .WithFormat("0.00").DependsOn(142).Build()
        ' ANGEFANGENE is turned into the localized texts by the same CASE pattern, reading the
        ' ADR_BEITRAEGE row of column 142.
        b.AddColumn(146, String.Format("(CASE WHEN ADR_BEITRAEGE.ANGEFANGENE=1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"131"}).WithCaptionGroup(capBeitrag).DependsOn(142).Build()
        b.AddColumn(147, "ADR_BEITRAEGE.FLACHENBEIRTRAG").WithLocStringIds({"132"}).WithCaptionGroup(capBeitrag) _
            .WithFormat("0.00").DependsOn(142).Build()
        ' T_BEITRAGTYP is reached through ADR_BEITRAEGE.ID_T_BEITRAGTYP and shows its NUMMER.
        b.AddColumn(148, "T_BEITRAGTYP.NUMMER").WithLocStringIds({"133"}).WithCaptionGroup(capBeitrag) _
            .WithJoin("LEFT JOIN T_BEITRAGTYP ON T_BEITRAGTYP.ID = ADR_BEITRAEGE.ID_T_BEITRAGTYP").DependsOn(142).Build()

        'Gebühren (WBV)
        b.AddColumn(150, "ADR_GEBUHREN_FBG.NAME").WithLocStringIds({"198"}).WithCaptionGroup(capGebFbg) _
            .WithJoin("LEFT JOIN ADR_GEBUHREN_FBG ON ADR_GEBUHREN_FBG.ID_ADR = ADR.ID").Build()
        ' Unlike most section anchors, column 150 above carries a visible expression (NAME)
        ' together with the ADR_GEBUHREN_FBG join. Columns 151, 152 and 200–203 depend on a column
        ' that also shows data.
        b.AddColumn(151, "ADR_GEBUHREN_FBG.WERT").WithLocStringIds({"199"}).WithCaptionGroup(capGebFbg) _
            .WithFormat("0.00").DependsOn(150).Build()
        b.AddColumn(152, "ADR_GEBUHREN_FBG.KENNZEICHEN").WithLocStringIds({"200"}).WithCaptionGroup(capGebFbg).DependsOn(150).Build()

        'Termine
        b.AddColumn(153, "").WithCaptionGroup(capJournl) _
            .WithJoin("LEFT JOIN ADR_JOURNAL ON ADR_JOURNAL.ID_ADR = ADR.ID").Build()
        ' Column 153 above is the join-only anchor for ADR_JOURNAL. TIME_FROM and TIME_TO carry no
        ' format here, unlike the dd.MM.yyyy date columns of the section.
        b.AddColumn(154, "ADR_JOURNAL.TIME_FROM").WithLocStringIds({"54"}).WithCaptionGroup(capJournl).DependsOn(153).Build()
        b.AddColumn(155, "ADR_JOURNAL.TIME_TO").WithLocStringIds({"55"}).WithCaptionGroup(capJournl).DependsOn(153).Build()
        b.AddColumn(156, "ADR_JOURNAL.BETREFF").WithLocStringIds({"56"}).WithCaptionGroup(capJournl).DependsOn(153).Build()
        b.AddColumn(157, "ADR_JOURNAL.NOTIZ").WithLocStringIds({"57"}).WithCaptionGroup(capJournl).DependsOn(153).Build()
        ' SCH_APPOINTMENTS is matched on its ID_ADR_JOURNAL, so a journal row with several
        ' appointments appears once per appointment.
        b.AddColumn(158, "SCH_APPOINTMENTS.STARTDATE").WithLocStringIds({"623"}).WithCaptionGroup(capJournl) _
            .WithJoin("LEFT JOIN SCH_APPOINTMENTS ON SCH_APPOINTMENTS.ID_ADR_JOURNAL = ADR_JOURNAL.ID").DependsOn(153).Build()
        b.AddColumn(159, "T_KAT_JOURNAL.KURZ").WithLocStringIds({"59"}).WithCaptionGroup(capJournl) _
            .WithJoin("LEFT JOIN T_KAT_JOURNAL ON T_KAT_JOURNAL.ID = ADR_JOURNAL.ID_T_KAT_JOURNAL").DependsOn(153).Build()

        'Gruppen
        b.AddColumn(160, "").WithCaptionGroup(capKat) _
            .WithJoin("LEFT JOIN ADR_GR ON ADR_GR.ID_ADR = ADR.ID").Build()
        ' Column 160 above joins ADR_GR, one row per group link of the address. This column adds
        ' T_GR_ADRESS, and column 162 reads KURZ of the same row. These row-level columns differ
        ' from the list column 37, which folds all groups of an address into one text.
        b.AddColumn(161, "T_GR_ADRESS.LANG").WithLocStringIds({"364"}).WithCaptionGroup(capKat) _
            .WithJoin("LEFT JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS").DependsOn(160).Build()
        b.AddColumn(162, "T_GR_ADRESS.KURZ").WithLocStringIds({"363"}).WithCaptionGroup(capKat).DependsOn(161).Build()
        ' Carries the ADR_KAT and T_KAT_ADRESS joins together in one text, separated by vbCrLf,
        ' instead of depending on columns 23 and 24. It reads KURZ where column 24 reads LANG.
        b.AddColumn(163, "T_KAT_ADRESS.KURZ").WithLocStringIds({"361"}).WithCaptionGroup(capKat) _
            .WithJoin("LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID" + vbCrLf + _
                      "LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS").Build()
        ' Placed among the group columns but reads ADR_WB, so it depends on column 90 and belongs
        ' to the capWb group.
        b.AddColumn(165, String.Format("(CASE WHEN ADR_WB.FOERDERFAEHIG = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"620"}).WithCaptionGroup(capWb).DependsOn(90).Build()

        'Flächennachweise
        b.AddColumn(166, "WFP32_DOKUMENTE.ART").WithLocStringIds({"314"}).WithCaptionGroup(capFlaeche) _
            .WithJoin("LEFT JOIN WFP32_DOKUMENTE ON WFP32_DOKUMENTE.ID_ADR = ADR.ID").Build()
        ' Column 166 above shows ART and carries the WFP32_DOKUMENTE join. Columns 167, 168 and
        ' 210–214 read further fields of the same row by depending on it.
        b.AddColumn(167, "WFP32_DOKUMENTE.DATUM").WithLocStringIds({"315"}).WithCaptionGroup(capFlaeche) _
            .WithFormat("dd.MM.yyyy").DependsOn(166).Build()
        b.AddColumn(168, "WFP32_DOKUMENTE.DOC_NUMMER").WithLocStringIds({"316"}).WithCaptionGroup(capFlaeche).DependsOn(166).Build()
        ' Columns 170–173 are plain ADR phone fields with no join, separate from TELEFON and MOBIL
        ' at 18 and 20.
        b.AddColumn(170, "ADR.TELEFON_PRIVAT").WithLocStringIds({"992"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(171, "ADR.TELEFON_GESCH").WithLocStringIds({"993"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(172, "ADR.MOBIL_PRIVAT").WithLocStringIds({"994"}).WithCaptionGroup(capAdr).Build()
        b.AddColumn(173, "ADR.MOBIL_GESCH").WithLocStringIds({"995"}).WithCaptionGroup(capAdr).Build()
        ' FUNKTION belongs to the ADR_ANSPRECH link row joined by column 110, not to the contact's
        ' own ADR row read at 111–118.
        b.AddColumn(179, "ADR_ANSPRECH.FUNKTION").WithLocStringIds({"4399"}).WithCaptionGroup(capAnsp).DependsOn(110).Build()

        'USER/DATUM Ansprechpartner
        b.AddColumn(180, "USERS_ANSPRECH.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(capAnsp) _
            .WithJoin("LEFT JOIN USERS USERS_ANSPRECH ON USERS_ANSPRECH.ID = ADR_ANSPRECH.ID_USERS").DependsOn(110).Build()
        ' Columns 180–183 record who created and changed the contact link itself, from
        ' ADR_ANSPRECH.ID_USERS and ID_USERS_ANDERUNG. Each user is joined under its own alias.
        b.AddColumn(181, "ADR_ANSPRECH.DATUM").WithLocStringIds({"62"}).WithCaptionGroup(capAnsp) _
            .WithFormat("dd.MM.yyyy").DependsOn(110).Build()
        b.AddColumn(182, "USERS_ANSPRECH_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(capAnsp) _
            .WithJoin("LEFT JOIN USERS USERS_ANSPRECH_AND ON USERS_ANSPRECH_AND.ID = ADR_ANSPRECH.ID_USERS_ANDERUNG").DependsOn(110).Build()
        b.AddColumn(183, "ADR_ANSPRECH.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithCaptionGroup(capAnsp) _
            .WithFormat("dd.MM.yyyy").DependsOn(110).Build()

        'Bank
        b.AddColumn(184, "USERS_BANK.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(capBank) _
            .WithJoin("LEFT JOIN USERS USERS_BANK ON USERS_BANK.ID = ADR_BANK.ID_USERS").DependsOn(129).Build()
        ' Bank audit columns 184–187 read ADR_BANK and depend on the anchor 129, not on column
        ' 130.
        b.AddColumn(185, "ADR_BANK.DATUM").WithLocStringIds({"62"}).WithCaptionGroup(capBank) _
            .WithFormat("dd.MM.yyyy").DependsOn(129).Build()
        b.AddColumn(186, "USERS_BANK_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(capBank) _
            .WithJoin("LEFT JOIN USERS USERS_BANK_AND ON USERS_BANK_AND.ID = ADR_BANK.ID_USERS_ANDERUNG").DependsOn(129).Build()
        b.AddColumn(187, "ADR_BANK.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithCaptionGroup(capBank) _
            .WithFormat("dd.MM.yyyy").DependsOn(129).Build()

        'Wald
        b.AddColumn(188, "USERS_WB.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(capWb) _
            .WithJoin("LEFT JOIN USERS USERS_WB ON USERS_WB.ID = ADR_WB.ID_USERS").DependsOn(90).Build()
        ' ADR_WB audit date, depending on column 90 like the other ADR_WB fields.
        b.AddColumn(189, "ADR_WB.DATUM").WithLocStringIds({"62"}).WithCaptionGroup(capWb) _
            .WithFormat("dd.MM.yyyy").DependsOn(90).Build()
        b.AddColumn(190, "USERS_WB_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(capWb) _
            .WithJoin("LEFT JOIN USERS USERS_WB_AND ON USERS_WB_AND.ID = ADR_WB.ID_USERS_ANDERUNG").DependsOn(90).Build()
        b.AddColumn(191, "ADR_WB.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithCaptionGroup(capWb) _
            .WithFormat("dd.MM.yyyy").DependsOn(90).Build()

        'Zubehörverbände
        b.AddColumn(192, "USERS_ZERT.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(capZert) _
            .WithJoin("LEFT JOIN USERS USERS_ZERT ON USERS_ZERT.ID = ADR_ZERT.ID_USERS").DependsOn(137).Build()
        ' ADR_ZERT audit date, depending on the anchor 137.
        b.AddColumn(193, "ADR_ZERT.DATUM").WithLocStringIds({"62"}).WithCaptionGroup(capZert) _
            .WithFormat("dd.MM.yyyy").DependsOn(137).Build()
        b.AddColumn(194, "USERS_ZERT_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(capZert) _
            .WithJoin("LEFT JOIN USERS USERS_ZERT_AND ON USERS_ZERT_AND.ID = ADR_ZERT.ID_USERS_ANDERUNG").DependsOn(137).Build()
        b.AddColumn(195, "ADR_ZERT.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithCaptionGroup(capZert) _
            .WithFormat("dd.MM.yyyy").DependsOn(137).Build()

        'Beiträge
        b.AddColumn(196, "USERS_BEITRAEGE.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(capBeitrag) _
            .WithJoin("LEFT JOIN USERS USERS_BEITRAEGE ON USERS_BEITRAEGE.ID = ADR_BEITRAEGE.ID_USERS").DependsOn(142).Build()
        ' ADR_BEITRAEGE audit date, depending on the anchor 142.
        b.AddColumn(197, "ADR_BEITRAEGE.DATUM").WithLocStringIds({"62"}).WithCaptionGroup(capBeitrag) _
            .WithFormat("dd.MM.yyyy").DependsOn(142).Build()
        b.AddColumn(198, "USERS_BEITRAEGE_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(capBeitrag) _
            .WithJoin("LEFT JOIN USERS USERS_BEITRAEGE_AND ON USERS_BEITRAEGE_AND.ID = ADR_BEITRAEGE.ID_USERS_ANDERUNG").DependsOn(142).Build()
        b.AddColumn(199, "ADR_BEITRAEGE.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithCaptionGroup(capBeitrag) _
            .WithFormat("dd.MM.yyyy").DependsOn(142).Build()

        'Gebühren (WBV)
        b.AddColumn(200, "USERS_GEBUHREN_FBG.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(capGebFbg) _
            .WithJoin("LEFT JOIN USERS USERS_GEBUHREN_FBG ON USERS_GEBUHREN_FBG.ID = ADR_GEBUHREN_FBG.ID_USERS").DependsOn(150).Build()
        ' ADR_GEBUHREN_FBG audit date, depending on column 150.
        b.AddColumn(201, "ADR_GEBUHREN_FBG.DATUM").WithLocStringIds({"62"}).WithCaptionGroup(capGebFbg) _
            .WithFormat("dd.MM.yyyy").DependsOn(150).Build()
        b.AddColumn(202, "USERS_GEBUHREN_FBG_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(capGebFbg) _
            .WithJoin("LEFT JOIN USERS USERS_GEBUHREN_FBG_AND ON USERS_GEBUHREN_FBG_AND.ID = ADR_GEBUHREN_FBG.ID_USERS_ANDERUNG").DependsOn(150).Build()
        b.AddColumn(203, "ADR_GEBUHREN_FBG.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithCaptionGroup(capGebFbg) _
            .WithFormat("dd.MM.yyyy").DependsOn(150).Build()

        'Termine
        b.AddColumn(204, "USERS_JOURNAL.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(capJournl) _
            .WithJoin("LEFT JOIN USERS USERS_JOURNAL ON USERS_JOURNAL.ID = ADR_JOURNAL.ID_USERS").DependsOn(153).Build()
        ' ADR_JOURNAL audit date, depending on the anchor 153.
        b.AddColumn(205, "ADR_JOURNAL.DATUM").WithLocStringIds({"62"}).WithCaptionGroup(capJournl) _
            .WithFormat("dd.MM.yyyy").DependsOn(153).Build()
        b.AddColumn(206, "USERS_JOURNAL_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(capJournl) _
            .WithJoin("LEFT JOIN USERS USERS_JOURNAL_AND ON USERS_JOURNAL_AND.ID = ADR_JOURNAL.ID_USERS_ANDERUNG").DependsOn(153).Build()
        b.AddColumn(207, "ADR_JOURNAL.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithCaptionGroup(capJournl) _
            .WithFormat("dd.MM.yyyy").DependsOn(153).Build()

        ' IST_ERINNERUNG of the journal row. With no journal row the field is null and the ELSE
        ' text appears.
        b.AddColumn(208, String.Format("(CASE WHEN ADR_JOURNAL.IST_ERINNERUNG = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"4027"}).WithCaptionGroup(capJournl).DependsOn(153).Build()

        'Flächennachweise
        b.AddColumn(210, "WFP32_DOKUMENTE.VERTRAG").WithLocStringIds({"602"}).WithCaptionGroup(capFlaeche).DependsOn(166).Build()
        ' ZAHLBETRAG is shown without a number format, unlike the amounts of the contribution
        ' section.
        b.AddColumn(211, "WFP32_DOKUMENTE.ZAHLBETRAG").WithLocStringIds({"603"}).WithCaptionGroup(capFlaeche).DependsOn(166).Build()
        b.AddColumn(212, "WFP32_DOKUMENTE.ZAHLDATUM").WithLocStringIds({"604"}).WithCaptionGroup(capFlaeche) _
            .WithFormat("dd.MM.yyyy").DependsOn(166).Build()
        b.AddColumn(213, "WFP32_DOKUMENTE.DOC_FILENAME").WithLocStringIds({"612"}).WithCaptionGroup(capFlaeche).DependsOn(166).Build()
        b.AddColumn(214, "WFP32_DOKUMENTE.BEMERKUNG").WithLocStringIds({"358"}).WithCaptionGroup(capFlaeche).DependsOn(166).Build()

        'Gemarkungen
        b.AddColumn(215, "T_GEMARKUNG.GEMEINDE").WithLocStringIds({"619"}).WithCaptionGroup(capGema) _
            .WithJoin("LEFT JOIN T_GEMARKUNG ON ADR_GEMARKUNGEN.ID_T_GEMARKUNG = T_GEMARKUNG.ID").DependsOn(442).ForceAddSuffix().Build()
        ' Column 215 above joins T_GEMARKUNG through ADR_GEMARKUNGEN, an alias introduced by
        ' column 442 further down; DependsOn(442) names that later column by number.
        ' ADR_GEMARKUNGEN is matched on ID_ADR_WB = ADR.ID, so an address with several such rows
        ' yields one row each. Columns 216–243 of this section depend on 215.
        b.AddColumn(216, "T_GEMARKUNG.GEMARKUNG").WithLocStringIds({"328"}).WithCaptionGroup(capGema) _
            .DependsOn(215).Build()
        b.AddColumn(217, "T_GEMARKUNG.FLURSTUECK").WithLocStringIds({"329"}).WithCaptionGroup(capGema).DependsOn(215).Build()
        b.AddColumn(218, "T_GEMARKUNG.ORTSNAME").WithLocStringIds({"324"}).WithCaptionGroup(capGema).DependsOn(215).Build()
        ' HEKTAR carries the SUM aggregate marker, as does T_QUASATOR.HEKTAR at 228; both show
        ' four decimals.
        b.AddColumn(219, "T_GEMARKUNG.HEKTAR").WithLocStringIds({"325"}).WithCaptionGroup(capGema) _
            .WithFormat("0.0000").WithAggregate("SUM").DependsOn(215).Build()

        ' T_QUASATOR is linked directly by ID_ADR_WB = ADR.ID, not through ADR_WB.
        b.AddColumn(220, "T_QUASATOR.WO1").WithLocStringIds({"317"}).WithCaptionGroup(capWald) _
            .WithJoin("LEFT JOIN T_QUASATOR ON ADR.ID = T_QUASATOR.ID_ADR_WB").Build()
        ' Column 220 above anchors T_QUASATOR. WO2–WO6, ORTSNAME, LANG, HEKTAR and the audit
        ' columns 244–247 all depend on it.
        b.AddColumn(221, "T_QUASATOR.WO2").WithLocStringIds({"318"}).WithCaptionGroup(capWald).DependsOn(220).Build()
        b.AddColumn(222, "T_QUASATOR.WO3").WithLocStringIds({"319"}).WithCaptionGroup(capWald).DependsOn(220).Build()
        b.AddColumn(223, "T_QUASATOR.WO4").WithLocStringIds({"320"}).WithCaptionGroup(capWald).DependsOn(220).Build()
        b.AddColumn(224, "T_QUASATOR.WO5").WithLocStringIds({"321"}).WithCaptionGroup(capWald).DependsOn(220).Build()
        b.AddColumn(225, "T_QUASATOR.WO6").WithLocStringIds({"322"}).WithCaptionGroup(capWald).DependsOn(220).Build()
        b.AddColumn(226, "T_QUASATOR.ORTSNAME").WithLocStringIds({"324"}).WithCaptionGroup(capWald).DependsOn(220).Build()
        b.AddColumn(227, "T_QUASATOR.LANG").WithLocStringIds({"339"}).WithCaptionGroup(capWald).DependsOn(220).Build()
        b.AddColumn(228, "T_QUASATOR.HEKTAR").WithLocStringIds({"325"}).WithCaptionGroup(capWald) _
            .WithFormat("0.0000").WithAggregate("SUM").DependsOn(220).Build()


        ' FLUR belongs to the T_GEMARKUNG section and depends on 215, although it is added after
        ' the T_QUASATOR columns.
        b.AddColumn(229, "T_GEMARKUNG.FLUR").WithLocStringIds({"3177"}).WithCaptionGroup(capGema) _
            .WithFormat("0x").DependsOn(215).Build()

        ' ACL is joined yet again, as ACL_GEM, this time keyed by T_GEMARKUNG.ID_ACL. It is kept
        ' apart from the ACL, ACL_ORG and ACL_ZEIT joins by its alias.
        b.AddColumn(230, "ACL_GEM.KURZ").WithLocStringIds({"6"}).WithCaptionGroup(capGema) _
            .WithJoin("LEFT JOIN ACL ACL_GEM ON ACL_GEM.ID = T_GEMARKUNG.ID_ACL").DependsOn(215).Build()
        ' The _GEM aliases of T_NATIONEN, T_BUNDESLAND and T_LANDKREIS follow the foreign keys of
        ' T_GEMARKUNG. They can therefore coexist with the ADR-keyed joins of columns 13–15 in one
        ' query.
        b.AddColumn(231, "T_NATIONEN_GEM.KURZ_NATIO").WithLocStringIds({"618"}).WithCaptionGroup(capGema) _
            .WithJoin("LEFT JOIN T_NATIONEN T_NATIONEN_GEM ON T_NATIONEN_GEM.ID = T_GEMARKUNG.ID_T_NATIONEN").DependsOn(215).Build()
        b.AddColumn(232, "T_BUNDESLAND_GEM.KURZ").WithLocStringIds({"616"}).WithCaptionGroup(capGema) _
            .WithJoin("LEFT JOIN T_BUNDESLAND T_BUNDESLAND_GEM ON T_BUNDESLAND_GEM.ID = T_GEMARKUNG.ID_T_BUNDESLAND").DependsOn(215).Build()
        b.AddColumn(233, "T_LANDKREIS_GEM.NUMMER").WithLocStringIds({"617"}).WithCaptionGroup(capGema) _
            .WithJoin("LEFT JOIN T_LANDKREIS T_LANDKREIS_GEM ON T_LANDKREIS_GEM.ID = T_GEMARKUNG.ID_T_LANDKREIS").DependsOn(215).Build()
        b.AddColumn(234, "T_GEMARKUNG.GEMEINDESCHLUESSEL").WithLocStringIds({"924"}).WithCaptionGroup(capGema).ForceAddSuffix().DependsOn(215).Build()
        b.AddColumn(235, "T_GEMARKUNG.GEMARKUNGSKENNZAHL").WithLocStringIds({"925"}).WithCaptionGroup(capGema).DependsOn(215).Build()
        b.AddColumn(236, "T_GEMARKUNG.ZAEHLER").WithLocStringIds({"922"}).WithCaptionGroup(capGema).DependsOn(215).Build()
        b.AddColumn(237, "T_GEMARKUNG.NENNER").WithLocStringIds({"923"}).WithCaptionGroup(capGema).DependsOn(215).Build()
        ' Same CASE pattern on T_GEMARKUNG.UNZULASSIG. It depends on 215, which in turn needs the
        ' ADR_GEMARKUNGEN join of 442.
        b.AddColumn(239, String.Format("(CASE WHEN T_GEMARKUNG.UNZULASSIG = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"165"}).WithCaptionGroup(capGema).DependsOn(215).Build()
        'Gemarkungen
        b.AddColumn(240, "USERS_GEM.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(capGema) _
            .WithJoin("LEFT JOIN USERS USERS_GEM ON USERS_GEM.ID = T_GEMARKUNG.ID_USERS").DependsOn(215).Build()
        ' T_GEMARKUNG audit date, read from the row joined by column 215.
        b.AddColumn(241, "T_GEMARKUNG.DATUM").WithLocStringIds({"62"}).WithCaptionGroup(capGema) _
            .WithFormat("dd.MM.yyyy").DependsOn(215).Build()
        b.AddColumn(242, "USERS_GEM_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(capGema) _
            .WithJoin("LEFT JOIN USERS USERS_GEM_AND ON USERS_GEM_AND.ID = T_GEMARKUNG.ID_USERS_ANDERUNG").DependsOn(215).Build()
        b.AddColumn(243, "T_GEMARKUNG.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithCaptionGroup(capGema) _
            .WithFormat("dd.MM.yyyy").DependsOn(215).Build()

        'Wald
        b.AddColumn(244, "USERS_WALD.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(capWald) _
            .WithJoin("LEFT JOIN USERS USERS_WALD ON USERS_WALD.ID = T_QUASATOR.ID_USERS").DependsOn(220).Build()
        ' T_QUASATOR audit date, read from the row joined by column 220.
        b.AddColumn(245, "T_QUASATOR.DATUM").WithLocStringIds({"62"}).WithCaptionGroup(capWald) _
            .WithFormat("dd.MM.yyyy").DependsOn(220).Build()
        b.AddColumn(246, "USERS_WALD_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(capWald) _
            .WithJoin("LEFT JOIN USERS USERS_WALD_AND ON USERS_WALD_AND.ID = T_QUASATOR.ID_USERS_ANDERUNG").DependsOn(220).Build()
        b.AddColumn(247, "T_QUASATOR.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithCaptionGroup(capWald) _
            .WithFormat("dd.MM.yyyy").DependsOn(220).Build()

        'Dokumente
        b.AddColumn(248, "ADR_DOKUMENTE.DOKUMENT").WithLocStringIds({"27"}).WithCaptionGroup(capDoc) _
              .WithJoin("LEFT JOIN ADR_DOKUMENTE ON ADR.ID = ADR_DOKUMENTE.ID_ADR").Build()

        'Zuordnung
        b.AddColumn(250, "ADR_ZUORD.NUMMER").WithLocStringIds({"1000"}).WithCaptionGroup(capAdrZuord) _
                   .WithJoin("LEFT JOIN ADR ADR_ZUORD ON ADR_ZUORD.ID = ADR_ANSPRECH_ZUORD.ID_ADR").DependsOn(259).Build()
        ' Column 250 above joins ADR as ADR_ZUORD through ADR_ANSPRECH_ZUORD.ID_ADR, an alias
        ' defined by column 259 further down. Column 259 reads ADR_ANSPRECH in the opposite
        ' direction to column 110: it matches ID_ADR_ANSPP = ADR.ID. It therefore lists the
        ' addresses for which the current address is a contact, while 110 lists the contacts of
        ' the current address. Because ADR_ANSPRECH appears in both, this join needs its own
        ' alias.
        b.AddColumn(251, "ADR_ZUORD.VORNAME").WithLocStringIds({"2357"}).WithCaptionGroup(capAdrZuord).DependsOn(250).Build()
        b.AddColumn(252, "ADR_ZUORD.NAME").WithLocStringIds({"2358"}).WithCaptionGroup(capAdrZuord).DependsOn(250).Build()
        b.AddColumn(253, "ADR_ZUORD.TELEFON").WithLocStringIds({"2359"}).WithCaptionGroup(capAdrZuord).DependsOn(250).Build()
        b.AddColumn(254, "ADR_ZUORD.TELEFAX").WithLocStringIds({"2360"}).WithCaptionGroup(capAdrZuord).DependsOn(250).Build()
        b.AddColumn(255, "ADR_ZUORD.MOBIL").WithLocStringIds({"2361"}).WithCaptionGroup(capAdrZuord).DependsOn(250).Build()
        b.AddColumn(256, "ADR_ZUORD.EMAIL").WithLocStringIds({"2362"}).WithCaptionGroup(capAdrZuord).DependsOn(250).Build()
        b.AddColumn(257, "ADR_ZUORD.BEMERKUNG").WithLocStringIds({"2363"}).WithCaptionGroup(capAdrZuord).DependsOn(250).Build()

        ' Creating user of the reverse contact link, read from ADR_ANSPRECH_ZUORD; it depends on
        ' 259 for that alias.
        b.AddColumn(258, "USERS_ANSPRECH_ZUORD.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(capAdrZuord) _
            .WithJoin("LEFT JOIN USERS USERS_ANSPRECH_ZUORD ON USERS_ANSPRECH_ZUORD.ID = ADR_ANSPRECH_ZUORD.ID_USERS").DependsOn(259).Build()

        ' Join-only anchor for columns 250 and 258–261. It is added after columns 250 and 258,
        ' which already name it in DependsOn.
        b.AddColumn(259, "").WithCaptionGroup(capAdrZuord) _
            .WithJoin("LEFT JOIN ADR_ANSPRECH ADR_ANSPRECH_ZUORD ON ADR_ANSPRECH_ZUORD.ID_ADR_ANSPP = ADR.ID").Build()

        b.AddColumn(260, "USERS_ANSPRECH_ZUORD_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(capAdrZuord) _
            .WithJoin("LEFT JOIN USERS USERS_ANSPRECH_ZUORD_AND ON USERS_ANSPRECH_ZUORD_AND.ID = ADR_ANSPRECH_ZUORD.ID_USERS_ANDERUNG").DependsOn(259).Build()
        b.AddColumn(261, "ADR_ANSPRECH_ZUORD.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithCaptionGroup(capAdrZuord) _
            .WithFormat("dd.MM.yyyy").DependsOn(259).Build()

        'Freie Infos
        b.AddColumn(270, "ADR_FREE.FREIDATUM1").WithLocStringIds({"1342"}).WithCaptionGroup(capAdrId).WithFormat("dd.MM.yyyy") _
            .WithJoin("LEFT JOIN ADR_FREE ON ADR_FREE.ID_ADR = ADR.ID").Build()
        ' Column 270 above both shows FREIDATUM1 and carries the ADR_FREE join. Every ADR_FREE
        ' column, including the relation lookups 304–318, depends on 270 directly or through its
        ' KURZ column.
        b.AddColumn(271, "ADR_FREE.FREIDATUM2").WithLocStringIds({"1343"}).WithCaptionGroup(capAdrId) _
            .WithFormat("dd.MM.yyyy").DependsOn(270).Build()
        b.AddColumn(272, "ADR_FREE.FREIDATUM3").WithLocStringIds({"1344"}).WithCaptionGroup(capAdrId) _
            .WithFormat("dd.MM.yyyy").DependsOn(270).Build()
        b.AddColumn(273, "ADR_FREE.FREIDATUM4").WithLocStringIds({"1345"}).WithCaptionGroup(capAdrId) _
            .WithFormat("dd.MM.yyyy").DependsOn(270).Build()
        b.AddColumn(274, "ADR_FREE.FREIDATUM5").WithLocStringIds({"1346"}).WithCaptionGroup(capAdrId) _
            .WithFormat("dd.MM.yyyy").DependsOn(270).Build()

        ' FREINUM1–5 (275–279) use format "0" and show whole numbers. FREINUM6–10 (280–284) carry
        ' no format.
        b.AddColumn(275, "ADR_FREE.FREINUM1").WithLocStringIds({"1347"}).WithCaptionGroup(capAdrId) _
            .WithFormat("0").DependsOn(270).Build()
        b.AddColumn(276, "ADR_FREE.FREINUM2").WithLocStringIds({"1348"}).WithCaptionGroup(capAdrId) _
            .WithFormat("0").DependsOn(270).Build()
        b.AddColumn(277, "ADR_FREE.FREINUM3").WithLocStringIds({"1349"}).WithCaptionGroup(capAdrId) _
            .WithFormat("0").DependsOn(270).Build()
        b.AddColumn(278, "ADR_FREE.FREINUM4").WithLocStringIds({"1350"}).WithCaptionGroup(capAdrId) _
         .WithFormat("0").DependsOn(270).Build()
        b.AddColumn(279, "ADR_FREE.FREINUM5").WithLocStringIds({"1351"}).WithCaptionGroup(capAdrId) _
            .WithFormat("0").DependsOn(270).Build()
        b.AddColumn(280, "ADR_FREE.FREINUM6").WithLocStringIds({"1352"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()
        b.AddColumn(281, "ADR_FREE.FREINUM7").WithLocStringIds({"1353"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()
        b.AddColumn(282, "ADR_FREE.FREINUM8").WithLocStringIds({"1354"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()
        b.AddColumn(283, "ADR_FREE.FREINUM9").WithLocStringIds({"1355"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()
        b.AddColumn(284, "ADR_FREE.FREINUM10").WithLocStringIds({"1356"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()
        b.AddColumn(285, "ADR_FREE.FREITEXT1").WithLocStringIds({"1357"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()
        b.AddColumn(286, "ADR_FREE.FREITEXT2").WithLocStringIds({"1358"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()
        b.AddColumn(287, "ADR_FREE.FREITEXT3").WithLocStringIds({"1359"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()
        b.AddColumn(288, "ADR_FREE.FREITEXT4").WithLocStringIds({"1360"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()
        b.AddColumn(289, "ADR_FREE.FREITEXT5").WithLocStringIds({"1361"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()

        ' Unlike the ADR_ARB_LOHN.FREIBIT columns 373–377, which return the stored bit, these five
        ' turn the ADR_FREE bits into the localized texts.
        b.AddColumn(290, String.Format("(CASE WHEN ADR_FREE.FREIBIT1 = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"1362"}).WithCaptionGroup(capAdrId).DependsOn(270).Build()
        b.AddColumn(291, String.Format("(CASE WHEN ADR_FREE.FREIBIT2 = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"1363"}).WithCaptionGroup(capAdrId).DependsOn(270).Build()
        b.AddColumn(292, String.Format("(CASE WHEN ADR_FREE.FREIBIT3 = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"1364"}).WithCaptionGroup(capAdrId).DependsOn(270).Build()
        b.AddColumn(293, String.Format("(CASE WHEN ADR_FREE.FREIBIT4 = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"1365"}).WithCaptionGroup(capAdrId).DependsOn(270).Build()
        b.AddColumn(294, String.Format("(CASE WHEN ADR_FREE.FREIBIT5 = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"1366"}).WithCaptionGroup(capAdrId).DependsOn(270).Build()

        b.AddColumn(295, "ADR_FREE.FREITEXT6").WithLocStringIds({"1367"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()
        b.AddColumn(296, "ADR_FREE.FREITEXT7").WithLocStringIds({"1368"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()
        b.AddColumn(297, "ADR_FREE.FREITEXT8").WithLocStringIds({"1369"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()
        b.AddColumn(298, "ADR_FREE.FREITEXT9").WithLocStringIds({"1370"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()
        b.AddColumn(299, "ADR_FREE.FREITEXT10").WithLocStringIds({"1371"}).WithCaptionGroup(capAdrId) _
            .DependsOn(270).Build()

        ' T_ZAHLART is joined twice from ADR, once per foreign key, under the aliases
        ' T_ZAHLART_AUSGANGSRECH and T_ZAHLART_EINGANGSRECH.
        b.AddColumn(300, "T_ZAHLART_AUSGANGSRECH.LANG").WithLocStringIds({"1473"}).WithCaptionGroup(capAdrG) _
            .WithJoin("LEFT JOIN T_ZAHLART T_ZAHLART_AUSGANGSRECH ON ADR.ID_T_ZAHLART_AUSGANGSRECH = T_ZAHLART_AUSGANGSRECH.ID").Build()
        b.AddColumn(301, "T_ZAHLART_EINGANGSRECH.LANG").WithLocStringIds({"1474"}).WithCaptionGroup(capAdrG) _
           .WithJoin("LEFT JOIN T_ZAHLART T_ZAHLART_EINGANGSRECH ON ADR.ID_T_ZAHLART_EINGANGSRECH = T_ZAHLART_EINGANGSRECH.ID").Build()
        ' PROZENT and DOKUMENT belong to the ADR_ZERT row of anchor 137; DOKUMENT also adds
        ' ForceAddSuffix to its chain.
        b.AddColumn(302, "ADR_ZERT.PROZENT").WithLocStringIds({"1877"}).WithCaptionGroup(capZert) _
                .DependsOn(137).Build()
        b.AddColumn(303, "ADR_ZERT.DOKUMENT").WithLocStringIds({"1968"}).WithCaptionGroup(capZert) _
                .DependsOn(137).ForceAddSuffix().Build()

        ' T_RELTABLE is joined five times from ADR_FREE (ADR_T_RELTABLE1–5) and five more times
        ' from ADR_ARB_LOHN (T_RELTABLE1–5 at 406–410); the ADR_ prefix keeps the two sets apart.
        ' Caption ids pair a per-slot first id (2798–2802) with a per-field second id: 1070 for
        ' KURZ, 1071 for LANG, 2768 for BESCHREIBUNG. LANG and BESCHREIBUNG depend on their slot's
        ' KURZ column, which depends on 270.
        b.AddColumn(304, "ADR_T_RELTABLE1.KURZ").WithLocStringIds({"2798", "1070"}).WithCaptionGroup(capAdrId) _
            .WithJoin("LEFT JOIN T_RELTABLE ADR_T_RELTABLE1 ON ADR_T_RELTABLE1.ID = ADR_FREE.ID_T_RELTABLE1").DependsOn(270).Build()
        b.AddColumn(305, "ADR_T_RELTABLE1.LANG").WithLocStringIds({"2798", "1071"}).WithCaptionGroup(capAdrId).DependsOn(304).Build()
        b.AddColumn(306, "ADR_T_RELTABLE1.BESCHREIBUNG").WithLocStringIds({"2798", "2768"}).WithCaptionGroup(capAdrId).DependsOn(304).Build()

        b.AddColumn(307, "ADR_T_RELTABLE2.KURZ").WithLocStringIds({"2799", "1070"}).WithCaptionGroup(capAdrId) _
            .WithJoin("LEFT JOIN T_RELTABLE ADR_T_RELTABLE2 ON ADR_T_RELTABLE2.ID = ADR_FREE.ID_T_RELTABLE2").DependsOn(270).Build()
        b.AddColumn(308, "ADR_T_RELTABLE2.LANG").WithLocStringIds({"2799", "1071"}).WithCaptionGroup(capAdrId).DependsOn(307).Build()
        b.AddColumn(309, "ADR_T_RELTABLE2.BESCHREIBUNG").WithLocStringIds({"2799", "2768"}).WithCaptionGroup(capAdrId).DependsOn(307).Build()

        b.AddColumn(310, "ADR_T_RELTABLE3.KURZ").WithLocStringIds({"2800", "1070"}).WithCaptionGroup(capAdrId) _
            .WithJoin("LEFT JOIN T_RELTABLE ADR_T_RELTABLE3 ON ADR_T_RELTABLE3.ID = ADR_FREE.ID_T_RELTABLE3").DependsOn(270).Build()
        b.AddColumn(311, "ADR_T_RELTABLE3.LANG").WithLocStringIds({"2800", "1071"}).WithCaptionGroup(capAdrId).DependsOn(310).Build()
        b.AddColumn(312, "ADR_T_RELTABLE3.BESCHREIBUNG").WithLocStringIds({"2800", "2768"}).WithCaptionGroup(capAdrId).DependsOn(310).Build()

        b.AddColumn(313, "ADR_T_RELTABLE4.KURZ").WithLocStringIds({"2801", "1070"}).WithCaptionGroup(capAdrId) _
           .WithJoin("LEFT JOIN T_RELTABLE ADR_T_RELTABLE4 ON ADR_T_RELTABLE4.ID = ADR_FREE.ID_T_RELTABLE4").DependsOn(270).Build()
        b.AddColumn(314, "ADR_T_RELTABLE4.LANG").WithLocStringIds({"2801", "1071"}).WithCaptionGroup(capAdrId).DependsOn(313).Build()
        b.AddColumn(315, "ADR_T_RELTABLE4.BESCHREIBUNG").WithLocStringIds({"2801", "2768"}).WithCaptionGroup(capAdrId).DependsOn(313).Build()

        b.AddColumn(316, "ADR_T_RELTABLE5.KURZ").WithLocStringIds({"2802", "1070"}).WithCaptionGroup(capAdrId) _
           .WithJoin("LEFT JOIN T_RELTABLE ADR_T_RELTABLE5 ON ADR_T_RELTABLE5.ID = ADR_FREE.ID_T_RELTABLE5").DependsOn(270).Build()
        b.AddColumn(317, "ADR_T_RELTABLE5.LANG").WithLocStringIds({"2802", "1071"}).WithCaptionGroup(capAdrId).DependsOn(316).Build()
        b.AddColumn(318, "ADR_T_RELTABLE5.BESCHREIBUNG").WithLocStringIds({"2802", "2768"}).WithCaptionGroup(capAdrId).DependsOn(316).Build()

        ' BEMERKUNG and the following UNZULASSIG flag read the ADR_ZERT row of anchor 137; both
        ' add ForceAddSuffix.
        b.AddColumn(320, "ADR_ZERT.BEMERKUNG").WithLocStringIds({"1969"}).WithCaptionGroup(capZert) _
            .DependsOn(137).ForceAddSuffix().Build()
        b.AddColumn(321, String.Format("(CASE WHEN ADR_ZERT.UNZULASSIG = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"165"}).WithCaptionGroup(capZert) _
            .DependsOn(137).ForceAddSuffix().Build()

        'Arbeitslohn
        b.AddColumn(351, "ADR_ARB_LOHN.DATUM_EINTRITT").WithLocStringIds({"1610"}).WithCaptionGroup(capLohn) _
                .WithFormat("dd.MM.yyyy").WithJoin("LEFT JOIN ADR_ARB_LOHN ON ADR_ARB_LOHN.ID_ADR = ADR.ID").Build()
        ' Column 351 above shows DATUM_EINTRITT and carries the ADR_ARB_LOHN join. Columns
        ' 352–377, 405 and 406–410 depend on it.
        b.AddColumn(352, "ADR_ARB_LOHN.DATUM_AUSTRITT").WithLocStringIds({"1611"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(351).Build()
        b.AddColumn(353, "ADR_ARB_LOHN.FREIDATUM1").WithLocStringIds({"1585"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(351).Build()
        b.AddColumn(354, "ADR_ARB_LOHN.FREIDATUM2").WithLocStringIds({"1586"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(351).Build()
        b.AddColumn(355, "ADR_ARB_LOHN.FREIDATUM3").WithLocStringIds({"1587"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(351).Build()
        b.AddColumn(356, "ADR_ARB_LOHN.FREIDATUM4").WithLocStringIds({"1588"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(351).Build()
        b.AddColumn(357, "ADR_ARB_LOHN.FREIDATUM5").WithLocStringIds({"1589"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(351).Build()
        ' FREINUM1–5 (358–362) use "0"; FREINUM6–10 (363–367) use "0.0000", so 2 prints as 2.0000.
        b.AddColumn(358, "ADR_ARB_LOHN.FREINUM1").WithLocStringIds({"1590"}).WithCaptionGroup(capLohn) _
            .WithFormat("0").DependsOn(351).Build()
        b.AddColumn(359, "ADR_ARB_LOHN.FREINUM2").WithLocStringIds({"1591"}).WithCaptionGroup(capLohn) _
            .WithFormat("0").DependsOn(351).Build()
        b.AddColumn(360, "ADR_ARB_LOHN.FREINUM3").WithLocStringIds({"1592"}).WithCaptionGroup(capLohn) _
            .WithFormat("0").DependsOn(351).Build()
        b.AddColumn(361, "ADR_ARB_LOHN.FREINUM4").WithLocStringIds({"1593"}).WithCaptionGroup(capLohn) _
            .WithFormat("0").DependsOn(351).Build()
        b.AddColumn(362, "ADR_ARB_LOHN.FREINUM5").WithLocStringIds({"1594"}).WithCaptionGroup(capLohn) _
            .WithFormat("0").DependsOn(351).Build()
        b.AddColumn(363, "ADR_ARB_LOHN.FREINUM6").WithLocStringIds({"1595"}).WithCaptionGroup(capLohn) _
            .WithFormat("0.0000").DependsOn(351).Build()
        b.AddColumn(364, "ADR_ARB_LOHN.FREINUM7").WithLocStringIds({"1596"}).WithCaptionGroup(capLohn) _
            .WithFormat("0.0000").DependsOn(351).Build()
        b.AddColumn(365, "ADR_ARB_LOHN.FREINUM8").WithLocStringIds({"1597"}).WithCaptionGroup(capLohn) _
            .WithFormat("0.0000").DependsOn(351).Build()
        b.AddColumn(366, "ADR_ARB_LOHN.FREINUM9").WithLocStringIds({"1598"}).WithCaptionGroup(capLohn) _
            .WithFormat("0.0000").DependsOn(351).Build()
        b.AddColumn(367, "ADR_ARB_LOHN.FREINUM10").WithLocStringIds({"1599"}).WithCaptionGroup(capLohn) _
            .WithFormat("0.0000").DependsOn(351).Build()
        b.AddColumn(368, "ADR_ARB_LOHN.FREITEXT1").WithLocStringIds({"1600"}).WithCaptionGroup(capLohn) _
            .DependsOn(351).Build()
        b.AddColumn(369, "ADR_ARB_LOHN.FREITEXT2").WithLocStringIds({"1601"}).WithCaptionGroup(capLohn) _
            .DependsOn(351).Build()
        b.AddColumn(370, "ADR_ARB_LOHN.FREITEXT3").WithLocStringIds({"1602"}).WithCaptionGroup(capLohn) _
            .DependsOn(351).Build()
        b.AddColumn(371, "ADR_ARB_LOHN.FREITEXT4").WithLocStringIds({"1603"}).WithCaptionGroup(capLohn) _
            .DependsOn(351).Build()
        b.AddColumn(372, "ADR_ARB_LOHN.FREITEXT5").WithLocStringIds({"1604"}).WithCaptionGroup(capLohn) _
            .DependsOn(351).Build()
        ' FREIBIT1–5 are returned as stored, without the CASE translation that ADR_FREE.FREIBIT
        ' receives at 290–294.
        b.AddColumn(373, "ADR_ARB_LOHN.FREIBIT1").WithLocStringIds({"1605"}).WithCaptionGroup(capLohn) _
            .DependsOn(351).Build()
        b.AddColumn(374, "ADR_ARB_LOHN.FREIBIT2").WithLocStringIds({"1606"}).WithCaptionGroup(capLohn) _
            .DependsOn(351).Build()
        b.AddColumn(375, "ADR_ARB_LOHN.FREIBIT3").WithLocStringIds({"1607"}).WithCaptionGroup(capLohn) _
            .DependsOn(351).Build()
        b.AddColumn(376, "ADR_ARB_LOHN.FREIBIT4").WithLocStringIds({"1608"}).WithCaptionGroup(capLohn) _
            .DependsOn(351).Build()
        b.AddColumn(377, "ADR_ARB_LOHN.FREIBIT5").WithLocStringIds({"1609"}).WithCaptionGroup(capLohn) _
            .DependsOn(351).Build()

        ' Latest-row join. The subquery ranks each address's ADR_ARB_LOHN_FERIENGUT rows by
        ' DATUM_FERIEN descending, then MANUELLE_BUCHUNG ascending, and joins only rank 1. A
        ' second join fetches that row by ID, so GUTHABEN and DATUM_FERIEN at 379 come from the
        ' same row. Of two rows on the latest date with MANUELLE_BUCHUNG 0 and 1, the 0 row wins.
        ' RANK gives full ties the same rank, so two rows equal on both keys are both joined and
        ' the address appears twice.
        b.AddColumn(378, "ADR_ARB_LOHN_FERIENGUT.GUTHABEN").WithLocStringIds({"1613"}).WithCaptionGroup(capLohn) _
            .WithFormat("0.00") _
            .WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_FERIEN DESC, MANUELLE_BUCHUNG ASC) AS ITEM FROM ADR_ARB_LOHN_FERIENGUT) FERIENGUT ON FERIENGUT.ITEM = 1 And FERIENGUT.ID_ADR = ADR.ID" & vbCrLf & _
             "LEFT JOIN ADR_ARB_LOHN_FERIENGUT ON ADR_ARB_LOHN_FERIENGUT.ID = FERIENGUT.ID").Build()
        b.AddColumn(379, "ADR_ARB_LOHN_FERIENGUT.DATUM_FERIEN").WithLocStringIds({"2123"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(378).Build()
        ' Same latest-row pattern over ADR_ARB_LOHN_UEBERZEIT, ordered by DATUM_UEBERZEIT; column
        ' 381 reads the date of that row.
        b.AddColumn(380, "ADR_ARB_LOHN_UEBERZEIT.GUTHABEN").WithLocStringIds({"1614"}).WithCaptionGroup(capLohn) _
            .WithFormat("0.00") _
            .WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_UEBERZEIT DESC, MANUELLE_BUCHUNG ASC) AS ITEM FROM ADR_ARB_LOHN_UEBERZEIT) UEBERZEIT ON UEBERZEIT.ITEM = 1 AND UEBERZEIT.ID_ADR = ADR.ID" & vbCrLf & _
             "LEFT JOIN ADR_ARB_LOHN_UEBERZEIT ON ADR_ARB_LOHN_UEBERZEIT.ID = UEBERZEIT.ID").Build()
        b.AddColumn(381, "ADR_ARB_LOHN_UEBERZEIT.DATUM_UEBERZEIT").WithLocStringIds({"2124"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(380).Build()
        ' Same latest-row pattern over ADR_ARB_LOHN_DIENSTALTGESCHENK; column 383 reads its date.
        b.AddColumn(382, "ADR_ARB_LOHN_DIENSTALTGESCHENK.GUTHABEN").WithLocStringIds({"1615"}).WithCaptionGroup(capLohn) _
            .WithFormat("0.00") _
            .WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_DIENSTALTGESCHENK DESC, MANUELLE_BUCHUNG ASC) AS ITEM FROM ADR_ARB_LOHN_DIENSTALTGESCHENK) DIENSTALTGESCHENK ON DIENSTALTGESCHENK.ITEM = 1 AND DIENSTALTGESCHENK.ID_ADR = ADR.ID" & vbCrLf & _
             "LEFT JOIN ADR_ARB_LOHN_DIENSTALTGESCHENK ON ADR_ARB_LOHN_DIENSTALTGESCHENK.ID = DIENSTALTGESCHENK.ID").Build()
        b.AddColumn(383, "ADR_ARB_LOHN_DIENSTALTGESCHENK.DATUM_DIENSTALTGESCHENK").WithLocStringIds({"2125"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(382).Build()
        ' ADR_ARB_LOHN_FREI_GUTHABEN holds several kinds of rows, told apart by TYP. This join
        ' ranks only TYP = 1 rows, ordered by date alone, with no MANUELLE_BUCHUNG tie-breaker.
        b.AddColumn(384, "ADR_ARB_LOHN_FREI_GUTHABEN_1.GUTHABEN").WithLocStringIds({"1616"}).WithCaptionGroup(capLohn) _
            .WithFormat("0.00") _
            .WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_FREI_GUTHABEN DESC) AS ITEM FROM ADR_ARB_LOHN_FREI_GUTHABEN WHERE TYP =1) FREI_GUTHABEN_1 ON FREI_GUTHABEN_1.ITEM = 1 And FREI_GUTHABEN_1.ID_ADR = ADR.ID" & vbCrLf & _
             "LEFT JOIN ADR_ARB_LOHN_FREI_GUTHABEN ADR_ARB_LOHN_FREI_GUTHABEN_1 ON ADR_ARB_LOHN_FREI_GUTHABEN_1.ID = FREI_GUTHABEN_1.ID").Build()
        b.AddColumn(385, "ADR_ARB_LOHN_FREI_GUTHABEN_1.DATUM_FREI_GUTHABEN").WithLocStringIds({"2126"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(384).Build()
        ' Second join over the same table for TYP = 2. It uses the aliases FREI_GUTHABEN_2 and
        ' ADR_ARB_LOHN_FREI_GUTHABEN_2, so both kinds can appear side by side.
        b.AddColumn(386, "ADR_ARB_LOHN_FREI_GUTHABEN_2.GUTHABEN").WithLocStringIds({"1617"}).WithCaptionGroup(capLohn) _
            .WithFormat("0.00") _
            .WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_FREI_GUTHABEN DESC) AS ITEM FROM ADR_ARB_LOHN_FREI_GUTHABEN WHERE TYP =2) FREI_GUTHABEN_2 ON FREI_GUTHABEN_2.ITEM = 1 AND FREI_GUTHABEN_2.ID_ADR = ADR.ID" & vbCrLf & _
             "LEFT JOIN ADR_ARB_LOHN_FREI_GUTHABEN ADR_ARB_LOHN_FREI_GUTHABEN_2 ON ADR_ARB_LOHN_FREI_GUTHABEN_2.ID = FREI_GUTHABEN_2.ID").Build()
        b.AddColumn(387, "ADR_ARB_LOHN_FREI_GUTHABEN_2.DATUM_FREI_GUTHABEN").WithLocStringIds({"2127"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(386).Build()

        ' Latest row by DATUM_VON. FAKTOR is shown with eight decimals, so 1 prints as 1.00000000.
        ' Columns 389 and 390 give the DATUM_VON and DATUM_BIS of the same row.
        b.AddColumn(388, "ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.FAKTOR").WithLocStringIds({"1618"}).WithCaptionGroup(capLohn) _
            .WithFormat("0.00000000") _
            .WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_VON DESC) AS ITEM FROM ADR_ARB_LOHN_SOLLSTUNDENFAKTOR) SOLLSTUNDENFAKTOR ON SOLLSTUNDENFAKTOR.ITEM = 1 AND SOLLSTUNDENFAKTOR.ID_ADR = ADR.ID" & vbCrLf & _
             "LEFT JOIN ADR_ARB_LOHN_SOLLSTUNDENFAKTOR ON ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.ID = SOLLSTUNDENFAKTOR.ID").Build()
        b.AddColumn(389, "ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.DATUM_VON").WithLocStringIds({"2128"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(388).Build()
        b.AddColumn(390, "ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.DATUM_BIS").WithLocStringIds({"2129"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(388).Build()

        ' Latest row of ADR_ARB_LOHN_LOHNGRUPPE by DATUM_VON. Columns 391, 392, 394 and 395 read
        ' through this join and depend on 393; 391 and 392 are added after it despite their lower
        ' numbers.
        b.AddColumn(393, "ADR_ARB_LOHN_LOHNGRUPPE.KOSTENSATZ").WithLocStringIds({"1672"}).WithCaptionGroup(capLohn) _
            .WithFormat("0.00") _
            .WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_VON DESC) AS ITEM FROM ADR_ARB_LOHN_LOHNGRUPPE) LOHNGRUPPE ON LOHNGRUPPE.ITEM = 1 And LOHNGRUPPE.ID_ADR = ADR.ID" & vbCrLf & _
             "LEFT JOIN ADR_ARB_LOHN_LOHNGRUPPE ON ADR_ARB_LOHN_LOHNGRUPPE.ID = LOHNGRUPPE.ID").Build()
        b.AddColumn(391, "T_KLR_MITARBEIT_FUNKT.LANG").WithLocStringIds({"1619"}).WithCaptionGroup(capLohn) _
                .WithJoin("LEFT JOIN T_KLR_MITARBEIT_FUNKT ON T_KLR_MITARBEIT_FUNKT.ID = ADR_ARB_LOHN_LOHNGRUPPE.ID_T_KLR_MITARBEIT_FUNKT").DependsOn(393).Build()
        b.AddColumn(392, "WARENKATALOG.LANG").WithLocStringIds({"1671"}).WithCaptionGroup(capWarenkatalog) _
                        .WithJoin("LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = ADR_ARB_LOHN_LOHNGRUPPE.ID_WARENKATALOG").DependsOn(393).Build()
        b.AddColumn(394, "ADR_ARB_LOHN_LOHNGRUPPE.DATUM_VON").WithLocStringIds({"2130"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(393).Build()
        b.AddColumn(395, "ADR_ARB_LOHN_LOHNGRUPPE.DATUM_BIS").WithLocStringIds({"2131"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(393).Build()

        ' ADR_ARB_LOHN_FREI_WERT is joined three times, for TYP 1, 2 and 3, each with its own pair
        ' of aliases and its own DATUM_VON and DATUM_BIS columns.
        b.AddColumn(396, "ADR_ARB_LOHN_FREI_WERT_1.WERT").WithLocStringIds({"1620"}).WithCaptionGroup(capLohn) _
            .WithFormat("0.00") _
            .WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_VON DESC) AS ITEM FROM ADR_ARB_LOHN_FREI_WERT WHERE TYP = 1) FREI_WERT_1 ON FREI_WERT_1.ITEM = 1 AND FREI_WERT_1.ID_ADR = ADR.ID" & vbCrLf & _
             "LEFT JOIN ADR_ARB_LOHN_FREI_WERT ADR_ARB_LOHN_FREI_WERT_1 ON ADR_ARB_LOHN_FREI_WERT_1.ID = FREI_WERT_1.ID").Build()
        b.AddColumn(397, "ADR_ARB_LOHN_FREI_WERT_1.DATUM_VON").WithLocStringIds({"2132"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(396).Build()
        b.AddColumn(398, "ADR_ARB_LOHN_FREI_WERT_1.DATUM_BIS").WithLocStringIds({"2133"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(396).Build()
        b.AddColumn(399, "ADR_ARB_LOHN_FREI_WERT_2.WERT").WithLocStringIds({"1621"}).WithCaptionGroup(capLohn) _
           .WithFormat("0.00") _
           .WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_VON DESC) AS ITEM FROM ADR_ARB_LOHN_FREI_WERT WHERE TYP = 2) FREI_WERT_2 ON FREI_WERT_2.ITEM = 1 And FREI_WERT_2.ID_ADR = ADR.ID" & vbCrLf & _
            "LEFT JOIN ADR_ARB_LOHN_FREI_WERT ADR_ARB_LOHN_FREI_WERT_2 ON ADR_ARB_LOHN_FREI_WERT_2.ID = FREI_WERT_2.ID").Build()
        b.AddColumn(400, "ADR_ARB_LOHN_FREI_WERT_2.DATUM_VON").WithLocStringIds({"2134"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(399).Build()
        b.AddColumn(401, "ADR_ARB_LOHN_FREI_WERT_2.DATUM_BIS").WithLocStringIds({"2135"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(399).Build()

        b.AddColumn(402, "ADR_ARB_LOHN_FREI_WERT_3.WERT").WithLocStringIds({"1622"}).WithCaptionGroup(capLohn) _
           .WithFormat("0.00") _
           .WithJoin("LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_VON DESC) AS ITEM FROM ADR_ARB_LOHN_FREI_WERT WHERE TYP = 3) FREI_WERT_3 ON FREI_WERT_3.ITEM = 1 AND FREI_WERT_3.ID_ADR = ADR.ID" & vbCrLf & _
             "LEFT JOIN ADR_ARB_LOHN_FREI_WERT ADR_ARB_LOHN_FREI_WERT_3 ON ADR_ARB_LOHN_FREI_WERT_3.ID = FREI_WERT_3.ID").Build()
        b.AddColumn(403, "ADR_ARB_LOHN_FREI_WERT_3.DATUM_VON").WithLocStringIds({"2136"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(402).Build()
        b.AddColumn(404, "ADR_ARB_LOHN_FREI_WERT_3.DATUM_BIS").WithLocStringIds({"2137"}).WithCaptionGroup(capLohn) _
            .WithFormat("dd.MM.yyyy").DependsOn(402).Build()

        ' ACL joined as ACL_ZEIT through ADR_ARB_LOHN.ID_ACL_ZEIT, so it needs the ADR_ARB_LOHN
        ' join of column 351.
        b.AddColumn(405, "ACL_ZEIT.KURZ").WithLocStringIds({"1876"}).WithCaptionGroup(capLohn) _
                .WithJoin("LEFT JOIN ACL ACL_ZEIT ON ACL_ZEIT.ID = ADR_ARB_LOHN.ID_ACL_ZEIT").DependsOn(351).Build()


        'Freibitstexte
        b.AddColumn(406, "T_RELTABLE1.KURZ").WithLocStringIds({"4689"}).WithCaptionGroup(capLohn) _
            .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = ADR_ARB_LOHN.ID_T_RELTABLE1").DependsOn(351).Build()
        ' Like column 406 above, each of these follows one ID_T_RELTABLE field of ADR_ARB_LOHN to
        ' its own T_RELTABLE alias and shows KURZ only.
        b.AddColumn(407, "T_RELTABLE2.KURZ").WithLocStringIds({"4690"}).WithCaptionGroup(capLohn) _
            .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = ADR_ARB_LOHN.ID_T_RELTABLE2").DependsOn(351).Build()
        b.AddColumn(408, "T_RELTABLE3.KURZ").WithLocStringIds({"4691"}).WithCaptionGroup(capLohn) _
            .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = ADR_ARB_LOHN.ID_T_RELTABLE3").DependsOn(351).Build()
        b.AddColumn(409, "T_RELTABLE4.KURZ").WithLocStringIds({"4692"}).WithCaptionGroup(capLohn) _
            .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = ADR_ARB_LOHN.ID_T_RELTABLE4").DependsOn(351).Build()
        b.AddColumn(410, "T_RELTABLE5.KURZ").WithLocStringIds({"4693"}).WithCaptionGroup(capLohn) _
            .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = ADR_ARB_LOHN.ID_T_RELTABLE5").DependsOn(351).Build()

        b.AddColumn(411, "").WithCaptionGroup(capJalvevia) _
            .WithJoin("LEFT JOIN ADR_FHPDATLOG_STATUS_MEDIA ON ADR_FHPDATLOG_STATUS_MEDIA.ID_ADR = ADR.ID").Build()

        b.AddColumn(412, "T_JALVEVIA_DATLOG_TYP.LANG").WithLocStringIds({"4722"}).WithCaptionGroup(capJalvevia) _
            .WithJoin("LEFT JOIN T_JALVEVIA_DATLOG_TYP ON T_JALVEVIA_DATLOG_TYP.ID = ADR_FHPDATLOG_STATUS_MEDIA.ID_T_JALVEVIA_DATLOG_TYP").DependsOn(411).Build()
        ' Column 411 above is the join-only anchor for ADR_FHPDATLOG_STATUS_MEDIA; 412–414 read
        ' through it and depend on it.
        b.AddColumn(413, "ADR_FHPDATLOG_STATUS_MEDIA.STATUS_ID").WithLocStringIds({"4723"}).WithCaptionGroup(capJalvevia).DependsOn(411).Build()
        b.AddColumn(414, "ADR_FHPDATLOG_STATUS_MEDIA.MEDIENTYP").WithLocStringIds({"4724"}).WithCaptionGroup(capJalvevia).DependsOn(411).Build()

        'Lagerplätze
        b.AddColumn(420, "").WithCaptionGroup(capLager) _
            .WithJoin("LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID_ADR = ADR.ID").Build()
        ' Column 420 above is the join-only anchor for ADR_LAGERPLATZ, one row per record of the
        ' address. Columns 421–431 depend on it directly or through 428.
        b.AddColumn(421, "ADR_LAGERPLATZ.LAGERNAME").WithLocStringIds({"2143"}).WithCaptionGroup(capLager).DependsOn(420).Build()
        b.AddColumn(422, "ADR_LAGERPLATZ.ORT").WithLocStringIds({"2151"}).WithCaptionGroup(capLager).DependsOn(420).Build()
        b.AddColumn(423, "ADR_LAGERPLATZ.PLZ").WithLocStringIds({"2145"}).WithCaptionGroup(capLager).DependsOn(420).Build()
        b.AddColumn(424, "ADR_LAGERPLATZ.STRASSE").WithLocStringIds({"2144"}).WithCaptionGroup(capLager).DependsOn(420).Build()
        b.AddColumn(425, "ADR_LAGERPLATZ.TECH_EMAIL").WithLocStringIds({"2146"}).WithCaptionGroup(capLager).DependsOn(420).Build()
        ' The _LAGER aliases keep these T_NATIONEN and T_BUNDESLAND joins apart from the ADR-keyed
        ' ones of columns 13, 14 and 53 and the T_GEMARKUNG ones at 231 and 232.
        b.AddColumn(426, "T_NATIONEN_LAGER.KURZ_NATIO").WithLocStringIds({"2147"}).WithCaptionGroup(capLager) _
            .WithJoin("LEFT JOIN T_NATIONEN T_NATIONEN_LAGER ON T_NATIONEN_LAGER.ID = ADR_LAGERPLATZ.ID_T_NATIONEN").DependsOn(420).Build()
        b.AddColumn(427, "T_BUNDESLAND_LAGER.KURZ").WithLocStringIds({"2148"}).WithCaptionGroup(capLager) _
            .WithJoin("LEFT JOIN T_BUNDESLAND T_BUNDESLAND_LAGER ON T_BUNDESLAND_LAGER.ID = ADR_LAGERPLATZ.ID_T_BUNDESLAND").DependsOn(420).Build()

        ' Same coordinate functions as columns 85–88, but on GEO_POS_LAGER, keyed by
        ' ADR_LAGERPLATZ.ID_GEO_POSITION. Columns 429–431 depend on this column.
        b.AddColumn(428, "dbo.GetCoordinate_Y(GEO_POS_LAGER.GEO)").WithLocStringIds({"1874"}).WithCaptionGroup(capLager).WithFormat("0f") _
            .WithJoin("LEFT JOIN GEO_POSITION GEO_POS_LAGER ON GEO_POS_LAGER.ID = ADR_LAGERPLATZ.ID_GEO_POSITION").DependsOn(420).Build()
        b.AddColumn(429, "dbo.GetCoordinate_X(GEO_POS_LAGER.GEO)").WithLocStringIds({"1875"}).WithCaptionGroup(capLager).WithFormat("0f").DependsOn(428).Build()
        b.AddColumn(430, "dbo.GetCoordinate_Y_DMS(GEO_POS_LAGER.GEO)").WithLocStringIds({"1845"}).WithCaptionGroup(capLager).DependsOn(428).Build()
        b.AddColumn(431, "dbo.GetCoordinate_X_DMS(GEO_POS_LAGER.GEO)").WithLocStringIds({"1846"}).WithCaptionGroup(capLager).DependsOn(428).Build()
        b.AddColumn(432, "ADR.TECH_EMAIL").WithLocStringIds({"2271"}).WithCaptionGroup(capAdr).Build()

        ' BIC and LANG of the T_BLZ row joined by column 130. They need that join, so they depend
        ' on 130, not on the bank anchor 129.
        b.AddColumn(433, "T_BLZ.BIC").WithLocStringIds({"66"}).WithCaptionGroup(capBank).DependsOn(130).Build()
        b.AddColumn(434, "T_BLZ.LANG").WithLocStringIds({"176"}).WithCaptionGroup(capBank).DependsOn(130).Build()
        ' More fields of the ADR row reached through ADR_WBFBG at column 100.
        b.AddColumn(435, "ADR_WBFBG.KURZBEZEICHNUNG").WithLocStringIds({"2763"}).WithCaptionGroup(capWb).DependsOn(100).Build()
        b.AddColumn(436, "ADR_WBFBG.FIRMA").WithLocStringIds({"2764"}).WithCaptionGroup(capWb).DependsOn(100).Build()
        b.AddColumn(437, "ADR_WBFBG.VORNAME").WithLocStringIds({"2765"}).WithCaptionGroup(capWb).DependsOn(100).Build()
        b.AddColumn(438, "ADR_WBFBG.NAME").WithLocStringIds({"2766"}).WithCaptionGroup(capWb).DependsOn(100).Build()

        ' T_ORTSVERBAND_WBV is reached through ADR_WB, so the chain is 440 → 439 → 90.
        b.AddColumn(439, "T_ORTSVERBAND_WBV.KURZ").WithLocStringIds({"2816"}).WithCaptionGroup(capWb) _
            .WithJoin("LEFT JOIN T_ORTSVERBAND_WBV ON T_ORTSVERBAND_WBV.ID = ADR_WB.ID_T_ORTSVERBAND_WBV").DependsOn(90).Build()
        b.AddColumn(440, "T_ORTSVERBAND_WBV.LANG").WithLocStringIds({"2817"}).WithCaptionGroup(capWb).DependsOn(439).Build()
        b.AddColumn(441, "ADR_BEITRAEGE.MIN_BEITRAG").WithLocStringIds({"2875"}).WithCaptionGroup(capBeitrag).WithFormat("0.00").DependsOn(142).Build()

        'Gemarkungen
        b.AddColumn(442, "").WithCaptionGroup(capGema) _
           .WithJoin("LEFT JOIN ADR_GEMARKUNGEN ON ADR_GEMARKUNGEN.ID_ADR_WB = ADR.ID").Build()
        ' Column 442 above joins ADR_GEMARKUNGEN on ID_ADR_WB = ADR.ID. It is the anchor that
        ' column 215 names even though 215 is added earlier. ANTEIL reads the link row itself and
        ' shows two decimals.
        b.AddColumn(443, "ADR_GEMARKUNGEN.ANTEIL").WithLocStringIds({"2931"}).WithCaptionGroup(capGema).WithFormat("0.00").DependsOn(442).Build()

        b.AddColumn(444, "ADR_BANK.MANDAT_NR").WithLocStringIds({"987"}).WithCaptionGroup(capBank).DependsOn(129).Build()
        b.AddColumn(445, "ADR_BANK.GLAUBIGER_ID").WithLocStringIds({"1476"}).WithCaptionGroup(capBank).DependsOn(129).Build()
        b.AddColumn(446, String.Format("(CASE WHEN ADR_BANK.UNZULASSIG = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"165"}).WithCaptionGroup(capBank).DependsOn(129).Build()
        ' STANDART of the bank record, in the same CASE pattern. The chain also passes "XYZ" to
        ' VisibleForNodePrefix, which no other column here calls.
        b.AddColumn(447, String.Format("(CASE WHEN ADR_BANK.STANDART = 1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"71"}).WithCaptionGroup(capBank).DependsOn(129).VisibleForNodePrefix("XYZ").Build()
        b.AddColumn(448, "ADR_BANK.BEMERKUNG").WithLocStringIds({"174"}).WithCaptionGroup(capBank).DependsOn(129).Build()

        ' T_GEMEINDE via ADR.ID_T_GEMEINDE. It reuses caption ids "924" and "619", which columns
        ' 234 and 215 give to T_GEMARKUNG fields.
        b.AddColumn(449, "T_GEMEINDE.NUMMER").WithLocStringIds({"924"}).WithCaptionGroup(capAdr) _
            .WithJoin("LEFT JOIN T_GEMEINDE ON T_GEMEINDE.ID = ADR.ID_T_GEMEINDE").Build()
        b.AddColumn(450, "T_GEMEINDE.LANG").WithLocStringIds({"619"}).WithCaptionGroup(capAdr).DependsOn(449).Build()

        'Webnutzer
        b.AddColumn(451, "WEB_USERS.USERNAME").WithLocStringIds({"152"}).WithCaptionGroup(capWebUsers) _
            .WithJoin("LEFT JOIN WEB_USERS ON WEB_USERS.ID_ADR = ADR.ID").Build()
        ' Column 451 above joins WEB_USERS on ID_ADR. An address with several WEB_USERS rows
        ' appears once per row, and columns 452–458 read that row.
        b.AddColumn(452, "WEB_USERS.CREATION_DATE").WithLocStringIds({"62"}).WithCaptionGroup(capWebUsers) _
            .WithFormat("dd.MM.yyyy").DependsOn(451).Build()
        ' IS_APPROVED and IS_LOCKED are returned as stored, without the CASE translation used for
        ' flags elsewhere.
        b.AddColumn(453, "WEB_USERS.IS_APPROVED").WithLocStringIds({"3983"}).WithCaptionGroup(capWebUsers).DependsOn(451).Build()
        b.AddColumn(454, "WEB_USERS.IS_LOCKED").WithLocStringIds({"3984"}).WithCaptionGroup(capWebUsers).DependsOn(451).Build()
        b.AddColumn(455, "WEB_USERS.LAST_LOGIN_DATE").WithLocStringIds({"3985"}).WithCaptionGroup(capWebUsers) _
            .WithFormat("dd.MM.yyyy").DependsOn(451).Build()
        b.AddColumn(456, "WEB_USERS.LAST_ACTIVITY_DATE").WithLocStringIds({"3986"}).WithCaptionGroup(capWebUsers) _
            .WithFormat("dd.MM.yyyy").DependsOn(451).Build()
        b.AddColumn(457, "WEB_USERS_ACL.KURZ").WithLocStringIds({"3157"}).WithCaptionGroup(capWebUsers) _
            .WithJoin("LEFT JOIN ACL WEB_USERS_ACL ON WEB_USERS_ACL.ID = WEB_USERS.ID_ACL").DependsOn(451).Build()
        ' USERS joined once more, as WEB_USERS_BENUTZER, through WEB_USERS.ID_USERS, alongside the
        ' other USERS aliases.
        b.AddColumn(458, "WEB_USERS_BENUTZER.KURZ").WithLocStringIds({"295"}).WithCaptionGroup(capWebUsers) _
            .WithJoin("LEFT JOIN USERS WEB_USERS_BENUTZER ON WEB_USERS_BENUTZER.ID = WEB_USERS.ID_USERS").DependsOn(451).Build()

        b.AddColumn(459, "ADR.RECHNUNG_EMAIL").WithLocStringIds({"2679"}).WithCaptionGroup(capAdr).Build()
        ' Counterparts of columns 72–76 for the KREDITOR fields, told apart by the first caption
        ' id "4404", with identical formats.
        b.AddColumn(460, "ADR.SKONTOTAGE1_KREDITOR").WithLocStringIds({"4404", "118"}).WithCaptionGroup(capAdrG).WithFormat("0").Build()
        b.AddColumn(461, "ADR.SKONTO1_KREDITOR").WithLocStringIds({"4404", "119"}).WithCaptionGroup(capAdrG).WithFormat("0.0").Build()
        b.AddColumn(462, "ADR.SKONTOTAGE2_KREDITOR").WithLocStringIds({"4404", "120"}).WithCaptionGroup(capAdrG).WithFormat("0").Build()
        b.AddColumn(463, "ADR.SKONTO2_KREDITOR").WithLocStringIds({"4404", "121"}).WithCaptionGroup(capAdrG).WithFormat("0.0").Build()
        b.AddColumn(464, "ADR.NETTOTAGE_KREDITOR").WithLocStringIds({"4404", "122"}).WithCaptionGroup(capAdrG).WithFormat("0").Build()

        b.AddColumn(465, "ADR.LANGUAGE").WithLocStringIds({"294"}).WithCaptionGroup(capAdrG).Build()

        ' XRECH_ERHALTEN of ADR, translated by the same CASE pattern as column 41.
        b.AddColumn(466, String.Format("(CASE WHEN ADR.XRECH_ERHALTEN=1 THEN '{0}' ELSE '{1}' END)", SqlText("1294"), SqlText("1295"))).WithLocStringIds({"4795"}).WithCaptionGroup(capAdr).Build()

        'EUDR-Informationen
        b.AddColumn(467, "").WithJoin("LEFT JOIN ADR_EUDR_KOPF ON ADR_EUDR_KOPF.ID_ADR = ADR.ID").Build()
        ' Column 467 above adds only the ADR_EUDR_KOPF join, with no expression and no caption
        ' group. After it, b.Build() turns everything added to b into the returned GenModule.
        Return b.Build()
    End Function


End Class

End Namespace
