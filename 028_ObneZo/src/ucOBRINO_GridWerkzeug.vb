' Shows, checks and saves the tool rows that belong to one header record, in a DevExpress grid,
' for one of two header tables chosen by a type code. Run stores the header and measure ids, picks
' the table and key column, loads captions and then calls RefreshGrid, so it must come before the
' other calls. EnableButtons switches between browsing and editing. ValidData checks each data
' row, then SaveGrid merges the grid contents back into the table. The ids, table name, key column
' and caption collection are shared state used by the grid, check and save steps.
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports MidetorLocCore

Public Class ucOBRINO_GridWerkzeug


    ' Member variables
    Private Id_Massnahme As Integer
    ''' <summary>
    ''' True while the grid is editable. EnableButtons sets it to the opposite of its argument, and
    ''' it controls the delete button and the column menu.
    ''' </summary>
    Private bolEditMode As Boolean
    Private strTable As String
    Private strField_FK As String
    ''' <summary>
    ''' Captions and the validation message, loaded in Run and read with the string keys "11",
    ''' "3084", "3731" and "2698".
    ''' </summary>
    Dim ColString As Collection = Nothing
#Region "Constructor"

    ''' <summary>
    ''' Hidden from designer serialization so that only Run sets it; the two-argument overload sets
    ''' it to 0.
    ''' </summary>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)> Public Property Id_Kopf As Integer

#End Region

    Public Sub Run(pIdMassnahme As Integer, pTyp As String)

        ' Header 0 makes RefreshGrid and SaveGrid work on the rows whose key column equals 0.
        Run(0, pIdMassnahme, pTyp)

    End Sub

    Public Sub Run(pIdKopf As Integer, pIdMassnahme As Integer, pTyp As String)
        Id_Massnahme = pIdMassnahme
        Id_Kopf = pIdKopf
        ColString = C_Loc.LoadColString(2, "11,3084,3731,2698", "")
        ' Only "OBRINO" and "AA" set the table and key column that RefreshGrid and SaveGrid build
        ' their SQL from.
        Select Case pTyp
            Case "OBRINO"
                strTable = "OBRINO_KOPF_WERKZEUG"
                strField_FK = "ID_OBRINO_KOPF"
            Case "AA"
                strTable = "OBRINO_AA_KOPF_WERKZEUG"
                strField_FK = "ID_OBRINO_AA_KOPF"
        End Select
        C_Loc.LoadFormStrings(Me, "ucOBRINO_GridWerkzeug", True)

        ' Comes last because the query needs the table and key column chosen above.
        RefreshGrid()

    End Sub
    Public Sub EnableButtons(pValue As Boolean)

        ' pValue True means read-only. bolEditMode is set first because EnableGrid reads it to
        ' enable the delete button.
        bolEditMode = Not pValue
        EnableGrid(gvWerkzeugData, pValue)

    End Sub
