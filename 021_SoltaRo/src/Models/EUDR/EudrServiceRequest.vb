Namespace Models.EUDR
    ''' <summary>
    ''' Body of every call to the EUDR web API: the service configuration together with the data.
    ''' (Written for the build: C_EudrService posts it, the repo held no copy.)
    ''' </summary>
    Public Class EudrServiceRequest(Of T)
        Public Property Config As EudrServiceConfig
        Public Property Data As T
    End Class
End Namespace
