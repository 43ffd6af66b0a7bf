' Lists WARENKATALOG rows, joined to several lookup tables, in a grid where the user picks one or
' more rows, filtered by the checked groups in clbcWarenGr and an optional ACL condition.
' RefreshGrid builds the query, binds it to gcWaren, sets column captions from a localized
' collection and reselects rows from a comma-separated ID list. The toolbar handlers open
' F_Warenkatalog modally and then call RefreshGrid, so the grid reloads after every add or edit.
' Full-text search reuses the WHERE clause stored by the last refresh and fills dtFullTextSearch,
' which RowStyle reads to highlight hits. Closing stores the checked groups per user and saves the
' grid layout.
Imports JalviVia
Imports LanviVo

Partial Public Class F_Waren_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Refresh"
    Private Sub RefreshGrid(ByVal pSelId As String)

        'to get the text

        Dim lngColl As Collection
        ' Every key read below through lngColl("...") must appear in this list, because indexing a
        ' VB Collection with a missing string key throws.
        lngColl = WfpLocCore.C_Loc.LoadColString(WfpLocCore.enLoc.FORMGVIEW, "165, 262, 265, 413, 680, 681, 682, 683, 684, 685, 686, 687, 688, 689, 690, 691, 692, 693, 695, 721, 723, 726, 734, 735, 756, 757, 758, 759, 760, 2806, 2808, 2807", "")

        ' Left joins keep catalog rows whose lookup IDs are null or unmatched, with empty lookup
        ' columns. The aliases here are the FieldName values matched in the caption Select below,
        ' so renaming one means changing both places.
        Dim DataSqlView As String = " SELECT " & _
                                    "WARENKATALOG.ID, " & _
                                    "WARENKATALOG.NUMMER, " & _
                                    "WARENKATALOG.KURZ, " & _
                                    "WARENKATALOG.ID_T_WAREN_GR, " & _
                                    "T_WAREN_GR.NUMMER AS WAREN_GR_NUMER, " & _
                                    "T_WAREN_GR.LANG AS T_WAREN_GR_LANG, " & _
                                    "WARENKATALOG.LANG, " & _
                                    "WARENKATALOG.BEZEICHNUNG, " & _
                                    "T_ME.KURZ T_ME_KURZ, " & _
                                    " T_MWST.KURZ T_MWST_KURZ, " & _
                                    " WARENKATALOG.BEMERKUNG, " & _
                                    "WARENKATALOG.LDNR, " & _
                                    "WARENKATALOG.UNZULASSIG, " & _
                                    "WARENKATALOG.FAKTURA, " & _
                                    "WARENKATALOG.ID_USERS, " & _
                                    "WARENKATALOG.ID_USERS_ANDERUNG, " & _
                                    "WARENKATALOG.DATUM, " & _
                                    "WARENKATALOG.DATUM_ANDERUNG, " & _
                                    "WARENKATALOG.ID_ACL, " & _
                                    "ACL.KURZ AS ACL_KURZ, " & _
                                    "ACL.LANG as ACL_LANG, " & _
                                    "WARENKATALOG.FREITEXT1, " & _
                                    "WARENKATALOG.FREITEXT2, " & _
                                    "WARENKATALOG.FREITEXT3, " & _
                                    "WARENKATALOG.FREITEXT4, " & _
                                    "WARENKATALOG.FREITEXT5, " & _
                                    "WARENKATALOG.FREINUM1, " & _
                                    "WARENKATALOG.FREINUM2, " & _
                                    "T_QUASATOR.WO_KURZ, " & _
                                    "T_QUASATOR.WO_LANG " & _
                                    " FROM WARENKATALOG " & _
                                    " LEFT JOIN ACL ON ACL.ID = WARENKATALOG.ID_ACL " & _
                                    " LEFT JOIN T_ME ON T_ME.ID = WARENKATALOG.ID_T_ME " & _
                                    " LEFT JOIN T_MWST ON T_MWST.ID = WARENKATALOG.ID_T_MWST " & _
                                    " LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = WARENKATALOG.ID_T_QUASATOR " & _
                                    " LEFT JOIN T_WAREN_GR ON T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR "


        'Abhaenig im Katalog ist; wird anderst behandelt als Artikel fuer Rechnung
        Dim strWhere As String
        ' Null UNZULASSIG counts as 0, so only rows with 0 or null pass. The ACL fragment is added
        ' only when strIdAclWhere is non-empty, and CInt requires it to hold an integer string.
        strWhere = " ISNULL(WARENKATALOG.UNZULASSIG, 0) = 0 " & If(strIdAclWhere = "", "", WfpNGgen.C_Selection.ACL("WARENKATALOG", CInt(strIdAclWhere)))
        ' The row count is used as the filter value: with IdRechKopf = 5, a RECH_KOPF row 5 with
        ' IST_ABSCHLAGSZAHLUNG = 1 gives "= 1", otherwise "= 0".
        If IdRechKopf <> 0 Then
            strWhere = strWhere & " AND WARENKATALOG.IST_ABSCHLAGSZAHLUNG = " & DorlaVex.C_Data.Table("SELECT ID FROM RECH_KOPF WHERE IST_ABSCHLAGSZAHLUNG = 1 AND ID = " & IdRechKopf).Rows.Count
        End If


        '**********************************************
        'select the warengruppen
        Dim strWarGrId As String = ""
        ' Builds a list of the Tag values of the checked items, e.g. tags 3 and 7 give "3,7". The
        ' IIf stops a leading comma.
        For a = 0 To clbcWarenGr.Items.Count - 1
            If clbcWarenGr.Items(a).CheckState = CheckState.Checked Then
                strWarGrId = strWarGrId & IIf(strWarGrId = "", "", ",") & CType(clbcWarenGr.Items(a).Value, CalbeTra.MyList).Tag
            End If
        Next
        ' With nothing checked no group condition is added, so every group is listed.
        If strWarGrId <> "" Then
            strWhere = strWhere & " AND WARENKATALOG.ID_T_WAREN_GR IN (" & strWarGrId & ")"
        End If
        '**********************************************

        DataSqlView = DataSqlView & " WHERE " & strWhere & " ORDER BY WARENKATALOG.NUMMER"

        ' Replaces the grid data. Column objects are matched by FieldName below, after the bind.
        gcWaren.DataSource = DorlaVex.C_Data.Table(DataSqlView)

        ' Stored with the group filter included, so a later full-text search is limited to the
        ' same rows as the grid.
        strWhereFullTextSearch = strWhere

        'columns translate and set invisible
        With gvWaren
            ' Any field not named here is hidden by Case Else, e.g. ID_T_WAREN_GR, ID_USERS, DATUM
            ' and ACL_LANG. ID is hidden but kept and fixed in place, because selection and row
            ' lookups read it.
            For I = 0 To .Columns.Count - 1
                Select Case .Columns(I).FieldName
                    Case "ID"
                        .Columns(I).Caption = lngColl("262")
                        .Columns(I).Visible = False
                        .Columns(I).OptionsColumn.AllowMove = False
                    Case "NUMMER"
                        .Columns(I).Caption = lngColl("680")
                    Case "KURZ"
                        .Columns(I).Caption = lngColl("695")
                    Case "WAREN_GR_NUMER"
                        .Columns(I).Caption = lngColl("681") & " " & lngColl("721")
                    Case "T_WAREN_GR_LANG"
                        .Columns(I).Caption = lngColl("681")
                    Case "LANG"
                        .Columns(I).Caption = lngColl("682")
                    Case "BEZEICHNUNG"
                        .Columns(I).Caption = lngColl("683")
                    Case "T_ME_KURZ"
                        .Columns(I).Caption = lngColl("723")
                    Case "T_MWST_KURZ"
                        .Columns(I).Caption = lngColl("726")
                    Case "EINHPREIS"
                        .Columns(I).Caption = lngColl("685")
                    Case "BEMERKUNG"
                        .Columns(I).Caption = lngColl("684")
                    Case "LDNR"
                        .Columns(I).Caption = lngColl("265")
                    Case "UNZULASSIG"
                        .Columns(I).Caption = lngColl("165")
                    Case "FAKTURA"
                        .Columns(I).Caption = lngColl("693")
                    Case "ACL_KURZ"
                        .Columns(I).Caption = lngColl("413")
                    Case "FREITEXT1"
                        .Columns(I).Caption = lngColl("686")
                    Case "FREITEXT2"
                        .Columns(I).Caption = lngColl("687")
                    Case "FREITEXT3"
                        .Columns(I).Caption = lngColl("688")
                    Case "FREITEXT4"
                        .Columns(I).Caption = lngColl("689")
                    Case "FREITEXT5"
                        .Columns(I).Caption = lngColl("690")
                    Case "FREINUM1"
                        .Columns(I).Caption = lngColl("691")
                    Case "FREINUM2"
                        .Columns(I).Caption = lngColl("692")
                    Case "WO_KURZ"
                        .Columns(I).Caption = lngColl("2806")
                    Case "WO_LANG"
                        .Columns(I).Caption = lngColl("2807")
                    Case Else
                        .Columns(I).Visible = False
                End Select
            Next
        End With
        ' Removes any grouping left from a restored layout, so every row handle points at a data
        ' row.
        gvWaren.ClearGrouping()
        gcWaren.ForceInitialize()

        gvWaren.OptionsSelection.EnableAppearanceFocusedCell = False

        ' An Integer from the toolbar arrives as text, so 0 becomes "0". That is non-empty, so the
        ' selection is still cleared, and only a row with ID 0 would match.
        If pSelId <> "" Then
            ' Counts down because each unselect shrinks the selected list, which would shift the
            ' higher indexes.
            For II As Integer = gvWaren.SelectedRowsCount - 1 To 0 Step -1
                gvWaren.UnselectRow(gvWaren.GetSelectedRows(II))
            Next

            Dim parts() As String
            parts = Split(pSelId, ",")
            ' loop through the array
            For count As Integer = 0 To UBound(parts)
                ' Searches the ID column from row 0. Integer.MinValue is the not-found handle.
                ' Each hit is focused in turn, so for "12,40" both rows end selected and 40 keeps
                ' the focus.
                Dim rowHandle As Integer = gvWaren.LocateByDisplayText(0, gvWaren.Columns("ID"), parts(count))
                If rowHandle <> Integer.MinValue Then
                    gvWaren.FocusedRowHandle = rowHandle
                    gvWaren.SelectRow(rowHandle)
                End If
            Next

        End If

    End Sub