#Region "Grid"
    ''' <summary>
    ''' Reloads this header's rows from strTable and sets up the three visible columns. The id is
    ''' appended after a literal 0, so header 42 gives the condition =042, which SQL reads as 42.
    ''' </summary>
    Public Sub RefreshGrid()
        ' Werkzeugdaten für aktuellen Setup

        gcWerkzeugData.DataSource = C_Data.Table("SELECT ID,ID_T_OBRINO_WERKZEUG, BEMERKUNG FROM " & strTable & " WHERE " & strField_FK & "=0" & Id_Kopf)
        With gvWerkzeugData

            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ColString("11")

                        ' The button editor runs Delete_GridRow on this view. The column cannot
                        ' take focus, so Tab skips it.
                        .Columns(i).ColumnEdit = C_GridDX.FormatButtonEdit("DELETE", Function() Delete_GridRow(gvWerkzeugData))

                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).OptionsColumn.TabStop = False
                    Case "ID_T_OBRINO_WERKZEUG"
                        .Columns(i).Caption = ColString("3084")

                        ' The lookup lists only tools that are not flagged UNZULASSIG and that
                        ' belong to the current measure, in LDNR order, and shows LANG. The
                        ' measure id uses the same 0 prefix.
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpGridEdit(C_Data.Table("SELECT ID,KURZ, LANG FROM T_OBRINO_WERKZEUG  WHERE ISNULL(T_OBRINO_WERKZEUG.UNZULASSIG,0)=0 " &
                                                                                             " AND T_OBRINO_WERKZEUG.ID_T_OBRINO_MASSNAHMEN =0" & Id_Massnahme & " ORDER BY T_OBRINO_WERKZEUG.LDNR"), "LANG")
                    Case "BEMERKUNG"
                        .Columns(i).Caption = ColString("3731")

                        .Columns(i).ColumnEdit = C_GridDX.FormatColText(500)

                    Case Else
                        ' Hides every other column and keeps it out of the customization form.
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next

        End With
        gvWerkzeugData.ClearGrouping()
        ' Forces the grid to build its columns and editors now, before the first display.
        gcWerkzeugData.ForceInitialize()

        gvWerkzeugData.OptionsSelection.EnableAppearanceFocusedCell = False

    End Sub
    ''' <summary>
    ''' Returns False at the first data row whose tool is empty, after showing one message; returns
    ''' True otherwise.
    ''' </summary>
    Public Function ValidData() As Boolean

        Dim rowHandle As Integer

        ' Closing the editor and committing the row first makes the value still in an open cell
        ' count in the check.
        gvWerkzeugData.CloseEditor()
        gvWerkzeugData.UpdateCurrentRow()

        For i = 0 To gvWerkzeugData.RowCount - 1
            rowHandle = gvWerkzeugData.GetRowHandle(i)
            ' Group rows and the new-item row have no DataRow and are skipped.
            If gvWerkzeugData.GetDataRow(rowHandle) Is Nothing Then Continue For
            If Not ValidRow_Werkzeug(rowHandle) Then
                C_MssgBox.Meldung("FE-G1-39{" & gcWerkzeug.Text & vbCrLf & "}", ucMssgBoxTyp.Information, "", "")
                Return False
            End If
        Next

        ValidData = True

    End Function
    Public Sub SaveGrid()

        Dim str_SQL_Values As List(Of String)
        Dim AllValues As String

        ' With no rows, AllValues would be empty and the MERGE below could not be built. A plain
        ' DELETE clears this header's rows instead.
        If gvWerkzeugData.DataRowCount = 0 Then
            C_Data.Table("DELETE FROM " & strTable & " WHERE " & strField_FK & " = 0" & Id_Kopf)
            Exit Sub
        End If

        str_SQL_Values = New List(Of String)

        ' Schritt 1: Vorbereiten der Daten für die Einfügung
        For i = 0 To gvWerkzeugData.RowCount - 1
            Dim rowHandle As Integer = gvWerkzeugData.GetRowHandle(i)

            If gvWerkzeugData.GetDataRow(rowHandle) Is Nothing Then Continue For

            ' One SELECT per row. An empty ID becomes 0. Quotes in the remark are doubled.
            ' Example: ID 17, header 42, tool 5, remark it's gives "SELECT 017 ID,42 ID_KOPF,5
            ' ID_T_OBRINO_WERKZEUG,'it''s' BEMERKUNG,...".
            str_SQL_Values.Add(
            "SELECT 0" & gvWerkzeugData.GetRowCellValue(rowHandle, "ID").ToString & " ID," &
                                  Id_Kopf & " ID_KOPF," &
                                  If(gvWerkzeugData.GetRowCellValue(rowHandle, "ID_T_OBRINO_WERKZEUG").ToString = "", "NULL", Replace(gvWerkzeugData.GetRowCellValue(rowHandle, "ID_T_OBRINO_WERKZEUG").ToString, ",", ".")) & " ID_T_OBRINO_WERKZEUG," &
                                  If(gvWerkzeugData.GetRowCellValue(rowHandle, "BEMERKUNG").ToString = "", "NULL", "'" & Replace(gvWerkzeugData.GetRowCellValue(rowHandle, "BEMERKUNG").ToString, "'", "''") & "'") & " BEMERKUNG," &
                                  String.Format("{0} ID_USERS, {0} ID_USERS_ANDERUNG, {1} DATUM, {1} DATUM_ANDERUNG   ", ID_User, "GETDATE()"))

        Next

        ' Schritt 2: Daten in die Werkzeugtabelle einfügen

        If str_SQL_Values.Count > 0 Then

            ' The per-row SELECTs are joined into one derived table that serves as the MERGE
            ' source.
            AllValues = String.Join(" UNION ALL ", str_SQL_Values.ToList)

            ' The CTE limits the target to the current header and renames the key column to
            ' ID_KOPF, so one statement serves both tables. Source rows that match no target ID,
            ' such as new rows carrying 0, are inserted. Matched rows get the new tool, remark,
            ' changing user and time. Rows of this header that are missing from the grid are
            ' deleted, which is how deletions in the grid reach the table.
            C_Data.ExecuteSQL(
" WITH T AS ( SELECT " &
" ID, " & strField_FK & " ID_KOPF, " &
" ID_T_OBRINO_WERKZEUG ,BEMERKUNG ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG " &
" FROM " & strTable & " WHERE " & strField_FK & "=0" & Id_Kopf & " )" &
" MERGE T AS target USING ( " & AllValues & " ) AS Source  " &
" ON (target.ID_KOPF = Source.ID_KOPF AND target.ID = Source.ID ) " &
" WHEN NOT MATCHED BY target THEN " &
" INSERT ( ID_KOPF , ID_T_OBRINO_WERKZEUG, BEMERKUNG  ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG ) VALUES ( ID_KOPF , ID_T_OBRINO_WERKZEUG, BEMERKUNG  ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG  ) " &
" WHEN MATCHED  THEN " &
" UPDATE SET target.ID_T_OBRINO_WERKZEUG = Source.ID_T_OBRINO_WERKZEUG , target.BEMERKUNG = Source.BEMERKUNG ,target.ID_USERS_ANDERUNG = " & ID_User & ", target.DATUM_ANDERUNG = GETDATE() " &
" WHEN NOT MATCHED BY Source  THEN  " &
" DELETE; ")
        End If

    End Sub
    ''' <summary>
    ''' Only the tool column is required. A row fails when its value is Nothing or its text is
    ''' empty.
    ''' </summary>
    Private Function ValidRow_Werkzeug(rowIndex As Integer) As Boolean
        ValidRow_Werkzeug = True
        With gvWerkzeugData
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID_T_OBRINO_WERKZEUG"
                        If .GetRowCellValue(rowIndex, .Columns(i).FieldName) Is Nothing _
                        OrElse .GetRowCellValue(rowIndex, .Columns(i).FieldName).ToString = "" Then
                            ' Puts the loaded error text on the tool column so the grid shows it
                            ' next to the cell.
                            gvWerkzeugData.SetColumnError(gvWerkzeugData.Columns(i), ColString("2698"))
                            Return False
                        End If

                End Select
            Next
        End With
    End Function
