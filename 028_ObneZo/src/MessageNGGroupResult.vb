''' <summary>
''' Outcome codes for a group operation; None is zero.
''' </summary>
Public Enum MessageNGGroupResult As Integer
    None = 0
    Changed = 1
    Left = 2
    Deleted = 3
End Enum
