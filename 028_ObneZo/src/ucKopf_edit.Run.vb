' Loads one invoice header, or several at once, into the header page's controls and switches the
' ribbon between view and edit mode. Run is the entry point: it stores the mode flags and ID, then
' calls RefreshEingabePlicht, ValueData and, where needed, RefreshData, and ends with
' EnableButtons. When alID holds IDs, the page works on all of those records together, and any
' field whose value differs between them is shown empty. The fields bolLoad, bolStorno, alID and
' ID_RechKopf are shared by all these methods, so the order of calls in Run matters.
Option Explicit On
Imports C_Layout = JalviVia.C_Layout

Imports DevExpress.XtraBars
Imports LanreTo
Imports CalneRio
Imports DorlaVex
Imports CalbeTra
Imports JalviVia
Imports MidetorLocCore

Partial Public Class ucKopf_edit
    Inherits ObneZo.BaseWizzardPage



    Public Sub Run(ByRef _ID_Kopf As Integer, ByVal _bolReadOnly As Boolean, ByVal _bolEdit As Boolean, ByVal _bolNew As Boolean, bolCopy As Boolean)

        ID_RechKopf = _ID_Kopf
        bolReadOnly = _bolReadOnly
        bolChange = False
        bolNew = _bolNew

        bolWeiter = False

        ' The record counts as locked when it has a lock date and no cancellation date;
        ' EnableButtons later uses this to block deleting documents.
        bolGesperrt = C_Data.Table(" SELECT ID FROM RECH_KOPF WHERE RECH_KOPF.ID = " & ID_RechKopf & " AND DATUM_GESPERRT IS NOT NULL AND DATUM_STORNO IS NULL").Rows.Count <> 0

        ' Form strings and the action menu are set up only once per page instance. The ribbon
        ' action is given a lambda rather than a value, so it reads ID_RechKopf at the moment it
        ' is invoked, even after a later Run changes the ID.
        If bolIsFirstLoad Then
            C_Loc.LoadFormStrings(Me, True)
            Dim FA As New C_FormAction(Me)
            FA.InitCustomActionMenu()
            FA.CustomRibbonAction("RECH_KOPF", Function() CStr(ID_RechKopf))
        End If

        bolLoad = False
        ' Mandatory-field rules are applied first, and only then is data loaded. bolLoad is reset
        ' beforehand so it is not left raised from an earlier load.
        RefreshEingabePlicht()

        ValueData()

        ' The special actions group and the button that clears payment terms appear only when
        ' several records are being handled together.
        rpgSpecialAktionen.Visible = alID.Count <> 0
        bbiZahlungsbedingungenLeeren.Visibility = CType(IIf(alID.Count <> 0, BarItemVisibility.Always, BarItemVisibility.Never), BarItemVisibility)

        ' Data is reloaded unless a single existing record is being switched into edit mode; in
        ' that case the values already in the controls are kept.
        If _bolEdit = False Or bolNew Or alID.Count <> 0 Then

            RefreshData()

            ' For a new record that is not a copy, the five related-table pickers get their
            ' defaults. Currency and fiscal representative are filled only if nothing is set yet,
            ' so values already loaded win.
            If bolNew AndAlso bolCopy = False Then
                uchRelTable1.ValueFillDefault()
                uchRelTable2.ValueFillDefault()
                uchRelTable3.ValueFillDefault()
                uchRelTable4.ValueFillDefault()
                uchRelTable5.ValueFillDefault()

                If uchWahrung.ValueID = "" Then
                    uchWahrung.ValueFillDefault()
                End If
                If uchFiskalvertretung.ValueID = "" Then
                    ' The fiscal representative comes from the contract linked to the invoice. The
                    ' left joins still return a row when there is no contract, but then with empty
                    ' values.
                    Dim DT_FIS_VERTRETUNG As Data.DataTable = C_Data.Table("SELECT VERTRAG_KOPF.ID_ADR_FISKALVERTRETUNG, T_NATIONEN.KURZ_NATIO T_NATIONEN_KURZ_NATIO, " _
                                                & " ADR_FISKALVERTRETUNG.UID ADR_FISKALVERTRETUNG_UID FROM RECH_KOPF LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = RECH_KOPF.ID_VERTRAG_KOPF" _
                                                & " LEFT JOIN ADR_FISKALVERTRETUNG ON ADR_FISKALVERTRETUNG.ID = VERTRAG_KOPF.ID_ADR_FISKALVERTRETUNG" _
                                                & " LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = ADR_FISKALVERTRETUNG.ID_T_NATIONEN WHERE RECH_KOPF.ID = 0" & ID_RechKopf)
                    If DT_FIS_VERTRETUNG.Rows.Count > 0 Then
                        With DT_FIS_VERTRETUNG.Rows(0)
                            uchFiskalvertretung.ValueID = .Item("ID_ADR_FISKALVERTRETUNG").ToString()
                            uchFiskalvertretung.Value = .Item("T_NATIONEN_KURZ_NATIO").ToString
                            uchFiskalvertretung.ValueLong = .Item("ADR_FISKALVERTRETUNG_UID").ToString
                        End With
                    End If

                End If
            End If
        End If

        ' The argument is True in view mode and False in edit mode.
        EnableButtons(Not _bolEdit)
        If bolIsFirstLoad Then
            ' The "OPEN" custom addon runs only on the first load, and never for a new record.
            If Not bolNew Then
                ExecuteCustomAddon("OPEN")
            End If
        End If
        bolIsFirstLoad = False

    End Sub

    Private Sub RefreshEingabePlicht()
        '------------------
        ' Eingabepflicht
        '------------------
        Dim strTypAdr As String = ""
        ' With no multi-selection the filter is the single ID; otherwise the IDs are joined, e.g.
        ' alID {5, 7} gives "IN (5,7)". Only the first returned row's address type is used.
        Dim dy As DataTable = C_Data.Table("SELECT TKA.TYP FROM RECH_KOPF LEFT JOIN T_KAT_ADRESS TKA ON TKA.ID = RECH_KOPF.ID_T_KAT_ADRESS WHERE RECH_KOPF.ID IN (" & IIf(alID.Count = 0, ID_RechKopf, Join(alID.ToArray(), ",")) & ")")
        If dy.Rows.Count > 0 Then strTypAdr = dy.Rows(0).Item("TYP").ToString
        dy = Nothing
        ' The rule key is "RECHFA_" plus the address type. For a cancellation document the rules
        ' come from the cancellation tab instead of the header tab.
        If bolStorno Then
            C_Controls.RefreshEingabePlicht(Me.Controls, "RECHFA_" & strTypAdr, "xtpKopfStornoBeleg")
        Else
            C_Controls.RefreshEingabePlicht(Me.Controls, "RECHFA_" & strTypAdr, "xtpKopfdaten")
        End If
        Locked_Skonto()
        ' During cancellation, payment type, currency and exchange rate are locked.
        uchZahlart.ValueLock = bolStorno
        uchWahrung.ValueLock = bolStorno
        ucnKurs.ValueLock = bolStorno

    End Sub

    Private Sub RefreshData()

        Dim SQLDaten As DataRow

