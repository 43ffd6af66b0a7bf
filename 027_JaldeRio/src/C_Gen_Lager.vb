''' <summary>
''' Defines a grid module over T_LAGER that shows stock per warehouse. It is built from three
''' per-warehouse subqueries joined by alias: L0 sums receipts, L1 sums issues, and L2 holds the
''' latest inventory count. Derived columns combine these with ISNULL, and their DependsOn ids name
''' the columns whose joins they need. CreateGenerator also calls LoadLagerArtikel, which reads the
''' article catalog from the database at build time and adds two columns for each article found.
''' GetMainFromWhere limits rows to one warehouse group taken from the node tag, and
''' GetPreviewConfig describes a single field section.
''' </summary>
Public Class C_Gen_Lager
    Inherits GenModule

    ''' <summary>
    ''' Base id for the article columns. Article id 7 gets columns 1070 (quantity) and 1071 (share),
    ''' and 1000 itself only carries the LS1 join.
    ''' </summary>
    Const alLagerArtikel_ColumnID = 1000

    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {6, 2, 23,
        4, 24, 25, 20,
        21, 22}
    End Function

    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        Dim lSql = GetFromSQL(0, BaseTable)
        Dim lIdGruppe As Long
        ' If the tag does not parse, lIdGruppe stays 0 and the filter becomes "= 0". pId_ACL is
        ' not used here, so no ACL filter is applied. Because the id is numeric, only digits reach
        ' the SQL text.
        Long.TryParse(Mid(pNodeTag, 13), lIdGruppe)
        Dim lSqlACL = "T_LAGER.ID_T_LAGERGRUPPE = " & lIdGruppe 'Mid(pNodeTag,13) -> Wert nach "LAGERGRUPPE_"
        Return (lSql, lSqlACL)
    End Function

    Public Shared Function CreateGenerator() As C_Gen_Lager
        Dim lBuilder = New ModuleBuilder("LAGER", "T_LAGER")
        Dim cg = StringsColumn.Group("3170")

        lBuilder.AddColumn(1, "T_LAGER.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(cg).Build()
        lBuilder.AddColumn(2, "T_LAGER.KURZ").WithLocStringIds({"3971"}).WithCaptionGroup(cg).Build()
        lBuilder.AddColumn(3, "T_LAGER.BESCHREIBUNG").WithLocStringIds({"4011"}).WithCaptionGroup(cg).Build()
        lBuilder.AddColumn(4, "T_ME.KURZ").WithLocStringIds({"4002"}).WithCaptionGroup(cg).
            WithJoin("LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME").Build()
        ' Column 6 brings in the T_LAGERGRUPPE join. Column 5's join reads
        ' T_LAGERGRUPPE.ID_T_LAGERBEREICH, so it declares DependsOn(6).
        lBuilder.AddColumn(6, "T_LAGERGRUPPE.KURZ").WithLocStringIds({"4023"}).WithCaptionGroup(cg).
            WithJoin("LEFT JOIN T_LAGERGRUPPE ON T_LAGERGRUPPE.ID = T_LAGER.ID_T_LAGERGRUPPE").Build()
        lBuilder.AddColumn(5, "T_LAGERBEREICH.KURZ").WithLocStringIds({"4022"}).WithCaptionGroup(cg).
            DependsOn(6).
            WithJoin("LEFT JOIN T_LAGERBEREICH ON T_LAGERBEREICH.ID = T_LAGERGRUPPE.ID_T_LAGERBEREICH").Build()
        ' The expression is empty, so this column only carries the L0 join. L0 sums receipt
        ' quantities and their value (quantity × unit price, rounded to 2 places) per warehouse.
        ' It counts bookings of inventory warehouses, and for other warehouses only bookings not
        ' tied to an inventory header.
        lBuilder.AddColumn(19, "").
            WithJoin("LEFT JOIN (SELECT LAGERBUCHUNG.ID_T_LAGER,SUM(LAGERBUCHUNG.MENGE_ZUGANG) MENGE_ZUGANG," &
                     "SUM(ROUND(LAGERBUCHUNG.MENGE_ZUGANG*LAGERBUCHUNG.PREIS_EINH_ZUGANG,2)) PREIS FROM LAGERBUCHUNG " &
                     "INNER JOIN T_LAGER ON T_LAGER.ID = LAGERBUCHUNG.ID_T_LAGER " &
                     "WHERE T_LAGER.IST_INVENTURLAGER = 1 Or LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF Is NULL " &
                     "GROUP BY LAGERBUCHUNG.ID_T_LAGER) L0 ON L0.ID_T_LAGER = T_LAGER.ID").Build()
        ' Latest inventory quantity plus receipts; for example, 10 + 5 = 15. It needs L2 from
        ' column 24 and L0 from column 19.
        lBuilder.AddColumn(20,
                           "ISNULL(L2.MENGE,0)+ISNULL(L0.MENGE_ZUGANG,0)").WithLocStringIds({"3996"}).WithFormat("0.000").
            WithCaptionGroup(cg).
            DependsOn(24, 19).Build()
        ' L1 mirrors L0 for issues, using the same warehouse and inventory-header filter.
        lBuilder.AddColumn(21,
                           "L1.MENGE_ABGANG").WithLocStringIds({"3997"}).WithFormat("0.000").
            WithCaptionGroup(cg).
            WithJoin("LEFT JOIN (SELECT LAGERBUCHUNG.ID_T_LAGER,SUM(LAGERBUCHUNG.MENGE_ABGANG) MENGE_ABGANG," &
                     "SUM(ROUND(LAGERBUCHUNG.MENGE_ABGANG*LAGERBUCHUNG.PREIS_EINH_ABGANG,2)) PREIS FROM LAGERBUCHUNG " &
                     "INNER JOIN T_LAGER ON T_LAGER.ID = LAGERBUCHUNG.ID_T_LAGER " &
                     "WHERE T_LAGER.IST_INVENTURLAGER = 1 Or LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF Is NULL " &
                     "GROUP BY LAGERBUCHUNG.ID_T_LAGER) L1 ON L1.ID_T_LAGER = T_LAGER.ID").Build()
        ' Lists the articles in stock with their share, such as "A (75%), B (25%)" for net
        ' quantities 30 and 10. Receipts count positive and issues negative, and the latest
        ' inventory lines are added before ABS is applied. Articles whose net is zero are dropped.
        ' FOR XML PATH('') concatenates the entries, and STUFF removes the leading ", ".
        lBuilder.AddColumn(22, "QUALITAT.KURZ").WithLocStringIds({"4003"}).WithCaptionGroup(cg).
            WithJoin("LEFT JOIN (SELECT T_LAGER.ID ID_T_LAGER," &
                "STUFF((SELECT ', ' + WARENKATALOG.KURZ + " &
                "CASE WHEN ISNULL(SUM(Q.MENGE),0)=0 THEN '' ELSE  ' (' " &
                "+CAST(CAST(ROUND(100*Q.MENGE/SUM(Q.MENGE) OVER(),0) as int) as nvarchar(3))+'%)' END " &
                "FROM (SELECT A1.ID_T_WARENKATALOG,ABS(SUM(A1.MENGE)) MENGE FROM (SELECT CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG ELSE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG END ID_T_WARENKATALOG,SUM(CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN -1*LAGERBUCHUNG.MENGE_ABGANG ELSE LAGERBUCHUNG.MENGE_ZUGANG END) MENGE FROM LAGERBUCHUNG WHERE LAGERBUCHUNG.ID_T_LAGER = T_LAGER.ID AND (T_LAGER.IST_INVENTURLAGER = 1 OR LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF IS NULL) GROUP BY CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG ELSE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG END " &
                "UNION ALL SELECT LAGERINVENTURBUCHUNG.ID_T_WARENKATALOG,LAGERINVENTURBUCHUNG.MENGE " &
                "FROM LAGERINVENTURBUCHUNG WHERE LAGERINVENTURBUCHUNG.ID_LAGERINVENTUR_KOPF IN (SELECT MAX(ID) FROM LAGERINVENTUR_KOPF WHERE ID_T_LAGER = T_LAGER.ID)" &
                ") A1 GROUP BY A1.ID_T_WARENKATALOG " &
                "HAVING ISNULL(SUM(A1.MENGE),0) <> 0" &
                ") Q INNER JOIN WARENKATALOG ON WARENKATALOG.ID = Q.ID_T_WARENKATALOG " &
                "GROUP BY Q.MENGE,WARENKATALOG.KURZ " &
                "ORDER BY WARENKATALOG.KURZ FOR XML PATH('')), 1, 2, '') KURZ " &
                "FROM T_LAGER) QUALITAT ON QUALITAT.ID_T_LAGER = T_LAGER.ID").Build()

        ' Current stock is inventory plus receipts minus issues; for example, 10 + 5 − 3 = 12.
        lBuilder.AddColumn(23, "ISNULL(L2.MENGE,0)+ISNULL(L0.MENGE_ZUGANG,0)-ISNULL(L1.MENGE_ABGANG,0)").WithLocStringIds({"4014"}).WithFormat("0.000").
            WithCaptionGroup(cg).
            DependsOn(19, 21, 24).Build()
        ' L2 takes each warehouse's highest LAGERINVENTUR_KOPF.ID as its latest inventory, so the
        ' highest ID decides, not the date. It sums that inventory's quantities and rounded
        ' values, and DATUM is the date of that header.
        lBuilder.AddColumn(24, "L2.DATUM").WithLocStringIds({"4015"}).WithFormat("dd.MM.yyyy").
            WithCaptionGroup(cg).
            WithJoin("LEFT JOIN (SELECT K.ID_T_LAGER,SUM(LAGERINVENTURBUCHUNG.MENGE) MENGE,MAX(LAGERINVENTUR_KOPF.DATUM) DATUM," &
                     "SUM(ROUND(LAGERINVENTURBUCHUNG.MENGE*LAGERINVENTURBUCHUNG.PREIS_EINH,2)) PREIS FROM " &
                     "(SELECT LAGERINVENTUR_KOPF.ID_T_LAGER,MAX(LAGERINVENTUR_KOPF.ID) ID_LAGERINVENTUR_KOPF FROM LAGERINVENTUR_KOPF " &
                     "GROUP BY LAGERINVENTUR_KOPF.ID_T_LAGER) K INNER JOIN LAGERINVENTUR_KOPF ON LAGERINVENTUR_KOPF.ID = K.ID_LAGERINVENTUR_KOPF " &
                     "INNER JOIN LAGERINVENTURBUCHUNG ON LAGERINVENTURBUCHUNG.ID_LAGERINVENTUR_KOPF = LAGERINVENTUR_KOPF.ID " &
                     "GROUP BY K.ID_T_LAGER) L2 ON L2.ID_T_LAGER = T_LAGER.ID").Build()
        ' Quantity from the latest inventory alone, using the L2 join of column 24.
        lBuilder.AddColumn(25, "L2.MENGE").WithLocStringIds({"4016"}).WithFormat("0.000").
            WithCaptionGroup(cg).
            DependsOn(24).Build()
        ' Average receipt price is (inventory value + receipt value) / (inventory quantity +
        ' receipts); for example, (100 + 50) / (10 + 5) = 10. It is NULL when the divisor is 0,
        ' which avoids a division error.
        lBuilder.AddColumn(26, "CASE WHEN ISNULL(L2.MENGE,0)+ISNULL(L0.MENGE_ZUGANG,0) = 0 THEN " &
                           "NULL ELSE (ISNULL(L2.PREIS,0)+ISNULL(L0.PREIS,0))/(ISNULL(L2.MENGE,0)+ISNULL(L0.MENGE_ZUGANG,0)) END").WithLocStringIds({"3995"}).WithFormat("0.000000").WithCaptionGroup(cg).
            DependsOn(24, 19).Build()
        ' Stock value is inventory value plus receipt value minus issue value; for example, 150 −
        ' 30 = 120. SUM marks it for totalling.
        lBuilder.AddColumn(27, "ISNULL(L2.PREIS,0)+ISNULL(L0.PREIS,0)-ISNULL(L1.PREIS,0)").WithLocStringIds({"4017"}).
            WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(cg).
            DependsOn(19, 21, 24).Build()
        ' This call must come before BuildAs so that the article columns are part of the built
        ' set.
        LoadLagerArtikel(lBuilder)

        Return lBuilder.BuildAs(Function(name, table, cols) New C_Gen_Lager(name, table, cols))
    End Function

    Private Shared Sub LoadLagerArtikel(builder As ModuleBuilder)
        ' Loads the localized captions used for the quantity column (4001) and the share column
        ' (4134).
        Dim lLocals = C_GenLocalizer.LoadColString(0, "4001,4134", "")
        Dim cg = StringsColumn.Group("3170")
        ' Collects every article that appears in an inventory line, a receipt or an issue, one row
        ' per id in ascending order.
        Dim lSql = "SELECT LS.ID_T_WARENKATALOG,WARENKATALOG.KURZ " &
                "FROM (SELECT LAGERINVENTURBUCHUNG.ID_T_WARENKATALOG FROM LAGERINVENTURBUCHUNG" &
                " UNION ALL" &
                " SELECT LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG FROM LAGERBUCHUNG" &
                " UNION ALL" &
                " SELECT LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG FROM LAGERBUCHUNG" &
                ") LS INNER JOIN WARENKATALOG ON WARENKATALOG.ID = LS.ID_T_WARENKATALOG " &
                "GROUP BY LS.ID_T_WARENKATALOG,WARENKATALOG.KURZ ORDER BY LS.ID_T_WARENKATALOG"
        ' The query runs when the generator is created, so the article columns match the catalog
        ' contents at that moment.
        Dim lDT = DALLgen.C_Data.Table(lSql)
        lSql = ""
        Dim lSubSelect$
        ' Builds one pivot sum per article. For id 7 it appends ",SUM(CASE WHEN
        ' LS.ID_T_WARENKATALOG = 7 THEN LS.MENGE ELSE NULL END) MENGE7".
        For ii = 0 To lDT.Rows.Count - 1
            lSql &= ",SUM(CASE WHEN LS.ID_T_WARENKATALOG = " & lDT.Rows(ii)("ID_T_WARENKATALOG") & " THEN LS.MENGE ELSE NULL END) MENGE" &
                lDT.Rows(ii)("ID_T_WARENKATALOG")
        Next
        ' LS1 combines, per warehouse, the latest inventory lines, receipts as positive and issues
        ' as negative. MENGE is the warehouse total, and MENGE<id> holds each article's part.
        lSubSelect = " LEFT JOIN (SELECT LS.ID_T_LAGER,SUM(LS.MENGE) MENGE" & lSql &
                " FROM (SELECT K.ID_T_LAGER,LAGERINVENTURBUCHUNG.ID_T_WARENKATALOG,LAGERINVENTURBUCHUNG.MENGE FROM (SELECT LAGERINVENTUR_KOPF.ID_T_LAGER,MAX(LAGERINVENTUR_KOPF.ID) ID_LAGERINVENTUR_KOPF FROM LAGERINVENTUR_KOPF GROUP BY LAGERINVENTUR_KOPF.ID_T_LAGER) K INNER JOIN LAGERINVENTUR_KOPF ON LAGERINVENTUR_KOPF.ID = K.ID_LAGERINVENTUR_KOPF INNER JOIN LAGERINVENTURBUCHUNG ON LAGERINVENTURBUCHUNG.ID_LAGERINVENTUR_KOPF = LAGERINVENTUR_KOPF.ID" &
                " UNION ALL SELECT LAGERBUCHUNG.ID_T_LAGER,LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG,LAGERBUCHUNG.MENGE_ZUGANG FROM LAGERBUCHUNG " &
                "INNER JOIN T_LAGER ON T_LAGER.ID = LAGERBUCHUNG.ID_T_LAGER WHERE T_LAGER.IST_INVENTURLAGER = 1 OR LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF IS NULL" &
                " UNION ALL SELECT LAGERBUCHUNG.ID_T_LAGER,LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG,-1*LAGERBUCHUNG.MENGE_ABGANG FROM LAGERBUCHUNG " &
                "INNER JOIN T_LAGER ON T_LAGER.ID = LAGERBUCHUNG.ID_T_LAGER WHERE T_LAGER.IST_INVENTURLAGER = 1 OR LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF IS NULL" &
                ") LS GROUP BY LS.ID_T_LAGER) LS1 ON LS1.ID_T_LAGER = T_LAGER.ID"
        builder.AddColumn(alLagerArtikel_ColumnID, "").WithJoin(lSubSelect).Build()

        For ii = 0 To lDT.Rows.Count - 1
            Dim lId As Integer = lDT.Rows(ii)("ID_T_WARENKATALOG")
            Dim lKurz As String = lDT.Rows(ii)("KURZ")
            ' Each article reserves ten ids starting at 1000 + id × 10, and only offsets 0 and 1
            ' are used.
            Dim lColumnId = alLagerArtikel_ColumnID + lId * 10

            ' ReSharper disable once VBStringFormatProblem
            builder.AddColumn(lColumnId + 0, $"LS1.MENGE{lId}").WithFormat("0.000"). 'das erste Feld der jeweiligen Spalte wird nichts hinzugefügt
            WithCaption($"{lLocals.Item("4001")} ({lKurz})").DependsOn(alLagerArtikel_ColumnID).WithCaptionGroup(cg).Build()
            ' ReSharper disable once VBStringFormatProblem
            builder.AddColumn(lColumnId + 1, $"CASE WHEN ISNULL(LS1.MENGE,0)<>0 THEN 100.000*LS1.MENGE{lId} /LS1.MENGE ELSE NULL END").WithFormat("0.000").
            WithCaption($"{lLocals.Item("4134")} ({lKurz})").DependsOn(alLagerArtikel_ColumnID).WithCaptionGroup(cg).Build()
        Next
        lDT = Nothing
    End Sub

    ''' <summary>
    ''' Returns one field section titled "Kopfdaten" that shows the listed column ids in this order.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Dim lConfig = New GenDataPreview.PreviewConfig With {
            .ModuleType = ModuleType
        }
        lConfig.Sections.Add(
              New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Field, .Title = "Kopfdaten", .TitleLocId = 3971, .ColumnIds = New List(Of Integer) From {2, 3, 5, 6, 20, 21, 23, 24, 25}}
            )
        Return lConfig
    End Function

End Class
