' Shows and edits one task that is loaded from the repository by id. The id arrives through
' Parameter, and replacing Item resets HasChanges. Edits re-check HasChanges by asking the
' repository whether Item differs for its id, and the title gains a trailing "*" while they do.
' Save and Delete broadcast ReloadRequired so that list views refresh, and Delete also navigates
' back and closes the hosting document.
Imports DevExpress.Mvvm
Imports DevExpress.Mvvm.POCO
Imports CalneRio

Public Class AufgabeItemViewModel
    Implements ISupportParameter

    Public Property Parameter() As Object Implements ISupportParameter.Parameter
        Get
            Return Item
        End Get
        Set(ByVal value As Object)
            ' Navigation from the list passes 0 for a new task or the selected task's Id, and that
            ' value is loaded here.
            ReloadItem(value)
        End Set
    End Property

    Protected ReadOnly Property Repository() As IAufgabeRepository
        Get
            Return Me.GetRequiredService(Of IAufgabeRepository)()
        End Get
    End Property

    Public Sub ReloadItem(id As Integer)
        ' Assigning Item triggers OnItemChanged, which clears HasChanges for the freshly loaded
        ' task.
        Item = Repository.LoadItem(id)
    End Sub
    Public Overridable Property Item() As AufgabeItem
    Public Overridable Property HasChanges() As Boolean

    Public ReadOnly Property Title() As String
        Get
            If Item Is Nothing Then Return String.Empty
            ' For Id 12, ModuleID 3, caption "A" and pending changes, the title reads "Aufgabe #12
            ' für Satz [A]*".
            Dim modSign As String = If(HasChanges, "*", String.Empty)
            If IsNew Then Return "Neue Aufgabe" & modSign
            If Item.ModuleID > 0 Then
                Return "Aufgabe #" & Item.Id.ToString & " für Satz [" & Item.ModuleCaption & "]" & modSign
            Else
                Return "Aufgabe #" & Item.Id.ToString & modSign
            End If

        End Get
    End Property
    Public ReadOnly Property IsNew() As Boolean
        Get
            Return Item.Id = 0
        End Get
    End Property
    Public Overridable Property DatumCompleted As Date?
        Get
            Return Item?.DatumCompleted
        End Get
        Set(ByVal value As Date?)
            If Item IsNot Nothing Then
                Item.DatumCompleted = value
                Update()
            End If

        End Set
    End Property

    Protected Sub OnItemChanged()
        HasChanges = False
        Me.RaiseCanExecuteChanged(Sub(x) x.Save())
        Me.RaiseCanExecuteChanged(Sub(x) x.Delete())
        Me.RaisePropertyChanged(Function(x) x.Title)
    End Sub
    Protected Sub OnHasChangesChanged()
        Me.RaisePropertyChanged(Function(x) x.Title)
        Me.RaiseCanExecuteChanged(Sub(x) x.Save())
    End Sub

    Public Sub Update()
        ' The repository compares Item with what it holds for Item.Id, so Item must be loaded
        ' before this runs.
        HasChanges = Repository.HasChanges(Item.Id, Item)
    End Sub
    Public Function CanSave() As Boolean
        Return Item IsNot Nothing AndAlso HasChanges
    End Function
    Public Sub Save()
        ' Newness is read before the repository call so the broadcast matches the state the save
        ' started from.
        Dim itemIsNew As Boolean = Me.IsNew
        Dim id As Integer = Repository.Save(Item)

        Messenger.Default.Send(
            If(itemIsNew,
            ReloadRequired.FromNew(id),
            ReloadRequired.FromID(id)))

        ' Clearing the flag disables Save and removes the "*" from the title until the next edit.
        HasChanges = False
    End Sub
    Public Function CanDelete() As Boolean
        Return Item IsNot Nothing AndAlso Not IsNew
    End Function
    Public Sub Delete()
        ' The broadcast and the close happen only when the repository reports the delete
        ' succeeded.
        If Repository.Delete(Item.Id) Then
            Messenger.Default.Send(ReloadRequired.All)
            Me.Close()
        End If
    End Sub

    Protected ReadOnly Property NavigationService() As INavigationService
        Get
            Return Me.GetService(Of INavigationService)()
        End Get
    End Property

    Public Sub Close()
        ' Current is captured before GoBack, because afterwards it refers to the view navigated
        ' back to.
        Dim Document = TryCast(NavigationService.Current, IDocument)
        NavigationService.GoBack()
        If Document IsNot Nothing Then
            Document.Close(True)
        End If
    End Sub
End Class