#End Region

#Region "Toolbar"
    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim frm As New F_Warenkatalog
        Dim intNr As Integer = 0
        ' After the dialog is disposed the grid reloads and tries to select the row with ID intNr.
        ' New entries get strIdAclWhere here, while editing passes "".
        frm.RunModal(bolReadOnly, intNr, strIdAclWhere)
        frm.Dispose()
        RefreshGrid(intNr)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' A negative handle means no data row is focused, so there is no ID to read.
        If gvWaren.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' The ID goes through ToString and then CType. A zero result skips the dialog.
        Dim intNr As Integer = CType(gvWaren.GetDataRow(gvWaren.FocusedRowHandle)("ID").ToString, Integer)
        If intNr <> 0 Then
            Dim frm As New F_Warenkatalog
            frm.RunModal(bolReadOnly, intNr, "")
            frm.Dispose()
            RefreshGrid(intNr)
        End If
    End Sub

    Private Sub bbiFullTextSearch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFullTextSearch.ItemClick
        ' The search runs only where the shared flag reports full-text support.
        If Not C_SharedData.isFullTextInstalled Then
            C_MssgBox.Meldung("FE-GL-19", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        Dim strSearch As String = ""
        Dim frm As New F_InputBox

        ' Run returns False on cancel. The dialog is disposed on each of the three paths. An empty
        ' search term leaves the current highlight unchanged.
        If frm.Run("", Me.bbiFullTextSearch.Caption, strSearch, "") Then
            If strSearch = "" Then
                frm.Dispose()
                Exit Sub
            End If

            frm.Dispose()

            Dim strSQL As String = ""

            ' Only dtFullTextSearch is replaced, not the grid data. RefreshData makes the view
            ' repaint, so RowStyle recolors the rows against the new hits.
            strSQL = WfpNGgen.C_Gen.SqlWarenKatalog("", "WARENKATALOG", strWhereFullTextSearch, strSearch)

            dtFullTextSearch = DorlaVex.C_Data.Table(strSQL)
            gvWaren.RefreshData()
        Else
            frm.Dispose()
        End If

    End Sub

    Private Sub bbiAuswahl_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        ' With no selected row the form stays open and bAusWahl stays unset.
        If gvWaren.SelectedRowsCount = 0 Then
            Exit Sub
        End If
        ' Set before closing so the close counts as a selection. bbiClose and the window close box
        ' leave it unset.
        bAusWahl = True
        Me.Close()
    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
       Handles bbiExportToXLSX.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick, _
                bbiExportToText.ItemClick, bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick
        ' One handler serves all seven export buttons. The clicked item is passed on, and it is
        ' the only thing that tells the formats apart here.
        c_grid.Export(gcWaren, gvWaren, e.Item)

    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcWaren, Me.Text, 1)
    End Sub

