Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Written for the build from its callers (the main program's grid forms, ribbon "Bedingte Formatierung (erweitert)"),
''' no part held it: edits the expression format rules of a grid view. A rule holds a criteria expression, the format
''' (a predefined appearance name) and the column it formats; with no column chosen the whole row takes the format.
''' </summary>
Public Class ucGridFormatExpressionEditor

    Private view As GridView = Nothing

    Public Sub Init(view As GridView)
        Me.view = view
        cbeColumn.Properties.Items.Clear()
        cbeColumn.Properties.Items.Add("")
        For Each col As GridColumn In view.VisibleColumns
            cbeColumn.Properties.Items.Add(col.FieldName)
        Next
        lbRules.Items.Clear()
        For Each rule In view.FormatRules
            If TypeOf rule Is GridFormatRule AndAlso TypeOf CType(rule, GridFormatRule).Rule Is FormatConditionRuleExpression Then lbRules.Items.Add(rule)
        Next
    End Sub

    Private Sub sbAdd_Click(sender As Object, e As EventArgs) Handles sbAdd.Click
        ' A rule needs an expression; the column is optional (none = the whole row).
        If view Is Nothing OrElse Trim(teExpression.Text) = "" Then Exit Sub
        Dim strField As String = If(cbeColumn.EditValue, "").ToString
        Dim rule As New GridFormatRule With {
            .Name = "Format" & (view.FormatRules.Count + 1),
            .Column = If(strField = "", Nothing, view.Columns(strField)),
            .ApplyToRow = strField = "",
            .Rule = New FormatConditionRuleExpression With {.Expression = Trim(teExpression.Text), .PredefinedName = If(cbeFormat.EditValue, "").ToString}}
        view.FormatRules.Add(rule)
        lbRules.Items.Add(rule)
        view.LayoutChanged()
    End Sub

    Private Sub sbRemove_Click(sender As Object, e As EventArgs) Handles sbRemove.Click
        If view Is Nothing OrElse lbRules.SelectedItem Is Nothing Then Exit Sub
        view.FormatRules.Remove(lbRules.SelectedItem)
        lbRules.Items.Remove(lbRules.SelectedItem)
        view.LayoutChanged()
    End Sub

End Class
