''' <summary>
''' Menüknoten der Navigation als flache Liste.
''' </summary>
Public Class C_AI_NavNode

    Public Property Tag As String        'SubFormShortcut
    Public Property Caption As String
    Public Property Path As String
    ''' <summary>
    ''' Level 0 marks a top-level group, see GetTopLevelGroups.
    ''' </summary>
    Public Property Level As Integer

End Class
