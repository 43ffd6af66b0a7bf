' Runs the edit cycle of a form for front and back heights and per-item shares. RefreshGrid copies
' the stored values from drVarHoehen and the form's fields into the input controls. It splits
' dtHoehen by IST_HINTEN into two single-column grids and maps dtHabHoehen onto the rows of
' gvStkl. The save handler validates the input, writes it back into the same row and tables, and
' then calls RefreshGrid so the screen shows exactly what was stored. Most value changes and grid
' edits end in CheckSektionen.
Imports System.ComponentModel
Imports CalbeTra
Imports JalviVia
Imports LanviVo
Imports ValvaLia
Imports C_Layout = LanviVo.C_Layout

Partial Public Class F_HAB_Hoehen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Reloads every control from stored state, so any unsaved edit in the controls or grids is
    ''' discarded. Each call binds freshly built tables, so grid edits live only in those tables
    ''' until a save copies them back.
    ''' </summary>
    Private Sub RefreshGrid()
        ucnDm.Value = ucnMDM
        ucnHolzL.Value = ucnLaenge
        ucnLang_v.Value = c_format.to_string(drVarHoehen.Item("LANG_V"), "0.00")
        ucnLang_A_v.Value = c_format.to_string(drVarHoehen.Item("LANG_A_V"), "0.00")
        ucnLang_B_v.Value = c_format.to_string(drVarHoehen.Item("LANG_B_V"), "0.00")
        ucnHoehe_B_v.Value = c_format.to_string(drVarHoehen.Item("HOEHE_B_V"), "0.00")
        ucnLang_h.Value = c_format.to_string(drVarHoehen.Item("LANG_H"), "0.00")
        ucnLang_A_h.Value = c_format.to_string(drVarHoehen.Item("LANG_A_H"), "0.00")
        ucnLang_B_h.Value = c_format.to_string(drVarHoehen.Item("LANG_B_H"), "0.00")
        ucnHoehe_B_h.Value = c_format.to_string(drVarHoehen.Item("HOEHE_B_H"), "0.00")
        ucnVolC.Value = c_format.to_string(drVarHoehen.Item("VOL_C"), "0.00")
        ' A blank stored factor is shown as the default 0.96, formatted with three decimals as
        ' "0.960". A stored value is shown as it stands.
        If drVarHoehen.Item("REDFAKTOR").ToString = "" Then
            ucnReduktionsfaktor.Value = c_format.to_string(0.96, "0.000")
        Else
            ucnReduktionsfaktor.Value = c_format.to_string(drVarHoehen.Item("REDFAKTOR"), "0.000")
        End If

        ucnSektLange_v.Value = c_format.to_string(drVarHoehen.Item("SEKT_LANG_V"), "0.0")
        ucnSektLange_h.Value = c_format.to_string(drVarHoehen.Item("SEKT_LANG_H"), "0.0")

        txtRaum.Text = ucnMenge
        ucnUFakt.Value = ucnUFakt1
        txtKub.Text = ucnKubatur


        ' Each side gets its own one-column table, so the two grids can be edited and validated
        ' independently of dtHoehen.
        Dim dt_v As New DataTable
        Dim dt_h As New DataTable
        dt_v.Columns.Add("HEIGHT", GetType(Double))
        dt_h.Columns.Add("HEIGHT", GetType(Double))

        For iRow = 0 To dtHoehen.Rows.Count - 1
            Dim dr As DataRow
            ' Rows whose IST_HINTEN is False go to the front grid and the others to the back grid.
            ' Source order is kept within each side.
            If dtHoehen.Rows(iRow).Item("IST_HINTEN") = False Then
                dr = dt_v.NewRow
                dr.Item("HEIGHT") = dtHoehen.Rows(iRow).Item("HEIGHT")
                dt_v.Rows.Add(dr)
            Else
                dr = dt_h.NewRow
                dr.Item("HEIGHT") = dtHoehen.Rows(iRow).Item("HEIGHT")
                dt_h.Rows.Add(dr)
            End If
        Next

        ' An empty side still gets one blank row, so its grid always offers a cell to type into.
        ' Blank rows are dropped again on save.
        If dt_v.Rows.Count = 0 Then dt_v.Rows.Add(dt_v.NewRow)
        If dt_h.Rows.Count = 0 Then dt_h.Rows.Add(dt_h.NewRow)

        gcEdit.DataSource = dt_v
        With gvEdit
            ' Only HEIGHT stays visible. Moving, sorting and filtering are locked, and values are
            ' shown with two decimals.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "HEIGHT"
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("0.00")
                        gvEdit.Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        gcEdit2.DataSource = dt_h
        With gvEdit2
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "HEIGHT"
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("0.00")
                        gvEdit2.Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        ' Without dtHabHoehen the share columns in gvStkl are left as they are.
        If Not dtHabHoehen Is Nothing Then
            'Anteile berechnen
            For i = 0 To gvStkl.RowCount - 1
                Dim zei As Integer = -1
                ' The whole table is scanned for each grid row, so if several rows carry the same
                ' ID_T_STKL, the last match wins. Rows with a blank ID are never matched.
                For n = 0 To dtHabHoehen.Rows.Count - 1
                    If Not dtHabHoehen.Rows(n).Item("ID_T_STKL").ToString = "" Then
                        If dtHabHoehen.Rows(n).Item("ID_T_STKL") = gvStkl.GetRowCellValue(i, "ID_STKL") Then
                            zei = n
                        End If
                    End If
                Next
                ' A grid row with no stored entry gets STK and ANTEIL cleared, so stale values
                ' from an earlier load do not remain.
                If zei = -1 Then
                    gvStkl.SetRowCellValue(i, "STK", DBNull.Value)
                    gvStkl.SetRowCellValue(i, "ANTEIL", DBNull.Value)
                Else
                    gvStkl.SetRowCellValue(i, "STK", dtHabHoehen.Rows(zei).Item("STK"))
                    If IsDBNull(dtHabHoehen.Rows(zei).Item("ANTEIL")) Then
                        gvStkl.SetRowCellValue(i, "ANTEIL", dtHabHoehen.Rows(zei).Item("ANTEIL"))
                    Else
                        ' ANTEIL is stored as a percentage and shown as a fraction, e.g. 40
                        ' becomes 0.4. The save handler multiplies by 100 again.
                        gvStkl.SetRowCellValue(i, "ANTEIL", dtHabHoehen.Rows(zei).Item("ANTEIL") / 100)
                    End If
                End If
            Next
        End If
        'Checken, ob genommen
        Call CheckSektionen()

    End Sub

    Private Sub gv_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvStkl.PopupMenuShowing, gvEdit2.PopupMenuShowing, gvEdit.PopupMenuShowing
        Call C_GridDX.AllMenuInVisible(e)
    End Sub

    Private Sub gv_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles gvEdit2.KeyDown, gvEdit.KeyDown
        Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = sender

        ' In read-only mode Enter only moves down and wraps from the last row to the first. All
        ' editing keys are ignored.
        If bolReadOnly Then
            If e.KeyCode = Keys.Enter Then
                If gv.IsLastRow Then
                    gv.MoveFirst()
                Else
                    gv.MoveNext()
                End If
            End If
            Exit Sub
        End If

        ' Delete removes rows only when no cell editor is open, so Delete inside an editor still
        ' deletes characters. If the grid is left empty, a new blank row is added so typing
        ' remains possible.
        If e.KeyCode = Keys.Delete AndAlso IsNothing(gv.ActiveEditor) Then
            gv.DeleteSelectedRows()
            If gv.RowCount = 0 Then
                gv.AddNewRow()
                gv.UpdateCurrentRow()
            End If
            Call CheckSektionen()
            Exit Sub
        End If

        If e.KeyCode <> 13 Then Exit Sub

        ' bolLoad stays True while the grid is being changed below and is reset only after
        ' CheckSektionen has run.
        bolLoad = True
        Dim bolEdit As Boolean = False
        If Not IsNothing(gv.ActiveEditor) Then
            If gv.ActiveEditor.Text = "" Then bolEdit = True
        End If
        ' Pressing Enter on an emptied cell removes that row instead of keeping a blank value. A
        ' blank row is added back if none remains.
        If bolEdit Then
            gv.CloseEditor()
            gv.DeleteSelectedRows()
            If gv.RowCount = 0 Then gv.AddNewRow()
        Else
            ' On the last row, Enter with a non-empty cell commits it and opens a new row, which
            ' lets heights be entered one after another. On other rows it commits and moves down.
            If gv.IsLastRow Then
                If Not IsNothing(gv.ActiveEditor) Then
                    If Not gv.ActiveEditor.Text = "" Then
                        gv.CloseEditor()
                        gv.AddNewRow()
                        gv.UpdateCurrentRow()
                    End If
                End If
            Else
                gv.CloseEditor()
                gv.MoveNext()
            End If
        End If
        Call CheckSektionen()
        bolLoad = False
    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Call EnableButtons(False)
    End Sub
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Open editors are closed first so their pending values reach the bound tables before
        ' anything is checked or copied.
        gvEdit.CloseEditor()
        gvEdit2.CloseEditor()
        gvStkl.CloseEditor()

        If Not C_Layout.RequiredCheckDX("", gcMain) Then Exit Sub

        If Not dtHabHoehen Is Nothing Then
            'Anteile checken
            Dim varSum As Object = gvStkl.Columns("ANTEIL").SummaryItem.SummaryValue
            ' The share sum must be 1 within 0.000001, unless it is 0. For example, 0.5 + 0.3 +
            ' 0.2 passes, while 0.5 + 0.3 = 0.8 shows FE-HE-14 and cancels the save.
            If Not varSum = 0 AndAlso Math.Abs(CDbl(varSum) - 1) > 0.000001 Then
                'Meldung FE-HE-14: Die Summe Volumen/Festmeter muss 100% ergeben! Bitte korrigieren Sie dies! $
                Call C_MssgBox.Meldung("FE-HE-14", ucMssgBoxTyp.Information, "", "")
                Exit Sub
            End If
        End If

        'Check der Sektionen
        Dim bolAllesOK As Boolean = False
        With CType(gcEdit.DataSource, DataTable)
            For iRow = 0 To .Rows.Count - 1
                ' Heights that are neither blank nor 0 and below 0.5 ask for confirmation, e.g.
                ' 0.3; negative values also match. Answering no focuses the offending row and
                ' cancels the save.
                If Not .Rows(iRow).Item("HEIGHT").ToString = "" AndAlso
                    Not .Rows(iRow).Item("HEIGHT") = 0 AndAlso
                    .Rows(iRow).Item("HEIGHT") < 0.5 Then
                    'Meldung SI-HE-06: Höhen > 0 und < 0.5 u.U. falsch erfasst. Ist das so in Ordnung?
                    If C_MssgBox.Meldung("SI-HE-06", ucMssgBoxTyp.Question, "", "") = vbYes Then
                        ' A yes in the front grid also skips the check of the back grid.
                        bolAllesOK = True
                        Exit For
                    Else
                        gcEdit.Focus()
                        gvEdit.FocusedRowHandle = iRow
                        Exit Sub
                    End If
                End If
            Next
        End With
        If Not bolAllesOK Then
            With CType(gcEdit2.DataSource, DataTable)
                For iRow = 0 To .Rows.Count - 1
                    If Not .Rows(iRow).Item("HEIGHT").ToString = "" AndAlso
                        Not .Rows(iRow).Item("HEIGHT") = 0 AndAlso
                        .Rows(iRow).Item("HEIGHT") < 0.5 Then
                        'Meldung SI-HE-06: Höhen > 0 und < 0.5 u.U. falsch erfasst. Ist das so in Ordnung?
                        If C_MssgBox.Meldung("SI-HE-06", ucMssgBoxTyp.Question, "", "") = vbYes Then
                            Exit For
                        Else
                            gcEdit2.Focus()
                            gvEdit2.FocusedRowHandle = iRow
                            Exit Sub
                        End If
                    End If
                Next
            End With
        End If

        ucnLaenge = ucnHolzL.Value
        ucnMDM = ucnDm.Value
        ucnMenge = txtRaum.Text
        ucnUFakt1 = ucnUFakt.Value

        ' Empty control values are stored as DBNull; any other text is stored as entered.
        drVarHoehen.Item("LANG_V") = IIf(ucnLang_v.Value = "", DBNull.Value, ucnLang_v.Value)
        drVarHoehen.Item("LANG_A_V") = IIf(ucnLang_A_v.Value = "", DBNull.Value, ucnLang_A_v.Value)
        drVarHoehen.Item("LANG_B_V") = IIf(ucnLang_B_v.Value = "", DBNull.Value, ucnLang_B_v.Value)
        drVarHoehen.Item("HOEHE_B_V") = IIf(ucnHoehe_B_v.Value = "", DBNull.Value, ucnHoehe_B_v.Value)

        drVarHoehen.Item("LANG_H") = IIf(ucnLang_h.Value = "", DBNull.Value, ucnLang_h.Value)
        drVarHoehen.Item("LANG_A_H") = IIf(ucnLang_A_h.Value = "", DBNull.Value, ucnLang_A_h.Value)
        drVarHoehen.Item("LANG_B_H") = IIf(ucnLang_B_h.Value = "", DBNull.Value, ucnLang_B_h.Value)
        drVarHoehen.Item("HOEHE_B_H") = IIf(ucnHoehe_B_h.Value = "", DBNull.Value, ucnHoehe_B_h.Value)

        drVarHoehen.Item("VOL_C") = IIf(ucnVolC.Value = "", DBNull.Value, ucnVolC.Value)
        drVarHoehen.Item("REDFAKTOR") = IIf(ucnReduktionsfaktor.Value = "", DBNull.Value, ucnReduktionsfaktor.Value)
        drVarHoehen.Item("SEKT_LANG_V") = IIf(ucnSektLange_v.Value = "", DBNull.Value, ucnSektLange_v.Value)
        drVarHoehen.Item("SEKT_LANG_H") = IIf(ucnSektLange_h.Value = "", DBNull.Value, ucnSektLange_h.Value)
        ucnKubatur = txtKub.Text

        'neue Höhentab füllen
        dtHoehen.Rows.Clear()
        With CType(gcEdit.DataSource, DataTable)
            For iRow = 0 To .Rows.Count - 1
                If Not .Rows(iRow).Item("HEIGHT").ToString = "" AndAlso
                Not .Rows(iRow).Item("HEIGHT") = 0 Then
                    Dim dr As DataRow = dtHoehen.NewRow
                    dr.Item("HEIGHT") = .Rows(iRow).Item("HEIGHT")
                    dr.Item("IST_HINTEN") = False
                    dtHoehen.Rows.Add(dr)
                End If
            Next
        End With
        'Kopfhöhen speichern
        With CType(gcEdit2.DataSource, DataTable)
            For iRow = 0 To .Rows.Count - 1
                If Not .Rows(iRow).Item("HEIGHT").ToString = "" AndAlso
                Not .Rows(iRow).Item("HEIGHT") = 0 Then
                    Dim dr As DataRow = dtHoehen.NewRow
                    dr.Item("HEIGHT") = .Rows(iRow).Item("HEIGHT")
                    dr.Item("IST_HINTEN") = True
                    dtHoehen.Rows.Add(dr)
                End If
            Next
        End With
        'auch Stk volumen usw. speichern
        If Not dtHabHoehen Is Nothing Then
            ' Only stock list rows with a non-blank, non-zero RM are kept. RM goes into MENGE, and
            ' ANTEIL is turned back into a percentage, e.g. 0.25 becomes 25.
            dtHabHoehen.Rows.Clear()
            With CType(gcStkl.DataSource, DataTable)
                For i = 0 To .Rows.Count - 1
                    If Not .Rows(i).Item("RM").ToString = "" AndAlso .Rows(i).Item("RM") <> 0 Then
                        Dim dr As DataRow = dtHabHoehen.NewRow
                        dr.Item("ID_T_STKL") = .Rows(i).Item("ID_STKL")
                        dr.Item("STK") = .Rows(i).Item("STK")
                        If IsDBNull(.Rows(i).Item("ANTEIL")) Then
                            dr.Item("ANTEIL") = .Rows(i).Item("ANTEIL")
                        Else
                            dr.Item("ANTEIL") = 100 * .Rows(i).Item("ANTEIL")
                        End If
                        dr.Item("KUBATUR") = .Rows(i).Item("KUBATUR")
                        dr.Item("MENGE") = .Rows(i).Item("RM")
                        dtHabHoehen.Rows.Add(dr)
                    End If
                Next
            End With
        End If

        ' The reload replaces the grid tables with new ones built from the data just saved.
        Call RefreshGrid()

        Call EnableButtons(True)

    End Sub
    ''' <summary>
    ''' Closing the editors before the reload keeps a pending editor value from being applied to the
    ''' rebuilt grid. RefreshGrid then restores everything from drVarHoehen and the tables, which a
    ''' cancel leaves untouched.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        gvEdit.CloseEditor()
        gvEdit2.CloseEditor()
        gvStkl.CloseEditor()
        Call EnableButtons(True)
        Call RefreshGrid()
    End Sub

    Private Sub gv_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvEdit2.ShowingEditor, gvEdit.ShowingEditor
        ' Cells can be edited only while the save button is enabled, which links editing to the
        ' state that EnableButtons leaves that button in.
        e.Cancel = Not bbiSpeichern.Enabled
    End Sub

    Private Sub ucnStap_ValueChanged()
        Call CheckSektionen()
    End Sub

    Private Sub ucnHolzL_ValueChanged() Handles ucnHolzL.ValueChanged
        Dim UFakt As String = ""

        ' ucnUFakt receives whatever UFakt holds after the event is raised, and that value in turn
        ' fires ucnUFakt's own change handler.
        RaiseEvent OnCalculateUfakt(ucnHolzL.Value, UFakt)

        ucnUFakt.Value = UFakt
        Call CheckSektionen()
    End Sub


    Private Sub ucnReduktionsfaktor_ValueChanged() Handles ucnReduktionsfaktor.ValueChanged

        ' A blank factor is accepted without a message. Values of 0 or below, or above 1, are
        ' reset to "0.96" before ValueCancel is called. Values below 0.7 produce only a warning
        ' and are kept.
        If Not ucnReduktionsfaktor.Value = "" Then
            If ucnReduktionsfaktor.Value = "" OrElse ucnReduktionsfaktor.Value <= 0 Then
                'Meldung WA-HE-01: Der Reduktionsfaktor kann nicht leer oder 0 sein. Bitte korrigieren sie die Eingabe.$
                Call MsgBox("Der Reduktionsfaktor kann nicht leer oder 0 sein. Bitte korrigieren sie die Eingabe.$")
                ucnReduktionsfaktor.Value = c_format.to_string(0.96, "0.00")
                ucnReduktionsfaktor.ValueCancel()
                Exit Sub
            End If

            If ucnReduktionsfaktor.Value > 1 Then
                'Meldung WA-HE-02: Der Reduktionsfaktor kann nicht größer als 1 sein. Bitte korrigieren sie die Eingabe.$
                Call MsgBox("Der Reduktionsfaktor kann nicht größer als 1 sein. Bitte korrigieren sie die Eingabe.$")
                ucnReduktionsfaktor.Value = c_format.to_string(0.96, "0.00")
                ucnReduktionsfaktor.ValueCancel()
                Exit Sub
            End If
            If ucnReduktionsfaktor.Value < 0.7 Then
                'Meldung WA-HE-03: Bitte kontrollieren Sie den Reduktionsfaktor. Er ist kleiner als 0,7!$
                Call MsgBox("Bitte kontrollieren Sie den Reduktionsfaktor. Er ist kleiner als 0,7!$")
            End If
        End If

        Call CheckSektionen()
    End Sub

    Private Sub ucnUFakt_ValueChanged() Handles ucnUFakt.ValueChanged
        Call CheckSektionen()
    End Sub

    Private Sub ucnUFakt_ValuePressEnter() Handles ucnUFakt.ValuePressEnter
        ' Enter in this field moves focus to the save button, so after the last input the next
        ' step is the save.
        C_Focus.SetFocus(Me, bbiSpeichern)
    End Sub

    Private Sub ucnDm_ValueChanged() Handles ucnDm.ValueChanged
        Call CheckSektionen()
    End Sub
    Private Sub ucnDm_ValuePressEnter() Handles ucnDm.ValuePressEnter
        ' Enter in the diameter field moves focus on to the wood length.
        ucnHolzL.Focus()
    End Sub


End Class
