''' <summary>
''' Page orientation for C_PrintXtra.DruckPreview, whose Orientation argument takes 1 for landscape
''' and any other value for portrait.
''' </summary>
Public Enum ucPrintOrientation
    Portrait = 0
    Landscape = 1
End Enum
