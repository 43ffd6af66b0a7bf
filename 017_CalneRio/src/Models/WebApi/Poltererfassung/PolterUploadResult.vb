' Groups Uni.DataItemResult entries into two lists, Errors and Valid, both created empty with the
' object.
Imports System.Collections.Generic

Namespace Models.WebApi.Poltererfassung
    Public Class PolterUploadResult

#Region "Properties"

        Public Property Errors As New List(Of Uni.DataItemResult)
        Public Property Valid As New List(Of Uni.DataItemResult)

#End Region

    End Class
End Namespace
