' Saves, copies, deletes and cancels edits of the item rows that belong to one header record, and
' handles closing, printing, exporting and two price fields. strTable picks which items table is
' written: RECH_KOPF, ANGEBOT_KOPF, VERTRAG_KOPF or AUFTRAG_KOPF_WAREN. Save checks the input and
' writes one row through C_Layout.ExecuteFormatSQL, then refreshes the grid. The saved ID is
' passed back in bbiSpeichern.Tag, which Save-and-copy reads after calling Save through
' PerformClick. State shared across handlers includes bbiNeu.Tag ("NEW" marks new-entry mode),
' IdKopf, IdLogistikWaren and the bolNew/bolRun flags.
Imports C_Layout = LanviVo.C_Layout
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports DorlaVex
Imports CalneRio
Imports JalviVia

Partial Public Class F_Rech_Waren
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Resetting the Tag to 0 first means a caller that reads it after PerformClick sees 0
        ' whenever a check below exits early.
        bbiSpeichern.Tag = 0

        If C_Layout.RequiredCheckDX("", gcMain) = False Then Exit Sub
        ' The "0" prefix lets an empty discount convert as zero: "" becomes "0", and "15" becomes
        ' "015", which is 15. Any value above 100 is rejected.
        If CDec("0" & ucnRabatt.Value) > 100 Then
            C_MssgBox.Meldung("FE-HV-12")
            ucnRabatt.Focus()
            Exit Sub
        End If

        Dim NewID As Integer = 0
        Dim IntPos As Integer
        ' In new mode the row gets ID 0 and the next position after the last row, so with 3 rows
        ' IntPos is 4. In edit mode, if no row is focused, both NewID and IntPos stay 0.
        If bbiNeu.Tag = "NEW" Then
            NewID = 0
            IntPos = IIf(gvRechWaren.RowCount = 0, "1", gvRechWaren.RowCount + 1)
        Else
            If gvRechWaren.FocusedRowHandle >= 0 Then
                NewID = gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID").ToString
                ' An empty ORDNUNG falls back to the row handle plus one, so handle 2 gives
                ' position 3.
                IntPos = IIf(gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ORDNUNG").ToString = "", gvRechWaren.FocusedRowHandle + 1, gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ORDNUNG").ToString)
            End If
        End If

        Dim strTableWarenDefault As String = ""
        Dim strTableFieldRef As String = ""
        Dim strTyp As String = ""


        ' strTable decides the items table and its foreign-key column. For AUFTRAG_KOPF_WAREN
        ' there is no key column; instead the header's TYP is copied and the header gets a
        ' change-user and change-date stamp. For VERTRAG_KOPF the contract change routine runs
        ' before the item is written. Any other value leaves both names empty.
        Select Case strTable
            Case "RECH_KOPF"
                strTableWarenDefault = "RECH_WAREN"
                strTableFieldRef = "ID_RECH_KOPF"
            Case "ANGEBOT_KOPF"
                strTableWarenDefault = "ANGEBOT_WAREN"
                strTableFieldRef = "ID_ANGEBOT_KOPF"
            Case "VERTRAG_KOPF"
                strTableWarenDefault = "VERTRAG_WAREN"
                strTableFieldRef = "ID_VERTRAG_KOPF"
                c_vertrag.VERTRAG_KOPF_ANDERUNG(IdKopf)
            Case "AUFTRAG_KOPF_WAREN"
                strTableWarenDefault = "AUFTRAG_WAREN"
                strTableFieldRef = ""
                ' Rows(0) assumes the header row with IdKopf exists.
                strTyp = C_Data.Table("SELECT TYP FROM AUFTRAG_KOPF_WAREN WHERE ID = " & IdKopf).Rows(0)(0).ToString
                C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF_WAREN", "ID", IdKopf, {{"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"}})
        End Select

        ' NewID 0 marks a new row. Several column names are chosen per table and are left empty
        ' otherwise: TYP, ID_T_RELTABLE1-3, ID_T_KONTO and BESCHREIBUNG. PREIS_EINH takes the net
        ' unit price when rgNettoBrutto index 0 is selected, and the gross one otherwise.
        C_Layout.ExecuteFormatSQL(strTableWarenDefault, "ID", NewID, {
        {strTableFieldRef, IdKopf},
        {IIf(strTable = "AUFTRAG_KOPF_WAREN", "TYP", ""), strTyp},
        {"NUMMER", ucnNummer},
        {"ORDNUNG", IntPos},
        {"KURZ", uctKurz},
        {"LANG", uctLang},
        {"BEZEICHNUNG", uctBezeichnung},
        {"BEMERKUNG", ucrBemerkung},
        {"PREIS_EINH", If(rgNettoBrutto.SelectedIndex = 0, ucnEinhpreisNetto, ucnEinhpreisBrutto)},
        {"MENGE", ucnMenge},
        {"DATUM_LEISTBRING", ucdLeistBring},
        {"FREITEXT1", uctFreitext1},
        {"FREITEXT2", uctFreitext2},
        {"FREITEXT3", uctFreitext3},
        {"FREITEXT4", uctFreitext4},
        {"FREITEXT5", uctFreitext5},
        {"FREINUM1", ucnFreinummer1},
        {"FREINUM2", ucnFreinummer2},
        {"GEWICHT_BRUTTO", ucGewicht_Brutto},
        {"GEWICHT_TARA", ucGewicht_Tara},
        {"GEWICHT_NETTO", ucGewicht_Netto},
        {"FREIBIT1", uccFreiBit1},
        {"FREIBIT2", uccFreiBit2},
        {"FREIBIT3", uccFreiBit3},
        {"FREIBIT4", uccFreiBit4},
        {"FREIDATUM1", ucdFreiDatum1},
        {"FREIDATUM2", ucdFreiDatum2},
        {IIf(strTableWarenDefault = "RECH_WAREN", "ID_T_RELTABLE1", ""), uchRelTable1},
        {IIf(strTableWarenDefault = "RECH_WAREN", "ID_T_RELTABLE2", ""), uchRelTable2},
        {IIf(strTableWarenDefault = "RECH_WAREN", "ID_T_RELTABLE3", ""), uchRelTable3},
        {"RABATT", ucnRabatt},
        {"ID_T_ME", uchEinheit},
        {"ID_T_WAREN_GR", uchGruppe},
        {"ID_WARENKATALOG_NUR_INFO", sbWarenkatalog.Tag},
        {"ID_T_GEMARKUNG", uchGemarkung},
        {"ID_T_QUASATOR", uchQuasator},
        {"ID_T_KAT_PREISE", uchKatPreise},
        {"ID_ADR_LIEF", uchLieferant},
        {"ID_ADR_KU", uchKunde},
        {"ID_T_MWST", uchMwst},
        {"ID_AUFTRAG_KOPF", uchAuftrag_Kopf},
        {If(strTable = "RECH_KOPF", "ID_T_KONTO", ""), uchKonto},
        {If(strTable = "RECH_KOPF" Or strTable = "VERTRAG_KOPF" Or strTable = "ANGEBOT_KOPF", "BESCHREIBUNG", ""), ucrBeschreibung},
        {"ID_T_KLR_PROJEKT", uchProjekt},
        {"ID_T_KLR_BETRIEBSNR", uchBetriebsNr},
        {"ID_T_KLR_KOSTENTRAEGER", uchKostenTraeger},
        {"ID_T_KLR_TAETIGKEIT", uchTaetigKeit},
        {"ID_T_KLR_KOSTENART", uchKostenArt},
        {"ID_T_KLR_ERLOSART", uchErlosArt}
        })

        If strTable = "RECH_KOPF" Then
            ' Putting "0" before the ID keeps the SQL valid for any integer: ID 57 gives "=057",
            ' and 0 gives "=00". The first statement unlinks the delivery-note items that point at
            ' this item. The second links the one in IdLogistikWaren, or writes NULL when NewID is
            ' 0.
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN_WAREN SET ID_RECH_WAREN = NULL WHERE ID_RECH_WAREN=0" & NewID)
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN_WAREN SET ID_RECH_WAREN =" & If(NewID = 0, "NULL", NewID) & " WHERE ID=0" & IdLogistikWaren)
            ' The after-update procedure receives the item, user and ACL IDs for invoice items
            ' only.
            C_Data.ExecuteSQL("cust_wfp_RECH_WAREN_AFTER_UPDATE",
                              C_Data.ParBindInt32("pID_RECH_WAREN", NewID),
                              C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                              C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
        End If

        EnableButtons(True)
        RefreshGrid(NewID)
        If bolNew = False Then bolRun = True

        EnableButtons(True)
        ' Save-and-copy reads this value to decide whether a copy may start.
        bbiSpeichern.Tag = NewID
    End Sub

    Private Sub bbiSpeichernNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernNeu.ItemClick
        ' The new-entry click runs whatever the outcome of the save.
        bbiSpeichern.PerformClick()
        bbiNeu.PerformClick()
    End Sub

    ''' <summary>
    ''' After a save that returns an ID above 0, the form switches to new mode but keeps the field
    ''' values, so the next save inserts a copy. The delivery-note link is cleared and the quantity
    ''' is reset. Focus goes to the first unlocked field among quantity, gross price and net price.
    ''' </summary>
    Private Sub bbiSpeichernKopie_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernKopie.ItemClick
        bbiSpeichern.PerformClick()
        If bbiSpeichern.Tag IsNot Nothing AndAlso bbiSpeichern.Tag > 0 Then
            Dim NewID As Integer = CInt(bbiSpeichern.Tag)
            EnableButtons(False)
            bbiNeu.Tag = "NEW"
            IdLogistikWaren = 0

            ' A down-payment invoice (IST_ABSCHLAGSZAHLUNG = 1) gets quantity 1; every other case
            ' gets an empty quantity.
            If strTable = "RECH_KOPF" AndAlso C_Data.Table("SELECT ID FROM RECH_KOPF WHERE IST_ABSCHLAGSZAHLUNG = 1 AND ID = " & IdKopf).Rows.Count = 1 Then
                ucnMenge.Value = "1"
            Else

                ucnMenge.Value = ""
            End If
            ' The explicit call clears one unit price and recomputes, matching the new quantity.
            ucnMenge_ValueChanged()

            If ucnMenge.ValueLock = False Then
                ucnMenge.Focus()
            ElseIf ucnEinhpreisBrutto.ValueLock = False Then
                ucnEinhpreisBrutto.Focus()
            Else
                ucnEinhpreisNetto.Focus()
            End If
        End If
    End Sub

    Private Sub gvRechWaren_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvRechWaren.BeforeLeaveRow
        ' The grid row may be left only while the close button is enabled or the edit toggle is
        ' checked.
        e.Allow = bbiClose.Enabled Or btsiEdit.Checked
    End Sub

    Private Sub F_Rech_Waren_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button is treated as unsaved changes. Yes saves, and keeps the form open
        ' if the button stays enabled, as after a failed check. No cancels the edit only when
        ' IdKopf is not 0. Cancel keeps the form open.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case vbYes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then e.Cancel = True : Exit Sub
                Case vbNo
                    If IdKopf <> 0 Then bbiAbbrechen.PerformClick()
                Case vbCancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The grid layout is stored each time closing proceeds.
        C_Position.SaveFormDX(Me, {gcRechWaren})
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Passing Nothing reloads the fields from the focused row, discarding the edits.
        gvRechWaren_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If C_MssgBox.Meldung("SI-GL-01", vbYesNo) <> vbYes Then Return
        Dim NewID As Integer = gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID").ToString
        ' Each table's delete, plus any header stamping, runs in one transaction. On an exception
        ' the message is shown and the transaction is rolled back.
        C_Data.BeginTransaction()
        Try
            Select Case strTable
                Case "RECH_KOPF"
                    C_Data.ExecuteSQL("wfp_RECH_WAREN_DEL",
                                      C_Data.ParBindInt32("ID", NewID))
                Case "ANGEBOT_KOPF"
                    C_Data.ExecuteSQL("wfp_ANGEBOT_WAREN_DEL",
                                      C_Data.ParBindInt32("pIdAngebotWaren", NewID))
                Case "VERTRAG_KOPF"
                    C_Data.ExecuteSQL("DELETE FROM VERTRAG_WAREN WHERE ID = " & NewID)
                    c_vertrag.VERTRAG_KOPF_ANDERUNG(IdKopf)
                Case "AUFTRAG_KOPF_WAREN"
                    C_Data.ExecuteSQL("DELETE FROM AUFTRAG_WAREN WHERE ID = " & NewID)
                    C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF_WAREN", "ID", IdKopf, {{"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"}})
            End Select
            C_Data.Commit()
            ' After the commit the DataRow is removed locally. DoEvents lets the grid move its
            ' focus, and the newly focused row's ID, or 0 if there is none, is refocused by
            ' RefreshGrid.
            gvRechWaren.GetFocusedDataRow.Delete()
            Application.DoEvents()
            With gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)
                If gvRechWaren.FocusedRowHandle < 0 Then
                    NewID = 0
                Else
                    NewID = .Item("ID").ToString
                End If
            End With
            RefreshGrid(NewID)

            EnableButtons(True)
            If bolNew = False Then bolRun = True
        Catch ex As Exception
            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}")
            C_Data.Rollback()
        End Try
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcRechWaren, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXlS.ItemClick, bbiExportToRTF.ItemClick
        ' One handler serves every export format, and the clicked item picks the format.
        c_grid.Export(gcRechWaren, gvRechWaren, e.Item)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

#Region "Preise Calc"
    Private Sub ucnMenge_ValueChanged() Handles ucnMenge.ValueChanged
        ' A quantity change clears the gross unit price when that field is ValueLock, otherwise
        ' the net one, then CalcPreis recomputes.
        If ucnEinhpreisBrutto.ValueLock = True Then
            ucnEinhpreisBrutto.Value = ""
        Else
            ucnEinhpreisNetto.Value = ""
        End If
        CalcPreis()
    End Sub

    Private Sub ucnEinhpreisNetto_ValueChanged() Handles ucnEinhpreisNetto.ValueChanged
        ' Editing the net price clears the gross price before recalculating.
        ucnEinhpreisBrutto.Value = ""
        CalcPreis()
    End Sub
#End Region

End Class
