''' <summary>
''' Import options where pictures are imported unless AllowImportPicture is set False.
''' </summary>
Public Class JalveviaSettingImport
    Public Property AllowImportPicture As Boolean = True

End Class
