' Written for the build: the report preview form that C_Reports (and 017/028) show was in no part. PrintReport creates
' the report's document and shows its printed lines; IsCustomReport marks a report made from a ribbon add-on layout.
Imports DevExpress.XtraReports.UI

Public Class F_R_PrintRibb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private ReadOnly txtDocument As New System.Windows.Forms.TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False,
        .ScrollBars = System.Windows.Forms.ScrollBars.Both, .Dock = System.Windows.Forms.DockStyle.Fill}

    Public Property IsCustomReport As Boolean
    Public ReadOnly Property Report As XtraReport

    Public Sub New()
        Me.Text = "Druckvorschau"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.Controls.Add(txtDocument)
    End Sub

    Public Sub PrintReport(ByVal pReport As XtraReport)
        _Report = pReport
        If pReport Is Nothing Then Exit Sub
        If pReport.DocumentLines.Count = 0 Then pReport.CreateDocument()
        txtDocument.Lines = pReport.DocumentLines.ToArray()
    End Sub
End Class
