' Backs the editing form for goods rows shown in gvRechWaren. It fills the unit-price fields from
' the catalog price of the item in sbWarenkatalog.Tag, taking sales or purchase prices depending
' on ist_Ausgang. It builds the SQL behind the lookup fields, each limited by IdACL. After an
' order is picked, it sets default cost objects and activities. It also manages the column-model
' submenu of the grid. InitModelle_Spalten builds that submenu and hands the chosen entry to
' Model_Changed, which calls RefreshGrid and then loaddx unless bolLoad is set.
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports CalneRio
Imports ValvaLia
Imports MidetorNGgen
Imports LanreTo
Imports ObraBex
Imports ZenroRa
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Partial Public Class F_Rech_Waren
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Fills only one of the two unit-price fields and clears the other. Within the ist_Ausgang
    ''' choice of sales or purchase columns, the item's IST_NETTO flag picks the net or gross price.
    ''' Nothing happens while no price category is selected.
    ''' </summary>
    Private Sub GetEinhPreis()
        If Not uchKatPreise.ValueID = "" Then
            ' CInt("0" & Tag) turns an empty catalog tag into 0, and a tag of "57" into "057",
            ' which is 57. Id 0 matches no price row, so that case ends in the clearing branch
            ' below. ValueID is known to be non-empty at this point.
            Dim tblw As DataTable = C_Data.Table("SELECT " &
                                          IIf(ist_Ausgang, "CASE WARENKATALOG.IST_NETTO WHEN 1 THEN PREIS_EINH_VERKAUF_NETTO ELSE PREIS_EINH_VERKAUF_BRUTTO END", "CASE WARENKATALOG.IST_NETTO WHEN 1 THEN PREIS_EINH_EINKAUF_NETTO ELSE PREIS_EINH_EINKAUF_BRUTTO END") &
                                          " AS 'PREIS'," &
                                          " WARENKATALOG.IST_NETTO" &
                                          " FROM WARENKATALOG_PREISE" &
                                          " LEFT JOIN WARENKATALOG ON ID_WARENKATALOG = WARENKATALOG.ID" &
                                          " WHERE ID_WARENKATALOG = " & CInt("0" & sbWarenkatalog.Tag) & " AND ID_T_KAT_PREISE = " & CInt(uchKatPreise.ValueID))
            ' There is no price for this item and category pair, so both fields are blanked and
            ' the method returns. The caller still runs CalcPreis afterwards.
            If tblw.Rows.Count = 0 Then
                ucnEinhpreisNetto.Value = ""
                ucnEinhpreisBrutto.Value = ""
                Exit Sub
            End If

            ' IST_NETTO comes from the LEFT JOIN on WARENKATALOG. For example, an item with
            ' IST_NETTO 1 and price 10.00 gives Netto "10.00" and an empty Brutto.
            If tblw.Rows(0)("IST_NETTO") Then
                ucnEinhpreisBrutto.Value = ""
                ucnEinhpreisNetto.Value = tblw.Rows(0)("PREIS").ToString
            Else
                ucnEinhpreisBrutto.Value = tblw.Rows(0)("PREIS").ToString
                ucnEinhpreisNetto.Value = ""
            End If
            tblw = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The price is loaded before CalcPreis, so the recalculation sees the price of the new
    ''' category.
    ''' </summary>
    Private Sub uchKatPreise_ValueChanged() Handles uchKatPreise.ValueChanged
        GetEinhPreis()
        CalcPreis()
    End Sub

    Private Sub uchMwst_ValueChanged() Handles uchMwst.ValueChanged
        ' SelectedIndex 0 clears the gross field, and any other index clears the net field. Only
        ' the side chosen in rgNettoBrutto keeps a value when CalcPreis runs with the new rate.
        If rgNettoBrutto.SelectedIndex = 0 Then ucnEinhpreisBrutto.Value = "" Else ucnEinhpreisNetto.Value = ""
        CalcPreis()
    End Sub

    Private Sub ucnEinhpreisBrutto_ValueChanged() Handles ucnEinhpreisBrutto.ValueChanged
        ' Entering a gross price discards the net one, so CalcPreis starts from the gross value
        ' alone.
        ucnEinhpreisNetto.Value = ""
        CalcPreis()
    End Sub

    Private Sub gvRechWaren_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvRechWaren.DoubleClick
        ' Editing starts only while the edit button is enabled and always visible. The mouse must
        ' also be over a data row, not a header or empty space. The action reuses the button's own
        ' click.
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim View As GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim pt As Point = View.GridControl.PointToClient(Control.MousePosition)
            If View.CalcHitInfo(pt).InRow Then bbiBearbeiten.PerformClick()
        End If
    End Sub

    'ucHelp
    Private Sub uchLieferant_ValueDataSource() Handles uchLieferant.ValueDataSource
        Dim strSql As String = ""
        Dim strWhere As String = ""
        ' strSql and strWhere start empty and are filled by MainFromWhere for the
        ' "ADR_WALDB_LIEFR_HELP" selection. A WHERE clause is appended only when strWhere comes
        ' back non-empty.
        C_Selection.MainFromWhere("ADR_WALDB_LIEFR_HELP", strSql, strWhere, IdACL)
        C_Comm.uchSQL(uchLieferant, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strSql &
                   IIf(strWhere = "", "", " WHERE " & strWhere))
    End Sub

    Private Sub uchLieferant_ValuePressCtrl() Handles uchLieferant.ValuePressCtrl
        Using frm As New F_Adresse_Suchen
            ' The address search opens with the current id. ValuePressCtrlOK becomes "ID" when Run
            ' returns True, and "" otherwise.
            uchLieferant.ValuePressCtrlOK = CType(If(frm.Run(uchLieferant.ValueID, "ADR_WALDB_LIEFR_HELP", IdACL), "ID", ""), String)
        End Using
    End Sub

    'ucHelp
    Private Sub uchKunde_ValueDataSource() Handles uchKunde.ValueDataSource
        Dim strSql As String = ""
        Dim strWhere As String = ""
        ' Same pattern as the supplier lookup, using the "ADR_KUNDE_HELP" selection.
        C_Selection.MainFromWhere("ADR_KUNDE_HELP", strSql, strWhere, IdACL)
        C_Comm.uchSQL(uchKunde, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strSql &
                   IIf(strWhere = "", "", " WHERE " & strWhere))
    End Sub

    Private Sub uchKunde_ValuePressCtrl() Handles uchKunde.ValuePressCtrl
        Using frm As New F_Adresse_Suchen
            ' Same as the supplier search: "ID" on a True result from Run, "" otherwise.
            uchKunde.ValuePressCtrlOK = CType(If(frm.Run(uchKunde.ValueID, "ADR_KUNDE_HELP", IdACL), "ID", ""), String)
        End Using
    End Sub

    Private Sub gvRechWaren_RowCountChanged(sender As Object, e As EventArgs) Handles gvRechWaren.RowCountChanged
        ' When rows are added or removed while a data row is still focused, the focus handler is
        ' rerun so dependent controls follow that row.
        If Not IsNothing(gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)) Then gvRechWaren_FocusedRowChanged(gvRechWaren, Nothing)
    End Sub

    Private Sub bbiAuftragProjekt_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuftragProjekt.ItemClick
        Dim IdKopf2 As Integer = 0
        ' IdKopf2 stays 0 when no data row is focused (negative handle) or the cell is empty.
        If gvRechWaren.FocusedRowHandle >= 0 Then IdKopf2 = CInt("0" & gvRechWaren.GetRowCellValue(gvRechWaren.FocusedRowHandle, "ID_AUFTRAG_KOPF"))

        Using frmsptag As New F_Rech_Waren_Auftrag
            ' The dialog result goes with IdKopf to C_Rech.AuftragToWaren. Only when that returns
            ' True is the grid reloaded with no row preselected (0), bolRun set and the buttons
            ' enabled.
            If C_Rech.AuftragToWaren(frmsptag.Run(IdKopf, IdKopf2), IdKopf) Then
                RefreshGrid(0)
                bolRun = True
                EnableButtons(True)
            End If
        End Using
    End Sub

    Private Sub uchAuftrag_Kopf_ValueDataSource() Handles uchAuftrag_Kopf.ValueDataSource
        Dim strSQL As String = ""
        ' Only orders without a closing date are listed. The ACL fragment is appended directly
        ' after the IS NULL condition.
        strSQL = "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME AS LANG FROM AUFTRAG_KOPF" &
                  " WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " & C_Selection.ACL("AUFTRAG_KOPF", IdACL) &
                  " ORDER BY AUFTRAG_KOPF.NUMMER"
        C_Comm.uchSQL(uchAuftrag_Kopf, strSQL)
    End Sub

    ''' <summary>
    ''' The links of the chosen order decide the defaults, first for cost objects and then for
    ''' activities. With no linked entry, the catalog item's own value is used, or the field is
    ''' cleared when no item is set. With exactly one, that entry is taken. With several, the
    ''' current value is kept only if it is among them.
    ''' </summary>
    Private Sub uchAuftrag_Kopf_ValueChanged() Handles uchAuftrag_Kopf.ValueChanged
        Dim tblw As DataTable
        tblw = C_Data.Table("SELECT T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG AS KURZ" &
                            " FROM T_KLR_KOSTENTRAEGER" &
                            " INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER ON AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF" &
                            " And AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID" &
                            " WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = " & CInt("0" & uchAuftrag_Kopf.ValueID) &
                            " ORDER BY T_KLR_KOSTENTRAEGER.NUMMER")
        If tblw.Rows.Count = 0 Then
            ' An empty Tag means no catalog item is selected.
            If sbWarenkatalog.Tag = "" Then
                uchKostenTraeger.Value = ""
            Else
                Dim tblk As DataTable = C_Data.Table("SELECT WARENKATALOG.ID_T_KLR_KOSTENTRAEGER ID, T_KLR_KOSTENTRAEGER.NUMMER, T_KLR_KOSTENTRAEGER.LANG AS KURZ" &
                                        " FROM WARENKATALOG" &
                                        " LEFT JOIN T_KLR_KOSTENTRAEGER ON " &
                                        " T_KLR_KOSTENTRAEGER.ID = WARENKATALOG.ID_T_KLR_KOSTENTRAEGER" &
                                        " WHERE WARENKATALOG.ID = " & CInt(sbWarenkatalog.Tag))
                ' Because of the LEFT JOIN, an item without a cost object still returns a row. Its
                ' ID is then DBNull, which ToString turns into "", so the field is cleared.
                If tblk.Rows(0)("ID").ToString = "" Then
                    uchKostenTraeger.Value = ""
                Else
                    uchKostenTraeger.ValueID = tblk.Rows(0)("ID").ToString
                    uchKostenTraeger.Value = tblk.Rows(0)("NUMMER").ToString
                    uchKostenTraeger.ValueLong = tblk.Rows(0)("KURZ").ToString
                End If
                tblk = Nothing
            End If
        ElseIf tblw.Rows.Count = 1 Then
            uchKostenTraeger.ValueID = tblw.Rows(0)("ID").ToString
            uchKostenTraeger.Value = tblw.Rows(0)("NUMMER").ToString
            uchKostenTraeger.ValueLong = tblw.Rows(0)("KURZ").ToString
        Else
            ' For example, with linked ids 3 and 8, a current id of 5 is cleared and 8 is kept. An
            ' empty ValueID becomes 0 and never matches.
            If Not tblw.AsEnumerable().Where(Function(r) r.Field(Of Integer)("ID") = CInt("0" & uchKostenTraeger.ValueID)).Any() Then
                uchKostenTraeger.Value = ""
            End If
        End If
        ' Linked activities are also limited to those whose ID_ACL_ORG is null or equal to IdACL;
        ' ISNULL maps the null case onto IdACL.
        tblw = C_Data.Table("Select T_KLR_TAETIGKEIT.ID, T_KLR_TAETIGKEIT.NUMMER,T_KLR_TAETIGKEIT.LANG From T_KLR_TAETIGKEIT" &
                            " INNER JOIN AUFTRAG_T_KLR_TAETIGKEIT On AUFTRAG_T_KLR_TAETIGKEIT.ID_T_KLR_TAETIGKEIT = T_KLR_TAETIGKEIT.ID" &
                            " WHERE AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = " & CInt("0" & uchAuftrag_Kopf.ValueID) & " AND ISNULL(T_KLR_TAETIGKEIT.ID_ACL_ORG," & IdACL & ") = " & IdACL &
                            " ORDER BY T_KLR_TAETIGKEIT.NUMMER")
        If tblw.Rows.Count = 0 Then
            If sbWarenkatalog.Tag = "" Then
                uchTaetigKeit.Value = ""
            Else
                ' The subquery takes the catalog item's activity id. It yields no row when the
                ' item has none, which clears the field.
                Dim tblt As DataTable = C_Data.Table("Select ID,NUMMER,T_KLR_TAETIGKEIT.LANG From T_KLR_TAETIGKEIT" &
                                                            " WHERE ID IN (SELECT ID_T_KLR_TAETIGKEIT FROM WARENKATALOG WHERE ID = " & CInt(sbWarenkatalog.Tag) & ")")
                If tblt.Rows.Count = 0 Then
                    uchTaetigKeit.Value = ""
                Else
                    uchTaetigKeit.ValueID = tblt.Rows(0)("ID").ToString
                    uchTaetigKeit.Value = tblt.Rows(0)("NUMMER").ToString
                    uchTaetigKeit.ValueLong = tblt.Rows(0)("LANG").ToString
                End If
                tblt = Nothing
            End If
        ElseIf tblw.Rows.Count = 1 Then
            uchTaetigKeit.ValueID = tblw.Rows(0)("ID").ToString
            uchTaetigKeit.Value = tblw.Rows(0)("NUMMER").ToString
            uchTaetigKeit.ValueLong = tblw.Rows(0)("LANG").ToString
        Else
            If Not tblw.AsEnumerable().Where(Function(r) r.Field(Of Integer)("ID") = CInt("0" & uchTaetigKeit.ValueID)).Any() Then
                uchTaetigKeit.Value = ""
            End If
        End If
        ' Runs after both default passes. It also covers BetriebsNr and Projekt, whose lists
        ' depend on the chosen order through their ValueDataSource handlers.
        uchKostenTraeger.ValueCheck()
        uchTaetigKeit.ValueCheck()
        uchBetriebsNr.ValueCheck()
        uchProjekt.ValueCheck()
    End Sub

    Private Sub uchProjekt_ValueDataSource() Handles uchProjekt.ValueDataSource
        Dim strSQL As String = ""
        ' Without an order, all projects with ID_ACL null or allowed by the ACL are listed. With
        ' an order, only projects linked to it are listed. Both cases exclude UNZULASSIG entries
        ' and sort by LDNR.
        If uchAuftrag_Kopf.ValueID = "" Then
            strSQL = "SELECT T_KLR_PROJEKT.ID, T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG" &
               " FROM T_KLR_PROJEKT" &
               " WHERE T_KLR_PROJEKT.UNZULASSIG = 0 AND" &
               " (T_KLR_PROJEKT.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_PROJEKT", IdACL), 6) & ")" &
               " ORDER BY T_KLR_PROJEKT.LDNR"
        Else
            strSQL = "SELECT T_KLR_PROJEKT.ID,  T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG" &
                        " FROM T_KLR_PROJEKT" &
                        " INNER JOIN AUFTRAG_T_KLR_PROJEKT On AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID" &
                        " WHERE AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = " & CInt(uchAuftrag_Kopf.ValueID) & " AND T_KLR_PROJEKT.UNZULASSIG = 0" &
                        " ORDER BY T_KLR_PROJEKT.LDNR"
        End If
        C_Comm.uchSQL(uchProjekt, strSQL)
    End Sub
    Private Sub uchProjekt_ValueChanged() Handles uchProjekt.ValueChanged
    End Sub

    Private Sub uchBetriebsNr_ValueDataSource() Handles uchBetriebsNr.ValueDataSource
        Dim strSQL As String = ""
        ' Works like the project source: with no order, an ACL-limited list; with an order, only
        ' the linked operation numbers.
        If uchAuftrag_Kopf.ValueID = "" Then
            strSQL = "SELECT T_KLR_BETRIEBSNR.ID, T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG" &
               " FROM T_KLR_BETRIEBSNR" &
               " WHERE T_KLR_BETRIEBSNR.UNZULASSIG = 0 AND" &
               " (T_KLR_BETRIEBSNR.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_BETRIEBSNR", IdACL), 6) & ")" &
               " ORDER BY T_KLR_BETRIEBSNR.LDNR"
        Else
            strSQL = "SELECT T_KLR_BETRIEBSNR.ID,  T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG" &
                        " FROM T_KLR_BETRIEBSNR" &
                        " INNER JOIN AUFTRAG_T_KLR_BETRIEBSNR On AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID" &
                        " WHERE AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = " & CInt(uchAuftrag_Kopf.ValueID) & " AND T_KLR_BETRIEBSNR.UNZULASSIG = 0" &
                        " ORDER BY T_KLR_BETRIEBSNR.LDNR"
        End If
        C_Comm.uchSQL(uchBetriebsNr, strSQL)
    End Sub
    Private Sub uchBetriebsNr_ValueChanged() Handles uchBetriebsNr.ValueChanged

    End Sub
    Private Sub gvRechWaren_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvRechWaren.CustomDrawCell
        Select Case strTable
            Case "RECH_KOPF"
                If e.RowHandle >= 0 Then
                    If gvRechWaren.GetRowCellValue(e.RowHandle, "ID_RECH_WAREN_ABSCHLAGSZAHLUNG").ToString() <> "" Then
                    End If
                End If
        End Select
    End Sub

    Private Sub uchKonto_ValueDataSource() Handles uchKonto.ValueDataSource
        ' ist_Ausgang selects KONTOART 3 or 4. A null UNZULASSIG counts as allowed.
        C_Comm.uchSQL(uchKonto, "SELECT T_KONTO.ID, T_KONTO.NUMMER, T_KONTO.LANG" &
                            " FROM T_KONTO WHERE ISNULL(T_KONTO.UNZULASSIG,0) = 0 AND " & IIf(ist_Ausgang, "T_KONTO.KONTOART =3", "T_KONTO.KONTOART =4") &
                            C_Selection.ACL_ORG("T_KONTO", IdACL) & " ORDER BY LDNR")
    End Sub

    ''' <summary>
    ''' Rebuilds the column-model submenu. A fixed first entry has Name "0" and an empty Tag. One
    ''' entry follows for each stored model for this relation, user and ACL. Item Name carries the
    ''' model id and Tag carries the model text.
    ''' </summary>
    Private Sub InitModelle_Spalten(pOldID_Model As Integer, pIdModel As Integer)
        ' For example, strTable "RECH_KOPF" gives "F_Waren_RECH_KOPF_GC".
        Dim Relation As String = "F_Waren_" & strTable & "_GC"
        ' A pOldID_Model of -1 marks a first build. The requested id is then dropped, and the loop
        ' below picks the row flagged STANDART.
        If pOldID_Model = -1 Then pIdModel = 0

        ' The old links are passed to DisposeItems together with Model_Changed before the list is
        ' cleared and refilled.
        CalneRio.C_Menu.DisposeItems(bsiModel_Spalten.ItemLinks, AddressOf Model_Changed)

        bsiModel_Spalten.ItemLinks.Clear()
        Dim bbti As BarButtonItem
        bbti = New BarButtonItem(rcRechWaren.Manager, CStr(ColString("214")))
        AddHandler bbti.ItemClick, AddressOf Model_Changed
        bbti.Tag = ""
        bbti.Name = CStr(0)
        bsiModel_Spalten.AddItem(bbti)

        Dim tblModel As DataTable
        tblModel = C_Data.Table("midetor_MODELS_REL_SEL",
                    {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                    C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                    C_Data.ParBindNVarCh("RELATION", 70, Relation)})

        For i = 0 To tblModel.Rows.Count - 1
            bbti = New BarButtonItem(rcRechWaren.Manager, tblModel.Rows(i)("NAME").ToString)
            AddHandler bbti.ItemClick, AddressOf Model_Changed
            bbti.Tag = tblModel.Rows(i)("MODEL").ToString
            bbti.Name = tblModel.Rows(i)("ID").ToString
            bsiModel_Spalten.AddItem(bbti)
            ' Only the first STANDART row is used, because pIdModel is no longer 0 after it is
            ' taken.
            If pOldID_Model = -1 AndAlso pIdModel = 0 Then
                If CBool(tblModel.Rows(i)("STANDART")) Then
                    pIdModel = CInt(tblModel.Rows(i)("ID").ToString)
                End If
            End If
        Next
        tblModel = Nothing
        Dim x As Integer = 0
        ' Finds the link whose Name equals the id. When no link matches, x ends equal to Count.
        For x = 0 To bsiModel_Spalten.ItemLinks.Count - 1
            If bsiModel_Spalten.ItemLinks(x).Item.Name.ToString = pIdModel.ToString Then Exit For
        Next
        ' Model_Changed runs when the id was not found, falling back to entry 0, or when the id
        ' differs from the old one. Otherwise only the caption, tag and name are copied, with no
        ' grid reload. For example, with old 5 and new 5 found at x = 2, only the texts are
        ' copied.
        If x = bsiModel_Spalten.ItemLinks.Count OrElse pOldID_Model <> pIdModel Then
            Model_Changed(bsiModel_Spalten.ItemLinks(CInt(IIf(x = bsiModel_Spalten.ItemLinks.Count, 0, x))), Nothing)
        Else
            bsiModel_Spalten.Caption = bsiModel_Spalten.ItemLinks(x).Item.Caption
            bsiModel_Spalten.Tag = bsiModel_Spalten.ItemLinks(x).Item.Tag
            bsiModel_Spalten.Name = bsiModel_Spalten.ItemLinks(x).Item.Name
        End If
    End Sub

    ''' <summary>
    ''' Called from menu clicks with e set, and directly from InitModelle_Spalten with an item link
    ''' and Nothing. bsiModel_Spalten.Name keeps the model id that is later read with CInt.
    ''' </summary>
    Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiModel_Spalten.Caption = sender.Item.Caption
            bsiModel_Spalten.Tag = sender.Item.Tag
            bsiModel_Spalten.Name = sender.Item.Name
        Else
            bsiModel_Spalten.Caption = e.Item.Caption
            bsiModel_Spalten.Tag = e.Item.Tag
            bsiModel_Spalten.Name = e.Item.Name
        End If
        ' While bolLoad is set, only the submenu state changes.
        If Not bolLoad Then
            Dim ID As Integer = 0
            If gcRechWaren.Visible Then
                ' Keeps the ID of the first selected row with a non-negative handle, so
                ' RefreshGrid receives it. The ID stays 0 when nothing qualifies or the grid is
                ' hidden.
                For i As Integer = 0 To gvRechWaren.SelectedRowsCount - 1
                    If gvRechWaren.GetSelectedRows()(i) >= 0 Then
                        ID = CInt(gvRechWaren.GetDataRow(gvRechWaren.GetSelectedRows()(i))("ID"))
                        Exit For
                    End If
                Next
            End If
            ' Columns are cleared before RefreshGrid and loaddx, so the model layout is applied to
            ' a fresh column set.
            gvRechWaren.Columns.Clear()
            RefreshGrid(ID)
            loaddx(CInt(bsiModel_Spalten.Name))
        End If
    End Sub

    ''' <summary>
    ''' When GridModelLoad returns False and pAllowReset is True, loaddxNull resets the layout. If
    ''' pAllowReset is False, a failed load falls through to the caption pass instead. Any exception
    ''' also resets the layout.
    ''' </summary>
    Private Sub loaddx(pIdModel As Integer, Optional pAllowReset As Boolean = True)
        Try
            If Not New C_DxModel().GridModelLoad(gcRechWaren, CStr(pIdModel)) And pAllowReset Then
                loaddxNull(gcRechWaren)
            Else
                With gcRechWaren.MainView
                    ' Each column of the main view gets its caption through ColumnGridCaption,
                    ' from the last column to the first.
                    For i As Integer = CType(gcRechWaren.MainView, GridView).Columns.Count - 1 To 0 Step -1
                        ColumnGridCaption(CType(gcRechWaren.MainView, GridView).Columns(i))
                    Next
                End With
            End If
        Catch ex As Exception
            loaddxNull(gcRechWaren)
        End Try
    End Sub

End Class
