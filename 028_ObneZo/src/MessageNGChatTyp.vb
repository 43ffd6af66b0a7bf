''' <summary>
''' Chat kinds, whose values are distinct powers of two.
''' </summary>
Public Enum MessageNGChatTyp As Byte
    Direkt = 1
    Gruppe = 2
    Aufgabe = 4
End Enum
