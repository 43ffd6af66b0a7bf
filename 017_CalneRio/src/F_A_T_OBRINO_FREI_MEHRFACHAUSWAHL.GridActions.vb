' Drives a maintenance form for the T_OBRINO_FREIE_MEHRFACHAUSWAHL table: a grid lists the records
' and an edit panel (gcMain) shows the focused row. Row focus changes copy the row into the
' editors. New, edit, save, cancel and delete move the form between browsing and editing through
' EnableButtons and through bbiNeu.Tag, which save and the two uniqueness checks read to tell an
' insert from an update. Each save or delete reloads the grid through RefreshGrid and refocuses a
' record by its ID. When IdMassnahmeTyp is non-zero, both the list and new records are limited to
' that measure type.
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraRichEdit
Imports Microsoft.Data.SqlClient
Imports LanreTo
Imports LanviVo
Imports JalviVia

Partial Public Class F_A_T_OBRINO_FREI_MEHRFACHAUSWAHL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub RefreshGrid(pSelID As Integer)
        Dim pSelRowHandle As Integer
        Dim lSelect As String
        ' The LEFT JOIN keeps records that have no measure type, with null measure columns. A
        ' non-zero IdMassnahmeTyp is appended after a literal 0, so 4 gives "=04", which SQL still
        ' reads as 4.
        lSelect = " SELECT T_OBRINO_FREIE_MEHRFACHAUSWAHL.ID, T_OBRINO_FREIE_MEHRFACHAUSWAHL.NUMMER, T_OBRINO_FREIE_MEHRFACHAUSWAHL.KURZ, " &
                    "T_OBRINO_FREIE_MEHRFACHAUSWAHL.LANG, T_OBRINO_FREIE_MEHRFACHAUSWAHL.ID_T_OBRINO_MASSNAHMEN, " &
                    "T_OBRINO_MASSNAHMEN.KURZ T_OBRINO_MASSNAHMEN_KURZ, T_OBRINO_MASSNAHMEN.LANG T_OBRINO_MASSNAHMEN_LANG, " &
                    "T_OBRINO_FREIE_MEHRFACHAUSWAHL.LDNR, T_OBRINO_FREIE_MEHRFACHAUSWAHL.STANDART, T_OBRINO_FREIE_MEHRFACHAUSWAHL.UNZULASSIG " &
                    "FROM T_OBRINO_FREIE_MEHRFACHAUSWAHL LEFT JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = T_OBRINO_FREIE_MEHRFACHAUSWAHL.ID_T_OBRINO_MASSNAHMEN" &
                    If(IdMassnahmeTyp = 0, "", " WHERE T_OBRINO_FREIE_MEHRFACHAUSWAHL.ID_T_OBRINO_MASSNAHMEN =0" & IdMassnahmeTyp) &
                    " ORDER BY T_OBRINO_FREIE_MEHRFACHAUSWAHL.ID"

        gcData.DataSource = DorlaVex.C_Data.Table(lSelect)

        With gvData
            For iCol As Integer = 0 To .Columns.Count - 1
                ' Grid captions come from the editor captions so grid and edit panel use the same
                ' labels. Every column not listed here is hidden, for example ID_T_OBRINO_MASSNAHMEN
                ' and T_OBRINO_MASSNAHMEN_LANG.
                Select Case .Columns(iCol).FieldName
                    Case "ID"
                        .Columns(iCol).Caption = ucnTabelleID.ValueCaption
                    Case "NUMMER"
                        .Columns(iCol).Caption = uctTabelleNummer.ValueCaption
                    Case "KURZ"
                        .Columns(iCol).Caption = uctTabelleKurz.ValueCaption
                    Case "LANG"
                        .Columns(iCol).Caption = uctTabelleLang.ValueCaption
                    Case "LDNR"
                        .Columns(iCol).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(iCol).Caption = uccTabelleStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(iCol).Caption = uccTabelleUnzulassig.ValueCaption
                    Case "T_OBRINO_MASSNAHMEN_KURZ"
                        .Columns(iCol).Caption = uchMassnahmenart.ValueCaption
                    Case Else
                        .Columns(iCol).Visible = False
                End Select
            Next
        End With

        ' ForceInitialize makes the grid finish binding the new table before a row is searched for
        ' below.
        gvData.ClearGrouping()
        gcData.ForceInitialize()
        gvData.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> 0 Then
            ' The search starts at row handle 0, because pSelRowHandle is still unset, and matches
            ' the ID column's display text.
            pSelRowHandle = gvData.LocateByDisplayText(pSelRowHandle, gvData.Columns("ID"), pSelID)

            ' This value is the DevExpress invalid row handle, returned when no row shows that ID.
            ' In that case focus is left where the grid put it.
            If pSelRowHandle <> -2147483648 Then
                gvData.FocusedRowHandle = pSelRowHandle
                ' Called directly so the edit panel shows the reselected row at once.
                gvGrid_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ' The ID editor stays read-only while browsing. Only bbiNeu unlocks it, and cancel locks
        ' it again.
        ucnTabelleID.ValueLock = True
    End Sub

    Private Sub gvGrid_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged

        ' A negative handle means no data row is focused, for example an empty grid. The panel is
        ' then cleared instead of read.
        Dim dr As DataRow = gvData.GetDataRow(gvData.FocusedRowHandle)

        If gvData.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        Else
            ucnTabelleID.Value = dr("ID").ToString
            uctTabelleNummer.Value = dr("NUMMER").ToString
            uctTabelleKurz.Value = dr("KURZ").ToString
            uctTabelleLang.Value = dr("LANG").ToString
            ucnTabelleLDNR.Value = dr("LDNR").ToString
            uccTabelleUnzulassig.ValueChecked = dr("UNZULASSIG")
            uccTabelleStandart.ValueChecked = dr("STANDART")
            ' The measure-type editor receives ID, short and long text together, taken from the
            ' joined columns of the grid query.
            uchMassnahmenart.ValueFill(dr("ID_T_OBRINO_MASSNAHMEN").ToString, dr("T_OBRINO_MASSNAHMEN_KURZ").ToString, dr("T_OBRINO_MASSNAHMEN_LANG").ToString)

        End If
        dr = Nothing

        ' EnableButtons is called with True after row changes, save, delete and cancel, and with
        ' False when new or edit starts.
        EnableButtons(True)
    End Sub
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick

        EnableButtons(False)
        ' "NEW" marks insert mode. Save, UniqueValue and UniqueID compare against it, and
        ' bbiBearbeiten resets it to "".
        bbiNeu.Tag = "NEW"

        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)

        ' When the form is restricted to one measure type, a new record is preset to that type so
        ' it appears in the filtered list after saving.
        If IdMassnahmeTyp <> 0 Then
            Dim Selek As String = "SELECT ID, KURZ, LANG, ISNULL(STANDART,0) _STANDART FROM T_OBRINO_MASSNAHMEN WHERE ID = 0" & IdMassnahmeTyp
            Dim dt As DataTable = DorlaVex.C_Data.Table(Selek)

            If dt.Rows.Count > 0 Then
                uchMassnahmenart.ValueID = dt.Rows(0)("ID").ToString
                uchMassnahmenart.Value = dt.Rows(0)("KURZ").ToString
                uchMassnahmenart.ValueLong = dt.Rows(0)("LANG").ToString
            End If
            dt = Nothing
        End If

        ' Proposes the next ID as the highest existing ID plus one, or 1 for an empty table: with
        ' a maximum of 12 the editor shows 13. The user may overwrite it, because UniqueID checks
        ' it again on save.
        Dim lSelek As String = " SELECT CASE WHEN MAX(T_OBRINO_FREIE_MEHRFACHAUSWAHL.ID) IS NULL THEN 1 ELSE MAX(T_OBRINO_FREIE_MEHRFACHAUSWAHL.ID)+1 END AS NEW_ID " &
                                " FROM T_OBRINO_FREIE_MEHRFACHAUSWAHL "
        ucnTabelleID.Value = DorlaVex.C_Data.Table(lSelek).Rows(0)("NEW_ID")
        ucnTabelleID.ValueLock = False
        ucnTabelleID.Focus()
    End Sub
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        uctTabelleNummer.Focus()
    End Sub
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Stops the save when a required editor in gcMain fails RequiredCheckDX.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = False Then
            Exit Sub
        End If

        ' UniqueValue returns True when another record already has this short text with the same
        ' measure type and the same UNZULASSIG flag.
        If UniqueValue() Then
            C_MssgBox.Meldung("FE-SD-01{" & uchMassnahmenart.ValueCaption & "," & uctTabelleKurz.ValueCaption & "}", ucMssgBoxTyp.Information, "", "")
            uctTabelleKurz.Focus()
            Exit Sub
        End If

        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Information, "", "")
            ucnTabelleID.Focus()
            Exit Sub
        End If

        Dim IDNew As Integer
        ' A new record is first inserted with only some of its columns. The full column set is
        ' then written for both new and edited rows through ExecuteFormatSQL.
        If bbiNeu.Tag = "NEW" Then
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_OBRINO_FREIE_MEHRFACHAUSWAHL (ID,KURZ,LANG,ID_T_OBRINO_MASSNAHMEN,UNZULASSIG) VALUES" & " (@ID,@KURZ,@LANG,@ID_T_OBRINO_MASSNAHMEN,@UNZULASSIG) ",
                                     {DorlaVex.C_Data.ParBindInt32("ID", ucnTabelleID.Value),
                                     DorlaVex.C_Data.ParBindNVarCh("KURZ", uctTabelleKurz.ValueMaxLenght, uctTabelleKurz.Value),
                                     DorlaVex.C_Data.ParBindNVarCh("LANG", uctTabelleLang.ValueMaxLenght, uctTabelleLang.Value),
                                     DorlaVex.C_Data.ParBindInt32("ID_T_OBRINO_MASSNAHMEN", uchMassnahmenart.ValueID),
                                     DorlaVex.C_Data.ParBindBit("UNZULASSIG", uccTabelleUnzulassig.ValueChecked)})

            IDNew = ucnTabelleID.Value
        Else
            ' When editing, the key comes from the focused grid row, not from the ID editor.
            IDNew = gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
        End If

        Try
            ' ExecuteFormatSQL receives the table, the key column ID, the key value and pairs of
            ' column names and editors.
            LanviVo.C_Layout.ExecuteFormatSQL("T_OBRINO_FREIE_MEHRFACHAUSWAHL", "ID", IDNew,
                                 {{"ID", ucnTabelleID},
                                  {"NUMMER", uctTabelleNummer},
                                  {"KURZ", uctTabelleKurz},
                                  {"LANG", uctTabelleLang},
                                  {"LDNR", ucnTabelleLDNR},
                                   {"ID_T_OBRINO_MASSNAHMEN", uchMassnahmenart},
                                  {"STANDART", uccTabelleStandart},
                                  {"UNZULASSIG", uccTabelleUnzulassig}})
        Catch ex As Exception
            ' Removes the row inserted a moment earlier, so a failed save of a new record leaves
            ' no partial row. The ID is appended after a literal 0, so 13 becomes "013".
            If bbiNeu.Tag = "NEW" Then
                DorlaVex.C_Data.ExecuteSQL("DELETE FROM T_OBRINO_FREIE_MEHRFACHAUSWAHL WHERE ID=0" & IDNew)
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        Finally
            ' The Finally block also runs after the Exit Sub in Catch. A checked STANDART clears
            ' the flag on every other row, so e.g. saving ID 13 as default resets IDs 1–12.
            If uccTabelleStandart.ValueChecked Then
                DorlaVex.C_Data.ExecuteSQL("UPDATE T_OBRINO_FREIE_MEHRFACHAUSWAHL SET STANDART = 0 WHERE ID <> " & IDNew)
            End If
        End Try

        EnableButtons(True)
        ' Reloads the grid and refocuses the saved record by its ID.
        RefreshGrid(IDNew)

        isChange = True

    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' Only the focused row's ID is passed, although Delete also accepts a comma-separated
        ' list.
        Dim IDNew As Integer = gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString

        If Delete(IDNew) Then
            isChange = True
            ' The row is also removed from the grid's own table, so the grid moves focus to a
            ' neighbouring row before the reload.
            gvData.GetFocusedDataRow().Delete()
            'DoEventi kvuli refresh Datovych vazeb, kvuli funkci Delete
            Application.DoEvents()
            Dim drRefresh As DataRow = gvData.GetDataRow(gvData.FocusedRowHandle)
            ' No row left gives ID 0, which makes RefreshGrid skip the reselect.
            If gvData.FocusedRowHandle < 0 Then
                IDNew = 0
            Else
                IDNew = drRefresh.Item("ID").ToString()
            End If
            drRefresh = Nothing
            RefreshGrid(IDNew)
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation first and returns False when the user declines. The argument is split
    ''' on commas, so "3,8" deletes IDs 3 and 8.
    ''' </summary>
    Private Function Delete(ByVal pIDs As String) As Boolean
        Dim lOk As Boolean = True

        If lOk Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim lValue() As String
                lValue = Split(pIDs, ",")

                If lOk Then
                    For i As Integer = 0 To UBound(lValue)
                        ' Each ID gets its own transaction, so an error on one ID rolls back only
                        ' that delete, after its message, and the loop goes on with the next ID.
                        DorlaVex.C_Data.BeginTransaction()
                        Try
                            DorlaVex.C_Data.ExecuteSQL("DELETE FROM T_OBRINO_FREIE_MEHRFACHAUSWAHL WHERE ID=0" & lValue(i))
                            lOk = True
                            DorlaVex.C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Information, "", "")
                            DorlaVex.C_Data.Rollback()
                            Delete = False
                        End Try
                    Next
                End If

            Else
                lOk = False
            End If
        End If
        Return lOk
    End Function

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Discards the panel's edits by reloading it from the focused row, then returns to
        ' browsing.
        gvGrid_FocusedRowChanged(Nothing, Nothing)
        ucnTabelleID.ValueLock = True
        EnableButtons(True)
    End Sub
    Private Sub gv_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvData.BeforeLeaveRow
        ' Focus may only leave the current row while bbiClose is enabled.
        e.Allow = bbiClose.Enabled
    End Sub
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button means an edit is open, so closing first asks whether to save,
        ' discard or stay.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' If save is still enabled after the click, the save stopped early, for
                    ' example on a failed check, so the form stays open.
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
        ' Stores the form and grid layout. This runs on each close that is not cancelled.
        LanviVo.C_Position.SaveFormDX(Me, {gcData})
    End Sub

    Private Function UniqueValue() As Boolean
        UniqueValue = False
        ' An empty short text or a missing focused row counts as no duplicate, and the check is
        ' skipped.
        If uctTabelleKurz.Value = "" Or gvData.FocusedRowHandle < 0 Then
            Exit Function
        End If

        Dim lMegvalo As String
        If bbiNeu.Tag = "NEW" Then        'Pouze pro novy zaznam
            lMegvalo = ""
        Else
            ' When editing, the record itself is excluded so that saving it unchanged is not seen
            ' as a duplicate.
            lMegvalo = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
        End If

        ' Single quotes in the short text are doubled to keep the SQL string literal intact. An
        ' empty measure-type ID is matched with IS NULL.
        Dim Selek As String = "SELECT COUNT(TBL.KURZ) AS POCET " &
                              " FROM T_OBRINO_FREIE_MEHRFACHAUSWAHL  TBL" &
                              " WHERE TBL.KURZ ='" & Replace(uctTabelleKurz.Value, "'", "''") & "'" &
                              " AND TBL.ID_T_OBRINO_MASSNAHMEN " & If(uchMassnahmenart.ValueID = "", " IS NULL", " =" & uchMassnahmenart.ValueID) &
                              " AND TBL.UNZULASSIG = " & If(uccTabelleUnzulassig.ValueChecked, 1, 0) & lMegvalo
        ' The count becomes the Boolean result: 0 gives False, and any other count gives True,
        ' meaning a duplicate exists.
        Return DorlaVex.C_Data.Table(Selek).Rows(0)("POCET")

    End Function

    Private Function UniqueID() As Boolean
        UniqueID = False
        ' For a new record the check runs even with an empty grid. An edit without a focused row
        ' is skipped.
        If ucnTabelleID.Value = "" Or (bbiNeu.Tag <> "NEW" And gvData.FocusedRowHandle < 0) Then
            Exit Function
        End If

        Dim lMegvalo As String
        If bbiNeu.Tag = "NEW" Then        'Pouze pro novy zaznam
            lMegvalo = ""
        Else
            lMegvalo = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
        End If

        Dim Selek As String = "SELECT COUNT(TBL.ID) AS POCET " &
                              " FROM T_OBRINO_FREIE_MEHRFACHAUSWAHL TBL " &
                              " WHERE TBL.ID =" & ucnTabelleID.Value & lMegvalo

        ' The count is converted to Boolean as in UniqueValue: any match other than the record
        ' itself makes the ID taken.
        Return DorlaVex.C_Data.Table(Selek).Rows(0)("POCET")
    End Function

    ''' <summary>
    ''' One handler serves all export items. The clicked item is passed on to pick the export.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcData, gvData, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcData, Me.Text, 1)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvAbfuhrStatus_DoubleClick(sender As Object, e As EventArgs) Handles gvData.DoubleClick

        ' A double-click opens editing only when the edit button is enabled and shown.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As GridView = CType(sender, GridView)

            ' The screen mouse position is converted to grid coordinates, so only double-clicks on
            ' a data row count and headers or empty space are ignored.
            Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
            Dim info As GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvAbfuhrStatus_RowCountChanged(sender As Object, e As EventArgs) Handles gvData.RowCountChanged
        ' The sender is used late-bound as the grid view. The panel is reloaded whenever the row
        ' count changes and a data row is still focused.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvGrid_FocusedRowChanged(gvData, Nothing)
        End If
    End Sub

    Private Sub uctNummer_ValueKeyPress(ByRef e As KeyPressEventArgs) Handles uctTabelleNummer.ValueKeyPress
        ' The number field takes only the digits 0–9. Every other character is marked handled and
        ' never reaches the editor.
        Select Case e.KeyChar
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
            Case Else
                e.Handled = True
        End Select
    End Sub

End Class
