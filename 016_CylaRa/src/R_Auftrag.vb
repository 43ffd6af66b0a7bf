' Builds an order report for one order header and report type. The constructor stores the ID, the
' type and a prepared array of table rows, optionally loads a saved layout, and then FillIDs fills
' the typed dataset from the report table adapters and from plain SQL queries. At print time the
' report's BeforePrint handler moves row 0 of the array into the caption table and the remaining
' rows into the body table. It then measures every cell's text to derive column widths and hooks
' Table_BeforePrint. That handler reapplies the stored table width, location and column widths
' whenever those tables print, so InsertTable has to run before it.
Imports DorlaVex
Imports CalbeTra

Public Class R_Auftrag
    Private ReadOnly strRepType As String
    Private ReadOnly IdAuftragKopf As Integer
    ''' <summary>
    ''' Prepared table rows: index 0 becomes the caption row and indexes 1 and up become body rows;
    ''' with fewer than two entries the article band is hidden.
    ''' </summary>
    Dim xrtrWAREN() As DevExpress.XtraReports.UI.XRTableRow = {}
    ''' <summary>
    ''' Number of trailing columns that keep their measured width while the other columns are
    ''' stretched to fill the table width.
    ''' </summary>
    Dim FixColWaren As Integer
    ''' <summary>
    ''' Captured from the body table in InsertTable and reapplied in Table_BeforePrint, after that
    ''' handler has first set the width from the page margins.
    ''' </summary>
    Dim tableArtikel_Width As Single
    Dim tableArtikel_Location As PointF
    ''' <summary>
    ''' One width per column index, shared by the caption row and the body rows so their columns
    ''' line up.
    ''' </summary>
    Dim columnArtikelWidth() As Single
    Private ReadOnly bolArtikel As Boolean = True

    Public Sub New()

        ' WICHTIG: Aufruf für den Designer.
        InitializeComponent()

        'Set ConnectionString and report name
        SetConnStr()
        Me.Name = "Auftrag_Vorlage"
    End Sub

    ''' <summary>
    ''' Sets the fields before anything reads them, and FillIDs runs last so its queries see
    ''' IdAuftragKopf and strRepType; pId must convert with CInt.
    ''' </summary>
    Friend Sub New(pPathReportTemplate As String, pId As String, pRepType As String, ByRef pXrtrWAREN() As DevExpress.XtraReports.UI.XRTableRow, pFixColWaren As Integer)
        Me.New()
        strRepType = pRepType
        IdAuftragKopf = CInt(pId)
        xrtrWAREN = pXrtrWAREN
        FixColWaren = pFixColWaren

        'Layout der per Designer erstellten Vorlage laden
        If Not pPathReportTemplate = "" Then
            If IO.File.Exists(pPathReportTemplate) Then
                Me.LoadLayout(pPathReportTemplate)
                ' Connection strings are applied again after LoadLayout, so the adapters end up on
                ' the "Rep" connection string once the layout is restored.
                SetConnStr()
            End If
        End If
        FillIDs(IdAuftragKopf, strRepType)
    End Sub

    ''' <summary>
    ''' Points all four table adapters at the same connection string obtained for "Rep"; both
    ''' constructors call it.
    ''' </summary>
    Private Sub SetConnStr()
        TaMidetor_REP_AUFTRAG_KOPF_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        TaMidetor_REP_AUFTRAG_KOPF_WAREN_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        TaCust_Midetor_REP_AUFTRAG_KOPF_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        TaMidetor_REP_ADR_MANDANT_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
    End Sub

    Private Sub FillIDs(ByVal pId As String, ByVal pRepType As String)
        TaMidetor_REP_AUFTRAG_KOPF_SEL.SetCommandTimeout()
        ' Each adapter is filled by order ID and report type; the header table must be filled here
        ' because Fill_ZusText, at the end of this method, rewrites its first row.
        TaMidetor_REP_AUFTRAG_KOPF_SEL.Fill(Me.dsRepAufrag.midetor_REP_AUFTRAG_KOPF_SEL, CInt(pId), pRepType)
        TaMidetor_REP_AUFTRAG_KOPF_WAREN_SEL.SetCommandTimeout()
        TaMidetor_REP_AUFTRAG_KOPF_WAREN_SEL.Fill(Me.dsRepAufrag.midetor_REP_AUFTRAG_KOPF_WAREN_SEL, CInt(pId), pRepType)
        TaCust_Midetor_REP_AUFTRAG_KOPF_SEL.SetCommandTimeout()
        TaCust_Midetor_REP_AUFTRAG_KOPF_SEL.Fill(Me.dsRepAufrag.cust_midetor_REP_AUFTRAG_KOPF_SEL, CInt(pId), pRepType)


        'Find Mandant ID in Order
        Dim auftrag As Integer = 0
        ' Columns come back in the order ACL4 to ACL0, so the loop below, which runs from the last
        ' column to the first, checks ACL0 first. The "0" prefix keeps the WHERE clause numeric,
        ' so 42 becomes 042.
        Dim strsql As String = "SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR " _
                        & "  FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " _
                        & " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " _
                        & " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " _
                        & " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " _
                        & " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " _
                        & " LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID_ACL =ACL.ID " _
                        & " WHERE AUFTRAG_KOPF.ID = " & "0" & pId
        Dim dt As DataTable = C_Data.Table(strsql)
        ' The first non-empty ID_ADR wins. For example, ACL0 empty and ACL1 = 17 gives 17. If all
        ' five are empty, auftrag stays 0 and the client address is filled for 0.
        For i = dt.Columns.Count - 1 To 0 Step -1
            If Not dt.Rows(0).Item(i).ToString = "" Then
                auftrag = CInt(dt.Rows(0).Item(i).ToString)
                Exit For
            End If
        Next
        dt = Nothing
        TaMidetor_REP_ADR_MANDANT_SEL.SetCommandTimeout()
        TaMidetor_REP_ADR_MANDANT_SEL.Fill(dsRepAufrag.midetor_REP_ADR_MANDANT_SEL, CStr(auftrag), 0)

        ' Only the first matching article row's NETTOPREIS is shown. Single quotes in the report
        ' type are doubled so the value stays one SQL string literal. With no rows, the label
        ' keeps its designer text.
        dt = C_Data.Table("SELECT AUFTRAG_KOPF_WAREN.NETTOPREIS" _
                          & "  FROM AUFTRAG_KOPF_WAREN " _
                          & " WHERE AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF=0" & IdAuftragKopf & " AND TYP = '" & Replace(strRepType, "'", "''") & "'")
        If dt.Rows.Count > 0 Then
            xrlSumArtikelValue.Text = c_format.to_string(dt.Rows(0).Item(0), "#,##0.00")
        End If
        dt = Nothing
        ' Runs after the header fill above because it rewrites that table's first row.
        Fill_ZusText(pId)
    End Sub

    Private Sub FillTables(ByRef _xrtrWAREN() As DevExpress.XtraReports.UI.XRTableRow, ByVal _FixColWaren As Integer)
        xrtrWAREN = _xrtrWAREN
        FixColWaren = _FixColWaren
    End Sub

    Private Sub Fill_ZusText(ByVal Id As String)
        'Zusatztext1 und Zusatztext2 einfügen
        If Not dsRepAufrag.midetor_REP_AUFTRAG_KOPF_SEL Is Nothing Then
            If dsRepAufrag.midetor_REP_AUFTRAG_KOPF_SEL.Rows.Count > 0 Then
                ' Any failure while loading or converting the texts is swallowed, leaving the
                ' columns with what the adapter returned.
                Try
                    If Not dsRepAufrag.midetor_REP_AUFTRAG_KOPF_SEL.Rows(0).Item("ZUSTEXT1") Is Nothing Then dsRepAufrag.midetor_REP_AUFTRAG_KOPF_SEL.Rows(0).Item("ZUSTEXT1") = ConvertZustext(1)
                    If Not dsRepAufrag.midetor_REP_AUFTRAG_KOPF_SEL.Rows(0).Item("ZUSTEXT2") Is Nothing Then dsRepAufrag.midetor_REP_AUFTRAG_KOPF_SEL.Rows(0).Item("ZUSTEXT2") = ConvertZustext(2)
                Catch ex As Exception
                End Try
                ' AcceptChanges marks the rewritten row as unchanged, so the RTF values read as
                ' loaded data rather than pending edits.
                dsRepAufrag.midetor_REP_AUFTRAG_KOPF_SEL.Rows(0).AcceptChanges()
            End If
        End If
    End Sub

    Private Sub R_Auftrag_BeforePrint(sender As Object, e As ComponentModel.CancelEventArgs) Handles MyBase.BeforePrint
        ' The detail band is collapsed before the check so it takes no space when the article
        ' table is not shown.
        dbArtikel.HeightF = 0
        ' More than one row is needed: row 0 only fills the caption, so a single row would leave
        ' the body empty.
        If xrtrWAREN.Length > 1 And bolArtikel Then
            Dim tblCaption As DevExpress.XtraReports.UI.XRTable = CType(ghArtikel.Controls("XrTableWarenCaption"), DevExpress.XtraReports.UI.XRTable)
            Dim tblMain As DevExpress.XtraReports.UI.XRTable = CType(dbArtikel.Controls("XrTableWaren"), DevExpress.XtraReports.UI.XRTable)
            InsertTable(tblCaption, tblMain, xrtrWAREN, FixColWaren)
            drbArtikel.Visible = True
        Else
            drbArtikel.Visible = False
        End If
    End Sub

    Private Function ConvertZustext(fieldIndex As Integer) As String
        'Zusatztext-Feld indexiert laden
        Dim byteZustext As Byte() = C_Data.VarBinaryValue("SELECT AUFTRAG_KOPF_WAREN.ZUS_TEXT_RTF" & fieldIndex & " AS ZUSTEXT_RTF " _
                                                        & " FROM AUFTRAG_KOPF_WAREN " _
                                                        & " WHERE AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF=0" & IdAuftragKopf & " AND TYP = '" & Replace(strRepType, "'", "''") & "'")

        'Wenn Zusatztext vorhanden, in RTF konvertieren und Rückgabewert zuweisen
        Dim Zustext As String = ""
        ' A Nothing result yields an empty string; otherwise C_Reports turns the bytes into the
        ' text that is stored in the header row.
        If Not byteZustext Is Nothing Then
            Dim Report As New C_Reports
            Zustext = Report.FillZustexfRTF(IdAuftragKopf, byteZustext)
        End If

        Return Zustext
    End Function

    'Convert RowCollection To Table in WhatColumn
    Private Sub InsertTable(ByRef tblCaption As DevExpress.XtraReports.UI.XRTable, ByRef tblMain As DevExpress.XtraReports.UI.XRTable, ByRef xrtr() As DevExpress.XtraReports.UI.XRTableRow, ByVal FixCols As Integer)
        ' Height of the designer's first body row, read before Rows.Clear so every inserted body
        ' row can be given the same height.
        Dim HeaderMainHeight As Integer = CInt(tblMain.Rows(0).HeightF)
        Dim HeightCaption As Integer

        'Copy Caption
        If Not IsNothing(tblCaption) Then
            ' The caption height is saved before clearing and is reapplied to the inserted caption
            ' row.
            HeightCaption = CInt(tblCaption.Rows(0).HeightF)

            tblCaption.Rows.Clear()
            tblCaption.BeginInit()
            'adjust Font
            xrtr(0).Font = New Font(tblCaption.Font.Name, tblCaption.Font.Size, If(xrtr(0).Font.Bold, FontStyle.Bold, FontStyle.Regular))
            'add row
            tblCaption.Rows.Add(xrtr(0))
            tblCaption.Rows(0).HeightF = HeightCaption
        End If

        'Copy MainRows
        tblMain.Rows.Clear()
        tblMain.BeginInit()
        'adjust Font
        For i As Integer = 1 To UBound(xrtr)
            ' Each row takes the target table's font name and size but keeps its own bold flag,
            ' which GetBestColumnWidth later reads back from the array.
            xrtr(i).Font = New Font(tblMain.Font.Name, tblMain.Font.Size, If(xrtr(i).Font.Bold, FontStyle.Bold, FontStyle.Regular))
            'add row
            tblMain.Rows.Add(xrtr(i))
            ' Array index i lands at table index i - 1 because row 0 went to the caption.
            tblMain.Rows(i - 1).HeightF = HeaderMainHeight
        Next
        'Kolumnenbreite ermitteln
        Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromHwnd(IntPtr.Zero)
        Dim F As Integer
        If Me.ReportUnit = ReportUnit.HundredthsOfAnInch Then
            g.PageUnit = GraphicsUnit.Inch
            F = 100
        Else
            g.PageUnit = GraphicsUnit.Millimeter
            F = 10
        End If
        g.Dispose()
        ' Only the article tables store geometry and widths, and tableArtikel_Width is set before
        ' GetBestColumnWidth because that function reads it as the target width.
        Select Case tblMain.Name
            Case "XrTableWarenCaption", "XrTableWaren"
                tableArtikel_Width = tblMain.WidthF
                tableArtikel_Location = tblMain.LocationF
                columnArtikelWidth = GetBestColumnWidth(tblMain, tblCaption, xrtr, FixCols)
        End Select

        If Not IsNothing(tblCaption) Then
            'Add printing event and adjust size
            AddHandler tblCaption.BeforePrint, AddressOf Table_BeforePrint
            tblCaption.AdjustSize()
            tblCaption.EndInit()
        End If

        'Add printing event and adjust size
        AddHandler tblMain.BeforePrint, AddressOf Table_BeforePrint
        tblMain.AdjustSize()
        tblMain.EndInit()
    End Sub

    Private Function GetBestColumnWidth(ByVal tblMain As DevExpress.XtraReports.UI.XRTable, ByVal tblCaption As DevExpress.XtraReports.UI.XRTable, ByVal xrtr() As DevExpress.XtraReports.UI.XRTableRow, ByVal FixCols As Integer) As Single()
        ' One slot per column of the widest body row.
        Dim _BestColumnWidth As Single() = New Single(tblMain.Rows.Cast(Of Object).Select(Function(s) CType(s, DevExpress.XtraReports.UI.XRTableRow)).Select(Function(s) s.Cells.Count).Max - 1) {}
        Dim F As Integer
        Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromHwnd(IntPtr.Zero)
        ' F converts measured text width to report units: inches times 100 for hundredths of an
        ' inch, otherwise millimetres times 10. For example, text 0.85 in wide gives 85, plus the
        ' left and right padding.
        If Me.ReportUnit = ReportUnit.HundredthsOfAnInch Then
            g.PageUnit = GraphicsUnit.Inch
            F = 100
        Else
            g.PageUnit = GraphicsUnit.Millimeter
            F = 10
        End If

        If Not IsNothing(tblCaption) Then

            For i = 0 To tblCaption.Rows(0).Cells.Count - 1
                Dim cell As DevExpress.XtraReports.UI.XRTableCell = tblCaption.Rows(0).Cells(i)
                Dim cellFont As Font = New Font(tblCaption.Font.Name, tblCaption.Font.Size, If(xrtr(0).Font.Bold, FontStyle.Bold, FontStyle.Regular))
                Dim w As Single = g.MeasureString(cell.Text, cellFont).Width * F + tblCaption.Padding.Left + tblCaption.Padding.Right
                cellFont.Dispose()
                If w > 0 Then
                    ' Each column keeps the widest measurement seen across the caption row and the
                    ' body rows.
                    If _BestColumnWidth(i) = 0 OrElse w > _BestColumnWidth(i) Then
                        _BestColumnWidth(i) = w
                    End If
                End If
                cell = Nothing
            Next
        End If

        For i = 0 To tblMain.Rows.Count - 1
            ' Single-cell rows are skipped, so a row spanning the table does not widen column 0.
            If tblMain.Rows(i).Cells.Count = 1 Then
                Continue For
            End If
            For j = 0 To tblMain.Rows(i).Cells.Count - 1
                Dim cell As DevExpress.XtraReports.UI.XRTableCell = tblMain.Rows(i).Cells(j)
                ' Body row i came from xrtr(i + 1), so its bold flag is read there.
                Dim cellFont As Font = New Font(tblMain.Font.Name, tblMain.Font.Size, If(xrtr(i + 1).Font.Bold, FontStyle.Bold, FontStyle.Regular))
                Dim w As Single = g.MeasureString(cell.Text, cellFont).Width * F + tblMain.Padding.Left + tblMain.Padding.Right
                cellFont.Dispose()
                If w > 0 Then
                    If _BestColumnWidth(j) = 0 OrElse w > _BestColumnWidth(j) Then
                        _BestColumnWidth(j) = w
                    End If
                End If
                cell = Nothing
            Next
        Next

        g.Dispose()

        Dim FixWidth As Single = 0
        ' The trailing FixCols columns keep their measured width, and the rest share what remains.
        ' For example, widths 100, 200, 50, 50 with FixCols 2 and a table width of 500 give
        ' FixWidth 100 and FlexWidth 300. The first two columns then scale by 400/300 to about
        ' 133.3 and 266.7, for a total of 500.
        For i = 0 To FixCols - 1
            FixWidth += _BestColumnWidth(UBound(_BestColumnWidth) - i)
        Next

        Dim FlexWidth As Single = 0
        For i = 0 To UBound(_BestColumnWidth) - FixCols
            FlexWidth += _BestColumnWidth(i)
        Next

        Dim tableWidth As Single = -1
        Select Case tblMain.Name
            Case "XrTableWarenCaption", "XrTableWaren"
                tableWidth = tableArtikel_Width
            Case Else
                tableWidth = tblMain.WidthF
        End Select
        'Adjust Colwidth to fit Table-Width
        For i = 0 To UBound(_BestColumnWidth) - FixCols
            _BestColumnWidth(i) = _BestColumnWidth(i) * (tableWidth - FixWidth) / FlexWidth
        Next

        Return _BestColumnWidth
    End Function

    Private Sub Table_BeforePrint(ByVal sender As Object, ByVal e As ComponentModel.CancelEventArgs)
        ' Any error in this handler is swallowed, so printing goes on with the table as it was.
        Try
            Dim _Table As DevExpress.XtraReports.UI.XRTable = CType(sender, DevExpress.XtraReports.UI.XRTable)
            ' Starts from the printable width between the margins; for the article tables this is
            ' then overwritten with the width and location stored by InsertTable.
            _Table.WidthF = PageWidth - Margins.Left - Margins.Right - 1.0F
            _Table.CanShrink = True

            Select Case _Table.Name
                Case "XrTableWaren", "XrTableWarenCaption"
                    If _Table.Name = "XrTableWaren" Then
                        dbArtikel.HeightF = 0
                    End If
                    _Table.WidthF = tableArtikel_Width
                    _Table.LocationF = tableArtikel_Location
            End Select

            _Table.BeginInit()
            Select Case _Table.Name
                Case "XrTableWarenCaption", "XrTableWaren"
                    For Each r As DevExpress.XtraReports.UI.XRTableRow In _Table.Rows
                        Try
                            ' Cell i of every row gets column width i, so the caption and body
                            ' columns line up. A failure in one row leaves that row's remaining
                            ' cells unchanged, and the loop moves on to the next row.
                            For i = 0 To r.Cells.Count - 1
                                r.Cells(i).WidthF = columnArtikelWidth(i)
                            Next
                        Catch ex As Exception
                        End Try
                    Next
            End Select
            _Table.EndInit()
        Catch ex As Exception
        End Try
    End Sub

End Class
