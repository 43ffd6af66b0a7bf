''' <summary>
''' Declares address lookups: a category-filtered search returning address items, a full-text search
''' returning IDs, and opening an address.
''' </summary>
Public Interface IAdrRepository
    Function AdrSuchen_Datasource(param As FormParameterAdresseSuchen, adrKatFilter As List(Of T_KatAdrItemFilter)) As IList(Of AddressItemSuchen)
    Function AdrFullTextSearch_Datasource(param As FormParameterAdresseSuchen) As IList(Of Integer)
    Function OpenAdrFrom(IdItem As Integer, Typ As String, Modal As Boolean) As Boolean
End Interface
