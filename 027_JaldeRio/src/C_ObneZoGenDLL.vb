' Holds process-wide settings shared by the data layer: the current ACL and user IDs, the language
' code and a connection string, plus lookups of single option values. Each property setter that
' changes a value raises one shared change flag. The flag stays raised until
' SharedDataChangesReset clears it, so callers can poll SharedDataChanges to learn whether
' anything differed since the last reset. The option lookups pass a property name to C_Data.Table
' and read only the first returned row.
Imports Microsoft.Data.SqlClient
Imports JaldeRio.DALLgen

Public Class C_ObneZoGenDLL
    Private Shared _ID_ACL As Integer = 0
    Private Shared _ID_USER As Integer = 0
    Public Shared Property ID_ACL() As Integer
        Get
            Return _ID_ACL
        End Get
        Set(ByVal value As Integer)
            ' OrElse keeps the flag raised once it is set, and assigning the same value again
            ' leaves it unchanged.
            _isChange = _isChange OrElse (_ID_ACL <> value)
            _ID_ACL = value
        End Set
    End Property
    Public Shared Property ID_USER() As Integer
        Get
            Return _ID_USER
        End Get
        Set(ByVal value As Integer)
            _isChange = _isChange OrElse (_ID_USER <> value)
            _ID_USER = value
        End Set
    End Property
    Private Shared _language As String = "DE"
    Public Shared Property Language() As String
        Get
            Return _language
        End Get
        Set(ByVal value As String)
            _isChange = _isChange OrElse (_language <> value)
            _language = value
        End Set
    End Property
    Private Shared _myConnString As String = ""
    ''' <summary>
    ''' Appends a setting only when its key text is absent, so values the caller already gave are
    ''' kept. For example "Server=s;Database=d" becomes
    ''' "Server=s;Database=d;MultipleActiveResultSets=true;Encrypt=false;TrustServerCertificate=true".
    ''' Unlike the other setters, this one does not raise the change flag.
    ''' </summary>
    Public Shared WriteOnly Property SetConnectionString() As String
        Set(ByVal value As String)
            Dim strNewConnStr As String = value
            If InStr(strNewConnStr, "MultipleActiveResultSets") = 0 Then
                strNewConnStr &= ";MultipleActiveResultSets=true"
            End If
            If InStr(strNewConnStr, "Encrypt") = 0 Then
                strNewConnStr &= ";Encrypt=false"
            End If
            If InStr(strNewConnStr, "TrustServerCertificate") = 0 Then
                strNewConnStr &= ";TrustServerCertificate=true"
            End If
            _myConnString = strNewConnStr
        End Set
    End Property
    Friend Shared ReadOnly Property GetConnectionString() As String
        Get
            Return _myConnString
        End Get
    End Property
    Private Shared _isChange As Boolean = False
    Friend Shared ReadOnly Property SharedDataChanges() As Boolean
        Get
            Return _isChange
        End Get
    End Property
    Friend Shared Sub SharedDataChangesReset()
        _isChange = False
    End Sub

    Friend Shared Function OptionenGetText(ByVal strTextProperty As String) As String
        Dim strSQL As String = "midetor_OPTIONEN_SEL"
        Dim tOption As DataTable = C_Data.Table(strSQL _
                    , New SqlParameter() {C_Data.ParBindNVarCh("PROPERTY", 40, strTextProperty)})
        ' Only the first matching row is read, and when no row matches the result is an empty
        ' string.
        If tOption.Rows.Count > 0 Then
            Return tOption.Rows(0).Item("TEXT_VALUE").ToString
        Else
            tOption = Nothing
            Return ""
        End If
    End Function
    Friend Shared Function OptionenGetNumber(ByVal strTextProperty As String) As Integer
        Dim strSQL As String = "midetor_OPTIONEN_SEL"
        Dim tOption As DataTable = C_Data.Table(strSQL _
        , New SqlParameter() {C_Data.ParBindNVarCh("PROPERTY", 40, strTextProperty)})
        ' Returns 0 both when no row matches and when NUMBER_VALUE is DBNull, so callers cannot
        ' tell a stored zero from a missing option.
        If tOption.Rows.Count > 0 AndAlso Not IsDBNull(tOption.Rows(0).Item("NUMBER_VALUE")) Then
            Return CInt(tOption.Rows(0).Item("NUMBER_VALUE"))
        Else
            tOption = Nothing
            Return 0
        End If
    End Function
End Class
