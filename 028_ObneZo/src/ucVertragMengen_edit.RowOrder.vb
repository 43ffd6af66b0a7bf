' Serves the quantity grid of the contract edit control. It offers a multi-select lookup of
' storage place names belonging to the customers of the contract heads in IdVertragKopf, and a
' checkbox that resets the filter fields. It also offers a batch change of the selected grid rows
' through a dialog, and drag-and-drop reordering that rewrites the ORDNUNG column of
' VERTRAG_MENGEN. ConfigureDragDropBehavior attaches DragOver and DragDrop, and DragDrop hands the
' move to UpdateRowOrder. After a move, the contract head change is recorded, the grid is reloaded
' with the dragged row's ID, and bolChange is set, in that order.
Imports System.Drawing
Imports System.Runtime.InteropServices

Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils.DragDrop
Imports DevExpress.XtraGrid.Views.Grid

Imports DorlaVex
Imports LanviVo
Imports WfpLocCore

Partial Public Class ucVertragMengen_edit
    Inherits DevExpress.XtraEditors.XtraUserControl


#Region "Definitions"

#End Region

#Region "Abladeort Namen"
    ''' <summary>
    ''' Converts the comma-separated names in the field to a comma-separated ID list and passes it
    ''' as preselection to the multi-select grid help. If the help returns True, the field text is
    ''' rebuilt from the IDs held in id_hsorte at that point. Names that match no storage place are
    ''' dropped from the preselection.
    ''' </summary>
    Private Sub uctAbfOrtName_ValuePressCtrl() Handles uctAbfOrtName.ValuePressCtrl
        Dim sqlQuery As String
        Dim id_hsorte As String
        Dim items() As String
        Dim counter As Integer
        Dim dtHelp As DataTable
        Dim bolTest As Boolean

        ' Lists only storage places with UNZULASSIG = 0 whose address is the customer of a
        ' contract head in IdVertragKopf; IdVertragKopf is inserted inside IN ( ... ).
        sqlQuery = "SELECT ADR_LAGERPLATZ.ID, ADR_LAGERPLATZ.LAGERNAME,ADR.NUMMER, ADR.KURZBEZEICHNUNG " &
           "  FROM ADR " &
           " INNER JOIN  " &
           " ADR_LAGERPLATZ ON ADR.ID = ADR_LAGERPLATZ.ID_ADR AND ADR_LAGERPLATZ.UNZULASSIG = 0  " &
           "WHERE ADR.ID IN (SELECT ID_ADR_KU FROM VERTRAG_KOPF  WHERE VERTRAG_KOPF.ID IN ( " & IdVertragKopf & "))"


        id_hsorte = ""
        If uctAbfOrtName.Value <> "" Then
            items = Split(uctAbfOrtName.Value, ",")
            For counter = 0 To UBound(items)
                ' Each name is trimmed, has quotes doubled and is compared upper-cased, so "nord "
                ' matches a stored "NORD".
                dtHelp = C_Data.Table("SELECT ID FROM ADR_LAGERPLATZ WHERE UPPER(LAGERNAME) = '" & UCase(items(counter).Replace("'", "''").Trim) & "'" &
                    " AND ID_ADR IN (SELECT ID_ADR_KU FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID IN ( " & IdVertragKopf & "))")
                If dtHelp.Rows.Count > 0 Then
                    ' Only the first match is taken. The comma goes before every ID except the
                    ' first, e.g. names with IDs 7 and 9 give "7,9".
                    id_hsorte &= IIf(id_hsorte = "", "", ",") & dtHelp.Rows(0)("ID")
                End If
                dtHelp = Nothing
            Next
        End If
        ' Multi-select is switched on only around this GridHelp call and switched off again at the
        ' end of the method.
        C_Position.GridHelpMultiselect = True
        bolTest = C_Position.GridHelp(Me.ParentForm, uctAbfOrtName.ValueCaption, id_hsorte, sqlQuery)

        If bolTest Then
            sqlQuery = "SELECT LAGERNAME FROM ADR_LAGERPLATZ WHERE ID IN ( " & id_hsorte & ") "
            uctAbfOrtName.Value = ""
            dtHelp = C_Data.Table(sqlQuery)
            For counter = 0 To dtHelp.Rows.Count - 1
                ' Names are joined with ", ", and no separator is added after the last row.
                uctAbfOrtName.Value &= dtHelp.Rows(counter)("LAGERNAME") & IIf(counter = dtHelp.Rows.Count - 1, "", ", ")
            Next
            dtHelp = Nothing
            uctAbfOrtName.Focus()
            ' DoEvents processes pending messages so the focus change takes effect before the
            ' Enter keystroke goes to the focused control.
            Application.DoEvents()
            SendKeys.Send("{ENTER}")
        End If
        C_Position.GridHelpMultiselect = False
    End Sub

    ''' <summary>
    ''' Acts only when the box becomes checked. Unchecking leaves every field as it is.
    ''' </summary>
    Private Sub uccAllAus_ValueChanged() Handles uccAllAus.ValueChanged
        Dim bolRequired As Boolean = False
        Dim col As Collection

        col = C_Loc.LoadColString(0, "3196", "") 'Alles anwählen/abwählen

        If uccAllAus.ValueChecked Then
            ' An existing description is kept, and only an empty one gets the localized text 3196.
            If uctBezeichnung.Value = "" Then uctBezeichnung.Value = CStr(col("3196"))
            selectTag = "39|10|"
            uccSelektion.ValueChecked = True
            uctHolzart.Value = ""
            uctHolzsorte.Value = ""
            uctGkl.Value = ""
            uctStkl.Value = ""
            ucnLaengeVon.Value = ""
            ucnLaengeBis.Value = ""
            uctAbfOrtName.Value = ""
            ' bolRequired is always False here, so the required flags fall back to
            ' defaultVonPflicht and defaultBisPflicht.
            ucnLaengeVon.ValueRequired = bolRequired Or defaultVonPflicht
            ucnLaengeBis.ValueRequired = bolRequired Or defaultBisPflicht
        End If
    End Sub

    Private Sub VERTRAG_KOPF_ANDERUNG()
        c_vertrag.VERTRAG_KOPF_ANDERUNG(IdVertragKopf)

    End Sub

    ''' <summary>
    ''' Needs at least one selected row, otherwise message FE-GL-01 is shown. The selected IDs are
    ''' joined as "4, 8, 15" in the order GetSelectedRows returns them, and that order lets index r
    ''' below pick the matching ID again.
    ''' </summary>
    Private Sub bbiSerienAnderung_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSerienAnderung.ItemClick
        If gvMengen.SelectedRowsCount = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim arr_SelectedRowsHandles() As Integer
        Dim arr_IDs As String
        Dim r As Integer
        Dim index As Integer
        Dim fVertrag_SerienAnderung As F_Vertrag_SerienAnderung

        arr_SelectedRowsHandles = Me.gvMengen.GetSelectedRows()
        arr_IDs = ""

        For r = arr_SelectedRowsHandles.GetLowerBound(0) To arr_SelectedRowsHandles.GetUpperBound(0)
            arr_IDs &= IIf(arr_IDs = "", "", ", ") & Me.gvMengen.GetRowCellValue(arr_SelectedRowsHandles(r), "ID")

        Next


        fVertrag_SerienAnderung = New F_Vertrag_SerienAnderung

        If fVertrag_SerienAnderung.Run(arr_IDs, True) Then
            bolChange = True
            RefreshGrid(gvMengen.GetRowCellValue(gvMengen.FocusedRowHandle, "ID"))
            ' Without bolCopy, the handles taken before the refresh are reselected unchanged.
            If fVertrag_SerienAnderung.bolCopy Then
                ' The refresh can change row handles, so each selected ID is located again. Each
                ' search starts at the first row, as the rows may have been selected in any order.
                For r = arr_SelectedRowsHandles.GetLowerBound(0) To arr_SelectedRowsHandles.GetUpperBound(0)
                    ' Splitting on "," leaves a leading space, e.g. " 8", which CInt accepts.
                    index = gvMengen.LocateByDisplayText(0, gvMengen.Columns.Item("ID"), CInt(arr_IDs.Split(","c)(r)))
                    arr_SelectedRowsHandles(r) = index
                Next
            End If
            gvMengen.UnselectRow(0)
            For r = arr_SelectedRowsHandles.GetLowerBound(0) To arr_SelectedRowsHandles.GetUpperBound(0)
                Me.gvMengen.SelectRow(arr_SelectedRowsHandles(r))
            Next

        End If
        ' The dialog is disposed whether Run returned True or False.
        fVertrag_SerienAnderung.Dispose()


    End Sub

    ''' <summary>
    ''' Blocks any drop while the control is read-only or editing. Otherwise the drag is offered as
    ''' a move.
    ''' </summary>
    Private Sub Behavior_DragOver(ByVal sender As Object, ByVal e As DragOverEventArgs)
        If bolReadOnly Or IsEditing Then
            e.InsertType = InsertType.None
            e.Action = DragDropActions.None
            e.Handled = True
            Return
        End If
        e.InsertType = InsertType.AsChild
        e.Action = DragDropActions.Move

    End Sub

    ''' <summary>
    ''' Handles only drops inside the same view, and only the first dragged row handle is moved; any
    ''' further selected rows are ignored.
    ''' </summary>
    Private Sub Behavior_DragDrop(ByVal sender As Object, ByVal e As DragDropEventArgs)
        Dim targetView As GridView = TryCast(e.Target, GridView)
        Dim sourceView As GridView = TryCast(e.Source, GridView)

        If e.Action = DragDropActions.None OrElse targetView IsNot sourceView Then
            Return
        End If

        ' Get HandleS of selected rows
        Dim sourceRowHandles() As Integer = e.GetData(Of Integer())()
        If sourceRowHandles Is Nothing OrElse sourceRowHandles.Length = 0 Then
            Return
        End If

        ' Get handle of row to be dragged
        Dim draggedRowHandle As Integer = sourceRowHandles(0)


        Dim gridControl As GridControl = targetView.GridControl
        ' The target is found by hit-testing the current cursor position in grid coordinates. A
        ' negative handle, such as empty space below the rows, means the last data row, and an
        ' empty grid ends the drop.
        Dim targetPoint As Point = gridControl.PointToClient(Cursor.Position)
        Dim targetRowHandle As Integer = targetView.CalcHitInfo(targetPoint).RowHandle

        If targetRowHandle < 0 Then
            targetRowHandle = targetView.DataRowCount - 1
            If targetRowHandle < 0 Then Return

        End If

        ' Dropping a row on itself changes nothing.
        If draggedRowHandle = targetRowHandle Then Return

        Dim draggedRowId As Integer = Convert.ToInt32(sourceView.GetRowCellValue(draggedRowHandle, "ID"))
        ' Direction comes from ORDNUNG values, not row handles, so it stays correct however the
        ' grid is sorted. Example: ORDNUNG 2 dropped on 5 moves down.
        Dim draggedRowOrdnung As Integer = Convert.ToInt32(sourceView.GetRowCellValue(draggedRowHandle, "ORDNUNG"))

        ' Get the row ordnung from the field in the data source corresponding to the target row handle
        Dim targetOrdnung As Integer = Convert.ToInt32(sourceView.GetRowCellValue(targetRowHandle, "ORDNUNG"))

        ' Raise the DragDropEventArgs.Handled property to specify that default row dragging logic is not required
        e.Handled = True

        ' Update all data rows
        Dim isMovingDown As Boolean = (draggedRowOrdnung < targetOrdnung)
        UpdateRowOrder(draggedRowId, draggedRowOrdnung, targetOrdnung, isMovingDown)
        VERTRAG_KOPF_ANDERUNG()
        RefreshGrid(draggedRowId)
        bolChange = True

    End Sub

    'Helper Moudle for interaction with DB
    Private Sub UpdateRowOrder(ByVal rowID As Integer, ByVal sourceOrdnung As Integer, ByVal targetOrdnung As Integer, ByVal isMovingDown As Boolean)
        ' Shifts the rows between the two positions of contract IdVertragKopf by one, then gives
        ' the dragged row targetOrdnung. Down, 2 to 5: rows 3, 4 and 5 become 2, 3 and 4, and the
        ' dragged row becomes 5. Up, 5 to 2: rows 2, 3 and 4 become 3, 4 and 5, and the dragged
        ' row becomes 2. The strict bound on sourceOrdnung keeps the dragged row out of the shift.
        ' The sequence stays gapless only if ORDNUNG values were distinct before.
        Dim sql As String
        Dim newOrdnung As Integer ' Neue Variable für die neue ORDNUNG

        If isMovingDown Then
            sql = "UPDATE VERTRAG_MENGEN SET ORDNUNG = ORDNUNG - 1 " &
                  String.Format("WHERE ID_VERTRAG = {0} AND  ORDNUNG > {1} AND ORDNUNG <= {2}", IdVertragKopf, sourceOrdnung, targetOrdnung)
            newOrdnung = targetOrdnung
        Else
            sql = "UPDATE VERTRAG_MENGEN SET ORDNUNG = ORDNUNG + 1 " &
                  String.Format("WHERE ID_VERTRAG = {0} AND ORDNUNG >= {1} AND ORDNUNG < {2}", IdVertragKopf, targetOrdnung, sourceOrdnung)
            newOrdnung = targetOrdnung
        End If

        C_Data.ExecuteSQL(sql)

        ' Update the dragged row's ordnung
        sql = "UPDATE VERTRAG_MENGEN SET ORDNUNG = " & newOrdnung &
              String.Format(" WHERE ID = {0}", rowID)
        C_Data.ExecuteSQL(sql)

    End Sub

    ''' <summary>
    ''' Each call adds another pair of handlers, so a behavior is configured once to avoid running
    ''' every drop twice.
    ''' </summary>
    Private Sub ConfigureDragDropBehavior(ByVal behavior As DragDropBehavior)
        behavior.Properties.AllowDrop = True
        behavior.Properties.InsertIndicatorVisible = True
        behavior.Properties.PreviewVisible = True

        AddHandler behavior.DragDrop, AddressOf Behavior_DragDrop
        AddHandler behavior.DragOver, AddressOf Behavior_DragOver
    End Sub

#End Region

End Class
