' Holds a single shared, mutable tag string visible to the whole assembly.
Imports DevExpress.XtraBars
Imports CalbeTra.c_CommGl

Friend Class C_LayoutHelpers

    Public Shared tag As String

End Class
