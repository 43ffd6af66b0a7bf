' Shares both path separator characters; _slashes is built from the first character of each.
Imports FtpConfig = FluentFTP.FtpConfig

Friend Class FtpDirectoryHelpers

    Public Shared BackSlash As String = "\"
    Public Shared ForwardSlash As String = "/"
    Protected Shared _slashes() As Char = New Char() {ForwardSlash(0), BackSlash(0)}

End Class
