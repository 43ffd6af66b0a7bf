' Registers report columns with a ModuleBuilder for per-address-category data on orders, HAB rows,
' their contracts and their invoices, plus a few totals across all categories. Each Load method
' reads the active invoice-relevant categories from T_KAT_ADRESS in LDNR order. It gives each
' category its own block of column IDs: a base constant plus category ID times
' alAdrKat_FieldCount. Columns with an empty expression carry only a LEFT JOIN, and visible
' columns DependsOn them so the aliases they read exist. AllowAusgangRechData turns
' outgoing-invoice columns into literal NULL, and the CustomResolver functions rewrite expressions
' for grouped and ungrouped queries.
Imports System.Data.Common
Imports Microsoft.Data.SqlClient
Imports JaldeRio.DBAccess
Imports JaldeRio.C_ObneZoGenDLL


''' <summary>
''' Holds only shared members and keeps no state between calls, so each Load method queries the
''' categories and the user flag itself. The joins it generates reference HAB.ID or the order head
''' expression it is given, so the query the columns end up in must already contain that table.
''' </summary>
Friend Class C_Gen_Comm

  ''' <summary>
  ''' Base IDs of the column ranges. A per-category block starts at base + category ID *
  ''' alAdrKat_FieldCount, so category 3 gets its order block from 300000 + 3000 = 303000 and its
  ''' HAB block from 100000 + 3000 = 103000. Totals that are not per category, such as 500012, sit
  ''' directly above a base.
  ''' </summary>
  Public Const alHabZert_ColumnID As Integer = 98900
  Public Const alHABART_ColumnID As Integer = 99900
  Public Const alHAB_ColumnID As Integer = 100000
  Public Const alAuftrag_ColumnID As Integer = 300000
  Public Const alRech_ColumnID As Integer = 500000
  Public Const alLieferschein_ColumnID As Integer = 700000
  Public Const alHabVertrag_ColumnID As Integer = 900000
  ''' <summary>
  ''' Width of one category's ID block. Every offset added to pFieldID in this class must stay below
  ''' 1000, or a column would land in the next category's block. The largest offsets used are 999,
  ''' for the hidden join columns of LoadAlAuftrag and LoadAlHab, and 183, for the first payment
  ''' date in LoadAlRech.
  ''' </summary>
  Public Const alAdrKat_FieldCount As Integer = 1000

  ''' <summary>
  ''' Reads the current user's AUSGANGSRECHNUNG_DEAKTIVE flag and returns its negation. A NULL flag
  ''' becomes 0 through ISNULL, and a user without a row leaves pDeaktive at False, so both cases
  ''' allow outgoing-invoice data. Each call runs one database query; the Load methods use the
  ''' result to replace the expressions of outgoing-invoice categories with NULL.
  ''' </summary>
  Friend Shared Function AllowAusgangRechData() As Boolean
    Dim pDeaktive As Boolean = False
    ' The user ID is appended after a literal 0, so user 17 produces WHERE ID=017, which SQL
    ' Server reads as the number 17.
    Dim tmpData As DataTable = DALLgen.C_Data.Table("SELECT ISNULL(AUSGANGSRECHNUNG_DEAKTIVE,0) AUSGANGSRECHNUNG_DEAKTIVE FROM USERS WHERE ID=0" & ID_USER)
    If tmpData.Rows.Count > 0 Then
      ' Only a stored value equal to 1 counts as deactivated; the 0 that ISNULL substitutes for
      ' NULL does not.
      pDeaktive = tmpData.Rows(0).Item("AUSGANGSRECHNUNG_DEAKTIVE") = 1
    End If
    tmpData = Nothing

    Return Not pDeaktive
  End Function

  ''' <summary>
  ''' Adds the order-level columns for each category: a hidden join column at pFieldID + 999 and
  ''' four visible columns at offsets 0 to 3 (customer short name, unit price, contract number, unit
  ''' short name). mainJoinExpression is pasted in as the right-hand side of
  ''' ARD_&lt;TYP&gt;.ID_AUFTRAG_KOPF = ..., so it must be a SQL expression for the order head ID
  ''' that is valid in the query of dependOnRelId. Category 3 with TYP KU gets the IDs 303000 to
  ''' 303003 plus the hidden 303999.
  ''' </summary>
  Friend Shared Sub LoadAlAuftrag(ByVal builder As ModuleBuilder, ByVal dependOnRelId As Integer, ByVal mainJoinExpression As String)

    ' Captions below are read by key from this collection, so every key used with tmpTXT has to
    ' appear in this list.
    Dim tmpTXT As Collection = C_GenLocalizer.LoadColString(0, "728,724,723,729,726", "")

    ' Read once before the loop; the same answer then applies to every category that is marked as
    ' outgoing invoice.
    Dim pAllowAusgangRechData As Boolean = AllowAusgangRechData()
    ' Only categories that are not UNZULASSIG and have IST_RECHNUNG = 1 get columns, with NULL in
    ' either flag treated as 0. An empty result adds no columns at all, and the LDNR order decides
    ' the order in which the blocks are registered.
    Dim rahmenTable As DataTable = DALLgen.C_Data.Table("SELECT ID,ISNULL(LANG,KURZ) AS LANG,TYP, ISNULL(IST_AUSGANGSRECHNUNG,0) IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
    For i As Integer = 0 To rahmenTable.Rows.Count - 1
      Dim pAdrKatId As Integer = rahmenTable.Rows(i).Item("ID")
      Dim pAdrKatLang As String = rahmenTable.Rows(i).Item("LANG")
      Dim pAdrKatTyp As String = rahmenTable.Rows(i).Item("TYP")
      ' Block start for this category; for category ID 5 this is 300000 + 5 * 1000 = 305000, so
      ' the visible columns get 305000 to 305003.
      Dim pFieldID As Integer = alAuftrag_ColumnID + (pAdrKatId * alAdrKat_FieldCount)


      Dim pAdrKatSichtbarkeit As Boolean = True
      ' Categories not marked as outgoing invoice are always shown, and marked ones follow the
      ' user switch. A hidden column keeps its ID, caption and joins, but its expression becomes
      ' the literal NULL, so reports that contain it still run and show empty cells.
      If rahmenTable.Rows(i).Item("IST_AUSGANGSRECHNUNG") = True Then
        pAdrKatSichtbarkeit = pAllowAusgangRechData
      End If


      ' Aliases are built from TYP, so each category's joins get their own names; TYP KU yields
      ' ARD_KU, ARD_KU_ADR, ARD_KU_VERTRAG and ARD_KU_ME. Two categories with the same TYP would
      ' produce the same alias twice in one query.
      Dim ardTableTableName As String = String.Format("ARD_{0}", pAdrKatTyp)
      Dim ardTableTableNameAdr As String = String.Format("ARD_{0}_ADR", pAdrKatTyp)
      Dim ardTableTableNameHabVertrag As String = String.Format("ARD_{0}_VERTRAG", pAdrKatTyp)
      Dim ardTableTableME As String = String.Format("ARD_{0}_ME", pAdrKatTyp)

      ' The category filter sits in the ON clause rather than in a WHERE, so the LEFT JOIN keeps
      ' order heads that have no AUFTRAG_RECH_DATA row for this category; their columns then read
      ' NULL.
      Dim pAuftragRechJoinExpression As String = String.Format(" LEFT JOIN AUFTRAG_RECH_DATA {0} ON {1}.ID_T_KAT_ADRESS = {2} AND {3}.ID_AUFTRAG_KOPF = {4}",
                                                               ardTableTableName, ardTableTableName, pAdrKatId, ardTableTableName, mainJoinExpression)

      ' The hidden column has an empty expression and only brings in the AUFTRAG_RECH_DATA join.
      ' The visible columns read the ARD_<TYP> alias and DependsOn this ID so that join is present
      ' whenever one of them is selected.
      Dim pHiddenColumnId As Integer = pFieldID + 999
      builder.AddColumn(pHiddenColumnId, "").
              DependsOn(dependOnRelId).
              WithJoin(pAuftragRechJoinExpression).
              WithCaptionGroup(C_Gen_Groups.GrUni_AuftragVermarktung).
              Build()

      'Kunde
      builder.AddColumn(pFieldID + 0, If(pAdrKatSichtbarkeit, ardTableTableNameAdr & ".KURZBEZEICHNUNG", "NULL")).
      DependsOn(pHiddenColumnId).WithJoin(" LEFT JOIN ADR " & ardTableTableNameAdr & " ON " & ardTableTableNameAdr & ".ID = " & ardTableTableName & ".ID_ADR").
              WithCaption(pAdrKatLang & "-" & tmpTXT("728")).
              WithCaptionGroup(C_Gen_Groups.GrUni_AuftragVermarktung).
              Build()

      'Preis
      builder.AddColumn(pFieldID + 1, If(pAdrKatSichtbarkeit, ardTableTableName & ".PREIS_EINH", "NULL")).
      DependsOn(pHiddenColumnId).
              WithFormat("0.00").
              WithCaption(pAdrKatLang & "-" & tmpTXT("724")).
              WithCaptionGroup(C_Gen_Groups.GrUni_AuftragVermarktung).
              Build()

      'Vertrag
      builder.AddColumn(pFieldID + 2, If(pAdrKatSichtbarkeit, ardTableTableNameHabVertrag & ".NUMMER", "NULL")).
      DependsOn(pHiddenColumnId).
              WithJoin(" LEFT JOIN VERTRAG_KOPF " & ardTableTableNameHabVertrag & " ON " & ardTableTableNameHabVertrag & ".ID = " & ardTableTableName & ".ID_VERTRAG_KOPF").
              WithCaption(pAdrKatLang & "-" & tmpTXT("729")).
              WithCaptionGroup(C_Gen_Groups.GrUni_AuftragVermarktung).
              Build()

      ' The unit comes only from ID_T_ME of the order data row; there is no fallback to another
      ' unit, so an empty unit there shows as NULL.
      builder.AddColumn(pFieldID + 3, If(pAdrKatSichtbarkeit, ardTableTableME & ".KURZ", "NULL")).
      DependsOn(pHiddenColumnId).
              WithJoin(" LEFT JOIN T_ME " & ardTableTableME & " ON " & ardTableTableME & ".ID = " & ardTableTableName & ".ID_T_ME").
              WithCaption(pAdrKatLang & "-" & tmpTXT("723")).
              WithCaptionGroup(C_Gen_Groups.GrUni_AuftragVermarktung).
              Build()

    Next
    rahmenTable = Nothing

  End Sub

  ''' <summary>
  ''' Adds contract columns per category, reached from the HAB row through HAB_RECH_DATA to
  ''' VERTRAG_KOPF and its free-field table VERTRAG_KOPF_FREE. For category 2 (pFieldID 902000) the
  ''' layout is: 902000 data join, 902001 contract join, 902003 to 902028 contract fields, 902029
  ''' free-field join, 902030 to 902047 free fields, 902048 to 902053 place-of-fulfilment and
  ''' organisation fields. Every visible column is restricted to the node tags HAB and VIZ.
  ''' </summary>
  Friend Shared Sub LoadAlHab_VermVertrag(ByVal builder As ModuleBuilder, ByVal dependOnRelHabId As Integer)

    ' Two caption collections are loaded with different first arguments. Key 2871 is read from
    ' tmpTXT and every other caption from tmpTXT2, so a new key has to go into the list of the
    ' collection it is later read from.
    Dim tmpTXT As Collection = C_GenLocalizer.LoadColString(0, "2871", "")
    Dim tmpTXT2 As Collection = C_GenLocalizer.LoadColString(2, "60,61,62,63,73,90,91,118,120,122,367,489,491,497,575,680,681,682,683,684,685,686,687,688,689,690,691,692,695," &
                                                            "720,721,723,725,726,734,735,752,757,759,760,762,763,764,767,768,769,770,771,772,773,774,775,776,777,778,779,780,781,782,783,784,785,786,796,804,805,806,807,808,809,810,869,945,947," &
                                                            "1000,1002,1004,1006,1007,1009,1010,1011,1070,1071,1546,1556,1557,1562,1550,1764,1797,1817,1818,1819,1820,1821,1845,1846,1874,1875,1970,1971,1972,1973,1974,1975,2152,2155,2156,2157,2158,2159,2160,2161,2224,2682,2683,2684,2768,2182", "")

    ' Read once and reused for every outgoing-invoice category in the loop.
    Dim pAllowAusgangRechData As Boolean = AllowAusgangRechData()

    ' Visibility predicate shared by all visible contract columns; it returns True only for the
    ' node tags HAB and VIZ.
    Dim nodeTagTypesHAB As Func(Of String, Boolean) = Function(nodeTag As String) nodeTag = "HAB" OrElse nodeTag = "VIZ"

    ' LANG prefers the contract-specific caption BEZEICHNUNG_VERTRAG, then LANG, then KURZ. LV_TYP
    ' wraps the first two characters of KURZ, so a KURZ starting with KU gives (HVVTKKU), which is
    ' used in the caption group.
    Dim rahmenTable As DataTable = DALLgen.C_Data.Table("SELECT ID, ISNULL(BEZEICHNUNG_VERTRAG,ISNULL(LANG,KURZ)) AS LANG, TYP, '(HVVTK'+ LEFT(KURZ,2) + ')' LV_TYP, ISNULL(IST_AUSGANGSRECHNUNG,0) IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
    For i As Integer = 0 To rahmenTable.Rows.Count - 1

      ' Same rule as in the other Load methods: only categories marked as outgoing invoice depend
      ' on the user switch, and a hidden category's columns read NULL.
      Dim pAdrKatSichtbarkeit As Boolean = True
      If rahmenTable.Rows(i).Item("IST_AUSGANGSRECHNUNG") = True Then
        pAdrKatSichtbarkeit = pAllowAusgangRechData
      End If

      Dim pAdrKatId As Integer = rahmenTable.Rows(i).Item("ID")
      Dim pAdrKatLang As String = rahmenTable.Rows(i).Item("LANG")
      Dim pAdrKatTyp As String = rahmenTable.Rows(i).Item("LV_TYP")

      ' The HRD_VK_ prefix differs from the HRD_ prefix that LoadAlHab uses for its own
      ' HAB_RECH_DATA join, so the aliases of both methods stay distinct when they meet in one
      ' query. All aliases here are built from TYP, so distinct TYP values keep the categories
      ' apart.
      Dim ardTableDataAlias As String = "HRD_VK_" & rahmenTable.Rows(i).Item("TYP")
      Dim ardVertragAlias As String = "HVVTK_" & rahmenTable.Rows(i).Item("TYP")
      Dim ardVertragFreeAlias As String = "HVVTKFREE_" & rahmenTable.Rows(i).Item("TYP")

      ' Restricts HAB_RECH_DATA to this category inside the ON clause, so HAB rows without data
      ' for the category are kept and show NULL.
      Dim pHiddenColPartJoin As String = String.Format(" LEFT JOIN HAB_RECH_DATA {0} ON {1}.ID_T_KAT_ADRESS = {2} AND {3}.ID_HAB = HAB.ID",
                                                       ardTableDataAlias, ardTableDataAlias, pAdrKatId, ardTableDataAlias)
      Dim pFieldID As Integer = alHabVertrag_ColumnID + (pAdrKatId * alAdrKat_FieldCount)

      Dim pHiddenColId As Integer = pFieldID + 0
      Dim pVertragHiddenColId As Integer = pFieldID + 1

      ' Offsets in this method are counted from pVertragFirstColumnID, which equals the contract
      ' join column pFieldID + 1; offset +2 therefore lands on pFieldID + 3.
      Dim pStartColumnID As Int32 = pVertragHiddenColId
      Dim pVertragFirstColumnID As Int32 = pStartColumnID

      ' Free-field columns start 29 IDs after pVertragFirstColumnID, at pFieldID + 30, leaving
      ' pFieldID + 29 for the VERTRAG_KOPF_FREE join column. The contract offsets end at +27, i.e.
      ' pFieldID + 28, just before it.
      Dim pVertragFreeFirstColumnID As Int32 = pVertragFirstColumnID + 28 + 1


      ' The group caption combines the localized text, the category name and the LV_TYP text, e.g.
      ' "<2871 text>-Kunde (HVVTKKU)"; the LV_TYP text alone is passed as the second argument.
      Dim pVertragCapGroup = StringsColumn.GroupColumn(tmpTXT("2871") & "-" & pAdrKatLang & " " & pAdrKatTyp, pAdrKatTyp)

      '*******************
      ' hier geht's los
      '*******************
      builder.AddColumn(pHiddenColId, "").
      DependsOn(dependOnRelHabId).
              WithJoin(pHiddenColPartJoin).
              Build()

      ' Second level of the chain. VERTRAG_KOPF is joined through ID_VERTRAG_KOPF of the
      ' category's HAB_RECH_DATA row, so this column depends on the data join column, and the
      ' contract columns below depend on this one.
      builder.AddColumn(pVertragHiddenColId, "").
      DependsOn(pHiddenColId).
              WithJoin(" LEFT JOIN VERTRAG_KOPF " & ardVertragAlias & " ON " & ardVertragAlias & ".ID = " & ardTableDataAlias & ".ID_VERTRAG_KOPF").
              Build()


      ' Contract fields. Each lookup join gets an alias prefixed with the contract alias, e.g.
      ' HVVTK_KU_USERS_GESPERRT, so the same lookup table can be joined several times: once per
      ' category and once per role such as blocked, released or closed by.
      builder.AddColumn(pVertragFirstColumnID + 2, If(pAdrKatSichtbarkeit, ardVertragAlias & ".NUMMER", "NULL")).WithCaption(tmpTXT2("762")).
              DependsOn(pVertragHiddenColId).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 3, If(pAdrKatSichtbarkeit, ardVertragAlias & ".VERTRAG_NR_EXTERN", "NULL")).WithCaption(tmpTXT2("2182")).
              DependsOn(pVertragHiddenColId).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 4, If(pAdrKatSichtbarkeit, ardVertragAlias & ".DATUM_GESPERRT", "NULL")).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT2("806")).
              DependsOn(pVertragHiddenColId).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      ' Short name of the user who blocked the contract; the join to USERS is attached to this
      ' column only, so it enters the query only together with it.
      builder.AddColumn(pVertragFirstColumnID + 5, If(pAdrKatSichtbarkeit, ardVertragAlias & "_USERS_GESPERRT.KURZ", "NULL")).WithCaption(tmpTXT2("807")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN USERS " & ardVertragAlias & "_USERS_GESPERRT ON " & ardVertragAlias & "_USERS_GESPERRT.ID = " & ardVertragAlias & ".ID_USERS_GESPERRT").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 6, If(pAdrKatSichtbarkeit, ardVertragAlias & ".DATUM_FREIGABE", "NULL")).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT2("808")).
              DependsOn(pVertragHiddenColId).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 7, If(pAdrKatSichtbarkeit, ardVertragAlias & "_USERS_FREIGABE.KURZ", "NULL")).WithCaption(tmpTXT2("809")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN USERS " & ardVertragAlias & "_USERS_FREIGABE ON " & ardVertragAlias & "_USERS_FREIGABE.ID = " & ardVertragAlias & ".ID_USERS_FREIGABE").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 8, If(pAdrKatSichtbarkeit, ardVertragAlias & ".DATUM_ABGESCHLOSSEN", "NULL")).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT2("804")).
              DependsOn(pVertragHiddenColId).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 9, If(pAdrKatSichtbarkeit, ardVertragAlias & "_USERS_ABGESCHLOSSEN.KURZ", "NULL")).WithCaption(tmpTXT2("805")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN USERS " & ardVertragAlias & "_USERS_ABGESCHLOSSEN ON " & ardVertragAlias & "_USERS_ABGESCHLOSSEN.ID = " & ardVertragAlias & ".ID_USERS_ABGESCHLOSSEN").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 10, If(pAdrKatSichtbarkeit, ardVertragAlias & ".DATUM_VERTRAG", "NULL")).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT2("764")).
              DependsOn(pVertragHiddenColId).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      ' The T_RECHNUNGSART join is owned by this KURZ-side column; the LANG column right after
      ' reads the same alias.
      builder.AddColumn(pVertragFirstColumnID + 11, If(pAdrKatSichtbarkeit, ardVertragAlias & "_T_RECHNUNGSART.NUMMER", "NULL")).WithCaption(tmpTXT2("810")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN T_RECHNUNGSART " & ardVertragAlias & "_T_RECHNUNGSART ON " & ardVertragAlias & "_T_RECHNUNGSART.ID = " & ardVertragAlias & ".ID_T_RECHNUNGSART").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      ' Reads the alias joined by the +11 column, so it DependsOn pVertragFirstColumnID + 11
      ' instead of the contract join column; that way the invoice-type join is present whenever
      ' only the long name is selected.
      builder.AddColumn(pVertragFirstColumnID + 12, If(pAdrKatSichtbarkeit, ardVertragAlias & "_T_RECHNUNGSART.LANG", "NULL")).WithCaption(tmpTXT2("763")).
              DependsOn(pVertragFirstColumnID + 11).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 13, If(pAdrKatSichtbarkeit, ardVertragAlias & "_T_HABART.KURZ", "NULL")).WithCaption(tmpTXT2("1974")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN T_HABART " & ardVertragAlias & "_T_HABART ON " & ardVertragAlias & "_T_HABART.ID = " & ardVertragAlias & ".ID_T_HABART").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      ' Same pairing as for the invoice type: the long name of T_HABART depends on the +13 column,
      ' which owns the join.
      builder.AddColumn(pVertragFirstColumnID + 14, If(pAdrKatSichtbarkeit, ardVertragAlias & "_T_HABART.LANG", "NULL")).WithCaption(tmpTXT2("1970")).
              DependsOn(pVertragFirstColumnID + 13).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 15, If(pAdrKatSichtbarkeit, ardVertragAlias & "_T_ERFUELLUNGSORT_TYP.KURZ", "NULL")).WithCaption(tmpTXT2("2155")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN T_ERFUELLUNGSORT_TYP " & ardVertragAlias & "_T_ERFUELLUNGSORT_TYP ON " & ardVertragAlias & "_T_ERFUELLUNGSORT_TYP.ID = " & ardVertragAlias & ".ID_T_ERFUELLUNGSORT_TYP").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      ' Its caption is built from two keys, the fulfilment-type text followed by the text of key
      ' 1071; the same suffix key marks the other LANG companions of lookup pairs.
      builder.AddColumn(pVertragFirstColumnID + 16, If(pAdrKatSichtbarkeit, ardVertragAlias & "_T_ERFUELLUNGSORT_TYP.LANG", "NULL")).WithCaption(tmpTXT2("2155") & " " & tmpTXT2("1071")).
        DependsOn(pVertragFirstColumnID + 15).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 17, If(pAdrKatSichtbarkeit, ardVertragAlias & "_T_LIEFERART.KURZ", "NULL")).WithCaption(tmpTXT2("1975")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN T_LIEFERART " & ardVertragAlias & "_T_LIEFERART ON " & ardVertragAlias & "_T_LIEFERART.ID = " & ardVertragAlias & ".ID_T_LIEFERART").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 18, If(pAdrKatSichtbarkeit, ardVertragAlias & "_T_LIEFERART.LANG", "NULL")).WithCaption(tmpTXT2("1971")).
              DependsOn(pVertragFirstColumnID + 17).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 19, If(pAdrKatSichtbarkeit, ardVertragAlias & ".DATUM_LIEFER_VON", "NULL")).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT2("767")).
              DependsOn(pVertragHiddenColId).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 20, If(pAdrKatSichtbarkeit, ardVertragAlias & ".DATUM_LIEFER_BIS", "NULL")).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT2("768")).
              DependsOn(pVertragHiddenColId).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      ' Three ADR joins with separate aliases: the customer from ID_ADR_KU and two contact persons
      ' from ID_ADR_ANSPP_KU and ID_ADR_ANSPP_WB, each showing KURZBEZEICHNUNG.
      builder.AddColumn(pVertragFirstColumnID + 21, If(pAdrKatSichtbarkeit, ardVertragAlias & "_ADR_KU.KURZBEZEICHNUNG", "NULL")).WithCaption(tmpTXT2("796")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN ADR " & ardVertragAlias & "_ADR_KU ON " & ardVertragAlias & "_ADR_KU.ID = " & ardVertragAlias & ".ID_ADR_KU").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 22, If(pAdrKatSichtbarkeit, ardVertragAlias & "_ADR_ANSP_KU.KURZBEZEICHNUNG", "NULL")).WithCaption(tmpTXT2("1972")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN ADR " & ardVertragAlias & "_ADR_ANSP_KU ON " & ardVertragAlias & "_ADR_ANSP_KU.ID = " & ardVertragAlias & ".ID_ADR_ANSPP_KU").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 23, If(pAdrKatSichtbarkeit, ardVertragAlias & "_ADR_ANSP_WB.KURZBEZEICHNUNG", "NULL")).WithCaption(tmpTXT2("1973")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN ADR " & ardVertragAlias & "_ADR_ANSP_WB ON " & ardVertragAlias & "_ADR_ANSP_WB.ID = " & ardVertragAlias & ".ID_ADR_ANSPP_WB").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      ' Creation and change stamps of the contract: DATUM and DATUM_ANDERUNG, plus the short names
      ' of the USERS rows in ID_USERS and ID_USERS_ANDERUNG at +25 and +27.
      builder.AddColumn(pVertragFirstColumnID + 24, If(pAdrKatSichtbarkeit, ardVertragAlias & ".DATUM", "NULL")).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT2("62")).
              DependsOn(pVertragHiddenColId).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 25, If(pAdrKatSichtbarkeit, ardVertragAlias & "_USERS.KURZ", "NULL")).WithCaption(tmpTXT2("60")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN USERS " & ardVertragAlias & "_USERS ON " & ardVertragAlias & "_USERS.ID = " & ardVertragAlias & ".ID_USERS").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 26, If(pAdrKatSichtbarkeit, ardVertragAlias & ".DATUM_ANDERUNG", "NULL")).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT2("63")).
              DependsOn(pVertragHiddenColId).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 27, If(pAdrKatSichtbarkeit, ardVertragAlias & "_USERS_AND.KURZ", "NULL")).WithCaption(tmpTXT2("61")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN USERS " & ardVertragAlias & "_USERS_AND ON " & ardVertragAlias & "_USERS_AND.ID = " & ardVertragAlias & ".ID_USERS_ANDERUNG").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()


      ' Join column for VERTRAG_KOPF_FREE at pFieldID + 29. It matches on ID_VERTRAG_KOPF of the
      ' contract, so a contract without a free-field row, or a HAB row without a contract, yields
      ' NULL in all free columns.
      builder.AddColumn(pVertragFreeFirstColumnID - 1, "").
      DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN VERTRAG_KOPF_FREE " & ardVertragFreeAlias & " ON " & ardVertragFreeAlias & ".ID_VERTRAG_KOPF = " & ardVertragAlias & ".ID").
              Build()

      ' Free text, date and number fields of the contract, all hanging off the free-field join
      ' column at pVertragFreeFirstColumnID - 1.
      builder.AddColumn(pVertragFreeFirstColumnID + 0, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & ".FREITEXT1", "NULL")).WithCaption(tmpTXT2("772")).
              DependsOn(pVertragFreeFirstColumnID - 1).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 1, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & ".FREITEXT2", "NULL")).WithCaption(tmpTXT2("773")).
              DependsOn(pVertragFreeFirstColumnID - 1).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 2, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & ".FREITEXT3", "NULL")).WithCaption(tmpTXT2("774")).
              DependsOn(pVertragFreeFirstColumnID - 1).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 3, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & ".FREIDATUM1", "NULL")).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT2("769")).
              DependsOn(pVertragFreeFirstColumnID - 1).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 4, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & ".FREIDATUM2", "NULL")).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT2("770")).
              DependsOn(pVertragFreeFirstColumnID - 1).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 5, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & ".FREIDATUM3", "NULL")).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT2("771")).
              DependsOn(pVertragFreeFirstColumnID - 1).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 6, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & ".FREINUM1", "NULL")).WithFormat("0.00").WithCaption(tmpTXT2("775")).
              DependsOn(pVertragFreeFirstColumnID - 1).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
      Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 7, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & ".FREINUM2", "NULL")).WithFormat("0.00").WithCaption(tmpTXT2("776")).
              DependsOn(pVertragFreeFirstColumnID - 1).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
      Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 8, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & ".FREINUM3", "NULL")).WithFormat("0.00").WithCaption(tmpTXT2("777")).
              DependsOn(pVertragFreeFirstColumnID - 1).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      ' Each of the three T_RELTABLE references yields KURZ, LANG and BESCHREIBUNG. The KURZ
      ' column owns the join, and the other two depend on it, e.g. +10 and +11 on +9.
      builder.AddColumn(pVertragFreeFirstColumnID + 9, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & "_T_RELTABLE1.KURZ", "NULL")).WithCaption(tmpTXT2("778")).
      DependsOn(pVertragFreeFirstColumnID - 1).WithJoin(" LEFT JOIN T_RELTABLE " & ardVertragFreeAlias & "_T_RELTABLE1 ON " & ardVertragFreeAlias & "_T_RELTABLE1.ID = " & ardVertragFreeAlias & ".ID_T_RELTABLE1").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 10, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & "_T_RELTABLE1.LANG", "NULL")).WithCaption(tmpTXT2("778") & " " & tmpTXT2("1071")).
              DependsOn(pVertragFreeFirstColumnID + 9).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 11, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & "_T_RELTABLE1.BESCHREIBUNG", "NULL")).WithCaption(tmpTXT2("778") & " " & tmpTXT2("2768")).
              DependsOn(pVertragFreeFirstColumnID + 9).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 12, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & "_T_RELTABLE2.KURZ", "NULL")).WithCaption(tmpTXT2("779")).
        DependsOn(pVertragFreeFirstColumnID - 1).WithJoin(" LEFT JOIN T_RELTABLE " & ardVertragFreeAlias & "_T_RELTABLE2 ON " & ardVertragFreeAlias & "_T_RELTABLE2.ID = " & ardVertragFreeAlias & ".ID_T_RELTABLE2").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 13, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & "_T_RELTABLE2.LANG", "NULL")).WithCaption(tmpTXT2("779") & " " & tmpTXT2("1071")).
        DependsOn(pVertragFreeFirstColumnID + 12).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 14, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & "_T_RELTABLE2.BESCHREIBUNG", "NULL")).WithCaption(tmpTXT2("779") & " " & tmpTXT2("2768")).
        DependsOn(pVertragFreeFirstColumnID + 12).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 15, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & "_T_RELTABLE3.KURZ", "NULL")).WithCaption(tmpTXT2("780")).
        DependsOn(pVertragFreeFirstColumnID - 1).WithJoin(" LEFT JOIN T_RELTABLE " & ardVertragFreeAlias & "_T_RELTABLE3 ON " & ardVertragFreeAlias & "_T_RELTABLE3.ID = " & ardVertragFreeAlias & ".ID_T_RELTABLE3").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 16, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & "_T_RELTABLE3.LANG", "NULL")).WithCaption(tmpTXT2("780") & " " & tmpTXT2("1071")).
              DependsOn(pVertragFreeFirstColumnID + 15).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFreeFirstColumnID + 17, If(pAdrKatSichtbarkeit, ardVertragFreeAlias & "_T_RELTABLE3.BESCHREIBUNG", "NULL")).WithCaption(tmpTXT2("780") & " " & tmpTXT2("2768")).
              DependsOn(pVertragFreeFirstColumnID + 15).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()


      ' Place-of-fulfilment fields (the _ES columns) continue at offset +47 from
      ' pVertragFirstColumnID, i.e. pFieldID + 48, directly after the last free column at pFieldID
      ' + 47.
      builder.AddColumn(pVertragFirstColumnID + 47, If(pAdrKatSichtbarkeit, ardVertragAlias & "_T_BUNDESLAND.KURZ", "NULL")).WithCaption(tmpTXT2("2152") & " - " & tmpTXT2("2159")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN T_BUNDESLAND " & ardVertragAlias & "_T_BUNDESLAND ON " & ardVertragAlias & "_T_BUNDESLAND.ID = " & ardVertragAlias & ".ID_T_BUNDESLAND_ES").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 48, If(pAdrKatSichtbarkeit, ardVertragAlias & ".PLZ_ES", "NULL")).WithCaption(tmpTXT2("2152") & " - " & tmpTXT2("2160")).
              DependsOn(pVertragHiddenColId).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 49, If(pAdrKatSichtbarkeit, ardVertragAlias & ".ORT_ES", "NULL")).WithCaption(tmpTXT2("2152") & " - " & tmpTXT2("2161")).
              DependsOn(pVertragHiddenColId).WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 50, If(pAdrKatSichtbarkeit, ardVertragAlias & "_ADR_LAGERPLATZ.LAGERNAME", "NULL")).WithCaption(tmpTXT2("2152") & " - " & tmpTXT2("2157")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN ADR_LAGERPLATZ " & ardVertragAlias & "_ADR_LAGERPLATZ ON " & ardVertragAlias & "_ADR_LAGERPLATZ.ID = " & ardVertragAlias & ".ID_ADR_LAGERPLATZ_ES").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()
      builder.AddColumn(pVertragFirstColumnID + 51, If(pAdrKatSichtbarkeit, ardVertragAlias & "_T_NATIONEN.KURZ_NATIO", "NULL")).WithCaption(tmpTXT2("2152") & " - " & tmpTXT2("2158")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN T_NATIONEN " & ardVertragAlias & "_T_NATIONEN ON " & ardVertragAlias & "_T_NATIONEN.ID = " & ardVertragAlias & ".ID_T_NATIONEN_ES").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()




      ' Organisation of the contract from ACL; the last column of the block at pFieldID + 53.
      builder.AddColumn(pVertragFirstColumnID + 52, If(pAdrKatSichtbarkeit, ardVertragAlias & "_ACL_ORG.LANG", "NULL")).WithCaption(tmpTXT2("91")).
              DependsOn(pVertragHiddenColId).WithJoin(" LEFT JOIN ACL " & ardVertragAlias & "_ACL_ORG ON " & ardVertragAlias & "_ACL_ORG.ID = " & ardVertragAlias & ".ID_ACL_ORG").WithCaptionGroup(pVertragCapGroup).VisibleWhen(nodeTagTypesHAB).
              Build()


    Next

  End Sub

  ''' <summary>
  ''' Builds the invoice columns from RECH_HOLZ_HAB, which links HAB rows to invoice heads. The
  ''' first loop assembles one pivot subquery covering all categories, which is registered on hidden
  ''' column 499999. The second loop adds each category's head, address, free, goods and
  ''' address-free columns in its block, with goods lines only when generateWarenFields is True.
  ''' Afterwards the cross-category totals 500012, 500013 and 500183 to 500186 follow.
  ''' </summary>
  Friend Shared Sub LoadAlRech(ByVal builder As ModuleBuilder, ByVal dependOnRelHabId As Integer, ByVal generateWarenFields As Boolean)

    ' Every caption key read below through tmpTXT, pL_JA, pL_NEIN or pMassePreisInVergleichVon has
    ' to be in this list.
    Dim tmpTXT As Collection = C_GenLocalizer.LoadColString(1, "1294,1295,44,110,309,307,575,696,698,700,705,723,724,725,726,728,729,884,885,1835,1839,1836,1981,62,63,806,857,702,843,1000,1003,1004,1006,1007,1008,1009,1010,1011,1012,1013,1070,1082,869,1473,1474,111,113,114,118,120,122,710,711,712,1472,2756,2872,3461,848,849,850,851,852,853,845,846,847,2808,2809,2810,2768,1071,854,855,856,680,695,682,683,684,685,735,721,681,734,1556,1557,1550,1546,757,1821,758,328,2806,2807,1072,2492,2494,1525,1528,2278," &
                                                            "2682,2683,2684,759,760,686,687,688,689,690,691,692,1817,1818,1819,1820,1530,3536," &
                                                            "1794,1342,1343,1344,1345,1346,1347,1348,1349,1350,1351,1352,1353,1354,1355,1356,1357,1358,1359,1360,1361,1362,1363,1364,1365,1366,1367,1368,1369,1370,1371" &
                                                            ",2798,2799,2800,2801,2802" &
                                                            ",3464,3535,4160,5173", "")

    ' Suffix appended to the captions of the exchange-rate-adjusted columns 500185 and 500186.
    Dim pMassePreisInVergleichVon As String = tmpTXT("5173")
    ' Localized yes and no texts, inserted as quoted SQL literals into the CASE expressions of the
    ' flag columns.
    Dim pL_JA As String = tmpTXT("1294")
    Dim pL_NEIN As String = tmpTXT("1295")

    ' Returns a visibility predicate for one category TYP. An empty tag and the tags HAB, VIZ,
    ' RECHFADOC and BM show every category's address columns. Any other tag shows them only for
    ' its own category.
    Dim nodeTagTypesADR As Func(Of String, Func(Of String, Boolean)) =
      Function(pAdrKatTyp As String)
        Return Function(nodeTag As String)
                 If nodeTag = "" Then Return True
                 Select Case nodeTag
                   Case "HAB", "VIZ", "RECHFADOC", "BM"
                     Return True
                   Case Else
                     ' Replace removes RECHFA_ wherever it occurs, so for TYP KU the tag RECHFA_KU
                     ' matches, RECHFA_LI does not, and a tag without that text has to equal KU
                     ' exactly.
                     Return pAdrKatTyp = nodeTag.Replace("RECHFA_", "")
                 End Select
               End Function
      End Function

    Dim pAllowAusgangRechData As Boolean = AllowAusgangRechData()

    ' Besides the usual filter this selects the invoice caption LANG_RECH (BEZEICHNUNG_RECH, then
    ' LANG, then KURZ), LEFT(KURZ,2) as LV_TYP for aliases, TYP for tag matching, and the three
    ' flags that decide visibility, the total's sign and the forest-owner columns.
    Dim rahmenTable As DataTable = DALLgen.C_Data.Table("SELECT ID,ISNULL(ISNULL(BEZEICHNUNG_RECH,LANG),KURZ) AS LANG_RECH, ISNULL(LANG,KURZ) LANG_ADR, LEFT(KURZ,2) LV_TYP, TYP, T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,T_KAT_ADRESS.IST_WALDBESITZER,T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")

    ' Both strings grow through the first loop and are complete only after it: the first collects
    ' the pivot columns of the subquery, the second the joins that read those pivot columns.
    Dim pJoinExpressionRechHolzHab As String = ""
    Dim pJoinExpressionRechHolzHabEnd As String = ""

    For i As Integer = 0 To rahmenTable.Rows.Count - 1
      Dim pAdrKatId As Integer = rahmenTable.Rows(i).Item("ID")
      ' Pivots invoice data into one column set per category. For category 4 the subquery gets RK4
      ' (invoice head ID), ID_T_ME4, PREIS_EINH4 and MENGE4, each a MAX over the rows whose
      ' invoice head belongs to category 4. MAX collapses the rows to one per HAB; when a category
      ' has a single invoice row for a HAB, it simply returns that row's values.
      pJoinExpressionRechHolzHab = pJoinExpressionRechHolzHab & String.Format(",MAX(CASE WHEN RECH_KOPF.ID_T_KAT_ADRESS = {0} THEN RECH_HOLZ_HAB.ID_RECH_KOPF ELSE NULL END) AS RK{0}" &
                                                                ",MAX(CASE WHEN RECH_KOPF.ID_T_KAT_ADRESS = {0} THEN RECH_HOLZ.ID_T_ME          ELSE NULL END) AS ID_T_ME{0}" &
                                                                ",MAX(CASE WHEN RECH_KOPF.ID_T_KAT_ADRESS = {0} THEN RECH_HOLZ.PREIS_EINH       ELSE NULL END) AS PREIS_EINH{0}" &
                                                                ",MAX(CASE WHEN RECH_KOPF.ID_T_KAT_ADRESS = {0} THEN (CASE WHEN T_ME.ID IS NULL THEN NULL WHEN T_ME.FM   =1 THEN HAB.KUBATUR WHEN T_ME.RM   =1 THEN HAB.MENGE_RM WHEN T_ME.ATTO =1 THEN HAB.MENGE_ATTO WHEN T_ME.SRM  =1 THEN HAB.MENGE_SRM WHEN T_ME.MWH  =1 THEN HAB.MENGE_MWH WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO ELSE HAB.MENGE END) ELSE NULL END) AS MENGE{0}", pAdrKatId)

      ' Joins that read the pivot: RK<ID> is the category's invoice head, RECH_ME<ID> its unit,
      ' and MWST<ID> the VAT amount summed per invoice head. For category 4 these are RK4,
      ' RECH_ME4 and MWST4, all hanging off the subquery alias RK.
      pJoinExpressionRechHolzHabEnd = pJoinExpressionRechHolzHabEnd & String.Format(" LEFT JOIN RECH_KOPF RK{0} ON RK{0}.ID = RK.RK{0} " &
                                                                                    "LEFT JOIN T_ME RECH_ME{0} ON RECH_ME{0}.ID = RK.ID_T_ME{0} " &
                                                                                    "LEFT JOIN (SELECT ID_RECH_KOPF,SUM(PREIS) AS PREIS FROM RECH_MWST GROUP BY ID_RECH_KOPF) MWST{0} ON MWST{0}.ID_RECH_KOPF = RK{0}.ID", pAdrKatId)

    Next

    ' Wraps the pivot columns into a subquery grouped by ID_HAB and joins it on HAB.ID as RK; the
    ' end joins are appended after it because they reference RK. A HAB row without invoice links
    ' gets NULL in every pivot column.
    pJoinExpressionRechHolzHab = " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" & pJoinExpressionRechHolzHab &
                                 " FROM RECH_HOLZ_HAB " &
                                 "LEFT JOIN RECH_HOLZ ON RECH_HOLZ.ID = RECH_HOLZ_HAB.ID_RECH_HOLZ " &
                                 "LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF " &
                                 "LEFT JOIN T_ME ON T_ME.ID = RECH_HOLZ.ID_T_ME " &
                                 "LEFT JOIN HAB ON HAB.ID = RECH_HOLZ_HAB.ID_HAB " &
                                 "GROUP BY RECH_HOLZ_HAB.ID_HAB) RK ON RK.ID_HAB = HAB.ID" & pJoinExpressionRechHolzHabEnd


    ' Built after the first loop because its join needs every category's pivot columns. All
    ' per-category columns and the totals depend on it, directly or through other columns.
    Dim pHiddenColID As Int32 = alRech_ColumnID - 1
    builder.AddColumn(pHiddenColID, "").DependsOn(dependOnRelHabId).WithJoin(pJoinExpressionRechHolzHab).Build()

    Dim pKalkAusschliessenColExp As String = ""

    For i As Integer = 0 To rahmenTable.Rows.Count - 1
      Dim pAdrKatId As Integer = rahmenTable.Rows(i).Item("ID")
      Dim pAdrKatLang As String = rahmenTable.Rows(i).Item("LANG_RECH")
      Dim pAdrKatTyp As String = rahmenTable.Rows(i).Item("LV_TYP")
      ' Category 4 starts its invoice block at 500000 + 4 * 1000 = 504000.
      Dim pFieldID As Integer = alRech_ColumnID + (pAdrKatId * alAdrKat_FieldCount)

      ' The full TYP is used only to match node tags; the two-character LV_TYP is used for the
      ' group aliases.
      Dim pAdrKatTypRechHolz As String = rahmenTable.Rows(i).Item("TYP").ToString

      Dim pAdrKatSichtbarkeit As Boolean = True
      If rahmenTable.Rows(i).Item("IST_AUSGANGSRECHNUNG") = True Then
        pAdrKatSichtbarkeit = pAllowAusgangRechData
      End If

      ' The end joins expose this category's invoice head as RK<ID>, e.g. RK4, and every head
      ' field and lookup alias below hangs off it, as in RK4_T_RECHNUNGSART.
      Dim tableDataAlias As String = "RK" & pAdrKatId

      ' Group aliases from LV_TYP, e.g. (READRKU) for address data and (REWKU) for goods lines.
      Dim rechHolzHabAlias As String = "(READR" & pAdrKatTyp & ")"
      Dim rechHolzHabForMwstAlias As String = "(REW" & pAdrKatTyp & ")"

      Dim pCapGroupREADR = StringsColumn.GroupColumn(tmpTXT("2872") & "-" & pAdrKatLang & " " & rechHolzHabAlias, rechHolzHabAlias)
      Dim pCapGroupREW = StringsColumn.GroupColumn(tmpTXT("3461") & "-" & pAdrKatLang & " " & rechHolzHabForMwstAlias, rechHolzHabForMwstAlias)

      ' Goods-line columns use a variant of the group that is shown for every node tag except
      ' RECH_HW.
      Dim pCapGroupREWVisibility = pCapGroupREW.VisibleWhen(Function(tag As String) tag <> "RECH_HW")


      ' Builds one signed sum over all categories for column 500012. The first term is multiplied
      ' by 0 when the category has IST_KALK_AUSSCHLIESSEN set. Otherwise it gets no sign when the
      ' category is outgoing and -1* when it is not. Later terms are joined with + or - from
      ' IST_AUSGANGSRECHNUNG, or with +0* when IST_KALK_AUSSCHLIESSEN is set. For categories 1
      ' (outgoing) and 2 (not outgoing) this gives
      ' "ISNULL(RK.MENGE1*RK.PREIS_EINH1,0)-ISNULL(RK.MENGE2*RK.PREIS_EINH2,0)". ISNULL makes a
      ' category without an invoice count as 0 instead of turning the whole sum NULL.
      pKalkAusschliessenColExp = pKalkAusschliessenColExp & If(pKalkAusschliessenColExp = "",
        If(CBool(rahmenTable.Rows(i).Item("IST_KALK_AUSSCHLIESSEN")), "0*", If(CBool(rahmenTable.Rows(i).Item("IST_AUSGANGSRECHNUNG")), "", "-1*")),
        If(CBool(rahmenTable.Rows(i).Item("IST_KALK_AUSSCHLIESSEN")), "+0*", If(CBool(rahmenTable.Rows(i).Item("IST_AUSGANGSRECHNUNG")), "+", "-"))) & String.Format("ISNULL(RK.MENGE{0}*RK.PREIS_EINH{1},0)", pAdrKatId, pAdrKatId)


      ' Head fields at offsets 0 to 4: invoice number, invoice type, invoice date, and its year
      ' and month computed with YEAR and MONTH.
      builder.AddColumn(pFieldID + 0, If(pAdrKatSichtbarkeit, tableDataAlias & ".NUMMER", "NULL")).
        DependsOn(pHiddenColID).WithCaption(pAdrKatLang & "-" & tmpTXT("696")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()
      builder.AddColumn(pFieldID + 1, If(pAdrKatSichtbarkeit, tableDataAlias & "_T_RECHNUNGSART.LANG", "NULL")).
        DependsOn(pHiddenColID).WithJoin(" LEFT JOIN T_RECHNUNGSART " & tableDataAlias & "_T_RECHNUNGSART ON " & tableDataAlias & "_T_RECHNUNGSART.ID = " & tableDataAlias & ".ID_T_RECHNUNGSART").WithCaption(pAdrKatLang & "-" & tmpTXT("700")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()
      builder.AddColumn(pFieldID + 2, If(pAdrKatSichtbarkeit, tableDataAlias & ".DATUM_RECH", "NULL")).
        DependsOn(pHiddenColID).WithFormat("dd.MM.yyyy").WithCaption(pAdrKatLang & "-" & tmpTXT("698")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()
      builder.AddColumn(pFieldID + 3, If(pAdrKatSichtbarkeit, "YEAR(" & tableDataAlias & ".DATUM_RECH)", "NULL")).
        DependsOn(pHiddenColID).WithFormat("0x").WithCaption(pAdrKatLang & "-" & tmpTXT("884")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()
      builder.AddColumn(pFieldID + 4, If(pAdrKatSichtbarkeit, "MONTH(" & tableDataAlias & ".DATUM_RECH)", "NULL")).
        DependsOn(pHiddenColID).WithFormat("0").WithCaption(pAdrKatLang & "-" & tmpTXT("885")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()

      ' The customer short name column doubles as the address join holder. It joins ADR through
      ' ID_ADR_KU and ADR_WB through that address, so every address column, and the forest-owner
      ' columns further down, DependsOn pHiddenColIDAdr.
      Dim pHiddenColIDAdr As Integer = pFieldID + 5
      builder.AddColumn(pHiddenColIDAdr, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.KURZBEZEICHNUNG", "NULL")).
        DependsOn(pHiddenColID).WithJoin(" LEFT JOIN ADR " & tableDataAlias & "_ADR ON " & tableDataAlias & "_ADR.ID = " & tableDataAlias & ".ID_ADR_KU" &
                                         " LEFT JOIN ADR_WB " & tableDataAlias & "_ADR_WB ON " & tableDataAlias & "_ADR_WB.ID_ADR = " & tableDataAlias & "_ADR.ID").WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()
      builder.AddColumn(pFieldID + 6, If(pAdrKatSichtbarkeit, tableDataAlias & "_VERTRAG_KOPF.NUMMER", "NULL")).
        DependsOn(pHiddenColID).WithJoin(" LEFT JOIN VERTRAG_KOPF " & tableDataAlias & "_VERTRAG_KOPF ON " & tableDataAlias & "_VERTRAG_KOPF.ID = " & tableDataAlias & ".ID_VERTRAG_KOPF").WithCaption(pAdrKatLang & "-" & tmpTXT("729")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()
      ' The unit short name comes from RECH_ME<ID>, which the pivot end joins provide, so this
      ' column needs no join of its own.
      builder.AddColumn(pFieldID + 7, If(pAdrKatSichtbarkeit, "RECH_ME" & pAdrKatId & ".KURZ", "NULL")).
        DependsOn(pHiddenColID).WithCaption(pAdrKatLang & "-" & tmpTXT("723")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()
      ' Quantity in the invoice unit from the pivot, summed when the report aggregates.
      builder.AddColumn(pFieldID + 8, If(pAdrKatSichtbarkeit, String.Format("RK.MENGE{0}", pAdrKatId), "NULL")).
        DependsOn(pHiddenColID).WithFormat("0.000").WithAggregate("SUM").WithCaption(pAdrKatLang & "-" & tmpTXT("575")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()
      ' Net amount of the category, computed per HAB as quantity times unit price; it is NULL
      ' whenever either factor is NULL and is summed on aggregation.
      builder.AddColumn(pFieldID + 9, If(pAdrKatSichtbarkeit, String.Format("RK.MENGE{0}*RK.PREIS_EINH{1}", pAdrKatId, pAdrKatId), "NULL")).
        DependsOn(pHiddenColID).WithFormat("0.00").WithAggregate("SUM").WithCaption(pAdrKatLang & "-" & tmpTXT("725")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
      Build()
      builder.AddColumn(pFieldID + 10, If(pAdrKatSichtbarkeit, String.Format("RK.PREIS_EINH{0}", pAdrKatId), "NULL")).
        DependsOn(pHiddenColID).WithFormat("0.00").WithCaption(pAdrKatLang & "-" & tmpTXT("724")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
      Build()
      ' Amount per solid cubic metre: SUM(MENGE*PREIS_EINH)/SUM(HAB.KUBATUR), NULL when the
      ' cubature sum is 0 to avoid a division by zero. When the query is not grouped,
      ' CustomResolver_RemoveSum strips the SUMs and it becomes the row's own ratio.
      builder.AddColumn(pFieldID + 11, If(pAdrKatSichtbarkeit, String.Format("CASE WHEN SUM(HAB.KUBATUR) = 0 THEN NULL ELSE SUM(RK.MENGE{0}*RK.PREIS_EINH{1})/SUM(HAB.KUBATUR) END", pAdrKatId, pAdrKatId), "NULL")).
        DependsOn(pHiddenColID).WithFormat("0.00").WithAggregate("AVGHEI").WithCaption(pAdrKatLang & "-" & tmpTXT("1835")).WithCustomSQLResolver(CustomResolver_RemoveSum()).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()

      builder.AddColumn(pFieldID + 14, If(pAdrKatSichtbarkeit, tableDataAlias & ".BRUTTOPREIS", "NULL")).
        DependsOn(pHiddenColID).WithFormat("0.00").WithCaption(pAdrKatLang & "-" & tmpTXT("1839")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
      Build()

      ' VAT amount summed over the RECH_MWST rows of the category's invoice head, from the
      ' MWST<ID> end join.
      builder.AddColumn(pFieldID + 15, If(pAdrKatSichtbarkeit, "MWST" & pAdrKatId & ".PREIS", "NULL")).
        DependsOn(pHiddenColID).WithFormat("0.00").WithCaption(pAdrKatLang & "-" & tmpTXT("726") & "-" & tmpTXT("725")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()

      ' Address columns of the invoice customer. They read the _ADR alias that pFieldID + 5 joins,
      ' and their visibility depends on the node tag through nodeTagTypesADR for this category's
      ' TYP.
      builder.AddColumn(pFieldID + 16, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.NUMMER", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("1000")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 17, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.KURZBEZEICHNUNG", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("1003")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 18, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.FIRMA", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("1004")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 19, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.VORNAME", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("1006")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 20, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.NAME", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("1007")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
      Build()
      builder.AddColumn(pFieldID + 21, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.STRASSE", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("1008")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 22, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.PLZ", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("1009")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 23, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.ORT", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("1010")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 24, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.ORTTEIL", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("869")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 25, If(pAdrKatSichtbarkeit, tableDataAlias & "_T_NATIONEN.LANG", "NULL")).
        DependsOn(pHiddenColIDAdr).WithJoin(" LEFT JOIN T_NATIONEN " & tableDataAlias & "_T_NATIONEN ON " & tableDataAlias & "_T_NATIONEN.ID = " & tableDataAlias & "_ADR.ID_T_NATIONEN").WithCaption(tmpTXT("1011")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 26, If(pAdrKatSichtbarkeit, tableDataAlias & "_T_BUNDESLAND.LANG", "NULL")).
        DependsOn(pHiddenColIDAdr).WithJoin(" LEFT JOIN T_BUNDESLAND " & tableDataAlias & "_T_BUNDESLAND ON " & tableDataAlias & "_T_BUNDESLAND.ID = " & tableDataAlias & "_ADR.ID_T_BUNDESLAND").WithCaption(tmpTXT("1012")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 27, If(pAdrKatSichtbarkeit, tableDataAlias & "_T_LANDKREIS.LANG", "NULL")).
        DependsOn(pHiddenColIDAdr).WithJoin(" LEFT JOIN T_LANDKREIS " & tableDataAlias & "_T_LANDKREIS ON " & tableDataAlias & "_T_LANDKREIS.ID = " & tableDataAlias & "_ADR.ID_T_LANDKREIS").WithCaption(tmpTXT("1013")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()

      ' Payment types stored on the address for outgoing and incoming invoices, joined to
      ' T_ZAHLART under separate aliases so both can be shown together.
      builder.AddColumn(pFieldID + 28, If(pAdrKatSichtbarkeit, tableDataAlias & "_T_ZAHLART_AUSGANGSRECH.LANG", "NULL")).
        DependsOn(pHiddenColIDAdr).WithJoin(" LEFT JOIN T_ZAHLART " & tableDataAlias & "_T_ZAHLART_AUSGANGSRECH ON " & tableDataAlias & "_T_ZAHLART_AUSGANGSRECH.ID = " & tableDataAlias & "_ADR.ID_T_ZAHLART_AUSGANGSRECH").WithCaption(tmpTXT("1473")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 29, If(pAdrKatSichtbarkeit, tableDataAlias & "_T_ZAHLART_EINGANGSRECH.LANG", "NULL")).
        DependsOn(pHiddenColIDAdr).WithJoin(" LEFT JOIN T_ZAHLART " & tableDataAlias & "_T_ZAHLART_EINGANGSRECH ON " & tableDataAlias & "_T_ZAHLART_EINGANGSRECH.ID = " & tableDataAlias & "_ADR.ID_T_ZAHLART_EINGANGSRECH").WithCaption(tmpTXT("1474")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()

      builder.AddColumn(pFieldID + 30, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.NL_GUID_WEBFIRMA", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("111")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 31, If(pAdrKatSichtbarkeit, tableDataAlias & "_T_KONTO_DEBITOR.NUMMER", "NULL")).
        DependsOn(pHiddenColIDAdr).WithJoin(" LEFT JOIN T_KONTO " & tableDataAlias & "_T_KONTO_DEBITOR ON " & tableDataAlias & "_T_KONTO_DEBITOR.ID = " & tableDataAlias & "_ADR.ID_KONTO_DEBITOR").WithCaption(tmpTXT("113")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()

      builder.AddColumn(pFieldID + 32, If(pAdrKatSichtbarkeit, tableDataAlias & "_T_KONTO_KREDITOR.NUMMER", "NULL")).
        DependsOn(pHiddenColIDAdr).WithJoin(" LEFT JOIN T_KONTO " & tableDataAlias & "_T_KONTO_KREDITOR ON " & tableDataAlias & "_T_KONTO_KREDITOR.ID = " & tableDataAlias & "_ADR.ID_KONTO_KREDITOR").WithCaption(tmpTXT("114")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
      Build()
      builder.AddColumn(pFieldID + 33, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.SKONTOTAGE1", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("118")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
          Build()
      builder.AddColumn(pFieldID + 34, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.SKONTOTAGE2", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("120")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
          Build()
      builder.AddColumn(pFieldID + 35, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.NETTOTAGE", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("122")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
          Build()
      builder.AddColumn(pFieldID + 36, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.STEUERNUMMER", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("710")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 37, If(pAdrKatSichtbarkeit, tableDataAlias & "_ADR.UID_NUMMER", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("711")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 38, If(pAdrKatSichtbarkeit, tableDataAlias & "_T_MWST.KURZ", "NULL")).
        DependsOn(pHiddenColIDAdr).WithJoin(" LEFT JOIN T_MWST " & tableDataAlias & "_T_MWST ON " & tableDataAlias & "_T_MWST.ID = " & tableDataAlias & "_ADR.ID_T_MWST").WithCaption(tmpTXT("712")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()

      ' Payment type of the invoice head itself, distinct from the two stored on the address; it
      ' depends on the head join column, not on the address.
      builder.AddColumn(pFieldID + 39, If(pAdrKatSichtbarkeit, tableDataAlias & "_T_ZAHLART.KURZ", "NULL")).
        DependsOn(pHiddenColID).WithJoin(" LEFT JOIN T_ZAHLART " & tableDataAlias & "_T_ZAHLART ON " & tableDataAlias & "_T_ZAHLART.ID = " & tableDataAlias & ".ID_T_ZAHLART").WithCaption(pAdrKatLang & "-" & tmpTXT("1472")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()


      builder.AddColumn(pFieldID + 40, If(pAdrKatSichtbarkeit, tableDataAlias & ".FREMB_BELEG_NR", "NULL")).
        DependsOn(pHiddenColID).WithCaption(pAdrKatLang & "-" & tmpTXT("705")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()
      builder.AddColumn(pFieldID + 41, If(pAdrKatSichtbarkeit, tableDataAlias & "_T_GESCHAEFTSFALL.KURZ", "NULL")).
        DependsOn(pHiddenColID).WithJoin(" LEFT JOIN T_GESCHAEFTSFALL " & tableDataAlias & "_T_GESCHAEFTSFALL ON " & tableDataAlias & "_T_GESCHAEFTSFALL.ID = " & tableDataAlias & ".ID_T_GESCHAEFTSFALL").WithCaption(pAdrKatLang & "-" & tmpTXT("1082")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()
      ' DATENAME returns the quarter as text, 1 to 4.
      builder.AddColumn(pFieldID + 42, If(pAdrKatSichtbarkeit, "DATENAME(Quarter," & tableDataAlias & ".DATUM_RECH)", "NULL")).
        DependsOn(pHiddenColID).WithFormat("0").WithCaption(pAdrKatLang & "-" & tmpTXT("2756")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()

      builder.AddColumn(pFieldID + 43, If(pAdrKatSichtbarkeit, tableDataAlias & ".DATUM", "NULL")).
        DependsOn(pHiddenColID).WithFormat("dd.MM.yyyy").WithCaption(pAdrKatLang & "-" & tmpTXT("62")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()
      builder.AddColumn(pFieldID + 44, If(pAdrKatSichtbarkeit, tableDataAlias & ".DATUM_ANDERUNG", "NULL")).
        DependsOn(pHiddenColID).WithFormat("dd.MM.yyyy").WithCaption(pAdrKatLang & "-" & tmpTXT("63")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()

      builder.AddColumn(pFieldID + 45, If(pAdrKatSichtbarkeit, tableDataAlias & ".DATUM_GESPERRT", "NULL")).
        DependsOn(pHiddenColID).WithFormat("dd.MM.yyyy").WithCaption(pAdrKatLang & "-" & tmpTXT("806")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()
      builder.AddColumn(pFieldID + 46, If(pAdrKatSichtbarkeit, tableDataAlias & "_T_LIEFERART.KURZ", "NULL")).
        DependsOn(pHiddenColID).WithJoin(" LEFT JOIN T_LIEFERART " & tableDataAlias & "_T_LIEFERART ON " & tableDataAlias & "_T_LIEFERART.ID = " & tableDataAlias & ".ID_T_LIEFERART").WithCaption(pAdrKatLang & "-" & tmpTXT("857")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()
      builder.AddColumn(pFieldID + 47, If(pAdrKatSichtbarkeit, tableDataAlias & ".DATUM_LIEFER", "NULL")).
        DependsOn(pHiddenColID).WithFormat("dd.MM.yyyy").WithCaption(pAdrKatLang & "-" & tmpTXT("702")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()
      builder.AddColumn(pFieldID + 48, If(pAdrKatSichtbarkeit, tableDataAlias & ".DATUM_LEISTBRING", "NULL")).
        DependsOn(pHiddenColID).WithFormat("dd.MM.yyyy").WithCaption(pAdrKatLang & "-" & tmpTXT("843")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()

      ' Turns the address flag into the localized yes or no text. Only the value 1 yields yes; 0,
      ' NULL and a missing address all yield no.
      builder.AddColumn(pFieldID + 49, If(pAdrKatSichtbarkeit, "(CASE WHEN " & tableDataAlias & "_ADR.IST_LOGISTIKKOORDINATOR=1 THEN '" & pL_JA & "' ELSE '" & pL_NEIN & "' END)", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("2278")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()

      ' RECH_KOPF_FREE is joined by the first free column itself, which is therefore visible and
      ' also the dependency for the free columns up to +71.
      Dim pFirstFieldFree = pFieldID + 51
      builder.AddColumn(pFirstFieldFree, If(pAdrKatSichtbarkeit, tableDataAlias & "_FREE.FREITEXT1", "NULL")).
        DependsOn(pHiddenColID).WithJoin(" LEFT JOIN RECH_KOPF_FREE " & tableDataAlias & "_FREE ON " & tableDataAlias & "_FREE.ID_RECH_KOPF = " & tableDataAlias & ".ID").WithCaption(pAdrKatLang & "-" & tmpTXT("848")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 52, If(pAdrKatSichtbarkeit, tableDataAlias & "_FREE.FREITEXT2", "NULL")).
        DependsOn(pFirstFieldFree).WithCaption(pAdrKatLang & "-" & tmpTXT("849")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 53, If(pAdrKatSichtbarkeit, tableDataAlias & "_FREE.FREITEXT3", "NULL")).
        DependsOn(pFirstFieldFree).WithCaption(pAdrKatLang & "-" & tmpTXT("850")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 54, If(pAdrKatSichtbarkeit, tableDataAlias & "_FREE.FREINUM1", "NULL")).
        DependsOn(pFirstFieldFree).WithFormat("0.00").WithCaption(pAdrKatLang & "-" & tmpTXT("851")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 55, If(pAdrKatSichtbarkeit, tableDataAlias & "_FREE.FREINUM2", "NULL")).
        DependsOn(pFirstFieldFree).WithFormat("0.00").WithCaption(pAdrKatLang & "-" & tmpTXT("852")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 56, If(pAdrKatSichtbarkeit, tableDataAlias & "_FREE.FREINUM3", "NULL")).
        DependsOn(pFirstFieldFree).WithFormat("0.00").WithCaption(pAdrKatLang & "-" & tmpTXT("853")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 57, If(pAdrKatSichtbarkeit, tableDataAlias & "_FREE.FREIDATUM1", "NULL")).
        DependsOn(pFirstFieldFree).WithFormat("dd.MM.yyyy").WithCaption(pAdrKatLang & "-" & tmpTXT("845")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 58, If(pAdrKatSichtbarkeit, tableDataAlias & "_FREE.FREIDATUM2", "NULL")).
        DependsOn(pFirstFieldFree).WithFormat("dd.MM.yyyy").WithCaption(pAdrKatLang & "-" & tmpTXT("846")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 59, If(pAdrKatSichtbarkeit, tableDataAlias & "_FREE.FREIDATUM3", "NULL")).
        DependsOn(pFirstFieldFree).WithFormat("dd.MM.yyyy").WithCaption(pAdrKatLang & "-" & tmpTXT("847")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 60, If(pAdrKatSichtbarkeit, tableDataAlias & "_FREE.FREICHECK1", "NULL")).
        DependsOn(pFirstFieldFree).WithCaption(pAdrKatLang & "-" & tmpTXT("2808")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 61, If(pAdrKatSichtbarkeit, tableDataAlias & "_FREE.FREICHECK2", "NULL")).
        DependsOn(pFirstFieldFree).WithCaption(pAdrKatLang & "-" & tmpTXT("2809")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 62, If(pAdrKatSichtbarkeit, tableDataAlias & "_FREE.FREICHECK3", "NULL")).
        DependsOn(pFirstFieldFree).WithCaption(pAdrKatLang & "-" & tmpTXT("2810")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      ' The alias variable is reassigned for each of the three T_RELTABLE references. Each KURZ
      ' column owns its join, and the LANG and BESCHREIBUNG columns depend on it.
      Dim pDataRelAlias As String = tableDataAlias & "_FREE_RELTABLE1"
      builder.AddColumn(pFieldID + 63, If(pAdrKatSichtbarkeit, pDataRelAlias & ".KURZ", "NULL")).
        DependsOn(pFirstFieldFree).WithJoin(" LEFT JOIN T_RELTABLE " & pDataRelAlias & " ON " & pDataRelAlias & ".ID = " & tableDataAlias & "_FREE.ID_T_RELTABLE1").WithCaption(pAdrKatLang & "-" & tmpTXT("854")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 64, If(pAdrKatSichtbarkeit, pDataRelAlias & ".LANG", "NULL")).
        DependsOn(pFieldID + 63).WithCaption(pAdrKatLang & "-" & tmpTXT("854") & " " & tmpTXT("1071")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 65, If(pAdrKatSichtbarkeit, pDataRelAlias & ".BESCHREIBUNG", "NULL")).
        DependsOn(pFieldID + 63).WithCaption(pAdrKatLang & "-" & tmpTXT("854") & " " & tmpTXT("2768")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      pDataRelAlias = tableDataAlias & "_FREE_RELTABLE2"
      builder.AddColumn(pFieldID + 66, If(pAdrKatSichtbarkeit, pDataRelAlias & ".KURZ", "NULL")).
        DependsOn(pFirstFieldFree).WithJoin(" LEFT JOIN T_RELTABLE " & pDataRelAlias & " ON " & pDataRelAlias & ".ID = " & tableDataAlias & "_FREE.ID_T_RELTABLE2").WithCaption(pAdrKatLang & "-" & tmpTXT("855")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 67, If(pAdrKatSichtbarkeit, pDataRelAlias & ".LANG", "NULL")).
        DependsOn(pFieldID + 66).WithCaption(pAdrKatLang & "-" & tmpTXT("855") & " " & tmpTXT("1071")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 68, If(pAdrKatSichtbarkeit, pDataRelAlias & ".BESCHREIBUNG", "NULL")).
        DependsOn(pFieldID + 66).WithCaption(pAdrKatLang & "-" & tmpTXT("855") & " " & tmpTXT("2768")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      pDataRelAlias = tableDataAlias & "_FREE_RELTABLE3"
      builder.AddColumn(pFieldID + 69, If(pAdrKatSichtbarkeit, pDataRelAlias & ".KURZ", "NULL")).
        DependsOn(pFirstFieldFree).WithJoin(" LEFT JOIN T_RELTABLE " & pDataRelAlias & " ON " & pDataRelAlias & ".ID = " & tableDataAlias & "_FREE.ID_T_RELTABLE3").WithCaption(pAdrKatLang & "-" & tmpTXT("856")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 70, If(pAdrKatSichtbarkeit, pDataRelAlias & ".LANG", "NULL")).
        DependsOn(pFieldID + 69).WithCaption(pAdrKatLang & "-" & tmpTXT("856") & " " & tmpTXT("1071")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()
      builder.AddColumn(pFieldID + 71, If(pAdrKatSichtbarkeit, pDataRelAlias & ".BESCHREIBUNG", "NULL")).
        DependsOn(pFieldID + 69).WithCaption(pAdrKatLang & "-" & tmpTXT("856") & " " & tmpTXT("2768")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopfFrei).
        Build()

      ' Goods-line columns occupy pFieldID + 81 to pFieldID + 132 and exist only when the caller
      ' asks for them; without them those IDs stay unregistered.
      If generateWarenFields Then
        Dim warenFirstColumnID As Int32 = pFieldID + 81
        Dim warenTableAlias As String = tableDataAlias & "_WAREN"
        ' Rounds the unit price to 2 decimals and casts it to numeric(14,2) so every product below
        ' uses the rounded price; a price of 12.345 becomes 12.35.
        Dim warenPreisEinhFormula As String = String.Format("CAST(ROUND({0}.PREIS_EINH,2) as numeric(14,2))", warenTableAlias)
        ' The first goods column owns the RECH_WAREN join, and the other goods columns depend on
        ' it. The join returns one row per goods line of the invoice, so a HAB row appears once
        ' per line when any of these columns is selected.
        builder.AddColumn(warenFirstColumnID + 0, If(pAdrKatSichtbarkeit, warenTableAlias & ".NUMMER", "NULL")).
                DependsOn(pHiddenColID).WithJoin(" LEFT JOIN RECH_WAREN " & warenTableAlias & " ON " & warenTableAlias & ".ID_RECH_KOPF = " & tableDataAlias & ".ID").WithCaption(tmpTXT("680")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 1, If(pAdrKatSichtbarkeit, warenTableAlias & ".KURZ", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithCaption(tmpTXT("695")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 2, If(pAdrKatSichtbarkeit, warenTableAlias & ".LANG", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithCaption(tmpTXT("682")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 3, If(pAdrKatSichtbarkeit, warenTableAlias & ".BEZEICHNUNG", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithCaption(tmpTXT("683")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 4, If(pAdrKatSichtbarkeit, warenTableAlias & ".BEMERKUNG", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithCaption(tmpTXT("684")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 5, If(pAdrKatSichtbarkeit, warenPreisEinhFormula, "NULL")).
                DependsOn(warenFirstColumnID + 0).WithFormat("#,##0.00").WithCaption(tmpTXT("685")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 6, If(pAdrKatSichtbarkeit, warenTableAlias & ".MENGE", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithFormat("#,##0.00").WithAggregate("SUM").WithCaption(tmpTXT("575")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()

        ' The alias variable is reused for each lookup joined from the goods line: catalogue,
        ' goods group, order, project, business number, quality, supplier, cost and revenue types,
        ' cost unit and customer.
        Dim warenFirstFieldFreiTextAlias As String = warenTableAlias & "_WARENKATALOG"
        builder.AddColumn(warenFirstColumnID + 7, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".NUMMER", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithJoin(" LEFT JOIN WARENKATALOG " & warenFirstFieldFreiTextAlias & " ON " & warenFirstFieldFreiTextAlias & ".ID = " & warenTableAlias & ".ID_WARENKATALOG_NUR_INFO").WithCaption(tmpTXT("735") & " " & tmpTXT("721")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 8, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".LANG", "NULL")).
                DependsOn(warenFirstColumnID + 7).WithCaption(tmpTXT("735")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        warenFirstFieldFreiTextAlias = warenTableAlias & "_T_WAREN_GR"
        builder.AddColumn(warenFirstColumnID + 9, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".NUMMER", "NULL")).
                            DependsOn(warenFirstColumnID + 0).WithJoin(" LEFT JOIN T_WAREN_GR " & warenFirstFieldFreiTextAlias & " ON " & warenFirstFieldFreiTextAlias & ".ID = " & warenTableAlias & ".ID_T_WAREN_GR").WithCaption(tmpTXT("681") & " " & tmpTXT("721")).WithCaptionGroup(pCapGroupREWVisibility).
                            Build()
        builder.AddColumn(warenFirstColumnID + 10, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".LANG", "NULL")).
                DependsOn(warenFirstColumnID + 9).WithCaption(tmpTXT("681")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 11, If(pAdrKatSichtbarkeit, warenTableAlias & "_T_ME.KURZ", "NULL")).
            DependsOn(warenFirstColumnID + 0).WithJoin(" LEFT JOIN T_ME " & warenTableAlias & "_T_ME ON " & warenTableAlias & "_T_ME.ID = " & warenTableAlias & ".ID_T_ME").WithCaption(tmpTXT("723")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        ' Line total after discount, rounded twice. At price 12.35 and quantity 3,
        ' ROUND(12.35*3,2) = 37.05; with RABATT 10 this gives 37.05*0.9 = 33.345, rounded to
        ' 33.35. A NULL RABATT counts as 0.
        builder.AddColumn(warenFirstColumnID + 12, If(pAdrKatSichtbarkeit, "ROUND(ROUND(" & warenPreisEinhFormula & "*" & warenTableAlias & ".MENGE,2)*(1-ISNULL(" & warenTableAlias & ".RABATT,0)/100),2)", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithFormat("#,##0.00").WithAggregate("SUM").WithCaption(tmpTXT("734")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()

        warenFirstFieldFreiTextAlias = warenTableAlias & "_AUFTRAG_KOPF"
        builder.AddColumn(warenFirstColumnID + 13, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".NUMMER", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithJoin(" LEFT JOIN AUFTRAG_KOPF " & warenFirstFieldFreiTextAlias & " ON " & warenFirstFieldFreiTextAlias & ".ID = " & warenTableAlias & ".ID_AUFTRAG_KOPF").WithCaption(tmpTXT("1556")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 14, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".NAME", "NULL")).
                DependsOn(warenFirstColumnID + 13).WithCaption(tmpTXT("1557")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        warenFirstFieldFreiTextAlias = warenTableAlias & "_T_KLR_PROJEKT"
        builder.AddColumn(warenFirstColumnID + 15, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".NUMMER", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithJoin(" LEFT JOIN T_KLR_PROJEKT " & warenFirstFieldFreiTextAlias & " ON " & warenFirstFieldFreiTextAlias & ".ID = " & warenTableAlias & ".ID_T_KLR_PROJEKT").WithCaption(tmpTXT("1550") & " " & tmpTXT("721")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 16, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".LANG", "NULL")).
                DependsOn(warenFirstColumnID + 15).WithCaption(tmpTXT("1550")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        warenFirstFieldFreiTextAlias = warenTableAlias & "_T_KLR_BETRIEBSNR"
        builder.AddColumn(warenFirstColumnID + 17, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".NUMMER", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithJoin(" LEFT JOIN T_KLR_BETRIEBSNR " & warenFirstFieldFreiTextAlias & " ON " & warenFirstFieldFreiTextAlias & ".ID = " & warenTableAlias & ".ID_T_KLR_BETRIEBSNR").WithCaption(tmpTXT("1546") & " " & tmpTXT("721")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 18, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".LANG", "NULL")).
                DependsOn(warenFirstColumnID + 17).WithCaption(tmpTXT("1546")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 19, If(pAdrKatSichtbarkeit, warenTableAlias & "_T_MWST.KURZ", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithJoin(" LEFT JOIN T_MWST " & warenTableAlias & "_T_MWST ON " & warenTableAlias & "_T_MWST.ID = " & warenTableAlias & ".ID_T_MWST").WithCaption(tmpTXT("726")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()

        builder.AddColumn(warenFirstColumnID + 20, If(pAdrKatSichtbarkeit, warenTableAlias & ".RABATT", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithFormat("0.0").WithCaption(tmpTXT("757")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        ' Line total before discount, rounded once: 37.05 for the example above.
        builder.AddColumn(warenFirstColumnID + 21, If(pAdrKatSichtbarkeit, "ROUND(" & warenPreisEinhFormula & "*" & warenTableAlias & ".MENGE,2)", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithFormat("#,##0.00").WithAggregate("SUM").WithCaption(tmpTXT("1821")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 22, If(pAdrKatSichtbarkeit, warenTableAlias & ".DATUM_LEISTBRING", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT("758")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 23, If(pAdrKatSichtbarkeit, warenTableAlias & "_T_GEMARKUNG.GEMARKUNG", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithJoin(" LEFT JOIN T_GEMARKUNG " & warenTableAlias & "_T_GEMARKUNG ON " & warenTableAlias & "_T_GEMARKUNG.ID = " & warenTableAlias & ".ID_T_GEMARKUNG").WithCaption(tmpTXT("328")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        warenFirstFieldFreiTextAlias = warenTableAlias & "_T_QUASATOR"
        builder.AddColumn(warenFirstColumnID + 24, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".WO_KURZ", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithJoin(" LEFT JOIN T_QUASATOR " & warenFirstFieldFreiTextAlias & " ON " & warenFirstFieldFreiTextAlias & ".ID = " & warenTableAlias & ".ID_T_QUASATOR").WithCaption(tmpTXT("2806")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 25, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".WO_LANG", "NULL")).
                DependsOn(warenFirstColumnID + 24).WithCaption(tmpTXT("2807")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        warenFirstFieldFreiTextAlias = warenTableAlias & "_ADR_LIEFERANT"
        builder.AddColumn(warenFirstColumnID + 26, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".NUMMER", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithJoin(" LEFT JOIN ADR " & warenFirstFieldFreiTextAlias & " ON " & warenFirstFieldFreiTextAlias & ".ID = " & warenTableAlias & ".ID_ADR_LIEF").WithCaption(tmpTXT("1072") & " " & tmpTXT("721")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 27, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".KURZBEZEICHNUNG", "NULL")).
                DependsOn(warenFirstColumnID + 26).WithCaption(tmpTXT("1072")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()

        warenFirstFieldFreiTextAlias = warenTableAlias & "_T_KLR_KOSTENART"
        builder.AddColumn(warenFirstColumnID + 28, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".NUMMER", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithJoin(" LEFT JOIN T_KLR_KOSTENART " & warenFirstFieldFreiTextAlias & " ON " & warenFirstFieldFreiTextAlias & ".ID = " & warenTableAlias & ".ID_T_KLR_KOSTENART").WithCaption(tmpTXT("2492")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 29, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".LANG", "NULL")).
                DependsOn(warenFirstColumnID + 28).WithCaption(tmpTXT("2494")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        warenFirstFieldFreiTextAlias = warenTableAlias & "_T_KLR_ERLOSART"
        builder.AddColumn(warenFirstColumnID + 30, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".NUMMER", "NULL")).
                DependsOn(warenFirstColumnID + 0).WithJoin(" LEFT JOIN T_KLR_ERLOSART " & warenFirstFieldFreiTextAlias & " ON " & warenFirstFieldFreiTextAlias & ".ID = " & warenTableAlias & ".ID_T_KLR_ERLOSART").WithCaption(tmpTXT("1525") & " " & tmpTXT("721")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        builder.AddColumn(warenFirstColumnID + 31, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".LANG", "NULL")).
                DependsOn(warenFirstColumnID + 30).WithCaption(tmpTXT("1525")).WithCaptionGroup(pCapGroupREWVisibility).
                Build()
        warenFirstFieldFreiTextAlias = warenTableAlias & "_T_KLR_KOSTENTRAEGER"
        builder.AddColumn(warenFirstColumnID + 32, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".NUMMER", "NULL")).
                            DependsOn(warenFirstColumnID + 0).WithJoin(" LEFT JOIN T_KLR_KOSTENTRAEGER " & warenFirstFieldFreiTextAlias & " ON " & warenFirstFieldFreiTextAlias & ".ID = " & warenTableAlias & ".ID_T_KLR_KOSTENTRAEGER").WithCaption(tmpTXT("1528") & " " & tmpTXT("721")).WithCaptionGroup(pCapGroupREWVisibility).
                            Build()
        builder.AddColumn(warenFirstColumnID + 33, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".LANG", "NULL")).
                            DependsOn(warenFirstColumnID + 32).WithCaption(tmpTXT("1528")).WithCaptionGroup(pCapGroupREWVisibility).
                            Build()
        ' Weights are shown with four decimals; brutto, tara and netto are read as stored, not
        ' computed from each other.
        builder.AddColumn(warenFirstColumnID + 34, If(pAdrKatSichtbarkeit, warenTableAlias & ".GEWICHT_BRUTTO", "NULL")).
                                    DependsOn(warenFirstColumnID + 0).WithFormat("0.0000").WithCaption(tmpTXT("2682")).WithCaptionGroup(pCapGroupREWVisibility).
                                    Build()
        builder.AddColumn(warenFirstColumnID + 35, If(pAdrKatSichtbarkeit, warenTableAlias & ".GEWICHT_TARA", "NULL")).
                            DependsOn(warenFirstColumnID + 0).WithFormat("0.0000").WithCaption(tmpTXT("2683")).WithCaptionGroup(pCapGroupREWVisibility).
                            Build()
        builder.AddColumn(warenFirstColumnID + 36, If(pAdrKatSichtbarkeit, warenTableAlias & ".GEWICHT_NETTO", "NULL")).
                                    DependsOn(warenFirstColumnID + 0).WithFormat("0.0000").WithCaption(tmpTXT("2684")).WithCaptionGroup(pCapGroupREWVisibility).
                                    Build()
        builder.AddColumn(warenFirstColumnID + 37, If(pAdrKatSichtbarkeit, warenTableAlias & ".FREIDATUM1", "NULL")).
                                    DependsOn(warenFirstColumnID + 0).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT("759")).WithCaptionGroup(pCapGroupREWVisibility).
                                    Build()
        builder.AddColumn(warenFirstColumnID + 38, If(pAdrKatSichtbarkeit, warenTableAlias & ".FREIDATUM2", "NULL")).
                                    DependsOn(warenFirstColumnID + 0).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT("760")).WithCaptionGroup(pCapGroupREWVisibility).
                                    Build()
        builder.AddColumn(warenFirstColumnID + 39, If(pAdrKatSichtbarkeit, warenTableAlias & ".FREITEXT1", "NULL")).
                                    DependsOn(warenFirstColumnID + 0).WithCaption(tmpTXT("686")).WithCaptionGroup(pCapGroupREWVisibility).
                                    Build()
        builder.AddColumn(warenFirstColumnID + 40, If(pAdrKatSichtbarkeit, warenTableAlias & ".FREITEXT2", "NULL")).
                            DependsOn(warenFirstColumnID + 0).WithCaption(tmpTXT("687")).WithCaptionGroup(pCapGroupREWVisibility).
                            Build()
        builder.AddColumn(warenFirstColumnID + 41, If(pAdrKatSichtbarkeit, warenTableAlias & ".FREITEXT3", "NULL")).
                                    DependsOn(warenFirstColumnID + 0).WithCaption(tmpTXT("688")).WithCaptionGroup(pCapGroupREWVisibility).
                                    Build()
        builder.AddColumn(warenFirstColumnID + 42, If(pAdrKatSichtbarkeit, warenTableAlias & ".FREITEXT4", "NULL")).
                                    DependsOn(warenFirstColumnID + 0).WithCaption(tmpTXT("689")).WithCaptionGroup(pCapGroupREWVisibility).
                                    Build()
        builder.AddColumn(warenFirstColumnID + 43, If(pAdrKatSichtbarkeit, warenTableAlias & ".FREITEXT5", "NULL")).
                            DependsOn(warenFirstColumnID + 0).WithCaption(tmpTXT("690")).WithCaptionGroup(pCapGroupREWVisibility).
                            Build()
        builder.AddColumn(warenFirstColumnID + 44, If(pAdrKatSichtbarkeit, warenTableAlias & ".FREINUM1", "NULL")).
                            DependsOn(warenFirstColumnID + 0).WithFormat("0.00").WithCaption(tmpTXT("691")).WithCaptionGroup(pCapGroupREWVisibility).
                            Build()
        builder.AddColumn(warenFirstColumnID + 45, If(pAdrKatSichtbarkeit, warenTableAlias & ".FREINUM2", "NULL")).
                                    DependsOn(warenFirstColumnID + 0).WithFormat("0.00").WithCaption(tmpTXT("692")).WithCaptionGroup(pCapGroupREWVisibility).
                                    Build()
        builder.AddColumn(warenFirstColumnID + 46, If(pAdrKatSichtbarkeit, warenTableAlias & ".FREIBIT1", "NULL")).
                            DependsOn(warenFirstColumnID + 0).WithCaption(tmpTXT("1817")).WithCaptionGroup(pCapGroupREWVisibility).
                            Build()
        builder.AddColumn(warenFirstColumnID + 47, If(pAdrKatSichtbarkeit, warenTableAlias & ".FREIBIT2", "NULL")).
                            DependsOn(warenFirstColumnID + 0).WithCaption(tmpTXT("1818")).WithCaptionGroup(pCapGroupREWVisibility).
                            Build()
        builder.AddColumn(warenFirstColumnID + 48, If(pAdrKatSichtbarkeit, warenTableAlias & ".FREIBIT3", "NULL")).
                            DependsOn(warenFirstColumnID + 0).WithCaption(tmpTXT("1819")).WithCaptionGroup(pCapGroupREWVisibility).
                            Build()
        builder.AddColumn(warenFirstColumnID + 49, If(pAdrKatSichtbarkeit, warenTableAlias & ".FREIBIT4", "NULL")).
                            DependsOn(warenFirstColumnID + 0).WithCaption(tmpTXT("1820")).WithCaptionGroup(pCapGroupREWVisibility).
                            Build()
        ' Customer of the goods line, from its own ID_ADR_KU, which may differ from the invoice
        ' head's customer.
        warenFirstFieldFreiTextAlias = warenTableAlias & "_ADR_KUNDE"
        builder.AddColumn(warenFirstColumnID + 50, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".NUMMER", "NULL")).
          DependsOn(warenFirstColumnID + 0).WithJoin(" LEFT JOIN ADR " & warenFirstFieldFreiTextAlias & " ON " & warenFirstFieldFreiTextAlias & ".ID = " & warenTableAlias & ".ID_ADR_KU").WithCaption(tmpTXT("3536") & " " & tmpTXT("721")).WithCaptionGroup(pCapGroupREWVisibility).
          Build()
        builder.AddColumn(warenFirstColumnID + 51, If(pAdrKatSichtbarkeit, warenFirstFieldFreiTextAlias & ".KURZBEZEICHNUNG", "NULL")).
          DependsOn(warenFirstColumnID + 50).WithCaption(tmpTXT("3536")).WithCaptionGroup(pCapGroupREWVisibility).
          Build()
      End If


      ' Ownership and membership types exist only for categories flagged IST_WALDBESITZER; for
      ' other categories the IDs pFieldID + 133 and + 134 stay unregistered. Both read the _ADR_WB
      ' alias joined by the address join column.
      If CBool(rahmenTable.Rows(i).Item("IST_WALDBESITZER")) Then
        builder.AddColumn(pFieldID + 133, If(pAdrKatSichtbarkeit, tableDataAlias & "_T_EIGENTUMSART_WB.KURZ", "NULL")).
          DependsOn(pHiddenColIDAdr).WithJoin(" LEFT JOIN T_EIGENTUMSART " & tableDataAlias & "_T_EIGENTUMSART_WB ON " & tableDataAlias & "_T_EIGENTUMSART_WB.ID = " & tableDataAlias & "_ADR_WB.ID_T_EIGENTUMSART").WithCaption(tmpTXT("309")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
          Build()
        builder.AddColumn(pFieldID + 134, If(pAdrKatSichtbarkeit, tableDataAlias & "_T_MITGLIEDSART_WB.KURZ", "NULL")).
          DependsOn(pHiddenColIDAdr).WithJoin(" LEFT JOIN T_MITGLIEDSART " & tableDataAlias & "_T_MITGLIEDSART_WB ON " & tableDataAlias & "_T_MITGLIEDSART_WB.ID = " & tableDataAlias & "_ADR_WB.ID_T_MITGLIEDSART").WithCaption(tmpTXT("307")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
          Build()
      End If


      ' The address referenced by ADR_WB.ID_ADR_WBFBG, joined under the _WBFBG alias; its short
      ' name column depends on this number column.
      builder.AddColumn(pFieldID + 135, If(pAdrKatSichtbarkeit, tableDataAlias & "_WBFBG.NUMMER", "NULL")).
        DependsOn(pHiddenColIDAdr).WithJoin(" LEFT JOIN ADR " & tableDataAlias & "_WBFBG ON " & tableDataAlias & "_WBFBG.ID = " & tableDataAlias & "_ADR_WB.ID_ADR_WBFBG").WithCaption(tmpTXT("44") & " " & tmpTXT("721")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(pFieldID + 136, If(pAdrKatSichtbarkeit, tableDataAlias & "_WBFBG.KURZBEZEICHNUNG", "NULL")).
        DependsOn(pFieldID + 135).WithCaption(tmpTXT("44")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()

      ' Yes or no from IST_KLEINMENGEN on the invoice customer's address, with the same 1-only
      ' rule as the logistics flag.
      builder.AddColumn(pFieldID + 137, If(pAdrKatSichtbarkeit, "(CASE WHEN " & tableDataAlias & "_ADR.IST_KLEINMENGEN=1 THEN '" & pL_JA & "' ELSE '" & pL_NEIN & "' END)", "NULL")).
        DependsOn(pHiddenColIDAdr).WithCaption(tmpTXT("110")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()

      ' Address free fields occupy pFieldID + 138 to pFieldID + 182. The first of them joins
      ' ADR_FREE through the invoice customer's address, and all others depend on it.
      Dim adrFreeFirstColumnID As Int32 = pFieldID + 138
      Dim adrFreeAlias As String = tableDataAlias & "_ADR_FREE"
      builder.AddColumn(adrFreeFirstColumnID + 0, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREIDATUM1", "NULL")).
        DependsOn(pHiddenColIDAdr).WithJoin(" LEFT JOIN ADR_FREE " & adrFreeAlias & " ON " & adrFreeAlias & ".ID_ADR = " & tableDataAlias & "_ADR.ID").WithFormat("dd.MM.yyyy").WithCaption(tmpTXT("1342")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 1, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREIDATUM2", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT("1343")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 2, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREIDATUM3", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT("1344")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 3, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREIDATUM4", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT("1345")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 4, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREIDATUM5", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithFormat("dd.MM.yyyy").WithCaption(tmpTXT("1346")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()

      ' FREINUM1 to FREINUM5 are shown as whole numbers, FREINUM6 to FREINUM10 with four decimals.
      builder.AddColumn(adrFreeFirstColumnID + 5, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREINUM1", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithFormat("0").WithCaption(tmpTXT("1347")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 6, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREINUM2", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithFormat("0").WithCaption(tmpTXT("1348")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 7, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREINUM3", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithFormat("0").WithCaption(tmpTXT("1349")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 8, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREINUM4", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithFormat("0").WithCaption(tmpTXT("1350")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 9, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREINUM5", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithFormat("0").WithCaption(tmpTXT("1351")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()

      builder.AddColumn(adrFreeFirstColumnID + 10, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREINUM6", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithFormat("0.0000").WithCaption(tmpTXT("1352")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 11, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREINUM7", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithFormat("0.0000").WithCaption(tmpTXT("1353")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 12, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREINUM8", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithFormat("0.0000").WithCaption(tmpTXT("1354")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 13, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREINUM9", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithFormat("0.0000").WithCaption(tmpTXT("1355")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 14, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREINUM10", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithFormat("0.0000").WithCaption(tmpTXT("1356")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()

      builder.AddColumn(adrFreeFirstColumnID + 15, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREITEXT1", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1357")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 16, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREITEXT2", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1358")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 17, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREITEXT3", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1359")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 18, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREITEXT4", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1360")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 19, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREITEXT5", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1361")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()

      ' Free bits are shown as localized yes or no, where only 1 counts as yes.
      builder.AddColumn(adrFreeFirstColumnID + 20, If(pAdrKatSichtbarkeit, "(CASE WHEN " & adrFreeAlias & ".FREIBIT1=1 THEN '" & pL_JA & "' ELSE '" & pL_NEIN & "' END)", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1362")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 21, If(pAdrKatSichtbarkeit, "(CASE WHEN " & adrFreeAlias & ".FREIBIT2=1 THEN '" & pL_JA & "' ELSE '" & pL_NEIN & "' END)", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1363")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 22, If(pAdrKatSichtbarkeit, "(CASE WHEN " & adrFreeAlias & ".FREIBIT3=1 THEN '" & pL_JA & "' ELSE '" & pL_NEIN & "' END)", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1364")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 23, If(pAdrKatSichtbarkeit, "(CASE WHEN " & adrFreeAlias & ".FREIBIT4=1 THEN '" & pL_JA & "' ELSE '" & pL_NEIN & "' END)", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1365")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 24, If(pAdrKatSichtbarkeit, "(CASE WHEN " & adrFreeAlias & ".FREIBIT5=1 THEN '" & pL_JA & "' ELSE '" & pL_NEIN & "' END)", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1366")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()

      builder.AddColumn(adrFreeFirstColumnID + 25, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREITEXT6", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1367")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 26, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREITEXT7", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1368")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 27, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREITEXT8", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1369")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 28, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREITEXT9", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1370")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 29, If(pAdrKatSichtbarkeit, adrFreeAlias & ".FREITEXT10", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithCaption(tmpTXT("1371")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()


      ' Five T_RELTABLE references of the address free fields, each with KURZ, LANG and
      ' BESCHREIBUNG, three IDs per reference from adrFreeFirstColumnID + 30 up to + 44.
      Dim adrFreeTableRelAlias As String = tableDataAlias & "_ADR_RELTABLE1"
      builder.AddColumn(adrFreeFirstColumnID + 30, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".KURZ", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithJoin(" LEFT JOIN T_RELTABLE " & adrFreeTableRelAlias & " ON " & adrFreeTableRelAlias & ".ID = " & adrFreeAlias & ".ID_T_RELTABLE1").WithCaption(tmpTXT("2798") & " " & tmpTXT("1070")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 31, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".LANG", "NULL")).
        DependsOn(adrFreeFirstColumnID + 30).WithCaption(tmpTXT("2798") & " " & tmpTXT("1071")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 32, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".BESCHREIBUNG", "NULL")).
        DependsOn(adrFreeFirstColumnID + 30).WithCaption(tmpTXT("2798") & " " & tmpTXT("2768")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      adrFreeTableRelAlias = tableDataAlias & "_ADR_RELTABLE2"
      builder.AddColumn(adrFreeFirstColumnID + 33, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".KURZ", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithJoin(" LEFT JOIN T_RELTABLE " & adrFreeTableRelAlias & " ON " & adrFreeTableRelAlias & ".ID = " & adrFreeAlias & ".ID_T_RELTABLE2").WithCaption(tmpTXT("2799") & " " & tmpTXT("1070")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 34, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".LANG", "NULL")).
        DependsOn(adrFreeFirstColumnID + 33).WithCaption(tmpTXT("2799") & " " & tmpTXT("1071")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 35, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".BESCHREIBUNG", "NULL")).
        DependsOn(adrFreeFirstColumnID + 33).WithCaption(tmpTXT("2799") & " " & tmpTXT("2768")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      adrFreeTableRelAlias = tableDataAlias & "_ADR_RELTABLE3"
      builder.AddColumn(adrFreeFirstColumnID + 36, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".KURZ", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithJoin(" LEFT JOIN T_RELTABLE " & adrFreeTableRelAlias & " ON " & adrFreeTableRelAlias & ".ID = " & adrFreeAlias & ".ID_T_RELTABLE3").WithCaption(tmpTXT("2800") & " " & tmpTXT("1070")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 37, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".LANG", "NULL")).
        DependsOn(adrFreeFirstColumnID + 36).WithCaption(tmpTXT("2800") & " " & tmpTXT("1071")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 38, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".BESCHREIBUNG", "NULL")).
        DependsOn(adrFreeFirstColumnID + 36).WithCaption(tmpTXT("2800") & " " & tmpTXT("2768")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      adrFreeTableRelAlias = tableDataAlias & "_ADR_RELTABLE4"
      builder.AddColumn(adrFreeFirstColumnID + 39, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".KURZ", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithJoin(" LEFT JOIN T_RELTABLE " & adrFreeTableRelAlias & " ON " & adrFreeTableRelAlias & ".ID = " & adrFreeAlias & ".ID_T_RELTABLE4").WithCaption(tmpTXT("2801") & " " & tmpTXT("1070")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 40, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".LANG", "NULL")).
        DependsOn(adrFreeFirstColumnID + 39).WithCaption(tmpTXT("2801") & " " & tmpTXT("1071")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 41, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".BESCHREIBUNG", "NULL")).
        DependsOn(adrFreeFirstColumnID + 39).WithCaption(tmpTXT("2801") & " " & tmpTXT("2768")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      adrFreeTableRelAlias = tableDataAlias & "_ADR_RELTABLE5"
      builder.AddColumn(adrFreeFirstColumnID + 42, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".KURZ", "NULL")).
        DependsOn(adrFreeFirstColumnID + 0).WithJoin(" LEFT JOIN T_RELTABLE " & adrFreeTableRelAlias & " ON " & adrFreeTableRelAlias & ".ID = " & adrFreeAlias & ".ID_T_RELTABLE5").WithCaption(tmpTXT("2802") & " " & tmpTXT("1070")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 43, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".LANG", "NULL")).
        DependsOn(adrFreeFirstColumnID + 42).WithCaption(tmpTXT("2802") & " " & tmpTXT("1071")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()
      builder.AddColumn(adrFreeFirstColumnID + 44, If(pAdrKatSichtbarkeit, adrFreeTableRelAlias & ".BESCHREIBUNG", "NULL")).
        DependsOn(adrFreeFirstColumnID + 42).WithCaption(tmpTXT("2802") & " " & tmpTXT("2768")).WithCaptionGroup(pCapGroupREADR).VisibleWhen(nodeTagTypesADR(pAdrKatTypRechHolz)).
        Build()


      ' First payment date of the invoice: the earliest DATUM_ZAHL among payments that have a date
      ' and a non-zero amount, or NULL when there is none.
      builder.AddColumn(pFieldID + 183, If(pAdrKatSichtbarkeit, tableDataAlias & "_DZ.DATUM_ZAHL", "NULL")).
        DependsOn(pHiddenColID).WithJoin(" LEFT JOIN (SELECT ID_RECH_KOPF,MIN(DATUM_ZAHL) DATUM_ZAHL FROM RECH_ZAHLUNG WHERE DATUM_ZAHL IS NOT NULL AND BETRAG <> 0 GROUP BY ID_RECH_KOPF) " & tableDataAlias & "_DZ ON " & tableDataAlias & "_DZ.ID_RECH_KOPF = " & tableDataAlias & ".ID").WithFormat("dd.MM.yyyy").WithCaption(pAdrKatLang & "-" & tmpTXT("4160")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
        Build()

    Next

    ' Signed revenue over all categories, built from the terms assembled in the loop. Unlike the
    ' per-category columns it has one switch only: when the user may not see outgoing-invoice data
    ' the whole total is NULL, including the share of categories that are not outgoing.
    builder.AddColumn(500012, If(pAllowAusgangRechData, pKalkAusschliessenColExp, "NULL")).
      DependsOn(pHiddenColID).WithFormat("0.00").WithAggregate("SUM").WithCaption(tmpTXT("1836")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
      Build()
    ' The same signed total per solid cubic metre, NULL when the cubature sum is 0. When the query
    ' is not grouped, CustomResolver_RemoveSum turns both SUMs into plain parentheses, giving the
    ' row's own ratio.
    builder.AddColumn(500013, If(pAllowAusgangRechData, "CASE WHEN SUM(HAB.KUBATUR) = 0 THEN NULL ELSE SUM(" & pKalkAusschliessenColExp & ")/SUM(HAB.KUBATUR) END", "NULL")).
      DependsOn(pHiddenColID).WithFormat("0.00").WithAggregate("DELKUB").WithCaption(tmpTXT("1981")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).WithCustomSQLResolver(CustomResolver_RemoveSum()).
      Build()


    ' Per HAB, sums over all its HAB_RECH_DATA rows: sign times quantity times price. The sign is
    ' 0 for categories excluded from calculation, +1 for outgoing, -1 otherwise. PREIS uses the
    ' unit price alone, while PREIS_ABSCHLAG adds deduction and discount. With KUBATUR 10 in FM,
    ' an outgoing row at 50 - 2 - 1 gives +470 and an incoming row at 20 gives -200, so
    ' PREIS_ABSCHLAG is 270. The unit falls back to HAB's, and a unit matching no flag or HAB's
    ' own unit contributes NULL, which SUM skips.
    Dim pJoinExpressionRechErlos As String = " LEFT JOIN (SELECT HAB.ID,SUM((CASE WHEN T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN = 1 THEN 0 WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG=1 THEN 1 ELSE -1 END)*(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR WHEN T_ME.RM=1 THEN HAB.MENGE_RM WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)*HAB_RECH_DATA.PREIS_EINH) PREIS,SUM((CASE WHEN T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN = 1 THEN 0 WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG=1 THEN 1 ELSE -1 END)*(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR WHEN T_ME.RM=1 THEN HAB.MENGE_RM WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)*(ISNULL(HAB_RECH_DATA.PREIS_EINH,0) + ISNULL(HAB_RECH_DATA.PREIS_EINH_ABSCHLAG,0) + ISNULL(HAB_RECH_DATA.PREIS_EINH_SKONTO,0))) PREIS_ABSCHLAG FROM HAB INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB=HAB.ID INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN T_ME ON T_ME.ID = ISNULL(HAB_RECH_DATA.ID_T_ME,HAB.ID_T_ME) GROUP BY HAB.ID) ERLOS ON ERLOS.ID = HAB.ID"

    ' When outgoing-invoice data is not allowed the expression still names ERLOS.PREIS_ABSCHLAG
    ' but the CASE always yields NULL.
    builder.AddColumn(500183, If(pAllowAusgangRechData, "ERLOS.PREIS_ABSCHLAG", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG END")).
    DependsOn(pHiddenColID).WithJoin(pJoinExpressionRechErlos).WithFormat("0.00").WithAggregate("SUM").WithCaption(tmpTXT("3464")).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
      Build()

    ' Per HAB the value is PREIS_ABSCHLAG divided by KUBATUR, 270 / 10 = 27 in the example above.
    ' When grouped, the resolver replaces the summed row ratios with the ratio of sums: two rows
    ' of 270 per 10 and 330 per 30 give 600 / 40 = 15, not 27 + 11 = 38.
    builder.AddColumn(500184, If(pAllowAusgangRechData, "CASE WHEN ISNULL(HAB.KUBATUR,0) = 0 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.KUBATUR END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.KUBATUR END")).
    DependsOn(500183).WithFormat("0.00").WithAggregate("SUM").WithCaption(String.Format("{0}", tmpTXT("3535"))).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).WithCustomSQLResolver(CustomResolver_RechErlosAschlag("ERLOS.PREIS_ABSCHLAG", pAllowAusgangRechData)).
      Build()

    ' Same sums as ERLOS, but each row is divided by its exchange rate KURS, with a NULL or 0 rate
    ' treated as 1. With KURS 1.25 the row worth 470 counts as 376.
    Dim pJoinExpressionRechErlosKurs As String = " LEFT JOIN (SELECT HAB.ID,SUM((CASE WHEN T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN = 1 THEN 0 WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG=1 THEN 1 ELSE -1 END)*(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR WHEN T_ME.RM=1 THEN HAB.MENGE_RM WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)*HAB_RECH_DATA.PREIS_EINH/CASE WHEN ISNULL(HAB_RECH_DATA.KURS,0) = 0 THEN 1 ELSE HAB_RECH_DATA.KURS END) PREIS,SUM((CASE WHEN T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN = 1 THEN 0 WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG=1 THEN 1 ELSE -1 END)*(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR WHEN T_ME.RM=1 THEN HAB.MENGE_RM WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)*(ISNULL(HAB_RECH_DATA.PREIS_EINH,0) + ISNULL(HAB_RECH_DATA.PREIS_EINH_ABSCHLAG,0) + ISNULL(HAB_RECH_DATA.PREIS_EINH_SKONTO,0))/CASE WHEN ISNULL(HAB_RECH_DATA.KURS,0) = 0 THEN 1 ELSE HAB_RECH_DATA.KURS END) PREIS_ABSCHLAG FROM HAB INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB=HAB.ID INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN T_ME ON T_ME.ID = ISNULL(HAB_RECH_DATA.ID_T_ME,HAB.ID_T_ME) GROUP BY HAB.ID) ERLOS_KURS ON ERLOS_KURS.ID = HAB.ID"

    ' Rate-adjusted counterpart of 500183, with the comparison-currency suffix in its caption.
    builder.AddColumn(500185, If(pAllowAusgangRechData, "ERLOS_KURS.PREIS_ABSCHLAG", "CASE WHEN 1=1 THEN NULL ELSE ERLOS_KURS.PREIS_ABSCHLAG END")).
    DependsOn(pHiddenColID).WithJoin(pJoinExpressionRechErlosKurs).WithFormat("0.00").WithAggregate("SUM").WithCaption(String.Format("{0} {1}", tmpTXT("3464"), pMassePreisInVergleichVon)).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).
      Build()

    ' Rate-adjusted counterpart of 500184, using the same ratio-of-sums resolver on
    ' ERLOS_KURS.PREIS_ABSCHLAG.
    builder.AddColumn(500186, If(pAllowAusgangRechData, "CASE WHEN ISNULL(HAB.KUBATUR,0) = 0 THEN NULL ELSE ERLOS_KURS.PREIS_ABSCHLAG/HAB.KUBATUR END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS_KURS.PREIS_ABSCHLAG/HAB.KUBATUR END")).
    DependsOn(500185).WithFormat("0.00").WithAggregate("SUM").WithCaption(String.Format("{0} {1}", tmpTXT("3535"), pMassePreisInVergleichVon)).WithCaptionGroup(C_Gen_Groups.GrUni_RechnungKopf).WithCustomSQLResolver(CustomResolver_RechErlosAschlag("ERLOS_KURS.PREIS_ABSCHLAG", pAllowAusgangRechData)).
      Build()

  End Sub


  ''' <summary>
  ''' Adds the customer-comparison columns for each category on HAB rows: customer, prices, revenue
  ''' with sign, per-unit figures with and without exchange rate, currency, rate, per-quantity
  ''' prices and e-mail addresses. Each category gets a hidden HAB_RECH_DATA join column at pFieldID
  ''' + 999 and visible columns at offsets 0 to 25. All columns share a caption group that is hidden
  ''' for the node tag RECH_HW.
  ''' </summary>
  Friend Shared Sub LoadAlHab(ByVal builder As ModuleBuilder, ByVal dependOnRelHabId As Integer)

    ' Every caption key read below, including the six quantity keys in pMengenColumns, has to be
    ' in this list.
    Dim tmpTXT As Collection = C_GenLocalizer.LoadColString(0, "100,728,724,723,725,729,726,1836,1981,1835,2271,3462,3463,3464,1000,2483,1794,3312,3973,4123,4124,4125,4126,4127,4128,5173", "")

    Dim groupKundenVergleich As StringsColumn = StringsColumn.Group("2295")

    ' The caption group is shown for every node tag except RECH_HW.
    Dim nodeTagTypes As Func(Of String, Boolean) = Function(tag As String) tag <> "RECH_HW"
    Dim groupKundenVergleichMitRechung As StringsColumn = groupKundenVergleich.VisibleWhen(nodeTagTypes)

    Dim pMassePreisInVergleichVon As String = tmpTXT("5173")

    ' Same category filter and order as the other Load methods; an empty result adds no columns.
    Dim rahmenTable As DataTable = DALLgen.C_Data.Table("SELECT ID,ISNULL(LANG,KURZ) AS LANG,TYP,ISNULL(IST_AUSGANGSRECHNUNG,0) IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS  WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
    For i As Integer = 0 To rahmenTable.Rows.Count - 1

      Dim pAdrKatSichtbarkeit As Boolean = True
      If rahmenTable.Rows(i).Item("IST_AUSGANGSRECHNUNG") = True Then
        ' Unlike the other Load methods, the user flag is queried again for each outgoing-invoice
        ' category, one query per such category.
        pAdrKatSichtbarkeit = AllowAusgangRechData()
      End If

      Dim pAdrKatId As Integer = rahmenTable.Rows(i).Item("ID")
      Dim pAdrKatLang As String = rahmenTable.Rows(i).Item("LANG")
      Dim pAdrKatTyp As String = rahmenTable.Rows(i).Item("TYP")

      ' All aliases derive from TYP with the HRD_ prefix, e.g. HRD_KU, HRD_KU_ADR, HRD_KU_MM;
      ' categories therefore need distinct TYP values to get distinct aliases.
      Dim ardTableDataAlias As String = "HRD_" & pAdrKatTyp
      Dim ardTableADRAlias As String = "HRD_" & pAdrKatTyp & "_ADR"
      Dim habGrAlias As String = "HRD_" & pAdrKatTyp & "_GR"
      Dim ardTableVertragAlias As String = "HRD_" & pAdrKatTyp & "_VERTRAG"
      Dim pMEAlias As String = "HRD_" & pAdrKatTyp & "_ME"
      Dim mwstAlias As String = "HRD_" & pAdrKatTyp & "_MWST"
      Dim pWaehrungAlias As String = "HRD_" & pAdrKatTyp & "_WAEHRUNG"
      Dim pMmAlias As String = "HRD_" & pAdrKatTyp & "_MM"

      ' Restricts HAB_RECH_DATA to this category in the ON clause, so HAB rows without data for it
      ' are kept with NULL values.
      Dim pHabRechDataJoinExpression As String = String.Format(" LEFT JOIN HAB_RECH_DATA {0} ON {1}.ID_T_KAT_ADRESS = {2} AND {3}.ID_HAB = HAB.ID", ardTableDataAlias, ardTableDataAlias, pAdrKatId, ardTableDataAlias)

      ' Category 3 gets pFieldID 103000, the join column 103999 and the customer column 103000.
      Dim pFieldID As Integer = alHAB_ColumnID + (pAdrKatId * alAdrKat_FieldCount)
      Dim pHiddenColumnId As Integer = pFieldID + 999
      Dim pHiddenHabColumnId As Integer = pFieldID + 0

      ' Picks the HAB quantity that matches the effective unit, checking the flags FM, RM, ATTO,
      ' SRM, MWH, TRANSP and LUTRO in that order; a unit equal to HAB's own unit falls back to
      ' HAB.MENGE, and anything else yields NULL. It reads the _MM alias, so every column that
      ' uses it also needs pJoinExpressionRahmenME.
      Dim pMengeInFormula As String = String.Format("(CASE WHEN {0}.FM=1 THEN HAB.KUBATUR WHEN {1}.RM=1 THEN HAB.MENGE_RM ", pMmAlias, pMmAlias) &
              String.Format("WHEN {0}.ATTO=1 THEN HAB.MENGE_ATTO WHEN {1}.SRM=1 THEN HAB.MENGE_SRM ", pMmAlias, pMmAlias) &
              String.Format("WHEN {0}.MWH=1 THEN HAB.MENGE_MWH WHEN {1}.TRANSP=1 THEN HAB.MENGE_TRANSP ", pMmAlias, pMmAlias) &
              String.Format("WHEN {0}.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN {1}.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)", pMmAlias, pMmAlias)


      ' Sign prefix: empty for outgoing-invoice categories and -1* for the rest. An incoming row
      ' with 10 m³ at 20 becomes -1*10*20 = -200.
      Dim minusAusgangsRechnungRahmen As String = If(CBool(rahmenTable.Rows(i).Item("IST_AUSGANGSRECHNUNG")), "", "-1*")

      ' The effective unit takes the data row's unit and falls back to HAB's unit. Because each
      ' column using pMengeInFormula can be selected alone, the join is attached to each of them.
      Dim pJoinExpressionRahmenME As String = String.Format(" LEFT JOIN T_ME {0} ON {1}.ID = ISNULL({2}.ID_T_ME,HAB.ID_T_ME)", pMmAlias, pMmAlias, ardTableDataAlias)

      ' Join-only column; the visible columns reference the HRD_<TYP> alias and depend on this ID
      ' so the join is present.
      builder.AddColumn(pHiddenColumnId, "").
        DependsOn(dependOnRelHabId).
        WithJoin(pHabRechDataJoinExpression).
        Build()

      ' The customer short name column also owns the ADR join, so the customer number and both
      ' e-mail columns depend on pHiddenHabColumnId rather than on the hidden join column.
      builder.AddColumn(pHiddenHabColumnId, If(pAdrKatSichtbarkeit, ardTableADRAlias & ".KURZBEZEICHNUNG", "NULL")).WithCaption(pAdrKatLang & "-" & tmpTXT("728")).
        DependsOn(pHiddenColumnId).WithJoin(" LEFT JOIN ADR " & ardTableADRAlias & " ON " & ardTableADRAlias & ".ID = " & ardTableDataAlias & ".ID_ADR").WithCaptionGroup(groupKundenVergleichMitRechung).
        Build()

      builder.AddColumn(pFieldID + 1, If(pAdrKatSichtbarkeit, ardTableDataAlias & ".PREIS_EINH", "NULL")).
        WithFormat("0.00").WithCaption(pAdrKatLang & "-" & tmpTXT("724")).
        DependsOn(pHiddenColumnId).WithCaptionGroup(groupKundenVergleichMitRechung).
        Build()

      builder.AddColumn(pFieldID + 2, If(pAdrKatSichtbarkeit, ardTableVertragAlias & ".NUMMER", "NULL")).WithCaption(pAdrKatLang & "-" & tmpTXT("729")).
        DependsOn(pHiddenColumnId).WithJoin(" LEFT JOIN VERTRAG_KOPF " & ardTableVertragAlias & " ON " & ardTableVertragAlias & ".ID = " & ardTableDataAlias & ".ID_VERTRAG_KOPF").WithCaptionGroup(groupKundenVergleichMitRechung).Build()

      ' Display unit from the data row only, joined as _ME without fallback. The quantity formula
      ' uses the separate _MM alias, which falls back to HAB's unit, so a row without its own unit
      ' shows no unit here but still gets a quantity.
      builder.AddColumn(pFieldID + 3, If(pAdrKatSichtbarkeit, pMEAlias & ".KURZ", "NULL")).WithCaption(pAdrKatLang & "-" & tmpTXT("723")).
        DependsOn(pHiddenColumnId).WithJoin(" LEFT JOIN T_ME " & pMEAlias & " ON " & pMEAlias & ".ID = " & ardTableDataAlias & ".ID_T_ME").WithCaptionGroup(groupKundenVergleichMitRechung).
        Build()

      builder.AddColumn(pFieldID + 4, If(pAdrKatSichtbarkeit, mwstAlias & ".KURZ", "NULL")).WithCaption(pAdrKatLang & "-" & tmpTXT("726")).
      DependsOn(pHiddenColumnId).WithJoin(" LEFT JOIN T_MWST " & mwstAlias & " ON " & mwstAlias & ".ID = " & ardTableDataAlias & ".ID_T_MWST").WithCaptionGroup(groupKundenVergleichMitRechung).
        Build()


      ' Signed revenue of the category per HAB: quantity in the effective unit times unit price.
      ' With 10 m³ at 50 an outgoing category gives 500 and an incoming one -500.
      builder.AddColumn(pFieldID + 5, If(pAdrKatSichtbarkeit, minusAusgangsRechnungRahmen & pMengeInFormula & "*" & ardTableDataAlias & ".PREIS_EINH", "NULL")).
      DependsOn(pHiddenColumnId).
      WithFormat("0.00").WithAggregate("SUM").WithCaption(pAdrKatLang & "-" & tmpTXT("725")).WithCaptionGroup(groupKundenVergleichMitRechung).
      WithJoin(pJoinExpressionRahmenME).
      Build()

      ' Revenue per solid cubic metre as a ratio of sums, NULL when the cubature sum is 0.
      ' CustomResolver_IgnoreAgregate keeps it out of GROUP BY but leaves its SUMs in place.
      builder.AddColumn(pFieldID + 6, If(pAdrKatSichtbarkeit, "CASE WHEN SUM(HAB.KUBATUR) = 0 THEN NULL ELSE SUM(" & minusAusgangsRechnungRahmen & pMengeInFormula & "*" & ardTableDataAlias & ".PREIS_EINH)" & String.Format("/SUM(HAB.KUBATUR) END"), "NULL")).
      DependsOn(pHiddenColumnId).
      WithFormat("0.00").WithAggregate("SUM").WithCaption(pAdrKatLang & "-" & tmpTXT("1835")).WithCaptionGroup(groupKundenVergleichMitRechung).
      WithJoin(pJoinExpressionRahmenME).WithCustomSQLResolver(CustomResolver_IgnoreAgregate()).
        Build()


      ' Unit price including deduction and discount, with each missing part counted as 0; 50, -2
      ' and NULL give 48.
      builder.AddColumn(pFieldID + 7, If(pAdrKatSichtbarkeit, "ISNULL(" & ardTableDataAlias & ".PREIS_EINH,0) + ISNULL(" & ardTableDataAlias & ".PREIS_EINH_ABSCHLAG,0) + ISNULL(" & ardTableDataAlias & ".PREIS_EINH_SKONTO,0)", "NULL")).
      DependsOn(pHiddenColumnId).
      WithFormat("0.00").WithCaption(pAdrKatLang & "-" & tmpTXT("3462")).WithCaptionGroup(groupKundenVergleichMitRechung).
        Build()


      ' Signed revenue using that combined price; 10 m³ at 48 gives 480 for an outgoing category.
      Dim pCsgFormulaLuK = minusAusgangsRechnungRahmen & pMengeInFormula & "*(ISNULL(" & ardTableDataAlias & ".PREIS_EINH,0) + ISNULL(" & ardTableDataAlias & ".PREIS_EINH_ABSCHLAG,0) + ISNULL(" & ardTableDataAlias & ".PREIS_EINH_SKONTO,0))"
      builder.AddColumn(pFieldID + 8, If(pAdrKatSichtbarkeit, pCsgFormulaLuK, "NULL")).
      DependsOn(pHiddenColumnId).
      WithFormat("0.00").WithAggregate("SUM").WithCaption(pAdrKatLang & "-" & tmpTXT("3463")).WithCaptionGroup(groupKundenVergleichMitRechung).
      WithJoin(pJoinExpressionRahmenME).
        Build()


      builder.AddColumn(pFieldID + 9, If(pAdrKatSichtbarkeit, ardTableADRAlias & ".NUMMER", "NULL")).WithCaption(pAdrKatLang & "-" & tmpTXT("728") & " " & tmpTXT("2483")).
      DependsOn(pHiddenHabColumnId).WithCaptionGroup(groupKundenVergleichMitRechung).
        Build()
      ' Lists the customer's address groups as one text: FOR XML PATH joins ", KURZ" parts, and
      ' STUFF drops the first two characters. Groups A and B give ", A, B", which becomes "A, B".
      builder.AddColumn(pFieldID + 10, If(pAdrKatSichtbarkeit, habGrAlias & ".GR", "NULL")).WithCaption(pAdrKatLang & "-" & tmpTXT("728") & " " & tmpTXT("1794")).
      DependsOn(pHiddenColumnId).WithJoin(" LEFT JOIN (SELECT ADR.ID, STUFF((SELECT ', ' + LTRIM(RTRIM(T_GR_ADRESS.KURZ)) FROM ADR_GR INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS" &
                                        " WHERE ADR_GR.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') GR FROM ADR) " & habGrAlias & " ON " & habGrAlias & ".ID = " & ardTableDataAlias & ".ID_ADR").WithCaptionGroup(groupKundenVergleichMitRechung).
        Build()

      ' Revenue per solid cubic metre in the comparison currency: each row's amount is divided by
      ' its rate, with NULL or 0 treated as 1, before summing. 500 at rate 1.25 counts as 400.
      builder.AddColumn(pFieldID + 11, If(pAdrKatSichtbarkeit, "CASE WHEN SUM(HAB.KUBATUR) = 0 THEN NULL ELSE SUM(" & minusAusgangsRechnungRahmen & String.Format("{0}*{1}.PREIS_EINH/CASE WHEN ISNULL({2}.KURS,0)=0 THEN 1 ELSE {3}.KURS END)", pMengeInFormula, ardTableDataAlias, ardTableDataAlias, ardTableDataAlias) & "/SUM(HAB.KUBATUR) END", "NULL")).
      WithFormat("0.00").WithAggregate("SUM").WithCaption(String.Format("{0}-{1} {2}", pAdrKatLang, tmpTXT("1835"), pMassePreisInVergleichVon)).
        DependsOn(pHiddenColumnId).
        WithJoin(pJoinExpressionRahmenME).WithCaptionGroup(groupKundenVergleichMitRechung).
        WithCustomSQLResolver(CustomResolver_IgnoreAgregate()).
        Build()

      ' Signed revenue in the comparison currency, per HAB; same rate rule as +11.
      builder.AddColumn(pFieldID + 12, If(pAdrKatSichtbarkeit, minusAusgangsRechnungRahmen & String.Format("{0}*{1}.PREIS_EINH/CASE WHEN ISNULL({2}.KURS,0)=0 THEN 1 ELSE {3}.KURS END", pMengeInFormula, ardTableDataAlias, ardTableDataAlias, ardTableDataAlias), "NULL")).
      WithFormat("0.00").WithAggregate("SUM").WithCaption(String.Format("{0}-{1} {2}", pAdrKatLang, tmpTXT("725"), pMassePreisInVergleichVon)).
        DependsOn(pHiddenColumnId).
        WithJoin(pJoinExpressionRahmenME).WithCaptionGroup(groupKundenVergleichMitRechung).
        Build()

      ' Signed revenue with deduction and discount in the comparison currency; 480 at rate 1.25
      ' gives 384.
      builder.AddColumn(pFieldID + 13, If(pAdrKatSichtbarkeit, minusAusgangsRechnungRahmen & String.Format("{0}*(ISNULL({1}.PREIS_EINH,0) + ISNULL({2}.PREIS_EINH_ABSCHLAG,0) + ISNULL({3}.PREIS_EINH_SKONTO,0))/CASE WHEN ISNULL({4}.KURS,0)=0 THEN 1 ELSE {5}.KURS END", pMengeInFormula, ardTableDataAlias, ardTableDataAlias, ardTableDataAlias, ardTableDataAlias, ardTableDataAlias), "NULL")).
      WithFormat("0.00").WithAggregate("SUM").WithCaption(String.Format("{0}-{1} {2}", pAdrKatLang, tmpTXT("3463"), pMassePreisInVergleichVon)).
        DependsOn(pHiddenColumnId).
        WithJoin(pJoinExpressionRahmenME).WithCaptionGroup(groupKundenVergleichMitRechung).
        Build()

      ' Unit price divided by the rate, or the unit price itself when the rate is NULL or 0.
      builder.AddColumn(pFieldID + 14, If(pAdrKatSichtbarkeit, ardTableDataAlias & ".PREIS_EINH/CASE WHEN ISNULL(" & ardTableDataAlias & ".KURS,0)=0 THEN 1 ELSE " & ardTableDataAlias & ".KURS END", "NULL")).
      DependsOn(pHiddenColumnId).
      WithFormat("0.00").WithCaption(String.Format("{0}-{1} {2}", pAdrKatLang, tmpTXT("724"), pMassePreisInVergleichVon)).WithCaptionGroup(groupKundenVergleichMitRechung).
        Build()

      ' Combined price divided by the rate under the same rule; 48 at rate 1.25 gives 38.40.
      builder.AddColumn(pFieldID + 15, If(pAdrKatSichtbarkeit, "(ISNULL(" & ardTableDataAlias & ".PREIS_EINH,0) + ISNULL(" & ardTableDataAlias & ".PREIS_EINH_ABSCHLAG,0) + ISNULL(" & ardTableDataAlias & ".PREIS_EINH_SKONTO,0))/CASE WHEN ISNULL(" & ardTableDataAlias & ".KURS,0)=0 THEN 1 ELSE " & ardTableDataAlias & ".KURS END", "NULL")).
      DependsOn(pHiddenColumnId).
      WithFormat("0.00").WithCaption(String.Format("{0}-{1} {2}", pAdrKatLang, tmpTXT("3462"), pMassePreisInVergleichVon)).WithCaptionGroup(groupKundenVergleichMitRechung).
        Build()
      builder.AddColumn(pFieldID + 16, If(pAdrKatSichtbarkeit, pWaehrungAlias & ".KURZ", "NULL")).WithCaption(pAdrKatLang & "-" & tmpTXT("3312")).
      WithJoin(" LEFT JOIN T_WAEHRUNG " & pWaehrungAlias & " ON " & pWaehrungAlias & ".ID = " & ardTableDataAlias & ".ID_T_WAEHRUNG").
      DependsOn(pHiddenColumnId).
      WithCaptionGroup(groupKundenVergleichMitRechung).
        Build()
      ' Exchange rate as stored, with four decimals; NULL and 0 stay as they are here, while the
      ' formulas above treat them as 1.
      builder.AddColumn(pFieldID + 17, If(pAdrKatSichtbarkeit, ardTableDataAlias & ".KURS", "NULL")).WithFormat("0.0000").WithCaption(pAdrKatLang & "-" & tmpTXT("3973")).
      DependsOn(pHiddenColumnId).WithCaptionGroup(groupKundenVergleichMitRechung).
        Build()


      ' Pairs of HAB quantity column and caption key for the per-quantity prices. Their IDs are
      ' pFieldID + 18 onward, and + 24 is taken by the e-mail column, so the array holds at most
      ' six entries unless the IDs after it are moved.
      Dim pMengenColumns As (ColumnName As String, CaptionID As String)() = {
        ("MENGE_ATTO", "4123"),
        ("MENGE_LUTRO", "4124"),
        ("MENGE_RM", "4125"),
        ("MENGE_SRM", "4126"),
        ("MENGE_MWH", "4127"),
        ("MENGE_TRANSP", "4128")}
      ' The bound 5 matches the six array entries; a change to the array needs the same change
      ' here.
      For iMengeColumn As Integer = 0 To 5
        Dim mengeName = pMengenColumns(iMengeColumn).ColumnName
        Dim mengeCapId = pMengenColumns(iMengeColumn).CaptionID
        ' Signed revenue divided by the sum of one HAB quantity column, NULL when that sum is 0.
        ' Revenue 500 with MENGE_RM 14 gives about 35.71 per RM. The numerator still uses the
        ' effective unit, so only the denominator changes between the six columns. RemoveSum makes
        ' the ungrouped form a per-row ratio.
        builder.AddColumn(pFieldID + 18 + iMengeColumn, If(pAdrKatSichtbarkeit, "CASE WHEN SUM(HAB." & mengeName & ") = 0 THEN NULL ELSE SUM(" & minusAusgangsRechnungRahmen & pMengeInFormula & "*" & ardTableDataAlias & ".PREIS_EINH)" & String.Format("/SUM(HAB.{0}) END", mengeName), "NULL")).
      WithFormat("0.00").WithCaption(String.Format("{0}-{1}", pAdrKatLang, tmpTXT(mengeCapId))).
      DependsOn(pFieldID + 0).
      WithJoin(pJoinExpressionRahmenME).WithCaptionGroup(groupKundenVergleichMitRechung).
          WithCustomSQLResolver(CustomResolver_RemoveSum()).
          Build()
      Next ' pMengenColumns-Schleife

      'EMAIL
      builder.AddColumn(pFieldID + 24, If(pAdrKatSichtbarkeit, ardTableADRAlias & ".EMAIL", "NULL")).
      WithCaption(pAdrKatLang & "-" & tmpTXT("728") & " " & tmpTXT("100")).DependsOn(pHiddenHabColumnId).
      WithCaptionGroup(groupKundenVergleichMitRechung).
        Build()

      ' Technical e-mail address of the customer; like EMAIL it depends on the customer column
      ' that owns the ADR join.
      builder.AddColumn(pFieldID + 25, If(pAdrKatSichtbarkeit, ardTableADRAlias & ".TECH_EMAIL", "NULL")).
      WithCaption(pAdrKatLang & "-" & tmpTXT("728") & " " & tmpTXT("2271")).DependsOn(pHiddenHabColumnId).
      WithCaptionGroup(groupKundenVergleichMitRechung).
      Build()
    Next

  End Sub

  ''' <summary>
  ''' Resolver for columns whose expression already holds aggregates. In a grouped query it returns
  ''' an empty string for the GROUP BY part, since SQL Server does not accept aggregates there; in
  ''' every other case it returns the expression unchanged, SUMs included.
  ''' </summary>
  Friend Shared Function CustomResolver_IgnoreAgregate() As ColumnExpressionResolver
    Return Function(sqlExpression As String, useGrouping As Boolean, inGroupBy As Boolean)
             If useGrouping AndAlso inGroupBy Then Return ""
             Return sqlExpression
           End Function
  End Function

  ''' <summary>
  ''' Resolver for ratio-of-sums columns. It leaves them out of GROUP BY when grouping and returns
  ''' them unchanged in the select list. Without grouping it replaces every "SUM(" with "(", so CASE
  ''' WHEN SUM(HAB.KUBATUR) = 0 ... SUM(X)/SUM(HAB.KUBATUR) END becomes the per-row CASE WHEN
  ''' (HAB.KUBATUR) = 0 ... (X)/(HAB.KUBATUR) END.
  ''' </summary>
  Friend Shared Function CustomResolver_RemoveSum() As ColumnExpressionResolver
    Return Function(sqlExpression As String, useGrouping As Boolean, inGroupBy As Boolean)
             If useGrouping AndAlso inGroupBy Then Return ""
             If Not useGrouping Then Return sqlExpression.Replace("SUM(", "(")
             Return sqlExpression
           End Function
  End Function

  ''' <summary>
  ''' Resolver for 500184 and 500186. It returns nothing for GROUP BY, and in the grouped select
  ''' list it returns the ratio of sums of preisField over HAB.KUBATUR, NULL when the cubature sum
  ''' is 0. Without grouping the per-row expression stays. When showAusgangRechData is False the
  ''' grouped form is a CASE that always yields NULL, matching the ungrouped one.
  ''' </summary>
  Private Shared Function CustomResolver_RechErlosAschlag(preisField As String, showAusgangRechData As Boolean) As ColumnExpressionResolver
    Return (Function(sqlExpression As String, useGrouping As Boolean, inGroupBy As Boolean)
              If useGrouping AndAlso inGroupBy Then Return ""
              If useGrouping AndAlso Not inGroupBy Then Return If(showAusgangRechData, String.Format("CASE WHEN SUM(ISNULL(HAB.KUBATUR,0)) = 0 THEN NULL ELSE SUM({0})/SUM(HAB.KUBATUR) END", preisField), String.Format("CASE WHEN 1=1 THEN NULL ELSE SUM({0})/SUM(HAB.KUBATUR) END", preisField))
              Return sqlExpression
            End Function)
  End Function

  ''' <summary>
  ''' Builds a numeric format string from the option LAENGE_DEC: 3 decimals give "0.000" via
  ''' StrDup(3, "0"). A value of 0 or less keeps the default "0.0" with one decimal.
  ''' </summary>
  Friend Shared Function GetLangeFormat() As String
    Dim nrDec As Integer = OptionenGetNumber("LAENGE_DEC")
    Dim mengeFormat = "0.0"
    If nrDec > 0 Then mengeFormat = String.Format("0.{0}", StrDup(nrDec, "0"))
    Return mengeFormat
  End Function

End Class
