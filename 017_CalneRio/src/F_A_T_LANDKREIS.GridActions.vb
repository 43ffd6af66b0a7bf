' Maintains the rows of T_LANDKREIS in a DevExpress grid and a set of editor controls on a ribbon
' form. RefreshGrid loads the grid from the midetor_T_LANDKREIS_SEL source and refocuses a given
' ID. The FocusedRowChanged handler copies the focused row into the editors. The ribbon buttons
' drive a browse/edit cycle. New sets bbiNeu.Tag to "NEW", Edit clears it, and Save, UniqueLang
' and UniqueID read that tag to choose between insert and update. During editing, bbiClose.Enabled
' and bbiSpeichern.Enabled act as mode flags: they block row changes and trigger the
' unsaved-changes prompt on closing.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports JalviVia
Imports DorlaVex

Partial Public Class F_A_T_LANDKREIS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Prozeduren und Funktionen"

    'Sub
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        ' vTableIndex starts at 0, so LocateByDisplayText below searches from the first row
        ' handle.
        Dim vTableIndex As Integer
        Dim i As Integer

        'gcGrid Datenladen
        gcLandkreis.DataSource = C_Data.Table("midetor_T_LANDKREIS_SEL")

        'gcGrid ColummnCaption
        With gvLandkreis
            ' Known columns take their caption from the matching editor's ValueCaption, so grid
            ' and editor share labels. All other columns are hidden but stay readable through
            ' GetDataRow, for example ID_T_NATIONEN and ID_T_BUNDESLAND.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(i).Caption = uctLang.ValueCaption
                    Case "KURZ_NATIO"
                        .Columns(i).Caption = uchNationen.ValueCaption
                    Case "T_BUNDESLAND_KURZ"
                        .Columns(i).Caption = uchBundesland.ValueCaption
                    Case "LDNR"
                        .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        'gcGrid Grouping
        gvLandkreis.ClearGrouping()

        'gcGrid Initialize
        gcLandkreis.ForceInitialize() ' parse down the nested structure

        'gcGrid Suchen
        gvLandkreis.OptionsSelection.EnableAppearanceFocusedCell = False
        ' pSelID 0 means no row to select. Otherwise the ID column is searched by display text,
        ' and Integer.MinValue means no match, in which case the grid keeps its default focus.
        If pSelID <> 0 Then
            vTableIndex = gvLandkreis.LocateByDisplayText(vTableIndex, gvLandkreis.Columns("ID"), CStr(pSelID))
            If vTableIndex <> Integer.MinValue Then
                gvLandkreis.FocusedRowHandle = vTableIndex
                ' Called directly so the editors are filled even when the focused handle did not
                ' change and no FocusedRowChanged event follows.
                gvLandkreis_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        'ucnID lock
        ucnID.ValueLock = True
    End Sub

    '1 Daten
    Private Sub gvLandkreis_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvLandkreis.FocusedRowChanged

        'Daten
        Dim vDatarow As DataRow = gvLandkreis.GetDataRow(gvLandkreis.FocusedRowHandle)
        ' A negative handle means no data row is focused, and GetDataRow then gives Nothing. So
        ' this test must come before any vDatarow access; here every editor is cleared.
        If gvLandkreis.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            uchNationen.ValueID = ""
            uchNationen.Value = ""
            uchNationen.ValueLong = ""
            uchBundesland.ValueID = ""
            uchBundesland.Value = ""
            uchBundesland.ValueLong = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
        Else
            ucnID.Value = vDatarow.Item("ID").ToString
            ucnNummer.Value = vDatarow.Item("NUMMER").ToString
            uctKurz.Value = vDatarow.Item("KURZ").ToString
            uctLang.Value = vDatarow.Item("LANG").ToString
            ' Lookup controls carry three parts: ValueID holds the foreign key, Value the short
            ' text and ValueLong the long text, each taken from its own column of the row.
            uchNationen.ValueID = vDatarow.Item("ID_T_NATIONEN").ToString
            uchNationen.Value = vDatarow.Item("KURZ_NATIO").ToString
            uchNationen.ValueLong = vDatarow.Item("T_NATIONEN_LANG").ToString
            uchBundesland.ValueID = vDatarow.Item("ID_T_BUNDESLAND").ToString
            uchBundesland.Value = vDatarow.Item("T_BUNDESLAND_KURZ").ToString
            uchBundesland.ValueLong = vDatarow.Item("T_BUNDESLAND_LANG").ToString
            ucnLDNR.Value = vDatarow.Item("LDNR").ToString
            uccUnzulassig.ValueChecked = CBool(vDatarow.Item("UNZULASSIG"))
            uccStandart.ValueChecked = vDatarow.Item("STANDART")
        End If
        vDatarow = Nothing
        ' Every path that refills the editors ends here, including calls from RefreshGrid,
        ' Abbrechen and RowCountChanged.
        EnableButtons(True)
    End Sub

    '2 Button
    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim vSQL As String

        ' Leaves browse mode. Afterwards BeforeLeaveRow and FormClosing treat the form as being in
        ' edit mode through the button states.
        EnableButtons(False)

        ' "NEW" selects the insert path in bbiSpeichern and drops the own-row exclusion in
        ' UniqueLang and UniqueID.
        bbiNeu.Tag = "NEW"

        ' Proposes the highest existing ID plus one, or 1 for an empty table; for example, IDs 3
        ' and 7 give 8. The user may overwrite it, and UniqueID checks the value again on save.
        vSQL = " SELECT CASE WHEN MAX(T_LANDKREIS.ID) IS NULL THEN 1 ELSE MAX(T_LANDKREIS.ID)+1 END AS NEW_ID " _
             & "FROM T_LANDKREIS "
        ucnID.Value = C_Data.Table(vSQL).Rows(0).Item("NEW_ID")
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        uchNationen.ValueID = ""
        uchNationen.Value = ""
        uchNationen.ValueLong = ""
        uchBundesland.ValueID = ""
        uchBundesland.Value = ""
        uchBundesland.ValueLong = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ' Only in insert mode is the ID editable. RefreshGrid and Abbrechen lock it again.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)

        ' An empty tag makes Save take the update path, and the uniqueness checks then exclude the
        ' focused row's own ID.
        bbiNeu.Tag = ""

        ucnNummer.Focus()
    End Sub
    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim vSQL As String
        Dim vSQL_Param() As Microsoft.Data.SqlClient.SqlParameter
        Dim vNewID As Integer

        ' Nothing is written unless every required control inside gcMain is filled. On failure the
        ' form stays in edit mode.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then

            ' Both checks run before any write. A duplicate shows its message, focuses the field
            ' and leaves edit mode active so the user can correct it.
            If UniqueLang() Then
                C_MssgBox.Meldung("FE-GL-83", ucMssgBoxTyp.Exclamation, "", "")
                uctLang.Focus()
                Exit Sub
            End If

            If UniqueID() Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Exclamation, "", "")
                ucnID.Focus()
                Exit Sub
            End If

            '1 neue Daten
            If bbiNeu.Tag = "NEW" Then
                vSQL = "midetor_T_LANDKREIS_INS"
                ' ReDim with 8 gives nine slots, indices 0 to 8, one for each procedure parameter.
                ReDim vSQL_Param(8)
                vSQL_Param(0) = C_Data.ParBindInt32("ID", ucnID.Value)
                vSQL_Param(1) = C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value)
                vSQL_Param(2) = C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value)
                vSQL_Param(3) = C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value)
                vSQL_Param(4) = C_Data.ParBindInt32("ID_T_NATIONEN", uchNationen.ValueID)
                vSQL_Param(5) = C_Data.ParBindInt32("ID_T_BUNDESLAND", uchBundesland.ValueID)
                vSQL_Param(6) = C_Data.ParBindDec("LDNR", 10, 0, CStr(IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)))
                ' Check boxes are sent as the decimal 1 or 0.
                vSQL_Param(7) = C_Data.ParBindDec("STANDART", 1, 0, CStr(IIf(uccStandart.ValueChecked = True, 1, 0)))
                vSQL_Param(8) = C_Data.ParBindDec("UNZULASSIG", 1, 0, CStr(IIf(uccUnzulassig.ValueChecked = True, 1, 0)))
                C_Data.Table(vSQL, vSQL_Param)
                ' Remembered so RefreshGrid can focus the new row afterwards.
                vNewID = ucnID.Value
            Else
                'gvLandkreis Curr Datarow ID
                vNewID = gvLandkreis.GetDataRow(gvLandkreis.FocusedRowHandle).Item("ID").ToString

                ' The arguments are table, key column, key value, and column/control pairs. KURZ
                ' is passed as its text value, while the other entries pass the control itself.
                LanviVo.C_Layout.ExecuteFormatSQL("T_LANDKREIS",
                                          "ID",
                                          vNewID,
                                          {{"ID", ucnID}, {"NUMMER", ucnNummer}, {"KURZ", uctKurz.Value}, {"LANG", uctLang},
                                           {"ID_T_NATIONEN", uchNationen}, {"ID_T_BUNDESLAND", uchBundesland},
                                           {"LDNR", ucnLDNR}, {"STANDART", uccStandart}, {"UNZULASSIG", uccUnzulassig}})

                ' Keeps STANDART set on at most this one row: saving ID 5 with the box checked
                ' runs UPDATE ... WHERE ID <> 5. This happens only on the update path.
                If uccStandart.ValueChecked = True Then
                    C_Data.ExecuteSQL("UPDATE T_LANDKREIS SET STANDART = 0 WHERE ID <> " & vNewID)
                End If
            End If

            EnableButtons(True)

            ' Reloads the data, focuses the saved row and locks ucnID again.
            RefreshGrid(vNewID)
        End If
    End Sub
    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim vID As Integer
        Dim vDatarow As DataRow

        'Daten
        vID = gvLandkreis.GetDataRow(gvLandkreis.FocusedRowHandle).Item("ID").ToString
        ' The local row is removed only when C_Delete.T_LANDKREIS reports True.
        If C_Delete.T_LANDKREIS(vID) = True Then
            ' Deleting the bound DataRow moves grid focus to a neighbouring row. DoEvents lets the
            ' grid process that before the focused handle is read.
            gvLandkreis.GetFocusedDataRow.Delete()
            Application.DoEvents()

            ' Takes the ID of whatever row is now focused so RefreshGrid can refocus it. An empty
            ' grid gives 0, meaning nothing is selected.
            vDatarow = gvLandkreis.GetDataRow(gvLandkreis.FocusedRowHandle)
            If gvLandkreis.FocusedRowHandle < 0 Then
                vID = 0
            Else
                vID = vDatarow.Item("ID").ToString
            End If
            vDatarow = Nothing

            RefreshGrid(vID)
            EnableButtons(True)
        End If
    End Sub
    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        ' Re-reads the focused row into the editors, discarding unsaved input.
        gvLandkreis_FocusedRowChanged(Nothing, Nothing)

        ucnID.ValueLock = True

        EnableButtons(True)
    End Sub
    Private Sub gvLandkreis_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvLandkreis.BeforeLeaveRow
        ' The focused row may change only while bbiClose is enabled. This keeps the edited row and
        ' the editors in step during editing.
        e.Allow = bbiClose.Enabled
    End Sub
    Private Sub F_A_T_LANDKREIS_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button means an edit is open. Yes saves and cancels the close if Save is
        ' still enabled afterwards, meaning the save was rejected. No discards the edit, and
        ' Cancel keeps the form open.
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled = True Then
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

        '1 Position
        C_Position.SaveFormDX(Me, {gcLandkreis})

    End Sub

    'Function
    Private Function UniqueLang() As Boolean
        Dim vDatatable As DataTable
        Dim vSQL_1 As String

        ' Returns True when a duplicate exists. An empty LANG, an empty Bundesland or no focused
        ' row returns False without querying.
        UniqueLang = False

        'Daten
        If (uctLang.Value = "" Or gvLandkreis.FocusedRowHandle < 0) Then Exit Function
        If uchBundesland.Value = "" Then Exit Function
        If gvLandkreis.FocusedRowHandle < 0 Then Exit Function

        'gvLandkreis Curr Datarow ID
        If CStr(bbiNeu.Tag) = "NEW" Then
            vSQL_1 = ""
        Else
            vSQL_1 = " AND T_LANDKREIS.ID <> " & gvLandkreis.GetDataRow(gvLandkreis.FocusedRowHandle).Item("ID").ToString
        End If

        ' LANG must be unique within the same nation, Bundesland and UNZULASSIG flag. Single
        ' quotes are doubled inside the literal, and Val turns an empty ValueID into 0.
        vDatatable = C_Data.Table("SELECT COUNT(T_LANDKREIS.LANG) AS POCET " _
                                 & " FROM T_LANDKREIS " _
                                 & " WHERE T_LANDKREIS.LANG ='" & Replace(uctLang.Value, "'", "''") & "'" _
                                 & " AND T_LANDKREIS.ID_T_NATIONEN = " & CLng(Val(uchNationen.ValueID)) _
                                 & " AND T_LANDKREIS.ID_T_BUNDESLAND = " & CLng(Val(uchBundesland.ValueID)) _
                                 & " AND T_LANDKREIS.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked = True, 1, 0) _
                                 & vSQL_1)
        ' A count of 1 or more converts to True, so any matching row counts as a duplicate.
        UniqueLang = CBool(vDatatable.Rows(0).Item("POCET"))
    End Function
    Private Sub uctLang_ValueChanged() Handles uctLang.ValueChanged
        ' Warns at once while typing. Save repeats the same check before writing.
        If UniqueLang() Then
            C_MssgBox.Meldung("FE-GL-83", ucMssgBoxTyp.Exclamation, "", "")
            uctLang.Focus()
            Exit Sub
        End If
    End Sub

    Private Function UniqueID() As Boolean
        Dim vDatatable As DataTable
        Dim vSQL_1 As String

        UniqueID = False

        'Daten
        If (ucnID.Value = "" Or gvLandkreis.FocusedRowHandle < 0) Then Exit Function

        'gvLandkreis Curr Datarow ID
        If CStr(bbiNeu.Tag) = "NEW" Then
            vSQL_1 = ""
        Else
            vSQL_1 = " AND T_LANDKREIS.ID <> " & gvLandkreis.GetDataRow(gvLandkreis.FocusedRowHandle).Item("ID").ToString
        End If

        ' Counts rows with the entered ID, minus the edited row itself, when one applies.
        vDatatable = C_Data.Table("SELECT COUNT(T_LANDKREIS.ID) AS POCET " _
                                 & " FROM T_LANDKREIS " _
                                 & " WHERE T_LANDKREIS.ID =" & CLng(Val(ucnID.Value)) _
                                 & vSQL_1)
        UniqueID = CBool(vDatatable.Rows(0).Item("POCET"))
    End Function
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        ' Immediate warning when the ID changes, which can only happen while ucnID is unlocked in
        ' insert mode.
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Exclamation, "", "")
            ucnID.Focus()
            Exit Sub
        End If
    End Sub

    'Export
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) _
                            Handles bbiExportToRTF.ItemClick,
                                    bbiExportToHTML.ItemClick,
                                    bbiExportToMHT.ItemClick,
                                    bbiExportToXLS.ItemClick,
                                    bbiExportToXLSX.ItemClick,
                                    bbiExportToText.ItemClick,
                                    bbiExportToPDF.ItemClick
        ' One handler serves all export buttons, and c_grid.Export chooses the format from e.Item.
        c_grid.Export(gcLandkreis, gvLandkreis, e.Item)
    End Sub

    'Print
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Previews the grid with the form caption as title.
        C_PrintXtra.DruckPreview(gcLandkreis, Me.Text, 1)
    End Sub

    'rpgExport
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The caption button of the export group opens the export menu at the cursor.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

