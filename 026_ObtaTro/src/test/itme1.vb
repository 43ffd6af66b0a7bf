' Plain data row with integer ID and Tag, Decimal Std and String Lohn.
Namespace test
Public Class itme1
    ''' <summary>
    ''' row id
    ''' </summary>
    Public Property ID As Int32

    Public Property Tag As Int32
    Public Property Std As Decimal
    Public Property Lohn As String
End Class
End Namespace
