' Maintains the custom map provider rows of T_GMAP_PROVIDER for the map type held in mapTYP, using
' a grid (gcMap/gvMap) beside a set of editor controls. Focusing a grid row copies its fields into
' the editors. New and Edit switch the form into edit mode through EnableButtons(False), and Save
' validates, writes the row and reloads the grid with that ID focused again. bbiNeu.Tag = "NEW" is
' the shared flag that tells Save, the uniqueness check and the provider name list whether an
' insert or an edit of the focused row is in progress. Delete, close, export and print act on the
' same grid.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Container
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports DorlaVex
Imports MidetorLocCore
Imports LanviVo
Imports JalviVia
Imports ValvaLia

Partial Public Class F_A_T_GMAP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Grid"
    ''' <summary>
    ''' Reloads the custom providers of the current mapTYP and refocuses the row whose ID is pSelID.
    ''' Passing 0 (Nothing for Integer) skips the refocus.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim selRow As Integer

        Dim strSELECT = "SELECT GM.ID, GM.KURZ, GM.LANG, GM.SERVER_URL, GM.SERVER_LETTER, GM.LDNR, ISNULL(GM.STANDART,0) STANDART" _
                      & " FROM T_GMAP_PROVIDER GM" _
                      & " WHERE ISNULL(GM.IS_CUSTOM,0) = 1 AND TYP ='" & mapTYP & "'"

        gcMap.DataSource = C_Data.Table(strSELECT)


        ' The ID caption comes from text entry 262. The other captions reuse the captions of the
        ' matching editor controls, so grid and editors stay labelled alike.
        Dim DefaultText As Collection = C_Loc.LoadColString(0, "262", "")

        With gvMap
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID" : .Columns(i).Caption = DefaultText.Item("262")
                    Case "KURZ" : .Columns(i).Caption = uchMapProvider.ValueCaption
                    Case "LANG" : .Columns(i).Caption = uctName.ValueCaption
                    Case "SERVER_LETTER" : .Columns(i).Caption = uctServerLetter.ValueCaption
                    Case "SERVER_URL" : .Columns(i).Caption = ucrServerUrl.ValueCaption
                    Case "LDNR" : .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART" : .Columns(i).Caption = uccStandard.ValueCaption
                    Case Else : .Columns(i).Visible = False
                End Select
            Next
        End With

        gvMap.ClearGrouping()
        gcMap.ForceInitialize()

        gvMap.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> Nothing Then
            '###### mit letzter Zeile füllen #########
            selRow = gvMap.LocateByDisplayText(selRow, gvMap.Columns("ID"), pSelID)
            ' LocateByDisplayText returns Integer.MinValue when no row shows that ID. Focus is
            ' then left where the reload put it.
            If selRow = Integer.MinValue Then Exit Sub

            gvMap.FocusedRowHandle = selRow
            ' The editors are refilled explicitly rather than relying on the focus change event.
            Call gvMap_FocusedRowChanged(Nothing, Nothing)
            '########################################
        End If
    End Sub
#End Region

#Region "Buttons"
    Private Sub gvMap_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles gvMap.FocusedRowChanged
        Dim gvCur As DataRow = gvMap.GetDataRow(gvMap.FocusedRowHandle)
        ' A negative handle means no data row is focused, so every editor is cleared instead of
        ' reading gvCur, which would be Nothing.
        If gvMap.FocusedRowHandle < 0 Then
            uchMapProvider.ValueID = ""
            uchMapProvider.Value = ""
            uchMapProvider.ValueLong = ""

            uctName.Value = ""
            uctServerLetter.Value = ""
            ucrServerUrl.Value = ""
            uccStandard.ValueChecked = False
            ucnLDNR.Value = ""
        Else

            ' The provider chooser gets KURZ as both its ID and its text.
            uchMapProvider.ValueID = gvCur("KURZ").ToString()
            uchMapProvider.Value = gvCur("KURZ").ToString()
            uchMapProvider.ValueLong = ""

            uctName.Value = gvCur("LANG").ToString()
            uctServerLetter.Value = gvCur("SERVER_LETTER").ToString()
            ucrServerUrl.Value = gvCur("SERVER_URL").ToString()
            uccStandard.ValueChecked = CBool(gvCur("STANDART"))
            ucnLDNR.Value = gvCur("LDNR").ToString()
        End If
        gvCur = Nothing

        EnableButtons(True)
    End Sub

    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        ' The "NEW" tag makes Save pass ID 0 and skip the focused row in the uniqueness check and
        ' the name list.
        bbiNeu.Tag = "NEW"
        lastButton = bbiNeu
        uchMapProvider.ValueID = ""
        uchMapProvider.Value = ""
        uchMapProvider.ValueLong = ""
        uctName.Value = ""
        uctServerLetter.Value = ""
        ucrServerUrl.Value = ""
        uccStandard.ValueChecked = False
        ucnLDNR.Value = ""

        uchMapProvider.Focus()

    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        lastButton = bbiBearbeiten
        ' Clearing the tag makes Save write back to the focused row's ID.
        bbiNeu.Tag = ""

        uchMapProvider.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim CurID As Integer = 0

        ' Stops on missing required input. EnableButtons(True) is never reached, so the form stays
        ' in edit mode.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = False Then Exit Sub

        ' UniqueValue returns True when another row already uses this KURZ.
        If UniqueValue() Then
            C_MssgBox.Meldung("FE-SD-01{" & uchMapProvider.ValueCaption & "}", ucMssgBoxTyp.OKabbruch, "", "")
            uchMapProvider.Focus()
            Exit Sub
        End If

        If bbiNeu.Tag <> "NEW" Then
            CurID = gvMap.GetDataRow(gvMap.FocusedRowHandle)("ID").ToString
        End If

        ' Nine name/value pairs fill the 9-by-2 array. IS_LAYER is 1 only for LAYER and
        ' LAYER_WMTS, and IS_CUSTOM is always 1 so that RefreshGrid lists the row.
        LanviVo.C_Layout.ExecuteFormatSQL("T_GMAP_PROVIDER", "ID", CurID, New Object(8, 1) {
            {"KURZ", uchMapProvider.Value},
            {"LANG", uctName},
            {"SERVER_URL", ucrServerUrl},
            {"SERVER_LETTER", uctServerLetter},
            {"STANDART", uccStandard},
            {"LDNR", ucnLDNR},
            {"TYP", mapTYP},
            {"IS_LAYER", If(mapTYP = "LAYER" Or mapTYP = "LAYER_WMTS", 1, 0)},
            {"IS_CUSTOM", 1}
            }
            )

        EnableButtons(True)

        ' For a new row CurID is still 0, so no row is refocused after the reload.
        Call RefreshGrid(CurID)

        bolChange = True

        C_Focus.SetFocus(Me, lastButton)
    End Sub

    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim NewWert As DataRow
        Dim CurID As Integer
        ' The ID is read as text and converted implicitly to Integer.
        CurID = gvMap.GetDataRow(gvMap.FocusedRowHandle)("ID").ToString

        If Delete(CurID) = False Then Exit Sub

        ' The row is also removed from the bound table so the grid moves focus to a neighbouring
        ' row. DoEvents lets that focus change happen before the new focus is read.
        gvMap.GetFocusedDataRow.Delete()
        Application.DoEvents()

        NewWert = gvMap.GetDataRow(gvMap.FocusedRowHandle)
        ' If no valid row remains focused, CurID becomes 0 and RefreshGrid refocuses nothing.
        If gvMap.FocusedRowHandle < 0 Or gvMap.FocusedRowHandle > gvMap.RowCount - 1 Then
            CurID = Nothing
        Else
            CurID = CInt(NewWert("ID").ToString)
        End If
        NewWert = Nothing

        Call RefreshGrid(CurID)


        EnableButtons(True)
        bolChange = True
    End Sub

    ''' <summary>
    ''' Takes a comma-separated list of IDs. It returns False at once when the user declines,
    ''' otherwise the outcome of the last ID processed.
    ''' </summary>
    Private Function Delete(ByVal pIDs As String) As Boolean
        Dim Result As Boolean = True

        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNEIN, "", "") <> vbYes Then
            Return False
        End If

        Dim arrIDs() As String = Split(pIDs, ",")

        If Result = True Then
            For i As Integer = 0 To UBound(arrIDs)
                ' Each ID is deleted and committed in its own transaction, so a failure rolls back
                ' only that ID.
                C_Data.BeginTransaction()
                Try
                    ' The ID is appended after a literal 0, giving e.g. "ID =015" for ID 15, which
                    ' compares numerically as 15.
                    C_Data.ExecuteSQL("DELETE FROM T_GMAP_PROVIDER WHERE ID =0" & arrIDs(i))
                    Result = True
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OKabbruch, "", "")
                    C_Data.Rollback()
                    Result = False
                End Try
            Next
        End If


        Delete = Result
    End Function


    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Call gvMap_FocusedRowChanged(Nothing, Nothing)

        EnableButtons(True)
    End Sub
#End Region

    Private Sub gvMap_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvMap.BeforeLeaveRow
        ' Moving to another row is refused whenever bbiClose is disabled, so the editors stay on
        ' the row being edited.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_FORM_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button is taken as pending edits, and the user is asked what to do with
        ' them.
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' Save leaves itself enabled when its checks fail, so closing is cancelled and
                    ' the user can correct the input.
                    If bbiSpeichern.Enabled = True Then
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

        ' The window and grid layout are stored on every close that is not cancelled.
        C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMap})
    End Sub

    ''' <summary>
    ''' One handler serves all seven export items. The clicked item is handed to c_grid.Export with
    ''' the grid.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcMap, gvMap, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcMap, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    ''' <summary>
    ''' Counts rows with the same KURZ across the whole table, not just the current mapTYP. An empty
    ''' value matches NULL, and single quotes are doubled.
    ''' </summary>
    Private Function UniqueValue() As Boolean
        Dim Result As Boolean = False
        Dim FieldType As String

        FieldType = uchMapProvider.Value

        ' When editing, the row's own ID is excluded. For example, editing ID 7 whose KURZ appears
        ' only in row 7 gives CNT 0, which converts to False.
        Result = C_Data.Table("SELECT COUNT( T_GMAP_PROVIDER.ID) AS CNT  FROM T_GMAP_PROVIDER WHERE T_GMAP_PROVIDER.KURZ " & If(FieldType = "", " IS NULL ", "= '" & Replace(FieldType, "'", "''") & "'") _
                              & If(bbiNeu.Tag = "NEW", "", " AND ID <> " & gvMap.GetDataRow(gvMap.FocusedRowHandle)("ID").ToString)).Rows(0)("CNT")

        Return Result
    End Function

    Private Sub gvMap_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvMap.DoubleClick
        '################## Wenn Bearbeitungsmodus, dann keine Wirkung #####################

        If bbiBearbeiten.Enabled = False Or bbiBearbeiten.Visibility <> BarItemVisibility.Always Then Exit Sub

        Dim GridView As DevExpress.XtraGrid.Views.Grid.GridView = sender
        Dim pt As Point = GridView.GridControl.PointToClient(Control.MousePosition)

        If GridView.CalcHitInfo(pt).InRow Then bbiBearbeiten.PerformClick()
    End Sub

    Private Sub gvMap_RowCountChanged(sender As Object, e As EventArgs) Handles gvMap.RowCountChanged
        ' sender is used late bound. Rows without a data row are skipped so the editors are not
        ' refreshed from Nothing.
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then Exit Sub

        gvMap_FocusedRowChanged(gvMap, Nothing)
    End Sub


    ''' <summary>
    ''' Builds the choice list for the provider name: names numbered 1 to maxMapCnt for the current
    ''' mapTYP that no row of T_GMAP_PROVIDER uses yet.
    ''' </summary>
    Private Sub uchMapProvider_ValueDataSource() Handles uchMapProvider.ValueDataSource
        'Die der gesuchte Wert nicht bekannt ist, muss der im Grid markierte in Liste enhalten sein

        Dim CustomText As String = ""

        Select Case mapTYP
            Case "WMS"
                CustomText = "CustomWMSMapProvider{0}"
            Case "WMTS"
                CustomText = "CustomWMTSMapProvider{0}"
            Case "LAYER"
                CustomText = "CustomWMSLayerProvider{0}"
            Case "LAYER_WMTS"
                CustomText = "CustomWMTSLayerProvider{0}"
        End Select

        Dim strSQL As String
        Dim unionQuery As New List(Of String)

        For Tag As Integer = 1 To maxMapCnt
            ' Each number becomes a literal one-row SELECT. For example, with WMS and maxMapCnt 2
            ' this gives 'CustomWMSMapProvider1' and 'CustomWMSMapProvider2', joined by UNION ALL.
            unionQuery.Add("SELECT " & String.Format("'" & CustomText & "'", Tag) & " ID, " & String.Format("'" & CustomText & "'", Tag) & " KURZ ")
        Next

        Dim MapProviderKurz As String = ""
        If gvMap.FocusedRowHandle >= 0 Then
            ' In edit mode the focused row's own name is kept in the list, even though the LEFT
            ' JOIN marks it as used, so its current value stays selectable.
            MapProviderKurz = If(bbiNeu.Tag = "NEW", "", gvMap.GetDataRow(gvMap.FocusedRowHandle)("KURZ").ToString)
        End If

        strSQL = "SELECT M.ID, M.KURZ " _
          & " FROM ( " & String.Join(" UNION ALL ", unionQuery.ToArray) & " ) M " _
          & " LEFT JOIN T_GMAP_PROVIDER ON T_GMAP_PROVIDER.KURZ = M.KURZ " _
          & " WHERE T_GMAP_PROVIDER.KURZ IS NULL " _
          & If(MapProviderKurz = "", "", " OR  M.KURZ ='" & Replace(MapProviderKurz, "'", "''") & "' ")

        ' The chooser is first given a single null row and then the real query.
        C_Comm.uchSQL(uchMapProvider, "SELECT null ID, null KURZ")
        C_Comm.uchSQL(uchMapProvider, strSQL)
    End Sub
End Class
