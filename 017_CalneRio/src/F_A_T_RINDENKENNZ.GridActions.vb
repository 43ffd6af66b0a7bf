' Runs a maintenance form for table T_RINDENKENNZ, where a grid lists the rows and a set of edit
' controls shows the focused row. Focusing a row copies its fields into the editors. The ribbon
' buttons switch between browse and edit mode through EnableButtons. Saving either inserts through
' a stored procedure or updates through ExecuteFormatSQL, then reloads the grid and focuses the
' saved row again. bbiNeu.Tag holds "NEW" during an insert, and the save path and both uniqueness
' checks read it to tell inserts from updates. The enabled state of bbiSpeichern and bbiClose
' serves as the edit-mode flag for the leave-row and closing handlers.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports DorlaVex.C_Data

Partial Public Class F_A_T_RINDENKENNZ
    Inherits RibbonForm

    '------------------------------------------------------------------------------------------------------------------------------------------

#Region "RefreshGrid"
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub RefreshGrid(pSelID As Integer)
        ' Each reload replaces the whole data source, so the focus is lost and must be restored
        ' further down from pSelID.
        gcRindenkennz.DataSource = Table("wfp_T_RINDENKENNZ_SEL")

        ' Grid headers take the caption of the matching edit control, so the grid and the editors
        ' use the same labels. Any column not listed here is hidden, so a new column returned by
        ' the procedure stays invisible until a case is added for it.
        With gvRindenkennz
            For ii As Integer = 0 To .Columns.Count - 1
                With .Columns(ii)
                    Select Case .FieldName
                        Case "ID"
                            .Caption = ucnID.ValueCaption
                        Case "NUMMER"
                            .Caption = ucnNummer.ValueCaption
                        Case "KURZ"
                            .Caption = uctKurz.ValueCaption
                        Case "LANG"
                            .Caption = uctLang.ValueCaption
                        Case "CALCULATION"
                            .Caption = uccCalculation.ValueCaption
                        Case "RINDE_PROZENT"
                            .Caption = uccRindeProzent.ValueCaption
                        Case "LDNR"
                            .Caption = ucnLDNR.ValueCaption
                        Case "STANDART"
                            .Caption = uccStandart.ValueCaption
                        Case "UNZULASSIG"
                            .Caption = uccUnzulassig.ValueCaption
                        Case Else
                            .Visible = False
                    End Select
                End With
            Next
        End With

        ' Grouping is cleared so the search from handle 0 below runs over plain data rows rather
        ' than group rows.
        gvRindenkennz.ClearGrouping()
        gcRindenkennz.ForceInitialize()
        gvRindenkennz.OptionsSelection.EnableAppearanceFocusedCell = False

        ' A pSelID of 0 means there is nothing to reselect. Otherwise the row whose ID shows as
        ' that text is searched, so after saving ID 7 the row displaying "7" gets focus.
        ' Integer.MinValue is the handle the grid returns when nothing matches.
        If pSelID <> 0 Then
            Dim ii As Integer = gvRindenkennz.LocateByDisplayText(0, gvRindenkennz.Columns("ID"), CStr(pSelID))
            If ii <> Integer.MinValue Then
                gvRindenkennz.FocusedRowHandle = ii
                ' The handler is called directly so the editors are refilled from the found row
                ' even when the focused handle did not change and the event does not fire.
                gvRindenkennz_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ' The ID is locked after every reload; only bbiNeu unlocks it, so an existing key is never
        ' edited.
        ucnID.ValueLock = True

    End Sub
#End Region

