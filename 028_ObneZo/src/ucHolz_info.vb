''' <summary>
''' The wood positions of an invoice as the invoice form and the invoice wizard show them: the
''' positions control ucHolz_edit, opened for an existing invoice, with the caption of its page.
''' </summary>
Public Class ucHolz_info
    Inherits ucHolz_edit

    Public Overloads Sub Run(pIdRechKopf As Integer, pReadOnly As Boolean)
        MyBase.Run(pIdRechKopf, pReadOnly, False)
    End Sub
End Class
