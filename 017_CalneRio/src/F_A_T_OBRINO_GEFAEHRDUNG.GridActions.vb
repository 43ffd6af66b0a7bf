' Runs an editor for T_OBRINO_GEFAEHRDUNG rows: a grid lists them with their linked
' T_OBRINO_MASSNAHMEN entry, and the edit controls in gcMain mirror whichever row has focus. New
' and edit mode are told apart by bbiNeu.Tag ("NEW" or empty), which Save, UniqueValue and
' UniqueID all read, so New or Edit must run before Save. Save validates, writes the row, clears
' STANDART on the other rows when this one is checked, then calls RefreshGrid to reload and
' refocus it. Refocusing fills the controls again through gvGrid_FocusedRowChanged, and the button
' state set by EnableButtons decides whether the user may leave a row.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports JalviVia
Imports LanreTo
Imports DorlaVex
Imports Microsoft.Data.SqlClient

Partial Public Class F_A_T_OBRINO_GEFAEHRDUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pSelID is the ID to refocus after the reload; 0 means no row is sought.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        Dim KeyValue As Integer
        ' The LEFT JOIN keeps hazards without a measure; their T_OBRINO_MASSNAHMEN columns come
        ' back as DBNull.
        Dim sSQL As String = " SELECT T_OBRINO_GEFAEHRDUNG.ID  ,T_OBRINO_GEFAEHRDUNG.NUMMER  ,T_OBRINO_GEFAEHRDUNG.KURZ  ,T_OBRINO_GEFAEHRDUNG.LANG  ,T_OBRINO_GEFAEHRDUNG.ID_T_OBRINO_MASSNAHMEN, T_OBRINO_MASSNAHMEN.KURZ T_OBRINO_MASSNAHMEN_KURZ, T_OBRINO_MASSNAHMEN.LANG T_OBRINO_MASSNAHMEN_LANG  ,T_OBRINO_GEFAEHRDUNG.LDNR  ,T_OBRINO_GEFAEHRDUNG.STANDART  ,T_OBRINO_GEFAEHRDUNG.UNZULASSIG  FROM T_OBRINO_GEFAEHRDUNG   LEFT JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = T_OBRINO_GEFAEHRDUNG.ID_T_OBRINO_MASSNAHMEN    ORDER BY T_OBRINO_GEFAEHRDUNG.ID "
        gcData.DataSource = C_Data.Table(sSQL)
        With gvData
            ' Captions are taken from the edit controls. Any field not listed, such as
            ' ID_T_OBRINO_MASSNAHMEN and T_OBRINO_MASSNAHMEN_LANG, is hidden.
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
                    Case "T_OBRINO_MASSNAHMEN_KURZ"
                        .Columns(i).Caption = uchMassnahmenart.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next i
        End With
        gvData.ClearGrouping()
        gcData.ForceInitialize()

        gvData.OptionsSelection.EnableAppearanceFocusedCell = False
        ' Comparing an Integer with Nothing compares it with 0, so pSelID 0 skips the search and
        ' the grid keeps its default focus.
        If pSelID <> Nothing Then
            ' KeyValue is still 0 here, so the search starts at the first row; it returns a row
            ' handle, or Integer.MinValue when no ID matches.
            KeyValue = gvData.LocateByDisplayText(KeyValue, gvData.Columns("ID"), pSelID)
            If KeyValue <> Integer.MinValue Then
                gvData.FocusedRowHandle = KeyValue
                ' Called directly so the controls are filled even if setting the handle raised no
                ' FocusedRowChanged.
                gvGrid_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID is unlocked only by New, so every reload locks it again.
        ucnTabelleID.ValueLock = True
    End Sub

    Private Sub gvGrid_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
        Dim CurrentRow As DataRow
        ' A negative handle means a group row or no row at all; that is why the columns are read
        ' only in the Else branch.
        CurrentRow = gvData.GetDataRow(gvData.FocusedRowHandle)
        If gvData.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        Else
            ucnTabelleID.Value = CurrentRow("ID").ToString
            uctTabelleNummer.Value = CurrentRow("NUMMER").ToString
            uctTabelleKurz.Value = CurrentRow("KURZ").ToString
            uctTabelleLang.Value = CurrentRow("LANG").ToString
            ucnTabelleLDNR.Value = CurrentRow("LDNR").ToString
            uccTabelleUnzulassig.ValueChecked = CurrentRow("UNZULASSIG")
            uccTabelleStandart.ValueChecked = CurrentRow("STANDART")
            ' For a hazard without a measure the joined columns are DBNull, and ToString turns
            ' them into empty strings.
            uchMassnahmenart.ValueFill(CurrentRow("ID_T_OBRINO_MASSNAHMEN").ToString, CurrentRow("T_OBRINO_MASSNAHMEN_KURZ").ToString, CurrentRow("T_OBRINO_MASSNAHMEN_LANG").ToString)
        End If
        CurrentRow = Nothing
        ' Runs on both branches, so the buttons return to browse state even when the controls were
        ' cleared.
        EnableButtons(True)
    End Sub

    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim SelectSQL As String
        EnableButtons(False)
        ' "NEW" is the mode flag that Save, UniqueValue and UniqueID test.
        bbiNeu.Tag = "NEW"
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        'New ID
        SelectSQL = " SELECT  CASE WHEN  MAX(T_OBRINO_GEFAEHRDUNG.ID) IS NULL THEN 1 ELSE MAX(T_OBRINO_GEFAEHRDUNG.ID)+1 END AS NEW_ID  FROM T_OBRINO_GEFAEHRDUNG "
        ' Proposes MAX(ID)+1, or 1 for an empty table; with IDs 1, 2 and 7 it proposes 8. The user
        ' may overwrite it, and UniqueID checks the value on save.
        ucnTabelleID.Value = C_Data.Table(SelectSQL).Rows(0)("NEW_ID")
        ucnTabelleID.ValueLock = False
        ucnTabelleID.Focus()

    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' An empty tag means edit mode; the ID stays locked, so Save keys its update on the
        ' focused row's ID.
        bbiNeu.Tag = ""
        uctTabelleNummer.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim InsertedId As Integer
        ' If a required control is empty nothing else runs and the form stays in edit mode.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            ' True means another row already has the same KURZ, measure and UNZULASSIG.
            If UniqueValue() Then
                C_MssgBox.Meldung("FE-SD-01{" & uchMassnahmenart.ValueCaption & "," & uctTabelleKurz.ValueCaption & "}")
                uctTabelleKurz.Focus()
                Return
            End If
            If UniqueID() Then
                C_MssgBox.Meldung("FE-GL-03")
                ucnTabelleID.Focus()
                Return
            End If
            If bbiNeu.Tag = "NEW" Then
                ' The INSERT only creates the row; ExecuteFormatSQL below then writes every mapped
                ' column for that ID.
                C_Data.ExecuteSQL("INSERT INTO T_OBRINO_GEFAEHRDUNG (ID,KURZ,LANG,ID_T_OBRINO_MASSNAHMEN,UNZULASSIG) VALUES (@ID,@KURZ,@LANG,@ID_T_OBRINO_MASSNAHMEN,@UNZULASSIG) ",
                              C_Data.ParBindInt32("ID", ucnTabelleID.Value),
                              C_Data.ParBindNVarCh("KURZ", uctTabelleKurz.ValueMaxLenght, uctTabelleKurz.Value),
                              C_Data.ParBindNVarCh("LANG", uctTabelleLang.ValueMaxLenght, uctTabelleLang.Value),
                              C_Data.ParBindInt32("ID_T_OBRINO_MASSNAHMEN", uchMassnahmenart.ValueID),
                              C_Data.ParBindBit("UNZULASSIG", uccTabelleUnzulassig.ValueChecked)
                              )
                InsertedId = ucnTabelleID.Value
            Else
                ' The key comes from the focused grid row and is implicitly converted from String
                ' to Integer.
                InsertedId = gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
            End If


            ' Writes each listed control into its column for the row whose ID is InsertedId; in
            ' New mode the INSERT above ensures that row exists.
            LanviVo.C_Layout.ExecuteFormatSQL("T_OBRINO_GEFAEHRDUNG",
                                      "ID",
                                      InsertedId,
                                      {{"ID", ucnTabelleID},
                                      {"NUMMER", uctTabelleNummer},
                                      {"KURZ", uctTabelleKurz},
                                      {"LANG", uctTabelleLang},
                                      {"LDNR", ucnTabelleLDNR},
                                      {"ID_T_OBRINO_MASSNAHMEN", uchMassnahmenart},
                                      {"STANDART", uccTabelleStandart},
                                      {"UNZULASSIG", uccTabelleUnzulassig}}
                                     )

            If uccTabelleStandart.ValueChecked Then
                ' Runs after the write so the saved row keeps its flag; saving ID 4 with STANDART
                ' checked while ID 2 had it leaves only ID 4 flagged.
                C_Data.ExecuteSQL("UPDATE T_OBRINO_GEFAEHRDUNG SET STANDART = 0 WHERE ID <> " & InsertedId)
            End If

            EnableButtons(True)
            'gridRefresh
            RefreshGrid(InsertedId)
            isChange = True
        End If
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim DeletedId As Integer

        DeletedId = gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
        If Delete(DeletedId) Then
            isChange = True
            ' Removes the row only from the bound DataTable; the database delete was already done
            ' by Delete.
            gvData.GetFocusedDataRow().Delete()
            ' Lets the grid move focus to a neighbouring row before that row's ID is read for the
            ' refresh.
            Application.DoEvents()
            'refresh grid
            Dim myRow As DataRow
            myRow = gvData.GetDataRow(gvData.FocusedRowHandle)
            If gvData.FocusedRowHandle < 0 Then
                ' With no row left, 0 makes RefreshGrid skip the search.
                DeletedId = 0
            Else
                DeletedId = myRow("ID").ToString
            End If
            myRow = Nothing
            RefreshGrid(DeletedId)
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' IDs may hold several comma-separated values; each one is deleted in its own transaction.
    ''' </summary>
    Private Function Delete(IDs As String) As Boolean
        Dim StringList() As String
        Dim bRet As Boolean = True


        If bRet Then
            ' A No answer returns False, and the caller leaves the grid untouched.
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.MsgboxYesNo) = MsgBoxResult.Yes Then
                StringList = Split(IDs, ",")
                For item As Integer = 0 To UBound(StringList)
                Next item

                'Delete kontrolle
                If bRet Then
                    For item As Integer = 0 To UBound(StringList)


                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("DELETE FROM T_OBRINO_GEFAEHRDUNG WHERE ID=@ID",
                                              C_Data.ParBindInt32("ID", "0" & StringList(item)))
                            bRet = True
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}")
                            ' Rolls back only this ID's transaction; IDs deleted in earlier passes
                            ' stay committed.
                            C_Data.Rollback()
                            Delete = False
                        End Try
                    Next item
                End If
            Else
                'Delete No
                bRet = False
            End If
        End If
        Return bRet
    End Function

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        ' Reloads the controls from the focused row and drops the unsaved input; after New this is
        ' the row focused before New, or cleared controls if none was.
        gvGrid_FocusedRowChanged(Nothing, Nothing)
        ucnTabelleID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub gv_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvData.BeforeLeaveRow
        ' Focus may leave the current row only while bbiClose is enabled, which ties grid
        ' navigation to the state set by EnableButtons.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button is taken as unsaved editing.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' If Save failed validation it stays enabled, so the close is cancelled and
                    ' the user can correct the input.
                    If bbiSpeichern.Enabled Then e.Cancel = True
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
        ' Runs on every closing attempt, including ones cancelled above.
        C_Position.SaveFormDX(Me, gcData)
    End Sub

    Private Function UniqueValue() As Boolean
        Dim bRet As Boolean = False
        Dim CheckEdit As String
        Dim pcID As String
        ' With an empty KURZ or no focused row no check runs and False is returned; this also
        ' applies to New on an empty grid.
        If uctTabelleKurz.Value = "" Or gvData.FocusedRowHandle < 0 Then Return bRet
        If bbiNeu.Tag = "NEW" Then
            CheckEdit = ""
        Else
            pcID = gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
            ' In edit mode the row being edited is excluded so it does not clash with itself.
            CheckEdit = " AND TBL.ID <> " & pcID
        End If

        ' The count converts to Boolean, 0 to False and any other count to True. A measure left
        ' empty is matched with IS NULL, and single quotes in KURZ are doubled for the SQL
        ' literal.
        bRet = C_Data.Table("SELECT COUNT(TBL.KURZ) AS POCET " &
                            " FROM T_OBRINO_GEFAEHRDUNG " &
                            " TBL WHERE TBL.KURZ ='" & Replace(uctTabelleKurz.Value, "'", "''") & "' AND TBL.ID_T_OBRINO_MASSNAHMEN " _
                            & If(uchMassnahmenart.ValueID = "", " IS NULL", " =" & uchMassnahmenart.ValueID) _
                            & " AND TBL.UNZULASSIG = " & If(uccTabelleUnzulassig.ValueChecked, 1, 0) & CheckEdit).Rows(0)("POCET")

        Return bRet
    End Function

    Private Function UniqueID() As Boolean
        Dim bRet As Boolean = False
        Dim CheckEdit As String
        Dim pcID As String
        ' Same early exit as UniqueValue: an empty ID or no focused row returns False.
        If ucnTabelleID.Value = "" Or gvData.FocusedRowHandle < 0 Then Return bRet
        If bbiNeu.Tag = "NEW" Then
            CheckEdit = ""
        Else
            pcID = gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
            CheckEdit = " AND TBL.ID <> " & pcID
        End If

        ' True when another row already has this ID; in edit mode the focused row is excluded.
        bRet = C_Data.Table("SELECT COUNT(TBL.ID) AS POCET " &
                            " FROM T_OBRINO_GEFAEHRDUNG TBL " &
                            " WHERE TBL.ID =" & ucnTabelleID.Value & CheckEdit).Rows(0)("POCET")

        Return bRet
    End Function

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        ' One handler serves every export button; the clicked item is passed on to C_grid.Export.
        C_grid.Export(gcData, gvData, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcData, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The caption button of the export group opens the export popup menu at the mouse
        ' position.
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvAbfuhrStatus_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvData.DoubleClick
        ' Editing by double-click works only while the edit button is both enabled and visible.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            'got to GridView the control click originated from
            Dim View As GridView = DirectCast(sender, GridView)
            'Get the mouse pointer info based on the screen location.
            Dim pt As Point = View.GridControl.PointToClient(MousePosition)
            'Get information about the point on which the mouse is pointed.
            Dim info As GridHitInfo = View.CalcHitInfo(pt)
            'If the mouse is pointed on the row, then...
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvAbfuhrStatus_RowCountChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gvData.RowCountChanged

        ' sender is typed Object, so these calls are late-bound; the controls are filled only when
        ' the focused handle maps to a data row.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvGrid_FocusedRowChanged(gvData, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Lets only the digits 0 to 9 through; every other key, including control characters such as
    ''' Backspace, is swallowed.
    ''' </summary>
    Private Sub uctNummer_ValueKeyPress(ByRef e As System.Windows.Forms.KeyPressEventArgs) Handles uctTabelleNummer.ValueKeyPress
        Select Case e.KeyChar
            Case "0" To "9"

            Case Else
                e.Handled = True
        End Select
    End Sub

End Class
