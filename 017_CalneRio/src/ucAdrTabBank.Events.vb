' Manages the bank accounts of one address, shown in a grid with a detail group of editors.
' ActionEdit puts the detail editors into edit mode, clearing them for a new row, and leaves "NEW"
' or "" in bbiNeu.Tag for ActionSave to read. ActionSave validates the input, inserts the row
' through a stored procedure when it is new, writes every column, and then clears each confirmed
' purpose flag on the address's other accounts. The bank code, BIC and account editors keep each
' other in step: their ValueChanged handlers look up T_BLZ, keep the chosen T_BLZ ID in ucnBLZ.Tag
' and rebuild the IBAN. _BicFromBlz tells the BIC handler when the bank code handler is the one
' writing the BIC.
Imports LanviVo
Imports DorlaVex

Partial Public Class ucAdrTabBank
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' True only while ucnBLZ_ValueChanged writes the BIC of a looked-up row, so that
    ''' uctBIC_ValueChanged does not treat an empty BIC from that row as a request to clear the bank
    ''' code it was just taken from.
    ''' </summary>
    Private _BicFromBlz As Boolean = False

    ''' <summary>
    ''' Returns 0 when any check fails or a confirmation is answered No, and the saved row ID on
    ''' success. The checks run in this order: control validation, required fields, IBAN or bank
    ''' code plus account, bank ID, purpose flag conflicts, date range.
    ''' </summary>
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        If Not ValidateChildren() Then
            Return 0
        End If
        Dim lID As Integer = 0
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcBanks) Then
            Return 0
        End If
        ' Either an IBAN or both a bank code and an account number must be given; for example, an
        ' empty IBAN with a bank code but no account is rejected.
        If uctIBAN.Value = "" And (ucnBLZ.Value = "" Or uctKonto.Value = "") Then
            C_MssgBox.Meldung("FE-GL-49" & "{" & uctIBAN.ValueCaption & " oder " & ucnBLZ.ValueCaption & " und " & uctKonto.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
            ucnBLZ.Focus()
            Return 0
        End If
        If ucnBLZ.Value <> "" Then
            ' ucnBLZ.Tag holds the T_BLZ ID set by the lookups; the "0" prefix keeps the SQL
            ' numeric, so an empty tag gives "ID=0" and a typed code that never resolved to an ID
            ' is rejected.
            If C_Data.Table(" SELECT ID FROM T_BLZ WHERE ID=0" & ucnBLZ.Tag).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-GL-35" & "{" & ucnBLZ.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
                ucnBLZ.Focus()
                Return 0
            End If
        End If
        ' ActionEdit sets this tag: "NEW" means insert, and anything else means the focused grid
        ' row is being edited under its own ID.
        If bbiNeu.Tag = "NEW" Then
            lID = 0
        Else
            lID = gvBank.GetDataRow(gvBank.FocusedRowHandle)!ID.ToString
        End If
        ' Template whose {0} is a flag column; it finds the address's other accounts without
        ' UNZULASSIG that already carry the flag. With IdAdr 5, lID 12 and RECHNUNG it reads "...
        ' ID_ADR = 5 AND RECHNUNG = 1 AND ID <>12"; for a new row (lID 0) no row is excluded.
        Dim lSelect As Object = "SELECT ID FROM ADR_BANK WHERE UNZULASSIG = 0 AND ID_ADR = " & IdAdr & " AND {0} = 1" & IIf(lID = 0, "", " AND ID <>" & lID)
        ' These record which flags the user agreed to move to this row, so the other rows are
        ' cleared only once the row itself has been written further down.
        Dim lRechnung As Boolean = False
        Dim lRechnung2 As Boolean = False
        Dim lGutschrift As Boolean = False
        Dim lGutschrift2 As Boolean = False
        Dim lBeitraege As Boolean = False
        ' An UNZULASSIG row may carry no purpose flag, so all five are unticked here, are saved as
        ' 0, and skip the conflict check.
        If uccBankUnzulassig.ValueChecked Then
            uccBankRechnung.ValueChecked = False
            uccBankRechnung2.ValueChecked = False
            uccBankGutschrift.ValueChecked = False
            uccBankGutschrift2.ValueChecked = False
            uccBankBeitrage.ValueChecked = False
        Else
            ' Each flag follows this pattern: if another account already has it, a Yes/No question
            ' is asked; No aborts the whole save with focus on that checkbox, and Yes marks the
            ' flag for transfer.
            If uccBankRechnung.ValueChecked Then
                If C_Data.Table(String.Format(lSelect, "RECHNUNG")).Rows.Count <> 0 Then
                    If C_MssgBox.Meldung("SI-AD-08" & "{" & uccBankRechnung.ValueCaption & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then
                        uccBankRechnung.Focus()
                        Return 0
                    Else
                        lRechnung = True
                    End If
                End If
            End If
            If uccBankRechnung2.ValueChecked Then
                If C_Data.Table(String.Format(lSelect, "RECHNUNG2")).Rows.Count <> 0 Then
                    If C_MssgBox.Meldung("SI-AD-08" & "{" & uccBankRechnung2.ValueCaption & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then
                        uccBankRechnung2.Focus()
                        Return 0
                    Else
                        lRechnung2 = True
                    End If
                End If
            End If
            If uccBankGutschrift.ValueChecked Then
                If C_Data.Table(String.Format(lSelect, "GUTSCHRIFT")).Rows.Count <> 0 Then
                    If C_MssgBox.Meldung("SI-AD-08" & "{" & uccBankGutschrift.ValueCaption & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then
                        uccBankGutschrift.Focus()
                        Return 0
                    Else
                        lGutschrift = True
                    End If
                End If
            End If
            If uccBankGutschrift2.ValueChecked Then
                If C_Data.Table(String.Format(lSelect, "GUTSCHRIFT2")).Rows.Count <> 0 Then
                    If C_MssgBox.Meldung("SI-AD-08" & "{" & uccBankGutschrift2.ValueCaption & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then
                        uccBankGutschrift2.Focus()
                        Return 0
                    Else
                        lGutschrift2 = True
                    End If
                End If
            End If
            If uccBankBeitrage.ValueChecked Then
                If C_Data.Table(String.Format(lSelect, "BEITRAEGE")).Rows.Count <> 0 Then
                    If C_MssgBox.Meldung("SI-AD-08" & "{" & uccBankBeitrage.ValueCaption & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then
                        uccBankBeitrage.Focus()
                        Return 0
                    Else
                        lBeitraege = True
                    End If
                End If
            End If
        End If
        ' The range is checked only when both dates are set, and equal dates also fail because the
        ' start must lie strictly before the end.
        If ucdBankDatVon.Value <> "" And ucdBankDatBis.Value <> "" Then
            If ucdBankDatVon.ValueDate >= ucdBankDatBis.ValueDate Then
                C_MssgBox.Meldung("FE-GL-43" & "{" & ucdBankDatVon.ValueCaption & "}" & "{" & ucdBankDatBis.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
                ucdBankDatVon.Focus()
                Return 0
            End If
        End If
        ' A new row is first created from address, start date and user, and the first cell of the
        ' result is its ID; the general update below then fills the remaining columns for new and
        ' edited rows alike.
        If lID = 0 Then
            lID = C_Data.Table("midetor_ADR_BANK_INS", New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindInt32("ID_ADR", IdAdr), C_Data.ParBindDate("DAT_VON", ucdBankDatVon.ValueDate), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}).Rows(0)(0)
        End If
        ' Each pair maps a column to a value or an editor. ID_T_BLZ takes ucnBLZ.Tag as an
        ' integer, with "0" prefixed so that CInt never sees an empty string, or an empty string
        ' when no bank is linked.
        LanviVo.C_Layout.ExecuteFormatSQL("ADR_BANK", "ID", lID, New Object(,) {{"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"}, {"ID_T_BLZ", If(Not ucnBLZ.Tag Is Nothing AndAlso ucnBLZ.Tag <> "", CInt("0" & ucnBLZ.Tag.ToString()), "")}, {"KONTO", uctKonto}, {"IBAN", uctIBAN}, {"ID_T_WAEHRUNG", uchWahrung}, {"BEMERKUNG", ucrBankBemerkung}, {"KONTOINHABER", uctKontoinhaber}, {"MANDAT_NR", uctMandatNr}, {"GLAUBIGER_ID", uctGlaubigerID}, {"DAT_VON", ucdBankDatVon}, {"DAT_BIS", ucdBankDatBis},
                                  {"RECHNUNG", uccBankRechnung}, {"RECHNUNG2", uccBankRechnung2}, {"GUTSCHRIFT", uccBankGutschrift}, {"GUTSCHRIFT2", uccBankGutschrift2}, {"BEITRAEGE", uccBankBeitrage}, {"UNZULASSIG", uccBankUnzulassig}})
        ' Only now, with this row saved, is each confirmed flag removed from every other account
        ' of the address, including UNZULASSIG ones, so the flag stays on this row alone.
        If lRechnung Then
            C_Data.ExecuteSQL("UPDATE ADR_BANK SET RECHNUNG = 0 WHERE ID_ADR = " & IdAdr & " AND ID <> " & lID)
        End If
        If lRechnung2 Then
            C_Data.ExecuteSQL("UPDATE ADR_BANK SET RECHNUNG2 = 0 WHERE ID_ADR = " & IdAdr & " AND ID <> " & lID)
        End If
        If lGutschrift Then
            C_Data.ExecuteSQL("UPDATE ADR_BANK SET GUTSCHRIFT = 0 WHERE ID_ADR = " & IdAdr & " AND ID <> " & lID)
        End If
        If lGutschrift2 Then
            C_Data.ExecuteSQL("UPDATE ADR_BANK SET GUTSCHRIFT2 = 0 WHERE ID_ADR = " & IdAdr & " AND ID <> " & lID)
        End If
        If lBeitraege Then
            C_Data.ExecuteSQL("UPDATE ADR_BANK SET BEITRAEGE = 0 WHERE ID_ADR = " & IdAdr & " AND ID <> " & lID)
        End If
        ' Stamps the sub-data change date on the parent ADR row after every save that got this
        ' far.
        C_Data.ExecuteSQL(" UPDATE ADR SET  " & "DATUM_ANDERUNG_SUBDATA " & " = GETDATE()  WHERE ID = " & IdAdr)
        ' The row and the purpose flags are already written here, so a failing custom check
        ' returns 0 without undoing the save and leaves the buttons in edit mode, on the saved row,
        ' so that saving again updates it.
        _IsChanged = True
        If Not C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) Then
            bbiNeu.Tag = ""
            Me.EnableButtons(True)
            Me.RefreshData(lID)
            Me.EnableButtons(False)
            Return 0
        End If
        ' On success the toolbar leaves edit mode, the grid reloads on lID, custom add-ons get the
        ' "SAVE" hook, and listeners receive the new or edited ID.
        Me.EnableButtons(True)
        Me.RefreshData(lID)
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", Me.gvBank)

        RaiseEvent OnButtonSaveClick(lID)
        Return lID
    End Function

    ''' <summary>
    ''' Returns True once edit mode is entered. The "NEW" tag is set before the read-only check, so
    ''' ActionSave later sees which mode was asked for.
    ''' </summary>
    Public Function ActionEdit(pNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        bbiNeu.Tag = If(pNew, "NEW", "")
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If
        ' A new row starts from cleared editors and an empty bank ID tag, so no bank link from the
        ' previously shown row reaches the insert. Editing needs a focused row (handle 0 or more)
        ' and a passing custom edit check.
        If pNew Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcBanks)
            ucnBLZ.Tag = ""
        Else
            If gvBank.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
                Return False
            End If
            If Not C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) Then
                Return False
            End If
        End If
        ' Fills the currency with its default only when none is set, whether the row is new or
        ' edited.
        If uchWahrung.ValueID = "" Then
            uchWahrung.ValueFillDefault()
        End If
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", Me.gvBank)
        ucnBLZ.Focus()
        ' Switches the toolbar to edit mode; ActionSave and ActionEditCancel call
        ' EnableButtons(True) to leave it again.
        EnableButtons(False)
        Return True
    End Function

    ''' <summary>
    ''' Leaves edit mode, then runs the focused-row handler with no arguments to refill the editors
    ''' from the current grid row.
    ''' </summary>
    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel

        EnableButtons(True)
        gvBank_FocusedRowChanged(Nothing, Nothing)
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ActionEdit(True)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    ''' <summary>
    ''' Closes only when bbiSpeichern is disabled after the save click, which ties closing to the
    ''' button state that ActionSave leaves behind.
    ''' </summary>
    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        If bbiSpeichern.Enabled = False Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
        RaiseEvent OnButtonCancelEditClick()
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ActionDelete()
    End Sub

    ''' <summary>
    ''' A subscriber to OnButtonCloseClick takes over closing; without one, the parent form is
    ''' closed if there is one.
    ''' </summary>
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        If Not OnButtonCloseClickEvent Is Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            Me.ParentForm?.Close()
        End If
    End Sub

    ''' <summary>
    ''' All export items share this handler; the clicked item is passed with the grid and its main
    ''' view to c_grid.Export.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcBank, gcBank.MainView, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        JalviVia.C_PrintXtra.DruckPreview(gcBank, Me.Text & "      ", 1)
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        ' Runs the alert form for this ADR record and disposes it once RunInForm returns.
        Dim lForm As New F_Alert
        lForm.RunInForm("ADR", IdAdr)
        lForm.Dispose()
    End Sub

    ''' <summary>
    ''' Ticking UNZULASSIG unticks all five purpose flags, matching what ActionSave enforces.
    ''' </summary>
    Private Sub uccBankUnzulassig_ValueChanged() Handles uccBankUnzulassig.ValueChanged
        If uccBankUnzulassig.ValueChecked Then
            uccBankRechnung.ValueChecked = False
            uccBankRechnung2.ValueChecked = False
            uccBankGutschrift.ValueChecked = False
            uccBankGutschrift2.ValueChecked = False
            uccBankBeitrage.ValueChecked = False
        End If
    End Sub

    ''' <summary>
    ''' While UNZULASSIG is ticked, any attempt to tick a flag is undone. RECHNUNG and RECHNUNG2 are
    ''' always cleared together, and so are GUTSCHRIFT and GUTSCHRIFT2 in the handlers below.
    ''' </summary>
    Private Sub uccBankRechnung_ValueChanged() Handles uccBankRechnung.ValueChanged
        If uccBankUnzulassig.ValueChecked Then
            uccBankRechnung.ValueChecked = False
            uccBankRechnung2.ValueChecked = False
        End If
    End Sub

    Private Sub uccBankRechnung2_ValueChanged() Handles uccBankRechnung2.ValueChanged
        If uccBankUnzulassig.ValueChecked Then
            uccBankRechnung.ValueChecked = False
            uccBankRechnung2.ValueChecked = False
        End If
    End Sub

    Private Sub uccBankGutschrift_ValueChanged() Handles uccBankGutschrift.ValueChanged
        If uccBankUnzulassig.ValueChecked Then
            uccBankGutschrift.ValueChecked = False
            uccBankGutschrift2.ValueChecked = False
        End If
    End Sub

    Private Sub uccBankGutschrift2_ValueChanged() Handles uccBankGutschrift2.ValueChanged
        If uccBankUnzulassig.ValueChecked Then
            uccBankGutschrift.ValueChecked = False
            uccBankGutschrift2.ValueChecked = False
        End If
    End Sub

    Private Sub uccBankBeitrage_ValueChanged() Handles uccBankBeitrage.ValueChanged
        If uccBankUnzulassig.ValueChecked Then
            uccBankBeitrage.ValueChecked = False
        End If
    End Sub

    ''' <summary>
    ''' An empty code clears the tag, the bank name and the BIC. A code matching more than one
    ''' active T_BLZ row, or none, opens the picker; exactly one match fills the tag, name and BIC
    ''' directly. In every case the IBAN is then rebuilt.
    ''' </summary>
    Private Sub ucnBLZ_ValueChanged() Handles ucnBLZ.ValueChanged
        If ucnBLZ.Value = "" Then
            ucnBLZ.Tag = ""
            uctBLZName.Value = ""
            uctBIC.Value = ""
        Else
            Dim dtb As System.Data.DataTable
            If C_Data.Table("SELECT COUNT(ID) as CNT FROM T_BLZ WHERE T_BLZ.UNZULASSIG=0 AND T_BLZ.NUMMER ='" & ucnBLZ.Value.Replace("'", "''") & "'").Rows(0)(0) > 1 Then

                ucnBLZ_ValuePressCtrl()
            Else
                dtb = C_Data.Table(" SELECT T_BLZ.ID, T_BLZ.LANG, T_BLZ.BIC FROM T_BLZ WHERE T_BLZ.UNZULASSIG=0 AND T_BLZ.NUMMER ='" & ucnBLZ.Value.Replace("'", "''") & "'")
                If dtb.Rows.Count > 0 Then
                    ucnBLZ.Tag = dtb.Rows(0)!ID.ToString
                    uctBLZName.Value = dtb.Rows(0)!LANG.ToString()
                    ' Writing the BIC fires uctBIC_ValueChanged; with the flag set, an empty BIC
                    ' makes that handler exit at once instead of clearing the bank code.
                    _BicFromBlz = True
                    uctBIC.Value = dtb.Rows(0)!BIC.ToString()
                    _BicFromBlz = False

                Else
                    ucnBLZ_ValuePressCtrl()
                End If
            End If

        End If
        ' The tag is passed with "0" prefixed, so the calculator gets "0" rather than an empty
        ' string when no bank is linked.
        uctIBAN.Value = IBANFormat(IBanCalculator(("0" & ucnBLZ.Tag.ToString()), ucnBLZ.Value, uctKonto.Value))
    End Sub

    ''' <summary>
    ''' A changed account number rebuilds the IBAN from the current bank ID, bank code and account.
    ''' </summary>
    Private Sub uctKonto_ValueChanged() Handles uctKonto.ValueChanged
        uctIBAN.Value = IBANFormat(IBanCalculator(("0" & ucnBLZ.Tag.ToString()), ucnBLZ.Value, uctKonto.Value))
    End Sub
    Private Sub uctIBAN_ValueChanged() Handles uctIBAN.ValueChanged
        ' Any IBAN, whether typed or calculated, is passed through IBANFormat.
        uctIBAN.Value = IBANFormat(uctIBAN.Value)
    End Sub
    ''' <summary>
    ''' Mirrors the bank code handler but searches by BIC. An empty BIC clears all bank fields
    ''' unless the bank code handler is writing it. A unique active match fills the code, name and
    ''' BIC, and several matches or none open the picker.
    ''' </summary>
    Private Sub uctBIC_ValueChanged() Handles uctBIC.ValueChanged
        If uctBIC.Value = "" Then
            If _BicFromBlz Then Exit Sub
            ucnBLZ.Tag = ""
            ucnBLZ.Value = ""
            uctBLZName.Value = ""
            uctBIC.Value = ""
        Else
            Dim dtb As System.Data.DataTable
            If C_Data.Table("SELECT COUNT(ID) as CNT FROM T_BLZ WHERE T_BLZ.UNZULASSIG=0 AND T_BLZ.BIC ='" & uctBIC.Value.Replace("'", "''") & "'").Rows(0)(0) > 1 Then
                ucnBLZ_ValuePressCtrl()
            Else
                dtb = C_Data.Table(" SELECT T_BLZ.ID,T_BLZ.NUMMER, T_BLZ.LANG, T_BLZ.BIC FROM T_BLZ WHERE T_BLZ.UNZULASSIG=0 AND T_BLZ.BIC ='" & uctBIC.Value.Replace("'", "''") & "'")
                If dtb.Rows.Count > 0 Then
                    ucnBLZ.Tag = dtb.Rows(0)!ID.ToString
                    ucnBLZ.Value = dtb.Rows(0)!NUMMER.ToString
                    uctBLZName.Value = dtb.Rows(0)!LANG.ToString()
                    uctBIC.Value = dtb.Rows(0)!BIC.ToString()
                Else
                    ucnBLZ_ValuePressCtrl()
                End If
            End If
        End If
        uctIBAN.Value = IBANFormat(IBanCalculator(("0" & ucnBLZ.Tag.ToString()), ucnBLZ.Value, uctKonto.Value))
    End Sub

    ''' <summary>
    ''' The picker searches by bank code, or by BIC when the code is empty, and gets the address's
    ''' nation ID (0 when that is empty). After Run returns True, the chosen row is read back
    ''' through ucnBLZ.Tag, so the tag must hold the selected ID by then.
    ''' </summary>
    Private Sub ucnBLZ_ValuePressCtrl() Handles ucnBLZ.ValuePressCtrl
        Using lForm As New F_A_T_BLZ
            Dim SelectWert As String = ""
            If ucnBLZ.Value = "" Then
                SelectWert = uctBIC.Value
            Else
                SelectWert = ucnBLZ.Value
            End If
            Dim dtb As System.Data.DataTable
            Dim IdNationen As String = ""
            dtb = C_Data.Table("SELECT ID_T_NATIONEN FROM ADR WHERE ID=0" & Me.IdAdr)
            If dtb.Rows.Count > 0 Then
                IdNationen = dtb.Rows(0)!ID_T_NATIONEN.ToString
            End If
            dtb = Nothing
            If lForm.Run(False, ucnBLZ.Tag, CInt("0" & IdNationen), SelectWert) Then
                dtb = C_Data.Table(" SELECT T_BLZ.NUMMER, T_BLZ.LANG, T_BLZ.BIC FROM T_BLZ WHERE T_BLZ.UNZULASSIG=0 AND T_BLZ.ID =0" & ucnBLZ.Tag)
                ucnBLZ.Value = dtb.Rows(0)!NUMMER.ToString
                uctBLZName.Value = dtb.Rows(0)!LANG.ToString()
                uctBIC.Value = dtb.Rows(0)!BIC.ToString()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' After the picker, the fields are reloaded from the ID in ucnBLZ.Tag. When no active T_BLZ
    ''' row has that ID, for example because the tag is empty, all bank fields are cleared, and the
    ''' IBAN is rebuilt either way.
    ''' </summary>
    Private Sub uctBIC_ValuePressCtrl() Handles uctBIC.ValuePressCtrl
        ucnBLZ_ValuePressCtrl()
        Dim dtb As System.Data.DataTable = C_Data.Table(" SELECT T_BLZ.NUMMER, T_BLZ.LANG, T_BLZ.BIC FROM T_BLZ WHERE T_BLZ.UNZULASSIG=0 AND T_BLZ.ID =0" & ucnBLZ.Tag)
        If dtb.Rows.Count > 0 Then

            ucnBLZ.Value = dtb.Rows(0)!NUMMER.ToString()
            uctBLZName.Value = dtb.Rows(0)!LANG.ToString()
            uctBIC.Value = dtb.Rows(0)!BIC.ToString()
        Else
            ucnBLZ.Tag = ""
            ucnBLZ.Value = ""
            uctBLZName.Value = ""
            uctBIC.Value = ""
        End If
        uctIBAN.Value = IBANFormat(IBanCalculator(("0" & ucnBLZ.Tag.ToString()), ucnBLZ.Value, uctKonto.Value))
    End Sub

End Class
