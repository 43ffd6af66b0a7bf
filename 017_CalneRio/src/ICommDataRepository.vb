' Declares the data-access contract behind the forms. Delete, NewID and ShowHistory act on
' whichever table is named. The regions group per-table data sources, validations and saves. As in
' ITableItemUni, validation methods return ValidItemInfo and save methods return an Integer.
Imports DevExpress.XtraRichEdit.API.Native
Public Interface ICommDataRepository

    ''' <summary>
    ''' The table is identified only by its name string, so this one method covers every table.
    ''' </summary>
    Function Delete(pId As Integer,
                    pTableName As String) As Boolean
    Function NewID(pTableName As String) As Integer
    Sub ShowHistory(pId As Integer,
                    pAction As String)

#Region "T_User"
    ''' <summary>
    ''' When filter is omitted, Nothing is passed as the predicate over T_TableItemBase.
    ''' </summary>
    Function Users_Datasource(Optional filter As Func(Of T_TableItemBase, Boolean) = Nothing) As IList(Of T_TableItemBase)
#End Region

#Region "T_KatAdr"
    Function AdrKatHelpSuchen_Datasource(pTypSQL As String) As IList(Of T_KatAdrItemFilter)
    Function AdrKatForm_Datasource() As IList(Of T_KatAdrItem)
    Function AdrKatForm_Validation(item As T_KatAdrItem, IsNewItem As Boolean) As ValidItemInfo
    Function AdrKatForm_Save(item As T_KatAdrItem, IsNewItem As Boolean) As Integer
#End Region

#Region "T_WarenGr"
    Function WarenGrHelpSuchen_Datasource(param As FormParameterWarenSuchen) As IList(Of T_WarenGrItem)
#End Region

#Region "T_WarenKatalog"
    Function WarenKatalogSuchen_Datasource(param As FormParameterWarenSuchen) As IList(Of WarenKatalogItemSuchen)
    ''' <summary>
    ''' Both searches take the same FormParameterWarenSuchen. This one yields only Integer values,
    ''' while the one above yields full WarenKatalogItemSuchen rows.
    ''' </summary>
    Function WarenKatalogFullTextSearch_Datasource(param As FormParameterWarenSuchen) As IList(Of Integer)
    Function WarenKatalog_OpenForm(IdItem As Integer) As Boolean
#End Region

#Region "T_Landkreis"
    Function LandkreisForm_Datasource() As IList(Of T_LandkreisItem)
    Function LandkreisForm_Save(item As T_LandkreisItem, IsNewItem As Boolean) As Integer
    Function LandkreisForm_Validation(item As T_LandkreisItem, IsNewItem As Boolean) As ValidItemInfo
#End Region

    Function KatBahnHelp_Datasource() As IList(Of T_TableItemBase)

End Interface
