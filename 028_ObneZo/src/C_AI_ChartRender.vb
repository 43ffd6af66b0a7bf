''' <summary>
''' Holds a rendered chart as HTML plus an optional SVG image and key; HasImage needs both SVG and
''' key, while IsEmpty checks only the HTML.
''' </summary>
Public Class C_AI_ChartRender
  Public Property Html As String
  Public Property ImageKey As String
  Public Property Svg As String

  Public ReadOnly Property HasImage As Boolean
    Get
      Return Not String.IsNullOrEmpty(Svg) AndAlso Not String.IsNullOrEmpty(ImageKey)
    End Get
  End Property

  Public ReadOnly Property IsEmpty As Boolean
    Get
      Return String.IsNullOrEmpty(Html)
    End Get
  End Property

  Public Sub New()
    Html = ""
    ImageKey = ""
    Svg = ""
  End Sub

End Class
