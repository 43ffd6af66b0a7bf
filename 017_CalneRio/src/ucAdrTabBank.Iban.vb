' Drives the bank-account tab of an address control. When the grid focus moves, the focused
' DataRow's columns are copied into the edit fields, and the fields are cleared when no data row
' is focused. A double-click on a row triggers the edit button, and leaving a row is blocked while
' bbiClose is disabled. Helpers format an IBAN in groups of four, ask the stored procedure
' wfp_IBAN_PRUF to judge an IBAN, and compute DE, AT and CH IBANs from a bank code and an account
' number. Another helper deletes an address-bank record after the user confirms.
Imports LanviVo
Imports JalviVia
Imports CalbeTra
Imports DorlaVex
Imports LanviVo.C_MssgBox

Partial Public Class ucAdrTabBank
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' showing details of selected bank-account
    ''' </summary>
    Private Sub gvBank_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvBank.FocusedRowChanged
        ' pdrBank is only read in the Else branch, so a negative handle, meaning no data row is
        ' focused, never dereferences it.
        Dim pdrBank As DataRow = gvBank.GetDataRow(gvBank.FocusedRowHandle)

        If gvBank.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcBanks)
            ' The Tag holds the ID_T_BLZ of the shown bank and is reset to an empty string when
            ' nothing is focused.
            ucnBLZ.Tag = ""
        Else
            ucnBLZ.Tag = pdrBank("ID_T_BLZ").ToString
            ucnBLZ.Value = pdrBank("T_BLZNUMMER").ToString
            uctBLZName.Value = pdrBank("T_BLZLANG").ToString
            uctBIC.Value = pdrBank("BIC").ToString
            uctKonto.Value = pdrBank("KONTO").ToString
            uctIBAN.Value = IBANFormat(pdrBank("IBAN").ToString)

            uchWahrung.ValueID = pdrBank("ID_T_WAEHRUNG").ToString
            uchWahrung.Value = pdrBank("T_WAEHRUNG_KURZ").ToString
            uchWahrung.ValueLong = pdrBank("T_WAEHRUNG_LANG").ToString

            uctKontoinhaber.Value = pdrBank("KONTOINHABER").ToString
            uctMandatNr.Value = pdrBank("MANDAT_NR").ToString
            uctGlaubigerID.Value = pdrBank("GLAUBIGER_ID").ToString
            ' The dates and the flags below are assigned as raw column values without ToString, so
            ' a DBNull reaches the controls unconverted.
            ucdBankDatVon.Value = pdrBank("DAT_VON")
            ucdBankDatBis.Value = pdrBank("DAT_BIS")
            ucrBankBemerkung.Value = pdrBank("BEMERKUNG").ToString

            uccBankUnzulassig.ValueChecked = pdrBank("UNZULASSIG")
            uccBankRechnung.ValueChecked = pdrBank("RECHNUNG")
            uccBankRechnung2.ValueChecked = pdrBank("RECHNUNG2")
            uccBankGutschrift.ValueChecked = pdrBank("GUTSCHRIFT")
            uccBankGutschrift2.ValueChecked = pdrBank("GUTSCHRIFT2")
            uccBankBeitrage.ValueChecked = pdrBank("BEITRAEGE")
        End If

        pdrBank = Nothing
        ' This runs in both branches, so the button state is refreshed even after the fields are
        ' cleared.
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' start editing selected bank-account
    ''' </summary>
    Private Sub gvBank_DoubleClick(sender As Object, e As EventArgs) Handles gvBank.DoubleClick
        ' Visibility is compared with Nothing, which is the enum's zero value.
        If bbiBearbeitenEnabled() And bbiBearbeiten.Visibility = Nothing Then
            With CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
                ' MousePosition is in screen coordinates and must be converted to grid
                ' coordinates, so that only a double-click landing on a row starts editing, not
                ' one on a header or on empty space.
                Dim pointFromScreen As Point = .GridControl.PointToClient(MousePosition)
                Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = .CalcHitInfo(pointFromScreen)
                If hitInfo.InRow Then
                    bbiBearbeiten.PerformClick()
                End If
            End With
        End If
    End Sub

    Private Sub gvBank_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvBank.BeforeLeaveRow
        ' While bbiClose is disabled, the focus cannot leave the current row.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub gvBank_RowCountChanged(sender As Object, e As EventArgs) Handles gvBank.RowCountChanged
        ' sender is late-bound here. The fields are refilled only when a data row is still focused
        ' after rows are added or removed, so they are not cleared in that case.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvBank_FocusedRowChanged(gvBank, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' zeigt an, ob eine Bank bearbeitet verden kann
    ''' </summary>
    Private Function bbiBearbeitenEnabled() As Boolean
        ' Editing requires all three: the button is enabled, the control is not read-only, and a
        ' data row is focused.
        bbiBearbeitenEnabled = bbiBearbeiten.Enabled AndAlso Not IsReadOnly AndAlso gvBank.FocusedRowHandle >= 0
    End Function

    ''' <summary>
    ''' IBAN-String formatieren: 4er-Gruppierung
    ''' </summary>
    Private Function IBANFormat(pValue As String) As String
        Dim pstrResult As String = ""

        ' Spaces are stripped first, so an already grouped value is regrouped cleanly. For
        ' example, "AB12345678" becomes "AB12 3456 78", and the last group may be shorter. Empty
        ' input returns "".
        pValue = Replace(pValue, " ", "")

        For i As Integer = 1 To Len(pValue) Step 4
            pstrResult = pstrResult & IIf(pstrResult = "", "", " ") & Mid(pValue, i, 4)
        Next

        Return pstrResult

    End Function

    ''' <summary>
    ''' prüft, ob eine IBAN zu einer Bankleitzahl gehört, oder ob eine IBAN dem Standard
    ''' entspricht und lässt manuelelle Korrekturen zu
    ''' </summary>
    Private Function IBanCheck(pstrBankID As String, pIban As String) As Boolean
        Dim SP As String = "wfp_IBAN_PRUF"
        Dim par(1) As Microsoft.Data.SqlClient.SqlParameter
        par(0) = C_Data.ParBindNVarCh("pIBAN", 50, pIban)
        ' An empty bank ID is passed as Nothing instead of a number.
        par(1) = C_Data.ParBindInt32("pIDT_BLZ", If(pstrBankID = "", Nothing, pstrBankID))
        Dim tblCheck As DataTable = C_Data.Table(SP, par)

        'keine Bank-ID
        If tblCheck.Rows.Count = 0 Then
            IBanCheck = True
            Exit Function
        End If

        'Struktur-Fehler
        If tblCheck.Columns.Count < 3 Then
            IBanCheck = True
            Exit Function
        End If

        ' The first row's columns 0 to 2 hold the type, title and message. The two checks above
        ' guarantee a row and three columns before these are read.
        Dim IBanTyp As String = tblCheck.Rows.Item(0).Item(0).ToString
        Dim IBanTitle As String = Trim(tblCheck.Rows.Item(0).Item(1).ToString)
        Dim IBanMssg As String = tblCheck.Rows.Item(0).Item(2).ToString

        ' INFO only warns and then falls through to True. FEHLER returns False. SICHER returns the
        ' user's choice. Any other type is accepted. A non-empty title goes to Meldung; otherwise
        ' the raw message goes to ucMssgBox.
        Select Case IBanTyp
            Case "INFO"
                If IBanTitle <> "" Then Meldung(IBanTitle, vbExclamation) Else ucMssgBox(IBanMssg, vbExclamation)
            Case "FEHLER"
                'Warnung-Message
                If IBanTitle <> "" Then Meldung(IBanTitle, vbCritical) Else ucMssgBox(IBanMssg, vbCritical)
                IBanCheck = False
                Exit Function
            Case "SICHER"
                'Message ohne Warnung
                Dim pblnAnswer As Boolean = False
                ' The result is True only when the user answers Yes.
                If IBanTitle <> "" Then pblnAnswer = Meldung(IBanTitle, vbYesNo) = vbYes Else pblnAnswer = ucMssgBox(IBanMssg, vbYesNo) = vbYes
                Return pblnAnswer
            Case Else
        End Select

        'kein Fehler 
        IBanCheck = True
    End Function

    ''' <summary>
    ''' berechnet die IBAN aus Länderkennung, BLZ und Kontonummer
    ''' </summary>
    Private Function IBanCalculator(pstrBankID As String, pstrBLZ As String, pstrKontoNr As String) As String
        Dim pstrNationIso As String = ""

        Dim plngBankID As Long = 0
        Long.TryParse(pstrBankID, plngBankID)
        Dim pdrNation As DataTable = C_Data.Table("SELECT T_NATIONEN.KURZ_NATIO " &
                                             " from T_BLZ " &
                                             " INNER JOIN T_NATIONEN ON T_NATIONEN.ID= T_BLZ.ID_T_NATIONEN " &
                                             " WHERE T_BLZ.ID=" & plngBankID)
        If pdrNation.Rows.Count > 0 Then pstrNationIso = pdrNation.Rows(0)("KURZ_NATIO").ToString
        pdrNation = Nothing

        ' The current IBAN field is returned unchanged when the account or the bank code is empty
        ' or the account is not numeric. An unsupported or unknown country returns "" instead.
        Dim pstrIBAN As String = uctIBAN.Value
        Dim lngBLZLaenge As Integer
        Dim lngKtoNrLaenge As Integer

        If String.IsNullOrEmpty(pstrKontoNr) Then Return pstrIBAN
        If String.IsNullOrEmpty(pstrBLZ) Then Return pstrIBAN

        If Not IsNumeric(pstrKontoNr) Then Return pstrIBAN

        Select Case pstrNationIso
            Case "DE" : lngBLZLaenge = 8 : lngKtoNrLaenge = 10
            Case "AT" : lngBLZLaenge = 5 : lngKtoNrLaenge = 11
            Case "CH" : lngBLZLaenge = 5 : lngKtoNrLaenge = 12
            Case Else
                IBanCalculator = ""
                Exit Function
        End Select

        ' Both parts are left-padded with zeros to a fixed length, and Right keeps only the
        ' rightmost digits of longer input. For example, AT with account "12345" gives
        ' "00000012345".
        pstrKontoNr = Strings.Right(New String("0", lngKtoNrLaenge) & pstrKontoNr, lngKtoNrLaenge)
        pstrBLZ = Strings.Right(New String("0", lngBLZLaenge) & pstrBLZ, lngBLZLaenge)
        ' The check digits are computed over BBAN, country code and "00", following the ISO 13616
        ' mod-97 scheme.
        Dim pstrIBAN_BBAN As String = pstrBLZ & pstrKontoNr & pstrNationIso & "00"
        Dim pstrIBAN_BBAN_c As String = ""
        Dim sChar

        'Buchstaben in Nummern umwandeln
        For i As Integer = 0 To Len(pstrIBAN_BBAN) - 1
            sChar = pstrIBAN_BBAN.Chars(i)
            ' Uppercase A to Z (codes 65 to 90) become 10 to 35, so "DE" turns into "1314", and
            ' digits pass through unchanged.
            If Asc(sChar) > 64 And Asc(sChar) < 91 Then sChar = CStr(Asc(sChar) - 55)
            pstrIBAN_BBAN_c = pstrIBAN_BBAN_c & sChar
        Next

        'Modulo Berechnung
        Dim lngZiffer As Decimal = Convert.ToDecimal(pstrIBAN_BBAN_c)
        Dim intSatz As Integer = 97
        ' The remainder is taken as n minus 97 times round(n/97). Rounding up overshoots, so a
        ' negative result gets 97 added. For example, with 150, round(1.546) is 2, giving 150 -
        ' 194 = -44, corrected to 53.
        Dim lngReminder As Decimal = lngZiffer - intSatz * Math.Round(lngZiffer / intSatz, MidpointRounding.AwayFromZero)
        If lngReminder < 0 Then lngReminder = intSatz + lngReminder

        ' A remainder from 0 to 96 gives 98 down to 2. The value is implicitly converted to a
        ' string, so 8 becomes "8", which the next line pads to "08".
        Dim pstrPruefziffer As String = 98 - lngReminder
        pstrPruefziffer = Strings.Right("00" & pstrPruefziffer.ToString, 2) 'aufeine 2 stellige Zahl erweitern

        ' The IBAN is returned without spaces; IBANFormat adds the grouping for display.
        Return pstrNationIso & pstrPruefziffer & pstrBLZ & pstrKontoNr

    End Function

    Private Function ADR_BANK(pIdAdrBank As Integer) As Boolean
        ADR_BANK = False
        ' The result is True only if the user confirms and the stored procedure raises no
        ' exception. A failure shows the exception message and keeps False.
        Dim Reply As Integer = Meldung("SI-GL-01", vbYesNo) 'DS wirklich löschen?

        If Reply = vbYes Then
            Try
                C_Data.ExecuteSQL("wfp_ADR_BANK_DEL",
                          C_Data.ParBindInt32("ID", pIdAdrBank),
                          C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
                ADR_BANK = True
            Catch ex As Exception
                Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", vbCritical)
            End Try
        End If
    End Function

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        C_Adr.RunAdrInfo(IdAdr, AdrTab, gvBank)
    End Sub

    Private Function IdAdrText() As String
        Return CStr(IdAdr)
    End Function

    Private Sub IdAdrChanged(pIdAdr As Integer)
        ReloadData()
    End Sub

    Private Sub ReloadData()
        ' Buttons are re-enabled before the grid data is refreshed.
        EnableButtons(True)
        RefreshData(0)
    End Sub
End Class
