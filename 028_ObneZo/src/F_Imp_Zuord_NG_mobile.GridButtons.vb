' Lets the user maintain seven two-column mapping grids (gvHS, gvHA, gvGKL, gvSTKL, gvNA,
' gvKALAMITAET, gvRINDE), each pairing a code column with an ID column. Add and delete buttons
' edit one grid each, and every grid shares the same popup-menu handler. A CustomDrawCell handler
' per grid flags empty cells with the "FE-GL-10" message. The ribbon button commits pending edits
' and refuses to go on while any row has an empty code or ID. Models serialises all seven grids,
' in a fixed order, into one tab-separated text block.
Imports JalviVia
Imports MidetorLocCore

Partial Public Class F_Imp_Zuord_NG_mobile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Events"
    ''' <summary>
    ''' Validates every grid before calling Modelle_Show, using the same rule that CustomDrawCell
    ''' uses to mark cells red, so anything flagged on screen also blocks this step.
    ''' </summary>
    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        ' CloseEditor posts the value from any open in-place editor into its cell, and
        ' UpdateCurrentRow then commits the focused row; without both steps, a value the user just
        ' typed would not yet be seen by the checks below.
        gvHS.CloseEditor()
        gvHA.CloseEditor()
        gvGKL.CloseEditor()
        gvSTKL.CloseEditor()
        gvNA.CloseEditor()
        gvKALAMITAET.CloseEditor()
        gvRINDE.CloseEditor()
        gvHS.UpdateCurrentRow()
        gvHA.UpdateCurrentRow()
        gvGKL.UpdateCurrentRow()
        gvSTKL.UpdateCurrentRow()
        gvNA.UpdateCurrentRow()
        gvKALAMITAET.UpdateCurrentRow()
        gvRINDE.UpdateCurrentRow()

        ' Erst prüfen ob alle Felder auch gefüllt sind!
        For i = 0 To gvHS.RowCount - 1
            Dim rowhandle As Integer = gvHS.GetRowHandle(i)
            ' GetRowHandle maps the visible index i to a row handle; a DBNull cell turns into ""
            ' through ToString, so unset database values fail here as well as blank strings.
            If gvHS.GetRowCellValue(rowhandle, "HS").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                ' Stops at the first empty cell, so the user sees a single critical message and
                ' Modelle_Show is not reached; the message code is the same for every grid and
                ' column.
                Return
            End If
            If gvHS.GetRowCellValue(rowhandle, "ID_T_HOLZSORTE").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return
            End If
        Next

        ' The same two-column check is repeated for each remaining grid, with each grid's own code
        ' and ID field names.
        For i = 0 To gvHA.RowCount - 1
            Dim rowhandle As Integer = gvHA.GetRowHandle(i)
            If gvHA.GetRowCellValue(rowhandle, "HA").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return
            End If
            If gvHA.GetRowCellValue(rowhandle, "ID_T_HOLZART").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return
            End If
        Next

        For i = 0 To gvGKL.RowCount - 1
            Dim rowhandle As Integer = gvGKL.GetRowHandle(i)
            If gvGKL.GetRowCellValue(rowhandle, "GKL").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return
            End If
            If gvGKL.GetRowCellValue(rowhandle, "ID_T_GKL").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return
            End If
        Next

        For i = 0 To gvSTKL.RowCount - 1
            Dim rowhandle As Integer = gvSTKL.GetRowHandle(i)
            If gvSTKL.GetRowCellValue(rowhandle, "STKL").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return
            End If
            If gvSTKL.GetRowCellValue(rowhandle, "ID_T_STKL").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return
            End If
        Next

        For i = 0 To gvNA.RowCount - 1
            Dim rowhandle As Integer = gvNA.GetRowHandle(i)
            If gvNA.GetRowCellValue(rowhandle, "NUTZ").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return
            End If
            If gvNA.GetRowCellValue(rowhandle, "ID_T_NA").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return
            End If
        Next

        For i = 0 To gvKALAMITAET.RowCount - 1
            Dim rowhandle As Integer = gvKALAMITAET.GetRowHandle(i)
            If gvKALAMITAET.GetRowCellValue(rowhandle, "KAL").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return
            End If
            If gvKALAMITAET.GetRowCellValue(rowhandle, "ID_T_KALAMITAET").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return
            End If
        Next

        For i = 0 To gvRINDE.RowCount - 1
            Dim rowhandle As Integer = gvRINDE.GetRowHandle(i)
            If gvRINDE.GetRowCellValue(rowhandle, "ENTR").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return
            End If
            If gvRINDE.GetRowCellValue(rowhandle, "ID_T_RINDENKENNZ").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return
            End If
        Next

        ' Reached only when no row in any of the seven grids has an empty code or ID, which
        ' includes the case where all grids have zero rows.
        Modelle_Show()
    End Sub

    ''' <summary>
    ''' One handler is attached to the popup menus of all seven views, so every grid gets identical
    ''' context-menu treatment from C_GridDX.AllMenuInVisible.
    ''' </summary>
    Private Sub gvHS_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvHS.PopupMenuShowing, gvHA.PopupMenuShowing, gvGKL.PopupMenuShowing, gvSTKL.PopupMenuShowing, gvNA.PopupMenuShowing, gvKALAMITAET.PopupMenuShowing, gvRINDE.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e)
    End Sub

    ''' <summary>
    ''' A new row starts with empty cells, so it is drawn as an error and blocks the ribbon button
    ''' until both of its columns are filled.
    ''' </summary>
    Private Sub sbAdd_Click(sender As Object, e As System.EventArgs) Handles sbAddHS.Click
        gvHS.AddNewRow()
    End Sub

    Private Sub sbDel_Click(sender As Object, e As System.EventArgs) Handles sbDelHS.Click
        ' Negative row handles belong to DevExpress's non-data rows, such as the new-item row,
        ' group rows or the invalid handle when nothing is focused, so only a real data row is
        ' deleted.
        If gvHS.FocusedRowHandle >= 0 Then
            gvHS.DeleteRow(gvHS.FocusedRowHandle)
        End If
    End Sub

    ''' <summary>
    ''' Builds the text block line by line: a header, one section marker per grid, then one "code
    ''' TAB ID" line per row. For example, with a single HS row "A"/5 and all other grids empty, the
    ''' result is KU_UID, a blank line, MODELS_IMP_T_HOZSORTE, A&lt;TAB&gt;5, and then the six
    ''' remaining markers, each on its own line.
    ''' </summary>
    Private Function Models() As String
        ' Only the open editors are closed here, which posts their values into the cells; unlike
        ' the ribbon handler, this method does not call UpdateCurrentRow.
        gvHS.CloseEditor()
        gvHA.CloseEditor()
        gvGKL.CloseEditor()
        gvSTKL.CloseEditor()
        gvNA.CloseEditor()
        gvKALAMITAET.CloseEditor()
        gvRINDE.CloseEditor()

        ' "KU_UID" followed by vbNewLine, with the += below adding another line break, leaves one
        ' blank line between the header and the first section marker.
        Dim Anweisung As String = "KU_UID" & vbNewLine
        Anweisung += vbNewLine + "MODELS_IMP_T_HOZSORTE"
        For i = 0 To gvHS.RowCount - 1
            Dim rowhandle As Integer = gvHS.GetRowHandle(i)
            ' Rows are separated by vbNewLine and the two values by one vbTab, and the & operator
            ' turns a Nothing cell into "", so a row with no ID still yields a line ending in the
            ' tab.
            Anweisung = Anweisung & vbNewLine & gvHS.GetRowCellValue(rowhandle, "HS") & vbTab & gvHS.GetRowCellValue(rowhandle, "ID_T_HOLZSORTE")
        Next i
        ' Each section marker is appended even when its grid has no rows, so all seven markers
        ' always appear, in this order.
        Anweisung += vbNewLine + "MODELS_IMP_T_HOZART"
        For i = 0 To gvHA.RowCount - 1
            Dim rowhandle As Integer = gvHA.GetRowHandle(i)
            Anweisung = Anweisung & vbNewLine & gvHA.GetRowCellValue(rowhandle, "HA") & vbTab & gvHA.GetRowCellValue(rowhandle, "ID_T_HOLZART")
        Next i
        Anweisung += vbNewLine + "MODELS_IMP_T_GKL"
        For i = 0 To gvGKL.RowCount - 1
            Dim rowhandle As Integer = gvGKL.GetRowHandle(i)
            Anweisung = Anweisung & vbNewLine & gvGKL.GetRowCellValue(rowhandle, "GKL") & vbTab & gvGKL.GetRowCellValue(rowhandle, "ID_T_GKL")
        Next i
        Anweisung += vbNewLine + "MODELS_IMP_T_STKL"
        For i = 0 To gvSTKL.RowCount - 1
            Dim rowhandle As Integer = gvSTKL.GetRowHandle(i)
            Anweisung = Anweisung & vbNewLine & gvSTKL.GetRowCellValue(rowhandle, "STKL") & vbTab & gvSTKL.GetRowCellValue(rowhandle, "ID_T_STKL")
        Next i
        Anweisung += vbNewLine + "MODELS_IMP_T_NA"
        For i = 0 To gvNA.RowCount - 1
            Dim rowhandle As Integer = gvNA.GetRowHandle(i)
            Anweisung = Anweisung & vbNewLine & gvNA.GetRowCellValue(rowhandle, "NUTZ") & vbTab & gvNA.GetRowCellValue(rowhandle, "ID_T_NA")
        Next i
        Anweisung += vbNewLine + "MODELS_IMP_T_KALAMITAET"
        For i = 0 To gvKALAMITAET.RowCount - 1
            Dim rowhandle As Integer = gvKALAMITAET.GetRowHandle(i)
            Anweisung = Anweisung & vbNewLine & gvKALAMITAET.GetRowCellValue(rowhandle, "KAL") & vbTab & gvKALAMITAET.GetRowCellValue(rowhandle, "ID_T_KALAMITAET")
        Next i
        Anweisung += vbNewLine + "MODELS_IMP_T_RINDENKENNZ"
        For i = 0 To gvRINDE.RowCount - 1
            Dim rowhandle As Integer = gvRINDE.GetRowHandle(i)
            Anweisung = Anweisung & vbNewLine & gvRINDE.GetRowCellValue(rowhandle, "ENTR") & vbTab & gvRINDE.GetRowCellValue(rowhandle, "ID_T_RINDENKENNZ")
        Next i
        ' Assigning to the function name sets the return value, here the full text assembled
        ' above.
        Models = Anweisung
    End Function

    ''' <summary>
    ''' Each add button works the same way as sbAddHS, acting only on its own grid.
    ''' </summary>
    Private Sub sbAddHA_Click(sender As Object, e As System.EventArgs) Handles sbAddHA.Click
        gvHA.AddNewRow()
    End Sub

    Private Sub sbAddGKL_Click(sender As Object, e As System.EventArgs) Handles sbAddGKL.Click
        gvGKL.AddNewRow()
    End Sub

    Private Sub sbAddSTKL_Click(sender As Object, e As System.EventArgs) Handles sbAddSTKL.Click
        gvSTKL.AddNewRow()
    End Sub

    Private Sub sbAddNA_Click(sender As Object, e As System.EventArgs) Handles sbAddNA.Click
        gvNA.AddNewRow()
    End Sub

    Private Sub sbAddKALAMITAET_Click(sender As Object, e As System.EventArgs) Handles sbAddKALAMITAET.Click
        gvKALAMITAET.AddNewRow()
    End Sub

    Private Sub sbAddRINDE_Click(sender As Object, e As System.EventArgs) Handles sbAddRINDE.Click
        gvRINDE.AddNewRow()
    End Sub

    ''' <summary>
    ''' Each delete button applies the same non-negative focused-handle guard as sbDelHS to its own
    ''' grid.
    ''' </summary>
    Private Sub sbDelHA_Click(sender As Object, e As System.EventArgs) Handles sbDelHA.Click
        If gvHA.FocusedRowHandle >= 0 Then
            gvHA.DeleteRow(gvHA.FocusedRowHandle)
        End If
    End Sub

    Private Sub sbDelGKL_Click(sender As Object, e As System.EventArgs) Handles sbDelGKL.Click
        If gvGKL.FocusedRowHandle >= 0 Then
            gvGKL.DeleteRow(gvGKL.FocusedRowHandle)
        End If
    End Sub

    Private Sub sbDelSTKL_Click(sender As Object, e As System.EventArgs) Handles sbDelSTKL.Click
        If gvSTKL.FocusedRowHandle >= 0 Then
            gvSTKL.DeleteRow(gvSTKL.FocusedRowHandle)
        End If
    End Sub
    Private Sub sbDelNA_Click(sender As Object, e As System.EventArgs) Handles sbDelNA.Click
        If gvNA.FocusedRowHandle >= 0 Then
            gvNA.DeleteRow(gvNA.FocusedRowHandle)
        End If
    End Sub

    Private Sub sbDelKALAMITAET_Click(sender As Object, e As System.EventArgs) Handles sbDelKALAMITAET.Click
        If gvKALAMITAET.FocusedRowHandle >= 0 Then
            gvKALAMITAET.DeleteRow(gvKALAMITAET.FocusedRowHandle)
        End If
    End Sub

    Private Sub sbDelRINDE_Click(sender As Object, e As System.EventArgs) Handles sbDelRINDE.Click
        If gvRINDE.FocusedRowHandle >= 0 Then
            gvRINDE.DeleteRow(gvRINDE.FocusedRowHandle)
        End If
    End Sub

    ''' <summary>
    ''' Runs for each cell as it is painted, in every column of the grid. Because sender is typed As
    ''' Object, GetRowCellValue is resolved through late binding on the view at runtime.
    ''' </summary>
    Private Sub gvHA_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvHA.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            ' The tooltip text comes from C_Loc.MeldungText for "FE-GL-10", the same code that the
            ' ribbon handler shows in its message box.
            C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub

    Private Sub gvHS_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvHS.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub

    Private Sub gvSTKL_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvSTKL.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub

    Private Sub gvGKL_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvGKL.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub

    Private Sub gvNA_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvNA.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub

    Private Sub gvKALAMITAET_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvKALAMITAET.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub

    ''' <summary>
    ''' The last of the seven identical draw handlers; a change to the empty-cell rule here should
    ''' be made in the other six and in the ribbon button's checks as well, or the two will
    ''' disagree.
    ''' </summary>
    Private Sub gvRINDE_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvRINDE.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub

#End Region

End Class
