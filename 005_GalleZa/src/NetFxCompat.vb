' Added for the net48 build: String.Contains(String, StringComparison) exists only in newer .NET; C_GeoData calls it.
Imports System.Runtime.CompilerServices

Friend Module NetFxCompat
    <Extension>
    Friend Function Contains(s As String, value As String, comparisonType As StringComparison) As Boolean
        Return s.IndexOf(value, comparisonType) >= 0
    End Function
End Module
