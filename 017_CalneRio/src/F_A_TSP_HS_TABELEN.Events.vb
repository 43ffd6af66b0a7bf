' Edits which STKL, Holzart and GKL entries are linked to each Holzsorte shown in the gvSorte
' grid. ValueData fills the three checked lists from their lookup tables. Focus changes, row count
' changes and cancel all reload the link tables TSP_HS_STKL, TSP_HS_HA and TSP_HS_GKL and tick the
' matching items. Editing starts with bbiBearbeiten, and the grid row can only be left while
' bbiClose is enabled. Saving rewrites each link table for the focused Holzsorte from the ticked
' items. The Refresh methods read the ID column of bound rows, so ValueData must bind the lists
' before they run.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo.c_grid
Imports ValvaLia
Imports JalviVia

Partial Public Class F_A_TSP_HS_TABELEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Clears every tick, then ticks each item whose ID appears in TSP_HS_STKL for the given
    ''' Holzsorte. The literal 0 before pIdT_HS keeps the SQL valid when the argument is empty,
    ''' which queries ID_T_HOLZSORTE = 0. For the argument "012" the condition reads = 0012, that is
    ''' 12. The inner loop stops at the first matching item for each link row, and IDs are compared
    ''' as objects with late-bound equality.
    ''' </summary>
    Private Sub RefreshSTKL(ByVal pIdT_HS As String)
        For i As Integer = 0 To listSTKL.ItemCount - 1
            listSTKL.SetItemChecked(i, False)
        Next

        Dim dtSTKL As DataTable = DorlaVex.C_Data.Table("SELECT ID_T_STKL FROM TSP_HS_STKL WHERE ID_T_HOLZSORTE = 0" + pIdT_HS)
        For m As Integer = 0 To dtSTKL.Rows.Count - 1
            For p As Integer = 0 To listSTKL.ItemCount - 1
                If CType(listSTKL.GetItem(p), DataRowView).Row.Item("ID") = dtSTKL.Rows(m).Item("ID_T_STKL") Then
                    listSTKL.SetItemChecked(p, True)
                    Exit For
                End If
            Next
        Next
        dtSTKL = Nothing
    End Sub

    ''' <summary>
    ''' Same steps as RefreshSTKL, reading TSP_HS_HA and ticking listHA.
    ''' </summary>
    Private Sub RefreshHA(ByVal pIdT_HS As String)
        For i As Integer = 0 To listHA.ItemCount - 1
            listHA.SetItemChecked(i, False)
        Next

        Dim dtHA As DataTable = DorlaVex.C_Data.Table("SELECT ID_T_HOLZART FROM TSP_HS_HA WHERE ID_T_HOLZSORTE = 0" + pIdT_HS)
        For m As Integer = 0 To dtHA.Rows.Count - 1
            For p As Integer = 0 To listHA.ItemCount - 1
                If CType(listHA.GetItem(p), DataRowView).Row.Item("ID") = dtHA.Rows(m).Item("ID_T_HOLZART") Then
                    listHA.SetItemChecked(p, True)
                    Exit For
                End If
            Next
        Next
        dtHA = Nothing
    End Sub

    ''' <summary>
    ''' Same steps as RefreshSTKL, reading TSP_HS_GKL and ticking listGKL.
    ''' </summary>
    Private Sub RefreshGKL(ByVal pIdT_HS As String)
        For i As Integer = 0 To listGKL.ItemCount - 1
            listGKL.SetItemChecked(i, False)
        Next

        Dim dtGKL As DataTable = DorlaVex.C_Data.Table("SELECT ID_T_GKL FROM TSP_HS_GKL WHERE ID_T_HOLZSORTE = 0" + pIdT_HS)
        For m As Integer = 0 To dtGKL.Rows.Count - 1
            For p As Integer = 0 To listGKL.ItemCount - 1
                If CType(listGKL.GetItem(p), DataRowView).Row.Item("ID") = dtGKL.Rows(m).Item("ID_T_GKL") Then
                    listGKL.SetItemChecked(p, True)
                    Exit For
                End If
            Next
        Next
        dtGKL = Nothing
    End Sub

    Private Sub ValueData()
        ' Each list shows KURZ followed by ten spaces as TEXT_VALUE. Only rows with UNZULASSIG
        ' null or 0 are offered, in LDNR order.
        Dim strSQl As String = " KURZ + '          ' AS TEXT_VALUE "
        listHA.DataSource = DorlaVex.C_Data.Table("SELECT ID,KURZ ,LANG, " + strSQl + " FROM T_HOLZART WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
        listGKL.DataSource = DorlaVex.C_Data.Table("SELECT ID,KURZ,LANG , " + strSQl + " FROM T_GKL WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
        listSTKL.DataSource = DorlaVex.C_Data.Table("SELECT ID,KURZ,LANG, " + strSQl + " FROM T_STKL WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")

        ' ID as ValueMember is what the Refresh methods read from each row and what the save
        ' handler reads with GetItemValue.
        listSTKL.DisplayMember = "TEXT_VALUE"
        listSTKL.ValueMember = "ID"
        listHA.DisplayMember = "TEXT_VALUE"
        listHA.ValueMember = "ID"
        listGKL.DisplayMember = "TEXT_VALUE"
        listGKL.ValueMember = "ID"
    End Sub

    Private Sub gvSorte_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvSorte.FocusedRowChanged
        Dim row As DataRow = CType(gvSorte.GetDataRow(gvSorte.FocusedRowHandle), DataRow)

        ' With no data row focused, the empty argument makes each Refresh query Holzsorte 0.
        ' Otherwise the focused ID is passed with a leading 0.
        If gvSorte.FocusedRowHandle < 0 Then
            RefreshSTKL("")
            RefreshHA("")
            RefreshGKL("")
        Else
            RefreshSTKL("0" + row.Item("ID").ToString)
            RefreshHA("0" + row.Item("ID").ToString)
            RefreshGKL("0" + row.Item("ID").ToString)
        End If
        row = Nothing
        ' EnableButtons(True) runs on every reload, including the ones triggered by cancel and by
        ' row count changes.
        EnableButtons(True)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' Editing needs a focused data row. Without one, message FE-GL-01 is shown and nothing
        ' changes.
        If gvSorte.FocusedRowHandle < 0 Then
            LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.info, "", "")
            Exit Sub
        End If
        EnableButtons(False)
        ' lastButton is where focus returns after saving.
        lastButton = bbiBearbeiten
    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' The focused row's ID, converted implicitly to Integer, is spliced into every statement
        ' below.
        Dim IdT_HS As Integer = CType(gvSorte.GetDataRow(gvSorte.FocusedRowHandle), DataRow).Item("ID").ToString
        Dim strMERGE As String = ""

        Dim strGoodAdd As String = ""
        Dim i As Integer
        ' Builds one SELECT per ticked item, joined by UNION ALL, as the MERGE source. For
        ' example, Holzsorte 12 with STKL 3 and 7 ticked gives the rows (12,3) and (12,7).
        For i = 0 To listSTKL.ItemCount - 1
            If listSTKL.GetItemChecked(i) Then
                strGoodAdd &= IIf(strGoodAdd = "", "", " UNION ALL ") & " SELECT " & IdT_HS & " ID_T_HOLZSORTE ,  " & listSTKL.GetItemValue(i) & " ID_T_STKL  "
            End If
        Next
        ' With nothing ticked there is no source query to merge from, so all links of this
        ' Holzsorte are deleted directly.
        If strGoodAdd = "" Then
            strMERGE = " DELETE FROM TSP_HS_STKL WHERE  ID_T_HOLZSORTE=0" & IdT_HS
        Else
            ' The CTE limits the target to this Holzsorte, so WHEN NOT MATCHED BY SOURCE deletes
            ' only its own unticked links. Existing rows (12,3) and (12,5) with source (12,3) and
            ' (12,7) insert (12,7), delete (12,5) and keep (12,3).
            strMERGE = " WITH T AS ( SELECT  ID_T_HOLZSORTE , ID_T_STKL FROM TSP_HS_STKL WHERE ID_T_HOLZSORTE=0" & IdT_HS & " )  MERGE T AS target USING ( " & strGoodAdd & " ) AS Source   ON (target.ID_T_HOLZSORTE = Source.ID_T_HOLZSORTE AND target.ID_T_STKL = Source.ID_T_STKL )  WHEN NOT MATCHED BY target THEN  INSERT (  ID_T_HOLZSORTE , ID_T_STKL ) VALUES (  ID_T_HOLZSORTE , ID_T_STKL  )  WHEN NOT MATCHED BY Source  THEN   DELETE; "
        End If
        DorlaVex.C_Data.ExecuteSQL(strMERGE)

        ' The builder must be emptied before reuse, or the Holzart rows would be appended to the
        ' STKL source.
        strGoodAdd = ""
        For i = 0 To listHA.ItemCount - 1
            If listHA.GetItemChecked(i) Then
                strGoodAdd &= IIf(strGoodAdd = "", "", " UNION ALL ") & " SELECT " & IdT_HS & " ID_T_HOLZSORTE ,  " & listHA.GetItemValue(i) & " ID_T_HOLZART  "
            End If
        Next
        If strGoodAdd = "" Then
            strMERGE = " DELETE FROM TSP_HS_HA WHERE  ID_T_HOLZSORTE=0" & IdT_HS
        Else
            strMERGE = " WITH T AS ( SELECT  ID_T_HOLZSORTE , ID_T_HOLZART FROM TSP_HS_HA WHERE ID_T_HOLZSORTE=0" & IdT_HS & " )  MERGE T AS target USING ( " & strGoodAdd & " ) AS Source" &
                       "   ON (target.ID_T_HOLZSORTE = Source.ID_T_HOLZSORTE AND target.ID_T_HOLZART = Source.ID_T_HOLZART )  WHEN NOT MATCHED BY target THEN  INSERT (  ID_T_HOLZSORTE , ID_T_HOLZART ) VALUES (  ID_T_HOLZSORTE , ID_T_HOLZART  )  WHEN NOT MATCHED BY Source  THEN   DELETE; "
        End If
        DorlaVex.C_Data.ExecuteSQL(strMERGE)

        ' The same sync runs for GKL, using a fresh builder.
        Dim strGoodAdd2 As String = ""
        For i = 0 To listGKL.ItemCount - 1
            If listGKL.GetItemChecked(i) Then
                strGoodAdd2 &= IIf(strGoodAdd2 = "", "", " UNION ALL ") & " SELECT " & IdT_HS & " ID_T_HOLZSORTE ,  " & listGKL.GetItemValue(i) & " ID_T_GKL  "
            End If
        Next
        If strGoodAdd2 = "" Then
            strMERGE = " DELETE FROM TSP_HS_GKL WHERE  ID_T_HOLZSORTE=0" & IdT_HS
        Else
            strMERGE = " WITH T AS ( SELECT  ID_T_HOLZSORTE , ID_T_GKL FROM TSP_HS_GKL WHERE ID_T_HOLZSORTE=0" & IdT_HS & " )  MERGE T AS target USING ( " & strGoodAdd2 & " ) AS Source" &
                       "   ON (target.ID_T_HOLZSORTE = Source.ID_T_HOLZSORTE AND target.ID_T_GKL = Source.ID_T_GKL )  WHEN NOT MATCHED BY target THEN  INSERT (  ID_T_HOLZSORTE , ID_T_GKL ) VALUES (  ID_T_HOLZSORTE , ID_T_GKL  )  WHEN NOT MATCHED BY Source  THEN   DELETE; "
        End If
        DorlaVex.C_Data.ExecuteSQL(strMERGE)

        EnableButtons(True)
        ' RefreshGrid receives the saved ID, and focus then returns to the button that started
        ' editing.
        RefreshGrid(IdT_HS)
        ValvaLia.C_Focus.SetFocus(Me, lastButton)
    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Rerunning the focus handler reloads the ticks from the database and discards unsaved
        ' changes. The handler uses neither argument, so Nothing is passed.
        gvSorte_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    Private Sub gvSorteGKL_BeforeLeaveRow(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvSorte.BeforeLeaveRow
        ' The grid row may only be left while bbiClose is enabled, which keeps unsaved ticks tied
        ' to the row they were made for.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_TSP_HS_GKL_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button counts as unsaved changes. Yes saves, and the form stays open if
        ' the save button is still enabled afterwards. No discards the changes through cancel, and
        ' Cancel stops the close.
        If (bbiSpeichern.Enabled) Then
            Select Case CalneRio.C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If (bbiSpeichern.Enabled) Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The layout, together with the gcSorte grid, is stored only when closing goes ahead.
        LanviVo.C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcSorte})
    End Sub

    ''' <summary>
    ''' One handler serves all seven export items, and the clicked item is passed on to
    ''' c_grid.Export.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick,
                                                                                                                       bbiExportToMHT.ItemClick, bbiExportToRTF.ItemClick,
                                                                                                                       bbiExportToText.ItemClick, bbiExportToXLS.ItemClick,
                                                                                                                       bbiExportToXLSX.ItemClick
        LanviVo.c_grid.Export(gcSorte, gvSorte, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcSorte, Me.Text, 1)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export group's caption button opens pmExport at the cursor.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    Private Sub gvSorteGKL_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvSorte.DoubleClick
        ' Double-click starts editing only when the edit button is enabled and always visible. The
        ' hit test at the cursor, converted to grid coordinates, must also land on a row rather
        ' than on headers or empty space.
        If (bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always) Then
            Dim view As GridView = DirectCast(sender, GridView)
            Dim p As Point = view.GridControl.PointToClient(Control.MousePosition)

            If view.CalcHitInfo(p).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub
    Private Sub gvSorteGKL_RowCountChanged(sender As Object, e As EventArgs) Handles gvSorte.RowCountChanged
        ' sender is used late-bound here. Whenever the row count changes and a data row is
        ' focused, the ticks are reloaded for that row.
        If (Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle))) Then gvSorte_FocusedRowChanged(gvSorte, Nothing)
    End Sub
End Class
