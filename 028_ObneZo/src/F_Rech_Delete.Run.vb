' Shows the other uncancelled invoices that share wood items (RECH_HOLZ_HAB rows with the same
' ID_HAB) with a given invoice, and lets the user delete or cancel them in one pass. Run takes an
' action code that decides which of three ribbon buttons is visible, and stores the parent form
' and the invoice id. It then fills the grid through RefreshGrid and opens the form modally only
' if the grid has rows. All three buttons share one click handler, which cancels rows marked
' ABGESCHLOSSEN through C_Rech.Storno and deletes the others through C_Rech.delete, removing each
' processed row from the grid. The grid layout is restored before showing and saved on closing.
Imports LanviVo.C_Position
Imports LanviVo.C_Optionen
Imports CalbeTra.C_ColString
Imports JalviVia.C_GridDX
Imports LanviVo
Imports WfpLocCore.C_Loc
Imports DorlaVex.C_Data


Partial Public Class F_Rech_Delete
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcZeitKommGehenDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

#Disable Warning IDE0044 ' Modifizierer "readonly" hinzufügen
#Enable Warning IDE0044 ' Modifizierer "readonly" hinzufügen

    Public Sub Run(ByVal pAction As Integer, ByRef pParentFormByRef As System.Windows.Forms.Form, ByVal pIdRechKopf As Integer)
        Action = pAction
        ' Action 1 shows only bbiLoschen, 2 only bbiStorno and 3 only bbiStornoNew; any other
        ' value leaves all three hidden.
        bbiLoschen.Visibility = IIf(Action = 1, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bbiStorno.Visibility = IIf(Action = 2, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bbiStornoNew.Visibility = IIf(Action = 3, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        ParentFrm = pParentFormByRef
        ID_RECH_KOPF = pIdRechKopf
        LoadFormStrings(Me, True)
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()


        ' The window title becomes the number of the invoice passed in; the query reads the first
        ' row, so the id is expected to exist.
        Dim dt As DataTable = Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & ID_RECH_KOPF)
        Me.Text = dt.Rows(0).Item("NUMMER")
        dt = Nothing

        Call RefreshGrid()

        ' If no related invoice is found, the form is never shown and Run returns without doing
        ' anything further.
        If gvMain.RowCount <> 0 Then
            LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})

            ' Every row is preselected inside one BeginSelection/EndSelection bracket, so by
            ' default all related invoices are processed; the user can deselect rows before
            ' clicking.
            gvMain.BeginSelection()
            For intI As Integer = 0 To gvMain.RowCount - 1
                gvMain.SelectRow(intI)
            Next intI
            gvMain.EndSelection()
            Me.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The innermost query starts from invoice C, but only if C is not cancelled. It follows C's
    ''' RECH_HOLZ_HAB entries to every other RECH_HOLZ_HAB row with the same ID_HAB and keeps the
    ''' distinct uncancelled invoices other than C. The middle query totals HAB.STK and HAB.KUBATUR
    ''' over all items of each such invoice. The outer joins add the display fields, and
    ''' ABGESCHLOSSEN is 1 when DATUM_FREIGABE is set. Example: if C and invoice 7 both bill HAB 12,
    ''' invoice 7 appears once, with sums over all of its own items.
    ''' </summary>
    Private Sub RefreshGrid()
        Dim datItem As DevExpress.XtraGrid.Columns.GridColumn

        'Datenquelle zuweisen
        gcMain.DataSource = Table("SELECT  RECH_KOPF.ID, T_KAT_ADRESS.BEZEICHNUNG_RECH BELEGKREIS, RECH_KOPF.NUMMER, RECH_KOPF.DATUM_RECH, ADR.KURZBEZEICHNUNG" _
                                  & ",VERTRAG_KOPF.NUMMER VERTRAG,T_ZAHLART.KURZ ZAHLART,RECH_KOPF.DATUM_NETTO,A.STK,A.KUBATUR" _
                                  & ",CAST(CASE WHEN RECH_KOPF.DATUM_FREIGABE IS NULL THEN 0 ELSE 1 END as bit) ABGESCHLOSSEN" _
                                  & " FROM (" _
                                  & "SELECT MAIN.ID,SUM(HAB.STK) STK,SUM(HAB.KUBATUR) KUBATUR" _
                                  & " FROM (" _
                                  & "SELECT RECH_KOPF.ID FROM " _
                                  & "RECH_KOPF C " _
                                  & "INNER JOIN RECH_HOLZ_HAB ON  RECH_HOLZ_HAB.ID_RECH_KOPF = C.ID " _
                                  & "INNER JOIN RECH_HOLZ_HAB A ON A.ID_HAB = RECH_HOLZ_HAB.ID_HAB " _
                                  & "INNER JOIN RECH_KOPF ON RECH_KOPF.ID = A.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL AND RECH_KOPF.ID <> C.ID " _
                                  & "WHERE C.DATUM_STORNO IS NULL " _
                                  & "AND C.ID = " & ID_RECH_KOPF & " " _
                                  & "GROUP BY RECH_KOPF.ID) MAIN" _
                                  & " LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = MAIN.ID" _
                                  & " LEFT JOIN HAB ON HAB.ID = RECH_HOLZ_HAB.ID_HAB" _
                                  & " GROUP BY MAIN.ID) A" _
                                  & " INNER JOIN RECH_KOPF ON RECH_KOPF.ID = A.ID" _
                                  & " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" _
                                  & " LEFT JOIN ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU" _
                                  & " LEFT JOIN T_ZAHLART ON T_ZAHLART.ID = RECH_KOPF.ID_T_ZAHLART" _
                                  & " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = RECH_KOPF.ID_VERTRAG_KOPF")

        'Spaltenüberschriften(Grid) setzen
        With gvMain
            For intI As Integer = 0 To .Columns.Count - 1
                datItem = .Columns(intI)

                ' Columns are matched by the field alias from the query; ID falls into Case Else
                ' and is hidden, but it stays in the data source for the click handler.
                Select Case datItem.FieldName
                    Case "BELEGKREIS"
                        .Columns(intI).Caption = ColString("3841")
                    Case "NUMMER"
                        .Columns(intI).Caption = ColString("1478")
                    Case "DATUM_RECH"
                        .Columns(intI).Caption = ColString("1479")
                    Case "KURZBEZEICHNUNG"
                        .Columns(intI).Caption = ColString("1480")
                    Case "VERTRAG"
                        .Columns(intI).Caption = ColString("602")
                    Case "ZAHLART"
                        .Columns(intI).Caption = ColString("1472")
                    Case "DATUM_NETTO"
                        .Columns(intI).Caption = ColString("1486")
                        .Columns(intI).ColumnEdit = JalviVia.C_GridDX.FormatColDate()
                    Case "STK"
                        .Columns(intI).Caption = ColString("573")
                        ' STK is shown without decimals and KUBATUR with three.
                        .Columns(intI).ColumnEdit = FormatColNum("0")
                    Case "KUBATUR"
                        .Columns(intI).Caption = ColString("576")
                        .Columns(intI).ColumnEdit = FormatColNum("0.000")
                    Case "ABGESCHLOSSEN"
                        .Columns(intI).Caption = ColString("791")
                    Case Else
                        .Columns(intI).Visible = False
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' The loop walks the selection from last to first, so deleting a processed row does not shift
    ''' the row handles still to be read; GetSelectedRows is queried again on each pass.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick, bbiStorno.ItemClick, bbiStornoNew.ItemClick
        Dim Indx As Integer, id As Integer

        For Indx = gvMain.SelectedRowsCount - 1 To 0 Step -1
            id = gvMain.GetRowCellValue(gvMain.GetSelectedRows(Indx), "ID")
            ' Rows marked ABGESCHLOSSEN are cancelled through C_Rech.Storno, which receives
            ' whether Action is 3 and whether the BELEG_FUR_STORNO setting equals 1. The other
            ' rows are deleted outright with C_Rech.delete. A row leaves the grid only when the
            ' call reports success, so failed rows stay in the grid.
            If gvMain.GetRowCellValue(gvMain.GetSelectedRows(Indx), "ABGESCHLOSSEN") Then
                If C_Rech.Storno(ParentFrm, id, Action = 3, True, New System.Collections.ArrayList(), GetNumber("BELEG_FUR_STORNO") = 1, False) Then
                    ' bolChange records that at least one invoice was changed.
                    Me.bolChange = True
                    gvMain.DeleteRow(gvMain.GetSelectedRows(Indx))
                End If
            Else
                If C_Rech.delete(ParentFrm, CStr(id), True) Then
                    Me.bolChange = True
                    gvMain.DeleteRow(gvMain.GetSelectedRows(Indx))
                End If
            End If
        Next Indx

        ' Once every row has been handled, the form closes itself through bbiClose, which also
        ' leads to the layout being saved in FormClosing.
        If gvMain.RowCount = 0 Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub F_Rech_Delete_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the grid layout that Run restores with LoadFormDX.
        SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})
    End Sub

End Class
