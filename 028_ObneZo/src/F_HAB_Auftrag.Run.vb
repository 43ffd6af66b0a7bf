' Runs a modal ribbon dialog for one HAB_KOPF record: Run loads the record's ACL value and the
' AUFTRAG_KLR_PRUF switch, fills the Kopf, Los, Polter and Hab grids, picks the start tab and
' blocks in ShowDialog. IdAclHabKopf and tsAuftragPrufung are shared state that every lookup
' handler below reads, so Run sets them before the dialog shows. With the switch on, each
' cost-accounting lookup lists only entries linked to the order chosen in uchAuftrag_Kopf; with it
' off, it lists every permitted entry filtered by ACL. Picking an order fills in any lookup that
' has exactly one linked entry. EnableButtons switches the form between view and edit mode.
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio
Imports WfpNGgen.C_Selection

Partial Public Class F_HAB_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Entry point: stores the arguments, reads the header and HAB rows, refreshes all four grids,
    ''' then shows the form modally and returns bolChange as it stands after the dialog closes.
    ''' </summary>
    Public Function Run(pIdHabKopf As Integer, pIdHab As Integer, pReadOnly As Boolean, pSelectedTabPage As String) As Boolean
        IdHabKopf = pIdHabKopf
        bolReadOnly = pReadOnly
        ' Localised strings and the custom action menu are set up before any data is loaded.
        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()
        ' Starts from the shared ACL value, which stays in place only when no HAB_KOPF row matches
        ' IdHabKopf.
        IdAclHabKopf = C_SharedData.ID_ACL
        ' ISNULL(...,1) makes a missing AUFTRAG_KLR_PRUF count as 1, so the switch below is
        ' checked unless the column holds 0.
        Dim tblHabKopf As DataTable = C_Data.Table("SELECT HAB_KOPF.ID_ACL , ISNULL(HAB_KOPF.AUFTRAG_KLR_PRUF,1) AUFTRAG_KLR_PRUF FROM HAB_KOPF WHERE HAB_KOPF.ID = " & IdHabKopf)
        If tblHabKopf.Rows.Count > 0 Then
            ' The "0" prefix turns a DBNull ID_ACL, whose ToString is empty, into "0" instead of
            ' an empty value.
            IdAclHabKopf = "0" & tblHabKopf.Rows(0)("ID_ACL").ToString
            ' The database value is converted implicitly to Boolean: 0 unchecks the switch, any
            ' other number checks it.
            tsAuftragPrufung.Checked = tblHabKopf.Rows(0)("AUFTRAG_KLR_PRUF")
        End If
        tblHabKopf = Nothing
        Dim IdLosKopf As Integer = 0
        Dim IdPolter As Integer = 0
        Dim tblHab As DataTable = C_Data.Table("SELECT ID_LOS_KOPF,ID_POLTER FROM HAB WHERE ID = " & pIdHab)
        If tblHab.Rows.Count > 0 Then
            ' Same "0" prefix trick: an empty ID_LOS_KOPF gives "0" and so 0, while "17" gives
            ' "017" and so 17; an unknown pIdHab leaves both IDs at 0.
            IdLosKopf = "0" & tblHab.Rows(0)("ID_LOS_KOPF").ToString
            IdPolter = "0" & tblHab.Rows(0)("ID_POLTER").ToString
        End If
        tblHab = Nothing

        ' Every grid is filled once here, each Los, Polter and Hab grid with the ID taken from the
        ' HAB row.
        Call RefreshKopf()
        Call RefreshHabLosKopf(IdLosKopf)
        Call RefreshPolter(IdPolter)
        Call RefreshHab(pIdHab)

        ' Accepts either the tab control name or a short keyword; any other value leaves the tab
        ' the designer selected.
        Select Case pSelectedTabPage
            Case "xtpKopf", "KOPF"
                xtcMain.SelectedTabPage = xtpListe
            Case "xtpLosdaten", "LOS"
                xtcMain.SelectedTabPage = xtpLos
            Case "xtpPolterdaten", "POLTER"
                xtcMain.SelectedTabPage = xtpPolter
            Case "xtpHabdaten", "HAB"
                xtcMain.SelectedTabPage = xtpStamm
        End Select
        ' Refreshes the selected tab a second time; for the Los, Polter and Hab tabs this uses the
        ' ID of the row now focused in that grid rather than the ID read above.
        RefreshSelectedTab_Grid()

        ' Opens in view mode: edit button on, save and cancel off, all tabs reachable.
        EnableButtons(True)
        ' The four grids are passed to C_Position.LoadFormDX; only when it returns False are the
        ' column widths fitted to content.
        If Not C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcLosdaten, gcPolterdaten, gcHabdaten, gcKopf}) Then
            gvKopf.BestFitColumns()
            gvHabdaten.BestFitColumns()
            gvLosdaten.BestFitColumns()
            gvPolterdaten.BestFitColumns()
        End If

        ' ShowDialog blocks here until the form closes.
        Call ShowDialog()
        Return bolChange

    End Function

    ''' <summary>
    ''' True means view mode and False means edit mode; gcControls, save, save-and-close and cancel
    ''' are always in the opposite state to edit and close.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcControls)
        bbiBearbeiten.Enabled = pValue
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiSpeichernClose.Enabled = bbiSpeichern.Enabled
        bbiClose.Enabled = pValue
        With xtcMain
            ' Every tab except the selected one follows pValue, so in edit mode the user cannot
            ' leave the current tab until editing ends.
            For i As Integer = 0 To .TabPages.Count - 1
                If xtcMain.SelectedTabPageIndex <> i Then
                    xtcMain.TabPages(i).PageEnabled = pValue
                End If
            Next
        End With
        ' Returning to view mode moves the focus to the ribbon.
        If pValue Then rcRibbon.Focus()
    End Sub

    ''' <summary>
    ''' Supplies the list query for the Erlösgruppe lookup; the same two-branch pattern recurs for
    ''' Kostenträger, Projekt, Betriebsnummer and Obrino below.
    ''' </summary>
    Private Sub uchErlossGruppe_ValueDataSource() Handles uchErlossGruppe.ValueDataSource
        Dim strSQL As String = ""
        ' Switch on: only entries linked to the selected AUFTRAG_KOPF through the
        ' AUFTRAG_T_KLR_ERLOESGRUPPE table and not flagged UNZULASSIG; an empty ValueID turns the
        ' condition into "= 0".
        If tsAuftragPrufung.Checked Then
            strSQL = "SELECT T_KLR_ERLOESGRUPPE.ID, " &
                     " T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG " &
                     "FROM T_KLR_ERLOESGRUPPE " &
                     "INNER JOIN AUFTRAG_T_KLR_ERLOESGRUPPE On AUFTRAG_T_KLR_ERLOESGRUPPE.ID_T_KLR_ERLOESGRUPPE = T_KLR_ERLOESGRUPPE.ID " &
                     "WHERE AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " " &
                     "AND T_KLR_ERLOESGRUPPE.UNZULASSIG = 0 " &
                     "ORDER BY T_KLR_ERLOESGRUPPE.LDNR"
        Else
            ' Switch off: every entry not flagged UNZULASSIG whose ID_ACL is NULL or passes the
            ' ACL condition; Mid(..., 6) drops the first five characters of the text ACL returns
            ' so the rest can sit inside this OR group.
            strSQL = "SELECT T_KLR_ERLOESGRUPPE.ID," &
                     " T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG " &
                     "FROM T_KLR_ERLOESGRUPPE " &
                     "WHERE T_KLR_ERLOESGRUPPE.UNZULASSIG = 0 AND (T_KLR_ERLOESGRUPPE.ID_ACL IS NULL OR " &
                     Mid(ACL("T_KLR_ERLOESGRUPPE", "0" & IdAclHabKopf), 6) & ") " &
                     "ORDER BY T_KLR_ERLOESGRUPPE.LDNR"
        End If
        ' The finished SQL is handed to C_Comm.uchSQL together with the lookup control.
        Call C_Comm.uchSQL(uchErlossGruppe, strSQL)
    End Sub

    ''' <summary>
    ''' Same scheme as the Erlösgruppe lookup, applied to T_KLR_KOSTENTRAEGER and its order link
    ''' table.
    ''' </summary>
    Private Sub uchKostentrager_ValueDataSource() Handles uchKostentrager.ValueDataSource
        Dim strSQL As String = ""
        If tsAuftragPrufung.Checked Then
            strSQL = "SELECT T_KLR_KOSTENTRAEGER.ID, " &
                     " T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG " &
                     "FROM T_KLR_KOSTENTRAEGER " &
                     "INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER On AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID " &
                     "WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " " &
                     "AND T_KLR_KOSTENTRAEGER.UNZULASSIG = 0 " &
                     "ORDER BY T_KLR_KOSTENTRAEGER.LDNR"
        Else
            strSQL = "SELECT T_KLR_KOSTENTRAEGER.ID," &
                     " T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG " &
                     "FROM T_KLR_KOSTENTRAEGER " &
                     "WHERE T_KLR_KOSTENTRAEGER.UNZULASSIG = 0 AND (T_KLR_KOSTENTRAEGER.ID_ACL IS NULL OR " &
                     Mid(ACL("T_KLR_KOSTENTRAEGER", "0" & IdAclHabKopf), 6) & ") " &
                     "ORDER BY T_KLR_KOSTENTRAEGER.LDNR"
        End If
        Call C_Comm.uchSQL(uchKostentrager, strSQL)
    End Sub

    ''' <summary>
    ''' Same scheme, applied to T_KLR_PROJEKT and AUFTRAG_T_KLR_PROJEKT.
    ''' </summary>
    Private Sub uchProjektHab_ValueDataSource() Handles uchProjekt.ValueDataSource
        Dim strSQL As String = ""
        If tsAuftragPrufung.Checked Then
            strSQL = "SELECT T_KLR_PROJEKT.ID, " &
                     " T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG " &
                     "FROM T_KLR_PROJEKT " &
                     "INNER JOIN AUFTRAG_T_KLR_PROJEKT On AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID " &
                     "WHERE AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " " &
                     "AND T_KLR_PROJEKT.UNZULASSIG = 0 " &
                     "ORDER BY T_KLR_PROJEKT.LDNR"
        Else
            strSQL = "SELECT T_KLR_PROJEKT.ID," &
                     " T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG " &
                     "FROM T_KLR_PROJEKT " &
                     "WHERE T_KLR_PROJEKT.UNZULASSIG = 0 AND (T_KLR_PROJEKT.ID_ACL IS NULL OR " &
                     Mid(ACL("T_KLR_PROJEKT", "0" & IdAclHabKopf), 6) & ") " &
                     "ORDER BY T_KLR_PROJEKT.LDNR"
        End If
        Call C_Comm.uchSQL(uchProjekt, strSQL)
    End Sub

    ''' <summary>
    ''' Same scheme, applied to T_KLR_BETRIEBSNR and AUFTRAG_T_KLR_BETRIEBSNR.
    ''' </summary>
    Private Sub uchBetriebsNrHab_ValueDataSource() Handles uchBetriebsNr.ValueDataSource
        Dim strSQL As String = ""
        If tsAuftragPrufung.Checked Then
            strSQL = "SELECT T_KLR_BETRIEBSNR.ID, " &
                     " T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG " &
                     "FROM T_KLR_BETRIEBSNR " &
                     "INNER JOIN AUFTRAG_T_KLR_BETRIEBSNR On AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID " &
                     "WHERE AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " " &
                     "AND T_KLR_BETRIEBSNR.UNZULASSIG = 0 " &
                     "ORDER BY T_KLR_BETRIEBSNR.LDNR"
        Else
            strSQL = "SELECT T_KLR_BETRIEBSNR.ID," &
                     " T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG " &
                     "FROM T_KLR_BETRIEBSNR " &
                     "WHERE T_KLR_BETRIEBSNR.UNZULASSIG = 0 AND (T_KLR_BETRIEBSNR.ID_ACL IS NULL OR " &
                     Mid(ACL("T_KLR_BETRIEBSNR", "0" & IdAclHabKopf), 6) & ") " &
                     "ORDER BY T_KLR_BETRIEBSNR.LDNR"
        End If
        Call C_Comm.uchSQL(uchBetriebsNr, strSQL)
    End Sub


    ''' <summary>
    ''' Lists only OBRINO_KOPF rows with a DATUM_FREIGABE, sorted by measure type text and then
    ''' name; NAME and BEMERKUNG are aliased as KURZ and LANG.
    ''' </summary>
    Private Sub uchObrinoMassnahme_ValueDataSource() Handles uchObrinoMassnahme.ValueDataSource
        Dim strSQL As String = ""
        If tsAuftragPrufung.Checked Then
            strSQL = "SELECT OBRINO_KOPF.ID , OBRINO_KOPF.NAME KURZ,OBRINO_KOPF.BEMERKUNG LANG " &
                     " FROM OBRINO_KOPF " &
                     "INNER JOIN AUFTRAG_OBRINO_MASSNAHME On AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF = OBRINO_KOPF.ID " &
                     "left join T_OBRINO_MASSNAHMEN on T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN " &
                     "WHERE AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " " &
                     "AND OBRINO_KOPF.DATUM_FREIGABE IS NOT NULL " &
                     " ORDER BY T_OBRINO_MASSNAHMEN.LANG, OBRINO_KOPF.NAME "
        Else
            ' Switch off: ACL's text is appended whole, and IdAclHabKopf is passed without the
            ' extra "0" prefix the other lookups add.
            strSQL = "SELECT OBRINO_KOPF.ID , OBRINO_KOPF.NAME KURZ,OBRINO_KOPF.BEMERKUNG LANG " &
                     " FROM OBRINO_KOPF " &
                     " left join T_OBRINO_MASSNAHMEN on T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN " &
                     "WHERE OBRINO_KOPF.DATUM_FREIGABE IS NOT NULL " &
                     ACL("OBRINO_KOPF", IdAclHabKopf) & " " &
                     "ORDER BY T_OBRINO_MASSNAHMEN.LANG, OBRINO_KOPF.NAME "
        End If
        Call C_Comm.uchSQL(uchObrinoMassnahme, strSQL)
    End Sub

    ''' <summary>
    ''' Offers only orders whose DATUM_ABSCHLIESEN is still NULL, filtered by ACL and sorted by
    ''' NUMMER.
    ''' </summary>
    Private Sub uchAuftrag_Kopf_ValueDataSource() Handles uchAuftrag_Kopf.ValueDataSource
        Dim strSQL As String = ""
        strSQL = "SELECT AUFTRAG_KOPF.ID, AUFTRAG_KOPF.NUMMER, AUFTRAG_KOPF.NAME AS LANG " &
                 "FROM AUFTRAG_KOPF WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " &
                 ACL("AUFTRAG_KOPF", "0" & IdAclHabKopf) & " ORDER BY AUFTRAG_KOPF.NUMMER"
        Call C_Comm.uchSQL(uchAuftrag_Kopf, strSQL)
    End Sub

    ''' <summary>
    ''' Acts only when the switch is on; with it off, changing the order leaves the other lookups
    ''' alone.
    ''' </summary>
    Private Sub uchAuftrag_Kopf_ValueChanged() Handles uchAuftrag_Kopf.ValueChanged
        Dim strSQL As String = ""
        If tsAuftragPrufung.Checked Then
            ' Nothing is filled when the order was cleared, but the ValueCheck calls below still
            ' run.
            If uchAuftrag_Kopf.ValueID <> "" Then
                strSQL = "SELECT T_KLR_KOSTENTRAEGER.ID, " &
                         " T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG " &
                         "FROM T_KLR_KOSTENTRAEGER " &
                         "INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER On AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID " &
                         "WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " " &
                         "AND T_KLR_KOSTENTRAEGER.UNZULASSIG = 0"
                ' The query has no ORDER BY because only the row count matters.
                Dim tblComm As DataTable = C_Data.Table(strSQL)
                ' Fills the lookup only when exactly one linked entry exists; with none or
                ' several, the current value stays for the user to pick.
                If tblComm.Rows.Count = 1 Then
                    uchKostentrager.ValueID = tblComm.Rows(0)("ID").ToString
                    uchKostentrager.Value = tblComm.Rows(0)("NUMMER").ToString
                    uchKostentrager.ValueLong = tblComm.Rows(0)("LANG").ToString
                End If
                tblComm = Nothing
                strSQL = "SELECT T_KLR_PROJEKT.ID, " &
                         " T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG " &
                         "FROM T_KLR_PROJEKT " &
                         "INNER JOIN AUFTRAG_T_KLR_PROJEKT On AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID " &
                         "WHERE AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " " &
                         "AND T_KLR_PROJEKT.UNZULASSIG = 0"
                Dim tblComm2 As DataTable = C_Data.Table(strSQL)
                If tblComm2.Rows.Count = 1 Then
                    uchProjekt.ValueID = tblComm2.Rows(0)("ID").ToString
                    uchProjekt.Value = tblComm2.Rows(0)("NUMMER").ToString
                    uchProjekt.ValueLong = tblComm2.Rows(0)("LANG").ToString
                End If
                tblComm2 = Nothing
                strSQL = "SELECT T_KLR_ERLOESGRUPPE.ID, " &
                         " T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG " &
                         "FROM T_KLR_ERLOESGRUPPE " &
                         "INNER JOIN AUFTRAG_T_KLR_ERLOESGRUPPE On AUFTRAG_T_KLR_ERLOESGRUPPE.ID_T_KLR_ERLOESGRUPPE = T_KLR_ERLOESGRUPPE.ID " &
                         "WHERE AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " " &
                         "AND T_KLR_ERLOESGRUPPE.UNZULASSIG = 0"
                Dim tblComm3 As DataTable = C_Data.Table(strSQL)
                If tblComm3.Rows.Count = 1 Then
                    uchErlossGruppe.ValueID = tblComm3.Rows(0)("ID").ToString
                    uchErlossGruppe.Value = tblComm3.Rows(0)("NUMMER").ToString
                    uchErlossGruppe.ValueLong = tblComm3.Rows(0)("LANG").ToString
                End If
                tblComm3 = Nothing
                strSQL = "SELECT T_KLR_BETRIEBSNR.ID, " &
                         " T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG " &
                         "FROM T_KLR_BETRIEBSNR " &
                         "INNER JOIN AUFTRAG_T_KLR_BETRIEBSNR On AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID " &
                         "WHERE AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " " &
                         "AND T_KLR_BETRIEBSNR.UNZULASSIG = 0"
                Dim tblComm4 As DataTable = C_Data.Table(strSQL)
                If tblComm4.Rows.Count = 1 Then
                    uchBetriebsNr.ValueID = tblComm4.Rows(0)("ID").ToString
                    uchBetriebsNr.Value = tblComm4.Rows(0)("NUMMER").ToString
                    uchBetriebsNr.ValueLong = tblComm4.Rows(0)("LANG").ToString
                End If
                tblComm4 = Nothing
                strSQL = "SELECT OBRINO_KOPF.ID , OBRINO_KOPF.NAME KURZ, OBRINO_KOPF.BEMERKUNG LANG " &
                         "FROM OBRINO_KOPF " &
                         "INNER JOIN AUFTRAG_OBRINO_MASSNAHME On AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF = OBRINO_KOPF.ID " &
                         "left join T_OBRINO_MASSNAHMEN on T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN " &
                         "WHERE AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " " &
                         "AND OBRINO_KOPF.DATUM_FREIGABE IS NOT NULL " &
                         " ORDER BY T_OBRINO_MASSNAHMEN.LANG, OBRINO_KOPF.NAME "
                ' Obrino alone keeps its ORDER BY and reads the short text from the KURZ alias.
                Dim tblComm5 As DataTable = C_Data.Table(strSQL)
                If tblComm5.Rows.Count = 1 Then
                    uchObrinoMassnahme.ValueID = tblComm5.Rows(0)("ID").ToString
                    uchObrinoMassnahme.Value = tblComm5.Rows(0)("KURZ").ToString
                    uchObrinoMassnahme.ValueLong = tblComm5.Rows(0)("LANG").ToString
                End If
                tblComm5 = Nothing
            End If
            ' All five lookups are checked after the fills, so the check sees any values set
            ' above.
            uchBetriebsNr.ValueCheck()
            uchProjekt.ValueCheck()
            uchObrinoMassnahme.ValueCheck()
            uchErlossGruppe.ValueCheck()
            uchKostentrager.ValueCheck()
        End If
    End Sub

    ''' <summary>
    ''' Re-reads the grid on the selected tab; the Los, Polter and Hab grids reload for the ID of
    ''' the focused row, and the Kopf grid needs no ID.
    ''' </summary>
    Private Sub RefreshSelectedTab_Grid()
        Dim intId As Integer = 0
        Select Case xtcMain.SelectedTabPage.Name
            Case xtpListe.Name
                RefreshKopf()
            Case xtpLos.Name
                ' A negative FocusedRowHandle means no data row is focused, so the ID stays 0.
                If gvLosdaten.FocusedRowHandle >= 0 Then
                    If gvLosdaten.GetFocusedRowCellValue("ID").ToString <> "" Then
                        ' The cell value is converted implicitly to Integer only after its text
                        ' proved non-empty.
                        intId = gvLosdaten.GetFocusedRowCellValue("ID")
                    End If
                End If
                RefreshHabLosKopf(intId)
            Case xtpPolter.Name
                If gvPolterdaten.FocusedRowHandle >= 0 Then
                    If gvPolterdaten.GetFocusedRowCellValue("ID").ToString <> "" Then
                        intId = gvPolterdaten.GetFocusedRowCellValue("ID")
                    End If
                End If
                Call RefreshPolter(intId)
            Case xtpStamm.Name
                If gvHabdaten.FocusedRowHandle >= 0 Then
                    If gvHabdaten.GetFocusedRowCellValue("ID").ToString <> "" Then
                        intId = gvHabdaten.GetFocusedRowCellValue("ID")
                    End If
                End If
                RefreshHab(intId)

        End Select
    End Sub

End Class
