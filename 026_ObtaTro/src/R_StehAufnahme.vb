' Pivots STEH_PROTOKOLL sums of STUCK and KUBATUR per header, BHD stage and Holzart into a
' DataTable whose columns are only known at run time, then builds the report's header, detail and
' total tables to match it. The second constructor sets the order: load caption strings,
' optionally load a layout file, set parameters, build the pivot and its SQL query, lay out the
' XRTables, then call CreateDocument. The pivot becomes the STEH_PROTOKOLL_DATA query, linked to
' the master query by ID_KOPF. The layout code splits value columns across side-by-side tables,
' and each table repeats the BHD label column.
Imports System.Drawing
Imports System.Text
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI


Public Class R_StehAufnahme
    Inherits DevExpress.XtraReports.UI.XtraReport
    ''' <summary>
    ''' The raw comma-separated header id list as passed in; it is stored unfiltered.
    ''' </summary>
    Private ReadOnly IDs As String
    ''' <summary>
    ''' Caption strings read by the keys "1321", "1322", "1041" and "1042" in AddCellsToTables, so
    ''' they must be loaded before any table is built.
    ''' </summary>
    Private colString As Collection

    ''' <summary>
    ''' SetConnStr casts the DataSource that InitializeComponent sets up, so it must run after
    ''' InitializeComponent.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        SetConnStr()
        Name = "STEH_AUFNAHME_Vorlage"
    End Sub

    Public Sub New(ByVal pPathReportTemplate As String, ByVal pIDs As String)
        Me.New()
        IDs = pIDs

        ' Loaded before SetParameters because SetParameters leads to AddCellsToTables, which reads
        ' these captions.
        colString = C_LocRep.LoadColString(2, "1321,1322,1041,1042", "")

        If pPathReportTemplate <> "" Then
            If System.IO.File.Exists(pPathReportTemplate) Then
                ' A loaded layout brings its own data source settings, so SetConnStr runs again
                ' afterwards to apply the connection string.
                LoadLayout(pPathReportTemplate)
                SetConnStr()
            End If
        End If
        ' The parameters and the rebuilt query and tables must exist before CreateDocument renders
        ' the report.
        SetParameters(pIDs)
        CreateDocument()
    End Sub

    ''' <summary>
    ''' Sets the report parameters, derives pID_AdrMandant from the ACL chain of the first matching
    ''' header row, and then rebuilds the dynamic data part.
    ''' </summary>
    Private Sub SetParameters(pIDs As String)
        pID_KOPFs.Value = pIDs
        pID_ACL.Value = C_RepSharedData.ID_ACL
        pID_USERS.Value = C_RepSharedData.ID_USER

        ' Get data for building global header and footer.
        Dim dtMasterDetail As DataTable = DALReport.C_Data.Table("SELECT " &
                                                                 " ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR  " &
                                                                 " FROM ACL" &
                                                                 " LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " &
                                                                 " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
                                                                 " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " &
                                                                 " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
                                                                 " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " &
                                                                 " LEFT JOIN STEH_PROTOKOLL_KOPF ON ISNULL(STEH_PROTOKOLL_KOPF.ID_ACL_ORG,STEH_PROTOKOLL_KOPF.ID_ACL) =ACL.ID " &
                                                                 " WHERE STEH_PROTOKOLL_KOPF.ID in (0" & SafeIdList(pIDs) & ")")
        ' The columns come back as ACL4 through ACL0, so walking backwards tries ACL0.ID_ADR first
        ' and falls back toward ACL4. Only row 0 is read, and the first non-empty value wins.
        For i = dtMasterDetail.Columns.Count - 1 To 0 Step -1
            If dtMasterDetail.Rows(0)(i).ToString <> "" Then
                ' A "0" prefix is added, so an address id "17" becomes "017".
                pID_AdrMandant.Value = "0" & dtMasterDetail.Rows(0)(i).ToString
                Exit For
            End If
        Next

        GeneratePivotTable(pIDs)
    End Sub

    ''' <summary>
    ''' Replaces the SqlDataSource's connection with a custom connection string taken from
    ''' C_RepSharedData.
    ''' </summary>
    Private Sub SetConnStr()
        Dim ds = CType(Me.DataSource, DevExpress.DataAccess.Sql.SqlDataSource)
        Dim cparam = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        ds.ConnectionParameters = cparam
    End Sub

    ''' <summary>
    ''' Whenever the data source opens a connection that uses a custom connection string, the
    ''' connection string is set again from C_RepSharedData.
    ''' </summary>
    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim cp = e.ConnectionParameters
        If TypeOf e.ConnectionParameters Is DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters Then
            Dim cparam = CType(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters)
            cparam.ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub

    ''' <summary>
    ''' Turns the pivot table into SQL and makes it the STEH_PROTOKOLL_DATA query. It binds
    ''' drProtokolData to the master-detail relation and rebuilds the three bands' tables.
    ''' </summary>
    Private Sub GeneratePivotTable(_Id As String)
        Dim pivotTable As DataTable = GenerateStehData(_Id)
        Dim strSql As String
        strSql = ReportComm.C_ReportHelper.GenerateSQLfromDatatable(pivotTable)

        ' The query is looked up by name so that an existing query, for example one from a loaded
        ' layout, only has its SQL replaced. The relation is added only when the query is newly
        ' created, which avoids adding it twice.
        Dim sqlQuery = sdsReport.Queries.ToList.Select(Function(q) q).Where(Function(w) w.Name = "STEH_PROTOKOLL_DATA").FirstOrDefault
        If sqlQuery IsNot Nothing Then
            CType(sqlQuery, DevExpress.DataAccess.Sql.CustomSqlQuery).Sql = strSql
        Else
            Dim qCs As New DevExpress.DataAccess.Sql.CustomSqlQuery
            qCs.Name = "STEH_PROTOKOLL_DATA"
            qCs.Sql = strSql
            sdsReport.Queries.Add(qCs)

            ' Joins the master query's ID to ID_KOPF of each pivot row.
            sdsReport.Relations.Add("wfp_REP_STEH_PROTOKOLL_KOPF_SEL", "STEH_PROTOKOLL_DATA", "ID", "ID_KOPF")
        End If

        drProtokolData.DataSource = sdsReport
        ' The data member is the master query name followed by the relation name, and the relation
        ' name is the master and detail query names joined together.
        drProtokolData.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELSTEH_PROTOKOLL_DATA"

        ' The bands are emptied so the freshly generated tables do not stack on top of controls
        ' already in them.
        dbProtokollData.Controls.Clear()
        ghProtokollCaption.Controls.Clear()
        gfProtokollTotal.Controls.Clear()

        ' Every value column and the label column get a width of 55 report units.
        InitDetailsBasedonXRTableRepeatingRowHeader(pivotTable, ReportGeneratorType.FixedColumnWidth, 55)

    End Sub

    ''' <summary>
    ''' The pivot has one row per header id and BHD stage, plus two decimal columns per Holzart that
    ''' occurs in the selected protocols.
    ''' </summary>
    Private Function GenerateStehData(pIDs As String) As DataTable
        Dim dt As New DataTable("STEH_PROTOKOLL_DATA")
        dt.Columns.Add("ID_KOPF", GetType(Integer))
        dt.Columns.Add("ID_T_STEH_BHD_STUFEN", GetType(Integer))
        dt.Columns.Add("STUFE_BHD", GetType(String))

        Dim DT1 As DataTable = DALReport.C_Data.Table("SELECT  STEH_PROTOKOLL.ID_T_HOLZART,T_HOLZART.KURZ  as HA " &
     " FROM STEH_PROTOKOLL " &
     " LEFT JOIN T_HOLZART ON T_HOLZART.ID = STEH_PROTOKOLL.ID_T_HOLZART " &
     " WHERE STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF IN (0" & SafeIdList(pIDs) & ") " &
     " GROUP BY STEH_PROTOKOLL.ID_T_HOLZART,T_HOLZART.KURZ ")

        ' For Holzart ids 3 and 7 this adds 3_STUCK, 3_KUB, 7_STUCK and 7_KUB, giving seven
        ' columns in all. The caption code later splits these names on the underscore.
        For i = 0 To DT1.Rows.Count - 1
            dt.Columns.Add(DT1.Rows(i).Item("ID_T_HOLZART").ToString.ToUpper + "_STUCK", GetType(Decimal))
            dt.Columns.Add(DT1.Rows(i).Item("ID_T_HOLZART").ToString.ToUpper + "_KUB", GetType(Decimal))
        Next
        DT1 = Nothing

        Dim DT2 As DataTable = DALReport.C_Data.Table("SELECT BHD_STUFEN.ID, CONCAT(BHD_STUFEN.STUFE, '/', CONVERT(NVARCHAR(10),BHD_STUFEN.BHD)) AS  STUFE_BHD FROM T_STEH_BHD_STUFEN BHD_STUFEN ")
        ' This is a cross product of all BHD stages with the ids in pIDs. Two ids and ten stages
        ' give 20 rows. Here the raw pIDs is split, so each part must convert to Integer for
        ' ID_KOPF.
        For k = 0 To DT2.Rows.Count - 1
            Dim vals = pIDs.Split(",")
            For ki = 0 To vals.Length - 1
                Dim newDataRow As DataRow = dt.NewRow()
                newDataRow("ID_KOPF") = vals(ki)
                newDataRow("ID_T_STEH_BHD_STUFEN") = DT2.Rows(k)("ID").ToString
                newDataRow("STUFE_BHD") = DT2.Rows(k)("STUFE_BHD").ToString

                dt.Rows.Add(newDataRow)
            Next
        Next
        DT2 = Nothing

        Dim DTData As DataTable = DALReport.C_Data.Table(" SELECT STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF, STEH_PROTOKOLL.ID_T_STEH_BHD_STUFEN, STEH_PROTOKOLL.ID_T_HOLZART,   SUM(STEH_PROTOKOLL.STUCK) SUM_STUCK, SUM(STEH_PROTOKOLL.KUBATUR) as SUM_KUBATUR  " &
        " FROM STEH_PROTOKOLL  " &
        " WHERE STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF IN (0" & SafeIdList(pIDs) & ") " &
        " GROUP BY STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF, STEH_PROTOKOLL.ID_T_STEH_BHD_STUFEN,STEH_PROTOKOLL.ID_T_HOLZART ")

        ' Each sum row is copied into the pivot row with the same header and stage, in that
        ' Holzart's pair of columns. Pivot cells with no matching sum stay DBNull.
        For d = 0 To DTData.Rows.Count - 1
            For l = 0 To dt.Rows.Count - 1
                If DTData.Rows(d)("ID_STEH_PROTOKOLL_KOPF").ToString = dt.Rows(l)("ID_KOPF").ToString AndAlso
                    DTData.Rows(d)("ID_T_STEH_BHD_STUFEN").ToString = dt.Rows(l)("ID_T_STEH_BHD_STUFEN").ToString Then
                    dt.Rows(l)(DTData.Rows(d)("ID_T_HOLZART").ToString + "_STUCK") = DTData.Rows(d)("SUM_STUCK")
                    dt.Rows(l)(DTData.Rows(d)("ID_T_HOLZART").ToString + "_KUB") = DTData.Rows(d)("SUM_KUBATUR")
                End If
            Next
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Builds the header, detail and footer XRTables. When the printable width runs out, it starts
    ''' a new set of tables that begins again with the label column.
    ''' </summary>
    Private Sub InitDetailsBasedonXRTableRepeatingRowHeader(dt As DataTable, kind As ReportGeneratorType, columnWidth As Integer)
        ' Init columns widths.
        Dim font = CType(Me.Font, Font)
        Dim dtSource As DataTable = dt
        Dim iRowsToRepeat As Integer = 0
        ' The usable width is the page width minus the left and right margins.
        Dim iBoundsWidth As Integer = CInt(Me.PageWidth - (Me.Margins.Left + Me.Margins.Right))
        Dim columnsWidth As List(Of Integer)

        If kind = ReportGeneratorType.FixedColumnWidth Then
            ' The width list has Count-2 entries. For seven columns that means five entries: index
            ' 0 is the label column and the other four are the value columns.
            columnsWidth = DefineColumnsWidth(columnWidth, dtSource.Columns.Count - 2)
        Else
            columnsWidth = GetColumnsBestFitWidth(dtSource, font)
        End If

        ' Init XRTables      
        Dim header As XRTable = Nothing
        Dim detail As XRTable = Nothing
        Dim footer As XRTable = Nothing
        ' Fill Tables base on data source.
        InitNewTableInstancesAt(font, header, detail, footer, New PointF(0, 0))

        header.BeginInit()
        detail.BeginInit()
        footer.BeginInit()

        Dim iColumnCounter As Integer = 0
        ' HAColumn is the STUFE_BHD column. columnCounter indexes the DataTable columns, while
        ' iColumnCounter indexes the width list.
        Dim HAColumn As Integer = 2
        Dim columnCounter As Integer = 2

        'wenn die Holzart-Spalten schon zuviel (BoundsWidth), dann Beginne mit der Repeating-Spalte in neuer Tabelle
        AddCellsToTables(header, detail, footer, dtSource.Columns(HAColumn), columnsWidth(0), True)

        ' The loop runs only when at least one value column follows STUFE_BHD.
        If dtSource.Columns.Count > 3 Then
            Dim freeWidth As Integer = iBoundsWidth - columnsWidth(0)
            Do
                ' Example: with a usable width of 750 and widths of 55, freeWidth starts at 695.
                ' After twelve value columns it is 35, which is less than 55, so the current
                ' tables close at a width of 715 and a new set starts.
                If columnsWidth(iColumnCounter) > freeWidth Then
                    iRowsToRepeat += 1
                    CType(header, XRControl).WidthF = iBoundsWidth - freeWidth
                    CType(detail, XRControl).WidthF = iBoundsWidth - freeWidth
                    CType(footer, XRControl).WidthF = iBoundsWidth - freeWidth
                    header.EndInit()
                    detail.EndInit()
                    footer.EndInit()
                    ' Each new set is placed one full printable width further to the right, so it
                    ' prints on the next horizontal page.
                    InitNewTableInstancesAt(font, header, detail, footer, New PointF(iBoundsWidth * iRowsToRepeat, 0))

                    header.BeginInit()
                    detail.BeginInit()
                    footer.BeginInit()
                    AddCellsToTables(header, detail, footer, dtSource.Columns(HAColumn), columnsWidth(0), True)
                    freeWidth = iBoundsWidth - columnsWidth(0)
                Else
                    columnCounter += 1
                    AddCellsToTables(header, detail, footer, dtSource.Columns(columnCounter), columnsWidth(iColumnCounter), False)
                    freeWidth -= columnsWidth(iColumnCounter)
                    iColumnCounter += 1
                End If

            Loop While iColumnCounter < columnsWidth.Count - 1

            ' The last set of tables is trimmed to the width it actually uses.
            CType(header, XRControl).WidthF = iBoundsWidth - freeWidth
            CType(detail, XRControl).WidthF = iBoundsWidth - freeWidth
            CType(footer, XRControl).WidthF = iBoundsWidth - freeWidth
        End If

        footer.EndInit()
        header.EndInit()
        detail.EndInit()

    End Sub

    ''' <summary>
    ''' Adds one column to all three tables: a caption in header row 1, a bound cell in the detail
    ''' and a total in the footer. For value columns it also adds a group cell in header row 0.
    ''' </summary>
    Private Sub AddCellsToTables(ByVal header As XRTable, ByVal detail As XRTable, footer As XRTable, ByVal dc As DataColumn, ByVal columnWidth As Integer, ByVal isFirstColumnInTable As Boolean)
        Dim columnStr As String
        columnStr = dc.Caption

        Dim parts As String() = columnStr.Split("_")
        Dim fontBold = New Font(Me.Font.Name, 9, FontStyle.Bold)
        Dim font = New Font(Me.Font.Name, 9)


        ' Create column header.
        Dim cell As New XRTableCell With {
            .Font = fontBold
        }

        ' The part after the underscore picks the caption. STUCK and KUB map to stored strings,
        ' and any other suffix is shown as it is.
        Select Case parts(1)
            Case "STUCK"
                CType(cell, XRLabel).Text = colString("1041")
            Case "KUB"
                CType(cell, XRLabel).Text = colString("1042")
            Case Else
                CType(cell, XRLabel).Text = parts(1)
        End Select
        cell.TextAlignment = TextAlignment.MiddleCenter
        ' The label column replaces its caption with string 1321 and puts string 1322 above it in
        ' header row 0.
        If isFirstColumnInTable Then
            CType(cell, XRLabel).Text = colString("1321")
            Dim cell1 As New XRTableCell With {
                .Font = fontBold
            }
            CType(cell1, XRLabel).Text = colString("1322")
            cell1.TextAlignment = TextAlignment.MiddleCenter
            cell1.Borders = BorderSide.Left Or BorderSide.Top Or BorderSide.Right
            cell1.Width = columnWidth
            header.Rows(0).Cells.Add(cell1)
        Else
            ' The check runs before the current cell is added. An odd count means this column is
            ' the STUCK half of a pair, so one group cell twice as wide is placed over both STUCK
            ' and KUB.
            If header.Rows(1).Cells.Count Mod 2 <> 0 Then
                Dim cellHA As New XRTableCell With {
                    .Font = fontBold
                }
                Dim id_holzart As Integer
                If Integer.TryParse(parts(0), id_holzart) Then
                    ' The group caption is the LANG name of the Holzart whose id is the part
                    ' before the underscore. When no row is found, the caption is left empty.
                    Dim dtHolzart = DALReport.C_Data.Table("SELECT KURZ, LANG FROM T_HOLZART WHERE ID=0" & id_holzart)
                    If dtHolzart.Rows.Count Then
                        CType(cellHA, XRLabel).Text = dtHolzart.Rows(0)("LANG").ToString
                    End If
                    dtHolzart = Nothing
                Else
                    CType(cellHA, XRLabel).Text = parts(0)
                End If
                cellHA.TextAlignment = TextAlignment.MiddleCenter
                cellHA.Borders = BorderSide.Top Or BorderSide.Right Or BorderSide.Bottom
                cellHA.Width = columnWidth * 2
                header.Rows(0).Cells.Add(cellHA)
            End If
        End If

        ' Create data column.
        Dim cellData As New XRTableCell With {
            .HeightF = 5,
            .Font = font
        }
        If isFirstColumnInTable Then
            cellData.TextAlignment = TextAlignment.MiddleCenter
            cellData.Font = fontBold
        Else
            cellData.TextAlignment = TextAlignment.MiddleRight
        End If
        ' The detail cell shows the pivot column of the same name.
        cellData.ExpressionBindings.AddRange({New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[" & dc.Caption & "]")})


        Dim cellSummary As New XRTableCell With {.Font = fontBold}
        If isFirstColumnInTable Then
            CType(cellSummary, XRLabel).Text = "Total"
            cellSummary.TextAlignment = TextAlignment.MiddleCenter
        Else
            cellSummary.TextAlignment = TextAlignment.MiddleRight
            ' The total sums the column within each group, because the summary runs per group.
            cellSummary.ExpressionBindings.AddRange({New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([" & dc.Caption & "])")})

            Dim Sum2 As New XRSummary With {.Running = SummaryRunning.Group}
            CType(cellSummary, XRLabel).Summary = Sum2
        End If

        ' Init cell's width.
        cell.Width = columnWidth
        cellData.Width = columnWidth
        cellSummary.Width = columnWidth

        cell.HeightF = 2
        cellData.HeightF = 2
        cellSummary.HeightF = 2


        ' Only the first column of a table draws a left border, so neighbouring cells do not draw
        ' a doubled line.
        If isFirstColumnInTable Then
            cell.Borders = BorderSide.Left Or BorderSide.Right Or BorderSide.Bottom
            cellData.Borders = BorderSide.Left Or BorderSide.Right Or BorderSide.Bottom
            cellSummary.Borders = BorderSide.Left Or BorderSide.Right Or BorderSide.Bottom

        Else
            cell.Borders = BorderSide.Right Or BorderSide.Bottom
            cellData.Borders = BorderSide.Right Or BorderSide.Bottom
            cellSummary.Borders = BorderSide.Right Or BorderSide.Bottom
        End If

        ' Add cells to table row.
        header.Rows(1).Cells.Add(cell)
        detail.Rows(0).Cells.Add(cellData)
        footer.Rows(0).Cells.Add(cellSummary)
    End Sub

    ''' <summary>
    ''' The tables are passed ByRef so the caller's variables receive the new instances. Each table
    ''' is placed at the given location inside its own band.
    ''' </summary>
    Private Sub InitNewTableInstancesAt(ByVal font As Font, ByRef header As XRTable, ByRef detail As XRTable, ByRef footer As XRTable, ByVal location As PointF)
        header = InitXRTable(font, False)
        ' The detail table uses the report font at size 5. The header and footer tables use the
        ' font passed in.
        detail = InitXRTable(New Font(Me.Font.Name, 5), True)
        footer = InitXRTable(font, True)

        CType(header, XRControl).LocationF = location
        CType(detail, XRControl).LocationF = location
        CType(footer, XRControl).LocationF = location


        ' Add rows to tables.
        Dim headerRow1 As New XRTableRow
        Dim headerRow2 As New XRTableRow

        header.Rows.Add(headerRow1)
        header.Rows.Add(headerRow2)

        Dim detailRow As New XRTableRow
        detail.Rows.Add(detailRow)
        Dim footerRow As New XRTableRow
        footer.Rows.Add(footerRow)

        ' Correct XRTable location in the band's context.
        dbProtokollData.Controls.Add(detail)
        ' The band height is kept small so each detail row is only as tall as its table.
        dbProtokollData.HeightF = 3

        ghProtokollCaption.Controls.Add(header)
        gfProtokollTotal.Controls.Add(footer)


    End Sub

    ''' <summary>
    ''' Creates an empty table with fixed padding at 100 dpi, the given font and a height of 5.
    ''' </summary>
    Private Function InitXRTable(ByVal font As Font, ByVal withStyles As Boolean) As XRTable
        Return New XRTable With {
            .Padding = New PaddingInfo(2, 2, 1, 1, 100.0F),
            .Font = font,
            .Height = 5
        }
    End Function

    ''' <summary>
    ''' Adds up every width in the list.
    ''' </summary>
    Private Function GetTotalWidth(ByVal columnsWidth As List(Of Integer)) As Integer
        Dim totalColumnsWidth As Integer = 0

        For Each columnWidth As Integer In columnsWidth
            totalColumnsWidth += columnWidth
        Next columnWidth

        Return totalColumnsWidth
    End Function

    ''' <summary>
    ''' Measures text widths on a screen Graphics and converts them from pixels to hundredths of an
    ''' inch, rounded and plus one.
    ''' </summary>
    Private Function GetColumnsBestFitWidth(ByVal dataTable As DataTable, ByVal font As Font) As List(Of Integer)
        Dim columnsWidth As New List(Of Integer)()
        Dim width As Single
        Dim widthCaption As Single
        Using g As Graphics = Graphics.FromHdc(IntPtr.Zero)
            ' The first entry is the widest text in column 0 over rows 1 onward.
            For j As Integer = 1 To dataTable.Rows.Count - 1
                widthCaption = g.MeasureString(dataTable.Rows(j)(0).ToString(), font).Width
                width = If(width > widthCaption, width, widthCaption)
            Next j
            columnsWidth.Add(Convert.ToInt32(GraphicsUnitConverter.Convert(width, GraphicsUnit.Pixel, GraphicsUnit.Inch) * 100 + 1))

            ' Value columns from index 3 onward are sized by their column name, with a floor of 50
            ' pixels.
            For i As Integer = 3 To dataTable.Columns.Count - 1
                widthCaption = g.MeasureString(dataTable.Columns(i).ColumnName.ToString(), font).Width
                width = If(50 > widthCaption, 50, widthCaption)
                columnsWidth.Add(Convert.ToInt32(GraphicsUnitConverter.Convert(width, GraphicsUnit.Pixel, GraphicsUnit.Inch) * 100 + 1))
            Next i
        End Using

        Return columnsWidth
    End Function

    ''' <summary>
    ''' Returns count copies of columnWidth. When count is zero or negative the list is empty.
    ''' </summary>
    Private Function DefineColumnsWidth(columnWidth As Integer, count As Integer) As List(Of Integer)
        Dim f As New List(Of Integer)()
        For i As Integer = 0 To count - 1
            f.Add(columnWidth)
        Next
        Return f
    End Function

    ' Keeps only digits and commas of an ID list before it goes into an IN clause.
    Private Shared Function SafeIdList(ids As String) As String
        ' Example: " 12, 15;x" becomes "12,15". The callers write "IN (0" before it, which yields
        ' "IN (012,15)", and an empty list still gives "IN (0)".
        Return New String(ids.Trim.Where(Function(c) (c >= "0"c AndAlso c <= "9"c) OrElse c = ","c).ToArray())
    End Function
End Class
