' Drives an address search grid that returns the chosen address ID to whoever opened it, through
' intAusWahl, and lets the user filter, edit, create, export and print addresses. Selection
' arrives by button, double-click or Enter. All three routes end in bbiAuswahl_ItemClick, which
' stores the ID, shows the reminder and closes the form. The category list, activation and the
' new/edit dialogs all reload the grid through RefreshGrid. Full-text search only fills
' dtFullText, which RowStyle then reads to highlight rows. When ColorSQL is set, it also drives
' the temporary table and the green cells drawn in CustomDrawCell.
Imports System.Linq
Imports DevExpress.Office.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ValvaLia
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports MidetorNGgen
Imports LanviVo.C_Position
Imports JalviVia.C_PrintXtra
Imports ValvaLia.C_Focus

Partial Public Class F_Adr_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub gvAdresse_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles gvAdresse.FocusedRowChanged
        Dim dtRow As DataRow = gvAdresse.GetDataRow(gvAdresse.FocusedRowHandle)
        Dim Handle As Integer = gvAdresse.FocusedRowHandle

        Call EnableButtons(True)
    End Sub


    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub


    ''' <summary>
    ''' Only in single-select mode does a double-click count as a choice; with multi-select a
    ''' double-click does nothing here.
    ''' </summary>
    Private Sub gvQuasator_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAdresse.DoubleClick
        If bolMultiSelect = False Then
            bbiAuswahl.PerformClick()
        End If
    End Sub


    Private Sub bbiAuswahl_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        ' The check uses the selection count, but the ID is taken from the focused row, so the
        ' focused row decides the result.
        If gvAdresse.SelectedRowsCount <> 0 Then
            intAusWahl = CInt(gvAdresse.GetFocusedRowCellValue("ID"))

            Call C_Adr.ShowErinnerung(intAusWahl)

            Me.Close()
        Else
            LanviVo.C_MssgBox.Meldung("FE-GL-50", ucMssgBoxTyp.Stop)
        End If
    End Sub


    ''' <summary>
    ''' Row changes are refused whenever bbiClose is disabled, which pins the grid to its current
    ''' row while the form is in that state.
    ''' </summary>
    Private Sub gvAdresse_BeforeLeaveRow(ByVal sender As Object, ByVal e As RowAllowEventArgs) Handles gvAdresse.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_Adr_Suchen_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim tableNames As String = ""

        ' Reloading on activation happens only when the MDI helper reports a change for this
        ' form's name, so otherwise the current rows and focus survive switching windows.
        If c_mdi.MDICloseWithChange(Me.Name, tableNames) = True Then
            Call RefreshGrid(tableNames)
        End If
    End Sub
    Private Sub F_Adr_Suchen_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Filter and find text are cleared before SaveFormDX runs, so whatever it stores for
        ' gcAdresse is taken without them.
        gvAdresse.ClearColumnsFilter()
        gvAdresse.FindFilterText = ""

        'Position des Formulars speichern
        Call SaveFormDX(Me, {gcAdresse})
    End Sub

    ''' <summary>
    ''' One handler serves all seven export buttons; the clicked item is passed on so c_grid.Export
    ''' can tell the formats apart.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiexportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        Call c_grid.Export(gcAdresse, gvAdresse, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Call DruckPreview(gcAdresse, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    Private Sub F_Adr_Suchen_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim i As Integer = 0

        ' The find text is applied before the ID lookup, so LocateByDisplayText only searches rows
        ' that pass the filter.
        If strSearchParameter <> "" Then
            gvAdresse.FindFilterText = strSearchParameter
        End If

        ' Row 0 is the fallback; Integer.MinValue is the grid's invalid row handle. For example,
        ' if IdAdr is found at handle 5, row 5 is scrolled to the top and focused; if it is not
        ' found, row 0 is used.
        If (IdAdr <> 0) Then
            Dim newRowHandle As Integer = gvAdresse.LocateByDisplayText(0, gvAdresse.Columns("ID"), IdAdr)

            If (newRowHandle <> Integer.MinValue) Then
                i = newRowHandle
            End If
        End If

        If gvAdresse.DataRowCount > 0 Then
            gvAdresse.Focus()
            gvAdresse.TopRowIndex = i
            gvAdresse.FocusedRowHandle = i
            gcAdresse.Focus()
            gvAdresse.Focus()

            SetFocus(Me, gvAdresse)

        End If
    End Sub
    Private Sub bbiFullTextSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiFullTextSearch.ItemClick
        If Not LanviVo.C_SharedData.isFullTextInstalled Then
            LanviVo.C_MssgBox.Meldung("FE-GL-19", ucMssgBoxTyp.Stop)
            Exit Sub
        End If

        Dim FullTextParameter As String = ""
        Dim InputF As New F_InputBox

        ' Run fills FullTextParameter from the input box. A cancel or an empty entry leaves
        ' dtFullText, and so the current highlighting, unchanged.
        Dim bolInputOk As Boolean = InputF.Run("", Me.bbiFullTextSearch.Caption, FullTextParameter, "")

        Call InputF.Dispose()

        If bolInputOk = False Then Exit Sub

        If FullTextParameter = "" Then Exit Sub

        Dim blnTmpADR As Boolean = False
        Try
        ' The temporary #tmpADR table is filled from ColorSQL and exists only while the SQLAdr
        ' query runs, because the Finally block drops it again.
        If ColorSQL <> "" Then
            Call C_Data.ExecuteSQL("CREATE TABLE #tmpADR (ID_ADR int PRIMARY KEY)")
            blnTmpADR = True
            Call C_Data.ExecuteSQL("INSERT INTO  #tmpADR (ID_ADR)  " + ColorSQL)
        End If

        Dim strFullText As String = C_Gen.SQLAdr("", strFromSuche, strWhereSuche, FullTextParameter)

        dtFullText = C_Data.Table(strFullText)

        Finally
        ' This drop is paired with the CREATE above, so the table is only dropped when it was
        ' created, also when the insert or the query fails.
        If blnTmpADR Then
            Call C_Data.ExecuteSQL("DROP TABLE #tmpADR ")
        End If
        End Try

        ' No rows are reloaded; RefreshData makes the grid restyle, so RowStyle picks up the new
        ' dtFullText.
        Call gvAdresse.RefreshData()
    End Sub

    ''' <summary>
    ''' Each check or uncheck of a category reloads the grid with an empty table-name argument.
    ''' </summary>
    Private Sub clbcKategorie_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles clbcKategorie.ItemCheck
        Call RefreshGrid("")
        Call EnableButtons(True)
    End Sub

    Private Sub gcAdresse_Click(sender As Object, e As EventArgs) Handles gcAdresse.Click

    End Sub

    Private Sub gcAdresse_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles gcAdresse.ProcessGridKey
        ' Only data rows have non-negative handles, so Enter on a group row or with no focused row
        ' does not select.
        If e.KeyCode = Keys.Enter AndAlso gvAdresse.FocusedRowHandle >= 0 Then
            bbiAuswahl.PerformClick()
        End If
    End Sub

    Private Sub gvAdresse_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gvAdresse.RowStyle
        ' A row is highlighted when its ID appears in the first column of dtFullText. With result
        ' IDs 3 and 7, the row with ID 7 gets the salmon-to-seashell colours and all other rows
        ' get an empty back colour.
        If dtFullText IsNot Nothing AndAlso e.RowHandle >= 0 Then
            Dim IdAdr As Integer = gvAdresse.GetDataRow(e.RowHandle)("ID")
            Dim bolDel As Boolean = True

            For i As Integer = dtFullText.Rows.Count - 1 To 0 Step -1

                If dtFullText.Rows(i).Item(0) = IdAdr Then
                    bolDel = False
                End If

            Next

            If bolDel Then
                e.Appearance.BackColor = Color.Empty
            Else
                e.Appearance.BackColor = Color.Salmon
                e.Appearance.BackColor2 = Color.SeaShell
            End If
        End If
    End Sub

    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim node As String = ""

        ' Only the first checked category counts. If its Tag is X, rights are checked on node
        ' ADR_X; with nothing checked the node is the empty string.
        For i As Integer = 0 To clbcKategorie.Items.Count - 1
            If clbcKategorie.Items(i).CheckState = CheckState.Checked Then

                node = CType(clbcKategorie.Items(i).Value, MyList).Tag
                Exit For

            End If
        Next

        Dim bolRightReadOnly As Boolean = C_Rights.IsNodeReadOnly(IIf((node = ""), "", "ADR_" & node))
        ' Read-only access stops here with a message, so RunModal is only reached with
        ' bolRightReadOnly False.
        If bolRightReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Stop)
            Exit Sub
        End If

        ' idAdr starts at 0 for a new address and is what RefreshGrid receives after the dialog
        ' reports success.
        Dim idAdr As Integer = 0

        Dim FAdr As F_Adresse = New F_Adresse

        Dim blResult As Boolean = FAdr.RunModal(idAdr, bolRightReadOnly, node)

        Call FAdr.Dispose()

        If blResult Then
            RefreshGrid(idAdr)
        End If
    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' The edit uses the same node and rights rule as bbiNeu, but passes the focused row's ID
        ' and needs a focused data row.
        If gvAdresse.FocusedRowHandle >= 0 Then
            Dim node As String = ""

            For i As Integer = 0 To clbcKategorie.Items.Count - 1
                If clbcKategorie.Items(i).CheckState = CheckState.Checked Then
                    node = CType(clbcKategorie.Items(i).Value, MyList).Tag
                    Exit For
                End If
            Next
            Dim IdAdr As Integer
            Dim bolRightReadOnly As Boolean
            Dim blResult As Boolean

            IdAdr = gvAdresse.GetDataRow(gvAdresse.FocusedRowHandle).Item("ID").ToString
            bolRightReadOnly = C_Rights.IsNodeReadOnly(IIf((node = ""), "", "ADR_" & node))
            If bolRightReadOnly Then
                LanviVo.C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Stop)
                Exit Sub
            End If

            Dim FAdr As F_Adresse = New F_Adresse

            blResult = FAdr.RunModal(IdAdr, bolRightReadOnly, node)

            FAdr.Dispose()

            If blResult Then
                RefreshGrid(IdAdr)
            End If
        End If
    End Sub

    Private Sub bbiAbbrechenWizz_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechenWizz.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAktualisieren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAktualisieren.ItemClick
        Call RefreshGrid("")

        ' The status text is cleared only on this manual refresh, not on the other reloads.
        bsiStatusText.Caption = ""

    End Sub

    ''' <summary>
    ''' Closing with intAusWahl 0 is what distinguishes "no address" from a real selection.
    ''' </summary>
    Private Sub bbiAuswahlOhne_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuswahlOhne.ItemClick
        intAusWahl = 0
        Me.Close()
    End Sub

    Private Sub gvAdresse_RowCountChanged(sender As Object, e As EventArgs) Handles gvAdresse.RowCountChanged
        ' When the row count changes while a data row is focused, the focus handler is rerun so
        ' the buttons are enabled again.
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            gvAdresse_FocusedRowChanged(gvAdresse, Nothing)
        End If
    End Sub

    Private Sub gvAdresse_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvAdresse.CustomDrawCell
        'Color für Wiedervorlage in Erinnerung setzen
        If ColorSQL <> "" Then
            ' The COLOR column is checked for each cell drawn, so every cell of a flagged row is
            ' painted light green, and only while ColorSQL is set.
            If gvAdresse.GetRowCellValue(e.RowHandle, "COLOR") = True Then
                CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo).Appearance.BackColor = Color.LightGreen
            End If
        End If
    End Sub
End Class
