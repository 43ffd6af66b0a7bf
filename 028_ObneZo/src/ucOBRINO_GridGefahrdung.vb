' A user control that lists, edits and saves hazard rows linked to one header record in a
' DevExpress grid. Run must come first: it picks the table and foreign-key column from the type
' string, loads localized captions into ColString, then calls RefreshGrid, which queries the rows
' and sets up each column. strTable, strField_FK, Id_Kopf, Id_Massnahme and ColString are set in
' Run and read by every later query. EnableButtons switches the grid between browsing and editing.
' ValidData is meant to run before SaveGrid, which writes the whole grid back to the header's rows
' with one MERGE statement.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Globalization
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports JalviVia.C_GridDX
Imports DorlaVex
Imports MidetorLocCore


Public Class ucOBRINO_GridGefahrdung

#Region "Fields"
    Private _Id_Kopf As Integer
    Private Id_Massnahme As Integer
    Private strTable As String
    Private strField_FK As String
    ''' <summary>
    ''' Set to the opposite of the EnableButtons argument, so it is True while the grid is editable;
    ''' it enables the delete button and hides most column-menu items.
    ''' </summary>
    Private bolEditMode As Boolean
    ''' <summary>
    ''' Captions keyed by the ids passed to LoadColString in Run; RefreshGrid and
    ''' ValidRow_Gefahrdung read them by key ("11", "3752", "3731", "2698", "3788").
    ''' </summary>
    Private ColString As Collection = Nothing
#End Region