#End Region

#Region "Grid"
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export menu at the current cursor position.
        pmExport.ShowPopup(Windows.Forms.Control.MousePosition)
    End Sub

    Private Sub gvWaren_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvWaren.DoubleClick
        ' Routing through bbiAuswahl applies the same check that at least one row is selected.
        bbiAuswahl.PerformClick()
    End Sub

    Private Sub gvWaren_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gvWaren.RowStyle
        ' Runs only after a full-text search has filled dtFullTextSearch. Negative handles such as
        ' group rows are skipped.
        If Not dtFullTextSearch Is Nothing Then
            If e.RowHandle >= 0 Then
                Dim strIdWarenKatalog As Integer = gvWaren.GetDataRow(e.RowHandle).Item("ID")
                Dim IsDelete As Boolean = True
                ' Compares the row ID with the first column of each search row. A row with ID 17
                ' turns salmon if any result row holds 17, otherwise its color is reset to Empty.
                For i As Integer = dtFullTextSearch.Rows.Count - 1 To 0 Step -1
                    If dtFullTextSearch.Rows(i).Item(0) = strIdWarenKatalog Then
                        IsDelete = False
                    End If
                Next
                If IsDelete Then
                    e.Appearance.BackColor = System.Drawing.Color.Empty
                Else
                    e.Appearance.BackColor = System.Drawing.Color.Salmon
                    e.Appearance.BackColor2 = System.Drawing.Color.SeaShell
                End If
            End If
        End If
    End Sub
