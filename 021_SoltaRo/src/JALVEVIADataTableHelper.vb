' Builds new class instances from DataTable rows by matching each public property name to a column
' and converting the cell to the property's type. DataTableToList calls ToObject once per row, in
' table order. ToObject swallows any per-property failure, such as a missing column, leaving that
' property at its default, while DataTableToList returns Nothing if anything else throws.
Imports System.Data
Imports System.Reflection

Module JALVEVIADataTableHelper
    ''' <summary>
    ''' Convert DataRowObject
    ''' </summary>
    Public Function ToObject(Of T As {New, Class})(ByVal row As DataRow) As T
        Dim obj As T = Activator.CreateInstance(Of T)()
        Dim props() As PropertyInfo = obj.GetType().GetProperties()

        For Each prop In props
            Try
                If prop.PropertyType.IsGenericType AndAlso prop.PropertyType.Name.Contains("Nullable") Then
                    ' DBNull and empty cells have empty text, so nullable properties stay Nothing
                    ' instead of failing the conversion.
                    If Not String.IsNullOrEmpty(row(prop.Name).ToString()) Then
                        prop.SetValue(obj, Convert.ChangeType(row(prop.Name), Nullable.GetUnderlyingType(prop.PropertyType), Nothing))
                    End If
                Else
                    prop.SetValue(obj, Convert.ChangeType(row(prop.Name), prop.PropertyType), Nothing)
                End If
            Catch
            End Try
        Next
        Return obj
    End Function

    ''' <summary>
    ''' Convert DataTableObject
    ''' </summary>
    Public Function DataTableToList(Of T As {New, Class})(table As DataTable) As List(Of T)
        Try
            Dim lstobj As New List(Of T)
            For Each rw As DataRow In table.AsEnumerable()
                Dim obj As T = ToObject(Of T)(rw)
                lstobj.Add(obj)
            Next
            Return lstobj
        Catch
            Return Nothing
        End Try
    End Function

End Module
