' Collects geo-positioned records for the IDs in the temp table #IZ_ADD and shows them as map
' points in a print assistant. It also runs the KLR update procedure and refreshes the form,
' exports the gvIZ grid into a spreadsheet template, and opens a record from the focused grid row.
' Finally it starts the AI chat helpers, each behind the same right check. The coordinate methods
' need #IZ_ADD to exist on the current connection with IDs already in it. Several methods share
' TypIZ and gvIZ. The coordinate methods, the KLR refresh and the record opening all show
' WaitFormDialog and must close it on every exit.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports CyvaTra
Imports LanreTo
Imports WfpNGgen
Imports WfpLocCore
Imports ZenroRa
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.XtraTreeList
Imports ValvaLia
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraEditors


Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reads each STEH_PROTOKOLL row whose header ID is in #IZ_ADD and that has a geometry. It
    ''' converts each point from its stored SRID to WGS84, builds a name and a tooltip for it, and
    ''' hands the list to the map print assistant.
    ''' </summary>
    Private Sub CoordinatesSteh()

        ' The wait form is opened here, so both exits below (no rows, and after the loop) must
        ' close it.
        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))

        ' INNER JOIN plus IS NOT NULL keeps only rows with a geometry. The LEFT JOINs keep rows
        ' that lack species, BHD level or header, and those columns arrive as DBNull, which
        ' ToString turns into empty text. STY is read as LAT and STX as LONG.
        Dim dtPtcl As DataTable = C_Data.Table(" SELECT STEH_PROTOKOLL.ID, STEH_PROTOKOLL_KOPF.NUMMER " &
                            " ,GEO_POSITION.GEO.STY AS LAT, " &
                            " GEO_POSITION.GEO.STX AS LONG " &
                            ",GEO_POSITION.GEO.STSrid  AS SRID   " &
                            " ,T_HOLZART.KURZ AS T_HOLZART_KURZ  " &
                            " ,T_STEH_BHD_STUFEN.BHD  " &
                            " ,T_STEH_BHD_STUFEN.STUFE " &
                            " ,STEH_PROTOKOLL.STUCK " &
                            " ,STEH_PROTOKOLL.KUBATUR " &
                            " FROM STEH_PROTOKOLL  " &
                            " INNER JOIN GEO_POSITION ON GEO_POSITION.ID = STEH_PROTOKOLL.ID_GEO_POSITION " &
                            " LEFT JOIN T_HOLZART  ON T_HOLZART.ID = STEH_PROTOKOLL.ID_T_HOLZART " &
                            " LEFT JOIN T_STEH_BHD_STUFEN  ON T_STEH_BHD_STUFEN.ID = STEH_PROTOKOLL.ID_T_STEH_BHD_STUFEN " &
                            " LEFT JOIN STEH_PROTOKOLL_KOPF ON STEH_PROTOKOLL_KOPF.ID= STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF " &
                            " WHERE " &
                            " GEO_POSITION.GEO IS NOT NULL AND STEH_PROTOKOLL_KOPF.ID IN ( SELECT ID FROM  #IZ_ADD ) ")

        ' The wait form is closed before the message, so it does not stay open after the early
        ' exit.
        If dtPtcl.Rows.Count = 0 Then
            WaitFormDialog.CloseForm()
            C_MssgBox.Meldung("FE-HE-09", ucMssgBoxTyp.ucCritical, "", "")
            Exit Sub
        End If

        ' Only the caption keys loaded here can be read from colStrPos. A new tooltip label needs
        ' its key added to this list.
        Dim colStrPos As Collection = C_Loc.LoadColString(2, "1331,1321,1322,1326,573,576", "")


        ' Always true at this point, because the empty case has already exited.
        If dtPtcl.Rows.Count > 0 Then
            Dim lstGmapPoint As List(Of C_GmapPoint) = New List(Of C_GmapPoint)

            ' The converter gets the configured default SRID. Each row still passes its own SRID,
            ' so points stored in different reference systems are each converted from their own.
            Dim geoData As GalleZa.C_GeoData = New GalleZa.C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))

            For i As Integer = 0 To dtPtcl.Rows.Count - 1


                Dim geoPoint As GalleZa.GeoPoint = geoData.ConvertToWGS84(
                    New GalleZa.GeoPoint(CStr(dtPtcl.Rows(i)("LAT")), CStr(dtPtcl.Rows(i)("LONG"))), CInt(dtPtcl.Rows(i)("SRID").ToString()))


                ' Five lines of "label: value". BHD and STUFE share one line, as "label1/label2:
                ' bhd/stufe". KUBATUR goes through c_format.to_string with the pattern 0.00.
                Dim newTooltip As String = colStrPos("1331") & ": " & dtPtcl.Rows(i)("NUMMER").ToString() & vbNewLine &
                    colStrPos("1326") & ": " & dtPtcl.Rows(i)("T_HOLZART_KURZ").ToString() & vbNewLine &
                    colStrPos("1321") & "/" & colStrPos("1322") & ": " & dtPtcl.Rows(i)("BHD").ToString() & "/" & dtPtcl.Rows(i)("STUFE").ToString() & vbNewLine &
                    colStrPos("573") & ": " & dtPtcl.Rows(i)("STUCK").ToString() & vbNewLine &
                    colStrPos("576") & ": " & c_format.to_string(dtPtcl.Rows(i)("KUBATUR").ToString(), "0.00")

                ' The name shows number, BHD and level. For example, NUMMER 17, BHD 30 and STUFE 2
                ' give "17 [ 30/2 ]".
                Dim gMapPoint As C_GmapPoint = New C_GmapPoint With {
                    .ID = CInt(dtPtcl.Rows(i)("ID").ToString()),
                    .Name = String.Format("{0} [ {1}/{2} ]", dtPtcl.Rows(i)("NUMMER").ToString(), dtPtcl.Rows(i)("BHD").ToString(), dtPtcl.Rows(i)("STUFE").ToString()),
                    .Latitude = geoPoint.Wgs84_Latit,
                    .Longtitude = geoPoint.Wgs84_Longit,
                    .Tooltip = newTooltip
                    }

                lstGmapPoint.Add(gMapPoint)
            Next


            WaitFormDialog.CloseForm()

            ' Lets pending window messages, such as the wait form closing, be processed before the
            ' assistant is created.
            Application.DoEvents()


            ' The assistant is disposed as soon as RunView returns, so it must not be used after
            ' this block.
            Dim pForm As CalneRio.F_GMapPrintAssistent = New CalneRio.F_GMapPrintAssistent(False)

            pForm.RunView(TypIZ, CStr(colStrPos("1331")), lstGmapPoint)
            pForm.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Maps the IDs in #IZ_ADD to distinct polter IDs in #IZ_POL. It asks the user to confirm when
    ''' that count is above the configured limit. It then loads one row per polter with summed
    ''' quantities and joined text lists and shows them as map points.
    ''' </summary>
    Private Sub CoordinatesPolter()

        ' #IZ_POL must be dropped on every path before this method runs again, because CREATE
        ' fails if the table still exists. The cancel branch and the step after the main query
        ' both drop it.
        C_Data.ExecuteSQL("CREATE TABLE #IZ_POL (ID int)")
        ' GROUP BY removes duplicates, so a polter referenced by several HAB rows is stored once.
        ' Rows with no polter are skipped.
        C_Data.ExecuteSQL("INSERT INTO #IZ_POL (ID) SELECT HAB.ID_POLTER FROM HAB WHERE HAB.ID IN (SELECT ID FROM #IZ_ADD) AND HAB.ID_POLTER IS NOT NULL GROUP BY HAB.ID_POLTER")

        ' An unset or zero option falls back to 1000 points.
        Dim cntMax As Integer = C_Optionen.GetNumber("GMAP_MAX_POI_COUNT")
        If cntMax = 0 Then cntMax = 1000

        ' Example: 1200 polters against the default 1000 triggers the question. The limit goes
        ' inside the braces after the message key. Any answer other than Yes drops the temp table
        ' and leaves.
        If C_Data.Table("SELECT COUNT(ID) CNT FROM  #IZ_POL").Rows(0)(0) > cntMax Then
            If C_MssgBox.Meldung("SI-GM-05{" & cntMax & "}", ucMssgBoxTyp.ucYesNo, "", "") <> MsgBoxResult.Yes Then
                C_Data.ExecuteSQL("DROP TABLE #IZ_POL")
                Exit Sub
            End If
        End If

        ' Shown only after the count check, so the question is never covered by the wait form.
        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))

        ' POL_HAB sums MENGE, KUBATUR and STK per polter. It joins distinct header names, lot
        ' numbers and unit codes with STUFF over FOR XML PATH, where STUFF cuts the leading ", ":
        ' ", A, B" becomes "A, B". The whole row goes to c_hab.GetPolterTooltip, so the aliases
        ' here are the names that method sees.
        Dim dtPtcl As DataTable = C_Data.Table(" SELECT POLTER.ID, POLTER.NUMMER POLTER_NR," &
                            "    GEO_POSITION.GEO.STY AS LAT, " &
                            " GEO_POSITION.GEO.STX AS LONG " &
                            ",GEO_POSITION.GEO.STSrid  AS SRID," &
                            "    POL_HAB.KUBATUR,POL_HAB.MENGE,  POL_HAB.STK, POL_HAB.HAB_NAME, POL_HAB.LOSNR as LOS_NR , POL_HAB.T_ME_KURZ " &
                            " , dbo.cust_f_wfp_GetPolterToolTip( POLTER.ID,'HIZ') CUST_TEXT1 " &
                            " FROM POLTER " &
                            " LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = POLTER.ID_GEO_POSITION " &
                            " LEFT JOIN (SELECT HAB.ID_POLTER, " &
                            "            SUM(HAB.MENGE) AS MENGE, " &
                            " SUM(HAB.KUBATUR) AS KUBATUR, SUM(HAB.STK) AS STK, " &
                            "             STUFF((SELECT DISTINCT ', ' + HK2.NAME FROM HAB H1 LEFT JOIN HAB_KOPF HK2 ON HK2.ID = H1.ID_HAB_KOPF " &
                            "                   WHERE H1.ID_POLTER = HAB.ID_POLTER AND HK2.NAME IS NOT NULL FOR XML PATH(''), TYPE).value('.', 'nvarchar(max)'), 1, 2, '') AS HAB_NAME, " &
                            "            STUFF((SELECT DISTINCT ', ' + HLK2.LOSNR FROM HAB H2 LEFT JOIN HAB_LOS_KOPF HLK2 ON HLK2.ID = H2.ID_LOS_KOPF " &
                            "                   WHERE H2.ID_POLTER = HAB.ID_POLTER AND HLK2.LOSNR IS NOT NULL FOR XML PATH(''), TYPE).value('.', 'nvarchar(max)'), 1, 2, '') AS LOSNR," &
                            "             STUFF((SELECT DISTINCT ', ' + TM2.KURZ FROM HAB H3 LEFT JOIN T_ME TM2 ON TM2.ID = H3.ID_T_ME " &
                            "                   WHERE H3.ID_POLTER = HAB.ID_POLTER AND TM2.KURZ IS NOT NULL FOR XML PATH(''), TYPE).value('.', 'nvarchar(max)'), 1, 2, '') AS T_ME_KURZ " &
                            "            FROM HAB " &
                            "            WHERE HAB.ID_POLTER IN ( SELECT ID FROM  #IZ_POL ) " &
                            "            GROUP BY HAB.ID_POLTER ) POL_HAB ON POL_HAB.ID_POLTER = POLTER.ID " &
                            " WHERE " &
                            " GEO_POSITION.GEO IS NOT NULL AND POLTER.ID IN ( SELECT ID FROM  #IZ_POL ) ")

        ' Dropped right after the query and before the empty check, so neither later exit leaves
        ' the table behind.
        C_Data.ExecuteSQL("DROP TABLE #IZ_POL")

        If dtPtcl.Rows.Count = 0 Then
            WaitFormDialog.CloseForm()
            C_MssgBox.Meldung("FE-HE-09", ucMssgBoxTyp.ucCritical, "", "")
            Exit Sub
        End If

        ' Always true here, because the empty case has already exited.
        If dtPtcl.Rows.Count > 0 Then


            Dim lstGmapPoint As List(Of C_GmapPoint) = New List(Of C_GmapPoint)

            Dim geoData As GalleZa.C_GeoData = New GalleZa.C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))

            ' Loaded once and reused for every row's tooltip.
            Dim lstTootlTipFields As List(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem) = c_hab.GetTooltipFields()

            For i As Integer = 0 To dtPtcl.Rows.Count - 1

                Dim geoPoint As GalleZa.GeoPoint = geoData.ConvertToWGS84(
                     New GalleZa.GeoPoint(CStr(dtPtcl.Rows(i)("LAT")), CStr(dtPtcl.Rows(i)("LONG"))), CInt(dtPtcl.Rows(i)("SRID").ToString()))

                ' Unlike the Steh points, the name is only the polter number, and the tooltip text
                ' comes from c_hab.
                Dim gMapPoint As C_GmapPoint = New C_GmapPoint With {
                    .ID = CInt(dtPtcl.Rows(i)("ID").ToString()),
                    .Name = dtPtcl.Rows(i)("POLTER_NR").ToString(),
                    .Latitude = geoPoint.Wgs84_Latit,
                    .Longtitude = geoPoint.Wgs84_Longit,
                    .Tooltip = CStr(c_hab.GetPolterTooltip(dtPtcl.Rows(i), True, lstTootlTipFields))
                    }

                lstGmapPoint.Add(gMapPoint)
            Next

            WaitFormDialog.CloseForm()

            Application.DoEvents()


            Dim pForm As CalneRio.F_GMapPrintAssistent = New CalneRio.F_GMapPrintAssistent(False)
            pForm.RunView(TypIZ, CStr(ColString("567")), lstGmapPoint)
            pForm.Dispose()

        End If

    End Sub

    Private Sub bsiZwischenSumme_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bsiZwischenSumme.ItemClick

    End Sub
    ''' <summary>
    ''' The filter panel text of gvIZ takes the skin's warning colour unless the ini setting
    ''' FilterDisplayStyle is "Visual". gvIZ2 below is always tinted.
    ''' </summary>
    Private Sub gvIZ_CustomDrawFilterPanel(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawObjectEventArgs) Handles gvIZ.CustomDrawFilterPanel
        If C_XML.IniXmlConfigGridKey("FilterDisplayStyle", C_SharedData.IniFilePath) <> "Visual" Then
            e.Appearance.ForeColor = CommonColors.GetWarningColor(UserLookAndFeel.Default.ActiveLookAndFeel)
        End If
    End Sub
    Private Sub gvIZ2_CustomDrawFilterPanel(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawObjectEventArgs) Handles gvIZ2.CustomDrawFilterPanel
        e.Appearance.ForeColor = CommonColors.GetWarningColor(UserLookAndFeel.Default.ActiveLookAndFeel)
    End Sub
    ''' <summary>
    ''' A button click passes True, so a missing right is reported to the user.
    ''' </summary>
    Private Sub bbiKLRRefresh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKLRRefresh.ItemClick

        KLRRefresh(True)

    End Sub
    ''' <summary>
    ''' Runs the KLR update procedure in a transaction and shows its first result row as a message.
    ''' It then refreshes the caption and tree. bolDialog controls whether the read-only message
    ''' appears, and False also clears the columns of both grids.
    ''' </summary>
    Private Sub KLRRefresh(bolDialog As Boolean)

        If C_Rights.IsNodeReadOnly("KIZ") Then
            If bolDialog = True Then C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ucCritical, "", "")
            Exit Sub
        End If

        ' The transaction opens before the Try. It is committed on success and rolled back in
        ' Catch.
        C_Data.BeginTransaction()

        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))

        Try
            Dim dtRes As New DataTable

            Dim cmnd As String = "cust_wfp_KLR_TABLE_UPD"

            Dim ParCol() As Microsoft.Data.SqlClient.SqlParameter = {
                C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)
            }

            ' The procedure is called with the current user and ACL IDs, and its result set is
            ' read into dtRes.
            dtRes = C_Data.Table(cmnd, ParCol)

            C_Data.Commit()

            WaitFormDialog.CloseForm()

            ' Exit Try skips only the message. The grid clearing and refresh after End Try still
            ' run.
            If dtRes.Rows.Count = 0 Then Exit Try
            If dtRes.Columns.Count < 2 Then Exit Try

            Dim strMsgType As String = dtRes.Rows(0)(0).ToString()
            ' Column 0 holds the message type and column 1 the text. Blank text is replaced by a
            ' line naming the call, for example "leer sp ( cust_wfp_KLR_TABLE_UPD  pID_USERS=5,
            ' pID_ACL=2 )".
            Dim strMsgText As String = If(Trim(dtRes.Rows(0)(1).ToString()) = "", "leer sp ( cust_wfp_KLR_TABLE_UPD  " &
                                          "pID_USERS=" & C_SharedData.ID_User & ", " &
                                          "pID_ACL=" & C_SharedData.ID_ACL & " )",
                                          dtRes.Rows(0)(1).ToString())

            ' Any type other than these three shows nothing. The answer to the yes/no box is not
            ' read.
            Select Case strMsgType

                Case "INFO"
                    C_MssgBox.ucMssgBox(strMsgText, ucMssgBoxTyp.ucInformation, "", "")
                Case "FEHLER"
                    C_MssgBox.ucMssgBox(strMsgText, ucMssgBoxTyp.ucCritical, "", "")
                Case "SICHER"
                    C_MssgBox.ucMssgBox(strMsgText, ucMssgBoxTyp.ucYesNo, "", "")
            End Select

        Catch ex As Exception
            C_Data.Rollback()
            WaitFormDialog.CloseForm()

            ' The braces carry the procedure call and the exception text into the message.
            C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & " cust_wfp_KLR_TABLE_UPD  " &
                                          "pID_USERS=" & C_SharedData.ID_User & ", " &
                                          "pID_ACL=" & C_SharedData.ID_ACL & " )" & vbCrLf & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ucCritical, "", "")

        End Try

        ' Runs whether the procedure succeeded or failed.
        If bolDialog = False Then
            gvIZ.Columns.Clear()
            gvIZ2.Columns.Clear()
        End If

        ' Both refreshes run on every path past the rights check, including after a rollback.
        RefreshFormCaption()
        RefreshTreeView(True)

    End Sub
    ''' <summary>
    ''' Turns a 1-based column number into spreadsheet letters. For 28: (27 Mod 26)=1 gives "B",
    ''' then CInt(27/26)=1, then (0 Mod 26) gives "A", so the result is "AB". For 26 the result is
    ''' "Z". Zero or negative numbers return an empty string.
    ''' </summary>
    Private Function getColumnName(columnIndex As Integer) As String

        Dim name As String = String.Empty
        While columnIndex > 0
            Dim modulo As Integer = (columnIndex - 1) Mod 26
            name = Convert.ToChar(65 + modulo).ToString() & name
            columnIndex = CInt((columnIndex - modulo) / 26)
        End While
        Return name

    End Function

    ''' <summary>
    ''' Fills the first sheet of the clicked item's template (its path is the item's Tag) with gvIZ:
    ''' captions in row 1 and data from row 2. It saves a copy in the temp folder and opens it.
    ''' </summary>
    Private Sub ExcelVorlageClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Cursor.Current = Cursors.WaitCursor
        Dim templatePath As String = CStr(e.Item.Tag)
        Dim workbook As New DevExpress.Spreadsheet.Workbook()
        Dim file As String = ""
        Try
        ' Loaded and saved as Xlsm, so the template is read as a macro-enabled workbook.
        workbook.LoadDocument(templatePath, DevExpress.Spreadsheet.DocumentFormat.Xlsm)
        Dim worksheet As DevExpress.Spreadsheet.Worksheet = workbook.Worksheets(0)
        Dim startrow As Integer = 1
        Dim columnName As String
        ' Füge die Spaltenüberschriften hinzu
        For i As Integer = 0 To gvIZ.Columns.Count - 1 Step 1
            ' getColumnName is 1-based, so grid column 0 becomes "A".
            columnName = getColumnName(i + 1)
            Dim cellReference As String = columnName & startrow.ToString()
            worksheet.Cells(cellReference).SetValueFromText(gvIZ.Columns(i).Caption)
        Next
        ' Füge die Zeilen hinzu
        For j As Integer = 0 To gvIZ.RowCount - 1 Step 1
            For i As Integer = 0 To gvIZ.Columns.Count - 1 Step 1
                columnName = getColumnName(i + 1)
                ' Covers every column in gvIZ.Columns, not only the visible ones. DBNull cells
                ' stay empty, and other values are written as text through SetValueFromText.
                Dim cellValue = gvIZ.GetRowCellValue(j, gvIZ.Columns(i).FieldName)
                If Not IsDBNull(cellValue) Then
                    ' Grid row j lands one row below the headers. For example, j=0 goes to row 2.
                    Dim cellReference As String = "" & columnName & (startrow + j + 1).ToString()
                    worksheet.Cells(cellReference).SetValueFromText(CStr(cellValue))
                End If
            Next
        Next
        ' The output takes the template's file name, so a later export from the same template
        ' overwrites the earlier file.
        file = C_SharedData.WindowsTempPath &
                             IO.Path.GetFileNameWithoutExtension(templatePath) & ".xlsm"
        workbook.SaveDocument(file, DevExpress.Spreadsheet.DocumentFormat.Xlsm)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' The caption is German when the UI culture name contains "de".
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, CStr(IIf(Threading.Thread.CurrentThread.CurrentUICulture.ToString().Contains("de"), "Fehlermeldung", "Error message")), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            ' Finally runs before the Catch's Exit Sub, so the workbook is always disposed.
            ' OpenFile is reached only after a successful save.
            workbook.Dispose()
        End Try
        Cursor.Current = Cursors.Default
        Try
            C_PrintXtra.OpenFile(file)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, CStr(IIf(Threading.Thread.CurrentThread.CurrentUICulture.ToString().Contains("de"), "Fehlermeldung", "Error message")), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the record behind the focused grid row. It narrows the focused tree node's FROM and
    ''' WHERE text by each visible column's value in that row, then finds the distinct IDs.
    ''' </summary>
    Private Sub bbiAufnahProt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAufnahProt.ItemClick
        If gvIZ.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.ucCritical, "", "")
            Exit Sub
        End If
        ' A tree node with no Tag, or a Tag without Separator, jumps to the end label and does
        ' nothing.
        If tlIZ.FocusedNode.Tag = "" Then
            GoTo neuOben3
        End If
        If InStr(tlIZ.FocusedNode.Tag, Separator) = 0 Then
            GoTo neuOben3
        End If
        ' The text before the first Separator is the FROM part, and the rest, in parentheses, is
        ' the WHERE part. For example, "T1" & Separator & "X=1" gives "T1" and "(X=1)".
        Dim strFrom As String = Mid$(tlIZ.FocusedNode.Tag, 1, InStr(tlIZ.FocusedNode.Tag, Separator) - 1)
        Dim strWhere As String = "(" & Mid$(tlIZ.FocusedNode.Tag, InStr(tlIZ.FocusedNode.Tag, Separator) + Len(Separator)) & ")"
        ' The split result is discarded at once by ReDim. Only the visible columns decide the
        ' conditions.
        Dim arrColSort() As String = Split(gvIZ.Tag, ";")
        ReDim arrColSort(gvIZ.VisibleColumns.Count - 1)
        For j = 0 To gvIZ.VisibleColumns.Count - 1
            ' Each visible column's Tag keeps the text after its first "_" as its column number.
            ' For example, "C_12" gives "12", and a Tag without "_" is kept whole.
            arrColSort(j) = Mid$(gvIZ.VisibleColumns(j).Tag, InStr(gvIZ.VisibleColumns(j).Tag, "_") + 1)
        Next
        Dim rowdr As DataRow = gvIZ.GetDataRow(gvIZ.FocusedRowHandle)
        For j = 0 To arrColSort.Length - 1
            Dim strColumn = C_Gen.TypGen(TypIZ)
            Dim icol As Integer = arrColSort(j)
            Dim erste As Boolean = True
            Dim gruppenVerlauf As Boolean = True
            Dim strResultRead As String = ""
            ' Only columns for which GetColumn returns an expression add joins through GetFrom.
            ' They also add a condition from IsStr, built on the column format and the row value
            ' taken at the column's AbsoluteIndex.
            Dim str = C_Gen.GetColumn(strColumn, icol, erste, gruppenVerlauf, strResultRead)
            If str <> "" Then
                strFrom = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), arrColSort(j), strFrom)
                strWhere = strWhere & " AND " & C_Gen.IsStr(str, C_Gen.GetFormat(C_Gen.TypGen(TypIZ), arrColSort(j)), rowdr(gvIZ.VisibleColumns(j).AbsoluteIndex))
            End If
        Next
        Dim intRecID As Integer = 0
        ' Grouping by the column-1 expression yields one row per distinct ID.
        Dim strSql As String = "SELECT " &
                               C_Gen.GetColumn(C_Gen.TypGen(TypIZ), 1, False, False, "") & " FROM " & strFrom & " WHERE " & strWhere & " GROUP BY " & C_Gen.GetColumn(C_Gen.TypGen(TypIZ), 1, False, False, "")
        Dim dtGrp As DataTable = C_Data.Table(strSql)
        ' Exactly one ID opens directly. More than 50 is refused. Any other count goes to the
        ' selection grid.
        If dtGrp.Rows.Count = 1 Then
            'wenn nur 1 auswahl, dann komplett öffnen.
            intRecID = dtGrp.Rows(0)(0)
        Else
            'wenn mehrere Ids ausgewählt -> Selektionsmaske laden
            If dtGrp.Rows.Count > 50 Then
                C_MssgBox.Meldung("FE-GL-53", ucMssgBoxTyp.ucCritical, "", "")
                Exit Sub
            End If

            ' The picker lists the matching header IDs with NUMMER and ZUSATZTEXT, ordered by
            ' NUMMER.
            strSql = "SELECT ID,NUMMER,ZUSATZTEXT LANG FROM STEH_PROTOKOLL_KOPF WHERE ID IN (SELECT " & C_Gen.GetColumn(C_Gen.TypGen(TypIZ), 1, False, False, "") & " FROM " & strFrom & " WHERE " & strWhere & ") ORDER BY NUMMER "
            C_Position.GridHelp(Me, bbiAufnahProt.Caption, intRecID, strSql)
        End If
        dtGrp = Nothing
        ' Nothing opens while intRecID is still 0.
        If intRecID = 0 Then Exit Sub
        c_mdiRun.RunF_Steh(Me, intRecID)
' Target of both GoTo jumps, so an unusable tree Tag ends the handler silently.
neuOben3:
    End Sub

    ''' <summary>
    ''' All three AI handlers check the same right, HIZ_AI, before passing the form and gvIZ to
    ''' C_AI.
    ''' </summary>
    Private Sub bbiAIChat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAIChat.ItemClick
        If C_Rights.IsNodeReadOnly("HIZ_AI") Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ucCritical, "", "")
            Exit Sub
        End If
        C_AI.RunChatAssitent(Me, gvIZ)
    End Sub

    Private Sub bbiAIChatDx_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAIChatDx.ItemClick
        If C_Rights.IsNodeReadOnly("HIZ_AI") Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ucCritical, "", "")
            Exit Sub
        End If
        C_AI.RunChatAssitentDX(Me, gvIZ)
    End Sub

    Private Sub bbiAIChatGridTooling_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAIChatGridTooling.ItemClick
        If C_Rights.IsNodeReadOnly("HIZ_AI") Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ucCritical, "", "")
            Exit Sub
        End If
        C_AI.RunChatAssitentTooling(Me, gvIZ)
    End Sub

End Class
