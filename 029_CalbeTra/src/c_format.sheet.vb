' Written for the build from its caller (028's F_Login_Metro, which compares deputy dates with today).
Partial Public Class c_format
    ''' <summary>Today as a SQL date literal, as TransDate_toSQL(Date.Today).</summary>
    Public Shared Function TransDate_toSQL() As String
        Return TransDate_toSQL(Date.Today)
    End Function
End Class
