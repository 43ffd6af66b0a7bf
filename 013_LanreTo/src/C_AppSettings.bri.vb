Partial Public Class C_AppSettings
    ''' <summary>
    ''' The setting converted to the type of pDefault; pDefault when the setting is missing, empty
    ''' or can't be converted.
    ''' </summary>
    Public Shared Function GetAppSettings(Of T)(ByVal settingsKey As Object, ByVal pDefault As T) As T
        Dim res As Object = GetAppSettings(Of Object)(settingsKey)
        If res Is Nothing OrElse res.ToString = "" Then Return pDefault
        Try
            Return CTypeDynamic(Of T)(res)
        Catch ex As Exception
            Return pDefault
        End Try
    End Function
End Class
