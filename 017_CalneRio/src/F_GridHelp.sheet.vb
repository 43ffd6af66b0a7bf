' Written for the build from its callers (028's F_CIM_Abgleich, F_CIM_AbgleichLfs): a button that opens the record of
' the current row.
Partial Public Class F_GridHelp

    ''' <summary>
    ''' Adds a button "Öffnen" beside OK: it hands the list window and the ID of the current row (column "ID") to
    ''' pFunction, which opens that record; without a current row nothing happens.
    ''' </summary>
    Public Sub AddCustomButtonClickFunction(ByVal pFunction As Action(Of System.Windows.Forms.Control, Integer))
        Dim bOpen As New System.Windows.Forms.Button With {.Text = "Öffnen"}
        AddHandler bOpen.Click,
            Sub()
                Dim drv = If(dgv.CurrentRow Is Nothing, Nothing, TryCast(dgv.CurrentRow.DataBoundItem, DataRowView))
                If drv IsNot Nothing AndAlso drv.Row.Table.Columns.Contains("ID") AndAlso Not IsDBNull(drv("ID")) Then pFunction(Me, CInt(drv("ID")))
            End Sub
        Controls.OfType(Of System.Windows.Forms.FlowLayoutPanel)().First().Controls.Add(bOpen)
    End Sub

End Class
