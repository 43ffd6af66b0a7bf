' Saves, cancels, deletes and closes the voucher form, whose header tab (xtpBeleg) writes
' BELEGE_KOPF plus its BELEGE_KOPF_FREE row and whose xtpKLR tab writes single BELEGE rows shown
' in gvBelegKLR. Handlers pass decisions through shared state: bolNew marks a header that exists
' under IdBelegeKopf but was never saved, bolChange and RunNextNew steer the MDI close, and the
' Tag strings of bbiNeu and bbiAbbrechen ("NEW", "DELETE") carry intent from one button to
' another. Whether bbiSpeichern is still enabled after a save is how callers tell a failed save
' from a successful one. The remaining handlers fill lookup controls with SQL filtered by the
' chosen order (uchAuftrag_Kopf) and by IdAcl.
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.Pdf.Native.BouncyCastle.Utilities
Imports DevExpress.XtraRichEdit.Import.Doc
Imports System.Diagnostics.Eventing.Reader
Imports DevExpress.XtraEditors.Filtering.Templates
Imports LanviVo
Imports CalbeTra
Imports WfpAI
Imports DevExpress.XtraGrid.Views.Grid
Imports DorlaVex
Imports WfpNGgen
Imports Microsoft.Data.SqlClient
Imports CalneRio
Imports ValvaLia
Imports JalviVia
Imports C_Layout = LanviVo.C_Layout