#Region "gvRindenkennz_Events"
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub gvRindenkennz_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvRindenkennz.FocusedRowChanged
        ' For a negative handle there is no data row, so ClsRow is read only in the Else branch.
        Dim ClsRow = gvRindenkennz.GetDataRow(gvRindenkennz.FocusedRowHandle)

        If gvRindenkennz.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            uccCalculation.ValueChecked = False
            uccRindeProzent.ValueChecked = False
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
        Else
            ' Text fields go through ToString, so a database null becomes empty text; the check
            ' boxes take the column value directly.
            ucnID.Value = ClsRow("ID").ToString
            ucnNummer.Value = ClsRow("NUMMER").ToString
            uctKurz.Value = ClsRow("KURZ").ToString
            uctLang.Value = ClsRow("LANG").ToString
            uccCalculation.ValueChecked = ClsRow("CALCULATION")
            uccRindeProzent.ValueChecked = ClsRow("RINDE_PROZENT")
            ucnLDNR.Value = ClsRow("LDNR").ToString
            uccUnzulassig.ValueChecked = ClsRow("UNZULASSIG")
            uccStandart.ValueChecked = ClsRow("STANDART")
        End If
        ClsRow = Nothing

        ' Every change of focus puts the form back into browse mode.
        EnableButtons(True)

    End Sub
#End Region

#Region "NavigatorEvents"
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' Switches to edit mode and marks this as an insert, so the save and uniqueness checks do
        ' not exclude the focused row.
        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        ' Proposes the highest existing ID plus one, or 1 on an empty table; with a maximum of 12
        ' the proposal is 13.
        Dim lcSelect As String = " SELECT " +
                                  " CASE WHEN  MAX(T_RINDENKENNZ.ID) IS NULL THEN 1 ELSE MAX(T_RINDENKENNZ.ID)+1 END AS NEW_ID " +
                                  " FROM T_RINDENKENNZ "

        ucnID.Value = Table(lcSelect).Rows(0)("NEW_ID")
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        uccCalculation.ValueChecked = False
        uccRindeProzent.ValueChecked = False
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ' The ID is unlocked so the proposal can be overwritten; ucnID_ValueChanged then checks it
        ' for duplicates.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' Clearing the tag sends the save down the update path; the ID stays locked.
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' The required-field check over gcMain runs first, so nothing touches the database if it
        ' fails.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) <> True Then Exit Sub
        ' The uniqueness checks are repeated here because the warnings raised while typing do not
        ' stop the user.
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05")
            uctKurz.Focus()
            Exit Sub
        End If
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03")
            ucnID.Focus()
            Exit Sub
        End If
        Dim lnGridIndex As Integer
        If bbiNeu.Tag = "NEW" Then
            ' --- INSERT ---------------------------------------------------------------------------------------------------------------------
            Dim ls_sql As String

            ls_sql = "wfp_T_RINDENKENNZ_INS"
            ' Check boxes are sent as "1" or "0" into decimal parameters of precision 1. An empty
            ' LDNR is passed as Nothing rather than as empty text.
            Dim parameter() As SqlParameter = {
                ParBindInt32("ID", ucnID.Value),
                ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value),
                ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value),
                ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value),
                ParBindDec("CALCULATION", 1, 0, CType(IIf(uccCalculation.ValueChecked, 1, 0), String)),
                ParBindDec("RINDE_PROZENT", 1, 0, CType(IIf(uccRindeProzent.ValueChecked, 1, 0), String)),
                ParBindDec("LDNR", 10, 0, CType(IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value), String)),
                ParBindDec("STANDART", 1, 0, CType(IIf(uccStandart.ValueChecked, 1, 0), String)),
                ParBindDec("UNZULASSIG", 1, 0, CType(IIf(uccUnzulassig.ValueChecked, 1, 0), String))}

            Table(ls_sql, parameter)
            ' The new ID is kept so RefreshGrid can focus the inserted row.
            lnGridIndex = ucnID.Value

        Else
            ' --- UPDATE ---------------------------------------------------------------------------------------------------------------------
            Dim Row As DataRow = gvRindenkennz.GetDataRow(gvRindenkennz.FocusedRowHandle)
            ' The key comes from the grid row as it was before editing and becomes the WHERE value
            ' for ExecuteFormatSQL. The pairs map column names to controls, except KURZ, which
            ' passes its text value.
            lnGridIndex = Row("ID").ToString
            Dim lcKey As String = CStr(lnGridIndex)

            LanviVo.C_Layout.ExecuteFormatSQL("T_RINDENKENNZ", "ID", lcKey,
                                      {{"ID", ucnID},
                                       {"NUMMER", ucnNummer},
                                       {"KURZ", uctKurz.Value},
                                       {"LANG", uctLang},
                                       {"CALCULATION", uccCalculation},
                                       {"RINDE_PROZENT", uccRindeProzent},
                                       {"LDNR", ucnLDNR},
                                       {"STANDART", uccStandart},
                                       {"UNZULASSIG", uccUnzulassig}})
            lnGridIndex = CInt(lcKey)

            ' On the update path, saving a row as standard clears the STANDART flag on every other
            ' row.
            If uccStandart.ValueChecked Then
                ExecuteSQL("UPDATE T_RINDENKENNZ SET STANDART = 0 WHERE ID <> " + CStr(lnGridIndex))
            End If
        End If

        EnableButtons(True)
        bbiNeu.Tag = ""
        ' Leaves edit mode and reloads the grid, so the editors show the stored values of the
        ' saved row.
        RefreshGrid(lnGridIndex)

    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The ID is read before deletion because the row is gone afterwards.
        Dim Row As DataRow = gvRindenkennz.GetDataRow(gvRindenkennz.FocusedRowHandle)
        Dim lnSelID As Integer = Row("ID").ToString

        ' C_Delete.T_RINDENKENNZ decides on and performs the deletion, and the local grid row is
        ' removed only when it returns True.
        If C_Delete.T_RINDENKENNZ(CStr(lnSelID)) Then
            gvRindenkennz.GetFocusedDataRow.Delete()
            ' DoEvents lets the grid process the removal so the focus moves to a neighbouring row
            ' before it is read.
            System.Windows.Forms.Application.DoEvents()

            Row = gvRindenkennz.GetDataRow(gvRindenkennz.FocusedRowHandle)
            ' With no rows left, 0 is passed so RefreshGrid reselects nothing.
            If gvRindenkennz.FocusedRowHandle < 0 Then
                lnSelID = 0
            Else
                lnSelID = Row("ID").ToString
            End If

            Row = Nothing
            RefreshGrid(lnSelID)
            EnableButtons(True)
        End If

    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Refills the editors from the focused row, dropping typed values. The ID is relocked here
        ' because the handler does not lock it after bbiNeu unlocked it.
        gvRindenkennz_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub
