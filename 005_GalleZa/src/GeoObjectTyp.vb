''' <summary>
''' String constants for geometry kinds. LINE, POLYGON and POINT match cases in
''' GeoObject.SQL_Geometry; other kinds there yield NULL. ToString returns the stored key.
''' </summary>
Public Structure GeoObjectTyp

    Private ReadOnly strTyp As String
    Private Sub New(ByVal pKey As String)
        strTyp = pKey
    End Sub

    Public Overrides Function ToString() As String
        Return strTyp
    End Function

    Public Const isLine As String = "LINE"
    Public Const isPolygon As String = "POLYGON"
    Public Const isPoint As String = "POINT"
    Public Const isText As String = "TEXT"
    Public Const isSymbol As String = "SYMBOL"
    Public Const isImage As String = "PICTURE"

End Structure
