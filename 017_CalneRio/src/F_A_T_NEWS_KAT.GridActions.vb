' Maintains the T_NEWS_KAT table through a grid and an edit panel on a ribbon form. RefreshGrid
' reloads every row, labels the columns with the captions of the matching edit controls and
' refocuses a given ID. Focusing a row copies its values into the edit panel. New and Bearbeiten
' disable the buttons and record the mode in bbiNeu.Tag ("NEW" or empty), which saving and both
' duplicate checks read to choose insert or update and whether to exclude the current row. Saving
' and deleting set bolChange and reload the grid, and the button states also decide whether a row
' may be left or the form closed.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports LanviVo.C_Layout
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Position
Imports JalviVia.C_Layout
Imports JalviVia.C_PrintXtra
Imports DorlaVex.C_Data

Partial Public Class F_A_T_NEWS_KAT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Sub - Methoden
    Private Sub RefreshGrid(ByVal pSelID As Integer)

        ' The selected columns match the cases of the caption switch below; a column added here
        ' without its own Case would be hidden by Case Else.
        Dim cSQL As String = " SELECT T_NEWS_KAT.ID " +
            " ,T_NEWS_KAT.NUMMER " +
            " ,T_NEWS_KAT.KURZ " +
            " ,T_NEWS_KAT.LANG " +
            " ,T_NEWS_KAT.TYP " +
            " ,T_NEWS_KAT.LDNR " +
            " ,T_NEWS_KAT.STANDART " +
            " ,T_NEWS_KAT.UNZULASSIG " +
            " FROM T_NEWS_KAT " +
             "  ORDER BY T_NEWS_KAT.ID "
        ' Rebinding replaces the earlier data, so the previous focus is lost and is restored below
        ' from pSelID.
        gcData.DataSource = Table(cSQL)
        ' Each header takes the caption of the edit control for the same field, so the grid and
        ' the edit panel use the same wording.
        With gvData
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnTabelleID.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = uctTabelleNummer.ValueCaption
                    Case "KURZ"
                        .Columns(i).Caption = uctTabelleKurz.ValueCaption
                    Case "LANG"
                        .Columns(i).Caption = uctTabelleLang.ValueCaption
                    Case "LDNR"
                        .Columns(i).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = uccTabelleStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccTabelleUnzulassig.ValueCaption
                    Case "TYP"
                        .Columns(i).Caption = uctTyp.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        gvData.ClearGrouping()
        ' ForceInitialize makes the rows available before LocateByDisplayText searches them.
        gcData.ForceInitialize()
        gvData.OptionsSelection.EnableAppearanceFocusedCell = False

        ' A pSelID of 0 means there is nothing to reselect, for example after the last row has
        ' been deleted.
        If pSelID <> 0 Then
            Dim idxRow As Integer
            ' idxRow starts at 0, so the search begins at the first row and compares the ID
            ' column's display text with pSelID. Int32.MinValue means no row matched.
            idxRow = gvData.LocateByDisplayText(idxRow, gvData.Columns("ID"), pSelID)
            If idxRow <> Int32.MinValue Then
                gvData.FocusedRowHandle = idxRow
                ' The handler is called directly so the edit panel is filled even when the focused
                ' handle does not change and no event fires.
                gvGrid_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ' The ID field is locked again, so it is editable only after New unlocks it.
        ucnTabelleID.ValueLock = True
    End Sub

    'Sub - Event
    Private Sub gvGrid_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
        Dim rowData As DataRow = gvData.GetDataRow(gvData.FocusedRowHandle)

        ' Negative handles mean no data row is focused, and rowData can be Nothing, so the fields
        ' are only read in the Else branch.
        If gvData.FocusedRowHandle < 0 Then
            ClearGroupBoxControlsValue(gcMain)
        Else
            ucnTabelleID.Value = rowData.Item("ID").ToString
            uctTabelleNummer.Value = rowData.Item("NUMMER").ToString
            uctTabelleKurz.Value = rowData.Item("KURZ").ToString
            uctTabelleLang.Value = rowData.Item("LANG").ToString
            ucnTabelleLDNR.Value = rowData.Item("LDNR").ToString
            uccTabelleUnzulassig.ValueChecked = rowData.Item("UNZULASSIG")
            uccTabelleStandart.ValueChecked = rowData.Item("STANDART")
            uctTyp.Value = rowData.Item("TYP").ToString
        End If

        rowData = Nothing
        ' Each call re-enables the buttons, so a row change, a cancel or a refresh always ends
        ' edit mode.
        EnableButtons(True)
    End Sub

    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' The proposed ID is the highest ID plus 1, or 1 for an empty table; with IDs 1, 2 and 5
        ' it proposes 6. The user can change it because the field is unlocked, and UniqueID checks
        ' it on save.
        Dim cSQL As String = " SELECT " +
            " CASE WHEN " +
            " MAX(T_NEWS_KAT.ID) IS NULL THEN 1 ELSE MAX(T_NEWS_KAT.ID)+1 " +
            " END AS NEW_ID " +
            " FROM T_NEWS_KAT "

        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        ClearGroupBoxControlsValue(gcMain)
        ucnTabelleID.Value = Table(cSQL).Rows(0).Item("NEW_ID")
        ucnTabelleID.ValueLock = False
        ucnTabelleID.Focus()

    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' An empty Tag marks update mode. The ID stays locked, and focus goes to the first
        ' editable field.
        bbiNeu.Tag = ""
        uctTabelleNummer.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Everything below runs only when the required check passes; otherwise the buttons stay
        ' disabled and editing continues.
        If RequiredCheckDX("", gcMain) = True Then
            ' A KURZ that already exists with the same UNZULASSIG value blocks the save.
            If UniqueValue() = True Then
                Meldung("FE-SD-01{" + uctTabelleKurz.ValueCaption + "}", ucMssgBoxTyp.Exclamation)
                uctTabelleKurz.Focus()
                Exit Sub
            End If

            If UniqueID() = True Then
                Meldung("FE-GL-03", ucMssgBoxTyp.Exclamation)
                ucnTabelleID.Focus()
                Exit Sub
            End If

            Dim getNewID As Integer

            If bbiNeu.Tag = "NEW" Then
                ' The insert writes only ID, KURZ, TYP and UNZULASSIG. ExecuteFormatSQL below
                ' receives the same ID with the full field list.
                ExecuteSQL("INSERT INTO T_NEWS_KAT (ID,KURZ,TYP,UNZULASSIG) VALUES (@ID,@KURZ , @TYP,@UNZULASSIG) ",
                ParBindInt32("ID", ucnTabelleID.Value),
                ParBindNVarCh("KURZ", uctTabelleKurz.ValueMaxLenght, uctTabelleKurz.Value),
                ParBindNVarCh("TYP", uctTyp.ValueMaxLenght, uctTyp.Value),
                ParBindBit("UNZULASSIG", uccTabelleUnzulassig.ValueChecked))

                getNewID = ucnTabelleID.Value

            Else
                ' In update mode the key is the focused row's loaded ID, not the locked ID
                ' control.
                getNewID = gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
            End If

            ' Each column name is paired with its edit control for the T_NEWS_KAT row whose ID
            ' equals getNewID.
            ExecuteFormatSQL("T_NEWS_KAT", "ID", getNewID, {
                                               {"ID", ucnTabelleID},
                                               {"NUMMER", uctTabelleNummer},
                                               {"KURZ", uctTabelleKurz},
                                               {"LANG", uctTabelleLang},
                                               {"LDNR", ucnTabelleLDNR},
                                               {"TYP", uctTyp},
                                               {"STANDART", uccTabelleStandart},
                                               {"UNZULASSIG", uccTabelleUnzulassig}
                                           })

            ' Only one row keeps STANDART set. Saving ID 4 as the standard clears the flag on
            ' every other row, for example on ID 2.
            If uccTabelleStandart.ValueChecked = True Then
                ExecuteSQL("UPDATE T_NEWS_KAT SET STANDART = 0 WHERE ID <> " & getNewID)
            End If

            EnableButtons(True)
            RefreshGrid(getNewID)
            bolChange = True
        End If
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The ID is passed to Delete as text, and Delete splits it on commas, so a single ID gives
        ' one element.
        Dim getNewID As Integer = gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
        If Delete(getNewID) = True Then
            bolChange = True
            ' After the database delete, the row is also removed from the bound table and the grid
            ' moves focus to a neighbour. DoEvents lets the grid finish this before the new
            ' focused row is read.
            gvData.GetFocusedDataRow.Delete()
            Application.DoEvents()

            Dim rowData = gvData.GetDataRow(gvData.FocusedRowHandle)
            ' When no row is left, 0 is passed so RefreshGrid skips reselection.
            If gvData.FocusedRowHandle < 0 Then
                getNewID = 0
            Else
                getNewID = rowData.Item("ID").ToString
            End If
            rowData = Nothing

            RefreshGrid(getNewID)
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the user declines the confirmation or a delete throws. Each ID runs in
    ''' its own transaction, so a failure rolls back only that ID, and the result reflects the last
    ''' ID processed.
    ''' </summary>
    Private Function Delete(pIDs As String) As Boolean
        Delete = True

        If Delete = True Then
            If Meldung("SI-GL-01") = vbYes Then
                Dim sDeleteIds() As String

                sDeleteIds = Split(pIDs, ",")

                For i = 0 To UBound(sDeleteIds, 1)
                Next

                If Delete = True Then
                    For i = 0 To UBound(sDeleteIds, 1)
                        BeginTransaction()
                        Try
                            ExecuteSQL("DELETE FROM T_NEWS_KAT WHERE ID=0" + sDeleteIds(i))
                            Delete = True
                            Commit()

                        Catch ex As Exception
                            Meldung("FE-GL-34{" + vbCrLf + ex.Message + "}", ucMssgBoxTyp.Exclamation)
                            Rollback()
                            Delete = False
                        End Try
                    Next
                End If
            Else
                Delete = False
            End If
        End If
    End Function

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Cancelling reloads the edit panel from the focused row, which discards unsaved input.
        gvGrid_FocusedRowChanged(Nothing, Nothing)
        ucnTabelleID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub gv_BeforeLeaveRow(ByVal sender As Object, ByVal e As RowAllowEventArgs) Handles gvData.BeforeLeaveRow
        ' A row may be left only while bbiClose is enabled, which ties grid navigation to the
        ' button state set by EnableButtons.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dim dlgResult As MsgBoxResult

        ' An enabled Save button counts as pending edits. Yes tries to save and keeps the form
        ' open if Save is still enabled afterwards, meaning a check rejected the save. No discards
        ' the edits, and Cancel keeps the form open.
        If bbiSpeichern.Enabled = True Then
            dlgResult = Meldung("SI-GL-22")
            If dlgResult = MsgBoxResult.Yes Then
                bbiSpeichern.PerformClick()
                If bbiSpeichern.Enabled = True Then
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf dlgResult = MsgBoxResult.No Then
                bbiAbbrechen.PerformClick()
            ElseIf dlgResult = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' The grid layout is saved on every close that is not cancelled.
        SaveFormDX(Me, gcData)
    End Sub

    ''' <summary>
    ''' Returns True when another row has the same KURZ and the same UNZULASSIG value. In update
    ''' mode the focused row's ID is excluded, so a row never conflicts with itself; with KURZ "A"
    ''' in rows 3 and 8, editing row 3 counts 1 and returns True. An empty KURZ or no focused row
    ''' returns the default False.
    ''' </summary>
    Private Function UniqueValue() As Boolean
        If uctTabelleKurz.Value = "" Or gvData.FocusedRowHandle < 0 Then Exit Function
        Dim cSQL As String, cWhereTarget As String

        If bbiNeu.Tag = "NEW" Then
            cWhereTarget = ""
        Else
            cWhereTarget = " AND TBL.ID <> " + gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
        End If

        cSQL = "SELECT COUNT(TBL.KURZ) AS POCET " +
               " FROM T_NEWS_KAT  TBL" +
               " WHERE TBL.KURZ ='" + Replace(uctTabelleKurz.Value, "'", "''") +
                    "' AND TBL.UNZULASSIG = " + CStr(IIf(uccTabelleUnzulassig.ValueChecked = True, 1, 0)) +
                    cWhereTarget

        ' The count converts to Boolean, where 0 is False and any other count is True.
        UniqueValue = Table(cSQL).Rows(0).Item("POCET")
    End Function

    Private Function UniqueID() As Boolean
        ' Same pattern as UniqueValue, but it counts rows whose ID equals the entered ID.
        If ucnTabelleID.Value = "" Or gvData.FocusedRowHandle < 0 Then Exit Function
        Dim cSQL As String, cWhereTarget As String

        If bbiNeu.Tag = "NEW" Then
            cWhereTarget = ""
        Else
            cWhereTarget = " AND TBL.ID <> " + gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
        End If

        cSQL = "SELECT COUNT(TBL.ID) AS POCET " +
               " FROM T_NEWS_KAT TBL " +
               " WHERE TBL.ID =" + ucnTabelleID.Value +
                    cWhereTarget

        UniqueID = Table(cSQL).Rows(0).Item("POCET")
    End Function

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToXLS.ItemClick, bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToText.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick
        ' One handler serves every export button, and e.Item tells the export routine which button
        ' was clicked.
        c_grid.Export(gcData, gvData, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        DruckPreview(gcData, Me.Text)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    Private Sub gvAbfuhrStatus_DoubleClick(sender As Object, e As EventArgs) Handles gvData.DoubleClick
        ' A double-click opens editing only when the edit button is both enabled and shown.
        If bbiBearbeiten.Enabled = False Then Exit Sub
        If bbiBearbeiten.Visibility <> BarItemVisibility.Always Then Exit Sub

        ' Nur Doppelklick auf Zeile startet Bearbeiten, da sonst der Doubelclick auf die Header des Grids die Spalten automatisch breit stellt
        Dim view As GridView = sender
        Dim pt = view.GridControl.PointToClient(Control.MousePosition)
        If view.CalcHitInfo(pt).InRow Then
            bbiBearbeiten.PerformClick()
        End If

    End Sub

    Private Sub gvAbfuhrStatus_RowCountChanged(sender As Object, e As EventArgs) Handles gvData.RowCountChanged
        ' sender is used late-bound. When the row count changes while a data row is focused, the
        ' edit panel is refilled from that row.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvGrid_FocusedRowChanged(gvData, Nothing)
    End Sub

    Private Sub uctNummer_ValueKeyPress(ByRef e As KeyPressEventArgs) Handles uctTabelleNummer.ValueKeyPress
        ' Only the digits 0 to 9 pass. Every other typed character, including control characters,
        ' is marked handled.
        Select Case e.KeyChar
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9" 'nur Zahlen
            Case Else
                e.Handled = True
        End Select
    End Sub

End Class