Partial Public Class F_Belege
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The two Cases write different tables. The shared tail after End Select runs only when
    ''' neither Case has left early.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        Select Case xtcMain.SelectedTabPage.Name

            Case xtpBeleg.Name

                ' A failed required-field check returns before EnableButtons(True) at the end, so
                ' bbiSpeichern keeps its state; FormClosing and bbiSpeichernNeu_ItemClick read
                ' that state as "save failed".
                If Not C_Layout.RequiredCheckDX("", gcMain) Then Return
                ' A new header must also pass Cl_GenNr.Check before anything is written.
                If bolNew AndAlso Not Cl_GenNr.Check Then Return

                ' Some column names are chosen by IIf: ID_ACL and ID_USERS get a name only for a
                ' new header, DATUM_ANDERUNG only for an existing one, and the other case gets the
                ' empty string. BELEGART is 1 while tsBelegArt is off and 2 while it is on.
                C_Layout.ExecuteFormatSQL("BELEGE_KOPF", "ID", IdBelegeKopf,
                    {{IIf(bolNew, "ID_ACL", ""), C_SharedData.ID_ACL},
                        {IIf(bolNew, "ID_USERS", ""), C_SharedData.ID_User},
                        {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                        {IIf(bolNew, "", "DATUM_ANDERUNG"), "GETDATE()"},
                        {"NUMMER", uctNummer},
                        {"BELEGART", If(Not tsBelegArt.IsOn, 1, 2)},
                        {"DATUM_BUCHUNG", ucdBuchungsDatum},
                        {"ID_ADR_ZAHLUNG", uchAdrZahlungsPartner},
                        {"ID_T_ZAHLART", uchZahlart},
                        {"ZAHLUNGSGRUND", uctZahlungsGrund},
                        {"RECHNUNG_NR", uctRechnungNr},
                        {"DATUM_RECHNUNG", ucdRechnungsDatum},
                        {"RECHNUNG_BETRAG", ucnRechnungsBetrag},
                        {"BEMERKUNG", ucrBemerkung}})

                ' The header row already exists while bolNew is True, which is why FormClosing can
                ' delete it. Its BELEGE_KOPF_FREE companion is inserted here once, before the free
                ' fields are written against ID_BELEGE_KOPF.
                If bolNew Then

                    C_Data.ExecuteSQL("INSERT INTO BELEGE_KOPF_FREE (ID_BELEGE_KOPF) VALUES (" &
                    IdBelegeKopf & ")")

                End If

                C_Layout.ExecuteFormatSQL("BELEGE_KOPF_FREE", "ID_BELEGE_KOPF", IdBelegeKopf,
                    {{"ID_T_RELTABLE1", uchRelTable1},
                        {"ID_T_RELTABLE2", uchRelTable2},
                        {"ID_T_RELTABLE3", uchRelTable3},
                        {"FREIDATUM1", ucdFreiDatum1},
                        {"FREIDATUM2", ucdFreiDatum2},
                        {"FREIDATUM3", ucdFreiDatum3},
                        {"FREINUM1", ucnFreiNum1},
                        {"FREINUM2", ucnFreiNum2},
                        {"FREINUM3", ucnFreiNum3},
                        {"FREITEXT1", uctFreiText1},
                        {"FREITEXT2", uctFreiText2},
                        {"FREITEXT3", uctFreiText3},
                        {"FREIBIT1", uccFreiBit1},
                        {"FREIBIT2", uccFreiBit2},
                        {"FREIBIT3", uccFreiBit3}})

                ' Clearing bolNew stops a second save from inserting another FREE row and stops
                ' FormClosing from deleting the header. The number is then locked against further
                ' edits.
                bolNew = False
                RefreshData()
                uctNummer.ValueLock = True

            Case xtpKLR.Name

                ' This tab checks its own control container, gcMainBeleg, instead of gcMain.
                If Not C_Layout.RequiredCheckDX("", gcMainBeleg) Then Exit Sub

                Dim intIDBelegeInsert As Integer

                ' A Tag of "NEW" on bbiNeu means a new BELEGE row; wfp_BELEGE_INS creates it and
                ' its first result cell is taken as the new ID. Otherwise the ID of the focused
                ' grid row is updated.
                If bbiNeu.Tag = "NEW" Then

                    intIDBelegeInsert = CInt(C_Data.Table("wfp_BELEGE_INS",
                        {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindInt32("ID_BELEGE_KOPF", IdBelegeKopf)}).Rows(0)(0))

                Else

                    intIDBelegeInsert = CInt(gvBelegKLR.GetDataRow(gvBelegKLR.FocusedRowHandle)("ID").ToString)

                End If

                ' DATUM_ANDERUNG is named only when an existing row is edited, so a freshly
                ' inserted row keeps no change date.
                C_Layout.ExecuteFormatSQL("BELEGE", "ID", intIDBelegeInsert,
                    {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                        {IIf(bbiNeu.Tag = "NEW", "", "DATUM_ANDERUNG"), "GETDATE()"},
                        {"ID_AUFTRAG_KOPF", uchAuftrag_Kopf},
                        {"ID_MASCHINENBUCH", uchMaschinenbuch},
                        {"MENGE", ucnMenge},
                        {"ID_T_ME", uchEinheit},
                        {"ID_T_KLR_KOSTENTRAEGER", uchKostenTraeger},
                        {"ID_T_KLR_TAETIGKEIT", uchTaetigKeit},
                        {"ID_T_KLR_KOSTENART", uchKostenArt},
                        {"ID_T_KLR_PROJEKT", uchProjekt},
                        {"ID_T_KLR_ERLOESGRUPPE", uchErloesGruppe},
                        {"ID_T_KLR_BETRIEBSNR", uchBetriebsNr},
                        {"ID_OBRINO_KOPF", uchObrinoMassnahme},
                        {"ID_T_KLR_ERLOSART", uchErlosArt},
                        {"KOSTEN", ucnKostenArt},
                        {"ERLOSE", ucnErlos},
                        {"ID_WARENKATALOG", uchWarenkatalog.ValueID},
                        {"ID_T_MWST", uchMWST},
                        {"BEMERKUNG", ucrBemerkungKLR.Value}})

                ' RefreshGrid gets the saved ID, so the row the following check deletes on failure
                ' is the one just written.
                EnableButtons(True)
                RefreshGrid(intIDBelegeInsert)

                ' Prüfung 
                If Not CustPrufungungBelegSpeichern(intIDBelegeInsert) Then
                    bbiAbbrechen.Tag = "DELETE"
                    bbiBearbeiten.PerformClick()

                    Exit Sub
                Else
                    bbiAbbrechen.Tag = ""

                End If

        End Select

        ' bolChange is reported to c_mdi.MDIFormClose when the form closes.
        bolChange = True

        EnableButtons(True)

        If xtcMain.SelectedTabPage.Name = xtpKLR.Name Then

            ' When xtpKLR.Tag is 0, the user is asked whether to continue. Yes sets RunNextNew and
            ' closes, and FormClosing then opens a fresh F_Belege.
            If CDbl(xtpKLR.Tag) = 0 Then

                If C_MssgBox.Meldung("SI-BE-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then Exit Sub

                RunNextNew = True

                bbiClose.PerformClick()
            Else
                C_Focus.SetFocus(Me, bbiNeu)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Row focus may only move while bbiClose is enabled. This keeps the focused row, which save,
    ''' cancel and delete read by FocusedRowHandle, from changing otherwise.
    ''' </summary>
    Private Sub gvBelegKLR_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvBelegKLR.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_Belege_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' An enabled bbiSpeichern means there is something to save, so the user is asked before
        ' the form closes.
        If bbiSpeichern.Enabled Then

            Select Case C_MsgboxMeldung.Show("SI-GL-22")

                Case MsgBoxResult.Yes

                    ' For example, with a required field empty the save returns early,
                    ' bbiSpeichern stays enabled, and the close is cancelled.
                    bbiSpeichern.PerformClick()

                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If

                Case MsgBoxResult.No

                    ' Declining to save a new header removes its placeholder BELEGE_KOPF row; for
                    ' an existing header the cancel handler restores the shown data.
                    If bolNew Then

                        C_Data.ExecuteSQL("DELETE FROM BELEGE_KOPF WHERE ID = " & IdBelegeKopf)

                    Else
                        bbiAbbrechen.PerformClick()

                    End If

                Case MsgBoxResult.Cancel

                    e.Cancel = True
                    Exit Sub

            End Select

        Else

            ' With nothing to save, a never-saved new header is still removed so no empty row
            ' remains.
            If bolNew Then

                C_Data.ExecuteSQL("DELETE FROM BELEGE_KOPF WHERE ID = " & IdBelegeKopf)

            End If

        End If

        ' Every path that does not cancel reaches this point: the grid layout is saved and the
        ' lock on this header ID is released.
        C_Position.SaveFormDX(Me, {gcBelegKLR})

        C_Lock.LockOff("ID_BELEGE_KOPF", IdBelegeKopf)

        ' The chained close reports False as its change flag and opens a new form with ID 0.
        If RunNextNew Then
            c_mdi.MDIFormClose(Handle, False, IdBelegeKopf)

            c_mdiRun.RunF_Belege(MainForm, 0, True)
        Else

            c_mdi.MDIFormClose(Handle, bolChange, IdBelegeKopf)

        End If

    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        ' A new header is discarded by closing. FormClosing deletes its BELEGE_KOPF row on both
        ' its No path and its path where nothing is left to save.
        If bolNew Then
            EnableButtons(True)
            bbiClose.PerformClick()
            Exit Sub
        End If


        Select Case xtcMain.SelectedTabPage.Name

            Case xtpBeleg.Name

                RefreshData()
                EnableButtons(True)

            Case xtpKLR.Name

                ' The "DELETE" tag comes from a failed check in bbiSpeichern_ItemClick. The
                ' focused row, which is the one just saved, is deleted, and the tag is reset so a
                ' later cancel only reloads.
                If bbiAbbrechen.Tag = "DELETE" Then

                    c_belege.deleteBelege(CInt(gvBelegKLR.GetDataRow(gvBelegKLR.FocusedRowHandle)("ID").ToString), False)

                    bolChange = True
                    EnableButtons(True)

                    RefreshGrid(0)

                    bbiAbbrechen.Tag = ""

                    Exit Sub

                End If

                ' Otherwise the focused-row handler is called with Nothing arguments to reload the
                ' detail fields from the grid row.
                gvBelegKLR_FocusedRowChanged(Nothing, Nothing)
                EnableButtons(True)

        End Select

    End Sub

    ''' <summary>
    ''' Deletes the focused BELEGE row. The grid row is removed only if c_belege.deleteBelege
    ''' returns True.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        Dim intID As Integer

        intID = CInt(gvBelegKLR.GetDataRow(gvBelegKLR.FocusedRowHandle)("ID").ToString)

        If c_belege.deleteBelege(intID) Then

            gvBelegKLR.GetFocusedDataRow().Delete()
            ' DoEvents lets the grid settle its focus after the removal. The new focus supplies
            ' the ID to reselect, or 0 when no row is left (negative handle).
            Application.DoEvents()

            Dim dr As DataRow

            dr = gvBelegKLR.GetDataRow(gvBelegKLR.FocusedRowHandle)

            If gvBelegKLR.FocusedRowHandle < 0 Then
                intID = 0
            Else
                intID = CInt(dr("ID").ToString)
            End If

            dr = Nothing

            bolChange = True

            RefreshGrid(intID)

            EnableButtons(True)
        End If

    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcBelegKLR, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLSX.ItemClick
        c_grid.Export(gcBelegKLR, gvBelegKLR, e.Item)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves, then closes only if the save disabled bbiSpeichern, meaning it succeeded.
    ''' </summary>
    Private Sub bbiSpeichernNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()

        If bbiSpeichern.Enabled = False Then bbiClose.PerformClick()
    End Sub

    ''' <summary>
    ''' The three RelTable sources differ only in POS (1, 2, 3). That value selects, through
    ''' EINST_REL_POS for module BELEGE_KOPF, which reltable types the control lists. Entries
    ''' flagged UNZULASSIG are excluded, and the ACL clause is appended before ORDER BY.
    ''' </summary>
    Private Sub uchRelTable1_ValueDataSource() Handles uchRelTable1.ValueDataSource

        C_Comm.uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'BELEGE_KOPF' AND POS = 1) " &
            C_Selection.ACL("T_RELTABLE", IdAcl) & " ORDER BY T_RELTABLE.LDNR")

    End Sub

    Private Sub uchRelTable2_ValueDataSource() Handles uchRelTable2.ValueDataSource

        C_Comm.uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'BELEGE_KOPF' AND POS = 2) " &
            C_Selection.ACL("T_RELTABLE", IdAcl) & " ORDER BY T_RELTABLE.LDNR")

    End Sub

    Private Sub uchRelTable3_ValueDataSource() Handles uchRelTable3.ValueDataSource

        C_Comm.uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'BELEGE_KOPF' AND POS = 3) " &
            C_Selection.ACL("T_RELTABLE", IdAcl) & " ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' The literal "0" is placed before ValueID. With no order chosen the filter becomes
    ''' ID_AUFTRAG_KOPF = 0; with ValueID "17" it becomes 017, which SQL reads as 17. The same
    ''' pattern is used by the following order-bound lookups.
    ''' </summary>
    Private Sub uchMaschinenbuch_ValueDataSource() Handles uchMaschinenbuch.ValueDataSource

        Dim strSQL As String

        strSQL = "Select MASCHINENBUCH.ID,MASCHINENBUCH.NUMMER,MASCHINENBUCH.NAME As KURZ " &
                    "FROM AUFTRAG_MASCHINENBUCH " &
                    "INNER JOIN MASCHINENBUCH " &
                        "On MASCHINENBUCH.ID = AUFTRAG_MASCHINENBUCH.ID_MASCHINENBUCH " &
                    "WHERE ISNULL(MASCHINENBUCH.UNZULASSIG,0)=0 AND   " &
                    "AUFTRAG_MASCHINENBUCH.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID &
                    " ORDER BY MASCHINENBUCH.NUMMER"

        C_Comm.uchSQL(uchMaschinenbuch, strSQL)

    End Sub

    Private Sub uchKostenTraeger_ValueDataSource() Handles uchKostenTraeger.ValueDataSource

        Dim strSQL As String

        strSQL = "Select T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER," &
            "T_KLR_KOSTENTRAEGER.LANG As KURZ From T_KLR_KOSTENTRAEGER " &
            "INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER " &
            "On AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = " &
                       "AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF And " &
                       "AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = " &
                       "T_KLR_KOSTENTRAEGER.ID WHERE " &
                       "AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID &
                       " ORDER BY T_KLR_KOSTENTRAEGER.NUMMER"

        C_Comm.uchSQL(uchKostenTraeger, strSQL)

    End Sub

    ''' <summary>
    ''' Activities are limited to those of the chosen order whose ID_ACL_ORG is either NULL or equal
    ''' to IdAcl.
    ''' </summary>
    Private Sub uchTaetigKeit_ValueDataSource() Handles uchTaetigKeit.ValueDataSource

        Dim strSQL As String

        strSQL = "Select T_KLR_TAETIGKEIT.ID, T_KLR_TAETIGKEIT.NUMMER," &
            "T_KLR_TAETIGKEIT.LANG As KURZ From T_KLR_TAETIGKEIT " &
            "INNER JOIN AUFTRAG_T_KLR_TAETIGKEIT " &
            "On AUFTRAG_T_KLR_TAETIGKEIT.ID_T_KLR_TAETIGKEIT = " &
                       "T_KLR_TAETIGKEIT.ID WHERE " &
                       "AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID &
                       " AND ISNULL(T_KLR_TAETIGKEIT.ID_ACL_ORG," & IdAcl & ") = " & IdAcl &
                       " ORDER BY T_KLR_TAETIGKEIT.NUMMER"

        C_Comm.uchSQL(uchTaetigKeit, strSQL)

    End Sub

    Private Sub uchErloesGruppe_ValueDataSource() Handles uchErloesGruppe.ValueDataSource

        Dim strSQL As String

        strSQL = "Select T_KLR_ERLOESGRUPPE.ID,  T_KLR_ERLOESGRUPPE.NUMMER," &
            "T_KLR_ERLOESGRUPPE.LANG As KURZ From T_KLR_ERLOESGRUPPE " &
            "INNER JOIN AUFTRAG_T_KLR_ERLOESGRUPPE " &
            "On AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF And " &
                       "AUFTRAG_T_KLR_ERLOESGRUPPE.ID_T_KLR_ERLOESGRUPPE = T_KLR_ERLOESGRUPPE.ID WHERE " &
                       "AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID &
                       " ORDER BY T_KLR_ERLOESGRUPPE.NUMMER"

        C_Comm.uchSQL(uchErloesGruppe, strSQL)

    End Sub

    ''' <summary>
    ''' Lists every catalogue article not flagged UNZULASSIG; the chosen order does not limit this
    ''' list.
    ''' </summary>
    Private Sub uchWarenkatalog_ValueDataSource() Handles uchWarenkatalog.ValueDataSource

        Dim strSQL As String
        strSQL = " SELECT WARENKATALOG.ID, WARENKATALOG.NUMMER, " &
                 " WARENKATALOG.LANG, WARENKATALOG.KURZ " &
        " FROM WARENKATALOG " &
        " LEFT JOIN ACL ON ACL.ID = WARENKATALOG.ID_ACL_ORG " &
        " LEFT JOIN T_WAREN_GR ON T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR " &
        "  WHERE ISNULL(WARENKATALOG.UNZULASSIG, 0) = 0 "

        C_Comm.uchSQL(uchWarenkatalog, strSQL)

    End Sub

    ''' <summary>
    ''' Opens the article search. It does nothing while bbiClose is enabled.
    ''' </summary>
    Private Sub uchWarenkatalog_ValuePressCtrl() Handles uchWarenkatalog.ValuePressCtrl

        If bbiClose.Enabled Then Exit Sub


        Dim strID As String = uchWarenkatalog.ValueID
        Dim objForm As New F_WarenKatalog_Suchen

        ' A confirmed pick copies the article's unit and VAT from wfp_WARENKATALOG_SEL into their
        ' controls. It also rebuilds the two quantity captions as the existing caption text, "/",
        ' then the unit short name.
        If objForm.Run(False, IdAcl, strID, 0) Then

            If strID <> "" Then

                Dim dtb As DataTable
                Dim dtr As DataRow

                uchWarenkatalog.ValueID = strID
                uchWarenkatalog.ValuePressCtrlOK = "ID"

                dtb = C_Data.Table("wfp_WARENKATALOG_SEL", {C_Data.ParBindInt32("ID_WARENKAT", uchWarenkatalog.ValueID)})

                ' The search form is disposed on this early exit as well, because the Dispose at
                ' the end is skipped.
                If dtb.Rows.Count = 0 Then objForm.Dispose() : Exit Sub

                dtr = dtb.Rows(0)

                uchEinheit.ValueID = dtr("ID_T_ME").ToString
                uchEinheit.Value = dtr("T_ME_KURZ").ToString

                lcMengeKosten.Text = lcEurKostenAbrechnung.Text & "/" & uchEinheit.Value
                lcMengeErlos.Text = lcEurKosten.Text & "/" & uchEinheit.Value

                uchMWST.Value = dtr("T_MWST_KURZ").ToString
                uchMWST.ValueLong = dtr("T_MWST_LANG").ToString
                uchMWST.ValueID = dtr("ID_T_MWST").ToString

            Else
                ' A confirmed search with an empty ID clears the article selection.
                uchWarenkatalog.ValueID = ""

            End If
        End If

        ' Quantity and unit stay locked while no article text is shown; ValueChanged applies the
        ' same rule.
        ucnMenge.ValueLock = uchWarenkatalog.Value = ""
        uchEinheit.ValueLock = uchWarenkatalog.Value = ""

        objForm.Dispose()


    End Sub

    Private Sub uchWarenkatalog_ValueChanged() Handles uchWarenkatalog.ValueChanged

        ucnMenge.ValueLock = uchWarenkatalog.Value = ""
        uchEinheit.ValueLock = uchWarenkatalog.Value = ""

    End Sub

    ''' <summary>
    ''' Shows details for the focused BELEGE row on xtpKLR, or for the header on xtpBeleg. The KLR
    ''' case warns and stops when no row is focused.
    ''' </summary>
    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick

        Dim objForm As New F_DetailInfo
        Dim strID As String

        Select Case xtcMain.SelectedTabPage.Name

            Case xtpKLR.Name

                If gvBelegKLR.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OkOnly, "", "")
                    Exit Sub
                End If

                strID = gvBelegKLR.GetDataRow(gvBelegKLR.FocusedRowHandle)("ID").ToString
                objForm.Run(strID, "BELEGE")

            Case xtpBeleg.Name

                objForm.Run(IdBelegeKopf, "BELEGE_KOPF")

        End Select

    End Sub

    Private Sub tsBelegArt_Toggled(sender As Object, e As EventArgs) Handles tsBelegArt.Toggled
        ' bolLoad suppresses this handler during loading and while the switch is flipped back
        ' below, because setting IsOn raises Toggled again.
        If bolLoad Then Exit Sub

        ' The voucher type cannot change once any BELEGE row belongs to this header. The toggle is
        ' reverted and a message is shown.
        If C_Data.Table("SELECT COUNT(ID) FROM BELEGE WHERE ID_BELEGE_KOPF = " & IdBelegeKopf).Rows(0)(0) > 0 Then
            bolLoad = True
            tsBelegArt.IsOn = Not tsBelegArt.IsOn
            bolLoad = False
            C_MssgBox.Meldung("FE-BE-02", ucMssgBoxTyp.OkOnly, "", "")
            Exit Sub
        End If

        ' After a permitted change, the controls are relocked and the payment partner is
        ' revalidated.
        LockCtrl()
        uchAdrZahlungsPartner.ValueCheck()
    End Sub

    Private Sub F_Belege_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' A new header opens on the header tab and enters edit mode at once, provided
        ' bbiBearbeiten is enabled.
        If bolNew Then
            xtcMain.SelectedTabPage = xtpBeleg
            If bbiBearbeiten.Enabled Then bbiBearbeiten.PerformClick()
        End If

    End Sub

End Class
