' Shows the rows of strTable in a DevExpress ribbon form, leaving out rows whose UNZULASSIG is
' set, and lets the user edit each row's foreign key into strTableFK through a lookup, with the
' LANG text of the chosen entry shown beside it. RefreshGrid loads the rows and sets up the
' columns. bbiBearbeiten calls EnableButtons(False), while save and cancel call
' EnableButtons(True) and then reload. Saving closes the open editor, clears filters, writes every
' row's key back through SaveGrid and then reloads. Closing while bbiSpeichern is still enabled
' asks whether to save, discard or stay, and then stores the form layout.
Option Strict Off
Option Explicit On

Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Menu
Imports LanviVo
Imports JalviVia
Imports DorlaVex

Partial Public Class F_A_T_ELDAT_SMART_EXP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub RefreshGrid()

        ' ISNULL treats a missing UNZULASSIG as 0, so only rows explicitly flagged non-zero are
        ' hidden. The joined LANG is aliased TBL_ELDAT_LANG so that it does not clash with the
        ' row's own LANG column.
        Dim strSql = " SELECT TBL_NG.ID, TBL_NG.NUMMER, TBL_NG.KURZ, TBL_NG.LANG, " _
                    & " TBL_NG." & strColumn_FK & ", TBL_ELDAT.LANG  TBL_ELDAT_LANG" _
                    & " FROM " & strTable & " TBL_NG " _
                    & " LEFT JOIN " & strTableFK & "  TBL_ELDAT" _
                    & " ON TBL_ELDAT.ID=TBL_NG." & strColumn_FK _
                & " WHERE ISNULL(TBL_NG.UNZULASSIG, 0) = 0 " _
                    & " ORDER BY TBL_NG.LDNR "

        gcData.DataSource = DorlaVex.C_Data.Table(strSql)

        With gvData
            Dim intColCount As Integer = .Columns.Count - 1
            Dim i As Integer
            For i = 0 To intColCount
                ' Only the foreign-key column stays editable. It gets a nullable lookup over
                ' dtEldat that shows KURZ. TBL_ELDAT_LANG is disabled because
                ' gvTSP_CellValueChanged fills it in.
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = colString("262")
                        C_GridDX.ColumnReadOnly(.Columns(i))
                    Case "NUMMER"
                        .Columns(i).Caption = colString("73")
                        C_GridDX.ColumnReadOnly(.Columns(i))
                    Case "KURZ"
                        .Columns(i).Caption = colString("263")
                        C_GridDX.ColumnReadOnly(.Columns(i))
                    Case "LANG"
                        .Columns(i).Caption = colString("264")
                        C_GridDX.ColumnReadOnly(.Columns(i))
                    Case strColumn_FK
                        .Columns(i).Caption = colString("2920") & " " & colString("263")
                        .Columns(i).ColumnEdit = SetRepositoryLookupEdit(dtEldat, "KURZ", True)
                    Case "TBL_ELDAT_LANG"
                        .Columns(i).Caption = colString("2920") & " " & colString("264")
                        C_GridDX.ColumnDisabled(.Columns(i))
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        gvData.ClearGrouping()
        gcData.ForceInitialize()
        gvData.OptionsSelection.EnableAppearanceFocusedCell = False

    End Sub

    Private Function SetRepositoryLookupEdit(dtSource As DataTable, strFieldName As String, bolNullable As Boolean) As RepositoryItemLookUpEdit

        ' A blank row is inserted at the top so the lookup offers an empty choice. It is added
        ' only when the table is empty or its first row is not already all DBNull, so repeated
        ' RefreshGrid calls on the same dtEldat do not stack up blank rows.
        If bolNullable AndAlso (dtSource.Rows.Count = 0 OrElse Not dtSource.Rows(0).ItemArray.All(Function(v) v Is DBNull.Value)) Then
            Dim row As DataRow = dtSource.NewRow()
            dtSource.Rows.InsertAt(row, 0)
        End If

        Dim ri = C_GridDX.FormatLookUpEdit(dtSource, strFieldName)
        ri.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
        Return ri

    End Function

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' CloseEditor commits a cell that is still being edited. Clearing the column filter and
        ' the find text matters because SaveGrid walks gvData.RowCount, which counts only the rows
        ' currently shown.
        gvData.CloseEditor()
        gvData.ClearColumnsFilter()
        gvData.FindFilterText = ""

        Application.DoEvents()

        SaveGrid()
        EnableButtons(True)
        RefreshGrid()
        ' bolChange is set after every save, whether or not any value actually differed.
        bolChange = True

    End Sub


    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        RefreshGrid()
        EnableButtons(True)

    End Sub

    Private Sub F_A_TSP_STEH_HS_VERT_GR_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' An enabled save button is taken to mean there are unsaved edits.
        With bbiSpeichern
            If .Enabled Then

                Select Case C_MsgboxMeldung.Show("SI-GL-22")

                    Case MsgBoxResult.Yes
                        .PerformClick()
                        ' If the save button is still enabled after PerformClick, the save did not
                        ' reach EnableButtons(True), so the form stays open.
                        If .Enabled Then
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
        End With

        ' The grid is left unfiltered when its state is handed to SaveFormDX.
        gvData.ClearColumnsFilter()
        gvData.FindFilterText = ""

        C_Position.SaveFormDX(Me, {gcData})

    End Sub

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick,
                                                                                bbiExportToHTML.ItemClick,
                                                                                bbiExportToMHT.ItemClick,
                                                                                bbiExportToRTF.ItemClick,
                                                                                bbiExportToXLS.ItemClick,
                                                                                bbiExportToXLSX.ItemClick,
                                                                                bbiExportToText.ItemClick
        ' All seven export buttons share this handler, and e.Item tells c_grid.Export which button
        ' was clicked.
        c_grid.Export(gcData, gvData, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcData, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' MousePosition is in screen coordinates, so the popup opens at the pointer.
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Function GetLangName(dtSource As DataTable, ValueID As Integer) As String

        ' 0 is treated as "no key" and yields an empty text. gvTSP_CellValueChanged relies on this
        ' for cleared cells.
        If ValueID = 0 Then
            Return ""
        End If

        ' LANG is preferred over KURZ when the source table has it.
        Dim strColumnText As String = "KURZ"
        If dtSource.Columns.Contains("LANG") Then
            strColumnText = "LANG"
        End If

        ' Rows with a null ID, such as the blank row from SetRepositoryLookupEdit, compare as
        ' Nothing and are never matched.
        Dim drFound = (From dr As DataRow In dtSource
                       Where dr.Field(Of Integer?)("ID") = ValueID).FirstOrDefault
        If drFound IsNot Nothing Then
            Return drFound(strColumnText).ToString
        End If

        ' With Option Strict Off, an ID that is not found comes back as its own digits, so 7
        ' returns "7".
        Return ValueID


    End Function
    Sub SaveGrid()

        Dim RowHandle As Integer
        Dim intID As Integer
        Dim strValue As String
        Dim decValue As Decimal

        Dim intRows As Integer = gvData.RowCount - 1
        Dim i As Integer
        For i = 0 To intRows
            RowHandle = gvData.GetRowHandle(i)
            With gvData
                ' Rows that are not data rows, such as group rows, have no DataRow and are
                ' skipped.
                If .GetDataRow(RowHandle) Is Nothing Then
                    Continue For
                End If
                intID = CType(CType(.GetRowCellValue(RowHandle, "ID"), Object).ToString, Integer)
                strValue = CType(.GetRowCellValue(RowHandle, strColumn_FK), Object).ToString
                ' An empty cell (DBNull) becomes SQL NULL, and a comma decimal separator becomes a
                ' dot. For example, "1,5" becomes "1.5".
                strValue = If(strValue = "", "NULL", Replace(strValue, ",", "."))
                ' A value that still does not parse as an invariant-culture number is skipped
                ' rather than put into the SQL text.
                If strValue <> "NULL" AndAlso Not Decimal.TryParse(strValue, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, decValue) Then
                    Continue For
                End If
                ' Every row is written, changed or not. The "0" prefix gives text such as "WHERE
                ' ID=042" for ID 42, which SQL reads as 42. A value of 3 produces "SET col = 3".
                C_Data.ExecuteSQL("UPDATE " & strTable & " SET " & strColumn_FK & " = " & strValue & " WHERE ID=0" & intID)
            End With
        Next

    End Sub

    Private Sub gvTSP_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvData.PopupMenuShowing

        ' Only column-header menus are trimmed. Items are matched by their localised caption, so
        ' the matching depends on colString returning the same text the menu uses.
        If e.MenuType = Grid.GridMenuType.Column Then
            Dim FilterMenu As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)

            Dim intColCount As Integer = FilterMenu.Items.Count - 1
            Dim i As Integer
            Dim strCaption As String
            For i = 0 To intColCount
                strCaption = FilterMenu.Items(i).Caption
                Select Case strCaption
                    Case colString("36")
                        FilterMenu.Items(i).Visible = False
                    Case colString("39")
                        FilterMenu.Items(i).Visible = False
                    Case colString("80")
                        FilterMenu.Items(i).Visible = False
                End Select
            Next
        End If

    End Sub

    Private Sub gvTSP_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvData.CellValueChanged

        If e.Column.FieldName = strColumn_FK Then
            ' The "0" prefix turns a cleared cell into "0", which converts to 0, so GetLangName
            ' returns "". A key of 12 becomes "012", which converts to 12.
            gvData.SetRowCellValue(e.RowHandle, "TBL_ELDAT_LANG", GetLangName(dtEldat, "0" & CType(e.Value, Object).ToString))
        End If

    End Sub

End Class
