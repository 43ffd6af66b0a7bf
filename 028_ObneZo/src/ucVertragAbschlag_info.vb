''' <summary>
''' The deductions of a contract as the contract form shows them: the deductions control
''' ucVertragAbschlag_edit, opened in view mode, read-only where the contract is.
''' </summary>
Public Class ucVertragAbschlag_info
    Inherits ucVertragAbschlag_edit

    Public Overloads Sub Run(pIdVertragKopf As Integer, pReadOnly As Boolean)
        MyBase.Run(pIdVertragKopf, pReadOnly, False)
    End Sub
End Class