#End Region

#Region "Events"
    Private Sub F_Waren_Suchen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Rebuilds the same checked-tag list as RefreshGrid and stores it per user under
        ' CFor.WAREN_GR.
        Dim strWarGrId As String = ""
        For a = 0 To clbcWarenGr.Items.Count - 1
            If clbcWarenGr.Items(a).CheckState = CheckState.Checked Then
                strWarGrId = strWarGrId & IIf(strWarGrId = "", "", ",") & CType(clbcWarenGr.Items(a).Value, CalbeTra.MyList).Tag
            End If
        Next

        c_LetzteWerte.setTextUser(CFor.WAREN_GR, strWarGrId, C_SharedData.ID_User)

        Call C_Position.SaveFormDX(Me, gcWaren)
    End Sub

    Private Sub F_Waren_Suchen_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim I As Integer
        I = gvWaren.LocateByDisplayText(I, gvWaren.Columns("ID"), IdWarenKatalog)
        gvWaren.TopRowIndex = I
    End Sub

    Private Sub gvWaren_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvWaren.BeforeLeaveRow
        ' The focus may leave a row only while bbiClose is enabled.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub clbcWarenGr_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles clbcWarenGr.ItemCheck
        ' Every check change reloads with no preselection, then re-enables the buttons.
        RefreshGrid("")
        EnableButtons(True)
    End Sub
#End Region

    Private Sub F_Waren_Gr_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim strSelId As String = ""
        ' When this returns True, the grid reloads and selects the IDs left in strSelId.
        If CalbeTra.c_mdi.MDICloseWithChange(Me.Name, strSelId) Then
            RefreshGrid(strSelId)
        End If
    End Sub

End Class
