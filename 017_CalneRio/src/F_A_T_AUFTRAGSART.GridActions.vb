' Maintains the T_AUFTRAGSART table through a ribbon form. A grid lists every row ordered by LDNR,
' and focusing a row copies its values into editor controls. New and Edit call
' EnableButtons(False) and set bbiNeu.Tag to "NEW" or to an empty string. Save and both uniqueness
' checks read that tag to choose between insert-then-update and a plain update, and to decide
' whether the focused row is left out of duplicate counts. Save and Delete both end by reloading
' the grid through RefreshGrid and refocusing a row by its ID.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex


Partial Public Class F_A_T_AUFTRAGSART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Grid"
    ''' <summary>
    ''' Reloads the grid from the database. When pSelID is nonzero it refocuses the row whose ID
    ''' column displays that value; zero leaves focus wherever the grid puts it.
    ''' </summary>
    Private Sub RefreshGrid(Optional ByVal pSelID As Integer = 0)

        Dim wRow As Integer
        Dim strSql As String

        strSql = "SELECT T_AUFTRAGSART.ID, T_AUFTRAGSART.NUMMER, T_AUFTRAGSART.KURZ, " &
                 "T_AUFTRAGSART.LANG,T_AUFTRAGSART.LDNR, T_AUFTRAGSART.STANDART, " &
                 "T_AUFTRAGSART.UNZULASSIG " &
                 "FROM T_AUFTRAGSART ORDER BY T_AUFTRAGSART.LDNR"

        ' Each call binds a freshly queried table, so the grid always reflects the database after
        ' a save or delete.
        gcMonat.DataSource = C_Data.Table(strSql)

        With gvMonat
            ' Captions come from the matching editor controls, so grid headers and editor labels
            ' read the same, and any column not listed is hidden.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(i).Caption = uctLang.ValueCaption
                    Case "LDNR"
                        .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next i
        End With

        gvMonat.ClearGrouping()
        gcMonat.ForceInitialize()
        gvMonat.OptionsSelection.EnableAppearanceFocusedCell = False

        ' ----- Einstellen des Fokuses
        If pSelID <> 0 Then
            ' wRow is still 0 here, so the search starts at the first row and compares displayed
            ' text, not the integer. The code treats Integer.MinValue as "not found".
            wRow = gvMonat.LocateByDisplayText(wRow, gvMonat.Columns("ID"), pSelID)
            If wRow <> Integer.MinValue Then
                gvMonat.FocusedRowHandle = wRow
                ' The handler is called directly so the editors are filled even when setting the
                ' handle does not change focus.
                gvMonat_FocusedRowChanged(Nothing, Nothing)
            End If

        End If
        ' The ID editor is relocked after every reload; only bbiNeu_ItemClick unlocks it.
        ucnID.ValueLock = True

    End Sub

    ''' <summary>
    ''' Fills the editors from the focused row, or clears them when the handle is negative (no data
    ''' row). It is also called directly with Nothing arguments, so it must not use sender or e.
    ''' Every run ends with EnableButtons(True).
    ''' </summary>
    Private Sub gvMonat_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvMonat.FocusedRowChanged
        Dim wrow As DataRow
        wrow = gvMonat.GetDataRow(gvMonat.FocusedRowHandle)
        If gvMonat.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccUnzulassig.ValueChecked = False
            uccStandart.ValueChecked = False
        Else
            ucnID.Value = wrow("ID").ToString
            ucnNummer.Value = wrow("NUMMER").ToString
            uctKurz.Value = wrow("KURZ").ToString
            uctLang.Value = wrow("LANG").ToString
            ucnLDNR.Value = wrow("LDNR").ToString
            uccUnzulassig.ValueChecked = wrow("UNZULASSIG")
            uccStandart.ValueChecked = wrow("STANDART")
        End If
        wrow = Nothing
        Call EnableButtons(True)
    End Sub
#End Region

#Region "Menu"
    ''' <summary>
    ''' Proposes one more than the highest existing ID, or 1 for an empty table. For example,
    ''' existing IDs 3 and 7 give 8. The "NEW" tag is what Save, UniqueKurz and UniqueID check.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Call EnableButtons(False)
        bbiNeu.Tag = "NEW"

        Dim strSql As String
        strSql = " SELECT  CASE " &
                 "WHEN  MAX(T_AUFTRAGSART.ID) IS NULL THEN 1 ELSE MAX(T_AUFTRAGSART.ID)+1 END AS NEW_ID " &
                 " FROM T_AUFTRAGSART "
        ucnID.Value = CStr(C_Data.Table(strSql).Rows(0)("NEW_ID"))

        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ' Unlocking lets the user overwrite the proposed ID; each change is checked by
        ' ucnMonatID_ValueChanged.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub

    ''' <summary>
    ''' Keeps the current editor values. Clearing the tag makes Save update the focused row and
    ''' makes both uniqueness checks exclude it.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Call EnableButtons(False)
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub

    ''' <summary>
    ''' Runs the required-field check on gcMain first, then the KURZ check, then the ID check. Each
    ''' failure shows its message, focuses the offending editor and stops before anything is
    ''' written.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim wID As Integer

        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            If UniqueKurz() Then
                C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Fehler, "", "")
                uctKurz.Focus()
                Exit Sub
            End If
            If UniqueID() Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Fehler, "", "")
                ucnID.Focus()
                Exit Sub
            End If
        Else
            Exit Sub
        End If


        If bbiNeu.Tag = "NEW" Then
            wID = ucnID.Value
            ' A new record is first inserted with only ID and KURZ, with quotes doubled. The call
            ' below then receives the table, the key column, wID, and the pairs of column names
            ' and editors.
            C_Data.ExecuteSQL("INSERT INTO T_AUFTRAGSART (ID,KURZ) VALUES (" &
                              wID.ToString(Globalization.CultureInfo.InvariantCulture) & ",'" & uctKurz.Value.Replace("'", "''") & "')")
        Else
            ' In edit mode the key is the focused row's ID; the string is converted implicitly to
            ' Integer.
            wID = gvMonat.GetDataRow(gvMonat.FocusedRowHandle)("ID").ToString
        End If

        LanviVo.C_Layout.ExecuteFormatSQL("T_AUFTRAGSART", "ID", wID,
                                      {{"ID", ucnID}, {"NUMMER", ucnNummer},
                                       {"KURZ", uctKurz}, {"LANG", uctLang},
                                       {"LDNR", ucnLDNR}, {"STANDART", uccStandart},
                                       {"UNZULASSIG", uccUnzulassig}})

        ' ----- Aktualisierung Other
        If uccStandart.ValueChecked Then
            C_Data.ExecuteSQL("UPDATE T_AUFTRAGSART SET STANDART = 0 WHERE ID <> " & wID)
        End If

        Call EnableButtons(True)
        bbiNeu.Tag = ""
        ' Reloading with wID refocuses the saved row, which also refills the editors.
        Call RefreshGrid(wID)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim wID As Integer
        ' The grid row is removed only when C_Delete.T_AUFTRAGSART returns True.
        wID = gvMonat.GetDataRow(gvMonat.FocusedRowHandle)("ID").ToString

        If C_Delete.T_AUFTRAGSART(wID) Then
            gvMonat.GetFocusedDataRow().Delete()
            ' DoEvents lets the grid process the removal and move focus before the newly focused
            ' row is read.
            System.Windows.Forms.Application.DoEvents()

            Dim wRow As DataRow
            wRow = gvMonat.GetDataRow(gvMonat.FocusedRowHandle)
            If gvMonat.FocusedRowHandle < 0 Then
                ' With no row left, 0 is passed, so RefreshGrid does not try to refocus.
                wID = 0
            Else
                wID = wRow("ID").ToString
            End If
            wRow = Nothing

            Call RefreshGrid(wID)
            Call EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Discards edits by reloading the editors from the focused row, then relocks ID and clears the
    ''' new-record tag.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        Call gvMonat_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        Call EnableButtons(True)
    End Sub

    Private Sub gvMonat_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvMonat.BeforeLeaveRow
        ' The user cannot move to another row while bbiClose is disabled, which ties grid
        ' navigation to the state EnableButtons sets.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_AUFTRAGSART_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button is treated as pending edits. Yes saves and keeps the form open if
        ' Save stays enabled because a check stopped it. No cancels the edits. Cancel keeps the
        ' form open.
        If bbiSpeichern.Enabled Then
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
        ' Layout is stored only when closing actually proceeds.
        C_Position.SaveFormDX(Me, {gcMonat})
    End Sub

    Private Sub F_A_T_AUFTRAGSART_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub

    ''' <summary>
    ''' Returns True when another row has the same KURZ and the same UNZULASSIG flag. A short text
    ''' may therefore appear once among rows with the flag set and once among rows without it. It
    ''' returns False without querying when KURZ is empty or no row is focused. The count converts
    ''' to Boolean, so any nonzero count means duplicate. For example, editing ID 5 whose KURZ is
    ''' unchanged counts 0, because ID 5 is excluded.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        Dim strSql As String

        UniqueKurz = False
        If uctKurz.Value = "" Or gvMonat.FocusedRowHandle < 0 Then Exit Function

        Dim wIgnoreID As String
        If bbiNeu.Tag = "NEW" Then
            wIgnoreID = ""
        Else
            wIgnoreID = " AND T_AUFTRAGSART.ID <> " & gvMonat.GetDataRow(gvMonat.FocusedRowHandle)("ID").ToString
        End If

        strSql = "SELECT COUNT(T_AUFTRAGSART.KURZ) AS POCET " &
                    " FROM T_AUFTRAGSART " &
                    " WHERE T_AUFTRAGSART.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "'" &
                    " AND T_AUFTRAGSART.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) & wIgnoreID

        UniqueKurz = C_Data.Table(strSql).Rows(0)("POCET")

    End Function

    Private Sub uctMonatKurz_ValueChanged() Handles uctKurz.ValueChanged
        ' Checking on every change gives immediate feedback; Save repeats the check before
        ' writing.
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Fehler, "", "")
            uctKurz.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Works like UniqueKurz for the ID, counting rows with the entered ID and excluding the
    ''' focused row in edit mode.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim strSql As String

        UniqueID = False
        If ucnID.Value = "" Or gvMonat.FocusedRowHandle < 0 Then Exit Function

        Dim wIgnoreID As String
        If bbiNeu.Tag = "NEW" Then
            wIgnoreID = ""
        Else
            wIgnoreID = " AND T_AUFTRAGSART.ID <> " & gvMonat.GetDataRow(gvMonat.FocusedRowHandle)("ID").ToString
        End If

        strSql = "SELECT COUNT(T_AUFTRAGSART.ID) AS POCET" &
                 " FROM T_AUFTRAGSART " &
                 " WHERE T_AUFTRAGSART.ID =" & CInt(ucnID.Value).ToString(Globalization.CultureInfo.InvariantCulture) & wIgnoreID

        UniqueID = C_Data.Table(strSql).Rows(0)("POCET")
    End Function

    Private Sub ucnMonatID_ValueChanged() Handles ucnID.ValueChanged
        ' Runs on each change of the ID editor, including values set by code such as the New
        ' proposal.
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Fehler, "", "")
            ucnID.Focus()
        End If
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick,
        bbiexportToText.ItemClick, bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToHTML.ItemClick, bbiExportToRTF.ItemClick
        ' One handler serves every export button; C_grid.Export receives the clicked item.
        C_grid.Export(gcMonat, gvMonat, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcMonat, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvMonat_DoubleClick(sender As Object, e As EventArgs) Handles gvMonat.DoubleClick

        ' ----- Bearbeitung einschalten?
        If bbiBearbeiten.Enabled And (bbiBearbeiten.Visibility = BarItemVisibility.Always) Then
            Dim wView As DevExpress.XtraGrid.Views.Grid.GridView = sender
            Dim wLocation As Drawing.Point = wView.GridControl.PointToClient(MousePosition)
            Dim wHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            wHitInfo = wView.CalcHitInfo(wLocation)
            ' The hit test uses the current mouse position, so double-clicks on headers or empty
            ' space do nothing.
            If wHitInfo.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvMonat_RowCountChanged(sender As Object, e As EventArgs) Handles gvMonat.RowCountChanged
        ' After the row count changes, the editors are refilled if a data row is focused; sender
        ' is used late-bound.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            Call gvMonat_FocusedRowChanged(gvMonat, Nothing)
        End If
    End Sub
#End Region

End Class
