' Backs an address search window. Assigning Parameter stores the search parameter and calls Run,
' which resets the choice state, loads the address category filters and fills DataItems through
' RefreshData using both. AuswahlData or AuswahlNoData turn the user's choice into SelectedIds
' before the window closes, so the caller can read it afterwards. Editing and creating open the
' address form through the repository and reload the list when that call returns True.
Option Strict On

Imports System.Collections.Generic
Imports DevExpress.Mvvm
Imports DevExpress.Mvvm.DataAnnotations
Imports DevExpress.Mvvm.POCO
Imports LanreTo
Imports MidetorLocCore

Public Class Adresse_SuchenViewModel
    Inherits FrmBaseViewModel
    Implements ISupportParameter

    Private viewParamer As FormParameterAdresseSuchen

#Region "Properties"
    Public Overridable Property SelectedItems As IList(Of AddressItemSuchen)
    Public Overridable Property FocusedItem As AddressItemSuchen
    Public Overridable Property DataItems As IList(Of AddressItemSuchen)
    Public Overridable Property DataAdrKatItems As IList(Of T_KatAdrItemFilter)

    ''' <summary>
    ''' -1 means no choice has been made yet, 0 means the window closed without a choice, and 1
    ''' means it closed with the selected rows; FillSelectedID reads this value.
    ''' </summary>
    Public Overridable Property IsAuswahlMode As Integer

    Public Overridable Property SelectedIds As String

    Public Property Parameter As Object Implements ISupportParameter.Parameter
        Get
            Return viewParamer
        End Get
        Set(value As Object)
            viewParamer = CType(value, FormParameterAdresseSuchen)

            ' Setting the parameter starts the whole load, so the view's parameter assignment is
            ' what triggers the first search.
            Run()
        End Set
    End Property
#End Region

    Protected ReadOnly Property Repository() As IAdrRepository
        Get
            Return Me.GetRequiredService(Of IAdrRepository)()
        End Get
    End Property
    Protected ReadOnly Property RepositoryComm() As ICommDataRepository
        Get
            Return Me.GetRequiredService(Of ICommDataRepository)()
        End Get
    End Property

    Public Sub New()
    End Sub

    Public Sub Run()
        IsAuswahlMode = -1
        ' The categories are loaded first because RefreshData passes them to the search as its
        ' filter.
        DataAdrKatItems = RepositoryComm.AdrKatHelpSuchen_Datasource(viewParamer.TypSQL)

        RefreshData()
    End Sub

    ''' <summary>
    ''' DevExpress POCO calls this whenever SelectedItems is replaced, so the select and edit
    ''' commands re-evaluate their Can methods.
    ''' </summary>
    Protected Sub OnSelectedItemsChanged()
        Me.RaiseCanExecuteChanged(Sub(x) x.AuswahlData())
        Me.RaiseCanExecuteChanged(Sub(x) x.EditData())
    End Sub

    Public Sub RefreshData()
        SelectedItems = New List(Of AddressItemSuchen)
        DataItems = Repository.AdrSuchen_Datasource(viewParamer, CType(DataAdrKatItems, List(Of T_KatAdrItemFilter)))
    End Sub
    Public Sub AuswahlData()
        IsAuswahlMode = 1
        FillSelectedID()
        CloseForm()
    End Sub
    Public Sub AuswahlNoData()
        IsAuswahlMode = 0
        FillSelectedID()
        CloseForm()
    End Sub
    Public Function CanAuswahlData() As Boolean
        Return SelectedItems IsNot Nothing AndAlso SelectedItems.Count > 0 AndAlso SelectedItems(0) IsNot Nothing
    End Function

    Public Sub FulltexSearch()
        Dim vadr = Repository.AdrFullTextSearch_Datasource(viewParamer)
        For Each I In DataItems
            ' Flags each loaded row whose ID appears in the full-text result; for example, a
            ' result of {3, 7} marks rows 3 and 7 and clears every other row.
            I.FullTextSearch = vadr.Contains(I.ID)
        Next
        ' The list reference has not changed, so the change is raised explicitly for the view to
        ' redraw the flags.
        Me.RaisePropertyChanged(Function(x) x.DataItems)
    End Sub

    Private Sub FillSelectedID()
        If IsAuswahlMode < 0 Then
            SelectedIds = ""
            Exit Sub
        End If

        If IsAuswahlMode = 0 Then
            SelectedIds = "0"
            Exit Sub
        End If

        If CanAuswahlData() Then
            ' For example, selected IDs 4 and 9 give "4,9".
            SelectedIds = Join(SelectedItems.Select(Function(s) s.ID.ToString).ToArray(), ",")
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
        If OpenAdrForm(False) Then
            RefreshData()
        End If
    End Sub
    Public Function CanEditData() As Boolean
        Return CanAuswahlData()
    End Function
    Public Sub CreateData()
        If OpenAdrForm(True) Then
            RefreshData()
        End If
    End Sub

    Private Function OpenAdrForm(isNew As Boolean) As Boolean
        Dim vadr As String = "ADR"
        Dim vadrid As Integer = 0

        ' The first checked category decides the form type; if none is checked, it stays "ADR".
        For dI = 0 To DataAdrKatItems.Count - 1
            If DataAdrKatItems(dI).IsChecked Then
                vadr = DataAdrKatItems(dI).TYP
                Exit For
            End If
        Next
        ' A new record, or an empty selection, opens the form with ID 0.
        If isNew = False AndAlso CanAuswahlData() Then
            vadrid = SelectedItems.FirstOrDefault.ID
        End If
        Return Repository.OpenAdrFrom(vadrid, vadr, True)
    End Function

End Class
