' Binds DataTables to DevExpress lookup and checked combo editors, with column 0 as the value and
' column 1, or a named column, as the display text. LookUpEdit also rebuilds the popup columns,
' hides the value column and clears a current value that is absent from the new rows. Both methods
' copy the editor's font onto its dropdown and state appearances. Tables need at least two
' columns, since column 1 is read without a check.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Public Class C_Fill
    Public Shared Sub LookUpEdit(ByRef lue As LookUpEdit, dt As DataTable)
        ' Passes an empty display name, so column 1 becomes the display member.
        LookUpEdit(lue, dt, "")
    End Sub
    Public Shared Sub LookUpEdit(ByRef lue As LookUpEdit, dt As DataTable,
                                     strCOLUMN_DISPLAY As String)
        '0 = VALUE    ID
        '1 = DISPLAY  Satzart

        lue.Properties.DataSource = dt
        ' An empty table clears the current value.
        If lue.Properties.DataSource.rows.count = 0 Then lue.EditValue = Nothing

        ' The current value is kept only if it equals column 0 of some row when both are compared
        ' as strings, e.g. 5 matches "5".
        If Not IsNothing(lue.EditValue) AndAlso Not lue.EditValue.ToString = "" Then
            Dim blnBreak As Boolean = False
            For row As Integer = 0 To dt.Rows.Count - 1
                If lue.EditValue.ToString = dt.Rows(row)(0).ToString Then
                    blnBreak = True
                    Exit For
                End If
            Next
            If blnBreak = False Then
                lue.EditValue = Nothing
            End If
        End If

        Dim Columns As Controls.LookUpColumnInfoCollection = lue.Properties.Columns
        Columns.Clear()
        Columns.Add(New LookUpColumnInfo(dt.Columns(0).ColumnName, 0))
        ' The ID column stays in the popup but hidden, so only display columns are shown.
        Columns(0).Visible = False
        For col As Integer = 1 To dt.Columns.Count - 1
            Columns.Add(New LookUpColumnInfo(dt.Columns(col).ColumnName, 0))
        Next

        lue.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        lue.Properties.SearchMode = SearchMode.AutoFilter
        ' Typing filters on column 1, the first visible column.
        lue.Properties.AutoSearchColumnIndex = 1

        Dim blnBreak2 As Boolean = False
        ' The name must match a column exactly; if none matches, column 1 is used as the display
        ' member.
        For col As Integer = 0 To dt.Columns.Count - 1
            If dt.Columns(col).ColumnName = strCOLUMN_DISPLAY Then
                lue.Properties.DisplayMember = strCOLUMN_DISPLAY
                blnBreak2 = True
                Exit For
            End If
        Next
        If blnBreak2 = False Then lue.Properties.DisplayMember = dt.Columns(1).ColumnName
        lue.Properties.ValueMember = dt.Columns(0).ColumnName

        lue.Properties.AppearanceDropDown.Font = lue.Font


        lue.Properties.AppearanceDisabled.Font = lue.Font
        lue.Properties.AppearanceDropDownHeader.Font = lue.Font
        lue.Properties.AppearanceFocused.Font = lue.Font
        lue.Properties.AppearanceReadOnly.Font = lue.Font
    End Sub
    Public Shared Sub CheckComboBox(ByRef ccb As DevExpress.XtraEditors.CheckedComboBoxEdit, dt As DataTable)
        '0 = VALUE    ID
        '1 = DISPLAY  Satzart

        ccb.Properties.DataSource = dt
        If ccb.Properties.DataSource.rows.count = 0 Then ccb.EditValue = Nothing

        ' Unlike LookUpEdit, an existing value is not checked against the new rows, and column 1
        ' is always the display member.
        ccb.Properties.DisplayMember = dt.Columns(1).ColumnName
        ccb.Properties.ValueMember = dt.Columns(0).ColumnName

        ccb.Properties.AppearanceDropDown.Font = ccb.Font
        ccb.Properties.AppearanceDisabled.Font = ccb.Font
        ccb.Properties.AppearanceFocused.Font = ccb.Font
        ccb.Properties.AppearanceReadOnly.Font = ccb.Font
    End Sub
End Class
