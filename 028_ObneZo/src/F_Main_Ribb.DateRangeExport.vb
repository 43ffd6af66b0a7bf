' Handles main-form ribbon and grid events: month-aligned date pickers that reload the list, a
' refresh button whose reload depends on the selected tree node, a map launcher, a filter-panel
' colour and a CSV address export. The export collects IDs from the selected rows, from all rows,
' or from the children of selected group rows. It writes them into tmp_Export under the current
' user in batches, runs the export, then deletes those rows. Most handlers branch on
' tlSelNodeKey(), so the same button behaves differently per node.
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraPdfViewer
Imports System.Data.SqlClient
Imports System.IO
Imports System.Threading.Thread
Imports LanviVo
Imports CalbeTra.c_format
Imports ValvaLia
Imports DorlaVex
Imports ZenroRa
Imports CalneRio.c_mdiRun
Imports MidetorNGgen
Imports CyvaTra

Imports System.Security.Cryptography
Imports System.Uri
Imports System.Web
Imports CalbeTra
Imports JalviVia
Imports GalleZa
Imports JaldeRio
Imports MidetorTestCore
Imports MidetorTimeRecCore
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.ToastNotifications
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList.Nodes
Imports LanreTo

Partial Public Class F_Main_Ribb
    Inherits RibbonForm

    ''' <summary>
    ''' Moves the From date to the first day of the picked month, so picking the 17th stores the
    ''' 1st. The overview node reloads only when To is also set. The monthly-report node re-fires
    ''' Selection_Changed for the active model selection instead.
    ''' </summary>
    Private Sub riDateFrom_EditValueChanged(sender As Object, e As EventArgs) Handles riDateFrom.EditValueChanged
        If tlSelNodeKey() = "MITARBEIT_UBERSICHT" Then
            ' The change is acted on only while the editor holds selected text; otherwise it is
            ' ignored.
            If CType(sender, TextEdit).SelectedText <> "" Then
                Dim selDate As DateTime = CType(sender, DateEdit).DateTime
                ' Comparing first keeps a value already on the 1st from triggering another reload.
                If CDate(beiDateFrom.EditValue) <> New DateTime(selDate.Year, selDate.Month, 1) Then
                    beiDateFrom.EditValue = New DateTime(selDate.Year, selDate.Month, 1)
                    If beiDateTo.EditValue IsNot Nothing Then
                        RefreshListView(GetSelectedIDs(True))
                    End If
                End If
            End If
        ElseIf tlSelNodeKey() = "MITARBEIT_MONATRAP" AndAlso CType(sender, TextEdit).SelectedText <> "" Then
            Dim selDate As DateTime = CType(sender, DateEdit).DateTime
            If CDate(beiDateFrom.EditValue) <> New DateTime(selDate.Year, selDate.Month, 1) Then
                beiDateFrom.EditValue = New DateTime(selDate.Year, selDate.Month, 1)
            End If
            ' Finds the item link whose item name equals the current selection's Name and replays
            ' it, so the report reloads with the new month; if none matches, the first link is
            ' used.
            For i As Integer = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                If bsiModel_Selektion.Name = bsiModel_Selektion.ItemLinks(i).Item.Name Then
                    Selection_Changed(bsiModel_Selektion.ItemLinks(i), Nothing)
                    Exit Sub
                End If
            Next
            Selection_Changed(bsiModel_Selektion.ItemLinks(0), Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Moves the To date to the last day of the picked month via DaysInMonth, e.g. day 29 for
    ''' February in a leap year. It writes both the editor and the bar item, and reloads only when
    ''' From is set.
    ''' </summary>
    Private Sub riDateTo_EditValueChanged(sender As Object, e As EventArgs) Handles riDateTo.EditValueChanged
        If tlSelNodeKey() = "MITARBEIT_UBERSICHT" AndAlso CType(sender, TextEdit).SelectedText <> "" Then
            Dim selDate As DateTime = CType(sender, DateEdit).DateTime
            CType(sender, DateEdit).DateTime = New DateTime(selDate.Year, selDate.Month, DateTime.DaysInMonth(selDate.Year, selDate.Month))
            If CDate(beiDateTo.EditValue) <> New DateTime(selDate.Year, selDate.Month, DateTime.DaysInMonth(selDate.Year, selDate.Month)) Then
                beiDateTo.EditValue = New DateTime(selDate.Year, selDate.Month, DateTime.DaysInMonth(selDate.Year, selDate.Month))
                If beiDateFrom.EditValue IsNot Nothing Then
                    RefreshListView(GetSelectedIDs(True))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The caption switches between two localized strings to follow the checked state.
    ''' </summary>
    Private Sub btsiLohnAbschliessen_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles btsiLohnAbschliessen.CheckedChanged
        If btsiLohnAbschliessen.Checked Then
            btsiLohnAbschliessen.Caption = CStr(ColString("1739"))
        Else
            btsiLohnAbschliessen.Caption = CStr(ColString("1738"))
        End If
    End Sub

    Private Sub gvMain_CustomDrawFilterPanel(sender As Object, e As CustomDrawObjectEventArgs) Handles gvMain.CustomDrawFilterPanel
        ' The filter panel text takes the skin's warning colour unless the grid config sets
        ' FilterDisplayStyle to "Visual".
        If C_XML.IniXmlConfigGridKey("FilterDisplayStyle", C_SharedData.IniFilePath) <> "Visual" Then
            e.Appearance.ForeColor = DevExpress.Skins.CommonColors.GetWarningColor(DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveLookAndFeel)
        End If
    End Sub

    Private Sub bbiAktualisieren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAktualisieren.ItemClick
        ' The refresh manager is paused during the manual reload and resumed after the Select; the
        ' null-conditional covers a form without one.
        cl_refreshManager?.Stop()
        Select Case tlSelNodeKey()
            Case "MITARBEIT_UBERSICHT"
                gcLV.DataSource = DataSource_MitarbeiterUbersicht()
                gcLV.MainView.RefreshData()
            ' For import nodes, the focused row ID is saved first. MainFrom and MainWhere are then
            ' rebuilt from the node and the user's ACL, and a numeric non-zero model selection
            ' adds its Tag as SQL. RefreshListView uses the saved ID to focus the same row again.
            Case "IMPORTNGDATEI", "IMPORTWFP", "IMPORTFHP", "IMPORTCIM", "IMPORTVERTRAG", "IMPELDAT", "STEHIMPAPR"
                Dim focusedID As String = ""
                If gvMain.FocusedRowHandle >= 0 Then
                    focusedID = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID").ToString()
                End If
                MainFrom = ""
                MainWhere = ""
                C_Selection.MainFromWhere(tlSelNodeKey(), MainFrom, MainWhere, C_SharedData.ID_ACL)
                If IsNumeric(bsiModel_Selektion.Name) AndAlso CDbl(bsiModel_Selektion.Name) <> 0 Then
                    C_Sel.KonvToSQL(CStr(bsiModel_Selektion.Tag), tlSelNodeKey(), MainFrom, MainWhere)
                End If
                RefreshListView(focusedID)
            Case Else
                ' Custom list nodes read their SQL from CUSTOM_MENU by node tag, with quotes
                ' doubled, and pass it through SpecialStrUpd before running it. Rows(0) needs a
                ' matching menu row.
                If (tlSelNodeKey().StartsWith("CN") AndAlso "LV" = C_Main_TreeView.tvNode_TypLV(tlSelNodeKey())) Or C_Main_TreeView.tvNode_TypLV(tlSelNodeKey()) = "CUSTOM_LV" Then
                    WaitFormDialog.ShowForm(Me, CStr(ColString("311")), CStr(ColString("205")))
                    gcLV.DataSource = C_Data.Table(C_Comm.SpecialStrUpd(CStr(C_Data.Table("SELECT SQL_COMMAND FROM CUSTOM_MENU WHERE NODE_TAG = '" & tlSelNodeKey().Replace("'", "''") & "'").Rows(0)(0))))
                    gcLV.MainView.RefreshData()
                    WaitFormDialog.CloseForm()
                ElseIf bbiAktualisieren.Tag IsNot Nothing AndAlso bbiAktualisieren.Tag <> "" Then
                    WaitFormDialog.ShowForm(Me, CStr(ColString("311")), CStr(ColString("205")))
                    Dim selIDs As String = GetSelectedIDs(True)
                    gcLV.DataSource = C_Data.Table(CStr(bbiAktualisieren.Tag))
                    If selIDs <> "" AndAlso IsNumeric(selIDs) Then
                        Dim rowHandle As Integer = gvMain.LocateByValue(0, gvMain.Columns("ID"), CInt("0" & selIDs))
                        If rowHandle <> GridControl.InvalidRowHandle Then
                            gvMain.ClearSelection()
                            gvMain.FocusedRowHandle = rowHandle
                            gvMain.SelectRow(rowHandle)
                        End If
                    End If
                    WaitFormDialog.CloseForm()
                End If
        End Select
        cl_refreshManager?.Start()
    End Sub

    ''' <summary>
    ''' Delivery-type nodes open the grid-based map. FREIOBJEKTE_ nodes open F_A_GTO_Map with the
    ''' node's read-only flag, the selected ID ("0" &amp; "" gives 0 when nothing is selected) and
    ''' the key text after the 12-character prefix. The list reloads only if the map form returns
    ''' True.
    ''' </summary>
    Private Sub bbiMap_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiMap.ItemClick
        Dim doRefresh As Boolean = False
        Dim nodeKey As String = tlSelNodeKey()
        If nodeKey = "LIEFERSCHEIN" OrElse nodeKey = "ANLIEFERBESTAETIGUNG" OrElse nodeKey = "BER_MEL" OrElse nodeKey = "TRANS_AUF" Then
            RunF_GMapGridView(Me, nodeKey, gvMain, "")
        Else
            Dim selIDs As String = GetSelectedIDs(True)
            If nodeKey.StartsWith("FREIOBJEKTE_") Then
                Dim mapForm As New CalneRio.F_A_GTO_Map()
                doRefresh = mapForm.Run(C_Rights.IsNodeReadOnly(nodeKey), CInt("0" & selIDs), nodeKey.Substring(12))
                mapForm.Dispose()
            End If
        End If
        If doRefresh Then
            RefreshListView("")
        End If
    End Sub

    ''' <summary>
    ''' Recurses through a group row's children and appends each leaf row's ID to the comma list.
    ''' Wrapping both the list and the ID in commas stops partial matches, so 12 is not found inside
    ''' 112. A handle that is not a group row adds nothing.
    ''' </summary>
    Private Sub GetRowsInGroup(groupRowHandle As Integer, ByRef selectedIDs As String)
        If gvMain.IsGroupRow(groupRowHandle) Then
            For i As Integer = 0 To gvMain.GetChildRowCount(groupRowHandle) - 1
                Dim childHandle As Integer = gvMain.GetChildRowHandle(groupRowHandle, i)
                If gvMain.IsGroupRow(childHandle) Then
                    GetRowsInGroup(childHandle, selectedIDs)
                ElseIf InStr(String.Format(",{0},", selectedIDs), String.Format(",{0},", gvMain.GetDataRow(childHandle)("ID"))) = 0 Then
                    selectedIDs = selectedIDs & IIf(selectedIDs = "", "", ",") & gvMain.GetDataRow(childHandle)("ID")
                End If
            Next
        End If
    End Sub

    Private Sub bbiExportAdressCsv_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiExportAdrKaufer.ItemClick, bbiExportAdrVerkaufer.ItemClick, bbiExportAdrUnternehmer.ItemClick, bbiExportAdrRucker.ItemClick
        Dim exportPath As String = ""
        exportPath = PathEnviroVariables(C_Optionen.GetText("ADR_EXPORT_CSV"))
        ' A missing or nonexistent export directory shows a critical message naming the path and
        ' ends the export.
        If exportPath = "" Or Not Directory.Exists(exportPath) Then
            C_MssgBox.Meldung("FE-GL-25{" & exportPath & "}{ADR Export csv}", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        Dim csvTag As String = ""
        ' The clicked item's Tag names the export definition; without a Tag nothing is exported.
        If e.Item.Tag IsNot Nothing AndAlso e.Item.Tag.ToString() <> "" Then
            csvTag = e.Item.Tag.ToString()
            Dim ids As String = ""
            ' With no selection, every data row's ID is taken, with duplicates skipped.
            If gvMain.SelectedRowsCount = 0 Then
                For i As Integer = 0 To gvMain.DataRowCount - 1
                    If InStr(String.Format(",{0},", ids), String.Format(",{0},", gvMain.GetDataRow(i)("ID"))) = 0 Then
                        ids = ids & IIf(ids = "", "", ",") & gvMain.GetDataRow(i)("ID")
                    End If
                Next
            Else
                For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                    ' Negative handles are group rows and are skipped here; they are expanded
                    ' below only when no data row was selected.
                    If gvMain.GetSelectedRows()(i) >= 0 AndAlso InStr(String.Format(",{0},", ids), String.Format(",{0},", gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID"))) = 0 Then
                        ids = ids & IIf(ids = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID")
                    End If
                Next
                If ids = "" Then
                    For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                        GetRowsInGroup(gvMain.GetSelectedRows()(i), ids)
                    Next
                End If
            End If
            If ids <> "" Then
                ' Clearing this user's staging rows first keeps IDs from an earlier run out of
                ' this export.
                C_Data.ExecuteSQL("DELETE FROM tmp_Export WHERE ID_USERS = " & CStr(C_SharedData.ID_User))
                Dim idList As String() = Split(ids, ",")
                Dim rowCount As Integer = 0
                Dim values As String = ""
                For i As Integer = 0 To UBound(idList)
                    values = values & IIf(values = "", "", ",") & "(" & idList(i) & "," & C_SharedData.ID_User & ")"
                    rowCount += 1
                    ' Values are sent 200 tuples per INSERT, with the remainder sent at the last
                    ' ID; 450 IDs give inserts of 200, 200 and 50.
                    If rowCount = 200 Or i = UBound(idList) Then
                        C_Data.ExecuteSQL("INSERT INTO tmp_Export (ID,ID_USERS)  VALUES " & values)
                        values = ""
                        rowCount = 0
                    End If
                Next
                ' The export runs with the node key, the export Tag and the directory; afterwards
                ' this user's staging rows are deleted.
                Call New CalneRio.F_ExportCsv().Run(tlSelNodeKey(), csvTag, exportPath)
                C_Data.ExecuteSQL("DELETE FROM tmp_Export WHERE ID_USERS = " & CStr(C_SharedData.ID_User))
            End If
        End If
    End Sub

End Class
