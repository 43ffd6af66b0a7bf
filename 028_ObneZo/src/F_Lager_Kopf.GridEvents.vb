' Code-behind for a stock-booking header form: it edits the header record and lists, per source
' store, the goods-inflow bookings filed under that header. RefreshGrid loads the grid, and the
' Add, open-row and Delete actions change the bookings and then call it again, setting bolChange.
' The Edit, Save, Cancel and Close buttons toggle the form's state through EnableButtons; closing
' relies on bbiSpeichern still being enabled to detect unsaved edits. Lookups for the five
' related-table and five free-address fields are filled from SQL filtered by IdAcl.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports ValvaLia
Imports DorlaVex
Imports CalneRio
Imports WfpNGgen

Partial Public Class F_Lager_Kopf
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads gcLager with one row per source store and hides every column not in the known list.
    ''' It is called again after each add, edit or delete so the totals stay current.
    ''' </summary>
    Private Sub RefreshGrid()
        ' Template for a correlated subquery; {0} must yield columns WK and MENGE. It sums the
        ' quantity per catalog code and joins the codes in WK order into "A (75%), B (25%)", where
        ' each share is that code's sum against the total from the OVER() window. Example: A=30,
        ' B=10 gives 100*30/40=75 and 100*10/40=25. A code whose own sum is 0 shows no percentage.
        ' STUFF(...,1,2,'') cuts the leading ", ".
        Dim sqlStuff As String = _
        "STUFF((SELECT ', ' + Q.WK + CASE WHEN ISNULL(SUM(Q.MENGE),0)=0 THEN " & _
        "'' ELSE  ' (' +CAST(CAST(ROUND(100*Q.MENGE/SUM(Q.MENGE)  OVER()," & _
        "0) as int) as nvarchar(3))+'%)' END" & vbTab & _
        "FROM (SELECT QL.WK,SUM(QL.MENGE) MENGE FROM ({0}) QL GROUP BY QL.WK) Q" & vbTab & _
        "GROUP BY Q.MENGE,Q.WK" & vbTab & _
        "ORDER BY Q.WK FOR XML PATH('')), 1, 2, '')"

        Dim sql As String

        ' MAIN groups the header's inflow bookings by the store of their linked source booking,
        ' F.ID_T_LAGER, which is NULL when there is no link. PREIS adds up the line values, each
        ' rounded to 2 places, and PREIS_EINH divides that back by the quantity. Example: 10 at
        ' 1.5 and 30 at 2.0 give PREIS 75, MENGE 40 and PREIS_EINH 1.875; with MENGE 0 it is NULL.
        ' The quality subquery compares ISNULL(...,0) on both sides so the NULL-store group also
        ' finds its own rows. A missing store name shows the 4030 text.
        sql = "SELECT MAIN.ID_T_LAGER ID,MAIN.MENGE,MAIN.ME,CASE WHEN ISNULL(MAIN.MENGE,0) = 0 THEN NULL ELSE MAIN.PREIS/MAIN.MENGE END PREIS_EINH,MAIN.PREIS," &
            String.Format(sqlStuff, "SELECT WARENKATALOG.KURZ WK,LAGERBUCHUNG.MENGE_ZUGANG MENGE FROM LAGERBUCHUNG INNER JOIN WARENKATALOG ON WARENKATALOG.ID = LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG LEFT JOIN LAGERBUCHUNG_VON_ZU ON LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_ZU = LAGERBUCHUNG.ID LEFT JOIN LAGERBUCHUNG F ON F.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON WHERE LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF = " & IdLagerBuchungKopf & " AND ISNULL(F.ID_T_LAGER,0) = ISNULL(MAIN.ID_T_LAGER,0)") & " QUALITAT, ISNULL(MAIN.LAGER,'" & ColString("4030") & "') LAGER" &
            " FROM (SELECT F.ID_T_LAGER,SUM(LAGERBUCHUNG.MENGE_ZUGANG) MENGE,MAX(T_ME.KURZ) ME,MAX(L.KURZ) LAGER,SUM(ROUND(LAGERBUCHUNG.MENGE_ZUGANG*LAGERBUCHUNG.PREIS_EINH_ZUGANG,2)) PREIS" &
            " FROM LAGERBUCHUNG" &
            " INNER JOIN T_LAGER ON T_LAGER.ID = LAGERBUCHUNG.ID_T_LAGER" &
            " LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME" &
            " LEFT JOIN LAGERBUCHUNG_VON_ZU ON LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_ZU = LAGERBUCHUNG.ID" &
            " LEFT JOIN LAGERBUCHUNG F ON F.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON" &
            " LEFT JOIN T_LAGER L ON L.ID = F.ID_T_LAGER" &
            " WHERE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NOT NULL AND LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF = " & IdLagerBuchungKopf &
            " GROUP BY F.ID_T_LAGER) MAIN"
        ' Setting a new DataSource makes the grid rebuild its columns, so captions and editors are
        ' applied again below on every refresh.
        gcLager.DataSource = C_Data.Table(sql)

        ' Columns are matched by the field aliases of the query above; renaming an alias there
        ' means changing the matching Case here.
        With gvLager
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ColString("4005")
                        ' The ID cell becomes an "OPEN" button that runs OpenRowClick for the
                        ' focused row.
                        .Columns(i).ColumnEdit = C_GridDX.FormatButtonEdit("OPEN", Function() OpenRowClick())

                    Case "MENGE"
                        .Columns(i).Caption = ColString("4001")
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000")
                        .Columns(i).ColumnReadOnly()

                    Case "ME"
                        .Columns(i).Caption = ColString("4002")
                        .Columns(i).ColumnReadOnly()

                    Case "PREIS_EINH"
                        .Columns(i).Caption = ColString("3995")
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000000")

                    Case "PREIS"
                        .Columns(i).Caption = ColString("4017")
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                    Case "QUALITAT"
                        .Columns(i).Caption = ColString("4003")
                        .Columns(i).ColumnReadOnly()
                    Case "LAGER"
                        .Columns(i).Caption = ColString("4008")
                        .Columns(i).ColumnReadOnly()
                    ' Any other column is hidden and also kept out of the customization form, so
                    ' the user cannot show it again.
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
    End Sub
    ''' <summary>
    ''' Opens the booking form for the focused grid row and reloads the grid when that form reports
    ''' a change. The result is set to False and not changed afterwards.
    ''' </summary>
    Private Function OpenRowClick()
        OpenRowClick = False

        ' Putting "0" in front makes an empty ID (the row without a source store) convert to 0,
        ' and "17" become 17. While bbiClose is disabled the booking form is always opened
        ' read-only; otherwise bolReadOnly decides.
        If F_Lager_Buchung.Run(CInt("0" & gvLager.GetFocusedRowCellValue("ID").ToString), IdT_Lager, IdLagerBuchungKopf, IIf(bbiClose.Enabled, bolReadOnly, True)) Then
            RefreshGrid()
            bolChange = True
        End If

        ' The default form instance is disposed after each run, so the next use of F_Lager_Buchung
        ' creates a fresh instance.
        F_Lager_Buchung.Dispose()
    End Function
    ''' <summary>
    ''' A new header (Id 0) starts input at the date field; an existing one just focuses the form.
    ''' </summary>
    Private Sub F_Lager_Kopf_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        If IdLagerBuchungKopf = 0 Then
            ucdDatum.Focus()
        Else
            Focus()
        End If
    End Sub
    ''' <summary>
    ''' Resolves any unsaved header edit, stores the layout, and removes the header row if no
    ''' bookings refer to it.
    ''' </summary>
    Private Sub F_Lager_Kopf_FormClosing(sender As System.Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' bbiSpeichern being enabled is taken as the sign that header fields are in edit mode.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' If the save stopped at the required-field check, bbiSpeichern is still
                    ' enabled, so the close is cancelled and the user can finish the input.
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    ' The integer is tested as a Boolean, so this only runs for a saved header
                    ' (non-zero Id). For Id 0, bbiAbbrechen would call Close again from inside
                    ' this handler.
                    If IdLagerBuchungKopf Then
                        bbiAbbrechen.PerformClick()
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' Stores the form and gcLager layout before the form goes away.
        C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcLager})

        ' A header with no LAGERBUCHUNG rows left is deleted, so cancelled or emptied headers are
        ' not kept.
        If C_Data.Table("SELECT ID FROM LAGERBUCHUNG WHERE ID_LAGERBUCHUNG_KOPF = " & IdLagerBuchungKopf).Rows.Count = 0 Then
            C_Data.ExecuteSQL("DELETE FROM LAGERBUCHUNG_KOPF WHERE ID = " & IdLagerBuchungKopf)
        End If
    End Sub
    ''' <summary>
    ''' Switches the header fields to edit mode unless the form was opened read-only.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Information)
            Exit Sub
        End If

        ' EnableButtons(False) puts the buttons into edit state; FormClosing and OpenRowClick read
        ' that state through bbiSpeichern and bbiClose.
        EnableButtons(False)
        ucdDatum.Focus()
    End Sub
    ''' <summary>
    ''' Writes the header fields to LAGERBUCHUNG_KOPF, then leaves edit mode and reloads the header.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Exiting here leaves the buttons in edit state, which is what FormClosing and
        ' bbiSpeichernClose check to see that saving failed.
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcLagerKopf) OrElse Not LanviVo.C_Layout.RequiredCheckDX("", gcReltable) Then Exit Sub

        ' On insert (Id 0) the creator pair is named ID_USERS and the change-date pair has an
        ' empty column name. On update it is the other way round, so only one of the two pairs
        ' names a column. The rest of the pairs map columns to the form's input controls.
        LanviVo.C_Layout.ExecuteFormatSQL("LAGERBUCHUNG_KOPF", "ID", IdLagerBuchungKopf, _
                                  {{"ID_T_LAGER", IdT_Lager}, _
                                   {"ID_ACL", IdAcl}, _
                                   {"DATUM_BUCHUNG", ucdDatum}, _
                                   {IIf(IdLagerBuchungKopf = 0, "ID_USERS", ""), ID_User}, _
                                   {"ID_USERS_ANDERUNG", ID_User}, _
                                   {IIf(IdLagerBuchungKopf = 0, "", "DATUM_ANDERUNG"), "GETDATE()"}, _
                                   {"BESCHREIBUNG", ucrBemerkung}, _
                                   {"ID_T_RELTABLE1", uchRelTable1}, _
                                   {"ID_T_RELTABLE2", uchRelTable2}, _
                                   {"ID_T_RELTABLE3", uchRelTable3}, _
                                   {"ID_T_RELTABLE4 ", uchRelTable4}, _
                                   {"ID_T_RELTABLE5", uchRelTable5}, _
                                   {"ID_ADR_FREE1", uchRelAdr1}, _
                                   {"ID_ADR_FREE2", uchRelAdr2}, _
                                   {"ID_ADR_FREE3", uchRelAdr3}, _
                                   {"ID_ADR_FREE4 ", uchRelAdr4}, _
                                   {"ID_ADR_FREE5", uchRelAdr5}, _
                                   {"FREIDATUM1", ucdFreiDatum1}, _
                                   {"FREIDATUM2", ucdFreiDatum2}, _
                                   {"FREIDATUM3", ucdFreiDatum3}, _
                                   {"FREIDATUM4", ucdFreiDatum4}, _
                                   {"FREIDATUM5", ucdFreiDatum5}, _
                                   {"FREITEXT1", uctFreiText1}, _
                                   {"FREITEXT2", uctFreiText2}, _
                                   {"FREITEXT3", uctFreiText3}, _
                                   {"FREITEXT4", uctFreiText4}, _
                                   {"FREITEXT5", uctFreiText5}, _
                                   {"FREINUM1", ucnFreiNum1}, _
                                   {"FREINUM2", ucnFreiNum2}, _
                                   {"FREINUM3", ucnFreiNum3}, _
                                   {"FREINUM4", ucnFreiNum4}, _
                                   {"FREINUM5", ucnFreiNum5}, _
                                   {"FREIBIT1", uccFreiBit1}, _
                                   {"FREIBIT2", uccFreiBit2}, _
                                   {"FREIBIT3", uccFreiBit3}, _
                                   {"FREIBIT4", uccFreiBit4}, _
                                   {"FREIBIT5", uccFreiBit5}})
        ' Buttons are re-enabled only after the write, so an exception above leaves the form in
        ' edit mode.
        EnableButtons(True)

        RefreshHabKopf()

        bolChange = True
    End Sub
    ''' <summary>
    ''' Cancelling a header that was never saved closes the form. For a saved one it reloads the
    ''' stored values, dropping the edits.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        If IdLagerBuchungKopf = 0 Then
            EnableButtons(True)
            Close()
        Else
            EnableButtons(True)
            RefreshHabKopf()
        End If
    End Sub
    Private Sub bbiClose_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
    ''' <summary>
    ''' Saves, then closes only if the save left bbiClose enabled. If the save was stopped, the form
    ''' stays open.
    ''' </summary>
    Private Sub bbiSpeichernClose_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        ' Lets pending messages run after the save before bbiClose's enabled state is read.
        Application.DoEvents()
        If bbiClose.Enabled Then bbiClose.PerformClick()
    End Sub
