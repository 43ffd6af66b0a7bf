' Hosts an editable grid of procedure rows that belong to one header record, loaded from and
' written back to one of two tables chosen by a type code. Run must come first: it loads the
' caption strings, picks the table and foreign-key column, and fills the grid, because RefreshGrid
' and SaveGrid build their SQL from that state. Callers then switch between read-only and edit
' mode with EnableButtons, check rows with ValidData, and persist with SaveGrid. SaveGrid replaces
' the stored rows for the header with the current grid contents in a single MERGE statement.
Imports MidetorLocCore
Imports DorlaVex
Imports JalviVia
Imports LanviVo

Public Class ucOBRINO_GridVerfahren
  Private _Id_Kopf As Integer

  Private Id_Massnahme As Integer

  Private bolEditMode As Boolean
  ''' <summary>
  ''' The table and foreign-key column are set only by Run; an unknown type code leaves them
  ''' unchanged.
  ''' </summary>
  Private strTable As String
  Private strField_FK As String

  ''' <summary>
  ''' Caption and message strings keyed by the ids passed to LoadColString in Run.
  ''' </summary>
  Private ColString As Collection = Nothing

  Public Sub New()
    ' This call is required by the designer.
    InitializeComponent()
    ' Add any initialization after the InitializeComponent() call.
  End Sub
  ''' <summary>
  ''' Hidden from designer serialization, so the header id is never written into form designer code.
  ''' </summary>
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public Property Id_Kopf() As Integer
    Get
      Return _Id_Kopf
    End Get
    Set(ByVal value As Integer)
      _Id_Kopf = value
    End Set
  End Property

  ''' <summary>
  ''' Passes header id 0, so the grid loads only rows whose foreign key is 0.
  ''' </summary>
  Public Sub Run(ByVal pIdMassnahme As Integer, ByVal pTyp As String)
    Run(0, pIdMassnahme, pTyp)
  End Sub
  Public Sub Run(ByVal pIdKopf As Integer, ByVal pIdMassnahme As Integer, ByVal pTyp As String)
    ColString = C_Loc.LoadColString(2, "11,3087,3731,2698", "")

    Id_Massnahme = pIdMassnahme
    Id_Kopf = pIdKopf

    Select Case pTyp
      Case "OBRINO"
        strTable = "OBRINO_KOPF_VERFAHREN"
        strField_FK = "ID_OBRINO_KOPF"
      Case "AA"
        strTable = "OBRINO_AA_KOPF_VERFAHREN"
        strField_FK = "ID_OBRINO_AA_KOPF"
    End Select

    C_Loc.LoadFormStrings(Me, Me.Name)

    RefreshGrid()
  End Sub

  Public Sub EnableButtons(ByVal pValue As Boolean)
    ' bolEditMode must be set before EnableGrid, which reads it to enable the delete button.
    bolEditMode = Not pValue

    EnableGrid(gvVerfahrenData, pValue)
  End Sub


  Public Sub RefreshGrid()
    ' Prefixing "0" to the id keeps the SQL valid for any integer: Id_Kopf 42 becomes "=042",
    ' which SQL Server reads as 42, and 0 becomes "=00".
    gcVerfahrenData.DataSource = C_Data.Table("SELECT ID,ID_T_OBRINO_VERFAHREN, BEMERKUNG FROM " & strTable & " WHERE " & strField_FK & "=0" & Id_Kopf)
    With gvVerfahrenData
      For i As Integer = 0 To .Columns.Count - 1
        Select Case .Columns(i).FieldName
          Case "ID"
            .Columns(i).Caption = ColString("11")
            .Columns(i).ColumnEdit = C_GridDX.FormatButtonEdit("DELETE", Function() Delete_GridRow(gvVerfahrenData))
            .Columns(i).OptionsColumn.AllowFocus = False
            .Columns(i).OptionsColumn.TabStop = False
          Case "ID_T_OBRINO_VERFAHREN"
            .Columns(i).Caption = ColString("3087")
            ' The lookup offers only procedures of the current measure that are not flagged
            ' UNZULASSIG (NULL counts as 0). They are listed in LDNR order and show the LANG text.
            .Columns(i).ColumnEdit = C_GridDX.FormatLookUpGridEdit(C_Data.Table("SELECT ID,KURZ, LANG FROM T_OBRINO_VERFAHREN " & _
                        " WHERE " & _
                        " ISNULL(T_OBRINO_VERFAHREN.UNZULASSIG,0)=0 " & _
                        " AND T_OBRINO_VERFAHREN.ID_T_OBRINO_MASSNAHMEN =0" & Id_Massnahme & " ORDER BY T_OBRINO_VERFAHREN.LDNR"), "LANG")
          Case "BEMERKUNG"
            .Columns(i).Caption = ColString("3731")
            .Columns(i).ColumnEdit = C_GridDX.FormatColText(500)
          Case Else
            ' Any other column is hidden and kept out of the column chooser.
            .Columns(i).Visible = False
            .Columns(i).OptionsColumn.ShowInCustomizationForm = False
        End Select
      Next
    End With

    gvVerfahrenData.ClearGrouping()
    gcVerfahrenData.ForceInitialize()
    gvVerfahrenData.OptionsSelection.EnableAppearanceFocusedCell = False
  End Sub
  Public Function ValidData() As Boolean
    ' Commits a pending cell edit and the current row first, so the check sees what the user
    ' typed.
    gvVerfahrenData.CloseEditor()
    gvVerfahrenData.UpdateCurrentRow()

    For i As Integer = 0 To gvVerfahrenData.RowCount - 1
      ' Visible index to row handle; rows with no DataRow behind them are skipped.
      Dim pRowIndex As Integer = gvVerfahrenData.GetRowHandle(i)
      Dim pDataRow As DataRow = gvVerfahrenData.GetDataRow(pRowIndex)

      If pDataRow IsNot Nothing Then
        If Not ValidRow_Verfahren(pRowIndex) Then
          ' Stops at the first invalid row and shows one message naming the group box.
          C_MssgBox.Meldung("FE-G1-39{" & gcVerfahren.Text & vbCrLf & "}", ucMssgBoxTyp.Critical, "", "")
          Return False
        End If
      End If
    Next

    Return True
  End Function

  Public Sub SaveGrid()
    ' With no data rows, every stored row of this header is deleted and no MERGE is built.
    If gvVerfahrenData.DataRowCount = 0 Then
      C_Data.Table("DELETE FROM " & strTable & " WHERE " & strField_FK & " = 0" & Id_Kopf)
    Else

      Dim pstr As New List(Of String)

      For i As Integer = 0 To gvVerfahrenData.RowCount - 1
        Dim pRowIndex As Integer = gvVerfahrenData.GetRowHandle(i)
        Dim pDataRow As DataRow = gvVerfahrenData.GetDataRow(pRowIndex)

        If pDataRow IsNot Nothing Then
          ' One SELECT per row forms the MERGE source. Empty IDs of new rows become "0", which
          ' never matches, so they are inserted; ID 5 becomes "05", which matches and updates.
          ' Empty values become NULL, commas in the lookup id become dots, and quotes in the
          ' remark are doubled.
          pstr.Add("SELECT 0" & gvVerfahrenData.GetRowCellValue(pRowIndex, "ID").ToString & " ID," & Id_Kopf & " ID_KOPF," & _
                   If(gvVerfahrenData.GetRowCellValue(pRowIndex, "ID_T_OBRINO_VERFAHREN").ToString = "", "NULL", Replace(gvVerfahrenData.GetRowCellValue(pRowIndex, "ID_T_OBRINO_VERFAHREN").ToString, ",", ".")) & " ID_T_OBRINO_VERFAHREN," & _
                  If(gvVerfahrenData.GetRowCellValue(pRowIndex, "BEMERKUNG").ToString = "", "NULL", "'" & Replace(gvVerfahrenData.GetRowCellValue(pRowIndex, "BEMERKUNG").ToString, "'", "''") & "'") & " BEMERKUNG," & _
                   String.Format("{0} ID_USERS, {0} ID_USERS_ANDERUNG, {1} DATUM, {1} DATUM_ANDERUNG   ", C_SharedData.ID_User, "GETDATE()") _
                   )
        End If
      Next

      If pstr.Count > 0 Then
        Dim pstrSQL As String = String.Join(" UNION ALL ", pstr.ToList)

        ' The CTE limits the target to this header's rows. "NOT MATCHED BY Source" therefore
        ' deletes only removed rows of this header. Updates change only the change user and date,
        ' keeping the creator and creation date.
        C_Data.ExecuteSQL(" WITH T AS ( SELECT  ID, " & strField_FK & " ID_KOPF, " & _
                    " ID_T_OBRINO_VERFAHREN ,BEMERKUNG ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG " & _
                    " FROM " & strTable & " WHERE " & strField_FK & "=0" & Id_Kopf & " ) " & _
                    " MERGE T AS target " & _
                    "USING ( " & pstrSQL & " ) AS Source  " & _
                    " ON (target.ID_KOPF = Source.ID_KOPF AND target.ID = Source.ID ) " & _
                    " WHEN NOT MATCHED BY target THEN " & _
                    " INSERT ( ID_KOPF , ID_T_OBRINO_VERFAHREN, BEMERKUNG  ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG ) " & _
                    "VALUES ( ID_KOPF , ID_T_OBRINO_VERFAHREN, BEMERKUNG  ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG  ) " & _
                    " WHEN MATCHED  THEN " & _
                    " UPDATE SET target.ID_T_OBRINO_VERFAHREN = Source.ID_T_OBRINO_VERFAHREN , target.BEMERKUNG = Source.BEMERKUNG ,target.ID_USERS_ANDERUNG = " & C_SharedData.ID_User & _
                    ", target.DATUM_ANDERUNG = GETDATE() " & _
                    " WHEN NOT MATCHED BY Source  THEN  " & _
                    " DELETE; ")

      End If
    End If
  End Sub

  ''' <summary>
  ''' Bound to the ID column's delete button. It acts only while the view is editable. A negative
  ''' focused handle is an uncommitted new row, so that row's edit is cancelled instead of deleting
  ''' a row.
  ''' </summary>
  Private Function Delete_GridRow(ByVal gv As DevExpress.XtraGrid.Views.Grid.GridView) As Object
    Delete_GridRow = False
    With gv
      If .OptionsBehavior.Editable Then
        If .FocusedRowHandle < 0 Then
          .CloseEditor()
          .CancelUpdateCurrentRow()
          Delete_GridRow = True
        Else
          .DeleteRow(.FocusedRowHandle)
          Delete_GridRow = True
        End If
      End If
    End With
  End Function

  ''' <summary>
  ''' pValue True means read-only: sorting is allowed, editing and the new-item row at the bottom
  ''' are turned off, and the ID column cannot be focused.
  ''' </summary>
  Private Sub EnableGrid(ByVal gv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal pValue As Boolean)
    With gv
      .OptionsCustomization.AllowSort = pValue

      .OptionsBehavior.Editable = Not pValue

      .OptionsView.NewItemRowPosition = If(pValue, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom)

      If .Columns("ID") IsNot Nothing Then
        With .Columns("ID")
          .OptionsColumn.AllowEdit = Not pValue
          .OptionsColumn.AllowFocus = Not pValue
          .OptionsColumn.ReadOnly = Not pValue

          If gv.Columns("ID").ColumnEdit IsNot Nothing AndAlso TypeOf gv.Columns("ID").ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit Then
            DirectCast(gv.Columns("ID").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(0).Enabled = bolEditMode
          End If
        End With
      End If
    End With
  End Sub

  ''' <summary>
  ''' Only the procedure column is required; an empty or missing value sets that column's error text
  ''' and fails the row.
  ''' </summary>
  Private Function ValidRow_Verfahren(rowIndex As Integer) As Boolean
    ValidRow_Verfahren = True
    With Me.gvVerfahrenData
      For i = 0 To .Columns.Count - 1
        Select Case .Columns(i).FieldName
          Case "ID_T_OBRINO_VERFAHREN"
            If .GetRowCellValue(rowIndex, .Columns(i).FieldName) Is Nothing OrElse
               .GetRowCellValue(rowIndex, .Columns(i).FieldName).ToString = "" Then
              .SetColumnError(.Columns(i), ColString("2698"))
              Return False
            End If
        End Select
      Next
    End With
  End Function

  Private Sub gv_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvVerfahrenData.PopupMenuShowing
    Select Case e.MenuType
      ' Only column header menus are changed: the filter and sort entries show outside edit mode,
      ' and all other entries are always hidden.
      Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Column
        Dim cgcm As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)

        For i As Integer = 0 To cgcm.Items.Count - 1
          Select Case cgcm.Items(i).Tag
            Case DevExpress.XtraGrid.Localization.GridStringId.PopupFilterClear, DevExpress.XtraGrid.Localization.GridStringId.PopupFilterCustom, DevExpress.XtraGrid.Localization.GridStringId.PopupFilterEmpty, DevExpress.XtraGrid.Localization.GridStringId.PopupFilterNonEmpty, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnSortAscending, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnSortDescending
              cgcm.Items(i).Visible = Not bolEditMode
            Case Else
              cgcm.Items(i).Visible = False
          End Select
        Next
    End Select
  End Sub
  Private Sub gv_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvVerfahrenData.InvalidRowException
    ' Suppresses the grid's own error dialog; the column error set during validation stays visible
    ' and the user keeps editing the row.
    e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
  End Sub

  Private Sub gvVerfahrenData_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvVerfahrenData.ValidateRow
    ' Uses the same rule as ValidData, so a row without a procedure cannot be committed.
    e.Valid = ValidRow_Verfahren(e.RowHandle)
  End Sub
End Class