#Region "Grid allgemein"
    ''' <summary>
    ''' Runs only while the view is editable, and returns True when it acted.
    ''' </summary>
    Private Function Delete_GridRow(gv As GridView)
        Delete_GridRow = False
        If gv.OptionsBehavior.Editable Then
            ' A negative handle is the new-item row, which is not in the data yet, so its pending
            ' input is cancelled rather than deleted.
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
    ''' pValue True locks the grid: sorting is on, editing is off and there is no new-item row.
    ''' False opens it for editing with the new-item row at the bottom. RefreshGrid replaces the ID
    ''' editor and its column options, so call this after it.
    ''' </summary>
    Private Sub EnableGrid(gv As GridView, pValue As Boolean)

        gv.OptionsCustomization.AllowSort = pValue
        gv.OptionsBehavior.Editable = Not pValue
        gv.OptionsView.NewItemRowPosition = If(pValue, NewItemRowPosition.None, NewItemRowPosition.Bottom)

        If gv.Columns("ID") IsNot Nothing Then
            With gv.Columns("ID")
                .OptionsColumn.AllowEdit = Not pValue
                .OptionsColumn.AllowFocus = Not pValue
                .OptionsColumn.ReadOnly = Not pValue
                If gv.Columns("ID").ColumnEdit IsNot Nothing _
                AndAlso TypeOf (gv.Columns("ID").ColumnEdit) Is RepositoryItemButtonEdit Then
                    ' The delete button follows bolEditMode, which EnableButtons sets just before
                    ' this call.
                    CType(gv.Columns("ID").ColumnEdit, RepositoryItemButtonEdit).Buttons(0).Enabled = bolEditMode
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' In the column header menu, only grouping and footer summary items stay visible, and only
    ''' while browsing. During editing, every item is hidden.
    ''' </summary>
    Private Sub gv_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvWerkzeugData.PopupMenuShowing
        Select Case e.MenuType

            Case GridMenuType.Column
                Dim menu As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)
                With menu
                    For i As Integer = 0 To .Items.Count - 1
                        Dim tag As Object = .Items(i).Tag
                        If tag = GridStringId.MenuColumnGroup OrElse tag = GridStringId.MenuColumnUnGroup _
                        OrElse tag = GridStringId.MenuFooterAverage OrElse tag = GridStringId.MenuFooterCount _
                        OrElse tag = GridStringId.MenuFooterMax OrElse tag = GridStringId.MenuFooterMin Then
                            .Items(i).Visible = Not bolEditMode
                        Else
                            .Items(i).Visible = False
                        End If
                    Next
                End With
        End Select
    End Sub
    Private Sub gv_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles gvWerkzeugData.InvalidRowException
        ' NoAction suppresses the grid's default error dialog, so the column error set by
        ' ValidRow_Werkzeug is the only hint and the invalid row keeps focus.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub
    Private Sub gvWerkzeugData_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles gvWerkzeugData.ValidateRow
        ' Uses the same rule as ValidData, so a row with no tool cannot be left during editing.
        e.Valid = ValidRow_Werkzeug(e.RowHandle)
    End Sub
#End Region
#End Region
End Class
