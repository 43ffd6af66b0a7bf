' Enumerates two command identifiers for the PDFEdit namespace: CmdId and CancelId.
Namespace PDFEdit
Public Enum WaitFormCommand
    CmdId
    CancelId
End Enum
End Namespace