#End Region

#Region "F_A_T_RINDENKENNZ_FormEvents"
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub gvRindenkennz_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) _
                                             Handles gvRindenkennz.BeforeLeaveRow
        ' A disabled Close button means an edit is in progress, and moving to another row is then
        ' refused so the editors stay tied to the row being edited.
        If bbiClose.Enabled Then
            e.Allow = True
        Else
            e.Allow = False
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub F_A_T_RINDENKENNZ_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button means unsaved edits. On Yes the form stays open if the save did
        ' not complete, which shows as Save still being enabled. On No the edit is discarded, and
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

        ' The grid layout is stored on every close that goes through.
        C_Position.SaveFormDX(Me, {gcRindenkennz})
    End Sub
#End Region

#Region "Functions"
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Function UniqueKurz() As Boolean
        ' Returns True when another row already uses the entered KURZ.
        Dim lbValueExist As Boolean = False

        ' The check is skipped when KURZ is empty or no row is focused, so on an empty grid it
        ' always returns False.
        If uctKurz.Value <> "" _
            And gvRindenkennz.FocusedRowHandle >= 0 Then

            Dim lcPK As String
            ' In edit mode the row being edited is excluded, so saving it with an unchanged KURZ
            ' does not count itself.
            If bbiNeu.Tag = "NEW" Then
                lcPK = ""
            Else
                Dim Row As DataRow
                Row = gvRindenkennz.GetDataRow(gvRindenkennz.FocusedRowHandle)
                lcPK = " AND T_RINDENKENNZ.ID <> " + Row("ID").ToString
            End If

            ' Duplicates are counted only among rows with the same UNZULASSIG flag, so "AB" on one
            ' row with the flag and one without it does not collide. Quotes are doubled for the
            ' SQL literal, and any count above zero converts to True.
            lbValueExist = Table("SELECT COUNT(T_RINDENKENNZ.KURZ) AS POCET " +
                                 " FROM T_RINDENKENNZ " +
                                 " WHERE T_RINDENKENNZ.KURZ ='" + Replace(uctKurz.Value, "'", "''") + "'" +
                                 " AND T_RINDENKENNZ.UNZULASSIG = " + CType(IIf(uccUnzulassig.ValueChecked, 1, 0), String) + lcPK).Rows(0)("POCET")

        End If
        Return lbValueExist

    End Function
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uctKurz_ValueChanged() Handles uctKurz.ValueChanged

        ' Warns while typing and moves the focus back, but does not undo the value.
        If UniqueKurz() = True Then
            C_MssgBox.Meldung("FE-GL-05")
            uctKurz.Focus()
        End If

    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Function UniqueID() As Boolean
        ' Same scheme as UniqueKurz, applied to the ID with no UNZULASSIG condition.
        Dim lbValueExist As Boolean = False

        If ucnID.Value <> "" _
            And gvRindenkennz.FocusedRowHandle >= 0 Then

            Dim lcPK As String
            If bbiNeu.Tag = "NEW" Then
                lcPK = ""
            Else
                Dim Row As DataRow
                Row = gvRindenkennz.GetDataRow(gvRindenkennz.FocusedRowHandle)
                lcPK = " AND T_RINDENKENNZ.ID <> " + Row("ID").ToString
            End If

            ' The entered ID is compared numerically with the stored IDs, minus the edited row
            ' when updating.
            lbValueExist = Table("SELECT COUNT(T_RINDENKENNZ.ID) AS POCET " +
                                 " FROM T_RINDENKENNZ " +
                                 " WHERE T_RINDENKENNZ.ID =" + ucnID.Value + lcPK).Rows(0)("POCET")

        End If
        Return lbValueExist

    End Function
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        ' Warns as soon as the ID changes, including when bbiNeu sets the proposed ID.
        If UniqueID() = True Then
            C_MssgBox.Meldung("FE-GL-03")
            ucnID.Focus()
        End If
    End Sub

