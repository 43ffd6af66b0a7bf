' Saves the header data edited on this wizard page in one of three modes, chosen by how many IDs
' alID holds and by bolStorno. With no IDs, the record ID_RechKopf is validated and written to
' RECH_KOPF and RECH_KOPF_FREE through C_Layout.ExecuteFormatSQL, and then the wizard step is
' reported complete. In storno mode nothing is written here. Instead the values become SQL
' assignment text held in _UpdStornoRECH_KOPF and _UpdStornoRECH_FREE, with SqlNumber normalising
' the numbers, and the parent form is closed. Otherwise the same two writes are repeated for every
' ID in alID. Every path that gets past validation ends with ExecuteCustomAddon("SAVE").
Imports System.Globalization
Imports LanviVo
Imports CalbeTra

Partial Public Class ucKopf_edit
    Inherits BaseWizzardPage

    ''' <summary>
    ''' Turns a user-typed number into invariant-culture text for SQL. A comma decimal separator
    ''' becomes a dot, so "2,5" gives "2.5" and " -3,25 " gives "-3.25". Thousands separators are
    ''' not allowed, and text that Decimal.Parse cannot read throws a FormatException.
    ''' </summary>
    Private Shared Function SqlNumber(value As String) As String
        ' Null or empty input is returned unchanged. The storno branch calls this through IIf,
        ' which evaluates both arms, so it also runs for empty fields and for locked fields, and
        ' it must not throw there.
        If String.IsNullOrEmpty(value) Then Return value
        Return Decimal.Parse(value.Replace(",", "."),
            NumberStyles.AllowLeadingWhite Or NumberStyles.AllowTrailingWhite Or NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint,
            CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

#Region "Click-Events"
    ''' <summary>
    ''' Handles the save button. The mode is chosen by alID.Count and bolStorno, and each mode
    ''' validates its input before it writes or builds anything.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' No IDs in alID means that only the single record ID_RechKopf is being edited.
        If alID.Count = 0 Then
            ' The required-field check must pass first. If it fails, the Else at the end of this
            ' branch leaves without saving.
            If C_Layout.RequiredCheckDX("", gcSize) Then
                ' A rate of zero is rejected. Here the rate is compared as a number without first
                ' testing for empty text, unlike the bulk branch further down.
                If ucnKurs.Value = 0 Then
                    C_MssgBox.Meldung("FE-GL-49{" & ucnKurs.ValueCaption & "}")
                    ucnKurs.Focus()
                    Exit Sub
                End If

                ' The day counts are range-checked only when the control has ValueLock set and
                ' holds text. For example, "0" or "1000" is rejected, while "30" passes.
                If ucnNettoTage.ValueLock AndAlso ucnNettoTage.Value <> "" Then
                    If ucnNettoTage.Value < 1 Or ucnNettoTage.Value > 999 Then
                        C_MssgBox.Meldung("FE-G1-50{" & ucnNettoTage.ValueCaption & "}{1}{999}")
                        ' Focus goes to the matching date control, not to the day-count control
                        ' that failed.
                        ucdDatumNetto.Focus()
                        Exit Sub
                    End If
                End If
                If ucnSkontoTage1.ValueLock AndAlso ucnSkontoTage1.Value <> "" Then
                    If ucnSkontoTage1.Value < 1 Or ucnSkontoTage1.Value > 999 Then
                        C_MssgBox.Meldung("FE-G1-50{" & ucnSkontoTage1.ValueCaption & "}{1}{999}")
                        ucdDatumSkonto1.Focus()
                        Exit Sub
                    End If
                End If
                If ucnSkontoTage2.ValueLock AndAlso ucnSkontoTage2.Value <> "" Then
                    If ucnSkontoTage2.Value < 1 Or ucnSkontoTage2.Value > 999 Then
                        C_MssgBox.Meldung("FE-G1-50{" & ucnSkontoTage2.ValueCaption & "}{1}{999}")
                        ucdDatumSkonto2.Focus()
                        Exit Sub
                    End If
                End If

                ' Writes the header row keyed by ID = ID_RechKopf, as column/value pairs. Most
                ' values are the controls themselves rather than extracted values. IST_NETTO
                ' becomes "1" only when uchNettoBrutto.ValueID is "1", and any other ID, including
                ' empty, gives "0". ID_T_NETTOTAGE is DBNull when the Tag is empty; otherwise "0"
                ' is prefixed before CInt, so a Tag of "14" gives "014" and then 14.
                C_Layout.ExecuteFormatSQL("RECH_KOPF", "ID", ID_RechKopf,
                New Object(,) {{"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"ID_T_LIEFERART", uchLieferart.ValueID},
                {"DATUM_ANDERUNG", "GETDATE()"}, {"IST_KALENDER_TAGE", btsiZahlugszielDatum.Checked},
                {"ID_T_RECHNUNGSART", uchRechnungsart}, {"DATUM_RECH", ucdDatumRech},
                {"IST_NETTO", If(uchNettoBrutto.ValueID <> "1", "0", "1")}, {"DATUM_LIEFER", ucdDatumLiefer},
                {"ID_T_NETTOTAGE", IIf(ucnNettoTage.Tag = "", DBNull.Value, CInt("0" & ucnNettoTage.Tag))},
                {"NETTOTAGE", ucnNettoTage}, {"SKONTOTAGE1", ucnSkontoTage1}, {"SKONTOTAGE2", ucnSkontoTage2},
                {"SKONTO1", ucnSkonto1}, {"SKONTO2", ucnSkonto2}, {"ID_T_KAT_PREISE", uchKatPreise}, {"ID_T_ZAHLART", uchZahlart},
                {"ID_T_WAEHRUNG", uchWahrung}, {"KURS", ucnKurs}, {"DATUM_LEISTBRING", ucdLeistBring},
                {"BEMERKUNG_INTERN", ucrBemerkungIntern}, {"BEMERKUNG_EXTERN", ucrBemerkungExtern},
                {"FREMB_BELEG_NR", uctFrembBelegNR}, {"VERWENDUNGSZWECK", uctVerwendungszweck},
                {"LANGUAGE", uchLanguage.Value}, {"ID_T_GESCHAEFTSFALL", uchGeschaeftsfall},
                {"ID_ADR_FISKALVERTRETUNG", uchFiskalvertretung}})

                'Freifelder
                C_Layout.ExecuteFormatSQL("RECH_KOPF_FREE", "ID_RECH_KOPF", ID_RechKopf,
                New Object(,) {{"FREIDATUM1", ucdFreiDatum1}, {"FREIDATUM2", ucdFreiDatum2}, {"FREIDATUM3", ucdFreiDatum3},
                {"FREIDATUM4", ucdFreiDatum4}, {"FREIDATUM5", ucdFreiDatum5}, {"FREITEXT1", uctFreiText1},
                {"FREITEXT2", uctFreiText2}, {"FREITEXT3", uctFreiText3}, {"FREITEXT4", uctFreiText4},
                {"FREITEXT5", uctFreiText5}, {"FREINUM1", ucnFreiNum1}, {"FREINUM2", ucnFreiNum2},
                {"FREINUM3", ucnFreiNum3}, {"FREINUM4", ucnFreiNum4}, {"FREINUM5", ucnFreiNum5},
                {"FREICHECK1", uccFreiCheck1}, {"FREICHECK2", uccFreiCheck2}, {"FREICHECK3", uccFreiCheck3},
                {"FREICHECK4", uccFreiCheck4}, {"FREICHECK5", uccFreiCheck5}, {"ID_T_RELTABLE1", uchRelTable1},
                {"ID_T_RELTABLE2", uchRelTable2}, {"ID_T_RELTABLE3", uchRelTable3}, {"ID_T_RELTABLE4", uchRelTable4},
                {"ID_T_RELTABLE5", uchRelTable5}})

                ' The changed flag and the button state are set only after both tables have been
                ' written.
                bolChange = True
                EnableButtons(True)

                ' Contract prices are applied only for a new record, and only after the header and
                ' free-field rows are written.
                If bolNew Then
                    C_Rech.SetVertragPreise(Parent, ID_RechKopf, True, False)
                End If
                ' The caption shows the number of the saved record.
                Caption = "Kopfdaten - RechNr: " & uctNummer.Value

                ' Reports the step as finished. Only the single-record branch does this.
                OnWizzardStepCompleted(Me, True)
            Else
                ' The required check failed, so the method leaves without saving and without
                ' running the SAVE addon.
                Exit Sub
            End If
        ElseIf bolStorno Then
            ' Storno mode applies the same required-field check but skips the rate and day-range
            ' checks.
            If C_Layout.RequiredCheckDX("", gcSize) Then

                ' Prefixing "0" lets an empty Tag convert to 0 instead of failing. A Tag of "30"
                ' becomes "030" and then 30.
                Dim intNtg As Integer = CInt("0" & ucnNettoTage.Tag)

                ' Builds SET-clause text instead of writing. Every assignment starts with a comma,
                ' so the text continues an existing assignment list. Empty values become NULL,
                ' numbers pass through SqlNumber, dates go through C_Format.TransDate_toSQL, and
                ' text is quoted with each single quote doubled, so "it's" becomes 'it''s'. Fields
                ' whose control has ValueLock set are left out entirely. For example, Skonto1
                ' "2,5" gives ",SKONTO1 = 2.5".
                _UpdStornoRECH_KOPF =
                ",DATUM_RECH = " & C_Format.TransDate_toSQL(ucdDatumRech.Value) &
                ",NETTOTAGE = " & IIf(ucnNettoTage.Value = "", "NULL", SqlNumber(ucnNettoTage.Value)) &
                ",ID_T_NETTOTAGE = " & IIf(intNtg = 0, "NULL", intNtg) &
                ",SKONTOTAGE1 = " & IIf(ucnSkontoTage1.Value = "", "NULL", SqlNumber(ucnSkontoTage1.Value)) &
                ",SKONTOTAGE2 = " & IIf(ucnSkontoTage2.Value = "", "NULL", SqlNumber(ucnSkontoTage2.Value)) &
                ",SKONTO1 = " & IIf(ucnSkonto1.Value = "", "NULL", SqlNumber(ucnSkonto1.Value)) &
                ",SKONTO2 = " & IIf(ucnSkonto2.Value = "", "NULL", SqlNumber(ucnSkonto2.Value)) &
                IIf(uchRechnungsart.ValueLock, "", ",ID_T_RECHNUNGSART = " & IIf(uchRechnungsart.ValueID = "", "NULL", SqlNumber(uchRechnungsart.ValueID))) &
                IIf(uchLieferart.ValueLock, "", ",ID_T_LIEFERART = " & IIf(uchLieferart.ValueID = "", "NULL", SqlNumber(uchLieferart.ValueID))) &
                IIf(ucdDatumLiefer.ValueLock, "", ",DATUM_LIEFER = " & IIf(ucdDatumLiefer.Value = "", "NULL", C_Format.TransDate_toSQL(ucdDatumLiefer.Value))) &
                IIf(ucdLeistBring.ValueLock, "", ",DATUM_LEISTBRING = " & IIf(ucdLeistBring.Value = "", "NULL", C_Format.TransDate_toSQL(ucdLeistBring.Value))) &
                IIf(uctFrembBelegNR.ValueLock, "", ",FREMB_BELEG_NR = " & IIf(uctFrembBelegNR.Value = "", "NULL", "'" & uctFrembBelegNR.Value.Replace("'", "''") & "'")) &
                IIf(uctVerwendungszweck.ValueLock, "", ",VERWENDUNGSZWECK = " & IIf(uctVerwendungszweck.Value = "", "NULL", "'" & uctVerwendungszweck.Value.Replace("'", "''") & "'")) &
                IIf(uchLanguage.ValueLock, "", ",LANGUAGE  = " & IIf(uchLanguage.Value = "", "NULL", "'" & uchLanguage.Value.Replace("'", "''") & "'")) &
                IIf(ucrBemerkungIntern.ValueLock, "", ",BEMERKUNG_INTERN = " & IIf(ucrBemerkungIntern.Value = "", "NULL", "'" & ucrBemerkungIntern.Value.Replace("'", "''") & "'")) &
                IIf(ucrBemerkungExtern.ValueLock, "", ",BEMERKUNG_EXTERN = " & IIf(ucrBemerkungExtern.Value = "", "NULL", "'" & ucrBemerkungExtern.Value.Replace("'", "''") & "'"))

                ' Free-field assignments follow the same rules as above. Checkboxes become 1 or 0,
                ' and locked fields are omitted, so this text can end up empty when every control
                ' is locked.
                _UpdStornoRECH_FREE =
                IIf(ucdFreiDatum1.ValueLock, "", ",FREIDATUM1 = " & IIf(ucdFreiDatum1.Value = "", "NULL", C_Format.TransDate_toSQL(ucdFreiDatum1.Value))) &
                IIf(ucdFreiDatum2.ValueLock, "", ",FREIDATUM2 = " & IIf(ucdFreiDatum2.Value = "", "NULL", C_Format.TransDate_toSQL(ucdFreiDatum2.Value))) &
                IIf(ucdFreiDatum3.ValueLock, "", ",FREIDATUM3 = " & IIf(ucdFreiDatum3.Value = "", "NULL", C_Format.TransDate_toSQL(ucdFreiDatum3.Value))) &
                IIf(ucdFreiDatum4.ValueLock, "", ",FREIDATUM4 = " & IIf(ucdFreiDatum4.Value = "", "NULL", C_Format.TransDate_toSQL(ucdFreiDatum4.Value))) &
                IIf(ucdFreiDatum5.ValueLock, "", ",FREIDATUM5 = " & IIf(ucdFreiDatum5.Value = "", "NULL", C_Format.TransDate_toSQL(ucdFreiDatum5.Value))) &
                IIf(uctFreiText1.ValueLock, "", ",FREITEXT1 = " & IIf(uctFreiText1.Value = "", "NULL", "'" & uctFreiText1.Value.Replace("'", "''") & "'")) &
                IIf(uctFreiText2.ValueLock, "", ",FREITEXT2 = " & IIf(uctFreiText2.Value = "", "NULL", "'" & uctFreiText2.Value.Replace("'", "''") & "'")) &
                IIf(uctFreiText3.ValueLock, "", ",FREITEXT3 = " & IIf(uctFreiText3.Value = "", "NULL", "'" & uctFreiText3.Value.Replace("'", "''") & "'")) &
                IIf(uctFreiText4.ValueLock, "", ",FREITEXT4 = " & IIf(uctFreiText4.Value = "", "NULL", "'" & uctFreiText4.Value.Replace("'", "''") & "'")) &
                IIf(uctFreiText5.ValueLock, "", ",FREITEXT5 = " & IIf(uctFreiText5.Value = "", "NULL", "'" & uctFreiText5.Value.Replace("'", "''") & "'")) &
                IIf(ucnFreiNum1.ValueLock, "", ",FREINUM1 = " & IIf(ucnFreiNum1.Value = "", "NULL", SqlNumber(ucnFreiNum1.Value))) &
                IIf(ucnFreiNum2.ValueLock, "", ",FREINUM2 = " & IIf(ucnFreiNum2.Value = "", "NULL", SqlNumber(ucnFreiNum2.Value))) &
                IIf(ucnFreiNum3.ValueLock, "", ",FREINUM3 = " & IIf(ucnFreiNum3.Value = "", "NULL", SqlNumber(ucnFreiNum3.Value))) &
                IIf(ucnFreiNum4.ValueLock, "", ",FREINUM4 = " & IIf(ucnFreiNum4.Value = "", "NULL", SqlNumber(ucnFreiNum4.Value))) &
                IIf(ucnFreiNum5.ValueLock, "", ",FREINUM5 = " & IIf(ucnFreiNum5.Value = "", "NULL", SqlNumber(ucnFreiNum5.Value))) &
                IIf(uccFreiCheck1.ValueLock, "", ",FREICHECK1 = " & IIf(uccFreiCheck1.ValueChecked, 1, 0)) &
                IIf(uccFreiCheck2.ValueLock, "", ",FREICHECK2 = " & IIf(uccFreiCheck2.ValueChecked, 1, 0)) &
                IIf(uccFreiCheck3.ValueLock, "", ",FREICHECK3 = " & IIf(uccFreiCheck3.ValueChecked, 1, 0)) &
                IIf(uccFreiCheck4.ValueLock, "", ",FREICHECK4 = " & IIf(uccFreiCheck4.ValueChecked, 1, 0)) &
                IIf(uccFreiCheck5.ValueLock, "", ",FREICHECK5 = " & IIf(uccFreiCheck5.ValueChecked, 1, 0)) &
                IIf(uchRelTable1.ValueLock, "", ",ID_T_RELTABLE1 = " & IIf(uchRelTable1.ValueID = "", "NULL", SqlNumber(uchRelTable1.ValueID))) &
                IIf(uchRelTable2.ValueLock, "", ",ID_T_RELTABLE2 = " & IIf(uchRelTable2.ValueID = "", "NULL", SqlNumber(uchRelTable2.ValueID))) &
                IIf(uchRelTable3.ValueLock, "", ",ID_T_RELTABLE3 = " & IIf(uchRelTable3.ValueID = "", "NULL", SqlNumber(uchRelTable3.ValueID))) &
                IIf(uchRelTable4.ValueLock, "", ",ID_T_RELTABLE4 = " & IIf(uchRelTable4.ValueID = "", "NULL", SqlNumber(uchRelTable4.ValueID))) &
                IIf(uchRelTable5.ValueLock, "", ",ID_T_RELTABLE5 = " & IIf(uchRelTable5.ValueID = "", "NULL", SqlNumber(uchRelTable5.ValueID)))


                ' Storno mode ends by setting both flags and closing the parent form. The SAVE
                ' addon below still runs after the Close call.
                bolChange = True
                bolWeiter = True
                EnableButtons(True)
                ParentForm.Close()
            Else
                ' Leaves without building the assignment text or running the addon.
                Exit Sub
            End If

        Else
            ' In the multi-record branch an empty rate is allowed, and only a filled-in zero is
            ' rejected.
            If ucnKurs.Value <> "" Then
                If ucnKurs.Value = 0 Then
                    C_MssgBox.Meldung("FE-GL-49{" & ucnKurs.ValueCaption & "}")
                    ucnKurs.Focus()
                    Exit Sub
                End If
            End If


            ' The required-field check applies only when exactly one ID is selected. With two or
            ' more IDs, empty required fields are accepted.
            If alID.Count = 1 Then
                If C_Layout.RequiredCheckDX("", gcSize) = False Then Exit Sub
            End If

            ' Uses the same "0"-prefix conversion as the storno branch, so an empty Tag gives 0.
            Dim intNtg As Integer = CInt("0" & ucnNettoTage.Tag)

            ' Each ID in alID receives the same values. A pair's column name is replaced by an
            ' empty string when its control is empty, so only filled-in controls name a column.
            ' IST_KALENDER_TAGE is named only when the switch is checked. ID_T_NETTOTAGE is always
            ' named and is DBNull when intNtg is 0. The day and Skonto columns are named when
            ' intNtg is not 0 or the field holds text. For example, with Tag "14", SKONTO1 is
            ' named even when it is empty.
            For i = 0 To alID.Count - 1
                C_Layout.ExecuteFormatSQL("RECH_KOPF", "ID", alID(i),
                New Object(,) {{"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"},
                {IIf(btsiZahlugszielDatum.Checked, "IST_KALENDER_TAGE", ""), btsiZahlugszielDatum.Checked},
                {IIf(uchLieferart.Value = "", "", "ID_T_LIEFERART"), uchLieferart.ValueID},
                {IIf(uchRechnungsart.Value = "", "", "ID_T_RECHNUNGSART"), uchRechnungsart},
                {IIf(ucdDatumRech.Value = "", "", "DATUM_RECH"), ucdDatumRech},
                {IIf(ucdDatumLiefer.Value = "", "", "DATUM_LIEFER"), ucdDatumLiefer},
                {"ID_T_NETTOTAGE", IIf(intNtg = 0, DBNull.Value, intNtg)},
                {IIf(intNtg = 0 AndAlso ucnNettoTage.Value = "", "", "NETTOTAGE"), ucnNettoTage},
                {IIf(intNtg = 0 AndAlso ucnSkontoTage1.Value = "", "", "SKONTOTAGE1"), ucnSkontoTage1},
                {IIf(intNtg = 0 AndAlso ucnSkontoTage2.Value = "", "", "SKONTOTAGE2"), ucnSkontoTage2},
                {IIf(intNtg = 0 AndAlso ucnSkonto1.Value = "", "", "SKONTO1"), ucnSkonto1},
                {IIf(intNtg = 0 AndAlso ucnSkonto2.Value = "", "", "SKONTO2"), ucnSkonto2},
                {IIf(uchKatPreise.Value = "", "", "ID_T_KAT_PREISE"), uchKatPreise},
                {IIf(uchZahlart.Value = "", "", "ID_T_ZAHLART"), uchZahlart},
                {IIf(uchWahrung.Value = "", "", "ID_T_WAEHRUNG"), uchWahrung},
                {IIf(uchFiskalvertretung.Value = "", "", "ID_ADR_FISKALVERTRETUNG"), uchFiskalvertretung},
                {IIf(ucnKurs.Value = "", "", "KURS"), ucnKurs},
                {IIf(ucdLeistBring.Value = "", "", "DATUM_LEISTBRING"), ucdLeistBring},
                {IIf(ucrBemerkungIntern.Value = "", "", "BEMERKUNG_INTERN"), ucrBemerkungIntern},
                {IIf(ucrBemerkungExtern.Value = "", "", "BEMERKUNG_EXTERN"), ucrBemerkungExtern},
                {IIf(uctFrembBelegNR.Value = "", "", "FREMB_BELEG_NR"), uctFrembBelegNR},
                {IIf(uctVerwendungszweck.Value = "", "", "VERWENDUNGSZWECK"), uctVerwendungszweck},
                {IIf(uchLanguage.Value = "", "", "LANGUAGE"), uchLanguage.Value},
                {IIf(uchGeschaeftsfall.ValueID = "", "", "ID_T_GESCHAEFTSFALL"), uchGeschaeftsfall}})

                ' Free fields are keyed by ID_RECH_KOPF and named only when filled in. A checkbox
                ' is named only when it is checked, so an unchecked box names no column.
                C_Layout.ExecuteFormatSQL("RECH_KOPF_FREE", "ID_RECH_KOPF", alID(i),
                New Object(,) {{IIf(ucdFreiDatum1.Value = "", "", "FREIDATUM1"), ucdFreiDatum1},
                {IIf(ucdFreiDatum2.Value = "", "", "FREIDATUM2"), ucdFreiDatum2},
                {IIf(ucdFreiDatum3.Value = "", "", "FREIDATUM3"), ucdFreiDatum3},
                {IIf(ucdFreiDatum4.Value = "", "", "FREIDATUM4"), ucdFreiDatum4},
                {IIf(ucdFreiDatum5.Value = "", "", "FREIDATUM5"), ucdFreiDatum5},
                {IIf(uctFreiText1.Value = "", "", "FREITEXT1"), uctFreiText1},
                {IIf(uctFreiText2.Value = "", "", "FREITEXT2"), uctFreiText2},
                {IIf(uctFreiText3.Value = "", "", "FREITEXT3"), uctFreiText3},
                {IIf(uctFreiText4.Value = "", "", "FREITEXT4"), uctFreiText4},
                {IIf(uctFreiText5.Value = "", "", "FREITEXT5"), uctFreiText5},
                {IIf(ucnFreiNum1.Value = "", "", "FREINUM1"), ucnFreiNum1},
                {IIf(ucnFreiNum2.Value = "", "", "FREINUM2"), ucnFreiNum2},
                {IIf(ucnFreiNum3.Value = "", "", "FREINUM3"), ucnFreiNum3},
                {IIf(ucnFreiNum4.Value = "", "", "FREINUM4"), ucnFreiNum4},
                {IIf(ucnFreiNum5.Value = "", "", "FREINUM5"), ucnFreiNum5},
                {IIf(uccFreiCheck1.ValueChecked, "FREICHECK1", ""), uccFreiCheck1},
                {IIf(uccFreiCheck2.ValueChecked, "FREICHECK2", ""), uccFreiCheck2},
                {IIf(uccFreiCheck3.ValueChecked, "FREICHECK3", ""), uccFreiCheck3},
                {IIf(uccFreiCheck4.ValueChecked, "FREICHECK4", ""), uccFreiCheck4},
                {IIf(uccFreiCheck5.ValueChecked, "FREICHECK5", ""), uccFreiCheck5},
                {IIf(uchRelTable1.Value = "", "", "ID_T_RELTABLE1"), uchRelTable1},
                {IIf(uchRelTable2.Value = "", "", "ID_T_RELTABLE2"), uchRelTable2},
                {IIf(uchRelTable3.Value = "", "", "ID_T_RELTABLE3"), uchRelTable3},
                {IIf(uchRelTable4.Value = "", "", "ID_T_RELTABLE4"), uchRelTable4},
                {IIf(uchRelTable5.Value = "", "", "ID_T_RELTABLE5"), uchRelTable5}})
            Next

            ' This branch sets the flags but neither closes the form nor reports a wizard step.
            bolChange = True
            bolWeiter = True
            EnableButtons(True)

        End If

        ' Runs after whichever branch completed, because every failed check leaves earlier through
        ' Exit Sub.
        ExecuteCustomAddon("SAVE")

    End Sub
#End Region

End Class
