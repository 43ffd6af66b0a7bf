' Holds one photo's ids, file name, string data and upload date; text fields start empty.
Namespace Models.WebApi.Poltererfassung
  Public Class PhotoItem
    Public Property Id As Integer?
    Public Property RecordId As Integer?
    Public Property Filename As String = String.Empty
    Public Property Data As String = String.Empty
    Public Property UploadDate As Date?
  End Class
End Namespace
