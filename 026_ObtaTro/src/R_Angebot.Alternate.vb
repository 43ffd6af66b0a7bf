' Builds an offer report whose wood and goods tables are filled at print time from row arrays
' supplied by the caller. The full constructor sets the data connection, optionally loads a layout
' file, fills the report parameters and the summary cells, and stores the row arrays. BeforePrint
' then puts the rows into the tables through InsertTable, which measures the text to get column
' widths and saves each table's width and position. Each table's own BeforePrint handler applies
' those saved widths, so InsertTable must run before the tables print.
Imports System.Drawing
Imports DevExpress.XtraReports.UI
Imports ObtaTro.DALReport
Imports ObtaTro.ReportComm
Public Class R_Angebot
    ''' <summary>
    ''' Set by ShowArticelTable; when False, the goods table stays hidden even if goods rows were
    ''' passed in.
    ''' </summary>
    Private bolArtikel As Boolean = True
    Private ReadOnly Rtyp As Integer
    Private ReadOnly IdAngebotKopf As String
    ''' <summary>
    ''' Column widths for the wood table, set by GetBestColumnWidth in InsertTable and applied by
    ''' index in table_BeforePrint.
    ''' </summary>
    Private columnHabWidth() As Single
    Private columnArtikelWidth() As Single
    ''' <summary>
    ''' Number of trailing columns that keep their measured width while the columns before them are
    ''' scaled to fill the table.
    ''' </summary>
    Private ReadOnly FixColHolz As Integer
    Private ReadOnly FixColWaren As Integer
    ''' <summary>
    ''' Width and position from the layout, saved before AdjustSize and restored when the table
    ''' prints, so the table keeps its layout frame.
    ''' </summary>
    Private tableHolz_Width As Single
    Private tableHolz_Location As PointF
    Private tableArtikel_Width As Single
    Private tableArtikel_Location As PointF
    ''' <summary>
    ''' Index 0 holds the caption row and the remaining entries the detail rows, so a length above 1
    ''' means there is at least one detail row.
    ''' </summary>
    Private xrtrWAREN() As XRTableRow
    Private xrtrHOLZ() As XRTableRow
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        SetConnStr()
        Me.Name = "ANGB_Vorlage"
        ' Empty arrays let BeforePrint check Length without a null test when the parameterless
        ' constructor is used.
        xrtrWAREN = {}
        xrtrHOLZ = {}
    End Sub
    Public Sub New(ByVal pPathReportTemplate As String, ByVal pAngebot_IDs As String, ByRef pXrtrHOLZ() As XRTableRow, ByRef pXrtrWAREN() As XRTableRow, ByVal pRtyp As Integer, ByVal pFixColHolz As Integer, ByVal pFixColWaren As Integer)
        Me.New()

        IdAngebotKopf = pAngebot_IDs
        Rtyp = pRtyp
        If pPathReportTemplate <> "" Then
            If System.IO.File.Exists(pPathReportTemplate) Then
                ' The loaded layout brings its own data source, so the connection string is
                ' applied again after loading.
                Me.LoadLayout(pPathReportTemplate)
                SetConnStr()
            End If
        End If
        SetReportCaption()
        SetParameters(IdAngebotKopf)
        ' The row arrays are only stored here; they are read in BeforePrint.
        xrtrHOLZ = pXrtrHOLZ
        xrtrWAREN = pXrtrWAREN
        FixColHolz = pFixColHolz
        FixColWaren = pFixColWaren
    End Sub
    Private Sub SetReportCaption()
        Select Case Rtyp
            Case 1
                xrlTyp.Text = "(Probedruck)"
            Case Else
                xrlTyp.Text = ""
        End Select
    End Sub
    Private Sub SetConnStr()
        ' Gives the report's SQL data source a custom connection string taken from the shared
        ' report settings.
        Dim sqlConnHelpParam As New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        TryCast(Me.DataSource, DevExpress.DataAccess.Sql.SqlDataSource).ConnectionParameters = sqlConnHelpParam
    End Sub
    ''' <summary>
    ''' Runs when the data source connects and writes the shared connection string into
    ''' custom-string parameters, covering parameters that were set elsewhere.
    ''' </summary>
    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim dataConnectionParameters As DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase = e.ConnectionParameters
        If TypeOf dataConnectionParameters Is DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters Then
            CType(dataConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub
    Private Sub SetParameters(IDs As String)
        pID_KOPF.Value = IDs
        pID_ACL.Value = C_RepSharedData.ID_ACL
        pID_USERS.Value = C_RepSharedData.ID_USER

        ' Reads the address IDs of the five ACL levels linked to the offer header's ACL entry.
        ' Prefixing "0" to the integer keeps the SQL numeric, so ID 42 becomes "042".
        Dim dt As DataTable = C_Data.Table("SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR" &
                                            "   FROM ACL " &
                                            "LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " &
                                            "LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
                                            "LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " &
                                            "LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
                                            "LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " &
                                            "LEFT JOIN ANGEBOT_KOPF ON ANGEBOT_KOPF.ID_ACL =ACL.ID " &
                                            " WHERE ANGEBOT_KOPF.ID = 0" & CInt(IDs))
        ' Walks the columns from last (ACL0) to first (ACL4) and takes the first non-empty
        ' address, so the lowest level that has an address wins. The query must return a row,
        ' because row 0 is read directly.
        For i As Integer = dt.Columns.Count - 1 To 0 Step -1
            If dt.Rows(0)(i).ToString <> "" Then
                pID_AdrMandant.Value = "0" & dt.Rows(0)(i).ToString
                Exit For
            End If
        Next
        dt = C_Data.Table("SELECT ANGEBOT_KOPF.ID_ADR_KU FROM ANGEBOT_KOPF WHERE ANGEBOT_KOPF.ID =0" & CInt(IDs))
        ' The "0" prefix turns an empty or null customer address into "0" rather than an empty
        ' parameter.
        If dt.Rows.Count > 0 Then pID_AdrKunde.Value = "0" & dt.Rows(0)("ID_ADR_KU").ToString
        dt = Nothing
        pID_KleineKunde.Value = "0"
        ' The Integer-typed summary functions receive the string ID after conversion to a number.
        cellSumArtikelVal.Text = SumArticel(IDs)
        bolArtikel = ShowArticelTable(IDs)
        ' SET Holz SUMMEN
        cellSumPriceVal.Text = SumHolzPrice(IDs)
        cellSumMengenVal.Text = SumHolzMengen(IDs)
        ' Passing cell Text properties ByRef lets the routine write piece and volume totals
        ' straight into the two cells.
        SumHolzStuck_Kub(cellSumStuckVal.Text, cellSumKubVal.Text, IDs)
        Datasource_ZusText(IDs)
    End Sub
    Private Sub Datasource_ZusText(IdKopf As String)

        ' One-row helper table carrying the two rendered additional texts, keyed by the offer
        ' header ID.
        Dim dtHelp As New DataTable("ZUSTEXT_DATEN")
        dtHelp.Columns.Add(New DataColumn("ID_KOPF", GetType(Integer)))
        dtHelp.Columns.Add(New DataColumn("ZUS_TEXT_1", GetType(String)))
        dtHelp.Columns.Add(New DataColumn("ZUS_TEXT_2", GetType(String)))
        Dim dataRow As DataRow = dtHelp.NewRow()
        dataRow("ID_KOPF") = IdKopf
        Dim rtfData As Byte() = C_Data.VarBinaryValue("SELECT ANGEBOT_KOPF.ZUS_TEXT_RTF1 AS ZUSTEXT_RTF " &
                                                           " FROM ANGEBOT_KOPF " &
                                                           " WHERE ANGEBOT_KOPF.ID=0" & CInt(IdKopf))
        Dim zustext As String = ""
        ' When the column is null the text stays empty and the rich-text control keeps its layout
        ' content.
        If Not rtfData Is Nothing Then
            ' The raw RTF bytes are turned into RTF text for this offer by the helper before
            ' display.
            zustext = C_ReportHelper.FillZustexfRTF(IdKopf, rtfData)
            xrrtZustext1.Rtf = zustext
        End If
        dataRow("ZUS_TEXT_1") = zustext
        rtfData = C_Data.VarBinaryValue("SELECT ANGEBOT_KOPF.ZUS_TEXT_RTF2 AS ZUSTEXT_RTF " &
                                                           " FROM ANGEBOT_KOPF " &
                                                           " WHERE ANGEBOT_KOPF.ID=0" & CInt(IdKopf))
        Dim zustext2 As String = ""
        If Not rtfData Is Nothing Then
            zustext2 = C_ReportHelper.FillZustexfRTF(IdKopf, rtfData)
            xrrtZustext2.Rtf = zustext2
        End If
        dataRow("ZUS_TEXT_2") = zustext2
        dtHelp.Rows.Add(dataRow)
        ' Links the helper table to the main query, with its ID matched to ID_KOPF, so report
        ' bindings can reach ZUSTEXT_DATEN.
        C_ReportHelper.AddDatatableToReport(sdsReport, dtHelp, "ZUSTEXT_DATEN",
                                            "wfp_REP_ANGEBOT_KOPF_SEL", "ID", "ID_KOPF")
    End Sub

    Private Sub XtraReport1_BeforePrint(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.BeforePrint

        ' Band heights are set to zero so the bands take their height from the inserted rows.
        dbHolz.HeightF = 0.0!
        dbArtikel.HeightF = 0.0!
        If xrtrHOLZ.Length > 1 Then
            Dim tblCaption As XRTable = DirectCast(ghHolz.Controls("XrTableHolzCaption"), XRTable)
            Dim tblMain As XRTable = DirectCast(dbHolz.Controls("XrTableHolz"), XRTable)
            InsertTable(tblCaption, tblMain, xrtrHOLZ, FixColHolz)
            drbHolz.Visible = True
        Else
            drbHolz.Visible = False
        End If

        ' The goods table needs both detail rows and at least one goods record in the database
        ' (bolArtikel).
        If xrtrWAREN.Length > 1 And bolArtikel Then
            Dim tblCaption As XRTable = DirectCast(ghArtikel.Controls("XrTableWarenCaption"), XRTable)
            Dim tblMain As XRTable = DirectCast(dbArtikel.Controls("XrTableWaren"), XRTable)
            InsertTable(tblCaption, tblMain, xrtrWAREN, FixColWaren)
            drbArtikel.Visible = True
        Else
            drbArtikel.Visible = False
        End If
        ' Called again because the layout may have been loaded after the caption was first set.
        SetReportCaption()
    End Sub

    Private Sub InsertTable(ByRef tblCaption As XRTable, ByRef tblMain As XRTable, ByRef xrtr() As XRTableRow, ByVal FixCols As Integer)
        ' Row heights from the layout are read before the rows are cleared, then applied to each
        ' inserted row.
        Dim Rowheigth As Integer = tblMain.Rows(0).HeightF
        If tblCaption IsNot Nothing Then

            Dim HeadRowHeigth As Integer = tblCaption.Rows(0).HeightF
            tblCaption.Rows.Clear()
            tblCaption.BeginInit()
            ' Each row's font is rebuilt from the table's font name and size; the row keeps only
            ' its bold setting.
            xrtr(0).Font = New Font(tblCaption.Font.Name, tblCaption.Font.Size, If(xrtr(0).Font.Bold = True, FontStyle.Bold, FontStyle.Regular))
            tblCaption.Rows.Add(xrtr(0))
            tblCaption.Rows(0).HeightF = HeadRowHeigth
        End If
        tblMain.Rows.Clear()
        tblMain.BeginInit()


        ' Array entry i becomes table row i-1, because entry 0 went to the caption table.
        For i As Integer = 1 To xrtr.Length - 1
            xrtr(i).Font = New Font(tblMain.Font.Name, tblMain.Font.Size, If(xrtr(i).Font.Bold = True, FontStyle.Bold, FontStyle.Regular))
            tblMain.Rows.Add(xrtr(i))
            tblMain.Rows(i - 1).HeightF = Rowheigth
        Next
        Dim gr As Graphics = Graphics.FromHwnd(IntPtr.Zero)
        If ReportUnit = DevExpress.XtraReports.UI.ReportUnit.TenthsOfAMillimeter Then
            gr.PageUnit = GraphicsUnit.Inch
        Else
            gr.PageUnit = GraphicsUnit.Millimeter
        End If
        gr.Dispose()
        ' Width and location are saved before AdjustSize changes them; GetBestColumnWidth reads
        ' the saved width as the target table width.
        Select Case tblMain.Name
            Case "XrTableHolzCaption", "XrTableHolz"
                tableHolz_Width = tblMain.WidthF
                tableHolz_Location = tblMain.LocationF
                columnHabWidth = GetBestColumnWidth(tblMain, tblCaption, xrtr, FixCols)
            Case "XrTableWarenCaption", "XrTableWaren"
                tableArtikel_Width = tblMain.WidthF
                tableArtikel_Location = tblMain.LocationF
                columnArtikelWidth = GetBestColumnWidth(tblMain, tblCaption, xrtr, FixCols)
        End Select

        If tblCaption IsNot Nothing Then
            ' Attaching the handler here means the computed widths are applied again each time the
            ' table prints.
            AddHandler tblCaption.BeforePrint, AddressOf table_BeforePrint
            tblCaption.AdjustSize()
            tblCaption.EndInit()
        End If

        AddHandler tblMain.BeforePrint, AddressOf table_BeforePrint
        tblMain.AdjustSize()
        tblMain.EndInit()

    End Sub
    Private Sub table_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            Dim tbl As XRTable = DirectCast(sender, XRTable)
            ' The width is first set to the printable page width, minus one unit, and then
            ' replaced by the saved width for the known tables.
            tbl.WidthF = PageWidth - Margins.Left - Margins.Right - 1.0!
            tbl.CanShrink = True

            Select Case tbl.Name
                Case "XrTableWaren", "XrTableWarenCaption"
                    If tbl.Name = "XrTableWaren" Then dbArtikel.HeightF = 0.0!
                    tbl.WidthF = tableArtikel_Width
                    tbl.LocationF = tableArtikel_Location
                Case "XrTableHolzCaption", "XrTableHolz"
                    If tbl.Name = "XrTableHolz" Then dbHolz.HeightF = 0.0!
                    tbl.WidthF = tableHolz_Width
                    tbl.LocationF = tableHolz_Location
            End Select
            tbl.BeginInit()
            Select Case tbl.Name
                Case "XrTableHolzCaption", "XrTableHolz"
                    For Each xrtr As XRTableRow In tbl.Rows
                        Try
                            ' Single-cell wood rows are skipped, and widths are assigned by cell
                            ' index from the computed array. An exception in one row leaves that
                            ' row as it is and moves on to the next.
                            If xrtr.Cells.Count = 1 Then Continue For
                            For i As Integer = 0 To xrtr.Cells.Count - 1
                                xrtr.Cells(i).WidthF = columnHabWidth(i)
                            Next
                        Catch ex As Exception

                        End Try
                    Next
                Case "XrTableWarenCaption", "XrTableWaren"

                    For Each xrtr As XRTableRow In tbl.Rows
                        Try
                            ' Description rows, tagged IST_WAREN_BESCHREIBUNG, are left out here
                            ' and sized separately by SetWidth_Artikelbeschreibung.
                            If xrtr.Tag Is Nothing OrElse xrtr.Tag.ToString() <> "IST_WAREN_BESCHREIBUNG" Then
                                For i As Integer = 0 To xrtr.Cells.Count - 1
                                    xrtr.Cells(i).WidthF = columnArtikelWidth(i)
                                Next
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                    If tbl.Name = "XrTableWaren" Then
                        SetWidth_Artikelbeschreibung(tbl)
                    End If
            End Select
            tbl.EndInit()
        Catch ex As System.Exception
        End Try
    End Sub
    Private Sub SetWidth_Artikelbeschreibung(ByVal tblMain As DevExpress.XtraReports.UI.XRTable)

        Dim totalWidth As Single = 0.0
        If tblMain.Rows.Count > 0 Then
            ' Adds up the widths of the last FixColWaren cells of the first row. With FixColWaren
            ' 0 the loop does not run and the total stays 0.
            For i As Integer = tblMain.Rows(0).Cells.Count - 1 To tblMain.Rows(0).Cells.Count - FixColWaren Step -1
                totalWidth += tblMain.Rows(0).Cells(i).WidthF
            Next
        End If
        For Each xrtr As XRTableRow In tblMain.Rows
            If Not xrtr.Tag Is Nothing AndAlso xrtr.Tag.ToString = "IST_WAREN_BESCHREIBUNG" Then
                If totalWidth > 0 Then
                    ' The description cell spans the scaled columns. With a table width of 1000
                    ' and fixed cells of 150 and 100, the cell becomes 750.
                    xrtr.Cells(0).WidthF = tblMain.WidthF - totalWidth
                Else
                    xrtr.Cells(0).WidthF = tblMain.WidthF
                End If

            End If
        Next
    End Sub
    Private Function GetBestColumnWidth(ByVal tblMain As XRTable, ByVal tblCaption As XRTable, ByVal xrtr() As XRTableRow, ByVal FixCols As Integer) As Single()
        'Which column is the longest, and how many?
        Dim widths(tblMain.Rows.Cast(Of XRTableRow).Where(Function(s) s.Tag Is Nothing OrElse s.Tag.ToString <> "IST_WAREN_BESCHREIBUNG").Max(Function(s) s.Cells.Count) - 1) As Single
        Dim rate As Integer
        Dim gr As Graphics = Graphics.FromHwnd(IntPtr.Zero)
        ' MeasureString returns inches or millimetres, and rate turns that into hundredths of an
        ' inch (×100) or tenths of a millimetre (×10).
        If ReportUnit = DevExpress.XtraReports.UI.ReportUnit.HundredthsOfAnInch Then
            gr.PageUnit = GraphicsUnit.Inch
            rate = 100
        Else
            gr.PageUnit = GraphicsUnit.Millimeter
            rate = 10
        End If
        Dim max As Single
        ' optimum width by contents
        If Not tblCaption Is Nothing Then
            For j As Integer = 0 To tblCaption.Rows(0).Cells.Count - 1
                Dim cell As XRTableCell = tblCaption.Rows(0).Cells(j)
                Dim caption_font As New Font(tblCaption.Font.Name, tblCaption.Font.Size, If(xrtr(0).Font.Bold = True, FontStyle.Bold, FontStyle.Regular))
                Dim sze As SizeF = gr.MeasureString(cell.Text, caption_font)
                caption_font.Dispose()
                ' Measured text width plus the table's left and right padding; the largest value
                ' so far is kept for each column.
                max = sze.Width * rate + tblCaption.Padding.Left + tblCaption.Padding.Right
                If max > 0 Then
                    If widths(j) = 0 OrElse max > widths(j) Then widths(j) = max
                End If
                cell = Nothing
            Next
        End If
        For i As Integer = 0 To tblMain.Rows.Count - 1

            If tblMain.Rows(i).Cells.Count = 1 Then Continue For
            If tblMain.Rows(i).Tag Is Nothing OrElse tblMain.Rows(i).Tag.ToString <> "IST_WAREN_BESCHREIBUNG" Then
                For j As Integer = 0 To tblMain.Rows(i).Cells.Count - 1
                    Dim cell As XRTableCell = tblMain.Rows(i).Cells(j)
                    ' Table row i came from array entry i+1, so the boldness is taken from that
                    ' entry.
                    Dim detail_font As New Font(tblMain.Font.Name, tblMain.Font.Size, If(xrtr(i + 1).Font.Bold = True, FontStyle.Bold, FontStyle.Regular))
                    Dim sze As SizeF = gr.MeasureString(cell.Text, detail_font)
                    detail_font.Dispose()
                    max = sze.Width * rate + tblMain.Padding.Left + tblMain.Padding.Right
                    If max > 0 Then
                        If widths(j) = 0 OrElse max > widths(j) Then widths(j) = max
                    End If
                    cell = Nothing
                Next
            End If
        Next
        gr.Dispose()
        ' The layout is always based upon 100% width

        Dim width As Single = 0.0
        ' Sums the measured widths of the last FixCols columns, which are not scaled.
        For j As Integer = 0 To FixCols - 1
            width += widths(widths.Length - 1 - j)
        Next
        Dim mywidth As Single = 0.0
        For j As Integer = 0 To widths.Length - 1 - FixCols
            mywidth += widths(j)
        Next
        Dim tableWidthReal As Single = -1
        Select Case tblMain.Name
            Case "XrTableHolzCaption", "XrTableHolz"
                tableWidthReal = tableHolz_Width
            Case "XrTableWarenCaption", "XrTableWaren"
                tableWidthReal = tableArtikel_Width
            Case Else
                tableWidthReal = tblMain.WidthF
        End Select
        ' Scales the other columns so that all columns together fill the saved table width. With
        ' measured widths 200, 300, 100 and 150, FixCols 1 and a table width of 1000, the factor
        ' is (1000-150)/600, which gives about 283.3, 425 and 141.7, plus the fixed 150.
        For j As Integer = 0 To widths.Length - 1 - FixCols
            widths(j) = widths(j) * (tableWidthReal - width) / mywidth
        Next

        Return widths

    End Function
    Private Function SumArticel(ByVal ID As Integer) As String
        Dim output As String = ""
        ' Returns the stored net goods price formatted as #,##0.00, or an empty string when the
        ' header is not found.
        Dim dt As DataTable = C_Data.Table("SELECT ANGEBOT_KOPF.NETTOPREIS_WAREN FROM ANGEBOT_KOPF WHERE ID = " & ID)
        If dt.Rows.Count > 0 Then
            output = c_format.to_string(dt.Rows(0)(0), "#,##0.00")
        End If
        dt = Nothing
        Return output
    End Function

    Private Function ShowArticelTable(ByVal ID As Integer) As Boolean
        Dim output As Boolean = True

        Dim dt As DataTable = C_Data.Table("SELECT COUNT(ID) FROM ANGEBOT_WAREN WHERE ID_ANGEBOT_KOPF =0" & ID)
        ' COUNT always returns one row, and the "0" prefix keeps an empty value numeric, so "5"
        ' becomes "05", which is 5.
        If CInt("0" & dt.Rows(0)(0).ToString) = 0 Then output = False
        dt = Nothing

        Return output
    End Function

    Private Function SumHolzMengen(ByVal ID As Integer) As String
        Dim outPut As String
        ' Adds up the wood quantities per unit of measure and leaves out rows with a nonzero
        ' SUBTOTAL.
        Dim dt As DataTable = C_Data.Table("SELECT SUM(ANGEBOT_HOLZ.MENGE) AS MENGE, T_ME.KURZ " &
                                            " FROM ANGEBOT_HOLZ " &
                                            " LEFT JOIN T_ME ON T_ME.ID = ANGEBOT_HOLZ.ID_T_ME " &
                                            " WHERE ID_ANGEBOT_KOPF = 0" & ID &
                                            " and SUBTOTAL =0 " &
                                            " GROUP BY T_ME.KURZ ")

        outPut = ""
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Joins the unit totals with ", ", so totals of 12.5 in unit A and 4 in unit B give
            ' "12.50 A, 4.00 B".
            outPut += If(outPut = "", "", ", ") & c_format.to_string(dt.Rows(i)("MENGE"), "#,##0.00") & " " & dt.Rows(i)("KURZ").ToString
        Next

        Return outPut
    End Function

    Private Function SumHolzPrice(ByVal ID As Integer) As String
        Dim output As String = ""
        Dim dt As DataTable = C_Data.Table("SELECT ANGEBOT_KOPF.NETTOPREIS_HOLZ FROM ANGEBOT_KOPF WHERE ID = " & ID)
        If dt.Rows.Count > 0 Then
            output = c_format.to_string(dt.Rows(0)(0), "#,##0.00")
        End If
        Return output
    End Function

    Private Sub SumHolzStuck_Kub(ByRef STK As String, ByRef Kub As String, ByVal ID As Integer)
        STK = ""
        Kub = ""
        ' Adds up pieces and volume of the HAB records linked to this offer.
        Dim dt As DataTable = C_Data.Table("SELECT SUM(STK) AS STUCK, SUM(KUBATUR) AS KUB " &
                                           " FROM HAB " &
                                           " LEFT JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_HAB = HAB.ID " &
                                           " WHERE ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF = 0" & ID)
        If dt.Rows.Count > 0 Then

            ' When nothing matches, the sums are null and ToString gives empty strings.
            STK = dt.Rows(0)("STUCK").ToString
            Kub = dt.Rows(0)("KUB").ToString


        End If
    End Sub

End Class
