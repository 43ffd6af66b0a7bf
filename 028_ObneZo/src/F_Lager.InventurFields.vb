' Manages inventory-count rows for the current store on this form: adding and deleting rows in the
' grid bound to gcInventur, reloading grids when the date, text or booking editors change, and
' opening F_Lager_Zert for the focused booking. The handlers share form state such as IdT_Lager,
' bolLoad and bolChange, and reload through refreshInventur and RefreshGridLager.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo.C_Position
Imports DorlaVex

Partial Public Class F_Lager
    Inherits RibbonForm

    Private Sub sbAdd_Click(sender As Object, e As EventArgs) Handles sbAdd.Click
        Dim IdArtikel As String = ""
        Dim strSelect As String = "SELECT WARENKATALOG.ID,WARENKATALOG.KURZ FROM TSP_LAGER_ARTIKEL " &
                                  " INNER JOIN WARENKATALOG ON WARENKATALOG.ID = TSP_LAGER_ARTIKEL.ID_WARENKATALOG" &
                                  " WHERE TSP_LAGER_ARTIKEL.ID_T_LAGER = " & IdT_Lager & " ORDER BY WARENKATALOG.KURZ"
        Dim datNew As DataRow
        ' GridHelp offers only articles assigned to the current store, sorted by KURZ, and on
        ' success leaves the chosen ID in IdArtikel.
        If GridHelp(Me, ColString("4003"), IdArtikel, strSelect) Then
            ' An article already in the grid gets its MENGE cell focused for editing instead of a
            ' second row.
            For intI = 0 To gvInventur.RowCount - 1
                If gvInventur.GetRowCellValue(intI, "ID_T_WARENKATALOG") = IdArtikel Then
                    gvInventur.FocusedRowHandle = intI
                    gvInventur.FocusedColumn = gvInventur.Columns("MENGE")
                    gvInventur.ShowEditor()
                    Exit Sub
                End If
            Next

            datNew = CType(gcInventur.DataSource, DataTable).NewRow
            datNew("ID_T_WARENKATALOG") = CInt(IdArtikel)
            ' The unit is the store's T_ME.KURZ. The LEFT JOIN turns a store without a unit into
            ' an empty string, but Rows(0) needs the store row to exist.
            datNew("ME") = C_Data.Table("SELECT T_ME.KURZ ME FROM T_LAGER LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME WHERE T_LAGER.ID = " & IdT_Lager).Rows(0).Item(0).ToString
            CType(gcInventur.DataSource, DataTable).Rows.Add(datNew)
            ' The new row goes into the bound table, so the grid is initialized before moving to
            ' the last row and opening the MENGE editor there.
            gcInventur.ForceInitialize()
            gvInventur.MoveLast()
            Application.DoEvents()
            gvInventur.FocusedColumn = gvInventur.Columns("MENGE")
            gvInventur.ShowEditor()
        End If
    End Sub

    Private Sub sbDel_Click(sender As Object, e As EventArgs) Handles sbDel.Click
        If gvInventur.FocusedRowHandle >= 0 Then
            gvInventur.DeleteRow(gvInventur.FocusedRowHandle)
        End If
    End Sub

    Private Sub beiBuchungen_EditValueChanged(sender As Object, e As EventArgs) Handles beiBuchungen.EditValueChanged
        ' Skipped while bolLoad is set, so loading values does not trigger a refresh.
        If Not bolLoad Then RefreshGridLager()
    End Sub

    Private Sub ucdInventur_ValueChanged() Handles ucdInventur.ValueChanged
        refreshInventur(-1)
    End Sub

    Private Sub teInventur_EditValueChanged(sender As Object, e As EventArgs) Handles teInventur.EditValueChanged
    End Sub

    Private Sub teInventur_Validating(sender As Object, e As CancelEventArgs) Handles teInventur.Validating
        refreshInventur(-1)
    End Sub

    Private Sub bbiZert_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiZert.ItemClick
        Dim IdInventurKopf As Integer = 0

        ' The "0" prefix turns an empty ID into 0, so "" becomes "0" (0) and "17" becomes "017"
        ' (17).
        If gvInventurKopf.FocusedRowHandle >= 0 Then IdInventurKopf = "0" & gvInventurKopf.GetFocusedRowCellValue("ID").ToString

        If IdInventurKopf <> 0 Then
            Dim IdInventur As Integer = 0
            If gvInventur.FocusedRowHandle >= 0 Then
                If gvInventur.GetFocusedRowCellValue("ID_LAGERINVENTURBUCHUNG").ToString <> "" Then
                    IdInventur = gvInventur.GetFocusedRowCellValue("ID_LAGERINVENTURBUCHUNG")

                    Dim datLast As Boolean = True
                    Dim datC As DataTable = C_Data.Table("SELECT MAX(ID) FROM LAGERINVENTUR_KOPF WHERE ID_T_LAGER = " & IdT_Lager)
                    ' datLast is True only when the store has a newest head ID that differs from
                    ' the selected head, meaning the selected count is not the latest.
                    datLast = (datC.Rows.Count > 0 AndAlso datC.Rows(0).Item(0).ToString <> "") AndAlso datC.Rows(0).Item(0) <> IdInventurKopf
                    datC = Nothing

                    Dim frmZert As New F_Lager_Zert
                    ' Only a True result from Run reloads the selected head's rows, re-enables the
                    ' buttons and sets bolChange.
                    If frmZert.Run(datLast, "INVENTUR", IdInventur) Then
                        refreshInventur(IdInventurKopf)
                        EnableButtons(True)
                        bolChange = True
                    End If
                    frmZert.Dispose()
                End If
            End If
        End If
    End Sub

End Class
