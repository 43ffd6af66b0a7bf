' Shows and stores the contracts linked to one header record as rows of an editable DevExpress
' grid, one link per row. Run records the header and access-control ids, loads the caption and
' message strings into ColString and fills the grid through RefreshGrid, so it must come before
' the other calls. Row checks (ValidRow_Gefahrdung) run both from the grid's ValidateRow event and
' from ValidData, and SaveGrid then writes the whole grid back with one MERGE limited to the
' current header. EnableButtons switches between read-only and editing mode, and bolEditMode
' carries that mode to the delete button and the column menu.
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore
Imports LanreTo
Imports JaldeRio

Public Class ucOBRINO_GridZugeordVertrag
    Private _Id_Kopf As Integer

    ''' <summary>
    ''' strTable and strField_FK are joined into every SQL text, and ColString supplies every
    ''' caption and error message, so all three must be set before RefreshGrid, validation or saving
    ''' run.
    ''' </summary>
    Private Id_Massnahme As Integer,
        Id_AclOrg As Integer,
        strTable As String,
        strField_FK As String,
        bolEditMode As Boolean,
        ColString As Collection = Nothing

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public Sub Run(pIdKopf As Integer, pIdMassnahme As Integer, pTyp As String, pId_AclOrg As Integer)
        Id_Massnahme = pIdMassnahme
        Id_Kopf = pIdKopf
        Id_AclOrg = pId_AclOrg

        ' The strings are loaded before RefreshGrid because the column captions and the lookup
        ' column aliases are read from ColString by key.
        ColString = C_Loc.LoadColString(2, "11,2698,2596,3752,764,762,796", "")
        ' Only "OBRINO" is mapped. Any other type leaves strTable and strField_FK unset.
        Select Case pTyp
            Case "OBRINO"
                strTable = "OBRINO_KOPF_VERTRAG_KOPF"
                strField_FK = "ID_OBRINO_KOPF"
        End Select

        C_Loc.LoadFormStrings(Me, "ucOBRINO_GridZugeordVertrag", True)
        RefreshGrid()
    End Sub
    Public Sub EnableButtons(pValue As Boolean)
        ' bolEditMode is set before EnableGrid because EnableGrid reads it to enable the delete
        ' button. pValue True means read-only, so the mode is its inverse.
        bolEditMode = Not pValue
        EnableGrid(gvData, pValue)
    End Sub
    Public Sub RefreshGrid()
        Dim strSql As String
        ' The "=0" & Id_Kopf text gives a number with a leading zero, e.g. header 57 becomes
        ' "=057". The LEFT JOINs keep a link row even when its contract or address is missing.
        strSql = "SELECT M.ID," &
            "M.ID_VERTRAG_KOPF, " &
            "VERTRAG_KOPF.DATUM_VERTRAG," &
            "ADR.KURZBEZEICHNUNG WB " &
            " FROM " & strTable & " M " &
             " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = M.ID_VERTRAG_KOPF" &
            " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" &
             " WHERE M." & strField_FK & "=0" & Id_Kopf
        strTable = "OBRINO_KOPF_VERTRAG_KOPF"
        strField_FK = "ID_OBRINO_KOPF"
        gcData.DataSource = C_Data.Table(strSql)

        With gvData
            For iField As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(iField).FieldName
                    Case "ID"
                        .Columns.Item(iField).Caption = ColString.Item("11")
                        ' The ID column becomes a delete button whose action removes the focused
                        ' row of gvData through Delete_GridRow.
                        .Columns.Item(iField).ColumnEdit = C_GridDX.FormatButtonEdit("DELETE",
                            Function() Delete_GridRow(gvData))
                        .Columns.Item(iField).OptionsColumn.AllowFocus = False
                        .Columns.Item(iField).OptionsColumn.TabStop = False
                    Case "ID_VERTRAG_KOPF"
                        .Columns.Item(iField).Caption = ColString.Item("762")
                        ' The lookup offers only contracts that are released but not closed, whose
                        ' address category is outgoing invoice or forest owner, and that pass the
                        ' ACL filter for Id_AclOrg. The date and owner aliases come from
                        ' ColString.
                        strSql = "SELECT " &
                            "VERTRAG_KOPF.ID," &
                            "VERTRAG_KOPF.NUMMER," &
                            "VERTRAG_KOPF.DATUM_VERTRAG '" & ColString.Item("764") & "'," &
                            "ADR.KURZBEZEICHNUNG '" & ColString.Item("796") & "'" &
                            " FROM VERTRAG_KOPF" &
                            " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS AND (T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 OR T_KAT_ADRESS.IST_WALDBESITZER = 1)" &
                            " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" &
                            " WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL " &
                            WfpNGgen.C_Selection.ACL("VERTRAG_KOPF", Id_AclOrg)
                        .Columns.Item(iField).ColumnEdit = C_GridDX.FormatLookUpGridEdit(C_Data.Table(strSql), "NUMMER")

                    Case "DATUM_VERTRAG"
                        .Columns.Item(iField).Caption = ColString.Item("764")
                        ' The date and owner columns are display only.
                        ' gvGefahrdungData_CellValueChanged fills them when the contract changes.
                        C_GridDX.ColumnDisabled(.Columns.Item(iField))
                    Case "WB"
                        .Columns.Item(iField).Caption = ColString.Item("796")
                        C_GridDX.ColumnDisabled(.Columns.Item(iField))
                    ' Any other column from the query, such as the link's ID_VERTRAG_KOPF twin
                    ' fields, is hidden and kept out of the customization form.
                    Case Else
                        .Columns.Item(iField).Visible = False
                        .Columns.Item(iField).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
            .ClearGrouping()

            gcData.ForceInitialize()
            ' With the focused cell appearance turned off, only the row highlight shows the focus.
            gvData.OptionsSelection.EnableAppearanceFocusedCell = False

        End With
    End Sub
    Public Function ValidData() As Boolean
        Dim rowHandle As Integer
        ' Closing the editor and committing the current row first makes a pending edit count in
        ' the checks below.
        gvData.CloseEditor()
        gvData.UpdateCurrentRow()

        For iRow As Integer = 0 To gvData.RowCount - 1
            rowHandle = gvData.GetRowHandle(iRow)
            ' GetDataRow is Nothing for rows without a data row, such as group rows, so only real
            ' rows are checked. The first failing row stops the loop and shows a message.
            If gvData.GetDataRow(rowHandle) IsNot Nothing Then
                If Not ValidRow_Gefahrdung(rowHandle) Then
                    C_MssgBox.Meldung("FE-G1-39{" & gcZugeordVertrag.Text & vbCrLf & "}", CType(16, ucMssgBoxTyp), "", "")

                    Return False
                End If
            End If
        Next
        Return True
    End Function
    Public Sub SaveGrid()
        Dim rowHandle As Integer,
            dsResult As DataSet

        ' An empty grid deletes every link of this header directly, because the MERGE below needs
        ' at least one source row.
        If gvData.DataRowCount = 0 Then
            C_Data.Table("DELETE FROM " & strTable & " WHERE " & strField_FK & " = 0" & Id_Kopf)
            Exit Sub
        End If
        Dim lstItems As New List(Of String)

        For iRow As Integer = 0 To gvData.RowCount - 1
            rowHandle = gvData.GetRowHandle(iRow)
            If gvData.GetDataRow(rowHandle) IsNot Nothing Then
                ' New rows have no ID, so ToString gives "" and "0" & "" becomes 0, which matches
                ' no stored row and leads to an insert. A comma in the contract id is turned into
                ' a dot, and an empty contract becomes NULL.
                lstItems.Add("SELECT " &
                             "0" & gvData.GetRowCellValue(rowHandle, "ID").ToString & " ID," &
                             Id_Kopf & " ID_KOPF," &
                             If(gvData.GetRowCellValue(rowHandle, "ID_VERTRAG_KOPF").ToString = "", "NULL", Replace(gvData.GetRowCellValue(rowHandle, "ID_VERTRAG_KOPF").ToString, ",", ".")) & " ID_VERTRAG_KOPF," &
                              (String.Format("{0} ID_USERS, {0} ID_USERS_ANDERUNG, {1} DATUM, {1} DATUM_ANDERUNG   ", C_SharedData.ID_User, "GETDATE()")))
            End If
        Next
        If lstItems.Count > 0 Then
            Dim strUnion As String = String.Join(" UNION ALL ", lstItems.ToList())


            ' The CTE limits the target to this header's rows and renames the key column to
            ' ID_KOPF. For example, with header 3, a source row (12, 3, contract 5) updates the
            ' stored link 12 and a row (0, 3, contract 7) is inserted. Any stored link of header 3
            ' missing from the grid is deleted, while other headers' links stay untouched.
            Call C_Data.ExecuteSQL(" WITH T AS (" &
                    " SELECT " &
                    " ID, " & strField_FK & " ID_KOPF, " &
                    " ID_VERTRAG_KOPF ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG " &
                    " FROM " & strTable &
                    " WHERE " & strField_FK & "=0" & Id_Kopf & " ) " &
                    " MERGE T AS target" &
                    " USING ( " & strUnion & " ) AS Source  " &
                    " ON (target.ID_KOPF = Source.ID_KOPF AND target.ID = Source.ID ) " &
                    " WHEN NOT MATCHED BY target THEN " &
                    " INSERT ( ID_KOPF , ID_VERTRAG_KOPF,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG ) VALUES ( ID_KOPF , ID_VERTRAG_KOPF, ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG  ) " &
                    " WHEN MATCHED  THEN " &
                    " UPDATE SET target.ID_VERTRAG_KOPF = Source.ID_VERTRAG_KOPF" &
                    " ,target.ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ", target.DATUM_ANDERUNG = GETDATE() " &
                    " WHEN NOT MATCHED BY Source " &
                    " THEN  " &
                    "  DELETE; ")

        End If
    End Sub
    ''' <summary>
    ''' rowIndex is a row handle. The function returns False when the row has no contract, repeats
    ''' another row's contract, or shares a customer address with another row's contract. Before it
    ''' sets the column error it focuses the offending row, so the error appears on that row.
    ''' </summary>
    Private Function ValidRow_Gefahrdung(rowIndex As Integer) As Boolean
        Dim iRowHandle As Integer
        ValidRow_Gefahrdung = False
        If gvData.GetRowCellValue(rowIndex, "ID_VERTRAG_KOPF") Is Nothing OrElse gvData.GetRowCellValue(rowIndex, "ID_VERTRAG_KOPF").ToString = "" Then
            gvData.FocusedRowHandle = rowIndex
            gvData.SetColumnError(gvData.Columns("ID_VERTRAG_KOPF"), ColString.Item("2698"))
            Exit Function
        End If

        For iRow As Integer = 0 To gvData.RowCount - 1
            iRowHandle = gvData.GetRowHandle(iRow)
            If gvData.GetDataRow(iRowHandle) IsNot Nothing Then
                ' The row itself and rows still without a contract are skipped, so a half-filled
                ' new row does not block the others.
                If iRowHandle = rowIndex OrElse gvData.GetRowCellValue(iRowHandle, "ID_VERTRAG_KOPF").ToString = "" Then Continue For
                If gvData.GetRowCellValue(iRowHandle, "ID_VERTRAG_KOPF") = gvData.GetRowCellValue(rowIndex, "ID_VERTRAG_KOPF") Then
                    gvData.FocusedRowHandle = iRowHandle
                    gvData.SetColumnError(gvData.Columns("ID_VERTRAG_KOPF"), String.Format(ColString.Item("2596"), ColString.Item("762")))
                    Exit Function
                End If
                ' The query finds a match when both contracts have the same ID_ADR_KU. ISNULL maps
                ' a missing address to 0, so two contracts without an address also count as the
                ' same owner.
                Dim strSql As String = "SELECT A.ID FROM VERTRAG_KOPF A" &
                            " INNER JOIN VERTRAG_KOPF B ON B.ID = " & gvData.GetRowCellValue(iRowHandle, "ID_VERTRAG_KOPF").ToString &
                            " WHERE A.ID = " & gvData.GetRowCellValue(rowIndex, "ID_VERTRAG_KOPF") &
                            " AND ISNULL(A.ID_ADR_KU,0) = ISNULL(B.ID_ADR_KU,0)"
                If C_Data.Table(strSql).Rows.Count <> 0 Then
                    gvData.FocusedRowHandle = iRowHandle
                    gvData.SetColumnError(gvData.Columns("ID_VERTRAG_KOPF"), String.Format(ColString.Item("2596"), ColString.Item("796")))
                    Exit Function
                End If
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' A negative focused handle is the new-item row or a group row. There the current edit is
    ''' cancelled instead of deleting a row. Nothing happens while the view is not editable.
    ''' </summary>
    Private Function Delete_GridRow(gv As GridView)
        Dim bolRet = False
        If gv.OptionsBehavior.Editable Then
            If gv.FocusedRowHandle < 0 Then
                gv.CloseEditor()
                gv.CancelUpdateCurrentRow()
                bolRet = True
            Else
                gv.DeleteRow(gv.FocusedRowHandle)
                bolRet = True
            End If
        End If

        Return bolRet
    End Function
    ''' <summary>
    ''' pValue True makes the grid read-only and sortable and removes the new-item row. False makes
    ''' it editable and places the new-item row at the bottom.
    ''' </summary>
    Private Sub EnableGrid(gv As GridView, pValue As Boolean)

        gv.OptionsCustomization.AllowSort = pValue
        gv.OptionsBehavior.Editable = Not pValue
        gv.OptionsView.NewItemRowPosition = If(pValue, NewItemRowPosition.None, NewItemRowPosition.Bottom)

        If gv.Columns.Item("ID") IsNot Nothing Then
            With gv.Columns.Item("ID")
                .OptionsColumn.AllowEdit = Not pValue
                .OptionsColumn.AllowFocus = Not pValue
                .OptionsColumn.ReadOnly = Not pValue

                If gv.Columns.Item("ID").ColumnEdit IsNot Nothing Then
                    If TypeOf gv.Columns.Item("ID").ColumnEdit Is RepositoryItemButtonEdit Then
                        ' Only the first button of the delete editor is switched, following
                        ' bolEditMode.
                        CType(gv.Columns.Item("ID").ColumnEdit, RepositoryItemButtonEdit).Buttons(0).Enabled = bolEditMode
                    End If
                End If
            End With
        End If
    End Sub

    Private Sub gv_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvData.PopupMenuShowing

        ' In the column header menu only the items with the listed GridStringId tags stay, and
        ' only outside edit mode. Every other item is hidden. Other menu types keep their default
        ' items.
        Select Case e.MenuType
            Case GridMenuType.Column
                Dim menu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = e.Menu
                For iMenuItem As Integer = 0 To menu.Items.Count - 1
                    Select Case menu.Items(iMenuItem).Tag
                        Case CType(33, GridStringId), CType(34, GridStringId), CType(93, GridStringId), CType(94, GridStringId), CType(41, GridStringId), CType(45, GridStringId)
                            menu.Items(iMenuItem).Visible = Not bolEditMode
                        Case Else
                            menu.Items(iMenuItem).Visible = False
                    End Select
                Next
            Case Else

        End Select
    End Sub
    Private Sub gv_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvData.InvalidRowException
        ' NoAction suppresses the grid's own error dialog for an invalid row. The column error set
        ' by ValidRow_Gefahrdung stays visible and the row keeps focus.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub gvGefahrdungData_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvData.ValidateRow
        ' The same check as ValidData runs here, so an invalid row cannot be left while it is
        ' being edited.
        e.Valid = ValidRow_Gefahrdung(e.RowHandle)
    End Sub

    Private Sub gvGefahrdungData_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvData.CellValueChanged
        If e.Column.FieldName <> "ID_VERTRAG_KOPF" Then Exit Sub

        ' Clearing the contract also clears its date and owner, so no stale values stay on the
        ' row.
        If e.Value Is Nothing OrElse IsDBNull(e.Value) OrElse e.Value.ToString = "" Then
            gvData.SetRowCellValue(e.RowHandle, "DATUM_VERTRAG", DBNull.Value)
            gvData.SetRowCellValue(e.RowHandle, "WB", DBNull.Value)
            Exit Sub
        End If

        ' "= 0" & value yields a numeric literal such as 0123. No match, for example for a removed
        ' contract, clears the dependent cells.
        Dim dt As DataTable = C_Data.Table("SELECT VERTRAG_KOPF.ID,VERTRAG_KOPF.NUMMER,VERTRAG_KOPF.DATUM_VERTRAG,ADR.KURZBEZEICHNUNG WB FROM VERTRAG_KOPF LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU WHERE VERTRAG_KOPF.ID = 0" & e.Value.ToString)
        If dt.Rows.Count > 0 Then
            gvData.SetRowCellValue(e.RowHandle, "DATUM_VERTRAG", c_format.to_string(dt.Rows(0).Item("DATUM_VERTRAG"), "dd.MM.yyyy"))
            gvData.SetRowCellValue(e.RowHandle, "WB", dt.Rows(0).Item("WB").ToString)
        Else
            gvData.SetRowCellValue(e.RowHandle, "DATUM_VERTRAG", DBNull.Value)
            gvData.SetRowCellValue(e.RowHandle, "WB", DBNull.Value)
        End If
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Hidden keeps the designer from writing this property into the form's generated code.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf() As Integer
        Get
            Return _Id_Kopf
        End Get
        Set(value As Integer)
            _Id_Kopf = value
        End Set
    End Property

End Class
