' Lists tasks and picks one for editing. FilterType chooses between the repository's LoadItems (0)
' and LoadItemsCreated (any other value), and ShowAllItems chooses between every task and only
' uncompleted ones. Each reload tries to keep the previously selected task by its Id.
' ReloadRequired messages from item views, including this class's own Complete, trigger reloads.
' New and Edit navigate to "ucAufgabeItemView" with an id, and Action dispatches named commands
' from the view.
Imports DevExpress.Mvvm
Imports DevExpress.Mvvm.POCO
Imports DevExpress.XtraGrid.Views.Grid
Imports CalneRio

Public Class AufgabeListViewModel
    Implements ISupportParameter
    ''' <summary>
    ''' Holds whatever was assigned to Parameter and is only handed back by its getter.
    ''' </summary>
    Dim viewParamer As ActionCmdParamters

    Public Sub New()
        Title = "Aktuelle Aufgaben"
        ' The list starts with completed tasks included.
        ShowAllItems = True
        Messenger.Default.Register(Of ReloadRequired)(Me, AddressOf OnReloadRequired)
    End Sub

    Protected ReadOnly Property Repository() As IAufgabeRepository
        Get
            Return Me.GetRequiredService(Of IAufgabeRepository)()
        End Get
    End Property
    Protected ReadOnly Property MessageBoxService() As IMessageBoxService
        Get
            Return Me.GetRequiredService(Of IMessageBoxService)()
        End Get
    End Property
    Protected ReadOnly Property CurrentWindowService() As ICurrentWindowService
        Get
            Return Me.GetRequiredService(Of ICurrentWindowService)()
        End Get
    End Property

    Public Sub OnReloadRequired(ByVal message As ReloadRequired)
        ' Every message reloads the list. For an update to an existing task, the repository is
        ' then asked for the entry with message.Id within the fresh list, and SelectedItem is
        ' reassigned when it is that same object.
        If message Is ReloadRequired.All OrElse message.IsNew Then
            ReloadItems(ShowAllItems)
        Else
            ReloadItems(ShowAllItems)
            Dim Item As AufgabeItem = Repository.ReloadItem(Items, message.Id)
            If Item Is SelectedItem Then SelectedItem = Item
        End If
    End Sub

    Public Overridable Property FilterType As Integer

    Private _Title As String
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Private Set(value As String)
            _Title = value
        End Set
    End Property

    Public Overridable Property Items() As IList(Of AufgabeItem)
    Public Overridable Property SelectedItem As AufgabeItem
    Public Overridable Property ShowAllItems As Boolean

    ''' <summary>
    ''' A new list selects its first entry, or Nothing when it is empty. ReloadItems may then
    ''' override this with the earlier selection.
    ''' </summary>
    Protected Sub OnItemsChanged()
        SelectedItem = Items.FirstOrDefault()
    End Sub
    Protected Sub OnSelectedItemChanged()
        Me.RaiseCanExecuteChanged(Sub(x) x.Edit())
    End Sub
    Protected Sub OnShowAllItemsChanged()
        ReloadItems(ShowAllItems)
    End Sub
    Public Sub ReloadItems(showAll As Boolean)
        ' The Id is read before Items is replaced, because OnItemsChanged moves the selection to
        ' the first row. If Id 7 was selected and is still listed, it is selected again; otherwise
        ' the first row stays selected.
        Dim SelectedID As Integer = If(SelectedItem Is Nothing, 0, SelectedItem.Id)
        If FilterType = 0 Then
            If showAll Then
                Items = Repository.LoadItems(Nothing)
            Else
                Items = Repository.LoadItems(Function(x) Not x.IsCompleted)
            End If
        Else
            If showAll Then
                Items = Repository.LoadItemsCreated(Nothing)
            Else
                Items = Repository.LoadItemsCreated(Function(x) Not x.IsCompleted)
            End If
        End If
        SelectedItem = If(Items.FirstOrDefault(Function(x) x.Id = SelectedID), SelectedItem)
    End Sub
    Public Sub Action(cmdParamters As ActionCmdParamters)
        ' A Nothing command and unknown action names do nothing. Only "MSG_NEW" reloads the list,
        ' and only when DoAction returns True.
        If cmdParamters Is Nothing Then Exit Sub
        If cmdParamters.ActionName = "COMPLETE" Then
            Complete(cmdParamters.Item)
        ElseIf cmdParamters.ActionName = "OPEN_MODULE" Then
            Repository.DoAction(cmdParamters.ActionName, cmdParamters.Item)
        ElseIf cmdParamters.ActionName = "MSG_NEW" Then
            If Repository.DoAction(cmdParamters.ActionName, cmdParamters.Item) Then ReloadItems(ShowAllItems)
        ElseIf cmdParamters.ActionName = "MSG_LIST" Then
            Repository.DoAction(cmdParamters.ActionName, cmdParamters.Item)
        End If
    End Sub
    Public Sub Complete(item As AufgabeItem)
        ' The completion date is set to the current local time. The task is saved only if the
        ' repository sees a difference, and the FromID broadcast returns through OnReloadRequired
        ' to refresh this list.
        item.DatumCompleted = Now
        If Repository.HasChanges(item.Id, item) Then
            Dim id As Integer = Repository.Save(item)
            Messenger.Default.Send(ReloadRequired.FromID(id))
        End If
    End Sub
    ''' <summary>
    ''' The filter value is stored before reloading, so ReloadItems picks the matching repository
    ''' query.
    ''' </summary>
    Public Sub AplyFilter(filter)
        FilterType = filter
        ReloadItems(ShowAllItems)
    End Sub

    Protected ReadOnly Property NavigationService() As INavigationService
        Get
            Return Me.GetService(Of INavigationService)()
        End Get
    End Property


    Public Property Parameter As Object Implements ISupportParameter.Parameter
        Get
            Return viewParamer
        End Get
        Set(ByVal value As Object)
            viewParamer = value
        End Set
    End Property

    Public Sub [New]()
        ' Passing 0 makes the item view load id 0, which its IsNew treats as a new task.
        NavigationService.Navigate("ucAufgabeItemView", 0, Me)
    End Sub
    Public Function CanEdit() As Boolean
        Return SelectedItem IsNot Nothing
    End Function
    ''' <summary>
    ''' CanEdit guards this command, so SelectedItem is set whenever it runs from a bound command.
    ''' </summary>
    Public Sub Edit()
        NavigationService.Navigate("ucAufgabeItemView", SelectedItem.Id, Me)
    End Sub

End Class
