' Builds the item tables and footer texts of an offer report from prepared row arrays and database
' lookups. Before printing, the report's BeforePrint handler fills the Holz and Waren tables
' through InsertTable. InsertTable stores each table's width and location and the column widths
' computed by GetBestColumnWidth in report fields. Each table's own BeforePrint handler later
' reads those fields, so InsertTable must run first. Datasource_ZusText attaches the two
' additional rich texts as a one-row data table, and the Sum and Show helpers each run one query
' for an offer ID.
Imports DevExpress.XtraRichEdit
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing

Partial Public Class R_Angebot
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Loads both additional RTF texts of the offer header, fills their placeholders and shows
    ''' them. It also stores them in a one-row table keyed by IdKopf. CInt(IdKopf) throws if IdKopf
    ''' is not numeric.
    ''' </summary>
    Private Sub Datasource_ZusText(ByVal IdKopf As String)

        Dim tblDatenZusText As New DataTable("ZUSTEXT_DATEN")
        tblDatenZusText.Columns.Add(New DataColumn("ID_KOPF", GetType(Integer)))
        tblDatenZusText.Columns.Add(New DataColumn("ZUS_TEXT_1", GetType(String)))
        tblDatenZusText.Columns.Add(New DataColumn("ZUS_TEXT_2", GetType(String)))

        ' für alle Werte , die nicht zur Tabelle gehören aber über [] in der RTF stehen
        Dim rowZusTextDaten As DataRow = tblDatenZusText.NewRow()
        rowZusTextDaten.Item("ID_KOPF") = IdKopf
        ' The "0" prefix only adds a leading zero to the literal: for IdKopf "123" the condition
        ' reads ID=0123, which still compares with 123.
        Dim bin = DALReport.C_Data.VarBinaryValue("SELECT ANGEBOT_KOPF.ZUS_TEXT_RTF1 AS ZUSTEXT_RTF " &
                                                " FROM ANGEBOT_KOPF " &
                                                " WHERE ANGEBOT_KOPF.ID=0" & CInt(IdKopf))

        Dim strZUS_TEXT_1 As String = ""
        ' When no binary comes back, the RTF control keeps its designer content and the row column
        ' gets an empty string.
        If bin IsNot Nothing Then
            strZUS_TEXT_1 = ReportComm.C_ReportHelper.FillZustexfRTF(IdKopf, bin)
            Me.xrrtZustext1.Rtf = strZUS_TEXT_1
        End If

        rowZusTextDaten.Item("ZUS_TEXT_1") = strZUS_TEXT_1

        bin = DALReport.C_Data.VarBinaryValue("SELECT ANGEBOT_KOPF.ZUS_TEXT_RTF2 AS ZUSTEXT_RTF " &
                                                " FROM ANGEBOT_KOPF " &
                                                " WHERE ANGEBOT_KOPF.ID=0" & CInt(IdKopf))
        Dim strZUS_TEXT_2 As String = ""
        If bin IsNot Nothing Then
            strZUS_TEXT_2 = ReportComm.C_ReportHelper.FillZustexfRTF(IdKopf, bin)
            Me.xrrtZustext2.Rtf = strZUS_TEXT_2
        End If
        rowZusTextDaten.Item("ZUS_TEXT_2") = strZUS_TEXT_2

        tblDatenZusText.Rows.Add(rowZusTextDaten)

        ' The one-row table is attached to sdsReport, linked from ID of
        ' wfp_REP_ANGEBOT_KOPF_SEL to ID_KOPF, so the rich texts can reference its fields.
        ReportComm.C_ReportHelper.AddDatatableToReport(sdsReport, tblDatenZusText, "ZUSTEXT_DATEN", "wfp_REP_ANGEBOT_KOPF_SEL", "ID", "ID_KOPF")
    End Sub

    ''' <summary>
    ''' Rebuilds and shows each detail band only when its row array has data, then replaces the
    ''' payment lines with field references.
    ''' </summary>
    Private Sub XtraReport1_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.BeforePrint
        ' Band heights are reset to zero so each band takes the height of the rebuilt table and
        ' not its designer height.
        dbHolz.HeightF = 0
        dbArtikel.HeightF = 0

        ' Index 0 of the row array is the caption row, so a length of 1 means no data rows and the
        ' band stays hidden.
        If xrtrHOLZ.Length > 1 Then
            Dim tblCaption As DevExpress.XtraReports.UI.XRTable = ghHolz.Controls("XrTableHolzCaption")
            Dim tblMain As DevExpress.XtraReports.UI.XRTable = dbHolz.Controls("XrTableHolz")
            InsertTable(tblCaption, tblMain, xrtrHOLZ, FixColHolz)
            Me.drbHolz.Visible = True
        Else
            Me.drbHolz.Visible = False
        End If
        ' The Waren band additionally needs bolArtikel; both conditions are always evaluated
        ' because And does not short-circuit.
        If xrtrWAREN.Length > 1 And bolArtikel = True Then
            Dim tblCaption As DevExpress.XtraReports.UI.XRTable = ghArtikel.Controls("XrTableWarenCaption")
            Dim tblMain As DevExpress.XtraReports.UI.XRTable = dbArtikel.Controls("XrTableWaren")
            InsertTable(tblCaption, tblMain, xrtrWAREN, FixColWaren)
            Me.drbArtikel.Visible = True
        Else
            Me.drbArtikel.Visible = False
        End If

        ' The placeholders become bracketed field references to wfp_REP_ANGEBOT_KOPF_SEL. The
        ' report resolves them when printing, using the format after "!": one decimal for percent,
        ' no decimals for days, and dd.MM.yyyy for the date.
        xrtSkonto1_perc.Text = "{0}% Skonto bei Zahlung innerhalb {1} Tagen bis zum {2}" _
                .Replace("{0}", "[wfp_REP_ANGEBOT_KOPF_SEL.SKONTO1!n1]") _
                .Replace("{1}", "[wfp_REP_ANGEBOT_KOPF_SEL.SKONTOTAGE1!n0]") _
                .Replace("{2}", "[wfp_REP_ANGEBOT_KOPF_SEL.DATUM_SKONTO1!dd.MM.yyyy]")

        xrtSkonto2_perc.Text = "{0}% Skonto bei Zahlung innerhalb {1} Tagen bis zum {2}" _
                .Replace("{0}", "[wfp_REP_ANGEBOT_KOPF_SEL.SKONTO2!n1]") _
                .Replace("{1}", "[wfp_REP_ANGEBOT_KOPF_SEL.SKONTOTAGE2!n0]") _
                .Replace("{2}", "[wfp_REP_ANGEBOT_KOPF_SEL.DATUM_SKONTO2!dd.MM.yyyy]")

        Me.xrlRechBetragZahlbar.Text = "Rechnungsbetrag Zahlbar innerhalb {0} Tagen bis zum {1}" _
                .Replace("{0}", "[wfp_REP_ANGEBOT_KOPF_SEL.NETTOTAGE!n0]") _
                .Replace("{1}", "[wfp_REP_ANGEBOT_KOPF_SEL.DATUM_NETTO!dd.MM.yyyy]")

        Me.xrlRechBetragZahlbar.AutoWidth = True
        Me.xrlRechBetragZahlbar.WordWrap = False
        SetReportCaption()
    End Sub

    ''' <summary>
    ''' Replaces the rows of the caption and main tables with the given rows. Index 0 goes to the
    ''' caption and indices 1 and up go to the main table, at position i - 1. Each new row keeps
    ''' only the bold flag of its own font and takes the table's font name and size.
    ''' </summary>
    Private Sub InsertTable(ByRef tblCaption As DevExpress.XtraReports.UI.XRTable, ByRef tblMain As DevExpress.XtraReports.UI.XRTable, ByRef xrtr() As DevExpress.XtraReports.UI.XRTableRow, ByVal FixCols As Integer)
        Dim h1, h2, i As Integer
        Dim g As Graphics

        ' Row heights are read before Clear, because the template rows they come from are removed
        ' next.
        h1 = tblMain.Rows(0).HeightF

        If tblCaption IsNot Nothing Then
            h2 = tblCaption.Rows(0).HeightF

            tblCaption.Rows.Clear()
            tblCaption.BeginInit()

            xrtr(0).Font = New Font(tblCaption.Font.Name, tblCaption.Font.Size, If(xrtr(0).Font.Bold, FontStyle.Bold, FontStyle.Regular))
            tblCaption.Rows.Add(xrtr(0))
            tblCaption.Rows(0).HeightF = h2
        End If

        tblMain.Rows.Clear()
        tblMain.BeginInit()
        For i = 1 To xrtr.Length - 1
            xrtr(i).Font = New Font(tblMain.Font.Name, tblMain.Font.Size, If(xrtr(i).Font.Bold, FontStyle.Bold, FontStyle.Regular))
            tblMain.Rows.Add(xrtr(i))
            tblMain.Rows(i - 1).HeightF = h1
        Next
        g = Graphics.FromHwnd(IntPtr.Zero)

        If Me.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.TenthsOfAMillimeter Then
            g.PageUnit = System.Drawing.GraphicsUnit.Inch
        Else
            g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        End If
        g.Dispose()

        ' The width and location stored here, and the column widths, are read later by
        ' table_BeforePrint. They must be set before the tables print.
        Select Case tblMain.Name
            Case "XrTableHolzCaption", "XrTableHolz"

                Me.tableHolz_Width = tblMain.WidthF
                Me.tableHolz_Location = tblMain.LocationF

                ' GetBestColumnWidth reads tableHolz_Width or tableArtikel_Width, so these fields
                ' are assigned first.
                columnHabWidth = GetBestColumnWidth(tblMain, tblCaption, xrtr, FixCols)

            Case "XrTableWarenCaption", "XrTableWaren"

                Me.tableArtikel_Width = tblMain.WidthF
                tableArtikel_Location = tblMain.LocationF

                columnArtikelWidth = GetBestColumnWidth(tblMain, tblCaption, xrtr, FixCols)

        End Select

        ' The handler applies the stored widths each time the table prints.
        If tblCaption IsNot Nothing Then
            AddHandler tblCaption.BeforePrint, AddressOf table_BeforePrint

            tblCaption.AdjustSize()
            tblCaption.EndInit()
        End If

        AddHandler tblMain.BeforePrint, AddressOf table_BeforePrint

        tblMain.AdjustSize()
        tblMain.EndInit()
    End Sub

    ''' <summary>
    ''' Runs as each table prints and reapplies the geometry stored by InsertTable. The width is
    ''' first set to the printable page width and then replaced by the stored width for both known
    ''' table pairs. An exception at any point is caught and ignored, so the table prints with
    ''' whatever geometry it reached by then.
    ''' </summary>
    Private Sub table_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Try
            Dim tbl As DevExpress.XtraReports.UI.XRTable
            tbl = DirectCast(sender, DevExpress.XtraReports.UI.XRTable)
            tbl.WidthF = Me.PageWidth - Me.Margins.Left - Me.Margins.Right - 1

            tbl.CanShrink = True
            Select Case tbl.Name
                Case "XrTableWaren", "XrTableWarenCaption"
                    ' Only the main table resets its band height; the caption tables sit in group
                    ' header bands.
                    If tbl.Name = "XrTableWaren" Then dbArtikel.HeightF = 0
                    tbl.WidthF = Me.tableArtikel_Width
                    tbl.LocationF = Me.tableArtikel_Location
                Case "XrTableHolzCaption", "XrTableHolz"
                    If tbl.Name = "XrTableHolz" Then dbHolz.HeightF = 0
                    tbl.WidthF = Me.tableHolz_Width
                    tbl.LocationF = Me.tableHolz_Location
            End Select

            tbl.BeginInit()
            Select Case tbl.Name
                Case "XrTableHolzCaption", "XrTableHolz"
                    For Each xrtr As DevExpress.XtraReports.UI.XRTableRow In tbl.Rows
                        Try
                            ' Single-cell Holz rows keep their own width, because the per-column
                            ' widths only apply to rows that have a cell for each column.
                            If (xrtr.Cells.Count = 1) Then Continue For
                            For i As Integer = 0 To xrtr.Cells.Count - 1
                                xrtr.Cells(i).WidthF = columnHabWidth(i)
                            Next
                        Catch ex As Exception

                        End Try
                    Next
                Case "XrTableWarenCaption", "XrTableWaren"
                    For Each xrtr As DevExpress.XtraReports.UI.XRTableRow In tbl.Rows
                        Try
                            ' Description rows are skipped here; SetWidth_Artikelbeschreibung
                            ' sizes them after the regular rows.
                            If xrtr.Tag Is Nothing OrElse xrtr.Tag.ToString <> "IST_WAREN_BESCHREIBUNG" Then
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
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Widens the first cell of each description row so that it ends where the fixed right-hand
    ''' columns begin. It measures those columns in the first row. Example: a table width of 1900
    ''' with the last FixColWaren cells adding up to 400 gives the description cell a width of 1500.
    ''' If the table has no rows, or the fixed cells measure zero, the description cell spans the
    ''' full table width.
    ''' </summary>
    Private Sub SetWidth_Artikelbeschreibung(ByVal tblMain As DevExpress.XtraReports.UI.XRTable)
        Dim totalWidth As Single = 0.0F, startIdx%
        If tblMain.Rows.Count > 0 Then
            startIdx = tblMain.Rows(0).Cells.Count - FixColWaren
            For idx As Integer = tblMain.Rows(0).Cells.Count - 1 To startIdx Step -1
                totalWidth += tblMain.Rows(0).Cells(idx).WidthF
            Next
        End If
        For Each xrtr As DevExpress.XtraReports.UI.XRTableRow In tblMain.Rows
            If Not xrtr.Tag Is Nothing Then
                If xrtr.Tag.ToString = "IST_WAREN_BESCHREIBUNG" Then
                    If totalWidth > 0.0F Then
                        xrtr.Cells(0).WidthF = tblMain.WidthF - totalWidth
                    Else
                        xrtr.Cells(0).WidthF = tblMain.WidthF
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Measures the caption and main cell texts and returns one width per column. The last FixCols
    ''' columns keep their measured width, and the remaining columns are scaled to fill the rest of
    ''' the stored table width. The array size is the highest cell count among rows without the
    ''' description tag, so Max throws if no such row exists.
    ''' </summary>
    Private Function GetBestColumnWidth(ByVal tblMain As DevExpress.XtraReports.UI.XRTable,
                                        ByVal tblCaption As DevExpress.XtraReports.UI.XRTable,
                                        ByVal xrtr() As DevExpress.XtraReports.UI.XRTableRow,
                                        ByVal FixCols As Integer) As Single()

        Dim bestWidths(tblMain.Rows.Cast(Of Object)().Select(Function(s) DirectCast(s, DevExpress.XtraReports.UI.XRTableRow)).Where(Function(s) s.Tag Is Nothing OrElse s.Tag.ToString <> "IST_WAREN_BESCHREIBUNG").Select(Function(s) s.Cells.Count).Max() - 1) As Single
        Dim factor As Integer
        Dim g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
        Dim h_Col, curWidth As Single
        Dim extent As SizeF
        ' The measured width is converted into the report unit. In hundredths of an inch the
        ' factor is 100, so 1.5 inch becomes 150. In tenths of a millimetre the factor is 10, so
        ' 30 mm becomes 300.
        If Me.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.HundredthsOfAnInch Then
            g.PageUnit = System.Drawing.GraphicsUnit.Inch
            factor = 1000 / 10
        Else
            g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
            factor = 1000 / 100
        End If
        If Not tblCaption Is Nothing Then
            For idx As Integer = 0 To tblCaption.Rows(0).Cells.Count - 1
                With tblCaption.Rows(0).Cells(idx)
                    ' The caption cells are measured with the caption table's font, taking the
                    ' bold flag from row 0 of the array.
                    Dim measureFont As New Font(tblCaption.Font.Name, tblCaption.Font.Size, If(xrtr(0).Font.Bold, FontStyle.Bold, FontStyle.Regular))

                    extent = g.MeasureString(.Text, measureFont)
                    measureFont.Dispose()
                    curWidth = extent.Width * factor + tblCaption.Padding.Left + tblCaption.Padding.Right
                    If curWidth > 0.0F Then
                        If bestWidths(idx) = 0.0F OrElse curWidth > bestWidths(idx) Then
                            bestWidths(idx) = curWidth
                        End If
                    End If
                End With
            Next
        End If
        ' Main table row iRow came from array index iRow + 1, so the font style is taken from that
        ' entry.
        For iRow As Integer = 0 To tblMain.Rows.Count - 1
            If tblMain.Rows(iRow).Cells.Count = 1 Then Continue For
            If tblMain.Rows(iRow).Tag Is Nothing OrElse tblMain.Rows(iRow).Tag.ToString <> "IST_WAREN_BESCHREIBUNG" Then
                For iCol As Integer = 0 To tblMain.Rows(iRow).Cells.Count - 1
                    With tblMain.Rows(iRow).Cells(iCol)
                        Dim measureFont As New Font(tblMain.Font.Name, tblMain.Font.Size, If(xrtr(iRow + 1).Font.Bold, FontStyle.Bold, FontStyle.Regular))

                        extent = g.MeasureString(.Text, measureFont)
                        measureFont.Dispose()
                        curWidth = extent.Width * factor + tblMain.Padding.Left + tblMain.Padding.Right
                        If curWidth > 0.0F Then
                            If bestWidths(iCol) = 0.0F OrElse curWidth > bestWidths(iCol) Then
                                bestWidths(iCol) = curWidth
                            End If
                        End If
                    End With
                Next
            End If
        Next
        g.Dispose()

        ' h_Col adds up the fixed columns at the end of the array, and varCol_sum adds up all
        ' columns before them.
        h_Col = 0.0F
        For idx As Integer = 0 To FixCols - 1
            h_Col += bestWidths(bestWidths.Length - 1 - idx)
        Next

        Dim varCol_sum As Single = 0.0F
        For idx As Integer = 0 To bestWidths.Length - 1 - FixCols
            varCol_sum += bestWidths(idx)
        Next

        Dim composedTableWidth As Single = -1.0F
        Select Case tblMain.Name
            Case "XrTableHolzCaption", "XrTableHolz"
                composedTableWidth = tableHolz_Width
            Case "XrTableWarenCaption", "XrTableWaren"
                composedTableWidth = tableArtikel_Width
            Case Else
                composedTableWidth = tblMain.WidthF
        End Select
        ' Scaling example: with a table width of 1900, fixed columns of 400 and variable widths of
        ' 300 and 450 (sum 750), each width is multiplied by 1500 / 750 = 2, which gives 600 and
        ' 900.
        For idx As Integer = 0 To bestWidths.Length - 1 - FixCols
            bestWidths(idx) = bestWidths(idx) * (composedTableWidth - h_Col) / varCol_sum
        Next
        Return bestWidths
    End Function

    ''' <summary>
    ''' Returns the net goods price of the offer header, formatted with thousands grouping and two
    ''' decimals. It returns an empty string when no header row matches.
    ''' </summary>
    Private Function SumArticel(ByVal ID As Integer) As String

        Dim mcstringArticel As String = ""
        Dim mtbl As DataTable = DALReport.C_Data.Table("SELECT ANGEBOT_KOPF.NETTOPREIS_WAREN " &
                                                        "FROM ANGEBOT_KOPF " &
                                                        "WHERE ID = " & ID)
        If mtbl.Rows.Count > 0 Then
            mcstringArticel = ReportComm.c_format.to_string(mtbl.Rows(0).Item(0), "#,##0.00")
        End If
        mtbl = Nothing
        Return mcstringArticel
    End Function

    ''' <summary>
    ''' Returns False only when the offer has no goods rows. The "0" prefix turns an empty result
    ''' into "0": an empty value gives 0, and "5" becomes "05", which gives 5.
    ''' </summary>
    Private Function ShowArticelTable(ByVal ID As Integer) As Boolean
        ShowArticelTable = True
        Dim mtbl As DataTable = DALReport.C_Data.Table("SELECT COUNT(ID) FROM ANGEBOT_WAREN WHERE ID_ANGEBOT_KOPF =0" & ID)
        If CInt("0" & mtbl.Rows(0).Item(0).ToString) = 0 Then ShowArticelTable = False
        mtbl = Nothing
    End Function

    ''' <summary>
    ''' Sums the wood quantities per unit, leaving out rows with a SUBTOTAL value other than zero.
    ''' The result joins entries of the form "quantity unit" with ", ", for example "1,234.50 A,
    ''' 3.00 B". It returns an empty string when nothing matches.
    ''' </summary>
    Private Function SumHolzMengen(ByVal ID As Integer) As String

        Dim mcstringHolz As String

        Dim mtbl As DataTable = DALReport.C_Data.Table("SELECT SUM(ANGEBOT_HOLZ.MENGE) AS MENGE, T_ME.KURZ " &
                                                       " FROM ANGEBOT_HOLZ " &
                                                       " LEFT JOIN T_ME ON T_ME.ID = ANGEBOT_HOLZ.ID_T_ME " &
                                                       " WHERE ID_ANGEBOT_KOPF = 0" & ID & " and SUBTOTAL =0 " &
                                                       " GROUP BY T_ME.KURZ ")
        mcstringHolz = ""
        For i As Integer = 0 To mtbl.Rows.Count - 1
            mcstringHolz = mcstringHolz & If(mcstringHolz = "", "", ", ") & ReportComm.c_format.to_string(mtbl.Rows(i).Item("MENGE"), "#,##0.00") & " " & mtbl.Rows(i).Item("KURZ").ToString
        Next
        Return mcstringHolz
    End Function

    Private Function SumHolzPrice(ByVal ID As Integer) As String

        Dim mcstringHolz As String = ""
        Dim mtbl As DataTable = DALReport.C_Data.Table("SELECT ANGEBOT_KOPF.NETTOPREIS_HOLZ FROM ANGEBOT_KOPF WHERE ID = " & ID)

        If mtbl.Rows.Count > 0 Then
            mcstringHolz = ReportComm.c_format.to_string(mtbl.Rows(0).Item(0), "#,##0.00")
        End If
        Return mcstringHolz
    End Function

    ''' <summary>
    ''' Returns the summed piece count and volume of the HAB rows linked to the offer through the
    ''' ByRef parameters. An aggregate without GROUP BY yields one row even when nothing matches;
    ''' its NULL sums convert to empty strings through DBNull.ToString.
    ''' </summary>
    Private Sub SumHolzStuck_Kub(ByRef STK As String, ByRef Kub As String, ByVal ID As Integer)

        STK = ""
        Kub = ""
        Dim mtbl As DataTable = DALReport.C_Data.Table("SELECT SUM(STK) AS STUCK, SUM(KUBATUR) AS KUB " &
                                                       " FROM HAB " &
                                                       " LEFT JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_HAB = HAB.ID " &
                                                       " WHERE ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF = 0" & ID)
        If mtbl.Rows.Count > 0 Then
            STK = mtbl.Rows(0).Item("STUCK").ToString
            Kub = mtbl.Rows(0).Item("KUB").ToString
        End If

    End Sub

End Class
