Imports CalbeTra

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' One invoice-data field of the mass change (a MyList entry of arlFields: its ID is the address
    ''' category, its Tag the field) with the test whether a locked entry belongs to its category.
    ''' </summary>
    Private Class DefWith
        Public myBV As MyList

        Public Function HasLockID(rd As MyList) As Boolean
            Return rd.ID = myBV.ID
        End Function
    End Class

End Class
