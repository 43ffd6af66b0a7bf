Imports DorlaVex

''' <summary>
''' The wood (HAB rows linked by BM_HAB) of a delivery report, read-only, as the delivery report
''' form and its wizard show it. The rows are chosen in the BM_HDS list (c_BM.ShowHolz).
''' </summary>
Public Class ucHolzBM_info
    Inherits BaseWizzardPage

    Friend WithEvents gcHolz As New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Fill}
    Friend WithEvents gvHolz As New DevExpress.XtraGrid.Views.Grid.GridView

    Public Sub New()
        gcHolz.MainView = gvHolz
        gvHolz.OptionsBehavior.Editable = False
        Controls.Add(gcHolz)
    End Sub

    Public Sub Run(pIdBM_Kopf As Integer, pReadOnly As Boolean)
        gcHolz.DataSource = C_Data.Table("SELECT HAB.NUMMER, HAB.POLTER_NUMMER, T_HOLZART.KURZ AS HOLZART, T_HOLZSORTE.KURZ AS HOLZSORTE," &
            " HAB.MENGE, T_ME.KURZ AS ME, HAB.STK FROM BM_HAB INNER JOIN HAB ON HAB.ID = BM_HAB.ID_HAB" &
            " LEFT JOIN T_HOLZART ON T_HOLZART.ID = HAB.ID_T_HOLZART LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HAB.ID_T_HOLZSORTE" &
            " LEFT JOIN T_ME ON T_ME.ID = HAB.ID_T_ME WHERE BM_HAB.ID_BM_KOPF = @ID ORDER BY HAB.NUMMER", {C_Data.ParBindInt32("ID", pIdBM_Kopf)})
        gvHolz.PopulateColumns()
        gvHolz.OptionsView.ShowColumnHeaders = (gvHolz.RowCount <> 0)
        gvHolz.BestFitColumns()
    End Sub
End Class
