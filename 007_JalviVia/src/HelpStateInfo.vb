' Serializable records that hold saved layout state for forms and their controls. A FormStateInfo
' keeps the window state plus a list of child records, and each derived class adds only what its
' kind of control needs: column widths and a raw byte buffer for grids, splitter position and
' orientation, tab header orientation, or a value string. MemoryStreamJsonConverter lets Json.NET
' write any MemoryStream, such as Buffer, as a byte array and read it back.
Imports DevExpress.XtraTab

<Serializable>
Public Class FormStateInfo
    Inherits ControlStateInfo
    ''' <summary>
    ''' The list starts empty instead of Nothing, so child records can be added at once; it may hold
    ''' any ControlStateInfo subtype.
    ''' </summary>
    Public Property ChildControlInfos() As List(Of ControlStateInfo) = New List(Of ControlStateInfo)
    Public Property WindowState() As FormWindowState
End Class

''' <summary>Info-Objekt für jede Control-Instanz</summary>
<Serializable>
Public Class ControlStateInfo
    ''' <summary>Eindeutiger Name des Controls.</summary>
    Public Property UniqueName() As String
    ''' <summary>Vollständiger Type-Name des Controls.</summary>
    Public Property TypeName() As String
    ''' <summary>Location des Controls</summary>
    Public Property Location() As Point
    ''' <summary>Größe des Controls</summary>
    Public Property Size() As Size
    ''' <summary>Größe des Bildschirms</summary>
    Public Property PrimaryScreenBounds As Rectangle
End Class

<Serializable>
Public Class GridViewStateInfo
    Inherits ControlStateInfo
    Public Property ColumnWidths() As List(Of Integer) = New List(Of Integer)
    ''' <summary>
    ''' Each instance gets its own new empty stream.
    ''' </summary>
    Public Property Buffer() As New IO.MemoryStream
End Class
<Serializable>
Public Class SplitterContainerStateInfo
    Inherits ControlStateInfo
    ''' <summary>Zustand Splitter</summary>
    Public Property IsSplitterFixed() As Boolean
    ''' <summary>Info Panel 1 and 2</summary>
    Public Property Orientation() As Orientation
    Public Property Horizontal() As Boolean
    Public Property Distance() As Integer
    Public Property SplitterParentSize() As Size
End Class
<Serializable>
Public Class UcHelpStateInfo
    Inherits ControlStateInfo
    Public Property ValueModel() As String
End Class
<Serializable>
Public Class XtraTabStateInfo
    Inherits ControlStateInfo
    Public Property HeaderOrientation() As TabOrientation = TabOrientation.Default
End Class
Public Class MemoryStreamJsonConverter
    Inherits Newtonsoft.Json.JsonConverter
    Public Overrides Function CanConvert(pObjectType As Type) As Boolean
        ' IsAssignableFrom also accepts types derived from MemoryStream.
        Return GetType(System.IO.MemoryStream).IsAssignableFrom(pObjectType)
    End Function
    Public Overrides Function ReadJson(pReader As Newtonsoft.Json.JsonReader, pObjectType As Type, pExistingValueObj As Object, pSerializer As Newtonsoft.Json.JsonSerializer) As Object
        ' A JSON null yields Nothing here, which the next line turns into an empty stream so
        ' readers never receive Nothing.
        Dim lDataBytes As Byte() = pSerializer.Deserialize(Of Byte())(pReader)
        If (lDataBytes Is Nothing) Then Return New System.IO.MemoryStream
        Return New System.IO.MemoryStream(lDataBytes)
    End Function
    Public Overrides Sub WriteJson(pWriter As Newtonsoft.Json.JsonWriter, pValueObj As Object, serializer As Newtonsoft.Json.JsonSerializer)
        ' ToArray copies the whole content regardless of the stream's Position, and Json.NET
        ' writes a byte array as a Base64 string.
        Dim lDataBytes As Byte() = CType(pValueObj, System.IO.MemoryStream).ToArray
        serializer.Serialize(pWriter, lDataBytes)
    End Sub
End Class
