' Builds DevExpress report table rows for an offer's goods list and wood list, and runs a customer
' check before printing. Each Gen function returns an array whose element 0 is the header row,
' followed by one row per printed data row. Each also passes a count of trailing fixed columns
' back through pFixColsByRef. Column id lists come from pipe-separated config strings stored on
' ANGEBOT_KOPF, with formats from GetColumn and captions from the module config, the wood
' column-name table or localized strings. GenTabHeaderCell builds the header cells for both
' tables, while CustPrufungBeforePrint runs on its own and only talks to a stored procedure and
' the message box.
Imports LanviVo.C_MssgBox
Imports MidetorLocCore.C_Loc
Imports WfpNGgen.C_Gen
Imports CalbeTra.c_format
Imports DorlaVex.C_Data


Partial Public Class C_Angebot

    ''' <summary>
    ''' Builds the goods table for one offer: a header row, one row per goods line, and an extra
    ''' wrapping row after any line that carries a remark (column 115). Rows that should get a solid
    ''' bottom line are tracked in cols and styled at the end.
    ''' </summary>
    Public Shared Function GenTabrowWaren(ByVal ID_ANGEBOT_Kopf As Integer, ByRef pFixColsByRef As Integer) As DevExpress.XtraReports.UI.XRTableRow()
        Dim bolSumme As Boolean = False
        ' These fixed ids are appended after the configured ids, so 116 is always present and
        ' intPreisCol ends up as the index of its last occurrence.
        Dim strCols As String = "107;112;106;126;125;114"
        strCols = strCols & ";" & 116
        Dim Moduleconfig As CalbeTra.ModuleConfig = MidetorNGgen.C_Gen.FillModuleColumns("ANGEBOTFADOC", "")
        '-------
        ' hier die config aus der DB auslesen
        Dim bolohneMWST As Boolean
        Dim strConfig As String
        Dim intNkLevel As Integer
        ' CONFIG_WAREN holds "ids|ohneMWST|level"; a row for this ID must exist, because Rows(0)
        ' is read directly.
        Dim dtConfig As DataTable = DorlaVex.C_Data.Table("SELECT CONFIG_WAREN FROM ANGEBOT_KOPF WHERE ID  = " & ID_ANGEBOT_Kopf)
        If IsDBNull(dtConfig.Rows(0)(0)) = True Then
            strConfig = "105;103"
            bolohneMWST = False
            'default
            intNkLevel = 0
        Else
            Dim a_strConfig As String() = Split(dtConfig.Rows(0)(0), "|")
            ' Padding to three elements makes missing parts Nothing: Nothing = "1" is False and
            ' "0" & Nothing gives 0. For example, "105;103|1|2" yields ids "105;103", net prices
            ' and level 2.
            ReDim Preserve a_strConfig(2)
            strConfig = a_strConfig(0)
            bolohneMWST = a_strConfig(1) = "1"
            intNkLevel = "0" & a_strConfig(2)
        End If
        dtConfig = Nothing
        '-------
        Dim pXRW(0) As DevExpress.XtraReports.UI.XRTableRow
        pXRW(0) = New DevExpress.XtraReports.UI.XRTableRow()


        Dim pXRCell As DevExpress.XtraReports.UI.XRTableCell
        Dim Modulformat As New ArrayList
        ' With the default config this gives 105;103;107;112;106;126;125;114;116, so configured
        ' columns come first and fixed ones last.
        Dim strColumns() As String = Split(strConfig & IIf(strCols = "", "", IIf(strConfig = "", "", ";") & strCols), ";")
        Dim Modulcolumns As New ArrayList
        Dim strFormat As String = ""
        If strColumns.Length = 1 AndAlso strColumns(0) = "" Then
            Return pXRW
        End If

        Dim intPreisCol As Integer = -1
        For i As Integer = 0 To UBound(strColumns)
            ' Prefixing "0" turns an empty entry into 0 instead of failing in CInt.
            If CInt("0" & strColumns(i).ToString) = 115 Then
                bolSumme = True
            End If
            If CInt("0" & strColumns(i).ToString) = 116 Then
                intPreisCol = i
            End If
            strFormat = ""
            ' GetColumn returns the format through strFormat; only ids it recognises are kept, so
            ' Modulcolumns and Modulformat stay parallel.
            Dim strGetCol As String = GetColumn(TypGen("ANGEBOTFADOC"), CInt(strColumns(i)), False, False, strFormat)
            If strGetCol <> "" Then
                Modulcolumns.Add(strColumns(i))
                Modulformat.Add(strFormat)
            End If
        Next
        Dim cols As New List(Of Integer)

        ' Since 116 is in strCols, the offset is -1 here, and every column index below that is
        ' counted from the end shifts one place left.
        Dim intBeschOffsset As Integer = If(intPreisCol = -1, 0, -1)

        Dim dtAngebotWaren As DataTable = GenWarenDt("ANGEBOTFADOC", "", "ANGEBOT_KOPF.ID = " & ID_ANGEBOT_Kopf, Modulcolumns, bolohneMWST, intNkLevel)
        dtAngebotWaren.Rows(dtAngebotWaren.Rows.Count - 1).Delete()
        Dim bolAngebotOhneMWST As Boolean = True
        For intRow As Integer = 0 To dtAngebotWaren.Rows.Count - 1
            ' Any row with a non-zero value in this column means the offer has VAT; an all-empty
            ' or all-zero column marks it as without VAT, which hides two columns.
            If dtAngebotWaren.Rows(intRow)(dtAngebotWaren.Columns.Count - 3 + intBeschOffsset).ToString <> "" Then
                If to_string(dtAngebotWaren.Rows(intRow)(dtAngebotWaren.Columns.Count - 3 + intBeschOffsset), Modulformat(CInt(dtAngebotWaren.Columns.Count - 3 + IIf(intPreisCol = -1, 0, -1)))) <> 0 Then
                    bolAngebotOhneMWST = False
                    Exit For
                End If
            End If
        Next


        ' With seven fixed ids and offset -1 this is 6 with VAT, or 7 - 2 - 1 = 4 without.
        pFixColsByRef = UBound(Split(strCols, ";")) + 1 + IIf(bolAngebotOhneMWST = True, -2, 0) + intBeschOffsset

        Dim strCaption As String
        For intcolumn As Integer = 0 To Modulcolumns.Count - 1 + intBeschOffsset
            strCaption = ""
            ' With VAT, the last header takes localized text 1822 instead of the module caption.
            If bolAngebotOhneMWST = False AndAlso intcolumn = Modulcolumns.Count - 1 + intBeschOffsset Then
                strCaption = MidetorLocCore.C_Loc.LoadColString(0, "1822", "").Item("1822")
            Else
                strCaption = Moduleconfig.GetCaptionByColId(CInt(strColumns(intcolumn)))
            End If

            ' Without VAT, the two header positions matching the hidden value columns are left
            ' out, keeping the header aligned with the data cells below.
            If Not bolAngebotOhneMWST OrElse Not (intcolumn = Modulcolumns.Count - 2 + intBeschOffsset Or intcolumn = Modulcolumns.Count - 3 + intBeschOffsset) Then
                ' The remark column has no header because its text goes into a separate row.
                If CInt("0" & strColumns(intcolumn).ToString) <> 115 Then
                    pXRW(UBound(pXRW)).Cells.Add(GenTabHeaderCell(strCaption, Modulformat(intcolumn), intcolumn = 0))
                End If
            End If

        Next

        Dim bemerkung As String = ""

        For intYRows As Integer = 0 To dtAngebotWaren.Rows.Count - 1
            bemerkung = ""
            ' The last table column is the subtotal marker; on subtotal rows the column at
            ' Count-5+offset is blanked before printing.
            If dtAngebotWaren.Rows(intYRows).Item(dtAngebotWaren.Columns.Count - 1) <> 0 Then
                dtAngebotWaren.Rows(intYRows).Item(dtAngebotWaren.Columns.Count - 5 + intBeschOffsset) = DBNull.Value
            End If

            ReDim Preserve pXRW(UBound(pXRW) + 1)
            pXRW(UBound(pXRW)) = New DevExpress.XtraReports.UI.XRTableRow()

            Dim intSubTot As Integer = dtAngebotWaren.Rows(intYRows).Item(dtAngebotWaren.Columns.Count - 1)
            Dim intMaxRows As Integer = dtAngebotWaren.Rows.Count

            ' Only regular lines start as candidates for the bottom line; a remark row can replace
            ' its line further down.
            If intSubTot = 0 Then
                cols.Add(UBound(pXRW))
            End If

            Dim intFontStyle As System.Drawing.FontStyle
            ' Subtotal rows are printed bold.
            If intSubTot = 0 Then
                intFontStyle = System.Drawing.FontStyle.Regular
            Else
                intFontStyle = System.Drawing.FontStyle.Bold
            End If

            pXRW(UBound(pXRW)).Font = New System.Drawing.Font(pXRW(UBound(pXRW)).Font.Name, pXRW(UBound(pXRW)).Font.Size, intFontStyle)

            For intxcol As Integer = 0 To dtAngebotWaren.Columns.Count - 2 + intBeschOffsset
                ' These skipped indices are the hidden value columns when the offer has no VAT,
                ' matching the header skip above.
                If Not bolAngebotOhneMWST OrElse Not (intxcol = dtAngebotWaren.Columns.Count - 3 + intBeschOffsset Or intxcol = dtAngebotWaren.Columns.Count - 4 + intBeschOffsset) Then
                    ' The remark is held back and rendered after the line's cells instead of as a
                    ' cell.
                    If CInt("0" & strColumns(intxcol).ToString) = 115 Then
                        bemerkung = dtAngebotWaren.Rows(intYRows).Item(intxcol).ToString()
                        Continue For
                    End If

                    pXRCell = New DevExpress.XtraReports.UI.XRTableCell()

                    ' Columns without a format print their raw text left-aligned; formatted
                    ' columns are right-aligned except the first.
                    Dim no_format As Boolean = Modulformat(intxcol) = ""

                    Dim content As String = ""
                    If no_format = True Then
                        pXRCell.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
                        content = dtAngebotWaren.Rows(intYRows).Item(intxcol).ToString()

                    Else

                        If intxcol <> 0 Then
                            pXRCell.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
                        End If

                        ' For column 107, the value in the 116 column picks the decimals. For
                        ' example, "2" selects "#,##0.00", so 1234.5 prints as 1,234.50, and any
                        ' other value falls back to the column's own format.
                        If CInt("0" & strColumns(intxcol).ToString) = 107 AndAlso intPreisCol <> -1 Then
                            Dim currMengeFormat As String = dtAngebotWaren.Rows(intYRows).Item(intPreisCol).ToString()
                            Select Case currMengeFormat
                                Case "0"
                                    content = to_string(dtAngebotWaren.Rows(intYRows).Item(intxcol), "#,##0")

                                Case "1"
                                    content = to_string(dtAngebotWaren.Rows(intYRows).Item(intxcol), "#,##0.0")

                                Case "2"
                                    content = to_string(dtAngebotWaren.Rows(intYRows).Item(intxcol), "#,##0.00")

                                Case "3"
                                    content = to_string(dtAngebotWaren.Rows(intYRows).Item(intxcol), "#,##0.000")

                                Case "4"
                                    content = to_string(dtAngebotWaren.Rows(intYRows).Item(intxcol), "#,##0.0000")

                                Case Else
                                    content = to_string(dtAngebotWaren.Rows(intYRows).Item(intxcol), Modulformat(intxcol))


                            End Select
                        Else
                            content = to_string(dtAngebotWaren.Rows(intYRows).Item(intxcol), Modulformat(intxcol))
                        End If
                    End If


                    pXRCell.Text = content
                    ' On a subtotal row, cells with an index up to the marker value get a dotted
                    ' top border. For example, a marker of 2 styles cells 0, 1 and 2.
                    If intSubTot <> 0 And intSubTot + 1 > intxcol Then
                        pXRCell.BorderWidth = 1
                        pXRCell.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Dot
                        pXRCell.Borders = DevExpress.XtraPrinting.BorderSide.Top
                    End If
                    pXRCell.WidthF = 1
                    pXRW(UBound(pXRW)).Cells.Add(pXRCell)
                End If
            Next

            ' The remark row takes over the bottom-line slot from its goods line, so the separator
            ' is drawn below the remark.
            If bemerkung <> "" Then
                'letzte Colmn das neue Tablerow
                cols.Remove(UBound(pXRW))

                ReDim Preserve pXRW(UBound(pXRW) + 1)
                pXRW(UBound(pXRW)) = New DevExpress.XtraReports.UI.XRTableRow With {.Tag = "IST_WAREN_BESCHREIBUNG"}
                pXRCell = New DevExpress.XtraReports.UI.XRTableCell With {.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft, .WidthF = 1, .WordWrap = True, .CanGrow = True, .CanShrink = True}
                pXRCell.Multiline = True
                pXRCell.Text = bemerkung
                pXRW(UBound(pXRW)).Cells.Add(pXRCell)

                ' Adds pFixColsByRef narrow empty cells after the remark cell, so the remark spans
                ' only the leading part of the table.
                For i As Integer = 0 To pFixColsByRef - 1
                    pXRW(UBound(pXRW)).Cells.Add(New DevExpress.XtraReports.UI.XRTableCell With {.WidthF = 1})
                Next
                cols.Add(UBound(pXRW))
            End If

        Next
        dtAngebotWaren = Nothing

        ' Solid bottom lines are drawn only when a remark column is configured. The header at
        ' index 0 is never in cols, because cols only receives indices of rows added after it.
        For row = 0 To UBound(pXRW)
            If bolSumme AndAlso cols.Contains(row) Then
                ' The trailing pFixColsByRef cells of each row are left without the line.
                For col = 0 To pXRW(row).Cells.Count - pFixColsByRef - 1
                    pXRW(row).Cells(col).BorderWidth = 1
                    pXRW(row).Cells(col).BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
                    pXRW(row).Cells(col).Borders = DevExpress.XtraPrinting.BorderSide.Bottom
                Next
            End If
        Next

        Return pXRW
    End Function

    ''' <summary>
    ''' Builds the wood table for one offer. Configured columns COL1..COLn are followed by quantity,
    ''' unit, an optional unit price and price; the unit price is left out for a delivery note
    ''' (bolLieferschein).
    ''' </summary>
    Public Shared Function GenTabrowHolz(ByVal ID_ANGEBOT_Kopf As Integer, bolLieferschein As Boolean, ByRef pFixColsByRef As Integer) As DevExpress.XtraReports.UI.XRTableRow()

        Dim intFarbwahl_new_holz As Integer = 0
        ' Only the first pipe part of CONFIG_HOLZ, the semicolon-separated column ids, is used
        ' below.
        Dim strConfig() As String = Split(DorlaVex.C_Data.Table("SELECT CONFIG_HOLZ FROM ANGEBOT_KOPF WHERE ID  = " & ID_ANGEBOT_Kopf).Rows(0)(0).ToString, "|")
        ReDim Preserve strConfig(2)

        Dim a_strConfig() As String = Split(IIf(IsNothing(strConfig(0)), "", strConfig(0)), ";")

        Dim pXRW(0) As DevExpress.XtraReports.UI.XRTableRow
        pXRW(0) = New DevExpress.XtraReports.UI.XRTableRow()

        ' When no ids are configured, only the empty header row is returned.
        If a_strConfig.Length = 1 AndAlso a_strConfig(0) = "" Then
            Return pXRW
        End If

        ' The captions of the configured columns are read by position from this table's first row.
        Dim cmdString2 As String = "SELECT COLUMN_NAME1,COLUMN_NAME2,COLUMN_NAME3,COLUMN_NAME4,COLUMN_NAME5,COLUMN_NAME6,COLUMN_NAME7,COLUMN_NAME8,COLUMN_NAME9,COLUMN_NAME10,COLUMN_NAME11,COLUMN_NAME12" & _
                                   " FROM ANGEBOT_HOLZ_COLUMN_NAMES" & _
                                   " WHERE ID_ANGEBOT_KOPF=" & ID_ANGEBOT_Kopf

        Dim ds2 As New DataTable
        ds2 = DorlaVex.C_Data.Table(cmdString2)
        Dim Modulformat As New ArrayList
        Dim strFormat As String = ""

        Dim Strsubtotal As String

        Strsubtotal = ""

        ' At most twelve columns are kept, matching COLUMN_NAME1..12 and COL1..COL12.
        If UBound(a_strConfig) > 11 Then
            ReDim Preserve a_strConfig(11)
        End If

        For i = 0 To UBound(a_strConfig)
            strFormat = ""
            ' Scanning stops at the first id GetColumn does not recognise, so later ids are
            ' dropped even if valid.
            Dim strGetCol As String = GetColumn(TypGen("ANGEBOT_HDS"), CInt(a_strConfig(i)), False, False, strFormat)
            If strGetCol = "" Then
                Exit For
            Else
                Strsubtotal = Strsubtotal & "ANGEBOT_HOLZ.COL" & (i + 1) & ","
                Modulformat.Add(strFormat)
                ' add the columnheader
                pXRW(UBound(pXRW)).Cells.Add(GenTabHeaderCell(ds2.Rows(0)(i).ToString, strFormat, i = 0))
            End If
        Next
        ' Localized captions for quantity, unit, unit price and price; the header formats only
        ' decide alignment.
        Dim musterenfo As Collection
        musterenfo = MidetorLocCore.C_Loc.LoadColString(2, "575,723,724,725", "")

        pXRW(UBound(pXRW)).Cells.Add(GenTabHeaderCell(musterenfo.Item("575"), "0.000", False))
        Modulformat.Add("#,##0.000")

        pXRW(UBound(pXRW)).Cells.Add(GenTabHeaderCell(musterenfo.Item("723"), "", False))
        Modulformat.Add("")

        If Not bolLieferschein Then
            pXRW(UBound(pXRW)).Cells.Add(GenTabHeaderCell(musterenfo.Item("724"), "0.00", False))
            Modulformat.Add("#,##0.00")
        End If

        pXRW(UBound(pXRW)).Cells.Add(GenTabHeaderCell(musterenfo.Item("725"), "0.00", False))
        Modulformat.Add("#,##0.00")

        ' The result columns are COL1..COLn, MENGE, KURZ, optionally PREIS_EINH, PREIS, then
        ' SUBTOTAL, ID and BEZEICHNUNG. Only the first Modulformat.Count columns are printed, so
        ' the last three are read by name only.
        Strsubtotal = "SELECT " & Strsubtotal & "ANGEBOT_HOLZ.MENGE,T_ME.KURZ," & IIf(bolLieferschein = False, "ANGEBOT_HOLZ.PREIS_EINH,", "") & "ANGEBOT_HOLZ.PREIS,ANGEBOT_HOLZ.SUBTOTAL, ANGEBOT_HOLZ.ID,ANGEBOT_HOLZ_ABSCHLAG.BEZEICHNUNG" & _
                      " FROM ANGEBOT_HOLZ " & _
                      " LEFT JOIN T_ME ON T_ME.ID = ANGEBOT_HOLZ.ID_T_ME" & _
                      " LEFT JOIN ANGEBOT_HOLZ_ABSCHLAG ON ANGEBOT_HOLZ_ABSCHLAG.ID = ANGEBOT_HOLZ.ID_ANGEBOT_HOLZ_ABSCHLAG" & _
                      " WHERE ANGEBOT_HOLZ.ID_ANGEBOT_KOPF = " & ID_ANGEBOT_Kopf & _
                      " ORDER BY ANGEBOT_HOLZ.ID"

        Dim dt As DataTable
        dt = DorlaVex.C_Data.Table(Strsubtotal)

        ' The last row is the grand total that SaveCol writes after the lots and subtotals; the
        ' table prints the rows before it.
        For intRowHolz As Integer = 0 To dt.Rows.Count - 2
            ReDim Preserve pXRW(UBound(pXRW) + 1)
            pXRW(UBound(pXRW)) = New DevExpress.XtraReports.UI.XRTableRow()

            ' intFarbwahl_new_holz counts consecutive subtotal rows and resets on each regular
            ' row, so the first subtotal after lots gets 1 and the next one gets 2.
            Dim intSubTot As Integer = dt.Rows(intRowHolz).Item("SUBTOTAL")

            Dim intFontStyle As System.Drawing.FontStyle
            If intSubTot = 0 Then
                intFontStyle = System.Drawing.FontStyle.Regular
                intFarbwahl_new_holz = 0
            Else
                intFontStyle = System.Drawing.FontStyle.Bold
                intFarbwahl_new_holz += 1
                intSubTot = intFarbwahl_new_holz
            End If
            pXRW(UBound(pXRW)).Font = New System.Drawing.Font(pXRW(UBound(pXRW)).Font.Name, pXRW(UBound(pXRW)).Font.Size, intFontStyle)

            For intColHolz As Integer = 0 To Modulformat.Count - 1

                Dim NewHolzCell As New DevExpress.XtraReports.UI.XRTableCell()
                Dim NewHolzCellContent As String = ""

                ' Count-2 is the unit price column, or the unit column on a delivery note; a
                ' discount label replaces its value.
                If intColHolz = Modulformat.Count - 2 AndAlso dt.Rows(intRowHolz).Item("BEZEICHNUNG").ToString <> "" Then
                    NewHolzCell.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
                    NewHolzCellContent = dt.Rows(intRowHolz).Item("BEZEICHNUNG").ToString
                ElseIf Modulformat.Item(intColHolz) = "" Then
                    NewHolzCell.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
                    NewHolzCellContent = dt.Rows(intRowHolz).Item(intColHolz).ToString
                Else

                    NewHolzCell.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight

                    ' Configured columns come back named COL1, COL2 and so on, so they print as
                    ' raw text; only the fixed value columns use their format.
                    If dt.Columns(intColHolz).ColumnName = "COL" & CStr(intColHolz + 1) Then
                        NewHolzCellContent = dt.Rows(intRowHolz).Item(intColHolz).ToString
                    Else
                        NewHolzCellContent = to_string(dt.Rows(intRowHolz).Item(intColHolz), Modulformat.Item(intColHolz))
                    End If

                End If
                NewHolzCell.Text = NewHolzCellContent

                ' A subtotal row with count k draws a dotted top border from cell k onward. For
                ' example, k = 1 leaves cell 0 unbordered.
                If intSubTot <> 0 And intSubTot - 1 < intColHolz Then
                    NewHolzCell.BorderWidth = 1
                    NewHolzCell.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Dot
                    NewHolzCell.Borders = DevExpress.XtraPrinting.BorderSide.Top
                End If
                NewHolzCell.WidthF = 1
                pXRW(UBound(pXRW)).Cells.Add(NewHolzCell)
            Next
        Next
        dt = Nothing
        ' This equals the number of fixed columns appended after the configured ones: four, or
        ' three on a delivery note.
        pFixColsByRef = 3 + IIf(bolLieferschein = False, 1, 0)
        Return pXRW
    End Function

    ''' <summary>
    ''' Header cells are left-aligned when they are first or unformatted, so they line up with the
    ''' data cells below.
    ''' </summary>
    Private Shared Function GenTabHeaderCell(ByVal Cap As String, ByVal strFormat As String, ByVal pFirstCell As Boolean) As DevExpress.XtraReports.UI.XRTableCell
        Dim pXRHeaderCell As New DevExpress.XtraReports.UI.XRTableCell()
        pXRHeaderCell.Text = Cap
        With pXRHeaderCell
            If pFirstCell Or strFormat = "" Then
                .TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
            Else
                .TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            End If
            .WidthF = 50
        End With
        Return pXRHeaderCell

    End Function

    ''' <summary>
    ''' Asks the custom stored procedure whether printing may go ahead and returns 1 to continue or
    ''' -1 to stop.
    ''' </summary>
    Public Shared Function CustPrufungBeforePrint(ByVal ID_Kopf As Integer, ByVal typeDruck As String) As Integer
        Dim intCustPruepass As Integer = 1
        Dim strSP As String = "cust_midetor_ANGEBOT_DRUCK_PRUF"
        ' The type is uppercased and bound as NVarChar(12) along with the header id, current user
        ' and ACL.
        Dim a_sqlparameters() As Microsoft.Data.SqlClient.SqlParameter = {DorlaVex.C_Data.ParBindInt32("pID_KOPF", ID_Kopf), DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User), _
                                                                          DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL), DorlaVex.C_Data.ParBindNVarCh("pTYPE", 12, typeDruck.ToUpper)}
        Dim dt As DataTable = DorlaVex.C_Data.Table(strSP, a_sqlparameters)
        Dim strTyp As String
        Dim strMssg As String
        ' With no rows, or fewer than two columns, no message is shown and the result stays 1.
        If dt.Rows.Count <> 0 Then
            If dt.Columns.Count >= 2 Then
                strTyp = dt.Rows(0)(0).ToString
                ' An empty message is replaced with text naming the procedure, so the box is never
                ' blank.
                strMssg = If(Trim(dt.Rows(0)(1).ToString) = "", "leer sp ( " & strSP & "  )", dt.Rows(0)(1).ToString)

                ' INFO only informs, FEHLER blocks, and SICHER lets the user decide; any other
                ' type passes silently.
                Select Case strTyp
                    Case "INFO"
                        ucMssgBox(strMssg, LanviVo.ucMssgBoxTyp.Information, "", "")
                    Case "FEHLER"
                        ucMssgBox(strMssg, LanviVo.ucMssgBoxTyp.Exclamation, "", "")
                        intCustPruepass = -1
                    Case "SICHER"
                        Dim ans As MsgBoxResult = ucMssgBox(strMssg, LanviVo.ucMssgBoxTyp.YesNo, "", "")
                        If ans = MsgBoxResult.Yes Then
                            intCustPruepass = 1
                        Else
                            intCustPruepass = -1
                        End If
                End Select
            End If

        End If

        Return intCustPruepass

    End Function

End Class
