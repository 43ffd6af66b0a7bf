' Sets up and runs the time-recording window. RunMDI loads the cost and hour factor lookups into
' collections, picks the month to show from the record being opened, fills the cost-type picker,
' refreshes grid and totals, switches to browse mode, focuses the opened record and shows the
' form. EnableButtons switches between browse mode, where the calendar, grid and navigation are
' active, and edit mode, where only the editor groups and save/cancel are active. GetSelectedIDs
' gives the ribbon action the ID under focus, and Enter in the remark memo triggers a save.
Imports LanviVo.C_Comm
Imports DorlaVex.C_Data
Imports CalbeTra.C_Object
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Views.Grid
Imports WfpLocCore.C_Loc
Imports CalneRio.C_Common
Imports CalneRio.C_FormAction
Imports ObraBex.C_CtrlDataAction
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.Printing.Utils
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid
Imports DevExpress.Office.History
Imports LanviVo.C_Position
Imports JalviVia.C_Layout
Imports CalneRio.C_Menu
Imports ObneZo.R_zei_232_sub
Imports LanviVoNr.C_ShowDxValue
Imports LanviVo

Partial Public Class F_Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub RunMDI(ByRef pIdZeitErfassungByRef As Integer, ByVal pReadOnly As Boolean)
        LoadFormStrings(Me, True)
        Dim FormAction As New CalneRio.C_FormAction(Me)
        FormAction.InitCustomActionMenu()

        bolReadOnly = pReadOnly
        bolChange = False

        ' The ByRef parameter is only read here; the form keeps its own copy.
        IdZeitErfassung = pIdZeitErfassungByRef

        isPressKey = False
        colKosten = New Collection
        colStunden = New Collection

        bolLockArbeit = False
        bolLockmasch = False
        bolLockWK = False

        Dim DTSource As DataTable
        Dim DRSource As DataRow
        Dim IntRLoop As Integer

        ' ISNULL turns a missing factor into 1, and excluded factors are left out.
        DTSource = Table("SELECT ID,ISNULL(FAKTOR,1) FAKTOR FROM T_KLR_KOSTENFAKTOR WHERE UNZULASSIG = 0")
        ' The empty key maps to factor 1, so a lookup with an empty factor ID still finds a value;
        ' keys are IDs as strings, and a repeated ID would make Add throw.
        colKosten.Add(1, "", Nothing, Nothing)
        For IntRLoop = 0 To DTSource.Rows.Count - 1
            DRSource = DTSource.Rows(IntRLoop)
            colKosten.Add(DRSource("FAKTOR"), DRSource("ID").ToString, Nothing, Nothing)
        Next
        DTSource = Nothing

        DTSource = Table("SELECT ID,ISNULL(FAKTOR,1) FAKTOR  FROM T_KLR_STUNDENFAKTOR WHERE UNZULASSIG = 0")
        colStunden.Add(1, "", Nothing, Nothing)
        For IntRLoop = 0 To DTSource.Rows.Count - 1
            DRSource = DTSource.Rows(IntRLoop)
            colStunden.Add(DRSource("FAKTOR"), DRSource("ID").ToString, Nothing, Nothing)
        Next
        DTSource = Nothing

        DTSource = Table("SELECT LANG FROM T_KAT_ADRESS WHERE TYP='ARBEI'")
        If DTSource.Rows.Count <> 0 Then
            uchArbeiter.ValueCaption = DTSource.Rows(0).Item(0).ToString
        End If
        DTSource = Nothing

        ' Defaults to day 1 of the current month. If the record exists, its booking date replaces
        ' this, so a booking on day 17 shows day 1 of that month.
        MonatJahr = DateSerial(Today.Year, Today.Month, 1)

        ' When the ID is 0 or unknown, no row comes back and the current month stays.
        DTSource = Table("SELECT DATUM_BUCHUNG FROM ZEIT_ERFASSUNG WHERE ID = " & IdZeitErfassung)
        If DTSource.Rows.Count > 0 Then
            Dim ZeitErfassung As Date = CDate(DTSource.Rows(0).Item(0))
            MonatJahr = DateSerial(ZeitErfassung.Year, ZeitErfassung.Month, 1)
        End If
        DTSource = Nothing

        ccArbeitsZeit.EditValue = MonatJahr
        ccArbeitsZeit.SelectedRanges.Clear()

        RefreshEingabePlicht()

        ValueData()

        ' The grid is refreshed before EnableButtons because EnableButtons reads GESPERRT from the
        ' focused row.
        RefreshGrid(0)
        RefreshSumme()
        EnableButtons(True)

        FormAction.CustomRibbonAction("ZEITERFASSUNG", AddressOf GetSelectedIDs)

        LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcArbeitsZeit, gcSummenKontrolle})

        ' LocateByDisplayText returns Integer.MinValue when no row matches. The focus handler is
        ' then called directly so the detail fields load for the found row.
        Dim row = gvArbeitsZeit.LocateByDisplayText(0, gvArbeitsZeit.Columns("ID"), CStr(IdZeitErfassung))
        If row <> Integer.MinValue Then
            gvArbeitsZeit.FocusedRowHandle = row
            gvStamm_FocusedRowChanged(Nothing, Nothing)
        End If

        ' These run after LoadFormDX restored the saved layout. Any summary other than Sum on
        ' MENGE or KOSTEN is replaced with a two-decimal sum.
        If gvArbeitsZeit.Columns("MENGE").SummaryItem.SummaryType <> DevExpress.Data.SummaryItemType.Sum Then
            gvArbeitsZeit.Columns("MENGE").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            gvArbeitsZeit.Columns("MENGE").SummaryItem.DisplayFormat = "Summe {0:n2}"
        End If

        If gvArbeitsZeit.Columns("KOSTEN").SummaryItem.SummaryType <> DevExpress.Data.SummaryItemType.Sum Then
            gvArbeitsZeit.Columns("KOSTEN").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            gvArbeitsZeit.Columns("KOSTEN").SummaryItem.DisplayFormat = "Summe {0:n2}"
        End If

        ' Takes the first control named txtValue inside the remark control; an empty result would
        ' make the index throw.
        AddHandler DirectCast(ucrBemerkung.Controls.Find("txtValue", True)(0), DevExpress.XtraEditors.MemoEdit).KeyDown, AddressOf ucrBemerkung_KeyDown

        Show()
    End Sub

    ''' <summary>
    ''' Enter without Ctrl saves. The text is captured before DoEvents and written back afterwards,
    ''' so the line break the memo would insert is dropped. Ctrl+Enter keeps the break.
    ''' </summary>
    Private Sub ucrBemerkung_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyValue = Keys.Enter Then
            Dim Value As String = ucrBemerkung.Value
            Application.DoEvents()
            If Not e.Control Then
                ucrBemerkung.Value = Value
                bbiSpeichern.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the ID as a string, with "0" put in front so an empty or DBNull value converts to 0.
    ''' </summary>
    Public Function GetSelectedIDs() As String

        Dim ID As Integer = 0

        If xtcMain.SelectedTabPage.Name = xtpArbeitsZeit.Name Then
            If gvArbeitsZeit.FocusedRowHandle >= 0 Then
                ID = CInt("0" & gvArbeitsZeit.GetDataRow(gvArbeitsZeit.FocusedRowHandle)("ID").ToString)
            End If

        ElseIf xtcMain.SelectedTabPage.Name = xtpSummenKontrolle.Name Then
            If gvSummenKontrolle.FocusedRowHandle >= 0 Then
                ID = CInt("0" & gvSummenKontrolle.GetDataRow(gvSummenKontrolle.FocusedRowHandle)("ID_ZEIT_ERFASSUNG").ToString)
            End If

        End If

        ' With no usable row on the active tab, the record the form was opened with is used.
        If ID = 0 Then ID = IdZeitErfassung

        Return CStr(ID)
    End Function

    ''' <summary>
    ''' pValue True means browse mode and False means edit mode; most controls take the opposite
    ''' state of the editor groups.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)

        EnabledGroupBoxDX(Not pValue, gcAllgemein)
        EnabledGroupBoxDX(Not pValue, gcBetriebswirtschaft)

        EnabledGroupBoxDX(Not pValue, gcKosten)

        EnabledGroupBoxDX(Not pValue, gcWGS)

        ucrBemerkung.ValueEnabled = Not pValue

        ccArbeitsZeit.Enabled = pValue

        bbiNeu.Enabled = Not bolReadOnly And pValue And xtcMain.SelectedTabPage.Name = xtpArbeitsZeit.Name

        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvArbeitsZeit.FocusedRowHandle >= 0 And xtcMain.SelectedTabPage.Name = xtpArbeitsZeit.Name

        If xtcMain.SelectedTabPage.Name = xtpArbeitsZeit.Name Then
            ' Locked rows can't be edited. AndAlso makes sure the row is read only when the
            ' previous condition already held, which needs a focused row handle of 0 or more.
            bbiBearbeiten.Enabled = CBool(bbiBearbeiten.Enabled AndAlso CBool(gvArbeitsZeit.GetDataRow(gvArbeitsZeit.FocusedRowHandle)("GESPERRT") = False))
        End If

        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue

        ' Deleting is allowed exactly when editing is.
        bbiLoschen.Enabled = bbiBearbeiten.Enabled

        bbiKommGehen.Enabled = xtcMain.SelectedTabPage.Name = xtpArbeitsZeit.Name

        bbiInfo.Enabled = pValue And xtcMain.SelectedTabPage.Name = xtpArbeitsZeit.Name

        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiExport.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        bbiPrintPreview.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        rpgExport.Visible = True

        bbiClose.Enabled = pValue

        ' The time-stamp buttons only follow the mode while the start-time editor is enabled.
        If teTimeStart.Enabled Then
            sbSetTimeStop.Enabled = (Not pValue)
            sbSetTimeStart.Enabled = (Not pValue)
        End If

        uchKostenFaktor.ValueLock = True

        Dim i As Integer
        ' In edit mode every tab except the current one is disabled, so the user can't switch tabs
        ' in the middle of an edit.
        For i = 0 To xtcMain.TabPages.Count - 1
            If xtcMain.SelectedTabPageIndex <> i Then
                xtcMain.TabPages.Item(i).PageEnabled = pValue
            End If
        Next

        If pValue Then
            gvArbeitsZeit.Focus()
        End If

        CalneRio.C_FormAction.SetRibbonObjectVisibility(rcData)

    End Sub

    Private Sub ValueData()
        Dim strSQL As String

        ' Only permitted cost types are listed, ordered by LDNR then NUMMER. A null STANDART
        ' becomes 0 in _STANDART.
        strSQL = "SELECT T_KLR_KOSTENART.ID, T_KLR_KOSTENART.NUMMER,T_KLR_KOSTENART.LANG, ISNULL(T_KLR_KOSTENART.STANDART,0) _STANDART " & _
                  " From T_KLR_KOSTENART WHERE  ISNULL(T_KLR_KOSTENART.UNZULASSIG,0) = 0 " & _
                  " ORDER BY T_KLR_KOSTENART.LDNR, T_KLR_KOSTENART.NUMMER  "

        uchSQL(uchKostenArt, strSQL)

    End Sub

End Class
