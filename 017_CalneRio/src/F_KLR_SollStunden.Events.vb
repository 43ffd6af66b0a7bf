' Event handlers for a ribbon form that keeps yearly target hours: one tab edits a header record
' (year, organisation, working-day count) and the other a banded grid with one row per day number
' and one hours column per month. New and Copy put the form into create mode through two button
' tags: bbiNeu.Tag holds "NEW" and bbiNeuUndKopie.Tag holds the ID of the header to copy from.
' Save reads both tags and writes either the header or the grid cells by SQL. The shared weekend
' and holiday lists feed cell drawing, editor blocking, the working-day summary, Enter-key copying
' and prefilling. Whether Save is enabled is what marks edit mode for closing, prefilling and
' double-click editing.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Data
Imports ObraBex
Imports DevExpress.Utils.Gesture
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports MidetorNGgen
Imports JaldeRio
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Localization

Partial Public Class F_KLR_SollStunden
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Saves whichever tab is active: on the header tab it validates and writes SOLLSTUNDEN_KOPF,
    ''' otherwise it writes the hour cells of the focused header.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim lngNum As Integer
        Dim bolCopyMonatesStunden As Boolean

        bolCopyMonatesStunden = False
        If xtcMain.SelectedTabPage.Name = xtpKopf.Name Then
            ' Each early Exit Sub below skips EnableButtons(True), so Save stays enabled;
            ' F_FormClosing relies on that to tell that saving failed.
            If Not LanviVo.C_Layout.RequiredCheckDX("", gcControlsKopf) Then
                Exit Sub
            End If

            If Not UniqueJahr() Then
                C_MssgBox.Meldung("FE-G1-26{" & ucnJahr.Value & "}", ucMssgBoxTyp.Exclamation)
                ucnJahr.Focus()
                Exit Sub
            End If

            ' lngNum stays 0 for a new header and takes the focused row's ID when editing. The
            ' field pairs below swap their name to "" when lngNum is not 0, so creator, creation
            ' date and ACL are written only on insert.
            If bbiNeu.Tag = "NEW" Then
                bolCopyMonatesStunden = True
            Else
                'Änderung
                lngNum = CInt(gvSollJahr.GetDataRow(gvSollJahr.FocusedRowHandle).Item("ID").ToString)
            End If

            Dim blnPropose As Boolean
            LanviVo.C_Layout.ExecuteFormatSQL("SOLLSTUNDEN_KOPF", "ID", lngNum, New Object(,) {
                                                  {If(lngNum = 0, "ID_USERS", ""), C_SharedData.ID_User},
                                                  {If(lngNum = 0, "DATUM", ""), "GETDATE()"},
                                                  {If(lngNum = 0, "ID_ACL", ""), C_SharedData.ID_ACL},
                                                  {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                  {"DATUM_ANDERUNG", "GETDATE()"},
                                                  {"ARBEITSTAGE", ucnArbeitstage},
                                                  {"JAHR", ucnJahr.Value},
                                                  {"ID_ACL_ORG", uchACLOrg}})

            'Copy Monateststunden, wenn "NEUE Sollstunden-Kopf und Copy gecklickt wurder
            blnPropose = False
            ' Copy runs only for a new header whose copy tag holds a positive ID. New sets that
            ' tag to "", so a plain New never copies. CInt("0" & tag) reads "" as 0 and "17" as
            ' 17.
            If bolCopyMonatesStunden _
                 AndAlso Not bbiNeuUndKopie.Tag.ToString = "" _
                 AndAlso CInt("0" & bbiNeuUndKopie.Tag.ToString) > 0 Then
                Dim idKopiert As Integer = CInt("0" & bbiNeuUndKopie.Tag.ToString)
                ' Duplicates every month/day/hours row of the source header under lngNum.
                C_Data.ExecuteSQL("INSERT INTO SOLLSTUNDEN (ID_SOLLSTUNDEN_KOPF , MONAT, TAG, STUNDEN  ) select " & lngNum & "  ID_SOLLSTUNDEN_KOPF , MONAT, TAG, STUNDEN  from SOLLSTUNDEN  where  SOLLSTUNDEN.ID_SOLLSTUNDEN_KOPF =" & idKopiert)
                blnPropose = True
            End If

            EnableButtons(True)
            RefreshGrid(lngNum)

            ' The hours grid is reloaded only when rows were copied, so the copied hours show at
            ' once.
            If blnPropose Then
                RefreshGrid_Stunden(lngNum)
            End If

        Else    'Save Grid
            ' Each entry is a Decimal array {month, day, hours} built from one non-empty hours
            ' cell.
            Dim listStunden As New ArrayList

            ' CloseEditor commits a value still being typed, so it is included in the rows read
            ' below.
            bgvStunden.CloseEditor()
            lngNum = CInt(gvSollJahr.GetDataRow(gvSollJahr.FocusedRowHandle).Item("ID").ToString)
            'Alle stunden Zeilen holen
            For i As Integer = 0 To bgvStunden.RowCount - 1
                Dim rh As Integer = bgvStunden.GetRowHandle(i)
                If bgvStunden.GetDataRow(rh) IsNot Nothing Then
                    Dim intTag As Integer = CInt("0" & bgvStunden.GetDataRow(rh).Item("TAG_NR").ToString)
                    'jede Monat beachten
                    For intColCtr As Integer = 0 To bgvStunden.Columns.Count - 1
                        If bgvStunden.Columns(intColCtr).FieldName.StartsWith("TAG_STUNDEN_") Then
                            ' The cell is read from the DataRow by the grid column's index, so the
                            ' grid's column order has to match the data table's column order.
                            If bgvStunden.GetDataRow(rh)(intColCtr).ToString <> "" Then
                                Dim intMonth As Integer = getMonthByColumn(bgvStunden.Columns(intColCtr).FieldName)
                                Dim decValue As Decimal = bgvStunden.GetDataRow(rh)(intColCtr)
                                listStunden.Add(New Decimal() {intMonth, intTag, decValue})
                            End If
                        End If
                    Next
                End If
            Next

            ' With no filled cells the header's rows are deleted. "=0" & lngNum still gives a
            ' numeric literal, for example "=05" for 5.
            If listStunden.Count = 0 Then
                'Delete all
                C_Data.Table("DELETE FROM SOLLSTUNDEN where ID_SOLLSTUNDEN_KOPF =0" & lngNum)
            Else
                Dim strSelect As String = ""
                For intStunden As Integer = 0 To listStunden.Count - 1
                    ' Builds one SELECT per entry joined by UNION ALL, for example " SELECT 5
                    ' ID_KOPF , 3 MONAT , 14 TAG, 7.5 STUNDEN". Commas are replaced with dots
                    ' because a decimal can print as "7,5" under a comma culture, and SQL needs
                    ' "7.5".
                    strSelect &= If(strSelect = "", "", " union all") & String.Format(" SELECT {0} ID_KOPF , {1} MONAT , {2} TAG, {3} STUNDEN   ", lngNum, listStunden(intStunden)(0), listStunden(intStunden)(1), Replace(listStunden(intStunden)(2).ToString, ",", "."))
                Next
                ' The MERGE targets only this header's rows through the CTE. Matching month/day
                ' rows get new hours, new cells are inserted, and rows whose cell was cleared are
                ' deleted, so the table ends up exactly matching the grid.
                C_Data.ExecuteSQL(" WITH T AS ( SELECT  ID_SOLLSTUNDEN_KOPF ID_KOPF , MONAT, TAG, STUNDEN  FROM SOLLSTUNDEN WHERE ID_SOLLSTUNDEN_KOPF=0" & lngNum & " ) " &
                                  " MERGE T AS target USING ( " & strSelect & " ) AS Source " &
                                  "  ON (target.ID_KOPF = Source.ID_KOPF AND target.MONAT = Source.MONAT AND target.TAG = Source.TAG ) " &
                                  " WHEN MATCHED " &
                                  " THEN  UPDATE SET target.STUNDEN = Source.STUNDEN " &
                                  " WHEN NOT MATCHED BY target THEN " &
                                  " INSERT ( ID_KOPF , MONAT, TAG, STUNDEN ) VALUES ( ID_KOPF, MONAT, TAG, STUNDEN ) " &
                                  " WHEN NOT MATCHED BY Source  THEN  " &
                                  "  DELETE; ")

            End If

            RefreshGrid_Stunden(lngNum)
            RefreshGrid(lngNum)
        End If

        EnableButtons(True)
        bolChanged = True
    End Sub

    ''' <summary>
    ''' Deletes the focused header through C_Delete.SollStunden and refreshes only if that call
    ''' reports success.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If gvSollJahr.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Exclamation)
            Exit Sub
        End If

        Dim lngNum As Integer

        ' The guard above has already exited on a negative handle, so this condition always holds
        ' here.
        If gvSollJahr.FocusedRowHandle >= 0 Then
            lngNum = CInt(gvSollJahr.GetDataRow(gvSollJahr.FocusedRowHandle).Item("ID").ToString)
        End If

        If C_Delete.SollStunden(lngNum) Then
            bolChanged = True
            Application.DoEvents()
            ' RefreshGrid(0) reloads the list without a specific header to focus, because the
            ' deleted one is gone.
            RefreshGrid(0)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Cancel drops the edits by reloading from the database. CInt of Nothing is 0 when no row is
    ''' focused.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)
        RefreshGrid(CInt(gvSollJahr.GetFocusedRowCellValue("ID")))
    End Sub

    ''' <summary>
    ''' An enabled Save means unsaved edits. Yes saves and cancels the close if Save is still
    ''' enabled afterwards, No discards through Cancel, and Cancel keeps the form open. The grid
    ''' layout is stored only when closing goes ahead.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcSollJahr})
    End Sub

    ''' <summary>
    ''' One handler serves every export format. e.Item tells c_grid.Export which format was clicked,
    ''' and the active tab picks the grid.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick
        If xtcMain.SelectedTabPage.Name = xtpKopf.Name Then
            c_grid.Export(gcSollJahr, gvSollJahr, e.Item)
        Else
            c_grid.Export(gcStunden, bgvStunden, e.Item)
        End If
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        If xtcMain.SelectedTabPage.Name = xtpKopf.Name Then
            C_PrintXtra.DruckPreview(gcSollJahr, Me.Text, 1)
        Else
            C_PrintXtra.DruckPreview(gcStunden, xtpStunden.Text, 1)
        End If
    End Sub

    ''' <summary>
    ''' Clicking the caption button of the export group opens the export popup at the mouse
    ''' position.
    ''' </summary>
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    ''' <summary>
    ''' Double-clicking a header row starts editing, but only if Edit is enabled and visible and the
    ''' hit test lands on a row rather than on the column headers or empty space.
    ''' </summary>
    Private Sub gvSolstunden_DoubleClick(sender As Object, e As EventArgs) Handles gvSollJahr.DoubleClick
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As GridView = CType(sender, GridView)
            Dim pt As Point = view.GridControl.PointToClient(MousePosition)
            Dim info As GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow = True Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Total summaries on TAG_NAME_ columns count a month's working days: rows where that month's
    ''' day name is filled and the day is neither weekend nor holiday. sumArbeitsTage is reset at
    ''' Start and returned at Finalize. For example, a month with 31 named days, 9 weekend days and
    ''' 1 holiday shows 21.
    ''' </summary>
    Private Sub bgvStunden_CustomSummaryCalculate(sender As Object, e As CustomSummaryEventArgs) Handles bgvStunden.CustomSummaryCalculate
        If e.IsTotalSummary AndAlso (TryCast(e.Item, GridSummaryItem)).FieldName.StartsWith("TAG_NAME_") Then
            Select Case e.SummaryProcess
                Case CustomSummaryProcess.Start
                    sumArbeitsTage = 0
                Case CustomSummaryProcess.Calculate
                    Dim strColumname As String = TryCast(e.Item, GridSummaryItem).FieldName
                    Dim intMonth As Integer = getMonthByColumn(strColumname)
                    If intMonth > 0 AndAlso e.RowHandle >= 0 Then
                        Dim intDay As Integer = CInt("0" & bgvStunden.GetDataRow(e.RowHandle).Item("TAG_NR").ToString)
                        If bgvStunden.GetDataRow(e.RowHandle)(strColumname).ToString <> "" Then
                            If Not IsWeekned(intMonth, intDay) Then
                                If Not IsHoliday(intMonth, intDay) Then
                                    sumArbeitsTage += 1
                                End If
                            End If
                        End If
                    End If
                Case CustomSummaryProcess.Finalize
                    e.TotalValue = sumArbeitsTage

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Enters create mode: the "NEW" tag and an empty copy tag tell Save to insert a header without
    ''' copying, and the header fields are cleared.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        bbiNeu.Tag = "NEW"
        bbiNeuUndKopie.Tag = ""
        EnableButtons(False)
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcControlsKopf)
        SetTabCaption()
        ucnJahr.Focus()
    End Sub

    ''' <summary>
    ''' Returns True when no other header has the same year and organisation. An empty organisation
    ''' matches only headers whose ID_ACL_ORG is NULL. While editing, the current ID is excluded so
    ''' the record does not clash with itself.
    ''' </summary>
    Private Function UniqueJahr() As Object
        Dim lngNum As Integer

        lngNum = 0
        If gvSollJahr.FocusedRowHandle >= 0 Then
            lngNum = CInt(gvSollJahr.GetDataRow(gvSollJahr.FocusedRowHandle).Item("ID").ToString)
        End If

        Return Not C_Data.Table("SELECT COUNT(ID) FROM  SOLLSTUNDEN_KOPF S WHERE S.JAHR = 0" & CLng(Val(ucnJahr.Value)) & If(uchACLOrg.ValueID = "", " AND S.ID_ACL_ORG IS NULL ", " AND S.ID_ACL_ORG=" & CLng(Val(uchACLOrg.ValueID))) & If(bbiNeu.Tag = "NEW", "", " AND S.ID <>0" & lngNum)).Rows(0)(0) > 0
    End Function

    ''' <summary>
    ''' For a holiday, the hours cell shows the holiday's short name from listHoliday in place of
    ''' its value.
    ''' </summary>
    Private Sub bgvStunden_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles bgvStunden.CustomDrawCell
        If e.RowHandle >= 0 AndAlso e.Column.FieldName.StartsWith("TAG_STUNDEN_") Then
            Dim intTagNr As Integer = CInt("0" & bgvStunden.GetDataRow(e.RowHandle).Item("TAG_NR").ToString)
            Dim intMonatNr As Integer = getMonthByColumn(e.Column.FieldName)
            If intTagNr <> 0 AndAlso intMonatNr <> 0 AndAlso IsHoliday(intMonatNr, intTagNr) = True Then
                Dim findHoliday As MyList = listHoliday.Where(Function(x) x.ID = intTagNr AndAlso x.Tag = intMonatNr).FirstOrDefault
                If findHoliday IsNot Nothing Then
                    e.DisplayText = findHoliday.Name
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Colours day cells: an empty day name for that month (a day number the month lacks) gets the
    ''' disabled colour, weekends the warning colour, and holidays the success colour with white
    ''' text. The holiday colour is set last, so it wins over the weekend colour. Columns without a
    ''' month number keep their style.
    ''' </summary>
    Private Sub bgvStunden_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles bgvStunden.RowCellStyle
        If e.RowHandle >= 0 Then
            Dim intTagNr As Integer = CInt("0" & bgvStunden.GetDataRow(e.RowHandle).Item("TAG_NR").ToString)
            Dim intMonatNr As Integer = getMonthByColumn(e.Column.FieldName)
            If intTagNr <> 0 AndAlso intMonatNr <> 0 Then
                If bgvStunden.GetDataRow(e.RowHandle).Item("TAG_NAME_" & intMonatNr).ToString = "" Then
                    e.Appearance.BackColor = C_GridDX.DisabledColor()
                Else
                    If IsWeekned(intMonatNr, intTagNr) Then
                        e.Appearance.BackColor = DevExpress.LookAndFeel.DXSkinColors.FillColors.Warning
                    End If
                    If IsHoliday(intMonatNr, intTagNr) Then
                        e.Appearance.BackColor = DevExpress.LookAndFeel.DXSkinColors.FillColors.Success
                        e.Appearance.ForeColor = Color.White
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds listWeekend for the given year with one entry per Saturday or Sunday, storing the
    ''' day as ID and the month as Tag.
    ''' </summary>
    Private Sub Fill_Weekned(intYear As Integer)
        listWeekend.Clear()

        For intaum As Integer = 1 To 31
            For intMonat As Integer = 1 To 12
                'Kann sein, 31 Februar gibt kein Datum gibt (Ausnahmefehler)
                Dim max As Integer = Date.DaysInMonth(intYear, intMonat)

                If intaum <= max Then
                    Dim dte As Date = New DateTime(intYear, intMonat, intaum)
                    Select Case dte.DayOfWeek
                        Case DayOfWeek.Saturday, DayOfWeek.Sunday
                            listWeekend.Add(New MyList("", intaum, CStr(intMonat)))
                    End Select
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Loads the year's holidays from TSM_FEIERTAGE into listHoliday, with KURZ as the name, the
    ''' day as ID and the month as Tag.
    ''' </summary>
    Private Sub Fill_Holiday(intYear As Integer)
        listHoliday.Clear()
        Dim dataC As DataTable
        dataC = C_Data.Table("select MONTH(DATUM) MONAT, DAY(DATUM)  TAG , KURZ from TSM_FEIERTAGE WHERE YEAR(DATUM) = 0" & intYear)
        For intRow As Integer = 0 To dataC.Rows.Count - 1
            listHoliday.Add(New MyList(dataC.Rows(intRow)("KURZ").ToString, CInt(dataC.Rows(intRow)("TAG")), CStr(dataC.Rows(intRow)("MONAT"))))
        Next
        dataC = Nothing
    End Sub

    ''' <summary>
    ''' Both lookups scan their list for an entry whose ID equals the day and whose Tag equals the
    ''' month. An empty list gives False.
    ''' </summary>
    Private Function IsWeekned(intMonth As Integer, intDay As Integer) As Boolean
        If listWeekend.Count = 0 Then
            Return False
        End If
        Return listWeekend.Where(Function(x) x.ID = intDay AndAlso x.Tag = intMonth).Any
    End Function

    Private Function IsHoliday(intMonth As Integer, intDay As Integer) As Boolean
        If listHoliday.Count = 0 Then
            Return False
        End If
        Return listHoliday.Where(Function(x) x.ID = intDay AndAlso x.Tag = intMonth).Any
    End Function

    ''' <summary>
    ''' Reads the month from a column field name: "TAG_STUNDEN_3" gives 3 and "TAG_NAME_12" gives
    ''' 12. Any other name gives 0, which callers treat as "not a month column".
    ''' </summary>
    Private Function getMonthByColumn(strColumnName As String) As Integer
        Dim intMonat As Integer = 0
        If strColumnName.StartsWith("TAG_STUNDEN_") Then
            intMonat = CInt("0" & strColumnName.Replace("TAG_STUNDEN_", ""))
        ElseIf strColumnName.StartsWith("TAG_NAME_") Then
            intMonat = CInt("0" & strColumnName.Replace("TAG_NAME_", ""))
        End If
        Return intMonat
    End Function

    ''' <summary>
    ''' Blocks editing of day cells that do not exist in the month or fall on a weekend or holiday.
    ''' Columns without a month number stay editable.
    ''' </summary>
    Private Sub bgvStunden_ShowingEditor(sender As Object, e As CancelEventArgs) Handles bgvStunden.ShowingEditor
        If bgvStunden.FocusedRowHandle >= 0 AndAlso bgvStunden.FocusedColumn IsNot Nothing Then
            Dim strColumnName As String = bgvStunden.FocusedColumn.FieldName
            Dim intMonat As Integer = getMonthByColumn(strColumnName)
            Dim intTag As Integer = CInt("0" & bgvStunden.GetDataRow(bgvStunden.FocusedRowHandle).Item("TAG_NR").ToString)
            If intMonat <> 0 Then
                If bgvStunden.GetDataRow(bgvStunden.FocusedRowHandle).Item("TAG_NAME_" & intMonat).ToString = "" Then
                    e.Cancel = True
                Else
                    If IsWeekned(intMonat, intTag) Then
                        e.Cancel = True
                    ElseIf IsHoliday(intMonat, intTag) Then
                        e.Cancel = True
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub gcStunden_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles gcStunden.ProcessGridKey
        ' Enter in an hours column moves down one row. The next row is treated as day intTag + 1
        ' of the same month.
        If e.KeyCode = Keys.Enter AndAlso bgvStunden.FocusedColumn IsNot Nothing AndAlso bgvStunden.FocusedRowHandle >= 0 Then
            Dim strColumnName As String = bgvStunden.FocusedColumn.FieldName
            Dim intMonat As Integer = 0
            If strColumnName.StartsWith("TAG_STUNDEN_") Then
                intMonat = getMonthByColumn(strColumnName)
                Dim intPos As Integer = bgvStunden.FocusedRowHandle
                Dim intTag As Integer = CInt("0" & bgvStunden.GetDataRow(intPos).Item("TAG_NR").ToString)
                If bgvStunden.FocusedRowHandle < bgvStunden.DataRowCount - 1 Then
                    bgvStunden.FocusedRowHandle += 1
                    'Kopieren
                    If bgvStunden.GetDataRow(bgvStunden.FocusedRowHandle).Item("TAG_NAME_" & intMonat).ToString <> "" AndAlso Not IsWeekned(intMonat, intTag + 1) AndAlso Not IsHoliday(intMonat, intTag + 1) Then
                        Dim decAktFeldValue As Decimal = c_format.to_decimal(bgvStunden.GetDataRow(intPos).Item(strColumnName).ToString)
                        Dim decNextFeldValue As Decimal = c_format.to_decimal(bgvStunden.GetDataRow(bgvStunden.FocusedRowHandle).Item(strColumnName).ToString)

                        If decAktFeldValue > 0 AndAlso decNextFeldValue = 0 Then
                            bgvStunden.SetFocusedValue(decAktFeldValue)
                        End If
                    End If

                ElseIf intMonat < 12 Then
                    bgvStunden.FocusedRowHandle = 0
                    bgvStunden.FocusedColumn = bgvStunden.Columns("TAG_STUNDEN_" & (intMonat + 1))
                    bgvStunden.ShowEditor()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prefills every empty working day (a day of the month that is neither weekend nor holiday)
    ''' with the hours the user enters. The grid is left in edit mode, so Save writes it.
    ''' </summary>
    Private Sub bbiStundenVorfullen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiStundenVorfullen.ItemClick
        Dim strStunden As String = ""
        Dim frm As New F_InputBox
        ' An input of 0, a negative value or a cancelled dialog ends here without changes.
        Dim bolOk As Boolean = frm.Run("", bbiStundenVorfullen.Caption & ":", strStunden, "")
        frm.Dispose()
        If Not bolOk OrElse c_format.to_decimal(strStunden) <= 0 Then Exit Sub
        Dim decStunden As Decimal = c_format.to_decimal(strStunden)

        ' If the grid is not in edit mode, Edit is triggered. If Save is still disabled
        ' afterwards, editing was refused and nothing is filled.
        If Not bbiSpeichern.Enabled Then bbiBearbeiten.PerformClick()
        If Not bbiSpeichern.Enabled Then Exit Sub

        For i As Integer = 0 To bgvStunden.DataRowCount - 1
            Dim dr As DataRow = bgvStunden.GetDataRow(i)
            If dr Is Nothing Then Continue For
            Dim intTag As Integer = CInt("0" & dr("TAG_NR").ToString)
            For intMonat As Integer = 1 To 12
                ' Only empty cells of existing working days are filled; values already entered are
                ' kept.
                If dr("TAG_NAME_" & intMonat).ToString <> "" AndAlso dr("TAG_STUNDEN_" & intMonat).ToString = "" AndAlso
                   Not IsWeekned(intMonat, intTag) AndAlso Not IsHoliday(intMonat, intTag) Then
                    dr("TAG_STUNDEN_" & intMonat) = decStunden
                End If
            Next
        Next
        ' The values were written straight into the DataRows, so RefreshData is needed to redraw
        ' the grid and recompute its summaries.
        bgvStunden.RefreshData()
    End Sub

    ''' <summary>
    ''' Recomputes the working-day count whenever the year changes: it reloads that year's holidays,
    ''' then counts Monday to Friday dates that are not holidays. Weekend dates are appended to
    ''' listWeekend on the way. An empty year gives 0.
    ''' </summary>
    Private Sub ucnJahr_ValueChanged() Handles ucnJahr.ValueChanged
        Dim countArbeitstage As Integer = 0
        If ucnJahr.Value <> "" Then
            Dim strYear As String = ucnJahr.Value
            If strYear > 0 Then
                Fill_Holiday(CInt(strYear))
                For intMonat As Integer = 1 To 12
                    ' Clipping each month at DaysInMonth means only real dates are built.
                    Dim max As Integer = Date.DaysInMonth(CInt(strYear), intMonat)
                    For intTag As Integer = 1 To 31
                        Select Case intTag
                            Case Is <= max
                                Dim dte As Date = New DateTime(CInt(strYear), intMonat, intTag)
                                Select Case dte.DayOfWeek
                                    Case DayOfWeek.Saturday, DayOfWeek.Sunday
                                        listWeekend.Add(New MyList("", intTag, CStr(intMonat)))
                                    Case Else
                                        If IsHoliday(intMonat, intTag) = False Then
                                            countArbeitstage += 1
                                        End If
                                End Select
                        End Select
                    Next
                Next
            End If
        End If
        ucnArbeitstage.Value = CStr(countArbeitstage)
    End Sub

    ''' <summary>
    ''' Starts a new header as a copy of the focused one: the source ID goes into the copy tag that
    ''' Save reads. Only the organisation is cleared, so the year stays and a different organisation
    ''' is needed to pass UniqueJahr.
    ''' </summary>
    Private Sub bbiCopy_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeuUndKopie.ItemClick
        If gvSollJahr.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Exclamation)
            Exit Sub
        End If

        Dim idHeader As String
        idHeader = gvSollJahr.GetDataRow(gvSollJahr.FocusedRowHandle).Item("ID").ToString
        bbiNeuUndKopie.Tag = idHeader
        bbiNeu.Tag = "NEW"
        EnableButtons(False)
        uchACLOrg.Value = ""
        uchACLOrg.ValueID = ""
        uchACLOrg.ValueLong = ""
        SetTabCaption()
        uchACLOrg.Focus()
    End Sub

    ''' <summary>
    ''' Shown handler Run adds when no header is given: starts a new entry.
    ''' </summary>
    Private Sub nm(sender As Object, e As EventArgs)
        ' The handler removes itself first, so it runs only on the first Shown event.
        RemoveHandler Me.Shown, AddressOf nm
        If bbiNeu.Enabled Then bbiNeu.PerformClick()
    End Sub

    ''' <summary>
    ''' Ctrl on the year field, while editing, puts in the current year.
    ''' </summary>
    Private Sub ucnJahr_ValuePressCtrl() Handles ucnJahr.ValuePressCtrl
        If bbiSpeichern.Enabled Then ucnJahr.Value = CStr(Now.Year)
    End Sub

End Class
