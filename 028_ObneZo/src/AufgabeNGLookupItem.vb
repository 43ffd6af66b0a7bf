''' <summary>
''' Describes one lookup entry of some AufgabeNGLookupTyp. Caption shows Lang when it is non-empty
''' and falls back to Kurz otherwise, so an entry with only a short name still gets a caption.
''' </summary>
Public Class AufgabeNGLookupItem
    Public Property Typ As AufgabeNGLookupTyp
    Public Property Id As Integer
    Public Property Nummer As String
    Public Property Kurz As String
    Public Property Lang As String
    Public Property Ldnr As Integer
    Public Property Standart As Boolean
    Public Property Unzulassig As Boolean
    Public Property SvgImgName As String
    Public Property IstErledigt As Boolean

    Public ReadOnly Property Caption As String
        Get
            Return If(Not String.IsNullOrEmpty(Lang), Lang, Kurz)
        End Get
    End Property

End Class
