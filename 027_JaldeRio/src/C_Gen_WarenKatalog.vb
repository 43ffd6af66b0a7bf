' Builds the column catalogue, default column set, base query and preview layout for a generator
' over the WARENKATALOG table. CreateGenerator is the only way to get an instance. It registers
' each numbered column with a ModuleBuilder, giving it a SQL expression, caption data, a display
' format and any LEFT JOIN the expression needs, then hands the result to the private constructor
' through BuildAs. The overrides refer back to those numeric column ids, so GetDefaultColumnIds
' and GetPreviewConfig stay valid only while every id they list is registered in CreateGenerator.
' GetMainFromWhere supplies the FROM and WHERE parts built from BaseTable and the caller's ACL id.
Imports System.Collections.Generic
Imports CalbeTra

Public Class C_Gen_WarenKatalog
    Inherits GenModule

#Region "Localized Strings"
    ''' <summary>
    ''' Loaded once for the type and shared by all instances. The strings with keys 1294 and 1295
    ''' become the two display texts of every flag column built in CreateGenerator.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1294, 1295", "")
#End Region

    ''' <summary>
    ''' Private, so instances come only from CreateGenerator, which reaches it through the lambda
    ''' given to BuildAs.
    ''' </summary>
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    ' --- Default columns ---------------------------------------------------
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' Builds a fresh list on each call and never reads pNodeTag. The order is the order added
        ' here (2, 4, 3, 11), not ascending id order.
        Dim liIds As New List(Of Integer)
        liIds.Add(2) ' NUMMER
        liIds.Add(4) ' LANG
        liIds.Add(3) ' KURZ
        liIds.Add(11) ' BEZEICHNUNG

        Return liIds
    End Function

    ' --- Main FROM/WHERE --------------------------------------------------
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        ' pNodeTag is not read. The FROM text comes from GetFromSQL for BaseTable with a first
        ' argument of 0, and the WHERE text comes from C_SqlDataSource.GetWhereACL for the same
        ' table and the caller's ACL id; the tuple returns them in that order.
        Dim lsFromSQL As String = GetFromSQL(0, BaseTable)
        Dim lsWhereSQL As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        Return (lsFromSQL, lsWhereSQL)
    End Function

    ' --- Factory ---------------------------------------------------------
    Public Shared Function CreateGenerator() As C_Gen_WarenKatalog

        ' WAREN is passed as the module type and WARENKATALOG as the base table. Every expression
        ' below qualifies its fields with that table name or with an alias that a join introduces.
        Dim loBuilder As New ModuleBuilder("WAREN", "WARENKATALOG")

#Region "Column Groups"
        ' All columns below are placed in this single caption group.
        Dim groupName = StringsColumn.Group("2514")
#End Region

        ' Single quotes are doubled because these texts are spliced into quoted SQL literals in
        ' the CASE columns. A label like O'K becomes O''K, which SQL reads back as O'K instead of
        ' ending the literal early.
        Dim lsYes As String = CStr(colStringUni("1294")).Replace("'", "''")
        Dim lsNo As String = CStr(colStringUni("1295")).Replace("'", "''")

#Region "Columns"

        ' These ids are the keys that GetDefaultColumnIds and GetPreviewConfig use, so renumbering
        ' a column means updating those lists too. Id 1 takes a fixed caption instead of localized
        ' string ids.
        loBuilder.AddColumn(1, "WARENKATALOG.ID").
            WithCaption("ID").WithFormat("0").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(2, "WARENKATALOG.NUMMER").
            WithLocStringIds("680").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(3, "WARENKATALOG.KURZ").
            WithLocStringIds("695").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(4, "WARENKATALOG.LANG").
            WithLocStringIds("682").
            WithCaptionGroup(groupName).Build()

        ' A column that reads another table brings its own LEFT JOIN. Items without a matching ACL
        ' row still appear, with this column null.
        loBuilder.AddColumn(5, "ACL.LANG").
            WithLocStringIds("90").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN ACL ON ACL.ID = WARENKATALOG.ID_ACL").Build()

        loBuilder.AddColumn(6, "USERS.KURZ").
            WithLocStringIds("60").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN USERS ON USERS.ID = WARENKATALOG.ID_USERS").Build()

        ' USERS is joined a second time here, so it needs the alias USERS_AND. Reusing the plain
        ' name USERS would clash with column 6's join when both columns are selected.
        loBuilder.AddColumn(7, "USERS_AND.KURZ").
            WithLocStringIds("61").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = WARENKATALOG.ID_USERS_ANDERUNG").Build()

        loBuilder.AddColumn(8, "WARENKATALOG.DATUM").
            WithLocStringIds("62").
            WithFormat("dd.MM.yyyy").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(9, "WARENKATALOG.DATUM_ANDERUNG").
            WithLocStringIds("63").
            WithFormat("dd.MM.yyyy").
            WithCaptionGroup(groupName).Build()

        ' Columns 14 and 71 also read T_WAREN_GR, and this join is their only source for it, which
        ' is why both declare DependsOn(10).
        loBuilder.AddColumn(10, "T_WAREN_GR.LANG").
            WithLocStringIds("681").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN T_WAREN_GR ON T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR").Build()

        loBuilder.AddColumn(11, "WARENKATALOG.BEZEICHNUNG").
            WithLocStringIds("683").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(12, "WARENKATALOG.BEMERKUNG").
            WithLocStringIds("684").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(13, "T_MWST.KURZ").
            WithLocStringIds("726").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN T_MWST ON T_MWST.ID = WARENKATALOG.ID_T_MWST").Build()

        ' T_ME is reached here through T_WAREN_GR rather than from WARENKATALOG, under its own
        ' alias so it can sit beside column 33's direct T_ME join. The ON clause references
        ' T_WAREN_GR, which only column 10's join introduces.
        loBuilder.AddColumn(14, "T_ME_T_WAREN_GR.KURZ").
            WithLocStringIds("2105").
            WithCaptionGroup(groupName).
            DependsOn(10).
            WithJoin("LEFT JOIN T_ME T_ME_T_WAREN_GR ON T_ME_T_WAREN_GR.ID = T_WAREN_GR.ID_T_ME").Build()

        ' Shows the flag as text. A value of 1 gives the lsYes label; 0, any other value and NULL
        ' all fall to the ELSE branch and give lsNo.
        loBuilder.AddColumn(15, String.Format("(CASE WHEN WARENKATALOG.FAKTURA = 1 THEN '{0}' ELSE '{1}' END)", lsYes, lsNo)).
            WithLocStringIds("693").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(16, String.Format("(CASE WHEN WARENKATALOG.UNZULASSIG = 1 THEN '{0}' ELSE '{1}' END)", lsYes, lsNo)).
            WithLocStringIds("165").
            WithCaptionGroup(groupName).Build()

        ' Price columns 17 to 32 form four blocks, one per price category letter, each with an
        ' EINKAUF pair and a VERKAUF pair. This first column of block A adds the
        ' WARENKATALOG_PREISE join under alias PA, restricted to rows whose T_KAT_PREISE.KURZ is
        ' 'A', and depends on 13 because it reads T_MWST.PROZENT. When IST_NETTO is 0, the BRUTTO
        ' value is divided by (PROZENT+100)/100: with PROZENT 19.0 the divisor is 1.19, so 119.00
        ' gives 100.00. With no matching price row the result is null, and with several matching
        ' rows the item row repeats once per match.
        loBuilder.AddColumn(17, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PA.PREIS_EINH_EINKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_EINKAUF_NETTO END)").
            WithLocStringIds("1773", "823", "A").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(13).
            WithJoin("LEFT JOIN WARENKATALOG_PREISE PA ON PA.ID_WARENKATALOG = WARENKATALOG.ID And PA.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'A')").Build()

        ' Counterpart of column 17. When IST_NETTO is 1, the NETTO value is multiplied by
        ' (PROZENT+100)/100, so 100.00 at PROZENT 19.0 gives 119.00; otherwise the stored BRUTTO
        ' value is used unchanged. It names only 17 as a dependency: it gets PA from 17's join,
        ' and 17 itself depends on 13 for T_MWST.
        loBuilder.AddColumn(18, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PA.PREIS_EINH_EINKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_EINKAUF_BRUTTO END)").
            WithLocStringIds("1773", "824", "A").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(17).Build()

        ' Same NETTO derivation as column 17, applied to the VERKAUF prices of category A. The
        ' dependency on 17 supplies the PA join.
        loBuilder.AddColumn(19, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PA.PREIS_EINH_VERKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_VERKAUF_NETTO END)").
            WithLocStringIds("1774", "823", "A").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(17).Build()

        loBuilder.AddColumn(20, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PA.PREIS_EINH_VERKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_VERKAUF_BRUTTO END)").
            WithLocStringIds("1774", "824", "A").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(17).Build()

        ' Block B repeats block A with alias PB and KURZ 'B'. As the first column of its block, it
        ' owns the join and depends on 13, while columns 22 to 24 depend on it.
        loBuilder.AddColumn(21, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PB.PREIS_EINH_EINKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_EINKAUF_NETTO END)").
            WithLocStringIds("1773", "823", "B").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(13).
            WithJoin("LEFT JOIN WARENKATALOG_PREISE PB ON PB.ID_WARENKATALOG = WARENKATALOG.ID And PB.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'B')").Build()

        loBuilder.AddColumn(22, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PB.PREIS_EINH_EINKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_EINKAUF_BRUTTO END)").
            WithLocStringIds("1773", "824", "B").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(21).Build()

        loBuilder.AddColumn(23, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PB.PREIS_EINH_VERKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_VERKAUF_NETTO END)").
            WithLocStringIds("1774", "823", "B").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(21).Build()

        loBuilder.AddColumn(24, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PB.PREIS_EINH_VERKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_VERKAUF_BRUTTO END)").
            WithLocStringIds("1774", "824", "B").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(21).Build()

        ' Block C follows the same pattern with alias PC and KURZ 'C'. Columns 26 to 28 depend on
        ' this column for the join.
        loBuilder.AddColumn(25, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PC.PREIS_EINH_EINKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_EINKAUF_NETTO END)").
            WithLocStringIds("1773", "823", "C").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(13).
            WithJoin("LEFT JOIN WARENKATALOG_PREISE PC ON PC.ID_WARENKATALOG = WARENKATALOG.ID And PC.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'C')").Build()

        loBuilder.AddColumn(26, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PC.PREIS_EINH_EINKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_EINKAUF_BRUTTO END)").
            WithLocStringIds("1773", "824", "C").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(25).Build()

        loBuilder.AddColumn(27, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PC.PREIS_EINH_VERKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_VERKAUF_NETTO END)").
            WithLocStringIds("1774", "823", "C").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(25).Build()

        loBuilder.AddColumn(28, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PC.PREIS_EINH_VERKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_VERKAUF_BRUTTO END)").
            WithLocStringIds("1774", "824", "C").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(25).Build()

        ' Block D uses alias PD and KURZ 'D'. Its subquery is written in upper case, but it is the
        ' same filter as in the other blocks, and columns 30 to 32 depend on it.
        loBuilder.AddColumn(29, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PD.PREIS_EINH_EINKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_EINKAUF_NETTO END)").
            WithLocStringIds("1773", "823", "D").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(13).
            WithJoin("LEFT JOIN WARENKATALOG_PREISE PD ON PD.ID_WARENKATALOG = WARENKATALOG.ID And PD.ID_T_KAT_PREISE IN (SELECT ID FROM T_KAT_PREISE WHERE KURZ = 'D')").Build()

        loBuilder.AddColumn(30, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PD.PREIS_EINH_EINKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_EINKAUF_BRUTTO END)").
            WithLocStringIds("1773", "824", "D").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(29).Build()

        loBuilder.AddColumn(31, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PD.PREIS_EINH_VERKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_VERKAUF_NETTO END)").
            WithLocStringIds("1774", "823", "D").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(29).Build()

        loBuilder.AddColumn(32, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PD.PREIS_EINH_VERKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_VERKAUF_BRUTTO END)").
            WithLocStringIds("1774", "824", "D").
            WithFormat("0.00").
            WithCaptionGroup(groupName).
            DependsOn(29).Build()

        ' Joins T_ME directly on WARENKATALOG.ID_T_ME without an alias. Column 14 therefore uses
        ' the separate alias T_ME_T_WAREN_GR so both can appear together.
        loBuilder.AddColumn(33, "T_ME.KURZ").
            WithLocStringIds("344").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN T_ME ON T_ME.ID = WARENKATALOG.ID_T_ME").Build()

        loBuilder.AddColumn(34, "WARENKATALOG.FREITEXT1").
            WithLocStringIds("686").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(35, "WARENKATALOG.FREITEXT2").
            WithLocStringIds("687").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(36, "WARENKATALOG.FREITEXT3").
            WithLocStringIds("688").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(37, "WARENKATALOG.FREITEXT4").
            WithLocStringIds("689").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(38, "WARENKATALOG.FREITEXT5").
            WithLocStringIds("690").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(39, "WARENKATALOG.FREINUM1").
            WithLocStringIds("691").
            WithFormat("0.00").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(40, "WARENKATALOG.FREINUM2").
            WithLocStringIds("692").
            WithFormat("0.00").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(41, String.Format("(CASE WHEN WARENKATALOG.FREIBIT1 = 1 THEN '{0}' ELSE '{1}' END)", lsYes, lsNo)).
            WithLocStringIds("1817").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(42, String.Format("(CASE WHEN WARENKATALOG.FREIBIT2 = 1 THEN '{0}' ELSE '{1}' END)", lsYes, lsNo)).
            WithLocStringIds("1818").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(43, String.Format("(CASE WHEN WARENKATALOG.FREIBIT3 = 1 THEN '{0}' ELSE '{1}' END)", lsYes, lsNo)).
            WithLocStringIds("1819").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(44, String.Format("(CASE WHEN WARENKATALOG.FREIBIT4 = 1 THEN '{0}' ELSE '{1}' END)", lsYes, lsNo)).
            WithLocStringIds("1820").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(45, "WARENKATALOG.FREIDATUM1").
            WithLocStringIds("759").
            WithFormat("dd.MM.yyyy").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(46, "WARENKATALOG.FREIDATUM2").
            WithLocStringIds("760").
            WithFormat("dd.MM.yyyy").
            WithCaptionGroup(groupName).Build()

        ' The weight columns use a four-decimal format, while the price and FREINUM columns use
        ' two.
        loBuilder.AddColumn(47, "WARENKATALOG.GEWICHT_BRUTTO").
            WithLocStringIds("2682").
            WithFormat("0.0000").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(48, "WARENKATALOG.GEWICHT_TARA").
            WithLocStringIds("2683").
            WithFormat("0.0000").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(49, "WARENKATALOG.GEWICHT_NETTO").
            WithLocStringIds("2684").
            WithFormat("0.0000").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(50, "T_KLR_KOSTENTRAEGER.LANG").
            WithLocStringIds("1528").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN T_KLR_KOSTENTRAEGER ON T_KLR_KOSTENTRAEGER.ID = WARENKATALOG.ID_T_KLR_KOSTENTRAEGER").Build()

        ' ADR is joined twice in this generator, as ADR_LIEF here and as ADR_KU in column 68.
        ' Column 52 reads this same alias, so it depends on this column and adds no join.
        loBuilder.AddColumn(51, "ADR_LIEF.NUMMER").
            WithLocStringIds("1073", "721").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN ADR ADR_LIEF ON ADR_LIEF.ID = WARENKATALOG.ID_ADR_LIEF").Build()

        loBuilder.AddColumn(52, "ADR_LIEF.KURZBEZEICHNUNG").
            WithLocStringIds("1073").
            WithCaptionGroup(groupName).
            DependsOn(51).Build()

        loBuilder.AddColumn(53, "T_KLR_KOSTENART.NUMMER").
            WithLocStringIds("1527").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN T_KLR_KOSTENART ON T_KLR_KOSTENART.ID = WARENKATALOG.ID_T_KLR_KOSTENART").Build()

        ' This LANG column adds no join and relies on the join of the column before it through
        ' DependsOn. Columns 56, 58, 60, 63 and 66 follow the same pairing.
        loBuilder.AddColumn(54, "T_KLR_KOSTENART.LANG").
            WithLocStringIds("1527", "1071").
            WithCaptionGroup(groupName).
            DependsOn(53).Build()

        loBuilder.AddColumn(55, "T_KLR_ERLOSART.NUMMER").
            WithLocStringIds("1525").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN T_KLR_ERLOSART ON T_KLR_ERLOSART.ID = WARENKATALOG.ID_T_KLR_ERLOSART").Build()

        loBuilder.AddColumn(56, "T_KLR_ERLOSART.LANG").
            WithLocStringIds("1525", "1071").
            WithCaptionGroup(groupName).
            DependsOn(55).Build()

        ' T_KONTO is joined twice, so each join gets its own alias: T_KONTO_ERLOS here, following
        ' ID_T_KONTO_ERLOS, and T_KONTO_AUFWAND in column 59, following ID_T_KONTO_AUFWAND.
        loBuilder.AddColumn(57, "T_KONTO_ERLOS.NUMMER").
            WithLocStringIds("2536").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN T_KONTO T_KONTO_ERLOS ON T_KONTO_ERLOS.ID = WARENKATALOG.ID_T_KONTO_ERLOS").Build()

        loBuilder.AddColumn(58, "T_KONTO_ERLOS.LANG").
            WithLocStringIds("2536", "1071").
            WithCaptionGroup(groupName).
            DependsOn(57).Build()

        loBuilder.AddColumn(59, "T_KONTO_AUFWAND.NUMMER").
            WithLocStringIds("2540").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN T_KONTO T_KONTO_AUFWAND ON T_KONTO_AUFWAND.ID = WARENKATALOG.ID_T_KONTO_AUFWAND").Build()

        loBuilder.AddColumn(60, "T_KONTO_AUFWAND.LANG").
            WithLocStringIds("2540", "1071").
            WithCaptionGroup(groupName).
            DependsOn(59).Build()

        loBuilder.AddColumn(61, String.Format("(CASE WHEN WARENKATALOG.IST_ABSCHLAGSZAHLUNG = 1 THEN '{0}' ELSE '{1}' END)", lsYes, lsNo)).
            WithLocStringIds("1977").
            WithCaptionGroup(groupName).Build()

        ' Column 5 already joins ACL without an alias, so this second join uses ACL_ORG and
        ' follows ID_ACL_ORG instead of ID_ACL.
        loBuilder.AddColumn(62, "ACL_ORG.KURZ").
            WithLocStringIds("91").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = WARENKATALOG.ID_ACL_ORG").Build()

        loBuilder.AddColumn(63, "ACL_ORG.LANG").
            WithLocStringIds("91", "1071").
            WithCaptionGroup(groupName).
            DependsOn(62).Build()

        loBuilder.AddColumn(64, "T_QUASATOR.WO_KURZ").
            WithLocStringIds("950").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = WARENKATALOG.ID_T_QUASATOR").Build()

        loBuilder.AddColumn(65, "T_KLR_TAETIGKEIT.NUMMER").
            WithLocStringIds("1530").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN T_KLR_TAETIGKEIT ON T_KLR_TAETIGKEIT.ID = WARENKATALOG.ID_T_KLR_TAETIGKEIT").Build()

        loBuilder.AddColumn(66, "T_KLR_TAETIGKEIT.LANG").
            WithLocStringIds("1530", "1071").
            WithCaptionGroup(groupName).
            DependsOn(65).Build()

        loBuilder.AddColumn(67, "WARENKATALOG.BESCHREIBUNG").
            WithLocStringIds("3801").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(68, "ADR_KU.NUMMER").
            WithLocStringIds("3536", "721").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN ADR ADR_KU ON ADR_KU.ID = WARENKATALOG.ID_ADR_KU").Build()

        loBuilder.AddColumn(69, "ADR_KU.KURZBEZEICHNUNG").
            WithLocStringIds("3536").
            WithCaptionGroup(groupName).
            DependsOn(68).Build()

        ' ISNULL picks the first non-null value of BEZEICHNUNG_RECH, LANG and KURZ, in that order.
        ' If the join finds no T_KAT_ADRESS row, all three are null and so is the result.
        loBuilder.AddColumn(70, "ISNULL(ISNULL(T_KAT_ADRESS.BEZEICHNUNG_RECH,T_KAT_ADRESS.LANG),T_KAT_ADRESS.KURZ)").
            WithLocStringIds("3718").
            WithCaptionGroup(groupName).
            WithJoin("LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = WARENKATALOG.ID_T_KAT_ADRESS").Build()

        ' Reads T_WAREN_GR through column 10's join, so it declares DependsOn(10) instead of
        ' adding a join.
        loBuilder.AddColumn(71, "T_WAREN_GR.NUMMER").
            WithLocStringIds("681", "721").
            WithCaptionGroup(groupName).
            DependsOn(10).Build()

        loBuilder.AddColumn(72, String.Format("(CASE WHEN WARENKATALOG.IST_MWST_SATZ_ERZWINGEN = 1 THEN '{0}' ELSE '{1}' END)", lsYes, lsNo)).
            WithLocStringIds("5198").
            WithCaptionGroup(groupName).Build()

        loBuilder.AddColumn(73, "WARENKATALOG.KOMMASTELLEN").
            WithLocStringIds("4491").
            WithCaptionGroup(groupName).
            WithFormat("0").Build()

        ' Shows the IST_NETTO flag itself, which is the switch that decides which CASE branch each
        ' price column from 17 to 32 takes.
        loBuilder.AddColumn(74, String.Format("(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN '{0}' ELSE '{1}' END)", lsYes, lsNo)).
            WithLocStringIds("823").
            WithCaptionGroup(groupName).Build()
#End Region

        ' The lambda forwards the name, table and column dictionary that BuildAs supplies to the
        ' private constructor, which could not be called from outside the class.
        Return loBuilder.BuildAs(Function(name, table, cols) New C_Gen_WarenKatalog(name, table, cols))

    End Function

#Region "Preview Config"
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As JaldeRio.GenDataPreview.PreviewConfig
        ' A new config is built on each call, and pNodeTag is not read, so every caller gets the
        ' same five sections in the order they are added.
        Dim loConfig As New JaldeRio.GenDataPreview.PreviewConfig With {
            .ModuleType = ModuleType}

        ' This Field section lists ids in its own order rather than id order, for example 2 before
        ' 10. Each id must be one that CreateGenerator registers.
        loConfig.Sections.Add(New JaldeRio.GenDataPreview.PreviewSection With {
            .SectionType = JaldeRio.GenDataPreview.PreviewSectionType.Field,
            .Title = "Warenkatalog$",
            .TitleLocId = 735,
            .ColumnIds = New List(Of Integer) From {2, 10, 3, 4, 11, 12, 13, 64, 33, 34, 35, 36, 37, 38, 39, 40, 45, 46, 15, 16}})
        loConfig.Sections.Add(New JaldeRio.GenDataPreview.PreviewSection With {
            .SectionType = JaldeRio.GenDataPreview.PreviewSectionType.Text,
            .Title = "Beschreibung$",
            .TitleLocId = 3801,
            .ColumnIds = New List(Of Integer) From {67}})
        ' This Card section shows the LANG columns 54, 56, 58, 60 and 66. Each of them gets its
        ' table only through the join of the NUMMER column it depends on.
        loConfig.Sections.Add(New JaldeRio.GenDataPreview.PreviewSection With {
            .SectionType = JaldeRio.GenDataPreview.PreviewSectionType.Card,
            .Title = "Kosten/Erlös$",
            .TitleLocId = 1698,
            .ColumnIds = New List(Of Integer) From {54, 56, 58, 60, 66}})
        ' Column 52 relies on column 51's ADR_LIEF join. In the next section, column 69 relies in
        ' the same way on column 68's ADR_KU join.
        loConfig.Sections.Add(New JaldeRio.GenDataPreview.PreviewSection With {
            .SectionType = JaldeRio.GenDataPreview.PreviewSectionType.List,
            .Title = "Lieferant$",
            .TitleLocId = 1073,
            .ColumnIds = New List(Of Integer) From {52}})
        loConfig.Sections.Add(New JaldeRio.GenDataPreview.PreviewSection With {
            .SectionType = JaldeRio.GenDataPreview.PreviewSectionType.List,
            .Title = "Kunde$",
            .TitleLocId = 3536,
            .ColumnIds = New List(Of Integer) From {69}})

        Return loConfig
    End Function
#End Region

End Class
