' Drives a goods-catalog search screen. Setting the parameter stores it and loads the group list
' and the catalog rows from a repository service, passing that same parameter object to every
' query. Before each query, the checked groups are written to the parameter as a comma-separated
' ID string, so each query sees the current group filter. The selection enables the choose and
' edit commands. Choosing writes the selected IDs to SelectedIds and closes the form, while create
' and edit open a form and reload the rows when it returns True.
Imports System.ComponentModel.DataAnnotations
Imports DevExpress.Mvvm.POCO
Imports DevExpress.XtraScheduler
Imports MidetorComLib
Imports MidetorControlLib
Imports MidetorGeoLib
Imports ObneZo.JaldeRio
Imports LanreTo
Imports MidetorNGgen
Imports MidetorNGgens

Partial Public Class WarenKatalog_SuchenViewModel
    Inherits FrmBaseViewModel
    Implements DevExpress.Mvvm.ISupportParameter


    Public Overridable Property SelectedItems As IList(Of WarenKatalogItemSuchen)
    Public Overridable Property DataItems As IList(Of WarenKatalogItemSuchen)
    Public Overridable Property DataWarenGrItems As IList(Of T_WarenGrItem)
    Private viewParamer As FormParameterWarenSuchen
    Public Overridable Property SelectedIds As String
    Public Event ClearFilters()
    ''' <summary>
    ''' Assigning the parameter immediately runs the full load, and that load writes into the
    ''' parameter, so it must already hold a usable object.
    ''' </summary>
    Public Property Parameter As Object Implements DevExpress.Mvvm.ISupportParameter.Parameter
        Get
            Return viewParamer
        End Get
        Set
            viewParamer = Value
            Run()
        End Set
    End Property

    Protected ReadOnly Property RepositoryComm As ICommDataRepository
        Get
            Return Me.GetRequiredService(Of ICommDataRepository)()
        End Get
    End Property

    Public Sub New()

    End Sub

    Public Sub Run()
        ' Groups must be loaded before FillSelectedWarenGr and RefreshData, because both iterate
        ' DataWarenGrItems.
        DataWarenGrItems = RepositoryComm.WarenGrHelpSuchen_Datasource(viewParamer)
        FillSelectedWarenGr()
        RefreshData()
    End Sub

    ''' <summary>
    ''' Both choose and edit depend on CanAuswahlData, so their availability is re-evaluated
    ''' whenever the selection changes.
    ''' </summary>
    Protected Sub OnSelectedItemsChanged()
        Me.RaiseCanExecuteChanged(Sub(x) x.AuswahlData())
        Me.RaiseCanExecuteChanged(Sub(x) x.EditData())
    End Sub

    Public Sub RefreshData()
        ' Rebuilds the group ID string first so the catalog query uses the current checkboxes.
        FillSelectedWarenGr()
        DataItems = RepositoryComm.WarenKatalogSuchen_Datasource(viewParamer)

        ' Only the first row is preselected. An empty result yields an empty list rather than
        ' Nothing, so CanAuswahlData returns False.
        If DataItems.Count > 0 Then
            SelectedItems = New List(Of WarenKatalogItemSuchen) From {DataItems.FirstOrDefault}
        Else
            SelectedItems = New List(Of WarenKatalogItemSuchen)
        End If
    End Sub

    Public Sub AuswahlData()

        FillSelectedID()
        CloseForm()
    End Sub

    Public Sub ClearFilter()
        For Each d As T_WarenGrItem In DataWarenGrItems
            d.IsChecked = False
        Next
        RefreshData()
        ' Raised after the reload so listeners can clear their own filters once the rows are
        ' current.
        RaiseEvent ClearFilters()
    End Sub

    Public Function CanAuswahlData() As Boolean
        Return SelectedItems IsNot Nothing AndAlso SelectedItems.Count > 0 AndAlso SelectedItems(0) IsNot Nothing
    End Function

    Public Sub FulltexSearch()
        FillSelectedWarenGr()
        ' Flags rows instead of filtering them: each loaded row is marked by whether its ID is
        ' among the returned IDs. Items change in place, so DataItems change is signalled
        ' explicitly.
        Dim idList As IList(Of Integer) = RepositoryComm.WarenKatalogFullTextSearch_Datasource(viewParamer)

        For Each katalogItem As WarenKatalogItemSuchen In DataItems
            katalogItem.FullTextSearch = idList.Contains(katalogItem.ID)
        Next

        Me.RaisePropertyChanged(Function(x) x.DataItems)

    End Sub

    Private Sub FillSelectedWarenGr()
        Dim SelectedConditions As String = ""
        For i = 0 To DataWarenGrItems.Count - 1
            If DataWarenGrItems(i).IsChecked Then
                ' Example: checked groups 3 and 7 give "3,7", and no checked groups give an empty
                ' string.
                SelectedConditions &= If(SelectedConditions = "", "", ",") & DataWarenGrItems(i).ID
            End If
        Next

        viewParamer.WarenGrIDs = SelectedConditions
    End Sub

    Public Function GetSelectedWarenGrIds() As String
        FillSelectedWarenGr()
        Return viewParamer.WarenGrIDs
    End Function
    Private Sub FillSelectedID()
        If CanAuswahlData() Then
            ' Example: selected rows 12 and 40 give "12,40".
            SelectedIds = Join(SelectedItems.Select(Function(s) s.ID.ToString).ToArray, ",")
        Else
            SelectedIds = ""
        End If
    End Sub

    Public Sub OnPressEnter()
        If CanAuswahlData() Then
            AuswahlData()
        End If
    End Sub

    Public Sub EditData()
        If OpenForm(False) Then RefreshData()
    End Sub

    Public Function CanEditData() As Boolean
        Return CanAuswahlData()
    End Function

    Public Sub CreateData()
        If OpenForm(True) Then RefreshData()
    End Sub

#Region "Helpers"
    Private Function OpenForm(isNew As Boolean) As Boolean
        Dim ID As Integer = 0
        ' ID stays 0 for a new entry or when nothing is selected. Edit uses only the first
        ' selected row.
        If Not isNew AndAlso CanAuswahlData() Then
            ID = SelectedItems.FirstOrDefault.ID
        End If
        Return RepositoryComm.WarenKatalog_OpenForm(ID)
    End Function

#End Region
End Class
