''' <summary>
''' Holds the settings of one custom ribbon button or context-menu entry.
''' </summary>
Public Structure CustomRibbonBtnSettings
    Public Id As Integer
    Public GroupName As String
    Public Tag As String
    Public IsContextMenu As Boolean
End Structure
