' Fills the item-line fields of this form from one of three sources, chosen by which ribbon check
' item is set: a contract item linked to the current header IdKopf, a delivery-note item picked in
' F_WarenLiefer_Suchen, or a catalog entry picked in F_WarenKatalog_Suchen. The click handler
' first puts the form into edit mode and then routes to the matching source. The delivery-note and
' catalog paths both go through PreffillFromWaren, which loads one catalog row through a stored
' procedure, copies it into the controls, picks the tax rate and then calls the price routines.
' SetLockControls runs after each fill to decide which order and cost-accounting lookups stay
' editable. sbWarenkatalog.Tag holds the chosen catalog ID across calls: it seeds both search
' dialogs and is cleared when no catalog row is found.
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraRichEdit.API.Native

Imports LanviVo
Imports ObraBex
Imports ValvaLia

Imports DorlaVex
Imports WfpCGridSide
Imports CylaRa
Imports CalneRio
Imports LanreTo.C_Controls
Imports System.Text.Json

Partial Public Class F_Rech_Waren
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "sbWarenkatalog Browse"
    ''' <summary>
    ''' Runs when the catalog button is clicked. If editing is possible it triggers bbiBearbeiten so
    ''' the fields become writable before they are filled. If only closing is possible, nothing is
    ''' filled. If neither button is enabled, it proceeds straight to filling. Every path that does
    ''' not exit early ends by focusing the quantity field.
    ''' </summary>
    Private Sub sbWarenkatalog_Click(sender As Object, e As EventArgs) Handles sbWarenkatalog.Click

        ' Order matters: the form must be in edit mode before the fields are assigned, otherwise
        ' the values would land in a read-only record.
        If bbiBearbeiten.Enabled Then
            bbiBearbeiten.PerformClick()
        ElseIf bbiClose.Enabled Then
            Exit Sub
        End If

        ' Contract source: the user picks an item from the contract that the current invoice
        ' header points to.
        If bciArtikelAusVertrag.Checked Then
            ' Reads the contract header ID of the current header row; it is needed as the
            ' stored-procedure parameter further down.
            Dim SQLString As String = "SELECT ID_VERTRAG_KOPF From RECH_KOPF WHERE ID = " & IdKopf
            Dim DT As DataTable = DorlaVex.C_Data.Table(SQLString)
            Dim ID_VERTRAG_KOPF As Integer
            If DT.Rows.Count > 0 Then
                ' Prefixing "0" turns an empty or NULL value into 0 instead of failing the
                ' conversion, e.g. "" gives "0" = 0 and "15" gives "015" = 15. With no row at all
                ' the variable keeps its default of 0.
                ID_VERTRAG_KOPF = CInt("0" & DT.Rows(0).Item(0).ToString())
            End If
            DT = Nothing

            ' Picker query for the grid. Each column alias is the caption of the matching form
            ' control, so the grid headers read like the field labels. ID is the first column and
            ' is not aliased; its selected value is later compared with the ID column of the full
            ' rows. Rows are limited to the contract of header IdKopf and sorted by ORDNUNG.
            SQLString = "SELECT VERTRAG_WAREN.ID, VERTRAG_WAREN.ORDNUNG AS '" & colString2("752") & "'," &
                            " VERTRAG_WAREN.NUMMER AS '" & ucnNummer.ValueCaption & "'," &
                            " T_WAREN_GR.NUMMER AS '" & uchGruppe.ValueCaption & "'," &
                            " VERTRAG_WAREN.KURZ AS '" & uctKurz.ValueCaption & "'," &
                            " VERTRAG_WAREN.LANG AS '" & uctLang.ValueCaption & "'," &
                            " VERTRAG_WAREN.BEZEICHNUNG AS '" & uctBezeichnung.ValueCaption & "'," &
                            " T_ME.KURZ AS '" & uchEinheit.ValueCaption & "'," &
                            " VERTRAG_WAREN.PREIS_EINH AS '" & ucnEinhpreisNetto.ValueCaption & "'," &
                            " T_MWST.KURZ AS '" & uchMwst.ValueCaption & "'" &
                            " From RECH_KOPF" &
                            " INNER Join VERTRAG_WAREN ON VERTRAG_WAREN.ID_VERTRAG_KOPF = RECH_KOPF.ID_VERTRAG_KOPF" &
                            " Left Join WARENKATALOG ON VERTRAG_WAREN.ID_WARENKATALOG_NUR_INFO = WARENKATALOG.ID" &
                            " Left Join T_WAREN_GR ON VERTRAG_WAREN.ID_T_WAREN_GR = T_WAREN_GR.ID" &
                            " Left Join T_ME ON VERTRAG_WAREN.ID_T_ME = T_ME.ID" &
                            " Left Join T_MWST ON VERTRAG_WAREN.ID_T_MWST = T_MWST.ID" &
                            " Left Join T_QUASATOR ON T_QUASATOR.ID = VERTRAG_WAREN.ID_T_QUASATOR" &
                            " Left Join T_GEMARKUNG ON T_GEMARKUNG.ID =VERTRAG_WAREN.ID_T_GEMARKUNG" &
                            " Left Join T_KAT_PREISE ON T_KAT_PREISE.ID = VERTRAG_WAREN.ID_T_KAT_PREISE" &
                            " Left Join ADR ON  ADR.ID = VERTRAG_WAREN.ID_ADR_LIEF" &
                            " Left Join AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = VERTRAG_WAREN.ID_AUFTRAG_KOPF" &
                            " Left Join T_KLR_PROJEKT ON T_KLR_PROJEKT.ID = VERTRAG_WAREN.ID_T_KLR_PROJEKT" &
                            " Left Join T_KLR_BETRIEBSNR ON T_KLR_BETRIEBSNR.ID = VERTRAG_WAREN.ID_T_KLR_BETRIEBSNR" &
                            " Where RECH_KOPF.ID = " & IdKopf &
                            " ORDER BY VERTRAG_WAREN.ORDNUNG"

            Dim IDauswahl As String = ""
            ' When the picker returns True, IDauswahl holds the chosen ID. Otherwise the ElseIf
            ' below handles the cancel case.
            If LanviVo.C_Position.GridHelp(Me, bciArtikelAusVertrag.Caption, IDauswahl, SQLString) Then
                Dim SQLName As String = "wfp_VERTRAG_WAREN_SEL"

                ' The picker query carries only display columns, so the full contract item rows,
                ' with all lookup texts and IDs, are loaded again through wfp_VERTRAG_WAREN_SEL
                ' for the contract found above.
                Dim DTvertr As DataTable = DorlaVex.C_Data.Table(SQLName, New SqlParameter() {DorlaVex.C_Data.ParBindInt32("ID_VERTRAG_KOPF", ID_VERTRAG_KOPF)})
                ' Linear scan for the row whose ID text equals the chosen ID. Non-matching rows
                ' are skipped. If no row matches, no field is changed, but the price routines are
                ' not called either.
                For i As Integer = 0 To DTvertr.Rows.Count - 1
                    If DTvertr.Rows(i).Item("ID").ToString() <> IDauswahl Then
                        Continue For
                    End If
                    ' A contract item is not tied to a delivery-note line, so the logistics link
                    ' is reset to 0.
                    IdLogistikWaren = 0
                    Dim dr As DataRow = DTvertr.Rows(i)
                    ucnNummer.Value = dr.Item("NUMMER").ToString()
                    uctKurz.Value = dr.Item("KURZ").ToString()
                    uctLang.Value = dr.Item("LANG").ToString()
                    uctBezeichnung.Value = dr.Item("BEZEICHNUNG").ToString()
                    ucrBemerkung.Value = dr.Item("BEMERKUNG").ToString()
                    ' Keeps the contract item's catalog reference in the Tag, so the next catalog
                    ' or delivery-note search starts from that entry.
                    sbWarenkatalog.Tag = dr.Item("ID_WARENKATALOG_NUR_INFO").ToString()

                    uchGruppe.Value = dr.Item("T_WAREN_GR_NUMMER").ToString()
                    uchGruppe.ValueID = dr.Item("ID_T_WAREN_GR").ToString()
                    uchGruppe.ValueLong = dr.Item("T_WAREN_GR_LANG").ToString()
                    uchEinheit.Value = dr.Item("T_ME_KURZ").ToString()
                    uchEinheit.ValueLong = dr.Item("T_ME_LANG").ToString()
                    uchEinheit.ValueID = dr.Item("ID_T_ME").ToString()
                    ucnEinhpreisNetto.Value = dr.Item("PREIS_EINH").ToString()
                    ' Only the net unit price is copied from the contract. The gross field is
                    ' blanked so it does not keep a value from the previously shown item.
                    ucnEinhpreisBrutto.Value = ""
                    ' An empty KOMMASTELLEN defaults to 3 decimal places. The field width is 7
                    ' plus the decimals, e.g. "2" gives size 9 and empty gives size 10. Both are
                    ' set before the quantity value is assigned.
                    ucnMenge.ValueDecimal = CInt(IIf(dr.Item("KOMMASTELLEN").ToString() = "", 3, dr.Item("KOMMASTELLEN").ToString()))
                    ucnMenge.ValueSize = CInt(7 + ucnMenge.ValueDecimal)
                    ucnMenge.Value = dr.Item("MENGE").ToString()
                    uchKatPreise.ValueID = dr.Item("ID_T_KAT_PREISE").ToString()
                    uchKatPreise.Value = dr.Item("T_KAT_PREISE_KURZ").ToString()
                    uchKatPreise.ValueLong = dr.Item("T_KAT_PREISE_LANG").ToString()

                    uchMwst.Value = dr.Item("T_MWST_KURZ").ToString()
                    uchMwst.ValueLong = dr.Item("T_MWST_LANG").ToString()
                    uchMwst.ValueID = dr.Item("ID_T_MWST").ToString()

                    ucnRabatt.Value = dr.Item("RABATT").ToString()
                    ' The date is assigned as the raw column object, not as text, so a NULL date
                    ' reaches the control as DBNull.
                    ucdLeistBring.Value = dr.Item("DATUM_LEISTBRING")
                    uchQuasator.ValueID = dr.Item("ID_T_QUASATOR").ToString()
                    uchQuasator.Value = dr.Item("WO_KURZ").ToString()
                    uchQuasator.ValueLong = dr.Item("WO_LANG").ToString()
                    uchGemarkung.ValueID = dr.Item("ID_T_GEMARKUNG").ToString()
                    uchGemarkung.Value = dr.Item("GEMARKUNG_KURZ").ToString()
                    uchGemarkung.ValueLong = dr.Item("GEMARKUNG_LANG").ToString()
                    ' A locked supplier lookup is blanked instead of being overwritten from the
                    ' contract. The same rule follows for the customer.
                    If uchLieferant.ValueLock Then
                        uchLieferant.Value = ""
                    Else
                        uchLieferant.ValueID = dr.Item("ID_ADR_LIEF").ToString()
                        uchLieferant.Value = dr.Item("ADRLIEFNUMMER").ToString()
                        uchLieferant.ValueLong = dr.Item("ADRLIEFKURZ").ToString()
                    End If
                    If uchKunde.ValueLock Then
                        uchKunde.Value = ""
                    Else
                        uchKunde.ValueID = dr.Item("ID_ADR_KU").ToString()
                        uchKunde.Value = dr.Item("KUNDENUMMER").ToString()
                        uchKunde.ValueLong = dr.Item("KUNDEKURZ").ToString()
                    End If
                    uchAuftrag_Kopf.ValueID = dr.Item("ID_AUFTRAG_KOPF").ToString()
                    uchAuftrag_Kopf.Value = dr.Item("AUFTRAG_KOPFNUMMER").ToString()
                    uchAuftrag_Kopf.ValueLong = dr.Item("AUFTRAG_KOPFNAME").ToString()

                    uchProjekt.ValueID = dr.Item("ID_T_KLR_PROJEKT").ToString()
                    uchProjekt.Value = dr.Item("T_KLR_PROJEKTNUMMER").ToString()
                    uchProjekt.ValueLong = dr.Item("T_KLR_PROJEKTLANG").ToString()
                    uchBetriebsNr.ValueID = dr.Item("ID_T_KLR_BETRIEBSNR").ToString()
                    uchBetriebsNr.Value = dr.Item("T_KLR_BETRIEBSNRNUMMER").ToString()
                    uchBetriebsNr.ValueLong = dr.Item("T_KLR_BETRIEBSNRLANG").ToString()
                    uchKostenArt.ValueID = dr.Item("ID_T_KLR_KOSTENART").ToString()
                    uchKostenArt.Value = dr.Item("T_KLR_KOSTENART_NUMMER").ToString()
                    uchKostenArt.ValueLong = dr.Item("T_KLR_KOSTENART_LANG").ToString()
                    uchErlosArt.ValueID = dr.Item("ID_T_KLR_ERLOSART").ToString()
                    uchErlosArt.Value = dr.Item("T_KLR_ERLOSART_NUMMER").ToString()
                    uchErlosArt.ValueLong = dr.Item("T_KLR_ERLOSART_LANG").ToString()
                    uctFreitext1.Value = dr.Item("FREITEXT1").ToString()
                    uctFreitext2.Value = dr.Item("FREITEXT2").ToString()
                    uctFreitext3.Value = dr.Item("FREITEXT3").ToString()
                    uctFreitext4.Value = dr.Item("FREITEXT4").ToString()
                    uctFreitext5.Value = dr.Item("FREITEXT5").ToString()
                    ucnFreinummer1.Value = dr.Item("FREINUM1").ToString()
                    ucnFreinummer2.Value = dr.Item("FREINUM2").ToString()
                    ucGewicht_Brutto.Value = dr.Item("GEWICHT_BRUTTO").ToString()
                    ucGewicht_Tara.Value = dr.Item("GEWICHT_TARA").ToString()
                    ucGewicht_Netto.Value = dr.Item("GEWICHT_NETTO").ToString()
                    ucdFreiDatum1.Value = dr.Item("FREIDATUM1")
                    ucdFreiDatum2.Value = dr.Item("FREIDATUM2")
                    ' The empty-text test comes first because a NULL column gives "" from
                    ' ToString. AndAlso then skips CBool, which would fail on DBNull, and the
                    ' check box ends up unchecked.
                    uccFreiBit1.ValueChecked = (dr.Item("FREIBIT1").ToString() <> "") AndAlso CBool(dr.Item("FREIBIT1"))
                    uccFreiBit2.ValueChecked = (dr.Item("FREIBIT2").ToString() <> "") AndAlso CBool(dr.Item("FREIBIT2"))
                    uccFreiBit3.ValueChecked = (dr.Item("FREIBIT3").ToString() <> "") AndAlso CBool(dr.Item("FREIBIT3"))
                    uccFreiBit4.ValueChecked = (dr.Item("FREIBIT4").ToString() <> "") AndAlso CBool(dr.Item("FREIBIT4"))
                    ucrBeschreibung.Value = dr.Item("BESCHREIBUNG").ToString()

                    ' The contract's order type feeds the lock rule: any value above 0 makes the
                    ' order and cost-accounting lookups read-only.
                    SetLockControls(dr.Item("TYP_AUFTRAG"))

                    'Neuberechnung des Preises
                    CalcPreis()

                    ' Only the first matching row is applied.
                    Exit For
                Next
                DTvertr = Nothing
            ElseIf bbiNeu.Tag = "NEW" Then
                C_MssgBox.Meldung("FE-HV-13", ucMssgBoxTyp.Info)
                bbiAbbrechen.PerformClick()
            End If

        ElseIf bciArtikelAusLieferschein.Checked Then
            ' Delivery-note source: the search dialog returns both a catalog ID and a
            ' delivery-note item ID.
            Dim frmWL As New F_WarenLiefer_Suchen
            ' Starts the search at the catalog entry currently shown.
            Dim IDauswahl As String = sbWarenkatalog.Tag
            Dim IDneuerLieferschein As String = ""

            ' Catalog fields are filled first. The delivery-note values read below then overwrite
            ' description, quantity, price and unit.
            If frmWL.Run(IdACL, IDauswahl, IDneuerLieferschein, IdKopf) Then
                ' The delivery-note link is stored only when the catalog row was found. Otherwise
                ' IdLogistikWaren keeps its previous value.
                If PreffillFromWaren(IDauswahl) Then
                    IdLogistikWaren = CInt(IDneuerLieferschein)
                End If

                ' Loads the picked delivery-note item. An empty ID becomes 0 through the "0"
                ' prefix, so the query stays valid.
                Dim DT As DataTable = DorlaVex.C_Data.Table("SELECT W.BEZEICHNUNG,W.MENGE, W.PREIS_EINH ,W.ID_T_ME ,T_ME.KURZ T_ME_KURZ, T_ME.LANG T_ME_LANG " &
                                    " FROM LIEFERSCHEIN_WAREN W " &
                                    " LEFT JOIN T_ME ON T_ME.ID= W.ID_T_ME " &
                                    " WHERE W.ID = " & CLng("0" & IDneuerLieferschein).ToString())
                If DT.Rows.Count > 0 Then
                    ' The delivery-note BEZEICHNUNG goes into the remark field, not into the
                    ' description field.
                    ucrBemerkung.Value = DT.Rows(0)("BEZEICHNUNG").ToString()
                    ucnMenge.Value = DT.Rows(0)("MENGE").ToString()
                    ' An empty delivery-note price leaves the catalog price in place. Otherwise
                    ' rgNettoBrutto decides the target: index 0 writes the net field and any other
                    ' index writes the gross field. The opposite field is blanked so only one
                    ' price drives the calculation.
                    If DT.Rows(0)("PREIS_EINH").ToString() <> "" Then
                        If rgNettoBrutto.SelectedIndex = 0 Then
                            ucnEinhpreisNetto.Value = DT.Rows(0)("PREIS_EINH").ToString()
                            ucnEinhpreisBrutto.Value = ""
                        Else
                            ucnEinhpreisBrutto.Value = DT.Rows(0)("PREIS_EINH").ToString()
                            ucnEinhpreisNetto.Value = ""
                        End If
                    End If
                    uchEinheit.ValueID = DT.Rows(0)("ID_T_ME").ToString()
                    uchEinheit.Value = DT.Rows(0)("T_ME_KURZ").ToString()
                    uchEinheit.ValueLong = DT.Rows(0)("T_ME_LANG").ToString()

                    ' No order type is known for a delivery-note line, so 0 is passed and only the
                    ' mandatory-field and table rules apply.
                    SetLockControls(0)

                    'Neuberechnung des Preises
                    CalcPreis()
                End If
                DT = Nothing
            ElseIf bbiNeu.Tag = "NEW" Then
                C_MssgBox.Meldung("FE-HV-13", ucMssgBoxTyp.Info)
                bbiAbbrechen.PerformClick()
            End If
            ' The dialog is disposed whether or not a selection was made.
            frmWL.Dispose()

        ElseIf bciWarenkatalog.Checked Then
            ' Catalog source: the user picks a catalog entry directly, starting from the ID
            ' currently shown.
            Dim frmWK As New F_WarenKatalog_Suchen
            Dim IDauswahl As String = sbWarenkatalog.Tag
            If frmWK.Run(False, IdACL, IDauswahl, IdKopf) Then
                ' A catalog line has no delivery-note link, so the logistics ID is reset when the
                ' prefill succeeds.
                If PreffillFromWaren(IDauswahl) Then
                    IdLogistikWaren = 0
                End If

                ' The lock rule runs whenever the dialog returns True, even if the catalog row was
                ' not found.
                SetLockControls(0)

            ElseIf bbiNeu.Tag = "NEW" Then
                C_MssgBox.Meldung("FE-HV-13", ucMssgBoxTyp.Info)
                bbiAbbrechen.PerformClick()
            End If
            frmWK.Dispose()
        End If

        ucnMenge.Focus()
    End Sub

    ''' <summary>
    ''' Sets the read-only state of the order, project, operation-number, cost-type and revenue-type
    ''' lookups. It combines the editing table, the mandatory-field list and the given order type.
    ''' Or, not OrElse, is used, so IsLocked is always evaluated.
    ''' </summary>
    Private Sub SetLockControls(TYP_AUFTRAG As Integer)
        ' When editing order item lines, the order lookup is always locked. For other tables it is
        ' locked if IsLocked reports it for alFieldEingabePlicht or if the order type is above 0.
        ' Example: type 0 and not listed gives an editable lookup, while type 2 gives a locked
        ' one.
        Select Case strTable
            Case "AUFTRAG_KOPF_WAREN"
                uchAuftrag_Kopf.ValueLock = True
            Case Else
                uchAuftrag_Kopf.ValueLock = IsLocked(alFieldEingabePlicht, uchAuftrag_Kopf.Name) Or TYP_AUFTRAG > 0
        End Select

        ' The same rule applies to the four cost-accounting lookups in every table.
        uchProjekt.ValueLock = IsLocked(alFieldEingabePlicht, uchProjekt.Name) Or TYP_AUFTRAG > 0
        uchBetriebsNr.ValueLock = IsLocked(alFieldEingabePlicht, uchBetriebsNr.Name) Or TYP_AUFTRAG > 0
        uchKostenArt.ValueLock = IsLocked(alFieldEingabePlicht, uchKostenArt.Name) Or TYP_AUFTRAG > 0
        uchErlosArt.ValueLock = IsLocked(alFieldEingabePlicht, uchErlosArt.Name) Or TYP_AUFTRAG > 0

    End Sub
    ''' <summary>
    ''' Copies one catalog entry into the item fields and returns True. It returns False for an
    ''' empty ID or when the stored procedure finds no row, and in that case the Tag and the group
    ''' text are cleared. Callers use the result to decide whether to set the logistics link.
    ''' </summary>
    Private Function PreffillFromWaren(pIdWarenKatalog As String) As Boolean
        If pIdWarenKatalog <> "" Then
            Dim SQLName As String = "wfp_WARENKATALOG_SEL"
            Dim DT As DataTable = DorlaVex.C_Data.Table(SQLName, New SqlParameter() {DorlaVex.C_Data.ParBindInt32("ID_WARENKAT", pIdWarenKatalog)})
            If DT.Rows.Count = 0 Then
                Return False
            Else
                Dim dr As DataRow = DT.Rows(0)
                ucnNummer.Value = dr.Item("NUMMER").ToString()
                uchGruppe.ValueID = dr.Item("ID_T_WAREN_GR").ToString()
                uchGruppe.Value = dr.Item("T_WAREN_GR_NUM").ToString()
                uchGruppe.ValueLong = dr.Item("T_WAREN_GR_LANG").ToString()
                uctLang.Value = dr.Item("LANG").ToString()
                uctKurz.Value = dr.Item("KURZ").ToString()
                uctBezeichnung.Value = dr.Item("BEZEICHNUNG").ToString()
                ucrBemerkung.Value = dr.Item("BEMERKUNG").ToString()
                ucrBeschreibung.Value = dr.Item("BESCHREIBUNG").ToString()
                uchEinheit.ValueID = dr.Item("ID_T_ME").ToString()
                uchEinheit.Value = dr.Item("T_ME_KURZ").ToString()
                uchEinheit.ValueLong = dr.Item("T_ME_LANG").ToString()

                ' The Tag is updated only after a row was found, so a failed lookup never records
                ' an ID that does not exist.
                sbWarenkatalog.Tag = pIdWarenKatalog

                ' Same decimal rule as the contract path: empty means 3 decimals, and the width is
                ' 7 plus the decimals.
                ucnMenge.ValueDecimal = CInt(IIf(dr.Item("KOMMASTELLEN").ToString() = "", 3, dr.Item("KOMMASTELLEN").ToString()))
                ucnMenge.ValueSize = CInt(7 + ucnMenge.ValueDecimal)
                If uchLieferant.ValueLock Then
                    uchLieferant.Value = ""
                Else
                    uchLieferant.ValueID = dr.Item("ID_ADR_LIEF").ToString()
                    uchLieferant.Value = dr.Item("ADRLIEFNUMMER").ToString()
                    uchLieferant.ValueLong = dr.Item("ADRLIEFKURZ").ToString()
                End If
                If uchKunde.ValueLock Then
                    uchKunde.Value = ""
                Else
                    uchKunde.ValueID = dr.Item("ID_ADR_KU").ToString()
                    uchKunde.Value = dr.Item("KUNDENUMMER").ToString()
                    uchKunde.ValueLong = dr.Item("KUNDEKURZ").ToString()
                End If

                ' Tax-rate choice. If the catalog forces its rate and the invoice is incoming (not
                ' ist_Ausgang) while ist_WB is set, the catalog rate is used. Otherwise, if no
                ' credit-note rate is set, the catalog rate is also used. Otherwise the two rates
                ' are compared below.
                If CBool(dr.Item("IST_MWST_SATZ_ERZWINGEN")) AndAlso Not ist_Ausgang AndAlso ist_WB Then
                    uchMwst.ValueID = dr.Item("ID_T_MWST").ToString()
                    uchMwst.Value = dr.Item("T_MWST_KURZ").ToString()
                    uchMwst.ValueLong = dr.Item("T_MWST_LANG").ToString()
                Else
                    If uchMwstGutschrift.ValueID = "" Then
                        uchMwst.ValueID = dr.Item("ID_T_MWST").ToString()
                        uchMwst.Value = dr.Item("T_MWST_KURZ").ToString()
                        uchMwst.ValueLong = dr.Item("T_MWST_LANG").ToString()
                    Else
                        ' OrElse skips the percentage query when the catalog has no rate. The
                        ' credit-note rate wins when the catalog has none or when the catalog
                        ' percentage is greater than uchMwstGutschrift.Tag. Example: catalog 19
                        ' against Tag 7 gives the credit-note rate, while catalog 7 against Tag 19
                        ' keeps the catalog rate.
                        If dr.Item("ID_T_MWST").ToString() = "" OrElse
                            DorlaVex.C_Data.Table("SELECT PROZENT FROM T_MWST WHERE ID = " & dr.Item("ID_T_MWST").ToString).Rows(0).Item(0) > uchMwstGutschrift.Tag Then
                            uchMwst.Value = uchMwstGutschrift.Value
                            uchMwst.ValueLong = uchMwstGutschrift.ValueLong
                            uchMwst.ValueID = uchMwstGutschrift.ValueID
                        Else
                            uchMwst.ValueID = dr.Item("ID_T_MWST").ToString()
                            uchMwst.Value = dr.Item("T_MWST_KURZ").ToString()
                            uchMwst.ValueLong = dr.Item("T_MWST_LANG").ToString()
                        End If
                    End If
                End If
                uctFreitext1.Value = dr.Item("FREITEXT1").ToString()
                uctFreitext2.Value = dr.Item("FREITEXT2").ToString()
                uctFreitext3.Value = dr.Item("FREITEXT3").ToString()
                uctFreitext4.Value = dr.Item("FREITEXT4").ToString()
                uctFreitext5.Value = dr.Item("FREITEXT5").ToString()
                ucnFreinummer1.Value = dr.Item("FREINUM1").ToString()
                ucnFreinummer2.Value = dr.Item("FREINUM2").ToString()
                ucGewicht_Brutto.Value = dr.Item("GEWICHT_BRUTTO").ToString()
                ucGewicht_Tara.Value = dr.Item("GEWICHT_TARA").ToString()
                ucGewicht_Netto.Value = dr.Item("GEWICHT_NETTO").ToString()
                ucdFreiDatum1.Value = dr.Item("FREIDATUM1")
                ucdFreiDatum2.Value = dr.Item("FREIDATUM2")
                uccFreiBit1.ValueChecked = (dr.Item("FREIBIT1").ToString() <> "") AndAlso CBool(dr.Item("FREIBIT1"))
                uccFreiBit2.ValueChecked = (dr.Item("FREIBIT2").ToString() <> "") AndAlso CBool(dr.Item("FREIBIT2"))
                uccFreiBit3.ValueChecked = (dr.Item("FREIBIT3").ToString() <> "") AndAlso CBool(dr.Item("FREIBIT3"))
                uccFreiBit4.ValueChecked = (dr.Item("FREIBIT4").ToString() <> "") AndAlso CBool(dr.Item("FREIBIT4"))
                'Quasator kommt nach CheckOut, hier nur WO setzen, 

                uchQuasator.ValueID = dr.Item("ID_T_QUASATOR").ToString()
                uchQuasator.Value = dr.Item("WO_KURZ").ToString()
                uchQuasator.ValueLong = dr.Item("WO_LANG").ToString()
                ' The booking account is only filled for invoice headers. Outgoing invoices take
                ' the revenue account and incoming ones take the expense account.
                If strTable = "RECH_KOPF" Then
                    If ist_Ausgang Then
                        uchKonto.ValueID = dr.Item("ID_T_KONTO_ERLOS").ToString()
                        uchKonto.Value = dr.Item("T_KONTO_ERLOS_NR").ToString()
                        uchKonto.ValueLong = dr.Item("T_KONTO_ERLOS_LANG").ToString()
                    Else
                        uchKonto.ValueID = dr.Item("ID_T_KONTO_AUFWAND").ToString()
                        uchKonto.Value = dr.Item("T_KONTO_AUFWAND_NR").ToString()
                        uchKonto.ValueLong = dr.Item("T_KONTO_AUFWAND_LANG").ToString()
                    End If
                End If
                ' Unlike the other lookups, cost unit and activity are followed by ValueCheck
                ' after their three values are set.
                uchKostenTraeger.ValueID = dr.Item("ID_T_KLR_KOSTENTRAEGER").ToString()
                uchKostenTraeger.Value = dr.Item("T_KLR_KOSTENTRAEGERNUMMER").ToString()
                uchKostenTraeger.ValueLong = dr.Item("T_KLR_KOSTENTRAEGERLANG").ToString()
                uchKostenTraeger.ValueCheck()
                uchTaetigKeit.ValueID = dr.Item("ID_T_KLR_TAETIGKEIT").ToString()
                uchTaetigKeit.Value = dr.Item("T_KLR_TAETIGKEIT_NUMMER").ToString()
                uchTaetigKeit.ValueLong = dr.Item("T_KLR_TAETIGKEIT_LANG").ToString()
                uchTaetigKeit.ValueCheck()

                uchKostenArt.ValueID = dr.Item("ID_T_KLR_KOSTENART").ToString()
                uchKostenArt.Value = dr.Item("T_KLR_KOSTENART_NUMMER").ToString()
                uchKostenArt.ValueLong = dr.Item("T_KLR_KOSTENART_LANG").ToString()
                uchErlosArt.ValueID = dr.Item("ID_T_KLR_ERLOSART").ToString()
                uchErlosArt.Value = dr.Item("T_KLR_ERLOSART_NUMMER").ToString()
                uchErlosArt.ValueLong = dr.Item("T_KLR_ERLOSART_LANG").ToString()

                'neu damit beim Speichern die Preis_einh gefunden wird
                GetEinhPreis()

                'Neuberechnung des Preises
                CalcPreis()

                Return True
            End If
        End If
        ' Failure path: clearing the Tag stops the next search from starting at an entry that
        ' could not be loaded. The group text is blanked as well.
        sbWarenkatalog.Tag = ""
        uchGruppe.Value = ""
        Return False
    End Function

#End Region


End Class
