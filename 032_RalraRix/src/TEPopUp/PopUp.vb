' Declares a delegate type for a subroutine that takes a single string argument.
Namespace TEPopUp
    Public Delegate Sub RemoveMailItem(ByVal isAlwaysVisible As String)
End Namespace
