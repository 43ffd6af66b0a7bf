' Exposes the lTreeNodes list of MyList items through a read-only property.
Imports CalbeTra
Imports CalneRio

Partial Public Class C_Main_TreeView
    Inherits Object

    Public ReadOnly Property GetTreeNodes() As List(Of MyList)
        Get
            Return lTreeNodes
        End Get
    End Property


End Class
