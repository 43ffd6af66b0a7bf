' Fills the invoice journal's client address and bank fields from the ADR and ADR_BANK tables
' whenever the client or bank picker changes. A client change loads the address, preselects the
' first permitted invoicing bank and then refreshes the bank details itself. Every ID spliced into
' SQL goes through SqlIdValue first, and an account holder missing on the bank row is built from
' the client's name fields.
Partial Public Class F_RechJournal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns the text unchanged only if it is plain digits fitting a Long; NumberStyles.None
    ''' rejects signs, spaces and separators, so "123" passes while "-5", " 7" or an overflowing
    ''' number give "".
    ''' </summary>
    Private Shared Function SqlIdValue(value As String) As String
        Dim number As Long
        If value IsNot Nothing AndAlso Long.TryParse(value, System.Globalization.NumberStyles.None, System.Globalization.CultureInfo.InvariantCulture, number) Then Return value
        Return ""
    End Function

    Private Sub uchMandant_ValuePressCtrl() Handles uchMandant.ValuePressCtrl
        Using help As New CalneRio.F_Adresse_Suchen
            If help.Run(uchMandant.ValueID, "ADR_ORGEI_WBFBG_HELP", LanviVo.C_SharedData.ID_ACL) = True Then uchMandant.ValuePressCtrlOK = "ID"
        End Using
    End Sub

    Private Sub uchMandant_ValueChanged() Handles uchMandant.ValueChanged
        ' The leading "0" keeps the clause valid when SqlIdValue returns "", giving "ID = 0";
        ' "123" becomes "0123", which compares as 123.
        Dim dtb As DataTable = DorlaVex.C_Data.Table("SELECT STRASSE,PLZ,ORT,TELEFON,TELEFAX FROM ADR WHERE ID = 0" & SqlIdValue(uchMandant.ValueID))
        If dtb.Rows.Count > 0 Then
            uctStrasse.Value = dtb.Rows(0).Item("STRASSE").ToString
            uctPLZ.Value = dtb.Rows(0).Item("PLZ").ToString
            uctORT.Value = dtb.Rows(0).Item("ORT").ToString
            uctTelefon.Value = dtb.Rows(0).Item("TELEFON").ToString
            uctTelefax.Value = dtb.Rows(0).Item("TELEFAX").ToString
        Else
            uctStrasse.Value = ""
            uctPLZ.Value = ""
            uctORT.Value = ""
            uctTelefon.Value = ""
            uctTelefax.Value = ""
        End If
        dtb = Nothing
        ' Preselects only banks flagged for invoicing and not marked as not permitted, taking the
        ' lowest ID when several match.
        Dim dtbBank As DataTable = DorlaVex.C_Data.Table("SELECT ADR_BANK.ID, T_BLZ.NUMMER, T_BLZ.LANG FROM ADR_BANK LEFT JOIN T_BLZ ON T_BLZ.ID = ADR_BANK.ID_T_BLZ " &
                                              " WHERE ADR_BANK.ID_ADR = 0" & SqlIdValue(uchMandant.ValueID) & " And ADR_BANK.UNZULASSIG =0 " & " And ADR_BANK.RECHNUNG = 1 ORDER BY ADR_BANK.ID")
        If dtbBank.Rows.Count > 0 Then
            uchBank.ValueID = dtbBank.Rows(0).Item("ID").ToString
            uchBank.Value = dtbBank.Rows(0).Item("NUMMER").ToString
            uchBank.ValueLong = dtbBank.Rows(0).Item("LANG").ToString
        Else
            uchBank.Value = ""
        End If
        dtbBank = Nothing
        ' Called directly so the BIC, IBAN and holder fields follow the bank just chosen.
        uchBank_ValueChanged()
    End Sub

    Private Sub uchBank_ValueDataSource() Handles uchBank.ValueDataSource
        ' The picker list offers every permitted bank of the client, not only invoicing ones, and
        ' also shows the IBAN.
        LanviVo.C_Comm.uchSQL(uchBank,
            "SELECT ADR_BANK.ID, T_BLZ.NUMMER, T_BLZ.LANG,ADR_BANK.IBAN FROM ADR_BANK LEFT JOIN T_BLZ ON T_BLZ.ID = ADR_BANK.ID_T_BLZ " &
            " WHERE ADR_BANK.ID_ADR = 0" & SqlIdValue(uchMandant.ValueID) & " And ADR_BANK.UNZULASSIG =0 ORDER BY ADR_BANK.ID")
    End Sub

    Private Sub uchBank_ValueChanged() Handles uchBank.ValueChanged
        Dim dtbBank As DataTable = DorlaVex.C_Data.Table("SELECT T_BLZ.BIC,IBAN,GLAUBIGER_ID,MANDAT_NR,ADR_BANK.KONTOINHABER FROM ADR_BANK " &
                                                           " LEFT JOIN T_BLZ ON T_BLZ.ID = ADR_BANK.ID_T_BLZ " &
                                                           " WHERE ADR_BANK.ID = 0" & SqlIdValue(uchBank.ValueID) & " And ADR_BANK.UNZULASSIG =0")
        If dtbBank.Rows.Count > 0 Then
            uctBIC.Value = dtbBank.Rows(0).Item("BIC").ToString
            uctIBAN.Value = dtbBank.Rows(0).Item("IBAN").ToString
            uctGlaubigerID.Value = dtbBank.Rows(0).Item("GLAUBIGER_ID").ToString
            uctMandatNr.Value = dtbBank.Rows(0).Item("MANDAT_NR").ToString
            KontoInHaber = dtbBank.Rows(0).Item("KONTOINHABER").ToString

        Else
            uctBIC.Value = ""
            uctIBAN.Value = ""
            uctGlaubigerID.Value = ""
            uctMandatNr.Value = ""
            KontoInHaber = ""

        End If

        dtbBank = Nothing

        ' Falls back to the client's name only when the bank row gives no holder and a client is
        ' selected.
        If KontoInHaber = "" And uchMandant.ValueID <> "" Then

            Dim dtb As DataTable = DorlaVex.C_Data.Table("SELECT FIRMA,NAME,VORNAME,NAMENSZUSATZ FROM ADR " &
                                               " WHERE ID = " & SqlIdValue(uchMandant.ValueID))
            ' With no address row the holder stays "".
            If dtb.Rows.Count = 0 Then Exit Sub
            ' Non-empty parts are joined by single spaces, e.g. FIRMA "Muster GmbH", NAME "",
            ' VORNAME "Anna" gives "Muster GmbH Anna".
            KontoInHaber = dtb.Rows(0).Item("FIRMA").ToString & IIf(dtb.Rows(0).Item("NAME").ToString = "", "", " " & dtb.Rows(0).Item("NAME").ToString) & IIf(dtb.Rows(0).Item("VORNAME").ToString = "", "", " " & dtb.Rows(0).Item("VORNAME").ToString) &
               IIf(dtb.Rows(0).Item("NAMENSZUSATZ").ToString = "", "", " " & dtb.Rows(0).Item("NAMENSZUSATZ").ToString)
            ' Trims first, then turns each "&" into a space and cuts the result to at most 70
            ' characters before checkPatern runs.
            KontoInHaber = Microsoft.VisualBasic.Left(KontoInHaber.Trim.Replace("&", " "), 70)
            KontoInHaber = checkPatern(KontoInHaber)
            dtb = Nothing

        End If
    End Sub

End Class
