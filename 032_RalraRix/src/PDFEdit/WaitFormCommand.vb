' Declares command identifiers for a PDF editing wait form, numbered 0 and 1.
Namespace PDFEdit
Public Enum WaitFormCommand
    CmdId
    CancelId
End Enum
End Namespace
