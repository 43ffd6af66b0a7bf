''' <summary>
''' Holds one display preset: id, name, font sizes and icon size.
''' </summary>
Public Class C_SettingsAppearance

    Public Property Id() As Integer

    Public Property Name() As String

    Public Property FontSize() As Integer

    Public Property FontSizeSmall() As Integer

    Public Property IconSize() As Integer

End Class
