' Maintains the rows of table T_HOLZSORTE through a grid and a detail group box of editor
' controls. Focusing a grid row copies it into the editors. New and Edit switch the form into edit
' mode, and Save validates the input, writes it and reloads the grid. The form's mode is kept in
' button state: bbiNeu.Tag = "NEW" marks an insert, bbiSpeichern.Enabled marks an edit in
' progress, and bbiClose.Enabled marks browse mode. Row navigation, closing and validation all
' read those flags, so any change to EnableButtons affects every other handler.
Imports LanviVo
Imports DorlaVex
Imports JalviVia
Imports DevExpress.XtraBars.Ribbon
Imports LanreTo
Imports DorlaVex.C_Data

Partial Public Class F_A_T_HOLZSORTE
    Inherits RibbonForm

    'get/post optical status back
    Private Sub EnableButtons(pValue As Boolean)
        ' pValue True is browse mode and False is edit mode, so the detail group box is editable
        ' exactly while the grid-side buttons are off.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcHolzSort)
        ' Creating a row requires the form not to be read-only. Editing and deleting also need a
        ' real data row under focus, since a negative handle means there is no row to act on.
        Me.bbiNeu.Enabled = Not bolReadOnly And pValue
        Me.bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvHolzsorte.FocusedRowHandle >= 0
        ' Save and Cancel are the inverse of browse mode, and FormClosing treats an enabled Save
        ' button as unsaved work.
        Me.bbiSpeichern.Enabled = Not pValue
        Me.bbiAbbrechen.Enabled = Not pValue
        Me.bbiLoschen.Enabled = Not bolReadOnly And pValue And gvHolzsorte.FocusedRowHandle >= 0
        Me.bbiClose.Enabled = pValue
        Me.bbiExport.Enabled = pValue
        Me.bbiPrintPreview.Enabled = pValue

        ' The grid's context menu follows the same mode switch.
        Me.gvMenu.SetValue(pValue)

        ' Focus goes back to the grid only when returning to browse mode; in edit mode the caller
        ' focuses an editor.
        If pValue Then
            gvHolzsorte.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Fills each lookup control with ID, short and long text rows ordered by LDNR. The VAT, EUDR
    ''' and certificate-type lists leave out rows flagged UNZULASSIG; the certificate query compares
    ''' without ISNULL, so its NULL-flagged rows are also left out.
    ''' </summary>
    Private Sub ValueData()
        '-----------------------------------------
        'Holzart
        '-----------------------------------------
        LanviVo.C_Comm.uchSQL(uchTSM_HSG, " SELECT TSM_HSG_WPV.ID, TSM_HSG_WPV.KURZ, TSM_HSG_WPV.LANG  FROM TSM_HSG_WPV   ORDER BY TSM_HSG_WPV.LDNR")
        LanviVo.C_Comm.uchSQL(uchMWST, " SELECT T_MWST.ID, T_MWST.KURZ, T_MWST.LANG  FROM T_MWST  WHERE ISNULL(T_MWST.UNZULASSIG,0) = 0 ORDER BY T_MWST.LDNR")
        LanviVo.C_Comm.uchSQL(uchEudrNHM, " SELECT T_EUDR_NHM.ID, T_EUDR_NHM.NUMMER, T_EUDR_NHM.LANG , T_EUDR_NHM.BESCHREIBUNG  FROM T_EUDR_NHM  WHERE ISNULL(T_EUDR_NHM.UNZULASSIG,0) = 0 ORDER BY T_EUDR_NHM.LDNR")
        LanviVo.C_Comm.uchSQL(uchTSM_HSG_FORD, " SELECT TSM_HSG_FORD.ID, TSM_HSG_FORD.KURZ, TSM_HSG_FORD.LANG  FROM TSM_HSG_FORD   ORDER BY TSM_HSG_FORD.LDNR")
        LanviVo.C_Comm.uchSQL(uchTSM_HSG_FREE1, " SELECT TSM_HSG_FREE_1.ID, TSM_HSG_FREE_1.KURZ, TSM_HSG_FREE_1.LANG  FROM TSM_HSG_FREE_1   ORDER BY TSM_HSG_FREE_1.LDNR")
        LanviVo.C_Comm.uchSQL(uchSureZertTyp, "SELECT ID,KURZ,LANG FROM T_ZERT_ART_TYP WHERE UNZULASSIG = 0 ORDER BY LDNR")
    End Sub

    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim intRowHandle As Integer

        ' Rebinds the grid on every call, so rows written by Save or removed by Delete show only
        ' after this reload.
        gcHolzsorte.DataSource = Table("midetor_T_HOLZSORTE_SEL")

        With gvHolzsorte
            ' Each known column takes its header from the matching editor's ValueCaption, so grid
            ' and detail labels agree. Any other column is hidden and removed from the
            ' customization form, so a new result column stays invisible until it is added to this
            ' list.
            For col As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(col).FieldName
                    Case "ID"
                        .Columns(col).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(col).Caption = uctNummer.ValueCaption
                    Case "KURZ"
                        .Columns(col).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(col).Caption = uctLang.ValueCaption
                    Case "LDNR"
                        .Columns(col).Caption = ucnLDNR.ValueCaption
                    Case "HSG_KURZ"
                        .Columns(col).Caption = uchTSM_HSG.ValueCaption
                    Case "HSG_FORD_KURZ"
                        .Columns(col).Caption = uchTSM_HSG_FORD.ValueCaption
                    Case "HSG_FREE_1_KURZ"
                        .Columns(col).Caption = uchTSM_HSG_FREE1.ValueCaption
                    Case "T_ZERT_ART_TYPKURZ"
                        .Columns(col).Caption = uchSureZertTyp.ValueCaption
                    Case "NH_HOLZ"
                        .Columns(col).Caption = uccNHholz.ValueCaption
                    Case "T_MWST_KURZ"
                        .Columns(col).Caption = uchMWST.ValueCaption
                    Case "T_EUDR_NHM_NUMMER"
                        .Columns(col).Caption = uchEudrNHM.ValueCaption
                    Case "CALC_STKL"
                        .Columns(col).Caption = uccCalcStkl.ValueCaption
                    Case "CALC_MENGE_MWH"
                        .Columns(col).Caption = uccCalcMengeMWh.ValueCaption
                    Case "CALC_MENGE_TRANSP"
                        .Columns(col).Caption = uccCalcMengeTRANSP.ValueCaption
                    Case "STANDART"
                        .Columns(col).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(col).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns(col).Visible = False
                        .Columns(col).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        gvHolzsorte.ClearGrouping()
        gcHolzsorte.ForceInitialize()
        ' Focused-cell highlighting is turned off so that the whole row, not a single cell, shows
        ' the current record.
        gvHolzsorte.OptionsSelection.EnableAppearanceFocusedCell = False

        'Focus zoeo lub
        If pSelID <> 0 Then
            ' intRowHandle is still 0 here, so the search runs from the first row and matches the
            ' displayed text of the ID column. Integer.MinValue means no row has that ID.
            intRowHandle = gvHolzsorte.LocateByDisplayText(intRowHandle, gvHolzsorte.Columns("ID"), pSelID)
            If (intRowHandle <> Integer.MinValue) Then
                gvHolzsorte.FocusedRowHandle = intRowHandle
                ' Called explicitly so the editors are refilled even when the located row already
                ' had focus and no focus-change event fires.
                gvHolzsorte_FocusedRowChanged(Nothing, Nothing)
            End If
            ' The ID editor is locked again after a reload; only New unlocks it.
            ucnID.ValueLock = True
        End If
    End Sub


    ''' <summary>
    ''' Copies the focused row into the editors. A negative handle (empty grid or no data row)
    ''' resets the editors to the same defaults that New uses: piece calculation on and the other
    ''' flags off.
    ''' </summary>
    Private Sub gvHolzsorte_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvHolzsorte.FocusedRowChanged
        Dim dr As DataRow

        dr = gvHolzsorte.GetDataRow(gvHolzsorte.FocusedRowHandle)
        If gvHolzsorte.FocusedRowHandle < 0 Then
            'Focus is empty
            ucnID.Value = ""

            uctNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""

            ucnLDNR.Value = ""

            uchTSM_HSG.ValueID = ""
            uchTSM_HSG.Value = ""
            uchTSM_HSG.ValueLong = ""

            uchTSM_HSG_FORD.ValueID = ""
            uchTSM_HSG_FORD.Value = ""
            uchTSM_HSG_FORD.ValueLong = ""

            uchTSM_HSG_FREE1.ValueID = ""
            uchTSM_HSG_FREE1.Value = ""
            uchTSM_HSG_FREE1.ValueLong = ""

            uchSureZertTyp.Value = ""
            uchMWST.ValueID = ""
            uchMWST.Value = ""
            uchMWST.ValueLong = ""
            uchEudrNHM.ValueID = ""
            uchEudrNHM.Value = ""
            uchEudrNHM.ValueLong = ""

            uccCalcStkl.ValueChecked = True
            uccCalcMengeMWh.ValueChecked = False
            uccCalcMengeTRANSP.ValueChecked = False
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False


        Else
            ' Text fields use ToString, so a DBNull column becomes an empty string.
            ucnID.Value = dr.Item("ID").ToString

            uctNummer.Value = dr.Item("NUMMER").ToString
            uctKurz.Value = dr.Item("KURZ").ToString
            uctLang.Value = dr.Item("LANG").ToString

            ucnLDNR.Value = dr.Item("LDNR").ToString

            uchTSM_HSG.ValueID = dr.Item("ID_TSM_HSG_WPV").ToString
            uchTSM_HSG.Value = dr.Item("HSG_KURZ").ToString
            uchTSM_HSG.ValueLong = dr.Item("HSG_LANG").ToString

            uchTSM_HSG_FORD.ValueID = dr.Item("ID_TSM_HSG_FORD").ToString
            uchTSM_HSG_FORD.Value = dr.Item("HSG_FORD_KURZ").ToString
            uchTSM_HSG_FORD.ValueLong = dr.Item("HSG_FORD_LANG").ToString

            uchTSM_HSG_FREE1.ValueID = dr.Item("ID_TSM_HSG_FREE_1").ToString
            uchTSM_HSG_FREE1.Value = dr.Item("HSG_FREE_1_KURZ").ToString
            uchTSM_HSG_FREE1.ValueLong = dr.Item("HSG_FREE_1_LANG").ToString

            uchSureZertTyp.ValueID = dr.Item("ID_T_ZERT_ART_TYP").ToString
            uchSureZertTyp.Value = dr.Item("T_ZERT_ART_TYPKURZ").ToString
            uchSureZertTyp.ValueLong = dr.Item("T_ZERT_ART_TYPLANG").ToString

            uchEudrNHM.ValueID = dr.Item("ID_T_EUDR_NHM").ToString
            uchEudrNHM.Value = dr.Item("T_EUDR_NHM_NUMMER").ToString
            uchEudrNHM.ValueLong = dr.Item("T_EUDR_NHM_LANG").ToString

            uchMWST.ValueID = dr.Item("ID_T_MWST").ToString
            uchMWST.Value = dr.Item("T_MWST_KURZ").ToString
            uchMWST.ValueLong = dr.Item("T_MWST_LANG").ToString

            ' Checkbox editors are given the raw column values, so these columns are expected to
            ' hold non-null booleans.
            uccNHholz.ValueChecked = dr.Item("NH_HOLZ")

            uccCalcStkl.ValueChecked = dr.Item("CALC_STKL")
            uccCalcMengeMWh.ValueChecked = dr.Item("CALC_MENGE_MWH")
            uccCalcMengeTRANSP.ValueChecked = dr.Item("CALC_MENGE_TRANSP")

            uccUnzulassig.ValueChecked = dr.Item("UNZULASSIG")

            uccStandart.ValueChecked = dr.Item("STANDART")
        End If

        dr = Nothing
        ' Every focus change ends in browse mode, which is also how Cancel leaves edit mode.
        EnableButtons(True)
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick

        EnableButtons(False)
        ' "NEW" tells Save to insert first and makes UniqueKurz and UniqueID skip excluding the
        ' focused row.
        bbiNeu.Tag = "NEW"
        ' Proposes the next ID as the highest existing ID plus one, or 1 for an empty table. For
        ' example, existing IDs 3 and 7 give 8.
        ucnID.Value = Table(" SELECT " &
                            " CASE WHEN  MAX(T_HOLZSORTE.ID) IS NULL THEN 1 ELSE MAX(T_HOLZSORTE.ID)+1 END AS NEW_ID " &
                            " FROM T_HOLZSORTE ").Rows(0).Item("NEW_ID")

        uchTSM_HSG.ValueID = ""
        uchTSM_HSG.Value = ""
        uchTSM_HSG.ValueLong = ""

        uchTSM_HSG_FORD.ValueID = ""
        uchTSM_HSG_FORD.Value = ""
        uchTSM_HSG_FORD.ValueLong = ""

        uchTSM_HSG_FREE1.ValueID = ""
        uchTSM_HSG_FREE1.Value = ""
        uchTSM_HSG_FREE1.ValueLong = ""

        uchSureZertTyp.Value = ""
        uchMWST.ValueID = ""
        uchMWST.Value = ""
        uchMWST.ValueLong = ""
        uchEudrNHM.ValueID = ""
        uchEudrNHM.Value = ""
        uchEudrNHM.ValueLong = ""

        uctNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""

        ucnLDNR.Value = ""

        uccCalcStkl.ValueChecked = True
        uccCalcMengeMWh.ValueChecked = False
        uccCalcMengeTRANSP.ValueChecked = False
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        uccNHholz.ValueChecked = False

        ' The proposed ID stays editable; ucnID_ValueChanged and Save check it for duplicates.
        ucnID.ValueLock = False
        uctNummer.Focus()

    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)
        ' An empty Tag makes Save update the focused row in place.
        bbiNeu.Tag = ""
        uctNummer.Focus()

    End Sub


    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim intIDFocus As Integer

        If gvHolzsorte.FocusedRowHandle >= 0 Then
            ' In edit mode this ID is the row being updated and the row refocused afterwards. In
            ' insert mode it is overwritten with the new ID.
            intIDFocus = gvHolzsorte.GetDataRow(gvHolzsorte.FocusedRowHandle).Item("ID").ToString
        End If

        ' When a required field is empty, nothing further runs and the form stays in edit mode,
        ' which FormClosing relies on.
        If LanviVo.C_Layout.RequiredCheckDX("", gcHolzSort) Then
            'Test kurz
            If UniqueKurz() Then
                ' A duplicate KURZ stops the save before anything is written.
                C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Warning, "", "")
                uctKurz.Focus()
                Exit Sub
            End If
            If UniqueID() Then
                ' The ID is checked again here because the warning raised while typing it does not
                ' block input.
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Warning, "", "")
                ucnID.Focus()
                Exit Sub
            End If

            'Uloz zaznam
            If bbiNeu.Tag = "NEW" Then
                ' A new record is created with only ID, KURZ and LANG. The same update used for
                ' edits then fills every other column, so insert and edit share one write path.
                Table("midetor_T_HOLZSORTE_INS",
                      {
                          C_Data.ParBindInt32("ID", ucnID.Value),
                          C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value),
                          C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value)
                      })

                ' The new ID becomes both the target of the update below and the row to refocus.
                intIDFocus = ucnID.Value
            End If

            ' Pairs each column with its editor and writes them all to the row whose ID is
            ' intIDFocus.
            LanviVo.C_Layout.ExecuteFormatSQL("T_HOLZSORTE", "ID", intIDFocus,
                                 {
                                     {"NUMMER", uctNummer},
                                     {"KURZ", uctKurz},
                                     {"LANG", uctLang},
                                     {"LDNR", ucnLDNR},
                                     {"ID_TSM_HSG_WPV", uchTSM_HSG},
                                     {"ID_TSM_HSG_FORD", uchTSM_HSG_FORD},
                                     {"ID_TSM_HSG_FREE_1", uchTSM_HSG_FREE1},
                                     {"ID_T_ZERT_ART_TYP", uchSureZertTyp},
                                     {"ID_T_MWST", uchMWST},
                                     {"ID_T_EUDR_NHM", uchEudrNHM},
                                     {"STANDART", uccStandart},
                                     {"UNZULASSIG", uccUnzulassig},
                                     {"NH_HOLZ", uccNHholz},
                                     {"CALC_STKL", uccCalcStkl},
                                     {"CALC_MENGE_MWH", uccCalcMengeMWh},
                                     {"CALC_MENGE_TRANSP", uccCalcMengeTRANSP}
                             })

            ' NH_HOLZ and STANDART act as single-row flags: setting one here clears it on every
            ' other row.
            If uccNHholz.ValueChecked Then
                ExecuteSQL("UPDATE T_HOLZSORTE SET NH_HOLZ = 0 WHERE ID <> " & intIDFocus)
            End If

            If uccStandart.ValueChecked Then
                ExecuteSQL("UPDATE T_HOLZSORTE SET STANDART = 0 WHERE ID <> " & intIDFocus)
            End If

            bbiNeu.Tag = ""
            EnableButtons(True)
            ' Reloading with the saved ID puts focus back on that row and locks the ID editor.
            RefreshGrid(intIDFocus)
        End If
    End Sub


    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim dr As DataRow
        Dim intIDFocus As Integer

        ' Delete is only enabled with a data row focused, so GetDataRow has a row here.
        intIDFocus = gvHolzsorte.GetDataRow(gvHolzsorte.FocusedRowHandle).Item("ID").ToString

        ' C_Delete.T_HOLZSORTE decides whether the delete happens. The local grid row is removed
        ' only when it returns True.
        If C_Delete.T_HOLZSORTE(intIDFocus) Then
            gvHolzsorte.GetFocusedDataRow.Delete()
            ' Pending messages are processed so the grid can move focus to a neighbouring row.
            ' That row's ID is used to refocus after the reload, or 0 when the grid is now empty.
            Application.DoEvents()

            dr = gvHolzsorte.GetDataRow(gvHolzsorte.FocusedRowHandle)
            If gvHolzsorte.FocusedRowHandle < 0 Then
                intIDFocus = 0
            Else
                intIDFocus = dr.Item("ID").ToString
            End If

            dr = Nothing

            RefreshGrid(intIDFocus)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub


    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Discards the edits by reloading the editors from the focused row, which also clears an
        ' unsaved new record.
        bbiNeu.Tag = ""
        gvHolzsorte_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub gvHolzsorte_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvHolzsorte.BeforeLeaveRow
        ' Blocks row changes while editing, because Close is disabled only in edit mode.
        e.Allow = bbiClose.Enabled
    End Sub


    Private Sub F_A_T_HOLZSORTE_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button means edits are pending. Yes tries to save, and the close is
        ' cancelled if Save stayed enabled because validation failed. No discards the edits, and
        ' Cancel keeps the form open.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The form and grid layout are stored on every close that is not cancelled.
        C_Position.SaveFormDX(Me, {gcHolzsorte})
    End Sub


    Private Function UniqueKurz() As Boolean
        Dim strSQLTest As String
        Dim strSQL As String
        Dim dr As DataRow
        Dim intPocet As Integer
        UniqueKurz = False
        ' Returns False, meaning no conflict, when KURZ is empty or no row is focused.
        If uctKurz.Value = "" Or gvHolzsorte.FocusedRowHandle < 0 Then
            Exit Function
        End If

        ' When editing, the focused row itself is excluded so that keeping its own KURZ is not a
        ' conflict.
        If bbiNeu.Tag = "NEW" Then
            strSQLTest = ""
        Else
            dr = gvHolzsorte.GetDataRow(gvHolzsorte.FocusedRowHandle)
            strSQLTest = " AND T_HOLZSORTE.ID <> " & dr.Item("ID").ToString
            dr = Nothing
        End If
        ' Single quotes are doubled inside the literal. When editing, only rows with the same
        ' UNZULASSIG state as the checkbox count, but for a new record every row counts. Example:
        ' an existing row "EI" with UNZULASSIG = 1 does not block editing another row to "EI" with
        ' the box unchecked, but it does block a new "EI".
        strSQL = "SELECT COUNT(T_HOLZSORTE.KURZ) AS POCET FROM T_HOLZSORTE WHERE T_HOLZSORTE.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "'" &
                 IIf(bbiNeu.Tag = "NEW", "", " AND T_HOLZSORTE.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0)) &
                 strSQLTest
        intPocet = Table(strSQL).Rows(0).Item("POCET")
        UniqueKurz = intPocet > 0
    End Function


    Private Function UniqueID() As Boolean
        Dim strSQLTest As String
        Dim dr As DataRow
        Dim intPocet As Integer

        UniqueID = False
        ' An empty ID gives False; the required-field check handles that case.
        If ucnID.Value = "" Then
            Exit Function
        End If

        If bbiNeu.Tag = "NEW" Then
            strSQLTest = ""
        Else
            ' When editing, the focused row is excluded so that its unchanged ID is not reported
            ' as taken.
            dr = gvHolzsorte.GetDataRow(gvHolzsorte.FocusedRowHandle)
            strSQLTest = " AND T_HOLZSORTE.ID <> " & dr.Item("ID").ToString
            dr = Nothing
        End If
        ' Val reads the leading number of the text, and the invariant culture keeps the formatted
        ' value valid in SQL whatever the regional settings are.
        intPocet = Table("SELECT COUNT(T_HOLZSORTE.ID) AS POCET " &
                 " FROM T_HOLZSORTE " &
                 " WHERE T_HOLZSORTE.ID =" & Val(ucnID.Value).ToString(Globalization.CultureInfo.InvariantCulture) & strSQLTest
                 ).Rows(0).Item("POCET")

        UniqueID = intPocet > 0
    End Function

    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        ' Warns as soon as the ID changes but does not undo it; Save repeats the check and blocks
        ' the write.
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Warning, "", "")
            ucnID.Focus()
        End If
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick,
    bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiexportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToRTF.ItemClick
        ' All export buttons share this handler, and the clicked item tells the grid exporter
        ' which format to produce.
        LanviVo.c_grid.Export(gcHolzsorte, gvHolzsorte, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcHolzsorte, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The group's caption button opens the export popup menu at the mouse position.
        pmExport.ShowPopup(MousePosition)
    End Sub

    ' ID=35897
    Private Sub gvHolzsorte_DoubleClick(sender As Object, e As EventArgs) Handles gvHolzsorte.DoubleClick
        ' A double-click acts as Edit only when editing is allowed and the Edit button is shown.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim ptGrid As Point
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView
            view = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            ' When you double-click cell, in GridView occurs DoubleClick event. So we need translate point from ScreenCoord into GridCoord and find hit info on cursor
            ptGrid = view.GridControl.PointToClient(MousePosition)
            ' The screen position is converted to grid coordinates and hit-tested, so
            ' double-clicks on headers or empty space are ignored.
            If view.CalcHitInfo(ptGrid).InRow Then bbiBearbeiten.PerformClick()
        End If
    End Sub
End Class
