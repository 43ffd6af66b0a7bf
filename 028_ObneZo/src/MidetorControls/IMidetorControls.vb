' Declares a contract of an untyped value, three Boolean flags and a caption.
Namespace MidetorControls
Public Interface IMidetorControls
    Property ValueEdit As Object
    Property ValueLock As Boolean
    Property ValueRequired As Boolean
    Property ValueEnabled As Boolean
    Property ValueCaption As String
End Interface
End Namespace
