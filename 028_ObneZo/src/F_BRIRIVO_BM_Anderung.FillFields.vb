Imports DevExpress.XtraBars

Partial Public Class F_BRIRIVO_BM_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Appends one entry per unlocked field and never clears arlFields, so each further call adds
    ''' the same entries again. The entries keep this order.
    ''' </summary>
    Private Sub FillFields()

        ' Each entry has four parts: the control, an empty string, the column as TABLE.COLUMN, and
        ' a number. A locked field gets no entry, so its column is left out of the update.
        If Not Me.ucBM.uctNummerExtern.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uctNummerExtern, "", "BEREITSMELDUNG.NUMMER_EXTERN", 3})
        If Not Me.ucBM.uchVertragKV.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchVertragKV, "", "BEREITSMELDUNG.ID_VERTRAG_KOPF", 33})
        If Not Me.ucBM.uctVertragNrExtKV.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uctVertragNrExtKV, "", "BEREITSMELDUNG.LIEFERANT_VERTRAG_NR", 64})
        If Not Me.ucBM.uchVertragKunde.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchVertragKunde, "", "BEREITSMELDUNG.ID_VERTRAG_KOPF_KUNDE", 62})
        If Not Me.ucBM.uctVertragNrExt.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uctVertragNrExt, "", "BEREITSMELDUNG.VERTRAG_NR_EXTERN", 34})
        If Not Me.ucBM.uctProjekt.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uctProjekt, "", "BEREITSMELDUNG.PROJEKT_NR_EXTERN", 4})
        If Not Me.ucBM.uchACLOrg.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchACLOrg, "", "BEREITSMELDUNG.ID_ACL_ORG", 55})
        If Not Me.ucBM.uchKunde.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchKunde, "", "BEREITSMELDUNG.ID_ADR_KUNDE", 58})
        If Not Me.ucBM.uchEinkaufer.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchEinkaufer, "", "BEREITSMELDUNG.ID_ADR_EINKAUFER", 9})
        If Not Me.ucBM.uchLieferant.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchLieferant, "", "BEREITSMELDUNG.ID_ADR_LIEFERANT", 7})
        If Not Me.ucBM.uchSublieferant.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchSublieferant, "", "BEREITSMELDUNG.ID_ADR_SUBLIEFERANT", 26})
        If Not Me.ucBM.uchVorschlagFrachter.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchVorschlagFrachter, "", "BEREITSMELDUNG.ID_ADR_TRANSPORTER", 10})
        If Not Me.ucBM.uchAbholadresse.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchAbholadresse, "", "BEREITSMELDUNG.ID_ADR_ABHOLADRESSE", 60})
        If Not Me.ucBM.uchLogistikoordinator.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchLogistikoordinator, "", "BEREITSMELDUNG.ID_ADR_LOGISTIKKOORDINATOR", 28})
        If Not Me.ucBM.uchLogistikansprechpartner.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchLogistikansprechpartner, "", "BEREITSMELDUNG.ID_ADR_LOGISTIKANSPRECHPARTNER", 30})
        If Not Me.ucBM.uchVorschlagZieladresse.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchVorschlagZieladresse, "", "BEREITSMELDUNG.ID_ADR_LIEFERUNG", 12})
        ' Latitude and longitude are added even when locked, because no ValueLock check is made
        ' here. Latitude maps to STY and longitude to STX, so swapping these two lines would swap
        ' the axes.
        arlFields.Add(New Object() {Me.ucBM.uctGeoPositionLat, "", "GEO_POSITION.GEO.STY", 50})
        arlFields.Add(New Object() {Me.ucBM.uctGeoPositionLong, "", "GEO_POSITION.GEO.STX", 51})
        If Not Me.ucBM.ucdDatumVon.ValueLock Then arlFields.Add(New Object() {Me.ucBM.ucdDatumVon, "", "BEREITSMELDUNG.DATUM_VON", 5})
        If Not Me.ucBM.ucdDatumBis.ValueLock Then arlFields.Add(New Object() {Me.ucBM.ucdDatumBis, "", "BEREITSMELDUNG.DATUM_BIS", 6})
        ' The time editors follow the lock of their date field, so a locked date cannot be changed
        ' through its time part while the date itself stays out of the list.
        Me.ucBM.teDatumVon.Enabled = Not Me.ucBM.ucdDatumVon.ValueLock
        Me.ucBM.teDatumBis.Enabled = Not Me.ucBM.ucdDatumBis.ValueLock
        If Not Me.ucBM.uchTransportmittel.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchTransportmittel, "", "BEREITSMELDUNG.ID_T_TRANSPORTMITTEL", 37})
        If Not Me.ucBM.uchAbfOrt.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchAbfOrt, "", "BEREITSMELDUNG.ID_ADR_LAGERPLATZ", 31})
        If Not Me.ucBM.uchGKL.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchGKL, "", "BEREITSMELDUNG.ID_T_GKL", 49})
        If Not Me.ucBM.uchHolzsorte.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchHolzsorte, "", "BEREITSMELDUNG.ID_T_HOLZSORTE", 16})
        If Not Me.ucBM.uchHolzart.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchHolzart, "", "BEREITSMELDUNG.ID_T_HOLZART", 17})
        If Not Me.ucBM.uchSTKL.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchSTKL, "", "BEREITSMELDUNG.ID_T_STKL", 69})
        If Not Me.ucBM.ucnLange.ValueLock Then arlFields.Add(New Object() {Me.ucBM.ucnLange, "", "BEREITSMELDUNG.LAENGE", 70})
        If Not Me.ucBM.ucnGesamtMenge.ValueLock Then arlFields.Add(New Object() {Me.ucBM.ucnGesamtMenge, "", "BEREITSMELDUNG.MENGE_GESAMT", 14})
        If Not Me.ucBM.ucnMengeFreigAbfracht.ValueLock Then arlFields.Add(New Object() {Me.ucBM.ucnMengeFreigAbfracht, "", "BEREITSMELDUNG.MENGE_FREIG_ABFRACHT", 38})
        If Not Me.ucBM.ucnMaxProTagMenge.ValueLock Then arlFields.Add(New Object() {Me.ucBM.ucnMaxProTagMenge, "", "BEREITSMELDUNG.MENGE_TAG", 39})
        If Not Me.ucBM.uccImmerBefahrbar.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uccImmerBefahrbar, "", "BEREITSMELDUNG.IST_IMMER_BEFAHRBAR", 36})
        If Not Me.ucBM.uchME.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uchME, "", "BEREITSMELDUNG.ID_T_ME", 15})
        If Not Me.ucBM.uctPoiSymbol.ValueLock Then arlFields.Add(New Object() {Me.ucBM.uctPoiSymbol, "", "BEREITSMELDUNG.KARTE_SYMBOL", 72})
    End Sub

    ''' <summary>
    ''' Closing goes through the normal form close, so any FormClosing handlers still run.
    ''' </summary>
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
End Class
