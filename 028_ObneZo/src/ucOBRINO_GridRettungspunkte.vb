' Shows, edits and saves the rescue-point rows attached to one head record in a DevExpress grid,
' with a lookup for the rescue point, a read-only long text and a free remark. Run must come
' first: it loads the captions, sets the head id, picks the table and its foreign key column from
' the type code, and fills the grid through RefreshGrid. EnableButtons switches the grid between
' read-only and editable. Before saving, ValidData commits the open edit and checks every row.
' SaveGrid then writes the whole grid back in one MERGE, so rows removed in the grid are deleted
' from the table.
Imports MidetorLocCore
Imports DorlaVex
Imports JalviVia
Imports LanviVo

''' <summary>
''' Minimal-User Control: Rettungspunkte
''' </summary>

Public Class ucOBRINO_GridRettungspunkte
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf As Integer
    ''' <summary>
    ''' Ruft den User Control für die Rettungspunkte des Kopfes auf
    ''' </summary>
    Public Sub Run(pIdMassnahme As Integer, pTyp As String)
        ' Overload without a head id, which passes 0 as the head id.
        Run(0, pIdMassnahme, pTyp)
    End Sub
    Public Sub Run(pIdKopf As Integer, pIdMassnahme As Integer, pTyp As String)

        ' ColString must be filled before RefreshGrid, because the column captions and the
        ' validation message are read from it by key.
        ColString = C_Loc.LoadColString(2, "11,4208,3731,2698,4209", "")
        Id_Massnahme = pIdMassnahme
        Id_Kopf = pIdKopf

        ' strTable and strField_FK must be set before RefreshGrid and SaveGrid build their SQL;
        ' "AA" maps to the AA head table.
        Select Case pTyp
            Case "AA"
                strTable = "OBRINO_AA_KOPF_RETTUNGSPUNKTE"
                strField_FK = "ID_OBRINO_AA_KOPF"
        End Select

        C_Loc.LoadFormStrings(Me, Me.Name, True)
        RefreshGrid()
    End Sub
    ''' <summary>
    ''' Anpassung Enabled Buttons
    ''' </summary>
    Public Sub EnableButtons(pValue As Boolean)
        ' pValue True locks the grid: bolEditMode becomes False and EnableGrid sets Editable to
        ' False. bolEditMode is set before EnableGrid is called because EnableGrid reads it to
        ' enable the delete button.
        bolEditMode = Not pValue
        EnableGrid(gvRettungspunktData, pValue)
    End Sub
    ''' <summary>
    ''' Anpassung Grid
    ''' </summary>
    Public Sub RefreshGrid()

        ' The leading "0" keeps the literal numeric, so head id 25 becomes "=025", which SQL reads
        ' as 25. The LEFT JOIN keeps rows whose rescue point is empty and supplies their long text
        ' for display.
        gcRettungspunktData.DataSource = C_Data.Table("SELECT M.ID,M.ID_T_OBRINO_RETTUNGSPUNKTE, T_OBRINO_RETTUNGSPUNKTE.LANG T_OBRINO_RETTUNGSPUNKTE_LANG , M.BEMERKUNG " &
                                                      "FROM " & strTable & " M  LEFT JOIN T_OBRINO_RETTUNGSPUNKTE ON T_OBRINO_RETTUNGSPUNKTE.ID =M.ID_T_OBRINO_RETTUNGSPUNKTE WHERE M." & strField_FK & "=0" & Id_Kopf)
        With gvRettungspunktData
            For intCount As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(intCount).FieldName
                    Case "ID"
                        .Columns(intCount).Caption = ColString("11")
                        ' The ID column holds a delete button rather than the number;
                        ' Delete_GridRow removes the row from the view only, and the table changes
                        ' when SaveGrid runs.
                        .Columns(intCount).ColumnEdit = C_GridDX.FormatButtonEdit("DELETE", Function() Delete_GridRow(gvRettungspunktData))
                        .Columns(intCount).OptionsColumn.AllowFocus = False
                        .Columns(intCount).OptionsColumn.TabStop = False
                    Case "ID_T_OBRINO_RETTUNGSPUNKTE"
                        .Columns(intCount).Caption = ColString("4208")
                        ' The lookup offers only rescue points whose UNZULASSIG is null or 0, in
                        ' LDNR order, and shows NUMMER in the cell.
                        .Columns(intCount).ColumnEdit = C_GridDX.FormatLookUpGridEdit(C_Data.Table("SELECT ID,NUMMER, LANG, SCHILD, URHEBER FROM T_OBRINO_RETTUNGSPUNKTE  WHERE  ISNULL(T_OBRINO_RETTUNGSPUNKTE.UNZULASSIG,0)=0  ORDER BY T_OBRINO_RETTUNGSPUNKTE.LDNR"), "NUMMER")
                    Case "T_OBRINO_RETTUNGSPUNKTE_LANG"
                        .Columns(intCount).Caption = ColString("4209")
                        C_GridDX.ColumnDisabled(.Columns(intCount))
                    Case "BEMERKUNG"
                        .Columns(intCount).Caption = ColString("3731")
                        .Columns(intCount).ColumnEdit = C_GridDX.FormatColText(500)
                    ' Columns not listed above are hidden and also removed from the customization
                    ' form, so the user cannot show them again.
                    Case Else
                        .Columns(intCount).Visible = False
                        .Columns(intCount).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next intCount
        End With
        gvRettungspunktData.ClearGrouping()

        gcRettungspunktData.ForceInitialize()
        gvRettungspunktData.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub
    Public Function ValidData() As Boolean
        ' CloseEditor and UpdateCurrentRow push a pending cell edit into the row, so ValidateRow
        ' runs and the loop sees current values.
        gvRettungspunktData.CloseEditor()
        gvRettungspunktData.UpdateCurrentRow()

        With gvRettungspunktData
            For i As Integer = 0 To .RowCount - 1
                Dim rowHandle As Integer = .GetRowHandle(i)
                ' Handles with no data row, such as the new-item row, are skipped.
                If .GetDataRow(rowHandle) IsNot Nothing Then
                    If ValidRow_Rettungspunkt(rowHandle) = False Then
                        ' Stops at the first invalid row; ValidRow_Rettungspunkt has already
                        ' marked the column with an error.
                        C_MssgBox.Meldung("FE-G1-39{" & gcRettungspunkt.Text & vbNewLine & "}", ucMssgBoxTyp.Fehler, "", "")
                        Return False
                    End If
                End If
            Next
        End With
        Return True
    End Function

    Public Sub SaveGrid()

        ' An empty grid deletes every row of this head instead of running the MERGE.
        If gvRettungspunktData.DataRowCount = 0 Then
            C_Data.Table("DELETE FROM " & strTable & " WHERE " & strField_FK & " = 0" & Id_Kopf)
        Else
            ' Liste für Unions erstellen
            Dim unions As New List(Of String)
            For i As Integer = 0 To gvRettungspunktData.RowCount - 1
                Dim rowHandle As Integer = gvRettungspunktData.GetRowHandle(i)
                If gvRettungspunktData.GetDataRow(rowHandle) IsNot Nothing Then
                    ' Each row becomes a one-row SELECT; an empty ID gives "0 ID", which matches
                    ' no stored row and is therefore inserted. Commas in the rescue point id
                    ' become dots, and quotes in the remark are doubled.
                    unions.Add("SELECT 0" & gvRettungspunktData.GetRowCellValue(rowHandle, "ID").ToString & " ID," &
              Id_Kopf & " ID_KOPF," &
              If(gvRettungspunktData.GetRowCellValue(rowHandle, "ID_T_OBRINO_RETTUNGSPUNKTE").ToString = "", "NULL", Replace(gvRettungspunktData.GetRowCellValue(rowHandle, "ID_T_OBRINO_RETTUNGSPUNKTE").ToString, ",", ".")) & " ID_T_OBRINO_RETTUNGSPUNKTE," &
              If(gvRettungspunktData.GetRowCellValue(rowHandle, "BEMERKUNG").ToString = "", "NULL", "'" & Replace(gvRettungspunktData.GetRowCellValue(rowHandle, "BEMERKUNG").ToString, "'", "''") & "'") & " BEMERKUNG," &
              String.Format("{0} ID_USERS, {0} ID_USERS_ANDERUNG, {1} DATUM, {1} DATUM_ANDERUNG   ", C_SharedData.ID_User, "GETDATE()"))
                End If
            Next

            ' MERGE-Statement zusammenstellen
            If unions.Count > 0 Then
                Dim unionQuery As String = String.Join(" UNION ALL ", unions.ToList)
                ' The MERGE target is a CTE restricted to this head, so "NOT MATCHED BY Source"
                ' deletes only this head's rows. Example: table has IDs 7 and 9, grid has 7 and a
                ' new row gives update 7, insert new, delete 9. Updates keep ID_USERS and DATUM
                ' and set only the change user and date.
                C_Data.ExecuteSQL(" WITH T AS ( " &
        "SELECT  ID, " & strField_FK & " ID_KOPF,  ID_T_OBRINO_RETTUNGSPUNKTE ,BEMERKUNG ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG  " &
        "FROM " & strTable & " WHERE " & strField_FK & "=0" & Id_Kopf &
        " )  " &
        "MERGE T AS target USING ( " & unionQuery & " ) AS Source  " &
        " ON (target.ID_KOPF = Source.ID_KOPF AND target.ID = Source.ID ) " &
        " WHEN NOT MATCHED BY target THEN " &
        " INSERT ( ID_KOPF , ID_T_OBRINO_RETTUNGSPUNKTE, BEMERKUNG  ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG )" &
        " VALUES ( ID_KOPF , ID_T_OBRINO_RETTUNGSPUNKTE, BEMERKUNG  ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG  ) " &
        " WHEN MATCHED " &
        " THEN " &
        " UPDATE SET target.ID_T_OBRINO_RETTUNGSPUNKTE = Source.ID_T_OBRINO_RETTUNGSPUNKTE , target.BEMERKUNG = Source.BEMERKUNG ,target.ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ", target.DATUM_ANDERUNG = GETDATE() " &
        " WHEN NOT MATCHED BY Source " &
        " THEN  " &
        " DELETE; ")
            End If
        End If

    End Sub

    Private Id_Massnahme As Integer

    ''' <summary>
    ''' True while the grid is editable; it drives the delete button and the column menu.
    ''' </summary>
    Private bolEditMode As Boolean
    Private strTable As String
    Private strField_FK As String
    ''' <summary>
    ''' Caption texts keyed by text id, loaded in Run.
    ''' </summary>
    Private ColString As Collection = Nothing

