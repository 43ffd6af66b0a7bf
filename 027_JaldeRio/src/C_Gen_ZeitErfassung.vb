' Describes the time-entry records held in ZEIT_ERFASSUNG as a GenModule. CreateGenerator
' registers numbered columns with a ModuleBuilder, each with its SQL expression, joins, format,
' aggregate, caption and dependencies. It then passes the resulting column dictionary to the
' private constructor through BuildAs. GetDefaultColumnIds, GetMainFromWhere and GetPreviewConfig
' refer to those same numeric ids, so an id used there must be registered in CreateGenerator. The
' shared colStringUni collection is filled once, when the type is first used, and is read while
' column 28 is built.
Imports CalbeTra

Public Class C_Gen_ZeitErfassung
	Inherits GenModule

	''' <summary>
	''' Localized strings loaded once per process for ids 1294 and 1295. Column 28 looks them up by
	''' id string and embeds them into its SQL text, so they fix the language of that column's
	''' values for as long as the process runs.
	''' </summary>
	Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1294,1295", "")


	''' <summary>
	''' Private, so the only way to get an instance is the factory lambda that CreateGenerator
	''' passes to BuildAs. pColumns is the dictionary the builder assembled, keyed by the column ids
	''' used throughout this class.
	''' </summary>
	Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
		MyBase.New(pModuleType, pBaseTable, pColumns)
	End Sub


	''' <summary>
	''' Ignores pNodeTag and returns a new list on every call, so a caller may change it without
	''' affecting later calls. The ids are booking date (8), order name (9), worker (10), machine
	''' book (11) and quantity (13), all registered in CreateGenerator.
	''' </summary>
	Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
		Dim columnIds As New List(Of Integer) From {
			8,
			9,
			10,
			11,
			13
		}
		'------------------------------------------------------------------------
		Return columnIds
	End Function

	''' <summary>
	''' Ignores pNodeTag. The FROM part comes from the base class for BaseTable. The WHERE part is
	''' the ACL filter for pId_ACL on that same table, so the filter always applies to the
	''' ZEIT_ERFASSUNG rows themselves, not to joined tables.
	''' </summary>
	Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
		Dim strFrom As String = GetFromSQL(0, BaseTable)
		Dim strWhere As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
		Return (strFrom, strWhere)
	End Function


	''' <summary>
	''' Baut ZeiterfassungGen mit dem ModuleBuilder.
	'''
	''' Duplizierte Spaltenbezeichnungen sind zu vermeiden (z.B. ID_ADR_ARB vs. ID_ARB => ''Arbeiter'').
	''' Wenn man doch gleichnamige Spalten hinzufügt, sind diese über WithJoin,
	''' WithAlias und ggf. ForceAddSuffix (Suffix wird bei MenuItem und Captions angehängt) zu differenzieren.
	''' </summary>
	Public Shared Function CreateGenerator() As C_Gen_ZeitErfassung
		' The module type and base table given here reach the constructor as name and table
		' through the BuildAs lambda at the end.
		Dim mbGen As New ModuleBuilder("ZEIT", "ZEIT_ERFASSUNG")

		' Caption groups built from localized string ids. gpKopf covers nearly every column;
		' gpWaren is used only by the invoice columns 43 and 44.
		Dim gpKopf As StringsColumn = StringsColumn.Group("2617")
		Dim gpWaren As StringsColumn = StringsColumn.Group("2374")

		' Caption for the worker columns 10 and 31. It runs a database query each time
		' CreateGenerator is called. If no address category with TYP 'ARBEI' exists, the
		' hard-coded fallback stays; otherwise LANG from the first returned row replaces it.
		Dim captionAdrArb As String = "Arbeiter"
		Dim adrType As DataTable = DALLgen.C_Data.Table("SELECT LANG FROM T_KAT_ADRESS WHERE TYP='ARBEI'")
		If adrType.Rows.Count > 0 Then captionAdrArb = adrType.Rows(0)(0).ToString()

		' Column ids are the keys every other method uses and need not be contiguous. The ID
		' column gets an explicit alias and MAX as its aggregate, so it still yields one value
		' when rows are grouped.
		mbGen.AddColumn(1, "ZEIT_ERFASSUNG.ID").WithCaption("ID").WithFormat("0x").WithAggregate("MAX").WithAlias("ID").WithCaptionGroup(gpKopf).Build()
		mbGen.AddColumn(3, "ACL.LANG").WithLocStringIds("90").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN ACL ON ACL.ID = ZEIT_ERFASSUNG.ID_ACL").Build()
		mbGen.AddColumn(4, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN USERS ON USERS.ID = ZEIT_ERFASSUNG.ID_USERS").Build()
		' USERS is already joined unaliased by column 4, so this second join on the change user
		' needs the USERS_AND alias to keep the two apart.
		mbGen.AddColumn(5, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = ZEIT_ERFASSUNG.ID_USERS_ANDERUNG").Build()
		mbGen.AddColumn(6, "ZEIT_ERFASSUNG.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(gpKopf).Build()
		mbGen.AddColumn(7, "ZEIT_ERFASSUNG.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(gpKopf).Build()
		' Booking date, which columns 24 and 25 also break down into month and year in SQL.
		mbGen.AddColumn(8, "ZEIT_ERFASSUNG.DATUM_BUCHUNG").WithLocStringIds("1653").WithFormat("dd.MM.yyyy").WithCaptionGroup(gpKopf).Build()
		' Column 9 owns the AUFTRAG_KOPF join. Every later column that reads AUFTRAG_KOPF, or
		' joins through it, declares DependsOn(9) so that this join is present even when column 9
		' itself is not selected.
		mbGen.AddColumn(9, "AUFTRAG_KOPF.NAME").WithLocStringIds("1557").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).WithJoin("LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF").Build()
		' This is the only unaliased ADR join. Columns 47, 48, 52 and 111 to 113 join ADR again
		' under their own aliases, and column 31 reuses this one through DependsOn(10).
		mbGen.AddColumn(10, "ADR.KURZBEZEICHNUNG").WithCaption(captionAdrArb).WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN ADR ON ADR.ID = ZEIT_ERFASSUNG.ID_ADR_ARB").Build()
		mbGen.AddColumn(11, "MASCHINENBUCH.NAME").WithLocStringIds("1647").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN MASCHINENBUCH ON MASCHINENBUCH.ID = ZEIT_ERFASSUNG.ID_MASCHINENBUCH").Build()
		' Column 12 owns the T_KLR_LOHNARTEN join. Columns 22 and 26 join onward from that table
		' and column 33 reads it, so all three depend on 12.
		mbGen.AddColumn(12, "T_KLR_LOHNARTEN.LANG").WithLocStringIds("1529").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN T_KLR_LOHNARTEN ON T_KLR_LOHNARTEN.ID = ZEIT_ERFASSUNG.ID_T_KLR_LOHNARTEN").Build()
		' Quantity, summed when rows are grouped. Column 27 multiplies it by the cost rate.
		mbGen.AddColumn(13, "ZEIT_ERFASSUNG.MENGE").WithLocStringIds("1654").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(gpKopf).Build()
		mbGen.AddColumn(14, "T_KLR_STUNDENFAKTOR.LANG").WithLocStringIds("1551").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN T_KLR_STUNDENFAKTOR ON T_KLR_STUNDENFAKTOR.ID = ZEIT_ERFASSUNG.ID_T_KLR_STUNDENFAKTOR").Build()
		mbGen.AddColumn(15, "T_KLR_KOSTENTRAEGER.LANG").WithLocStringIds("1528").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN T_KLR_KOSTENTRAEGER ON T_KLR_KOSTENTRAEGER.ID = ZEIT_ERFASSUNG.ID_T_KLR_KOSTENTRAEGER").Build()
		mbGen.AddColumn(16, "T_KLR_TAETIGKEIT.LANG").WithLocStringIds("1530").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN T_KLR_TAETIGKEIT ON T_KLR_TAETIGKEIT.ID = ZEIT_ERFASSUNG.ID_T_KLR_TAETIGKEIT").Build()
		mbGen.AddColumn(17, "T_KLR_KOSTENART.LANG").WithLocStringIds("1527").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN T_KLR_KOSTENART ON T_KLR_KOSTENART.ID = ZEIT_ERFASSUNG.ID_T_KLR_KOSTENART").Build()
		mbGen.AddColumn(18, "T_KLR_PROJEKT.LANG").WithLocStringIds("1550").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN T_KLR_PROJEKT ON T_KLR_PROJEKT.ID = ZEIT_ERFASSUNG.ID_T_KLR_PROJEKT").Build()
		mbGen.AddColumn(19, "T_KLR_ERLOESGRUPPE.LANG").WithLocStringIds("1547").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN T_KLR_ERLOESGRUPPE ON T_KLR_ERLOESGRUPPE.ID = ZEIT_ERFASSUNG.ID_T_KLR_ERLOESGRUPPE").Build()
		mbGen.AddColumn(20, "T_KLR_BETRIEBSNR.LANG").WithLocStringIds("1772").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN T_KLR_BETRIEBSNR ON T_KLR_BETRIEBSNR.ID = ZEIT_ERFASSUNG.ID_T_KLR_BETRIEBSNR").Build()
		'------------------------------------------------------------------------
		mbGen.AddColumn(21, "ZEIT_ERFASSUNG.KOSTEN_SATZ").WithLocStringIds("1640").WithFormat("0.00").WithCaptionGroup(gpKopf).Build()
		' The ON clause refers to T_KLR_LOHNARTEN rather than ZEIT_ERFASSUNG, so the join from
		' column 12 must exist as well; DependsOn(12) ensures that.
		mbGen.AddColumn(22, "T_KLR_KOSTENFAKTOR.LANG").WithLocStringIds("1548").WithCaptionGroup(gpKopf).DependsOn(12).WithJoin("LEFT JOIN T_KLR_KOSTENFAKTOR ON T_KLR_KOSTENFAKTOR.ID = T_KLR_LOHNARTEN.ID_T_KLR_KOSTENFAKTOR").Build()
		mbGen.AddColumn(23, "ZEIT_ERFASSUNG.BEMERKUNG").WithLocStringIds("1646").WithCaptionGroup(gpKopf).Build()
		' Month and year are computed by the database from the booking date rather than stored.
		' Both are NULL when DATUM_BUCHUNG is NULL.
		mbGen.AddColumn(24, "MONTH(ZEIT_ERFASSUNG.DATUM_BUCHUNG)").WithLocStringIds("1660").WithFormat("0").WithCaptionGroup(gpKopf).Build()
		mbGen.AddColumn(25, "YEAR(ZEIT_ERFASSUNG.DATUM_BUCHUNG)").WithLocStringIds("1661").WithFormat("0x").WithCaptionGroup(gpKopf).Build()
		mbGen.AddColumn(26, "T_ME.KURZ").WithLocStringIds("344").WithCaptionGroup(gpKopf).DependsOn(12).WithJoin("LEFT JOIN T_ME ON T_ME.ID = T_KLR_LOHNARTEN.ID_T_ME").Build()
		' Cost amount, rounded to two places and summed in groups. Example: MENGE 7.5 and
		' KOSTEN_SATZ 40 with FAKTOR 1.25 gives 375.00; with no matching cost factor, ISNULL
		' substitutes 1 and gives 300.00. DependsOn(22) brings in the factor join, which in turn
		' depends on 12, so the chain is 27, 22, 12.
		mbGen.AddColumn(27, "ROUND(ZEIT_ERFASSUNG.MENGE*ZEIT_ERFASSUNG.KOSTEN_SATZ*ISNULL(T_KLR_KOSTENFAKTOR.FAKTOR,1),2)").WithLocStringIds("1668").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(gpKopf).DependsOn(22).Build()

		' Yields one of the two preloaded localized strings: the first when GESPERRT = 1, the
		' second for any other value, including NULL. The strings are written into the SQL as
		' quoted literals.
		mbGen.AddColumn(28, $"(CASE WHEN ZEIT_ERFASSUNG.GESPERRT = 1 THEN '{colStringUni("1294")}' ELSE '{colStringUni("1295")}' END)").WithLocStringIds("1740").WithCaptionGroup(gpKopf).Build()

		mbGen.AddColumn(30, "AUFTRAG_KOPF.NUMMER").WithLocStringIds("1556").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(9).Build()
		' Shares the caption with column 10. The pair of caption and localized id 721 sets it
		' apart, and VisibleInNodes limits it to the ZIZ node.
		mbGen.AddColumn(31, "ADR.NUMMER").WithCaption(captionAdrArb).WithLocStringIds(captionAdrArb, "721").WithCaptionGroup(gpKopf).VisibleInNodes("ZIZ").DependsOn(10).Build()
		' Columns 30 to 39 pair a number column with its name column. Each reuses the join of the
		' column named in DependsOn instead of declaring its own.
		mbGen.AddColumn(32, "MASCHINENBUCH.NUMMER").WithLocStringIds("1647", "721").WithCaptionGroup(gpKopf).DependsOn(11).Build()
		mbGen.AddColumn(33, "T_KLR_LOHNARTEN.NUMMER").WithLocStringIds("1529", "721").WithCaptionGroup(gpKopf).VisibleInNodes("ZIZ").DependsOn(12).Build()
		mbGen.AddColumn(34, "T_KLR_KOSTENTRAEGER.NUMMER").WithLocStringIds("1528", "721").WithCaptionGroup(gpKopf).VisibleInNodes("ZIZ").DependsOn(15).Build()
		mbGen.AddColumn(35, "T_KLR_TAETIGKEIT.NUMMER").WithLocStringIds("1530", "721").WithCaptionGroup(gpKopf).VisibleInNodes("ZIZ").DependsOn(16).Build()
		mbGen.AddColumn(36, "T_KLR_KOSTENART.NUMMER").WithLocStringIds("1527", "721").WithCaptionGroup(gpKopf).VisibleInNodes("ZIZ").DependsOn(17).Build()
		mbGen.AddColumn(37, "T_KLR_PROJEKT.NUMMER").WithLocStringIds("1550", "721").WithCaptionGroup(gpKopf).VisibleInNodes("ZIZ").DependsOn(18).Build()
		mbGen.AddColumn(38, "T_KLR_ERLOESGRUPPE.NUMMER").WithLocStringIds("1547", "721").WithCaptionGroup(gpKopf).VisibleInNodes("ZIZ").DependsOn(19).Build()
		mbGen.AddColumn(39, "T_KLR_BETRIEBSNR.NUMMER").WithLocStringIds("1546").WithCaptionGroup(gpKopf).VisibleInNodes("ZIZ").DependsOn(20).Build()
		mbGen.AddColumn(40, "ZEIT_ERFASSUNG.DATUM_IMPORT").WithLocStringIds("2573").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(gpKopf).Build()
		mbGen.AddColumn(41, "ZEIT_ERFASSUNG.DATUM_EXPORT").WithLocStringIds("2572").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(gpKopf).Build()

		' Empty expression: column 42 only contributes the RECH_WAREN join. Column 43 depends on
		' it and joins RECH_KOPF through RECH_WAREN, and column 44 depends on 43, giving the chain
		' 44, 43, 42.
		mbGen.AddColumn(42, "").WithJoin("LEFT JOIN RECH_WAREN ON RECH_WAREN.ID = ZEIT_ERFASSUNG.ID_RECH_WAREN").Build()
		mbGen.AddColumn(43, "RECH_KOPF.NUMMER").WithLocStringIds("696").WithCaptionGroup(gpWaren).ForceAddSuffix().DependsOn(42).WithJoin("LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_WAREN.ID_RECH_KOPF").Build()
		' Localized id 62 is also used by column 6, so ForceAddSuffix appends the suffix that
		' keeps this invoice date apart in captions and menu items.
		mbGen.AddColumn(44, "RECH_KOPF.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(gpWaren).ForceAddSuffix().DependsOn(43).Build()

		'------------------------------------------------------------------------
		mbGen.AddColumn(45, "ZEIT_ERFASSUNG.ERFASSUNGSMENGE").WithLocStringIds("2926").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(gpKopf).Build()
		' Short form of the hour factor, reusing the T_KLR_STUNDENFAKTOR join from column 14.
		mbGen.AddColumn(46, "T_KLR_STUNDENFAKTOR.KURZ").WithLocStringIds("1551", "1070").WithCaptionGroup(gpKopf).DependsOn(14).Build()

		' ADR is already joined unaliased by column 10, so each further address role needs its own
		' alias, here ADR_ERFASSER and ADR_FREIGABE.
		mbGen.AddColumn(47, "ADR_ERFASSER.KURZBEZEICHNUNG").WithLocStringIds("4162").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN ADR ADR_ERFASSER ON ADR_ERFASSER.ID = ZEIT_ERFASSUNG.ID_ADR_ERFASSER").Build()
		mbGen.AddColumn(48, "ADR_FREIGABE.KURZBEZEICHNUNG").WithLocStringIds("4163").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN ADR ADR_FREIGABE ON ADR_FREIGABE.ID = ZEIT_ERFASSUNG.ID_ADR_FREIGABE").Build()
		mbGen.AddColumn(49, "ZEIT_ERFASSUNG.DATUM_FREIGABE").WithLocStringIds("4164").WithFormat("dd.MM.yyyy").WithCaptionGroup(gpKopf).Build()

		' Column 50 owns the WARENKATALOG join, and column 51 reads the same row through
		' DependsOn(50).
		mbGen.AddColumn(50, "WARENKATALOG.NUMMER").WithLocStringIds("2274").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = ZEIT_ERFASSUNG.ID_WARENKATALOG").Build()
		mbGen.AddColumn(51, "WARENKATALOG.LANG").WithLocStringIds("2273").WithCaptionGroup(gpKopf).DependsOn(50).Build()
		' The client address is joined through AUFTRAG_KOPF, so it depends on column 9 and sits in
		' the order caption group.
		mbGen.AddColumn(52, "AUFTRAG_ADR_AUFTRAGGEBER.KURZBEZEICHNUNG").WithLocStringIds("1558").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(9).WithJoin("LEFT JOIN ADR AUFTRAG_ADR_AUFTRAGGEBER ON AUFTRAG_ADR_AUFTRAGGEBER.ID = AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER").Build()

		mbGen.AddColumn(53, "OBRINO_KOPF.NAME").WithJoin("LEFT JOIN OBRINO_KOPF ON OBRINO_KOPF.ID = ZEIT_ERFASSUNG.ID_OBRINO_KOPF").Build()
		' This reuses the OBRINO_KOPF join from column 53. Neither column sets a caption group or
		' localized captions.
		mbGen.AddColumn(54, "OBRINO_KOPF.BEMERKUNG").DependsOn(53).Build()

		' Column 55 owns the GEO_POSITION join under the GEO_POS alias. Columns 56 to 58 pass the
		' same GEO value to further dbo scalar functions and depend on 55 for the join.
		mbGen.AddColumn(55, "dbo.GetCoordinate_Y(GEO_POS.GEO)").WithLocStringIds("1874").WithFormat("0f").WithCaptionGroup(gpKopf).WithJoin("LEFT JOIN GEO_POSITION GEO_POS ON GEO_POS.ID = ZEIT_ERFASSUNG.ID_GEO_POSITION").Build()
		mbGen.AddColumn(56, "dbo.GetCoordinate_X(GEO_POS.GEO)").WithLocStringIds("1875").WithFormat("0f").WithCaptionGroup(gpKopf).DependsOn(55).Build()
		mbGen.AddColumn(57, "dbo.GetCoordinate_Y_DMS(GEO_POS.GEO)").WithLocStringIds("1845").WithCaptionGroup(gpKopf).DependsOn(55).Build()
		mbGen.AddColumn(58, "dbo.GetCoordinate_X_DMS(GEO_POS.GEO)").WithLocStringIds("1846").WithCaptionGroup(gpKopf).DependsOn(55).Build()

		'------------------------------------------------------------------------
		mbGen.AddColumn(110, "AUFTRAG_ACL.LANG").WithLocStringIds("90").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).ForceAddSuffix().VisibleInNodes("ZIZ").DependsOn(9).WithJoin("LEFT JOIN ACL AUFTRAG_ACL ON AUFTRAG_ACL.ID = AUFTRAG_KOPF.ID_ACL").Build()
		' Columns 111 to 113 each join ADR under a distinct AUFTRAG_ADR_ alias because the join
		' runs through AUFTRAG_KOPF, and ADR is also joined several times elsewhere.
		mbGen.AddColumn(111, "AUFTRAG_ADR_ANSPRECH.KURZBEZEICHNUNG").WithLocStringIds("1559").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).WithJoin("LEFT JOIN ADR AUFTRAG_ADR_ANSPRECH ON AUFTRAG_ADR_ANSPRECH.ID = AUFTRAG_KOPF.ID_ADR_ANSPRECH").Build()
		mbGen.AddColumn(112, "AUFTRAG_ADR_RECHNUNG.KURZBEZEICHNUNG").WithLocStringIds("1560").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).WithJoin("LEFT JOIN ADR AUFTRAG_ADR_RECHNUNG ON AUFTRAG_ADR_RECHNUNG.ID = AUFTRAG_KOPF.ID_ADR_RECHNUNG").Build()
		mbGen.AddColumn(113, "AUFTRAG_ADR_INTER_ZUSTAND.KURZBEZEICHNUNG").WithLocStringIds("1564").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).WithJoin("LEFT JOIN ADR AUFTRAG_ADR_INTER_ZUSTAND ON AUFTRAG_ADR_INTER_ZUSTAND.ID = AUFTRAG_KOPF.ID_ADR_INTER_ZUSTAND").Build()
		mbGen.AddColumn(114, "AUFTRAG_KOPF.DATUM_1_BEARBEITUNG").WithLocStringIds("1565").WithFormat("dd.MM.yyyy").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).Build()
		mbGen.AddColumn(115, "AUFTRAG_KOPF.DATUM_1_KONTAKT").WithLocStringIds("1566").WithFormat("dd.MM.yyyy").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).Build()
		mbGen.AddColumn(116, "AUFTRAG_KOPF.DATUM_1_BESICHTIGUNG").WithLocStringIds("1567").WithFormat("dd.MM.yyyy").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).Build()
		mbGen.AddColumn(117, "AUFTRAG_KOPF.AUFTRAGSORT").WithLocStringIds("1568").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).Build()
		' USERS is joined a third time, here via the order under its own alias, separate from the
		' joins in columns 4 and 5.
		mbGen.AddColumn(118, "AUFTRAG_USERS_ABSCHLIESEN.KURZ").WithLocStringIds("1753").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).WithJoin("LEFT JOIN USERS AUFTRAG_USERS_ABSCHLIESEN ON AUFTRAG_USERS_ABSCHLIESEN.ID = AUFTRAG_KOPF.ID_USERS_ABSCHLIESEN").Build()
		mbGen.AddColumn(119, "AUFTRAG_KOPF.DATUM_ABSCHLIESEN").WithLocStringIds("1752").WithFormat("dd.MM.yyyy").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).Build()
		mbGen.AddColumn(120, "AUFTRAG_KOPF.DATUM_VON").WithLocStringIds("2091").WithFormat("dd.MM.yyyy").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).Build()
		mbGen.AddColumn(121, "AUFTRAG_KOPF.DATUM_BIS").WithLocStringIds("2092").WithFormat("dd.MM.yyyy").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).Build()

		' Column 122 owns the AUFTRAG_T_NA join. Column 123 reads the long text from it, and
		' column 155 joins onward from it.
		mbGen.AddColumn(122, "AUFTRAG_T_NA.KURZ").WithLocStringIds("340").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragQuasator).VisibleInNodes("ZIZ").DependsOn(9).WithJoin("LEFT JOIN T_NA AUFTRAG_T_NA ON AUFTRAG_T_NA.ID = AUFTRAG_KOPF.ID_T_NA").Build()
		mbGen.AddColumn(123, "AUFTRAG_T_NA.LANG").DependsOn(122).Build()
		mbGen.AddColumn(124, "AUFTRAG_T_KALAMITAET.KURZ").WithLocStringIds("949").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragQuasator).VisibleInNodes("ZIZ").DependsOn(9).WithJoin("LEFT JOIN T_KALAMITAET AUFTRAG_T_KALAMITAET ON AUFTRAG_T_KALAMITAET.ID = AUFTRAG_KOPF.ID_T_KALAMITAET").Build()
		mbGen.AddColumn(125, "AUFTRAG_T_KALAMITAET.LANG").DependsOn(124).Build()
		' T_QUASATOR is joined from ZEIT_ERFASSUNG, not from the order. That is why it has no
		' DependsOn(9) despite the order location group. Columns 167 and 168 reuse this join.
		mbGen.AddColumn(126, "T_QUASATOR.LANG").WithLocStringIds("950").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragQuasator).VisibleInNodes("ZIZ").WithJoin("LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = ZEIT_ERFASSUNG.ID_T_QUASATOR").Build()
		' The order's T_GEMARKUNG join, reached through AUFTRAG_KOPF and therefore dependent on
		' column 9.
		mbGen.AddColumn(127, "AUFTRAG_T_GEMARKUNG.GEMARKUNG").WithLocStringIds("328").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragQuasator).VisibleInNodes("ZIZ").DependsOn(9).WithJoin("LEFT JOIN T_GEMARKUNG AUFTRAG_T_GEMARKUNG ON AUFTRAG_T_GEMARKUNG.ID = AUFTRAG_KOPF.ID_T_GEMARKUNG").Build()

		' Column 130 owns the AUFTRAG_KOPF_FREE join, which matches on the order id rather than on
		' a key in ZEIT_ERFASSUNG. It depends on 9, and columns 131 to 154 depend on 130 directly
		' or through 145 to 153.
		mbGen.AddColumn(130, "AUFTRAG_KOPF_FREE.FREIDATUM1").WithLocStringIds("4755").WithFormat("dd.MM.yyyy").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(9).WithJoin("LEFT JOIN AUFTRAG_KOPF_FREE ON AUFTRAG_KOPF_FREE.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID").Build()
		mbGen.AddColumn(131, "AUFTRAG_KOPF_FREE.FREIDATUM2").WithLocStringIds("4756").WithFormat("dd.MM.yyyy").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).Build()
		mbGen.AddColumn(132, "AUFTRAG_KOPF_FREE.FREIDATUM3").WithLocStringIds("4757").WithFormat("dd.MM.yyyy").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).Build()
		mbGen.AddColumn(133, "AUFTRAG_KOPF_FREE.FREIDATUM4").WithLocStringIds("4758").WithFormat("dd.MM.yyyy").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).Build()
		mbGen.AddColumn(134, "AUFTRAG_KOPF_FREE.FREIDATUM5").WithLocStringIds("4759").WithFormat("dd.MM.yyyy").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).Build()
		mbGen.AddColumn(135, "AUFTRAG_KOPF_FREE.FREITEXT1").WithLocStringIds("4766").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).Build()
		mbGen.AddColumn(136, "AUFTRAG_KOPF_FREE.FREITEXT2").WithLocStringIds("4767").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).Build()
		mbGen.AddColumn(137, "AUFTRAG_KOPF_FREE.FREITEXT3").WithLocStringIds("4768").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).Build()
		mbGen.AddColumn(138, "AUFTRAG_KOPF_FREE.FREITEXT4").WithLocStringIds("4769").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).Build()
		mbGen.AddColumn(139, "AUFTRAG_KOPF_FREE.FREITEXT5").WithLocStringIds("4770").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).Build()
		mbGen.AddColumn(140, "AUFTRAG_KOPF_FREE.FREINUM1").WithLocStringIds("4761").WithFormat("0.00").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).Build()
		mbGen.AddColumn(141, "AUFTRAG_KOPF_FREE.FREINUM2").WithLocStringIds("4762").WithFormat("0.00").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).Build()
		mbGen.AddColumn(142, "AUFTRAG_KOPF_FREE.FREINUM3").WithLocStringIds("4763").WithFormat("0.00").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).Build()
		mbGen.AddColumn(143, "AUFTRAG_KOPF_FREE.FREINUM4").WithLocStringIds("4764").WithFormat("0.00").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).Build()
		mbGen.AddColumn(144, "AUFTRAG_KOPF_FREE.FREINUM5").WithLocStringIds("4765").WithFormat("0.00").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).Build()

		' T_RELTABLE is joined five times, once per foreign key in AUFTRAG_KOPF_FREE, as
		' AUFTRAG_T_RELTABLE1 to 5. Each KURZ column owns its join, and the matching LANG column
		' (146, 148 and so on) and BESCHREIBUNG column (159 to 163) depend on it.
		mbGen.AddColumn(145, "AUFTRAG_T_RELTABLE1.KURZ").WithLocStringIds("4771", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).WithJoin("LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE1 ON AUFTRAG_T_RELTABLE1.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE1").Build()
		mbGen.AddColumn(146, "AUFTRAG_T_RELTABLE1.LANG").WithLocStringIds("4771", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(145).Build()
		mbGen.AddColumn(147, "AUFTRAG_T_RELTABLE2.KURZ").WithLocStringIds("4772", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).WithJoin("LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE2 ON AUFTRAG_T_RELTABLE2.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE2").Build()
		mbGen.AddColumn(148, "AUFTRAG_T_RELTABLE2.LANG").WithLocStringIds("4772", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(147).Build()
		mbGen.AddColumn(149, "AUFTRAG_T_RELTABLE3.KURZ").WithLocStringIds("4773", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).WithJoin("LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE3 ON AUFTRAG_T_RELTABLE3.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE3").Build()
		mbGen.AddColumn(150, "AUFTRAG_T_RELTABLE3.LANG").WithLocStringIds("4773", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(149).Build()
		mbGen.AddColumn(151, "AUFTRAG_T_RELTABLE4.KURZ").WithLocStringIds("4774", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).WithJoin("LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE4 ON AUFTRAG_T_RELTABLE4.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE4").Build()
		mbGen.AddColumn(152, "AUFTRAG_T_RELTABLE4.LANG").WithLocStringIds("4774", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(151).Build()
		mbGen.AddColumn(153, "AUFTRAG_T_RELTABLE5.KURZ").WithLocStringIds("4775", "1070").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(130).WithJoin("LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE5 ON AUFTRAG_T_RELTABLE5.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE5").Build()
		mbGen.AddColumn(154, "AUFTRAG_T_RELTABLE5.LANG").WithLocStringIds("4775", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(153).Build()

		' Joined through AUFTRAG_T_NA, so this depends on column 122 rather than on 9. Column 122
		' depends on 9 in turn.
		mbGen.AddColumn(155, "AUFTRAG_TSM_NAG.KURZ").WithLocStringIds("2277").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragQuasator).VisibleInNodes("ZIZ").DependsOn(122).WithJoin("LEFT JOIN TSM_NAG AUFTRAG_TSM_NAG ON AUFTRAG_TSM_NAG.ID = AUFTRAG_T_NA.ID_TSM_NAG").Build()
		mbGen.AddColumn(156, "T_AUFTRAG_PRIORITAT.LANG").WithLocStringIds("2280").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).WithJoin("LEFT JOIN T_AUFTRAG_PRIORITAT ON T_AUFTRAG_PRIORITAT.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_PRIORITAT").Build()
		mbGen.AddColumn(157, "T_AUFTRAG_STATUS.LANG").WithLocStringIds("2281").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).WithJoin("LEFT JOIN T_AUFTRAG_STATUS ON T_AUFTRAG_STATUS.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_STATUS").Build()
		' Completion percentage of the order, shown with a percent format.
		mbGen.AddColumn(158, "AUFTRAG_KOPF.ERLEDIGUNG_PROZENT").WithLocStringIds("2282").WithFormat("0%").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).Build()
		mbGen.AddColumn(159, "AUFTRAG_T_RELTABLE1.BESCHREIBUNG").WithLocStringIds("4771", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(145).Build()
		mbGen.AddColumn(160, "AUFTRAG_T_RELTABLE2.BESCHREIBUNG").WithLocStringIds("4772", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(147).Build()
		mbGen.AddColumn(161, "AUFTRAG_T_RELTABLE3.BESCHREIBUNG").WithLocStringIds("4773", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(149).Build()
		mbGen.AddColumn(162, "AUFTRAG_T_RELTABLE4.BESCHREIBUNG").WithLocStringIds("4774", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(151).Build()
		mbGen.AddColumn(163, "AUFTRAG_T_RELTABLE5.BESCHREIBUNG").WithLocStringIds("4775", "2768").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragFrei).VisibleInNodes("ZIZ").DependsOn(153).Build()

		' Column 164 owns the T_AUFTRAGSART join, and column 165 reads its long text through that
		' join.
		mbGen.AddColumn(164, "T_AUFTRAGSART.KURZ").WithLocStringIds("4483").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).WithJoin("LEFT JOIN T_AUFTRAGSART ON T_AUFTRAGSART.ID = AUFTRAG_KOPF.ID_T_AUFTRAGSART").Build()
		mbGen.AddColumn(165, "T_AUFTRAGSART.LANG").DependsOn(164).Build()

		mbGen.AddColumn(167, "T_QUASATOR.WO_KURZ").WithLocStringIds("2806").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragQuasator).DependsOn(126).Build()
		' Depends on 167 rather than on 126 directly, so it still reaches the T_QUASATOR join
		' through the chain 168, 167, 126.
		mbGen.AddColumn(168, "T_QUASATOR.WO_LANG").WithLocStringIds("2807").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragQuasator).DependsOn(167).Build()

		' ACL is joined a third time, for the order's organisation ACL. ForceAddSuffix keeps its
		' caption apart from the other ACL captions.
		mbGen.AddColumn(169, "AUFTRAG_ACL_ORG.LANG").WithLocStringIds("91").ForceAddSuffix().WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).VisibleInNodes("ZIZ").DependsOn(9).WithJoin("LEFT JOIN ACL AUFTRAG_ACL_ORG ON AUFTRAG_ACL_ORG.ID = AUFTRAG_KOPF.ID_ACL_ORG").Build()

		' The builder supplies the module name, table and column dictionary, and the lambda
		' forwards them to the private constructor. This is the only place an instance is created.
		Return mbGen.BuildAs(
				Function(name, table, cols) New C_Gen_ZeitErfassung(name, table, cols)
			)
	End Function


	''' <summary>
	''' Ignores pNodeTag. Each section lists column ids from CreateGenerator in display order; for
	''' example, the header shows year (25) before month (24). The titles combine a fixed text with
	''' a localized id.
	''' </summary>
	Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
		Dim config As New GenDataPreview.PreviewConfig With {
			.ModuleType = ModuleType
		}
		config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Field, .Title = "kopf$", .TitleLocId = 1651, .ColumnIds = New List(Of Integer) From {25, 24, 10, 11, 13}})
		' Order section: the order number (30) comes before the name (9), followed by status,
		' priority, the three order addresses and the order's from and to dates.
		config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Field, .Title = "Auftrag$", .TitleLocId = 1737, .ColumnIds = New List(Of Integer) From {30, 9, 157, 156, 111, 112, 113, 120, 121}})
		' Card section holding the invoice number and invoice date, which reach RECH_KOPF through
		' the join chain of columns 42 and 43.
		config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Card, .Title = "Rech$", .TitleLocId = 1241, .ColumnIds = New List(Of Integer) From {43, 44}})
		Return config
	End Function
End Class