#Region "Properties"
    ''' <summary>
    ''' Hidden serialization stops the designer from writing this value into the hosting form's
    ''' code, so the header id only comes from Run or the setter at runtime.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf As Integer
        Get
            Return _Id_Kopf
        End Get
        Set(value As Integer)
            _Id_Kopf = value
        End Set
    End Property
#End Region

#Region "Constructor"

    'standard constructor needed for designer place holder
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
#End Region

#Region "Public Methods"

    Public Sub Run(pIdMassnahme As Integer, pTyp As String)
        ' Overload for callers without a header; the header id is 0, so queries filter on a
        ' foreign key of 0.
        Run(0, pIdMassnahme, pTyp)
    End Sub

    Public Sub Run(pIdKopf As Integer, pIdMassnahme As Integer, pTyp As String)
        Id_Massnahme = pIdMassnahme
        Id_Kopf = pIdKopf

        Me.ColString = C_Loc.LoadColString(2, "11,3752,3731,2698,3788", "")
        ' Only "OBRINO" and "AA" set the table and foreign key. Any other value leaves both unset,
        ' and every later SQL statement depends on them.
        Select Case pTyp

            Case "OBRINO"
                strTable = "OBRINO_KOPF_GEFAEHRDUNG"
                strField_FK = "ID_OBRINO_KOPF"

            Case "AA"
                strTable = "OBRINO_AA_KOPF_GEFAEHRDUNG"
                strField_FK = "ID_OBRINO_AA_KOPF"

        End Select


        ' Localizes the control's own strings before the grid is built, so RefreshGrid runs with
        ' captions already loaded.
        C_Loc.LoadFormStrings(Me, "ucOBRINO_GridGefahrdung", True)
        Me.RefreshGrid()

    End Sub


    Public Sub EnableButtons(pValue As Boolean)
        bolEditMode = Not pValue
        EnableGrid(gvGefahrdungData, pValue)

    End Sub

    Public Sub RefreshGrid()
        ' The WHERE clause appends the id after a literal 0, e.g. Id_Kopf 42 gives "=042", which
        ' SQL reads as 42. The LEFT JOIN keeps rows whose hazard has no match, with a null LANG.
        gcGefahrdungData.DataSource = C_Data.Table("SELECT M.ID,M.ID_T_OBRINO_GEFAEHRDUNG, " _
                                     & "T_OBRINO_GEFAEHRDUNG.LANG T_OBRINO_GEFAEHRDUNG_LANG ," _
                                     & " M.BEMERKUNG FROM " & strTable & " M " _
                                     & " LEFT JOIN T_OBRINO_GEFAEHRDUNG ON T_OBRINO_GEFAEHRDUNG.ID =M.ID_T_OBRINO_GEFAEHRDUNG" _
                                     & " WHERE M." & strField_FK & "=0" & Me.Id_Kopf)
        With gvGefahrdungData
            ' Columns are configured by field name; any column not listed below is hidden and also
            ' removed from the customization form, so users cannot bring it back.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "ID"
                        .Columns.Item(i).Caption = Me.ColString.Item("11")
                        ' The ID column is shown as a delete button; clicking it calls
                        ' Delete_GridRow on this view instead of editing the id.
                        .Columns.Item(i).ColumnEdit = FormatButtonEdit("DELETE",
                        Function() Delete_GridRow(gvGefahrdungData))
                        .Columns.Item(i).OptionsColumn.AllowFocus = False
                        .Columns.Item(i).OptionsColumn.TabStop = False

                    Case "ID_T_OBRINO_GEFAEHRDUNG"
                        .Columns.Item(i).Caption = Me.ColString.Item("3752")
                        ' The lookup is re-queried on every refresh and offers only hazards not
                        ' flagged UNZULASSIG (null counts as 0) that belong to Id_Massnahme,
                        ' ordered by LDNR and showing KURZ.
                        .Columns.Item(i).ColumnEdit =
                            FormatLookUpGridEdit(C_Data.Table("SELECT ID,KURZ, LANG FROM T_OBRINO_GEFAEHRDUNG " _
                                                    & " WHERE  ISNULL(T_OBRINO_GEFAEHRDUNG.UNZULASSIG,0)=0 " _
                                                    & " AND T_OBRINO_GEFAEHRDUNG.ID_T_OBRINO_MASSNAHMEN =0" & Me.Id_Massnahme _
                                                    & " ORDER BY T_OBRINO_GEFAEHRDUNG.LDNR"), "KURZ")

                    Case "T_OBRINO_GEFAEHRDUNG_LANG"
                        .Columns.Item(i).Caption = Me.ColString.Item("3788")
                        ' The long text is display-only; gvGefahrdungData_CellValueChanged fills
                        ' it whenever the hazard changes.
                        ColumnDisabled(.Columns.Item(i))
                    Case "BEMERKUNG"
                        .Columns.Item(i).Caption = Me.ColString.Item("3731")
                        .Columns.Item(i).ColumnEdit = FormatColText(500)

                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False

                End Select
            Next
        End With

        Me.gvGefahrdungData.ClearGrouping()
        Me.gcGefahrdungData.ForceInitialize()
        gvGefahrdungData.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    Public Function ValidData() As Boolean
        ' Closing the editor and committing the current row first makes the loop below see a value
        ' the user is still typing.
        gvGefahrdungData.CloseEditor()
        gvGefahrdungData.UpdateCurrentRow()
        For i As Integer = 0 To gvGefahrdungData.RowCount - 1
            Dim rowhandle As Integer = gvGefahrdungData.GetRowHandle(i)

            ' Rows without a DataRow behind them (for example group rows) carry no data and are
            ' skipped.
            If gvGefahrdungData.GetDataRow(rowhandle) Is Nothing Then
                ' assumes a DataTable is the data source of the view 
                Continue For
            End If

            If Not ValidRow_Gefahrdung(rowhandle) Then

                ' Stops at the first invalid row with a warning that includes the group box
                ' caption; the column error set by ValidRow_Gefahrdung marks the cell.
                C_MssgBox.Meldung("FE-G1-39{" & gcGefahrdung.Text & vbCrLf & "}",
                                    ucMssgBoxTyp.MssgWarning, "", "")
                Return False
            End If
        Next
        Return True
    End Function

    Public Sub SaveGrid()
        Dim strSql As String

        ' With no data rows, every row of this header is deleted directly, because the MERGE below
        ' needs a non-empty source.
        If gvGefahrdungData.DataRowCount = 0 Then
            C_Data.Table("DELETE FROM " & Me.strTable & " WHERE " & Me.strField_FK & " = 0" & Me.Id_Kopf)
            Exit Sub
        End If

        Dim lstSqlRows As New List(Of String)

        For i As Integer = 0 To gvGefahrdungData.RowCount - 1

            Dim rowhandle As Integer = gvGefahrdungData.GetRowHandle(i)

            If gvGefahrdungData.GetDataRow(rowhandle) Is Nothing Then
                ' assumes a DataTable is the data source of the view 
                Continue For
            End If

            ' SqlNumber yields "" for an empty hazard, which is written as NULL below.
            Dim strIdGefahrdung As String = SqlNumber(gvGefahrdungData.GetRowCellValue(rowhandle, "ID_T_OBRINO_GEFAEHRDUNG"))

            ' Each grid row becomes one SELECT of literals. The id gets a leading 0, so a new row
            ' with an empty ID becomes 0 and an existing id 17 becomes 017 = 17. Quotes in the
            ' remark are doubled, and both user columns get the current user and both date columns
            ' GETDATE().
            lstSqlRows.Add("SELECT 0" & SqlNumber(gvGefahrdungData.GetRowCellValue(rowhandle, "ID")) & " ID," _
                             & Me.Id_Kopf & " ID_KOPF," _
                             & If(strIdGefahrdung = "",
                                  "NULL",
                                  strIdGefahrdung) _
                             & " ID_T_OBRINO_GEFAEHRDUNG," _
                             & If(gvGefahrdungData.GetRowCellValue(rowhandle, "BEMERKUNG").ToString() = "",
                                  "NULL",
                                  "'" & Replace(gvGefahrdungData.GetRowCellValue(rowhandle, "BEMERKUNG").ToString(), "'", "''") & "'") _
                             & " BEMERKUNG," _
                                      & String.Format("{0} ID_USERS, {0} ID_USERS_ANDERUNG, {1} DATUM, {1} DATUM_ANDERUNG   ", C_SharedData.ID_User, "GETDATE()"))
        Next
        ' Also covers a grid whose rows were all skipped above, which would leave the USING clause
        ' empty.
        If lstSqlRows.Count = 0 Then Exit Sub
        ' UNION ALL stacks the row SELECTs into one derived table used as the MERGE source.
        Dim strSqlRows = String.Join(" UNION ALL ", lstSqlRows.ToList)
        ' The CTE limits the target to this header's rows, so WHEN NOT MATCHED BY Source deletes
        ' only this header's rows that are gone from the grid. Rows match on header and ID, so new
        ' rows (ID 0) are inserted without an ID, and matched rows only update hazard, remark,
        ' changing user and change date.
        strSql = " WITH T AS ( SELECT  ID, " & Me.strField_FK & " ID_KOPF, " _
                                 & " ID_T_OBRINO_GEFAEHRDUNG ,BEMERKUNG ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG " _
                 & " FROM " & Me.strTable & " WHERE " & Me.strField_FK & "=0" & Me.Id_Kopf & " ) " _
                 & " MERGE T AS target USING ( " & strSqlRows & " ) AS Source  " _
                 & " ON (target.ID_KOPF = Source.ID_KOPF AND target.ID = Source.ID )  " _
                 & " WHEN NOT MATCHED BY target THEN  INSERT ( ID_KOPF , ID_T_OBRINO_GEFAEHRDUNG, BEMERKUNG " _
                 & " ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG ) VALUES ( ID_KOPF , ID_T_OBRINO_GEFAEHRDUNG, BEMERKUNG " _
                 & " ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG  ) " _
                 & " WHEN MATCHED  THEN " _
                 & " UPDATE SET target.ID_T_OBRINO_GEFAEHRDUNG = Source.ID_T_OBRINO_GEFAEHRDUNG " _
                 & ", target.BEMERKUNG = Source.BEMERKUNG " _
                 & ",target.ID_USERS_ANDERUNG = " & C_SharedData.ID_User _
                 & ", target.DATUM_ANDERUNG = GETDATE() " _
                 & " WHEN NOT MATCHED BY Source  " _
                 & " THEN  " _
                 & "  DELETE; "

        C_Data.ExecuteSQL(strSql)

    End Sub

#End Region

#Region "Private Methodt"

    ''' <summary>
    ''' Parses with the current culture and prints with the invariant one, so the SQL text always
    ''' uses a dot separator; e.g. "1,5" under a German culture becomes "1.5". Empty, null or DBNull
    ''' input returns "", which callers turn into NULL or a bare 0.
    ''' </summary>
    Private Shared Function SqlNumber(value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) OrElse value.ToString() = "" Then Return ""
        Return Convert.ToDecimal(value, CultureInfo.CurrentCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Only the hazard column is required: an empty or missing value puts the localized "2698" text
    ''' on that column and fails the row. Despite its name, rowIndex is used as a row handle.
    ''' </summary>
    Private Function ValidRow_Gefahrdung(rowIndex As Integer) As Boolean
        Dim ResultCheck As Boolean = True

        For y As Integer = 0 To gvGefahrdungData.Columns.Count - 1
            Select Case gvGefahrdungData.Columns(y).FieldName

                Case "ID_T_OBRINO_GEFAEHRDUNG"

                    If gvGefahrdungData.GetRowCellValue(rowIndex, gvGefahrdungData.Columns(y).FieldName) Is Nothing _
                            OrElse gvGefahrdungData.GetRowCellValue(rowIndex, gvGefahrdungData.Columns(y).FieldName).ToString = "" Then

                        gvGefahrdungData.SetColumnError(gvGefahrdungData.Columns(y), Me.ColString.Item("2698"))
                        ResultCheck = False
                        Exit For

                    End If

            End Select
        Next

        Return ResultCheck
    End Function

    ''' <summary>
    ''' Does nothing unless the view is editable. A negative focused handle means the new-item row,
    ''' whose pending edit is cancelled rather than deleted; any other focused row is removed from
    ''' the data source, and SaveGrid's MERGE later deletes it in the database.
    ''' </summary>
    Private Function Delete_GridRow(ByVal gv As GridView)

        Delete_GridRow = False
        If gv.OptionsBehavior.Editable Then
            If gv.FocusedRowHandle < 0 Then
                gv.CloseEditor()
                gv.CancelUpdateCurrentRow()
                Delete_GridRow = True
            Else
                gv.DeleteRow(gv.FocusedRowHandle)
                Delete_GridRow = True
            End If
        End If

    End Function

    ''' <summary>
    ''' pValue True gives a read-only view that can be sorted and has no new-item row; False makes
    ''' it editable with the new-item row at the bottom. The delete button reads bolEditMode, so
    ''' that field has to be set before this call, as EnableButtons does.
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
                If gv.Columns.Item("ID").ColumnEdit IsNot Nothing AndAlso
                            TypeOf (gv.Columns.Item("ID").ColumnEdit) Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit Then

                    CType(gv.Columns.Item("ID").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(0).Enabled = bolEditMode

                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' In column menus only the best-fit, clear-filter, clear-sorting and grouping items can
    ''' appear, and only while not editing; every other item is hidden.
    ''' </summary>
    Private Sub gv_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvGefahrdungData.PopupMenuShowing
        Select Case e.MenuType
            Case GridMenuType.Column
                Dim menu As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)

                For i As Integer = 0 To (menu.Items.Count - 1)

                    Select Case menu.Items(i).Tag
                        Case GridStringId.MenuColumnBestFit, GridStringId.MenuColumnBestFitAllColumns,
                         GridStringId.MenuColumnClearFilter, GridStringId.MenuColumnClearSorting, GridStringId.MenuColumnSortGroup, GridStringId.MenuColumnGroup
                            menu.Items(i).Visible = Not bolEditMode

                        Case Else
                            menu.Items(i).Visible = False

                    End Select

                Next
        End Select
    End Sub

    Private Sub gv_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) _
                                                        Handles gvGefahrdungData.InvalidRowException
        ' Suppresses DevExpress's default error message when ValidateRow rejects a row; the column
        ' error from ValidRow_Gefahrdung is the only feedback.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub gvGefahrdungData_ValidateRow(sender As Object, e As ValidateRowEventArgs) _
                    Handles gvGefahrdungData.ValidateRow
        ' Reuses the same check as ValidData, so a row without a hazard is rejected while editing
        ' as well as before saving.
        e.Valid = ValidRow_Gefahrdung(e.RowHandle)
    End Sub

    Private Sub gvGefahrdungData_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvGefahrdungData.CellValueChanged
        ' Keeps the read-only long text in step with the chosen hazard: an empty value clears it,
        ' a known id copies LANG from T_OBRINO_GEFAEHRDUNG, and an unknown id clears it.
        If e.Column.FieldName = "ID_T_OBRINO_GEFAEHRDUNG" Then

            If e.Value Is Nothing OrElse IsDBNull(e.Value) OrElse e.Value.ToString = "" Then
                gvGefahrdungData.SetRowCellValue(e.RowHandle, "T_OBRINO_GEFAEHRDUNG_LANG", DBNull.Value)
                Exit Sub
            End If

            Dim dtGefahrdung As DataTable = C_Data.Table("SELECT ID, LANG FROM T_OBRINO_GEFAEHRDUNG WHERE ID=0" & SqlNumber(e.Value))
            If dtGefahrdung.Rows.Count > 0 Then
                gvGefahrdungData.SetRowCellValue(e.RowHandle, "T_OBRINO_GEFAEHRDUNG_LANG", dtGefahrdung.Rows(0)("LANG").ToString)
            Else
                gvGefahrdungData.SetRowCellValue(e.RowHandle, "T_OBRINO_GEFAEHRDUNG_LANG", DBNull.Value)
            End If
            dtGefahrdung = Nothing
        End If

    End Sub
#End Region

End Class
