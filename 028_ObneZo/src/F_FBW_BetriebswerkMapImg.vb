' Shows a modal dialog listing the map images for one header record and location, where the user
' can rename, preview and delete them. Run stores the two keys, fills the grid through
' RefreshGrid, shows the form and returns whether anything changed. RefreshGrid adds a local
' IS_CHANGED column, which CellValueChanged sets when NAME is edited. SaveData writes back only
' the flagged rows. It runs on closing and before each delete, so renames are stored before the
' grid is reloaded.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio


Public Class F_FBW_BetriebswerkMapImg

    Private IdFBW_Kopf As Integer
    Private Id_T_Quasator As Integer
    ''' <summary>
    ''' Set by SaveData or a delete and returned by Run, so the caller can tell whether anything was
    ''' written.
    ''' </summary>
    Private bolChange As Boolean = False
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(1, "117", "")

    Public Function Run(ByVal pIdFBW_Kopf As Integer,
                         ByVal pIdT_Quasator As Integer) As Boolean
        ' The keys must be stored before RefreshGrid, which passes them to the stored procedure.
        IdFBW_Kopf = pIdFBW_Kopf
        Id_T_Quasator = pIdT_Quasator

        C_Loc.LoadFormStrings(Me, True)

        Call New C_FormAction(Me).InitCustomActionMenu()

        gvMapImg.OptionsBehavior.Editable = True

        RefreshGrid()

        ' Columns are best-fitted only when no saved layout could be restored.
        If C_Position.LoadFormDX(Me) = False Then
            gvMapImg.BestFitColumns()
        End If

        ' Blocks until the form closes, and FormClosing has saved names by then, so bolChange
        ' includes those writes.
        Me.ShowDialog()

        Return bolChange

    End Function

    Private Sub SaveData()

        ' Commits any open cell editor, so its text and the IS_CHANGED flag reach the DataRow
        ' before rows are read.
        gvMapImg.CloseEditor()

        ' Turns each visible index into a row handle; a handle without a DataRow, such as a group
        ' row, is skipped.
        For i As Integer = 0 To gvMapImg.RowCount - 1
            Dim visible_rowHandle As Integer = gvMapImg.GetRowHandle(i)

            If gvMapImg.GetDataRow(visible_rowHandle) IsNot Nothing Then

                Dim strIdFBW_KOPF_KARTE As String
                strIdFBW_KOPF_KARTE = gvMapImg.GetDataRow(visible_rowHandle).Item("ID").ToString

                If CBool(gvMapImg.GetDataRow(visible_rowHandle).Item("IS_CHANGED")) Then
                    bolChange = True

                    Dim strNAME As String

                    strNAME = gvMapImg.GetDataRow(visible_rowHandle).Item("NAME").ToString
                    ' A blank name becomes "Karte_" plus the current time as yyyyMMdd_HHmmss;
                    ' otherwise characters not allowed in filenames become underscores.
                    If Trim(strNAME) = "" Then
                        strNAME = "Karte_" + Now.ToString("yyyyMMdd_HHmmss")

                    Else
                        strNAME = c_format.replaceIlegallCharFilename(strNAME, "_")

                    End If

                    ' Quotes are doubled for the SQL literal; with ID 42 the filter reads ID=042,
                    ' which still compares as 42.
                    C_Data.ExecuteSQL("UPDATE FBW_KOPF_KARTE SET NAME = '" + Replace(strNAME, "'", "''") + "' WHERE ID=0" + strIdFBW_KOPF_KARTE)

                End If

            End If

        Next

    End Sub

    Private Sub RefreshGrid()

        Dim mySQL As String
        Dim myTable As DataTable
        Dim myParameters As SqlParameter()

        mySQL = "wfp_FBW_KOPF_KARTE_SEL"
        myParameters = {C_Data.ParBindInt32("pID_FBW_KOPF", IdFBW_Kopf),
                        C_Data.ParBindInt32("pID_T_WALDDORT", Id_T_Quasator)}

        myTable = C_Data.Table(mySQL, myParameters)

        ' The flag column exists only in this DataTable, and every row starts as unchanged.
        myTable.Columns.Add("IS_CHANGED", GetType(Boolean))
        For i As Integer = 0 To myTable.Rows.Count - 1
            myTable.Rows(i).Item("IS_CHANGED") = False
        Next
        gcMapImg.DataSource = myTable
        gcMapImg.ForceInitialize()

        With gvMapImg
            ' Only NAME stays visible and editable; the other columns are hidden and also removed
            ' from the customization form.
            For i As Integer = 0 To gvMapImg.Columns.Count - 1
                .Columns(i).OptionsColumn.AllowEdit = False
                Select Case .Columns(i).FieldName
                    Case "NAME"
                        .Columns(i).Caption = CStr(ColString("117"))
                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).ColumnEdit = C_GridDX.FormatColText(50)

                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False

                End Select
            Next

        End With

        gvMapImg.ClearGrouping()

        gcMapImg.ForceInitialize()
        gvMapImg.OptionsSelection.EnableAppearanceFocusedCell = False

    End Sub

    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Call SaveData()

        C_Position.SaveFormDX(Me)

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick

        Me.Close()

    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick

        Dim strIdFBW_KOPF_KARTE As String

        ' A negative handle means no data row has focus.
        If gvMapImg.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        strIdFBW_KOPF_KARTE = gvMapImg.GetDataRow(gvMapImg.FocusedRowHandle).Item("ID").ToString

        ' Pending renames are saved first, because RefreshGrid replaces the table and would drop
        ' them.
        Call SaveData()

        C_Data.ExecuteSQL("DELETE FROM FBW_KOPF_KARTE WHERE ID=0" + strIdFBW_KOPF_KARTE)
        bolChange = True

        Call RefreshGrid()

    End Sub

    Private Sub gvMapImg_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvMapImg.FocusedRowChanged

        ' Cleared first, so the preview stays empty when focus lands on no data row.
        peImgPreview.EditValue = Nothing

        If gvMapImg.FocusedRowHandle >= 0 Then
            Dim dr As DataRow
            dr = gvMapImg.GetDataRow(gvMapImg.FocusedRowHandle)
            peImgPreview.EditValue = dr.Item("KARTE")
        End If

    End Sub

    Private Sub gvMapImg_RowUpdated(sender As Object, e As RowObjectEventArgs) Handles gvMapImg.RowUpdated

        gvMapImg.CloseEditor()

    End Sub
    Private Sub gvMapImg_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvMapImg.CellValueChanged

        If e.Column.FieldName = "NAME" Then
            ' Only NAME is editable, so this flag marks exactly the rows that SaveData must write.
            gvMapImg.SetRowCellValue(e.RowHandle, "IS_CHANGED", True)

        End If

    End Sub

End Class
