''' <summary>
''' Implements IAufgabeRepository by passing calls on to the shared methods of C_Aufgabe. It loads
''' tasks assigned to the current user, or tasks that user created for others, and applies an
''' optional filter in memory. It also loads, saves and deletes single tasks and checks them for
''' changes. Every list call runs a new database query before filtering. DoAction turns action tags
''' into the module, message list and new message dialogs.
''' </summary>
Public Class AufgabeRepository
    Implements IAufgabeRepository

    ''' <summary>
    ''' Loads the full assigned list and counts the items that pass the filter. A Nothing filter
    ''' counts every item.
    ''' </summary>
    Public Function Count(Optional filter As Func(Of AufgabeItem, Boolean) = Nothing) As Integer Implements IAufgabeRepository.Count
        Dim result As New List(Of AufgabeItem)
        For Each item In C_Aufgabe.LoadItems()
            If filter Is Nothing OrElse filter(item) Then
                result.Add(item)
            End If
        Next
        Return result.Count
    End Function

    Public Function LoadItems(Optional filter As Func(Of AufgabeItem, Boolean) = Nothing) As IList(Of AufgabeItem) Implements IAufgabeRepository.LoadItems
        Dim result As New List(Of AufgabeItem)
        For Each item In C_Aufgabe.LoadItems()
            If filter Is Nothing OrElse filter(item) Then
                result.Add(item)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Id 0 means an unsaved task: it returns a blank item dated now without querying. Any other id
    ''' with no matching row returns Nothing.
    ''' </summary>
    Public Function LoadItem(id As Integer) As AufgabeItem Implements IAufgabeRepository.LoadItem

        If id = 0 Then
            Return New AufgabeItem
        Else
            Return C_Aufgabe.LoadItem(id)

        End If


    End Function

    ''' <summary>
    ''' Uses the query for tasks the user created for others, not the one for tasks assigned to
    ''' them.
    ''' </summary>
    Public Function LoadItemsCreated(Optional filter As Func(Of AufgabeItem, Boolean) = Nothing) As IList(Of AufgabeItem) Implements IAufgabeRepository.LoadItemsCreated
        Dim result As New List(Of AufgabeItem)
        For Each item In C_Aufgabe.LoadItemsCreate()
            If filter Is Nothing OrElse filter(item) Then
                result.Add(item)
            End If
        Next
        Return result

    End Function

    ''' <summary>
    ''' The items list is not used; the task is always read again by id.
    ''' </summary>
    Public Function ReloadItem(items As IList(Of AufgabeItem), id As Integer) As AufgabeItem Implements IAufgabeRepository.ReloadItem
        Return LoadItem(id)
    End Function

    ''' <summary>
    ''' A new task counts as changed once it has a title or description. A saved task is compared
    ''' with a freshly loaded instance through Object.Equals.
    ''' </summary>
    Public Function HasChanges(id As Integer, item As AufgabeItem) As Boolean Implements IAufgabeRepository.HasChanges
        If id = 0 Then Return Not IsEmpty(item)
        Return Not Object.Equals(item, LoadItem(id))
    End Function

    Public Function Save(item As AufgabeItem) As Integer Implements IAufgabeRepository.Save

        Return C_Aufgabe.SaveItem(item)


    End Function
    Public Function Delete(id As Integer) As Boolean Implements IAufgabeRepository.Delete

        Return C_Aufgabe.DeleteItem(id)

    End Function

    ''' <summary>
    ''' Whitespace counts as content here; only Nothing or "" in both fields makes an item empty.
    ''' </summary>
    Protected Shared Function IsEmpty(item As AufgabeItem) As Boolean
        Return String.IsNullOrEmpty(item.Title) AndAlso String.IsNullOrEmpty(item.Description)
    End Function

    ''' <summary>
    ''' Unknown tags do nothing. OPEN_MODULE and MSG_LIST return False; only MSG_NEW can return
    ''' True, when the message dialog reports a send.
    ''' </summary>
    Public Function DoAction(actionTag As String, item As AufgabeItem) As Boolean Implements IAufgabeRepository.DoAction

        Dim result = False
        Select Case actionTag
            Case "OPEN_MODULE"
                C_Aufgabe.OpenModule(item)
            Case "MSG_LIST"
                C_Aufgabe.ShowMessageList(item)
            Case "MSG_NEW"
                result = C_Aufgabe.SendMessage(item)
        End Select

        Return result
    End Function
End Class