#Region "Datenherkunft festlegen"
        ' Datenherkunft festlegen
        If alID.Count = 0 Then

            ' If the single record is not found, the method returns early; the controls keep their
            ' old values and RefreshRechDoc is not called.
            Dim dy As Data.DataTable = C_Data.Table("midetor_RECH_KOPF_SEL", {C_Data.ParBindInt32("ID_RECH_KOPF", ID_RechKopf)})

            If dy.Rows.Count = 0 Then
                Exit Sub
            Else
                SQLDaten = dy.Rows(0)
            End If

        Else
            ' In multi-record mode every ID in alID must return a row, because Rows(0) is read
            ' without a check.
            SQLDaten = C_Data.Table("midetor_RECH_KOPF_SEL", {C_Data.ParBindInt32("ID_RECH_KOPF", alID(0))}).Rows(0)

            For i As Integer = 1 To alID.Count - 1

                Dim dy As DataRow = C_Data.Table("midetor_RECH_KOPF_SEL", {C_Data.ParBindInt32("ID_RECH_KOPF", alID(i))}).Rows(0)

                For j As Integer = 0 To dy.Table.Columns.Count - 1
                    ' Any column that differs between records is nulled in the first row. For
                    ' example, NUMMER "R1" and "R2" become DBNull, so the number field shows
                    ' empty.
                    If dy(j).ToString <> SQLDaten(j).ToString Then SQLDaten(j) = DBNull.Value
                Next j

            Next i
        End If