#Region "Relative Tables"
    ''' <summary>
    ''' Each of the five related-table lookups offers T_RELTABLE entries that are not flagged
    ''' UNZULASSIG, whose type is set in EINST_REL_POS for module LAGER at the same position. The
    ''' ACL filter for IdAcl is added, and entries are sorted by LDNR. The four handlers below
    ''' differ only in POS.
    ''' </summary>
    Private Sub uchRelTable1_ValueDataSource() Handles uchRelTable1.ValueDataSource
        C_Comm.uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LAGER' AND POS = 1) " & _
                                                                                                                                                  C_Selection.ACL("T_RELTABLE", IdAcl) & _
                                                                                                                                                  " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable2_ValueDataSource() Handles uchRelTable2.ValueDataSource
        C_Comm.uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LAGER' AND POS = 2) " & _
                                                                                                                                                  C_Selection.ACL("T_RELTABLE", IdAcl) & _
                                                                                                                                                  " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable3_ValueDataSource() Handles uchRelTable3.ValueDataSource
        C_Comm.uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LAGER' AND POS = 3) " & _
                                                                                                                                                  C_Selection.ACL("T_RELTABLE", IdAcl) & _
                                                                                                                                                  " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable4_ValueDataSource() Handles uchRelTable4.ValueDataSource
        C_Comm.uchSQL(uchRelTable4, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LAGER' AND POS = 4) " & _
                                                                                                                                                  C_Selection.ACL("T_RELTABLE", IdAcl) & _
                                                                                                                                                  " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable5_ValueDataSource() Handles uchRelTable5.ValueDataSource
        C_Comm.uchSQL(uchRelTable5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LAGER' AND POS = 5) " & _
                                                                                                                                                  C_Selection.ACL("T_RELTABLE", IdAcl) & _
                                                                                                                                                  " ORDER BY T_RELTABLE.LDNR")
    End Sub
#End Region
    ''' <summary>
    ''' Lets the user pick a source store and opens a new booking for it under this header.
    ''' </summary>
    Private Sub sbAdd_Click(sender As System.Object, e As System.EventArgs) Handles sbAdd.Click
        ' Lists the non-inventory stores connected to the current store as sources. The
        ' pseudo-entry 0 with the 4030 text is added only when the current store has
        ' IST_HAB_AUSWAHL = 1. ORDER BY ID puts that entry first.
        Dim sql As String = "SELECT T_LAGER.ID,T_LAGER.KURZ FROM TSP_LAGER_VERBINDUNG " & _
            "INNER JOIN T_LAGER ON T_LAGER.ID = TSP_LAGER_VERBINDUNG.ID_T_LAGER_VON AND T_LAGER.IST_INVENTURLAGER = 0 " & _
            "WHERE TSP_LAGER_VERBINDUNG.ID_T_LAGER_ZU = " & IdT_Lager & _
            " UNION ALL SELECT 0,'" & ColString("4030") & "' FROM T_LAGER WHERE IST_HAB_AUSWAHL = 1 AND ID = " & IdT_Lager & " ORDER BY ID"
        Dim strID As String = ""

        ' GridHelp returns the chosen ID through strID; nothing happens if the selection is
        ' cancelled.
        If C_Position.GridHelp(Me, ColString("4008"), strID, sql) Then
            ' Unlike OpenRowClick, the read-only flag is passed on unchanged here.
            If F_Lager_Buchung.Run(CInt(strID), IdT_Lager, IdLagerBuchungKopf, bolReadOnly) Then
                RefreshGrid()
                bolChange = True
            End If
            F_Lager_Buchung.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Deletes every booking of the focused grid row, meaning all inflow bookings of this header
    ''' for that source store. No action is taken when no row is focused.
    ''' </summary>
    Private Sub sbDel_Click(sender As System.Object, e As System.EventArgs) Handles sbDel.Click
        Dim sql As String

        If gvLager.FocusedRowHandle >= 0 Then
            ' An empty ID is the group whose source store is NULL, matching the NULL group built
            ' by RefreshGrid.
            If gvLager.GetFocusedRowCellValue("ID").ToString = "" Then

                ' Collects the booking IDs into the session temp table first, then deletes the
                ' LAGER_HAB and LAGERBUCHUNG_ZERT rows that point at them before the bookings
                ' themselves.
                sql = "SELECT LAGERBUCHUNG.ID INTO #DELLAGER FROM LAGERBUCHUNG " & _
                    "LEFT JOIN LAGERBUCHUNG_VON_ZU ON LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_ZU = LAGERBUCHUNG.ID " & _
                    "LEFT JOIN LAGERBUCHUNG F ON F.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON " & _
                    "LEFT JOIN T_LAGER L ON L.ID = F.ID_T_LAGER " & _
                    "WHERE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NOT NULL AND LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF = " & IdLagerBuchungKopf & " AND F.ID_T_LAGER IS NULL" & vbCrLf & _
                    "DELETE FROM LAGER_HAB WHERE ID_LAGERBUCHUNG IN (SELECT ID FROM #DELLAGER)" & vbCrLf & _
                    "DELETE FROM LAGERBUCHUNG_ZERT WHERE ID_LAGERBUCHUNG IN (SELECT ID FROM #DELLAGER)" & vbCrLf & _
                    "DELETE FROM LAGERBUCHUNG WHERE ID IN (SELECT ID FROM #DELLAGER)" & vbCrLf & _
                    "DROP TABLE #DELLAGER"

            Else
                ' Also records each linked source booking and the link row. The links are deleted
                ' before the bookings they reference; then the source bookings and their
                ' certificates are deleted too.
                sql = "SELECT LAGERBUCHUNG.ID,LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON,LAGERBUCHUNG_VON_ZU.ID ID_LAGERBUCHUNG_VON_ZU INTO #DELLAGER FROM T_LAGER" & _
                    " INNER JOIN LAGERBUCHUNG ON LAGERBUCHUNG.ID_T_LAGER = T_LAGER.ID" & _
                    " LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME" & _
                    " LEFT JOIN LAGERBUCHUNG_VON_ZU ON LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_ZU = LAGERBUCHUNG.ID" & _
                    " LEFT JOIN LAGERBUCHUNG F ON F.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON" & _
                    " WHERE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NOT NULL AND LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF = " & _
                    IdLagerBuchungKopf & " AND F.ID_T_LAGER = " & gvLager.GetFocusedRowCellValue("ID").ToString & vbCrLf & _
                    "DELETE FROM LAGERBUCHUNG_VON_ZU WHERE ID IN (SELECT ID_LAGERBUCHUNG_VON_ZU FROM #DELLAGER)" & vbCrLf & _
                    "DELETE FROM LAGERBUCHUNG_ZERT WHERE ID_LAGERBUCHUNG IN (SELECT ID FROM #DELLAGER)" & vbCrLf & _
                    "DELETE FROM LAGERBUCHUNG WHERE ID IN (SELECT ID FROM #DELLAGER)" & vbCrLf & _
                    "DELETE FROM LAGERBUCHUNG_ZERT WHERE ID_LAGERBUCHUNG IN (SELECT ID_LAGERBUCHUNG_VON FROM #DELLAGER)" & vbCrLf & _
                    "DELETE FROM LAGERBUCHUNG WHERE ID IN (SELECT ID_LAGERBUCHUNG_VON FROM #DELLAGER)" & vbCrLf & _
                    "DROP TABLE #DELLAGER"
            End If
            ' The whole batch runs as one command, so #DELLAGER stays visible to every statement
            ' until the DROP.
            C_Data.ExecuteSQL(sql)

            RefreshGrid()

            bolChange = True
        End If
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcLager, Text, 1)
    End Sub
    ''' <summary>
    ''' One handler serves all seven export buttons; e.Item tells c_grid.Export which format was
    ''' clicked.
    ''' </summary>
    Private Sub bbiExport_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToText.ItemClick, _
                                                                                                                 bbiExportToPDF.ItemClick, _
                                                                                                                 bbiExportToHTML.ItemClick, _
                                                                                                                 bbiExportToMHT.ItemClick, _
                                                                                                                 bbiExportToXLS.ItemClick, _
                                                                                                                 bbiExportToRTF.ItemClick, _
                                                                                                                 bbiExportToXLSX.ItemClick
        c_grid.Export(gcLager, gvLager, e.Item)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As System.Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export menu opens at the mouse only while the bbiExport item is visible.
        If bbiExport.Visibility = BarItemVisibility.Always Then pmExport.ShowPopup(MousePosition)
    End Sub
#Region "BezugFrei"
    ''' <summary>
    ''' Shared by all five free-address lookups. The control to fill is taken from ActiveControl, so
    ''' the lookup that raised the event must be the focused one.
    ''' </summary>
    Private Sub uchRelAdr1_ValueDataSource() Handles uchRelAdr1.ValueDataSource, _
                                                     uchRelAdr2.ValueDataSource, _
                                                     uchRelAdr3.ValueDataSource, _
                                                     uchRelAdr4.ValueDataSource, _
                                                     uchRelAdr5.ValueDataSource
        Dim mainstr As String = ""
        Dim startstr As String = ""

        C_Selection.MainFromWhere("ADR_HELP", mainstr, startstr, IdAcl)
        ' MainFromWhere fills mainstr and startstr by reference; a WHERE clause is added only when
        ' startstr is not empty.
        C_Comm.uchSQL(DirectCast(ActiveControl, ucHelp), "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & mainstr & IIf(startstr = "", "", " WHERE " & startstr))
    End Sub
    ''' <summary>
    ''' Ctrl on a free-address field opens the address search, starting from that field's current
    ''' ValueID.
    ''' </summary>
    Private Sub uchRelAdr1_ValuePressCtrl() Handles uchRelAdr1.ValuePressCtrl, _
                                                    uchRelAdr2.ValuePressCtrl, _
                                                    uchRelAdr3.ValuePressCtrl, _
                                                    uchRelAdr4.ValuePressCtrl, _
                                                    uchRelAdr5.ValuePressCtrl
        With New F_Adresse_Suchen
            ' Only a confirmed search sets ValuePressCtrlOK on the active field; cancelling leaves
            ' the field as it was.
            If .Run(DirectCast(ActiveControl, ucHelp).ValueID, "ADR_HELP", IdAcl) Then
                DirectCast(ActiveControl, ucHelp).ValuePressCtrlOK = "ID"
            End If
            .Dispose()
        End With
    End Sub
#End Region
End Class
