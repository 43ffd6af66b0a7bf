Namespace ModelsUni

    ''' <summary>
    ''' What an address or goods search asks for (C_SqlDataSource.GetAdrSearchSQL, GetWarenSearchSQL).
    ''' </summary>
    Public Class SearchParam
        Public Property TypSQL As String = ""
        Public Property IdAcl As Integer
        Public Property IdUser As Integer
        Public Property IdItem As Integer
        Public Property FulltextTerm As String = ""
        Public Property HighlightSQLIds As String = ""
        ''' <summary>Text appended to "ID IN (0", e.g. ",4,7".</summary>
        Public Property FilterWhereIds As String = ""
    End Class

    ''' <summary>
    ''' One category of the search filter and whether it is ticked.
    ''' </summary>
    Public Class SearchFilterKat
        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property Type As String = ""
        Public Property IsUnzulassig As Boolean
        Public Property IsChecked As Boolean
    End Class

End Namespace
