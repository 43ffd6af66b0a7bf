' What the goods line form of the main program reads after RunHelp: the district picked in the list.
Partial Public Class F_A_T_GEMARKUNG

    ''' <summary>The ID of the focused district row (the one a confirmed RunHelp returns), "" when no row is focused.</summary>
    Public ReadOnly Property IdSelect As String
        Get
            Dim row As DataRow = gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)
            Return If(row Is Nothing, "", row("ID").ToString)
        End Get
    End Property

End Class