#Region "Grid"

    ''' <summary>
    ''' Only the rescue point column is checked: a null or empty value sets the column error text
    ''' from ColString("2698") and fails the row.
    ''' </summary>
    Private Function ValidRow_Rettungspunkt(rowIndex As Integer) As Boolean
        With gvRettungspunktData
            For intCount As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(intCount).FieldName
                    Case "ID_T_OBRINO_RETTUNGSPUNKTE"
                        If .GetRowCellValue(rowIndex, .Columns(intCount).FieldName) Is Nothing OrElse .GetRowCellValue(rowIndex, .Columns(intCount).FieldName).ToString = "" Then
                            .SetColumnError(.Columns(intCount), ColString("2698"))
                            Return False
                        End If

                End Select
            Next
        End With
        Return True
    End Function
    Private Function Delete_GridRow(gv As DevExpress.XtraGrid.Views.Grid.GridView)
        Delete_GridRow = False
        ' When the grid is locked, nothing happens and the result is False.
        If gv.OptionsBehavior.Editable Then
            ' A negative handle means the new-item row, so its pending edit is cancelled instead
            ' of a row being deleted.
            If gv.FocusedRowHandle < 0 Then
                gv.CloseEditor()
                gv.CancelUpdateCurrentRow()
                Return True
            Else
                gv.DeleteRow(gv.FocusedRowHandle)
                Return True
            End If
        End If
    End Function
    Private Sub EnableGrid(gv As DevExpress.XtraGrid.Views.Grid.GridView, pValue As Boolean)
        ' pValue True means locked: sorting is allowed, editing is off and there is no new-item
        ' row. pValue False enables editing and places the new-item row at the bottom.
        gv.OptionsCustomization.AllowSort = pValue
        gv.OptionsBehavior.Editable = Not pValue
        gv.OptionsView.NewItemRowPosition = If(pValue, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom)

        If gv.Columns("ID") IsNot Nothing Then
            With gv.Columns("ID")
                .OptionsColumn.AllowEdit = Not pValue
                .OptionsColumn.AllowFocus = Not pValue
                .OptionsColumn.ReadOnly = Not pValue
                If gv.Columns("ID").ColumnEdit IsNot Nothing AndAlso TypeOf gv.Columns("ID").ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit Then
                    CType(gv.Columns("ID").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(0).Enabled = bolEditMode
                End If

            End With
        End If
    End Sub

    Private Sub gv_PopupMenuShowing(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvRettungspunktData.PopupMenuShowing
        Select Case e.MenuType
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Column
                Dim menu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = e.Menu
                For Inta As Integer = 0 To menu.Items.Count - 1
                    Select Case menu.Items.Item(Inta).Tag
                        ' In the column header menu, these six item ids are shown while the grid
                        ' is not being edited; every other item is always hidden.
                        Case CType(33, DevExpress.XtraGrid.Localization.GridStringId),
                             CType(34, DevExpress.XtraGrid.Localization.GridStringId),
                             CType(93, DevExpress.XtraGrid.Localization.GridStringId),
                             CType(94, DevExpress.XtraGrid.Localization.GridStringId),
                             CType(41, DevExpress.XtraGrid.Localization.GridStringId),
                             CType(45, DevExpress.XtraGrid.Localization.GridStringId)
                            menu.Items.Item(Inta).Visible = Not bolEditMode
                        Case Else
                            menu.Items.Item(Inta).Visible = False
                    End Select
                Next
        End Select
    End Sub
    Private Sub gv_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvRettungspunktData.InvalidRowException

        ' NoAction stops the grid from showing its own error dialog for an invalid row; the column
        ' error set during validation remains visible.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub
    Private Sub gvRettungspunktData_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvRettungspunktData.ValidateRow
        e.Valid = ValidRow_Rettungspunkt(e.RowHandle)
    End Sub

    Private Sub gvRettungspunktData_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvRettungspunktData.CellValueChanged
        Select Case e.Column.FieldName
            Case "ID_T_OBRINO_RETTUNGSPUNKTE"
                ' Changing the rescue point reloads its long text into the display column; an
                ' empty value, or an id that no longer exists, clears that column.
                If e.Value Is Nothing OrElse IsDBNull(e.Value) OrElse e.Value.ToString = "" Then
                    gvRettungspunktData.SetRowCellValue(e.RowHandle, "T_OBRINO_RETTUNGSPUNKTE_LANG", DBNull.Value)
                Else
                    ' The "0" prefix keeps the id numeric, so id 12 is queried as 012.
                    Dim dt As DataTable = C_Data.Table("SELECT ID, LANG FROM T_OBRINO_RETTUNGSPUNKTE WHERE ID=0" & e.Value.ToString)
                    If dt.Rows.Count > 0 Then
                        gvRettungspunktData.SetRowCellValue(e.RowHandle, "T_OBRINO_RETTUNGSPUNKTE_LANG", dt.Rows(0)("LANG").ToString)
                    Else
                        gvRettungspunktData.SetRowCellValue(e.RowHandle, "T_OBRINO_RETTUNGSPUNKTE_LANG", DBNull.Value)
                    End If
                    dt = Nothing
                End If
        End Select
    End Sub
#End Region


End Class