#End Region

    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToRTF.ItemClick,
            bbiExportToPDF.ItemClick,
            bbiExportToText.ItemClick,
            bbiExportToMHT.ItemClick,
            bbiExportToHTML.ItemClick,
            bbiExportToXLSX.ItemClick,
            bbiExportToXLS.ItemClick
        ' A single handler serves all export buttons and passes the clicked item on to
        ' c_grid.Export.
        c_grid.Export(gcRindenkennz, gvRindenkennz, e.Item)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Prints the grid as shown, using the form caption as its title.
        C_PrintXtra.DruckPreview(gcRindenkennz, Me.Text, 1)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export menu at the mouse position when the group's caption button is clicked.
        pmExport.ShowPopup(MousePosition)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub gvRindenkennz_DoubleClick(sender As Object, e As EventArgs) Handles gvRindenkennz.DoubleClick

        ' A double click starts editing only when the edit button is enabled and visible and the
        ' click hit a data row rather than a header or empty space.
        Dim Enabled As Boolean = bbiBearbeiten.Enabled
        Dim Visibility As Integer = bbiBearbeiten.Visibility

        If Enabled And Visibility = BarItemVisibility.Always Then
            Dim lnGridView As GridView
            lnGridView = CType(sender, GridView)
            Dim lnPointClient As Point = lnGridView.GridControl.PointToClient(MousePosition)
            If lnGridView.CalcHitInfo(lnPointClient).InRow Then
                bbiBearbeiten.PerformClick()
            End If

        End If

    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------------

    Private Sub gvRindenkennz_RowCountChanged(sender As Object, e As EventArgs) Handles gvRindenkennz.RowCountChanged

        ' sender is late-bound here. When rows are added or removed and a data row is focused, the
        ' editors are refreshed from it.
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            gvRindenkennz_FocusedRowChanged(gvRindenkennz, Nothing)
        End If

    End Sub

End Class
