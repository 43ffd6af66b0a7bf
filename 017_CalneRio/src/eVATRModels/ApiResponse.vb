Namespace eVATRModels
    ''' <summary>
    ''' The service's answer; timestamp and validity dates are kept as unparsed strings.
    ''' </summary>
    Public Class ApiResponse

        Public Property anfrageZeitpunkt As String

        Public Property status As String


        Public Property gueltigAb As String


        Public Property gueltigBis As String

        'Die folgenden Namensfelder ergFirmenname, ergStrasse, ergPlz und ergOrt werden nur in der
        'vereinfachenden Anfrage angezeigt. Wird eine qualifizierende Anfrage bearbeitet, erhält
        'die USt-IdNr-Anfrage.- und Antwortdatei im XML-Format andere Namensfelder.

        Public Property ergFirmenname As String


        Public Property ergStrasse As String


        Public Property ergPlz As String


        Public Property ergOrt As String

        ''' <summary>
        ''' Defaults to False, so an answer counts as not ok until set explicitly.
        ''' </summary>
        Public Property isOk As Boolean = False

    End Class
End Namespace
