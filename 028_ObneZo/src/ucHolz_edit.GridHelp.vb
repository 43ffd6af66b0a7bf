' Runs the editing page for a grid of wood lines. EnableButtons switches the toolbar and grid
' between browse and edit mode. ShowingEditor and KeyDown limit editing to the unit price and to
' lookups on rows whose ID_RECH_HOLZ_ABSCHLAG is empty. The MWST and ME lookups write the chosen
' value into the row, and a unit choice also recomputes MENGE and PREIS from the linked HAB
' records. The contract-price, series-change and Abschlag actions run the same sequence: a dialog,
' then C_Rech.SaveCol with IdRechKopf, bolGrouping and NumberOfGroups, then RefreshGrid and
' bolChange = True.
Imports System.ComponentModel
Imports DevExpress.Skins
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports DorlaVex
Imports CalneRio
Imports JaldeRio
Imports WfpLocCore
Imports ValvaLia
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class ucHolz_edit
    Inherits BaseWizzardPage

#Region "Buttons"
    ''' <summary>
    ''' Value True means browse mode and False means edit mode. For example, Value = False makes the
    ''' grid editable and enables Save, Cancel and clear-prices. It disables Edit, contract prices,
    ''' series change, Abschlag, export, print, next and close.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)
        gvMain.OptionsBehavior.Editable = Not Value
        bbiBearbeiten.Enabled = Not bolReadOnly And Value And gvMain.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiVertrag.Enabled = bbiBearbeiten.Enabled
        bbiPreiseLoschen.Enabled = Not Value
        bbiSerienAnderung.Enabled = Not bolReadOnly And Value
        ' Abschlag needs bolZUABSCHLAGE, browse mode and a focused data row. Group rows have
        ' negative handles, so the FocusedRowHandle check excludes them.
        bbiAbschlag.Enabled = bolZUABSCHLAGE AndAlso Value <> False AndAlso Not gvMain.FocusedRowHandle < 0
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value
        bbiAusdruck.Enabled = Value
        bbiWeiter.Enabled = Value
        bbiClose.Enabled = Value

        ' InEditMode follows the Save button, so it always ends up equal to Not Value.
        InEditMode = bbiSpeichern.Enabled
    End Sub

    ''' <summary>
    ''' Negative handles (group rows) are cancelled first, so the cell reads below only touch data
    ''' rows. Only PREIS_EINH can be edited, and only when the row's ID_RECH_HOLZ_ABSCHLAG is empty.
    ''' </summary>
    Private Sub gvMain_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvMain.ShowingEditor
        If gvMain.FocusedRowHandle < 0 Then
            e.Cancel = True
            Exit Sub
        End If

        Select Case gvMain.FocusedColumn.FieldName
            Case "PREIS_EINH"
                e.Cancel = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID_RECH_HOLZ_ABSCHLAG").ToString <> ""
            Case Else
                e.Cancel = True
        End Select

    End Sub

    ''' <summary>
    ''' On Enter, the grid advances to the next row, skipping rows with an ID_RECH_HOLZ_ABSCHLAG. If
    ''' it reaches the last row, or the last row is itself skipped, focus goes to Save instead.
    ''' Example: Enter on row 3 with value 5, row 4 skipped, row 5 price 0, so row 5 gets 5.
    ''' </summary>
    Private Sub riPreisEinh_QueryProcessKey(sender As Object, e As QueryProcessKeyEventArgs)
        If e.KeyData = Keys.Enter Then
            If gvMain.IsLastRow Then
                C_Focus.SetFocus(Me, bbiSpeichern)
            Else
                Do
                    gvMain.MoveNext()
                    If Not gvMain.GetFocusedRowCellValue("ID_RECH_HOLZ_ABSCHLAG").ToString = "" Then
                        If gvMain.IsLastRow Then
                            C_Focus.SetFocus(Me, bbiSpeichern)
                            Exit Sub
                        End If
                    Else
                        Exit Do
                    End If
                Loop
                ' The entered value is carried over only when the new row's focused cell is empty
                ' or zero, so existing prices are kept.
                If CType(sender, CalcEdit).Value.ToString <> "" Then
                    If gvMain.GetRowCellValue(gvMain.FocusedRowHandle, gvMain.FocusedColumn).ToString = "" OrElse gvMain.GetRowCellValue(gvMain.FocusedRowHandle, gvMain.FocusedColumn) = 0 Then
                        gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.FocusedColumn, CType(sender, CalcEdit).Value)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The flag is set before Close, so it already holds when the host form's closing handlers run.
    ''' </summary>
    Private Sub bbiWeiter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWeiter.ItemClick
        bolWeiter = True
        CType(Me.Parent, XtraForm).Close()
    End Sub

    ''' <summary>
    ''' In browse mode, a double click inside a row acts like the Edit button, with the mouse
    ''' position converted to grid coordinates. In edit mode, a double click on MWST or ME opens
    ''' that column's lookup.
    ''' </summary>
    Private Sub gvMain_DoubleClick(sender As Object, e As EventArgs) Handles gvMain.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim View As GridView = CType(sender, GridView)
            Dim PT As Point = View.GridControl.PointToClient(Control.MousePosition)
            Dim info As GridHitInfo = View.CalcHitInfo(PT)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
            Exit Sub
        End If

        If bbiSpeichern.Enabled = False Then Exit Sub

        Dim mea As DXMouseEventArgs = TryCast(e, DXMouseEventArgs)
        Dim hi As GridHitInfo = gvMain.CalcHitInfo(mea.Location)
        If hi.InRow OrElse hi.InRowCell Then
            If hi.Column Is Nothing Then Exit Sub
            Select Case hi.Column.FieldName
                Case "MWST"
                    Me.GridHelp_MWST(hi.RowHandle)
                Case "ME"
                    Me.GridHelp_ME(hi.RowHandle)
                Case Else
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Strings 927 and 928 become the Yes and No captions. Yes calls SetVertragPreise with (False,
    ''' True), No calls it with (True, True), and any other answer leaves without saving or
    ''' refreshing.
    ''' </summary>
    Private Sub bbiVertrag_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVertrag.ItemClick
        Dim text As Collection = C_Loc.LoadColString(2, "927,928", "")
        C_MssgBox.textYes = text.Item("927")
        C_MssgBox.textNo = text.Item("928")

        Select Case C_MssgBox.Meldung("SI-GL-21", ucMssgBoxTyp.MssgBoxYesNo, "", "")
            Case MsgBoxResult.Yes
                C_Rech.SetVertragPreise(Me.Parent, IdRechKopf, False, True)
            Case MsgBoxResult.No
                C_Rech.SetVertragPreise(Me.Parent, IdRechKopf, True, True)
            Case Else
                Exit Sub
        End Select

        C_Rech.SaveCol(IdRechKopf, bolGrouping, NumberOfGroups)
        RefreshGrid()
        bolChange = True
    End Sub

