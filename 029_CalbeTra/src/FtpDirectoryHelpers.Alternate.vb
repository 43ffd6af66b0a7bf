''' <summary>
''' Holds both slash forms as shared strings plus a protected array.
''' </summary>
Friend Class FtpDirectoryHelpers
   Public Shared BackSlash As String = "\"
   Public Shared ForwardSlash As String = "/"
   Protected Shared _slashes As Char() = {"/"c, "\"c}
End Class
