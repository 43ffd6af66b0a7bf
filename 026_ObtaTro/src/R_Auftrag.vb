' Builds a DevExpress report whose item table is filled at print time from table rows the caller
' supplies. The constructor can load a saved layout and points the SQL data source at the shared
' connection string. It then fills the report parameters, the client address, the net sum and a
' one-row table of two RTF additional texts before creating the document. On BeforePrint the
' supplied rows are moved into the caption and body tables, and column widths are measured from
' the cell text and scaled to the table width. A per-table BeforePrint handler then reapplies the
' stored widths, table width and location each time a table prints.
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports DevExpress.XtraReports.UI
Imports System.Drawing
Imports DevExpress.Utils

Partial Public Class R_Auftrag
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private ReadOnly strRepType As String                 'Nur für Neuaufbau
    Private ReadOnly IdKopf As Integer                    'Nur für Neuaufbau

    ''' <summary>
    ''' Index 0 is the caption row and indexes 1 and up are body rows. InsertTable moves these same
    ''' row objects into the tables, so body row y is xrtr(y + 1).
    ''' </summary>
    Private xrtrWAREN As DevExpress.XtraReports.UI.XRTableRow()
    ''' <summary>
    ''' Number of rightmost columns that keep their measured width in GetBestColumnWidth. All
    ''' columns to their left share the remaining table width.
    ''' </summary>
    Private FixColWaren As Integer

    Private tableArtikel_Width As Single                            'Globale Werte für die Breite und Location des Tabelle
    Private tableArtikel_Location As PointF

    Private columnArtikelWidth() As Single     'Globale Werte für die Breiten der Spalten, nachdem die Tabellen mit dem richtigen Font eingesetzt wurden

    ''' <summary>
    ''' Never assigned after initialisation, so in BeforePrint only the row count decides whether
    ''' the item band is shown.
    ''' </summary>
    Private ReadOnly bolArtikel As Boolean = True

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Starts with Length 0, so BeforePrint hides the item band unless rows are supplied later.
        ReDim xrtrWAREN(-1)

        ' SetConnStr casts DataSource to SqlDataSource, so it needs the components that
        ' InitializeComponent creates.
        SetConnStr()

        Me.Name = "AUFTRAG_Vorlage"
    End Sub
    ''' <summary>
    ''' The row array is kept by reference, not copied, so the caller's row objects become children
    ''' of the report tables when printing.
    ''' </summary>
    Public Sub New(ByVal pPathReportTemplate As String,
                   ByVal pId As String,
                   ByVal pRepType As String,
                   ByRef pXrtrWAREN() As XRTableRow,
                   ByVal pFixColWaren As Integer)
        Me.New()
        strRepType = pRepType
        ' The string id is converted implicitly to the Integer field, so non-numeric text fails
        ' here.
        IdKopf = pId

        xrtrWAREN = pXrtrWAREN
        FixColWaren = pFixColWaren

        ' An empty or missing path keeps the layout built by InitializeComponent.
        If pPathReportTemplate <> "" Then
            If IO.File.Exists(pPathReportTemplate) Then
                Me.LoadLayout(pPathReportTemplate)
                ' LoadLayout brings in the data source stored in the file, so the connection
                ' string has to be set again afterwards.
                SetConnStr()
            End If
        End If
        ' Parameters and labels must be filled before CreateDocument, which runs the queries and
        ' raises BeforePrint.
        SetParameters(IdKopf, strRepType)
        Me.CreateDocument()
    End Sub

    Private Sub SetConnStr()

        Dim test As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        TryCast(MyBase.DataSource, DevExpress.DataAccess.Sql.SqlDataSource).ConnectionParameters = test

    End Sub

    ''' <summary>
    ''' Whenever the data source connects with custom string parameters, the stored string is
    ''' replaced by the shared one. Other parameter types are left as they are.
    ''' </summary>
    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim DataConnectionParameters As DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase = e.ConnectionParameters
        If TypeOf DataConnectionParameters Is DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters Then
            CType(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub

    Private Sub SetParameters(ByVal pId As String, ByVal pRepType As String)

        pID_KOPF.Value = pId
        pID_ACL.Value = C_RepSharedData.ID_ACL
        pID_USERS.Value = C_RepSharedData.ID_USER
        Me.pRepType.Value = pRepType

        ' The "0" put in front of pId keeps the WHERE clause valid for an empty id, which then
        ' reads ID = 0.
        Dim tblAdrAnschrift As DataTable

        '***********************************************************
        '***********************************************************

        'Adresse Anschrift 

        tblAdrAnschrift = DALReport.C_Data.Table("SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR  " &
                                                 " FROM ACL " &
                                                 "LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " &
                                                 " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
                                                 " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " &
                                                 " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
                                                 " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " &
                                                 " LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID_ACL =ACL.ID " &
                                                 " WHERE AUFTRAG_KOPF.ID = 0" & pId)
        ' The query returns the columns in order ACL4 to ACL0, so walking down from the last index
        ' tries ACL0 first and falls back through ACL1 to ACL4. For example, if ACL0 is empty and
        ' ACL1 is 15, pID_AdrMandant becomes "015".
        For i As Integer = tblAdrAnschrift.Columns.Count - 1 To 0 Step -1
            If tblAdrAnschrift.Rows(0).Item(i).ToString <> "" Then
                pID_AdrMandant.Value = "0" & tblAdrAnschrift.Rows(0).Item(i).ToString
                Exit For
            End If
        Next
        tblAdrAnschrift = Nothing

        ' Quotes in the type are doubled for the SQL literal. The first row's NETTOPREIS becomes
        ' the sum text, so 1234.5 shows as "1,234.50".
        Dim TableSumArtikel As DataTable = DALReport.C_Data.Table("SELECT AUFTRAG_KOPF_WAREN.NETTOPREIS " &
                                              " FROM AUFTRAG_KOPF_WAREN " &
                                              " WHERE AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF=0" & IdKopf & " AND TYP = '" & Replace(strRepType, "'", "''") & "'")
        ' With no matching row the label keeps the text from the layout.
        If TableSumArtikel.Rows.Count > 0 Then
            xrlSumArtikelValue.Text = ReportComm.c_format.to_string(TableSumArtikel.Rows(0)(0), "#,##0.00")
        End If

        TableSumArtikel = Nothing


        Datasource_ZusText(pId)

    End Sub

    ''' <summary>
    ''' Replaces the row array and fixed-column count that BeforePrint reads. It only has an effect
    ''' if it runs before printing.
    ''' </summary>
    Private Sub FillTables(ByRef _xrtrWAREN() As XRTableRow,
                           ByVal _FixColWaren As Integer)

        xrtrWAREN = _xrtrWAREN
        FixColWaren = _FixColWaren
    End Sub

    ''' <summary>
    ''' Builds a one-row table holding both additional texts for this head id. A text whose blob is
    ''' Nothing leaves its rich-text control as laid out and stores "" in the row.
    ''' </summary>
    Private Sub Datasource_ZusText(ByVal pIdKopf As String)

        Dim TableZusext As New DataTable("ZUSTEXT_DATEN")
        TableZusext.Columns.Add(New DataColumn("ID_KOPF", GetType(Integer)))
        TableZusext.Columns.Add(New DataColumn("ZUS_TEXT_1", GetType(String)))
        TableZusext.Columns.Add(New DataColumn("ZUS_TEXT_2", GetType(String)))

        Dim rowZustext As DataRow
        rowZustext = TableZusext.NewRow

        rowZustext("ID_KOPF") = pIdKopf

        Dim bytZS1() As Byte = DALReport.C_Data.VarBinaryValue("SELECT AUFTRAG_KOPF_WAREN.ZUS_TEXT_RTF1 AS ZUSTEXT_RTF " &
                                                   " FROM AUFTRAG_KOPF_WAREN " &
                                                   " WHERE AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF=0" & IdKopf & " AND TYP = '" & Replace(strRepType, "'", "''") & "'")


        Dim strZS1 As String = ""
        If Not bytZS1 Is Nothing Then
            ' The RTF produced by FillZustexfRTF goes both into the control and into the table
            ' row.
            strZS1 = ReportComm.C_ReportHelper.FillZustexfRTF(pIdKopf, bytZS1)
            xrrtZustext1.Rtf = strZS1
        End If
        rowZustext("ZUS_TEXT_1") = strZS1


        Dim bytZS2() As Byte = DALReport.C_Data.VarBinaryValue("SELECT AUFTRAG_KOPF_WAREN.ZUS_TEXT_RTF2 AS ZUSTEXT_RTF " &
                                                   " FROM AUFTRAG_KOPF_WAREN " &
                                                   " WHERE AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF=0" & IdKopf & " AND TYP = '" & Replace(strRepType, "'", "''") & "'")
        Dim strZS2 As String = ""
        If Not bytZS2 Is Nothing Then
            strZS2 = ReportComm.C_ReportHelper.FillZustexfRTF(pIdKopf, bytZS2)
            xrrtZustext2.Rtf = strZS2
        End If
        rowZustext("ZUS_TEXT_2") = strZS2

        TableZusext.Rows.Add(rowZustext)

        ' Passes the table with the query name wfp_REP_AUFTRAG_KOPF_SEL and the column pair ID /
        ' ID_KOPF. ID_KOPF holds the head id set above.
        ReportComm.C_ReportHelper.AddDatatableToReport(sdsReport,
                                                       TableZusext,
                                                       "ZUSTEXT_DATEN",
                                                       "wfp_REP_AUFTRAG_KOPF_SEL",
                                                       "ID",
                                                       "ID_KOPF")


    End Sub

    Private Sub R_Auftrag_BeforePrint(sender As Object, e As CancelEventArgs) Handles MyBase.BeforePrint

        dbArtikel.HeightF = 0

        ' Length > 1 requires the caption row plus at least one body row.
        If (xrtrWAREN.Length > 1) And (bolArtikel = True) Then

            ' The tables are found by control name, so these names must match the layout.
            Dim xrTableCaption As XRTable = ghArtikel.Controls.Item("XrTableWarenCaption")
            Dim xrTableMain As XRTable = dbArtikel.Controls.Item("XrTableWaren")

            InsertTable(xrTableCaption, xrTableMain, xrtrWAREN, FixColWaren)
            drbArtikel.Visible = True
        Else
            drbArtikel.Visible = False
        End If
    End Sub

    Private Sub InsertTable(ByRef tblCaption As XRTable,
                            ByRef tblMain As XRTable,
                            ByRef xrtr() As XRTableRow,
                            ByVal FixCols As Integer)

        ' Layout row heights are saved before the rows are cleared and later applied to each
        ' inserted row. Storing them in an Integer rounds them to whole units.
        Dim intHeight As Integer = tblMain.Rows(0).HeightF
        Dim intHeightCaption As Integer
        Dim ctl As System.Drawing.Graphics

        Dim i As Integer

        'Tabelle wird leer gemacht, und die Überschriftenzeilen werden eingelesen
        '-------------------------------------------------------------------------

        If Not tblCaption Is Nothing Then
            intHeightCaption = tblCaption.Rows(0).HeightF
            tblCaption.Rows.Clear()
            tblCaption.BeginInit()
            ' Takes the caption table's font family and size, keeping only the row's bold flag.
            xrtr(0).Font = New System.Drawing.Font(tblCaption.Font.Name, tblCaption.Font.Size, If(xrtr(0).Font.Bold, FontStyle.Bold, FontStyle.Regular))

            tblCaption.Rows.Add(xrtr(0))


            tblCaption.Rows(0).HeightF = intHeightCaption

        End If

        tblMain.Rows.Clear()
        tblMain.BeginInit()

        ' Body array entry i lands at table index i - 1, since entry 0 went to the caption.
        For i = 1 To xrtr.Length - 1

            xrtr(i).Font = New System.Drawing.Font(tblMain.Font.Name, tblMain.Font.Size, If(xrtr(i).Font.Bold, FontStyle.Bold, FontStyle.Regular))

            Dim xrtrr As XRTableRow = xrtr(i)
            tblMain.Rows.Add(xrtrr)

            tblMain.Rows(i - 1).HeightF = intHeight

        Next i

        ctl = System.Drawing.Graphics.FromHwnd(IntPtr.Zero)
        If ReportUnit = ReportUnit.TenthsOfAMillimeter Then
            ctl.PageUnit = System.Drawing.GraphicsUnit.Inch
        Else
            ctl.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        End If
        ctl.Dispose()

        'Die reine Breite des Tabellenrahmens wird ermittelt, in Abhängigkeit mit Padding und Borderstärke

        Select Case tblMain.Name
            ' Only these two names store the width, location and column widths that
            ' table_BeforePrint reads back.
            Case "XrTableWarenCaption", "XrTableWaren"
                tableArtikel_Width = tblMain.WidthF
                tableArtikel_Location = tblMain.LocationF
                columnArtikelWidth = GetBestColumnWidth(tblMain, tblCaption, xrtr, FixCols)
        End Select

        If Not tblCaption Is Nothing Then
            AddHandler tblCaption.BeforePrint, AddressOf table_BeforePrint
            tblCaption.AdjustSize()

            tblCaption.EndInit()
        End If

        AddHandler tblMain.BeforePrint, AddressOf table_BeforePrint
        ' AdjustSize runs while the table is still inside BeginInit/EndInit.
        tblMain.AdjustSize()
        tblMain.EndInit()

    End Sub

    ''' <summary>
    ''' Returns one width per body column in report units. The last FixCols columns keep their
    ''' measured width, and the others are stretched to fill the rest of the table width.
    ''' </summary>
    Private Function GetBestColumnWidth(ByVal tblMain As XRTable,
                                        ByVal tblCaption As XRTable,
                                        ByVal xrtr() As XRTableRow,
                                        ByVal FixCols As Integer) As Single()

        ' Array length is the largest cell count of any body row.
        Dim rowColumnWidth(tblMain.Rows.Cast(Of Object).Select(Function(s) CType(s, XRTableRow)).Select(Function(s) s.Cells.Count).Max() - 1) As Single
        Dim intColumnHeight As Integer
        Dim ctl As System.Drawing.Graphics

        ctl = System.Drawing.Graphics.FromHwnd(IntPtr.Zero)
        ' Text is measured in inches or millimetres and scaled to report units: ×100 for
        ' hundredths of an inch, ×10 for tenths of a millimetre. For example, text 1.25 in wide
        ' with padding 2 + 2 gives 129.
        If ReportUnit <> ReportUnit.TenthsOfAMillimeter Then
            ctl.PageUnit = System.Drawing.GraphicsUnit.Inch
            intColumnHeight = 100
        Else
            ctl.PageUnit = System.Drawing.GraphicsUnit.Millimeter
            intColumnHeight = 10
        End If

        'Maximale MainSpalten Breiten
        '----------------------------------------------------------------------------------------
        Dim backFontCaption As Font
        Dim backFontMain As Font
        Dim backColumnWidth As Single

        If Not tblCaption Is Nothing Then
            For i As Integer = 0 To tblCaption.Rows(0).Cells.Count - 1
                With tblCaption.Rows(0).Cells(i)
                    backFontCaption = New System.Drawing.Font(tblCaption.Font.Name, tblCaption.Font.Size, If(xrtr(0).Font.Bold, FontStyle.Bold, FontStyle.Regular))
                    backColumnWidth = ctl.MeasureString(.Text, backFontCaption).Width * intColumnHeight + tblCaption.Padding.Left + tblCaption.Padding.Right
                    backFontCaption.Dispose()

                    ' Zero widths are ignored. Each column keeps the largest width seen across the
                    ' caption and body rows.
                    If backColumnWidth > 0 Then
                        If rowColumnWidth(i) = 0 OrElse backColumnWidth > rowColumnWidth(i) Then
                            rowColumnWidth(i) = backColumnWidth
                        End If
                    End If
                End With
            Next
        End If
        For y As Integer = 0 To tblMain.Rows.Count - 1
            ' Single-cell rows are skipped, so a row with one long text does not widen the first
            ' column.
            If tblMain.Rows(y).Cells.Count <> 1 Then
                For x As Integer = 0 To tblMain.Rows(y).Cells.Count - 1
                    With tblMain.Rows(y).Cells(x)
                        ' The bold flag comes from xrtr(y + 1), the array entry that became body
                        ' row y.
                        backFontMain = New System.Drawing.Font(tblMain.Font.Name, tblMain.Font.Size, If(xrtr(y + 1).Font.Bold, FontStyle.Bold, FontStyle.Regular))
                        backColumnWidth = ctl.MeasureString(.Text, backFontMain).Width * intColumnHeight + tblMain.Padding.Left + tblMain.Padding.Right
                        backFontMain.Dispose()

                        If backColumnWidth > 0 Then
                            If rowColumnWidth(x) = 0 OrElse backColumnWidth > rowColumnWidth(x) Then
                                rowColumnWidth(x) = backColumnWidth
                            End If
                        End If
                    End With
                Next
            End If
        Next
        ctl.Dispose()

        'Feste FixedCols, die fest gesetzt wurden, ermitteln

        Dim dblFixIstWidth As Single = 0
        ' The fixed columns are the last FixCols indexes. With 4 columns and FixCols 1, only index
        ' 3 is fixed.
        For i As Integer = 0 To FixCols - 1
            dblFixIstWidth += rowColumnWidth(rowColumnWidth.Length - 1 - i)
        Next

        'Columns, die Proportinal mit dem IstWidth st.

        Dim dblPropIstWidth As Single = 0
        For x As Integer = 0 To rowColumnWidth.Length - 1 - FixCols
            dblPropIstWidth += rowColumnWidth(x)
        Next

        Dim dblTableSollWidth As Single = -1
        'Soll Width der Tabelle ermitteln
        Select Case tblMain.Name
            Case "XrTableWarenCaption", "XrTableWaren"
                dblTableSollWidth = tableArtikel_Width
            Case Else
                dblTableSollWidth = tblMain.WidthF
        End Select

        'Spaltenbreiten ermitteln, Proportional auf den tatsächlichen Spaltenbreiten
        For x As Integer = 0 To rowColumnWidth.Length - 1 - FixCols
            rowColumnWidth(x) = rowColumnWidth(x) * (dblTableSollWidth - dblFixIstWidth) / dblPropIstWidth
        Next

        Return rowColumnWidth

    End Function

    ''' <summary>
    ''' Runs on every print of a table that InsertTable prepared. Any exception is swallowed, so the
    ''' table prints with whatever sizes were reached.
    ''' </summary>
    Private Sub table_BeforePrint(ByVal sender As Object, ByVal e As CancelEventArgs)


        Try
            Dim xrt As XRTable = CType(sender, XRTable)
            ' Default width is the printable page width less 1. The two item tables then take the
            ' width and location stored in InsertTable instead.
            xrt.WidthF = Me.PageWidth - Margins.Left - Margins.Right - 1
            xrt.CanShrink = True

            Select Case xrt.Name
                Case "XrTableWaren", "XrTableWarenCaption"

                    If xrt.Name = "XrTableWaren" Then
                        dbArtikel.HeightF = 0
                    End If

                    xrt.WidthF = tableArtikel_Width
                    xrt.LocationF = tableArtikel_Location
            End Select

            xrt.BeginInit()

            Select Case xrt.Name
                Case "XrTableWarenCaption", "XrTableWaren"
                    For Each xrr As XRTableRow In xrt.Rows
                        ' Widths are applied by cell index. A row with more cells than stored
                        ' widths stops at the missing index, keeping the widths already set, and
                        ' the next row continues.
                        Try
                            For i As Integer = 0 To xrr.Cells.Count - 1
                                xrr.Cells(i).WidthF = columnArtikelWidth(i)
                            Next
                        Catch ex As Exception
                        End Try
                    Next
            End Select

            xrt.EndInit()
        Catch ex As Exception
        End Try
    End Sub

End Class
