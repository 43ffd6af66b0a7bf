' Shows and edits the ZERT rows that belong to one header record in a DevExpress grid, for
' whichever of five modules Init selects. Init picks the table and foreign-key column, loads
' captions and the saved layout, and calls RefreshGrid, which queries the rows and sets up each
' column by field name. The grid stays read-only until EnableButtons(False) is called. SaveGrid
' then validates the rows, rejects repeated ID_T_ZERT_ART values and writes every row back in one
' MERGE, then returns to read-only mode and reloads. Cell events keep the descriptive columns and
' the type lookup in step with the chosen ZERT_ART, and Close stores the layout.
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel

Public Class ucBRIRIVO_ControlsZert
    Private _IdKopf As Integer = 0
    ''' <summary>
    ''' Hidden from designer serialization, so the header ID is never written into the form's
    ''' designer code. It only gets a value at runtime, through Init or this setter.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf() As Integer
        Get
            Return _IdKopf
        End Get
        Set(ByVal value As Integer)
            _IdKopf = value
        End Set
    End Property

    ''' <summary>
    ''' tableName and fieldName are set only in Init and are put into every SQL statement this
    ''' control builds. If Init gets a module name that matches no case, both stay empty and the
    ''' generated SQL has no table or column name.
    ''' </summary>
    Private tableName As String = ""
    Private fieldName As String = ""
    ''' <summary>
    ''' Localized caption texts keyed by numeric strings such as "11". Loaded in Init, and needed by
    ''' RefreshGrid and ValidDataRow, so Init must run before either of them.
    ''' </summary>
    Private ColString As Collection = Nothing
    Private gvMem As JalviVia.C_GridView_Menu

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Must be called once before any other member is used, because it sets the header ID, the
    ''' target table and the captions, and creates gvMem, which EnableButtons uses.
    ''' </summary>
    Public Sub Init(ByVal pID_Kopf As Integer, ByVal pModuleName As String)
        _IdKopf = pID_Kopf
        Select Case pModuleName
            Case SoltaRo.JalveviaType.Anlieferung.Table
                fieldName = "ID_ANLIEFERBESTAETIGUNG"
                tableName = "ANLIEFERBESTAETIGUNG_ZERT"
            Case SoltaRo.JalveviaType.Bereitstellungsmeldung.Table
                fieldName = "ID_BEREITSMELDUNG"
                tableName = "BEREITSMELDUNG_ZERT"
            Case SoltaRo.JalveviaType.Lieferschein.Table
                fieldName = "ID_LIEFERSCHEIN"
                tableName = "LIEFERSCHEIN_ZERT"
            Case SoltaRo.JalveviaType.Transport.Table
                fieldName = "ID_TRANSPORTAUFTRAG"
                tableName = "TRANSPORTAUFTRAG_ZERT"
            Case SoltaRo.JalveviaType.Annahmeschein.Table
                fieldName = "ID_ANNAHMESCHEIN"
                tableName = "ANNAHMESCHEIN_ZERT"
        End Select
        ' Loads all caption keys used later in one call. A key that RefreshGrid or ValidDataRow
        ' reads must appear in this list.
        ColString = MidetorLocCore.C_Loc.LoadColString(1, "11,33,2196,721,2698,2252,5220,5221,5222,34,196,197", "")
        MidetorLocCore.C_Loc.LoadFormStrings(Me, "ucBRIRIVO_ControlsZert", True)
        gvMem = New JalviVia.C_GridView_Menu(Me.gvZert)
        EnableButtons(True)
        RefreshGrid()
        ' Restores the saved grid layout. When LoadUctDX returns False, no layout was applied, so
        ' the columns are sized to their content instead.
        If LanviVo.C_Position.LoadUctDX(Me, {Me.gcZert}) = False Then
            Me.gvZert.BestFitColumns()
        End If
    End Sub


    ''' <summary>
    ''' Value True means view mode: the grid is not editable, the ID column cannot take focus and no
    ''' new-item row is shown. False enables editing and shows an append row at the bottom. The
    ''' update is wrapped in BeginUpdate/EndUpdate so the view redraws only once.
    ''' </summary>
    Public Sub EnableButtons(ByVal Value As Boolean)
        Me.gvZert.BeginUpdate()
        gvZert.OptionsBehavior.Editable = Not Value
        If Me.gvZert.Columns("ID") IsNot Nothing Then
            With Me.gvZert.Columns("ID")
                .OptionsColumn.AllowEdit = Not Value
                .OptionsColumn.AllowFocus = Not Value
                .OptionsColumn.ReadOnly = Not Value
            End With
        End If
        If Value = True Then
            Me.gvZert.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            Me.gvZert.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        gvMem.SetValue(Value)
        Me.gvZert.EndUpdate()
        gvZert.LayoutChanged()
    End Sub

    ''' <summary>
    ''' Saves the current grid layout, which Init restores next time. It always reports True.
    ''' </summary>
    Public Function Close() As Boolean
        LanviVo.C_Position.SaveUctDX(Me, {Me.gcZert})
        Return True
    End Function

    ''' <summary>
    ''' Reloads the rows for the current header and sets up each column. Calling it again replaces
    ''' the data source and rebuilds the column editors, so unsaved edits are discarded.
    ''' </summary>
    Public Sub RefreshGrid()
        Dim SQLString As String

        ' The key column is aliased ID_KOPF, so the grid and SaveGrid can use one column name for
        ' all five tables. The left joins fill the read-only descriptive columns, and they stay
        ' empty when a reference is null.
        SQLString = String.Format("select ZERT.ID, ZERT.{0} ID_KOPF, ZERT.ID_T_ZERT_ART
            ,ZERT.PROZENT
            ,T_ZERT_ART.LANG T_ZERT_ART_LANG, T_ZERT_ART.NUMMER T_ZERT_ART_NUMMER
            ,ZERT.ID_T_ZERT_ART_TYP,T_ZERT_ART_TYP.LANG T_ZERT_ART_TYP_LANG,ZERT.KM,ZERT.THG
            ,ADR_ZERT.NUMMER ADR_ZERT_NUMMER
            ,ADR_ZERT.DAT_VON,ADR_ZERT.DAT_BIS
            from {1} ZERT
            left join T_ZERT_ART on T_ZERT_ART.ID = ZERT.ID_T_ZERT_ART
            left join T_ZERT_ART_TYP on T_ZERT_ART_TYP.ID = ZERT.ID_T_ZERT_ART_TYP
            left join ADR_ZERT ON ADR_ZERT.ID = ZERT.ID_ADR_ZERT
            WHERE ZERT.{2} = {3}", fieldName, tableName, fieldName, Id_Kopf) & ""

        Me.gcZert.DataSource = DorlaVex.C_Data.Table(SQLString)

        With Me.gvZert
            ' Columns are matched by field name. Any column not listed below, such as ID_KOPF, is
            ' hidden and also removed from the customization form.
            For I As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(I).FieldName
                    Case "ID"
                        .Columns(I).Caption = ColString("11")
                        ' The ID column shows a delete button instead of the number.
                        ' ButtonDeleteClick handles that button.
                        .Columns(I).ColumnEdit = JalviVia.C_GridDX.FormatButtonEdit("DELETE", Function() ButtonDeleteClick())
                        .Columns(I).OptionsColumn.AllowFocus = False
                        .Columns(I).OptionsColumn.TabStop = False
                    Case "ID_T_ZERT_ART"
                        .Columns(I).Caption = ColString("33")
                        SQLString = " SELECT T_ZERT_ART.ID, T_ZERT_ART.KURZ, T_ZERT_ART.LANG  " &
                        " FROM T_ZERT_ART " &
                        " WHERE ISNULL(T_ZERT_ART.UNZULASSIG, 0) = 0 " &
                        " ORDER BY T_ZERT_ART.LDNR "
                        ' This editor lists only ZERT_ART entries not flagged UNZULASSIG, ordered
                        ' by LDNR. KURZ is the displayed field.
                        .Columns(I).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(SQLString), "KURZ")
                    Case "PROZENT"
                        .Columns(I).Caption = ColString("2252")
                        .Columns(I).ColumnEdit = JalviVia.C_GridDX.FormatColNum("##0")
                    Case "T_ZERT_ART_LANG"
                        .Columns(I).Caption = ColString("2196")
                        JalviVia.C_GridDX.ColumnReadOnly(.Columns(I))
                    Case "T_ZERT_ART_NUMMER"
                        .Columns(I).Caption = ColString("2196") & "-" & ColString("721")
                        JalviVia.C_GridDX.ColumnReadOnly(.Columns(I))
                    Case "ID_T_ZERT_ART_TYP"
                        .Columns(I).Caption = ColString("5220")
                        SQLString = "SELECT ID,KURZ FROM T_ZERT_ART_TYP"
                        ' This column editor lists every type without filtering. For existing
                        ' rows, gvZert_CustomRowCellEdit replaces it with a list filtered by the
                        ' row's ZERT_ART.
                        .Columns(I).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(SQLString), "KURZ")
                    Case "T_ZERT_ART_TYP_LANG"
                        .Columns(I).Caption = " "
                        JalviVia.C_GridDX.ColumnReadOnly(.Columns(I))

                    Case "KM"
                        .Columns(I).Caption = ColString("5221")
                        .Columns(I).ColumnEdit = JalviVia.C_GridDX.FormatColNum("######0.000")
                    Case "THG"
                        .Columns(I).Caption = ColString("5222")
                        .Columns(I).ColumnEdit = JalviVia.C_GridDX.FormatColNum("##0.00")
                    Case "ADR_ZERT_NUMMER"
                        .Columns(I).Caption = ColString("34")
                        JalviVia.C_GridDX.ColumnReadOnly(.Columns(I))
                    Case "DAT_VON"
                        .Columns(I).Caption = ColString("196")
                        JalviVia.C_GridDX.ColumnReadOnly(.Columns(I))
                    Case "DAT_BIS"
                        .Columns(I).Caption = ColString("197")
                        JalviVia.C_GridDX.ColumnReadOnly(.Columns(I))
                    Case Else
                        .Columns(I).Visible = False
                        .Columns(I).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        ' ForceInitialize applies the new column settings at once, before the control is shown or
        ' used.
        gcZert.ForceInitialize()
        gvZert.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    ''' <summary>
    ''' Returns False and writes nothing if any row is invalid or if two rows share an
    ''' ID_T_ZERT_ART. On success it leaves the grid read-only and reloaded.
    ''' </summary>
    Public Function SaveGrid() As Boolean

        ' Commits any value still in an open cell editor, so it is included in the rows read
        ' below.
        Me.gvZert.CloseEditor()

        Dim ListIDZert As New Generic.List(Of String)

        ' With no data rows left, every stored row for this header is removed directly, because a
        ' MERGE would have no source rows.
        If Me.gvZert.DataRowCount = 0 Then
            DorlaVex.C_Data.Table(String.Format("DELETE FROM {0} WHERE {1} = ", tableName, fieldName) & Id_Kopf)
        Else
            Dim ListExecuteStatments As New Generic.List(Of String)
            Dim AllValueValid As Boolean = True
            ' Visible row indexes are turned into row handles. Rows without a DataRow, such as the
            ' new-item row or group rows, are skipped.
            For r As Integer = 0 To gvZert.RowCount - 1
                Dim vRowIndex As Integer = Me.gvZert.GetRowHandle(r)
                Dim row As DataRow = Me.gvZert.GetDataRow(vRowIndex)
                If row Is Nothing Then
                    Continue For
                End If

                If ValidDataRow(vRowIndex) Then
                    ' Each valid row becomes a one-row SELECT of literals, and together they form
                    ' the MERGE source. The "0" prefix makes a new row's empty ID read as 0, while
                    ' an existing ID of 15 becomes 015, which is 15. Empty cells become NULL.
                    ' Commas are turned into dots so culture-formatted decimals like 12,5 arrive
                    ' as 12.5.
                    ListExecuteStatments.Add("SELECT 0" & row("ID").ToString & " ID," & Id_Kopf & " ID_KOPF," &
                                             If(row("ID_T_ZERT_ART").ToString = "", "NULL", Replace(row("ID_T_ZERT_ART").ToString(), ",", ".")) & " ID_T_ZERT_ART," &
                                             If(row("PROZENT").ToString = "", "NULL", Replace(row("PROZENT").ToString(), ",", ".")) & " PROZENT," &
                                             If(row("ID_T_ZERT_ART_TYP").ToString = "", "NULL", row("ID_T_ZERT_ART_TYP")) & " ID_T_ZERT_ART_TYP," &
                                             If(row("KM").ToString = "", "NULL", Replace(row("KM").ToString(), ",", ".")) & " KM," &
                                             If(row("THG").ToString = "", "NULL", Replace(row("THG").ToString(), ",", ".")) & " THG")
                    ListIDZert.Add(row("ID_T_ZERT_ART").ToString)
                Else
                    AllValueValid = False
                End If
            Next
            If AllValueValid = False Then
                Return False
            End If

            ' The ZERT_ART IDs collected above are compared with their distinct count. For
            ' example, three rows with values 4, 7, 4 give 3 against 2, so the save is refused.
            If ListIDZert.Count <> ListIDZert.Distinct.Count Then
                LanviVo.C_MssgBox.ucMssgBox("Die Daten enthalten doppelte Werte.$", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return False
            End If

            If ListExecuteStatments.Count > 0 Then
                Dim ExecuteStatment As String = String.Join(" UNION ALL ", ListExecuteStatments.ToList)
                ' The CTE T limits the MERGE target to this header's rows, so the DELETE branch
                ' removes only rows of this header that are missing from the grid. Source IDs of 0
                ' never match a target row, so those rows are inserted. Matching IDs are updated.
                DorlaVex.C_Data.ExecuteSQL(String.Format(" WITH T AS ( SELECT  ID, {0} ID_KOPF , ID_T_ZERT_ART , PROZENT,ID_T_ZERT_ART_TYP,KM,THG FROM {1} WHERE {2}=0", fieldName, tableName, fieldName) & Id_Kopf & " ) " &
                            " MERGE T AS target USING ( " & ExecuteStatment & " ) AS Source  " &
                            " ON (target.ID_KOPF = Source.ID_KOPF AND target.ID = Source.ID ) " &
                            " WHEN NOT MATCHED BY target THEN " &
                            " INSERT ( ID_KOPF , ID_T_ZERT_ART, PROZENT,ID_T_ZERT_ART_TYP,KM,THG ) VALUES ( ID_KOPF, ID_T_ZERT_ART, PROZENT,ID_T_ZERT_ART_TYP,KM,THG  ) " &
                            " WHEN MATCHED  THEN " &
                            " UPDATE SET target.ID_T_ZERT_ART = Source.ID_T_ZERT_ART, target.PROZENT = Source.PROZENT, target.ID_T_ZERT_ART_TYP = Source.ID_T_ZERT_ART_TYP, target.KM = Source.KM, target.THG = Source.THG" &
                            " WHEN NOT MATCHED BY Source  THEN  " &
                            " DELETE;" &
                            " ")
            End If
        End If
        ' After a successful save the grid returns to view mode and reloads, so newly inserted
        ' rows get their database IDs.
        EnableButtons(True)
        RefreshGrid()
        Return True
    End Function

    ''' <summary>
    ''' Works only while the grid is editable. A negative focused handle is the new-item row, so
    ''' that pending row is cancelled instead of deleted. A deleted row leaves the database only
    ''' when SaveGrid runs its MERGE.
    ''' </summary>
    Private Function ButtonDeleteClick()
        Dim result As Object = False
        If gvZert.OptionsBehavior.Editable = True Then
            If gvZert.FocusedRowHandle < 0 Then
                gvZert.CloseEditor()
                gvZert.CancelUpdateCurrentRow()
                result = True
            Else
                gvZert.DeleteRow(gvZert.FocusedRowHandle)
                result = True
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' ID_T_ZERT_ART is the only required column. When it is missing or empty, the column gets the
    ''' error text and the row is invalid.
    ''' </summary>
    Private Function ValidDataRow(ByVal rowIndex As Integer) As Boolean
        Dim AllValueValid As Boolean = True
        For c As Integer = 0 To gvZert.Columns.Count - 1
            Select Case gvZert.Columns(c).FieldName
                Case "ID_T_ZERT_ART"
                    If gvZert.GetRowCellValue(rowIndex, gvZert.Columns(c).FieldName) Is Nothing OrElse gvZert.GetRowCellValue(rowIndex, gvZert.Columns(c).FieldName).ToString = "" Then
                        gvZert.SetColumnError(gvZert.Columns(c), ColString("2698"))
                        AllValueValid = False
                    End If
            End Select
        Next

        Return AllValueValid
    End Function

    ''' <summary>
    ''' NoAction suppresses the grid's default error dialog, so the column error set by ValidDataRow
    ''' is the only feedback the user gets.
    ''' </summary>
    Private Sub gvZert_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvZert.InvalidRowException
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' The same rule runs when the user leaves a row, so an invalid row is held in the grid before
    ''' SaveGrid ever sees it.
    ''' </summary>
    Private Sub gvZert_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvZert.ValidateRow
        e.Valid = ValidDataRow(e.RowHandle)
    End Sub

    ''' <summary>
    ''' Pressing Ctrl in an editable grid opens a search dialog for the focused ZERT_ART or type
    ''' column. The code then uses OldValue as the chosen ID, relying on GridHelp to write the
    ''' choice back into it.
    ''' </summary>
    Private Sub gcWaren_ProcessGridKey(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gcZert.ProcessGridKey
        If e.KeyCode = Keys.ControlKey AndAlso e.Control AndAlso gvZert.Editable Then

            If gvZert.FocusedColumn.FieldName = "ID_T_ZERT_ART" Then
                Dim OldValue As String = ""
                If gvZert.FocusedRowHandle >= 0 Then
                    OldValue = gvZert.GetDataRow(gvZert.FocusedRowHandle).Item("ID_T_ZERT_ART").ToString
                End If
                Dim SQLString As String = " SELECT T_ZERT_ART.ID, T_ZERT_ART.KURZ, T_ZERT_ART.LANG  " &
                                  " FROM T_ZERT_ART " &
                                  " WHERE ISNULL(T_ZERT_ART.UNZULASSIG, 0) = 0 " &
                                  " ORDER BY T_ZERT_ART.LDNR "
                If LanviVo.C_Position.GridHelp(Me.ParentForm, gvZert.FocusedColumn.Caption, OldValue, SQLString) Then
                    ' "0" & OldValue turns an empty result into 0, so no cell value is set. If the
                    ' focus is on the new-item row, AddNewRow first turns it into a real row, and
                    ' only then is the value stored.
                    If CInt("0" & OldValue) > 0 Then
                        If gvZert.IsNewItemRow(gvZert.FocusedRowHandle) Then
                            gvZert.CloseEditor()
                            gvZert.AddNewRow()
                            gvZert.SetRowCellValue(gvZert.FocusedRowHandle, gvZert.FocusedColumn, CInt(OldValue))
                        End If
                        gvZert.BeginDataUpdate()
                        gvZert.SetRowCellValue(gvZert.FocusedRowHandle, gvZert.FocusedColumn, CInt(OldValue))
                        gvZert.EndDataUpdate()
                    End If
                    ' This runs even when the result is 0, so the descriptive columns are then
                    ' filled from a lookup of ID 0.
                    preloadZertValues(gvZert.FocusedRowHandle, CInt("0" & OldValue))
                End If
            ElseIf gvZert.FocusedColumn.FieldName = "ID_T_ZERT_ART_TYP" Then
                Dim idZert As Integer = 0
                Dim OldValue As String = ""
                If gvZert.FocusedRowHandle >= 0 Then
                    ' The type search is filtered by the row's ZERT_ART. On the new-item row
                    ' idZert stays 0, so the list holds only types with ID_T_ZERT_ART 0.
                    idZert = CInt("0" & gvZert.GetFocusedRowCellValue("ID_T_ZERT_ART").ToString)
                    OldValue = gvZert.GetFocusedRowCellValue("ID_T_ZERT_ART_TYP").ToString
                End If
                Dim SQLString As String = "SELECT ID,KURZ,LANG FROM T_ZERT_ART_TYP WHERE UNZULASSIG = 0 AND ID_T_ZERT_ART = " & idZert & " ORDER BY LDNR"
                If LanviVo.C_Position.GridHelp(Me.ParentForm, gvZert.FocusedColumn.Caption, OldValue, SQLString) Then
                    If CInt("0" & OldValue) > 0 Then
                        gvZert.BeginDataUpdate()
                        gvZert.SetRowCellValue(gvZert.FocusedRowHandle, gvZert.FocusedColumn, CInt(OldValue))
                        gvZert.EndDataUpdate()
                    End If
                    preloadZertTyp(gvZert.FocusedRowHandle, CInt("0" & OldValue))

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the read-only text columns in step with an edited ID. The values written by the
    ''' preload methods come back through this handler, but their column names match no case, so
    ''' they do not cause a loop.
    ''' </summary>
    Private Sub gvZert_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvZert.CellValueChanged
        Select Case e.Column.FieldName
            Case "ID_T_ZERT_ART"
                Dim IdPos As Integer = CInt("0" & If(e.Value Is Nothing OrElse e.Value Is DBNull.Value, 0, e.Value.ToString))
                preloadZertValues(e.RowHandle, IdPos)
                ' Commits the row at once, which also runs ValidateRow.
                gvZert.UpdateCurrentRow()
            Case "ID_T_ZERT_ART_TYP"
                Dim IdPos As Integer = CInt("0" & If(e.Value Is Nothing OrElse e.Value Is DBNull.Value, 0, e.Value.ToString))
                preloadZertTyp(e.RowHandle, IdPos)
                gvZert.UpdateCurrentRow()
        End Select
    End Sub

    ''' <summary>
    ''' Fills T_ZERT_ART_LANG and T_ZERT_ART_NUMMER from T_ZERT_ART, or clears them when no row
    ''' matches. The "0" prefix keeps the SQL valid: idZert 9 gives ID=09.
    ''' </summary>
    Private Sub preloadZertValues(rowHande As Integer, idZert As Integer)
        Dim tempTable As DataTable = DorlaVex.C_Data.Table("SELECT ID,NUMMER,LANG FROM T_ZERT_ART WHERE ID=0" & idZert)

        If tempTable.Rows.Count > 0 Then
            gvZert.SetRowCellValue(rowHande, "T_ZERT_ART_LANG", tempTable.Rows(0).Item("LANG"))
            gvZert.SetRowCellValue(rowHande, "T_ZERT_ART_NUMMER", tempTable.Rows(0).Item("NUMMER"))
        Else
            gvZert.SetRowCellValue(rowHande, "T_ZERT_ART_LANG", System.DBNull.Value)
            gvZert.SetRowCellValue(rowHande, "T_ZERT_ART_NUMMER", System.DBNull.Value)
        End If
        tempTable = Nothing
    End Sub

    ''' <summary>
    ''' Fills T_ZERT_ART_TYP_LANG for the chosen type, or clears it when the ID matches no row.
    ''' </summary>
    Private Sub preloadZertTyp(rowHande As Integer, idZert As Integer)
        Dim tempTable As DataTable = DorlaVex.C_Data.Table("SELECT LANG FROM T_ZERT_ART_TYP WHERE ID = " & idZert)

        If tempTable.Rows.Count > 0 Then
            gvZert.SetRowCellValue(rowHande, "T_ZERT_ART_TYP_LANG", tempTable.Rows(0).Item("LANG"))
        Else
            gvZert.SetRowCellValue(rowHande, "T_ZERT_ART_TYP_LANG", System.DBNull.Value)
        End If
        tempTable = Nothing
    End Sub

    ''' <summary>
    ''' Gives each existing row in edit mode its own type lookup, limited to types of that row's
    ''' ZERT_ART. WHERE 1=2 returns an empty list with the same columns when no ZERT_ART is set.
    ''' </summary>
    Private Sub gvZert_CustomRowCellEdit(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvZert.CustomRowCellEdit
        If gvZert.OptionsBehavior.Editable = True Then
            If e.RowHandle >= 0 AndAlso e.Column.FieldName = "ID_T_ZERT_ART_TYP" Then
                Dim SQLString As String
                If IsNothing(gvZert.GetRowCellValue(e.RowHandle, "ID_T_ZERT_ART")) OrElse gvZert.GetRowCellValue(e.RowHandle, "ID_T_ZERT_ART").ToString = "" Then
                    SQLString = "SELECT ID,KURZ,LANG FROM T_ZERT_ART_TYP WHERE 1=2"
                Else
                    SQLString = "SELECT ID,KURZ,LANG FROM T_ZERT_ART_TYP WHERE UNZULASSIG = 0 AND ID_T_ZERT_ART = " & gvZert.GetRowCellValue(e.RowHandle, "ID_T_ZERT_ART").ToString & " ORDER BY LDNR"
                End If
                Dim edit As RepositoryItemLookUpEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(SQLString), "KURZ")
                e.RepositoryItem = edit
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blocks the type editor until the focused row has a ZERT_ART, so a type can never be picked
    ''' without the filter that depends on it.
    ''' </summary>
    Private Sub gvZert_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvZert.ShowingEditor
        If sender.FocusedColumn.FieldName = "ID_T_ZERT_ART_TYP" Then
            e.Cancel = IsNothing(gvZert.GetFocusedRowCellValue("ID_T_ZERT_ART")) OrElse gvZert.GetFocusedRowCellValue("ID_T_ZERT_ART").ToString = ""
        End If
    End Sub
End Class
