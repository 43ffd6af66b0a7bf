' Builds and drives the grid of assortment classes for one wood type, where each class gets a
' piece count or a percentage share, and resets dependent inputs when section lengths change.
' LoadStkl merges the classes linked to the wood type with the rows already in dtHabHoehen and
' binds the result to gvStkl. Every edit path (leaving an editor, Delete, Enter) ends in
' CheckSektionen. The bolLoad flag is raised around Enter handling so that the editor closing
' there does not trigger a second CheckSektionen from gvStkl_HiddenEditor. Editing is allowed only
' while bbiSpeichern is enabled.
Partial Public Class F_HAB_Hoehen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Signature for a handler that takes a length as text and returns its result through the ByRef
    ''' argument rather than a return value.
    ''' </summary>
    Public Delegate Sub OnCalculateUfaktEventHandler(laenge As String, ByRef result As String)

    ''' <summary>
    ''' Exits without touching the grid when dtHabHoehen has not been loaded. RM and KUBATUR are
    ''' created but left empty here.
    ''' </summary>
    Private Sub LoadStkl(ID_T_HOLZSORTE As Integer)
        If dtHabHoehen Is Nothing Then Return

        Dim dt As New DataTable
        dt.Columns.Add("ID_STKL", GetType(Integer))
        dt.Columns.Add("STKL", GetType(String))
        dt.Columns.Add("STK", GetType(Integer))
        dt.Columns.Add("ANTEIL", GetType(Decimal))
        dt.Columns.Add("RM", GetType(Double))
        dt.Columns.Add("KUBATUR", GetType(Double))

        ' Starts with one row per class linked to the wood type, in LDNR order, before any stored
        ' values are merged in.
        Dim dt2 As DataTable = DorlaVex.C_Data.Table("SELECT T_STKL.ID,T_STKL.KURZ FROM TSP_HS_STKL INNER JOIN T_STKL ON T_STKL.ID = TSP_HS_STKL.ID_T_STKL WHERE TSP_HS_STKL.ID_T_HOLZSORTE = " & ID_T_HOLZSORTE & " ORDER BY T_STKL.LDNR")
        For i As Integer = 0 To dt2.Rows.Count - 1
            Dim row As DataRow = dt.NewRow
            row.Item("ID_STKL") = dt2.Rows(i).Item("ID")
            row.Item("STKL") = dt2.Rows(i).Item("KURZ").ToString
            dt.Rows.Add(row)
        Next
        dt2 = Nothing

        ' Rows with an empty ID_T_STKL are skipped. IDs are matched as strings, so the Integer and
        ' stored values compare by their text. If several stored rows share an ID, the last one's
        ' values win.
        For i As Integer = 0 To dtHabHoehen.Rows.Count - 1
            If dtHabHoehen.Rows(i).Item("ID_T_STKL").ToString <> "" Then
                Dim blnExist As Boolean = False
                For ii As Integer = 0 To dt.Rows.Count - 1
                    If dtHabHoehen.Rows(i).Item("ID_T_STKL").ToString = dt.Rows(ii).Item("ID_STKL").ToString Then
                        dt.Rows(ii).Item("STK") = dtHabHoehen.Rows(i).Item("STK")
                        ' ANTEIL is stored as a whole percentage and shown as a fraction, so 25
                        ' becomes 0.25, which the "p2" format displays as 25.00 %. DBNull is
                        ' copied unchanged because it cannot be divided.
                        If IsDBNull(dtHabHoehen.Rows(i).Item("ANTEIL")) Then
                            dt.Rows(ii).Item("ANTEIL") = dtHabHoehen.Rows(i).Item("ANTEIL")
                        Else
                            dt.Rows(ii).Item("ANTEIL") = dtHabHoehen.Rows(i).Item("ANTEIL") / 100
                        End If
                        blnExist = True
                    End If
                Next
                ' A stored class that is not linked to the current wood type is still appended at
                ' the end, with its short name looked up by ID, so no saved value is dropped.
                If blnExist = False Then
                    Dim row As DataRow = dt.NewRow
                    row.Item("ID_STKL") = dtHabHoehen.Rows(i).Item("ID_T_STKL")
                    row.Item("STKL") = DorlaVex.C_Data.Table("SELECT KURZ FROM T_STKL WHERE ID = " & CLng(dtHabHoehen.Rows(i).Item("ID_T_STKL"))).Rows(0).Item(0).ToString
                    row.Item("STK") = dtHabHoehen.Rows(i).Item("STK")
                    If IsDBNull(dtHabHoehen.Rows(i).Item("ANTEIL")) Then
                        row.Item("ANTEIL") = dtHabHoehen.Rows(i).Item("ANTEIL")
                    Else
                        row.Item("ANTEIL") = dtHabHoehen.Rows(i).Item("ANTEIL") / 100
                    End If
                    dt.Rows.Add(row)
                End If
            End If
        Next

        gcStkl.DataSource = dt

        ' Only STKL, STK, ANTEIL, RM and KUBATUR are shown. Every other column, including ID_STKL,
        ' is hidden. STK and ANTEIL are the only editable columns, and all numeric columns show a
        ' column sum.
        With gvStkl
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "STKL"
                        .Columns(i).Caption = colString.Item("499")
                        JalviVia.C_GridDX.ColumnReadOnly(.Columns(i))
                        .Columns(i).Width = 50
                    Case "STK"
                        .Columns(i).Caption = colString.Item("573")
                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColNum("###0")
                        .Columns(i).SummaryItem.DisplayFormat = "{0:n0}"
                        .Columns(i).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        .Columns(i).Width = 60
                    Case "ANTEIL"
                        .Columns(i).Caption = colString.Item("1762")
                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColNum("##0.00")
                        ' Replaces the numeric format from FormatColNum with a percent format for
                        ' both display and edit mask, so users type and see percentages.
                        CType(CType(.Columns(i).ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).DisplayFormat, DevExpress.Utils.FormatInfo).FormatString = "p2"
                        CType(CType(.Columns(i).ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).Mask, DevExpress.XtraEditors.Mask.MaskProperties).EditMask = "p2"
                        .Columns(i).SummaryItem.DisplayFormat = "{0:p2}"
                        .Columns(i).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        .Columns(i).Width = 70
                    Case "RM"
                        .Columns(i).Caption = colString.Item("1417")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColNum("##,##0.00")
                        JalviVia.C_GridDX.ColumnReadOnly(.Columns(i))
                        .Columns(i).SummaryItem.DisplayFormat = "{0:n2}"
                        .Columns(i).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        .Columns(i).Width = 80
                    Case "KUBATUR"
                        .Columns(i).Caption = colString.Item("576")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColNum("##,##0.00")
                        JalviVia.C_GridDX.ColumnReadOnly(.Columns(i))
                        .Columns(i).SummaryItem.DisplayFormat = "{0:n2}"
                        .Columns(i).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        .Columns(i).Width = 90
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub

    Private Sub gvStkl_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvStkl.CustomDrawCell
        ' Read-only columns are painted in the current skin's disabled-control color so they look
        ' distinct from the editable STK and ANTEIL cells.
        If e.Column.ReadOnly Then
            CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo).Appearance.BackColor = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default).Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
        End If
    End Sub

    Private Sub gvStkl_HiddenEditor(sender As Object, e As EventArgs) Handles gvStkl.HiddenEditor
        ' Skipped while bolLoad is set, because the Enter handler closes the editor itself and
        ' runs CheckSektionen once at its end.
        If Not bolLoad Then
            gvStkl.CloseEditor()
            CheckSektionen()
        End If
    End Sub

    Private Sub gvStkl_KeyDown(sender As Object, e As KeyEventArgs) Handles gvStkl.KeyDown
        Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

        ' With saving disabled, the grid is view-only. Enter only moves down a row and wraps from
        ' the last row to the first.
        If Not bbiSpeichern.Enabled Then
            If e.KeyCode = Keys.Enter Then
                If gv.IsLastRow Then
                    gv.MoveFirst()
                Else
                    gv.MoveNext()
                End If
            End If
        Else
            ' Delete clears both STK and ANTEIL of the focused row, but only when no cell editor
            ' is open, so Delete inside an editor still edits text.
            If e.KeyCode = Keys.Delete AndAlso IsNothing(gv.ActiveEditor) Then
                gv.SetRowCellValue(gv.FocusedRowHandle, "STK", DBNull.Value)
                gv.SetRowCellValue(gv.FocusedRowHandle, "ANTEIL", DBNull.Value)

                CheckSektionen()

            ElseIf e.KeyCode = Keys.Enter Then
                bolLoad = True

                gv.CloseEditor()

                ' Confirming a share clears the piece count in every row, so a grid filled by
                ' shares carries no leftover counts.
                If gv.FocusedColumn.FieldName = "ANTEIL" Then
                    For i As Integer = 0 To gvStkl.RowCount - 1
                        gv.SetRowCellValue(i, "STK", DBNull.Value)
                    Next
                End If

                ' Enter on the last row moves focus to the save button instead of wrapping.
                If gv.IsLastRow Then
                    ValvaLia.C_Focus.SetFocus(Me, bbiSpeichern)
                Else
                    gv.MoveNext()
                End If

                CheckSektionen()

                bolLoad = False
            End If
        End If
    End Sub

    Private Sub gvStkl_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvStkl.ShowingEditor
        ' Blocks every cell editor whenever saving is disabled, which is what keeps the grid
        ' read-only in that state.
        e.Cancel = Not bbiSpeichern.Enabled
    End Sub

    Private Sub ucnSektLange_v_ValueChanged() Handles ucnSektLange_v.ValueChanged
        ' A new front section length invalidates both front length fields, so they are blanked
        ' before GetLang_V and the check run.
        ucnLang_A_v.Value = ""
        ucnLang_B_v.Value = ""

        GetLang_V()

        CheckSektionen()
    End Sub

    Private Sub ucnSektLange_v_ValueChanging(ByRef e As ObraBex.ValueEventArgs) Handles ucnSektLange_v.ValueChanging
        ' No confirmation is needed when gvEdit holds just one row whose HEIGHT is empty or zero,
        ' since nothing entered would be lost.
        If gvEdit.RowCount = 1 AndAlso (gvEdit.GetRowCellValue(gvEdit.GetRowHandle(0), "HEIGHT").ToString = "" OrElse gvEdit.GetRowCellValue(gvEdit.GetRowHandle(0), "HEIGHT") = 0) Then Return

        ' Answering No cancels the length change and leaves the height rows intact.
        If LanviVo.C_MssgBox.Meldung("SI-HE-22", LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then
            e.Cancel = True
            Return
        End If

        ' Walks backwards so that deleting rows does not shift the handles still to be visited.
        ' Row 0 is kept with HEIGHT cleared, leaving exactly one blank row.
        For i As Integer = gvEdit.RowCount - 1 To 0 Step -1
            If i = 0 Then
                gvEdit.SetRowCellValue(gvEdit.GetRowHandle(i), "HEIGHT", Nothing)
            Else
                gvEdit.DeleteRow(gvEdit.GetRowHandle(i))
            End If
        Next
    End Sub

    Private Sub ucnSektLange_h_ValueChanged() Handles ucnSektLange_h.ValueChanged
        ' Same reset as the front length handler, applied to the rear fields and GetLang_H.
        ucnLang_A_h.Value = ""
        ucnLang_B_h.Value = ""

        GetLang_H()

        CheckSektionen()
    End Sub

End Class
