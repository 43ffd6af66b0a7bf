' Defines the query module for the BEREITSMELDUNG table on top of GenModule. CreateGenerator
' registers numbered columns, each with an SQL expression, caption ids, a display format, an
' optional join and an optional dependency on another column, then passes the set to the private
' constructor through BuildAs. GetMainFromWhere supplies the base FROM and WHERE for a node tag
' and an ACL id. GetDefaultColumnIds and GetPreviewConfig pick columns by the same numeric ids.
' Renumbering a column therefore means updating DependsOn targets, the default list, the preview
' sections and the GetFromSQL(20, ...) call together. The shared localized strings load once when
' the type initializes and are written into column 36's SQL text.
Imports JaldeRio.GenDataPreview

Public Class C_Gen_BRIRIVO_SIN
    Inherits GenModule
    ''' <summary>
    ''' Holds localized texts under the keys "1294" and "1295". They are read once at type
    ''' initialization and shared by every instance. Column 36 indexes the collection by exactly
    ''' these keys, so both must stay in the id list passed here, or indexing the Collection there
    ''' throws.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1294,1295", "")

    ''' <summary>
    ''' The constructor is private, so the only way to get an instance is the factory lambda that
    ''' CreateGenerator passes to BuildAs. The arguments go unchanged to GenModule.
    ''' </summary>
    Private Sub New(moduleName As String, mainTable As String, columns As Dictionary(Of Integer, GenColumn))
        MyBase.New(moduleName, mainTable, columns)
    End Sub

    ''' <summary>
    ''' Returns the FROM and WHERE fragments as a tuple for the given node tag. The template tag
    ''' keeps only rows flagged as templates and every other tag keeps only non-templates. TA_BM
    ''' also narrows the rows to released, unfinished notices that still have quantity left to
    ''' assign. Each condition is prefixed with " AND " only when where already holds text, so an
    ''' empty ACL clause never leaves a leading AND.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        ' The FROM clause starts from the base table alone; only the TA_BM branch below extends
        ' it.
        Dim from As String = GetFromSQL(0, BaseTable)
        ' The ACL filter for pId_ACL may come back empty, which is why every append below tests
        ' where = "" before adding " AND ".
        Dim where As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        ' ISNULL(...,0) treats a missing IST_VORLAGE as 0. A row with NULL in that flag therefore
        ' shows on the normal nodes and never on the template node.
        If pNodeTag = "BER_MEL_VORLAGE" Then
            where &= If(where = "", "", " AND ") & " ISNULL(BEREITSMELDUNG.IST_VORLAGE,0) =1"
        Else
            where &= If(where = "", "", " AND ") & " ISNULL(BEREITSMELDUNG.IST_VORLAGE,0) =0"
            ' TA_BM keeps a row only if DATUM_FREIGABE is set, DATUM_ABGESCHLOSSEN is empty and
            ' the remaining quantity is positive. For example, with MENGE_FREIG_ABFRACHT NULL,
            ' MENGE_GESAMT 100 and non-cancelled orders of 60, the result is 100 - 60 = 40, so the
            ' row is kept. Orders totalling 100 give 0 and the row is dropped. With no orders at
            ' all, ISNULL(MENGE,0) yields 100.
            If pNodeTag = "TA_BM" Then
                ' The condition below refers to TRANSPORTAUFTRAG_MENGE, an alias that only column
                ' 20's join defines. The FROM clause is extended through column 20 first; without
                ' this line the alias would be undefined in the generated SQL.
                from = GetFromSQL(20, from)
                where &= If(where = "", "", " AND ") & " BEREITSMELDUNG.DATUM_ABGESCHLOSSEN IS  NULL AND BEREITSMELDUNG.DATUM_FREIGABE IS NOT NULL AND ISNULL(BEREITSMELDUNG.MENGE_FREIG_ABFRACHT,BEREITSMELDUNG.MENGE_GESAMT) - ISNULL(TRANSPORTAUFTRAG_MENGE.MENGE,0) > 0 "
            End If
        End If
        Return (from, where)
    End Function

    ''' <summary>
    ''' Returns the same ids whatever the node tag. A new list is built on each call, so a caller
    ''' can change it without affecting later calls. Every id here is registered in CreateGenerator:
    ''' 20 is the remaining quantity and 38 the quantity approved for transport.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {2, 7, 5, 6, 33, 38, 14, 15, 20}
    End Function

    ''' <summary>
    ''' Declares all columns of the module and returns the built instance. Each chain ends in Build.
    ''' A column whose expression uses an alias introduced by another column's join names that
    ''' column in DependsOn, sometimes one declared later, as with 23 on 24.
    ''' </summary>
    Public Shared Function CreateGenerator() As GenModule
        ' "BER_MEL" is the module name and "BEREITSMELDUNG" the main table that every expression
        ' below is rooted at.
        Dim b = New ModuleBuilder("BER_MEL", "BEREITSMELDUNG")
        ' group holds most notice columns and groupFree the 300-range free fields. The
        ' certificate, EUDR and JALVEVIA columns take their groups from C_Gen_Groups instead.
        Dim group As StringsColumn = StringsColumn.Group("2418")
        Dim groupFree As StringsColumn = StringsColumn.Group("4330")
        ' The length format is read once here, when the generator is built, and applied to column
        ' 70.
        Dim strFmt = C_Gen_Comm.GetLangeFormat()

        ' The ID column has a fixed caption "ID" instead of a localized id. Format "0" shows it as
        ' a whole number.
        b.AddColumn(1, "BEREITSMELDUNG.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(group).Build()
        b.AddColumn(2, "BEREITSMELDUNG.NUMMER").WithLocStringIds("2191").WithCaptionGroup(group).Build()
        b.AddColumn(3, "BEREITSMELDUNG.NUMMER_EXTERN").WithLocStringIds("2228").WithCaptionGroup(group).Build()
        b.AddColumn(4, "BEREITSMELDUNG.PROJEKT_NR_EXTERN").WithLocStringIds("2248").WithCaptionGroup(group).Build()
        ' Date columns use dd.MM.yyyy, so any time part of the value is not displayed.
        b.AddColumn(5, "BEREITSMELDUNG.DATUM_VON").WithLocStringIds("2229").WithFormat("dd.MM.yyyy").WithCaptionGroup(group).Build()
        b.AddColumn(6, "BEREITSMELDUNG.DATUM_BIS").WithLocStringIds("2230").WithFormat("dd.MM.yyyy").WithCaptionGroup(group).Build()
        ' ADR is joined once per role under its own alias (ADR_LIEFERANT, ADR_EINKAUFER,
        ' ADR_TRANSPORTER and so on). Several roles can therefore appear in one query without
        ' alias clashes. Every join is LEFT, so a notice without that address still appears, with
        ' NULL values.
        b.AddColumn(7, "ADR_LIEFERANT.KURZBEZEICHNUNG").WithLocStringIds("2201").WithCaptionGroup(group).WithJoin("LEFT JOIN ADR ADR_LIEFERANT On ADR_LIEFERANT.ID = BEREITSMELDUNG.ID_ADR_LIEFERANT").Build()
        ' ADR_LIEFERANT is defined only by column 7's join, hence DependsOn(7). The same holds for
        ' 11 on 10, 13 on 12, 27 on 26, 29 on 28 and 48 on 30. The caption pairs the role's id
        ' with 721, as on the other address-number columns.
        b.AddColumn(8, "ADR_LIEFERANT.NUMMER").WithLocStringIds("2201", "721").WithCaptionGroup(group).DependsOn(7).Build()
        b.AddColumn(9, "ADR_EINKAUFER.KURZBEZEICHNUNG").WithLocStringIds("2200").WithCaptionGroup(group).WithJoin("LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = BEREITSMELDUNG.ID_ADR_EINKAUFER").Build()
        b.AddColumn(10, "ADR_TRANSPORTER.KURZBEZEICHNUNG").WithLocStringIds("2232").WithCaptionGroup(group).WithJoin("LEFT JOIN ADR ADR_TRANSPORTER On ADR_TRANSPORTER.ID = BEREITSMELDUNG.ID_ADR_TRANSPORTER").Build()
        b.AddColumn(11, "ADR_TRANSPORTER.NUMMER").WithLocStringIds("2232", "721").WithCaptionGroup(group).DependsOn(10).Build()
        b.AddColumn(12, "ADR_LIEFERUNG.KURZBEZEICHNUNG").WithLocStringIds("2247").WithCaptionGroup(group).WithJoin("LEFT JOIN ADR ADR_LIEFERUNG On ADR_LIEFERUNG.ID = BEREITSMELDUNG.ID_ADR_LIEFERUNG").Build()
        b.AddColumn(13, "ADR_LIEFERUNG.NUMMER").WithLocStringIds("2247", "721").WithCaptionGroup(group).DependsOn(12).Build()
        ' Format 0.000 shows three decimals. Columns 20, 38, 39, 65 and 66 use it as well.
        b.AddColumn(14, "BEREITSMELDUNG.MENGE_GESAMT").WithLocStringIds("2233").WithFormat("0.000").WithCaptionGroup(group).Build()
        b.AddColumn(15, "T_ME.KURZ").WithLocStringIds("511").WithCaptionGroup(group).WithJoin("LEFT JOIN T_ME On T_ME.ID = BEREITSMELDUNG.ID_T_ME").Build()
        b.AddColumn(16, "T_HOLZSORTE.KURZ").WithLocStringIds("2211").WithCaptionGroup(group).WithJoin("LEFT JOIN T_HOLZSORTE On T_HOLZSORTE.ID = BEREITSMELDUNG.ID_T_HOLZSORTE").Build()
        b.AddColumn(17, "T_HOLZART.KURZ").WithLocStringIds("487").WithCaptionGroup(group).WithJoin("LEFT JOIN T_HOLZART On T_HOLZART.ID = BEREITSMELDUNG.ID_T_HOLZART").Build()
        b.AddColumn(18, "BEREITSMELDUNG.DATUM_FREIGABE").WithLocStringIds("2243").WithFormat("dd.MM.yyyy").WithCaptionGroup(group).Build()
        b.AddColumn(19, "USERS_FREIGABE.KURZ").WithLocStringIds("2244").WithCaptionGroup(group).WithJoin("LEFT JOIN USERS USERS_FREIGABE On USERS_FREIGABE.ID = BEREITSMELDUNG.ID_USERS_FREIGABE").Build()

        ' Computes the remaining quantity: the quantity approved for transport, or the total when
        ' that is NULL, minus the sum of non-cancelled transport orders. For example,
        ' MENGE_FREIG_ABFRACHT 80 with orders of 30 and 20 plus a cancelled order of 50 gives 80 -
        ' 50 = 30. The subquery groups by ID_BEREITSMELDUNG, so it contributes at most one row per
        ' notice. GetMainFromWhere reuses this join and expression for TA_BM, so the two must
        ' change together.
        b.AddColumn(20, "ISNULL(BEREITSMELDUNG.MENGE_FREIG_ABFRACHT,BEREITSMELDUNG.MENGE_GESAMT) - ISNULL(TRANSPORTAUFTRAG_MENGE.MENGE,0)").WithLocStringIds("2251").WithFormat("0.000").WithCaptionGroup(group).WithJoin("LEFT JOIN ( Select SUM(MENGE) As MENGE ,ID_BEREITSMELDUNG FROM TRANSPORTAUFTRAG WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL GROUP BY ID_BEREITSMELDUNG) TRANSPORTAUFTRAG_MENGE On TRANSPORTAUFTRAG_MENGE.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID").Build()
        ' Gets the latest status text. The inner LAST_STATUS query finds, per notice, the greatest
        ' Status_Date among the supply information notes of its files whose status id is not 40.
        ' The outer part joins back to the notes with exactly that date and returns LANG as
        ' STATUS_GER and the date as ST_DAT. For example, an earlier note with status 10 and a
        ' later one with status 40 show status 10's text, because 40 is excluded in both steps.
        ' Notices without a qualifying note get NULL through the outer LEFT JOIN.
        b.AddColumn(21, "BEREITSMELDUNG_STATUS.STATUS_GER").WithLocStringIds("2249").WithCaptionGroup(group).WithJoin("LEFT JOIN (  SELECT BEREITSMELDUNG.ID ,LAST_STATUS.DATUM AS ST_DAT, T_JALVEVIA_STATUS.LANG STATUS_GER FROM BEREITSMELDUNG LEFT JOIN JALVEVIA_FILE FF_STATUS ON FF_STATUS.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID LEFT JOIN JALVEVIA_SUPPLY_INFORMATION_NOTE FSIN_STATUS ON FSIN_STATUS.ID_JALVEVIA_FILE = FF_STATUS.ID INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = FSIN_STATUS.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40 INNER JOIN ( SELECT BEREITSMELDUNG.ID ,MAX( S.Status_Date) AS DATUM FROM BEREITSMELDUNG LEFT JOIN JALVEVIA_FILE F ON F.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID LEFT JOIN JALVEVIA_SUPPLY_INFORMATION_NOTE S ON S.ID_JALVEVIA_FILE = F.ID INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = S.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40 GROUP BY BEREITSMELDUNG.ID) LAST_STATUS ON LAST_STATUS.ID = BEREITSMELDUNG.ID AND LAST_STATUS.DATUM = FSIN_STATUS.Status_Date ) BEREITSMELDUNG_STATUS On BEREITSMELDUNG_STATUS.ID = BEREITSMELDUNG.ID").Build()
        ' ST_DAT comes from the same BEREITSMELDUNG_STATUS subquery, hence DependsOn(21). This
        ' format shows the time down to seconds.
        b.AddColumn(22, "BEREITSMELDUNG_STATUS.ST_DAT").WithLocStringIds("2250").WithFormat("dd.MM.yyyy HH:mm:ss").WithCaptionGroup(group).DependsOn(21).Build()
        ' This column reads BEREITSMELDUNG_ZERT, an alias defined by column 24's join, so it
        ' depends on 24 even though 24 is declared after it. BEREITSMELDUNG_ZERT is joined without
        ' aggregation, so a notice with several certificate rows yields one result row per
        ' certificate row when these columns are selected.
        b.AddColumn(23, "T_ZERT_ART.KURZ").WithLocStringIds("2196").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikZert).DependsOn(24).WithJoin("LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = BEREITSMELDUNG_ZERT.ID_T_ZERT_ART").Build()
        b.AddColumn(24, "BEREITSMELDUNG_ZERT.PROZENT").WithLocStringIds("2252").WithFormat("0").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikZert).WithJoin("LEFT JOIN BEREITSMELDUNG_ZERT ON BEREITSMELDUNG_ZERT.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID").Build()

        b.AddColumn(26, "ADR_SUBLIEFERANT.KURZBEZEICHNUNG").WithLocStringIds("2202").WithCaptionGroup(group).WithJoin("LEFT JOIN ADR ADR_SUBLIEFERANT On ADR_SUBLIEFERANT.ID = BEREITSMELDUNG.ID_ADR_SUBLIEFERANT").Build()
        b.AddColumn(27, "ADR_SUBLIEFERANT.NUMMER").WithLocStringIds("2202", "721").WithCaptionGroup(group).DependsOn(26).Build()
        b.AddColumn(28, "ADR_LOGISTIKKOORDINATOR.KURZBEZEICHNUNG").WithLocStringIds("2203").WithCaptionGroup(group).WithJoin("LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR On ADR_LOGISTIKKOORDINATOR.ID = BEREITSMELDUNG.ID_ADR_LOGISTIKKOORDINATOR").Build()
        b.AddColumn(29, "ADR_LOGISTIKKOORDINATOR.NUMMER").WithLocStringIds("2203", "721").WithCaptionGroup(group).DependsOn(28).Build()
        b.AddColumn(30, "ADR_LOGISTIKANSPRECHPARTNER.KURZBEZEICHNUNG").WithLocStringIds("2204").WithCaptionGroup(group).WithJoin("LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER On ADR_LOGISTIKANSPRECHPARTNER.ID = BEREITSMELDUNG.ID_ADR_LOGISTIKANSPRECHPARTNER").Build()
        b.AddColumn(31, "ADR_LAGERPLATZ.LAGERNAME").WithLocStringIds("2142").WithCaptionGroup(group).WithJoin("LEFT JOIN ADR_LAGERPLATZ On ADR_LAGERPLATZ.ID = BEREITSMELDUNG.ID_ADR_LAGERPLATZ").Build()
        ' T_LIEFERART is reached through VERTRAG_KOPF.ID_T_LIEFERART, and that alias comes from
        ' column 33, hence DependsOn(33). Column 63 follows the same pattern for the customer
        ' contract via column 62.
        b.AddColumn(32, "T_LIEFERART.KURZ").WithLocStringIds("2195").WithCaptionGroup(group).DependsOn(33).WithJoin("LEFT JOIN T_LIEFERART On T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART").Build()
        b.AddColumn(33, "VERTRAG_KOPF.NUMMER").WithLocStringIds("2194").WithCaptionGroup(group).WithJoin("LEFT JOIN VERTRAG_KOPF On VERTRAG_KOPF.ID = BEREITSMELDUNG.ID_VERTRAG_KOPF").Build()
        b.AddColumn(34, "BEREITSMELDUNG.VERTRAG_NR_EXTERN").WithLocStringIds("2231").WithCaptionGroup(group).Build()
        b.AddColumn(35, "BEREITSMELDUNG.BEMERKUNG").WithLocStringIds("2214").WithCaptionGroup(group).Build()
        ' The two localized texts are written into the SQL as string literals. Each single quote
        ' is doubled, so a translation containing an apostrophe still forms a valid literal. The
        ' texts are fixed once colStringUni has loaded.
        b.AddColumn(36, $"(CASE WHEN BEREITSMELDUNG.IST_IMMER_BEFAHRBAR = 1 THEN '{Replace(CStr(colStringUni("1294")), "'", "''")}' ELSE '{Replace(CStr(colStringUni("1295")), "'", "''")}' END)").WithLocStringIds("2208").WithCaptionGroup(group).Build()
        b.AddColumn(37, "T_TRANSPORTMITTEL.KURZ").WithLocStringIds("2209").WithCaptionGroup(group).WithJoin("LEFT JOIN T_TRANSPORTMITTEL On T_TRANSPORTMITTEL.ID = BEREITSMELDUNG.ID_T_TRANSPORTMITTEL").Build()
        b.AddColumn(38, "BEREITSMELDUNG.MENGE_FREIG_ABFRACHT").WithLocStringIds("2234").WithFormat("0.000").WithCaptionGroup(group).Build()
        b.AddColumn(39, "BEREITSMELDUNG.MENGE_TAG").WithLocStringIds("2235").WithFormat("0.000").WithCaptionGroup(group).Build()
        ' ACL is joined under its bare name here and under BEREITSMELDUNG_ACL_ORG in column 55, so
        ' both ACL references can be shown together. Column 41 depends on 40 for the ACL alias.
        b.AddColumn(40, "ACL.KURZ").WithLocStringIds("90").WithCaptionGroup(group).WithJoin("LEFT JOIN ACL ON ACL.ID = BEREITSMELDUNG.ID_ACL").Build()
        b.AddColumn(41, "ACL.LANG").WithLocStringIds("947").WithCaptionGroup(group).DependsOn(40).Build()
        ' USERS appears under several aliases (USERS, USERS_AND, USERS_STORNO, USERS_FREIGABE,
        ' USERS_ABGESCHLOSSEN), one for each user reference on the notice, so the joins stay
        ' independent of each other.
        b.AddColumn(42, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(group).WithJoin("LEFT JOIN USERS ON USERS.ID = BEREITSMELDUNG.ID_USERS").Build()
        b.AddColumn(43, "BEREITSMELDUNG.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(group).Build()
        b.AddColumn(44, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(group).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = BEREITSMELDUNG.ID_USERS_ANDERUNG").Build()
        b.AddColumn(45, "BEREITSMELDUNG.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(group).Build()
        b.AddColumn(46, "USERS_STORNO.KURZ").WithLocStringIds("2630").WithCaptionGroup(group).WithJoin("LEFT JOIN USERS USERS_STORNO ON USERS_STORNO.ID = BEREITSMELDUNG.ID_USERS_STORNO").Build()
        b.AddColumn(47, "BEREITSMELDUNG.DATUM_STORNO").WithLocStringIds("2631").WithFormat("dd.MM.yyyy").WithCaptionGroup(group).Build()
        b.AddColumn(48, "ADR_LOGISTIKANSPRECHPARTNER.NUMMER").WithLocStringIds("2204", "721").WithCaptionGroup(group).DependsOn(30).Build()
        b.AddColumn(49, "T_GKL.KURZ").WithLocStringIds("495").WithCaptionGroup(group).WithJoin("LEFT JOIN T_GKL On T_GKL.ID = BEREITSMELDUNG.ID_T_GKL").Build()
        ' Coordinates come from the database functions applied to GEO_POSITION.GEO. Columns 51 to
        ' 53 reuse this join through DependsOn(50).
        b.AddColumn(50, "dbo.GetCoordinate_Y(GEO_POSITION.GEO)").WithLocStringIds("1874").WithFormat("0f").WithCaptionGroup(group).WithJoin("LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = BEREITSMELDUNG.ID_GEO_POSITION").Build()
        b.AddColumn(51, "dbo.GetCoordinate_X(GEO_POSITION.GEO)").WithLocStringIds("1875").WithFormat("0f").WithCaptionGroup(group).DependsOn(50).Build()
        b.AddColumn(52, "dbo.GetCoordinate_Y_DMS(GEO_POSITION.GEO)").WithLocStringIds("1845").WithCaptionGroup(group).DependsOn(50).Build()
        b.AddColumn(53, "dbo.GetCoordinate_X_DMS(GEO_POSITION.GEO)").WithLocStringIds("1846").WithCaptionGroup(group).DependsOn(50).Build()
        b.AddColumn(55, "BEREITSMELDUNG_ACL_ORG.KURZ").WithLocStringIds("91").WithCaptionGroup(group).WithJoin("LEFT JOIN ACL BEREITSMELDUNG_ACL_ORG ON BEREITSMELDUNG_ACL_ORG.ID = BEREITSMELDUNG.ID_ACL_ORG").Build()
        ' VisibleWhen receives the node tag. This column and every other column with the same
        ' lambda is shown for all tags except BER_MEL_VORLAGE.
        b.AddColumn(54, "BEREITSMELDUNG.DATUM_SENDEN").WithLocStringIds("2454").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(group).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(56, "USERS_ABGESCHLOSSEN.KURZ").WithLocStringIds("2246").WithCaptionGroup(group).WithJoin("LEFT JOIN USERS USERS_ABGESCHLOSSEN ON USERS_ABGESCHLOSSEN.ID = BEREITSMELDUNG.ID_USERS_ABGESCHLOSSEN").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(57, "BEREITSMELDUNG.DATUM_ABGESCHLOSSEN").WithLocStringIds("2669").WithFormat("dd.MM.yyyy").WithCaptionGroup(group).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        ' Here the number column 58 carries the join and the name column 59 depends on it, the
        ' reverse of the supplier pair 7 and 8. The pickup-address pair 60 and 61 does the same.
        b.AddColumn(58, "ADR_KUNDE.NUMMER").WithLocStringIds("2198", "721").WithCaptionGroup(group).WithJoin("LEFT JOIN ADR ADR_KUNDE On ADR_KUNDE.ID = BEREITSMELDUNG.ID_ADR_KUNDE").Build()
        b.AddColumn(59, "ADR_KUNDE.KURZBEZEICHNUNG").WithLocStringIds("2198").WithCaptionGroup(group).DependsOn(58).Build()
        b.AddColumn(60, "ADR_ABHOLADRESSE.NUMMER").WithLocStringIds("2703", "721").WithCaptionGroup(group).WithJoin("LEFT JOIN ADR ADR_ABHOLADRESSE On ADR_ABHOLADRESSE.ID = BEREITSMELDUNG.ID_ADR_ABHOLADRESSE").Build()
        b.AddColumn(61, "ADR_ABHOLADRESSE.KURZBEZEICHNUNG").WithLocStringIds("2703").WithCaptionGroup(group).DependsOn(60).Build()
        b.AddColumn(62, "VERTRAG_KOPF_KUNDE.NUMMER").WithLocStringIds("3364").WithCaptionGroup(group).WithJoin("LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_KUNDE ON VERTRAG_KOPF_KUNDE.ID = BEREITSMELDUNG.ID_VERTRAG_KOPF_KUNDE").Build()
        b.AddColumn(63, "T_LIEFERART_KUNDE.KURZ").WithLocStringIds("3365").WithCaptionGroup(group).DependsOn(62).WithJoin("LEFT JOIN T_LIEFERART T_LIEFERART_KUNDE ON T_LIEFERART_KUNDE.ID = VERTRAG_KOPF_KUNDE.ID_T_LIEFERART").Build()
        b.AddColumn(64, "BEREITSMELDUNG.LIEFERANT_VERTRAG_NR").WithLocStringIds("3358").WithCaptionGroup(group).Build()
        ' Computes the delivered quantity as the sum of non-cancelled delivery notes with
        ' IST_VORFRACHT 0, grouped per notice so it adds at most one row. For example, notes of 40
        ' and 25 plus a cancelled note of 10 give 65.
        b.AddColumn(65, "LI_SUM.MENGE").WithLocStringIds("3359").WithFormat("0.000").WithCaptionGroup(group).WithJoin("LEFT JOIN ( SELECT SUM(MENGE) As MENGE ,ID_BEREITSMELDUNG FROM LIEFERSCHEIN WHERE LIEFERSCHEIN.IST_VORFRACHT = 0 AND LIEFERSCHEIN.DATUM_STORNO IS NULL GROUP BY ID_BEREITSMELDUNG) LI_SUM On LI_SUM.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID").Build()
        ' Takes RESTMENGE from the delivery note with the latest DATUM_LIEFERSCHEIN for the
        ' notice. The inner query finds the maximum date per notice and the outer join keeps the
        ' notes with exactly that date, so notes sharing that date each produce a row. Unlike
        ' column 65, this subquery reads every delivery note linked to the notice, without the
        ' storno or IST_VORFRACHT conditions.
        b.AddColumn(66, "LI_LAST.RESTMENGE").WithLocStringIds("3360").WithFormat("0.000").WithCaptionGroup(group).WithJoin("LEFT JOIN (  SELECT T.ID_BEREITSMELDUNG,T.RESTMENGE FROM LIEFERSCHEIN T INNER JOIN ( SELECT ID_BEREITSMELDUNG,MAX(DATUM_LIEFERSCHEIN) as LAST_LIEFER_DATUM FROM LIEFERSCHEIN WHERE ID_BEREITSMELDUNG IS NOT NULL GROUP BY ID_BEREITSMELDUNG) L ON L.ID_BEREITSMELDUNG = T.ID_BEREITSMELDUNG and L.LAST_LIEFER_DATUM = T.DATUM_LIEFERSCHEIN) LI_LAST on LI_LAST.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID").Build()
        ' iso_week counts weeks from Monday to Sunday, and week 1 is the week containing the
        ' year's first Thursday. Days at the start of January can therefore report week 52 or 53.
        ' Column 68 applies the same rule to DATUM_BIS.
        b.AddColumn(67, "datepart(iso_week, BEREITSMELDUNG.DATUM_VON)").WithLocStringIds("2229", "4425").WithFormat("0").WithCaptionGroup(group).Build()
        b.AddColumn(68, "datepart(iso_week, BEREITSMELDUNG.DATUM_BIS)").WithLocStringIds("2230", "4425").WithFormat("0").WithCaptionGroup(group).Build()
        b.AddColumn(69, "T_STKL.KURZ").WithLocStringIds("499").WithCaptionGroup(group).WithJoin("LEFT JOIN T_STKL On T_STKL.ID = BEREITSMELDUNG.ID_T_STKL").Build()
        b.AddColumn(70, "BEREITSMELDUNG.LAENGE").WithLocStringIds("4588").WithFormat(strFmt).WithCaptionGroup(group).Build()

        ' Column 71 has an empty expression and exists only to add the link-table join. Column 73
        ' does the same for EUDR_KOPF and depends on 71 because its join reads
        ' BEREITSMELDUNG_EUDR_KOPF. Columns 74 to 76 depend on 73, so selecting any of them needs
        ' both joins, in that order.
        b.AddColumn(71, "").WithJoin("LEFT JOIN BEREITSMELDUNG_EUDR_KOPF ON BEREITSMELDUNG_EUDR_KOPF.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID").Build()
        b.AddColumn(72, "BEREITSMELDUNG.KARTE_SYMBOL").WithLocStringIds("4834").WithCaptionGroup(group).Build()
        b.AddColumn(73, "").WithJoin("LEFT JOIN EUDR_KOPF ON EUDR_KOPF.ID = BEREITSMELDUNG_EUDR_KOPF.ID_EUDR_KOPF").DependsOn(71).Build()
        b.AddColumn(74, "EUDR_KOPF.REFERENZNUMMER").WithLocStringIds("4599").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(73).Build()
        b.AddColumn(75, "EUDR_KOPF.VERIFIZIERUNGSNUMMER").WithLocStringIds("4600").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(73).Build()
        b.AddColumn(76, "EUDR_KOPF.NAME").WithLocStringIds("4605").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(73).Build()


        '100er Adressgruppe
        b.AddColumn(100, "").WithJoin("OUTER APPLY (SELECT TOP 1 JALVEVIA.ID FROM dbo.JALVEVIA_SUPPLY_INFORMATION_NOTE JALVEVIA LEFT JOIN dbo.JALVEVIA_FILE FF ON JALVEVIA.ID_JALVEVIA_FILE = FF.ID WHERE FF.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID ORDER BY JALVEVIA.Status_Date desc) JALVEVIA_DATA").Build()
        ' JALVEVIA_DATA comes from the OUTER APPLY of column 100. It is the single newest supply
        ' information note by Status_Date, which keeps one row per notice, and it is NULL when
        ' there is none. The address type number picks the role. When Addressname is NULL, the
        ' name falls back to first name and surname, with NULL parts treated as ''. Like the other
        ' columns that test the tag, this column is hidden on the template node.
        b.AddColumn(101, "ISNULL(JALVEVIA_KUNDE.Addressname, ISNULL(JALVEVIA_KUNDE.FirstName,'') + ' ' + ISNULL(JALVEVIA_KUNDE.Surname,''))").WithLocStringIds("2198").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_KUNDE ON JALVEVIA_DATA.ID = JALVEVIA_KUNDE.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_KUNDE.ID_T_JALVEVIA_ADRESS_TYP = 1").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        ' Columns 102 to 112 repeat column 101's pattern with type numbers 2 to 12, each under its
        ' own JALVEVIA_ADDRESS alias. Selecting several roles therefore adds one independent LEFT
        ' JOIN per role. In the name fallback, a NULL FirstName with Surname 'X' gives ' X', with
        ' a leading space.
        b.AddColumn(102, "ISNULL(JALVEVIA_EINKAUFER.Addressname, ISNULL(JALVEVIA_EINKAUFER.FirstName,'') + ' ' + ISNULL(JALVEVIA_EINKAUFER.Surname,''))").WithLocStringIds("2200").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_EINKAUFER ON JALVEVIA_DATA.ID = JALVEVIA_EINKAUFER.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_EINKAUFER.ID_T_JALVEVIA_ADRESS_TYP = 2").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(103, "ISNULL(JALVEVIA_LIEFERANT.Addressname, ISNULL(JALVEVIA_LIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERANT.Surname,''))").WithLocStringIds("2201").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERANT.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_LIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 3").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(104, "ISNULL(JALVEVIA_SUBLIEFERANT.Addressname, ISNULL(JALVEVIA_SUBLIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_SUBLIEFERANT.Surname,''))").WithLocStringIds("2202").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_SUBLIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_SUBLIEFERANT.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_SUBLIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 4").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(105, "ISNULL(JALVEVIA_ERSTELLER.Addressname, ISNULL(JALVEVIA_ERSTELLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ERSTELLER.Surname,''))").WithLocStringIds("2642").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ERSTELLER ON JALVEVIA_DATA.ID = JALVEVIA_ERSTELLER.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_ERSTELLER.ID_T_JALVEVIA_ADRESS_TYP = 5").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(106, "ISNULL(JALVEVIA_TRANSPORTER.Addressname, ISNULL(JALVEVIA_TRANSPORTER.FirstName,'') + ' ' + ISNULL(JALVEVIA_TRANSPORTER.Surname,''))").WithLocStringIds("2199").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_TRANSPORTER ON JALVEVIA_DATA.ID = JALVEVIA_TRANSPORTER.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_TRANSPORTER.ID_T_JALVEVIA_ADRESS_TYP = 6").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(107, "ISNULL(JALVEVIA_FAHRER.Addressname, ISNULL(JALVEVIA_FAHRER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FAHRER.Surname,''))").WithLocStringIds("2644").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FAHRER ON JALVEVIA_DATA.ID = JALVEVIA_FAHRER.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_FAHRER.ID_T_JALVEVIA_ADRESS_TYP = 7").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(108, "ISNULL(JALVEVIA_ABHOLUNG.Addressname, ISNULL(JALVEVIA_ABHOLUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_ABHOLUNG.Surname,''))").WithLocStringIds("2703").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ABHOLUNG ON JALVEVIA_DATA.ID = JALVEVIA_ABHOLUNG.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_ABHOLUNG.ID_T_JALVEVIA_ADRESS_TYP = 8").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(109, "ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Addressname, ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.FirstName,'') + ' ' + ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Surname,''))").WithLocStringIds("2203").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LOGISTIKKOORDINATOR ON JALVEVIA_DATA.ID = JALVEVIA_LOGISTIKKOORDINATOR.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_LOGISTIKKOORDINATOR.ID_T_JALVEVIA_ADRESS_TYP = 9").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(110, "ISNULL(JALVEVIA_ANSPRECHPARTNER.Addressname, ISNULL(JALVEVIA_ANSPRECHPARTNER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ANSPRECHPARTNER.Surname,''))").WithLocStringIds("2204").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ANSPRECHPARTNER ON JALVEVIA_DATA.ID = JALVEVIA_ANSPRECHPARTNER.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_ANSPRECHPARTNER.ID_T_JALVEVIA_ADRESS_TYP = 10").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(111, "ISNULL(JALVEVIA_FRACHTZAHLER.Addressname, ISNULL(JALVEVIA_FRACHTZAHLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FRACHTZAHLER.Surname,''))").WithLocStringIds("2643").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FRACHTZAHLER ON JALVEVIA_DATA.ID = JALVEVIA_FRACHTZAHLER.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_FRACHTZAHLER.ID_T_JALVEVIA_ADRESS_TYP = 11").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(112, "ISNULL(JALVEVIA_LIEFERUNG.Addressname, ISNULL(JALVEVIA_LIEFERUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERUNG.Surname,''))").WithLocStringIds("2205").WithCaptionGroup(C_Gen_Groups.GrUni_LogistikJALVEVIA).ForceAddSuffix().DependsOn(100).WithJoin("LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERUNG ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERUNG.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_LIEFERUNG.ID_T_JALVEVIA_ADRESS_TYP = 12").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()

        '300er Freifelder
        b.AddColumn(300, "").WithJoin("LEFT JOIN BEREITSMELDUNG_FREE ON BEREITSMELDUNG_FREE.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID").Build()
        ' Column 300 above has an empty expression and only adds the BEREITSMELDUNG_FREE join. All
        ' twenty values 301 to 320 depend on it, so one LEFT JOIN serves them all, and a notice
        ' without a free-field row shows NULL in each.
        b.AddColumn(301, "BEREITSMELDUNG_FREE.FREIDATUM1").WithLocStringIds("4306").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(302, "BEREITSMELDUNG_FREE.FREIDATUM2").WithLocStringIds("4307").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(303, "BEREITSMELDUNG_FREE.FREIDATUM3").WithLocStringIds("4308").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(304, "BEREITSMELDUNG_FREE.FREIDATUM4").WithLocStringIds("4309").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(305, "BEREITSMELDUNG_FREE.FREIDATUM5").WithLocStringIds("4310").WithFormat("dd.MM.yyyy").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(306, "BEREITSMELDUNG_FREE.FREITEXT1").WithLocStringIds("4311").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(307, "BEREITSMELDUNG_FREE.FREITEXT2").WithLocStringIds("4312").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(308, "BEREITSMELDUNG_FREE.FREITEXT3").WithLocStringIds("4313").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(309, "BEREITSMELDUNG_FREE.FREITEXT4").WithLocStringIds("4314").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(310, "BEREITSMELDUNG_FREE.FREITEXT5").WithLocStringIds("4315").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        ' Numeric free fields show two decimals, not the three used for quantities.
        b.AddColumn(311, "BEREITSMELDUNG_FREE.FREINUM1").WithLocStringIds("4316").WithFormat("0.00").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(312, "BEREITSMELDUNG_FREE.FREINUM2").WithLocStringIds("4317").WithFormat("0.00").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(313, "BEREITSMELDUNG_FREE.FREINUM3").WithLocStringIds("4318").WithFormat("0.00").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(314, "BEREITSMELDUNG_FREE.FREINUM4").WithLocStringIds("4319").WithFormat("0.00").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(315, "BEREITSMELDUNG_FREE.FREINUM5").WithLocStringIds("4320").WithFormat("0.00").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(316, "BEREITSMELDUNG_FREE.FREIBIT1").WithLocStringIds("4321").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(317, "BEREITSMELDUNG_FREE.FREIBIT2").WithLocStringIds("4322").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(318, "BEREITSMELDUNG_FREE.FREIBIT3").WithLocStringIds("4323").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(319, "BEREITSMELDUNG_FREE.FREIBIT4").WithLocStringIds("4324").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(320, "BEREITSMELDUNG_FREE.FREIBIT5").WithLocStringIds("4325").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        ' Each related-table slot joins T_RELTABLE under its own alias, using the matching
        ' ID_T_RELTABLE column of BEREITSMELDUNG_FREE. The KURZ column depends on 300, and the
        ' LANG and BESCHREIBUNG columns depend on the KURZ column that carries the join. The chain
        ' repeats for slots 2 to 5 through 324, 327, 330 and 333. Captions pair the slot id with
        ' 1070, 1071 or 2768.
        b.AddColumn(321, "T_RELTABLE1.KURZ").WithLocStringIds("4589", "1070").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = BEREITSMELDUNG_FREE.ID_T_RELTABLE1").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(322, "T_RELTABLE1.LANG").WithLocStringIds("4589", "1071").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(321).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(323, "T_RELTABLE1.BESCHREIBUNG").WithLocStringIds("4589", "2768").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(321).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(324, "T_RELTABLE2.KURZ").WithLocStringIds("4590", "1070").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = BEREITSMELDUNG_FREE.ID_T_RELTABLE2").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(325, "T_RELTABLE2.LANG").WithLocStringIds("4590", "1071").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(324).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(326, "T_RELTABLE2.BESCHREIBUNG").WithLocStringIds("4590", "2768").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(324).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(327, "T_RELTABLE3.KURZ").WithLocStringIds("4591", "1070").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = BEREITSMELDUNG_FREE.ID_T_RELTABLE3").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(328, "T_RELTABLE3.LANG").WithLocStringIds("4591", "1071").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(327).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(329, "T_RELTABLE3.BESCHREIBUNG").WithLocStringIds("4591", "2768").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(327).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(330, "T_RELTABLE4.KURZ").WithLocStringIds("4592", "1070").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = BEREITSMELDUNG_FREE.ID_T_RELTABLE4").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(331, "T_RELTABLE4.LANG").WithLocStringIds("4592", "1071").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(330).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(332, "T_RELTABLE4.BESCHREIBUNG").WithLocStringIds("4592", "2768").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(330).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(333, "T_RELTABLE5.KURZ").WithLocStringIds("4593", "1070").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(300).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = BEREITSMELDUNG_FREE.ID_T_RELTABLE5").VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(334, "T_RELTABLE5.LANG").WithLocStringIds("4593", "1071").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(333).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()
        b.AddColumn(335, "T_RELTABLE5.BESCHREIBUNG").WithLocStringIds("4593", "2768").WithCaptionGroup(groupFree).ForceAddSuffix().DependsOn(333).VisibleWhen(Function(tag) (tag <> "BER_MEL_VORLAGE")).Build()

        ' The constructor is private, so this lambda is how the builder creates the instance from
        ' the collected name, table and columns.
        Return b.BuildAs(Function(name, table, cols) New C_Gen_BRIRIVO_SIN(name, table, cols))
    End Function

    ''' <summary>
    ''' Groups column ids into five preview sections. pNodeTag is not read, so every tag gets the
    ''' same layout. Every id listed here is registered in CreateGenerator.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As PreviewConfig
        ' ModuleType is copied from this module so the preview belongs to it.
        Dim pc As New PreviewConfig With {
            .ModuleType = Me.ModuleType}
        pc.Sections.Add(New PreviewSection With {.SectionType = PreviewSectionType.Field, .Title = "BM 1$", .TitleLocId = 2286, .ColumnIds = New List(Of Integer) From {2, 21, 8, 6, 14, 38, 39, 20, 15, 16, 17, 49, 69}})
        pc.Sections.Add(New PreviewSection With {.SectionType = PreviewSectionType.Field, .Title = "BM 2$", .TitleLocId = 2178, .ColumnIds = New List(Of Integer) From {3, 4, 33, 32, 62, 63, 31, 34, 36, 64, 50, 51}})
        ' The Card section lists one name column per address role. For customer and pickup address
        ' it uses the name columns 59 and 61, not the number columns 58 and 60 that carry the
        ' joins.
        pc.Sections.Add(New PreviewSection With {.SectionType = PreviewSectionType.Card, .Title = "Adressen$", .TitleLocId = 295, .ColumnIds = New List(Of Integer) From {7, 10, 12, 26, 28, 30, 59, 61}})
        ' The free-field section lists the dates, texts and numbers, and for each related-table
        ' slot only its KURZ column.
        pc.Sections.Add(New PreviewSection With {.SectionType = PreviewSectionType.Field, .Title = "BM frei$", .TitleLocId = 4326, .ColumnIds = New List(Of Integer) From {301, 302, 303, 304, 305, 306, 307, 308, 309, 310, 311, 312, 313, 314, 315, 321, 324, 327, 330, 333}})
        ' The certificate card shows 23 and 24 from the GrUni_LogistikZert group; column 23 reads
        ' the alias that column 24's join defines.
        pc.Sections.Add(New PreviewSection With {.SectionType = PreviewSectionType.Card, .Title = "Zert$", .TitleLocId = 5036, .ColumnIds = New List(Of Integer) From {23, 24}})

        Return pc

    End Function

End Class
