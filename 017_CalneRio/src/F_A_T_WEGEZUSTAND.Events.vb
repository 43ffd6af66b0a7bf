' Maintains the T_WEGEZUSTAND table through a grid of existing rows and a set of editor controls
' that show the focused row. RefreshGrid reloads the grid from a stored procedure and refocuses a
' row by ID. The focused-row handler then copies that row into the editors and puts the form back
' into browse mode. New and Edit switch to editing mode by disabling buttons; bbiNeu.Tag = "NEW"
' marks an insert, and Save, UniqueKurz and UniqueID all read that tag, so it must be cleared
' after saving or cancelling. Save validates the input, inserts through a procedure or updates the
' focused row, and then reloads the grid; closing the form with Save still enabled asks whether to
' save first.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports JaldeRio

Partial Public Class F_A_T_WEGEZUSTAND
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Fields "
#End Region
#Region " Declarations "
    ''' <summary>
    ''' Replaces the grid's data source with a fresh table, so any row state held in the grid is
    ''' lost; pSelId is the ID to refocus, and 0 compares equal to Nothing for an Integer, so it
    ''' skips refocusing.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelId As Integer)
        Dim FocusedHandle As Integer
        Me.gcWegeZuStand.DataSource = DorlaVex.C_Data.Table("wfp_T_WEGEZUSTAND_SEL")
        With Me.gvWegeZuStand
            ' Only the seven known fields stay visible; their captions come from the matching
            ' editor's ValueCaption, so the grid and the editors share labels.
            For column As Integer = 0 To .Columns.Count - 1 Step +1
                Select Case .Columns(column).FieldName
                    Case "ID"
                        .Columns(column).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(column).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns(column).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(column).Caption = uctLang.ValueCaption
                    Case "LDNR"
                        .Columns(column).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(column).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(column).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns(column).Visible = False
                End Select
            Next
        End With
        gvWegeZuStand.ClearGrouping()
        ' The grid is forced to initialize so rows exist before LocateByDisplayText searches them.
        Me.gcWegeZuStand.ForceInitialize()
        Me.gvWegeZuStand.OptionsSelection.EnableAppearanceFocusedCell = False
        If pSelId <> Nothing Then
            ' Searches the ID column's display text from row handle 0 (FocusedHandle is still
            ' unassigned) and returns Int32.MinValue when no row matches, which the next check
            ' tests.
            FocusedHandle = Me.gvWegeZuStand.LocateByDisplayText(FocusedHandle, Me.gvWegeZuStand.Columns("ID"), pSelId)
            If FocusedHandle <> Int32.MinValue Then
                Me.gvWegeZuStand.FocusedRowHandle = FocusedHandle
                ' Called directly so the editors show the reloaded data even when setting the
                ' handle raised no focus change.
                gvWegeZuStand_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID editor stays locked after every reload; only New unlocks it.
        ucnID.ValueLock = True
    End Sub
#End Region
#Region " Events "
    ' gvWegeZuStand_FocusedRowChanged
    Private Sub gvWegeZuStand_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvWegeZuStand.FocusedRowChanged
        ' A negative handle means no data row is focused; that branch touches no member of the
        ' With target, so a Nothing row is not dereferenced.
        With Me.gvWegeZuStand.GetDataRow(Me.gvWegeZuStand.FocusedRowHandle)
            If Me.gvWegeZuStand.FocusedRowHandle < 0 Then
                ucnID.Value = ""
                ucnNummer.Value = ""
                uctKurz.Value = ""
                uctLang.Value = ""
                ucnLDNR.Value = ""
                uccStandart.ValueChecked = False
                uccUnzulassig.ValueChecked = False
            Else
                ucnID.Value = .Item("ID").ToString
                ucnNummer.Value = .Item("NUMMER").ToString
                uctKurz.Value = .Item("KURZ").ToString
                uctLang.Value = .Item("LANG").ToString
                ucnLDNR.Value = .Item("LDNR").ToString
                uccUnzulassig.ValueChecked = .Item("UNZULASSIG")
                uccStandart.ValueChecked = .Item("STANDART")
            End If
        End With
        ' Any focus change, including the direct calls from RefreshGrid, Cancel and
        ' RowCountChanged, returns the buttons to browse state.
        Call EnableButtons(True)
    End Sub
    ' buttons
    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' The "NEW" tag switches Save to insert mode and keeps the uniqueness checks from
        ' excluding the focused row's ID.
        EnableButtons(False)
        Me.bbiNeu.Tag = "NEW"
        ' Proposes the highest existing ID plus one, or 1 on an empty table; for example, IDs 3
        ' and 7 give 8.
        Dim sSQL As String = " SELECT  CASE WHEN  MAX(T_WEGEZUSTAND.ID) IS NULL THEN 1 ELSE MAX(T_WEGEZUSTAND.ID)+1 END AS NEW_ID " &
                             " FROM T_WEGEZUSTAND "
        ucnID.Value = C_Data.Table(sSQL).Rows(0).Item("NEW_ID")
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        ' Unlocked so the user can override the proposed ID, which UniqueID then checks.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' Clearing the tag makes Save update the focused row instead of inserting; the ID stays
        ' locked.
        EnableButtons(False)
        Me.bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub
    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' A failed required-field check ends the save while the form stays in editing mode.
        If LanviVo.C_Layout.RequiredCheckDX("", Me.gcWege) Then
        Else : Exit Sub
        End If
        ' The uniqueness checks run again here because the ValueChanged handlers only warn and do
        ' not stop the edit.
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Critical, "", "")
            uctKurz.Focus()
            Exit Sub
        End If
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
            Exit Sub
        End If
        Dim sId As Integer
        If Me.bbiNeu.Tag = "NEW" Then
            Dim sp As String = "wfp_T_WEGEZUSTAND_INS"
            ' Seven parameters, indexes 0 to 6, matching the insert procedure's arguments.
            Dim cmd(6) As SqlParameter
            cmd(0) = C_Data.ParBindInt32("pID", ucnID.Value)
            cmd(1) = C_Data.ParBindDec("pNUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value)
            cmd(2) = C_Data.ParBindNVarCh("pKURZ", uctKurz.ValueMaxLenght, uctKurz.Value)
            cmd(3) = C_Data.ParBindNVarCh("pLANG", uctLang.ValueMaxLenght, uctLang.Value)
            ' An empty LDNR is sent as Nothing; the two check boxes below are sent as decimal 1 or
            ' 0.
            cmd(4) = C_Data.ParBindDec("pLDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value))
            cmd(5) = C_Data.ParBindDec("pSTANDART", 1, 0, IIf(uccStandart.ValueChecked = True, 1, 0))
            cmd(6) = C_Data.ParBindDec("pUNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked = True, 1, 0))
            C_Data.Table(sp, cmd)
            sId = ucnID.Value
        Else
            ' The key for the update comes from the focused grid row; each pair maps a column name
            ' to the editor that supplies its new value.
            sId = Me.gvWegeZuStand.GetDataRow(Me.gvWegeZuStand.FocusedRowHandle).Item("ID").ToString
            LanviVo.C_Layout.ExecuteFormatSQL("T_WEGEZUSTAND", "ID", sId, New Object(,) {{"ID", ucnID},
                                                                                {"NUMMER", ucnNummer},
                                                                                {"KURZ", uctKurz},
                                                                                {"LANG", uctLang},
                                                                                {"LDNR", ucnLDNR},
                                                                                {"STANDART", uccStandart},
                                                                                {"UNZULASSIG", uccUnzulassig}})
        End If
        ' Only one entry may be the default, so saving a default clears STANDART on every
        ' other row. This runs for both new and edited entries.
        If uccStandart.ValueChecked Then
            C_Data.ExecuteSQL("UPDATE T_WEGEZUSTAND SET STANDART = 0 WHERE ID <> " & sId)
        End If
        ' Clearing the tag, re-enabling the buttons and reloading in this order leaves browse mode
        ' with the saved ID focused.
        Me.bbiNeu.Tag = ""
        EnableButtons(True)
        RefreshGrid(sId)
    End Sub
    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The row is removed from the grid only when C_Delete.T_WEGEZUSTAND returns True.
        Dim id As Integer = Me.gvWegeZuStand.GetDataRow(Me.gvWegeZuStand.FocusedRowHandle).Item("ID").ToString
        If C_Delete.T_WEGEZUSTAND(id) Then
            Me.gvWegeZuStand.GetFocusedDataRow.Delete()
            ' Lets the grid move focus to a neighbouring row before its ID is read; with no rows
            ' left, id becomes 0 and RefreshGrid skips refocusing.
            Application.DoEvents()

            With Me.gvWegeZuStand.GetDataRow(Me.gvWegeZuStand.FocusedRowHandle)
                If Me.gvWegeZuStand.FocusedRowHandle < 0 Then
                    id = 0
                Else
                    id = .Item("ID").ToString
                End If
            End With

            Call RefreshGrid(id)
            Call EnableButtons(True)
        End If
    End Sub
    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Reloading the editors from the focused row discards the unsaved input, and relocking the
        ' ID undoes New's unlock.
        Me.bbiNeu.Tag = ""
        Call gvWegeZuStand_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub gvWegeZuStand_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvWegeZuStand.BeforeLeaveRow
        ' Focus may leave the current row only while bbiClose is enabled, which ties row
        ' navigation to the button state.
        e.Allow = bbiClose.Enabled
    End Sub
    Private Sub F_A_T_WEGEZUSTAND_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button counts as pending edits. Yes saves and keeps the form open if
        ' Save is still enabled afterward (a failed check exits before EnableButtons(True)). No
        ' cancels the edits, and Cancel keeps the form open.
        If Me.bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If Me.bbiSpeichern.Enabled = True Then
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
        ' The grid layout is stored only when closing actually proceeds.
        C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {Me.gcWegeZuStand})
    End Sub
#End Region
#Region " UniqueCheck "
    ''' <summary>
    ''' Returns True when another row has the same KURZ and the same UNZULASSIG value; the COUNT
    ''' converts to Boolean, so 0 gives False and any other count gives True. It returns False at
    ''' once when KURZ is empty or no row is focused.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        Dim uRet As Boolean = False
        If uctKurz.Value = "" Or Me.gvWegeZuStand.FocusedRowHandle < 0 Then
            Exit Function
        End If
        Dim sFilter As String
        If bbiNeu.Tag = "NEW" Then
            sFilter = ""
        Else
            ' In edit mode the focused row's own ID is excluded; for example, editing ID 4 with
            ' KURZ "A" counts only other rows with "A".
            sFilter = " AND T_WEGEZUSTAND.ID <> " & Me.gvWegeZuStand.GetDataRow(Me.gvWegeZuStand.FocusedRowHandle).Item("ID").ToString
        End If
        uRet = C_Data.Table("SELECT COUNT(T_WEGEZUSTAND.KURZ) AS POCET " &
                            "FROM T_WEGEZUSTAND " &
                            "WHERE T_WEGEZUSTAND.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "' " &
                            "AND T_WEGEZUSTAND.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) &
                            sFilter).Rows(0).Item("POCET")

        Return uRet
    End Function
    Private Sub uctKurz_ValueChanged() Handles uctKurz.ValueChanged
        ' Only warns and refocuses; the edit itself is not blocked.
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Critical, "", "")
            uctKurz.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Returns True when another row already uses the entered ID; an empty or non-numeric ID
    ''' returns False, so only a parsed Long reaches the SQL.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim uRet As Boolean = False
        If ucnID.Value = "" Or Me.gvWegeZuStand.FocusedRowHandle < 0 Then
            Exit Function
        End If
        Dim lId As Long
        If Not Long.TryParse(ucnID.Value, lId) Then
            Exit Function
        End If
        Dim sFilter As String
        If bbiNeu.Tag = "NEW" Then
            sFilter = ""
        Else
            sFilter = " AND T_WEGEZUSTAND.ID <> " & Me.gvWegeZuStand.GetDataRow(Me.gvWegeZuStand.FocusedRowHandle).Item("ID").ToString
        End If
        uRet = C_Data.Table("SELECT COUNT(T_WEGEZUSTAND.ID) AS POCET " &
                            " FROM T_WEGEZUSTAND " &
                            " WHERE T_WEGEZUSTAND.ID =" & lId &
                            sFilter).Rows(0).Item("POCET")

        Return uRet
    End Function
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
        End If
    End Sub
#End Region
#Region " Export "
    ''' <summary>
    ''' One handler serves every export format; c_grid.Export receives the clicked item.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiexportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(Me.gcWegeZuStand, Me.gvWegeZuStand, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(Me.gcWegeZuStand, Me.Text, 1)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The group's caption button opens the export popup menu at the current mouse position.
        pmExport.ShowPopup(MousePosition)
    End Sub
#End Region
#Region " Zusätzliche Events "
	Private Sub gvWegeZuStand_DoubleClick(sender As Object, e As EventArgs) Handles gvWegeZuStand.DoubleClick
		' Double-clicking starts Edit only when the Edit button is enabled and visible.
		If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
			Dim theView As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
			Dim downPT As Point = theView.GridControl.PointToClient(MousePosition)
			' The mouse position is converted to grid coordinates, so only a click inside a data
			' row counts, not one on a header or on empty space.
			Dim hInfo As GridHitInfo = theView.CalcHitInfo(downPT)
			If hInfo.InRow Then
				bbiBearbeiten.PerformClick()
			End If
		End If
	End Sub
	Private Sub gvWegeZuStand_RowCountChanged(sender As Object, e As EventArgs) Handles gvWegeZuStand.RowCountChanged
		' When the row count changes and the focused handle has a data row, the editors are
		' refilled from it; sender is used late-bound as the grid view.
		If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
			Call gvWegeZuStand_FocusedRowChanged(gvWegeZuStand, Nothing)
		End If
	End Sub
#End Region
End Class
