' Builds a DevExpress report whose rows come from an SQL command stored in the CUSTOM_MENU row
' that matches a node tag. The constructor stores the tag and selection ids, optionally loads a
' saved layout, fills a one-table DataSet through GetDatasource, and then InitReportTable adds a
' header table of column captions and a detail table bound to each column before the document is
' rendered. The order is required: the tag must be set before GetDatasource, and the data source
' must exist before the tables, because widths and bindings come from its columns.
Imports DevExpress.XtraPrinting
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Configuration
Imports DevExpress.DataAccess.Excel
Imports System.Data.Common
Imports DevExpress.Drawing.Printing

Imports System.IO
Imports System.Drawing
Imports System.Drawing.Printing
Imports ObtaTro.DALReport
Imports ObtaTro.ReportComm
Imports System.Collections.Generic
Imports System.Data.SqlClient

Public Class R_CustTvNode
    Inherits XtraReport

    ''' <summary>
    ''' Selects the CUSTOM_MENU row and also forms the report's display name.
    ''' </summary>
    Private ReadOnly CustNodeTag As String
    ''' <summary>
    ''' Handed unchanged to C_ReportHelper.SpecialStrUpd together with the stored command and its
    ''' ID.
    ''' </summary>
    Private ReadOnly strSelIds As String

#Region "ctor"
    ''' <summary>
    ''' Designer constructor: no data source is set and no tables are generated.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    Sub New(pPathReportTemplate As String, pNodeTag As String, pSelIds As String)
        InitializeComponent()

        strSelIds = pSelIds
        CustNodeTag = pNodeTag

        'Load Layout -> falls vorhanden
        If pPathReportTemplate <> "" AndAlso File.Exists(pPathReportTemplate) Then
            ' A loaded layout keeps its own bands, and InitReportTable later adds the generated
            ' tables to them.
            Me.LoadLayout(pPathReportTemplate)
        End If

        'Initialisierung Datasource
        Me.DataSource = GetDatasource()
        ' Points bindings at the table GetDatasource always names "dtReport".
        Me.DataMember = CType(Me.DataSource, DataSet).Tables(0).TableName

        'danach DisplayName
        Me.DisplayName = CustNodeTag & "_Vorlage"

        'Initialisierung Tabelle
        InitReportTable()

        ' Rendered last so the generated tables and bound data are part of the document.
        Me.CreateDocument()
    End Sub

#End Region

#Region "Function InitData"

    'Datasource
    Private Function GetDatasource() As DataSet
        Dim ds As DataSet = New DataSet With {.DataSetName = "dsReport"}
        Dim dt As DataTable = New DataTable
        Dim dt_id As DataTable

        ' Single quotes are doubled so the tag fits inside the SQL literal, e.g. A'B becomes
        ' 'A''B'.
        dt_id = C_Data.Table("SELECT ID, SQL_COMMAND FROM CUSTOM_MENU WHERE NODE_TAG = '" & Replace(CustNodeTag, "'", "''") & "'")
        ' Only the first matching row is used, and its ID column must not be empty.
        If dt_id.Rows.Count > 0 AndAlso dt_id.Rows(0)(0).ToString <> "" Then

            ' Any failure leaves dt as an empty DataTable, so the report still builds with no
            ' columns and InitReportTable returns early.
            Try
                ' A non-numeric ID makes the Integer conversion throw, which lands in the Catch.
                dt = C_Data.Table(C_ReportHelper.SpecialStrUpd(CType(dt_id.Rows(0)("ID").ToString(), Integer), dt_id.Rows(0)("SQL_COMMAND").ToString(), strSelIds))
            Catch ex As Exception
            End Try
        End If
        dt_id = Nothing

        dt.TableName = "dtReport"
        ds.Tables.Add(dt)
        Return ds
    End Function

#End Region

#Region "Init Tabelle"
    Public Sub InitReportTable()
        Dim ds As DataSet = CType(Me.DataSource, DataSet)

        Dim numoftables As Integer = ds.Tables(0).Columns.Count
        If numoftables = 0 Then Return
        ' Printable width shared evenly between columns, e.g. PageWidth 850 with margins 100 and
        ' 100 over 4 columns gives 650 / 4 = 162.5, which CType rounds to 162.
        Dim len As Integer = CType((Me.PageWidth - (Me.Margins.Left + Me.Margins.Right)) / numoftables, Integer)

        ' Grid Header
        Dim xrt As New XRTable With {.Height = 20, _
                                     .Width = CType(Me.PageWidth - (Me.Margins.Left + Me.Margins.Right), Integer)}
        Dim xrhcRow As New XRTableRow With {.Width = xrt.Width}
        xrt.Rows.Add(xrhcRow)

        ' BeginInit/EndInit wrap the cell additions so each table lays out its cells once, after
        ' all are added.
        xrt.BeginInit()

        ' Grid Detail
        Dim xrHd As New XRTable With {.Height = 20, _
                                     .Width = CType(Me.PageWidth - (Me.Margins.Left + Me.Margins.Right), Integer)}
        Dim xrHdRow As New XRTableRow With {.Width = xrHd.Width}
        xrHd.Rows.Add(xrHdRow)

        xrHd.BeginInit()

        For i = 0 To numoftables - 1
            Dim cell As New XRTableCell With {.Width = len}
            cell.Text = ds.Tables(0).Columns(i).Caption
            Dim xTcellSpa As XRTableCell = cell

            Dim cellSpa As XRTableCell = New XRTableCell With {.Width = len}
            ' Each detail cell shows the field named by the column caption, looked up in the
            ' current data row.
            cellSpa.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[" & ds.Tables(0).Columns(i).Caption & "]")})

            ' Each cell draws its left edge and only the last one adds a right edge, so neighbours
            ' share one line; detail cells omit the top edge because the header's bottom edge sits
            ' above them.
            If i = numoftables - 1 Then
                xTcellSpa.Borders = BorderSide.Top + BorderSide.Right + BorderSide.Left + BorderSide.Bottom
                cellSpa.Borders = BorderSide.Bottom + BorderSide.Right + BorderSide.Left
            Else
                xTcellSpa.Borders = BorderSide.Top + BorderSide.Left + BorderSide.Bottom
                cellSpa.Borders = BorderSide.Bottom + BorderSide.Left
            End If

            xrhcRow.Cells.Add(xTcellSpa)
            xrHdRow.Cells.Add(cellSpa)
        Next
        xrt.EndInit()
        xrHd.EndInit()

        ' A loaded layout may lack a report header band, so one is created before the header table
        ' is added.
        If Me.Bands(BandKind.ReportHeader) Is Nothing Then Me.Bands.Add(New ReportHeaderBand())
        CType(Me.Bands(BandKind.ReportHeader), Band).Controls.Add(xrt)
        CType(Me.Bands(BandKind.Detail), Band).Controls.Add(xrHd)
    End Sub
#End Region

#Region "Styles zuweisen"
    ''' <summary>
    ''' Registers a bold light-gray style built from the report font, with 2-unit padding at 96 dpi,
    ''' in the report's style sheet.
    ''' </summary>
    Public Sub InitHeaderCaptionStyle()
        Dim HeaderCaptionStyle As New XRControlStyle With {.BackColor = Color.LightGray, _
                                                           .Name = "HeaderCaptionStyle"}
        Dim bofont As New Font(Me.Font.Name, Me.Font.Size, FontStyle.Bold)
        HeaderCaptionStyle.Font = bofont
        HeaderCaptionStyle.Padding = New PaddingInfo(2, 2, 2, 2, 96.0)
        Me.StyleSheet.AddRange(New XRControlStyle() {HeaderCaptionStyle})
    End Sub

    ''' <summary>
    ''' Alternating row colours: UseBorders is False so the labels keep their own borders, and only
    ''' the back colour changes.
    ''' </summary>
    Private Sub InitStyles(ByVal rep As XtraReport)
        Dim OddStyle As XRControlStyle = New XRControlStyle()
        Dim EvenStyle As XRControlStyle = New XRControlStyle()
        OddStyle.BackColor = Color.LightBlue
        OddStyle.StyleUsing.UseBackColor = True
        OddStyle.StyleUsing.UseBorders = False
        OddStyle.Name = "OddStyle"
        EvenStyle.BackColor = Color.LightPink
        EvenStyle.StyleUsing.UseBackColor = True
        EvenStyle.StyleUsing.UseBorders = False
        EvenStyle.Name = "EvenStyle"
        rep.StyleSheet.AddRange(New XRControlStyle() {OddStyle, EvenStyle})
    End Sub
    ''' <summary>
    ''' Lays out absolutely positioned labels at x = controlWidth * i. It needs an existing report
    ''' header band, the styles from InitStyles, and at least one column, since with zero columns
    ''' the width conversion throws.
    ''' </summary>
    Private Sub InitDetailsBasedOnXRLabel(ByVal rep As XtraReport)
        Dim ds As DataSet = CType(rep.DataSource, DataSet)

        Dim numberOfColumns As Integer = ds.Tables(0).Columns.Count
        Dim controlWidth As Integer = CType((rep.PageWidth - (rep.Margins.Left + rep.Margins.Right)) / numberOfColumns, Integer)

        For i As Integer = 0 To numberOfColumns - 1

            Dim hlabel As XRLabel = New XRLabel() With {.Location = New System.Drawing.Point(controlWidth * i, 0), .Size = New System.Drawing.Size(controlWidth, 20)}
            hlabel.Text = ds.Tables(0).Columns(i).Caption

            ' Only the first label draws a left edge; later labels rely on their neighbour's right
            ' edge.
            If i > 0 Then
                hlabel.Borders = BorderSide.Top + BorderSide.Bottom + BorderSide.Right
            Else
                hlabel.Borders = BorderSide.Top + BorderSide.Left + BorderSide.Bottom + BorderSide.Right
            End If

            CType(rep.Bands(BandKind.ReportHeader), Band).Controls.Add(hlabel)
        Next i

        For i As Integer = 0 To numberOfColumns - 1

            Dim hlabel As XRLabel = New XRLabel() With {.Location = New System.Drawing.Point(controlWidth * i, 0), .Size = New System.Drawing.Size(controlWidth, 20)}

            hlabel.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[" & ds.Tables(0).Columns(i).Caption & "]")})
            hlabel.OddStyleName = "OddStyle"
            hlabel.EvenStyleName = "EvenStyle"

            If i > 0 Then
                hlabel.Borders = BorderSide.Bottom + BorderSide.Right
            Else
                hlabel.Borders = BorderSide.Left + BorderSide.Bottom + BorderSide.Right
            End If

            CType(rep.Bands(BandKind.Detail), Band).Controls.Add(hlabel)
        Next i
    End Sub
#End Region

End Class
