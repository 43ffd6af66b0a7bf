' Fills the wood and goods tables of the report at print time from prepared row arrays, then sizes
' their columns to fit the measured text. The report's BeforePrint passes each array to
' InsertTable. InsertTable puts element 0 into the caption table and elements 1 onward into the
' main table, and stores that table's width, location and column widths in report fields. It also
' attaches Table_BeforePrint to both tables, so each table reapplies the stored values whenever it
' prints. A band and its VAT band are shown only when the array holds body rows.
Imports DevExpress.XtraReports.UI
Imports DevExpress.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing

Imports DevExpress.XtraPrinting

Partial Public Class R_RechSo : Inherits DevExpress.XtraReports.UI.XtraReport

#Region "Declarations"

#End Region
	''' <summary>
	''' An array needs more than one element because element 0 is only the caption row; the goods
	''' table also requires bolArtikel.
	''' </summary>
	Private Sub XtraReport1_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.BeforePrint
		Dim xrt1 As XRTable
		Dim xrt2 As XRTable

		dbHolz.HeightF = 0
		dbArtikel.HeightF = 0

		If xrtrHOLZ.Length > 1 Then
			xrt1 = DirectCast(ghHolz.Controls("XrTableHolzCaption"), XRTable)
			xrt2 = DirectCast(dbHolz.Controls("XrTableHolz"), XRTable)
			InsertTable(xrt1, xrt2, xrtrHOLZ, FixColHolz)
			drbHolz.Visible = True
			drbHolzMWST.Visible = True
		Else
			drbHolz.Visible = False
			drbHolzMWST.Visible = False
		End If

		If xrtrWAREN.Length > 1 And bolArtikel Then
			' The variable roles are swapped compared with the wood case, but the call still
			' passes the caption table first and the main table second.
			xrt2 = DirectCast(ghArtikel.Controls("XrTableWarenCaption"), XRTable)
			xrt1 = DirectCast(dbArtikel.Controls("XrTableWaren"), XRTable)
			InsertTable(xrt2, xrt1, xrtrWAREN, FixColWaren)
			drbArtikel.Visible = True
			drbWarenMWST.Visible = True
		Else
			drbArtikel.Visible = False
			drbWarenMWST.Visible = False
		End If

		SetReportCaption()

	End Sub

	''' <summary>
	''' First sets the width to the page width minus both margins minus one, then overrides width
	''' and location with the stored values for the known table names. Each cell then takes the
	''' stored width for its column index.
	''' </summary>
	Private Sub Table_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
		Try
			Dim oTable As XRTable = DirectCast(sender, XRTable)
			oTable.WidthF = PageWidth - Margins.Left - Margins.Right - 1
			oTable.CanShrink = True
			Select Case oTable.Name
				Case "XrTableWaren", "XrTableWarenCaption"
					If oTable.Name = "XrTableWaren" Then
						dbArtikel.HeightF = 0
					End If
					oTable.WidthF = tableArtikel_Width
					oTable.LocationF = tableArtikel_Location
				Case "XrTableHolzCaption", "XrTableHolz"
					If oTable.Name = "XrTableHolz" Then
						dbHolz.HeightF = 0
					End If
					oTable.WidthF = tableHolz_Width
					oTable.LocationF = tableHolz_Location
			End Select

			oTable.BeginInit()

			Select Case oTable.Name
				Case "XrTableHolzCaption", "XrTableHolz"
					For Each row As XRTableRow In oTable.Rows
						Try
							' Single-cell rows keep their own width; GetBestColumnWidth also skips
							' them when measuring.
							If row.Cells.Count = 1 Then
								Continue For
							End If
							For i As Integer = 0 To row.Cells.Count - 1
								row.Cells(i).WidthF = columnHabWidth(i)
							Next
						Catch ex As Exception
						End Try

					Next
				Case "XrTableWarenCaption", "XrTableWaren"
					For Each row As XRTableRow In oTable.Rows
						Try
							' Description rows are left out here and sized afterwards by
							' SetWidth_Artikelbeschreibung.
							If row.Tag Is Nothing OrElse row.Tag <> "IST_WAREN_BESCHREIBUNG" Then
								For i As Integer = 0 To row.Cells.Count - 1
									row.Cells(i).WidthF = columnArtikelWidth(i)
								Next
							End If
						Catch ex As Exception
						End Try
					Next
					If oTable.Name = "XrTableWaren" Then
						SetWidth_Artikelbeschreibung(oTable)
					End If
			End Select

			oTable.EndInit()
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' Each inserted row keeps its bold state but takes the target table's font name and size. Rows
	''' take the height of the table's former first row, so tblMain must hold at least one row
	''' before the call.
	''' </summary>
	Private Sub InsertTable(ByRef tblCaption As XRTable, ByRef tblMain As XRTable, ByRef xrtr() As XRTableRow, ByVal FixCols As Integer)

		' Read before Rows.Clear, because the old first row is gone afterwards.
		Dim intMainHeight As Integer = CInt(tblMain.Rows(0).HeightF)
		Dim intCaptionHeight As Integer
		Dim fastgraph As Graphics
		Dim intI As Integer

		'Die Captionzeile bildet nur eine Tabellenzeile
		If Not IsNothing(tblCaption) Then
			intCaptionHeight = CInt(tblCaption.Rows(0).HeightF)
			tblCaption.Rows.Clear()
			tblCaption.BeginInit()
			xrtr(0).Font = New Font(tblCaption.Font.Name, tblCaption.Font.Size, If(xrtr(0).Font.Bold, System.Drawing.FontStyle.Bold, System.Drawing.FontStyle.Regular))
			tblCaption.Rows.Add(xrtr(0))
			tblCaption.Rows(0).HeightF = intCaptionHeight
		End If

		tblMain.Rows.Clear()
		tblMain.BeginInit()

		For intI = 1 To UBound(xrtr)
			xrtr(intI).Font = New Font(tblMain.Font.Name, tblMain.Font.Size, If(xrtr(intI).Font.Bold, System.Drawing.FontStyle.Bold, System.Drawing.FontStyle.Regular))

			tblMain.Rows.Add(xrtr(intI))
			' Array element n becomes body row n-1; for example, xrtr(3) is row 2.
			tblMain.Rows(intI - 1).HeightF = intMainHeight
		Next intI

		fastgraph = Graphics.FromHwnd(IntPtr.Zero)
		If ReportUnit = ReportUnit.HundredthsOfAnInch Then
			fastgraph.PageUnit = GraphicsUnit.Inch
		Else
			fastgraph.PageUnit = GraphicsUnit.Millimeter
		End If
		fastgraph.Dispose()
		Select Case tblMain.Name
			Case "XrTableHolzCaption", "XrTableHolz"
				' The width is stored before measuring because GetBestColumnWidth scales the
				' columns to this stored value. Measuring happens after insertion, since it reads
				' the new cell texts.
				tableHolz_Width = tblMain.WidthF
				tableHolz_Location = tblMain.LocationF
				columnHabWidth = GetBestColumnWidth(tblMain, tblCaption, xrtr, FixCols)
			Case "XrTableWarenCaption", "XrTableWaren"
				tableArtikel_Width = tblMain.WidthF
				tableArtikel_Location = tblMain.LocationF
				columnArtikelWidth = GetBestColumnWidth(tblMain, tblCaption, xrtr, FixCols)
		End Select

		If Not IsNothing(tblCaption) Then
			AddHandler tblCaption.BeforePrint, AddressOf Table_BeforePrint
			tblCaption.AdjustSize()
			tblCaption.EndInit()
		End If

		AddHandler tblMain.BeforePrint, AddressOf Table_BeforePrint
		tblMain.AdjustSize()
		tblMain.EndInit()

	End Sub

	''' <summary>
	''' Sums the widths of the last FixColWaren cells of the first row. With 6 cells and FixColWaren
	''' 2, that is cells 5 and 4. Each description row's single cell gets the table width minus that
	''' sum, or the full width when the sum is zero.
	''' </summary>
	Private Sub SetWidth_Artikelbeschreibung(ByVal tblMain As XRTable)
		Dim FixWidth As Single = 0
		If tblMain.Rows.Count > 0 Then
			Dim FirstFix As Integer = tblMain.Rows(0).Cells.Count - FixColWaren
			For i As Integer = tblMain.Rows(0).Cells.Count - 1 To FirstFix Step -1
				FixWidth += tblMain.Rows(0).Cells(i).WidthF
			Next
		End If
		For Each row As XRTableRow In tblMain.Rows
			If row.Tag Is Nothing Then
			ElseIf row.Tag = "IST_WAREN_BESCHREIBUNG" Then
				If FixWidth > 0 Then
					row.Cells(0).WidthF = tblMain.WidthF - FixWidth
				Else
					row.Cells(0).WidthF = tblMain.WidthF
				End If
			End If
		Next
	End Sub

	''' <summary>
	''' Measures each text in inches or millimetres and multiplies by 100 or 10 to get report units.
	''' It then adds the table's left and right padding and keeps the largest value per column index
	''' over the caption and body rows. The array length is the largest cell count among
	''' non-description rows.
	''' </summary>
	Private Function GetBestColumnWidth(ByVal tblMain As XRTable, ByVal tblCaption As XRTable, ByVal xrtr() As XRTableRow, ByVal FixCols As Integer) As Single()
		Dim maxColumnCount As Integer = (From s As XRTableRow In tblMain.Rows
										 Where s.Tag Is Nothing OrElse s.Tag.ToString <> "IST_WAREN_BESCHREIBUNG"
										Select s.Cells.Count).Max()
		Dim width(maxColumnCount - 1) As Single
		Dim dpiX As Integer
		Dim fastgraph As Graphics = Graphics.FromHwnd(IntPtr.Zero)

		If ReportUnit = ReportUnit.HundredthsOfAnInch Then
			fastgraph.PageUnit = GraphicsUnit.Inch
			dpiX = 100
		Else
			fastgraph.PageUnit = GraphicsUnit.Millimeter
			dpiX = 10
		End If

		If Not IsNothing(tblCaption) Then
			For i As Integer = 0 To tblCaption.Rows(0).Cells.Count - 1
				Dim cell As XRTableCell = tblCaption.Rows(0).Cells.Item(i)
				Dim fnt As New System.Drawing.Font(tblCaption.Font.Name, tblCaption.Font.Size, If(xrtr(0).Font.Bold, System.Drawing.FontStyle.Bold, System.Drawing.FontStyle.Regular))
				Dim size As SizeF = fastgraph.MeasureString(cell.Text, fnt)
				fnt.Dispose()
				Dim w As Single = size.Width * dpiX + tblCaption.Padding.Left + tblCaption.Padding.Right
				If w > 0 Then
					If width(i) = 0 OrElse w > width(i) Then
						width(i) = w
					End If
				End If
				cell = Nothing
			Next
		End If

		For index As Integer = 0 To tblMain.Rows.Count - 1
			If tblMain.Rows(index).Cells.Count = 1 OrElse tblMain.Rows(index).Tag = "IST_WAREN_BESCHREIBUNG" Then
				Continue For
			End If
			For i As Integer = 0 To tblMain.Rows(index).Cells.Count - 1
				Dim cell As XRTableCell = tblMain.Rows(index).Cells.Item(i)
				' Body row index maps to xrtr(index + 1) because element 0 was the caption.
				Dim fnt As New System.Drawing.Font(tblMain.Font.Name, tblMain.Font.Size, If(xrtr(index + 1).Font.Bold, System.Drawing.FontStyle.Bold, System.Drawing.FontStyle.Regular))
				Dim size As SizeF = fastgraph.MeasureString(cell.Text, fnt)
				fnt.Dispose()
				Dim w As Single = size.Width * dpiX + tblMain.Padding.Left + tblMain.Padding.Right
				If w > 0 Then
					If width(i) = 0 OrElse w > width(i) Then
						width(i) = w
					End If
				End If
				cell = Nothing
			Next
		Next
		fastgraph.Dispose()

		' The last FixCols columns keep their measured widths, and the others are scaled so all
		' columns fill the stored width. Example: stored width 600, fixed sum 200, two other
		' columns measuring 100 each, so the factor is 400/200 = 2 and they become 200 each,
		' totalling 600.
		Dim iSum_FixColumnsWidth As Single = 0
		For c As Integer = 0 To FixCols - 1
			iSum_FixColumnsWidth += width(UBound(width) - c)
		Next
		Dim iSummeAllerSpalten As Single = 0
		For c As Integer = 0 To UBound(width) - FixCols
			iSummeAllerSpalten += width(c)
		Next

		Dim iSumme As Single = -1
		Select Case tblMain.Name
			Case "XrTableHolzCaption", "XrTableHolz"
				iSumme = tableHolz_Width
			Case "XrTableWarenCaption", "XrTableWaren"
				iSumme = tableArtikel_Width
			Case Else
				' Any other table name falls back to the table's current width.
				iSumme = tblMain.WidthF
		End Select

		For c As Integer = 0 To UBound(width) - FixCols
			width(c) = width(c) * (iSumme - iSum_FixColumnsWidth) / iSummeAllerSpalten
		Next

		Return width
	End Function
End Class
