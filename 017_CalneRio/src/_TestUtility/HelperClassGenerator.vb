' Generates Visual Basic source text from the columns of the DataTable given to the constructor:
' property declarations, assignments from a DataRow, and a LINQ projection. Each public generator
' walks the columns in order and joins one snippet per column. All of them use GetName to turn a
' column name into a Pascal-cased identifier, and the typed snippets use GetDataType for the type
' name. The table is only read.
Namespace _TestUtility
    Public Class HelperClassGenerator
        Private ReadOnly dtSource As DataTable

        Public Sub New(_dtSource As DataTable)
            Me.dtSource = _dtSource
        End Sub

        Public Function GenProperties() As String
            Dim s As String = ""
            For i = 0 To dtSource.Columns.Count - 1
                ' Each GetProperty block already ends in two line breaks, and one more is appended
                ' here, so properties come out separated by blank lines; the leading check only
                ' skips a break before the first block.
                s &= If(s = "", "", vbNewLine) & GetProperty(dtSource.Columns(i)) & vbNewLine
            Next

            Return s
        End Function
        Public Function FillDataRow()
            Dim s As String = ""
            For i = 0 To dtSource.Columns.Count - 1
                ' Produces one assignment per line, e.g. a column ID_ADR gives IdAdr =
                ' dr("ID_ADR"), with no break before the first or after the last.
                s &= If(s = "", "", vbNewLine) & GetName(dtSource.Columns(i).ColumnName) & " = dr(""" & dtSource.Columns(i).ColumnName & """)"
            Next
            Return s
        End Function
        Public Function FillLinq()
            Dim s As String = ""
            For i = 0 To dtSource.Columns.Count - 1
                s &= If(s = "", "", "," & vbNewLine) & "." & GetName(dtSource.Columns(i).ColumnName) & " = x.Field(Of " & GetDataType(dtSource.Columns(i)) & ")(""" & dtSource.Columns(i).ColumnName & """)"
            Next
            ' The per-column members, joined by comma and line break, become the initializer of an
            ' anonymous type inside a Select over the rows, e.g. .IdAdr = x.Field(Of
            ' Int32?)("ID_ADR").
            s = " Dim list = dtSource.AsEnumerable().[Select](Function(x) New With {" & s & "}).ToList()"
            Return s
        End Function

        Private Shared Function GetProperty(col As DataColumn) As String
            Dim name = GetName(col.ColumnName)
            Dim attributeName = "_" & name
            Dim datatypeName = GetDataType(col)
            Return " Private " & attributeName & " As " & datatypeName & vbNewLine &
                      " Public Property " & name & "() As " & datatypeName & vbNewLine &
                     "Get" & vbNewLine &
                     "Return " & attributeName & vbNewLine &
                     "End Get" & vbNewLine &
                     "Set(ByVal value As " & datatypeName & ")" & vbNewLine &
                     attributeName & " = value" & vbNewLine &
                     "End Set" & vbNewLine &
                     "End Property" & vbNewLine & vbNewLine
        End Function

        Private Shared Function GetDataType(col As DataColumn) As String


            ' Uses the short CLR type name such as Int32 or DateTime, and marks nullable columns
            ' with ? except String, which already accepts Nothing; a nullable Int32 column gives
            ' Int32?.
            Dim result As String = col.DataType.Name
            If result <> "String" AndAlso col.AllowDBNull Then
                result &= "?"
            End If

            Return result
        End Function
        ''' <summary>
        ''' Lowercases the name, uppercases the character after each underscore, uppercases the
        ''' first character, then drops all underscores. For ID_ADR: id_adr, the underscore at 2
        ''' gives id_Adr, the search from 3 finds none, the first letter gives Id_Adr, and removal
        ''' gives IdAdr.
        ''' </summary>
        Private Shared Function GetName(colname As String) As String
            Dim result = colname.ToLower
            Dim i = 0
            Dim pos = 0
            While i <= colname.Length AndAlso pos > -1
                Dim count = colname.Length - i
                pos = colname.IndexOf("_", i, count)
                ' A trailing underscore has no following letter, so the search stops there and the
                ' underscore is removed only at the end.
                If pos = -1 OrElse pos = colname.Length - 1 Then
                    pos = -1
                    Exit While
                End If
                Dim one = Mid(result, pos + 2, 1)
                result = result.Remove(pos + 1, 1).Insert(pos + 1, one.ToString.ToUpper)
                i = pos + 1
            End While

            Dim two = Mid(result, 1, 1)
            ' The loop leaves only through the exit above, so pos is always -1 here and pos + 1
            ' addresses the first character.
            result = result.Remove(pos + 1, 1).Insert(pos + 1, two.ToUpper)

            result = Replace(result, "_", "")
            Return result
        End Function
    End Class
End Namespace
