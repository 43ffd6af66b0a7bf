' Edits a single task in a form. An ActionCmdParamters message with action "LOAD" records the
' sender's user id and puts the result of Clone on the passed item into Item, so the form edits
' that result rather than the message's item. IsPrivate and IDUser both read and write
' Item.UserAufgabeID: the task is private when its assignee equals the recorded user id. Toggling
' IsPrivate reassigns the task and rebuilds Users, and Save stores Item, sets IsChanged and closes
' the form.
Imports DevExpress.Mvvm
Imports DevExpress.Mvvm.DataAnnotations
Imports DevExpress.Mvvm.POCO
Imports CalneRio

Public Class AufgabeEditViewModel
    Inherits CalneRio.FrmBaseViewModel
    Implements ISupportParameter


    ''' <summary>
    ''' User id from the most recent ActionCmdParamters message; it stays 0 until one arrives.
    ''' </summary>
    Dim Id_User As Integer = 0

    Public Sub New()
        ' Every ActionCmdParamters sent through the default messenger reaches OnActionCommand
        ' while this instance is registered.
        Messenger.Default.Register(Of ActionCmdParamters)(Me, AddressOf OnActionCommand)
    End Sub

    Public Sub OnActionCommand(ByVal message As ActionCmdParamters)
        ' The user id is taken from every message, not only from "LOAD", so it can change before
        ' any reload.
        Id_User = message.UserID
        Select Case message.ActionName
            Case "LOAD"
                ReloadData(message.Item)
        End Select
    End Sub

    ''' <summary>
    ''' The getter hands back the edited Item, and the setter discards its value, so data arrives
    ''' only through the messenger.
    ''' </summary>
    Public Property Parameter As Object Implements ISupportParameter.Parameter
        Get
            Return Item
        End Get
        Set(ByVal value As Object)
        End Set
    End Property


    Protected ReadOnly Property Repository() As IAufgabeRepository
        Get
            Return Me.GetRequiredService(Of IAufgabeRepository)()
        End Get
    End Property
    Protected ReadOnly Property RepositoryComm() As ICommDataRepository
        Get
            Return Me.GetRequiredService(Of ICommDataRepository)()
        End Get
    End Property

    Public Sub ReloadData(data As AufgabeItem)
        ' Runs after Item is replaced, so the user list follows the IsPrivate state of the
        ' loaded Item.
        Item = data.Clone
        RefreshUsers()
    End Sub

    Public Overridable Property Users As IList(Of T_TableItemBase)

    Public Overridable Property Item As AufgabeItem

    ''' <summary>
    ''' With Id_User 5, an assignee of 5 reads True and 7 reads False. Setting True assigns user 5,
    ''' and setting False assigns 0, which keeps CanSave False until another user is chosen.
    ''' </summary>
    Public Overridable Property IsPrivate As Boolean
        Get
            If Item Is Nothing Then Return True

            Return IDUser = Id_User
        End Get
        Set(ByVal value As Boolean)
            If value Then
                IDUser = Id_User
            Else
                IDUser = 0
            End If
            OnIsPrivateChanged()
        End Set
    End Property
    Public Overridable Property IDUser As Integer
        Get
            ' With no Item the getter falls back to the recorded user, but the setter writes to
            ' Item and so needs one loaded.
            If Item Is Nothing Then Return Id_User
            Return Item?.UserAufgabeID
        End Get
        Set(ByVal value As Integer)
            Item.UserAufgabeID = value
            OnIDUserChanged()
        End Set
    End Property


    ''' <summary>
    ''' Item and IsPrivate are raised as well because both depend on UserAufgabeID, and CanSave
    ''' tests it.
    ''' </summary>
    Protected Sub OnIDUserChanged()
        Me.RaisePropertyChanged(Function(x) x.IDUser)
        Me.RaisePropertyChanged(Function(x) x.Item)
        Me.RaisePropertyChanged(Function(x) x.IsPrivate)
        Me.RaiseCanExecuteChanged(Sub(x) x.Save())
    End Sub
    Protected Sub OnIsPrivateChanged()
        ' The list is rebuilt before the notifications so that bindings re-reading IsPrivate
        ' already find matching users.
        RefreshUsers()
        Me.RaisePropertyChanged(Function(x) x.Item)
        Me.RaisePropertyChanged(Function(x) x.IsPrivate)
        Me.RaiseCanExecuteChanged(Sub(x) x.Save())
    End Sub

    ''' <summary>
    ''' A private task offers only the recorded user, and a shared one offers every other user.
    ''' IDUser is raised after Users so the selection is matched against the new list.
    ''' </summary>
    Public Sub RefreshUsers()
        If IsPrivate Then
            Users = RepositoryComm.Users_Datasource(Function(x) x.ID = Id_User)
        Else
            Users = RepositoryComm.Users_Datasource(Function(x) x.ID <> Id_User)
        End If
        Me.RaisePropertyChanged(Function(x) x.Users)
        Me.RaisePropertyChanged(Function(x) x.IDUser)
    End Sub
    Public ReadOnly Property Title() As String
        Get
            If Item Is Nothing Then Return String.Empty
            If IsNew Then
                If Item.ModuleID > 0 Then
                    Return "Neue Aufgabe für Satz [" & Item.ModuleCaption & "]"
                Else
                    Return "Neue Aufgabe"
                End If
            End If
            Return "Aufgabe #" & Item.Id.ToString
        End Get
    End Property
    Public ReadOnly Property IsNew() As Boolean
        Get
            Return Item.Id = 0
        End Get
    End Property

    ''' <summary>
    ''' DevExpress POCO view models call this after Item is replaced, so the title and the Save
    ''' state follow the new item.
    ''' </summary>
    Protected Sub OnItemChanged()
        Me.RaiseCanExecuteChanged(Sub(x) x.Save())
        Me.RaisePropertyChanged(Function(x) x.Title)
    End Sub
    Public Sub Update()
        Me.RaiseCanExecuteChanged(Sub(x) x.Save())
    End Sub

    ''' <summary>
    ''' A task needs a non-empty title and an assignee above 0, so clearing IsPrivate blocks saving
    ''' until a user is picked.
    ''' </summary>
    Public Function CanSave() As Boolean
        Return Item IsNot Nothing AndAlso Item.Title <> "" AndAlso Item.UserAufgabeID > 0
    End Function
    Public Sub Save()
        Dim itemIsNew As Boolean = Me.IsNew
        Repository.Save(Item)
        IsChanged = True
        MyBase.CloseForm()
    End Sub
End Class
