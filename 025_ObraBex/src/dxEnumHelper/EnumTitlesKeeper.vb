' Maps values of T to display titles, registered once each through RegisterTitle and read by
' GetTitle, which GetItemsList calls per enum value to build items.
Imports ObraBex.dxEnumHelper

Namespace dxEnumHelper
    ''' <summary>
    ''' For help in managing titles of enumeration elements in the DevExpress controls
    ''' </summary>
    Public NotInheritable Class EnumTitlesKeeper(Of T)
        ''' <summary>
        ''' Stands in as the dictionary key for Nothing, which Dictionary cannot use as a key.
        ''' </summary>
        Shared ReadOnly nullValue As New Object
        Shared ReadOnly titles As New Dictionary(Of Object, String)
        Public Shared Sub RegisterTitle(ByVal id As Object, ByVal value As String)
            If id Is Nothing Then id = nullValue
            ' The first registration wins, and later titles for the same id are ignored.
            If Not titles.ContainsKey(id) Then titles.Add(id, value)
        End Sub
        Public Shared Function GetItemsList(Of TI)() As List(Of TI)
            Dim result As New List(Of TI)
            If titles Is Nothing Then Return result
            Dim ctor = GetType(TI).GetConstructor(New Type() {GetType(T), GetType(String)})
            ' TI needs a constructor taking (T, String) or (Object, String); otherwise the list is
            ' empty.
            If ctor Is Nothing Then ctor = GetType(TI).GetConstructor(New Type() {GetType(Object), GetType(String)})
            If ctor Is Nothing Then Return result
            For Each value In EnumHelper.GetValues(Of T)()
                result.Add(CType(ctor.Invoke(New Object() {value, GetTitle(value)}), TI))
            Next
            Return result
        End Function
        Public Shared Function GetTitle(ByVal value As Object) As String
            Dim result As String = ""
            If value Is Nothing Then value = nullValue
            ' Unregistered values fall back to their ToString text.
            If Not titles.TryGetValue(value, result) Then result = value.ToString
            Return result
        End Function
    End Class
End Namespace
