''' <summary>
''' Parts of the generated column names of the planning grids: CALC_SOLL_DAY_MO00_A and so on
''' (the parts joined by C_UL).
''' </summary>
Public NotInheritable Class C_DAO
    Public Const C_CALC As String = "CALC"
    Public Const C_SOLL As String = "SOLL"
    Public Const C_DAY As String = "DAY"
    Public Const C_UL As String = "_"
    Public Const C_MO00 As String = "MO00"
    Public Const C_MO06 As String = "MO06"
    Public Const C_MO12 As String = "MO12"
    Public Const C_MO18 As String = "MO18"
    Public Const C_MO24 As String = "MO24"
End Class
