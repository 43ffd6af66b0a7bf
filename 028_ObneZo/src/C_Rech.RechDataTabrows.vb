' Keeps HAB_RECH_DATA in step with one RECH_KOPF record and builds DevExpress report table rows
' for that record's goods. SaveHAB_RECH_DATA runs four statements in a fixed order: it inserts the
' missing rows, copies header and line values into them, picks a quantity by unit, and then runs a
' stored procedure. LoschenHAB_RECH_DATA clears contract and address links only if an option
' allows it and the user confirms. GenTabrowWaren reads the column layout stored in CONFIG_WAREN
' and fills it from GenWarenDt. It returns a row array with the header first and tells the caller
' how many trailing fixed cells each row has.
Imports System.Data
Imports Microsoft.Data.SqlClient

Imports CalbeTra.c_standard

Imports LanviVo.C_SharedData
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc
Imports System.Windows.Forms
Imports System.Drawing

Imports LanviVo.C_SharedFct
Imports CalbeTra.ModuleConfig

Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Imports WfpNGrep.C_Rep
Imports WfpNGgen

Imports LanviVo
Imports CalbeTra

Partial Public Class C_Rech


#Region "SaveHAB_RECH_DATA"

    ''' <summary>
    ''' The order matters. The two updates join HAB_RECH_DATA with INNER JOIN, so they only reach
    ''' rows that the insert has already created. The MENGE update also reads the ID_T_ME that the
    ''' first update has just written.
    ''' </summary>
    Public Shared Sub SaveHAB_RECH_DATA(pIdRechKopf As Integer)
        ' The LEFT JOIN combined with "ID Is NULL" inserts only the HAB and address pairs that
        ' have no row yet, so running this again creates no duplicates. The current user is
        ' recorded as both creator and last modifier.
        ExecuteSQL("INSERT INTO HAB_RECH_DATA (ID_HAB,ID_USERS,ID_USERS_ANDERUNG,ID_T_KAT_ADRESS) " &
                    "SELECT RECH_HOLZ_HAB.ID_HAB," & ID_User & "," & ID_User & ",RECH_KOPF.ID_T_KAT_ADRESS " &
                    "FROM RECH_KOPF INNER JOIN RECH_HOLZ ON RECH_HOLZ.ID_RECH_KOPF = RECH_KOPF.ID " &
                    "INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_HOLZ = RECH_HOLZ.ID " &
                    "LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS " &
                    "AND RECH_HOLZ_HAB.ID_HAB = HAB_RECH_DATA.ID_HAB " &
                    "WHERE HAB_RECH_DATA.ID Is NULL AND RECH_KOPF.ID = " & pIdRechKopf
        )


        ' The contract header is kept when IST_VERTRAEGE_BEIBEHALTEN = 1 and is otherwise
        ' overwritten from RECH_KOPF. DATUM_PREISFINDUNG is reset to NULL when there is no price
        ' contract, and is otherwise set to the current time on every save.
        ExecuteSQL(
            "UPDATE HAB_RECH_DATA SET " &
            "ID_VERTRAG_KOPF= CASE WHEN RECH_KOPF.IST_VERTRAEGE_BEIBEHALTEN = 1 THEN HAB_RECH_DATA.ID_VERTRAG_KOPF ELSE RECH_KOPF.ID_VERTRAG_KOPF END," &
            "ID_ADR         = RECH_KOPF.ID_ADR_KU," &
            "ID_T_ME        = RECH_HOLZ.ID_T_ME," &
            "PREIS_EINH     = RECH_HOLZ.PREIS_EINH," &
            "ID_T_MWST      = RECH_HOLZ.ID_T_MWST," &
            "ID_VERTRAG_MENGEN  = RECH_HOLZ_HAB.ID_VERTRAG_MENGEN," &
            "ID_VERTRAG_PREIS = RECH_HOLZ_HAB.ID_VERTRAG_PREIS," &
            "DATUM_PREISFINDUNG = CASE WHEN RECH_HOLZ_HAB.ID_VERTRAG_PREIS IS NULL THEN NULL ELSE GETDATE() END," &
            "ID_T_WAEHRUNG  = RECH_KOPF.ID_T_WAEHRUNG," &
            "KURS           = RECH_KOPF.KURS," &
            "DATUM_ANDERUNG = GETDATE(),ID_USERS_ANDERUNG = " & ID_User &
            " FROM RECH_KOPF INNER JOIN RECH_HOLZ ON RECH_HOLZ.ID_RECH_KOPF = RECH_KOPF.ID " &
            "INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_HOLZ = RECH_HOLZ.ID " &
            "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS " &
            "AND RECH_HOLZ_HAB.ID_HAB = HAB_RECH_DATA.ID_HAB " &
            "WHERE RECH_KOPF.ID = " & pIdRechKopf)

        ' The first unit flag that is set wins, in CASE order. For example, a unit with FM=0 and
        ' RM=1 takes HAB.MENGE_RM. If no unit is set, the result is NULL. If a unit has none of
        ' the flags set, it falls back to HAB.MENGE.
        ExecuteSQL(
            "UPDATE HAB_RECH_DATA set " &
            "MENGE = CASE WHEN T_ME.ID IS NULL THEN NULL " &
            "WHEN T_ME.FM   =1 THEN HAB.KUBATUR " &
            "WHEN T_ME.RM   =1 THEN HAB.MENGE_RM " &
            "WHEN T_ME.ATTO =1 THEN HAB.MENGE_ATTO " &
            "WHEN T_ME.SRM  =1 THEN HAB.MENGE_SRM " &
            "WHEN T_ME.MWH  =1 THEN HAB.MENGE_MWH " &
            "WHEN T_ME.TRANSP  =1 THEN HAB.MENGE_TRANSP " &
            "WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO " &
            "ELSE HAB.MENGE END " &
            "FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID " &
            "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB " &
            "AND HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS " &
            "INNER JOIN HAB on HAB.ID = HAB_RECH_DATA.ID_HAB " &
            "LEFT JOIN T_ME on T_ME.ID = HAB_RECH_DATA.ID_T_ME " &
            "WHERE RECH_KOPF.ID = " & pIdRechKopf)

        ' The option SQLspErloes can name a different stored procedure, and an empty value falls
        ' back to the default one. The procedure receives the header ID as pID_RECH_KOPF.
        Dim _SQLname As String = C_Optionen.GetText("SQLspErloes")
        If _SQLname = "" Then _SQLname = "wfp_RECH_ERLOES_CALC"

        ExecuteSQL(_SQLname,
            ParBindInt32("pID_RECH_KOPF", pIdRechKopf)
                  )

    End Sub

#End Region
#Region "LoschenHAB_RECH_DATA"

    ''' <summary>
    ''' SQLid_HAB is placed as it is inside IN (...), so it must be a non-empty, comma-separated
    ''' list of HAB_RECH_DATA IDs.
    ''' </summary>
    Public Shared Sub LoschenHAB_RECH_DATA(SQLid_HAB As String)
        ' The rows are never deleted. Only ID_VERTRAG_KOPF and ID_ADR are set to NULL, and only
        ' when the option equals exactly 1 and the user answers Yes to message SI-RE-12.
        If C_Optionen.GetNumber("LOSCHEN_BMREGS") <> 1 Then Exit Sub

        Dim pAnswer As MsgBoxResult
        pAnswer = C_MssgBox.Meldung("SI-RE-12", ucMssgBoxTyp.ucYesNo, "", "")
        If pAnswer <> MsgBoxResult.Yes Then Exit Sub

        ExecuteSQL(
            "UPDATE HAB_RECH_DATA SET " &
            "ID_VERTRAG_KOPF= NULL," &
            "ID_ADR         = NULL," &
            "DATUM_ANDERUNG = GETDATE(),ID_USERS_ANDERUNG = " & ID_User &
            " WHERE ID IN (" & SQLid_HAB & ")")
    End Sub
#End Region


#Region "GenTabrowWaren"

    ''' <summary>
    ''' Element 0 of the result is the header row, followed by one row per data row plus any
    ''' description rows. pFixColsByRef returns the number of trailing fixed cells, which
    ''' description rows pad to.
    ''' </summary>
    Public Shared Function GenTabrowWaren(pIdRechKopf As Integer, pIstLieferschein As Boolean, ByRef pFixColsByRef As Integer,
                                          pLanguage As String) As XRTableRow()

        Dim pModuleConfigLang As New CalbeTra.ModuleConfig
        ' The fixed codes are always appended after the configured ones. Delivery notes leave out
        ' 106, and 194 is added in both cases.
        Dim pFixCols As String = IIf(pIstLieferschein = False, "107;112;106;126;125;114", "107;112;126;125;114")
        pFixCols &= ";194" 'TotalMenge
        pModuleConfigLang = C_Gen.FillModuleColumns("RECHFADOC", pLanguage)

        Dim pColumnsSQL As String = "SELECT CONFIG_WAREN FROM RECH_KOPF WHERE ID  = " & pIdRechKopf
        Dim pIstFaktureKopf As Boolean = False

        Dim pVisibleCols As String
        Dim pIstPaletten As Boolean
        Dim pSortiments As Integer
        Dim pConfig As DataTable = Table(pColumnsSQL)
        ' CONFIG_WAREN has the form "cols|flag|count". When it is NULL, only 105 and 103 are
        ' shown, with no pallets and 0 sortiments. Rows(0) requires that the RECH_KOPF row exists.
        If IsDBNull(pConfig.Rows(0).Item(0)) Then
            pVisibleCols = "105;103"
            pIstPaletten = False
            pSortiments = 0
        Else
            Dim pConfigSplit() As String = Split(pConfig.Rows(0).Item(0), "|", -1)
            ' Padding to three elements makes the missing parts Nothing. A value of "105;103"
            ' therefore gives flag False and count CInt("0")=0. A value of "105;103|1|2" gives
            ' True and 2.
            ReDim Preserve pConfigSplit(2)

            pVisibleCols = pConfigSplit(0)

            pIstPaletten = CStr(pConfigSplit(1)) = "1"
            pSortiments = CInt("0" & pConfigSplit(2))
        End If
        pConfig = Nothing

        ' The semicolon is inserted only when both parts are non-empty. For example, "105;103" on
        ' an invoice yields nine codes, ending with 194.
        Dim pColArr() As String = Split(pVisibleCols & IIf(pFixCols = "", "", IIf(pVisibleCols = "", "", ";") & pFixCols), ";", -1)
        Dim pColName As String
        Dim pHeader() As XRTableRow = {New XRTableRow()}
        Dim pTabrowCols As New ArrayList
        Dim pCaptionCols As New ArrayList

        Dim pHIDCol As Integer

        If pColArr.Length = 1 AndAlso pColArr(0) = "" Then Return pHeader   'ohne diese Zeile gibt's fehlermeldung

        pHIDCol = -1
        ' Code 905 switches on the bottom borders, and pHIDCol stores the position of 194. The
        ' later loops use one index for pColArr, pTabrowCols and the DataTable columns, which
        ' requires every code to resolve here. pColName receives the format string, and an empty
        ' format marks a text column.
        For i As Integer = 0 To UBound(pColArr)
            If CInt("0" & pColArr(i).ToString) = 905 Then pIstFaktureKopf = True
            If CInt("0" & pColArr(i).ToString) = 194 Then pHIDCol = i
            pColName = ""
            If C_Gen.GetColumn(C_Gen.TypGen("RECHFADOC"), CInt(pColArr(i)),
                                 False, False, pColName) <> "" Then
                pCaptionCols.Add(pColArr(i))
                pTabrowCols.Add(pColName)
            End If
        Next


        Dim pCP As New List(Of Integer)
        Dim pDTw As DataTable = GenWarenDt("RECHFADOC", "", "RECH_KOPF.ID = " & pIdRechKopf, pCaptionCols, pIstPaletten, pSortiments)
        ' The last row returned by GenWarenDt is discarded before anything is rendered.
        pDTw.Rows(pDTw.Rows.Count - 1).Delete()

        ' pReturnHeader stays True only if every row's value in column Count-3 is empty or formats
        ' to 0; that index moves one further left when 194 is present. In that case, that column
        ' and the one before it are left out of both the header and the data rows. For example,
        ' with 10 columns and no 194, column 7 is checked and columns 6 and 7 are dropped.
        Dim pReturnHeader As Boolean = True
        For i As Integer = 0 To pDTw.Rows.Count - 1
            If CStr(pDTw.Rows(i).Item(pDTw.Columns.Count - 3 + IIf(pHIDCol = -1, 0, -1)).ToString) <> "" Then
                If c_format.to_string(pDTw.Rows(i).Item(pDTw.Columns.Count - 3 + IIf(pHIDCol = -1, 0, -1)), CStr(pTabrowCols.Item(pDTw.Columns.Count - 3 + IIf(pHIDCol = -1, 0, -1)))) <> 0 Then
                    pReturnHeader = False
                    Exit For
                End If
            End If
        Next

        ' The count is the number of fixed codes, minus 2 when that pair is hidden, minus 1 when
        ' 194 is present, because 194 is never drawn. For example, on an invoice with both
        ' conditions: 7-2-1=4.
        pFixColsByRef = UBound(Split(pFixCols, ";", -1)) + 1 + IIf(pReturnHeader = True, -2, 0) + IIf(pHIDCol = -1, 0, -1) 'Für 105 und 103

        ' When 194 is present, the loop ends one caption early, so that column gets no header
        ' cell.
        For i As Integer = 0 To pCaptionCols.Count - 1 + IIf(pHIDCol = -1, 0, -1)
            Dim pText As String = ""
            If pReturnHeader = False AndAlso i = pCaptionCols.Count - 1 + IIf(pHIDCol = -1, 0, -1) Then
                pText = LoadColString(0, "1822", pLanguage).Item("1822") 'die zahlen wollen nach dem haben
            Else
                pText = C_Gen.GetColumnCaption(CInt(pColArr(i).ToString),
                                                     pModuleConfigLang)
            End If

            ' The Not covers the whole OrElse, so code 905 never gets a header cell, and neither
            ' does the hidden pair.
            If Not (pReturnHeader AndAlso (i = pCaptionCols.Count - 2 + IIf(pHIDCol = -1, 0, -1) OrElse i = pCaptionCols.Count - 3 + IIf(pHIDCol = -1, 0, -1)) OrElse CInt("0" & pColArr(i).ToString) = 905) Then
                pHeader(UBound(pHeader)).Cells.Add(GenTabHeaderCell(pText, pTabrowCols(i), i = 0))
            End If
        Next

        Dim pOpmerkungArt As String

        pOpmerkungArt = ""

        For i As Integer = 0 To pDTw.Rows.Count - 1
            pOpmerkungArt = ""
            ' The last DataTable column is a row-type flag. For non-zero rows, the column at
            ' Count-5 (shifted when 194 is present) is blanked.
            If pDTw.Rows(i).Item(pDTw.Columns.Count - 1) <> 0 Then pDTw.Rows(i).Item(pDTw.Columns.Count - 5 + IIf(pHIDCol = -1, 0, -1)) = DBNull.Value

            ReDim Preserve pHeader(UBound(pHeader) + 1)
            pHeader(UBound(pHeader)) = New XRTableRow
            Dim pFontStyle As System.Drawing.FontStyle
            Dim pLastCol As Integer = CInt(pDTw.Rows(i).Item(pDTw.Columns.Count - 1))
            Dim pTotalRows As Integer = pDTw.Rows.Count
            ' Rows with flag 0 are regular rows and go into pCP, the list that receives bottom
            ' borders later. Rows with any other flag are drawn bold.
            If pLastCol = 0 Then pCP.Add(UBound(pHeader))
            pFontStyle = If(pLastCol = 0, System.Drawing.FontStyle.Regular, System.Drawing.FontStyle.Bold)
            pHeader(UBound(pHeader)).Font = New System.Drawing.Font(pHeader(UBound(pHeader)).Font.Name, pHeader(UBound(pHeader)).Font.Size, pFontStyle)

            For j As Integer = 0 To pDTw.Columns.Count - 2 + IIf(pHIDCol = -1, 0, -1)
                If Not (pReturnHeader AndAlso (j = pDTw.Columns.Count - 3 + IIf(pHIDCol = -1, 0, -1) OrElse j = pDTw.Columns.Count - 4 + IIf(pHIDCol = -1, 0, -1))) Then
                    ' The value of code 905 becomes a separate description row after this row
                    ' instead of a cell.
                    If CInt("0" & pColArr(j).ToString) = 905 Then
                        pOpmerkungArt = pDTw.Rows(i).Item(j).ToString
                    Else
                        Dim pCell As New XRTableCell
                        Dim pValue As String = ""
                        ' An empty format means the raw text is left-aligned. Formatted values are
                        ' right-aligned, except in the first column.
                        If pTabrowCols(j) = "" Then
                            pCell.TextAlignment = TextAlignment.MiddleLeft
                            pValue = pDTw.Rows(i).Item(j).ToString
                        Else
                            If j <> 0 Then pCell.TextAlignment = TextAlignment.MiddleRight
                            ' For code 107, the 194 column gives the number of decimals. For
                            ' example, "2" formats 1234.5 with "#,##0.00". Values outside 0–4 fall
                            ' back to the column's own format.
                            If CInt("0" & pColArr(j).ToString) = 107 AndAlso pHIDCol <> -1 Then
                                Dim pFormatStelle As String = pDTw.Rows(i).Item(pHIDCol).ToString
                                Select Case pFormatStelle
                                    Case "0"
                                        pValue = c_format.to_string(pDTw.Rows(i).Item(j), "#,##0")
                                    Case "1"
                                        pValue = c_format.to_string(pDTw.Rows(i).Item(j), "#,##0.0")
                                    Case "2"
                                        pValue = c_format.to_string(pDTw.Rows(i).Item(j), "#,##0.00")
                                    Case "3"
                                        pValue = c_format.to_string(pDTw.Rows(i).Item(j), "#,##0.000")
                                    Case "4"
                                        pValue = c_format.to_string(pDTw.Rows(i).Item(j), "#,##0.0000")
                                    Case Else
                                        pValue = c_format.to_string(pDTw.Rows(i).Item(j), CStr(pTabrowCols(j)))
                                End Select
                            Else
                                pValue = c_format.to_string(pDTw.Rows(i).Item(j), CStr(pTabrowCols(j)))
                            End If
                        End If
                        pCell.Text = pValue
                        ' In flagged rows, every cell with an index of at most the flag gets a
                        ' dotted top border. For example, flag 2 marks cells 0 to 2.
                        If pLastCol <> 0 And pLastCol + 1 > j Then
                            pCell.BorderWidth = 1.0!
                            pCell.BorderDashStyle = BorderDashStyle.Dot
                            pCell.Borders = BorderSide.Top
                        End If
                        pCell.WidthF = 1
                        pHeader(UBound(pHeader)).Cells.Add(pCell)
                    End If
                End If
            Next

            ' The description row takes the data row's place in pCP, so the border lands below it.
            ' It has one wrapping text cell followed by pFixColsByRef empty cells.
            If pOpmerkungArt <> "" Then
                pCP.Remove(UBound(pHeader))
                ReDim Preserve pHeader(UBound(pHeader) + 1)
                pHeader(UBound(pHeader)) = New XRTableRow With {.Tag = "IST_WAREN_BESCHREIBUNG"}

                Dim pCell As New XRTableCell With {.TextAlignment = TextAlignment.MiddleLeft,
                                                        .WidthF = 1,
                                                        .WordWrap = True,
                                                        .CanGrow = True,
                                                        .CanShrink = True,
                                                        .Multiline = True,
                                                        .Text = pOpmerkungArt
                                                       }

                pHeader(UBound(pHeader)).Cells.Add(pCell)


                For j As Integer = 0 To pFixColsByRef - 1
                    pCell = New XRTableCell With {
                                                       .WidthF = 1
                                                      }
                    pHeader(UBound(pHeader)).Cells.Add(pCell)
                Next
                pCP.Add(UBound(pHeader))
            End If
        Next
        pDTw = Nothing

        ' This runs only when 905 is configured. Each row in pCP gets a solid bottom border on
        ' every cell except the trailing fixed cells.
        For i As Integer = 0 To UBound(pHeader)
            If Not (pIstFaktureKopf AndAlso pCP.Contains(i)) Then Continue For
            For j As Integer = 0 To pHeader(i).Cells.Count - pFixColsByRef - 1
                pHeader(i).Cells(j).BorderWidth = 1.0!
                pHeader(i).Cells(j).BorderDashStyle = BorderDashStyle.Solid
                pHeader(i).Cells(j).Borders = BorderSide.Bottom
            Next
        Next

        pModuleConfigLang = C_Gen.FillModuleColumns("RECH_HDS", "")

        Return pHeader
    End Function
