Namespace JalreVik.MidetorGenComm
''' <summary>
''' Main fluent builder for assembling SQL modules
''' </summary>
Public Class ModuleBuilder
    Private _module As GenModule

    Public Sub New(moduleType As String, baseTable As String)
        _module = New GenModule(moduleType, baseTable)
    End Sub

    ''' <summary>
    ''' Entry point for adding a new column
    ''' </summary>
    Public Function AddColumn(id As Integer, field As String) As ColumnBuilder
        ' The column reaches the module only when ColumnBuilder.Build is called; a chain that
        ' never calls Build adds nothing.
        Return New ColumnBuilder(_module, id, field)
    End Function

    ''' <summary>
    ''' Build and return completed module
    ''' </summary>
    Public Function Build() As GenModule
        ' Returns the same instance every time, so columns built later still appear in it.
        Return _module
    End Function
End Class

End Namespace
