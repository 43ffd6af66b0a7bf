' Stand-in for Dictionary.TryAdd of .NET Core 2.0 and later, which .NET Framework 4.8 lacks (028's ucCIM_EVU calls
' it). In namespace System, so every file finds it through the project import System. Compiled into CalbeTra.
Imports System.Runtime.CompilerServices

Namespace Global.System
    Public Module DictionaryTryAdd
        ''' <summary>Adds the entry and gives True, or gives False and changes nothing when the key is there.</summary>
        <Extension()>
        Public Function TryAdd(Of TKey, TValue)(ByVal dictionary As Collections.Generic.Dictionary(Of TKey, TValue), ByVal key As TKey, ByVal value As TValue) As Boolean
            If dictionary.ContainsKey(key) Then Return False
            dictionary.Add(key, value)
            Return True
        End Function
    End Module
End Namespace