#End Region
    ''' <summary>
    ''' Prefixing "0" keeps the number numeric, so 15 becomes "015". An empty string is returned
    ''' when no row is found or LANGUAGE is NULL or empty.
    ''' </summary>
    Public Shared Function getLanguage(pIdRechKopf As Integer) As String
        Dim pDT As DataTable = Table("SELECT RECH_KOPF.LANGUAGE " &
                                          " FROM RECH_KOPF LEFT JOIN ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU " &
                                          " WHERE RECH_KOPF.ID=0" & pIdRechKopf)
        If pDT.Rows.Count > 0 AndAlso pDT.Rows(0).Item("LANGUAGE").ToString <> "" Then
            getLanguage = pDT.Rows(0).Item("LANGUAGE").ToString
        Else
            pDT = Nothing

            getLanguage = ""
        End If
    End Function

#Region "GenTabrowHolz"

    ''' <summary>
    ''' Passes all arguments unchanged to GenTabrowHolzNew, including the ByRef fixed-column count.
    ''' </summary>
    Public Shared Function GenTabrowHolz(pIdRechKopf As Integer, pIstLieferschein As Boolean, ByRef pFixColsByRef As Integer,
                                         pLanguage As String) As XRTableRow()
        Return GenTabrowHolzNew(pIdRechKopf, pIstLieferschein, pFixColsByRef, pLanguage)
    End Function

#End Region
End Class
