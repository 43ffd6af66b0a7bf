' Drives a wizard page whose grid edits the positions of a wood offer, where rows with an
' ID_ANGEBOT_HOLZ_ABSCHLAG value are surcharge rows and every other row is a regular position.
' Surcharge rows are shaded, get no editor, and are skipped by the pickers, the price clearing and
' the serial change. On regular rows only PREIS_EINH can be typed into; MWST and ME are filled
' from pickers opened by double-click or the Ctrl key, and choosing a unit recalculates MENGE and
' PREIS. Contract prices, surcharges and serial changes all end the same way: C_Angebot.SaveCol,
' RefreshGrid, then bolChange = True.
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports GalleZa
Imports GalleZa.BasicMath
Imports ZenroRa
Imports MidetorLocCore
Imports DorlaVex
Imports DevExpress.Utils
Imports ZenroRa.C_Map_Component
Imports JalviVia

Partial Public Class ucAngebotHolz_edit
    Inherits BaseWizzardPage

    ''' <summary>
    ''' Handles with a negative value (group or new-item rows) never get an editor, and any column
    ''' other than PREIS_EINH is blocked as well. DBNull.ToString gives "", so an empty
    ''' ID_ANGEBOT_HOLZ_ABSCHLAG marks a regular row.
    ''' </summary>
    Private Sub gvMain_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles gvMain.ShowingEditor
        If gvMain.FocusedRowHandle < 0 Then
            e.Cancel = True
            Exit Sub
        End If

        Select Case gvMain.FocusedColumn.FieldName
            Case "PREIS_EINH"
                e.Cancel = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID_ANGEBOT_HOLZ_ABSCHLAG").ToString <> ""
            Case Else
                e.Cancel = True
        End Select
    End Sub
    ''' <summary>
    ''' Enter (KeyData 13) moves down past surcharge rows until it reaches a regular row or the last
    ''' row. Reaching the last row sends focus to the save button, even when that row is a regular
    ''' one.
    ''' </summary>
    Private Sub riPreisEinh_QueryProcessKey(sender As Object, e As QueryProcessKeyEventArgs)
        If e.KeyData = 13 Then
            If gvMain.IsLastRow Then
                C_Focus.SetFocus(Me, bbiSpeichern)
            Else
                Do
                    gvMain.MoveNext()
                Loop While Not gvMain.GetFocusedRowCellValue("ID_ANGEBOT_HOLZ_ABSCHLAG").ToString = "" And Not gvMain.IsLastRow
                If gvMain.IsLastRow Then
                    C_Focus.SetFocus(Me, bbiSpeichern)
                    Exit Sub
                End If

                ' The typed value is copied down only into an empty or zero cell. For example,
                ' after 12.5 is entered, a next row holding 0 becomes 12.5, while a next row
                ' holding 8 stays 8.
                If Not DirectCast(sender, CalcEdit).Value.ToString = "" AndAlso (gvMain.GetRowCellValue(gvMain.FocusedRowHandle, gvMain.FocusedColumn).ToString = "" OrElse gvMain.GetRowCellValue(gvMain.FocusedRowHandle, gvMain.FocusedColumn) = 0) Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.FocusedColumn, DirectCast(sender, CalcEdit).Value)
                    Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The CType cast requires the page to sit directly on an XtraForm; any other parent makes the
    ''' cast throw before the form is closed.
    ''' </summary>
    Private Sub bbiWeiter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWeiter.ItemClick
        bolWeiter = True
        CType(Me.Parent, DevExpress.XtraEditors.XtraForm).Close()
    End Sub
    ''' <summary>
    ''' When the edit button is enabled and visible, a double-click on a row acts as that button.
    ''' Otherwise, if saving is allowed, a double-click on the MWST or ME cell of a regular row
    ''' opens the matching picker.
    ''' </summary>
    Private Sub gvMain_DoubleClick(sender As Object, e As EventArgs) Handles gvMain.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim view As GridView = CType(sender, GridView)
            Dim pnt As Point = view.GridControl.PointToClient(Control.MousePosition)
            Dim info As GridHitInfo = view.CalcHitInfo(pnt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        Else
            If bbiSpeichern.Enabled Then
                Dim e1 As DXMouseEventArgs = TryCast(e, DXMouseEventArgs)
                Dim info As GridHitInfo
                info = gvMain.CalcHitInfo(e1.Location)
                If info.InRow OrElse info.InRowCell Then
                    ' Convert.ToString turns both Nothing and DBNull into "", so this test does
                    ' not throw on a missing value.
                    If Not info.Column Is Nothing AndAlso Convert.ToString(gvMain.GetRowCellValue(info.RowHandle, "ID_ANGEBOT_HOLZ_ABSCHLAG")) = "" Then
                        Select Case info.Column.FieldName
                            Case "MWST"
                                GridHelp_MWST(info.RowHandle)
                            Case "ME"
                                GridHelp_ME()
                        End Select

                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' The two localized strings 927 and 928 relabel the message box's Yes and No buttons. Yes
    ''' calls SetVertragPreise with False, No calls it with True, and any other answer leaves
    ''' without saving or refreshing.
    ''' </summary>
    Private Sub bbiVertrag_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVertrag.ItemClick
        Dim alText As Collection
        alText = C_Loc.LoadColString(2, "927,928", "")
        C_MssgBox.textYes = alText.Item("927")
        C_MssgBox.textNo = alText.Item("928")

        Select Case C_MssgBox.Meldung("SI-GL-21", ucMssgBoxTyp.OkCancel, "", "")
            Case MsgBoxResult.Yes
                C_Angebot.SetVertragPreise(Me.Parent, IdAngebotKopf, False)
            Case MsgBoxResult.No
                C_Angebot.SetVertragPreise(Me.Parent, IdAngebotKopf, True)
            Case Else
                Exit Sub
        End Select

        C_Angebot.SaveCol(IdAngebotKopf, bolGrouping, NumberOfGroups)
        RefreshGrid()

        bolChange = True
    End Sub
    Private Sub ucHolz_edit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        C_Loc.LoadFormStrings(Me)
    End Sub
    ''' <summary>
    ''' The Or operators evaluate every condition, and any one of them cancels the key handling. A
    ''' press of the Ctrl key alone then opens the picker for the focused MWST or ME cell of a
    ''' regular row.
    ''' </summary>
    Private Sub gvMain_KeyDown(sender As Object, e As KeyEventArgs) Handles gvMain.KeyDown
        If gvMain.FocusedRowHandle < 0 Or gvMain.FocusedColumn Is Nothing Or bolReadOnly = True Or Not bbiSpeichern.Enabled Then Exit Sub

        'Strg-Taste
        If e.KeyCode = Keys.ControlKey Then
            If gvMain.GetFocusedRowCellValue("ID_ANGEBOT_HOLZ_ABSCHLAG").ToString = "" Then

                Select Case gvMain.FocusedColumn.FieldName
                    Case "MWST"
                        GridHelp_MWST(gvMain.FocusedRowHandle)
                    Case "ME"
                        GridHelp_ME()
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' The first query finds the ID of the current MWST short text among allowed rows (UNZULASSIG
    ''' null or 0) so the picker can preselect it. Single quotes are doubled before the text goes
    ''' into the SQL literal.
    ''' </summary>
    Private Sub GridHelp_MWST(pHandle As Integer)
        Dim strKey As String = "", strSql As String = ""

        strSql = "SELECT ID FROM T_MWST WHERE ISNULL(UNZULASSIG,0)=0 AND KURZ = '" & Replace(Convert.ToString(gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "MWST")), "'", "''") & "'"
        Dim tbModel As DataTable = C_Data.Table(strSql)
        If tbModel.Rows.Count > 0 Then
            strKey = tbModel.Rows(0).Item("ID").ToString
        End If
        tbModel = Nothing

        strSql = "SELECT ID,KURZ,LANG FROM T_MWST WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY LDNR"

        ' After a True result the code reads strKey as the chosen ID and writes that row's KURZ
        ' into the focused column, not the ID.
        If C_Position.GridHelp(ParentForm, "", strKey, strSql) = True Then
            Dim tb As DataTable = C_Data.Table("SELECT KURZ FROM T_MWST WHERE ID = " & strKey)
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.FocusedColumn, tb.Rows(0).Item("KURZ").ToString)
            gvMain.RefreshRow(gvMain.FocusedRowHandle)

            tb = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Each alME entry gives an ID in item 0, a HAB column name in item 1 and the ME display text
    ''' in item 2. With IDs 3 and 7, the picker query becomes SELECT ID,KURZ,LANG FROM (SELECT …
    ''' WHERE ID = 3 UNION ALL SELECT … WHERE ID = 7) A.
    ''' </summary>
    Private Sub GridHelp_ME()
        Dim strKey As String = "", strSql As String = ""
        For i As Integer = 0 To alME.Count - 1
            strSql = strSql & IIf(strSql = "", "", " UNION ALL ") & "SELECT ID,KURZ,LANG FROM T_ME WHERE ID = " & alME.Item(i)(0)
            ' The entry whose display text equals the row's current ME becomes the preselected
            ' key.
            If gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ME").ToString = alME.Item(i)(2) Then
                strKey = alME.Item(i)(0)
            End If
        Next

        strSql = "SELECT ID,KURZ,LANG FROM (" & strSql & ") A"

        If C_Position.GridHelp(ParentForm, "", strKey, strSql) = True Then
            ' The chosen ID is mapped back to its alME index, so RefreshME receives the index and
            ' not the ID.
            For i As Integer = 0 To alME.Count - 1
                If strKey = alME.Item(i)(0).ToString Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.FocusedColumn, alME.Item(i)(2).ToString)
                    RefreshME(i)

                    gvMain.RefreshRow(gvMain.FocusedRowHandle)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Sums the HAB column named by item 1 over every HAB row linked to the focused position
    ''' through ANGEBOT_HOLZ_HAB. An aggregate without GROUP BY always returns one row, so Rows(0)
    ''' exists even when no rows are linked.
    ''' </summary>
    Private Sub RefreshME(pId_alME As Integer)
        Dim strSql As String

        strSql = "SELECT SUM(HAB." & alME.Item(pId_alME)(1) & ")" &
            " FROM HAB" &
            " INNER JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_HAB = HAB.ID" &
            " WHERE ANGEBOT_HOLZ_HAB.ID_ANGEBOT_HOLZ = " & gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID")

        Dim strMenge As String
        ' MENGE is stored per HAB row in that row's own unit, so only HAB rows whose ID_T_ME is
        ' the chosen unit are added.
        If alME.Item(pId_alME)(1) = "MENGE" Then
            strSql = strSql & " AND HAB.ID_T_ME = " & alME.Item(pId_alME)(0)
        End If
        strMenge = c_format.to_string(C_Data.Table(strSql).Rows(0).Item(0), "0.000")

        ' MENGE is formatted to three decimals, and an empty result clears the cell to DBNull.
        gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.Columns("MENGE"), IIf(strMenge = "", DBNull.Value, strMenge))

        Dim strPreise As String = ""
        ' PREIS is MENGE times PREIS_EINH to two decimals; for example, 12.345 × 10 gives 123.45.
        ' It is cleared to DBNull when either value is not numeric.
        If IsNumeric(strMenge) And IsNumeric(gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "PREIS_EINH")) Then
            strPreise = c_format.to_string(CDbl(strMenge) * CDbl(gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "PREIS_EINH")), "0.00")
        End If

        gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.Columns("PREIS"), IIf(strPreise = "", DBNull.Value, strPreise))
    End Sub
    ''' <summary>
    ''' Sets both PREIS_EINH and PREIS to 0 on regular rows only. It neither calls SaveCol nor sets
    ''' bolChange.
    ''' </summary>
    Private Sub bbiPreiseLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPreiseLoschen.ItemClick
        For rowHandle As Integer = 0 To gvMain.DataRowCount - 1
            ' Data row handles run from 0 to DataRowCount - 1, so group rows are skipped and rows
            ' in collapsed groups are included. Surcharge rows keep their prices.
            If gvMain.GetRowCellValue(rowHandle, "ID_ANGEBOT_HOLZ_ABSCHLAG").ToString = "" Then
                gvMain.SetRowCellValue(rowHandle, gvMain.Columns("PREIS_EINH"), 0)
                gvMain.SetRowCellValue(rowHandle, gvMain.Columns("PREIS"), 0)
                gvMain.RefreshRow(rowHandle)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Needs a focused row and opens F_Angebot_Abschlag with a position ID. For a regular row that
    ''' is the row's own ID.
    ''' </summary>
    Private Sub bbiAbschlag_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbschlag.ItemClick
        If gvMain.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Warning, "", "")
            Exit Sub
        End If

        Dim idAbschlag As Integer

        If gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID_ANGEBOT_HOLZ_ABSCHLAG").ToString = "" Then
            idAbschlag = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID")
        Else
            ' For a surcharge row, the position is found through its header: the highest
            ' ID_ANGEBOT_HOLZ of this offer head linked to that header. If MAX returns null the
            ' method leaves silently.
            Dim IdKopf As Integer = C_Data.Table("SELECT ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF FROM ANGEBOT_HOLZ_ABSCHLAG WHERE ID = " & gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID_ANGEBOT_HOLZ_ABSCHLAG")).Rows(0).Item(0)
            Dim tb As DataTable = C_Data.Table("SELECT MAX(ID_ANGEBOT_HOLZ) FROM ANGEBOT_HOLZ_HAB WHERE ID_ANGEBOT_KOPF = " & IdAngebotKopf & " AND ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF = " & IdKopf)
            If tb.Rows(0).Item(0).ToString = "" Then
                Exit Sub
            Else
                idAbschlag = tb.Rows(0).Item(0)
            End If
            tb = Nothing
        End If
        Dim f_Abschlag As New F_Angebot_Abschlag
        ' Saves and refreshes only when Run returns True, but the dialog is disposed in both
        ' cases.
        If f_Abschlag.Run(idAbschlag, bolReadOnly) Then
            C_Angebot.SaveCol(IdAngebotKopf, bolGrouping, NumberOfGroups)
            RefreshGrid()
            bolChange = True
        End If
        f_Abschlag.Dispose()
    End Sub
    ''' <summary>
    ''' Only data rows (handle 0 or higher) are checked. Surcharge rows get the active skin's
    ''' ReadOnly colour so they look locked, matching the blocked editor.
    ''' </summary>
    Private Sub gvMain_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell
        If e.RowHandle >= 0 Then
            If gvMain.GetRowCellValue(e.RowHandle, "ID_ANGEBOT_HOLZ_ABSCHLAG").ToString <> "" Then
                CType(e.Cell, GridCellInfo).Appearance.BackColor = DevExpress.Skins.CommonSkins.GetSkin(gcMain.LookAndFeel.ActiveLookAndFeel).Colors.GetColor("ReadOnly")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moving to the next wizard step goes through the save button's click, so it follows the same
    ''' path as a manual save.
    ''' </summary>
    Private Sub ucAngebotHolz_edit_OnGoNextStepWizard() Handles Me.OnGoNextStepWizard
        bbiSpeichern.PerformClick()
    End Sub
    ''' <summary>
    ''' Builds a comma list of the selected IDs, for example "5, 9, 12", for F_HolzEdit_Anderung. A
    ''' single selected surcharge row cancels the whole action after a warning.
    ''' </summary>
    Private Sub bbiSerienAnderung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSerienAnderung.ItemClick
        If gvMain.SelectedRowsCount = 0 Then
            C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Warning, "", "")
            Exit Sub
        End If

        Dim rowsHandles As Integer() = gvMain.GetSelectedRows()

        Dim strSql As String = ""

        For i As Integer = rowsHandles.GetLowerBound(0) To rowsHandles.GetUpperBound(0)
            If gvMain.GetRowCellValue(rowsHandles(i), "ID_ANGEBOT_HOLZ_ABSCHLAG").ToString = "" Then
                strSql &= If(strSql = "", "", ", ") & gvMain.GetRowCellValue(rowsHandles(i), "ID")
            Else
                C_MssgBox.ucMssgBox("Zu.-Abschlag-Zeile kann in Serienanderung nicht geändert werden.$", LanviVo.ucMssgBoxTyp.Warning, "", "")
                Exit Sub
            End If
        Next

        Dim f = New F_HolzEdit_Anderung

        If f.Run("ANGEBOT", strSql) Then
            C_Angebot.SaveCol(IdAngebotKopf, bolGrouping, NumberOfGroups)
            RefreshGrid()

            bolChange = True

            ' After the refresh, row 0 is unselected and the stored handles are selected again,
            ' which selects rows by their position in the refreshed grid.
            gvMain.UnselectRow(0)

            For i As Integer = rowsHandles.GetLowerBound(0) To rowsHandles.GetUpperBound(0)
                gvMain.SelectRow(rowsHandles(i))
            Next

        End If
        f.Dispose()
    End Sub
    ''' <summary>
    ''' Seven export buttons share this handler, which passes the clicked bar item along with the
    ''' grid and its main view.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(Me.gcMain, gcMain.MainView, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcMain, Me.Text & "      ", 1)
    End Sub
End Class
