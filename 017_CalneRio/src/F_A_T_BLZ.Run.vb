' Shows the form as a modal picker over the gvBLZ grid. Run stores its arguments in form fields,
' loads the nation lookup and the grid, and may apply a search filter before blocking in
' ShowDialog. After the dialog closes, bAusWahl decides whether the selected row's ID is written
' back to the ByRef argument.
Partial Class F_A_T_BLZ
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcBLZDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(ByVal pReadOnly As Boolean, ByRef pIdT_BLZ_ByRef As String, ByVal pIdNation As Integer) As Boolean
        ' Passing an empty search text means no find filter is applied.
        Return Run(pReadOnly, pIdT_BLZ_ByRef, pIdNation, "")
    End Function

    Public Function Run(ByVal pReadOnly As Boolean, ByRef pIdT_BLZ_ByRef As String, ByVal pIdNation As Integer, ByVal pSearchText As String) As Boolean
        IdNation = pIdNation
        IdT_BLZ = pIdT_BLZ_ByRef

        isReadOnly = pReadOnly
        gvMem = New JalviVia.C_GridView_Menu(gvBLZ)
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Dim frmActions As New C_FormAction(Me)
        frmActions.InitCustomActionMenu()

        ValueData()
        ' The "0" prefix turns an empty ID into 0, so "" becomes "0" (0) and "15" becomes "015"
        ' (15).
        RefreshGrid(CInt("0" & pIdT_BLZ_ByRef))

        If pSearchText <> "" Then
            gvBLZ.FindFilterText = pSearchText
            ' The handler is called directly, with Nothing arguments, so the focused-row logic
            ' runs for the filtered grid.
            gvBLZ_FocusedRowChanged(Nothing, Nothing)
        End If

        EnableButtons(True)
        ' This is reset before the dialog opens, so the caller sees True only if it is set while
        ' the form is open.
        bAusWahl = False

        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcBLZ})
        ShowDialog()

        If bAusWahl = True Then
            ' The ID is read from the first selected row, so a row must be selected whenever
            ' bAusWahl is True.
            pIdT_BLZ_ByRef = CStr(gvBLZ.GetDataRow(gvBLZ.GetSelectedRows()(0)).Item("ID"))
        End If

        Return bAusWahl
    End Function

#Region " Wertebereiche "


    Private Sub ValueData()

        ' Only nations with UNZULASSIG = 0 are loaded, ordered by LDNR.
        LanviVo.C_Comm.uchSQL(uchNationen, _
              "SELECT T_NATIONEN.ID, T_NATIONEN.KURZ_NATIO  AS KURZ, T_NATIONEN.LANG  " & _
                "FROM T_NATIONEN " & _
               "WHERE T_NATIONEN.UNZULASSIG = 0 " & _
            "ORDER BY T_NATIONEN.LDNR")


    End Sub
#End Region


End Class
