' Shows a grid of ID_T_ERFASSUNGSART records with three checked lists (listHS, listME, listRinde)
' that show the linked T_HOLZSORTE, T_ME and T_RINDENKENNZ entries for the focused record. Moving
' the grid focus reloads the checks from the TSP_ERFASSART_* link tables. Editing starts with
' bbiBearbeiten, and bbiSpeichern writes all three lists back with one MERGE or DELETE per table.
' While editing, the grid blocks row changes, and closing the form asks whether to save or
' discard. The shared lastButton remembers which button started the edit so focus can return to it
' after saving.
Imports System.Drawing
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.LookAndFeel

Imports DevExpress.Utils.Svg
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.TextEditController
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DorlaVex
Imports LanviVo
Imports JalviVia
Imports ValvaLia


Partial Public Class F_A_TSP_ERFASSART_TABELEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Clears every check, then checks each list item whose ID appears in the link table for this
    ''' record. The caller already adds a leading "0", and the query adds another, so ID 15 becomes
    ''' "=0015" (numeric 15). An empty argument leaves the bare "=0", which matches only links
    ''' stored under ID 0.
    ''' </summary>
    Private Sub RefreshRinde(ID_T_ERFASSUNGSART As String)
        For I = 0 To Me.listRinde.ItemCount - 1
            Me.listRinde.SetItemChecked(I, False)
        Next
        Dim Rinde As DataTable = C_Data.Table("SELECT ID_T_RINDENKENNZ FROM TSP_ERFASSART_RINDENKZ WHERE ID_T_ERFASSUNGSART =0" + ID_T_ERFASSUNGSART)
        For R = 0 To Rinde.Rows.Count - 1
            For I = 0 To Me.listRinde.ItemCount - 1
                ' The Object-to-Object "=" is late-bound. Exit For stops at the first matching
                ' item, so each link row checks at most one item.
                If DirectCast(Me.listRinde.GetItem(I), DataRowView).Row("ID") = Rinde.Rows(R)("ID_T_RINDENKENNZ") Then
                    Me.listRinde.SetItemChecked(I, True)
                    Exit For
                End If
            Next

        Next
        Rinde = Nothing
    End Sub

    ''' <summary>
    ''' Works like RefreshRinde, but uses TSP_ERFASSART_HS and listHS.
    ''' </summary>
    Private Sub RefreshHS(ID_T_ERFASSUNGSART As String)
        For I = 0 To Me.listHS.ItemCount - 1
            Me.listHS.SetItemChecked(I, False)
        Next
        Dim HS As DataTable = C_Data.Table("SELECT ID_T_HOLZSORTE FROM TSP_ERFASSART_HS WHERE ID_T_ERFASSUNGSART =0" + ID_T_ERFASSUNGSART)
        For R = 0 To HS.Rows.Count - 1
            For I = 0 To Me.listHS.ItemCount - 1
                If DirectCast(Me.listHS.GetItem(I), DataRowView).Row("ID") = HS.Rows(R)("ID_T_HOLZSORTE") Then
                    Me.listHS.SetItemChecked(I, True)
                    Exit For
                End If
            Next

        Next
        HS = Nothing
    End Sub

    ''' <summary>
    ''' Works like RefreshRinde, but uses TSP_ERFASSART_ME and listME. The local variable is
    ''' bracketed because ME is a keyword.
    ''' </summary>
    Private Sub RefreshME(ID_T_ERFASSUNGSART As String)
        For I = 0 To Me.listME.ItemCount - 1
            Me.listME.SetItemChecked(I, False)
        Next
        Dim [ME] As DataTable = C_Data.Table("SELECT ID_T_ME FROM TSP_ERFASSART_ME WHERE ID_T_ERFASSUNGSART =0" + ID_T_ERFASSUNGSART)
        For R = 0 To [ME].Rows.Count - 1
            For I = 0 To Me.listME.ItemCount - 1
                If DirectCast(Me.listME.GetItem(I), DataRowView).Row("ID") = [ME].Rows(R)("ID_T_ME") Then
                    Me.listME.SetItemChecked(I, True)
                    Exit For
                End If
            Next

        Next
        [ME] = Nothing
    End Sub


    ''' <summary>
    ''' Fills the three lists only with rows whose UNZULASSIG is null or 0, ordered by LDNR. Each
    ''' list shows KURZ and reports ID as its item value. bbiSpeichern reads that ID back through
    ''' GetItemValue.
    ''' </summary>
    Private Sub ValueData()
        Dim SQLString = " KURZ + '          ' AS TEXT_VALUE "
        listHS.DataSource = C_Data.Table("SELECT ID,KURZ,LANG, " + SQLString + " FROM T_HOLZSORTE WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
        listME.DataSource = C_Data.Table("SELECT ID,KURZ,LANG, " + SQLString + " FROM T_ME WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
        listRinde.DataSource = C_Data.Table("SELECT ID,KURZ,LANG, " + SQLString + " FROM T_RINDENKENNZ WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
        listRinde.DisplayMember = "KURZ"
        listRinde.ValueMember = "ID"
        listHS.DisplayMember = "KURZ"
        listHS.ValueMember = "ID"
        listME.DisplayMember = "KURZ"
        listME.ValueMember = "ID"

    End Sub

    ''' <summary>
    ''' A negative FocusedRowHandle means no data row is focused, so the lists are reset through the
    ''' empty-ID path. Otherwise, the checks are reloaded for the focused record's ID.
    ''' </summary>
    Private Sub gvSorte_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvErfassart.FocusedRowChanged
        Dim row As DataRow = Me.gvErfassart.GetDataRow(Me.gvErfassart.FocusedRowHandle)
        If Me.gvErfassart.FocusedRowHandle < 0 Then
            RefreshHS("")
            RefreshME("")
            RefreshRinde("")
        Else
            RefreshME("0" + row("ID").ToString)
            RefreshHS("0" + row("ID").ToString)
            RefreshRinde("0" + row("ID").ToString)
        End If
        row = Nothing
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Editing needs a focused data row; without one, message FE-GL-01 is shown. lastButton is
    ''' stored so bbiSpeichern can return focus to this button afterwards.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        If Me.gvErfassart.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
        Else
            EnableButtons(False)
            lastButton = Me.bbiBearbeiten
        End If
    End Sub

    ''' <summary>
    ''' Needs a focused data row, which bbiBearbeiten ensures before editing starts. irow feeds
    ''' every statement below.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim irow As Integer = CInt(Me.gvErfassart.GetDataRow(Me.gvErfassart.FocusedRowHandle)("ID").ToString)
        Dim SQL0 = ""
        Dim SQL1 = ""
        ' Builds an inline source of checked pairs. For example, irow 12 with items 3 and 7
        ' checked gives "SELECT 12 ..., 3 ... UNION ALL SELECT 12 ..., 7 ...".
        For I = 0 To Me.listRinde.ItemCount - 1
            If Me.listRinde.GetItemChecked(I) Then
                SQL1 = SQL1 & IIf(SQL1 = "", "", " UNION ALL ") & " SELECT " & irow & " ID_T_ERFASSUNGSART ,  " & Me.listRinde.GetItemValue(I) & " ID_T_RINDENKENNZ  "
            End If
        Next
        ' With nothing checked, the MERGE would have an empty USING clause, so a plain DELETE
        ' removes every link for this record instead.
        If SQL1 = "" Then
            SQL0 = " DELETE FROM TSP_ERFASSART_RINDENKZ WHERE  ID_T_ERFASSUNGSART=0" & irow
        Else
            ' The CTE limits the MERGE target to this record's rows. Because of it, NOT MATCHED BY
            ' SOURCE deletes only unchecked links of this record, not the links of other records.
            ' Missing pairs are inserted and existing pairs are left unchanged.
            SQL0 = " WITH T AS ( SELECT  ID_T_ERFASSUNGSART , ID_T_RINDENKENNZ FROM TSP_ERFASSART_RINDENKZ WHERE ID_T_ERFASSUNGSART=0" & irow & " ) " &
                      " MERGE T AS target USING ( " & SQL1 & " ) AS Source  " &
                      " ON (target.ID_T_ERFASSUNGSART = Source.ID_T_ERFASSUNGSART AND target.ID_T_RINDENKENNZ = Source.ID_T_RINDENKENNZ ) " &
                          " WHEN NOT MATCHED BY target THEN " &
                              " INSERT (  ID_T_ERFASSUNGSART , ID_T_RINDENKENNZ ) VALUES (  ID_T_ERFASSUNGSART , ID_T_RINDENKENNZ  ) " &
                          " WHEN NOT MATCHED BY Source  THEN  " &
                              " DELETE; "
        End If
        ' Each of the three link tables is written by its own ExecuteSQL call, one after another.
        C_Data.ExecuteSQL(SQL0)
        SQL1 = ""
        ' Uses the same build-and-merge pattern for listHS and TSP_ERFASSART_HS.
        For I = 0 To Me.listHS.ItemCount - 1
            If Me.listHS.GetItemChecked(I) Then
                SQL1 = SQL1 & IIf(SQL1 = "", "", " UNION ALL ") & " SELECT " & irow & " ID_T_ERFASSUNGSART ,  " & Me.listHS.GetItemValue(I) & " ID_T_HOLZSORTE  "
            End If
        Next
        If SQL1 = "" Then
            SQL0 = " DELETE FROM TSP_ERFASSART_HS WHERE  ID_T_ERFASSUNGSART=0" & irow
        Else
            SQL0 = " WITH T AS ( SELECT  ID_T_ERFASSUNGSART , ID_T_HOLZSORTE FROM TSP_ERFASSART_HS WHERE ID_T_ERFASSUNGSART=0" & irow & " ) " &
                        " MERGE T AS target USING ( " & SQL1 & " ) AS Source  " &
                        " ON (target.ID_T_ERFASSUNGSART = Source.ID_T_ERFASSUNGSART AND target.ID_T_HOLZSORTE = Source.ID_T_HOLZSORTE ) " &
                            " WHEN NOT MATCHED BY target THEN " &
                                " INSERT (  ID_T_ERFASSUNGSART , ID_T_HOLZSORTE ) VALUES (  ID_T_ERFASSUNGSART , ID_T_HOLZSORTE  ) " &
                            " WHEN NOT MATCHED BY Source  THEN  " &
                                " DELETE; "

        End If
        C_Data.ExecuteSQL(SQL0)
        SQL1 = ""
        ' Uses the same build-and-merge pattern for listME and TSP_ERFASSART_ME.
        For I = 0 To Me.listME.ItemCount - 1
            If Me.listME.GetItemChecked(I) Then
                SQL1 = SQL1 & IIf(SQL1 = "", "", " UNION ALL ") & " SELECT " & irow & " ID_T_ERFASSUNGSART ,  " & Me.listME.GetItemValue(I) & " ID_T_ME  "
            End If
        Next
        If SQL1 = "" Then
            SQL0 = " DELETE FROM TSP_ERFASSART_ME WHERE  ID_T_ERFASSUNGSART=0" & irow
        Else
            SQL0 = " WITH T AS ( SELECT  ID_T_ERFASSUNGSART , ID_T_ME FROM TSP_ERFASSART_ME WHERE ID_T_ERFASSUNGSART=0" & irow & " ) " &
                        " MERGE T AS target USING ( " & SQL1 & " ) AS Source  " &
                        " ON (target.ID_T_ERFASSUNGSART = Source.ID_T_ERFASSUNGSART AND target.ID_T_ME = Source.ID_T_ME ) " &
                            " WHEN NOT MATCHED BY target THEN " &
                                " INSERT (  ID_T_ERFASSUNGSART , ID_T_ME ) VALUES (  ID_T_ERFASSUNGSART , ID_T_ME  ) " &
                            " WHEN NOT MATCHED BY Source  THEN  " &
                                " DELETE; "

        End If
        C_Data.ExecuteSQL(SQL0)
        EnableButtons(True)
        ' After saving, the buttons are re-enabled, the grid is reloaded around irow, and focus
        ' returns to the button that started the edit.
        RefreshGrid(irow)
        C_Focus.SetFocus(Me, lastButton)

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Re-runs the focus handler to reload the checks from the database, which discards any unsaved
    ''' changes. That handler ignores its sender and event arguments, so Nothing is passed for both.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        gvSorte_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' The grid may change rows only while bbiClose is enabled. This keeps an edit in progress tied
    ''' to its record.
    ''' </summary>
    Private Sub gvSorteGKL_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvErfassart.BeforeLeaveRow
        e.Allow = Me.bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' An enabled bbiSpeichern means an edit is open, so the user is asked via SI-GL-22. If the
    ''' save button is still enabled after Yes, the save did not finish and closing is cancelled. No
    ''' discards the edit, and Cancel keeps the form open. The grid layout is stored only when
    ''' closing goes ahead.
    ''' </summary>
    Private Sub F_A_TSP_HS_GKL_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    Me.bbiSpeichern.PerformClick()
                    If Me.bbiSpeichern.Enabled Then
                        e.Cancel = True : Exit Sub
                    End If
                Case MsgBoxResult.No
                    Me.bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True : Exit Sub
            End Select
        End If
        C_Position.SaveFormDX(Me, {Me.gcErfassart})
    End Sub

    ''' <summary>
    ''' One handler serves all seven export items; e.Item tells c_grid.Export which format to
    ''' produce.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToRTF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick
        c_grid.Export(Me.gcErfassart, Me.gvErfassart, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' The form caption is passed as the print-preview title.
        C_PrintXtra.DruckPreview(Me.gcErfassart, Me.Text, 1)
    End Sub

    ''' <summary>
    ''' Opens the export menu at the current cursor position.
    ''' </summary>
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub


    ''' <summary>
    ''' Moves focus to the save button when Enter is pressed.
    ''' </summary>
    Private Sub uchHolzsorte_ValuePressEnter()
        C_Focus.SetFocus(Me, bbiSpeichern)
    End Sub

    ''' <summary>
    ''' Double-clicking opens editing only when bbiBearbeiten is both enabled and visible.
    ''' MousePosition is in screen coordinates, so it is converted to grid coordinates before the
    ''' hit test. InRow ignores clicks on headers or empty space.
    ''' </summary>
    Private Sub gvSorteGKL_DoubleClick(sender As Object, e As EventArgs) Handles gvErfassart.DoubleClick
        If Me.bbiBearbeiten.Enabled And Me.bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As GridView = DirectCast(sender, GridView)
            Dim pt As Point = view.GridControl.PointToClient(MousePosition)
            Dim info As GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow Then
                Me.bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The reload is forced here because changing the row count may not raise FocusedRowChanged.
    ''' sender is late-bound, and the reload runs only when a data row is focused.
    ''' </summary>
    Private Sub gvSorteGKL_RowCountChanged(sender As Object, e As EventArgs) Handles gvErfassart.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvSorte_FocusedRowChanged(Me.gvErfassart, Nothing)
        End If
    End Sub

End Class
