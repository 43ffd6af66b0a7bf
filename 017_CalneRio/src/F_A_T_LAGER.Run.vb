' Stores the read-only flag and Id, builds the grid menu, strings, action menu, grid and item
' list, then shows the form modally and returns whether it ended editable.
Partial Public Class F_A_T_LAGER
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcAuftragPrioritat As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

#Region "CLOSED"

    Public Function Run(ByVal pReadOnly As Boolean, ByVal pIdT_Lager As Integer) As Boolean
        bolReadOnly = pReadOnly
        IdT_Lager = pIdT_Lager

        gvMem = New JalviVia.C_GridView_Menu(gvMain)

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Dim FormAction As New C_FormAction(Me)
        FormAction.InitCustomActionMenu()

        RefreshGrid(0)

        Dim dtTemp As DataTable = DorlaVex.C_Data.Table("SELECT ID,WARENKATALOG.KURZ KURZ FROM WARENKATALOG WHERE FREIBIT1 = 1 ORDER BY KURZ")
        For iLauf As Integer = 0 To dtTemp.Rows.Count - 1
            ' Each list entry pairs the KURZ text with its integer ID. Only rows with FREIBIT1 = 1
            ' are listed, sorted by KURZ.
            lcbcArtikel.Items.Add(New CalbeTra.MyList(dtTemp.Rows(iLauf)("KURZ").ToString(), CInt(dtTemp.Rows(iLauf)("ID").ToString())))
        Next
        dtTemp = Nothing

        EnableButtons(True)

        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})

        ShowDialog()

        ' Read after ShowDialog returns, so this reflects bolReadOnly when the dialog closed, not
        ' necessarily pReadOnly.
        Run = Not bolReadOnly
    End Function
#End Region

End Class