#End Region

#Region " Control"

    'T_NATIONEN -------------------------------------------------------------------------------------------------
    Private Sub uchNationen_ValueChanged() Handles uchNationen.ValueChanged
        ' The Bundesland list is filtered by nation, so a nation change clears the previous
        ' Bundesland choice.
        uchBundesland.ValueID = ""
        uchBundesland.Value = ""
        uchBundesland.ValueLong = ""
    End Sub

    'T_BUNDESLAND -----------------------------------------------------------------------------------------------
    'Datenquelle
    Private Sub uchBundesland_ValueDataSource() Handles uchBundesland.ValueDataSource
        Dim vSQL As String

        ' Lists only entries with UNZULASSIG = 0 for the chosen nation, ordered by LDNR. The "0"
        ' prefix makes an empty ValueID evaluate to 0.
        vSQL = "SELECT T_BUNDESLAND.ID,T_BUNDESLAND.KURZ,T_BUNDESLAND.LANG FROM T_BUNDESLAND" _
             & " WHERE T_BUNDESLAND.UNZULASSIG=0 AND ID_T_NATIONEN = " & CLng(Val("0" & uchNationen.ValueID)) _
             & " ORDER BY T_BUNDESLAND.LDNR "
        C_Comm.uchSQL(uchBundesland, vSQL)
    End Sub

    'Nachführung
    Private Sub uchBundesland_ValueChanged() Handles uchBundesland.ValueChanged
        ' Bundesland is part of the LANG uniqueness key, so a change re-runs that check.
        If UniqueLang() Then
            C_MssgBox.Meldung("FE-GL-83", ucMssgBoxTyp.Exclamation, "", "")
            uctLang.Focus()
            Exit Sub
        End If
    End Sub

#End Region

#Region " gcGrid"

    Private Sub gvLandkreis_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvLandkreis.DoubleClick
        ' Double-click starts editing only when the edit button is enabled and visible, and only
        ' when the click hits a data row, not a header or empty space.
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim vView As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim vPoint As System.Drawing.Point = vView.GridControl.PointToClient(Control.MousePosition)
            If vView.CalcHitInfo(vPoint).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvLandkreis_RowCountChanged(sender As Object, e As EventArgs) Handles gvLandkreis.RowCountChanged
        ' When filtering or deletion changes the row count, the editors are refilled if a data row
        ' is still focused.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvLandkreis_FocusedRowChanged(gvLandkreis, Nothing)
        End If
    End Sub

#End Region

End Class
