' Drives the line-item detail panel of this form: it copies the focused grid row into the editor
' controls, derives unit and line prices from the VAT rate and quantity, and prepares the controls
' for a new or edited line. The form-level strTable names the header table (RECH_KOPF,
' ANGEBOT_KOPF, VERTRAG_KOPF or AUFTRAG_KOPF_WAREN) and decides which columns and defaults apply,
' while IdKopf identifies that header row. btsiEdit being checked stops grid navigation from
' overwriting controls that are being edited. bbiNeu.Tag records whether the current entry was
' started as new or as an edit. Row values must be loaded into the controls before CalcPreis runs,
' because it reads the VAT code, unit and quantity from them.
Imports DevExpress.XtraGrid.Views.Base
Imports DorlaVex
Partial Public Class F_Rech_Waren
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Fills in whichever unit price is missing from the other using the VAT rate, then computes
    ''' one line total depending on which unit-price editor is locked and clears the other total.
    ''' Example: unit net 10 and VAT 19 give gross unit 10 × 119 / 100 = 11.9.
    ''' </summary>
    Private Sub CalcPreis()
        Dim decMWst As Decimal
        ' Stays 0 when both unit prices are empty, so no VAT lookup runs in that case.
        decMWst = 0
        If ucnEinhpreisNetto.Value <> "" Or ucnEinhpreisBrutto.Value <> "" Then
            ' Prefixing "0" to the VAT id turns an empty selection into id 0; the LEFT JOIN then
            ' finds no T_MWST row and ISNULL returns 0, so the query always yields exactly one
            ' row. An id of 7 becomes 07, which SQL reads as 7.
            decMWst = C_Data.Table("SELECT ISNULL(T_MWST.PROZENT,0) AS PROZENT FROM " &
                                   "(SELECT 0" & uchMwst.ValueID & " AS ID) KOPF " &
                                   "LEFT JOIN T_MWST ON T_MWST.ID = KOPF.ID").Rows(0).Item("PROZENT")
            ' If both unit prices are filled, gross wins and net is recalculated from it. Callers
            ' clear the unwanted field first to choose the direction.
            If ucnEinhpreisBrutto.Value = "" Then
                ' Example: net 20 with VAT 7 gives 20 × 1.07 = 21.4 gross.
                ucnEinhpreisBrutto.Value = ucnEinhpreisNetto.Value * ((decMWst + 100) / 100)
            Else
                ' Example: gross 119 with VAT 19 gives 119 / 1.19 = 100 net.
                ucnEinhpreisNetto.Value = ucnEinhpreisBrutto.Value / ((decMWst + 100) / 100)
            End If
        End If

        ' A locked net unit price means gross is the working price, so only the gross line total
        ' is kept and the net total is cleared.
        If ucnEinhpreisNetto.ValueLock Then
            ucnNettoPreis.Value = ""
            If ucnEinhpreisBrutto.Value <> "" AndAlso ucnMenge.Value <> "" Then
                ' Units flagged PROZENT = 1 in T_ME scale the total by 0.01. For example, gross
                ' unit 50 and quantity 3 give 150, or 1.5 for a percent unit. AndAlso keeps the
                ' lookup from running with an empty unit id, which would leave a dangling "ID = "
                ' in the SQL.
                ucnBruttoPreis.Value = (ucnEinhpreisBrutto.Value * ucnMenge.Value) * IIf(uchEinheit.ValueID <> "" AndAlso C_Data.Table("SELECT ID FROM T_ME WHERE PROZENT =1 AND ID = " & uchEinheit.ValueID).Rows.Count <> 0, 0.01, 1)
            Else
                ucnBruttoPreis.Value = ""
            End If
        End If
        ' Mirror case: a locked gross unit price makes net the working price, so the net line
        ' total is computed and the gross total is emptied. If both editors are locked, this block
        ' runs last and its result stands.
        If ucnEinhpreisBrutto.ValueLock Then
            If ucnEinhpreisNetto.Value <> "" AndAlso ucnMenge.Value <> "" Then
                ' Uses the same percent-unit rule as the gross branch. For example, net 12.5 and
                ' quantity 4 give 50.
                ucnNettoPreis.Value = (ucnEinhpreisNetto.Value * ucnMenge.Value) * IIf(uchEinheit.ValueID <> "" AndAlso C_Data.Table("SELECT ID FROM T_ME WHERE PROZENT =1 AND ID = " & uchEinheit.ValueID).Rows.Count <> 0, 0.01, 1)
            Else
                ucnNettoPreis.Value = ""
            End If
            ucnBruttoPreis.Value = ""
        End If
    End Sub

    Private Sub gvRechWaren_ColumnPositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvRechWaren.ColumnPositionChanged
        ' Pins the ORDNUNG column to the first visible position whenever the user drags columns
        ' around. The check avoids reassigning an index that is already 0.
        If gvRechWaren.Columns("ORDNUNG").VisibleIndex <> 0 Then gvRechWaren.Columns("ORDNUNG").VisibleIndex = 0
    End Sub

    ''' <summary>
    ''' Syncs form state with the newly focused grid row. It sets the delivery-note link used for
    ''' invoices and, unless editing is active, reloads or clears every detail control and
    ''' recalculates prices.
    ''' </summary>
    Private Sub gvRechWaren_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvRechWaren.FocusedRowChanged
        ' Reset first so non-invoice tables and invalid row handles leave no stale link from the
        ' previously focused row.
        IdLogistikWaren = 0
        Dim dr As DataRow

        ' The row is only read after the handle check below, because negative handles (no row or
        ' special rows) have no usable data row.
        dr = gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)
        If gvRechWaren.FocusedRowHandle >= 0 Then
            If strTable = "RECH_KOPF" Then
                ' The "0" prefix makes a DBNull or empty column parse as 0 instead of failing
                ' CInt. For example, "0" & "17" becomes 17.
                IdLogistikWaren = CInt("0" & dr("ID_LIEFERSCHEIN_WAREN").ToString)
            End If
        End If

        dr = Nothing

        ' While btsiEdit is checked, the user is editing the controls, so a focus change must not
        ' overwrite their input.
        If btsiEdit.Checked = False Then
            Dim drGrid As DataRow
            drGrid = gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)

            ' A negative handle means no real data row is focused, so every editor is blanked and
            ' lock state reset with type 0.
            If gvRechWaren.FocusedRowHandle < 0 Then
                ucnNummer.Value = ""
                uctKurz.Value = ""
                uctLang.Value = ""
                uctBezeichnung.Value = ""
                ucrBemerkung.Value = ""
                ucrBeschreibung.Value = ""
                uchGruppe.Value = ""
                uchEinheit.Value = ""
                ucnEinhpreisNetto.Value = ""
                ucnEinhpreisBrutto.Value = ""
                ' Size 10 with 3 decimals matches the 7 + decimals rule used when a row is loaded.
                ucnMenge.ValueSize = 10
                ucnMenge.ValueDecimal = 3
                ucnMenge.Value = ""
                uchKatPreise.Value = ""
                ucnNettoPreis.Value = ""
                ucnBruttoPreis.Value = ""
                uchMwst.Value = ""
                ucnRabatt.Value = ""
                ucdFreiDatum1.Value = ""
                ucdFreiDatum2.Value = ""
                ucdLeistBring.Value = ""
                sbWarenkatalog.Tag = ""
                uchQuasator.ValueID = ""
                uchQuasator.Value = ""
                uchQuasator.ValueLong = ""
                uchGemarkung.ValueID = ""
                uchGemarkung.Value = ""
                uchGemarkung.ValueLong = ""
                uchLieferant.Value = ""
                uchKunde.Value = ""
                uchKonto.Value = ""
                uchAuftrag_Kopf.Value = ""
                uchProjekt.Value = ""
                uchBetriebsNr.Value = ""
                uchKostenTraeger.Value = ""
                uchTaetigKeit.Value = ""
                uchKostenArt.Value = ""
                uchErlosArt.Value = ""
                uctFreitext1.Value = ""
                uctFreitext2.Value = ""
                uctFreitext3.Value = ""
                uctFreitext4.Value = ""
                uctFreitext5.Value = ""
                ucnFreinummer1.Value = ""
                ucnFreinummer2.Value = ""
                ucGewicht_Brutto.Value = ""
                ucGewicht_Tara.Value = ""
                ucGewicht_Netto.Value = ""
                ucdFreiDatum1.Value = ""
                ucdFreiDatum2.Value = ""
                uccFreiBit1.ValueChecked = False
                uccFreiBit2.ValueChecked = False
                uccFreiBit3.ValueChecked = False
                uccFreiBit4.ValueChecked = False
                uchRelTable1.Value = ""
                uchRelTable2.Value = ""
                uchRelTable3.Value = ""
                SetLockControls(0)
            Else
                ucnNummer.Value = drGrid.Item("NUMMER").ToString
                uctKurz.Value = drGrid.Item("KURZ").ToString
                uctLang.Value = drGrid.Item("LANG").ToString
                uctBezeichnung.Value = drGrid.Item("BEZEICHNUNG").ToString
                ucrBemerkung.Value = drGrid.Item("BEMERKUNG").ToString
                ' Only these header tables carry a BESCHREIBUNG column in the grid source. Reading
                ' it for others would fail on the missing column.
                Select Case strTable
                    Case "VERTRAG_KOPF", "RECH_KOPF", "ANGEBOT_KOPF"
                        ucrBeschreibung.Value = drGrid.Item("BESCHREIBUNG").ToString
                End Select
                sbWarenkatalog.Tag = drGrid.Item("ID_WARENKATALOG_NUR_INFO").ToString
                uchGruppe.Value = drGrid.Item("T_WAREN_GR_NUMMER").ToString
                uchGruppe.ValueID = drGrid.Item("ID_T_WAREN_GR").ToString
                uchGruppe.ValueLong = drGrid.Item("T_WAREN_GR_LANG").ToString
                uchEinheit.Value = drGrid.Item("T_ME_KURZ").ToString
                uchEinheit.ValueLong = drGrid.Item("T_ME_LANG").ToString
                uchEinheit.ValueID = drGrid.Item("ID_T_ME").ToString
                ' PREIS_EINH is stored as net or gross depending on the radio group. The other
                ' field is cleared so CalcPreis derives it in the right direction, because it
                ' recomputes net whenever gross is non-empty.
                If rgNettoBrutto.SelectedIndex = 0 Then
                    ucnEinhpreisNetto.Value = drGrid.Item("PREIS_EINH").ToString
                    ucnEinhpreisBrutto.Value = ""
                Else
                    ucnEinhpreisBrutto.Value = drGrid.Item("PREIS_EINH").ToString
                    ucnEinhpreisNetto.Value = ""
                End If
                ' Quantity decimals come from KOMMASTELLEN and default to 3 when empty. The total
                ' size is 7 digits plus the decimals, so 2 decimals give size 9.
                ucnMenge.ValueDecimal = IIf(drGrid.Item("KOMMASTELLEN").ToString = "", 3, drGrid.Item("KOMMASTELLEN").ToString)
                ucnMenge.ValueSize = 7 + ucnMenge.ValueDecimal
                ' Set after the size and decimals so the value is formatted with this row's
                ' precision.
                ucnMenge.Value = drGrid.Item("MENGE").ToString
                uchKatPreise.ValueID = drGrid.Item("ID_T_KAT_PREISE").ToString
                uchKatPreise.Value = drGrid.Item("T_KAT_PREISE_KURZ").ToString
                uchKatPreise.ValueLong = drGrid.Item("T_KAT_PREISE_LANG").ToString
                uchMwst.Value = drGrid.Item("T_MWST_KURZ").ToString
                uchMwst.ValueLong = drGrid.Item("T_MWST_LANG").ToString
                uchMwst.ValueID = drGrid.Item("ID_T_MWST").ToString
                ucnRabatt.Value = drGrid.Item("RABATT").ToString
                ' Assigned without ToString, so a DBNull date reaches the date control as is. The
                ' same applies to FREIDATUM1/2 below.
                ucdLeistBring.Value = drGrid.Item("DATUM_LEISTBRING")
                uchQuasator.ValueID = drGrid.Item("ID_T_QUASATOR").ToString
                uchQuasator.Value = drGrid.Item("WO_KURZ").ToString
                uchQuasator.ValueLong = drGrid.Item("WO_LANG").ToString
                uchGemarkung.ValueID = drGrid.Item("ID_T_GEMARKUNG").ToString
                uchGemarkung.Value = drGrid.Item("GEMARKUNG_KURZ").ToString
                uchGemarkung.ValueLong = drGrid.Item("GEMARKUNG_LANG").ToString
                uchLieferant.ValueID = drGrid.Item("ID_ADR_LIEF").ToString
                uchLieferant.Value = drGrid.Item("ADRLIEFNUMMER").ToString
                uchLieferant.ValueLong = drGrid.Item("ADRLIEFKURZ").ToString
                uchKunde.ValueID = drGrid.Item("ID_ADR_KU").ToString
                uchKunde.Value = drGrid.Item("KUNDENUMMER").ToString
                uchKunde.ValueLong = drGrid.Item("KUNDEKURZ").ToString
                ' Account and the three related-table pickers exist only for invoices; other
                ' tables keep whatever these controls held.
                If strTable = "RECH_KOPF" Then
                    uchKonto.Value = drGrid.Item("T_KONTONR").ToString
                    uchKonto.ValueLong = drGrid.Item("T_KONTOLANG").ToString
                    uchKonto.ValueID = drGrid.Item("ID_T_KONTO").ToString
                    uchRelTable1.ValueID = drGrid.Item("T_RELTABLE1_ID").ToString
                    uchRelTable1.Value = drGrid.Item("T_RELTABLE1_KURZ").ToString
                    uchRelTable1.ValueLong = drGrid.Item("T_RELTABLE1_LANG").ToString
                    uchRelTable2.ValueID = drGrid.Item("T_RELTABLE2_ID").ToString
                    uchRelTable2.Value = drGrid.Item("T_RELTABLE2_KURZ").ToString
                    uchRelTable2.ValueLong = drGrid.Item("T_RELTABLE2_LANG").ToString
                    uchRelTable3.ValueID = drGrid.Item("T_RELTABLE3_ID").ToString
                    uchRelTable3.Value = drGrid.Item("T_RELTABLE3_KURZ").ToString
                    uchRelTable3.ValueLong = drGrid.Item("T_RELTABLE3_LANG").ToString
                End If
                uchAuftrag_Kopf.ValueID = drGrid.Item("ID_AUFTRAG_KOPF").ToString
                uchAuftrag_Kopf.Value = drGrid.Item("AUFTRAG_KOPFNUMMER").ToString
                uchAuftrag_Kopf.ValueLong = drGrid.Item("AUFTRAG_KOPFNAME").ToString
                uchProjekt.ValueID = drGrid.Item("ID_T_KLR_PROJEKT").ToString
                uchProjekt.Value = drGrid.Item("T_KLR_PROJEKTNUMMER").ToString
                uchProjekt.ValueLong = drGrid.Item("T_KLR_PROJEKTLANG").ToString
                uchBetriebsNr.ValueID = drGrid.Item("ID_T_KLR_BETRIEBSNR").ToString
                uchBetriebsNr.Value = drGrid.Item("T_KLR_BETRIEBSNRNUMMER").ToString
                uchBetriebsNr.ValueLong = drGrid.Item("T_KLR_BETRIEBSNRLANG").ToString
                uchKostenTraeger.ValueID = drGrid.Item("ID_T_KLR_KOSTENTRAEGER").ToString
                uchKostenTraeger.Value = drGrid.Item("T_KLR_KOSTENTRAEGERNUMMER").ToString
                uchKostenTraeger.ValueLong = drGrid.Item("T_KLR_KOSTENTRAEGERLANG").ToString
                uchTaetigKeit.ValueID = drGrid.Item("ID_T_KLR_TAETIGKEIT").ToString
                uchTaetigKeit.Value = drGrid.Item("T_KLR_TAETIGKEIT_NUMMER").ToString
                uchTaetigKeit.ValueLong = drGrid.Item("T_KLR_TAETIGKEIT_LANG").ToString
                uchKostenArt.ValueID = drGrid.Item("ID_T_KLR_KOSTENART").ToString
                uchKostenArt.Value = drGrid.Item("T_KLR_KOSTENART_NUMMER").ToString
                uchKostenArt.ValueLong = drGrid.Item("T_KLR_KOSTENART_LANG").ToString
                uchErlosArt.ValueID = drGrid.Item("ID_T_KLR_ERLOSART").ToString
                uchErlosArt.Value = drGrid.Item("T_KLR_ERLOSART_NUMMER").ToString
                uchErlosArt.ValueLong = drGrid.Item("T_KLR_ERLOSART_LANG").ToString
                uctFreitext1.Value = drGrid.Item("FREITEXT1").ToString
                uctFreitext2.Value = drGrid.Item("FREITEXT2").ToString
                uctFreitext3.Value = drGrid.Item("FREITEXT3").ToString
                uctFreitext4.Value = drGrid.Item("FREITEXT4").ToString
                uctFreitext5.Value = drGrid.Item("FREITEXT5").ToString
                ucnFreinummer1.Value = drGrid.Item("FREINUM1").ToString
                ucnFreinummer2.Value = drGrid.Item("FREINUM2").ToString
                ucGewicht_Brutto.Value = drGrid.Item("GEWICHT_BRUTTO").ToString
                ucGewicht_Tara.Value = drGrid.Item("GEWICHT_TARA").ToString
                ucGewicht_Netto.Value = drGrid.Item("GEWICHT_NETTO").ToString
                ucdFreiDatum1.Value = drGrid.Item("FREIDATUM1")
                ucdFreiDatum2.Value = drGrid.Item("FREIDATUM2")
                ' AndAlso checks for an empty value first, so a DBNull bit never reaches the
                ' Boolean conversion and reads as unchecked.
                uccFreiBit1.ValueChecked = (drGrid.Item("FREIBIT1").ToString <> "" AndAlso drGrid.Item("FREIBIT1"))
                uccFreiBit2.ValueChecked = (drGrid.Item("FREIBIT2").ToString <> "" AndAlso drGrid.Item("FREIBIT2"))
                uccFreiBit3.ValueChecked = (drGrid.Item("FREIBIT3").ToString <> "" AndAlso drGrid.Item("FREIBIT3"))
                uccFreiBit4.ValueChecked = (drGrid.Item("FREIBIT4").ToString <> "" AndAlso drGrid.Item("FREIBIT4"))
                ' Lock state depends on the row's TYP_AUFTRAG and must be set before CalcPreis,
                ' which reads the unit-price ValueLock flags.
                SetLockControls(drGrid.Item("TYP_AUFTRAG"))

                ' Runs after all fields are loaded because it uses the loaded VAT code, unit,
                ' quantity and locks.
                CalcPreis()

            End If
            drGrid = Nothing
            ' Runs in both branches so the toolbar returns to browse mode after any focus change
            ' outside editing.
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' Starts a new line item, either by picking articles through a separate list form or by
    ''' clearing the panel for manual entry with table-specific defaults.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim dtSource As DataTable
        If bciArtikelAusListen.Checked Then
            Dim _Form As New F_IZ_Ribb
            Dim bolOk As Boolean
            ' The list form adds items on its own; its Boolean result only tells whether anything
            ' changed, and the form is disposed right after the modal run.
            bolOk = _Form.RunMDI("RECH_HW", IdKopf, False, ColString("5298"))
            _Form.Dispose()
            If bolOk Then
                Dim ID As Integer = 0
                ' Remembers the focused line's ID so RefreshGrid can restore the position after
                ' reloading; 0 is used when nothing was focused.
                If gvRechWaren.FocusedRowHandle >= 0 Then ID = gvRechWaren.GetFocusedRowCellValue("ID")
                RefreshGrid(ID)
                EnableButtons(True)
                ' Marks an existing document as changed; a document still flagged new is left
                ' alone.
                If bolNew = False Then bolRun = True
            End If
        Else
            EnableButtons(False)
            ' "NEW" in the Tag tells later code this entry creates a line; bbiBearbeiten sets it
            ' to empty for editing an existing line.
            bbiNeu.Tag = "NEW"
            IdLogistikWaren = 0
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            uctBezeichnung.Value = ""
            ucrBemerkung.Value = ""
            ucrBeschreibung.Value = ""
            uchGruppe.Value = ""
            uchEinheit.Value = ""
            ucnEinhpreisNetto.Value = ""
            ucnEinhpreisBrutto.Value = ""
            ucnMenge.ValueDecimal = 3
            ucnMenge.ValueSize = 10
            ucnMenge.Value = ""
            uchAuftrag_Kopf.Value = ""
            uchRelTable1.Value = ""
            uchRelTable2.Value = ""
            uchRelTable3.Value = ""
            ' Each header table supplies its own default price category and extra fields.
            Select Case strTable
                Case "ANGEBOT_KOPF"
                    ' Takes the header's price category only when it is not flagged UNZULASSIG;
                    ' otherwise the picker is emptied.
                    dtSource = C_Data.Table("SELECT T_KAT_PREISE.ID, T_KAT_PREISE.KURZ, T_KAT_PREISE.LANG " &
                                                "FROM T_KAT_PREISE " &
                                                "WHERE ISNULL (T_KAT_PREISE.UNZULASSIG,0) = 0 " &
                                                "AND ID = (SELECT ID_T_KAT_PREISE FROM " & strTable & " WHERE ID = " & IdKopf & ")")
                    If dtSource.Rows.Count > 0 Then
                        uchKatPreise.ValueID = dtSource.Rows(0).Item("ID").ToString
                        uchKatPreise.Value = dtSource.Rows(0).Item("KURZ").ToString
                        uchKatPreise.ValueLong = dtSource.Rows(0).Item("LANG").ToString
                    Else
                        uchKatPreise.ValueID = ""
                        uchKatPreise.Value = ""
                        uchKatPreise.ValueLong = ""
                    End If
                    dtSource = Nothing
                Case "RECH_KOPF"
                    ' Items taken from a contract get no default category here.
                    If bciArtikelAusVertrag.Checked = True Then
                        uchKatPreise.Value = ""
                    Else
                        dtSource = C_Data.Table("SELECT T_KAT_PREISE.ID, T_KAT_PREISE.KURZ, T_KAT_PREISE.LANG " &
                                                "FROM T_KAT_PREISE " &
                                                "WHERE ISNULL (T_KAT_PREISE.UNZULASSIG,0) = 0 " &
                                                "AND ID = (SELECT ID_T_KAT_PREISE FROM " & strTable & " WHERE ID = " & IdKopf & ")")
                        If dtSource.Rows.Count > 0 Then
                            uchKatPreise.ValueID = dtSource.Rows(0).Item("ID").ToString
                            uchKatPreise.Value = dtSource.Rows(0).Item("KURZ").ToString
                            uchKatPreise.ValueLong = dtSource.Rows(0).Item("LANG").ToString
                        Else
                            ' Fallback when the header has no usable category: the allowed
                            ' category whose short code is A in any letter case.
                            dtSource = C_Data.Table(" SELECT T_KAT_PREISE.ID, T_KAT_PREISE.KURZ, T_KAT_PREISE.LANG " &
                                                         " FROM T_KAT_PREISE " &
                                                         " WHERE ISNULL (T_KAT_PREISE.UNZULASSIG,0) = 0 " &
                                                         " AND UPPER(T_KAT_PREISE.KURZ) ='A' ")
                            If dtSource.Rows.Count > 0 Then
                                uchKatPreise.ValueID = dtSource.Rows(0).Item("ID").ToString
                                uchKatPreise.Value = dtSource.Rows(0).Item("KURZ").ToString
                                uchKatPreise.ValueLong = dtSource.Rows(0).Item("LANG").ToString
                            Else
                                uchKatPreise.ValueID = ""
                                uchKatPreise.Value = ""
                                uchKatPreise.ValueLong = ""
                            End If
                            dtSource = Nothing
                        End If
                        ' Called directly so anything that depends on the chosen category is
                        ' updated for the default just set.
                        uchKatPreise_ValueChanged()
                        dtSource = Nothing
                    End If
                    ' A locked quantity cannot be typed, so it starts at 1.
                    If ucnMenge.ValueLock = True Then ucnMenge.Value = 1
                    uchRelTable1.ValueFillDefault()
                    uchRelTable2.ValueFillDefault()
                    uchRelTable3.ValueFillDefault()

                Case "VERTRAG_KOPF"
                    uchKatPreise.Value = ""
                Case "AUFTRAG_KOPF_WAREN"
                    ' Here IdKopf is an AUFTRAG_KOPF_WAREN row id. The order header and its price
                    ' category are read from that row, and the LEFT JOIN leaves KURZ and LANG
                    ' empty when no category is set.
                    dtSource = C_Data.Table("SELECT AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF," &
                                                "AUFTRAG_KOPF.NUMMER AS AUFTRAG_KOPFNUMMER," &
                                                "AUFTRAG_KOPF.NAME as AUFTRAG_KOPFNAME," &
                                                "AUFTRAG_KOPF_WAREN.ID_T_KAT_PREISE," &
                                                "T_KAT_PREISE.KURZ,T_KAT_PREISE.LANG " &
                                                "FROM AUFTRAG_KOPF_WAREN " &
                                                "INNER JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF " &
                                                "LEFT JOIN T_KAT_PREISE ON T_KAT_PREISE.ID = AUFTRAG_KOPF_WAREN.ID_T_KAT_PREISE " &
                                                "WHERE AUFTRAG_KOPF_WAREN.ID = " & IdKopf)
                    ' Reads Rows(0) without a count check, so it relies on the query returning the
                    ' row.
                    uchAuftrag_Kopf.ValueID = dtSource.Rows(0).Item("ID_AUFTRAG_KOPF").ToString
                    uchAuftrag_Kopf.Value = dtSource.Rows(0).Item("AUFTRAG_KOPFNUMMER").ToString
                    uchAuftrag_Kopf.ValueLong = dtSource.Rows(0).Item("AUFTRAG_KOPFNAME").ToString
                    uchKatPreise.ValueID = dtSource.Rows(0).Item("ID_T_KAT_PREISE").ToString
                    uchKatPreise.Value = dtSource.Rows(0).Item("KURZ").ToString
                    uchKatPreise.ValueLong = dtSource.Rows(0).Item("LANG").ToString
                    dtSource = Nothing
            End Select
            ucnNettoPreis.Value = ""
            ucnBruttoPreis.Value = ""
            uchMwst.Value = ""
            ucnRabatt.Value = ""
            ucdLeistBring.Value = ""
            sbWarenkatalog.Tag = ""
            uchQuasator.ValueID = ""
            uchQuasator.Value = ""
            uchQuasator.ValueLong = ""
            uchGemarkung.ValueID = ""
            uchGemarkung.Value = ""
            uchGemarkung.ValueLong = ""
            uchLieferant.Value = ""
            uchKunde.Value = ""
            uchKonto.ValueID = ""
            uchKonto.Value = ""
            uchKonto.ValueLong = ""
            uchProjekt.Value = ""
            uchBetriebsNr.Value = ""
            uchKostenTraeger.ValueID = ""
            uchKostenTraeger.Value = ""
            uchKostenTraeger.ValueLong = ""
            uchTaetigKeit.Value = ""
            uchKostenArt.ValueID = ""
            uchKostenArt.Value = ""
            uchKostenArt.ValueLong = ""
            uchErlosArt.ValueID = ""
            uchErlosArt.Value = ""
            uchErlosArt.ValueLong = ""
            uctFreitext1.Value = ""
            uctFreitext2.Value = ""
            uctFreitext3.Value = ""
            uctFreitext4.Value = ""
            uctFreitext5.Value = ""
            ucnFreinummer1.Value = ""
            ucnFreinummer2.Value = ""
            ucGewicht_Brutto.Value = ""
            ucGewicht_Tara.Value = ""
            ucGewicht_Netto.Value = ""
            ucdFreiDatum1.Value = ""
            ucdFreiDatum2.Value = ""
            uccFreiBit1.ValueChecked = False
            uccFreiBit2.ValueChecked = False
            uccFreiBit3.ValueChecked = False
            uccFreiBit4.ValueChecked = False
            ' After clearing, focus goes to the number field and the catalog button's click
            ' handler runs at once for the new line.
            ucnNummer.Focus()
            sbWarenkatalog.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Switches to editing the focused existing line; the empty Tag distinguishes this from a new
    ''' entry started by bbiNeu.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
    End Sub

End Class