#End Region

    ''' <summary>
    ''' Loads the localized captions and builds the custom action menu when the page loads.
    ''' </summary>
    Private Sub ucHolz_edit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        C_Loc.LoadFormStrings(Me, True)
        Dim cFA As New C_FormAction(Me)
        cFA.InitCustomActionMenu()
    End Sub

    Private Sub gvMain_KeyDown(sender As Object, e As KeyEventArgs) Handles gvMain.KeyDown
        ' Pressing Ctrl alone opens the same lookups as a double click. It works only in edit
        ' mode, when not read-only, on a data row with a focused column.
        If gvMain.FocusedRowHandle < 0 Or gvMain.FocusedColumn Is Nothing Or bolReadOnly Or Not bbiSpeichern.Enabled Or e.KeyCode <> Keys.ControlKey Then Exit Sub
        If gvMain.GetFocusedRowCellValue("ID_RECH_HOLZ_ABSCHLAG").ToString <> "" Then Exit Sub
        Select Case gvMain.FocusedColumn.FieldName
            Case "MWST"
                Me.GridHelp_MWST(gvMain.FocusedRowHandle)
            Case "ME"
                Me.GridHelp_ME(gvMain.FocusedRowHandle)
            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' Preselects the ID of the row's current short code among the allowed VAT rates, then shows
    ''' all allowed rates ordered by LDNR. WertID is read again after a confirmed lookup to fetch
    ''' the KURZ that is written into the focused column.
    ''' </summary>
    Private Sub GridHelp_MWST(ByVal rHandle As Integer)
        Dim WertID As String = ""
        Dim sqlText As Object

        ' Apostrophes in the short code are doubled so the value stays one SQL string literal.
        sqlText = "SELECT ID FROM T_MWST WHERE ISNULL(UNZULASSIG,0)=0 AND KURZ = '" & Replace(Convert.ToString(gvMain.GetRowCellValue(rHandle, "MWST")), "'", "''") & "'"
        Dim result As DataTable = C_Data.Table(sqlText)
        If result.Rows.Count > 0 Then
            WertID = result.Rows(0).Item("ID").ToString
        End If
        result = Nothing

        sqlText = "SELECT ID,KURZ,LANG FROM T_MWST WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY LDNR"
        If C_Position.GridHelp(Me.ParentForm, "", WertID, sqlText) Then
            result = C_Data.Table("SELECT KURZ FROM T_MWST WHERE ID = " & WertID)

            gvMain.SetRowCellValue(rHandle, gvMain.FocusedColumn, result.Rows(0).Item("KURZ").ToString)
            gvMain.RefreshRow(rHandle)
            result = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Each alME entry holds the unit ID at index 0, the summed HAB column at index 1 and the
    ''' displayed text at index 2. One SELECT is built per entry and joined with UNION ALL. Example:
    ''' IDs 4 and 7 give "SELECT ID,KURZ,LANG FROM (… WHERE ID = 4 UNION ALL … WHERE ID = 7) A".
    ''' </summary>
    Private Sub GridHelp_ME(ByVal rHandle As Integer)
        Dim WertID As String = ""
        Dim sqlText As String = ""

        For i = 0 To alME.Count - 1
            sqlText = sqlText & IIf(sqlText = "", "", " UNION ALL ") & "SELECT ID,KURZ,LANG FROM T_ME WHERE ID = " & alME.Item(i)(0)
            ' The entry whose text matches the current ME cell becomes the preselected ID in the
            ' lookup.
            If gvMain.GetRowCellValue(rHandle, "ME").ToString = alME.Item(i)(2) Then
                WertID = alME.Item(i)(0)
            End If
        Next
        sqlText = "SELECT ID,KURZ,LANG FROM (" & sqlText & ") A"
        If C_Position.GridHelp(Me.ParentForm, "", WertID, sqlText) Then
            For i = 0 To alME.Count - 1
                If WertID = alME.Item(i)(0).ToString Then
                    ' The chosen entry's text is written, and its index is passed to RefreshME to
                    ' recompute quantity and price.
                    gvMain.SetRowCellValue(rHandle, gvMain.FocusedColumn, alME.Item(i)(2).ToString)
                    RefreshME(i)
                    gvMain.RefreshRow(rHandle)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Sums the HAB column named by the entry over all HAB records linked to the focused line
    ''' through RECH_HOLZ_HAB. When that column is MENGE, the sum is also limited to records with
    ''' this unit.
    ''' </summary>
    Private Sub RefreshME(ByVal ID_alME As Integer)
        Dim sqlText As String = "SELECT SUM(HAB." & alME.Item(ID_alME)(1) & ")" & " FROM HAB" &
                      " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID" &
                      " WHERE RECH_HOLZ_HAB.ID_RECH_HOLZ = " & gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID")
        If alME.Item(ID_alME)(1) = "MENGE" Then
            sqlText += " AND HAB.ID_T_ME = " & alME.Item(ID_alME)(0)
        End If

        Dim wert As String
        ' The sum is formatted to three decimals. An empty result is stored as DBNull rather than
        ' an empty string.
        wert = c_format.to_string(C_Data.Table(sqlText).Rows(0).Item(0), "0.000")
        gvMain.SetRowCellValue(gvMain.FocusedRowHandle, (gvMain.Columns("MENGE")), IIf(wert = "", DBNull.Value, wert))

        Dim preis = ""
        ' PREIS is MENGE times PREIS_EINH to two decimals, but only when both values are numeric.
        ' Example: 12.5 × 8 gives MENGE "12.500" and PREIS "100.00".
        If IsNumeric(wert) = True And IsNumeric(gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "PREIS_EINH")) = True Then
            preis = c_format.to_string(CDbl(wert) * CDbl(gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "PREIS_EINH")), "0.00")
        End If
        gvMain.SetRowCellValue(gvMain.FocusedRowHandle, (gvMain.Columns("PREIS")), IIf(preis = "", DBNull.Value, preis))
    End Sub

    ''' <summary>
    ''' Sets PREIS_EINH and PREIS to 0 on every row whose ID_RECH_HOLZ_ABSCHLAG is empty. Rows with
    ''' an ID_RECH_HOLZ_ABSCHLAG keep their amounts.
    ''' </summary>
    Private Sub bbiPreiseLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPreiseLoschen.ItemClick
        Dim LastRowHandle As Integer = gvMain.DataRowCount - 1
        ' Data row handles run from 0 to DataRowCount - 1, so this covers the filtered rows,
        ' including those in collapsed groups.
        For rHandle As Integer = 0 To LastRowHandle
            If gvMain.GetRowCellValue(rHandle, "ID_RECH_HOLZ_ABSCHLAG").ToString = "" Then
                gvMain.SetRowCellValue(rHandle, gvMain.Columns("PREIS_EINH"), 0)
                gvMain.SetRowCellValue(rHandle, gvMain.Columns("PREIS"), 0)
                gvMain.RefreshRow(rHandle)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Needs at least one selected row. The selected line IDs are joined as "101, 107" for the
    ''' change dialog.
    ''' </summary>
    Private Sub bbiSerienAnderung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSerienAnderung.ItemClick
        If gvMain.SelectedRowsCount = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.MssgBoxOk, "", "")
            Exit Sub
        End If
        Dim row_handle As Integer
        Dim [handles]() As Integer = gvMain.GetSelectedRows()

        Dim allID As String = ""
        For i As Integer = [handles].GetLowerBound(0) To [handles].GetUpperBound(0)
            row_handle = [handles](i)
            If gvMain.GetRowCellValue(row_handle, "ID_RECH_HOLZ_ABSCHLAG").ToString = "" Then
                allID = allID & IIf(allID = "", "", ", ") & gvMain.GetRowCellValue(row_handle, "ID")
            Else
                ' One row with an ID_RECH_HOLZ_ABSCHLAG in the selection cancels the whole series
                ' change before the dialog opens.
                C_MssgBox.ucMssgBox("Zu.-Abschlag-Zeile kann in Serienanderung nicht geändert werden.$", ucMssgBoxTyp.MssgBoxOk, "", "")
                Exit Sub
            End If
        Next

        Dim ofHolzEdit_Anderung As New F_HolzEdit_Anderung
        If ofHolzEdit_Anderung.Run("RECH", allID) Then
            C_Rech.SaveCol(IdRechKopf, bolGrouping, NumberOfGroups)
            RefreshGrid()
            bolChange = True
            ' After the refresh, row 0 is unselected and the earlier handles are selected again.
            ' This restores the selection by row position.
            gvMain.UnselectRow(0)
            For i As Integer = [handles].GetLowerBound(0) To [handles].GetUpperBound(0)
                gvMain.SelectRow([handles](i))
            Next
        End If
        ' The dialog is disposed whether it was confirmed or not.
        ofHolzEdit_Anderung.Dispose()
    End Sub

    ''' <summary>
    ''' A normal row opens the dialog with its own ID. A row with an ID_RECH_HOLZ_ABSCHLAG is first
    ''' traced to its head ID, then to the highest ID_RECH_HOLZ linked to that head in this invoice.
    ''' </summary>
    Private Sub bbiAbschlag_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbschlag.ItemClick
        Dim IdHolzAb As Integer
        If gvMain.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.MssgBoxOk, "", "")
            Exit Sub
        End If
        If gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID_RECH_HOLZ_ABSCHLAG").ToString = "" Then
            IdHolzAb = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID")
        Else
            Dim IdAbKopf As Integer = CInt(C_Data.Table("SELECT ID_RECH_HOLZ_ABSCHLAG_KOPF FROM RECH_HOLZ_ABSCHLAG WHERE ID = " & gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID_RECH_HOLZ_ABSCHLAG")).Rows(0).Item(0))
            Dim result As DataTable = C_Data.Table("SELECT MAX(ID_RECH_HOLZ) FROM RECH_HOLZ_HAB WHERE ID_RECH_KOPF = " & IdRechKopf & " AND ID_RECH_HOLZ_ABSCHLAG_KOPF = " & IdAbKopf)
            ' MAX returns NULL when no line is linked, so the action ends silently.
            If result.Rows(0).Item(0).ToString = "" Then Exit Sub
            IdHolzAb = result.Rows(0).Item(0)
            result = Nothing
        End If

        Dim ofRechAbschlag As New F_Rech_Abschlag
        If ofRechAbschlag.Run(IdHolzAb, bolReadOnly) Then
            ' HAB data is saved before the collection, so SaveCol and RefreshGrid see the amounts
            ' from the dialog.
            C_Rech.SaveHAB_RECH_DATA(IdRechKopf)
            C_Rech.SaveCol(IdRechKopf, bolGrouping, NumberOfGroups)
            RefreshGrid()
            bolChange = True

        End If
        ofRechAbschlag.Dispose()
    End Sub

    ''' <summary>
    ''' Rows with an ID_RECH_HOLZ_ABSCHLAG are painted in the skin's ReadOnly color, matching
    ''' ShowingEditor, which blocks their editing.
    ''' </summary>
    Private Sub gvMain_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell
        If e.RowHandle >= 0 Then
            If gvMain.GetRowCellValue(e.RowHandle, "ID_RECH_HOLZ_ABSCHLAG").ToString <> "" Then
                CType(e.Cell, GridCellInfo).Appearance.BackColor = CommonSkins.GetSkin(gcMain.LookAndFeel.ActiveLookAndFeel).Colors.GetColor("ReadOnly")
            End If
        End If
    End Sub

    ''' <summary>
    ''' PerformClick runs the Save handler synchronously. The flag is therefore set only for that
    ''' save and reset right after it.
    ''' </summary>
    Private Sub ucHolz_edit_OnGoNextStepWizard() Handles Me.OnGoNextStepWizard
        bolGoNextStepWizard = True
        bbiSpeichern.PerformClick()
        bolGoNextStepWizard = False
    End Sub

    ''' <summary>
    ''' One handler serves all seven export items, and c_grid.Export receives the clicked item along
    ''' with the grid and its main view.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcMain, gcMain.MainView, e.Item)
    End Sub

    ''' <summary>
    ''' Opens a print preview of gcMain, titled with the page's Text.
    ''' </summary>
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcMain, Me.Text & "      ", 1)
    End Sub

End Class
