' Hides rows of gvVermData whose IS_VISIBLE column is not 1, and fills uchDetailGkl with the
' allowed T_GKL rows for the Holzsorte currently chosen in uchDetailHolzsorte.
Imports LanviVo
Imports ObraBex

Partial Public Class ucBRIRIVO_ControlsLSCHDetail
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Only hidden rows are marked Handled, so rows with IS_VISIBLE 1 still pass through the grid's
    ''' normal filter.
    ''' </summary>
    Private Sub gvVermData_CustomRowFilter(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowFilterEventArgs) Handles gvVermData.CustomRowFilter
        If Convert.ToInt32(TryCast(TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).DataSource, DataView).Item(e.ListSourceRow).Item("IS_VISIBLE")) <> 1 Then
            e.Visible = False
            e.Handled = True
        End If
    End Sub
    Private Sub uchDetailGkl_ValueChanged() Handles uchDetailGkl.ValueChanged
    End Sub

    Private Sub uchDetailGkl_ValueDataSource() Handles uchDetailGkl.ValueDataSource
        ' The literal 0 before ValueID keeps the comparison numeric, so a ValueID of 12 becomes "=
        ' 012", which reads as 12.
        Dim I_GklStr As String = " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG " &
            "  FROM T_GKL " &
            " LEFT JOIN TSP_HS_GKL ON ID_T_GKL = T_GKL.ID WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & uchDetailHolzsorte.ValueID & " ORDER BY T_GKL.LDNR "
        C_Comm.uchSQL(uchDetailGkl, I_GklStr)
    End Sub

    Public Delegate Sub XtraTabClickEventHandler()

End Class
