' Handles the plan grid's editing, styling and column-menu events, starts the assistant dialog
' from the grid rows, and manages the ribbon's delivery-interval selector and its from/to date
' pickers. Opening an editor in a SOLL_COL_ column passes through bgvPlan_ShowingEditor, which
' calls AllowEditRow and then AllowEditSollMenge; the second requires a "VM" row whose delivery
' window covers the column's month. The three assistant buttons all lead into OpenAssistentForm,
' which gathers qualifying rows and passes them to the assistant form with the range from
' GetDatumLieferVon and GetDatumLieferBis. The chosen interval ("MM" or "WW") is kept in
' bsiDatumInterval.Tag and controls picker formatting and date rounding. Each picker's Tag serves
' as a re-entrancy flag, so correcting one date does not set off a correction of the other.
Imports System.ComponentModel
Imports DevExpress.Skins
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports DorlaVex


Partial Public Class F_BRIRIVO_TA_Plan
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Decides whether a planned-quantity cell may be edited: only "VM" rows qualify, and the
    ''' column's month must lie inside the row's delivery window at month granularity. On refusal
    ''' the reason is written to pMsgByRef and False is returned.
    ''' </summary>
    Private Function AllowEditSollMenge(pRowIndex As Integer, pColumnName As String, ByRef pMsgByRef As String) As Boolean

        Dim bResult As Boolean = False

        'prüfen auf Warenfreigabe
        If bgvPlan.GetRowCellValue(pRowIndex, "TYP").ToString() = "VM" Then
            ' Prefixing "0" turns an empty value into 0 instead of a failed conversion, e.g. ""
            ' becomes "0" → 0 and "17" becomes "017" → 17.
            If CType("0" & bgvPlan.GetRowCellValue(pRowIndex, "ID_ACL_ORG").ToString(), Integer) = 0 Then
                pMsgByRef = "Ungültige Daten. [ACL]$"
                Return False
            End If

            ' The text after the "SOLL_COL_" prefix is used as the band name, e.g. "SOLL_COL_B3"
            ' gives "B3"; that band's caption carries the month text.
            Dim strBand = Mid(pColumnName, "SOLL_COL_".Length + 1)
            Dim strMonat = bgvPlan.Bands(strBand).Caption


            Dim intJahr = 0
            Dim intMonat = 0
            ' The caption is converted to year and month according to intLieferInterval, and the
            ' check date is the first day of that month.
            c_vertrag.Conv_Monat_Jahr(intLieferInterval, strMonat, intJahr, intMonat)
            Dim dCheckDate As New Date(intJahr, intMonat, 1)
            Dim dDateVon As Date = bgvPlan.GetRowCellValue(pRowIndex, "DATUM_LIEFER_VON")
            ' Both window bounds are cut back to the first of their month so only months are
            ' compared: a window from mid-March to early May allows the March, April and May
            ' columns.
            dDateVon = New Date(dDateVon.Year, dDateVon.Month, 1)
            Dim dDateBis As Date = bgvPlan.GetRowCellValue(pRowIndex, "DATUM_LIEFER_BIS")
            dDateBis = New Date(dDateBis.Year, dDateBis.Month, 1)


            If dCheckDate < dDateVon Then
                pMsgByRef = GetMeldung("FE-LG-09")
                Return False
            End If

            If dDateBis < dCheckDate Then
                pMsgByRef = GetMeldung("FE-LG-09")
                Return False
            End If
        Else
            ' Rows of any other type are never editable in these columns.
            pMsgByRef = GetMeldung("FE-LG-15")
            Return False
        End If

        bResult = True

        Return bResult
    End Function


    ''' <summary>
    ''' Cancels the in-cell editor whenever saving is disabled, and in SOLL_COL_ columns also when
    ''' the row check or the month check fails; other columns depend only on the save button.
    ''' </summary>
    Private Sub bgvPlan_ShowingEditor(sender As Object, e As CancelEventArgs) Handles bgvPlan.ShowingEditor
        Dim strColumnName As String = Me.bgvPlan.FocusedColumn.FieldName

        'wenn Button-Speichern disabled ist
        If Not bbiSpeichern.Enabled Then
            e.Cancel = True
            Exit Sub
        End If

        If strColumnName.StartsWith("SOLL_COL_") Then

            Dim strMsg = ""
            'prüfen auf ROW [null, gelöscht]
            If Not AllowEditRow(Me.bgvPlan.FocusedRowHandle, strMsg) Then
                e.Cancel = True
                Exit Sub
            End If

            strMsg = ""
            'prüfen auf Spalte editieren
            If Not AllowEditSollMenge(Me.bgvPlan.FocusedRowHandle, strColumnName, strMsg) Then
                e.Cancel = True
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Hides the group and ungroup entries of the column header menu so the user cannot change
    ''' grouping; other menu types are left alone.
    ''' </summary>
    Private Sub bgvPlan_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles bgvPlan.PopupMenuShowing
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.User OrElse e.MenuType <> DevExpress.XtraGrid.Views.Grid.GridMenuType.Column Then Exit Sub

        Dim menu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = DirectCast(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
        For i As Integer = 0 To menu.Items.Count - 1
            ' Each menu item's Tag holds its GridStringId, which is compared against the two ids
            ' below.
            Dim boundObject As Object = menu.Items(i).Tag
            'GridStringId = 36 = entgruppieren
            'GridStringId = 39 = Spalte gruppieren
            If boundObject = CType(36, DevExpress.XtraGrid.Localization.GridStringId) Then
                menu.Items(i).Visible = False
            ElseIf boundObject = CType(39, DevExpress.XtraGrid.Localization.GridStringId) Then
                menu.Items(i).Visible = False
            End If
        Next
    End Sub

    Private Sub bgvPlan_CustomRowFilter(sender As Object, e As RowFilterEventArgs) Handles bgvPlan.CustomRowFilter
    End Sub

    ''' <summary>
    ''' Marks negative REST_MENGE values with a warning-to-critical gradient and white text; Nothing
    ''' and DBNull are skipped before the conversion to Double.
    ''' </summary>
    Private Sub bgvPlan_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles bgvPlan.RowCellStyle

        If e.Column.FieldName = "REST_MENGE" Then
            If e.CellValue IsNot Nothing AndAlso Not IsDBNull(e.CellValue) Then
                If Convert.ToDouble(e.CellValue) < 0 Then
                    ' Colors come from the grid control's active look and feel, so they follow the
                    ' current skin.
                    e.Appearance.BackColor = CommonColors.GetWarningColor(DirectCast(bgcPlan, DevExpress.XtraEditors.Container.EditorContainer).LookAndFeel.ActiveLookAndFeel)
                    e.Appearance.BackColor2 = CommonColors.GetCriticalColor(DirectCast(bgcPlan, DevExpress.XtraEditors.Container.EditorContainer).LookAndFeel.ActiveLookAndFeel)
                    e.Appearance.ForeColor = Color.White
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows "VM" rows in bold; the RowHandle &gt;= 0 test skips group and other special rows,
    ''' which have negative handles and no DataRow.
    ''' </summary>
    Private Sub bgvPlan_RowStyle(sender As Object, e As RowStyleEventArgs) Handles bgvPlan.RowStyle
        If e.RowHandle >= 0 Then
            If bgvPlan.GetDataRow(e.RowHandle)("TYP").ToString() = "VM" Then
                e.Appearance.FontStyleDelta = FontStyle.Bold
            End If
        End If
    End Sub

#Region "Assistent"
    ''' <summary>
    ''' Collects every row with a transport quantity and at least one transport count, resolves each
    ''' row's action, and opens the assistant; the data is reloaded only when the assistant reports
    ''' success.
    ''' </summary>
    Private Sub OpenAssistentForm(pAction As String)
        ' Commits a value still being typed into the data source, otherwise the last edited
        ' MENGE_TA would be missing from the rows read below.
        bgvPlan.CloseEditor()
        bgvPlan.UpdateCurrentRow()

        ' The transport means id is kept as text in bsiTransportmittel.Name; zero or less means
        ' none is selected.
        If CDbl(bsiTransportmittel.Name) <= 0 Then
            C_MssgBox.Meldung("FE-LG-04", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        If beiPlanDateVon.EditValue Is Nothing Then
            C_MssgBox.Meldung("FE-LG-06", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        WaitCursor.Show(Me)

        Dim current As Date = beiPlanDateVon.EditValue


        Dim data As New List(Of BririvoAssistentData)
        For i As Integer = 0 To bgvPlan.DataRowCount - 1
            ' Only rows with a non-empty MENGE_TA are considered, and only those with ANZAHL_TA
            ' above zero are added.
            If bgvPlan.GetRowCellValue(i, "MENGE_TA") IsNot Nothing AndAlso bgvPlan.GetRowCellValue(i, "MENGE_TA").ToString() <> "" Then
                Dim itemTyp As String = bgvPlan.GetDataRow(i)("TYP").ToString()

                ' Empty cells count as 0; note that MENGE_TA is what goes into RestMenge.
                Dim intTranspMenge As Decimal = If(bgvPlan.GetDataRow(i)("TRANSP_MENGE").ToString() = "", 0, bgvPlan.GetDataRow(i)("TRANSP_MENGE"))
                Dim intRestMenge As Decimal = If(bgvPlan.GetRowCellValue(i, "MENGE_TA").ToString() = "", 0, bgvPlan.GetRowCellValue(i, "MENGE_TA").ToString())
                Dim intCountTA As Integer = If(bgvPlan.GetDataRow(i)("ANZAHL_TA").ToString() = "", 0, bgvPlan.GetDataRow(i)("ANZAHL_TA"))

                If intCountTA > 0 Then
                    Dim dataAction As String = pAction
                    ' For "AUTO" the action is chosen per row by a database function given the row
                    ' ID and type: a result of "DC" gives "DC", anything else gives "TO". The
                    ' type's quotes are doubled for the SQL literal. For "TO" and "DC" the
                    ' button's action is used unchanged.
                    If pAction = "AUTO" Then
                        If C_Data.Table("SELECT dbo.cust_f_wfp_JALVEVIA_ELEMENT_ASSISTENT_SEL(" & CInt(bgvPlan.GetDataRow(i)("ID")) & ", '" &
                                        itemTyp.Replace("'", "''") &
                                        "')").Rows(0)(0).ToString() = "DC" Then

                            dataAction = "DC"
                        Else
                            dataAction = "TO"
                        End If
                    End If

                    data.Add(New BririvoAssistentData(itemTyp, dataAction) With {
                                                     .ID_Kopf = CInt(bgvPlan.GetDataRow(i)("ID")),
                                                     .TranspMenge = intTranspMenge,
                                                     .RestMenge = intRestMenge,
                                                     .CountTA = intCountTA})
                End If
            End If
        Next


        WaitCursor.Close()

        ' With no qualifying rows an error message is shown and the assistant is not opened.
        If data.Count = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim frm = New F_BRIRIVO_TA_PlanAssitant
        ' When Run returns True the transport data is cleared and reloaded; the form is disposed
        ' in both cases.
        If frm.Run(pAction, AssistentFrom, CInt("0" & bsiTransportmittel.Name), data, GetDatumLieferVon(), GetDatumLieferBis()) Then
            'Loeschen und neu laden.
            dTransport.Clear()
            RefreshData()
        End If
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' The assistant buttons are disabled while the dialog runs so it cannot be started twice, then
    ''' enabled again.
    ''' </summary>
    Private Sub BbiAutoAssistent_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAutoAssistent.ItemClick
        EnableButtonsBririvoAssistent(False)
        OpenAssistentForm("AUTO")
        EnableButtonsBririvoAssistent(True)
    End Sub

    Private Sub bbiTAAssistent_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiTAAssistent.ItemClick
        EnableButtonsBririvoAssistent(False)
        OpenAssistentForm("TO")
        EnableButtonsBririvoAssistent(True)
    End Sub

    Private Sub BbiANAssistent_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiANAssistent.ItemClick
        EnableButtonsBririvoAssistent(False)
        OpenAssistentForm("DC")
        EnableButtonsBririvoAssistent(True)
    End Sub
#End Region

#Region "DateControl"
    ''' <summary>
    ''' Builds the interval menu with a monthly "MM" and a weekly "WW" item whose Name carries 1 and
    ''' 2. The user's last saved interval is placed first and then applied, because
    ''' LieferInterval_Changed is called with the first link.
    ''' </summary>
    Private Sub InitDatum_LieferInterval()

        'Ribbon - LieferInterval
        bsiDatumInterval.ItemLinks.Clear()

        Dim bbi_MM = New BarButtonItem(rc.Manager, ColString("3680")) With {
                .Tag = "MM",
                .Name = CStr(1)
        }

        Dim bbi_WW = New BarButtonItem(rc.Manager, ColString("3681")) With {
                .Tag = "WW",
                .Name = CStr(2)
        }

        'letzte Intervall-Marke anzeigen (SAVE)
        If c_LetzteWerte.getTextUser("BRIRIVO_PLAN_LIEFERINTERVAL", C_SharedData.ID_User) = "WW" Then
            bsiDatumInterval.AddItem(bbi_WW)
            bsiDatumInterval.AddItem(bbi_MM)
        Else
            bsiDatumInterval.AddItem(bbi_MM)
            bsiDatumInterval.AddItem(bbi_WW)
        End If


        For i = 0 To bsiDatumInterval.ItemLinks.Count - 1
            AddHandler bsiDatumInterval.ItemLinks(i).Item.ItemClick, AddressOf LieferInterval_Changed
        Next

        ' Nothing as EventArgs marks this initial call; sender is then the link, whose Item
        ' supplies caption, tag and name.
        LieferInterval_Changed(bsiDatumInterval.ItemLinks(0), Nothing)

    End Sub

    ''' <summary>
    ''' Copies caption, tag and name of the chosen item to bsiDatumInterval and saves the tag per
    ''' user. It then hides both pickers when there is no interval or the selector is hidden, and
    ''' otherwise shows and reformats them. sender is accessed late-bound.
    ''' </summary>
    Private Sub LieferInterval_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiDatumInterval.Caption = ColString("3679") & ": " & sender.Item.Caption
            bsiDatumInterval.Tag = sender.Item.Tag
            bsiDatumInterval.Name = sender.Item.Name
        Else
            bsiDatumInterval.Caption = ColString("3679") & ": " & e.Item.Caption
            bsiDatumInterval.Tag = e.Item.Tag
            bsiDatumInterval.Name = e.Item.Name
        End If


        'letzte Intervall-Marke speichern (SAVE)
        c_LetzteWerte.setTextUser("BRIRIVO_PLAN_LIEFERINTERVAL", CStr(bsiDatumInterval.Tag), C_SharedData.ID_User)



        ' Both re-entrancy flags are reset so later value changes are cross-checked again.
        beiPlanDateVon.Tag = False
        beiPlanDateBis.Tag = False
        'Wenn gültig (egal ob MM, WW oder M)
        If bsiDatumInterval.Tag = "" Or bsiDatumInterval.Visibility = BarItemVisibility.Never Then
            beiPlanDateVon.Visibility = BarItemVisibility.Never
            beiPlanDateBis.Visibility = BarItemVisibility.Never

            Exit Sub
        End If

        beiPlanDateVon.Visibility = BarItemVisibility.Always
        beiPlanDateBis.Visibility = BarItemVisibility.Always

        ' Formatting the from-picker sets its value to Now, which raises EditValueChanged and
        ' through CheckDatumBIS moves the to-date up if it is earlier.
        FormatDatePicker(bsiDatumInterval.Tag, beiPlanDateVon, True)
        FormatDatePicker(bsiDatumInterval.Tag, beiPlanDateBis, False)

    End Sub

    ''' <summary>
    ''' For "WW" the calendar shows week numbers and the value is displayed as "yyyy-ww" through
    ''' DateWeekFormatter; for other intervals a year-month mask and the year view are used. Only
    ''' the from-picker is reset to the current time.
    ''' </summary>
    Private Sub FormatDatePicker(typ As String, dateField As BarEditItem, isDateVon As Boolean)
        Dim repositoryItem As RepositoryItemDateEdit = DirectCast(dateField.Edit, RepositoryItemDateEdit)
        repositoryItem.VistaCalendarViewStyle = DevExpress.XtraEditors.VistaCalendarViewStyle.Default
        repositoryItem.Mask.UseMaskAsDisplayFormat = False
        repositoryItem.Mask.EditMask = "d"
        repositoryItem.ShowWeekNumbers = True

        If typ = "WW" Then
            repositoryItem.DisplayFormat.Format = New DateWeekFormatter()
            repositoryItem.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            repositoryItem.DisplayFormat.FormatString = "yyyy-ww"
        Else
            repositoryItem.Mask.EditMask = "Y"
            repositoryItem.Mask.UseMaskAsDisplayFormat = True
            repositoryItem.VistaCalendarViewStyle = DevExpress.XtraEditors.VistaCalendarViewStyle.YearView
        End If

        If isDateVon Then
            dateField.EditValue = Now
        End If
    End Sub

    ''' <summary>
    ''' Keeps the to-date from falling before the from-date. In "WW" mode week starts are compared:
    ''' if the to-date's week starts before the from-date's week start D, or is empty, it becomes D
    ''' plus 7 days, the start of the following week. Otherwise an empty or earlier to-date is set
    ''' to the from-date.
    ''' </summary>
    Private Sub CheckDatumBIS()
        Dim dVon As Date = If(beiPlanDateVon.EditValue Is Nothing, Now, CDate(beiPlanDateVon.EditValue))
        Dim datumBIS As Date = c_format.GetFirstDayOfWeek(dVon)

        ' Set while assigning so beiPlanDateBis_EditValueChanged does not call CheckDatumVON back.
        beiPlanDateBis.Tag = True
        If bsiDatumInterval.Tag = "WW" Then
            If beiPlanDateBis.EditValue Is Nothing Then
                beiPlanDateBis.EditValue = datumBIS.AddDays(7)
            ElseIf c_format.GetFirstDayOfWeek(beiPlanDateBis.EditValue) < datumBIS Then
                beiPlanDateBis.EditValue = datumBIS.AddDays(7)
            End If
        Else
            If beiPlanDateBis.EditValue Is Nothing OrElse CDate(beiPlanDateBis.EditValue) < (dVon) Then
                beiPlanDateBis.EditValue = dVon
            End If
        End If

        beiPlanDateBis.Tag = False
    End Sub

    ''' <summary>
    ''' Mirror of CheckDatumBIS: keeps the from-date from lying after the to-date. In "WW" mode a
    ''' later week start moves the from-date to one week before the to-date's week start; otherwise
    ''' the to-date itself is taken.
    ''' </summary>
    Private Sub CheckDatumVON()
        beiPlanDateVon.Tag = True
        Dim dValue As Date = beiPlanDateBis.EditValue
        Dim datumVON = c_format.GetFirstDayOfWeek(beiPlanDateBis.EditValue)

        If bsiDatumInterval.Tag = "WW" Then
            If beiPlanDateVon.EditValue Is Nothing Then
                beiPlanDateVon.EditValue = c_format.GetFirstDayOfWeek(dValue.AddDays(-7))
            ElseIf c_format.GetFirstDayOfWeek(beiPlanDateVon.EditValue) > datumVON Then
                beiPlanDateVon.EditValue = datumVON.AddDays(-7)
            End If
        Else
            If beiPlanDateVon.EditValue Is Nothing OrElse CDate(beiPlanDateVon.EditValue) > dValue Then
                beiPlanDateVon.EditValue = dValue
            End If
        End If

        beiPlanDateVon.Tag = False
    End Sub

    ''' <summary>
    ''' False means the user changed the value; True means a correction by the other check is in
    ''' progress and must not be answered.
    ''' </summary>
    Private Sub beiPlanDateVon_EditValueChanged(sender As Object, e As EventArgs) Handles beiPlanDateVon.EditValueChanged
        If beiPlanDateVon.Tag = False Then
            CheckDatumBIS()
        End If
    End Sub

    Private Sub beiPlanDateBis_EditValueChanged(sender As Object, e As EventArgs) Handles beiPlanDateBis.EditValueChanged
        If beiPlanDateBis.Tag = False Then
            CheckDatumVON()
        End If
    End Sub

    ''' <summary>
    ''' Start of the range at midnight: in "WW" mode the first day of the picked week, otherwise the
    ''' first day of the picked month.
    ''' </summary>
    Private Function GetDatumLieferVon() As Date
        Dim dResult As Date
        If bsiDatumInterval.Tag = "WW" Then
            Dim dValue As Date = c_format.GetFirstDayOfWeek(beiPlanDateVon.EditValue)
            dResult = New Date(dValue.Year, dValue.Month, dValue.Day, 0, 0, 0)
        Else
            Dim dValue As Date = beiPlanDateVon.EditValue
            dResult = New Date(dValue.Year, dValue.Month, 1, 0, 0, 0)
        End If

        Return dResult
    End Function

    ''' <summary>
    ''' End of the range as the last minute of the last day: in "WW" mode the week's last day,
    ''' otherwise the month's last day; adding a day and subtracting a minute gives 23:59, e.g. day
    ''' 30 of a 30-day month at 23:59.
    ''' </summary>
    Private Function GetDatumLieferBis() As Date
        Dim current As Date = beiPlanDateBis.EditValue
        Dim dResult As Date

        If bsiDatumInterval.Tag = "WW" Then
            dResult = c_format.GetLastDayOfWeek(current)

            dResult = New Date(dResult.Year, dResult.Month, dResult.Day, 0, 0, 0)
        Else
            dResult = New Date(current.Year, current.Month, DateTime.DaysInMonth(current.Year, current.Month))
        End If

        Return dResult.AddDays(1).AddMinutes(-1)
    End Function

#End Region

    ''' <summary>
    ''' Immutable holder for a column's name, visible index and width, set once in the constructor.
    ''' </summary>
    Private Class ColSettings
        Private ReadOnly _Name As String
        Private ReadOnly _VisIndex As Integer
        Private ReadOnly _Width As Integer

        Public Sub New(pName As String, pVisIndex As Integer, pColWidth As Integer)
            _Name = pName
            _VisIndex = pVisIndex
            _Width = pColWidth
        End Sub

        Public ReadOnly Property ColName As String
            Get
                Return _Name
            End Get
        End Property

        Public ReadOnly Property ColIndex As Integer
            Get
                Return _VisIndex
            End Get
        End Property

        Public ReadOnly Property ColWidth As Integer
            Get
                Return _Width
            End Get
        End Property
    End Class


End Class
