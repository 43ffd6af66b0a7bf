''' <summary>
''' Public fields describing one entry of an FTP directory listing.
''' </summary>
Public Class FtpDirectoryEntry

    Public Name As String
    Public CreateTime As DateTime
    Public IsDirectory As Boolean
    Public Size As Long
    Public Group As String
    Public Owner As String
    Public Flags As String

End Class
