' Returns all members of enum T as a typed T array.
Namespace dxEnumHelper
    Public Class EnumHelper
        Public Shared Function GetValues(Of T)() As T()
            Return DirectCast([Enum].GetValues(GetType(T)), T())
        End Function
    End Class
End Namespace
