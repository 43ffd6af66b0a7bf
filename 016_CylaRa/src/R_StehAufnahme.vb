' Fills the report's typed dataset for one header ID, then builds its detail grid in code instead
' of using the designer layout. The path-taking constructor applies an optional saved layout and
' points every table adapter at the "Rep" connection. It then calls FillIDs, which fills each
' adapter table, resolves the client address and finally calls GeneratePivotTable. That method
' gets a cross table from GetDatatable, with one row per BHD stage and a STUCK/KUB column pair per
' T_HOLZART ID, adds it to DsStehProtokol1 with a relation to the header table, and binds
' drProtokolData to it. InitDetailsBasedonXRTableRepeatingRowHeader then creates matching header,
' detail and footer XRTables cell by cell through AddCellsToTables, opening a new set whenever the
' next column would overflow the printable width.
Imports DorlaVex
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports System.Drawing.Printing
Imports DevExpress.XtraPivotGrid

Public Class R_StehAufnahme
    ''' <summary>
    ''' Holds the ID string given to the second constructor; it is the parameter of every Fill and,
    ''' parsed as an integer, part of the ad-hoc SQL.
    ''' </summary>
    Private ReadOnly IDs As String
    ''' <summary>
    ''' Connection strings are set right after InitializeComponent so the adapters created there
    ''' already point at the "Rep" database.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        SetConnStr()
        Name = "STEH_AUFNAHME_Vorlage"
    End Sub

    ''' <summary>
    ''' Runs the whole data load during construction, so the report is ready once this returns; an
    ''' empty or non-existent template path keeps the designer layout.
    ''' </summary>
    Friend Sub New(pPathReportTemplate As String, pIDs As String)
        Me.New()
        IDs = pIDs
        If pPathReportTemplate <> "" Then
            If System.IO.File.Exists(pPathReportTemplate) Then
                LoadLayout(pPathReportTemplate)
                ' SetConnStr is repeated after LoadLayout so the adapters use the "Rep" connection
                ' once the layout file has been applied.
                Call SetConnStr()
            End If
        End If
        ' FillIDs must follow SetConnStr, because each Fill uses the adapter's connection.
        Call FillIDs(IDs)

    End Sub


    ''' <summary>
    ''' Calls the stored procedure wfp_REP_STEH_PROTOKOLL_SEL with the IDs string (parameter length
    ''' taken from the string) and hands the result with the STUFE_BHD, HA_LANG and STUCK/KUBATUR
    ''' caption lists to TestGen, asking for a fixed column width of 150.
    ''' </summary>
    Private Sub GenerateSubReport(_IDs As String)
        Dim ColCaptionLevel As New ArrayList From {"STUFE_BHD"}
        Dim RowCaptionLevel As New ArrayList From {"HA_LANG"}
        Dim ColDataCaptionLevel As New ArrayList From {"STUCK", "KUBATUR"}


        Dim sSel As String = "wfp_REP_STEH_PROTOKOLL_SEL"
        Dim dt As DataTable
        Dim Params() As SqlParameter = {
            C_Data.ParBindNVarCh("IDs", _IDs.Length, _IDs)
        }

        dt = C_Data.Table(sSel, Params)
        Dim dsPivot As TestGen
        dsPivot = New TestGen(Me, dt, ColCaptionLevel, RowCaptionLevel, ColDataCaptionLevel)
        dsPivot.GenerateReport(ReportGeneratorType.FixedColumnWidth, 150, True)

    End Sub

    ''' <summary>
    ''' Every adapter, including the client-address one, gets the same string from
    ''' C_ConnStr.ConnStrObneZo("Rep"); an adapter added to the report needs a line here too or it
    ''' keeps its designer connection.
    ''' </summary>
    Public Sub SetConnStr()
        TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_STEH_PROTOKOLL_DM_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_STEH_PROTOKOLL_STKL_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_STEH_PROTOKOLL_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        taWfp_REP_ADR_MANDANT_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
    End Sub
    ''' <summary>
    ''' The header table wfp_REP_STEH_PROTOKOLL_KOPF_SEL must be filled before GeneratePivotTable
    ''' runs, because the relation created there points at its ID column.
    ''' </summary>
    Private Sub FillIDs(ID As String)
        TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL.SetCommandTimeout()
        TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL.Fill(DsStehProtokol1.wfp_REP_STEH_PROTOKOLL_KOPF_SEL, ID)

        TaWfp_REP_STEH_PROTOKOLL_DM_SEL.SetCommandTimeout()
        TaWfp_REP_STEH_PROTOKOLL_DM_SEL.Fill(DsStehProtokol1.wfp_REP_STEH_PROTOKOLL_DM_SEL, ID)
        TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.SetCommandTimeout()
        TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.Fill(DsStehProtokol1.wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL, ID)


        TaWfp_REP_STEH_PROTOKOLL_SEL.SetCommandTimeout()
        TaWfp_REP_STEH_PROTOKOLL_SEL.Fill(DsStehProtokol1.wfp_REP_STEH_PROTOKOLL_SEL, ID)

        TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL.SetCommandTimeout()
        TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL.Fill(DsStehProtokol1.wfp_REP_STEH_PROTOKOLL_SUMME_SEL, ID)


        TaWfp_REP_STEH_PROTOKOLL_STKL_SEL.SetCommandTimeout()
        TaWfp_REP_STEH_PROTOKOLL_STKL_SEL.Fill(DsStehProtokol1.wfp_REP_STEH_PROTOKOLL_STKL_SEL, ID)

        TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL.SetCommandTimeout()
        TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL.Fill(DsStehProtokol1.wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL, ID)
        Dim ID_ADR_Mandant = 0
        Dim idKopf As Integer = 0
        ' TryParse leaves idKopf at 0 for a non-numeric ID, so the address query then looks for
        ' header 0.
        Integer.TryParse(ID, idKopf)
        ' Finds the header's ACL (ID_ACL_ORG, or ID_ACL when that is null) and its five linked ACL
        ' levels, returning their ID_ADR values in the order level 4, 3, 2, 1, 0.
        Dim dt As DataTable = C_Data.Table("SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR   FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  LEFT JOIN STEH_PROTOKOLL_KOPF ON ISNULL(STEH_PROTOKOLL_KOPF.ID_ACL_ORG,STEH_PROTOKOLL_KOPF.ID_ACL) =ACL.ID  WHERE STEH_PROTOKOLL_KOPF.ID = " & idKopf)
        ' Walks the columns backwards, so level 0 is tried first and the first non-empty ID_ADR
        ' wins; for example, level 0 null and level 1 = 12 gives 12. Row 0 is read directly, so
        ' the query must return a row; if all five are null the address ID stays 0.
        For i = dt.Columns.Count - 1 To 0 Step -1
            If dt.Rows(0).Item(i).ToString() <> "" Then
                ' The string is converted implicitly to the Integer that the initial 0 gave this
                ' variable.
                ID_ADR_Mandant = dt.Rows(0).Item(i).ToString()
                Exit For
            End If
        Next
        taWfp_REP_ADR_MANDANT_SEL.SetCommandTimeout()
        taWfp_REP_ADR_MANDANT_SEL.Fill(DsStehProtokol1.wfp_REP_ADR_MANDANT_SEL, ID_ADR_Mandant)

        Call GeneratePivotTable(ID)
    End Sub

    ''' <summary>
    ''' Adds a table and a relation both named STEH_PROTOKOLL_DATA to DsStehProtokol1, so it can run
    ''' only once per dataset.
    ''' </summary>
    Private Sub GeneratePivotTable(pId As String)
        ' pId is a String while GetDatatable takes an Integer, so the ID has to be numeric at this
        ' implicit conversion.
        Dim dtDetails As Object = GetDatatable(pId)
        DsStehProtokol1.Tables.Add(dtDetails)
        ' Parent is the header ID, child is ID_KOPF; every grid row carries the one header ID, so
        ' all rows belong to the header filled above.
        DsStehProtokol1.Relations.Add("STEH_PROTOKOLL_DATA", DsStehProtokol1.Tables("wfp_REP_STEH_PROTOKOLL_KOPF_SEL").Columns("ID"), dtDetails.Columns("ID_KOPF"))

        drProtokolData.DataSource = DsStehProtokol1
        ' The DataMember follows the relation path, so the detail report prints the grid rows of
        ' the current header row.
        drProtokolData.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.STEH_PROTOKOLL_DATA"
        drProtokolData.DataAdapter = dtDetails

        ' Removes the designer controls from the detail band, group header and group footer so
        ' only the generated tables remain; 55 is the fixed width of every column.
        dbProtokollData.Controls.Clear()
        ghProtokollCaption.Controls.Clear()
        gfProtokollTotal.Controls.Clear()
        InitDetailsBasedonXRTableRepeatingRowHeader(dtDetails, ReportGeneratorType.FixedColumnWidth, 55)
    End Sub

    ''' <summary>
    ''' Columns are ID_KOPF, ID_T_STEH_BHD_STUFEN, STUFE_BHD, then a Decimal pair "&lt;ID&gt;_STUCK"
    ''' and "&lt;ID&gt;_KUB" for each T_HOLZART ID in the header's STEH_PROTOKOLL rows. The layout
    ''' code relies on this order, skipping the first two columns. Cells without protocol data stay
    ''' DBNull.
    ''' </summary>
    Private Function GetDatatable(_Id As Integer)
        Dim pId As Integer = _Id
        Dim dt As New DataTable("STEH_PROTOKOLL_DATA")
        dt.Columns.Add("ID_KOPF", GetType(Integer))
        dt.Columns.Add("ID_T_STEH_BHD_STUFEN", GetType(Integer))
        dt.Columns.Add("STUFE_BHD", GetType(String))
        ' The ID is appended after a literal 0, so ID 57 is sent as 057, which SQL Server compares
        ' as the number 57.
        Dim dtHA = C_Data.Table("SELECT  STEH_PROTOKOLL.ID_T_HOLZART,T_HOLZART.KURZ  as HA  FROM STEH_PROTOKOLL  LEFT JOIN T_HOLZART ON T_HOLZART.ID = STEH_PROTOKOLL.ID_T_HOLZART  WHERE STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF = 0" & pId & "  GROUP BY STEH_PROTOKOLL.ID_T_HOLZART,T_HOLZART.KURZ ")
        For i = 0 To dtHA.Rows.Count - 1
            ' Each ID adds STUCK before KUB; AddCellsToTables depends on this pairing to put one
            ' caption over both columns.
            dt.Columns.Add(dtHA.Rows(i)("ID_T_HOLZART").ToString().ToUpper() + "_STUCK", GetType(Decimal))
            dt.Columns.Add(dtHA.Rows(i)("ID_T_HOLZART").ToString().ToUpper() + "_KUB", GetType(Decimal))
        Next
        dtHA = Nothing
        ' Every stage gets a row even without data; STUFE_BHD is built as STUFE/BHD, so stage 3
        ' with BHD 24 gives "3/24".
        Dim dtBHD = C_Data.Table("SELECT BHD_STUFEN.ID, CONCAT(BHD_STUFEN.STUFE, '/', CONVERT(NVARCHAR(10),BHD_STUFEN.BHD)) AS  STUFE_BHD FROM T_STEH_BHD_STUFEN BHD_STUFEN ")
        For i = 0 To dtBHD.Rows.Count - 1
            Dim dr = dt.NewRow()
            dr("ID_KOPF") = pId
            dr("ID_T_STEH_BHD_STUFEN") = dtBHD.Rows(i)("ID").ToString()
            dr("STUFE_BHD") = dtBHD.Rows(i)("STUFE_BHD").ToString()
            dt.Rows.Add(dr)
        Next
        dtBHD = Nothing
        Dim dtDetail As DataTable
        ' Sums STUCK and KUBATUR per stage and T_HOLZART ID for this header.
        dtDetail = C_Data.Table(" SELECT STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF, STEH_PROTOKOLL.ID_T_STEH_BHD_STUFEN, STEH_PROTOKOLL.ID_T_HOLZART,   SUM(STEH_PROTOKOLL.STUCK) SUM_STUCK, SUM(STEH_PROTOKOLL.KUBATUR) as SUM_KUBATUR   FROM STEH_PROTOKOLL  WHERE STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF = 0" & pId & "  GROUP BY STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF, STEH_PROTOKOLL.ID_T_STEH_BHD_STUFEN,STEH_PROTOKOLL.ID_T_HOLZART ")
        ' For each sum row, scans all grid rows for the matching stage ID and writes both sums
        ' into that ID's columns, converting the strings to Decimal; sums for a stage ID not in
        ' T_STEH_BHD_STUFEN are not placed.
        For i = 0 To dtDetail.Rows.Count - 1
            For j = 0 To dt.Rows.Count - 1
                If dtDetail.Rows(i)("ID_T_STEH_BHD_STUFEN").ToString() = dt.Rows(j)("ID_T_STEH_BHD_STUFEN").ToString() Then
                    dt.Rows(j)(dtDetail.Rows(i)("ID_T_HOLZART").ToString() + "_STUCK") = dtDetail.Rows(i)("SUM_STUCK").ToString()
                    dt.Rows(j)(dtDetail.Rows(i)("ID_T_HOLZART").ToString() + "_KUB") = dtDetail.Rows(i)("SUM_KUBATUR").ToString()
                End If
            Next
        Next
        Return dt
    End Function
    ''' <summary>
    ''' Column 2 (STUFE_BHD) starts every table as the row label; data columns from index 3 are
    ''' appended while they fit in the printable width, page width minus left and right margins.
    ''' When the next one does not fit, the current set is closed at the width used and a new set is
    ''' placed one full printable width further right, again starting with STUFE_BHD.
    ''' </summary>
    Private Sub InitDetailsBasedonXRTableRepeatingRowHeader(ByVal dt As DataTable, kind As ReportGeneratorType, columnWidth As Integer)
        Dim reportFont = CType(Me.Font, Font)
        Dim sourceTable = dt
        Dim totalHeight As Integer = 0

        Dim availableWidth = CInt(PageWidth - (Margins.Left + Margins.Right))

        Dim columnsWidth As List(Of Integer)

        If kind = ReportGeneratorType.FixedColumnWidth Then
            ' One width per printed column: Count - 2 skips ID_KOPF and ID_T_STEH_BHD_STUFEN. Two
            ' T_HOLZART IDs give 7 columns and 5 widths of 55.
            columnsWidth = DefineColumnsWidth(columnWidth, sourceTable.Columns.Count - 2)
        Else
            columnsWidth = GetColumnsBestFitWidth(sourceTable, reportFont)
        End If

        Dim header As XRTable = Nothing, detailTable As XRTable = Nothing, footer As XRTable = Nothing

        InitNewTableInstancesAt(reportFont, header, detailTable, footer, New PointF(0, 0))
        header.BeginInit()
        detailTable.BeginInit()
        footer.BeginInit()

        ' i indexes columnsWidth, column stays on STUFE_BHD, and detailColumnIndex moves over the
        ' data columns from 3 on.
        Dim i As Integer = 0, column As Integer = 2, detailColumnIndex As Integer = 2

        ' add the first column to all tables
        AddCellsToTables(header, detailTable, footer, sourceTable.Columns(column), columnsWidth(0), True)

        If sourceTable.Columns.Count > 3 Then
            Dim remainingWidth As Integer = availableWidth - columnsWidth(0)

            While True

                ' If all columns don't fit then add them to a new table
                If columnsWidth(i) > remainingWidth Then
                    totalHeight += 1

                    Dim tableWidth = CInt(availableWidth - remainingWidth)
                    header.WidthF = tableWidth
                    detailTable.WidthF = tableWidth
                    footer.WidthF = tableWidth

                    header.EndInit()
                    detailTable.EndInit()
                    footer.EndInit()

                    ' totalHeight counts the extra sets, so the n-th one is placed at x = n ×
                    ' availableWidth.
                    InitNewTableInstancesAt(reportFont, header, detailTable, footer, New PointF(CInt(availableWidth * totalHeight), 0))

                    header.BeginInit()
                    detailTable.BeginInit()
                    footer.BeginInit()

                    AddCellsToTables(header, detailTable, footer, sourceTable.Columns(column), columnsWidth(0), True)

                    remainingWidth = availableWidth - columnsWidth(0)
                Else
                    ' i advances only in this branch, so after a wrap the same column is retried
                    ' in the new set.
                    detailColumnIndex += 1

                    AddCellsToTables(header, detailTable, footer, sourceTable.Columns(detailColumnIndex), columnsWidth(i), False)

                    remainingWidth -= columnsWidth(i)

                    i += 1
                End If

                ' columnsWidth.Count - 1 equals the number of data columns, so the loop ends once
                ' each has been added.
                If i >= columnsWidth.Count - 1 Then
                    Exit While
                End If
            End While

            ' The last set takes only the width its columns use.
            header.WidthF = CInt(availableWidth - remainingWidth)
            detailTable.WidthF = CInt(availableWidth - remainingWidth)
            footer.WidthF = CInt(availableWidth - remainingWidth)
        End If

        footer.EndInit()
        header.EndInit()
        detailTable.EndInit()
    End Sub


    ''' <summary>
    ''' Adds one column to the current set: a caption in header row 1, a bound cell in the detail
    ''' row and a footer cell, all columnWidth wide. Header row 0 gets "Stufe" over the label column
    ''' and one T_HOLZART caption over each STUCK/KUB pair.
    ''' </summary>
    Private Sub AddCellsToTables(header As XRTable, detailTable As XRTable, footer As XRTable, dc As DataColumn, columnWidth As Integer, isFirstColumnInTable As Boolean)

        ' "STUFE_BHD" gives BHD, "12_STUCK" gives Stk and "12_KUB" gives Fm; every column passed
        ' in contains an underscore, so index 1 exists.
        Dim captions() As String = Split(dc.Caption(), "_")
        Dim fontArial9Bold As New Font(Font.Name, 9, FontStyle.Bold)
        Dim fontArial9 As New Font(Font.Name, 9)

        Dim cellHeader As New XRTableCell() With {
.Font = fontArial9Bold
}
        Select Case captions(1)
            Case "STUCK"
                cellHeader.Text = "Stk"
            Case "KUB"
                cellHeader.Text = "Fm"
            Case Else
                cellHeader.Text = captions(1)
        End Select
        cellHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        If isFirstColumnInTable Then
            cellHeader.Text = "BHD"

            Dim cellHeaderStufe = New XRTableCell() With {
.Font = fontArial9Bold
}
            cellHeaderStufe.Text = "Stufe"
            cellHeaderStufe.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            cellHeaderStufe.Borders = BorderSide.Left Or BorderSide.Top Or BorderSide.Right
            cellHeaderStufe.Width = columnWidth

            Dim drHeaderStufe = cellHeaderStufe

            header.Rows(0).Cells.Add(drHeaderStufe)

        Else
            ' Row 1 holds the label cell plus earlier data cells, so an odd count marks the first
            ' column of a pair: count 1 for the first STUCK, 2 for its KUB.
            If header.Rows(1).Cells.Count Mod 2 <> 0 Then


                Dim cellHeaderHA As New XRTableCell() With {
.Font = fontArial9Bold
}
                ' A numeric prefix is a T_HOLZART ID whose LANG becomes the caption; with no
                ' matching row the caption stays empty.
                If IsNumeric(captions(0)) Then
                    Dim dtHA = C_Data.Table("SELECT KURZ, LANG FROM T_HOLZART WHERE ID=0" & captions(0))
                    If dtHA.Rows.Count <> 0 Then
                        cellHeaderHA.Text = dtHA.Rows(0).Item("LANG").ToString()

                    End If
                    dtHA = Nothing

                Else

                    cellHeaderHA.Text = captions(0)
                End If


                cellHeaderHA.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter

                cellHeaderHA.Borders = BorderSide.Top Or BorderSide.Bottom Or BorderSide.Right
                ' Spans both columns of the pair so row 0 lines up with row 1.
                cellHeaderHA.Width = columnWidth * 2


                Dim drHeaderHa = cellHeaderHA

                header.Rows(0).Cells.Add(drHeaderHa)
            End If
        End If
        Dim cellDetail As New XRTableCell() With {
.HeightF = 5,
.Font = fontArial9
}

        If isFirstColumnInTable Then
            cellDetail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            cellDetail.Font = fontArial9Bold
        Else
            cellDetail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        End If
        ' Binds through the relation path plus the column name, matching the DataMember of
        ' drProtokolData.
        cellDetail.DataBindings.Add("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.STEH_PROTOKOLL_DATA." + dc.Caption())
        Dim cellFooter As XRTableCell = New XRTableCell() With {
.Font = fontArial9Bold
}

        If isFirstColumnInTable Then
            cellFooter.Text = "Total"
            cellFooter.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Else
            cellFooter.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            ' apply aggregation
            cellFooter.DataBindings.Add("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.STEH_PROTOKOLL_DATA." + dc.Caption())
            ' Running = Report accumulates the bound column over the whole report instead of
            ' resetting per group; the summary function is left at its default.
            Dim footerSummary = New XRSummary() With {
.Running = SummaryRunning.Report
}
            ' XRTableCell derives from XRLabel, so the cast returns the cell itself.
            TryCast(cellFooter, XRLabel).Summary = footerSummary
        End If
        cellHeader.Width = columnWidth
        cellDetail.Width = columnWidth
        cellFooter.Width = columnWidth

        cellHeader.HeightF = 2
        cellDetail.HeightF = 2
        cellFooter.HeightF = 2


        ' Only the label column draws a left border; data cells draw bottom and right, so
        ' neighbouring cells share one vertical line.
        If isFirstColumnInTable Then
            cellHeader.Borders = BorderSide.Left Or BorderSide.Right Or BorderSide.Bottom
            cellDetail.Borders = BorderSide.Left Or BorderSide.Right Or BorderSide.Bottom
            cellFooter.Borders = BorderSide.Left Or BorderSide.Right Or BorderSide.Bottom

        Else
            cellHeader.Borders = BorderSide.Bottom Or BorderSide.Right
            cellDetail.Borders = BorderSide.Bottom Or BorderSide.Right
            cellFooter.Borders = BorderSide.Bottom Or BorderSide.Right
        End If
        header.Rows(1).Cells.Add(cellHeader)
        detailTable.Rows(0).Cells.Add(cellDetail)
        footer.Rows(0).Cells.Add(cellFooter)
    End Sub
    ''' <summary>
    ''' create new instances of tables and add a first row ( to add headers, detail and footer ) for each of them
    ''' </summary>
    ''' <param name="tableFont">font to set for table cell</param>
    ''' <param name="header">new instance of table used as the detail band table header, will be added to the caption band</param>
    ''' <param name="detailTable">new instance of table used as the detail band table, will be added to the detail band</param>
    ''' <param name="footer">new instance of table used as the footer band table, will be added to the total band</param>
    ''' <param name="tableLocation">the location of the new tables pair</param>
    Private Sub InitNewTableInstancesAt(tableFont As Font, ByRef header As XRTable, ByRef detailTable As XRTable, ByRef footer As XRTable, tableLocation As PointF)
        header = InitXRTable(tableFont, False)
        ' The detail table gets a 5-point font of the report's family; each cell then sets its own
        ' 9-point font.
        detailTable = InitXRTable(New Font(Me.Font.Name, 5), True)
        footer = InitXRTable(tableFont, True)

        header.LocationF = tableLocation
        detailTable.LocationF = tableLocation
        footer.LocationF = tableLocation

        ' Header row 0 takes the Stufe and type captions and row 1 the column captions;
        ' AddCellsToTables indexes both rows.
        Dim headerRow = New XRTableRow()
        Dim headerRowHA = New XRTableRow()
        header.Rows.Add(headerRow)
        header.Rows.Add(headerRowHA)

        Dim detailRow = New XRTableRow()
        detailTable.Rows.Add(detailRow)

        Dim footerRow = New XRTableRow()
        footer.Rows.Add(footerRow)

        ' Every set is added to the bands, and the detail band height is set to 3 on each call.
        dbProtokollData.Controls.Add(detailTable)
        dbProtokollData.HeightF = 3
        ghProtokollCaption.Controls.Add(header)
        gfProtokollTotal.Controls.Add(footer)
    End Sub

    Private Function InitXRTable(tableFont As Font, withStyles As Boolean) As XRTable
        Dim table = New XRTable()

        ' Padding 2, 2, 1, 1 at 100 dpi, which is hundredths of an inch.
        table.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 1, 1, 100.0!)
        table.Font = CType(tableFont, DevExpress.Drawing.DXFont)

        table.Height = 5
        Return table
    End Function

    ''' <summary>
    ''' Adds up all widths; an empty list gives 0.
    ''' </summary>
    Private Function GetTotalWidth(columnsWidth As List(Of Integer)) As Integer

        Dim totalWidth As Integer = 0

        For Each w As Integer In columnsWidth
            totalWidth += w
        Next w

        Return totalWidth
    End Function

    ''' <summary>
    ''' Returns as many widths as the fixed path: one for the label column and one per column from
    ''' index 3, each converted to hundredths of an inch plus 1.
    ''' </summary>
    Private Function GetColumnsBestFitWidth(sourceTable As DataTable, measureFont As Font) As List(Of Integer)

        Dim columnsWidth As New List(Of Integer)()

        Dim cellWidth As Single
        Dim tmpWidth As Single
        ' add width to STUFE_BHD
        For columnIndex As Integer = 1 To sourceTable.Rows.Count - 1
            tmpWidth = TextRenderer.MeasureText(sourceTable.Rows(columnIndex)(0).ToString(), measureFont).Width
            cellWidth = If(cellWidth > tmpWidth, cellWidth, tmpWidth)
        Next columnIndex
        columnsWidth.Add(Convert.ToInt32(GraphicsUnitConverter.Convert(cellWidth, GraphicsUnit.Pixel, GraphicsUnit.Inch) * 100.0F + 1))

        ' Add width to Stkl and FM columns
        For i As Integer = 3 To sourceTable.Columns.Count - 1
            tmpWidth = TextRenderer.MeasureText(sourceTable.Columns(i).ColumnName.ToString(), measureFont).Width
            ' The column name's width, but at least 50 pixels; at 96 pixels per inch, 50 pixels
            ' are 0.5208 inch, and 52.08 + 1 rounds to 53.
            cellWidth = If(50 > tmpWidth, 50, tmpWidth)
            columnsWidth.Add(Convert.ToInt32(GraphicsUnitConverter.Convert(cellWidth, GraphicsUnit.Pixel, GraphicsUnit.Inch) * 100.0F + 1))
        Next
        Return columnsWidth
    End Function

    ''' <summary>
    ''' Returns count copies of columnWidth; a count of 0 or less gives an empty list.
    ''' </summary>
    Private Function DefineColumnsWidth(columnWidth As Integer, count As Integer) As List(Of Integer)
        Dim columnsWidth As New List(Of Integer)()
        For columnIndex As Integer = 0 To count - 1
            columnsWidth.Add(columnWidth)
        Next
        Return columnsWidth
    End Function


End Class
