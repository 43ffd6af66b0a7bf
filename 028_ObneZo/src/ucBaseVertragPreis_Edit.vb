''' <summary>
''' Holds read-only change, editing and contract-update flags backed by private fields. All of its
''' members are Overridable, and Run, which takes the contract head ID by reference, has an empty
''' body here.
''' </summary>
Public Class ucBaseVertragPreis_Edit
    Private _IsChanged As Boolean
    Private _IsEditing As Boolean
    Private _IsUpdVertr As Boolean
    Public Overridable ReadOnly Property IsChanged As Boolean
        Get
            IsChanged = _IsChanged
        End Get
    End Property
    Public Overridable ReadOnly Property IsEditing As Boolean
        Get
            IsEditing = _IsEditing
        End Get
    End Property
    Public Overridable ReadOnly Property IsUpdVertr As Boolean
        Get
            IsUpdVertr = _IsUpdVertr
        End Get
    End Property
    Public Overridable Sub Run(ByRef pIdVertragKopfByRef As Integer, pReadOnly As Boolean, pIstNew As Boolean, ByVal pTypKatAdr As String)
    End Sub
End Class
