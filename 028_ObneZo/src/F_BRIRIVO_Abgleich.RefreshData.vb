' Loads delivery notes and their detail lines that have no HAB row yet into a two-table DataSet,
' then binds the header table to the grid. RefreshData runs the whole flow. GetMainWhereSQL
' supplies the same candidate filter to the header query and the detail query.
' RefreshDataDetailCustomFields adds customer-specific detail columns before each detail's share
' of its group quantity is computed. A configurable stored procedure then fills
' dataSourceBRIRIVOHab, and PrefillData runs after it. dsSource, dataSourceHab,
' dataSourceBRIRIVOHab and IDsLieferschein are form state shared with the rest of the class.
Imports System.Xml
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraBars.Ribbon
Imports System.ComponentModel
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraGrid.Views.Grid
Imports Azure.AI.OpenAI
Imports MidetorNGgen.C_Selection
Imports MidetorNGgen.C_LieferscheinD
Imports DevExpress.XtraScheduler.Handlers
Imports MidetorNGgen.C_DataAccesModulFilter
Imports DevExpress.XtraLayout
Imports MidetorNGgen.C_Mail
Imports WfpNGgen.C_Selection

Partial Public Class F_BRIRIVO_Abgleich
    Inherits RibbonForm

#Region "Eigenschaften"


#End Region

