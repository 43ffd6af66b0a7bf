''' <summary>
''' Contract for storing and querying AufgabeItem records, with optional predicate filters for
''' counting and loading. It also covers reloading one item within a loaded list, detecting unsaved
''' changes by id, saving (returning an Integer), deleting, and running named actions.
''' </summary>
Public Interface IAufgabeRepository

    Function Count(Optional filter As Func(Of AufgabeItem, Boolean) = Nothing) As Integer
    Function LoadItems(Optional filter As Func(Of AufgabeItem, Boolean) = Nothing) As IList(Of AufgabeItem)
    Function LoadItem(id As Integer) As AufgabeItem
    Function LoadItemsCreated(Optional filter As Func(Of AufgabeItem, Boolean) = Nothing) As IList(Of AufgabeItem)
    Function ReloadItem(items As IList(Of AufgabeItem), id As Integer) As AufgabeItem
    Function HasChanges(id As Integer, item As AufgabeItem) As Boolean
    Function Save(item As AufgabeItem) As Integer
    Function Delete(id As Integer) As Boolean
    Function DoAction(actionTag As String, item As AufgabeItem) As Boolean

End Interface
