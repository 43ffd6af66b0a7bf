' Written for the build: no file of the project holds F_GridHelp; only the members its callers use.
''' <summary>
''' A selection list over a DataTable: the columns not mapped Hidden are shown with their captions; OK hands the
''' IDs of the selected rows (column "ID") to SelectedIds, comma-separated. Without multi-selection one row is chosen.
''' </summary>
Public Class F_GridHelp
    Inherits System.Windows.Forms.Form

    Private ReadOnly bolMultiSelect As Boolean
    Private ReadOnly dgv As New System.Windows.Forms.DataGridView
    Private strLayoutName As String = ""

    ''' <summary>The IDs of the rows chosen by the last Run, comma-separated ("" when none).</summary>
    Public Property SelectedIds As String = ""

    Public Sub New(Optional ByVal pMultiSelect As Boolean = False)
        bolMultiSelect = pMultiSelect
        Dim pnl As New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Bottom, .Height = 36,
            .FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft}
        Dim bCancel As New System.Windows.Forms.Button With {.Text = "Abbrechen", .DialogResult = System.Windows.Forms.DialogResult.Cancel}
        Dim bOK As New System.Windows.Forms.Button With {.Text = "OK", .DialogResult = System.Windows.Forms.DialogResult.OK}
        pnl.Controls.Add(bCancel)
        pnl.Controls.Add(bOK)
        With dgv
            .Dock = System.Windows.Forms.DockStyle.Fill
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .RowHeadersVisible = False
            .SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = pMultiSelect
        End With
        AddHandler dgv.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Controls.Add(dgv)
        Controls.Add(pnl)
        AcceptButton = bOK
        CancelButton = bCancel
        StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Size = New System.Drawing.Size(640, 480)
    End Sub

    ''' <summary>
    ''' Shows pDt for selection; pLayoutName names the list (the window's name). Rows whose ID is in
    ''' pPreselectedIds (comma-separated) start selected. True when OK was given with at least one row.
    ''' </summary>
    Public Function Run(ByVal pDt As DataTable, ByVal pLayoutName As String, Optional ByVal pPreselectedIds As String = "") As Boolean
        strLayoutName = pLayoutName
        Name = "F_GridHelp_" & pLayoutName
        SelectedIds = ""
        dgv.AutoGenerateColumns = True
        dgv.DataSource = pDt
        AddHandler Shown, Sub() ApplyColumns(pDt, pPreselectedIds)
        If ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return False
        SelectedIds = GetIds(pDt)
        Return SelectedIds <> ""
    End Function

    Private Sub ApplyColumns(pDt As DataTable, pPreselectedIds As String)
        For Each col As System.Windows.Forms.DataGridViewColumn In dgv.Columns
            Dim dc = pDt.Columns(col.DataPropertyName)
            If dc Is Nothing Then Continue For
            col.HeaderText = dc.Caption
            col.Visible = dc.ColumnMapping <> MappingType.Hidden AndAlso dc.ColumnName <> "ID"
        Next
        dgv.ClearSelection()
        If pPreselectedIds = "" OrElse Not pDt.Columns.Contains("ID") Then Return
        Dim ids = pPreselectedIds.Split(","c).Select(Function(x) x.Trim).ToList
        For Each r As System.Windows.Forms.DataGridViewRow In dgv.Rows
            Dim drv = TryCast(r.DataBoundItem, DataRowView)
            If drv IsNot Nothing AndAlso ids.Contains(drv("ID").ToString) Then r.Selected = True
        Next
    End Sub

    Private Function GetIds(pDt As DataTable) As String
        If Not pDt.Columns.Contains("ID") Then Return ""
        Dim ids As New List(Of String)
        For Each r As System.Windows.Forms.DataGridViewRow In dgv.SelectedRows
            Dim drv = TryCast(r.DataBoundItem, DataRowView)
            If drv IsNot Nothing Then ids.Add(drv("ID").ToString)
        Next
        If ids.Count = 0 AndAlso dgv.CurrentRow IsNot Nothing AndAlso TryCast(dgv.CurrentRow.DataBoundItem, DataRowView) IsNot Nothing Then
            ids.Add(CType(dgv.CurrentRow.DataBoundItem, DataRowView)("ID").ToString)
        End If
        ids.Reverse()
        Return String.Join(",", If(bolMultiSelect, ids, ids.Take(1)))
    End Function
End Class
