' Turns DataTable rows into PlanItem objects: known columns map to typed properties, and every
' other column is kept as a caption/value pair in a field collection looked up ignoring case.
' Missing columns and DBNull become default values instead of errors, so tables with different
' column sets can be read. Items can also be built from ids alone or copied from another item.
Imports System.ComponentModel

Public Class PlanItemField
    Public Property Caption As String
    Public Property Value As Object

    Public ReadOnly Property IsNull As Boolean
        Get
            ' Both Nothing and DBNull count as null, which covers values taken straight from a
            ' DataRow.
            Return Value Is Nothing OrElse Value Is DBNull.Value
        End Get
    End Property

    Public Function GetValue(Of T)() As T
        ' A null value gives the default of T, such as 0 for Int32 or Nothing for String.
        ' Otherwise Convert.ChangeType converts, for example Int64 5 to Int32 5, and throws for
        ' values it cannot convert.
        If IsNull Then Return Nothing
        Return CType(Convert.ChangeType(Value, GetType(T)), T)
    End Function

    Public Overrides Function ToString() As String
        Return $"{Caption} = {If(IsNull, "NULL", Value.ToString())}"
    End Function
End Class
Public Class PlanItemFieldCollection
    Inherits List(Of PlanItemField)

    Default Public ReadOnly Property Item(caption As String) As PlanItemField
        Get
            ' Returns the first field with that caption, ignoring case, or Nothing when none
            ' matches, so a later field with a duplicate caption is never reached.
            Return Me.FirstOrDefault(Function(f) String.Equals(f.Caption, caption, StringComparison.OrdinalIgnoreCase))
        End Get
    End Property

    Public Function Contains(caption As String) As Boolean
        Return Me.Any(Function(f) String.Equals(f.Caption, caption, StringComparison.OrdinalIgnoreCase))
    End Function

End Class
Public Class PlanItem

    Public Sub New(sourceRow As DataRow)
        _Row = sourceRow
        ID = GetInt(sourceRow, "ID")
        ID_Adr = GetInt(sourceRow, "ID_ADR")
        ' ID_Auftrag is read from the column ID_AUFTRAG_KOPF.
        ID_Auftrag = GetInt(sourceRow, "ID_AUFTRAG_KOPF")
        ' AUFTRAG and BEM get their own types; any other text, a DBNull or a missing TYP column
        ' gives TYP_INVALID.
        Typ = If(GetString(sourceRow, "TYP") = "AUFTRAG", PlanItemTyp.TYP_AUFTRAG, If(GetString(sourceRow, "TYP") = "BEM", PlanItemTyp.TYP_BEM, PlanItemTyp.TYP_INVALID))
        Caption = GetString(sourceRow, "CAPTION")
        Bemerkung = GetString(sourceRow, "BEMERKUNG")
        DatumPlan = GetNullableDate(sourceRow, "DATUM_PLAN")
        Ldnr = GetInt(sourceRow, "LDNR")
        Color = GetString(sourceRow, "COLOR")

        For Each col As DataColumn In sourceRow.Table.Columns
            ' Example: a table with ID, CAPTION and KUNDE columns yields one custom field, KUNDE,
            ' holding the row's value; a DBNull is kept as is, and IsNull reports it.
            If Not _sysColumns.Contains(col.ColumnName) Then
                CustomFields.Add(New PlanItemField With {
                .Caption = col.ColumnName,
                .Value = sourceRow(col)
            })
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds an item with no source row: ID is 0, the second argument becomes ID_Auftrag, Row
    ''' stays Nothing and there are no custom fields.
    ''' </summary>
    Public Sub New(_ID_Adr As Int32, _ID_Transport As Int32)
        ID = 0
        ID_Adr = _ID_Adr
        ID_Auftrag = _ID_Transport
    End Sub
    ''' <summary>
    ''' Row is not copied, so the copy's Row is Nothing.
    ''' </summary>
    Public Sub New(source As PlanItem)
        ID = source.ID
        ID_Adr = source.ID_Adr
        ID_Auftrag = source.ID_Auftrag
        Typ = source.Typ
        Caption = source.Caption
        Bemerkung = source.Bemerkung
        WeekNr = source.WeekNr
        DatumPlan = source.DatumPlan
        Ldnr = source.Ldnr
        Color = source.Color
        Me.State = source.State

        ' Custom-Felder kopieren (optional tief kopieren wäre schöner, hier einfache Referenzen)
        For Each kvp In source.CustomFields
            ' The copy shares the same field objects, so setting a Value through the copy changes
            ' the source item too.
            Me.CustomFields.Add(kvp)
        Next
    End Sub
    Public Shared Function FromTable(table As DataTable) As List(Of PlanItem)
        Dim list As New List(Of PlanItem)
        ' Makes one item per row, in row order; an empty table gives an empty list.
        For Each row As DataRow In table.Rows
            list.Add(New PlanItem(row))
        Next
        Return list
    End Function
    Private Shared Function GetInt(row As DataRow, name As String, Optional def As Int32 = 0) As Int32
        If Not row.Table.Columns.Contains(name) Then Return def
        Dim v = row(name)
        ' A missing column or a DBNull gives def. Convert.ToInt32 rounds fractions to even, so
        ' 12.5 gives 12 and 13.5 gives 14.
        Return If(v Is DBNull.Value, def, Convert.ToInt32(v))
    End Function
    Private Shared Function GetLong(row As DataRow, name As String, Optional def As Int64 = 0) As Int64
        If Not row.Table.Columns.Contains(name) Then Return def
        Dim v = row(name)
        Return If(v Is DBNull.Value, def, Convert.ToInt64(v))
    End Function

    Private Shared Function GetString(row As DataRow, name As String) As String
        If Not row.Table.Columns.Contains(name) Then Return Nothing
        Dim v = row(name)
        Return If(v Is DBNull.Value, Nothing, Convert.ToString(v))
    End Function
    Private Shared Function GetNullableDate(row As DataRow, name As String) As DateTime?
        If Not row.Table.Columns.Contains(name) Then Return Nothing
        Dim v = row(name)
        ' The typed Nothing keeps the If result nullable; a plain Nothing would become the default
        ' DateTime instead of null.
        Return If(v IsNot DBNull.Value, Convert.ToDateTime(v), CType(Nothing, DateTime?))
    End Function
    Public Property ID As Int32
    Public Property ID_Adr As Int32
    Public Property ID_Auftrag As Int32
    Public Property Typ As PlanItemTyp
    Public Property Caption As String
    Public Property Bemerkung As String
    Public Property WeekNr As Int32
    Public Property DatumPlan As DateTime?
    Public Property Ldnr As Int32
    Public Property Color As String
    Public Property State As PlanItemState = PlanItemState.Unchanged

    ''' <summary>
    ''' Browsable(False) hides Row and CustomFields from designers and data-binding UIs that honour
    ''' BrowsableAttribute.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property Row As DataRow
    <Browsable(False)>
    Public ReadOnly Property CustomFields As New PlanItemFieldCollection

    ''' <summary>
    ''' Column names listed here, matched ignoring case, are never added to CustomFields.
    ''' </summary>
    Private Shared ReadOnly _sysColumns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "ID", "WEEK_NR", "DATUM_PLAN", "LDNR", "ID_ADR", "ID_AUFTRAG_KOPF", "TYP", "CAPTION", "BEMERKUNG", "COLOR"
    }

End Class
