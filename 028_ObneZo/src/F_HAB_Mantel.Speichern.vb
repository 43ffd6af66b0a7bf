' Saves, deletes and edits rows of table HAB_MANTEL from this form in three ways: one record from
' the detail controls, a batch of selected grid rows in series mode, or every grid row after
' inline editing. The save button branches on bciSerien. The single path validates the controls,
' gets or creates the row ID and writes it through C_Layout.ExecuteFormatSQL. The series path
' builds one UPDATE per selected row and recomputes ID_T_STKL and KUBATUR through
' WfpTimber.TimberCalculator. The edit toggle makes the grid editable and, when switched off, runs
' CheckRequieredInGrid through SaveALL before locking it again, while the ValueChanged handlers
' keep ucnKubatur in step with piece count, length and bark value.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports DorlaVex
Imports ObraBex
Imports ValvaLia
Imports WfpNGcHAB
Imports DevExpress.XtraSplashScreen
Imports Microsoft.Data.SqlClient
Imports LanviVo.C_Layout


Partial Public Class F_HAB_Mantel
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Button"
    ''' <summary>
    ''' Saves the detail controls or, in series mode, applies the checked fields to every selected
    ''' grid row; each failed check shows a warning, focuses a control and leaves before anything is
    ''' written.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim ID As Integer
        Dim Par As SqlParameter()
        Dim NumberRinde As ucNumber
        Dim dtCheck As DataTable

        '------------------------------------------------------------
        '---------- Neu oder Verändern Check ------------------------
        If Not bciSerien.Checked Then
            '---------- Check ------------------------
            If Not RequiredCheckDX(, gcMain) Then Exit Sub


            '---------- Check Laenge ----------------------------
            If ucnLaenge.Value = 0 Then
                ' A zero length is rejected; the message key is sent with the control's caption in
                ' braces.
                C_MssgBox.Meldung("FE-GL-49{" & ucnLaenge.ValueCaption & "}",
                              ucMssgBoxTyp.Warnung_OK)
                ucnLaenge.Focus()
                Exit Sub
            End If
            '---------- Check Durchmesser -----------------------
            If ucnDm.Text = "" OrElse ucnDm.Text = 0 Then
                ' Diameter is read from Text, so both an empty text and zero are rejected here.
                C_MssgBox.Meldung("FE-GL-49{" & lcDm.Text & "}",
                             ucMssgBoxTyp.Warnung_OK)
                ucnDm.Focus()
                Exit Sub
            End If

            '---------- Check Stk ----------------------------
            If ucnStk.Value = 0 Then
                C_MssgBox.Meldung("FE-GL-49{" & ucnStk.ValueCaption & "}",
                              ucMssgBoxTyp.Warnung_OK)
                ucnStk.Focus()
                Exit Sub
            End If

            '---------- Check Kubatur ----------------------------
            If ucnKubatur.Value = "" OrElse ucnKubatur.Value = 0 Then
                C_MssgBox.Meldung("FE-GL-49{" & ucnKubatur.ValueCaption & "}",
                              ucMssgBoxTyp.Warnung_OK)
                ucnLaenge.Focus()
                Exit Sub
            End If

            '---------- Check Laenge groesser 40 ----------------------------
            If ucnLaenge.Value > 40 Then
                ' Lengths over 40 are saved only after the user answers Yes; No returns to the
                ' length field with nothing written.
                If C_MssgBox.Meldung("SI-GL-23{" & ucnLaenge.Value & "}", ucMssgBoxTyp.JaNein) = MsgBoxResult.No Then
                    ucnLaenge.Focus()
                    Exit Sub
                End If
            End If
            '----------------------------------------------------------------------------
            '----------------------------------------------------------------------------
            If Mantel_ID = "" Then
                ' When no Mantel_ID is set yet, the next number is MAX(MANTEL_ID)+1 over the whole
                ' table, or 1 for an empty table because ISNULL turns the missing maximum into 0.
                dtCheck = C_Data.Table("SELECT (ISNULL(MAX(MANTEL_ID),0)+1) AS ID FROM HAB_MANTEL")
                Mantel_ID = dtCheck.Rows(0).Item("ID")
                dtCheck = Nothing
            End If

            ' A Tag of "NEW" marks an insert: the stored procedure creates the row and the first
            ' column of its first result row is taken as the new ID; otherwise the focused grid
            ' row's ID is updated in place.
            If bbiNeu.Tag = "NEW" Then
                Dim sp As String = "wfp_HAB_MANTEL_INS"
                Par = {C_Data.ParBindInt32("MANTEL_ID", Mantel_ID)}
                ID = C_Data.Table(sp, Par).Rows(0).Item(0)
            Else
                ID = gvMantel.GetDataRow(gvMantel.FocusedRowHandle)("ID").ToString
            End If

            '----------------------------------------------------------
            '------------ Rinde Wert --------------------------------
            NumberRinde = New ucNumber With {.ValueSize = 3, .ValueDecimal = 0}
            ' DM is written through this ucNumber with three digits and no decimals instead of
            ' through ucnDm itself, so the stored diameter follows that format.
            NumberRinde.Value = ucnDm.Text.ToString

            '------------------------------------------------------------
            '---------- update
            With New C_Layout
                ' Each pair maps a HAB_MANTEL column to the control that supplies its value for
                ' the row with this ID.
                .ExecuteFormatSQL("HAB_MANTEL", "ID",
                                                   ID,
                                                   {{"ID_T_HOLZART", uchHolzart},
                                                    {"ID_T_HOLZSORTE", uchHolzsorte},
                                                    {"ID_T_GKL", uchGkl},
                                                    {"ID_T_STKL", uchStkl},
                                                    {"LAENGE", ucnLaenge},
                                                    {"DM", NumberRinde},
                                                    {"STK", ucnStk},
                                                    {"KUBATUR", ucnKubatur},
                                                    {"ID_T_RINDENKENNZ", uchRindenkennz},
                                                    {"RINDE_WERT", ucnRindeWert}})
            End With
        Else
            '------------------------------------------------------------
            '---------- Serien Check ------------------------
            '------------------------------------------------------------
            Dim strSQL As String = ""
            '---------- holzsorte
            If uccHolzsorte.ValueChecked Then
                ' Each checked field adds a fragment that starts with a comma, and unchecked
                ' fields leave their column untouched; the leading comma is cut later with Mid.
                strSQL = strSQL & ",ID_T_HOLZSORTE = " & uchHolzsorte.ValueID
            End If

            '---------- holzart
            If uccHolzart.ValueChecked Then
                strSQL = strSQL & ",ID_T_HOLZART = " & uchHolzart.ValueID
            End If

            '---------- gkl
            If uccGkl.ValueChecked Then
                strSQL = strSQL & ",ID_T_GKL = " & uchGkl.ValueID
            End If

            '---------- laenge
            If uccLaenge.ValueChecked Then
                ' Decimal commas become dots for SQL, e.g. 4,5 is written as LAENGE = 4.5; an
                ' empty value writes NULL.
                strSQL = strSQL & ",LAENGE = " & IIf(ucnLaenge.Value = "", "NULL", ucnLaenge.Value.Replace(",", "."))
            End If

            '---------- DM
            If uccDm.ValueChecked Then
                ' DM is parsed and printed again with the invariant culture, so 32,0 becomes 32.0;
                ' text that is not a number throws here, before any row is touched.
                strSQL = strSQL & ",DM = " & If(ucnDm.Text = "", "NULL", Decimal.Parse(ucnDm.Text.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture))
            End If

            '---------- Rinde
            If uccRindenkennz.ValueChecked Then
                strSQL = strSQL & ",ID_T_RINDENKENNZ = " & uchRindenkennz.ValueID
            End If

            '---------- RindeWert
            If uccRindeWert.ValueChecked Then
                strSQL = strSQL & ",RINDE_WERT = " & IIf(ucnRindeWert.Value = "", "NULL", ucnRindeWert.Value.Replace(",", "."))
            End If

            '---------- Stk
            If uccStk.ValueChecked Then
                strSQL = strSQL & ",STK = " & IIf(ucnStk.Value = "", "NULL", ucnStk.Value.Replace(",", "."))
            End If

            ' With no field checked nothing is written, ID stays 0, and RefreshGrid below gets 0.
            If strSQL <> "" Then

                Dim strGrpStkl As String
                Dim strGrpKubatur As String
                Dim strWert As String = ""
                Dim Row As DataRow
                '---------- wait
                SplashScreenManager.ShowForm(Me, GetType(WaitForm), True, True, False)
                Try
                SplashScreenManager.Default.SetWaitFormCaption("Dateninitialisierung...")
                ' Only the selected rows are updated; each row's ID is read through its grid
                ' handle.
                Dim Ids() As Integer = gvMantel.GetSelectedRows()
                For i As Integer = 0 To UBound(Ids)
                    ' Shows progress as position and total, e.g. 3 / 10 for the third of ten
                    ' selected rows.
                    SplashScreenManager.Default.SetWaitFormDescription("Dateninitialisierung..." & i + 1 & " / " & UBound(Ids) + 1)
                    'ID auslesen
                    ID = gvMantel.GetRowCellValue(Ids(i), "ID")
                    '------------------------------------Einzeldaten
                    'Wert erzeugen
                    strWert = Mid(strSQL, 2)
                    ' The stored row is needed only when a derived value has to be computed, and
                    ' this condition covers every field that the two blocks below read from it.
                    If uccHolzsorte.ValueChecked Or uccDm.ValueChecked Or uccRindeWert.ValueChecked Or uccRindenkennz.ValueChecked Or uccStk.ValueChecked Or uccLaenge.ValueChecked Then
                        ' The row is looked up by ID in the DataTable behind the grid, so
                        ' unchecked inputs come from the loaded values rather than from the
                        ' controls.
                        Row = CType(gcMantel.DataSource, DataTable).Select("ID = " & ID)(0)
                    End If
                    '------------------------------------Holzsorte,Stklasse
                    If uccHolzsorte.ValueChecked Or uccDm.ValueChecked Or uccRindeWert.ValueChecked Or uccRindenkennz.ValueChecked Then
                        strGrpStkl = ""
                        strGrpKubatur = ""
                        ' IIf evaluates both branches, so Row must be set even for checked fields;
                        ' each input takes the control value when its box is checked and the row's
                        ' stored value otherwise, and the grade is read back from strGrpStkl.
                        WfpTimber.TimberCalculator.CalculateStkl(strGrpStkl, strGrpKubatur,
                                    IIf(uccHolzsorte.ValueChecked, uchHolzsorte.ValueID, Row("ID_T_HOLZSORTE").ToString),
                                    IIf(uccDm.ValueChecked, ucnDm.Text, Row("DM").ToString),
                                    False,
                                    IIf(uccRindeWert.ValueChecked, ucnRindeWert.Value, Row("RINDE_WERT").ToString),
                                    IIf(uccRindenkennz.ValueChecked, uchRindenkennz.ValueID, Row("ID_T_RINDENKENNZ").ToString))
                        ' An empty grade result writes NULL into ID_T_STKL.
                        strWert = strWert & ",ID_T_STKL = " & IIf(strGrpStkl = "", "NULL", strGrpStkl)
                    End If

                    '------------------------------------KUBATUR
                    If uccStk.ValueChecked Or uccDm.ValueChecked Or uccLaenge.ValueChecked Or uccRindeWert.ValueChecked Then
                        ' Volume is recomputed from piece count, diameter, length and bark value,
                        ' with new and stored values mixed the same way; MengeRundungEinzel is
                        ' passed as the last argument, and a decimal comma in the result becomes a
                        ' dot.
                        strGrpKubatur = WfpTimber.TimberCalculator.CalculateRundKubatur(
                                            IIf(uccStk.ValueChecked, ucnStk.Value, Row("STK").ToString),
                                            IIf(uccDm.ValueChecked, ucnDm.Text, Row("DM").ToString),
                                            IIf(uccLaenge.ValueChecked, ucnLaenge.Value, Row("LAENGE").ToString),
                                            IIf(uccRindeWert.ValueChecked, ucnRindeWert.Value, Row("RINDE_WERT").ToString), False, MengeRundungEinzel)
                        strWert = strWert & ",KUBATUR = " & IIf(strGrpKubatur = "", "NULL", strGrpKubatur.Replace(",", "."))
                    End If
                    'dbaccess ausführen
                    C_Data.ExecuteSQL("UPDATE HAB_MANTEL SET " & strWert & " WHERE ID = " & ID)
                Next
                ' The wait form stays open for the whole loop and is closed once the loop ends,
                ' also when a row cannot be updated.
                Finally
                SplashScreenManager.CloseForm(False)
                End Try
            End If
            ' Series mode always ends after a save, whether or not any row was updated. The box is
            ' checked here, so unchecking it runs bciSerien_CheckedChanged, which leaves series mode.
            bciSerien.Checked = False
        End If

        ' In single mode ID is the saved row; in series mode it is the last updated row, or 0 when
        ' nothing was written.
        RefreshGrid(ID)
        EnableButtons(True)
        gvMantel.Focus()
        C_Focus.SetFocus(Me, bbiNeu)
        bolChange = True
    End Sub
    ''' <summary>
    ''' Cancel leaves series mode, then reloads the focused row into the controls by calling the
    ''' focus-changed handler directly with no sender or arguments.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bciSerien.Checked = False
        EnableSerien(False)
        gvMantel_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub


    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim NewID As Integer
        Dim Row As DataRow
        ' The grid is changed only when deleteMantel reports success; a False result leaves
        ' everything as it was.
        If c_hab.deleteMantel(gvMantel.GetFocusedRowCellValue("ID")) Then
            ' With more than one row, the selected rows are removed from the grid and the row that
            ' then has focus is the one to reselect; with a single row the refresh gets 0.
            If gvMantel.RowCount > 1 Then
                gvMantel.DeleteSelectedRows()
                ' DoEvents lets the grid settle its focus after the delete, before the focused row
                ' is read.
                Application.DoEvents()
                Row = gvMantel.GetDataRow(gvMantel.FocusedRowHandle)

                ' A negative handle means no data row has focus, so 0 is used and Row is not read.
                If gvMantel.FocusedRowHandle < 0 Then
                    NewID = 0
                Else
                    NewID = Row("ID").ToString
                End If
                Row = Nothing
            Else
                NewID = 0
            End If
            RefreshGrid(NewID)
            EnableButtons(True)
            bolChange = True
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub


    Private Sub btsiEdit_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btsiEdit.CheckedChanged
        ' InCodeChangedExcept is set while this handler puts the toggle back itself, so that
        ' change does not run this code again.
        If Not InCodeChangedExcept Then
            ' Switching on disables new, edit, delete and close while the grid is edited, and
            ' opens the editor in the first row's T_HOLZART_KURZ column.
            If btsiEdit.Checked Then
                bbiNeu.Enabled = False
                bbiBearbeiten.Enabled = False
                bbiLoschen.Enabled = False
                bbiClose.Enabled = False
                gvMantel.OptionsBehavior.Editable = True
                gvMantel.OptionsSelection.EnableAppearanceFocusedCell = True
                gvMantel.Focus()
                gvMantel.MoveFirst()
                gvMantel.FocusedColumn = gvMantel.Columns("T_HOLZART_KURZ")
                gvMantel.ShowEditor()

            Else
                '----------- alle Serien eintragen
                If SaveALL() Then
                    gvMantel.OptionsSelection.EnableAppearanceFocusedCell = False
                    gvMantel.OptionsBehavior.Editable = False
                    ' Prefixing "0" turns an empty ID into 0 and keeps the others, e.g. 17 becomes
                    ' "017" and then 17.
                    RefreshGrid(CInt("0" & gvMantel.GetFocusedRowCellValue("ID")))
                    EnableButtons(True)
                    bolChange = True
                Else
                    ' If validation or the length prompt fails, the toggle is switched back on, so
                    ' the user stays in edit mode with the failing cell focused.
                    InCodeChangedExcept = True
                    btsiEdit.Checked = True
                    InCodeChangedExcept = False
                End If
            End If
            ' Editable follows the final toggle state, which is on again after a failed save.
            gvMantel.OptionsBehavior.Editable = btsiEdit.Checked
        End If
    End Sub

    ''' <summary>
    ''' Returns True only after all grid rows are written; a failed required check or a No at the
    ''' length prompt returns False with nothing saved.
    ''' </summary>
    Private Function SaveALL() As Boolean
        Dim strPruef As String = ""
        Dim varIDSel As Integer
        SaveALL = False
        '-----mindestanforderungen kontrollieren-----------
        If CheckRequieredInGrid() Then
            '/////////////////////////////////////////////////
            '///////// Laenge Check 
            '/////////////////////////////////////////////////
            '-----laengen>40m
            For i As Integer = 0 To gvMantel.RowCount - 1
                ' Collects all lengths over 40 into one list, e.g. 42, 12 and 45 give "42; 45",
                ' and remembers the first such row, here 0, to focus it on No.
                If gvMantel.GetRowCellValue(i, "LAENGE") > 40 Then
                    If strPruef = "" Then
                        varIDSel = i
                    End If
                    strPruef = strPruef & IIf(strPruef = "", "", "; ") & gvMantel.GetRowCellValue(i, "LAENGE")
                End If
            Next
            If strPruef <> "" Then
                ' A single Yes confirms every listed length at once.
                If C_MssgBox.Meldung("SI-GL-23{" & strPruef & "}", ucMssgBoxTyp.JaNein) = MsgBoxResult.No Then
                    gvMantel.FocusedColumn = gvMantel.Columns("LAENGE")
                    gvMantel.FocusedRowHandle = varIDSel
                    gvMantel.ClearSelection()
                    gvMantel.SelectRow(varIDSel)
                    Exit Function
                End If
            End If

            '/////////////////////////////////////////////////
            '///////// Save
            '/////////////////////////////////////////////////
            For i As Integer = 0 To gvMantel.RowCount - 1
                ' Every row is written, whether changed or not, each with its own call keyed by
                ' its ID.
                With New C_Layout
                    .ExecuteFormatSQL("HAB_MANTEL", "ID", gvMantel.GetRowCellValue(i, "ID"),
                                                       {{"ID_T_HOLZART", gvMantel.GetRowCellValue(i, "ID_T_HOLZART")},
                                                        {"ID_T_HOLZSORTE", gvMantel.GetRowCellValue(i, "ID_T_HOLZSORTE")},
                                                        {"ID_T_GKL", gvMantel.GetRowCellValue(i, "ID_T_GKL")},
                                                        {"ID_T_STKL", gvMantel.GetRowCellValue(i, "ID_T_STKL")},
                                                        {"LAENGE", gvMantel.GetRowCellValue(i, "LAENGE")},
                                                        {"DM", gvMantel.GetRowCellValue(i, "DM")},
                                                        {"STK", gvMantel.GetRowCellValue(i, "STK")},
                                                        {"KUBATUR", gvMantel.GetRowCellValue(i, "KUBATUR")},
                                                        {"ID_T_RINDENKENNZ", gvMantel.GetRowCellValue(i, "ID_T_RINDENKENNZ")},
                                                        {"RINDE_WERT", gvMantel.GetRowCellValue(i, "RINDE_WERT")}})
                End With
            Next

            SaveALL = True
        End If
    End Function

    ''' <summary>
    ''' Checks rows in grid order and each row's columns in a fixed order, stopping at the first
    ''' empty required value; it focuses and selects that row, warns with the column caption and
    ''' returns False. An empty grid passes.
    ''' </summary>
    Private Function CheckRequieredInGrid() As Boolean
        Dim Ergebnis As Boolean = True
        Dim ColName As String = ""
        For i As Integer = 0 To gvMantel.RowCount - 1
            If uchHolzart.ValueRequired AndAlso gvMantel.GetRowCellValue(i, "ID_T_HOLZART").ToString = "" Then
                gvMantel.FocusedColumn = gvMantel.Columns("ID_T_HOLZART")
                Ergebnis = False
                ColName = gvMantel.Columns("ID_T_HOLZART").Caption
            ElseIf uchHolzsorte.ValueRequired AndAlso gvMantel.GetRowCellValue(i, "ID_T_HOLZSORTE").ToString = "" Then
                gvMantel.FocusedColumn = gvMantel.Columns("ID_T_HOLZSORTE")
                Ergebnis = False
                ColName = gvMantel.Columns("ID_T_HOLZSORTE").Caption
            ElseIf uchGkl.ValueRequired AndAlso gvMantel.GetRowCellValue(i, "ID_T_GKL").ToString = "" Then
                gvMantel.FocusedColumn = gvMantel.Columns("ID_T_GKL")
                Ergebnis = False
                ColName = gvMantel.Columns("ID_T_GKL").Caption
            ElseIf uchStkl.ValueRequired AndAlso gvMantel.GetRowCellValue(i, "ID_T_STKL").ToString = "" Then
                gvMantel.FocusedColumn = gvMantel.Columns("ID_T_STKL")
                Ergebnis = False
                ColName = gvMantel.Columns("ID_T_STKL").Caption
            ElseIf ucnLaenge.ValueRequired AndAlso (gvMantel.GetRowCellValue(i, "LAENGE").ToString = "" OrElse gvMantel.GetRowCellValue(i, "LAENGE") = 0) Then
                gvMantel.FocusedColumn = gvMantel.Columns("LAENGE")
                Ergebnis = False
                ColName = gvMantel.Columns("LAENGE").Caption
            ElseIf gvMantel.GetRowCellValue(i, "DM").ToString = "" OrElse gvMantel.GetRowCellValue(i, "DM") = 0 Then
                gvMantel.FocusedColumn = gvMantel.Columns("DM")
                Ergebnis = False
                ColName = gvMantel.Columns("DM").Caption
            ElseIf ucnStk.ValueRequired AndAlso (gvMantel.GetRowCellValue(i, "STK").ToString = "" OrElse gvMantel.GetRowCellValue(i, "STK") = 0) Then
                gvMantel.FocusedColumn = gvMantel.Columns("STK")
                Ergebnis = False
                ColName = gvMantel.Columns("STK").Caption
            ElseIf ucnKubatur.ValueRequired AndAlso (gvMantel.GetRowCellValue(i, "KUBATUR").ToString = "" OrElse gvMantel.GetRowCellValue(i, "KUBATUR") = 0) Then
                gvMantel.FocusedColumn = gvMantel.Columns("KUBATUR")
                Ergebnis = False
                ColName = gvMantel.Columns("KUBATUR").Caption
            ElseIf uchRindenkennz.ValueRequired AndAlso gvMantel.GetRowCellValue(i, "ID_T_RINDENKENNZ").ToString = "" Then
                gvMantel.FocusedColumn = gvMantel.Columns("ID_T_RINDENKENNZ")
                Ergebnis = False
                ColName = gvMantel.Columns("ID_T_RINDENKENNZ").Caption
            ElseIf ucnRindeWert.ValueRequired AndAlso gvMantel.GetRowCellValue(i, "RINDE_WERT").ToString = "" Then
                gvMantel.FocusedColumn = gvMantel.Columns("RINDE_WERT")
                Ergebnis = False
                ColName = gvMantel.Columns("RINDE_WERT").Caption
            End If

            If Not Ergebnis Then
                gvMantel.FocusedRowHandle = i
                gvMantel.ClearSelection()
                gvMantel.SelectRow(i)

                C_MssgBox.Meldung("FE-GL-49{" & ColName & "}",
                          ucMssgBoxTyp.Warnung_OK)
                Exit For
            End If
        Next

        Return Ergebnis
    End Function

#End Region

    ''' <summary>
    ''' Volume is recomputed from the diameter text and the current controls whenever piece count,
    ''' length or bark value changes, rounded with MengeRundungEinzel.
    ''' </summary>
    Private Sub ucnStk_ValueChanged() Handles ucnStk.ValueChanged
        ucnKubatur.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(ucnStk.Value, ucnDm.Text, ucnLaenge.Value, ucnRindeWert.Value, False, MengeRundungEinzel)
    End Sub
    Private Sub ucnLaenge_ValueChanged() Handles ucnLaenge.ValueChanged
        ucnKubatur.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(ucnStk.Value, ucnDm.Text, ucnLaenge.Value, ucnRindeWert.Value, False, MengeRundungEinzel)
    End Sub

    Private Sub ucnRindeWert_ValueChanged() Handles ucnRindeWert.ValueChanged
        ucnKubatur.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(ucnStk.Value, ucnDm.Text, ucnLaenge.Value, ucnRindeWert.Value, False, MengeRundungEinzel)
    End Sub

End Class
