' Maintains the T_NETTOTAGE payment-terms table through a grid and a panel of bound editors on a
' ribbon form. RefreshGrid reloads the grid and refocuses a record, and the focused-row handler
' copies that row into the editors. New, edit, save, cancel and delete handlers switch between
' browse and edit mode by calling EnableButtons and setting the shared bbiNeu.Tag flag, which
' holds "NEW" only while a new record is being entered. Save checks required fields and
' uniqueness, then writes the record. Closing the form offers to save pending edits.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports LanreTo
Imports MidetorNGgen
Imports JaldeRio

Partial Public Class F_A_T_NETTOTAGE : Inherits RibbonForm

#Region "PREDIKAT ****************************************************************************************"

#End Region

#Region "PROCEDUR ****************************************************************************************"

    ''' <summary>
    ''' Rebinds the grid to the "midetor_T_NETTOTAGE_SEL" data and sets column captions. When pSelID
    ''' is nonzero, it refocuses the row whose ID matches and reloads the editors from that row.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim mRowHandle As Integer
        gcNettotage.DataSource = C_Data.Table("midetor_T_NETTOTAGE_SEL")
        Dim col As DevExpress.XtraGrid.Views.Grid.GridView = gvNettotage
        ' Captions come from the matching editor's ValueCaption, so the grid headers match the
        ' panel labels.
        For i = 0 To col.Columns.Count - 1
            Select Case col.Columns(i).FieldName
                Case "ID" : col.Columns(i).Caption = ucnID.ValueCaption
                Case "NUMMER" : col.Columns(i).Caption = ucnNummer.ValueCaption
                Case "KURZ" : col.Columns(i).Caption = uctKurz.ValueCaption
                Case "LANG" : col.Columns(i).Caption = uctLang.ValueCaption
                Case "NETTOTAGE" : col.Columns(i).Caption = ucnNettoTage.ValueCaption
                Case "SKONTOTAGE1" : col.Columns(i).Caption = ucnSkontoTage1.ValueCaption
                Case "SKONTO1" : col.Columns(i).Caption = ucnSkonto1.ValueCaption
                Case "SKONTOTAGE2" : col.Columns(i).Caption = ucnSkontoTage2.ValueCaption
                Case "SKONTO2" : col.Columns(i).Caption = ucnSkonto2.ValueCaption
                Case "LDNR" : col.Columns(i).Caption = ucnLDNR.ValueCaption
                Case "STANDART" : col.Columns(i).Caption = uccStandart.ValueCaption
                Case "UNZULASSIG" : col.Columns(i).Caption = uccUnzulassig.ValueCaption

                ' Any column without a matching editor is hidden.
                Case Else
                    col.Columns(i).Visible = False
            End Select
        Next
        gvNettotage.ClearGrouping()
        gcNettotage.ForceInitialize()
        gvNettotage.OptionsSelection.EnableAppearanceFocusedCell = False
        If pSelID <> 0 Then
            ' mRowHandle is still 0 here, so the search starts at the first row. It matches the ID
            ' column's display text against pSelID.
            mRowHandle = col.LocateByDisplayText(mRowHandle, col.Columns("ID"), pSelID)
            ' Integer.MinValue is the grid's invalid row handle, returned when no row matches. The
            ' current focus is then left unchanged.
            If mRowHandle <> Integer.MinValue Then
                col.FocusedRowHandle = mRowHandle
                ' Called directly because setting the handle may not raise the event when focus is
                ' already on that row. The handler ignores its arguments.
                gvNETTOTAGE_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID editor stays locked in browse mode; only bbiNeu unlocks it.
        ucnID.ValueLock = True
    End Sub
#End Region

#Region "FORM ********************************************************************************************"
    ''' <summary>
    ''' Copies the focused row into the editors. With no focused row (handle below 0), it blanks
    ''' every editor and unchecks both check boxes. It always finishes by returning the buttons to
    ''' browse state.
    ''' </summary>
    Private Sub gvNETTOTAGE_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvNettotage.FocusedRowChanged
        Dim row As DataRow = gvNettotage.GetDataRow(gvNettotage.FocusedRowHandle)
        If gvNettotage.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnNettoTage.Value = ""
            ucnSkontoTage1.Value = ""
            ucnSkonto1.Value = ""
            ucnSkontoTage2.Value = ""
            ucnSkonto2.Value = ""
            ucnLDNR.Value = ""
            uccUnzulassig.ValueChecked = False
            uccStandart.ValueChecked = False
        Else
            ucnID.Value = row("ID").ToString
            ucnNummer.Value = row("NUMMER").ToString
            uctKurz.Value = row("KURZ").ToString
            uctLang.Value = row("LANG").ToString
            ucnNettoTage.Value = row("NETTOTAGE").ToString
            ucnSkontoTage1.Value = row("SKONTOTAGE1").ToString
            ucnSkonto1.Value = row("SKONTO1").ToString
            ucnSkontoTage2.Value = row("SKONTOTAGE2").ToString
            ucnSkonto2.Value = row("SKONTO2").ToString
            ucnLDNR.Value = row("LDNR").ToString
            uccUnzulassig.ValueChecked = CBool(row("UNZULASSIG"))
            uccStandart.ValueChecked = CBool(row("STANDART"))
        End If
        row = Nothing
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Enters new-record mode. It proposes the next ID, clears all editors and unlocks the ID field
    ''' so the user can change the proposed value.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        ' The "NEW" tag is what bbiSpeichern, UniqueNummer and UniqueID read to tell an insert
        ' from an update.
        bbiNeu.Tag = "NEW"
        Dim mSql As String
        ' Proposes the highest existing ID plus one, or 1 on an empty table. Example: IDs 1, 2 and
        ' 5 give 6.
        mSql = " SELECT  CASE WHEN  MAX(T_NETTOTAGE.ID) IS NULL THEN 1 ELSE MAX(T_NETTOTAGE.ID)+1 END AS NEW_ID " &
" FROM T_NETTOTAGE "
        ucnID.Value = C_Data.Table(mSql).Rows(0).Item("NEW_ID")
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnNettoTage.Value = ""
        ucnSkontoTage1.Value = ""
        ucnSkonto1.Value = ""
        ucnSkontoTage2.Value = ""
        ucnSkonto2.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub

    ''' <summary>
    ''' Edit mode keeps the focused row's values in the editors. Clearing the tag makes save update
    ''' that row.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub

    ''' <summary>
    ''' Saves only when the required fields of gcMain pass. A duplicate number or ID shows an error,
    ''' focuses the offending field and leaves edit mode active.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim mRowHandle As Integer
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            If UniqueNummer() Then
                C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Error, "", "")
                ucnNummer.Focus()
                Exit Sub
            End If
            If UniqueID() Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Error, "", "")
                ucnID.Focus()
                Exit Sub
            End If
            'T_NETTOTAGE
            If bbiNeu.Tag = "NEW" Then
                ' For a new record, a minimal row with ID and NUMMER is inserted first.
                ' ExecuteFormatSQL then fills the remaining columns for that ID.
                C_Data.ExecuteSQL("INSERT INTO T_NETTOTAGE (ID, NUMMER) VALUES (" & ucnID.Value & ",'" & ucnNummer.Value.Replace("'", "''") & "')")
                ' mRowHandle holds a record ID, not a grid handle. It is used as the key for the
                ' update and as the ID to refocus afterwards.
                mRowHandle = ucnID.Value
            Else
                mRowHandle = gvNettotage.GetDataRow(gvNettotage.FocusedRowHandle).Item("ID").ToString
            End If
            ' Writes each listed column from its editor into the T_NETTOTAGE row whose ID equals
            ' mRowHandle.
            LanviVo.C_Layout.ExecuteFormatSQL("T_NETTOTAGE", "ID", mRowHandle,
      {{"ID", ucnID},
       {"NUMMER", ucnNummer},
       {"KURZ", uctKurz},
       {"LANG", uctLang},
       {"NETTOTAGE", ucnNettoTage},
       {"SKONTOTAGE1", ucnSkontoTage1},
       {"SKONTO1", ucnSkonto1},
       {"SKONTOTAGE2", ucnSkontoTage2},
       {"SKONTO2", ucnSkonto2},
       {"LDNR", ucnLDNR},
       {"STANDART", uccStandart},
       {"UNZULASSIG", uccUnzulassig}})
            ' Clears STANDART on every other row, so after a save at most one record (the one just
            ' saved) is the default.
            If uccStandart.ValueChecked Then
                C_Data.ExecuteSQL("UPDATE T_NETTOTAGE SET STANDART = 0 WHERE ID <> " & mRowHandle)
            End If
            bbiNeu.Tag = ""
            EnableButtons(True)
            ' Reloads the grid and refocuses the saved record by its ID.
            RefreshGrid(mRowHandle)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the focused record only if C_Delete.T_NETTOTAGE reports success. It then removes the
    ''' row locally and refreshes around whichever row gains focus.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim mID As Integer = gvNettotage.GetDataRow(gvNettotage.FocusedRowHandle).Item("ID").ToString
        If C_Delete.T_NETTOTAGE(mID) Then
            gvNettotage.GetFocusedDataRow.Delete()
            ' Lets the grid process the row removal so that the focused handle read next reflects
            ' the new focus.
            Application.DoEvents()
            ' If the last row was deleted, 0 is passed so RefreshGrid does not try to refocus.
            If gvNettotage.FocusedRowHandle < 0 Then
                mID = 0
            Else
                mID = gvNettotage.GetFocusedRowCellValue("ID")
            End If
            RefreshGrid(mID)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Discards edits by reloading the focused row into the editors and returning to browse state.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        gvNETTOTAGE_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Row navigation follows the Close button's enabled state, so whatever EnableButtons sets for
    ''' that button also locks or frees grid focus.
    ''' </summary>
    Private Sub gvNETTOTAGE_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvNettotage.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' Pending edits are detected through the enabled Save button. Yes tries to save; No discards;
    ''' Cancel keeps the form open.
    ''' </summary>
    Private Sub F_A_T_NETTOTAGE_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' Save is still enabled when validation stopped the save, so closing is
                    ' cancelled and the user can correct the input.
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
        ' Stores the form and grid layout on every close that is not cancelled.
        C_Position.SaveFormDX(Me, {gcNettotage})
    End Sub

    ''' <summary>
    ''' Returns True when another record already has the same NUMMER with the same UNZULASSIG flag.
    ''' The same number is therefore accepted when the flag differs.
    ''' </summary>
    Private Function UniqueNummer() As Boolean
        Dim mFilter As String
        UniqueNummer = False
        ' An empty number, or no focused row (for example an empty grid), skips the check and
        ' reports no duplicate.
        If ucnNummer.Value = "" Or gvNettotage.FocusedRowHandle < 0 Then
            Exit Function
        End If
        ' When editing, the record's own ID is excluded so it does not count as its own duplicate.
        If bbiNeu.Tag = "NEW" Then
            mFilter = ""
        Else
            mFilter = " AND T_NETTOTAGE.ID <> " & gvNettotage.GetDataRow(gvNettotage.FocusedRowHandle).Item("ID").ToString
        End If
        ' CBool turns any count above zero into True. Example: editing ID 4 with number "10" while
        ' ID 7 also has "10" and the same flag gives a count of 1, so True.
        UniqueNummer = CBool(C_Data.Table("SELECT COUNT(T_NETTOTAGE.NUMMER) AS POCET " &
            " FROM T_NETTOTAGE " &
            " WHERE T_NETTOTAGE.NUMMER ='" & ucnNummer.Value.Replace("'", "''") & "' AND T_NETTOTAGE.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) & mFilter).Rows(0).Item("POCET"))
    End Function

    ''' <summary>
    ''' Gives immediate feedback while typing; save repeats the same check.
    ''' </summary>
    Private Sub ucnNummer_ValueChanged() Handles ucnNummer.ValueChanged
        If UniqueNummer() Then
            C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Error, "", "")
            ucnNummer.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the entered ID already exists on another record. It follows the same skip
    ''' and exclusion rules as UniqueNummer.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim mFilter As String
        UniqueID = False
        If ucnID.Value = "" Or gvNettotage.FocusedRowHandle < 0 Then
            Exit Function
        End If
        If bbiNeu.Tag = "NEW" Then
            mFilter = ""
        Else
            mFilter = " AND T_NETTOTAGE.ID <> " & gvNettotage.GetDataRow(gvNettotage.FocusedRowHandle).Item("ID").ToString
        End If
        UniqueID = CBool(C_Data.Table("SELECT COUNT(T_NETTOTAGE.ID) AS POCET " &
            " FROM T_NETTOTAGE " &
            " WHERE T_NETTOTAGE.ID =" & ucnID.Value & mFilter).Rows(0).Item("POCET"))
    End Function

    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Error, "", "")
            ucnID.Focus()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all seven export items; e.Item tells C_Grid.Export which format to
    ''' produce.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiExportToTEXT.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        C_Grid.Export(gcNettotage, gvNettotage, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcNettotage, Me.Text, 1)
    End Sub


    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    ''' <summary>
    ''' A double-click starts editing only when the Edit button is enabled and visible and the click
    ''' hit a data row rather than a header or empty space.
    ''' </summary>
    Private Sub gvNettotage_DoubleClick(sender As Object, e As System.EventArgs) Handles gvNettotage.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim mView As GridView = sender
            Dim mPoint As Point = mView.GridControl.PointToClient(MousePosition)
            Dim mInfo As GridHitInfo = mView.CalcHitInfo(mPoint)
            If mInfo.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' sender is used late-bound as the grid view. When the row count changes and a focused row
    ''' exists, the editors are reloaded from it.
    ''' </summary>
    Private Sub gvNettotage_RowCountChanged(sender As Object, e As System.EventArgs) Handles gvNettotage.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvNETTOTAGE_FocusedRowChanged(gvNettotage, Nothing)
        End If
    End Sub
#End Region
End Class
