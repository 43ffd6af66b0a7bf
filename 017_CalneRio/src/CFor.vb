''' <summary>
''' Names of the values c_LetzteWerte keeps per user; F_Waren_Suchen reads back "Waren_GR".
''' </summary>
Public NotInheritable Class CFor
    Public Const WAREN_GR As String = "Waren_GR"
End Class
