''' <summary>
''' Asks for the name and the description of a geo object drawn in F_GMapEditGeo. Run returns True
''' on OK and gives back both texts; on Cancel they stay as they were.
''' </summary>
Public Class F_GMapBeschreibung
    Inherits DevExpress.XtraEditors.XtraForm

    Private txtName As New TextBox With {.Dock = DockStyle.Top, .Name = "txtName"}
    Private txtBeschreibung As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .Name = "txtBeschreibung"}
    Private WithEvents btnOK As New DevExpress.XtraEditors.SimpleButton With {.Text = "OK", .Name = "btnOK", .DialogResult = DialogResult.OK}
    Private WithEvents btnAbbrechen As New DevExpress.XtraEditors.SimpleButton With {.Text = "Abbrechen", .Name = "btnAbbrechen", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        ' With right-to-left flow, the first-added Abbrechen sits at the right edge and OK sits to
        ' its left.
        pnl.Controls.AddRange(New Control() {btnAbbrechen, btnOK})
        Me.Controls.Add(txtBeschreibung)
        Me.Controls.Add(New Label With {.Text = "Beschreibung", .Dock = DockStyle.Top})
        Me.Controls.Add(txtName)
        Me.Controls.Add(New Label With {.Text = "Name", .Dock = DockStyle.Top})
        Me.Controls.Add(pnl)
        ' The fill-docked box must be laid out after the top and bottom docks so it takes only the
        ' space left over; bringing it to the front keeps it last.
        txtBeschreibung.BringToFront()
        Me.Name = "F_GMapBeschreibung"
        Me.Text = "Geo-Objekt"
        Me.Size = New Size(400, 260)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.AcceptButton = btnOK
        ' Escape triggers Abbrechen, whose DialogResult closes the dialog as Cancel.
        Me.CancelButton = btnAbbrechen
    End Sub

    Public Function Run(ByRef pBeschreibung As String, ByRef pName As String) As Boolean
        txtName.Text = pName
        txtBeschreibung.Text = pBeschreibung
        ' Any result other than OK, including the close box, returns False before either ByRef
        ' argument is written.
        If Me.ShowDialog() <> DialogResult.OK Then Return False
        pName = txtName.Text
        pBeschreibung = txtBeschreibung.Text
        Return True
    End Function
End Class