#Region "Refresh"

    ''' <summary>
    ''' Rebuilds the grid data from scratch on every call: it reads the headers, then the details,
    ''' computes the shares, marks the editable rows, adds the relation, fetches the HAB proposals,
    ''' prefills and binds, in that order.
    ''' </summary>
    Private Sub RefreshData()


        ' The wait dialog is closed in the Finally block, so it disappears even when a query
        ' throws.
        ValvaLia.WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))

        ' This outer Try has no Catch, so exceptions from the header and detail queries reach the
        ' caller once the dialog has closed.
        Try

        Fill_Hab_KOPF()


        ' A new DataSet replaces the previous one, together with its relation, so a repeated
        ' refresh never adds a second relation named "Detail".
        dsSource = New DataSet


        Dim sqlQueryKopf As String

        ' KEY_FIELD holds GUID_GROUPING as text, or the note's own ID when ungrouped, so grouped
        ' notes share one key. LIEFERSCHEIN_GROUP and TRANSPORTMITEL join values with FOR XML
        ' PATH, and STUFF strips the leading ", ". The HAB_KOPF joins use ON 1=0, so their columns
        ' exist but are always NULL. The unit comes from the lowest-ID detail that has one, else
        ' from the header.
        sqlQueryKopf = "SELECT  LIEFERSCHEIN.ID,LIEFERSCHEIN.NUMMER,LIEFERSCHEIN.NUMMER_EXTERN, CONVERT(NVARCHAR(100), LIEFERSCHEIN.GUID_GROUPING) GUID_GROUPING, CASE WHEN  LIEFERSCHEIN.GUID_GROUPING IS NULL THEN CONVERT(NVARCHAR(100), LIEFERSCHEIN.ID) ELSE CONVERT(NVARCHAR(100), LIEFERSCHEIN.GUID_GROUPING)  END  KEY_FIELD , " _
    & " LIEFERSCHEIN_GROUP= STUFF((SELECT ', ' + LTRIM(RTRIM(LI_GROUP.NUMMER)) FROM LIEFERSCHEIN M   INNER JOIN LIEFERSCHEIN LI_GROUP ON LI_GROUP.GUID_GROUPING  =M.GUID_GROUPING WHERE M.ID = LIEFERSCHEIN.ID FOR XML PATH('')), 1, 2, '') , " _
    & " CONVERT( bit , 1) AS EDIT, " _
    & " LIEFERSCHEIN.DATUM_LIEFERSCHEIN, " _
    & " LIEFERSCHEIN.TRANSPORT_BEDARFS_NR, " _
    & " ADR_KUNDE.NUMMER AS ADR_KUNDE_NUMMER, ADR_KUNDE.KURZBEZEICHNUNG AS ADR_KUNDE_KURZBEZEICHNUNG, " _
    & " ADR_TRANSPORTER.NUMMER AS ADR_TRANSPORTER_NUMMER, ADR_TRANSPORTER.KURZBEZEICHNUNG ADR_TRANSPORTER_KURZBEZEICHNUNG,  " _
    & " ADR_LIEFERANT.NUMMER AS ADR_LIEFERANT_NUMMER, ADR_LIEFERANT.KURZBEZEICHNUNG AS ADR_LIEFERANT_KURZBEZEICHNUNG,  " _
    & " ADR_LIEFERUNG.NUMMER AS ADR_LIEFERUNG_NUMMER, ADR_LIEFERUNG.KURZBEZEICHNUNG AS ADR_LIEFERUNG_KURZBEZEICHNUNG, " _
    & " LIEFERSCHEIN.REVIER,LIEFERSCHEIN.HERKUNFT, " _
    & " ADR_LAGERPLATZ.LAGERNAME AS ADR_LAGERPLATZ_LAGERNAME,   " _
    & " BEREITSMELDUNG.NUMMER  BM_NUMMER , TRANSPORTAUFTRAG.NUMMER AS TA_NUMMER , LIEFERSCHEIN.NUMMER_DCN , TRANSPORTMITEL= STUFF((SELECT DISTINCT ', ' + LTRIM(RTRIM(M.TRANSPORTMITTEL_NR)) FROM LIEFERSCHEIN_DETAIL M   WHERE M.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID FOR XML PATH('')), 1, 2, '') ,  " _
    & " CONVERT( INTEGER ,NULL) AS ID_HAB_KOPF, " _
    & " HAB_KOPF.DATUM_HAB, " _
    & " HAB_KOPF_DEF.FREITEXT1,HAB_KOPF_DEF.FREITEXT2, HAB_KOPF_DEF.FREITEXT3, HAB_KOPF_DEF.FREITEXT4, HAB_KOPF_DEF.FREITEXT5, " _
    & " CONVERT( NUMERIC(9,3),NULL) AS SUM_KUBATUR, " _
    & " T_ME.KURZ T_ME_KURZ " _
    & " FROM LIEFERSCHEIN " _
    & " LEFT JOIN ADR ADR_KUNDE ON ADR_KUNDE.ID = LIEFERSCHEIN.ID_ADR_KUNDE " _
    & " LEFT JOIN ADR ADR_LIEFERANT ON ADR_LIEFERANT.ID = LIEFERSCHEIN.ID_ADR_LIEFERANT " _
    & " LEFT JOIN ADR ADR_TRANSPORTER ON ADR_TRANSPORTER.ID = LIEFERSCHEIN.ID_ADR_TRANSPORTER " _
    & " LEFT JOIN ADR ADR_LIEFERUNG ON ADR_LIEFERUNG.ID = LIEFERSCHEIN.ID_ADR_LIEFERUNG " _
    & " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = LIEFERSCHEIN.ID_ADR_LAGERPLATZ   " _
    & " LEFT JOIN TRANSPORTAUFTRAG ON TRANSPORTAUFTRAG.ID = LIEFERSCHEIN.ID_TRANSPORTAUFTRAG " _
    & " LEFT JOIN BEREITSMELDUNG ON BEREITSMELDUNG.ID = LIEFERSCHEIN.ID_BEREITSMELDUNG " _
    & " LEFT JOIN HAB_KOPF ON 1=0 " _
    & " LEFT JOIN HAB_KOPF_DEF ON 1=0  " _
    & " LEFT JOIN LIEFERSCHEIN_DETAIL LD ON LD.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID AND LD.ID = ( SELECT MIN(ID) FROM LIEFERSCHEIN_DETAIL WHERE ID_T_ME IS NOT NULL AND  " _
    & "  LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID " _
    & " ) LEFT JOIN T_ME ON T_ME.ID = ISNULL(LD.ID_T_ME,LIEFERSCHEIN.ID_T_ME)  " _
    & " WHERE LIEFERSCHEIN.ID IN ( " & GetMainWhereSQL(True) & ") " & If(LanviVo.C_Optionen.GetNumber("LIEFERSCHEIN_FREIGABE_ABGLEICH") = 0, " ", "AND LIEFERSCHEIN.DATUM_FREIGABE_ABGLEICH IS NOT NULL ") & " ORDER BY LIEFERSCHEIN.NUMMER, LIEFERSCHEIN.ID "

        ' The header table is later looked up by the name "KOPF", and the relation and grid
        ' binding depend on that name.
        dsSource.Tables.Add(DorlaVex.C_Data.Table(sqlQueryKopf))
        dsSource.Tables(0).TableName = "KOPF"

        Dim tmpMenge As String

        ' The quantity falls back from the detail to the header and then to 0.
        tmpMenge = " ISNULL(ISNULL(LIEFERSCHEIN_DETAIL.MENGE,LIEFERSCHEIN.MENGE),0)"
        Dim sqlQueryDetail As String

        ' A quantity of 0 is replaced by 0.01, so every line keeps a positive share. For example,
        ' lines of 3 and 0 in one group become 3 and 0.01. Their sum is 3.01, giving shares of
        ' about 0.9967 and 0.0033. ANTEIL_PRECENT and ANTEIL_MENGE start as typed NULL columns.
        sqlQueryDetail = "SELECT LIEFERSCHEIN_DETAIL.ID,	LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN, CONVERT(NVARCHAR(100), LIEFERSCHEIN.GUID_GROUPING) GUID_GROUPING, CASE WHEN  LIEFERSCHEIN.GUID_GROUPING IS NULL THEN CONVERT(NVARCHAR(100), LIEFERSCHEIN.ID) ELSE CONVERT(NVARCHAR(100), LIEFERSCHEIN.GUID_GROUPING)  END  " _
    & " KEY_FIELD,  LIEFERSCHEIN.NUMMER LI_NUMMER, LIEFERSCHEIN_DETAIL.ORDNUNG,LIEFERSCHEIN_DETAIL.PROJEKT_NUMMER, " _
    & " T_TRANSPORTMITTEL.KURZ AS T_TRANSPORTMITTEL_KURZ,	LIEFERSCHEIN_DETAIL.TRANSPORTMITTEL_NR,  " _
    & " AUFTRAG_KOPF.NUMMER  AUFTRAG_NUMMER, AUFTRAG_KOPF.NAME AS AUFTRAG_NAME, " _
    & " T_HOLZSORTE.KURZ AS T_HOLZSORTE_KURZ,	T_HOLZART.KURZ AS T_HOLZART_KURZ,  " _
    & " CASE WHEN " & tmpMenge & " =0 THEN 0.01 ELSE " & tmpMenge & " END  AS MENGE, " _
    & " 	CONVERT( NUMERIC(5,2),NULL) ANTEIL_PRECENT, " _
    & " 	CONVERT( NUMERIC(9,3),NULL) AS ANTEIL_MENGE, " _
    & " T_ME.KURZ AS T_ME_KURZ, " _
    & " LIEFERSCHEIN_DETAIL.STUCK,LIEFERSCHEIN_DETAIL.LAGER,	LIEFERSCHEIN_DETAIL.LAGER_NR  " _
    & " FROM LIEFERSCHEIN_DETAIL " _
    & " LEFT JOIN LIEFERSCHEIN ON LIEFERSCHEIN.ID= LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN " _
    & " LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = LIEFERSCHEIN_DETAIL.ID_AUFTRAG_KOPF " _
    & " LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = LIEFERSCHEIN_DETAIL.ID_T_TRANSPORTMITTEL" _
    & " LEFT JOIN T_ME ON T_ME.ID = LIEFERSCHEIN_DETAIL.ID_T_ME " _
    & " LEFT JOIN T_HOLZART ON T_HOLZART.ID = LIEFERSCHEIN_DETAIL.ID_T_HOLZART " _
    & " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = LIEFERSCHEIN_DETAIL.ID_T_HOLZSORTE " _
    & " WHERE LIEFERSCHEIN_DETAIL.ID IN ( " & GetMainWhereSQL(False) & ") " & If(LanviVo.C_Optionen.GetNumber("LIEFERSCHEIN_FREIGABE_ABGLEICH") = 0, " ", "AND LIEFERSCHEIN.DATUM_FREIGABE_ABGLEICH IS NOT NULL ") & " ORDER BY LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN, LIEFERSCHEIN_DETAIL.ORDNUNG, LIEFERSCHEIN_DETAIL.ID  "

        Dim dtDetailCopy As DataTable = DorlaVex.C_Data.Table(sqlQueryDetail)
        ' Custom columns are appended in place, before the share loop, so they exist when the
        ' table joins the DataSet.
        RefreshDataDetailCustomFields(dtDetailCopy)

        ' Sums MENGE per KEY_FIELD, so all lines of every note in a grouping form one total.
        Dim doublerows = (From row In dtDetailCopy.AsEnumerable()
                          Group By [key] = row.Field(Of String)("KEY_FIELD")
                          Into sumMenge = Sum(If(IsDBNull(row.Field(Of Decimal?)("MENGE")), 0, row.Field(Of Decimal?)("MENGE")))).ToList


        For i As Integer = 0 To dtDetailCopy.Rows.Count - 1
            Dim key_field As String = dtDetailCopy.Rows(i)("KEY_FIELD").ToString

            ' Looks up the group total for this row's key, and yields 0 when no group matches.
            Dim percentageSUM As Decimal = (From d In doublerows.Where(Function(x) x.key = key_field)
                                            Select If(d.sumMenge Is Nothing, 0, d.sumMenge)).FirstOrDefault

            ' Guards the division. The stored value is a fraction of the group total, not
            ' multiplied by 100.
            If percentageSUM > 0 Then
                dtDetailCopy.Rows(i)("ANTEIL_PRECENT") = CDec(If(IsDBNull(dtDetailCopy.Rows(i)("MENGE")), 0, dtDetailCopy.Rows(i)("MENGE"))) / percentageSUM
            Else
                dtDetailCopy.Rows(i)("ANTEIL_PRECENT") = 0
            End If
        Next

        dsSource.Tables.Add(dtDetailCopy)
        dsSource.Tables(1).TableName = "DETAIL"

        Dim tabelleSourceKOPF As DataTable = dsSource.Tables("KOPF")

        ' Only grouped headers are considered here; ungrouped notes always keep EDIT = 1.
        Dim groupTable = From lirow In tabelleSourceKOPF.AsEnumerable.Where(Function(r) Not IsDBNull(r.Field(Of String)("GUID_GROUPING")))
                         Group By vGroup = lirow.Field(Of String)("GUID_GROUPING")
                        Into rowList = Group, Count = Count()

        Dim ListeGroupOpen = (From d In groupTable
                                 Select New With {
                                       .LiGroup = d.vGroup,
                                   .RowsGroup = d.rowList
                                        }).ToList


        For i As Integer = 0 To ListeGroupOpen.Count - 1


            ' Only groupings with more than one note are processed.
            If Not ListeGroupOpen(i).LiGroup Is Nothing AndAlso Not ListeGroupOpen(i).LiGroup.ToString = "" AndAlso ListeGroupOpen(i).RowsGroup.Count > 1 Then
                ' Sorting is by the NUMMER text, so "10" comes before "9".
                Dim sortedSubgroup = ListeGroupOpen(i).RowsGroup.OrderBy(Function(o) o.Field(Of String)("NUMMER"))

                For ii As Integer = 0 To sortedSubgroup.Count - 1
                    ' The first note of the grouping keeps EDIT = 1 and the rest are set to False,
                    ' leaving one editable representative.
                    If ii = 0 Then Continue For

                    sortedSubgroup(ii)("EDIT") = False


                Next

            End If

        Next

        Dim parentClo As DataColumn = dsSource.Tables("KOPF").Columns("KEY_FIELD")
        Dim childClo As DataColumn = dsSource.Tables("DETAIL").Columns("KEY_FIELD")

        ' Constraints are off because KEY_FIELD repeats across the grouped header rows. Each such
        ' header row therefore relates to the detail lines of every note in its grouping.
        dsSource.Relations.Add("Detail", parentClo, childClo, False)

        ' Builds comma-separated ID lists for the procedure. An empty source table yields an empty
        ' string.
        Dim IDsKopf As String = ""
        Dim IDsHabKopf As String = ""

        For row As Integer = 0 To tabelleSourceKOPF.Rows.Count - 1

            IDsKopf = IDsKopf & If(IDsKopf = "", "", ",") & tabelleSourceKOPF.Rows(row).Item("ID")
        Next

        For row As Integer = 0 To dataSourceHab.Rows.Count - 1

            IDsHabKopf = IDsHabKopf & If(IDsHabKopf = "", "", ",") & dataSourceHab.Rows(row).Item("ID")
        Next

        ' The option can name a different procedure, and an empty value falls back to the built-in
        ' name.
        Dim customProc As String = LanviVo.C_Optionen.GetText("SQLspBRIRIVO_HAB_ZUORDNEN")
        If customProc = "" Then
            customProc = "midetor_BRIRIVO_LIEFERSCHEIN_ABGLEICH_HAB_ZUORDNEN"
        End If

        ' The procedure call runs inside a transaction: Commit on success, Rollback on any
        ' exception.
        DorlaVex.C_Data.BeginTransaction()

        Try

            ' Each NVARCHAR parameter's length is set to the exact length of its ID list.
            dataSourceBRIRIVOHab = DorlaVex.C_Data.Table(customProc, {DorlaVex.C_Data.ParBindNVarCh("pIDs_LIEFERSCHEIN_KOPF", IDsKopf.Length, IDsKopf),
                                                                  DorlaVex.C_Data.ParBindNVarCh("pIDs_HAB_KOPF", IDsHabKopf.Length, IDsHabKopf),
                                                                   DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User),
                                                                   DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)})

            DorlaVex.C_Data.Commit()
        Catch ex As Exception

            DorlaVex.C_Data.Rollback()
            LanviVo.C_MssgBox.Meldung("FE-G1-14{" & vbCrLf &
                                                      "SQL Cust Stored procedure [" & customProc & "]" & vbCrLf &
                                                        ex.Message & "}",
                                                        LanviVo.ucMssgBoxTyp.Error, "", "")
            ' After a failure an empty table is used, so the later steps still run without
            ' proposals.
            dataSourceBRIRIVOHab = New DataTable
        End Try

        ' The result must contain both ID_LIEFERSCHEIN and ID_HAB_KOPF, otherwise it is discarded.
        ' An empty table from the Catch block also fails this check, so a second message follows
        ' the first.
        If Not (dataSourceBRIRIVOHab.Columns.Contains("ID_LIEFERSCHEIN") = True And dataSourceBRIRIVOHab.Columns.Contains("ID_HAB_KOPF") = True) Then

            LanviVo.C_MssgBox.Meldung("FE-G1-14{" & vbCrLf &
                                                      "SQL Cust Stored procedure [" & customProc & "]" & vbCrLf &
                                                        "Ungültige Spalten" & "}",
                                                        LanviVo.ucMssgBoxTyp.Error, "", "")
            dataSourceBRIRIVOHab = New DataTable
        End If


        ' Runs only after dataSourceBRIRIVOHab has been set, either to the procedure result or to
        ' an empty table.
        PrefillData(0)

        gcLFS.DataSource = dsSource.Tables("KOPF")
        ' ForceInitialize creates the view columns now, so the caption loop below has columns to
        ' work on.
        gcLFS.ForceInitialize()

        With gvLFS


            For i As Integer = 0 To .Columns.Count - 1

                ColumnGridCaption(.Columns(i))

            Next

        End With

        Finally
        ValvaLia.WaitFormDialog.ForceClose()
        End Try



    End Sub

    ''' <summary>
    ''' Calls a fixed stored procedure with all detail IDs. Each returned column except
    ''' ID_LIEFERSCHEIN and ID_LIEFERSCHEIN_DETAIL becomes CUST_COL_&lt;index of that column in the
    ''' result&gt;, with its caption copied. For example, result columns ID_LIEFERSCHEIN_DETAIL, A,
    ''' B become CUST_COL_1 and CUST_COL_2.
    ''' </summary>
    Private Sub RefreshDataDetailCustomFields(ByRef pDtDetailByRef As DataTable)


        ' Field(Of Integer) requires every detail row to have a non-null ID.
        Dim tmpListID As List(Of Integer) = (From i In pDtDetailByRef.AsEnumerable
                                             Select r = i.Field(Of Integer)("ID")).ToList

        Dim IDsList As String = String.Join(",", tmpListID.ToArray())


        Dim SQLquery As String = "cust_midetor_BRIRIVO_LIEFERSCHEIN_ABGLEICH_DETAIL_SEL"


        Dim dtDynamicCustomSQL As DataTable

        ' This call runs without a transaction or a Catch, so its errors propagate through
        ' RefreshData.
        dtDynamicCustomSQL = DorlaVex.C_Data.Table(SQLquery, {DorlaVex.C_Data.ParBindNVarCh("pIDs_LIEFERSCHEIN_DETAIL", IDsList.Length, IDsList),
                                                      DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User),
                                                      DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)})


        For iColDyn As Integer = 0 To dtDynamicCustomSQL.Columns.Count - 1


            Dim tmpColName As String = dtDynamicCustomSQL.Columns(iColDyn).ColumnName


            If tmpColName = "ID_LIEFERSCHEIN" OrElse tmpColName = "ID_LIEFERSCHEIN_DETAIL" Then

                Continue For

            End If

            Dim tmpDynamicColumnName As String = "CUST_COL_" & iColDyn


            pDtDetailByRef.Columns.Add(New DataColumn(tmpDynamicColumnName, dtDynamicCustomSQL.Columns(iColDyn).DataType) With {
                .Caption = dtDynamicCustomSQL.Columns(iColDyn).Caption
            })


            '> Ermitteln der Values
            If dtDynamicCustomSQL.Rows.Count > 0 Then

                ' Values are matched by ID_LIEFERSCHEIN_DETAIL. Rows without a match keep DBNull,
                ' and when there are several matches the first one wins.
                For iRow As Integer = 0 To pDtDetailByRef.Rows.Count - 1

                    Dim id As Integer = pDtDetailByRef.Rows(iRow)("ID")

                    Dim selRow As DataRow = dtDynamicCustomSQL.AsEnumerable.Where(Function(e) e.Field(Of Integer)("ID_LIEFERSCHEIN_DETAIL") = id).ToList.FirstOrDefault

                    If selRow IsNot Nothing Then
                        pDtDetailByRef.Rows(iRow)(tmpDynamicColumnName) = selRow.Item(dtDynamicCustomSQL.Columns(iColDyn).ColumnName)
                    End If

                Next iRow 'geht Datensätze durch.

            End If

        Next iColDyn 'geht Header des Kundentabelle durch.

    End Sub

    'SubQuery
    Private Function GetMainWhereSQL(pForKopf As Boolean) As String
        ' Returns a subquery of candidate IDs: the note IDs for the header query, or the detail
        ' IDs for the detail query.
        Dim sqlWhere As String = ""

        If pForKopf = True Then
            ' Header IDs come from detail rows, so notes without detail lines never reach the
            ' header table. Duplicate IDs are harmless inside IN.
            sqlWhere = " LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN "
        Else
            sqlWhere = " LIEFERSCHEIN_DETAIL.ID "
        End If

        ' Keeps notes that are not templates, not pre-freight, not sub-freight copies and not
        ' cancelled. The LEFT JOIN to HAB with IS NULL keeps only lines without a HAB row. The
        ' IDsLieferschein filter keeps only digits and commas, after a leading 0. For example,
        ' "12;15" becomes IN (01215), and "abc" becomes IN (0). The ACL clause is appended last.
        Return " SELECT  " & sqlWhere & " FROM LIEFERSCHEIN_DETAIL  " _
            & " LEFT JOIN LIEFERSCHEIN ON LIEFERSCHEIN.ID =  LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN  " _
            & " LEFT Join  HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID " _
            & " WHERE LIEFERSCHEIN.IST_VORLAGE = 0 AND LIEFERSCHEIN.IST_VORFRACHT =0  " _
            & " AND  LIEFERSCHEIN.ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT IS NULL " _
            & " AND  LIEFERSCHEIN.DATUM_STORNO IS NULL " _
            & " AND HAB.ID_LIEFERSCHEIN_DETAIL Is NULL " _
            & If(IDsLieferschein = "", "", " AND  LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN IN (0" & New String(IDsLieferschein.Where(Function(ch) Char.IsDigit(ch) OrElse ch = ","c).ToArray()) & ") ") _
            & ACL("LIEFERSCHEIN", LanviVo.C_SharedData.ID_ACL)



    End Function


#End Region


End Class
