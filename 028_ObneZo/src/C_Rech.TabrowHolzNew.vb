' Builds DevExpress report table rows for the RECH_HOLZ lines of one RECH_KOPF record. Each
' function returns an array whose element 0 is the header row and whose later elements are data
' rows. GenTabrowHolzNew reads its column IDs from CONFIG_HOLZ, selects those COLn columns plus
' quantity, unit and price columns, and renders subtotal rows bold with dotted top borders. In the
' IST_VERMITTLUNG case it also inserts a bold group row for each COL1 value and drops the first
' cell from every other row. GenTabrowHolzZustTable does the same for the CONFIG_HOLZ_CUST column
' list over the rows of GenHolzDtZusTable.
Imports System.ComponentModel.TypeConverter
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UI.PivotGrid
Imports CalbeTra
Imports DorlaVex
Imports WfpLocCore
Imports WfpNGgen
Imports JaldeRio
Partial Public Class C_Rech

    ''' <summary>
    ''' Returns the header row followed by the RECH_HOLZ lines ordered by ID, and sets pFixColsByRef
    ''' to the number of trailing fixed columns. The header cells, lColFormat and the SELECT list
    ''' are built in the same order, so index j addresses the same column in all three.
    ''' </summary>
    Public Shared Function GenTabrowHolzNew(pIdRechKopf As Integer, pIstLieferschein As Boolean, ByRef pFixColsByRef As Integer, pLanguage As String) As DevExpress.XtraReports.UI.XRTableRow()

        ' Text 575 captions the quantity column, 723 the unit column, 724 the unit-price column
        ' and 725 the position-price column.
        Dim lColl As Collection = C_Loc.LoadColString(2, "575,723,724,725", pLanguage)
        Dim lPositionString As String = CStr(lColl.Item("725"))
        Dim lVerrechnungsEinheitString As String = CStr(lColl.Item("724"))
        setPreisColumnCaptions(pIdRechKopf, lPositionString, lVerrechnungsEinheitString)

        Dim sqlstring As String
        Dim lAdd As Integer = 0
        Dim lAbzugspos As Integer = 0
        Dim lAbzString() As String
        Dim lTableRows() As DevExpress.XtraReports.UI.XRTableRow

        Dim lTable As DataTable
        Dim lColFormat As ArrayList
        Dim lColName As String

        Dim lConfHolz() As String = Split(C_Data.Table("SELECT CONFIG_HOLZ FROM RECH_KOPF WHERE ID  = " & pIdRechKopf).Rows(0)(0).ToString, "|")
        ' CONFIG_HOLZ holds up to three '|' parts: a ';' list of column IDs, then a part not read
        ' here, then the start column for subtotal borders. ReDim Preserve makes indexes 0 to 2
        ' exist, with any missing part left as Nothing.
        ReDim Preserve lConfHolz(2)
        ' Empty entries are left out, as the writers of CONFIG_HOLZ leave them out, so COLn
        ' numbering stays in step with the stored columns.
        lAbzString = Array.FindAll(Split(If(IsNothing(lConfHolz(0)), "", lConfHolz(0)), ";"), Function(s) Trim(s) <> "")
        ' The leading "0" turns an empty part into 0, while "4" becomes "04", which is 4.
        lAbzugspos = CInt("0" & If(IsNothing(lConfHolz(2)), "", lConfHolz(2).ToString))
        ReDim lTableRows(0)
        lTableRows(0) = New DevExpress.XtraReports.UI.XRTableRow
        'Spalten müssen allenfalls geändert und noch übersetzt werden
        If lAbzString.Length = 0 Then
            GenTabrowHolzNew = lTableRows
            Exit Function
        End If

        sqlstring = "SELECT COLUMN_NAME1,COLUMN_NAME2,COLUMN_NAME3,COLUMN_NAME4,COLUMN_NAME5,COLUMN_NAME6,COLUMN_NAME7,COLUMN_NAME8,COLUMN_NAME9,COLUMN_NAME10,COLUMN_NAME11,COLUMN_NAME12 FROM RECH_HOLZ_COLUMN_NAMES WHERE ID_RECH_KOPF=" & pIdRechKopf
        lTable = New DataTable
        lTable = C_Data.Table(sqlstring)

        ' Stored captions are replaced by those of the requested language when it differs from the
        ' current one. Only the first twelve IDs map to the twelve stored names, and IDs that
        ' parse to 0 keep the stored text.
        If pLanguage <> "" AndAlso pLanguage <> C_Loc.Language Then
            'Nun müssen die allenfalls voreingestellten übersetzt werden
            Dim lModConfig As CalbeTra.ModuleConfig = C_Gen.FillModuleColumns(C_Gen.TypGen("RECH_HDS"), pLanguage)

            For i As Integer = 0 To lAbzString.Length - 1
                Dim lId As Integer = CInt("0" & Trim(lAbzString(i)))

                If lId > 0 AndAlso i <= 11 Then
                    Dim lValue As String = C_Gen.GetColumnCaption(lId, lModConfig)
                    lTable.Rows(0)(i) = lValue
                End If
            Next
        End If

        lColFormat = New ArrayList
        sqlstring = ""

        ' At most twelve columns are used, matching COL1 to COL12.
        If UBound(lAbzString) > 11 Then ReDim Preserve lAbzString(11)
        For i As Integer = 0 To UBound(lAbzString)
            lColName = ""
            ' GetColumn returns "" for an ID it does not know, and the loop then stops, so all
            ' later IDs are dropped too. lColName receives the format used for the header cell and
            ' the data cells.
            If C_Gen.GetColumn(C_Gen.TypGen("RECH_HDS"), CType(lAbzString(i), Integer), False, False, lColName) = "" Then Exit For
            ' The i-th configured ID reads stored column COL(i+1).
            sqlstring = sqlstring & "RECH_HOLZ.COL" & i + 1 & ","
            lColFormat.Add(lColName)
            lTableRows(UBound(lTableRows)).Cells.Add(GenTabHeaderCell(lTable.Rows(0).Item(i).ToString, lColName, i = 0))
        Next

        'Kopfzeile für Mengen und Verrechnungseinheit
        lTableRows(UBound(lTableRows)).Cells.Add(GenTabHeaderCell(CStr(lColl.Item("575")), "0.000", False))
        lColFormat.Add("#,##0.000")
        lTableRows(UBound(lTableRows)).Cells.Add(GenTabHeaderCell(CStr(lColl.Item("723")), "", False))
        lColFormat.Add("")
        ' Delivery notes have no unit-price column, which moves every later column one position
        ' left.
        If pIstLieferschein = False Then
            lTableRows(UBound(lTableRows)).Cells.Add(GenTabHeaderCell(lVerrechnungsEinheitString, "0.00", False))
            lColFormat.Add("#,##0.00")
        End If

        lTableRows(UBound(lTableRows)).Cells.Add(GenTabHeaderCell(lPositionString, "0.00", False))
        lColFormat.Add("#,##0.00")

        ' Result order: the COLn columns, MENGE, KURZ, the optional PREIS_EINH, PREIS, then
        ' SUBTOTAL, ID and BEZEICHNUNG. The last three are read by name and are not rendered,
        ' because the cell loop stops at lColFormat.Count.
        sqlstring = "SELECT  " & sqlstring & "RECH_HOLZ.MENGE,T_ME.KURZ," & If(pIstLieferschein = False, "RECH_HOLZ.PREIS_EINH,", "") & "RECH_HOLZ.PREIS,RECH_HOLZ.SUBTOTAL, RECH_HOLZ.ID,RECH_HOLZ_ABSCHLAG.BEZEICHNUNG"
        sqlstring = sqlstring & " FROM RECH_HOLZ "
        sqlstring = sqlstring & " LEFT JOIN T_ME ON T_ME.ID = RECH_HOLZ.ID_T_ME"
        sqlstring = sqlstring & " LEFT JOIN RECH_HOLZ_ABSCHLAG ON RECH_HOLZ_ABSCHLAG.ID = RECH_HOLZ.ID_RECH_HOLZ_ABSCHLAG"
        sqlstring = sqlstring & " WHERE RECH_HOLZ.ID_RECH_KOPF = " & pIdRechKopf
        sqlstring = sqlstring & " ORDER BY RECH_HOLZ.ID"

        Dim lIstVermittlung As Boolean = False
        ' IST_VERMITTLUNG becomes 0 when the record has no business case.
        Dim lTabelleGestFall As DataTable = C_Data.Table("SELECT ISNULL(T_GESCHAEFTSFALL.IST_VERMITTLUNG,0)  IST_VERMITTLUNG FROM RECH_KOPF LEFT JOIN T_GESCHAEFTSFALL ON T_GESCHAEFTSFALL.ID= RECH_KOPF.ID_T_GESCHAEFTSFALL WHERE RECH_KOPF.ID=0" & pIdRechKopf.ToString)
        If lTabelleGestFall.Rows.Count > 0 Then
            lIstVermittlung = CBool(lTabelleGestFall.Rows(0)("IST_VERMITTLUNG"))
        End If
        lTabelleGestFall = Nothing
        Dim dt As DataTable = C_Data.Table(sqlstring)

        ' For each distinct COL1 value among rows without an ID_RECH_HOLZ_ABSCHLAG, this gives the
        ' lowest row ID, which is the first row of that group.
        sqlstring = "SELECT MIN(ID) AS ID FROM RECH_HOLZ  WHERE ID_RECH_HOLZ_ABSCHLAG IS NULL AND ID_RECH_KOPF = " & pIdRechKopf & " GROUP BY COL1 ORDER BY ID"
        Dim dtGroup As DataTable = C_Data.Table(sqlstring)

        With dt
            ' The loop ends at Rows.Count - 2, so the last row by ID is not rendered.
            For i As Integer = 0 To .Rows.Count() - 2
                ' In the IST_VERMITTLUNG case, a bold single-cell row showing COL1 comes before
                ' the first row of each group. Its Tag exempts it from the cell removal further
                ' down.
                If lIstVermittlung AndAlso dtGroup.Select("ID = " & dt.Rows(i)("ID")).Length > 0 Then
                    ReDim Preserve lTableRows(UBound(lTableRows) + 1)
                    lTableRows(UBound(lTableRows)) = New DevExpress.XtraReports.UI.XRTableRow With {.Tag = "IST_VERMITTLUNG_GROUP"}
                    lTableRows(UBound(lTableRows)).Font = New System.Drawing.Font(lTableRows(UBound(lTableRows)).Font.Name, lTableRows(UBound(lTableRows)).Font.Size, FontStyle.Bold)
                    Dim lTableHolzCell As New DevExpress.XtraReports.UI.XRTableCell
                    lTableHolzCell.WordWrap = True
                    lTableHolzCell.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
                    lTableHolzCell.WidthF = 1.0F
                    With lTableHolzCell
                        .Text = dt.Rows(i)("COL1").ToString
                        .BorderWidth = 1
                        .BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Double
                        .Borders = DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom
                    End With
                    lTableRows(UBound(lTableRows)).Cells.Add(lTableHolzCell)
                End If

                ReDim Preserve lTableRows(UBound(lTableRows) + 1)
                lTableRows(UBound(lTableRows)) = New DevExpress.XtraReports.UI.XRTableRow
                Dim lType As Integer = CInt(dt.Rows(i)("SUBTOTAL"))
                Dim lStyle As System.Drawing.FontStyle
                ' SUBTOTAL 0 marks a normal line and resets lAdd to -1. A run of nonzero rows
                ' counts down from lAbzugspos: with 3, the rows get lType 3, 2 and 1, and the test
                ' lType <= j+1 then starts the dotted border at column index 2, 1 and 0. Because
                ' lAdd starts at 0, a subtotal as the very first row gets -1, which borders every
                ' cell.
                If lType = 0 Then
                    lStyle = FontStyle.Regular
                    lAdd = -1
                Else
                    lStyle = FontStyle.Bold
                    lAdd = If(lAdd = -1, lAbzugspos, lAdd - 1)
                    lType = lAdd
                End If
                lTableRows(UBound(lTableRows)).Font = New System.Drawing.Font(lTableRows(UBound(lTableRows)).Font.Name, lTableRows(UBound(lTableRows)).Font.Size, lStyle)

                For j As Integer = 0 To lColFormat.Count - 1
                    Dim lTableHolzCell As New DevExpress.XtraReports.UI.XRTableCell
                    Dim lValue As String = ""
                    ' Index Count-2 is the unit-price column, or the unit column on a delivery
                    ' note. For lines linked to a RECH_HOLZ_ABSCHLAG entry, it shows that entry's
                    ' BEZEICHNUNG instead.
                    If j = lColFormat.Count - 2 AndAlso dt.Rows(i)("BEZEICHNUNG").ToString <> "" Then
                        lTableHolzCell.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
                        lValue = dt.Rows(i)("BEZEICHNUNG").ToString
                    ElseIf lColFormat(j) = "" Then
                        lTableHolzCell.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
                        lValue = dt.Rows(i).Item(j).ToString
                    Else
                        ' Column 0 keeps its default alignment. Configured COLn columns are shown
                        ' as stored text even when they have a format; only MENGE and the price
                        ' columns go through c_format.to_string.
                        If j <> 0 Then lTableHolzCell.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
                        If dt.Columns.Item(j).ColumnName = "COL" & j + 1 Then
                            lValue = dt.Rows(i).Item(j).ToString
                        Else
                            lValue = c_format.to_string(dt.Rows(i).Item(j), CStr(lColFormat.Item(j)))
                        End If
                    End If
                    ' Longer texts are cut to 47 characters plus "...", 50 characters in all.
                    If lValue.Length > 50 Then
                        lValue = Left(lValue, 47) & "..."
                    End If
                    lTableHolzCell.Text = lValue
                    If lType <> 0 AndAlso lType <= j + 1 Then
                        lTableHolzCell.BorderWidth = 1
                        lTableHolzCell.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Dot
                        lTableHolzCell.Borders = DevExpress.XtraPrinting.BorderSide.Top
                    End If
                    lTableHolzCell.WidthF = 1.0F
                    lTableRows(UBound(lTableRows)).Cells.Add(lTableHolzCell)
                Next
            Next
        End With

        ' Counts the trailing fixed columns: quantity, unit and position price, plus unit price on
        ' invoices.
        pFixColsByRef = 3 + IIf(pIstLieferschein = False, 1, 0)

        ' The first cell is removed from the header row and from the data rows, since COL1 already
        ' appears in the group rows. Rows tagged IST_VERMITTLUNG_GROUP keep their only cell.
        If lIstVermittlung Then
            For lI As Integer = 0 To lTableRows.Length - 1
                If IsNothing(lTableRows(lI).Tag) OrElse lTableRows(lI).Tag <> "IST_VERMITTLUNG_GROUP" Then
                    lTableRows(lI).DeleteCell(lTableRows(lI).Cells(0))
                End If
            Next
        End If

        GenTabrowHolzNew = lTableRows
    End Function

    ''' <summary>
    ''' Returns a header row plus one row for each GenHolzDtZusTable row, using the column IDs in
    ''' CONFIG_HOLZ_CUST. Records without IST_HOLZ_CUST = 1 yield only the empty header row.
    ''' </summary>
    Public Shared Function GenTabrowHolzZustTable(pIdRechKopf As Integer, pLanguage As String) As DevExpress.XtraReports.UI.XRTableRow()

        ' The {""} default makes the empty-configuration check below true when no record matches.
        Dim lZusatzabschluss() As String = {""}
        Dim lTableRows() As DevExpress.XtraReports.UI.XRTableRow
        Dim lModConfig As CalbeTra.ModuleConfig
        Dim lHeaderList, lFormatList As ArrayList
        Dim lColValue, lColName As String
        Dim lCol As Integer

        ReDim lTableRows(0)
        lTableRows(0) = New DevExpress.XtraReports.UI.XRTableRow

        ' Zusatzabschlüsse
        Dim lTableRech As DataTable = C_Data.Table("SELECT CONFIG_HOLZ_CUST FROM RECH_KOPF WHERE IST_HOLZ_CUST = 1 AND ID  = " & pIdRechKopf)
        If lTableRech.Rows.Count > 0 Then
            Dim lConfHolz() As String = Split(lTableRech.Rows(0)(0).ToString, "|")
            ReDim Preserve lConfHolz(2)
            lZusatzabschluss = Split(If(IsNothing(lConfHolz(0)), "", lConfHolz(0)), ";")
            Dim lAbzugspos As Integer = CInt("0" & If(IsNothing(lConfHolz(2)), "", lConfHolz(2).ToString))
        End If
        lTableRech = Nothing

        If lZusatzabschluss.Length = 1 AndAlso lZusatzabschluss(0) = "" Then
            GenTabrowHolzZustTable = lTableRows
            Exit Function
        End If

        lModConfig = C_Gen.FillModuleColumns(C_Gen.TypGen("RECH_HDS"), pLanguage)
        lHeaderList = New ArrayList
        lFormatList = New ArrayList

        For lCol = 0 To UBound(lZusatzabschluss)
            lColValue = ""
            lColName = ""
            ' Blank IDs, which Split keeps here, and IDs unknown to GetColumn are skipped without
            ' ending the loop. Positions in lHeaderList can therefore differ from those in the
            ' configuration.
            If Trim(lZusatzabschluss(lCol)) = "" OrElse C_Gen.GetColumn(C_Gen.TypGen("RECH_HDS"), CInt(lZusatzabschluss(lCol)), False, False, lColName) = "" Then Continue For
            lFormatList.Add(lZusatzabschluss(lCol))
            lColValue = C_Gen.GetColumnCaption(CInt(lZusatzabschluss(lCol)), lModConfig)
            ' Each entry pairs the translated caption with the format string returned in lColName.
            lHeaderList.Add({lColValue, lColName})
        Next

        Dim lTableHolzDetZusab As DataTable = GenHolzDtZusTable(pIdRechKopf)
        For i As Integer = 0 To lHeaderList.Count - 1
            'Header eintragen
            lTableRows(UBound(lTableRows)).Cells.Add(GenTabHeaderCell(CStr(lHeaderList(i)(0)), CStr(lHeaderList(i)(1)), i = 0))
        Next
        With lTableHolzDetZusab
            ' The last detail row is deleted before rendering.
            If lTableHolzDetZusab.Rows.Count > 0 Then .Rows(.Rows.Count - 1).Delete()
            For i As Integer = 0 To .Rows.Count - 1
                ReDim Preserve lTableRows(UBound(lTableRows) + 1)
                lTableRows(UBound(lTableRows)) = New DevExpress.XtraReports.UI.XRTableRow
                Dim lType As Integer = CInt(.Rows(i)("LEVELOFGROUP"))
                Dim lStyle As System.Drawing.FontStyle
                If lType = 0 Then lStyle = FontStyle.Regular Else lStyle = FontStyle.Bold
                lTableRows(UBound(lTableRows)).Font = New System.Drawing.Font(lTableRows(UBound(lTableRows)).Font.Name, lTableRows(UBound(lTableRows)).Font.Size, lStyle)
                ' The last two columns of the detail table are not rendered. The others are
                ' matched to lHeaderList by position, so lHeaderList needs an entry for each
                ' rendered column.
                For j As Integer = 0 To .Columns.Count - 3
                    Dim lTableHolzCell As New DevExpress.XtraReports.UI.XRTableCell
                    Dim lValue As String = ""
                    If lHeaderList(j)(1) = "" Then
                        lTableHolzCell.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
                        lValue = .Rows(i).Item(j).ToString
                    ElseIf lHeaderList(j)(1).ToString().StartsWith("0") Then
                        If Not IsDBNull(.Rows(i).Item(j)) Then
                            If InStr(CStr(lHeaderList(j)(1)), ".") = 0 Then
                                lValue = Format(.Rows(i).Item(j), "n0")
                            Else
                                lValue = Format(.Rows(i).Item(j), "n" & Mid(CStr(lHeaderList(j)(1)), InStr(CStr(lHeaderList(j)(1)), ".") + 1).Length)
                            End If
                        End If
                        lTableHolzCell.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
                    Else
                        lTableHolzCell.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
                        lValue = c_format.to_string(.Rows(i).Item(j), CStr(lHeaderList(j)(1)))
                    End If
                    lTableHolzCell.Text = lValue
                    ' Rows with a nonzero LEVELOFGROUP get a dotted top border from column index
                    ' lType onward. With a value of 2, the first two cells have no border.
                    If lType <> 0 And lType - 1 < j Then
                        lTableHolzCell.BorderWidth = 1
                        lTableHolzCell.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Dot
                        lTableHolzCell.Borders = DevExpress.XtraPrinting.BorderSide.Top
                    End If
                    lTableHolzCell.WidthF = 1.0F
                    lTableRows(UBound(lTableRows)).Cells.Add(lTableHolzCell)
                Next
            Next
        End With

        GenTabrowHolzZustTable = lTableRows
    End Function
End Class
