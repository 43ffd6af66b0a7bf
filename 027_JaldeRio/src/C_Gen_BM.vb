' Defines the selectable columns and the query base for the BM module, whose base table is
' BM_KOPF, as a GenModule subclass. CreateGenerator registers each column with a numeric id, an
' SQL expression, caption settings and, where needed, a LEFT JOIN. DependsOn links a column that
' reads an alias to the column whose join defines it. The joins fan out from BM_KOPF to its free
' fields and EUDR links, and through BM_HAB to HAB lines, HAB headers, piles, lots, extra fields
' and orders. GetMainFromWhere, GetDefaultColumnIds and GetPreviewConfig all rely on the ids fixed
' in CreateGenerator.
Imports CalbeTra

''' <summary>
''' Generator-Type für das Modul "Bestandsmeldung" (BM).
''' </summary>
Public Class C_Gen_BM
    Inherits GenModule

    ''' <summary>
    ''' The constructor is private, so instances come only from CreateGenerator, which passes it to
    ''' ModuleBuilder.BuildAs as a factory lambda. The module type, the base table and the id-keyed
    ''' column dictionary go straight to GenModule; nothing is added or checked at this level.
    ''' </summary>
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    ''' <summary>
    ''' Gives the starting selection for a new view. pNodeTag is ignored, so every node gets the
    ''' same four ids: 2 (BM_KOPF.NAME), 4 (ACL.LANG), 5 (BM_KOPF.DATUM) and 6 (USERS.KURZ). Column
    ''' 4 has no join of its own; it reads the ACL alias that column 3 joins and names 3 through
    ''' DependsOn.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' A new list is built on each call, so a caller may add or remove ids without touching the
        ' defaults the next caller gets. Each id must exist in the dictionary CreateGenerator
        ' builds, so renumbering 2, 4, 5 or 6 there means changing this list as well.
        Return New List(Of Integer)(New Integer() {
            2, 4, 5, 6})
    End Function

    ''' <summary>
    ''' Returns the base FROM clause and the WHERE filter as a two-string tuple, in that order.
    ''' pNodeTag is not used, so only pId_ACL changes the result. The FROM is built from BaseTable,
    ''' which CreateGenerator sets to BM_KOPF when it creates the ModuleBuilder.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        ' GetFromSQL is inherited from GenModule and receives the base table as given. Because
        ' BaseTable comes through the constructor, the FROM names the same table the ModuleBuilder
        ' was created with, not a literal that could drift from it.
        Dim lFrom As String = GetFromSQL(3, BaseTable)
        ' The access-list filter is built by C_SqlDataSource.GetWhereACL from the base table and
        ' pId_ACL. Every join registered by the AddColumn calls in CreateGenerator is a LEFT JOIN,
        ' so those joins never drop a BM_KOPF row; they can only repeat a row for one-to-many
        ' links or leave NULLs.
        Dim lWhere As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        Return (lFrom, lWhere)
    End Function

    ''' <summary>
    ''' Builds the whole generator in one pass: a ModuleBuilder collects every column definition,
    ''' and BuildAs then turns them into a C_Gen_BM. Ids are grouped by source: 1–26 header, 30–65
    ''' header free fields, 66–70 EUDR, 200–284 HAB lines and HAB headers, 300–351 piles, 400–459
    ''' lots, 470–499 HAB extra fields, 510–579 orders and 600–634 HAB header free fields.
    ''' GetDefaultColumnIds and GetPreviewConfig use these ids as keys, so they have to stay stable.
    ''' </summary>
    Public Shared Function CreateGenerator() As C_Gen_BM
        ' Module type "BM" and base table "BM_KOPF" are fixed here. The table becomes BaseTable,
        ' which GetMainFromWhere uses for the FROM and the ACL filter, and every join below hangs
        ' off it, either directly or through a chain of DependsOn links.
        Dim lr As New ModuleBuilder("BM", "BM_KOPF")
        ' The local caption groups serve only the BM header: lGrKopf for columns 1–26 and lGrFree
        ' for the free fields 31–65. The other blocks use shared groups from C_Gen_Groups, which
        ' keeps for example the HAB user columns apart from the BM user columns that carry the
        ' same loc ids.
        Dim lGrKopf As StringsColumn = StringsColumn.Group("2312")
        Dim lGrFree As StringsColumn = StringsColumn.Group("2313")
        ' The number format comes from C_Gen_Comm once per build and is applied only to HAB.LAENGE
        ' (column 264). Every other format in this method is a literal string.
        Dim lFormat_EHM As String = C_Gen_Comm.GetLangeFormat()
        ' Read once per build. It decides the SQL text of columns 11 and 15, and that text is
        ' stored in the generator, so changing the setting later has no effect on a generator that
        ' has already been built.
        Dim lAllowAusgangRechData As Boolean = C_Gen_Comm.AllowAusgangRechData()

        '===============================================================
        ' BM_KOPF – Kopfdaten
        '===============================================================
        Call lr.AddColumn(1, "BM_KOPF.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(lGrKopf).Build()
        ' Plain BM_KOPF columns need no join because BM_KOPF is the base table. Column 1 above has
        ' a literal caption, while this one and the rest take loc string ids.
        Call lr.AddColumn(2, "BM_KOPF.NAME").WithLocStringIds("1851").WithCaptionGroup(lGrKopf).Build() 'Name
        ' Column 3 owns the join to ACL under the plain name ACL, and column 4 reuses that alias.
        ' The HAB header ACL is joined again under HAB_KOPF_ACL in column 203, so the two joins
        ' don't clash when both are in one statement.
        Call lr.AddColumn(3, "ACL.KURZ").WithLocStringIds("90").WithCaptionGroup(lGrKopf) _
                .WithJoin("LEFT JOIN ACL ON ACL.ID = BM_KOPF.ID_ACL").Build() 'Kurz ACL
        ' ACL.LANG exists in the query only once column 3's join is present, and DependsOn(3)
        ' records that. The default list selects 4 without 3 and relies on this link for the ACL
        ' join.
        Call lr.AddColumn(4, "ACL.LANG").WithLocStringIds("947").WithCaptionGroup(lGrKopf).DependsOn(3).Build() 'Lang ACL
        Call lr.AddColumn(5, "BM_KOPF.DATUM").WithLocStringIds("1852").WithCaptionGroup(lGrKopf).WithFormat("dd.MM.yyyy").Build() 'Datum
        ' USERS is joined four times from BM_KOPF alone (creator, last editor, lock user and
        ' release user), and again from HAB, HAB_KOPF, POLTER and lots. Each join after the first
        ' needs its own alias, such as USERS_AND or BM_USERS_GESPERRT, because SQL rejects two
        ' tables with the same exposed name in one FROM.
        Call lr.AddColumn(6, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(lGrKopf) _
                .WithJoin("LEFT JOIN USERS ON USERS.ID = BM_KOPF.ID_USERS").Build() 'User
        Call lr.AddColumn(7, "BM_KOPF.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(lGrKopf).WithFormat("dd.MM.yyyy").Build() 'DatumAend
        Call lr.AddColumn(8, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(lGrKopf) _
                .WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = BM_KOPF.ID_USERS_ANDERUNG").Build() 'UserAend
        ' The pickup period is a from/to pair of plain BM_KOPF dates in the same format. Neither
        ' depends on the other, and both appear in the Kopfdaten preview section.
        Call lr.AddColumn(9, "BM_KOPF.DATUM_ABFUHR_VON").WithLocStringIds("1855").WithCaptionGroup(lGrKopf).WithFormat("dd.MM.yyyy").Build() 'AbfuhrVon
        Call lr.AddColumn(10, "BM_KOPF.DATUM_ABFUHR_BIS").WithLocStringIds("1856").WithCaptionGroup(lGrKopf).WithFormat("dd.MM.yyyy").Build() 'AbfuhrBis
        ' When lAllowAusgangRechData is False, the expression becomes CASE WHEN 1=1 THEN NULL ELSE
        ' ADR_KU.KURZBEZEICHNUNG END. Its condition is always true, so every row gets NULL, while
        ' the column keeps id 11, its caption and its join. For example, with the flag True a
        ' header whose ID_ADR_KU points at an address shows that address's KURZBEZEICHNUNG; with
        ' the flag False the same row shows NULL.
        Call lr.AddColumn(11,
                          If(lAllowAusgangRechData, "ADR_KU.KURZBEZEICHNUNG", "CASE WHEN 1=1 THEN NULL ELSE ADR_KU.KURZBEZEICHNUNG END")) _
                              .WithLocStringIds("1862").WithCaptionGroup(lGrKopf) _
                              .WithJoin("LEFT JOIN ADR ADR_KU ON ADR_KU.ID = BM_KOPF.ID_ADR_KU").Build() 'Spediteur
        ' Address columns 11–14 each join ADR under their own alias (ADR_KU, ADR_TRANS,
        ' ADR_ANSPP_LIEFER, ADR_ANSPP) because each reads a different BM_KOPF key. These four ids
        ' make up the Adressen card in GetPreviewConfig.
        Call lr.AddColumn(12, "ADR_TRANS.KURZBEZEICHNUNG").WithLocStringIds("1853").WithCaptionGroup(lGrKopf) _
                .WithJoin("LEFT JOIN ADR ADR_TRANS ON ADR_TRANS.ID = BM_KOPF.ID_ADR_TRANS").Build() 'Abnehmer_Lieferant
        ' The delivery contact (13) and the customer contact (14) come from two separate keys,
        ' ID_ADR_ANSPP_LIEFER and ID_ADR_ANSPP, so one header can name two different addresses
        ' here.
        Call lr.AddColumn(13, "ADR_ANSPP_LIEFER.KURZBEZEICHNUNG").WithLocStringIds("1859").WithCaptionGroup(lGrKopf) _
                .WithJoin("LEFT JOIN ADR ADR_ANSPP_LIEFER ON ADR_ANSPP_LIEFER.ID = BM_KOPF.ID_ADR_ANSPP_LIEFER").Build() 'Liefer_Ansprechpartner
        Call lr.AddColumn(14, "ADR_ANSPP.KURZBEZEICHNUNG").WithLocStringIds("1857").WithCaptionGroup(lGrKopf) _
                .WithJoin("LEFT JOIN ADR ADR_ANSPP ON ADR_ANSPP.ID = BM_KOPF.ID_ADR_ANSPP").Build() 'Kunden_Ansprechpartner
        ' This uses the same switch as column 11. With the flag off, the CASE yields NULL on every
        ' row, yet the join to VERTRAG_KOPF is still registered, so the column can be selected and
        ' stays empty. Column 15 is also part of the Kopfdaten preview section.
        Call lr.AddColumn(15,
                          If(lAllowAusgangRechData, "VERTRAG_KOPF.NUMMER", "CASE WHEN 1=1 THEN NULL ELSE VERTRAG_KOPF.NUMMER END")) _
                              .WithLocStringIds("602").WithCaptionGroup(lGrKopf) _
                              .WithJoin("LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = BM_KOPF.ID_VERTRAG_KOPF").Build() 'Vertrag Nummer
        ' T_LIEFERART is joined here without an alias. HAB_KOPF_DEF and the lots join it again as
        ' T_LIEFERART_VK, T_LIEFERART_EK, T_LIEFERART_VK_LOS and T_LIEFERART_EK_LOS, so each
        ' different key gets its own name.
        Call lr.AddColumn(16, "T_LIEFERART.LANG").WithLocStringIds("1854").WithCaptionGroup(lGrKopf) _
                .WithJoin("LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = BM_KOPF.ID_T_LIEFERART").Build() 'Ladeart
        ' T_HABART is joined here from the BM header. The HAB line reads the same table as
        ' T_HABART_HAB in column 209, so a header value and a line value can differ on the same
        ' result row.
        Call lr.AddColumn(17, "T_HABART.LANG").WithLocStringIds("431").WithCaptionGroup(lGrKopf) _
                .WithJoin("LEFT JOIN T_HABART ON T_HABART.ID = BM_KOPF.ID_T_HABART").Build() 'Holzart
        ' The remark columns 18 (internal) and 19 (external) feed the two Text sections at the end
        ' of GetPreviewConfig, one column per section.
        Call lr.AddColumn(18, "BM_KOPF.BEMERKUNG_INTERN").WithLocStringIds("1861").WithCaptionGroup(lGrKopf).Build() 'Bemerkung Intern
        Call lr.AddColumn(19, "BM_KOPF.BEMERKUNG_EXTERN").WithLocStringIds("1860").WithCaptionGroup(lGrKopf).Build() 'Bemerkung Extern
        Call lr.AddColumn(20, "BM_KOPF.KAUFNUMMER").WithLocStringIds("1858").WithCaptionGroup(lGrKopf).Build() 'Auftragsnummer Kunde
        ' The e-mail timestamps for customer and carrier have a format with a time part, unlike
        ' the other header dates, which use dd.MM.yyyy.
        Call lr.AddColumn(21, "BM_KOPF.DATUM_EMAIL_KUNDE").WithLocStringIds("2033").WithCaptionGroup(lGrKopf).WithFormat("dd.MM.yyyy hh:mi:ss").Build() 'Datum Email an Kunde
        Call lr.AddColumn(22, "BM_KOPF.DATUM_EMAIL_SPEDITEUR").WithLocStringIds("2034").WithCaptionGroup(lGrKopf).WithFormat("dd.MM.yyyy hh:mi:ss").Build() 'Datum Email an Spediteur
        ' Lock and release each come as a date plus the user who did it: 23/24 for the lock and
        ' 25/26 for the release. The user columns join USERS under separate aliases and do not
        ' depend on the date columns, so either half of a pair can be selected alone.
        Call lr.AddColumn(23, "BM_KOPF.DATUM_GESPERRT").WithLocStringIds("3099").WithCaptionGroup(lGrKopf).WithFormat("dd.MM.yyyy").Build() 'Gesperrt am
        Call lr.AddColumn(24, "BM_USERS_GESPERRT.KURZ").WithLocStringIds("3098").WithCaptionGroup(lGrKopf) _
                .WithJoin("LEFT JOIN USERS BM_USERS_GESPERRT ON BM_USERS_GESPERRT.ID = BM_KOPF.ID_USERS_GESPERRT").Build() 'Gesperrt durch
        Call lr.AddColumn(25, "BM_KOPF.DATUM_FREIGABE").WithLocStringIds("3020").WithCaptionGroup(lGrKopf).WithFormat("dd.MM.yyyy").Build() 'Freigabe am
        Call lr.AddColumn(26, "BM_USERS_FREIGABE.KURZ").WithLocStringIds("2244").WithCaptionGroup(lGrKopf) _
                .WithJoin("LEFT JOIN USERS BM_USERS_FREIGABE ON BM_USERS_FREIGABE.ID = BM_KOPF.ID_USERS_FREIGABE").Build() 'Freigabe durch

        '===============================================================
        ' BM_KOPF_FREE (Freifelder)
        '===============================================================
        Call lr.AddColumn(30, "").WithJoin("LEFT JOIN BM_KOPF_FREE ON BM_KOPF_FREE.ID_BM_KOPF = BM_KOPF.ID").Build()
        ' Column 30 has no expression, only the LEFT JOIN to BM_KOPF_FREE, and every free field
        ' from 31 to 55 depends on it. A header that has no BM_KOPF_FREE row still keeps its
        ' row, with NULL free fields, like the LEFT JOINs everywhere else. A header with two
        ' BM_KOPF_FREE rows would show up twice.
        Call lr.AddColumn(31, "BM_KOPF_FREE.FREIDATUM1").WithLocStringIds("2057").WithCaptionGroup(lGrFree).WithFormat("dd.MM.yyyy").DependsOn(30).Build()
        Call lr.AddColumn(32, "BM_KOPF_FREE.FREIDATUM2").WithLocStringIds("2058").WithCaptionGroup(lGrFree).WithFormat("dd.MM.yyyy").DependsOn(30).Build()
        Call lr.AddColumn(33, "BM_KOPF_FREE.FREIDATUM3").WithLocStringIds("2059").WithCaptionGroup(lGrFree).WithFormat("dd.MM.yyyy").DependsOn(30).Build()
        Call lr.AddColumn(34, "BM_KOPF_FREE.FREIDATUM4").WithLocStringIds("2060").WithCaptionGroup(lGrFree).WithFormat("dd.MM.yyyy").DependsOn(30).Build()
        Call lr.AddColumn(35, "BM_KOPF_FREE.FREIDATUM5").WithLocStringIds("2061").WithCaptionGroup(lGrFree).WithFormat("dd.MM.yyyy").DependsOn(30).Build()
        Call lr.AddColumn(36, "BM_KOPF_FREE.FREITEXT1").WithLocStringIds("2067").WithCaptionGroup(lGrFree).DependsOn(30).Build()
        Call lr.AddColumn(37, "BM_KOPF_FREE.FREITEXT2").WithLocStringIds("2068").WithCaptionGroup(lGrFree).DependsOn(30).Build()
        Call lr.AddColumn(38, "BM_KOPF_FREE.FREITEXT3").WithLocStringIds("2069").WithCaptionGroup(lGrFree).DependsOn(30).Build()
        Call lr.AddColumn(39, "BM_KOPF_FREE.FREITEXT4").WithLocStringIds("2070").WithCaptionGroup(lGrFree).DependsOn(30).Build()
        Call lr.AddColumn(40, "BM_KOPF_FREE.FREITEXT5").WithLocStringIds("2071").WithCaptionGroup(lGrFree).DependsOn(30).Build()
        ' Numeric free fields use the 0.00 pattern, so under .NET custom numeric formatting a
        ' stored 7.5 prints as 7.50.
        Call lr.AddColumn(41, "BM_KOPF_FREE.FREINUM1").WithLocStringIds("2062").WithCaptionGroup(lGrFree).WithFormat("0.00").DependsOn(30).Build()
        Call lr.AddColumn(42, "BM_KOPF_FREE.FREINUM2").WithLocStringIds("2063").WithCaptionGroup(lGrFree).WithFormat("0.00").DependsOn(30).Build()
        Call lr.AddColumn(43, "BM_KOPF_FREE.FREINUM3").WithLocStringIds("2064").WithCaptionGroup(lGrFree).WithFormat("0.00").DependsOn(30).Build()
        Call lr.AddColumn(44, "BM_KOPF_FREE.FREINUM4").WithLocStringIds("2065").WithCaptionGroup(lGrFree).WithFormat("0.00").DependsOn(30).Build()
        Call lr.AddColumn(45, "BM_KOPF_FREE.FREINUM5").WithLocStringIds("2066").WithCaptionGroup(lGrFree).WithFormat("0.00").DependsOn(30).Build()
        ' Check fields get no format string and pass through as stored. Like the other free
        ' fields, they hang on column 30's join.
        Call lr.AddColumn(46, "BM_KOPF_FREE.FREICHECK1").WithLocStringIds("2072").WithCaptionGroup(lGrFree).DependsOn(30).Build()
        Call lr.AddColumn(47, "BM_KOPF_FREE.FREICHECK2").WithLocStringIds("2073").WithCaptionGroup(lGrFree).DependsOn(30).Build()
        Call lr.AddColumn(48, "BM_KOPF_FREE.FREICHECK3").WithLocStringIds("2074").WithCaptionGroup(lGrFree).DependsOn(30).Build()
        Call lr.AddColumn(49, "BM_KOPF_FREE.FREICHECK4").WithLocStringIds("2075").WithCaptionGroup(lGrFree).DependsOn(30).Build()
        Call lr.AddColumn(50, "BM_KOPF_FREE.FREICHECK5").WithLocStringIds("2076").WithCaptionGroup(lGrFree).DependsOn(30).Build()
        'Reltable Kurz
        Call lr.AddColumn(51, "T_RELTABLE1.KURZ").WithLocStringIds("2052").WithCaptionGroup(lGrFree) _
                .DependsOn(30).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = BM_KOPF_FREE.ID_T_RELTABLE1").Build()
        ' The five lookups 51–55 all read T_RELTABLE, each through a numbered alias tied to the
        ' matching ID_T_RELTABLEn key of BM_KOPF_FREE. They depend on 30 because their ON clause
        ' reads BM_KOPF_FREE, which is not in the query without that join.
        Call lr.AddColumn(52, "T_RELTABLE2.KURZ").WithLocStringIds("2053").WithCaptionGroup(lGrFree) _
                .DependsOn(30).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = BM_KOPF_FREE.ID_T_RELTABLE2").Build()
        Call lr.AddColumn(53, "T_RELTABLE3.KURZ").WithLocStringIds("2054").WithCaptionGroup(lGrFree) _
                .DependsOn(30).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = BM_KOPF_FREE.ID_T_RELTABLE3").Build()
        Call lr.AddColumn(54, "T_RELTABLE4.KURZ").WithLocStringIds("2055").WithCaptionGroup(lGrFree) _
                .DependsOn(30).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = BM_KOPF_FREE.ID_T_RELTABLE4").Build()
        Call lr.AddColumn(55, "T_RELTABLE5.KURZ").WithLocStringIds("2056").WithCaptionGroup(lGrFree) _
                .DependsOn(30).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = BM_KOPF_FREE.ID_T_RELTABLE5").Build()
        'Lang
        Call lr.AddColumn(56, "T_RELTABLE1.LANG").WithLocStringIds("2052", "1071").WithCaptionGroup(lGrFree).DependsOn(51).Build()
        ' The LANG columns 56–60 add no join. Each depends on the KURZ column with the same number
        ' (56→51, 57→52 and so on), whose join defines T_RELTABLEn. The first loc id matches the
        ' KURZ column's, and the second is shared by the LANG columns in this file.
        Call lr.AddColumn(57, "T_RELTABLE2.LANG").WithLocStringIds("2053", "1071").WithCaptionGroup(lGrFree).DependsOn(52).Build()
        Call lr.AddColumn(58, "T_RELTABLE3.LANG").WithLocStringIds("2054", "1071").WithCaptionGroup(lGrFree).DependsOn(53).Build()
        Call lr.AddColumn(59, "T_RELTABLE4.LANG").WithLocStringIds("2055", "1071").WithCaptionGroup(lGrFree).DependsOn(54).Build()
        Call lr.AddColumn(60, "T_RELTABLE5.LANG").WithLocStringIds("2056", "1071").WithCaptionGroup(lGrFree).DependsOn(55).Build()
        'Beschreibung
        Call lr.AddColumn(61, "T_RELTABLE1.BESCHREIBUNG").WithLocStringIds("2052", "2768").WithCaptionGroup(lGrFree).DependsOn(51).Build()
        ' The BESCHREIBUNG columns 61–65 follow the same pattern with a different second loc id.
        ' For example, 62 reads T_RELTABLE2 and depends on 52, which depends on 30, so selecting
        ' 62 alone needs both the BM_KOPF_FREE join and the T_RELTABLE2 join.
        Call lr.AddColumn(62, "T_RELTABLE2.BESCHREIBUNG").WithLocStringIds("2053", "2768").WithCaptionGroup(lGrFree).DependsOn(52).Build()
        Call lr.AddColumn(63, "T_RELTABLE3.BESCHREIBUNG").WithLocStringIds("2054", "2768").WithCaptionGroup(lGrFree).DependsOn(53).Build()
        Call lr.AddColumn(64, "T_RELTABLE4.BESCHREIBUNG").WithLocStringIds("2055", "2768").WithCaptionGroup(lGrFree).DependsOn(54).Build()
        Call lr.AddColumn(65, "T_RELTABLE5.BESCHREIBUNG").WithLocStringIds("2056", "2768").WithCaptionGroup(lGrFree).DependsOn(55).Build()

        '===============================================================
        ' BM_EUDR_KOPF 
        '===============================================================
        Call lr.AddColumn(66, "").WithJoin("LEFT JOIN BM_EUDR_KOPF ON BM_EUDR_KOPF.ID_BM_KOPF = BM_KOPF.ID").Build()
        ' Two joins carry no expression of their own: column 66 above links BM_KOPF to the link
        ' table BM_EUDR_KOPF, and this one continues to EUDR_KOPF. A header linked to two
        ' EUDR_KOPF rows appears once per link while these joins are present. Columns 68–70 depend
        ' on 67, so any one of them brings in both joins.
        Call lr.AddColumn(67, "").WithJoin("LEFT JOIN EUDR_KOPF ON EUDR_KOPF.ID = BM_EUDR_KOPF.ID_EUDR_KOPF").DependsOn(66).Build()
        ' The EUDR columns use a caption group from C_Gen_Groups, not lGrKopf, so they are listed
        ' apart from the header fields even though they describe the same BM header.
        Call lr.AddColumn(68, "EUDR_KOPF.REFERENZNUMMER").WithLocStringIds("4599").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(67).Build() ' Retrieval number DDS
        Call lr.AddColumn(69, "EUDR_KOPF.VERIFIZIERUNGSNUMMER").WithLocStringIds("4600").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(67).Build() ' Verification number DDS
        Call lr.AddColumn(70, "EUDR_KOPF.NAME").WithLocStringIds("4605").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(67).Build() ' Name DDS

        '===============================================================
        ' BM_HAB
        '===============================================================
        Call lr.AddColumn(200, "").WithJoin("LEFT JOIN BM_HAB ON BM_HAB.ID_BM_KOPF = BM_KOPF.ID").Build()
        '===============================================================
        'Haplistenkopfdaten
        '---------------------------------------------------------------
        'Hardcoded-Joins von HAB_KOPF und Kopfdefinitionen
        '---------------------------------------------------------------
        'Holzliste
        Call lr.AddColumn(201, "").DependsOn(239) _
                          .WithJoin("LEFT JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF").Build() 'Hauptjoin Haplisten-Einzelzeile-Hab_Kopf
        ' HAB header data is reached through a chain. Column 200 joins BM_HAB on the header id,
        ' 239 joins HAB from BM_HAB, 201 joins HAB_KOPF from HAB.ID_HAB_KOPF, and this column
        ' joins HAB_KOPF_DEF from HAB_KOPF. Each DependsOn points one step back. DependsOn takes
        ' an id, and 201 names 239 even though 239 is added further down.
        Call lr.AddColumn(202, "").DependsOn(201) _
                          .WithJoin("LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID").Build() 'Hauptjoin Haplisten-Kopf-Hab_Kopf-Def 
        ' This reads the ACL of the HAB header, which can differ from the BM header ACL in columns
        ' 3/4. It shares loc id 90 with column 3 and is told apart from it by caption group.
        Call lr.AddColumn(203, "HAB_KOPF_ACL.LANG").WithLocStringIds("90").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).DependsOn(201) _
                              .WithJoin("LEFT JOIN ACL HAB_KOPF_ACL ON HAB_KOPF_ACL.ID = HAB_KOPF.ID_ACL").Build() 'ACL
        ' HAB header dates come from two tables: creation and receipt dates from HAB_KOPF
        ' (depending on 201), release and lock dates from HAB_KOPF_DEF (depending on 202). Each
        ' column's DependsOn follows the table it reads.
        Call lr.AddColumn(205, "HAB_KOPF.DATUM").WithLocStringIds("62").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).WithFormat("dd.MM.yyyy").DependsOn(201).Build() 'Datum (angelegt)
        Call lr.AddColumn(206, "HAB_KOPF_DEF.DATUM_FREIGABE").WithLocStringIds("436").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).WithFormat("dd.MM.yyyy").DependsOn(202).Build() 'Datum (freigegeben)
        Call lr.AddColumn(207, "HAB_KOPF_DEF.DATUM_GESPERRT").WithLocStringIds("438").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).WithFormat("dd.MM.yyyy").DependsOn(202).Build() 'Datum (gesperrt)
        ' Unlike the rest of this block, the wood type here comes from the HAB line itself
        ' (HAB.ID_T_HABART), so it depends on 239 and not on the header joins.
        Call lr.AddColumn(209, "T_HABART_HAB.LANG").WithLocStringIds("442").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239) _
                              .WithJoin("LEFT JOIN T_HABART T_HABART_HAB ON T_HABART_HAB.ID = HAB.ID_T_HABART").Build() 'Holzart       
        ' This is the HAB header name. It is also the first column of the Habdaten table section
        ' in GetPreviewConfig, and it reaches the query through 201 → 239 → 200.
        Call lr.AddColumn(210, "HAB_KOPF.NAME").WithLocStringIds("432").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).DependsOn(201).Build() 'Bezeichnung
        Call lr.AddColumn(211, "HAB_KOPF.DATUM_DU").WithLocStringIds("433").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).WithFormat("dd.MM.yyyy").DependsOn(201).Build() 'Empfangsdatum DU
        Call lr.AddColumn(212, "HAB_KOPF.DATUM_HAB").WithLocStringIds("434").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).WithFormat("dd.MM.yyyy").DependsOn(201).Build() 'Empfangsdatum MU
        ' T_FWJ is joined here without an alias. Column 235 reads T_FWJ.KURZ without a join and
        ' names 213 as its dependency, so the full chain for 235 is 235 → 213 → 201 → 239 → 200.
        Call lr.AddColumn(213, "T_FWJ.LANG").WithLocStringIds("446").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).DependsOn(201) _
                              .WithJoin("LEFT JOIN T_FWJ ON T_FWJ.ID = HAB_KOPF.ID_T_FWJ").Build() 'Wirtschaftsjahr
        ' The forest owner of the HAB header comes from HAB_KOPF_DEF.ID_ADR_WB as
        ' HAB_KOPF_DEF_ADR. The lot block reads a forest owner again from HAB_LOS_KOPF as
        ' ADR_WB_LOS (401/402), so both can appear side by side.
        Call lr.AddColumn(214, "HAB_KOPF_DEF_ADR.KURZBEZEICHNUNG").WithLocStringIds("519").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).DependsOn(202) _
                              .WithJoin("LEFT JOIN ADR HAB_KOPF_DEF_ADR ON HAB_KOPF_DEF_ADR.ID = HAB_KOPF_DEF.ID_ADR_WB").Build() 'Waldbesitzer
        ' Lookups 215–220 read HAB_KOPF_DEF keys, so they depend on 202. Their short codes come
        ' later as 236–238, which add no join and depend on 215, 218 and 220.
        Call lr.AddColumn(215, "T_ZUGANGSART.LANG").WithLocStringIds("450").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(202) _
                              .WithJoin("LEFT JOIN T_ZUGANGSART ON T_ZUGANGSART.ID = HAB_KOPF_DEF.ID_T_ZUGANGSART").Build() 'Zugangsart    
        Call lr.AddColumn(216, "T_LIEFERART_VK.LANG").WithLocStringIds("454").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(202) _
                              .WithJoin("LEFT JOIN T_LIEFERART T_LIEFERART_VK ON T_LIEFERART_VK.ID = HAB_KOPF_DEF.ID_T_LIEFERART_VK").Build() 'Art (Verkauf)
        Call lr.AddColumn(217, "T_LIEFERART_EK.LANG").WithLocStringIds("458").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(202) _
                              .WithJoin("LEFT JOIN T_LIEFERART T_LIEFERART_EK ON T_LIEFERART_EK.ID = HAB_KOPF_DEF.ID_T_LIEFERART_EK").Build() 'Art (Einkauf)
        Call lr.AddColumn(218, "T_EINSCHLAGSART.LANG").WithLocStringIds("462").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(202) _
                              .WithJoin("LEFT JOIN T_EINSCHLAGSART ON T_EINSCHLAGSART.ID = HAB_KOPF_DEF.ID_T_EINSCHLAGSART").Build() 'Einschlagsart
        Call lr.AddColumn(219, "T_RUECKEART.LANG").WithLocStringIds("466").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(202) _
                              .WithJoin("LEFT JOIN T_RUECKEART ON T_RUECKEART.ID = HAB_KOPF_DEF.ID_T_RUECKEART").Build() 'Rückeart
        Call lr.AddColumn(220, "T_ABFUHR.LANG").WithLocStringIds("470").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(202) _
                              .WithJoin("LEFT JOIN T_ABFUHR ON T_ABFUHR.ID = HAB_KOPF_DEF.ID_T_ABFUHR").Build() 'Abfuhr
        Call lr.AddColumn(221, "HAB_KOPF_DEF.LAGERORT").WithLocStringIds("521").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).DependsOn(202).Build() 'Lagerort
        ' T_PROJEKT and T_OBJEKT (223) are joined here from HAB_KOPF_DEF without an alias. The lot
        ' block joins the same tables again as T_PROJEKT_LOS and T_OBJEKT_LOS.
        Call lr.AddColumn(222, "T_PROJEKT.LANG").WithLocStringIds("2141").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).DependsOn(202) _
                              .WithJoin("LEFT JOIN T_PROJEKT ON T_PROJEKT.ID = HAB_KOPF_DEF.ID_T_PROJEKT").Build() 'Projekt
        Call lr.AddColumn(223, "T_OBJEKT.LANG").WithLocStringIds("478").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).DependsOn(202) _
                              .WithJoin("LEFT JOIN T_OBJEKT ON T_OBJEKT.ID = HAB_KOPF_DEF.ID_T_OBJEKT").Build() 'Objekt
        ' This counts lots per HAB header. The derived table groups HAB_LOS_KOPF by ID_HAB_KOPF
        ' first, so it has one row per header and the LEFT JOIN cannot multiply rows. For example,
        ' a HAB header with three lots yields COUNT_ID 3 on each of its rows, while a header with
        ' no lots has no row in the derived table and shows NULL, not 0.
        Call lr.AddColumn(226, "HAB_LOS_KOPF_CNT.COUNT_ID").WithLocStringIds("590").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).WithFormat("0").DependsOn(201) _
                              .WithJoin("LEFT JOIN (Select HAB_LOS_KOPF.ID_HAB_KOPF, COUNT(HAB_LOS_KOPF.ID) As COUNT_ID FROM HAB_LOS_KOPF GROUP BY HAB_LOS_KOPF.ID_HAB_KOPF) As HAB_LOS_KOPF_CNT ON HAB_LOS_KOPF_CNT.ID_HAB_KOPF = HAB_KOPF.ID").Build() 'Anzahl Lose

        ' The CONVERT turns HAB_KOPF.GUID into an NVARCHAR of at most 50 characters before it
        ' reaches the result. The column depends on 201 like the other HAB_KOPF fields.
        Call lr.AddColumn(227, "CONVERT(NVARCHAR(50),HAB_KOPF.GUID)").WithLocStringIds("430").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).DependsOn(201).Build() 'Haplistenguid
        Call lr.AddColumn(228, "HAB_KOPF.BEMERKUNG_INTERN").WithLocStringIds("435").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).DependsOn(201).Build() 'Bemerkung (intern)
        ' The creator and last editor of the HAB header join USERS as HAB_KOPF_USERS and
        ' HAB_KOPF_USERS_AND. They share loc ids 60 and 61 with BM header columns 6 and 8 and are
        ' told apart by caption group.
        Call lr.AddColumn(229, "HAB_KOPF_USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(201) _
                              .WithJoin("LEFT JOIN USERS HAB_KOPF_USERS ON HAB_KOPF_USERS.ID = HAB_KOPF.ID_USERS").Build() 'User
        Call lr.AddColumn(230, "HAB_KOPF_USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(201) _
                              .WithJoin("LEFT JOIN USERS HAB_KOPF_USERS_AND ON HAB_KOPF_USERS_AND.ID = HAB_KOPF.ID_USERS_ANDERUNG").Build() 'User (Ände)
        Call lr.AddColumn(231, "HAB_KOPF.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).WithFormat("dd.MM.yyyy").DependsOn(201).Build() 'Dat(Ände)
        ' The release and lock users of the HAB header come from HAB_KOPF_DEF, so they depend on
        ' 202 and pair with the dates in 206 and 207.
        Call lr.AddColumn(232, "USERS_FREIG.KURZ").WithLocStringIds("437").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(202) _
                              .WithJoin("LEFT JOIN USERS USERS_FREIG ON USERS_FREIG.ID = HAB_KOPF_DEF.ID_USERS_FREIGABE").Build() 'User (freigegeben)
        Call lr.AddColumn(233, "USERS_GESP.KURZ").WithLocStringIds("439").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(202) _
                              .WithJoin("LEFT JOIN USERS USERS_GESP ON USERS_GESP.ID = HAB_KOPF_DEF.ID_USERS_GESPERRT").Build() 'User (gesperrt)
        Call lr.AddColumn(234, "HAB_KOPF_DEF.BEMERKUNG").WithLocStringIds("2255").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).DependsOn(202).Build() 'Bemerkung
        'Über Kopfdaten-Joins
        Call lr.AddColumn(235, "T_FWJ.KURZ").WithLocStringIds("331").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).DependsOn(213).Build() 'Wirtschaftsjahr kurz
        ' These are short codes for lookups joined earlier. Each reads the alias defined by the
        ' long-name column it depends on (236 on 215, 237 on 218, 238 on 220) and adds no join.
        Call lr.AddColumn(236, "T_ZUGANGSART.KURZ").WithLocStringIds("447").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(215).Build() 'Zugangsart (Code)
        Call lr.AddColumn(237, "T_EINSCHLAGSART.KURZ").WithLocStringIds("459").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(218).Build() 'Einschlagsart (Code)
        Call lr.AddColumn(238, "T_ABFUHR.KURZ").WithLocStringIds("467").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(220).Build() 'Abfuhr (Code)

        '===============================================================
        'Habliste
        '===============================================================
        Call lr.AddColumn(239, "").WithLocStringIds("2141").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(200) _
                          .WithJoin("LEFT JOIN HAB ON HAB.ID = BM_HAB.ID_HAB").Build() 'Hauptjoin Habliste-Einzelzeile       
        ' Column 239 above carries the join from BM_HAB to HAB with an empty expression. The HAB
        ' line fields depend on it, and so do the chains to HAB_KOPF (201), POLTER (256),
        ' HAB_LOS_KOPF (249), HAB_ZUSATZ (470) and AUFTRAG_KOPF (281). A BM header with n BM_HAB
        ' rows gives n result rows, one per HAB line, with the header columns repeated on each.
        Call lr.AddColumn(240, "HAB.NUMMER").WithLocStringIds("568").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).WithFormat("0").DependsOn(239).Build() 'Nummer
        ' The creator and editor of the HAB line join USERS as USERS_HAB and USERS_AND_HAB,
        ' separate from the BM header and HAB header aliases.
        Call lr.AddColumn(245, "USERS_HAB.KURZ").WithLocStringIds("60").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239) _
                              .WithJoin("LEFT JOIN USERS USERS_HAB ON USERS_HAB.ID = HAB.ID_USERS").Build() 'User
        Call lr.AddColumn(246, "USERS_AND_HAB.KURZ").WithLocStringIds("61").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239) _
                              .WithJoin("LEFT JOIN USERS USERS_AND_HAB ON USERS_AND_HAB.ID = HAB.ID_USERS_ANDERUNG").Build() 'User (Ände)
        ' Creation and change dates exist at three levels with the same loc ids 62 and 63: HAB
        ' line (247, 248), HAB header (205, 231) and pile (345, 346). Caption groups keep them
        ' apart.
        Call lr.AddColumn(247, "HAB.DATUM").WithLocStringIds("62").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).WithFormat("dd.MM.yyyy").DependsOn(239).Build() 'Datum (angelegt)
        Call lr.AddColumn(248, "HAB.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).WithFormat("dd.MM.yyyy").DependsOn(239).Build() 'Datum (geändert)
        ' The lot join on HAB.ID_LOS_KOPF is defined here. Column 400 repeats HAB_LOS_KOPF.LOSNR
        ' in the lot caption group without a join, and the lot columns 400–459 depend on 249,
        ' either directly or through a lookup column.
        Call lr.AddColumn(249, "HAB_LOS_KOPF.LOSNR").WithLocStringIds("542").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239) _
                              .WithJoin("LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF").Build() 'Losnummer

        ' Most HAB line lookups come as pairs: the KURZ column owns the join and the LANG column
        ' depends on it (250/251, 252/253, 254/255, 257/258, 260/261, 262/263, 268/269, 272/273).
        ' T_HOLZSORTE (259) has only the KURZ column.
        Call lr.AddColumn(250, "T_ERFASSUNGSART.KURZ").WithLocStringIds("485").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239) _
                              .WithJoin("LEFT JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID = HAB.ID_T_ERFASSUNGSART").Build() 'Erfassungsart (Kurz)
        Call lr.AddColumn(251, "T_ERFASSUNGSART.LANG").WithLocStringIds("486").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(250).Build() 'Erfassungsart (lang)

        Call lr.AddColumn(252, "T_KLST.KURZ").WithLocStringIds("505").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239) _
                              .WithJoin("LEFT JOIN T_KLST ON T_KLST.ID = HAB.ID_T_KLST").Build() ' Klasse (Kurz)
        Call lr.AddColumn(253, "T_KLST.LANG").WithLocStringIds("506").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(252).Build() ' Klasse (Lang)

        Call lr.AddColumn(254, "T_FARBE.KURZ").WithLocStringIds("509").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239) _
                              .WithJoin("LEFT JOIN T_FARBE ON T_FARBE.ID = HAB.ID_T_FARBE").Build() ' Farbe (Kurz)
        Call lr.AddColumn(255, "T_FARBE.LANG").WithLocStringIds("510").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(254).Build() ' Farbe (Lang)

        'Polternummer
        Call lr.AddColumn(256, "POLTER.NUMMER").WithLocStringIds("563").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).ForceAddSuffix().DependsOn(239) _
                              .WithJoin("LEFT JOIN POLTER ON POLTER.ID = HAB.ID_POLTER").Build() 'Polternummer

        ' Holzart (Kurz)
        Call lr.AddColumn(257, "T_HOLZART.KURZ").WithLocStringIds("489").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239) _
                              .WithJoin("LEFT JOIN T_HOLZART ON T_HOLZART.ID = HAB.ID_T_HOLZART").Build() 'Holzart (Kurz)
        ' Column 257 above joins T_HOLZART from the HAB line. Both this column and the Ja/Nein
        ' column 284 read that alias and depend on 257.
        Call lr.AddColumn(258, "T_HOLZART.LANG").WithLocStringIds("490").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(257).Build() 'Holzart (lang)


        ' T_HOLZSORTE gets only a short-code column; no LANG column depends on 259.
        Call lr.AddColumn(259, "T_HOLZSORTE.KURZ").WithLocStringIds("491").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239) _
                              .WithJoin("LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HAB.ID_T_HOLZSORTE").Build() 'Holzsorte (Kurz)

        Call lr.AddColumn(260, "T_GKL.KURZ").WithLocStringIds("497").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239) _
                              .WithJoin("LEFT JOIN T_GKL ON T_GKL.ID = HAB.ID_T_GKL").Build() 'GKL (Kurz)
        Call lr.AddColumn(261, "T_GKL.LANG").WithLocStringIds("498").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(260).Build() 'GKL (lang)

        Call lr.AddColumn(262, "T_STKL.KURZ").WithLocStringIds("501").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239) _
                              .WithJoin("LEFT JOIN T_STKL ON T_STKL.ID = HAB.ID_T_STKL").Build() 'Stklasse (Kurz)
        Call lr.AddColumn(263, "T_STKL.LANG").WithLocStringIds("502").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(262).Build() 'Stklasse (Lang)

        ' Length takes the format from C_Gen_Comm (lFormat_EHM), the only non-literal format in
        ' this method. Diameter and pieces use 0.
        Call lr.AddColumn(264, "HAB.LAENGE").WithLocStringIds("571").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).WithFormat(lFormat_EHM).DependsOn(239).Build() ' Länge
        Call lr.AddColumn(265, "HAB.DM").WithLocStringIds("572").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).WithFormat("0").DependsOn(239).Build() ' Durchmesser
        ' Pieces, quantity (267) and cubature (271) carry a SUM aggregate. Length, diameter and
        ' the conversion factor (270) carry none.
        Call lr.AddColumn(266, "HAB.STK").WithLocStringIds("573").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).WithFormat("0").WithAggregate("SUM").DependsOn(239).Build() ' Stück
        ' Quantity 267 is one of the three ids in the Habdaten table section of GetPreviewConfig,
        ' together with 210 and 268.
        Call lr.AddColumn(267, "HAB.MENGE").WithLocStringIds("575").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).WithFormat("0.000").WithAggregate("SUM").DependsOn(239).Build() ' Menge

        ' The unit of measure joins T_ME as HAB_T_ME on HAB.ID_T_ME, and 269 depends on this
        ' column for the long name.
        Call lr.AddColumn(268, "HAB_T_ME.KURZ").WithLocStringIds("513").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239) _
                              .WithJoin("LEFT JOIN T_ME HAB_T_ME ON HAB_T_ME.ID = HAB.ID_T_ME").Build() ' ME (Kurz)
        Call lr.AddColumn(269, "HAB_T_ME.LANG").WithLocStringIds("514").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(268).Build() ' ME (Lang)

        Call lr.AddColumn(270, "HAB.UFAKT").WithLocStringIds("574").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).WithFormat("0.000").DependsOn(239) _
                              .Build() ' Umrechnungsfaktor
        Call lr.AddColumn(271, "HAB.KUBATUR").WithLocStringIds("576").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).WithFormat("0.000").WithAggregate("SUM").DependsOn(239).Build() ' Kubatur

        ' Bark marker pair 272/273. The bark deduction itself is stored on the HAB line as a value
        ' (274, format 0.00) and a percent (275, no format).
        Call lr.AddColumn(272, "T_RINDENKENNZ.KURZ").WithLocStringIds("517").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239) _
                              .WithJoin("LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = HAB.ID_T_RINDENKENNZ").Build() ' SMF/BMR (Kurz)
        Call lr.AddColumn(273, "T_RINDENKENNZ.LANG").WithLocStringIds("518").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(272).Build() ' SMF/BMR (Lang)

        Call lr.AddColumn(274, "HAB.RINDE_WERT").WithLocStringIds("569").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).WithFormat("0.00").DependsOn(239).Build() ' Rindenabzug (Wert) 
        Call lr.AddColumn(275, "HAB.RINDE_PROZENT").WithLocStringIds("570").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239).Build() ' Rindenabzug (Prozent)
        ' KAUFNR is joined once and read twice: the plant number (276) owns the join, and the
        ' internal number (277) depends on it.
        Call lr.AddColumn(276, "KAUFNR.NR_WERK").WithLocStringIds("668").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(239) _
                              .WithJoin("LEFT JOIN KAUFNR ON KAUFNR.ID = HAB.ID_KAUFNR").Build() ' KAUFNR (werksseitig)
        Call lr.AddColumn(277, "KAUFNR.NR_INTERN").WithLocStringIds("669").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(276).Build() ' KAUFNR (intern)
        Call lr.AddColumn(278, "HAB.BEMERKUNG").WithLocStringIds("2257").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).ForceAddSuffix().DependsOn(239).Build() ' Bemerkung
        ' T_OBJEKT and T_PROJEKT are each joined once from HAB_KOPF_DEF (223 and 222). Columns
        ' 279, 280 and 283 add the short code and remark by depending on those columns, not on
        ' 202.
        Call lr.AddColumn(279, "T_OBJEKT.KURZ").WithLocStringIds("477").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).DependsOn(223).Build() ' Objekt (Kurz)
        Call lr.AddColumn(280, "T_OBJEKT.BEMERKUNG").WithLocStringIds("2261").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).DependsOn(223).Build() ' Bemerkung

        ' The order join on HAB.ID_AUFTRAG_KOPF is defined here. It anchors the whole order block
        ' 510–579, including the Quasator columns, and its id is passed to LoadAlAuftrag near the
        ' end.
        Call lr.AddColumn(281, "AUFTRAG_KOPF.NUMMER").WithLocStringIds("1556").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).ForceAddSuffix().DependsOn(239) _
                              .WithJoin("LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = HAB.ID_AUFTRAG_KOPF").Build() ' Nr
        ' The order name in the HAB caption group. Column 511 reads the same expression again in
        ' the order caption group, and both rely on 281's join.
        Call lr.AddColumn(282, "AUFTRAG_KOPF.NAME").WithLocStringIds("1557").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).ForceAddSuffix().DependsOn(281).Build() ' Bezeichnung

        ' This column and the next both hang on earlier lookup joins: 283 on T_PROJEKT from 222,
        ' and 284 on T_HOLZART from 257. Column 284 turns T_HOLZART.IST_LNH into text, and ISNULL
        ' maps a missing value to 0. So 1 gives 'Ja', while 0, NULL or any other number gives
        ' 'Nein', and a HAB line without a wood type shows 'Nein' rather than an empty cell.
        Call lr.AddColumn(283, "T_PROJEKT.KURZ").WithLocStringIds("2141").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfDaten).DependsOn(222).Build() ' Projekt

        'Hardcoded Ja/Nein aus T_HOLZART.IST_LNH
        Call lr.AddColumn(284, "(CASE WHEN ISNULL(T_HOLZART.IST_LNH,0) = 1 THEN 'Ja' ELSE 'Nein' END)").WithLocStringIds("373").WithCaptionGroup(C_Gen_Groups.GrUni_HabDaten).DependsOn(257).Build() ' LNH

        '===============================================================
        ' POLTER_FREE (Freifelder Polter)
        '===============================================================
        Call lr.AddColumn(300, "").DependsOn(256).WithJoin("LEFT JOIN POLTER_FREE ON POLTER_FREE.ID_POLTER = POLTER.ID").Build()
        ' Column 300 above joins POLTER_FREE on POLTER.ID with an empty expression and depends on
        ' 256, the column that joins POLTER from HAB. The pile free fields 301–321 hang on 300, so
        ' each brings in BM_HAB, HAB, POLTER and POLTER_FREE, and a HAB line without a pile shows
        ' NULL in all of them.
        Call lr.AddColumn(301, "POLTER_FREE.FREIDATUM1").WithLocStringIds("2821").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(300).Build()
        Call lr.AddColumn(302, "POLTER_FREE.FREIDATUM2").WithLocStringIds("2822").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(300).Build()
        Call lr.AddColumn(303, "POLTER_FREE.FREIDATUM3").WithLocStringIds("2823").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(300).Build()
        Call lr.AddColumn(304, "POLTER_FREE.FREITEXT1").WithLocStringIds("2824").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().DependsOn(300).Build()
        Call lr.AddColumn(305, "POLTER_FREE.FREITEXT2").WithLocStringIds("2825").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().DependsOn(300).Build()
        Call lr.AddColumn(306, "POLTER_FREE.FREITEXT3").WithLocStringIds("2826").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().DependsOn(300).Build()
        Call lr.AddColumn(307, "POLTER_FREE.FREINUM1").WithLocStringIds("2827").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(300).Build()
        Call lr.AddColumn(308, "POLTER_FREE.FREINUM2").WithLocStringIds("2828").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(300).Build()
        Call lr.AddColumn(309, "POLTER_FREE.FREINUM3").WithLocStringIds("2829").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(300).Build()
        Call lr.AddColumn(310, "POLTER_FREE.FREICHECK1").WithLocStringIds("2830").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().DependsOn(300).Build()
        Call lr.AddColumn(311, "POLTER_FREE.FREICHECK2").WithLocStringIds("2831").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().DependsOn(300).Build()
        Call lr.AddColumn(312, "POLTER_FREE.FREICHECK3").WithLocStringIds("2832").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().DependsOn(300).Build()
        'Reltable Kurz
        Call lr.AddColumn(313, "T_RELTABLE1_POL.KURZ").WithLocStringIds("2818", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix() _
                              .DependsOn(300).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1_POL ON T_RELTABLE1_POL.ID = POLTER_FREE.ID_T_RELTABLE1").Build()
        ' Pile lookups come in triples per reltable: KURZ owns the join under T_RELTABLEn_POL, and
        ' LANG and BESCHREIBUNG depend on it. There are three keys here, against five in the BM,
        ' lot, HAB and order free-field blocks.
        Call lr.AddColumn(314, "T_RELTABLE1_POL.LANG").WithLocStringIds("2818", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().DependsOn(313).Build()
        Call lr.AddColumn(315, "T_RELTABLE1_POL.BESCHREIBUNG").WithLocStringIds("2818", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().DependsOn(313).Build()
        Call lr.AddColumn(316, "T_RELTABLE2_POL.KURZ").WithLocStringIds("2819", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix() _
                              .DependsOn(300).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2_POL ON T_RELTABLE2_POL.ID = POLTER_FREE.ID_T_RELTABLE2").Build()
        Call lr.AddColumn(317, "T_RELTABLE2_POL.LANG").WithLocStringIds("2819", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().DependsOn(316).Build()
        Call lr.AddColumn(318, "T_RELTABLE2_POL.BESCHREIBUNG").WithLocStringIds("2819", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().DependsOn(316).Build()
        Call lr.AddColumn(319, "T_RELTABLE3_POL.KURZ").WithLocStringIds("2820", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix() _
                              .DependsOn(300).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3_POL ON T_RELTABLE3_POL.ID = POLTER_FREE.ID_T_RELTABLE3").Build()
        Call lr.AddColumn(320, "T_RELTABLE3_POL.LANG").WithLocStringIds("2820", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().DependsOn(319).Build()
        Call lr.AddColumn(321, "T_RELTABLE3_POL.BESCHREIBUNG").WithLocStringIds("2820", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolterFrei).ForceAddSuffix().DependsOn(319).Build()

        '===============================================================
        ' POLTER - Polterdaten
        '===============================================================
        Call lr.AddColumn(330, "POLTER.NUMMER").WithLocStringIds("563").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(256).Build() 'Polternummer
        ' Column 330 above repeats POLTER.NUMMER in the pile caption group and relies on 256's
        ' POLTER join. This column joins the pile's geo position as GEO_POS_POLTER and reads it
        ' through the database function dbo.GetCoordinate_Y.
        Call lr.AddColumn(331, "dbo.GetCoordinate_Y(GEO_POS_POLTER.GEO)").WithLocStringIds("1874").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).WithFormat("0f").DependsOn(256) _
                              .WithJoin("LEFT JOIN GEO_POSITION GEO_POS_POLTER ON GEO_POS_POLTER.ID = POLTER.ID_GEO_POSITION").Build() 'Geo-Position Y 
        ' The X, Y (DMS) and X (DMS) columns need only the geo join owned by 331, so they depend
        ' on 331 rather than on 256.
        Call lr.AddColumn(332, "dbo.GetCoordinate_X(GEO_POS_POLTER.GEO)").WithLocStringIds("1875").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).WithFormat("0f").DependsOn(331).Build() 'Geo-Position X
        Call lr.AddColumn(333, "dbo.GetCoordinate_Y_DMS(GEO_POS_POLTER.GEO)").WithLocStringIds("1845").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(331).Build() 'Geo-Position Y (DMS)
        Call lr.AddColumn(334, "dbo.GetCoordinate_X_DMS(GEO_POS_POLTER.GEO)").WithLocStringIds("1846").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(331).Build() 'Geo-Position X (DMS)
        ' Abfuhrstatus (335) and Wegezustand (341) follow the KURZ-owns-join pattern against
        ' POLTER, and their LANG columns depend on the join owner.
        Call lr.AddColumn(335, "T_ABFUHRSTATUS.KURZ").WithLocStringIds("481").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(256) _
                              .WithJoin("LEFT JOIN T_ABFUHRSTATUS ON T_ABFUHRSTATUS.ID = POLTER.ID_T_ABFUHRSTATUS").Build() 'Abfuhrstatus Kurz
        Call lr.AddColumn(336, "T_ABFUHRSTATUS.LANG").WithLocStringIds("482").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(335).Build() 'Abfuhrstatus Lang
        Call lr.AddColumn(337, "POLTER.BEMERKUNG").WithLocStringIds("2258").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).ForceAddSuffix().DependsOn(256).Build() 'Bemerkung
        Call lr.AddColumn(338, "POLTER.DATUM_POLTER").WithLocStringIds("1374").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).WithFormat("dd.MM.yyyy").DependsOn(256).Build() 'Polterdatum
        ' Storage place 339 is one of the two ids in the Polterdaten card of GetPreviewConfig,
        ' next to pile number 256.
        Call lr.AddColumn(339, "POLTER.LAGERPLATZ").WithLocStringIds("1375").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(256).Build() 'Lagerplatz
        Call lr.AddColumn(340, "POLTER.IST_HOLZSCHUTZ").WithLocStringIds("2102").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(256).Build() 'Holzschutz
        Call lr.AddColumn(341, "T_WEGEZUSTAND.KURZ").WithLocStringIds("2079").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(256) _
                              .WithJoin("LEFT JOIN T_WEGEZUSTAND ON T_WEGEZUSTAND.ID = POLTER.ID_T_WEGEZUSTAND").Build() 'Wegezustand Kurz
        Call lr.AddColumn(342, "T_WEGEZUSTAND.LANG").WithLocStringIds("2080").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(341).Build() 'Wegezustand Lang
        ' The pile creator and editor join USERS as USERS_POLTER and USERS_AND_POLTER.
        Call lr.AddColumn(343, "USERS_POLTER.KURZ").WithLocStringIds("60").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(256) _
                              .WithJoin("LEFT JOIN USERS USERS_POLTER ON USERS_POLTER.ID = POLTER.ID_USERS").Build() 'Erstellt von
        Call lr.AddColumn(344, "USERS_AND_POLTER.KURZ").WithLocStringIds("61").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(256) _
                              .WithJoin("LEFT JOIN USERS USERS_AND_POLTER ON USERS_AND_POLTER.ID = POLTER.ID_USERS_ANDERUNG").Build() 'Geändert von
        Call lr.AddColumn(345, "POLTER.DATUM").WithLocStringIds("62").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).WithFormat("dd.MM.yyyy").DependsOn(256).Build() 'Erstellt am
        Call lr.AddColumn(346, "POLTER.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).WithFormat("dd.MM.yyyy").DependsOn(256).Build() 'Geändert am

        ' The municipality is joined through its NUMMER column 347. Columns 348 and 349 read other
        ' fields of that alias, and 350 goes one step further to T_BUNDESLAND. The chain for 351
        ' is 351 → 350 → 347 → 256 → 239 → 200.
        Call lr.AddColumn(347, "T_GEMEINDE.NUMMER").WithLocStringIds("924").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(256) _
                              .WithJoin("LEFT JOIN T_GEMEINDE ON T_GEMEINDE.ID = POLTER.ID_T_GEMEINDE").Build() 'Gemeindenummer
        Call lr.AddColumn(348, "T_GEMEINDE.LANG").WithLocStringIds("619").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(347).Build() 'Gemeinde
        Call lr.AddColumn(349, "T_GEMEINDE.KURZ").WithLocStringIds("4553").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(347).Build() 'Gemeinde Suchbegriff
        Call lr.AddColumn(350, "T_GEMEINDE_BUNDESLAND.KURZ").WithLocStringIds("4478").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(347) _
                              .WithJoin("LEFT JOIN T_BUNDESLAND T_GEMEINDE_BUNDESLAND ON T_GEMEINDE_BUNDESLAND.ID = T_GEMEINDE.ID_T_BUNDESLAND").Build() 'Bundesland Kurz
        Call lr.AddColumn(351, "T_GEMEINDE_BUNDESLAND.LANG").WithLocStringIds("4479").WithCaptionGroup(C_Gen_Groups.GrUni_HabPolter).DependsOn(350).Build() 'Bundesland Lang

        '===============================================================
        ' HAB_LOS_KOPF 
        '===============================================================
        Call lr.AddColumn(400, "HAB_LOS_KOPF.LOSNR").WithLocStringIds("542").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).ForceAddSuffix().DependsOn(249).Build() 'Losnummer

        ' Column 400 above repeats the lot number in the lot caption group without a join of its
        ' own. Here the lot's forest owner joins ADR as ADR_WB_LOS on HAB_LOS_KOPF.ID_ADR_WB, and
        ' 402 reads its short name through 401.
        Call lr.AddColumn(401, "ADR_WB_LOS.NUMMER").WithLocStringIds("519", "721").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).ForceAddSuffix().DependsOn(249).WithJoin("LEFT JOIN ADR ADR_WB_LOS ON ADR_WB_LOS.ID = HAB_LOS_KOPF.ID_ADR_WB").Build() 'Waldbesitzer Nummer 
        Call lr.AddColumn(402, "ADR_WB_LOS.KURZBEZEICHNUNG").WithLocStringIds("519").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).ForceAddSuffix().DependsOn(401).Build() 'Waldbesitzer Kurzbezeichnung 

        ' The lot remark, storage place and freight place are plain HAB_LOS_KOPF columns and
        ' depend on 249 directly.
        Call lr.AddColumn(403, "HAB_LOS_KOPF.BEMERKUNG").WithLocStringIds("2256").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).ForceAddSuffix().DependsOn(249).Build() 'Bemerkung
        Call lr.AddColumn(404, "HAB_LOS_KOPF.LAGERORT").WithLocStringIds("521").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(249).Build() 'Lagerort
        Call lr.AddColumn(405, "HAB_LOS_KOPF.ABFRACHTUNGS_ORT").WithLocStringIds("2181").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(249).Build() 'Abfrachtungsort

        ' Lot lookups 406–421 mirror the HAB header lookups 215–223 but read HAB_LOS_KOPF keys.
        ' Each alias therefore carries a _LOS suffix so it stays apart from the unsuffixed aliases
        ' joined from HAB_KOPF_DEF.
        Call lr.AddColumn(406, "T_ZUGANGSART_LOS.KURZ").WithLocStringIds("447").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(249).WithJoin("LEFT JOIN T_ZUGANGSART T_ZUGANGSART_LOS ON T_ZUGANGSART_LOS.ID = HAB_LOS_KOPF.ID_T_ZUGANGSART").Build() 'Zugangsart 
        Call lr.AddColumn(407, "T_ZUGANGSART_LOS.LANG").WithLocStringIds("450").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(406).Build() 'Zugangsart (lang)

        Call lr.AddColumn(408, "T_LIEFERART_VK_LOS.KURZ").WithLocStringIds("451").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(249).WithJoin("LEFT JOIN T_LIEFERART T_LIEFERART_VK_LOS ON T_LIEFERART_VK_LOS.ID = HAB_LOS_KOPF.ID_T_LIEFERART_VK").Build() 'Liefer-Art 
        Call lr.AddColumn(409, "T_LIEFERART_VK_LOS.LANG").WithLocStringIds("454").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(408).Build() 'Liefer-Art (lang)

        Call lr.AddColumn(410, "T_LIEFERART_EK_LOS.KURZ").WithLocStringIds("455").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(249).WithJoin("LEFT JOIN T_LIEFERART T_LIEFERART_EK_LOS ON T_LIEFERART_EK_LOS.ID = HAB_LOS_KOPF.ID_T_LIEFERART_EK").Build() 'Einkaufs-Art
        Call lr.AddColumn(411, "T_LIEFERART_EK_LOS.LANG").WithLocStringIds("458").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(410).Build() 'Einkaufs-Art (lang)

        Call lr.AddColumn(412, "T_EINSCHLAGSART_LOS.KURZ").WithLocStringIds("459").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(249).WithJoin("LEFT JOIN T_EINSCHLAGSART T_EINSCHLAGSART_LOS ON T_EINSCHLAGSART_LOS.ID = HAB_LOS_KOPF.ID_T_EINSCHLAGSART").Build() 'Einschlagsart
        Call lr.AddColumn(413, "T_EINSCHLAGSART_LOS.LANG").WithLocStringIds("462").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(412).Build() 'Einschlagsart (lang)

        Call lr.AddColumn(414, "T_RUECKEART_LOS.KURZ").WithLocStringIds("465").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(249).WithJoin("LEFT JOIN T_RUECKEART T_RUECKEART_LOS ON T_RUECKEART_LOS.ID = HAB_LOS_KOPF.ID_T_RUECKEART").Build() 'Rückeart 
        Call lr.AddColumn(415, "T_RUECKEART_LOS.LANG").WithLocStringIds("466").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(414).Build() 'Rückeart (lang)

        Call lr.AddColumn(416, "T_ABFUHR_LOS.KURZ").WithLocStringIds("467").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(249).WithJoin("LEFT JOIN T_ABFUHR T_ABFUHR_LOS ON T_ABFUHR_LOS.ID = HAB_LOS_KOPF.ID_T_ABFUHR").Build() 'Abfuhr
        Call lr.AddColumn(417, "T_ABFUHR_LOS.LANG").WithLocStringIds("470").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(416).Build() 'Abfuhr (lang)

        Call lr.AddColumn(418, "T_PROJEKT_LOS.KURZ").WithLocStringIds("471").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).ForceAddSuffix().DependsOn(249).WithJoin("LEFT JOIN T_PROJEKT T_PROJEKT_LOS ON T_PROJEKT_LOS.ID = HAB_LOS_KOPF.ID_T_PROJEKT").Build() 'Projekt Nummer 
        Call lr.AddColumn(419, "T_PROJEKT_LOS.LANG").WithLocStringIds("474").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).ForceAddSuffix().DependsOn(418).Build() 'Projekt (lang)

        Call lr.AddColumn(420, "T_OBJEKT_LOS.KURZ").WithLocStringIds("477").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).ForceAddSuffix().DependsOn(249).WithJoin("LEFT JOIN T_OBJEKT T_OBJEKT_LOS ON T_OBJEKT_LOS.ID = HAB_LOS_KOPF.ID_T_OBJEKT").Build() 'Objekt
        Call lr.AddColumn(421, "T_OBJEKT_LOS.LANG").WithLocStringIds("478").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).ForceAddSuffix().DependsOn(420).Build() 'Objekt Name 

        ' The lot creator and editor join USERS as USERS_LOS and USERS_AND_LOS. Together with the
        ' BM, HAB, HAB header and pile aliases, USERS can appear many times in one query when all
        ' these columns are selected.
        Call lr.AddColumn(422, "USERS_LOS.KURZ").WithLocStringIds("60").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(249).WithJoin("LEFT JOIN USERS USERS_LOS ON USERS_LOS.ID = HAB_LOS_KOPF.ID_USERS").Build() 'Erstellt von
        Call lr.AddColumn(423, "USERS_AND_LOS.KURZ").WithLocStringIds("61").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).DependsOn(249).WithJoin("LEFT JOIN USERS USERS_AND_LOS ON USERS_AND_LOS.ID = HAB_LOS_KOPF.ID_USERS_ANDERUNG").Build() 'Geändert von
        ' The lot creation, change and lot dates (424–426) use the date format and need only the
        ' lot join.
        Call lr.AddColumn(424, "HAB_LOS_KOPF.DATUM").WithLocStringIds("62").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).WithFormat("dd.MM.yyyy").DependsOn(249).Build() 'Erstellt am

        Call lr.AddColumn(425, "HAB_LOS_KOPF.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).WithFormat("dd.MM.yyyy").DependsOn(249).Build() 'Geändert am
        Call lr.AddColumn(426, "HAB_LOS_KOPF.DATUM_LOS").WithLocStringIds("1373").WithCaptionGroup(C_Gen_Groups.GrUni_HabLos).WithFormat("dd.MM.yyyy").DependsOn(249).Build() 'Losdatum


        '===============================================================
        ' HAB_LOS_KOPF (Freifelder)
        '===============================================================
        Call lr.AddColumn(430, "HAB_LOS_KOPF.FREIDATUM1").WithLocStringIds("527").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(249).Build()
        ' Column 430 above starts the lot free fields. These are columns of HAB_LOS_KOPF itself,
        ' so unlike the BM, pile, HAB line and order free fields they need no extra join and
        ' depend on 249 directly.
        Call lr.AddColumn(431, "HAB_LOS_KOPF.FREIDATUM2").WithLocStringIds("528").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(249).Build()
        Call lr.AddColumn(432, "HAB_LOS_KOPF.FREIDATUM3").WithLocStringIds("529").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(249).Build()
        Call lr.AddColumn(433, "HAB_LOS_KOPF.FREIDATUM4").WithLocStringIds("530").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(249).Build()
        Call lr.AddColumn(434, "HAB_LOS_KOPF.FREIDATUM5").WithLocStringIds("531").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(249).Build()
        Call lr.AddColumn(435, "HAB_LOS_KOPF.FREITEXT1").WithLocStringIds("532").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(249).Build()
        Call lr.AddColumn(436, "HAB_LOS_KOPF.FREITEXT2").WithLocStringIds("533").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(249).Build()
        Call lr.AddColumn(437, "HAB_LOS_KOPF.FREITEXT3").WithLocStringIds("534").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(249).Build()
        Call lr.AddColumn(438, "HAB_LOS_KOPF.FREITEXT4").WithLocStringIds("535").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(249).Build()
        Call lr.AddColumn(439, "HAB_LOS_KOPF.FREITEXT5").WithLocStringIds("536").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(249).Build()
        Call lr.AddColumn(440, "HAB_LOS_KOPF.FREINUM1").WithLocStringIds("537").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().WithFormat("0.00").DependsOn(249).Build()
        Call lr.AddColumn(441, "HAB_LOS_KOPF.FREINUM2").WithLocStringIds("538").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().WithFormat("0.00").DependsOn(249).Build()
        Call lr.AddColumn(442, "HAB_LOS_KOPF.FREINUM3").WithLocStringIds("539").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().WithFormat("0.00").DependsOn(249).Build()
        Call lr.AddColumn(443, "HAB_LOS_KOPF.FREINUM4").WithLocStringIds("540").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().WithFormat("0.00").DependsOn(249).Build()
        Call lr.AddColumn(444, "HAB_LOS_KOPF.FREINUM5").WithLocStringIds("541").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().WithFormat("0.00").DependsOn(249).Build()
        'Reltable Kurz
        Call lr.AddColumn(445, "T_RELTABLE1_LOS.KURZ").WithLocStringIds("522", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(249).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1_LOS ON T_RELTABLE1_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE1").Build() 'Reltable 1
        ' Column 445 above owns the T_RELTABLE1_LOS join. The lot reltables list LANG and
        ' BESCHREIBUNG right after each KURZ, while the BM free block groups all KURZ first, then
        ' all LANG, then all BESCHREIBUNG.
        Call lr.AddColumn(446, "T_RELTABLE1_LOS.LANG").WithLocStringIds("522", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(445).Build() 'Reltable 1 lang
        Call lr.AddColumn(447, "T_RELTABLE1_LOS.BESCHREIBUNG").WithLocStringIds("522", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(445).Build() 'Reltable 1 Beschreibung

        Call lr.AddColumn(448, "T_RELTABLE2_LOS.KURZ").WithLocStringIds("523", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(249).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2_LOS ON T_RELTABLE2_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE2").Build() 'Reltable 2
        Call lr.AddColumn(449, "T_RELTABLE2_LOS.LANG").WithLocStringIds("523", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(448).Build() 'Reltable 2 lang
        Call lr.AddColumn(450, "T_RELTABLE2_LOS.BESCHREIBUNG").WithLocStringIds("523", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(448).Build() 'Reltable 2 Beschreibung

        Call lr.AddColumn(451, "T_RELTABLE3_LOS.KURZ").WithLocStringIds("524", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(249).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3_LOS ON T_RELTABLE3_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE3").Build() 'Reltable 3
        Call lr.AddColumn(452, "T_RELTABLE3_LOS.LANG").WithLocStringIds("524", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(451).Build() 'Reltable 3 lang
        Call lr.AddColumn(453, "T_RELTABLE3_LOS.BESCHREIBUNG").WithLocStringIds("524", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(451).Build() 'Reltable 3 Beschreibung

        Call lr.AddColumn(454, "T_RELTABLE4_LOS.KURZ").WithLocStringIds("525", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(249).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE4_LOS ON T_RELTABLE4_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE4").Build() 'Reltable 4
        Call lr.AddColumn(455, "T_RELTABLE4_LOS.LANG").WithLocStringIds("525", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(454).Build() 'Reltable 4 lang
        Call lr.AddColumn(456, "T_RELTABLE4_LOS.BESCHREIBUNG").WithLocStringIds("525", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(454).Build() 'Reltable 4 Beschreibung

        Call lr.AddColumn(457, "T_RELTABLE5_LOS.KURZ").WithLocStringIds("526", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(249).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE5_LOS ON T_RELTABLE5_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE5").Build() 'Reltable 5
        Call lr.AddColumn(458, "T_RELTABLE5_LOS.LANG").WithLocStringIds("526", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(457).Build() 'Reltable 5 lang
        Call lr.AddColumn(459, "T_RELTABLE5_LOS.BESCHREIBUNG").WithLocStringIds("526", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabLosfrei).ForceAddSuffix().DependsOn(457).Build() 'Reltable 5 Beschreibung

        '===============================================================
        ' HAB_ZUSATZ
        '===============================================================
        Call lr.AddColumn(470, "HAB_ZUSATZ.FREIDATUM1").WithLocStringIds("548").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(239).WithJoin("LEFT JOIN HAB_ZUSATZ ON HAB_ZUSATZ.ID_HAB = HAB.ID").Build() 'Freidatum
        ' Column 470 above both selects FREIDATUM1 and owns the HAB_ZUSATZ join on HAB.ID. The
        ' other HAB extra fields therefore depend on 470 rather than on an empty join column, and
        ' removing or renumbering 470 would cut 471–499 off from their table.
        Call lr.AddColumn(471, "HAB_ZUSATZ.FREIDATUM2").WithLocStringIds("549").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(470).Build() 'Freidatum2
        Call lr.AddColumn(472, "HAB_ZUSATZ.FREIDATUM3").WithLocStringIds("550").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(470).Build() 'Freidatum3
        Call lr.AddColumn(473, "HAB_ZUSATZ.FREIDATUM4").WithLocStringIds("551").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(470).Build() 'Freidatum4
        Call lr.AddColumn(474, "HAB_ZUSATZ.FREIDATUM5").WithLocStringIds("552").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(470).Build() 'Freidatum5
        Call lr.AddColumn(475, "HAB_ZUSATZ.FREITEXT1").WithLocStringIds("553").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(470).Build() 'Freitext
        Call lr.AddColumn(476, "HAB_ZUSATZ.FREITEXT2").WithLocStringIds("554").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(470).Build() 'Freitext2
        Call lr.AddColumn(477, "HAB_ZUSATZ.FREITEXT3").WithLocStringIds("555").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(470).Build() 'Freitext3
        Call lr.AddColumn(478, "HAB_ZUSATZ.FREITEXT4").WithLocStringIds("556").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(470).Build() 'Freitext4
        Call lr.AddColumn(479, "HAB_ZUSATZ.FREITEXT5").WithLocStringIds("557").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(470).Build() 'Freitext5
        Call lr.AddColumn(480, "HAB_ZUSATZ.FREINUM1").WithLocStringIds("558").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(470).Build() 'Freinum1
        Call lr.AddColumn(481, "HAB_ZUSATZ.FREINUM2").WithLocStringIds("559").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(470).Build() 'Freinum2
        Call lr.AddColumn(482, "HAB_ZUSATZ.FREINUM3").WithLocStringIds("560").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(470).Build() 'Freinum3
        ' Id 483 holds FREINUM5, while FREINUM4 is added later as 499, after the reltable lookups.
        ' The loc ids (562 here, 561 there) follow the field, not the id.
        Call lr.AddColumn(483, "HAB_ZUSATZ.FREINUM5").WithLocStringIds("562").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(470).Build() 'Freinum5
        'Reltable Kurz
        Call lr.AddColumn(484, "T_RELTABLE1_HAB.KURZ").WithLocStringIds("543", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(470).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1_HAB ON T_RELTABLE1_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE1").Build() 'Reltable 1
        Call lr.AddColumn(485, "T_RELTABLE1_HAB.LANG").WithLocStringIds("543", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(484).Build() 'Reltable 1 lang
        Call lr.AddColumn(486, "T_RELTABLE1_HAB.BESCHREIBUNG").WithLocStringIds("543", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(484).Build() 'Reltable 1 Beschreibung

        Call lr.AddColumn(487, "T_RELTABLE2_HAB.KURZ").WithLocStringIds("544", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(470).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2_HAB ON T_RELTABLE2_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE2").Build() 'Reltable 2
        Call lr.AddColumn(488, "T_RELTABLE2_HAB.LANG").WithLocStringIds("544", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(487).Build() 'Reltable 2 lang
        Call lr.AddColumn(489, "T_RELTABLE2_HAB.BESCHREIBUNG").WithLocStringIds("544", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(487).Build() 'Reltable 2 Beschreibung

        Call lr.AddColumn(490, "T_RELTABLE3_HAB.KURZ").WithLocStringIds("545", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(470).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3_HAB ON T_RELTABLE3_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE3").Build() 'Reltable 3
        Call lr.AddColumn(491, "T_RELTABLE3_HAB.LANG").WithLocStringIds("545", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(490).Build() 'Reltable 3 lang
        Call lr.AddColumn(492, "T_RELTABLE3_HAB.BESCHREIBUNG").WithLocStringIds("545", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(490).Build() 'Reltable 3 Beschreibung

        Call lr.AddColumn(493, "T_RELTABLE4_HAB.KURZ").WithLocStringIds("546", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(470).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE4_HAB ON T_RELTABLE4_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE4").Build() 'Reltable 4
        Call lr.AddColumn(494, "T_RELTABLE4_HAB.LANG").WithLocStringIds("546", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(493).Build() 'Reltable 4 lang
        Call lr.AddColumn(495, "T_RELTABLE4_HAB.BESCHREIBUNG").WithLocStringIds("546", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(493).Build() 'Reltable 4 Beschreibung

        Call lr.AddColumn(496, "T_RELTABLE5_HAB.KURZ").WithLocStringIds("547", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(470).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE5_HAB ON T_RELTABLE5_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE5").Build() 'Reltable 5
        Call lr.AddColumn(497, "T_RELTABLE5_HAB.LANG").WithLocStringIds("547", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(496).Build() 'Reltable 5 lang
        Call lr.AddColumn(498, "T_RELTABLE5_HAB.BESCHREIBUNG").WithLocStringIds("547", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().DependsOn(496).Build() 'Reltable 5 Beschreibung

        ' FREINUM4 of HAB_ZUSATZ, at id 499. Like the other extra fields, it depends on 470 for
        ' the join.
        Call lr.AddColumn(499, "HAB_ZUSATZ.FREINUM4").WithLocStringIds("561").WithCaptionGroup(C_Gen_Groups.GrUni_HabDatenFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(470).Build() 'Freinum4

        '===============================================================   
        ' Auftrag (Anfrage)                                             
        '===============================================================
        Call lr.AddColumn(510, "AUFTRAG_KOPF.NUMMER").WithLocStringIds("1556").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(281).Build() ' Nummer   
        ' Column 510 above reads AUFTRAG_KOPF.NUMMER again, in the order caption group. Every
        ' field of this block depends on 281, whose join on HAB.ID_AUFTRAG_KOPF provides the
        ' AUFTRAG_KOPF alias, and fields 511–519 and 543 read that alias directly with no further
        ' join.
        Call lr.AddColumn(511, "AUFTRAG_KOPF.NAME").WithLocStringIds("1557").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(281).Build() ' Bezeichnung         
        Call lr.AddColumn(512, "AUFTRAG_KOPF.BESCHREIBUNG").WithLocStringIds("1562").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(281).Build() ' Beschreibung         
        Call lr.AddColumn(513, "AUFTRAG_KOPF.INTERTN_NOTIZ").WithLocStringIds("1563").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(281).Build() ' Intern Notiz         
        Call lr.AddColumn(514, "AUFTRAG_KOPF.DATUM_1_BEARBEITUNG").WithLocStringIds("1565").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).WithFormat("dd.MM.yyyy").DependsOn(281).Build() ' Datum 1. Bearbeit           
        Call lr.AddColumn(515, "AUFTRAG_KOPF.DATUM_1_KONTAKT").WithLocStringIds("1566").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).WithFormat("dd.MM.yyyy").DependsOn(281).Build() ' Datum 1. Kontakt            
        Call lr.AddColumn(516, "AUFTRAG_KOPF.DATUM_1_BESICHTIGUNG").WithLocStringIds("1567").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).WithFormat("dd.MM.yyyy").DependsOn(281).Build() ' Datum 1. Besicht           
        Call lr.AddColumn(517, "AUFTRAG_KOPF.AUFTRAGSORT").WithLocStringIds("1568").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(281).Build() ' Auftragsort          
        Call lr.AddColumn(518, "AUFTRAG_KOPF.DATUM_VON").WithLocStringIds("2091").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).WithFormat("dd.MM.yyyy").DependsOn(281).Build() ' Datum von          
        Call lr.AddColumn(519, "AUFTRAG_KOPF.DATUM_BIS").WithLocStringIds("2092").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).WithFormat("dd.MM.yyyy").DependsOn(281).Build() ' Datum bis          
        ' Each address role on the order (client, contact, invoice recipient, responsible
        ' internal) joins ADR under its own alias. The NUMMER column owns the join, and the
        ' KURZBEZEICHNUNG column depends on it.
        Call lr.AddColumn(520, "ADR_AUFTRAGGEBER.NUMMER").WithLocStringIds("1558", "721").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(281) _
                              .WithJoin("LEFT JOIN ADR ADR_AUFTRAGGEBER ON ADR_AUFTRAGGEBER.ID = AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER").Build() ' Auftraggeber Nr 
        Call lr.AddColumn(521, "ADR_AUFTRAGGEBER.KURZBEZEICHNUNG").WithLocStringIds("1558").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(520).Build() ' Auftraggeber Bez. 
        Call lr.AddColumn(522, "ADR_ANSP_AUFTRAG.NUMMER").WithLocStringIds("1559", "721").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(281) _
                              .WithJoin("LEFT JOIN ADR ADR_ANSP_AUFTRAG ON ADR_ANSP_AUFTRAG.ID = AUFTRAG_KOPF.ID_ADR_ANSPRECH").Build() ' Ansprechpartner Nr 
        Call lr.AddColumn(523, "ADR_ANSP_AUFTRAG.KURZBEZEICHNUNG").WithLocStringIds("1559").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(522).Build() ' Ansprechpartner Bez.
        Call lr.AddColumn(524, "ADR_RECH_AUFTRAG.NUMMER").WithLocStringIds("1560", "721").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(281) _
                              .WithJoin("LEFT JOIN ADR ADR_RECH_AUFTRAG ON ADR_RECH_AUFTRAG.ID = AUFTRAG_KOPF.ID_ADR_RECHNUNG").Build() ' Rechnungsempfänger Nr 
        Call lr.AddColumn(525, "ADR_RECH_AUFTRAG.KURZBEZEICHNUNG").WithLocStringIds("1560").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(524).Build() ' Rechnungsempfänger Bez 
        Call lr.AddColumn(526, "ADR_ZUSTAND_AUFTRAG.NUMMER").WithLocStringIds("1564", "721").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(281) _
                              .WithJoin("LEFT JOIN ADR ADR_ZUSTAND_AUFTRAG ON ADR_ZUSTAND_AUFTRAG.ID = AUFTRAG_KOPF.ID_ADR_INTER_ZUSTAND").Build() ' Zuständiger Interner Nr 
        Call lr.AddColumn(527, "ADR_ZUSTAND_AUFTRAG.KURZBEZEICHNUNG").WithLocStringIds("1564").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(526).Build() ' Zuständiger Interner Bez
        ' The machine book follows the same pair pattern: 528 joins MASCHINENBUCH as
        ' MASCHINENBUCH_AUFTRAG, and 529 reads its NAME.
        Call lr.AddColumn(528, "MASCHINENBUCH_AUFTRAG.NUMMER").WithLocStringIds("1635", "721").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(281) _
                              .WithJoin("LEFT JOIN MASCHINENBUCH MASCHINENBUCH_AUFTRAG ON MASCHINENBUCH_AUFTRAG.ID = AUFTRAG_KOPF.ID_MASCHINENBUCH").Build() ' Maschinenbuch Nr
        Call lr.AddColumn(529, "MASCHINENBUCH_AUFTRAG.NAME").WithLocStringIds("1635").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(528).Build() ' Maschinenbuch Bez.  

        ' Land use and calamity belong to the Quasator caption group, but like the rest of the
        ' order they hang on column 281.
        Call lr.AddColumn(530, "T_NA_AUFTRAG.KURZ").WithLocStringIds("340").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragQuasator).DependsOn(281) _
                              .WithJoin("LEFT JOIN T_NA T_NA_AUFTRAG ON T_NA_AUFTRAG.ID = AUFTRAG_KOPF.ID_T_NA").Build() ' Nutzungsart Kurz
        ' Column 531 reads the long name of the T_NA_AUFTRAG join owned by 530. The LANG columns
        ' in this block use 1071 as their second loc id, as the reltable LANG columns do.
        Call lr.AddColumn(531, "T_NA_AUFTRAG.LANG").WithLocStringIds("340", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragQuasator).DependsOn(530).Build() ' Nutzungsart Lang
        Call lr.AddColumn(532, "T_KALAMITAET_AUFTRAG.KURZ").WithLocStringIds("949").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragQuasator).DependsOn(281) _
                              .WithJoin("LEFT JOIN T_KALAMITAET T_KALAMITAET_AUFTRAG ON T_KALAMITAET_AUFTRAG.ID = AUFTRAG_KOPF.ID_T_KALAMITAET").Build() ' Kalamitaet Kurz
        Call lr.AddColumn(533, "T_KALAMITAET_AUFTRAG.LANG").WithLocStringIds("949", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragQuasator).DependsOn(532).Build() ' Kalamitaet Lang
        ' Status and priority are back in the order caption group rather than Quasator. Each KURZ
        ' column owns its join, and its LANG column depends on it.
        Call lr.AddColumn(534, "T_AUFTRAG_STATUS_AUFTRAG.KURZ").WithLocStringIds("2281").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(281) _
                              .WithJoin("LEFT JOIN T_AUFTRAG_STATUS T_AUFTRAG_STATUS_AUFTRAG ON T_AUFTRAG_STATUS_AUFTRAG.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_STATUS").Build() ' Begleitstatus Kurz
        Call lr.AddColumn(535, "T_AUFTRAG_STATUS_AUFTRAG.LANG").WithLocStringIds("2281", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(534).Build() ' Begleitstatus Lang
        Call lr.AddColumn(536, "T_AUFTRAG_PRIORITAT_AUFTRAG.KURZ").WithLocStringIds("2280").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(281) _
                              .WithJoin("LEFT JOIN T_AUFTRAG_PRIORITAT T_AUFTRAG_PRIORITAT_AUFTRAG ON T_AUFTRAG_PRIORITAT_AUFTRAG.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_PRIORITAT").Build() ' Prioritaet Kurz
        Call lr.AddColumn(537, "T_AUFTRAG_PRIORITAT_AUFTRAG.LANG").WithLocStringIds("2280", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(536).Build() ' Prioritaet Lang
        ' Gemarkung has a single column with its own join and no LANG column. Like 530 and 532, it
        ' sits in the Quasator caption group.
        Call lr.AddColumn(538, "T_GEMARKUNG_AUFTRAG.GEMARKUNG").WithLocStringIds("328").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragQuasator).ForceAddSuffix().DependsOn(281) _
                              .WithJoin("LEFT JOIN T_GEMARKUNG T_GEMARKUNG_AUFTRAG ON T_GEMARKUNG_AUFTRAG.ID = AUFTRAG_KOPF.ID_T_GEMARKUNG").Build() ' Gemarkung                
        ' The completion percentage is a plain AUFTRAG_KOPF column with format 0, so it shows
        ' without decimals.
        Call lr.AddColumn(543, "AUFTRAG_KOPF.ERLEDIGUNG_PROZENT").WithLocStringIds("2282").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).WithFormat("0").DependsOn(281).Build() ' Erledigung %             

        'Auftrag Frei
        Call lr.AddColumn(550, "AUFTRAG_KOPF_FREE.FREIDATUM1").WithLocStringIds("548").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(281) _
                              .WithJoin("LEFT JOIN AUFTRAG_KOPF_FREE ON AUFTRAG_KOPF_FREE.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID").Build()
        ' Column 550 above owns the AUFTRAG_KOPF_FREE join and selects FREIDATUM1, the same way
        ' 470 does for HAB_ZUSATZ. Columns 551–579 depend on 550, which depends on 281.
        Call lr.AddColumn(551, "AUFTRAG_KOPF_FREE.FREIDATUM2").WithLocStringIds("549").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(550).Build()
        Call lr.AddColumn(552, "AUFTRAG_KOPF_FREE.FREIDATUM3").WithLocStringIds("550").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(550).Build()
        Call lr.AddColumn(553, "AUFTRAG_KOPF_FREE.FREIDATUM4").WithLocStringIds("551").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(550).Build()
        Call lr.AddColumn(554, "AUFTRAG_KOPF_FREE.FREIDATUM5").WithLocStringIds("552").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(550).Build()
        Call lr.AddColumn(555, "AUFTRAG_KOPF_FREE.FREITEXT1").WithLocStringIds("553").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(550).Build()
        Call lr.AddColumn(556, "AUFTRAG_KOPF_FREE.FREITEXT2").WithLocStringIds("554").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(550).Build()
        Call lr.AddColumn(557, "AUFTRAG_KOPF_FREE.FREITEXT3").WithLocStringIds("555").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(550).Build()
        Call lr.AddColumn(558, "AUFTRAG_KOPF_FREE.FREITEXT4").WithLocStringIds("556").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(550).Build()
        Call lr.AddColumn(559, "AUFTRAG_KOPF_FREE.FREITEXT5").WithLocStringIds("557").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(550).Build()
        Call lr.AddColumn(560, "AUFTRAG_KOPF_FREE.FREINUM1").WithLocStringIds("558").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(550).Build()
        Call lr.AddColumn(561, "AUFTRAG_KOPF_FREE.FREINUM2").WithLocStringIds("559").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(550).Build()
        Call lr.AddColumn(562, "AUFTRAG_KOPF_FREE.FREINUM3").WithLocStringIds("560").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(550).Build()
        Call lr.AddColumn(563, "AUFTRAG_KOPF_FREE.FREINUM4").WithLocStringIds("561").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(550).Build()
        Call lr.AddColumn(564, "AUFTRAG_KOPF_FREE.FREINUM5").WithLocStringIds("562").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(550).Build()

        ' The order reltables join T_RELTABLE with an _AUFTRAG suffix on AUFTRAG_KOPF_FREE keys.
        ' They share loc ids 543–547 with the HAB extra-field reltables and are told apart by
        ' caption group.
        Call lr.AddColumn(565, "T_RELTABLE1_AUFTRAG.KURZ").WithLocStringIds("543", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(550) _
                              .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1_AUFTRAG ON T_RELTABLE1_AUFTRAG.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE1").Build()
        Call lr.AddColumn(566, "T_RELTABLE1_AUFTRAG.LANG").WithLocStringIds("543", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(565).Build()
        Call lr.AddColumn(567, "T_RELTABLE1_AUFTRAG.BESCHREIBUNG").WithLocStringIds("543", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(565).Build()
        Call lr.AddColumn(568, "T_RELTABLE2_AUFTRAG.KURZ").WithLocStringIds("544", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(550) _
                              .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2_AUFTRAG ON T_RELTABLE2_AUFTRAG.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE2").Build()
        Call lr.AddColumn(569, "T_RELTABLE2_AUFTRAG.LANG").WithLocStringIds("544", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(568).Build()
        Call lr.AddColumn(570, "T_RELTABLE2_AUFTRAG.BESCHREIBUNG").WithLocStringIds("544", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(568).Build()
        Call lr.AddColumn(571, "T_RELTABLE3_AUFTRAG.KURZ").WithLocStringIds("545", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(550) _
                              .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3_AUFTRAG ON T_RELTABLE3_AUFTRAG.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE3").Build()
        Call lr.AddColumn(572, "T_RELTABLE3_AUFTRAG.LANG").WithLocStringIds("545", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(571).Build()
        Call lr.AddColumn(573, "T_RELTABLE3_AUFTRAG.BESCHREIBUNG").WithLocStringIds("545", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(571).Build()
        Call lr.AddColumn(574, "T_RELTABLE4_AUFTRAG.KURZ").WithLocStringIds("546", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(550) _
                              .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE4_AUFTRAG ON T_RELTABLE4_AUFTRAG.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE4").Build()
        Call lr.AddColumn(575, "T_RELTABLE4_AUFTRAG.LANG").WithLocStringIds("546", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(574).Build()
        Call lr.AddColumn(576, "T_RELTABLE4_AUFTRAG.BESCHREIBUNG").WithLocStringIds("546", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(574).Build()
        Call lr.AddColumn(577, "T_RELTABLE5_AUFTRAG.KURZ").WithLocStringIds("547", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(550) _
                              .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE5_AUFTRAG ON T_RELTABLE5_AUFTRAG.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE5").Build()
        Call lr.AddColumn(578, "T_RELTABLE5_AUFTRAG.LANG").WithLocStringIds("547", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(577).Build()
        Call lr.AddColumn(579, "T_RELTABLE5_AUFTRAG.BESCHREIBUNG").WithLocStringIds("547", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).ForceAddSuffix().DependsOn(577).Build()


        '===============================================================
        ' HAB_KOPF_DEF 
        '===============================================================
        Call lr.AddColumn(600, "HAB_KOPF_DEF.FREIDATUM1").WithLocStringIds("527").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(202).Build()
        ' Column 600 above starts the HAB header free fields. These are columns of HAB_KOPF_DEF,
        ' so they depend on 202 with no join of their own, and they reuse the lot free-field loc
        ' ids 527–541.
        Call lr.AddColumn(601, "HAB_KOPF_DEF.FREIDATUM2").WithLocStringIds("528").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(202).Build()
        Call lr.AddColumn(602, "HAB_KOPF_DEF.FREIDATUM3").WithLocStringIds("529").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(202).Build()
        Call lr.AddColumn(603, "HAB_KOPF_DEF.FREIDATUM4").WithLocStringIds("530").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(202).Build()
        Call lr.AddColumn(604, "HAB_KOPF_DEF.FREIDATUM5").WithLocStringIds("531").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().WithFormat("dd.MM.yyyy").DependsOn(202).Build()
        Call lr.AddColumn(605, "HAB_KOPF_DEF.FREITEXT1").WithLocStringIds("532").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202).Build()
        Call lr.AddColumn(606, "HAB_KOPF_DEF.FREITEXT2").WithLocStringIds("533").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202).Build()
        Call lr.AddColumn(607, "HAB_KOPF_DEF.FREITEXT3").WithLocStringIds("534").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202).Build()
        Call lr.AddColumn(608, "HAB_KOPF_DEF.FREITEXT4").WithLocStringIds("535").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202).Build()
        Call lr.AddColumn(609, "HAB_KOPF_DEF.FREITEXT5").WithLocStringIds("536").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202).Build()
        Call lr.AddColumn(610, "HAB_KOPF_DEF.FREINUM1").WithLocStringIds("537").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(202).Build()
        Call lr.AddColumn(611, "HAB_KOPF_DEF.FREINUM2").WithLocStringIds("538").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(202).Build()
        Call lr.AddColumn(612, "HAB_KOPF_DEF.FREINUM3").WithLocStringIds("539").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(202).Build()
        Call lr.AddColumn(613, "HAB_KOPF_DEF.FREINUM4").WithLocStringIds("540").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(202).Build()
        Call lr.AddColumn(614, "HAB_KOPF_DEF.FREINUM5").WithLocStringIds("541").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().WithFormat("0.00").DependsOn(202).Build()
        ' The five FREIBIT fields (615–619) appear only in this block. Like the check fields
        ' elsewhere, they have no format string.
        Call lr.AddColumn(615, "HAB_KOPF_DEF.FREIBIT1").WithLocStringIds("2966").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202).Build()
        Call lr.AddColumn(616, "HAB_KOPF_DEF.FREIBIT2").WithLocStringIds("2957").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202).Build()
        Call lr.AddColumn(617, "HAB_KOPF_DEF.FREIBIT3").WithLocStringIds("2958").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202).Build()
        Call lr.AddColumn(618, "HAB_KOPF_DEF.FREIBIT4").WithLocStringIds("2959").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202).Build()
        Call lr.AddColumn(619, "HAB_KOPF_DEF.FREIBIT5").WithLocStringIds("2960").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202).Build()

        ' The HAB header reltables join as T_RELTABLEn_HAB_KOPF on HAB_KOPF_DEF keys and share loc
        ' ids 522–526 with the lot reltables 445–459.
        Call lr.AddColumn(620, "T_RELTABLE1_HAB_KOPF.KURZ").WithLocStringIds("522", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202) _
                              .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1_HAB_KOPF ON T_RELTABLE1_HAB_KOPF.ID = HAB_KOPF_DEF.ID_T_RELTABLE1").Build()
        Call lr.AddColumn(621, "T_RELTABLE1_HAB_KOPF.LANG").WithLocStringIds("522", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(620).Build()
        Call lr.AddColumn(622, "T_RELTABLE1_HAB_KOPF.BESCHREIBUNG").WithLocStringIds("522", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(620).Build()
        Call lr.AddColumn(623, "T_RELTABLE2_HAB_KOPF.KURZ").WithLocStringIds("523", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202) _
                              .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2_HAB_KOPF ON T_RELTABLE2_HAB_KOPF.ID = HAB_KOPF_DEF.ID_T_RELTABLE2").Build()
        Call lr.AddColumn(624, "T_RELTABLE2_HAB_KOPF.LANG").WithLocStringIds("523", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(623).Build()
        Call lr.AddColumn(625, "T_RELTABLE2_HAB_KOPF.BESCHREIBUNG").WithLocStringIds("523", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(623).Build()
        Call lr.AddColumn(626, "T_RELTABLE3_HAB_KOPF.KURZ").WithLocStringIds("524", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202) _
                              .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3_HAB_KOPF ON T_RELTABLE3_HAB_KOPF.ID = HAB_KOPF_DEF.ID_T_RELTABLE3").Build()
        Call lr.AddColumn(627, "T_RELTABLE3_HAB_KOPF.LANG").WithLocStringIds("524", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(626).Build()
        Call lr.AddColumn(628, "T_RELTABLE3_HAB_KOPF.BESCHREIBUNG").WithLocStringIds("524", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(626).Build()
        Call lr.AddColumn(629, "T_RELTABLE4_HAB_KOPF.KURZ").WithLocStringIds("525", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202) _
                              .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE4_HAB_KOPF ON T_RELTABLE4_HAB_KOPF.ID = HAB_KOPF_DEF.ID_T_RELTABLE4").Build()
        Call lr.AddColumn(630, "T_RELTABLE4_HAB_KOPF.LANG").WithLocStringIds("525", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(629).Build()
        Call lr.AddColumn(631, "T_RELTABLE4_HAB_KOPF.BESCHREIBUNG").WithLocStringIds("525", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(629).Build()
        Call lr.AddColumn(632, "T_RELTABLE5_HAB_KOPF.KURZ").WithLocStringIds("526", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(202) _
                              .WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE5_HAB_KOPF ON T_RELTABLE5_HAB_KOPF.ID = HAB_KOPF_DEF.ID_T_RELTABLE5").Build()
        Call lr.AddColumn(633, "T_RELTABLE5_HAB_KOPF.LANG").WithLocStringIds("526", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(632).Build()
        Call lr.AddColumn(634, "T_RELTABLE5_HAB_KOPF.BESCHREIBUNG").WithLocStringIds("526", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_HabKopfFrei).ForceAddSuffix().DependsOn(632).Build()

        '===============================================================
        '====================== ADDITIONAL LOADS =======================
        '===============================================================
        Call C_Gen_Comm.LoadAlRech(lr, 239, False)                                                                      ' hab.id_rech
        ' The C_Gen_Comm helpers add further columns to the same builder, and the id passed is the
        ' existing column their joins hang on. LoadAlRech just above and LoadAlHab get 239, the
        ' HAB join. LoadAlAuftrag gets 281 together with the HAB.ID_AUFTRAG_KOPF key that column's
        ' join reads. All three run before BuildAs so that their columns end up in the built
        ' generator.
        Call C_Gen_Comm.LoadAlAuftrag(lr, 281, "HAB.ID_AUFTRAG_KOPF")                                                   ' hab.id_auftrag_kopf
        Call C_Gen_Comm.LoadAlHab(lr, 239)                                                                              ' hab.id

        ' BuildAs receives a factory for the private constructor and returns the typed generator.
        ' The lambda only forwards name, table and column dictionary, so the module type and base
        ' table are the ones given to ModuleBuilder at the start of this method.
        Return lr.BuildAs(Of C_Gen_BM)(Function(pName As String, pTable As String, pCols As Dictionary(Of Integer, GenColumn)) New C_Gen_BM(pName, pTable, pCols))
    End Function

    ''' <summary>
    ''' Describes the preview layout as sections of column ids, in the order they are added.
    ''' pNodeTag is optional and unused, so every node gets the same seven sections. Every id listed
    ''' here has to exist in CreateGenerator.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        ' ModuleType ties the configuration to this generator's module type, which CreateGenerator
        ' sets to BM.
        Dim lConfig As New GenDataPreview.PreviewConfig() With {
            .ModuleType = Me.ModuleType
        }
        ' The header fields are shown as a field list: name (2), date (5), pickup from/to (9, 10),
        ' contract number (15), loading type (16) and wood type (17). Column 15 stays empty here
        ' when lAllowAusgangRechData was False at build time.
        lConfig.Sections.Add(New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Field,
                    .Title = "Kopfdaten", .TitleLocId = 1863,
                    .ColumnIds = New List(Of Integer) From {2, 5, 9, 10, 15, 16, 17}
                })
        ' The card groups address columns 11–14. Column 11 also depends on lAllowAusgangRechData,
        ' so with the flag off at most three of the four entries carry a value.
        lConfig.Sections.Add(New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Card,
                    .Title = "Adressen", .TitleLocId = 295,
                    .ColumnIds = New List(Of Integer) From {11, 12, 13, 14}
                })
        ' Free data lists 31 to 45 and the five KURZ lookups. Each of these depends on column 30,
        ' so it goes through the LEFT JOIN on BM_KOPF_FREE.
        lConfig.Sections.Add(New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Field,
                    .Title = "Freidaten", .TitleLocId = 0,
                    .ColumnIds = New List(Of Integer) From {31, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 51, 52, 53, 54, 55}
                })
        ' The pile card shows number (256) and storage place (339). Both need the BM_HAB, HAB and
        ' POLTER joins, so their values come per HAB line.
        lConfig.Sections.Add(New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Card,
                    .Title = "Polterdaten", .TitleLocId = 581,
                    .ColumnIds = New List(Of Integer) From {256, 339}
                })
        ' The table section shows HAB header name (210), quantity (267) and unit (268). All three
        ' hang on 239 through BM_HAB, so their values vary per HAB line of the BM header.
        lConfig.Sections.Add(New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Table,
                    .Title = "Habdaten", .TitleLocId = 582,
                    .ColumnIds = New List(Of Integer) From {210, 267, 268}
                })
        ' Each text section takes a single column: external remark 19 here, internal remark 18 in
        ' the next section.
        lConfig.Sections.Add(New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Text,
                    .Title = "Bemerkung Ext", .TitleLocId = 1860,
                    .ColumnIds = New List(Of Integer) From {19}
                })
        lConfig.Sections.Add(New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Text,
                    .Title = "Bemerkung Int", .TitleLocId = 1861,
                    .ColumnIds = New List(Of Integer) From {18}
                })
        ' A new PreviewConfig is created on each call, so changing the returned sections does not
        ' affect what later calls return.
        Return lConfig
    End Function

End Class
