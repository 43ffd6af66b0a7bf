' Carries a request as six plain string properties: anfragendeUstid, angefragteUstid, firmenname,
' strasse, plz and ort.
Namespace eVATRModels

    Public Class ApiRequest
        Public Property anfragendeUstid As String

        Public Property angefragteUstid As String


        Public Property firmenname As String


        Public Property strasse As String


        Public Property plz As String


        Public Property ort As String

    End Class
End Namespace