#End Region

        ' bolLoad is True only while the three toggle items are set from the row.
        bolLoad = True

        IST_ABSCHLAGSZAHLUNG = IIf(IsDBNull(SQLDaten("IST_ABSCHLAGSZAHLUNG")), False, SQLDaten("IST_ABSCHLAGSZAHLUNG"))

        ' Both skonto toggles show the negation of their column, so a stored False shows as
        ' checked; null shows as unchecked.
        btsiSkontoHolz.Checked = If(IsDBNull(SQLDaten("SKONTO_HOLZ")), False, Not SQLDaten("SKONTO_HOLZ"))
        btsiSkontoWaren.Checked = If(IsDBNull(SQLDaten("SKONTO_WAREN")), False, Not SQLDaten("SKONTO_WAREN"))
        btsiZahlugszielDatum.Checked = If(IsDBNull(SQLDaten("IST_KALENDER_TAGE")), False, SQLDaten("IST_KALENDER_TAGE"))

        bolLoad = False

        uctNummer.Value = SQLDaten("NUMMER").ToString
        uchRechnungsart.ValueID = SQLDaten("ID").ToString
        uchRechnungsart.Value = SQLDaten("RECHNUNGSART_NUMMER").ToString
        uchRechnungsart.ValueLong = SQLDaten("LANG").ToString

        ' A cancellation document always gets today's date as its invoice date, not the stored
        ' one.
        If bolStorno Then
            ucdDatumRech.Value = Today.Date
        Else
            ucdDatumRech.Value = SQLDaten("DATUM_RECH")
        End If

        ucdDatumNetto.Value = SQLDaten("DATUM_NETTO")
        ucdDatumLiefer.Value = SQLDaten("DATUM_LIEFER")
        ucdDatumSkonto1.Value = SQLDaten("DATUM_SKONTO1")
        ucdDatumSkonto2.Value = SQLDaten("DATUM_SKONTO2")
        ucdLeistBring.Value = SQLDaten("DATUM_LEISTBRING")

        ucnNettoTage.Value = SQLDaten("NETTOTAGE").ToString
        ucnNettoTage.Tag = SQLDaten("ID_T_NETTOTAGE").ToString
        ucnNettoTageLong.Text = SQLDaten("NETTOTAGE_LANG").ToString
        ucnSkontoTage1.Value = SQLDaten("SKONTOTAGE1").ToString
        ucnSkontoTage2.Value = SQLDaten("SKONTOTAGE2").ToString
        ucnSkonto1.Value = SQLDaten("SKONTO1").ToString
        ucnSkonto2.Value = SQLDaten("SKONTO2").ToString

        ucnNettoPreise.Value = SQLDaten("NETTOPREIS_ABSCHLAG").ToString

        ucrBemerkungExtern.Value = SQLDaten("BEMERKUNG_EXTERN").ToString
        ucrBemerkungIntern.Value = SQLDaten("BEMERKUNG_INTERN").ToString
        ucrBemerkungStorno.Value = SQLDaten("BEMERKUNG_STORNO").ToString

        uchFiskalvertretung.ValueID = SQLDaten("ID_ADR_FISKALVERTRETUNG").ToString
        uchFiskalvertretung.Value = SQLDaten("T_NATIONEN_FIS_KURZ_NATIO").ToString
        uchFiskalvertretung.ValueLong = SQLDaten("ADR_FISKALVERTRETUNG_UID").ToString

        ' An empty or null cancellation date becomes Nothing; otherwise the stored value is kept.
        If SQLDaten("DATUM_STORNO").ToString = "" Then
            DatumStorno = Nothing
        Else
            DatumStorno = SQLDaten("DATUM_STORNO")
        End If

        RefreshCaption()

        uctFrembBelegNR.Value = SQLDaten("FREMB_BELEG_NR").ToString
        uctVerwendungszweck.Value = SQLDaten("VERWENDUNGSZWECK").ToString

        ' The language is looked up by its stored key; if no entry matches, all three picker
        ' fields are cleared.
        Dim demo As MyList = C_Uni.getLanguagebyKey(SQLDaten("LANGUAGE").ToString)
        If Not demo Is Nothing Then
            uchLanguage.ValueID = CStr(demo.ID)
            uchLanguage.Value = demo.Name
            uchLanguage.ValueLong = demo.Tag
        Else
            uchLanguage.ValueID = ""
            uchLanguage.Value = ""
            uchLanguage.ValueLong = ""
        End If

        ucdFreiDatum1.Value = SQLDaten("FREIDATUM1")
        ucdFreiDatum2.Value = SQLDaten("FREIDATUM2")
        ucdFreiDatum3.Value = SQLDaten("FREIDATUM3")
        ucdFreiDatum4.Value = SQLDaten("FREIDATUM4")
        ucdFreiDatum5.Value = SQLDaten("FREIDATUM5")

        uctFreiText1.Value = SQLDaten("FREITEXT1").ToString
        uctFreiText2.Value = SQLDaten("FREITEXT2").ToString
        uctFreiText3.Value = SQLDaten("FREITEXT3").ToString
        uctFreiText4.Value = SQLDaten("FREITEXT4").ToString
        uctFreiText5.Value = SQLDaten("FREITEXT5").ToString

        ucnFreiNum1.Value = SQLDaten("FREINUM1").ToString
        ucnFreiNum2.Value = SQLDaten("FREINUM2").ToString
        ucnFreiNum3.Value = SQLDaten("FREINUM3").ToString
        ucnFreiNum4.Value = SQLDaten("FREINUM4").ToString
        ucnFreiNum5.Value = SQLDaten("FREINUM5").ToString

        uchRelTable1.ValueID = SQLDaten("T_RELTABLE1_ID").ToString
        uchRelTable1.Value = SQLDaten("T_RELTABLE1_KURZ").ToString
        uchRelTable1.ValueLong = SQLDaten("T_RELTABLE1_LANG").ToString

        uchRelTable2.ValueID = SQLDaten("T_RELTABLE2_ID").ToString
        uchRelTable2.Value = SQLDaten("T_RELTABLE2_KURZ").ToString
        uchRelTable2.ValueLong = SQLDaten("T_RELTABLE2_LANG").ToString

        uchRelTable3.ValueID = SQLDaten("T_RELTABLE3_ID").ToString
        uchRelTable3.Value = SQLDaten("T_RELTABLE3_KURZ").ToString
        uchRelTable3.ValueLong = SQLDaten("T_RELTABLE3_LANG").ToString

        uchRelTable4.ValueID = SQLDaten("T_RELTABLE4_ID").ToString
        uchRelTable4.Value = SQLDaten("T_RELTABLE4_KURZ").ToString
        uchRelTable4.ValueLong = SQLDaten("T_RELTABLE4_LANG").ToString

        uchRelTable5.ValueID = SQLDaten("T_RELTABLE5_ID").ToString
        uchRelTable5.Value = SQLDaten("T_RELTABLE5_KURZ").ToString
        uchRelTable5.ValueLong = SQLDaten("T_RELTABLE5_LANG").ToString

        ' A null flag counts as unchecked; AndAlso stops the Boolean conversion from ever seeing
        ' DBNull.
        uccFreiCheck1.ValueChecked = Not IsDBNull(SQLDaten("FREICHECK1")) AndAlso SQLDaten("FREICHECK1")
        uccFreiCheck2.ValueChecked = Not IsDBNull(SQLDaten("FREICHECK2")) AndAlso SQLDaten("FREICHECK2")
        uccFreiCheck3.ValueChecked = Not IsDBNull(SQLDaten("FREICHECK3")) AndAlso SQLDaten("FREICHECK3")
        uccFreiCheck4.ValueChecked = Not IsDBNull(SQLDaten("FREICHECK4")) AndAlso SQLDaten("FREICHECK4")
        uccFreiCheck5.ValueChecked = Not IsDBNull(SQLDaten("FREICHECK5")) AndAlso SQLDaten("FREICHECK5")

        uchACL.ValueID = SQLDaten("ID_ACL").ToString
        uchACL.Value = SQLDaten("ACL_KURZ").ToString
        uchACL.ValueLong = SQLDaten("ACL_LANG").ToString

        uchLieferart.ValueID = SQLDaten("ID_T_LIEFERART").ToString
        uchLieferart.Value = SQLDaten("LIEFERART_KURZ").ToString
        uchLieferart.ValueLong = SQLDaten("LIEFERART_LANG").ToString

        uchZahlart.ValueID = SQLDaten("ID_T_ZAHLART").ToString
        uchZahlart.Value = SQLDaten("T_ZAHLART_KURZ").ToString
        uchZahlart.ValueLong = SQLDaten("T_ZAHLART_LANG").ToString

        uchWahrung.ValueID = SQLDaten("ID_T_WAEHRUNG").ToString
        uchWahrung.Value = SQLDaten("T_WAEHRUNG_KURZ").ToString
        uchWahrung.ValueLong = SQLDaten("T_WAEHRUNG_LANG").ToString

        ucnKurs.Value = SQLDaten("KURS").ToString

        ' Null or True maps to ID "1" (net) and False to "2" (gross). The short value is the first
        ' character of string 823 or 824, the long value the full string, and IstNetto is True
        ' only for "1".
        uchNettoBrutto.ValueID = CStr(If(IsDBNull(SQLDaten("IST_NETTO")), 1, If(SQLDaten("IST_NETTO") = True, 1, 2)))
        uchNettoBrutto.Value = If(CDbl(uchNettoBrutto.ValueID) = 1, Strings.Left(CStr(ColString.Item("823")), 1), Strings.Left(CStr(ColString.Item("824")), 1))
        uchNettoBrutto.ValueLong = CStr(If(CDbl(uchNettoBrutto.ValueID) = 1, ColString.Item("823"), ColString.Item("824")))
        IstNetto = CDbl(uchNettoBrutto.ValueID) = 1

        uchGeschaeftsfall.ValueID = SQLDaten("ID_T_GESCHAEFTSFALL").ToString
        uchGeschaeftsfall.Value = SQLDaten("T_GESCHAEFTSFALL_KURZ").ToString
        uchGeschaeftsfall.ValueLong = SQLDaten("T_GESCHAEFTSFALL_LANG").ToString

        uchKatPreise.ValueID = SQLDaten("ID_T_KAT_PREISE").ToString
        uchKatPreise.Value = SQLDaten("T_KAT_PREISE_KURZ").ToString
        uchKatPreise.ValueLong = SQLDaten("T_KAT_PREISE_LANG").ToString
        ' Skonto locking is applied again because the payment-term fields have just been
        ' overwritten.
        Locked_Skonto()
        RefreshRechDoc(0)
    End Sub

    Private Sub EnableButtons(ByVal Value As Boolean)

        ' The size group box receives the inverse of Value, so it is enabled only in edit mode.
        C_Layout.EnabledGroupBoxDX(Not Value, gcSize)

        ' Editing can start only in view mode and only when the page is not read-only; the button
        ' for clearing payment terms follows this same state.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value

        btsiSkontoHolz.Enabled = Not bolReadOnly
        btsiSkontoWaren.Enabled = Not bolReadOnly
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        ' The payment-date toggle can be used only while saving is possible, i.e. in edit mode.
        btsiZahlugszielDatum.Enabled = bbiSpeichern.Enabled


        bbiZahlungsbedingungenLeeren.Enabled = bbiBearbeiten.Enabled

        bbiInfo.Enabled = Value
        bbiClose.Enabled = Value
        bbiWeiter.Enabled = True

        ' The documents group is shown only on the documents tab and only for a record that
        ' already has an ID.
        rpgDokumenten.Visible = xtcKopf.SelectedTabPage.Name = xtpKopfDoc.Name And ID_RechKopf <> 0

        bbiDocNeu.Enabled = Value
        bbiDocOpen.Enabled = Value
        ' Documents of a locked record cannot be deleted.
        bbiDocLoschen.Enabled = Not bolGesperrt And Value

        ' New records show Weiter instead of Close.
        bbiWeiter.Visibility = CType(IIf(bolNew, BarItemVisibility.Always, BarItemVisibility.Never), BarItemVisibility)
        bbiClose.Visibility = CType(IIf(bolNew, BarItemVisibility.Never, BarItemVisibility.Always), BarItemVisibility)
        ' Net/gross stays editable only for a new record that is unchanged and is not a down
        ' payment; price category and business case follow the same rule, without the down-payment
        ' condition.
        uchNettoBrutto.ValueLock = Not bolNew OrElse bolChange OrElse IST_ABSCHLAGSZAHLUNG



        rpgClose.Visible = Not isWizard
        rpgSkonto.Visible = Not bolStorno
        rpgZahlungsziel.Visible = Not bolStorno


        ' The page's edit state mirrors whether Save is enabled.
        Me.InEditMode = bbiSpeichern.Enabled

        uchKatPreise.ValueLock = Not bolNew OrElse bolChange
        uchGeschaeftsfall.ValueLock = Not bolNew OrElse bolChange


        ' In view mode, focus moves to the main group; for a new record, focus then moves on to
        ' the invoice type.
        If Value Then gcMain.Focus()
        If bolNew Then uchRechnungsart.Focus()


    End Sub


End Class
