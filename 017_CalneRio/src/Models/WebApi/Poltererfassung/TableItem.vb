' Holds one lookup row: optional numeric ids, short and long texts and a standard flag, mapped by
' property name.
Imports Newtonsoft.Json

Namespace Models.WebApi.Poltererfassung
    Public Class TableItem

#Region "Properties"

        ''' <summary>
        ''' Nullable, so a row may come without an id or firm id.
        ''' </summary>
        Public Property Id As Integer?
        Public Property IdWebFirma As Integer?
        Public Property Kurz As String = String.Empty
        Public Property Lang As String = String.Empty
        Public Property IsStandard As Boolean = False

#End Region

    End Class
End Namespace
