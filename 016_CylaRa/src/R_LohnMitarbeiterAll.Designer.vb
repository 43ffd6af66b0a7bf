' Written for the build: the designer part of R_LohnMitarbeiterAll was not in the repo. It creates the controls the
' class declares (the period labels, a sum row and a panel) and binds the report to its dataset's table.
Partial Public Class R_LohnMitarbeiterAll
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DsLohnMitarbeiterAll1 = New dsLohnMitarbeiterAll()
        Me.taCust_wfp_UebersichtMitarbeiter = New CylaRa.dsLohnMitarbeiterAllTableAdapters.tacust_wfp_UebersichtMitarbeiter()
        Me.xrlDatumVonValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlDatumBisValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPanel1 = New DevExpress.XtraReports.UI.XRPanel()
        Me.xtrSum = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Dim header As New DevExpress.XtraReports.UI.ReportHeaderBand()
        Dim detail As New DevExpress.XtraReports.UI.DetailBand()
        Dim detailRow As New DevExpress.XtraReports.UI.XRTableRow()
        Dim detailTable As New DevExpress.XtraReports.UI.XRTable()
        ' One cell per column of the procedure's rows.
        For Each col As String In dsLohnMitarbeiterAll.ColumnNames
            Dim cell As New DevExpress.XtraReports.UI.XRTableCell()
            cell.ExpressionBindings.Add(New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[" & col & "]"))
            detailRow.Cells.Add(cell)
        Next
        detailTable.Rows.Add(detailRow)
        detail.Controls.Add(detailTable)
        Me.XrPanel1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlDatumVonValue, Me.xrlDatumBisValue})
        header.Controls.Add(Me.XrPanel1)
        Me.xtrSum.Rows.Add(Me.XrTableRow3)
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {header, detail})
        Me.DataSource = Me.DsLohnMitarbeiterAll1
        Me.DataMember = "cust_wfp_UebersichtMitarbeiter"
    End Sub
End Class
