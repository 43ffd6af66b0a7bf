' Sets up the quantity grid of a contract and the per-row behaviour of the plan grid.
' RefreshMengeGrid reloads the quantity rows, rebinds gcMenge and reapplies its column settings on
' each call. The three bgvPlan handlers share one rule, keyed on whether a row's ID_VERTRAG_MENGEN
' value is empty. A row with a value has its CHK cell drawn plain and locked, while its other
' cells stay editable. A row without one is the reverse: only CHK can be edited, and the other
' cells are greyed.
Imports System.ComponentModel
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports JalviVia
Imports DorlaVex

Partial Public Class ucVertragLiefer_edit
    Inherits DevExpress.XtraEditors.XtraUserControl


    Private Sub RefreshMengeGrid()

        ' Rows are filtered by IdVertragKopf and ordered by ORDNUNG. MENGE_SOLL, MENGE_IST and
        ' DIFF come back as typed null columns, so they exist for the column settings below, but
        ' the query fills no values into them.
        Dim sql = "SELECT VERTRAG_MENGEN.ID, VERTRAG_MENGEN.ORDNUNG, VERTRAG_MENGEN.BEZEICHNUNG, VERTRAG_MENGEN.MENGE, T_ME.KURZ AS T_ME_KURZ, CAST(NULL as int) MENGE_SOLL, CAST(NULL as int) MENGE_IST, CAST(NULL as int) DIFF FROM VERTRAG_MENGEN LEFT JOIN T_ME ON T_ME.ID = VERTRAG_MENGEN.ID_T_ME WHERE VERTRAG_MENGEN.ID_VERTRAG = " & IdVertragKopf & " ORDER BY VERTRAG_MENGEN.ORDNUNG"
        ' The table is kept in the field dtMenge as well as being bound to the grid.
        dtMenge = C_Data.Table(sql)
        Me.gcMenge.DataSource = dtMenge

        ' Columns are looked up by the query's field names, so renaming an alias in the SQL needs
        ' the same change here.
        Me.gvMenge.Columns("ORDNUNG").ColumnEdit = C_GridDX.FormatColNum("0")
        Me.gvMenge.Columns("MENGE").ColumnEdit = C_GridDX.FormatColNum("#,##0")

        ' Filtering and sorting are switched off on every column, so rows stay in the ORDNUNG
        ' order given by the query.
        Me.gvMenge.Columns("ORDNUNG").OptionsFilter.AllowFilter = False
        Me.gvMenge.Columns("ORDNUNG").OptionsColumn.AllowSort = DefaultBoolean.False
        Me.gvMenge.Columns("ORDNUNG").Caption = ColString("752")

        Me.gvMenge.Columns("BEZEICHNUNG").OptionsFilter.AllowFilter = False
        Me.gvMenge.Columns("BEZEICHNUNG").OptionsColumn.AllowSort = DefaultBoolean.False
        Me.gvMenge.Columns("BEZEICHNUNG").Caption = ColString("783")

        Me.gvMenge.Columns("MENGE").OptionsFilter.AllowFilter = False
        Me.gvMenge.Columns("MENGE").OptionsColumn.AllowSort = DefaultBoolean.False
        Me.gvMenge.Columns("MENGE").Caption = ColString("786")

        Me.gvMenge.Columns("T_ME_KURZ").OptionsFilter.AllowFilter = False
        Me.gvMenge.Columns("T_ME_KURZ").OptionsColumn.AllowSort = DefaultBoolean.False
        Me.gvMenge.Columns("T_ME_KURZ").Caption = ColString("367")


        Me.gvMenge.Columns("MENGE_SOLL").OptionsFilter.AllowFilter = False
        Me.gvMenge.Columns("MENGE_SOLL").OptionsColumn.AllowSort = DefaultBoolean.False
        Me.gvMenge.Columns("MENGE_SOLL").Caption = ColString("2317")
        ' The three computed columns use an integer format without group separators, unlike MENGE.
        Me.gvMenge.Columns("MENGE_SOLL").ColumnEdit = C_GridDX.FormatColNum("#######0")

        Me.gvMenge.Columns("MENGE_IST").OptionsFilter.AllowFilter = False
        Me.gvMenge.Columns("MENGE_IST").OptionsColumn.AllowSort = DefaultBoolean.False
        Me.gvMenge.Columns("MENGE_IST").Caption = ColString("2316")
        Me.gvMenge.Columns("MENGE_IST").ColumnEdit = C_GridDX.FormatColNum("#######0")

        Me.gvMenge.Columns("DIFF").OptionsFilter.AllowFilter = False
        Me.gvMenge.Columns("DIFF").OptionsColumn.AllowSort = DefaultBoolean.False
        Me.gvMenge.Columns("DIFF").Caption = ColString("3026")
        Me.gvMenge.Columns("DIFF").ColumnEdit = C_GridDX.FormatColNum("#######0")
    End Sub

    Private Sub bgvPlan_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles bgvPlan.CustomDrawCell
        ' Negative handles are not data rows and have no ID_VERTRAG_MENGEN value, so they keep the
        ' default drawing.
        If e.RowHandle < 0 Then
            Return
        End If
        Dim bGridInfo = CType(e.Cell, GridCellInfo)
        Select Case e.Column.FieldName
            Case "CHK"
                ' For a linked row, only the cell background is filled, and Handled suppresses the
                ' default painting, so no check box appears.
                If Me.bgvPlan.GetRowCellValue(e.RowHandle, "ID_VERTRAG_MENGEN").ToString <> "" Then

                    e.Appearance.FillRectangle(e.Cache, e.Bounds)
                    e.Handled = True

                End If
            Case Else
                ' Unlinked rows show every column except CHK in the skin's disabled colour. These
                ' are the same cells that ShowingEditor refuses to edit.
                If Me.bgvPlan.GetRowCellValue(e.RowHandle, "ID_VERTRAG_MENGEN").ToString = "" Then
                    CType(e.Cell, GridCellInfo).Appearance.BackColor = Me.currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                End If
        End Select
    End Sub

    Private riChkOhneRahmen As RepositoryItem

    Private Sub bgvPlan_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles bgvPlan.CustomRowCellEdit
        If e.Column.FieldName <> "CHK" Then
            Exit Sub
        End If
        Dim value As Object = CType(sender, BandedGridView).GetRowCellValue(e.RowHandle, "ID_VERTRAG_MENGEN")
        If value Is Nothing OrElse value.ToString = "" Then
            Exit Sub
        End If
        ' Only linked rows get a borderless check editor; unlinked rows keep the default border.
        ' The borderless copy is made once and then shared by all linked rows.
        If riChkOhneRahmen Is Nothing Then
            riChkOhneRahmen = CType(e.RepositoryItem.Clone(), RepositoryItem)
            riChkOhneRahmen.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        End If
        e.RepositoryItem = riChkOhneRahmen
    End Sub

    Private Sub bgvPlan_ShowingEditor(sender As Object, e As CancelEventArgs) Handles bgvPlan.ShowingEditor
        ' Without a focused data row there is no value to test, so the editor opens as normal.
        If Me.bgvPlan.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        If Me.bgvPlan.FocusedColumn.FieldName = "CHK" Then
            ' Example: a row whose ID_VERTRAG_MENGEN is 5 cancels editing in CHK but allows it in
            ' other columns. A row with an empty value allows editing only in CHK.
            e.Cancel = Me.bgvPlan.GetRowCellValue(Me.bgvPlan.FocusedRowHandle, "ID_VERTRAG_MENGEN").ToString <> ""
        Else
            e.Cancel = Me.bgvPlan.GetRowCellValue(Me.bgvPlan.FocusedRowHandle, "ID_VERTRAG_MENGEN").ToString = ""
        End If
    End Sub
End Class
