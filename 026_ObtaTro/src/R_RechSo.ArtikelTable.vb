' Before printing, fills up to three report tables (Holz, Waren and HolzZusTabelle) from prepared
' arrays of table rows and shows or hides the matching detail report bands. In each array, element
' 0 is the caption row and the remaining elements are data rows. InsertTable moves the rows into
' the caption and main tables, stores each table's width and location in fields, and computes
' per-column widths with GetBestColumnWidth. table_BeforePrint, attached to every filled table,
' reads those fields again when the table prints and reapplies width, location and column widths.
' The same BeforePrint handler also puts localized discount and payment-term texts into labels.
Imports System.Drawing
Imports DevExpress.Drawing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI

Partial Public Class R_RechSo
    Inherits DevExpress.XtraReports.UI.XtraReport


    ' ******************************************************

    Private Sub XtraReport1_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.BeforePrint

        ' **** nicht benötigte Bänder löschen
        ' ***********************************
        dbHolz.HeightF = 0
        dbArtikel.HeightF = 0
        dbHolzZusTabelle.HeightF = 0

        Dim xrtblCaption As DevExpress.XtraReports.UI.XRTable
        Dim xrtblMain As DevExpress.XtraReports.UI.XRTable

        ' **** Holztabelle

        If xrtrHOLZ.Length > 1 Then

            xrtblCaption = ghHolz.Controls("XrTableHolzCaption")
            xrtblMain = dbHolz.Controls("XrTableHolz")

            ' More than one element is required because element 0 always becomes the caption row,
            ' so a single element would leave the detail table without data rows.
            Me.InsertTable(xrtblCaption, xrtblMain, xrtrHOLZ, Me.FixColHolz)
            ' **** Darstellung vom Band sichtbar machen
            drbHolz.Visible = True

            drbHolzMWST.Visible = True

        Else

            drbHolz.Visible = False

            drbHolzMWST.Visible = False

        End If

        ' **** Warentabelle

        If xrtrWAREN.Length > 1 And bolArtikel Then

            xrtblCaption = ghArtikel.Controls("XrTableWarenCaption")
            xrtblMain = dbArtikel.Controls("XrTableWaren")

            Me.InsertTable(xrtblCaption, xrtblMain, xrtrWAREN, Me.FixColWaren)

            ' **** Darstellung vom Band sichtbar machen
            drbArtikel.Visible = True

            drbWarenMWST.Visible = True

        Else

            drbArtikel.Visible = False

            drbWarenMWST.Visible = False

        End If

        ' **** Holztabelle zus. Tabelle

        If xrtrHOLZCust.Length > 1 Then

            xrtblCaption = ghHolzZusTabelle.Controls("XrTableHolzZusTabelleCaption")
            xrtblMain = dbHolzZusTabelle.Controls("XrTableHolzZusTabelle")

            ' FixCols is 0 here, so every column of this table is scaled proportionally to the
            ' table width and none keeps its measured width.
            Me.InsertTable(xrtblCaption, xrtblMain, xrtrHOLZCust, 0)

            ' **** Darstellung vom Band sichtbar machen

            drbHolzZusTabelle.Visible = True

        Else

            drbHolzZusTabelle.Visible = False

        End If

        ' **** ggfs. die "richtige" Meldung anstelle von der demonstrativen einsetzen
        ' **** Bitte den 2. Eintrag in der Tabelle midetor_ReportsTexte anpassen
        xrlGesamtBrutto.Text = C_LocRep.MeldungText("IN-HV-04")

        ' The message text carries {0}, {1} and {2} placeholders, which are replaced by bracketed
        ' data field references with format strings: discount percent with one decimal, days
        ' without decimals, and the date as dd.MM.yyyy.
        xrtSkonto1_perc.Text = C_LocRep.MeldungText("IN-HV-05").Replace("{0}", "[midetor_REP_RECH_KOPF_SEL.SKONTO1!n1]").Replace("{1}", "[midetor_REP_RECH_KOPF_SEL.SKONTOTAGE1!n0]").Replace("{2}", "[midetor_REP_RECH_KOPF_SEL.DATUM_SKONTO1!dd.MM.yyyy]")
        xrtSkonto2_perc.Text = C_LocRep.MeldungText("IN-HV-05").Replace("{0}", "[midetor_REP_RECH_KOPF_SEL.SKONTO2!n1]").Replace("{1}", "[midetor_REP_RECH_KOPF_SEL.SKONTOTAGE2!n0]").Replace("{2}", "[midetor_REP_RECH_KOPF_SEL.DATUM_SKONTO2!dd.MM.yyyy]")

        ' Same scheme for net days and net date; because this label now holds the whole sentence,
        ' the separate net labels are hidden below, and AutoWidth without WordWrap lets the
        ' sentence widen on one line.
        xrlRechBetragZahlbar.Text = C_LocRep.MeldungText("IN-HV-07").Replace("{0}", "[midetor_REP_RECH_KOPF_SEL.NETTOTAGE!n0]").Replace("{1}", "[midetor_REP_RECH_KOPF_SEL.DATUM_NETTO!dd.MM.yyyy]")

        xrlRechBetragZahlbar.AutoWidth = True
        xrlRechBetragZahlbar.WordWrap = False

        xrlNettoTage.Visible = False
        xrlRechBetragTagBisZum.Visible = False
        xrlDatumNetto.Visible = False

        ' **** Label "Angebotstext" mit den neuen Meldungstexten ersetzen, jenachdem was gefüllt ist
        SetReportCaption()

    End Sub

    ''' <summary>
    ''' Replaces the designed rows of the caption and main tables with the rows from xrtr, records
    ''' the table geometry and best column widths in fields, and hooks table_BeforePrint so the
    ''' layout is reapplied at print time; tblCaption may be Nothing, then only the main table is
    ''' filled.
    ''' </summary>
    Private Sub InsertTable(ByRef tblCaption As DevExpress.XtraReports.UI.XRTable, ByRef tblMain As DevExpress.XtraReports.UI.XRTable, ByRef xrtr As DevExpress.XtraReports.UI.XRTableRow(), ByVal FixCols As Int32)

        ' Read before Clear, because the first designed row is the height template for every
        ' inserted data row.
        Dim templateRowHeight As Int32 = CInt(tblMain.Rows(0).HeightF)

        If tblCaption IsNot Nothing Then

            ' Saved before Clear for the same reason; the caption row from xrtr(0) receives the
            ' designed caption height.
            Dim captionHeight As Int32 = CInt(tblCaption.Rows(0).HeightF)

            tblCaption.Rows.Clear()
            tblCaption.BeginInit()

            ' The incoming row keeps only its bold flag; font name and size are taken from the
            ' target table, so every row matches the table's designed font.
            xrtr(0).Font = New System.Drawing.Font(tblCaption.Font.Name, tblCaption.Font.Size, If(xrtr(0).Font.Bold, FontStyle.Bold, FontStyle.Regular))
            tblCaption.Rows.Add(xrtr(0))
            tblCaption.Rows(0).HeightF = captionHeight

        End If

        tblMain.Rows.Clear()
        tblMain.BeginInit()

        For A = 1 To xrtr.Length - 1

            xrtr(A).Font = New System.Drawing.Font(tblMain.Font.Name, tblMain.Font.Size, If(xrtr(A).Font.Bold, FontStyle.Bold, FontStyle.Regular))
            tblMain.Rows.Add(xrtr(A))
            ' Rows start at xrtr(1), so the row just added sits at table index A - 1; for example
            ' xrtr(3) becomes table row 2.
            tblMain.Rows(A - 1).HeightF = templateRowHeight

        Next

        Dim myGraph As System.Drawing.Graphics = System.Drawing.Graphics.FromHwnd(IntPtr.Zero)

        Dim reportUnitScaleFactor As Int32

        If Me.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.TenthsOfAMillimeter Then
            myGraph.PageUnit = System.Drawing.GraphicsUnit.Inch
            reportUnitScaleFactor = 100
        Else
            myGraph.PageUnit = System.Drawing.GraphicsUnit.Millimeter
            reportUnitScaleFactor = 10
        End If
        myGraph.Dispose()

        Select Case tblMain.Name

            Case "XrTableHolzCaption", "XrTableHolz"

                ' Width and location must be stored before GetBestColumnWidth runs, because that
                ' function reads these fields as the width the columns have to fill.
                Me.tableHolz_Width = tblMain.WidthF
                Me.tableHolz_Location = tblMain.LocationF
                Me.columnHabWidth = GetBestColumnWidth(tblMain, tblCaption, xrtr, FixCols)

            Case "XrTableWarenCaption", "XrTableWaren"

                Me.tableArtikel_Width = tblMain.WidthF
                Me.tableArtikel_Location = tblMain.LocationF
                Me.columnArtikelWidth = GetBestColumnWidth(tblMain, tblCaption, xrtr, FixCols)

            Case "XrTableHolzZusTabelleCaption", "XrTableHolzZusTabelle"

                Me.tableHolzCust_Width = tblMain.WidthF
                Me.tableHolzCust_Location = tblMain.LocationF
                Me.columnHolzCustWidth = GetBestColumnWidth(tblMain, tblCaption, xrtr, FixCols)

        End Select

        ' ***** Spaltenbreite berechnen und entsprechende Höhe einsetzen
        If tblCaption IsNot Nothing Then

            ' Caption and main table share the same handler, so both get identical column widths
            ' and their columns line up.
            AddHandler tblCaption.BeforePrint, AddressOf table_BeforePrint
            tblCaption.AdjustSize()
            tblCaption.EndInit()

        End If

        AddHandler tblMain.BeforePrint, AddressOf table_BeforePrint

        tblMain.AdjustSize()
        tblMain.EndInit()

    End Sub

    ''' <summary>
    ''' Runs when a filled table prints: restores the width and location stored by InsertTable,
    ''' zeroes the detail band height for main tables, and sets every cell width from the
    ''' column-width array of that table.
    ''' </summary>
    Private Sub table_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs)

        Try
            ' **** Neuevaluation der groupheader und footer Höhe
            ' **** (in der Detail wird es individuell berechnet)

            Dim table As XRTable = CType(sender, XRTable)

            ' This page-based width only survives for a table whose name matches none of the cases
            ' below; the known tables get their stored width back.
            table.WidthF = PageWidth - Margins.Left - Margins.Right - 1
            table.CanShrink = True

            Select Case table.Name

                Case "XrTableWaren", "XrTableWarenCaption"

                    ' Only the main table lives in the detail band, so its band height is reset
                    ' only for that table and not for the caption.
                    If table.Name = "XrTableWaren" Then dbArtikel.HeightF = 0

                    table.WidthF = Me.tableArtikel_Width
                    table.LocationF = Me.tableArtikel_Location

                Case "XrTableHolzCaption", "XrTableHolz"

                    If table.Name = "XrTableHolz" Then dbHolz.HeightF = 0

                    table.WidthF = Me.tableHolz_Width
                    table.LocationF = Me.tableHolz_Location

                Case "XrTableHolzZusTabelleCaption", "XrTableHolzZusTabelle"

                    If table.Name = "XrTableHolzZusTabelle" Then dbHolzZusTabelle.HeightF = 0

                    table.WidthF = Me.tableHolzCust_Width
                    table.LocationF = Me.tableHolzCust_Location

            End Select

            table.BeginInit()

            Select Case table.Name

                Case "XrTableHolzCaption", "XrTableHolz"

                    For Each row As XRTableRow In table.Rows

                        Try

                            ' Single-cell rows keep their width and are not stretched to the
                            ' per-column widths.
                            If row.Cells.Count = 1 Then Continue For

                            For iCell As Integer = 0 To row.Cells.Count - 1
                                ' If a row has more cells than the width array, the index error is
                                ' caught for that row alone and its remaining cells keep their old
                                ' widths.
                                row.Cells(iCell).WidthF = Me.columnHabWidth(iCell)
                            Next

                        Catch ex As Exception

                        End Try

                    Next

                Case "XrTableHolzZusTabelleCaption", "XrTableHolzZusTabelle"

                    For Each row As XRTableRow In table.Rows

                        Try

                            If row.Cells.Count = 1 Then Continue For

                            For iCell As Integer = 0 To row.Cells.Count - 1
                                row.Cells(iCell).WidthF = Me.columnHolzCustWidth(iCell)
                            Next

                        Catch ex As Exception

                        End Try

                    Next

                Case "XrTableWarenCaption", "XrTableWaren"

                    For Each row As XRTableRow In table.Rows

                        Try
                            ' Description rows are skipped here and sized afterwards by
                            ' SetWidth_Artikelbeschreibung.
                            If row.Tag IsNot Nothing AndAlso row.Tag.ToString = "IST_WAREN_BESCHREIBUNG" Then Continue For

                            For iCell As Integer = 0 To row.Cells.Count - 1
                                row.Cells(iCell).WidthF = Me.columnArtikelWidth(iCell)
                            Next

                        Catch ex As Exception

                        End Try

                    Next

                    If table.Name = "XrTableWaren" Then Me.SetWidth_Artikelbeschreibung(table)

            End Select

            table.EndInit()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Gives the first cell of each row tagged IST_WAREN_BESCHREIBUNG the table width left over
    ''' after the last FixColWaren columns of row 0.
    ''' </summary>
    Private Sub SetWidth_Artikelbeschreibung(ByVal tblMain As XRTable)

        ' *** Neuevaluation der Breite von Artikelbeschreibung (Tabelle)

        Dim ArticleBescriptonWidth As Single = 0

        ' *** Alle Spaltennbreiten addieren bis Feld "Waren_Beschreibung"
        ' **** ACHTUNG: Funktion vorausgesetzt ist, daß in der ersten Zeile alle Spalten gefüllt sind
        If tblMain.Rows.Count > 0 Then

            ' Walks backwards over the last FixColWaren cells; with 3 fixed cells of 200, 150 and
            ' 250 the sum is 600, and with FixColWaren = 0 the loop runs zero times.
            For IndexColumn As Integer = tblMain.Rows(0).Cells.Count - 1 To tblMain.Rows(0).Cells.Count - Me.FixColWaren Step -1

                ArticleBescriptonWidth += tblMain.Rows(0).Cells(IndexColumn).WidthF

            Next

        End If

        ' ***** Warenbeschreibung (immer das letzte Element in der groupheader Tablelle) zur Width vom Rest verkleinern
        ' ****** NUR wenn es nicht in der detail Tabelle ist (da es kann kleiner als die Fixspalten sein
        ' ****** wenn das Datum z.B. verkürzt wird)
        For Each row As XRTableRow In tblMain.Rows

            If row.Tag IsNot Nothing AndAlso row.Tag.ToString = "IST_WAREN_BESCHREIBUNG" Then

                ' A zero sum means there are no fixed columns or no rows, so the description cell
                ' spans the whole table width.
                If ArticleBescriptonWidth > 0 Then

                    ' Example: table width 1800 minus 600 gives a description cell of 1200.
                    row.Cells(0).WidthF = tblMain.WidthF - ArticleBescriptonWidth

                Else

                    row.Cells(0).WidthF = tblMain.WidthF

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Measures the text of every cell and returns one width per column; the last FixCols columns
    ''' keep their measured width, and all others are scaled so that the total matches the stored
    ''' table width.
    ''' </summary>
    Private Function GetBestColumnWidth(ByVal tblMain As XRTable, ByVal tblCaption As XRTable, ByVal xrtr As XRTableRow(), ByVal FixCols As Int32) As Single()

        ' The array length is the largest cell count among non-description rows; Max throws on an
        ' empty sequence, so tblMain needs at least one such row.
        Dim newColumnWidth(tblMain.Rows.Cast(Of XRTableRow)().Where(Function(s) s.Tag Is Nothing OrElse s.Tag.ToString <> "IST_WAREN_BESCHREIBUNG").Select(Function(s) s.Cells.Count).Max - 1) As Single

        Dim reportUnitScaleFactor As Int32

        Dim myGraph As System.Drawing.Graphics = System.Drawing.Graphics.FromHwnd(IntPtr.Zero)

        ' MeasureString returns inches or millimetres; multiplying by 100 or 10 turns that into
        ' hundredths of an inch or tenths of a millimetre, matching the report unit.
        If Me.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.HundredthsOfAnInch Then
            myGraph.PageUnit = System.Drawing.GraphicsUnit.Inch
            reportUnitScaleFactor = 100
        Else
            myGraph.PageUnit = System.Drawing.GraphicsUnit.Millimeter
            reportUnitScaleFactor = 10
        End If

        ' ******* Best width per column
        Dim currentTextWidth As Single
        Dim currentFont As Font
        Dim currentCell As XRTableCell
        Dim currentSize As SizeF
        Dim padd As PaddingInfo
        Dim currentCellHeight As Single

        ' **** Caption

        If tblCaption IsNot Nothing Then

            For currentColumn = 0 To tblCaption.Rows(0).Cells.Count - 1

                currentCell = tblCaption.Rows(0).Cells(currentColumn)

                ' Caption cells use the caption table's font with the bold flag of xrtr(0), as set
                ' in InsertTable.
                currentFont = New System.Drawing.Font(tblCaption.Font.Name, tblCaption.Font.Size, If(xrtr(0).Font.Bold, FontStyle.Bold, FontStyle.Regular))
                currentSize = myGraph.MeasureString(currentCell.Text, currentFont)
                currentFont.Dispose()
                padd = tblCaption.Padding
                ' Measured width in report units plus the left and right padding of the table.
                currentTextWidth = currentSize.Width * reportUnitScaleFactor + padd.Left + padd.Right
                currentCellHeight = currentTextWidth

                If currentCellHeight > 0 Then

                    ' Keeps the largest width found so far in this column across caption and data
                    ' rows.
                    If newColumnWidth(currentColumn) = 0 OrElse currentCellHeight > newColumnWidth(currentColumn) Then

                        newColumnWidth(currentColumn) = currentCellHeight

                    End If

                End If

                currentCell = Nothing

            Next

        End If

        ' **** Table
        For currentRow = 0 To tblMain.Rows.Count - 1

            ' Single-cell rows and description rows are left out, so long texts in them do not
            ' widen the columns.
            If tblMain.Rows(currentRow).Cells.Count <> 1 Then

                If tblMain.Rows(currentRow).Tag Is Nothing OrElse tblMain.Rows(currentRow).Tag.ToString <> "IST_WAREN_BESCHREIBUNG" Then

                    For currentColumn = 0 To tblMain.Rows(currentRow).Cells.Count - 1

                        currentCell = tblMain.Rows(currentRow).Cells(currentColumn)

                        ' xrtr(currentRow + 1) is used because table row 0 came from xrtr(1);
                        ' element 0 was the caption.
                        currentFont = New System.Drawing.Font(tblMain.Font.Name, tblMain.Font.Size, If(xrtr(currentRow + 1).Font.Bold, FontStyle.Bold, FontStyle.Regular))
                        currentSize = myGraph.MeasureString(currentCell.Text, currentFont)
                        currentFont.Dispose()
                        padd = tblMain.Padding
                        currentTextWidth = currentSize.Width * reportUnitScaleFactor + padd.Left + padd.Right
                        currentCellHeight = currentTextWidth

                        If currentCellHeight > 0 Then

                            If newColumnWidth(currentColumn) = 0 OrElse currentCellHeight > newColumnWidth(currentColumn) Then

                                newColumnWidth(currentColumn) = currentCellHeight

                            End If

                        End If

                        currentCell = Nothing

                    Next

                End If

            End If

        Next

        myGraph.Dispose()

        ' ****** Eventuell Konservierung first Spalten Breite
        Dim fixedColumn As Single = 0
        ' The fixed columns are the last FixCols entries of the array.
        For A = 0 To FixCols - 1

            fixedColumn += newColumnWidth(newColumnWidth.Length - 1 - A)

        Next

        Dim varColumn As Single = 0
        ' All columns before the fixed ones are variable; their summed width is the base for
        ' scaling.
        For A = 0 To newColumnWidth.Length - 1 - FixCols

            varColumn += newColumnWidth(A)

        Next

        Dim Ftablewidth As Single = -1

        ' Uses the width stored by InsertTable for the known tables, otherwise the table's current
        ' width.
        Select Case tblMain.Name

            Case "XrTableHolzCaption", "XrTableHolz"

                Ftablewidth = Me.tableHolz_Width

            Case "XrTableWarenCaption", "XrTableWaren"

                Ftablewidth = Me.tableArtikel_Width

            Case "XrTableHolzZusTabelleCaption", "XrTableHolzZusTabelle"

                Ftablewidth = Me.tableHolzCust_Width

            Case Else

                Ftablewidth = tblMain.WidthF

        End Select

        For A = 0 To newColumnWidth.Length - 1 - FixCols

            ' Example: target width 1800, fixed 400, variable widths 300, 500, 200 (sum 1000);
            ' factor 1400/1000 gives 420, 700, 280.
            newColumnWidth(A) = (newColumnWidth(A) * (Ftablewidth - fixedColumn)) / (varColumn)

        Next

        ' Index positions match the cells of each non-description row and are applied cell by cell
        ' in table_BeforePrint.
        Return newColumnWidth

    End Function

End Class
