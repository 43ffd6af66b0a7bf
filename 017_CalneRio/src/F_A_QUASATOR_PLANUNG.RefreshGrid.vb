' Reloads the quasator planning grid for the current address and sets up its columns. It can also
' move focus back to a given record. RefreshGrid gets the rows from a stored procedure keyed by
' IdAdr. It gives the known columns localized captions and a read-only look, hides the key
' columns, and makes every other column editable. It then finds the requested ID in the view and
' calls RefreshGmap last, after the grid holds the new data and focus.
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Microsoft.Data.SqlClient
Imports JalviVia.Util
Imports DorlaVex
Imports MidetorLocCore
Imports ValvaLia.Util
Partial Public Class F_A_QUASATOR_PLANUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pSelId is the ID of the row to focus after reloading; 0 skips the search and leaves focus
    ''' where the new binding puts it.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelId As Integer)

        Dim Id As Integer
        Dim findRow As Integer

        ' An empty IdAdr becomes 0 for the ID_ADR parameter; any other value is converted
        ' implicitly from the string to Integer.
        If IdAdr = "" Then
            Id = 0
        Else
            Id = IdAdr
        End If

        ' Setting DataSource replaces the grid's rows with the procedure's result set, so column
        ' settings are applied after the rows are bound.
        gcQuasator.DataSource = C_Data.Table("midetor_QUASATOR_PLANUNG_SEL", _
                                             New SqlParameter() {C_Data.ParBindInt32("ID_ADR", Id)})

        Dim ColString As Collection

        ' The key list must contain every key that ColString.Item looks up below, because each
        ' caption is fetched by its key as a string.
        ColString = C_Loc.LoadColString(2, "6,262,317,318,319,320,321,322,323,324,325,611,989")

        With gvQuasator
            ' Each column is handled by its FieldName: listed display columns become read-only
            ' with the skin's disabled background, key columns are hidden, and all other columns
            ' fall through to Case Else.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ColString.Item("262")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "ACL_KURZ"
                        .Columns(i).Caption = ColString.Item("6")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "ADR_LANG"
                        .Columns(i).Caption = ColString.Item("611")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "WO1"
                        .Columns(i).Caption = ColString.Item("317")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "WO2"
                        .Columns(i).Caption = ColString.Item("318")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "WO3"
                        .Columns(i).Caption = ColString.Item("319")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "WO4"
                        .Columns(i).Caption = ColString.Item("320")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "WO5"
                        .Columns(i).Caption = ColString.Item("321")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "WO6"
                        .Columns(i).Caption = ColString.Item("322")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "ORTSNAME"
                        .Columns(i).Caption = ColString.Item("324")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "LANG"
                        .Columns(i).Caption = ColString.Item("323")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "HEKTAR"
                        .Columns(i).Caption = ColString.Item("325")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "ID_ACL", _
                         "ACL_LANG", _
                         "ID_ADR_WB", _
                         "ADR_NUMMER", _
                         "ID_QUASATOR_PLANUNG", _
                         "ID_T_QUASATOR"
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.AllowEdit = False
                    ' Any field not named above becomes editable and is tagged "UPDATE", including
                    ' fields the procedure adds later.
                    Case Else
                        .Columns(i).Tag = "UPDATE"
                        .Columns(i).OptionsColumn.AllowEdit = True
                End Select
            Next
        End With

        ' Clearing grouping keeps the rows flat before the ID is searched.
        gvQuasator.ClearGrouping()

        ' Forces the view to initialize against the new data source, so the column lookup and the
        ' search below work right away.
        gcQuasator.ForceInitialize()

        gvQuasator.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelId <> 0 Then
            ' findRow is still 0 here, so the search starts at the first row. It compares display
            ' text, so pSelId 42 matches the cell shown as "42" in the hidden ID column.
            ' Integer.MinValue means no match.
            findRow = gvQuasator.LocateByDisplayText(findRow, _
                                                       gvQuasator.Columns("ID"), _
                                                       CStr(pSelId))
            If findRow <> Integer.MinValue Then
                gvQuasator.FocusedRowHandle = findRow
                gvQuasator.MakeRowVisible(findRow, False)
                ' When bbiNeu's Tag is "NEW", focus moves to the last row and then one step
                ' further instead of staying on the row that was found.
                If bbiNeu.Tag = "NEW" Then
                    gvQuasator.MoveLast()
                    gvQuasator.MoveNext()
                End If
            End If
        End If

        ' Runs after the grid reload and row focus, so the map uses the current data.
        RefreshGmap()

    End Sub

End Class
