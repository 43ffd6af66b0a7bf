' RefreshData rebuilds the whole banded plan grid from the database whenever it runs outside of
' loading. It first saves the user's current column layout, then runs one SQL batch that collects
' contract quantities into a temp table and selects them with computed amounts, and, in month
' mode, one empty target and actual column per plan period. It adds a transport quantity to each
' row, appends the released readiness-report rows to the same DataTable and sets transport counts
' from dTransport. It then recreates the bands and columns from that table and puts the saved
' layout back. The order matters: Generate_LieferPlan's IDs name both the SOLL_COL_/IST_COL_
' columns and the month bands, and Load_LieferPlan runs only after those columns exist.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports CalneRio
Imports WfpNGgen

Partial Public Class F_BRIRIVO_TA_Plan
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Private Sub RefreshData()
        ' While bolLoad is True nothing is rebuilt, so the later test for bolLoad = False always
        ' holds once execution gets past here.
        If bolLoad = True Then Return

        ' Holds the field name, visual index and width of the visible fixed columns. It stays
        ' empty on the first build because the view has no columns yet, and its count later
        ' decides whether positions and stored settings are restored.
        Dim lstColSettings As New List(Of ColSettings)

        ' The same C_GridSettings instance stores the settings before the columns are cleared and
        ' restores them after the rebuild, so it must live for the whole method.
        Dim _g As New C_GridSettings(bgvPlan)

        If bolLoad = False AndAlso bgvPlan.Columns.Count > 0 Then

            _g.StoreColumnSettings(False)
            _g.StoreSummarySettings()

            For i As Integer = 0 To bgvPlan.Columns.Count - 1
                ' Month columns are left out because which of them exist depends on the chosen
                ' date range and they are recreated on every refresh.
                If bgvPlan.Columns(i).FieldName.StartsWith("SOLL_COL_") = False AndAlso bgvPlan.Columns(i).FieldName.StartsWith("IST_COL_") = False Then
                    ' Hidden columns and columns without a visual position are not recorded. The
                    ' restore step further down then gives them ColVIndex -1, so they stay hidden.
                    If bgvPlan.Columns(i).Visible = True AndAlso bgvPlan.Columns(i).ColVIndex >= 0 Then
                        Dim _ColSettings As New ColSettings(bgvPlan.Columns(i).FieldName, bgvPlan.Columns(i).ColVIndex, bgvPlan.Columns(i).Width)
                        lstColSettings.Add(_ColSettings)
                    End If
                End If
            Next

        End If

        Dim bolSollIstIsVisible As Boolean = False

        ' Every return path below closes this wait form again: the early return in month mode and
        ' the end of the method.
        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))

        ' With an empty date editor the bound falls back to now. With both editors empty the span
        ' is zero months.
        Dim DatumVon As DateTime = Date.Now
        Dim DatumBis As DateTime = Date.Now
        If beiVertragDatumVon.EditValue Is Nothing = False Then
            DatumVon = beiVertragDatumVon.EditValue
        End If
        If beiVertragDatumBis.EditValue Is Nothing = False Then
            DatumBis = beiVertragDatumBis.EditValue
        End If

        ' DateDiff with DateInterval.Month counts calendar month boundaries, not whole months. For
        ' example, 31 January to 1 February gives 1, and 1 January to 31 December gives 11. The
        ' result is the divisor for MENGE_DURCH.
        Dim SpaltenAnzahl As Integer = DateDiff(DateInterval.Month, DatumVon, DatumBis)

        Dim sqlBand As String = ""

        Dim lstPlanData As List(Of MyList)
        ' Each entry's ID becomes both the suffix of a SOLL_COL_/IST_COL_ column pair and the Name
        ' of a month band, and each entry's Name becomes that band's header.
        lstPlanData = Generate_LieferPlan(DatumVon, DatumBis)


        ' In month mode both dates must be set and the plan list must yield at least one entry.
        ' Otherwise the method closes the wait form and returns, and the grid keeps its previous
        ' content.
        If bciMonat.Checked Then

            If beiVertragDatumVon.EditValue Is Nothing = False AndAlso beiVertragDatumBis.EditValue Is Nothing = False Then
                For i As Integer = 0 To lstPlanData.Count - 1
                    ' For an entry with ID 7 this appends " CONVERT(NUMERIC(8,0), NULL) SOLL_COL_7
                    ' , CONVERT(NUMERIC(8,0), NULL) IST_COL_7 ,". The trailing comma is needed
                    ' because sqlBand sits in the select list directly before MENGE_GEBUCHT.
                    ' Outside month mode sqlBand stays empty and no month columns appear.
                    sqlBand = sqlBand & String.Format(" CONVERT(NUMERIC(8,0), NULL)  SOLL_COL_{0} , CONVERT(NUMERIC(8,0), NULL)  IST_COL_{0} ,", lstPlanData(i).ID)
                Next
                If sqlBand <> "" Then
                    bolSollIstIsVisible = True
                End If
            End If

            If bolSollIstIsVisible = False Then
                WaitFormDialog.CloseForm()
                Return
            End If
        End If

        Try
            ' Drops a #MAIN_VM that may still exist in the session, so that the CREATE TABLE in
            ' the batch below does not fail. Any error from the drop is ignored.
            C_Data.ExecuteSQL("if object_id('tempdb..#MAIN_VM') is not null drop table #MAIN_VM ")
        Catch ex As Exception

        End Try


        ' Open assigned quantity minus the transport-order sum, with NULL treated as 0 on both
        ' sides. For example, 100 open and 40 already transported gives 60. The same text is
        ' spliced in twice, once as REST_MENGE and once inside PROZENT_MENGE.
        Dim sqlRestmengen As String = "( ISNULL(dbo.f_wfp_VERTRAG_MENGEN_OFFEN_ZUGEORDNET(VERTRAG_MENGEN.ID," & C_SharedData.ID_ACL & ") ,0) - ISNULL( MAIN.SUM_MENGE_TA,0)  )"
        ' #MAIN_VM holds every contract quantity that passes GetWhereSQL, which is appended
        ' directly after WHERE. The transport sum counts only each order's newest JALVEVIA_FILE whose
        ' order status is not 30 or 150. Quantities with no such order still appear, with a NULL
        ' sum.
        Dim sqlMainVM As String = " CREATE TABLE #MAIN_VM(ID int ,SUM_MENGE_TA numeric(10,2) )  INSERT INTO #MAIN_VM(ID  ,SUM_MENGE_TA)  SELECT  VERTRAG_MENGEN.ID, SUM_TA.SUM_MENGE_TA FROM  VERTRAG_MENGEN  LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_MENGEN.ID_VERTRAG  LEFT JOIN ACL ON ACL.ID = VERTRAG_KOPF.ID_ACL  LEFT JOIN (  SELECT TRANSPORTAUFTRAG.ID_VERTRAG_MENGE, SUM(TRANSPORTAUFTRAG.MENGE) AS SUM_MENGE_TA  FROM TRANSPORTAUFTRAG  LEFT JOIN VERTRAG_MENGEN VM ON VM.ID = TRANSPORTAUFTRAG.ID_VERTRAG_MENGE  INNER JOIN JALVEVIA_FILE ON JALVEVIA_FILE.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID   AND JALVEVIA_FILE.ID = (SELECT max(id)  FROM JALVEVIA_FILE WHERE JALVEVIA_FILE.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID )  INNER JOIN  JALVEVIA_TRANSPORT_ORDER ON JALVEVIA_TRANSPORT_ORDER.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID  WHERE JALVEVIA_TRANSPORT_ORDER.ID_T_JALVEVIA_STATUS NOT IN (30,150)  GROUP BY TRANSPORTAUFTRAG.ID_VERTRAG_MENGE   )  SUM_TA ON SUM_TA.ID_VERTRAG_MENGE =VERTRAG_MENGEN.ID  WHERE " & GetWhereSQL()

        ' Returns one row per #MAIN_VM entry. EDIT_PLAN is 1 when the contract PERIOD equals
        ' intLieferInterval or is NULL. MENGE_DURCH is MENGE divided by the month span (1200 over
        ' 12 gives 100), or NULL when the span is not positive. PROZENT_MENGE is (1 - rest/MENGE)
        ' * 100, so MENGE 200 with rest 50 gives 75, and MENGE 0 or NULL gives NULL. Typed NULL
        ' columns reserve space that later steps fill. ZUGEORDNET_KUNDE joins the distinct
        ' customer short names with commas, and STUFF removes the leading comma.
        Dim sqlVM As String = "SELECT VERTRAG_MENGEN.ID, 'VM' as TYP, (CASE WHEN ISNULL(VERTRAG_KOPF.PERIOD," & intLieferInterval & ") = " & intLieferInterval & " THEN 1 ELSE 0 END) EDIT_PLAN , VP.ID as ID_VERTRAG_PLAN, VERTRAG_KOPF.ID_ACL, VERTRAG_KOPF.ID_ACL_ORG , ACL.KURZ VERTRAG_ACL_ORG, " &
                              " ADR_KU.KURZBEZEICHNUNG ADR_KUNDE, ADR_KU.NAME ADR_KUNDE_NAME, ADR_KU.VORNAME ADR_KUNDE_VORNAME, ADR_KU.FIRMA  ADR_KU_FIRMA, VERTRAG_KOPF.NUMMER VERTRAG_NUMMER," &
                              " ISNULL(T_LIEFERART.LANG, T_LIEFERART.KURZ) T_LIEFERART_KURZ, CONVERT(NVARCHAR(50), NULL) BM_NAME, VERTRAG_KOPF.DATUM_LIEFER_VON, VERTRAG_KOPF.DATUM_LIEFER_BIS, VERTRAG_MENGEN.BEZEICHNUNG, T_ME.KURZ as VERTRAG_ME," &
                              " T_RECHNUNGSART.KURZ  as VERTRAG_RECHNUNGSART, VERTRAG_KOPF.BEMERKUNG_INTERN , KV_KUNDE.ZUGEORDNET_KUNDE , VERTRAG_MENGEN.MENGE, SUM_PLAN.SUM_MENGE_IST," &
                              If(SpaltenAnzahl > 0, " VERTRAG_MENGEN.MENGE / " & SpaltenAnzahl & " ", " NULL ") &
                              "  AS MENGE_DURCH, " & sqlBand & "  dbo.f_wfp_VERTRAG_MENGEN_BEBUCHT(VERTRAG_MENGEN.ID," & C_SharedData.ID_ACL & ") MENGE_GEBUCHT, MAIN.SUM_MENGE_TA," & sqlRestmengen & " REST_MENGE ," &
                              " (1- ( CASE WHEN  ISNULL(VERTRAG_MENGEN.MENGE,0) = 0 THEN NULL ELSE  " & sqlRestmengen & " / VERTRAG_MENGEN.MENGE  END )) * 100 AS PROZENT_MENGE, NULL ANZAHL_TA, T_ME.KURZ as TA_ME, CONVERT(NUMERIC(7,2), NULL) TRANSP_MENGE, VERTRAG_MENGEN.SELEKTION_NG, VERTRAG_MENGEN.ID_VERTRAG,VERTRAG_MENGEN.ID_T_ME" &
                              " FROM #MAIN_VM MAIN" &
                              " INNER JOIN VERTRAG_MENGEN ON VERTRAG_MENGEN.ID = MAIN.ID" &
                              " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_MENGEN.ID_VERTRAG" &
                              " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART" &
                              " LEFT JOIN ACL ON ACL.ID = VERTRAG_KOPF.ID_ACL_ORG" &
                              " LEFT JOIN ADR ADR_KU ON ADR_KU.ID = VERTRAG_KOPF.ID_ADR_KU" &
                              " LEFT JOIN T_ME ON T_ME.ID  = VERTRAG_MENGEN.ID_T_ME" &
                              " LEFT JOIN T_RECHNUNGSART ON T_RECHNUNGSART.ID = VERTRAG_KOPF.ID_T_RECHNUNGSART" &
                              " LEFT JOIN VERTRAG_PLAN VP ON VP.ID_VERTRAG_MENGEN = VERTRAG_MENGEN.ID" &
                              " LEFT JOIN (  SELECT VP.ID_VERTRAG_MENGEN , SUM(VPM.MENGE_IST) SUM_MENGE_IST  , SUM(VPM.MENGE_SOLL) SUM_MENGE_SOLL" &
                              " FROM VERTRAG_PLAN  VP" &
                              " INNER JOIN  VERTRAG_PLAN_MENGE VPM ON VPM.ID_VERTRAG_PLAN = VP.ID" &
                              " INNER JOIN VERTRAG_MENGEN VM ON VM.ID = VP.ID_VERTRAG_MENGEN" &
                              " INNER JOIN  #MAIN_VM  ON  #MAIN_VM.ID = VM.ID" &
                              " GROUP BY VP.ID_VERTRAG_MENGEN ) SUM_PLAN ON SUM_PLAN.ID_VERTRAG_MENGEN = VERTRAG_MENGEN.ID " &
                              " OUTER APPLY(SELECT STUFF((SELECT DISTINCT ',' + ADR_KUNDE.KURZBEZEICHNUNG " &
                              " FROM VERTRAG_KOPF_KV " &
                              " LEFT JOIN VERTRAG_KOPF VK_KUNDE ON VK_KUNDE.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF " &
                              " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VK_KUNDE.ID_T_KAT_ADRESS " &
                              " LEFT JOIN ADR ADR_KUNDE ON ADR_KUNDE.ID = VK_KUNDE.ID_ADR_KU " &
                              " WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG =1 AND  VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = VERTRAG_KOPF.ID " &
                              " FOR XML PATH('')), 1, 1, '') AS ZUGEORDNET_KUNDE) KV_KUNDE "

        ' All three statements go in one batch, so the temp table exists while the SELECT and its
        ' SUM_PLAN subquery read it. It is dropped at the end of the batch.
        Dim sql As String = sqlMainVM & vbNewLine & sqlVM & vbNewLine & " DROP TABLE #MAIN_VM "

        ' This table becomes the grid's data source and also receives the readiness-report rows
        ' below, which fill the columns that the NULL placeholders created.
        Dim MainTable As DataTable = C_Data.Table(sql)

        For i As Integer = 0 To MainTable.Rows.Count - 1
            ' SELEKTION_NG is split on semicolons before it is handed to IsQuickSelection; a NULL
            ' value turns into an empty string through ToString.
            Dim Selektion() As String = Split(MainTable.Rows(i)("SELEKTION_NG").ToString, ";")
            Dim Holzart As String = ""
            Dim HolzSorte As String = ""
            Dim LieferAdresse As String = ""
            Dim verkäufer As String = ""
            Dim Transportmittel_n_übernehmen As String = ""
            Dim ID_T_TRANAUFTR_STATUS As String = ""
            Dim NachID_T_TRANAUFTR_STATUS As String = ""
            Dim Verbraucherland As String = ""
            Dim ID_ADR_LIEFER As String = ""
            Dim ID_ADR_ABLADE As String = ""
            ' Holzart and HolzSorte, as they stand after this call, drive the per-row transport
            ' quantity lookup below.
            c_vertrag.IsQuickSelection(Selektion, Holzart, HolzSorte, LieferAdresse, verkäufer, Transportmittel_n_übernehmen, ID_T_TRANAUFTR_STATUS, NachID_T_TRANAUFTR_STATUS, Verbraucherland, ID_ADR_LIEFER, ID_ADR_ABLADE)

            ' The one-row dummy source with LEFT JOINs always returns a row, even when no wood
            ' type or sort matches; the IDs passed are then NULL. Matching is case-insensitive
            ' because both sides are upper-cased, and single quotes are doubled inside the
            ' literals. This runs one query per contract row.
            Dim dt As DataTable = C_Data.Table("select  dbo.cust_f_wfp_TSP_TRANSPORTMITTEL_HOLZART_MENGE(T_HOLZART.ID," & bsiTransportmittel.Name & "," & MainTable.Rows(i)("ID_VERTRAG") & "," & MainTable.Rows(i)("ID_T_ME") & ", T_HOLZSORTE.ID ) MENGE" & " FROM " & " ( SELECT 1 ID  ) MAIN" & " LEFT JOIN T_HOLZART on upper(T_HOLZART.KURZ) ='" & Holzart.ToUpper.Replace("'", "''") & "' " & " LEFT JOIN T_HOLZSORTE on upper(T_HOLZSORTE.KURZ) ='" & HolzSorte.ToUpper.Replace("'", "''") & "' ")

            If dt.Rows.Count > 0 Then
                ' Only the first result row is used. It replaces the NULL placeholder in
                ' TRANSP_MENGE that the main select produced.
                MainTable.Rows(i)("TRANSP_MENGE") = dt.Rows(0)(0)
            End If
            dt = Nothing
        Next

        If bolSollIstIsVisible = True Then
            ' Load_LieferPlan gets the table only when the SOLL_COL_/IST_COL_ columns were
            ' created, that is, only in month mode with a non-empty plan list.
            Load_LieferPlan(MainTable)
        End If

        'Bereitsmeldung

        Dim sqlBM As String = "SELECT BEREITSMELDUNG.ID, 'BM' as TYP,  BEREITSMELDUNG.NUMMER BM_NAME , " &
                                " BEREITSMELDUNG.ID_ACL , ACL.KURZ BEREITSMELDUNG_ACL,  " &
                                " ADR_KU.KURZBEZEICHNUNG ADR_KUNDE ,  ADR_KU.NAME ADR_KUNDE_NAME , ADR_KU.VORNAME ADR_KUNDE_VORNAME,  ADR_KU.FIRMA  ADR_KU_FIRMA,  VERTRAG_KOPF.NUMMER VERTRAG_NUMMER,  " &
                                " BEREITSMELDUNG.DATUM_VON, BEREITSMELDUNG.DATUM_BIS ,   T_HOLZSORTE.KURZ BEZEICHNUNG,  " &
                                " T_ME.KURZ  as BEREITSMELDUNG_ME,  " &
                                " T_RECHNUNGSART.KURZ  as VERTRAG_RECHNUNGSART,  " &
                                " BEREITSMELDUNG.MENGE_FREIG_ABFRACHT ,  " &
                                " BEREITSMELDUNG.MENGE_GESAMT,   " &
                                " dbo.cust_f_wfp_TSP_TRANSPORTMITTEL_HOLZART_MENGE (ISNULL(BEREITSMELDUNG.ID_T_HOLZART,0)," & bsiTransportmittel.Name & ",NULL,BEREITSMELDUNG.ID_T_ME,NULL) TRANSP_MENGE ,  " &
                                " T_ME.KURZ as TA_ME " &
                                " FROM BEREITSMELDUNG " &
                                " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = BEREITSMELDUNG.ID_VERTRAG_KOPF " &
                                " LEFT JOIN ACL ON ACL.ID = BEREITSMELDUNG.ID_ACL " &
                                " LEFT JOIN ADR ADR_KU ON ADR_KU.ID = " & IIf(AssistentFrom = "IST_WB", "BEREITSMELDUNG.ID_ADR_LIEFERANT", "BEREITSMELDUNG.ID_ADR_KUNDE") &
                                " LEFT JOIN T_ME on T_ME.ID  = BEREITSMELDUNG.ID_T_ME " &
                                " LEFT JOIN T_HOLZSORTE on T_HOLZSORTE.ID  = BEREITSMELDUNG.ID_T_HOLZSORTE " &
                                " LEFT JOIN T_RECHNUNGSART ON T_RECHNUNGSART.ID = VERTRAG_KOPF.ID_T_RECHNUNGSART " &
                                " WHERE BEREITSMELDUNG.IST_VORLAGE =0 AND  BEREITSMELDUNG.DATUM_FREIGABE IS NOT NULL AND BEREITSMELDUNG.DATUM_ABGESCHLOSSEN IS NULL AND BEREITSMELDUNG.DATUM_STORNO IS NULL " & WfpNGgen.C_Selection.ACL("BEREITSMELDUNG", C_SharedData.ID_ACL)

        ' Selects readiness reports that are not templates, are released, and are neither closed
        ' nor cancelled, narrowed by the ACL filter. When AssistentFrom is "IST_WB" the address
        ' comes from the supplier instead of the customer. The transport quantity is computed in
        ' SQL with wood type 0 when none is set and without a contract.
        Dim BMTable As DataTable = C_Data.Table(sqlBM)

        For i As Integer = 0 To BMTable.Rows.Count - 1
            ' NewRow takes the schema of MainTable, so every field not copied below stays DBNull,
            ' for example REST_MENGE, PROZENT_MENGE and all month columns.
            Dim dr As DataRow = MainTable.NewRow

            With BMTable.Rows(i)
                dr("ID") = .Item("ID")
                dr("TYP") = .Item("TYP")
                ' Reports always get EDIT_PLAN 0, the same value that sqlVM gives contracts whose
                ' period differs from intLieferInterval.
                dr("EDIT_PLAN") = 0
                dr("BM_NAME") = .Item("BM_NAME")
                dr("ID_ACL_ORG") = .Item("ID_ACL")
                dr("VERTRAG_ACL_ORG") = .Item("BEREITSMELDUNG_ACL")
                dr("ADR_KUNDE") = .Item("ADR_KUNDE")
                dr("ADR_KUNDE_NAME") = .Item("ADR_KUNDE_NAME")
                dr("ADR_KUNDE_VORNAME") = .Item("ADR_KUNDE_VORNAME")
                dr("ADR_KU_FIRMA") = .Item("ADR_KU_FIRMA")
                dr("VERTRAG_NUMMER") = .Item("VERTRAG_NUMMER")
                dr("DATUM_LIEFER_VON") = .Item("DATUM_VON")
                dr("DATUM_LIEFER_BIS") = .Item("DATUM_BIS")
                dr("BEZEICHNUNG") = .Item("BEZEICHNUNG")
                ' For reports, MENGE holds the quantity released for transport and SUM_MENGE_IST
                ' holds the total quantity, so the footer sums mix both row types.
                dr("MENGE") = .Item("MENGE_FREIG_ABFRACHT")
                dr("SUM_MENGE_IST") = .Item("MENGE_GESAMT")
                dr("TRANSP_MENGE") = .Item("TRANSP_MENGE")
                dr("TA_ME") = .Item("TA_ME")

            End With

            MainTable.Rows.Add(dr)

        Next

        'für die ANZAHL_TA
        For i As Integer = 0 To MainTable.Rows.Count - 1
            ' The key combines ID and TYP, for example "42_VM" and "42_BM". This keeps a contract
            ' quantity and a report with the same ID apart. Rows without an entry in dTransport
            ' keep ANZAHL_TA as NULL.
            Dim key As String = MainTable.Rows(i)("ID").ToString & "_" & MainTable.Rows(i)("TYP").ToString
            Dim Anzahl As Integer = 0
            If dTransport.TryGetValue(key, Anzahl) Then
                MainTable.Rows(i)("ANZAHL_TA") = Anzahl
            End If
        Next

        ' Suspends redrawing while the bands and columns are torn down and rebuilt. The matching
        ' EndUpdate comes after the column positions are set.
        bgcPlan.BeginUpdate()
        bgvPlan.Bands.Clear()
        ' Clearing removes the previous month bands and columns, so a changed date range leaves no
        ' leftovers.
        bgvPlan.Columns.Clear()

        bgcPlan.DataSource = MainTable
        ' PopulateColumns creates one column per DataTable column, so the field names below are
        ' the SQL aliases and the month column names.
        bgvPlan.PopulateColumns()

        bgvPlan.OptionsView.ColumnAutoWidth = False

        Dim bndVertrag As GridBand = bgvPlan.Bands.AddBand(" ")
        ' Bands appear in the order they are added: contract details, then the months, then
        ' transport. In month mode the outer two are pinned left and right, so they stay in view
        ' while the month bands scroll.
        bndVertrag.Fixed = If(bciMonat.Checked, FixedStyle.Left, FixedStyle.None)
        bndVertrag.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        bndVertrag.Name = "VERTRAG"

        If bolSollIstIsVisible = True Then
            For i As Integer = 0 To lstPlanData.Count - 1
                Dim bandMonat As GridBand = bgvPlan.Bands.AddBand(lstPlanData(i).Name)
                bandMonat.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                ' The band Name is the plan ID, the same suffix used by SOLL_COL_/IST_COL_. The
                ' column loop below finds each month band by this name.
                bandMonat.Name = lstPlanData(i).ID
                bandMonat.Tag = "PLAN_DATA_" & bandMonat.Name

            Next
        End If

        Dim bndTA As GridBand = bgvPlan.Bands.AddBand(" ")
        bndTA.Fixed = If(bciMonat.Checked, FixedStyle.Right, FixedStyle.None)
        bndTA.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        bndTA.Name = "TA"

        Dim colMENGE_TA As New BandedGridColumn
        colMENGE_TA.FieldName = "MENGE_TA"
        colMENGE_TA.UnboundType = DevExpress.Data.UnboundColumnType.Decimal
        ' Computed by the grid rather than in SQL. For example, a TRANSP_MENGE of 25 and an
        ' ANZAHL_TA of 3 show 75, and the value updates as ANZAHL_TA is edited. The column is
        ' added after PopulateColumns, so the loop below also gives it a caption and a band.
        colMENGE_TA.UnboundExpression = "[TRANSP_MENGE] * [ANZAHL_TA]"
        bgvPlan.Columns.Add(colMENGE_TA)
        colMENGE_TA.VisibleIndex = 0

        For col As Integer = 0 To bgvPlan.Columns.Count - 1
            Dim FieldName As String = bgvPlan.Columns(col).FieldName
            With bgvPlan.Columns(col)

                ' Every column is made visible first. The cases below hide individual columns
                ' again, and the restore step hides columns that are not in the saved layout.
                .Visible = True
                .Name = FieldName
                ' This disables every column except ANZAHL_TA and the SOLL_COL_ columns, so only
                ' those can be edited. The IST_COL_ columns are also made read-only further down.
                If FieldName <> "ANZAHL_TA" AndAlso FieldName.StartsWith("SOLL_COL_") = False Then
                    C_GridDX.ColumnDisabled(bgvPlan.Columns(FieldName))
                End If

                'Caption

                Select Case FieldName
                    Case "ID", "EDIT_PLAN", "TRANSP_MENGE", "SELEKTION_NG"
                        ' Internal columns are hidden and also removed from the customization
                        ' form, so users cannot bring them back.
                        .Visible = False
                        .OptionsColumn.ShowInCustomizationForm = False
                    Case "VERTRAG_ACL_ORG"
                        .Caption = ColString("413")
                    Case "ADR_KUNDE"
                        .Caption = ColString("295")
                    Case "ADR_KUNDE_NAME"
                        .Caption = ColString("1007")
                    Case "ADR_KUNDE_VORNAME"
                        .Caption = ColString("1006")
                    Case "ADR_KU_FIRMA"
                        .Caption = ColString("1004")
                    Case "BM_NAME"
                        .Caption = ColString("2191")
                    Case "VERTRAG_NUMMER"
                        ' The contract number column gets a different caption depending on whether
                        ' AssistentFrom is "IST_KUNDE".
                        .Caption = If(AssistentFrom = "IST_KUNDE", ColString("3364"), ColString("2194"))
                    Case "T_LIEFERART_KURZ"
                        .Caption = ColString("857")
                    Case "BEZEICHNUNG"
                        .Caption = ColString("2463")
                    Case "VERTRAG_RECHNUNGSART"
                        .Caption = ColString("763")
                    Case "BEMERKUNG_INTERN"
                        .Caption = ColString("782")
                        ' The internal remark and the assigned customers are shown only when
                        ' AssistentFrom is "IST_WB".
                        .Visible = AssistentFrom = "IST_WB"
                    Case "ZUGEORDNET_KUNDE"
                        .Caption = ColString("4285")
                        .Visible = AssistentFrom = "IST_WB"
                    Case "VERTRAG_ME"
                        .Caption = ColString("344")
                    Case "MENGE"
                        .Caption = ColString("786")
                        ' Quantity columns show two decimals and a Sum footer. SUM_MENGE_IST below
                        ' follows the same pattern.
                        C_GridDX.gvColumnFormat(bgvPlan.Columns(col), "0.00")
                        .SummaryItem.DisplayFormat = "{0:n2}"
                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "SUM_MENGE_IST"
                        .Caption = ColString("2470")
                        .SummaryItem.DisplayFormat = "{0:n2}"
                        C_GridDX.gvColumnFormat(bgvPlan.Columns(col), "0.00")
                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum

                    Case "MENGE_DURCH"
                        .Caption = ColString("2464")
                        C_GridDX.gvColumnFormat(bgvPlan.Columns(col), "0.00")
                        .SummaryItem.DisplayFormat = "{0:n2}"
                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "MENGE_GEBUCHT"
                        .Caption = ColString("2465")
                        .SummaryItem.DisplayFormat = "{0:n2}"
                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "SUM_MENGE_TA"
                        .Caption = ColString("2466")
                        .SummaryItem.DisplayFormat = "{0:n2}"
                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "REST_MENGE"
                        .Caption = ColString("2224")
                        .SummaryItem.DisplayFormat = "{0:n2}"
                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum

                    Case "PROZENT_MENGE"
                        .Caption = ColString("2467")
                        Dim repo As New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar With {
                            .ShowTitle = True,
                            .PercentView = True,
                            .ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken
                        }
                        ' PROZENT_MENGE is drawn as a segmented progress bar with a percentage
                        ' title. For example, the value 75 from sqlVM fills three quarters of the
                        ' bar.
                        .ColumnEdit = repo

                    Case "ANZAHL_TA"

                        .Caption = ColString("2468")
                        .ColumnEdit = C_GridDX.FormatColNum("###0")
                        ' ANZAHL_TA, like the SOLL_COL_ columns, cannot be moved or hidden by the
                        ' user.
                        .OptionsColumn.AllowMove = False
                        .OptionsColumn.AllowShowHide = False

                    Case "MENGE_TA"
                        .Caption = ColString("2469")

                    Case "TA_ME"
                        .Caption = ColString("2471")

                    Case "DATUM_LIEFER_VON"
                        .Caption = ColString("767")
                    Case "DATUM_LIEFER_BIS"
                        .Caption = ColString("768")

                    Case Else

                        ' Catches the generated month columns and the remaining ID_ columns such
                        ' as ID_ACL, ID_VERTRAG and ID_T_ME. The plain ID column is already hidden
                        ' above.
                        If FieldName.StartsWith("SOLL_COL_") Then
                            .Caption = ColString("2317")
                            .ColumnEdit = C_GridDX.FormatColNum("#######0")
                            .OptionsColumn.AllowMove = False
                            .OptionsColumn.AllowShowHide = False
                        ElseIf FieldName.StartsWith("IST_COL_") Then
                            C_GridDX.ColumnReadOnly(bgvPlan.Columns(FieldName))
                            .Caption = ColString("2316")
                        ElseIf FieldName.StartsWith("ID_") Then
                            .OptionsColumn.ShowInCustomizationForm = False
                            .Visible = False
                        End If

                End Select

                'OwnerBand

                Select Case FieldName
                    ' Contract detail columns go to the left band and transport columns to the
                    ' right band. Month columns go to their month band only in month mode.
                    Case "VERTRAG_ACL_ORG", "ADR_KUNDE", "VERTRAG_NUMMER", "BM_NAME", "BEZEICHNUNG", "VERTRAG_RECHNUNGSART", "VERTRAG_ME", "MENGE", "SUM_MENGE_IST", "MENGE_DURCH", "ADR_KUNDE_NAME", "ADR_KUNDE_VORNAME", "ADR_KU_FIRMA", "DATUM_LIEFER_VON", "DATUM_LIEFER_BIS", "T_LIEFERART_KURZ", "BEMERKUNG_INTERN", "ZUGEORDNET_KUNDE"
                        .OwnerBand = bndVertrag
                    Case "MENGE_GEBUCHT", "SUM_MENGE_TA", "REST_MENGE", "PROZENT_MENGE", "ANZAHL_TA", "MENGE_TA", "TA_ME"
                        .OwnerBand = bndTA
                    Case Else

                        If bolSollIstIsVisible = True Then

                            If FieldName.StartsWith("SOLL_COL_") Then
                                ' Mid starts just after the nine-character prefix, so
                                ' "SOLL_COL_17" gives "17". That is the Name given to the matching
                                ' month band above.
                                Dim Band As String = Mid(FieldName, "SOLL_COL_".Length + 1)

                                .OwnerBand = bgvPlan.Bands(Band)

                            End If

                            If FieldName.StartsWith("IST_COL_") Then
                                Dim Band As String = Mid(FieldName, "IST_COL_".Length + 1)

                                .OwnerBand = bgvPlan.Bands(Band)

                            End If

                        End If
                End Select

            End With
        Next
        'setzt die Spalten in der richtige Position
        If lstColSettings.Count > 0 Then
            ' Only columns that existed before the refresh keep their saved position and width.
            ' Columns not in the saved list get ColVIndex -1 and are hidden. Month columns keep
            ' the layout that their bands define.
            For i As Integer = 0 To bgvPlan.Columns.Count - 1
                Dim FieldName As String = bgvPlan.Columns(i).FieldName
                If FieldName.StartsWith("SOLL_COL_") = False AndAlso FieldName.StartsWith("IST_COL_") = False Then
                    Dim ColSetting As ColSettings = lstColSettings.Where(Function(c) c.ColName = FieldName).FirstOrDefault
                    If ColSetting Is Nothing = False Then
                        With bgvPlan.Columns(i)
                            .ColVIndex = ColSetting.ColIndex
                            .Width = ColSetting.ColWidth
                        End With
                    Else
                        bgvPlan.Columns(i).ColVIndex = -1

                    End If
                End If

            Next
        End If

        ' Ends the update started before the rebuild, after data, bands, columns and positions are
        ' all in place.
        bgcPlan.EndUpdate()

        'letzte Einstellungen wiederherstellen
        If lstColSettings.Count > 0 Then
            ' Stored column and summary settings are reapplied only when a previous layout was
            ' captured. On the first build the defaults set above remain.
            _g.RestoreColumnSettings(False)
            _g.RestoreSummarySettings()
        End If

        ' Closes the wait form opened at the start of the rebuild.
        WaitFormDialog.CloseForm()

    End Sub

End Class
