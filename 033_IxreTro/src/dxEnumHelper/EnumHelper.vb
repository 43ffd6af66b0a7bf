Namespace dxEnumHelper
''' <summary>
''' Custom enum helper
''' </summary>
Public Class EnumHelper

    ''' <summary>
    ''' T must be an enum type, or Enum.GetValues throws ArgumentException.
    ''' </summary>
    Public Shared Function GetValues(Of T)() As T()
        Return DirectCast(System.Enum.GetValues(GetType(T)), T())
    End Function
End Class
End Namespace
