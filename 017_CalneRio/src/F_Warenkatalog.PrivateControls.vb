' Part of a DevExpress ribbon form whose grid and bar-controller fields are declared WithEvents,
' so methods in the class can bind to their events through Handles clauses.
Partial Class F_Warenkatalog
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcWarenkat As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents gcEinhPreise As DevExpress.XtraGrid.GridControl
    Private WithEvents abgvEinhPreise As DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
    Private WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Bound by Handles to the Load event of ucrBemerkung; its body is empty, so that load triggers
    ''' nothing here.
    ''' </summary>
    Private Sub ucrBemerkung_Load(sender As Object, e As EventArgs) Handles ucrBemerkung.Load

    End Sub
End Class
