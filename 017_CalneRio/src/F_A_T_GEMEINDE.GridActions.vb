' Maintains the municipality table in a grid-plus-editor form: the grid lists rows, and the
' editors below it show the focused row, are cleared for a new entry, and are written back on
' save. bbiNeu.Tag holds the mode ("NEW" for insert, empty for update), which the save handler and
' both duplicate checks read. Inserts go through a stored procedure, while updates are built from
' column/editor pairs. Nation, federal state and district lookups cascade: each selection clears
' the level below, and the lists below are filtered by the level above. After each save or delete,
' RefreshGrid reloads the grid and refocuses the affected row.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting
Imports LanviVo
Imports JalviVia
Imports DorlaVex

Partial Public Class F_A_T_GEMEINDE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Fills the nation lookup with nations that are not flagged UNZULASSIG, in LDNR order.
    ''' </summary>
    Private Sub ValueData()
        Dim strsql As String
        strsql = "SELECT T_NATIONEN.ID, T_NATIONEN.KURZ_NATIO, T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG = 0 ORDER BY T_NATIONEN.LDNR"
        C_Comm.uchSQL(uchNationen, strsql)
    End Sub

    ''' <summary>
    ''' Rebinds the grid, gives it the editors' captions so headers match the form labels, and
    ''' refocuses the row whose ID is SelID. A SelID of 0 means no row to select.
    ''' </summary>
    Private Sub RefreshGrid(ByVal SelID As Integer)
        Dim SelRow As Integer
        gcGemeinde.DataSource = C_Data.Table("midetor_T_GEMEINDE_SEL")
        For cCol As Integer = 0 To gvGemeinde.Columns.Count - 1
            Select Case gvGemeinde.Columns(cCol).FieldName
                Case "ID" : gvGemeinde.Columns(cCol).Caption = ucnID.ValueCaption
                Case "NUMMER" : gvGemeinde.Columns(cCol).Caption = ucnNummer.ValueCaption
                Case "KURZ" : gvGemeinde.Columns(cCol).Caption = uctKurz.ValueCaption
                Case "LANG" : gvGemeinde.Columns(cCol).Caption = uctLang.ValueCaption
                Case "KURZ_NATIO" : gvGemeinde.Columns(cCol).Caption = uchNationen.ValueCaption
                Case "T_BUNDESLAND_KURZ" : gvGemeinde.Columns(cCol).Caption = uchBundesland.ValueCaption
                Case "T_LANDKREIS_NUMMER" : gvGemeinde.Columns(cCol).Caption = uchLandKreis.ValueCaption
                Case "GUID" : gvGemeinde.Columns(cCol).Caption = uctGuid.ValueCaption
                Case "LDNR" : gvGemeinde.Columns(cCol).Caption = ucnLDNR.ValueCaption
                Case "STANDART" : gvGemeinde.Columns(cCol).Caption = uccStandart.ValueCaption
                Case "UNZULASSIG" : gvGemeinde.Columns(cCol).Caption = uccUnzulassig.ValueCaption

                ' Any field without an editor, such as ID_T_NATIONEN, stays loaded for the row
                ' handler but is hidden.
                Case Else : gvGemeinde.Columns(cCol).Visible = False
            End Select
        Next
        gvGemeinde.ClearGrouping()
        gcGemeinde.ForceInitialize()
        gvGemeinde.OptionsSelection.EnableAppearanceFocusedCell = False
        If SelID Then
            ' SelRow is still 0 here, so the search starts at the first row. Int32.MinValue is the
            ' value returned when no ID matches.
            SelRow = gvGemeinde.LocateByDisplayText(SelRow, gvGemeinde.Columns("ID"), SelID)
            If SelRow <> Int32.MinValue Then
                gvGemeinde.FocusedRowHandle = SelRow
                ' Called directly so the editors are loaded even if the focus change raised no
                ' event.
                gvGemeinde_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID editor stays read-only except while a new entry is being created.
        ucnID.ValueLock = True
    End Sub

    Private Sub gvGemeinde_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvGemeinde.FocusedRowChanged
        Dim dr As DataRow
        dr = gvGemeinde.GetDataRow(gvGemeinde.FocusedRowHandle)
        ' A negative handle means no data row is focused, for example when the grid is empty, so
        ' every editor is blanked.
        If gvGemeinde.FocusedRowHandle < 0 Then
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
            uchLandKreis.ValueID = ""
            uchLandKreis.Value = ""
            uchLandKreis.ValueLong = ""
            uctGuid.Value = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
        Else
            ucnID.Value = dr("ID").ToString
            ucnNummer.Value = dr("NUMMER").ToString
            uctKurz.Value = dr("KURZ").ToString
            uctLang.Value = dr("LANG").ToString
            uchNationen.ValueID = dr("ID_T_NATIONEN").ToString
            uchNationen.Value = dr("KURZ_NATIO").ToString
            uchNationen.ValueLong = dr("T_NATIONEN_LANG").ToString
            uchBundesland.ValueID = dr("ID_T_BUNDESLAND").ToString
            uchBundesland.Value = dr("T_BUNDESLAND_KURZ").ToString
            uchBundesland.ValueLong = dr("T_BUNDESLAND_LANG").ToString
            uchLandKreis.ValueID = dr("ID_T_LANDKREIS").ToString
            uchLandKreis.Value = dr("T_LANDKREIS_NUMMER").ToString
            uchLandKreis.ValueLong = dr("T_LANDKREIS_LANG").ToString
            uctGuid.Value = dr("GUID").ToString
            ucnLDNR.Value = dr("LDNR").ToString
            ' The database flag is converted implicitly to Boolean for the check box.
            uccUnzulassig.ValueChecked = dr("UNZULASSIG")
            uccStandart.ValueChecked = dr("STANDART")
        End If
        dr = Nothing
        EnableButtons()
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim strsql As String
        EnableButtons(False)
        ' Marks insert mode. Saving, UniqueNrLang and UniqueID all branch on this tag.
        bbiNeu.Tag = "NEW"
        strsql = " SELECT CASE WHEN " &
                 " MAX(T_GEMEINDE.ID) IS NULL THEN 1 ELSE MAX(T_GEMEINDE.ID)+1 END AS NEW_ID " &
                 " FROM T_GEMEINDE"
        ' Proposes the next ID as the highest existing ID plus one, for example 41 gives 42. An
        ' empty table gives 1.
        ucnID.Value = C_Data.Table(strsql).Rows(0)("NEW_ID")
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        uchNationen.ValueID = ""
        uchNationen.Value = ""
        uchNationen.ValueLong = ""
        uchBundesland.ValueID = ""
        uchBundesland.Value = ""
        uchBundesland.ValueLong = ""
        uchLandKreis.ValueID = ""
        uchLandKreis.Value = ""
        uchLandKreis.ValueLong = ""
        uctGuid.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ' Unlocked so the proposed ID can be overwritten. UniqueID then guards against duplicates.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' An empty tag means the save updates the focused row instead of inserting.
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Stops when required fields inside gcMain are not filled.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = False Then Return
        If UniqueNrLang() = True Then
            C_MssgBox.Meldung("FE-GL-83")
            uctLang.Focus() : Return
        End If
        If UniqueID() = True Then
            C_MssgBox.Meldung("FE-GL-03")
            ucnID.Focus() : Return
        End If
        'INSERT
        Dim wID As Integer
        If bbiNeu.Tag = "NEW" Then
            Dim MSQL As String = "midetor_T_GEMEINDE_INS"
            Dim Param(9) As Microsoft.Data.SqlClient.SqlParameter
            Param(0) = C_Data.ParBindInt32("pId", ucnID.Value) 'pID wird im Vorfeld schon bestimmt
            Param(1) = C_Data.ParBindDec("pNummer", ucnNummer.ValueSize, 0, ucnNummer.Value)
            Param(2) = C_Data.ParBindNVarCh("pKurz", uctKurz.ValueMaxLenght, uctKurz.Value)
            Param(3) = C_Data.ParBindNVarCh("pLang", uctLang.ValueMaxLenght, uctLang.Value)
            Param(4) = C_Data.ParBindInt32("pIdT_Nationen", uchNationen.ValueID)
            Param(5) = C_Data.ParBindInt32("pIdT_BundesLand", uchBundesland.ValueID)
            Param(6) = C_Data.ParBindInt32("@pIdT_Landkreis", uchLandKreis.ValueID)
            ' An empty sequence number is passed as Nothing instead of an empty string.
            Param(7) = C_Data.ParBindDec("pLdNr", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value))
            Param(8) = C_Data.ParBindDec("pStandart", 1, 0, IIf(uccStandart.ValueChecked, 1, 0))
            Param(9) = C_Data.ParBindDec("pUnzulassig", 1, 0, IIf(uccUnzulassig.ValueChecked, 1, 0))
            'Gültig_Von und Gültig__Bis wird in SQL-prozedure gesetzt

            C_Data.Table(MSQL, Param)
            ' Kept so RefreshGrid can refocus the newly inserted row.
            wID = ucnID.Value
        Else
            Dim r As DataRow
            r = gvGemeinde.GetDataRow(gvGemeinde.FocusedRowHandle)
            wID = r("ID").ToString
            ' Writes each listed column of the T_GEMEINDE row with this ID from the paired editor
            ' or value.
            LanviVo.C_Layout.ExecuteFormatSQL("T_GEMEINDE", "ID", wID, New Object(,) {
                        {"ID", ucnID},
                        {"NUMMER", ucnNummer},
                        {"KURZ", uctKurz.Value},
                        {"LANG", uctLang},
                        {"ID_T_NATIONEN", uchNationen},
                        {"ID_T_BUNDESLAND", uchBundesland},
                        {"ID_T_LANDKREIS", uchLandKreis},
                        {"LDNR", ucnLDNR},
                        {"STANDART", uccStandart},
                        {"UNZULASSIG", uccUnzulassig}})
            'Wenn standart wird, dann ist Standart von jedem Eintrag zu trennen
            If uccStandart.ValueChecked Then C_Data.ExecuteSQL("UPDATE T_GEMEINDE SET STANDART = 0 WHERE ID <> " & wID.ToString)
        End If
        EnableButtons()
        RefreshGrid(wID)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim r As DataRow
        Dim wID As Integer
        ' The implicit conversion takes the ID of the focused row as an integer. The grid row is
        ' removed only if C_Delete reports success.
        wID = gvGemeinde.GetDataRow(gvGemeinde.FocusedRowHandle)("ID").ToString
        If C_Delete.T_GEMEINDE(wID) Then
            ' Deleting from the bound table moves the focus. DoEvents lets the grid settle before
            ' the new focused row is read.
            gvGemeinde.GetFocusedDataRow.Delete() : Application.DoEvents()
            r = gvGemeinde.GetDataRow(gvGemeinde.FocusedRowHandle)

            ' When the last row was removed there is no focused row, and 0 tells RefreshGrid not
            ' to reselect anything.
            If gvGemeinde.FocusedRowHandle < 0 Then
                wID = 0
            Else
                wID = r("ID").ToString
            End If
            r = Nothing
            RefreshGrid(wID)
            EnableButtons()
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Reloading the editors from the focused row discards any unsaved input.
        gvGemeinde_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons()
    End Sub

    Private Sub gvGemeinde_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvGemeinde.BeforeLeaveRow
        ' The focused row cannot change while the close button is disabled, which keeps the
        ' editors tied to the row being edited.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_GEMEINDE_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button means an edit is still open, so the user chooses to save, discard
        ' or stay.
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' If the save button is still enabled, the save was rejected by a check, so
                    ' the form stays open.
                    If bbiSpeichern.Enabled = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel : e.Cancel = True : Exit Sub
            End Select
        End If
        ' Runs on every close that is not cancelled, storing the form and grid layout.
        C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcGemeinde})

    End Sub

    ''' <summary>
    ''' Returns True when another row already has the same NUMMER and LANG. Any count above zero
    ''' converts to True.
    ''' </summary>
    Private Function UniqueNrLang() As Boolean
        Dim strsql As String
        Dim strNew As String
        UniqueNrLang = False
        ' The check is skipped when there is no number or no focused row.
        If ucnNummer.Value = "" Or gvGemeinde.FocusedRowHandle < 0 Then Exit Function
        If bbiNeu.Tag = "NEW" Then
            strNew = ""
        Else
            ' When editing, the row being edited is excluded so it is not counted against itself.
            strNew = " AND T_GEMEINDE.ID <> " & gvGemeinde.GetDataRow(gvGemeinde.FocusedRowHandle)("ID").ToString
        End If
        strsql = "SELECT COUNT(T_GEMEINDE.NUMMER) AS POCET FROM T_GEMEINDE" &
                 " WHERE T_GEMEINDE.LANG " & IIf(uctLang.Value = "", "IS NULL", "= '" & Replace(uctLang.Value, "'", "''") & "'") & " AND T_GEMEINDE.NUMMER = '" & Replace(ucnNummer.Value, "'", "''") & "'" & strNew
        UniqueNrLang = C_Data.Table(strsql).Rows(0)("POCET")
    End Function

    ''' <summary>
    ''' Warns as soon as the name is changed, before the save repeats the same check.
    ''' </summary>
    Private Sub uctLang_ValueChanged() Handles uctLang.ValueChanged
        If UniqueNrLang() = True Then
            C_MssgBox.Meldung("FE-GL-83")
            uctLang.Focus() : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the ID in the editor is already used by another row. Val turns non-numeric
    ''' text into 0.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim strsql As String
        Dim strNew As String
        UniqueID = False
        If ucnID.Value = "" Or gvGemeinde.FocusedRowHandle < 0 Then Exit Function
        If bbiNeu.Tag = "NEW" Then
            strNew = ""
        Else
            strNew = " AND T_GEMEINDE.ID <> " & gvGemeinde.GetDataRow(gvGemeinde.FocusedRowHandle)("ID").ToString
        End If
        strsql = "SELECT COUNT(T_GEMEINDE.ID) AS POCET " &
                 " FROM T_GEMEINDE " &
                 " WHERE T_GEMEINDE.ID =" & Val(ucnID.Value) & strNew
        UniqueID = C_Data.Table(strsql).Rows(0)("POCET")
    End Function

    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() = True Then
            C_MssgBox.Meldung("FE-GL-03")
            ucnID.Focus() : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' One handler serves every export format and passes the clicked item along to C_grid.Export.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToRTF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToText.ItemClick
        C_grid.Export(gcGemeinde, gvGemeinde, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcGemeinde, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    ''' <summary>
    ''' The state list depends on the nation, so a changed nation invalidates the chosen state.
    ''' </summary>
    Private Sub uchNationen_ValueChanged() Handles uchNationen.ValueChanged
        uchBundesland.ValueID = ""
        uchBundesland.Value = ""
        uchBundesland.ValueLong = ""
    End Sub

    Private Sub uchBundesland_ValueDataSource() Handles uchBundesland.ValueDataSource
        Dim SQL As String
        SQL = "SELECT T_BUNDESLAND.ID,T_BUNDESLAND.KURZ,T_BUNDESLAND.LANG " &
              "FROM T_BUNDESLAND " &
              "WHERE T_BUNDESLAND.UNZULASSIG=0 AND ID_T_NATIONEN = 0" & Val(uchNationen.ValueID) &
              " ORDER BY T_BUNDESLAND.LDNR "

        C_Comm.uchSQL(uchBundesland, SQL)

    End Sub

    ''' <summary>
    ''' The district list depends on the state, so changing the state clears the district.
    ''' </summary>
    Private Sub uchBundesland_ValueChanged() Handles uchBundesland.ValueChanged
        uchLandKreis.ValueID = ""
        uchLandKreis.Value = ""
        uchLandKreis.ValueLong = ""
    End Sub

    Private Sub gvGemeinde_DoubleClick(sender As Object, e As EventArgs) Handles gvGemeinde.DoubleClick
        Dim view As GridView
        Dim pt As Point
        Dim hi As GridHitInfo
        ' A double-click starts editing only when the edit button is enabled and always visible.
        If bbiBearbeiten.Enabled = False Or bbiBearbeiten.Visibility <> BarItemVisibility.Always Then Exit Sub
        view = sender
        pt = view.GridControl.PointToClient(Control.MousePosition)
        hi = view.CalcHitInfo(pt)
        ' Hit testing ignores double-clicks on headers or empty grid space.
        If hi.InRow Then bbiBearbeiten.PerformClick()
    End Sub


    Private Sub gvGemeinde_RowCountChanged(sender As Object, e As EventArgs) Handles gvGemeinde.RowCountChanged
        ' After rows are added or removed, the editors are reloaded if a data row is still
        ' focused.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvGemeinde_FocusedRowChanged(gvGemeinde, Nothing)
    End Sub

    Private Sub uchLandkreis_ValueDataSource() Handles uchLandKreis.ValueDataSource
        Dim SQL As String
        SQL = "SELECT T_LANDKREIS.ID, T_LANDKREIS.NUMMER, T_LANDKREIS.LANG " &
              "FROM T_LANDKREIS " &
              "WHERE T_LANDKREIS.UNZULASSIG=0 AND ID_T_BUNDESLAND = 0" & Val(uchBundesland.ValueID) &
              " ORDER BY T_LANDKREIS.LDNR "

        C_Comm.uchSQL(uchLandKreis, SQL)
    End Sub
End Class
