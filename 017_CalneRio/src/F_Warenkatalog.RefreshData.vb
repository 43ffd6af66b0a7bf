' Loads one goods-catalogue record and its price table into a DevExpress ribbon form, and switches
' the form between view and edit mode. RefreshData reads the record through a stored procedure
' into lookup, text and check controls. RefreshGrid builds a banded grid with one row per
' permitted price category, with this item's prices joined on, then sets which price cells are
' editable and recalculates. ValueData fills the pick lists, whose column order matches the
' ID/code/long-text triple that RefreshData writes into each lookup. EnableButtons(True) puts the
' form in view mode and EnableButtons(False) in edit mode, and FormClosing treats an enabled save
' button as a sign of unsaved changes.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Data
Imports Microsoft.Data.SqlClient
Imports DevExpress.Skins
Imports ObraBex
Imports LanviVo
Imports DorlaVex
Imports CalbeTra
Imports JalviVia
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Partial Public Class F_Warenkatalog
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    'Für die Mehrsprachigkeit


    Private Sub RefreshData(pId As Integer)
        ' The procedure is expected to return the record for pId as its first row; any further
        ' rows are ignored.
        Dim sql As String = "wfp_WARENKATALOG_SEL"
        Dim dt As DataTable = C_Data.Table(sql, {C_Data.ParBindInt32("ID_WARENKAT", pId)})
        ' With no row, every control keeps its previous value and RefreshHabKopfDoc is not called.
        If dt.Rows.Count = 0 Then Exit Sub
        Dim dr As DataRow = dt.Rows(0)
        ' Each lookup gets three parts: ValueID holds the key, Value the short code or number, and
        ' ValueLong the long text. ToString turns DBNull into an empty string, so a missing
        ' reference shows as blank.
        uchWarenGr.ValueID = dr("ID_T_WAREN_GR").ToString
        uchWarenGr.Value = dr("T_WAREN_GR_NUM").ToString
        uchWarenGr.ValueLong = dr("T_WAREN_GR_LANG").ToString

        ucnNummer.Value = dr("NUMMER").ToString
        uctLang.Value = dr("LANG").ToString

        uctKurz.Value = dr("KURZ").ToString


        uctBezeichnung.Value = dr("BEZEICHNUNG").ToString

        ucrBemerkung.Value = dr("BEMERKUNG").ToString
        ucrBeschreibung.Value = dr("BESCHREIBUNG").ToString

        ' ToString of DBNull is "", so AndAlso stops there and a NULL flag becomes unchecked;
        ' otherwise the bit value itself is converted to Boolean. For example, NULL gives False, 1
        ' gives True and 0 gives False.
        uccAbschlagszahlung.ValueChecked = (dr("IST_ABSCHLAGSZAHLUNG").ToString <> "" AndAlso dr("IST_ABSCHLAGSZAHLUNG"))
        uchEinheit.ValueID = dr("ID_T_ME").ToString
        uchEinheit.Value = dr("T_ME_KURZ").ToString
        uchEinheit.ValueLong = dr("T_ME_LANG").ToString

        uchMwst.Value = dr("T_MWST_KURZ").ToString
        uchMwst.ValueLong = dr("T_MWST_LANG").ToString
        uchMwst.ValueID = dr("ID_T_MWST").ToString

        uchLieferant.ValueID = dr("ID_ADR_LIEF").ToString
        uchLieferant.Value = dr("ADRLIEFNUMMER").ToString
        uchLieferant.ValueLong = dr("ADRLIEFKURZ").ToString

        uchKunde.ValueID = dr("ID_ADR_KU").ToString
        uchKunde.Value = dr("KUNDENUMMER").ToString
        uchKunde.ValueLong = dr("KUNDEKURZ").ToString

        uchKostenTraeger.ValueID = dr("ID_T_KLR_KOSTENTRAEGER").ToString
        uchKostenTraeger.Value = dr("T_KLR_KOSTENTRAEGERNUMMER").ToString
        uchKostenTraeger.ValueLong = dr("T_KLR_KOSTENTRAEGERLANG").ToString

        uchTaetigKeit.ValueID = dr("ID_T_KLR_TAETIGKEIT").ToString
        uchTaetigKeit.Value = dr("T_KLR_TAETIGKEIT_NUMMER").ToString
        uchTaetigKeit.ValueLong = dr("T_KLR_TAETIGKEIT_LANG").ToString

        uchKostenArt.ValueID = dr("ID_T_KLR_KOSTENART").ToString
        uchKostenArt.Value = dr("T_KLR_KOSTENART_NUMMER").ToString
        uchKostenArt.ValueLong = dr("T_KLR_KOSTENART_LANG").ToString

        uchErlosArt.ValueID = dr("ID_T_KLR_ERLOSART").ToString
        uchErlosArt.Value = dr("T_KLR_ERLOSART_NUMMER").ToString
        uchErlosArt.ValueLong = dr("T_KLR_ERLOSART_LANG").ToString

        uchKontoErlos.ValueID = dr("ID_T_KONTO_ERLOS").ToString
        uchKontoErlos.Value = dr("T_KONTO_ERLOS_NR").ToString
        uchKontoErlos.ValueLong = dr("T_KONTO_ERLOS_LANG").ToString

        uchKontoAufwand.ValueID = dr("ID_T_KONTO_AUFWAND").ToString
        uchKontoAufwand.Value = dr("T_KONTO_AUFWAND_NR").ToString
        uchKontoAufwand.ValueLong = dr("T_KONTO_AUFWAND_LANG").ToString

        uchACLorg.ValueID = dr("ID_ACL_ORG").ToString
        uchACLorg.Value = dr("ACL_ORG_KURZ").ToString
        uchACLorg.ValueLong = dr("ACL_ORG_LANG").ToString

        uctFreitext1.Value = dr("FREITEXT1").ToString
        uctFreitext2.Value = dr("FREITEXT2").ToString
        uctFreitext3.Value = dr("FREITEXT3").ToString
        uctFreitext4.Value = dr("FREITEXT4").ToString
        uctFreitext5.Value = dr("FREITEXT5").ToString

        ucnFreinummer1.Value = dr("FREINUM1").ToString
        ucnFreinummer2.Value = dr("FREINUM2").ToString

        ' The dates are passed without ToString, so a NULL column reaches the date control as
        ' DBNull rather than as an empty string.
        ucdFreiDatum1.Value = dr("FREIDATUM1")
        ucdFreiDatum2.Value = dr("FREIDATUM2")

        uchQuasator.ValueID = dr("ID_T_QUASATOR").ToString
        uchQuasator.Value = dr("WO_KURZ").ToString
        uchQuasator.ValueLong = dr("WO_LANG").ToString

        uchAdrKat.ValueID = dr("ID_T_KAT_ADRESS").ToString
        uchAdrKat.Value = dr("T_KAT_ADRESS_KURZ").ToString
        uchAdrKat.ValueLong = dr("T_KAT_ADRESS_LANG").ToString

        uccFreiBit1.ValueChecked = (dr("FREIBIT1").ToString <> "" AndAlso dr("FREIBIT1"))
        uccFreiBit2.ValueChecked = (dr("FREIBIT2").ToString <> "" AndAlso dr("FREIBIT2"))
        uccFreiBit3.ValueChecked = (dr("FREIBIT3").ToString <> "" AndAlso dr("FREIBIT3"))
        uccFreiBit4.ValueChecked = (dr("FREIBIT4").ToString <> "" AndAlso dr("FREIBIT4"))

        ucGewicht_Brutto.Value = dr("GEWICHT_BRUTTO").ToString
        ucGewicht_Tara.Value = dr("GEWICHT_TARA").ToString
        ucGewicht_Netto.Value = dr("GEWICHT_NETTO").ToString

        uccFaktura.ValueChecked = dr("FAKTURA").ToString
        uccUnzulassig.ValueChecked = dr("UNZULASSIG").ToString
        ' The decimal-places column serves as both key and displayed value of this lookup.
        uchKommastellen.ValueID = dr("KOMMASTELLEN").ToString
        uchKommastellen.Value = dr("KOMMASTELLEN").ToString
        uccMWST_Satz_Erzwingen.ValueChecked = (dr("IST_MWST_SATZ_ERZWINGEN").ToString <> "" AndAlso dr("IST_MWST_SATZ_ERZWINGEN"))

        ' bolLoad is True only while the radio group is set from the record. Index 0 means
        ' IST_NETTO is true, and index 1 covers false and NULL.
        bolLoad = True
        rgNettoBrutto.SelectedIndex = If(dr("IST_NETTO").ToString <> "" AndAlso dr("IST_NETTO"), 0, 1)
        bolLoad = False
        ' Runs only after every field has been filled from the row.
        RefreshHabKopfDoc(0)
    End Sub

    ''' <summary>
    ''' Hier wird die Tabelle Warenkatalog_Einheit_Preise abgefüllt (gefüllt)
    ''' </summary>
    Private Sub RefreshGrid(pId As Integer)

        ' The category filter sits in WHERE and the item filter in the join condition. So every
        ' permitted category (UNZULASSIG NULL or 0) keeps its row in LDNR order, and a category
        ' without a price for this item shows NULL prices.
        Dim sql As String = "SELECT T_KAT_PREISE.ID,T_KAT_PREISE.KURZ,T_KAT_PREISE.LANG, WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_NETTO, WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_BRUTTO, WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_NETTO, WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_BRUTTO," &
            If(IdWarenKatalog = 0 AndAlso IdSourceWarenKatalog <> 0, " NULL ", " WARENKATALOG_PREISE.ID ") &
            " AS WARENKATALOG_PREISE_ID " &
            "FROM T_KAT_PREISE LEFT JOIN WARENKATALOG_PREISE ON WARENKATALOG_PREISE.ID_T_KAT_PREISE = T_KAT_PREISE.ID AND WARENKATALOG_PREISE.ID_WARENKATALOG = " & CStr(pId) &
            " WHERE ISNULL(T_KAT_PREISE.UNZULASSIG, 0) = 0 ORDER BY LDNR"
        gcEinhPreise.DataSource = C_Data.Table(sql)


        ' The bands are rebuilt on every call, so repeated refreshes do not stack duplicate bands.
        abgvEinhPreise.Bands.Clear()

        ' The first band holds the category code and name. They are read-only, tinted with the
        ' skin's disabled colour and cannot take focus, so only price cells can be edited.
        Dim gridbond As GridBand = abgvEinhPreise.Bands.AddBand(colString("1074"))




        gridbond.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        abgvEinhPreise.Columns("KURZ").OwnerBand = gridbond
        abgvEinhPreise.Columns("KURZ").Caption = colString("1075")
        abgvEinhPreise.Columns("KURZ").OptionsColumn.AllowEdit = False
        abgvEinhPreise.Columns("KURZ").AppearanceCell.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
        abgvEinhPreise.Columns("KURZ").OptionsColumn.AllowFocus = False

        abgvEinhPreise.Columns("LANG").OwnerBand = gridbond
        abgvEinhPreise.Columns("LANG").Caption = colString("1076")
        abgvEinhPreise.Columns("LANG").OptionsColumn.AllowEdit = False
        abgvEinhPreise.Columns("LANG").AppearanceCell.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
        abgvEinhPreise.Columns("LANG").OptionsColumn.AllowFocus = False

        gridbond = abgvEinhPreise.Bands.AddBand(colString("1077")) 'Einkaufspreis
        gridbond.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center 'Schrift des Bandes zentrieren
        ' Both price bands reuse the same net and gross caption keys. The edit mask allows
        ' negative values and shows two decimals with thousands grouping.
        abgvEinhPreise.Columns("PREIS_EINH_EINKAUF_NETTO").OwnerBand = gridbond
        abgvEinhPreise.Columns("PREIS_EINH_EINKAUF_NETTO").Caption = colString("1078") '"netto"
        abgvEinhPreise.Columns("PREIS_EINH_EINKAUF_NETTO").ColumnEdit = C_GridDX.FormatColNum("-##,###,##0.00")
        abgvEinhPreise.Columns("PREIS_EINH_EINKAUF_BRUTTO").OwnerBand = gridbond
        abgvEinhPreise.Columns("PREIS_EINH_EINKAUF_BRUTTO").Caption = colString("1079") '"brutto"
        abgvEinhPreise.Columns("PREIS_EINH_EINKAUF_BRUTTO").ColumnEdit = C_GridDX.FormatColNum("-##,###,##0.00")

        gridbond = abgvEinhPreise.Bands.AddBand(colString("1080")) 'Verkaufspreis
        gridbond.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center 'Schrift des Bandes zentrieren
        abgvEinhPreise.Columns("PREIS_EINH_VERKAUF_NETTO").OwnerBand = gridbond
        abgvEinhPreise.Columns("PREIS_EINH_VERKAUF_NETTO").Caption = colString("1078") '"netto"
        abgvEinhPreise.Columns("PREIS_EINH_VERKAUF_NETTO").ColumnEdit = C_GridDX.FormatColNum("-##,###,##0.00")
        abgvEinhPreise.Columns("PREIS_EINH_VERKAUF_BRUTTO").OwnerBand = gridbond
        abgvEinhPreise.Columns("PREIS_EINH_VERKAUF_BRUTTO").Caption = colString("1079") '"brutto"
        abgvEinhPreise.Columns("PREIS_EINH_VERKAUF_BRUTTO").ColumnEdit = C_GridDX.FormatColNum("-##,###,##0.00")

        ' The category ID and price-row ID stay in the data source but are not shown.
        abgvEinhPreise.Columns("ID").Visible = False
        abgvEinhPreise.Columns("WARENKATALOG_PREISE_ID").Visible = False
        ' The argument is True for index 0 and also for -1 (nothing selected), so an unset radio
        ' group behaves like the net option. The recalculation runs only after the cells are
        ' configured.
        EnableCellsNettoBrutto(rgNettoBrutto.SelectedIndex = 0 Or rgNettoBrutto.SelectedIndex = -1)
        calculateAllFields()
    End Sub


    Private Sub RefreshCaption()
        Me.Text = colString("735") 'WfP - Warenkatalog
        ' For example, number 1001 with long text Schraube gives the translated title followed by
        ' " (1001 - Schraube)".
        Dim cap As String = " (" & ucnNummer.Value & " - " & uctLang.Value & ")"
        Me.Text = Me.Text & " " & cap
    End Sub

    Private Sub ValueData()
        ' Each query returns ID, code and long text in that order, which matches the
        ' ValueID/Value/ValueLong triple filled in RefreshData, and leaves out rows marked
        ' UNZULASSIG.
        C_Comm.uchSQL(uchEinheit, "SELECT T_ME.ID,T_ME.KURZ, T_ME.LANG FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0) = 0 ORDER BY LDNR")
        C_Comm.uchSQL(uchWarenGr, "SELECT T_WAREN_GR.ID,T_WAREN_GR.NUMMER, T_WAREN_GR.LANG FROM T_WAREN_GR WHERE ISNULL(T_WAREN_GR.UNZULASSIG,0) = 0 ORDER BY LDNR")

        C_Comm.uchSQL(uchMwst, "SELECT T_MWST.ID, T_MWST.KURZ, T_MWST.LANG FROM T_MWST WHERE ISNULL(T_MWST.UNZULASSIG,0) = 0 ORDER BY LDNR")

        C_Comm.uchSQL(uchACLorg, C_Uni.SQL_ACL_USER_ALL(False))

        ' Kostenart, like Erlosart below, also returns a _STANDART column, with NULL turned into
        ' 0.
        Dim strSQL As String = "SELECT T_KLR_KOSTENART.ID, T_KLR_KOSTENART.NUMMER,T_KLR_KOSTENART.LANG, ISNULL(T_KLR_KOSTENART.STANDART,0) _STANDART FROM T_KLR_KOSTENART " &
                               "WHERE  ISNULL(T_KLR_KOSTENART.UNZULASSIG,0) = 0 ORDER BY T_KLR_KOSTENART.LDNR, T_KLR_KOSTENART.NUMMER"
        C_Comm.uchSQL(uchKostenArt, strSQL)

        C_Comm.uchSQL(uchErlosArt, "SELECT T_KLR_ERLOSART.ID, T_KLR_ERLOSART.NUMMER,T_KLR_ERLOSART.LANG ,ISNULL(T_KLR_ERLOSART.STANDART,0) _STANDART FROM T_KLR_ERLOSART WHERE ISNULL(T_KLR_ERLOSART.UNZULASSIG,0)=0 ORDER BY T_KLR_ERLOSART.LDNR")

    End Sub

    Private Sub EnableButtons(pValue As Boolean)
        ' pValue True is view mode: the main group is disabled and save and cancel are off. False
        ' is edit mode, with the opposite settings.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        ' Editing, copying and document changes need view mode and a form that is not read-only.
        ' And is not short-circuiting, but with two Booleans it gives the same result as AndAlso.
        bbiBearbeiten.Enabled = (Not bolReadOnly And pValue)
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue

        bbiNeuUndKopie.Enabled = (Not bolReadOnly And pValue)
        bbiInfo.Enabled = pValue

        ' Entering edit mode moves to the Bemerkung tab and locks the document tab and ribbon
        ' group. In view mode the document group shows only when the document tab is selected and
        ' the record has an ID.
        If pValue = False Then
            xtcVertragData.SelectedTabPage = xtpBemerkung
            rpgDokumenten.Visible = False
            xtpKopfDoc.Enabled = False
        Else
            xtpKopfDoc.Enabled = True
            rpgDokumenten.Visible = (xtcVertragData.SelectedTabPage.Name = xtpKopfDoc.Name AndAlso IdWarenKatalog <> 0)
        End If

        bbiDocNeu.Enabled = (Not bolReadOnly And pValue)
        bbiDocOpen.Enabled = pValue
        bbiDocLoschen.Enabled = (Not bolReadOnly And pValue)
        bbiDocUp.Enabled = (Not bolReadOnly And pValue)
        bbiDocDown.Enabled = (Not bolReadOnly And pValue)

        bbiClose.Enabled = pValue

        ' The price grid and the net/gross choice are editable only while editing. Back in view
        ' mode, focus returns to the main group.
        abgvEinhPreise.OptionsBehavior.Editable = Not pValue
        rgNettoBrutto.Properties.ReadOnly = pValue
        rgNettoBrutto.TabStop = Not pValue
        If pValue Then gcMain.Focus()

    End Sub

    ''' <summary>
    ''' Returns what C_Delete.WARENKATALOG reports for the given ID string. Being Shared, it can be
    ''' called without an open form.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal pIDs As String) As Boolean
        If C_Delete.WARENKATALOG(pIDs) Then
            Return True
        End If
        Return False
    End Function

    Private Sub F_Warenkatalog_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button means the form is in edit mode. With Yes, the form stays open if
        ' save is still enabled after the click. With No, an existing record is reverted through
        ' cancel, while a new one simply closes.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes : bbiSpeichern.PerformClick() 'Änderungen speichern
                    If bbiSpeichern.Enabled Then e.Cancel = True : Exit Sub
                Case MsgBoxResult.No : If IdWarenKatalog <> 0 Then bbiAbbrechen.PerformClick() 'Nicht Speichern
                Case MsgBoxResult.Cancel : e.Cancel = True : Exit Sub
            End Select
        End If
        ' Reached only when closing goes ahead: the form position is stored and the MDI parent
        ' gets the change flag and record ID.
        C_Position.SaveFormDX(Me)
        c_mdi.MDIFormClose(Me.Handle, bolChange, IdWarenKatalog)
    End Sub


    Private Sub bbiBearbeiten_ItemClick(sender As System.Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' Switches to edit mode and puts the cursor on the number field.
        EnableButtons(False)
        ucnNummer.Focus()
    End Sub
End Class
