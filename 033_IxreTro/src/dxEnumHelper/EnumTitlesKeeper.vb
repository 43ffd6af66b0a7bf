' Keeps a table of display titles for the values of one enum type and builds item lists that pair
' each value with its title. Because the fields are Shared in a generic class, each enum type T
' has its own table. RegisterTitle fills it, and GetTitle and GetItemsList read it.
Imports System.Reflection

Namespace dxEnumHelper
''' <summary>
''' Keeps display titles for enum values
''' </summary>
''' <typeparam name="T">Type of target enum</typeparam>
Public NotInheritable Class EnumTitlesKeeper(Of T)

    ''' <summary>
    ''' Sentinel key used in place of Nothing, because a Dictionary rejects a null key.
    ''' </summary>
    Private Shared ReadOnly nullValue As Object = New Object()
    Private Shared ReadOnly titles As Dictionary(Of Object, String) = New Dictionary(Of Object, String)()

    ''' <summary>
    ''' Register title
    ''' </summary>
    Public Shared Sub RegisterTitle(ByVal id As Object, ByVal value As String)
        If id Is Nothing Then
            id = nullValue
        End If
        ' The first registration wins: a later title for the same id is ignored rather than making
        ' Add throw.
        If titles.ContainsKey(id) Then Return
        titles.Add(id, value)
    End Sub

    ''' <summary>
    ''' Gets items list
    ''' </summary>
    ''' <typeparam name="TI">Target item</typeparam>
    Public Shared Function GetItemsList(Of TI)() As List(Of TI)
        Dim result As New List(Of TI)()
        If titles IsNot Nothing Then
            ' A (T, String) constructor is preferred, then (Object, String); if TI has neither,
            ' the returned list stays empty.
            Dim ctor As ConstructorInfo = GetType(TI).GetConstructor(New Type() {GetType(T), GetType(String)})
            If ctor Is Nothing Then
                ctor = GetType(TI).GetConstructor(New Type() {GetType(Object), GetType(String)})
            End If
            If ctor IsNot Nothing Then
                For Each val As T In EnumHelper.GetValues(Of T)()
                    result.Add(CType(ctor.Invoke(New Object() {val, GetTitle(val)}), TI))
                Next
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Get title
    ''' </summary>
    Public Shared Function GetTitle(ByVal pValue As Object) As String
        If pValue Is Nothing Then
            pValue = nullValue
        End If
        Dim result As String = ""
        ' An unregistered value falls back to its ToString, so an enum value shows its member
        ' name.
        If Not titles.TryGetValue(pValue, result) Then
            result = pValue.ToString()
        End If
        Return result
    End Function
End Class
End Namespace
