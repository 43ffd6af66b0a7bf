' Shows a modal grid that checks, for one HAB head record, whether the cost-accounting assignments
' on its HAB rows (Kostenträger, Projekt, Erlösgruppe, Betriebsnr) are still permitted for the
' linked order, and lets the user clear a flagged assignment. Run stores the head id and the
' read-only flag in form fields, then RefreshHab queries the data and captions the grid before the
' dialog opens. The delete button writes NULL into the database and calls RefreshHab again so the
' grid shows the change. The grid layout is restored in Run and saved when the form closes, so
' these two calls work as a pair.
Imports DevExpress.XtraBars
Imports System.Windows.Forms
Imports ObraBex
Partial Public Class F_HAB_AuftragPrufung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcRib As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' Use this instead of Show: it sets pIdHabKopf and bolReadOnly, which RefreshHab and the
    ''' delete handler read, before the grid is loaded, and it blocks until the dialog closes.
    ''' </summary>
    Public Function Run(pIdHAbKopf As Integer, pReadOnly As Boolean) As Boolean
        Me.pIdHabKopf = pIdHAbKopf
        bolReadOnly = pReadOnly
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        ' Call is required because a Visual Basic statement cannot start with New; the action
        ' object exists only to set up the menu and is not kept.
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()

        ' Data is loaded before the layout restore below, so the grid already has its columns when
        ' LoadFormDX runs.
        RefreshHab()

        EnableButtons(True)

        ' When LoadFormDX returns False, the columns are sized to their contents instead of taking
        ' a stored layout.
        If Not LanviVo.C_Position.LoadFormDX(Me, {gcHabdaten}) Then
            gvHabdaten.BestFitColumns()
        End If

        ShowDialog()

    End Function

    ''' <summary>
    ''' Toggles both ribbon buttons together; Run enables them once the data is loaded.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)
        bbiDeleteValue.Enabled = Value
        bbiClose.Enabled = Value
    End Sub

    Private Sub RefreshHab()

        ' Each VALID_* column is 0 only when the HAB row has that assignment set and the
        ' assignment is not in the order's linked list with UNZULASSIG = 0; an empty or a
        ' permitted assignment gives 1. DISTINCT merges HAB rows that share head, lot, polter,
        ' order and assignments into one grid row. For id 57 the filter reads ID_HAB_KOPF =057,
        ' which compares as 57.
        Dim sSQL = "SELECT DISTINCT  HAB_KOPF.NAME, HAB.ID_HAB_KOPF, HAB_LOS_KOPF.LOSNR, HAB.ID_LOS_KOPF, POLTER.NUMMER POLTER_NUMMER, HAB.ID_POLTER, " &
                    "HAB.ID_AUFTRAG_KOPF, AUFTRAG_KOPF.NUMMER  AUFTRAG_NUMMER, AUFTRAG_KOPF.NAME AS AUFTRAG_NAME, HAB.ID_T_KLR_KOSTENTRAEGER, " &
                    "T_KLR_KOSTENTRAEGER.NUMMER AS T_KLR_KOSTENTRAEGER_NR, T_KLR_KOSTENTRAEGER.LANG AS T_KLR_KOSTENTRAEGER_LANG, " &
                    "CASE WHEN HAB.ID_T_KLR_KOSTENTRAEGER IS NOT NULL AND CHECK_KOSTENTRAEGER.ID IS  NULL THEN 0 ELSE 1 END VALID_KOSTENTRAEGER, " &
                    "HAB.ID_T_KLR_PROJEKT, " &
                    "T_KLR_PROJEKT.NUMMER AS T_KLR_PROJEKT_NR,  T_KLR_PROJEKT.LANG AS T_KLR_PROJEKT_LANG, " &
                    "CASE WHEN HAB.ID_T_KLR_PROJEKT IS NOT NULL AND CHECK_PROJEKT.ID IS  NULL THEN 0 ELSE 1 END VALID_PROJEKT, " &
                    "HAB.ID_T_KLR_ERLOESGRUPPE, " &
                    "T_KLR_ERLOESGRUPPE.NUMMER AS T_KLR_ERLOESGRUPPE_NR, T_KLR_ERLOESGRUPPE.LANG AS T_KLR_ERLOESGRUPPE_LANG, " &
                    "CASE WHEN HAB.ID_T_KLR_ERLOESGRUPPE IS NOT NULL AND CHECK_ERLOESGRUPPE.ID IS  NULL THEN 0 ELSE 1 END VALID_ERLOESGRUPPE, " &
                    "HAB.ID_T_KLR_BETRIEBSNR, " &
                    "T_KLR_BETRIEBSNR.NUMMER AS T_KLR_BETRIEBSNR_NR, T_KLR_BETRIEBSNR.LANG AS T_KLR_BETRIEBSNR_LANG, " &
                    "CASE WHEN HAB.ID_T_KLR_BETRIEBSNR IS NOT NULL AND CHECK_BETRIEBSNR.ID IS  NULL THEN 0 ELSE 1 END VALID_BETRIEBSNR " &
                    "FROM HAB " &
                    "LEFT JOIN HAB_KOPF ON HAB_KOPF.ID =  HAB.ID_HAB_KOPF  " &
                    "LEFT JOIN HAB_LOS_KOPF ON HAB.ID_LOS_KOPF = HAB_LOS_KOPF.ID " &
                    "LEFT JOIN POLTER ON HAB.ID_POLTER = POLTER.ID  " &
                    "LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = HAB.ID_AUFTRAG_KOPF  " &
                    "LEFT JOIN T_KLR_BETRIEBSNR ON  T_KLR_BETRIEBSNR.ID = HAB.ID_T_KLR_BETRIEBSNR  " &
                    "LEFT JOIN T_KLR_PROJEKT ON  T_KLR_PROJEKT.ID = HAB.ID_T_KLR_PROJEKT  " &
                    "LEFT JOIN T_KLR_ERLOESGRUPPE ON T_KLR_ERLOESGRUPPE.ID = HAB.ID_T_KLR_ERLOESGRUPPE  " &
                    "LEFT JOIN T_KLR_KOSTENTRAEGER ON T_KLR_KOSTENTRAEGER.ID = HAB.ID_T_KLR_KOSTENTRAEGER  " &
                    "LEFT JOIN ( " &
                    "SELECT AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF, T_KLR_KOSTENTRAEGER.ID  " &
                    "FROM  T_KLR_KOSTENTRAEGER INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER On AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID  " &
                    "WHERE T_KLR_KOSTENTRAEGER.UNZULASSIG = 0) CHECK_KOSTENTRAEGER  ON CHECK_KOSTENTRAEGER.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID AND CHECK_KOSTENTRAEGER.ID = T_KLR_KOSTENTRAEGER.ID  " &
                    "LEFT JOIN ( " &
                    "SELECT AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF, T_KLR_PROJEKT.ID  " &
                    "FROM  T_KLR_PROJEKT  INNER JOIN AUFTRAG_T_KLR_PROJEKT On AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID  " &
                    "WHERE T_KLR_PROJEKT.UNZULASSIG = 0) CHECK_PROJEKT  ON CHECK_PROJEKT.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID AND CHECK_PROJEKT.ID = T_KLR_PROJEKT.ID   " &
                    "LEFT JOIN ( " &
                    "SELECT AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF, T_KLR_BETRIEBSNR.ID  " &
                    "FROM  T_KLR_BETRIEBSNR  INNER JOIN AUFTRAG_T_KLR_BETRIEBSNR On AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID  " &
                    "WHERE T_KLR_BETRIEBSNR.UNZULASSIG = 0) CHECK_BETRIEBSNR  ON CHECK_BETRIEBSNR.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID AND CHECK_BETRIEBSNR.ID = T_KLR_BETRIEBSNR.ID   " &
                    "LEFT JOIN ( " &
                    "SELECT AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF, T_KLR_ERLOESGRUPPE.ID  " &
                    "FROM  T_KLR_ERLOESGRUPPE  INNER JOIN AUFTRAG_T_KLR_ERLOESGRUPPE On AUFTRAG_T_KLR_ERLOESGRUPPE.ID_T_KLR_ERLOESGRUPPE = T_KLR_ERLOESGRUPPE.ID  " &
                    "WHERE T_KLR_ERLOESGRUPPE.UNZULASSIG = 0) CHECK_ERLOESGRUPPE  ON CHECK_ERLOESGRUPPE.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID AND CHECK_ERLOESGRUPPE.ID = T_KLR_ERLOESGRUPPE.ID  " &
                    "WHERE  HAB.ID_HAB_KOPF =0" & pIdHabKopf &
                    " ORDER BY HAB_KOPF.NAME, HAB_LOS_KOPF.LOSNR, POLTER_NUMMER, AUFTRAG_NUMMER"

        ' The query runs again and the grid is rebound on every refresh, so a cleared value shows
        ' after the next call.
        gcHabdaten.DataSource = DorlaVex.C_Data.Table(sSQL)

        With gvHabdaten
            ' Only the listed display fields get a caption from ColStringGrid; every other column,
            ' including all ID and VALID_* columns, is hidden, so those values stay in the row
            ' data without being shown.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "NAME"
                        .Columns.Item(i).Caption = ColStringGrid("432")
                    Case "POLTER_NUMMER"
                        .Columns.Item(i).Caption = ColStringGrid("567")

                    Case "LOSNR"
                        .Columns.Item(i).Caption = ColStringGrid("542")

                    Case "AUFTRAG_NUMMER"
                        .Columns.Item(i).Caption = ColStringGrid("2094")

                    Case "AUFTRAG_NAME"
                        .Columns.Item(i).Caption = ColStringGrid("2095")

                    Case "T_KLR_KOSTENTRAEGER_NR"
                        .Columns.Item(i).Caption = ColStringGrid("2487")

                    Case "T_KLR_KOSTENTRAEGER_LANG"
                        .Columns.Item(i).Caption = ColStringGrid("2486")

                    Case "T_KLR_PROJEKT_NR"
                        .Columns.Item(i).Caption = ColStringGrid("2140")

                    Case "T_KLR_PROJEKT_LANG"
                        .Columns.Item(i).Caption = ColStringGrid("2141")

                    Case "T_KLR_ERLOESGRUPPE_NR"
                        .Columns.Item(i).Caption = ColStringGrid("2945")

                    Case "T_KLR_ERLOESGRUPPE_LANG"
                        .Columns.Item(i).Caption = ColStringGrid("2946")

                    Case "T_KLR_BETRIEBSNR_NR"
                        .Columns.Item(i).Caption = ColStringGrid("2505")

                    Case "T_KLR_BETRIEBSNR_LANG"
                        .Columns.Item(i).Caption = ColStringGrid("2507")

                    Case Else
                        .Columns.Item(i).Visible = False
                End Select
            Next
        End With

        ' Any grouping from an earlier layout is removed and the grid is initialised after
        ' rebinding; the focused cell gets no separate appearance.
        gvHabdaten.ClearGrouping()
        gcHabdaten.ForceInitialize()
        gvHabdaten.OptionsSelection.EnableAppearanceFocusedCell = False

    End Sub

    Private Sub bbiDeleteValue_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDeleteValue.ItemClick
        Dim s_Field As String = ""
        ' Read-only mode shows message FE-G1-25 and changes nothing.
        If bolReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Okay, "", "")
            Exit Sub
        End If
        ' A negative handle means no data row is focused, so there is nothing to clear.
        If gvHabdaten.FocusedRowHandle < 0 Then Exit Sub
        ' A value is cleared only when IsValidValue reports the focused cell as not valid. The
        ' focused column, either the number or the text column of an assignment, picks the HAB
        ' foreign key to clear; any other column ends the handler.
        If IsValidValue() = False Then
            Select Case gvHabdaten.FocusedColumn.FieldName
                Case "T_KLR_KOSTENTRAEGER_NR", "T_KLR_KOSTENTRAEGER_LANG"
                    s_Field = "ID_T_KLR_KOSTENTRAEGER"
                Case "T_KLR_PROJEKT_NR", "T_KLR_PROJEKT_LANG"
                    s_Field = "ID_T_KLR_PROJEKT"
                Case "T_KLR_ERLOESGRUPPE_NR", "T_KLR_ERLOESGRUPPE_LANG"
                    s_Field = "ID_T_KLR_ERLOESGRUPPE"
                Case "T_KLR_BETRIEBSNR_NR", "T_KLR_BETRIEBSNR_LANG"
                    s_Field = "ID_T_KLR_BETRIEBSNR"
                Case Else
                    Exit Sub
            End Select
            ' The update hits every HAB row of this head that matches the focused grid row's lot,
            ' polter, order and current value of the chosen key, so all rows merged by DISTINCT
            ' are cleared at once. An empty cell becomes IS NULL because = NULL never matches in
            ' SQL; for a row with no lot and ID_POLTER 12 the clause reads ID_LOS_KOPF IS NULL AND
            ' ID_POLTER=12. The change date and current user are stamped on each updated row.
            DorlaVex.C_Data.ExecuteSQL("UPDATE HAB SET " & s_Field &
                                            " = NULL ,DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User &
                                            " WHERE  ID_HAB_KOPF =0" & pIdHabKopf & " AND ID_LOS_KOPF " &
                                             IIf(gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID_LOS_KOPF").ToString = "", " IS NULL", "=" & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID_LOS_KOPF").ToString) &
                                            " AND ID_POLTER " &
                                             IIf(gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID_POLTER").ToString = "", " IS NULL", "=" & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID_POLTER").ToString) &
                                            " AND ID_AUFTRAG_KOPF " &
                                             IIf(gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID_AUFTRAG_KOPF").ToString = "", " IS NULL", "=" & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID_AUFTRAG_KOPF").ToString) &
                                            " AND " & s_Field &
                                             IIf(gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)(s_Field).ToString = "", " IS NULL", "=" & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)(s_Field).ToString))
            ' Reloading recomputes the VALID_* flags so the cleared value leaves the grid.
            RefreshHab()
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub F_FormClosing(sender As Object, e As Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the grid layout that Run restores through LoadFormDX the next time the dialog
        ' opens.
        LanviVo.C_Position.SaveFormDX(Me, {gcHabdaten})
    End Sub

    Private Function IsValidValue()

        ' Checks the cell the user has focused, which is what the delete handler uses to decide
        ' whether clearing happens.
        Return IsValidValue(gvHabdaten.FocusedRowHandle, gvHabdaten.FocusedColumn.FieldName)

    End Function
End Class
