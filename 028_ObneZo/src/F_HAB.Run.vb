' Opens the HAB editing form for one header record, either as a modal dialog or modelessly, and
' prepares its child controls, ribbon buttons and grids before showing it. The public Run and
' RunModal overloads both go through one private Run. That Run sets the header id, refreshes
' header, lot, certificate, polter and detail data, and restores column layouts before showing the
' form. Only the modal path takes a record lock and writes the header id back to the caller once
' the dialog closes. GetSelectedIDs and OnTabPolterAction respond to the current tab and to events
' from the polter control.
Imports DevExpress.AIIntegration.WinForms.Chat
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports ObneZo.c_hab
Imports LanreTo
Imports LanviVo

Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Setting the header id pushes it to ucHabKopf, ucHabKopfFree and ucTabPolter so all three
    ''' work on the same record; assign through this property rather than the backing field, or
    ''' those controls keep the old id.
    ''' </summary>
    Private Property IdHabKopf As Integer
        Get
            Return _IdHabKopf
        End Get
        Set(ByVal value As Integer)
            _IdHabKopf = value
            ucHabKopf.IdHabKopf = _IdHabKopf
            ucHabKopfFree.IdHabKopf = _IdHabKopf
            ucTabPolter.IdHabKopf = _IdHabKopf
        End Set
    End Property

    Public Overloads Function GetID() As Object
        Return IdHabKopf
    End Function

    ''' <summary>
    ''' Runs modally and returns bolChange, which Run resets to False before showing;
    ''' pIdHabKopfByRef receives whatever header id the form holds when the dialog closes.
    ''' </summary>
    Public Overloads Function RunModal(ByRef pIdHabKopfByRef As Integer, ByVal pReadOnly As Boolean) As Boolean
        Run(pIdHabKopfByRef, pReadOnly, True)
        Return bolChange
    End Function

    ''' <summary>
    ''' Modeless path: no lock is taken, and the ByRef id is not written back because Show returns
    ''' at once.
    ''' </summary>
    Public Overloads Sub Run(ByRef pIdHabKopfByRef As Integer, ByVal pReadOnly As Boolean)
        Run(pIdHabKopfByRef, pReadOnly, False)
    End Sub

    Private Overloads Sub Run(ByRef pIdHabKopfByRef As Integer, ByVal pReadOnly As Boolean, ByVal pRunModal As Boolean)
        Call MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim clAction As New CalneRio.C_FormAction(Me)
        clAction.InitCustomActionMenu()

        If pRunModal Then
            ' If the lock on this header id cannot be obtained, the form still opens, but
            ' read-only.
            If Not LanviVo.C_Lock.LockOn("ID_HAB_KOPF", pIdHabKopfByRef) Then
                pReadOnly = True
            End If
        End If
        ' Total digits are 5 plus the configured decimals; e.g. LAENGE_DEC = 2 gives ValueSize 7
        ' and ValueDecimal 2, leaving 5 integer digits.
        ucnLaenge.ValueSize = 5 + C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC")
        ucnLaenge.ValueDecimal = ucnLaenge.ValueSize - 5

        ucEudrDataEK.Init(0, "HAB")

        ' The id is set before the Init calls below so the user controls already carry it when
        ' they initialise.
        IdHabKopf = pIdHabKopfByRef
        isReadOnlyMain = pReadOnly
        bolChange = False
        cl_Menge = New c_HAB_UFakt
        ' Right-aligns the text of the editor named txtValue inside ucnDm.
        TryCast(ucnDm.Controls("txtValue"), TextEdit).Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        gvHabZertEK.ViewCaption = ColString("3518")
        gvHabZertVK.ViewCaption = ColString("3519")

        ucHabKopf.Init()
        ucHabKopfFree.Init()
        ucTabPolter.Init(IdHabKopf, isReadOnlyMain)
        AddHandler ucTabPolter.OnCustomAction, AddressOf OnTabPolterAction
        lHabArt = HabForm_InitHabArtButtons(IdHabKopf, rpgHABArten)

        ' Every HAB type button returned by HabForm_InitHabArtButtons shares the same click
        ' handler.
        For i As Integer = 0 To lHabArt.Count - 1
            AddHandler lHabArt(i).ItemClick, AddressOf bciHabArt_ItemClick
        Next

        ' The lot rebuild button shows only when option LOSVORGABE_VERWENDEN is non-zero, and the
        ' delivery note button only with a positive LOGISTIK licence.
        bbiLosNeubildung.Visibility = CType(IIf(C_Optionen.GetNumber("LOSVORGABE_VERWENDEN") = 0, BarItemVisibility.Never, BarItemVisibility.Always), BarItemVisibility)
        bbiLieferschein.Visibility = If(C_SharedData.Lizenz("LOGISTIK") > 0, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        xtpLosdaten.PageVisible = C_Rights.IsNodeVisible("HAB_TAB_LOS")
        xtpPolterdaten.PageVisible = C_Rights.IsNodeVisible("HAB_TAB_POLTER")

        ' A header id of 0 means no saved record yet, so this tab is disabled.
        If pIdHabKopfByRef = 0 Then
            xtpVermZuord.PageEnabled = False
        End If

        xtcHAB.SelectedTabPage = xtcHAB.TabPages(0)
        Call TabRightsSet()
        Call ValueData()

        ' Empty table with columns HEIGHT and IST_HINTEN, created fresh on each Run.
        dtHoehen = New DataTable
        dtHoehen.Columns.Add("HEIGHT", GetType(Double))
        dtHoehen.Columns.Add("IST_HINTEN", GetType(Boolean))
        ' The heights button takes its caption from the first matching row; if there is none, its
        ' existing caption stays.
        Dim dtE As DataTable = DorlaVex.C_Data.Table("SELECT LANG FROM T_ERFASSUNGSART WHERE TYP='HOEHEN'")
        If dtE.Rows.Count > 0 Then bbiHoehen.Caption = dtE.Rows(0)(0).ToString()
        dtE = Nothing


        Call RefreshEingabeKopfLos()
        Call RefreshEingabePlicht()

        ' uchVertragLos takes over the lock state of uchWaldbesitzerLos as left by the two
        ' refreshes above.
        uchVertragLos.ValueLock = uchWaldbesitzerLos.ValueLock

        Call RefreshHabKopf()
        Call RefreshHabLosKopf(0)
        Call RefreshHabZertificate(0)
        Call RefreshPolter(0)
        Call RefreshHab(0)
        InitModelle_Spalten(bsiModel_SpaltenLos, -1, 0)
        InitModelle_Spalten(bsiModel_SpaltenPolter, -1, 0)
        InitModelle_Spalten(bsiModel_SpaltenHabdaten, -1, 0)
        Call ModifyReportsList()

        Call EnableButtons(IdHabKopf <> 0)
        Call RefreshCaption()
        Call RefreshJALVEVIA()

        clAction.CustomRibbonAction("HAB_TAB_KOPF", AddressOf GetSelectedIDs)

        Call CursorSteuerung("LOAD")
        Call Folgefelder("LOAD")
        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcHabdaten, gcLosdaten, ucTabPolter.GridPolter, ucEudrDataEK.Grid})
        ExecuteCustomAddon("OPEN")


        ' ColumnCaptionHab sets each column's caption; a column hidden before the call is hidden
        ' again when it returns True, so the caption step cannot make it visible.
        For spalte = 0 To gvHabdaten.Columns.Count - 1
            Dim pVisible As Boolean = gvHabdaten.Columns(spalte).Visible
            If cl_ColumnCaptionHab.ColumnCaptionHab(gvHabdaten.Columns(spalte)) Then
                If pVisible = False Then
                    gvHabdaten.Columns(spalte).Visible = False
                End If
            End If
        Next
        For spalte = 0 To gvLosdaten.Columns.Count - 1
            Dim pVisible As Boolean = gvLosdaten.Columns(spalte).Visible
            If cl_ColumnCaptionHab.ColumnCaptionLos(gvLosdaten.Columns(spalte)) Then
                If pVisible = False Then
                    gvLosdaten.Columns(spalte).Visible = False
                End If
            End If
        Next
        ucTabPolter.InitGridColumn()
        For i As Integer = 0 To gvHabZertEK.Columns.Count - 1
            ColumnCaptionHabZert(gvHabZertEK.Columns(i), True)
        Next
        For i As Integer = 0 To gvHabZertVK.Columns.Count - 1
            ColumnCaptionHabZert(gvHabZertVK.Columns(i), False)
        Next

        ' The layout model number comes from the bar item's Name with "0" prefixed before
        ' conversion; e.g. Name "12" becomes "012", i.e. 12.
        loaddx(gcLosdaten, CType("0" & bsiModel_SpaltenLos.Name, Integer), False)
        loaddx(gcHabdaten, CType("0" & bsiModel_SpaltenHabdaten.Name, Integer), False)
        ucTabPolter.DxModelLoad("0" & bsiModel_SpaltenPolter.Name, False)

        gvHabdaten.OptionsView.ShowFooter = True

        bolFromRun = False
        If pRunModal Then
            ' ShowDialog blocks until the form closes, so the id copied back is the one current at
            ' close.
            Me.ShowDialog()
            pIdHabKopfByRef = IdHabKopf
        Else
            Me.Show()
        End If

    End Sub

    Protected Overrides ReadOnly Property ShowMode As FormShowMode
        Get
            Return FormShowMode.AfterInitialization
        End Get
    End Property

    ''' <summary>
    ''' Builds "itemId|headerId" for the custom ribbon action. The header tab uses the header id,
    ''' the lot and detail tabs use the focused row's ID, and the polter tab uses the focused polter
    ''' id. itemId stays 0 when nothing is focused. E.g. detail row 57 under header 12 gives
    ''' "57|12".
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Dim IdPos As Integer = 0
        Dim selectedTabPageName As String = xtcHAB.SelectedTabPage.Name

        Select Case selectedTabPageName
            Case xtpKopfdaten.Name
                IdPos = IdHabKopf
            Case xtpLosdaten.Name
                If gvLosdaten.FocusedRowHandle >= 0 Then
                    IdPos = CInt(gvLosdaten.GetFocusedRowCellValue("ID").ToString)
                End If
            Case xtpHabdaten.Name
                If gvHabdaten.FocusedRowHandle >= 0 Then
                    IdPos = CInt(gvHabdaten.GetFocusedRowCellValue("ID").ToString)
                End If
            Case xtpPolterdaten.Name
                If ucTabPolter.FocusedPolterID > 0 Then
                    IdPos = ucTabPolter.FocusedPolterID
                End If
        End Select

        Return IdPos & "|" & IdHabKopf
    End Function

    ''' <summary>
    ''' On TAB_CHANGED, the document ribbon group and its three buttons follow whether ucTabPolter's
    ''' document tab is selected. A double click acts like the edit button only when that button is
    ''' both enabled and visible. A focus change re-evaluates the buttons, passing True while Save
    ''' is disabled.
    ''' </summary>
    Private Sub OnTabPolterAction(ByVal pIdItem As Integer, ByVal pAction As String)
        Select Case pAction
            Case "TAB_CHANGED"
                rpgDokumenten.Visible = ucTabPolter.IsSelectedTabDocument
                bbiDocNeu.Visibility = If(ucTabPolter.IsSelectedTabDocument, BarItemVisibility.Always, BarItemVisibility.Never)
                bbiDocOpen.Visibility = If(ucTabPolter.IsSelectedTabDocument, BarItemVisibility.Always, BarItemVisibility.Never)
                bbiDocLoschen.Visibility = If(ucTabPolter.IsSelectedTabDocument, BarItemVisibility.Always, BarItemVisibility.Never)

            Case "GRID_DOUBLE_CLICK"
                If bbiBearbeitenEnabled() And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
                    bbiBearbeiten.PerformClick()
                End If

            Case "FOCUSED_ROW_CHANGED"
                EnableButtons(Not bbiSpeichern.Enabled)
        End Select
    End Sub


End Class
