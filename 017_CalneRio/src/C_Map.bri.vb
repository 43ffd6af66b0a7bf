Partial Public Class C_Map
    ''' <summary>The option that holds the map's access mode (server, cache, ...).</summary>
    Public Const C_GMAP_ACCESS_MODE As String = "GMAP_ACCESS_MODE"
    ''' <summary>The application setting that names the user's map provider.</summary>
    Public Const C_GMAP_PROVIDER As String = "GMAP_PROVIDER"
End Class
