' Loads one HAB_KOPF header into a modal ribbon form and returns whether anything changed once the
' form closes. Run resolves the header's ACL and the lot and polter of the given HAB row, fills
' the four grids and picks the starting tab. The lookup editors build their lists from SQL that
' uses that ACL and the address found by IdAdrWB, which depends on the selected tab and its
' focused row. EnableButtons switches between view mode and edit mode, and in edit mode it locks
' every tab page except the selected one. Each grid refresh shown here calls RefreshData, reloads
' its table, sets captions from colStringGrid, hides every column it does not name, and can
' refocus a row by ID.
Imports DevExpress.XtraEditors.Repository

Imports CalneRio
Imports MidetorNGgen

Imports CalbeTra
Imports JalviVia

Imports DorlaVex

Imports ObraBex
Imports ValvaLia

Imports LanviVo

Imports MidetorLocCore
Imports C_Layout = JalviVia.C_Layout

Partial Public Class F_HAB_Natural
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pSelectedTabPage accepts either a tab control name or a short key such as "LOS", and an
    ''' unknown value keeps the current tab. The result is bolChange as it stands after the dialog
    ''' closes.
    ''' </summary>
    Public Function Run(pIdHabKopf As Integer, pIdHab As Integer, pReadOnly As Boolean, pSelectedTabPage As String) As Boolean
        'Store incoming parameters
        Me.IdHabKopf = pIdHabKopf
        Me.bolReadOnly = pReadOnly

        'Load internal dictionary
        C_Loc.LoadFormStrings(Me, True)

        'Show/hide generic form actions in menu
        Dim objFormAction As New C_FormAction(Me)
        objFormAction.InitCustomActionMenu()

        ' The session ACL is the default and is replaced only when the header row exists. The "0"
        ' prefix turns a NULL ID_ACL into "0" instead of empty text.
        Me.IdAclHabKopf = C_SharedData.ID_ACL
        Dim dt As DataTable = C_Data.Table("SELECT HAB_KOPF.ID_ACL FROM HAB_KOPF WHERE HAB_KOPF.ID = " & Me.IdHabKopf)
        If dt.Rows.Count > 0 Then
            Me.IdAclHabKopf = "0" & dt.Rows(0)("ID_ACL").ToString
        End If
        dt = Nothing

        Dim idHabLoskopf As Integer = 0
        Dim idPolter As Integer = 0

        ' If the HAB row is missing, both IDs stay 0, and the lot and polter grids then refocus no
        ' row. The "0" & text assignments convert implicitly to Integer, so NULL becomes "0",
        ' which is 0, and 12 becomes "012", which is 12.
        dt = C_Data.Table("SELECT ID_LOS_KOPF,ID_POLTER FROM HAB WHERE ID = " & CStr(pIdHab))
        If dt.Rows.Count > 0 Then
            idHabLoskopf = "0" & dt.Rows(0)("ID_LOS_KOPF").ToString
            idPolter = "0" & dt.Rows(0)("ID_POLTER").ToString
        End If
        dt = Nothing

        ' All four grids are loaded before a tab is chosen, and each receives the ID of the row to
        ' focus. RefreshHab's handling of pIdHab is not visible in this file.
        Me.RefreshKopf()
        Me.RefreshHabLosKopf(idHabLoskopf)
        Me.RefreshPolter(idPolter)
        Me.RefreshHab(pIdHab)

        ' The "KOPF" key selects the summary tab xtpListe, not a page named after the key.
        Select Case pSelectedTabPage
            Case "xtpKopf", "KOPF"
                Me.xtcMain.SelectedTabPage = Me.xtpListe

            Case "xtpLosdaten", "LOS"
                Me.xtcMain.SelectedTabPage = Me.xtpLos

            Case "xtpPolterdaten", "POLTER"
                Me.xtcMain.SelectedTabPage = Me.xtpPolter

            Case "xtpHabdaten", "HAB"
                Me.xtcMain.SelectedTabPage = Me.xtpStamm

        End Select
        ' The selected tab's grid is reloaded again, keeping its focused row.
        Me.RefreshSelectedTab_Grid()

        ' The form always opens in view mode, even when pReadOnly is False.
        Me.EnableButtons(True)

        'Restore the position of the form and its detail controls
        If Not C_Position.LoadFormDX(Me, {Me.gcLosdaten, Me.gcPolterdaten, Me.gcHabdaten, Me.gcKopf}) Then
            Me.gvKopf.BestFitColumns()
            Me.gvHabdaten.BestFitColumns()
            Me.gvLosdaten.BestFitColumns()
            Me.gvPolterdaten.BestFitColumns()
        End If


        ' ShowDialog blocks until the form closes, so bolChange is read only after the user has
        ' finished.
        MyBase.ShowDialog()

        Return Me.bolChange
    End Function


    ''' <summary>
    ''' True means view mode: Edit and Close are enabled, Save, Cancel and Save-and-Close are
    ''' disabled, and gcControls receives the opposite flag. False means edit mode, where the
    ''' enables are reversed and every other tab page is disabled so the user cannot leave the page
    ''' being edited.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        'Activate tool bar buttons and controls on the stamm tab page
        C_Layout.EnabledGroupBoxDX(Not (pValue), Me.gcControls)
        Me.bbiBearbeiten.Enabled = pValue
        Me.bbiSpeichern.Enabled = Not (pValue)
        Me.bbiAbbrechen.Enabled = Not (pValue)
        Me.bbiSpeichernClose.Enabled = Me.bbiSpeichern.Enabled
        Me.bbiClose.Enabled = pValue

        ' The selected page is skipped, so it stays enabled in both modes.
        For i As Integer = 0 To Me.xtcMain.TabPages.Count - 1
            If Me.xtcMain.SelectedTabPageIndex <> i Then
                Me.xtcMain.TabPages.Item(i).PageEnabled = pValue
            End If
        Next
        If pValue Then
            Me.rcRibbon.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The list shows only released OBRINO_KOPF rows, those with DATUM_FREIGABE set, filtered by
    ''' the clause C_Selection.ACL builds for the header's ACL. NAME and BEMERKUNG are aliased to
    ''' KURZ and LANG to match the ID/KURZ/LANG shape the other lookups pass to uchSQL.
    ''' </summary>
    Private Sub uchObrinoMassnahme_ValueDataSource() Handles uchObrinoMassnahme.ValueDataSource
        Dim strSql As String = "SELECT OBRINO_KOPF.ID , OBRINO_KOPF.NAME KURZ,OBRINO_KOPF.BEMERKUNG LANG " &
            " FROM OBRINO_KOPF " &
            " left join T_OBRINO_MASSNAHMEN on T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN" &
            " WHERE OBRINO_KOPF.DATUM_FREIGABE IS NOT NULL " & C_Selection.ACL("OBRINO_KOPF", Me.IdAclHabKopf) & " ORDER BY T_OBRINO_MASSNAHMEN.LANG, OBRINO_KOPF.NAME "
        C_Comm.uchSQL(Me.uchObrinoMassnahme, strSql)

    End Sub

    ''' <summary>
    ''' A NULL UNZULASSIG counts as 0, so such rows are listed, and the list is sorted by LDNR
    ''' rather than by text.
    ''' </summary>
    Private Sub uchNA_ValueDataSource() Handles uchNA.ValueDataSource
        C_Comm.uchSQL(Me.uchNA, "SELECT T_NA.ID, T_NA.KURZ,T_NA.LANG " &
            " FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0)=0 ORDER BY T_NA.LDNR")

    End Sub

    Private Sub uchKalamitat_ValueDataSource() Handles uchKalamitat.ValueDataSource
        C_Comm.uchSQL(Me.uchKalamitat, "SELECT T_KALAMITAET.ID, T_KALAMITAET.KURZ,T_KALAMITAET.LANG " &
            " FROM T_KALAMITAET WHERE ISNULL(T_KALAMITAET.UNZULASSIG,0)=0 ORDER BY T_KALAMITAET.LDNR")
    End Sub

    Private Sub uchQuasator_ValueDataSource() Handles uchQuasator.ValueDataSource
        ' The list depends on IdAdrWB, so it changes with the selected tab and focused row, and it
        ' is built with 0 when no single address is found.
        C_Comm.uchSQL(Me.uchQuasator, c_hab.GetQuasatorDatasource(CStr(IdAdrWB()), CStr(Me.IdAclHabKopf)))
    End Sub

    ''' <summary>
    ''' Ctrl opens the help form for the current value. ValuePressCtrlOK is set only when RunHelp
    ''' returns True, and the help form is disposed on both paths.
    ''' </summary>
    Private Sub uchQuasator_ValuePressCtrl() Handles uchQuasator.ValuePressCtrl
        Dim objF As New F_A_T_QUASATOR

        If objF.RunHelp(Me.uchQuasator.ValueID, CStr(IdAdrWB()), Me.IdAclHabKopf) Then
            Me.uchQuasator.ValuePressCtrlOK = "ID"
        End If
        objF.Dispose()
    End Sub


    ''' <summary>
    ''' Returns the single WB address that applies to the current tab. It returns 0 when a detail
    ''' tab has no focused row, when the tab is unknown, or when the query does not return exactly
    ''' one distinct address.
    ''' </summary>
    Private Function IdAdrWB() As Integer
        Dim Idadr As Integer = 0
        Dim sqlWhere As String

        Select Case Me.xtcMain.SelectedTabPage.Name
            Case Me.xtpStamm.Name
                If Me.gvHabdaten.FocusedRowHandle >= 0 Then
                    ' The "0" prefix keeps the SQL valid if the cell is empty: an empty ID gives
                    ' "HAB.ID = 0", and 42 gives "HAB.ID = 042".
                    sqlWhere = " AND HAB.ID = 0" & Me.gvHabdaten.GetFocusedRowCellValue("ID").ToString
                Else
                    Exit Function
                End If

            Case Me.xtpLos.Name
                If Me.gvLosdaten.FocusedRowHandle >= 0 Then
                    sqlWhere = " AND HAB.ID_LOS_KOPF = 0" & Me.gvLosdaten.GetFocusedRowCellValue("ID").ToString
                Else
                    Exit Function
                End If

            Case Me.xtpPolter.Name
                If Me.gvPolterdaten.FocusedRowHandle >= 0 Then
                    sqlWhere = " AND HAB.ID_POLTER = 0" & Me.gvPolterdaten.GetFocusedRowCellValue("ID").ToString
                Else
                    Exit Function
                End If

            Case Me.xtpListe.Name
                ' On the summary tab there is no extra filter, so every HAB row of the header
                ' counts.
                sqlWhere = ""

            Case Else
                Exit Function
        End Select

        ' sqlWhere is appended to the ON clause of the HAB join, so it narrows which HAB rows
        ' join, not which headers match. Each HAB row's address is its lot's ID_ADR_WB, falling
        ' back to the header definition's ID_ADR_WB. GROUP BY with HAVING yields one row per
        ' distinct non-NULL address.
        Dim dt As DataTable = C_Data.Table(" SELECT ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) AS ID_ADR FROM HAB_KOPF " &
         "LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID  LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID" & sqlWhere &
         " LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF WHERE HAB_KOPF.ID = " & Me.IdHabKopf &
         " GROUP BY ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) HAVING ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) IS NOT NULL")

        ' More than one address means no unique answer. For example, lots with addresses 5 and 8
        ' on the summary tab return two rows, so the result is 0.
        If dt.Rows.Count = 1 Then
            Idadr = If(dt.Rows(0)(0).ToString = "", 0, dt.Rows(0)(0))
        End If
        dt = Nothing

        Return Idadr
    End Function

    ''' <summary>
    ''' Only the grid of the selected tab is reloaded. The focused row's ID is passed so the row can
    ''' be refocused, and 0, meaning no refocus, is passed when there is no focused row or its ID is
    ''' empty.
    ''' </summary>
    Private Sub RefreshSelectedTab_Grid()
        Dim intSelId As Integer = 0

        Select Case Me.xtcMain.SelectedTabPage.Name
            Case Me.xtpListe.Name
                Me.RefreshKopf()

            Case Me.xtpLos.Name
                If Me.gvLosdaten.FocusedRowHandle >= 0 Then
                    If Me.gvLosdaten.GetFocusedRowCellValue("ID").ToString <> "" Then
                        intSelId = Me.gvLosdaten.GetFocusedRowCellValue("ID")
                    End If
                End If
                Me.RefreshHabLosKopf(intSelId)

            Case Me.xtpPolter.Name
                If Me.gvPolterdaten.FocusedRowHandle >= 0 Then
                    If Me.gvPolterdaten.GetFocusedRowCellValue("ID").ToString <> "" Then
                        intSelId = Me.gvPolterdaten.GetFocusedRowCellValue("ID")
                    End If
                End If
                Me.RefreshPolter(intSelId)

            Case Me.xtpStamm.Name
                If Me.gvHabdaten.FocusedRowHandle >= 0 Then
                    If Me.gvHabdaten.GetFocusedRowCellValue("ID").ToString <> "" Then
                        intSelId = Me.gvHabdaten.GetFocusedRowCellValue("ID")
                    End If
                End If
                Me.RefreshHab(intSelId)
        End Select

    End Sub
    ''' <summary>
    ''' The INNER JOIN means a header without HAB rows produces an empty grid rather than a row of
    ''' zeros. Grouping by NAME gives one row, with STK and KUBATUR summed over all the header's HAB
    ''' rows.
    ''' </summary>
    Private Sub RefreshKopf()
        Dim strGroup As String = ""
        Me.RefreshData(strGroup)
        Dim strSql As String = "SELECT HAB_KOPF.NAME, SUM(HAB.STK) AS STK, SUM(HAB.KUBATUR) AS KUBATUR FROM HAB_KOPF INNER JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID WHERE HAB_KOPF.ID = " & Me.IdHabKopf & " GROUP BY HAB_KOPF.NAME"

        Me.gvKopf.FocusInvalidRow()
        Me.gcKopf.DataSource = C_Data.Table(strSql)

        ' Captions come from colStringGrid by key. Any column not named in this Select is hidden,
        ' so a new SELECT column needs its own Case to be visible.
        With Me.gvKopf
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "NAME"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("432")
                    Case "STK"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("573")
                    Case "KUBATUR"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("576")
                    Case Else
                        .Columns.Item(i).Visible = False
                End Select
            Next

        End With

        Me.gvKopf.ClearGrouping()
        Me.gcKopf.ForceInitialize()
        Me.gvKopf.OptionsSelection.EnableAppearanceFocusedCell = False

    End Sub
    ''' <summary>
    ''' The filter HAB.ID_LOS_KOPF IS NOT NULL keeps only lots that have at least one HAB row.
    ''' DISTINCT collapses the duplicates that the HAB join creates, one per HAB row. The totals
    ''' come from the GR subquery, which is grouped per lot and limited to this header.
    ''' </summary>
    Private Sub RefreshHabLosKopf(pSelID As Integer)
        Dim strGroup As String = ""
        Me.RefreshData(strGroup)

        Dim strSql As String = "SELECT DISTINCT HAB_LOS_KOPF.ID, HAB_LOS_KOPF.LOSNR, ADR.KURZBEZEICHNUNG AS ADR_KURZ, GR.SUM_HAB_KUBATUR, GR.SUM_HAB_STK," &
            " T_ZUGANGSART.LANG AS T_ZUGANGSART_LANG, T_LIEFERART_VK.LANG AS T_LIEFERART_VK_LANG, T_LIEFERART_EK.LANG AS T_LIEFERART_EK_LANG," &
            " T_EINSCHLAGSART.LANG AS  T_EINSCHLAGSART_LANG, T_RUECKEART.LANG AS T_RUECKEART_KURZ, T_ABFUHR.LANG AS T_ABFUHR_LANG" &
            " FROM HAB_LOS_KOPF" &
            " LEFT JOIN HAB ON HAB.ID_LOS_KOPF = HAB_LOS_KOPF.ID" &
            " LEFT JOIN ADR ON  ADR.ID = HAB_LOS_KOPF.ID_ADR_WB " &
            " LEFT JOIN T_ZUGANGSART ON  T_ZUGANGSART.ID = HAB_LOS_KOPF.ID_T_ZUGANGSART " &
            " LEFT JOIN T_RUECKEART ON T_RUECKEART.ID = HAB_LOS_KOPF.ID_T_RUECKEART " &
            " LEFT JOIN T_ABFUHR ON T_ABFUHR.ID = HAB_LOS_KOPF.ID_T_ABFUHR " &
            " LEFT JOIN T_LIEFERART T_LIEFERART_VK ON T_LIEFERART_VK.ID = HAB_LOS_KOPF.ID_T_LIEFERART_VK " &
            " LEFT JOIN T_LIEFERART T_LIEFERART_EK ON T_LIEFERART_EK.ID = HAB_LOS_KOPF.ID_T_LIEFERART_EK" &
            " LEFT JOIN T_EINSCHLAGSART ON T_EINSCHLAGSART.ID = HAB_LOS_KOPF.ID_T_EINSCHLAGSART " &
            " LEFT JOIN ( SELECT HAB.ID_LOS_KOPF, " &
            " SUM(HAB.KUBATUR) AS SUM_HAB_KUBATUR , SUM(HAB.STK) AS SUM_HAB_STK  " &
            " FROM HAB" &
            " LEFT JOIN HAB_LOS_KOPF ON HAB.ID_LOS_KOPF = HAB_LOS_KOPF.ID  " &
            " WHERE HAB.ID_HAB_KOPF =0" & Me.IdHabKopf & " " &
            " GROUP BY HAB.ID_LOS_KOPF" &
            " ) GR ON GR.ID_LOS_KOPF= HAB_LOS_KOPF.ID " &
            " WHERE HAB_LOS_KOPF.ID_HAB_KOPF = " & Me.IdHabKopf & " AND HAB.ID_LOS_KOPF IS NOT NULL " &
            " ORDER BY HAB_LOS_KOPF.LOSNR"

        ' Focus is cleared before the data source is swapped, and the previous row is restored
        ' afterwards only through pSelID.
        Me.gvLosdaten.FocusInvalidRow()
        Me.gcLosdaten.DataSource = C_Data.Table(strSql)
        With Me.gvLosdaten
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "LOSNR"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("542")
                    Case "ADR_KURZ"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("519")
                    Case "SUM_HAB_KUBATUR"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("576")
                    Case "SUM_HAB_STK"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("573")
                    Case "T_ZUGANGSART_LANG"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("447")
                    Case "T_LIEFERART_VK_LANG"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("451")
                    Case "T_LIEFERART_EK_LANG"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("455")
                    Case "T_EINSCHLAGSART_LANG"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("459")
                    Case "T_RUECKEART_KURZ"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("463")
                    Case "T_ABFUHR_LANG"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("467")
                    ' ID is hidden here, but it must stay in the SELECT because the refocus below
                    ' locates rows by it.
                    Case Else
                        .Columns.Item(i).Visible = False
                End Select
            Next
        End With

        Me.gvLosdaten.ClearGrouping()
        Me.gcLosdaten.ForceInitialize()
        Me.gvLosdaten.OptionsSelection.EnableAppearanceFocusedCell = False

        ' LocateByDisplayText searches from row 0 by the ID column's display text and returns
        ' Integer.MinValue when nothing matches. The focus-changed handler is then called directly
        ' with Nothing arguments, so it must not depend on sender or e.
        If pSelID <> 0 Then
            Dim dtRow As Integer
            dtRow = Me.gvLosdaten.LocateByDisplayText(0, Me.gvLosdaten.Columns.Item("ID"), CStr(pSelID))
            If dtRow <> Integer.MinValue Then
                Me.gvLosdaten.FocusedRowHandle = dtRow
                Me.gvLosdaten_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Like the lot grid, this lists only polters that have HAB rows, with totals from a per-polter
    ''' subquery limited to this header. DISTINCT removes the duplicates that the HAB join creates.
    ''' </summary>
    Private Sub RefreshPolter(pSelID As Integer)
        Dim strGroup As String = ""
        Me.RefreshData(strGroup)
        Dim strSql As String = "SELECT DISTINCT  POLTER.ID, POLTER.NUMMER, GR.SUM_HAB_KUBATUR, GR.SUM_HAB_STK," &
            " T_ABFUHRSTATUS.LANG AS T_ABFUHRSTATUS_LANG, T_WEGEZUSTAND.LANG AS T_WEGEZUSTAND_LANG FROM POLTER" &
            " LEFT JOIN HAB ON HAB.ID_POLTER = POLTER.ID" &
            " LEFT JOIN T_ABFUHRSTATUS ON T_ABFUHRSTATUS.ID = POLTER.ID_T_ABFUHRSTATUS " &
            " LEFT JOIN T_WEGEZUSTAND ON T_WEGEZUSTAND.ID = POLTER.ID_T_WEGEZUSTAND" &
            " LEFT JOIN (" &
            " SELECT HAB.ID_POLTER, " &
            " SUM(HAB.KUBATUR) AS SUM_HAB_KUBATUR , SUM(HAB.STK) AS SUM_HAB_STK  " &
            " FROM HAB " &
            " LEFT JOIN POLTER ON HAB.ID_POLTER = POLTER.ID  " &
            " WHERE HAB.ID_HAB_KOPF =0" & Me.IdHabKopf & " " &
            " GROUP BY HAB.ID_POLTER ) GR ON GR.ID_POLTER= POLTER.ID " &
            " WHERE POLTER.ID_HAB_KOPF = " & Me.IdHabKopf & " AND HAB.ID_POLTER IS NOT NULL " &
            " ORDER BY POLTER.NUMMER"

        Me.gvPolterdaten.FocusInvalidRow()
        Me.gcPolterdaten.DataSource = C_Data.Table(strSql)
        With Me.gvPolterdaten
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "NUMMER"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("563")
                    Case "T_ABFUHRSTATUS_LANG"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("479")
                    Case "SUM_HAB_KUBATUR"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("576")
                    Case "SUM_HAB_STK"
                        .Columns.Item(i).Caption = Me.colStringGrid.Item("573")
                    Case Else
                        .Columns.Item(i).Visible = False
                End Select
            Next
        End With

        Me.gvPolterdaten.ClearGrouping()
        Me.gcPolterdaten.ForceInitialize()
        Me.gvPolterdaten.OptionsSelection.EnableAppearanceFocusedCell = False

        ' Refocuses the polter row in the same way as the lot grid and calls its focus-changed
        ' handler with Nothing arguments.
        If pSelID <> 0 Then
            Dim dtRow As Integer
            dtRow = Me.gvPolterdaten.LocateByDisplayText(0, Me.gvPolterdaten.Columns.Item("ID"), CStr(pSelID))
            If dtRow <> Integer.MinValue Then
                Me.gvPolterdaten.FocusedRowHandle = dtRow
                Me.gvPolterdaten_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

    End Sub

End Class
