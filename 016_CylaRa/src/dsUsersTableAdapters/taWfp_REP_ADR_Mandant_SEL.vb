' Adds a method handing this adapter and its command collection to
' C_Reports.AdapterSetCommandTimeout.
Namespace dsUsersTableAdapters

    Partial Public Class taWfp_REP_ADR_Mandant_SEL
        Public Sub SetCommandTimeout()
            C_Reports.AdapterSetCommandTimeout(Me.Adapter, Me.CommandCollection)
        End Sub
    End Class

End Namespace
