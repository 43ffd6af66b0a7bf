''' <summary>
''' Column ids of the generators that name them (C_Gen_Tabelle, C_Gen_Users). The ids are stored in
''' the users' saved column layouts, so they keep the numbers the older generator gave them.
''' </summary>
Public NotInheritable Class C_GenTags
    Public Const Gen_Tabelle_ID As Integer = 1
    Public Const Gen_Tabelle_NAME As Integer = 2
    Public Const Gen_Tabelle_AUSWAHL As Integer = 3

    Public Const Users_ID As Integer = 1
    Public Const Users_KURZ As Integer = 2
    Public Const Users_DATUM_ANDERUNG As Integer = 3
    Public Const Users_ANGELT_AM As Integer = 4
    Public Const Users_LANG As Integer = 5
    Public Const Users_VERTRETER_VON As Integer = 6
    Public Const Users_VERTRETER_BIS As Integer = 7
    Public Const Users_UNZULASSIG As Integer = 8
    Public Const Users_ID_USERS_VERTRETER As Integer = 9
    Public Const Users_LANGUAGE As Integer = 10
    Public Const Users_ID_ADR_ANSPRECH As Integer = 11
    Public Const Users_ID_ACL_ZENTRALE As Integer = 12
    Public Const Users_ID_ACL_ZENTRALE_KURZ As Integer = 13
    Public Const Users_ID_ACL_ZENTRALE_LANG As Integer = 14
    Public Const Users_ID_ACL_LETZTEANMELDUNG As Integer = 15
    Public Const Users_ID_ACL_LETZTEANMELDUNG_KURZ As Integer = 16
    Public Const Users_ID_ACL_LETZTEANMELDUNG_LANG As Integer = 17
    ''' <summary>Carries only the join to TSP_USERS_ACL.</summary>
    Public Const ACL_USER As Integer = 18
    Public Const ACL_USER_ACL As Integer = 19
    Public Const ACL_USER_ACL_KURZ As Integer = 20
    Public Const ACL_USER_ACL_LANG As Integer = 21
End Class

''' <summary>
''' What GetFromSQL is asked for: ForSelect names no column, so only the base table is returned.
''' </summary>
Public Enum enumGenResultType
    enum_GenResultType_ForSelect = 0
End Enum
