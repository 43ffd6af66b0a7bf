' Builds SQL literal text from .NET values and fills the form's field list, which pairs editor
' controls with database columns. FormatSQLfield chooses the literal's form from the value's
' runtime type name. FillFields appends one entry to arlFields per unlocked editor, adds the two
' geo-position editors unconditionally, and switches the time editors to match the date locks.
' Each call only appends, so calling FillFields again without clearing arlFields duplicates
' entries.
Imports CalbeTra.c_format

Partial Public Class F_BRIRIVO_Anliefer_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Function FormatSQLfield(ByVal obj As Object) As String
        ' Starts as NULL, so DBNull and any type not listed below yield the SQL keyword NULL.
        Dim sRes As String = "NULL"
        ' GetType needs an instance, so a Nothing argument raises an exception here instead of
        ' producing NULL.
        Select Case obj.GetType.Name
            Case "String"
                ' Embedded single quotes are doubled, so it's becomes 'it''s'; an empty string
                ' becomes NULL rather than ''.
                sRes = IIf(obj.ToString = "", "NULL", String.Format("'{0}'", Replace(obj, "'", "''")))
            Case "DateTime"
                If obj.ToString = "" Then
                    sRes = "NULL"
                Else
                    ' The value is first written as dd.MM.yyyy, so any time of day is dropped
                    ' before TransDate_toSQL converts it.
                    sRes = TransDate_toSQL(to_string(obj, "dd.MM.yyyy"))
                End If
            Case "Int32", "Int64"

                sRes = IIf(obj.ToString = "", "NULL", obj)
            Case "Decimal", "Double"
                ' Replacing the comma makes the text culture-independent: 3,5 from a comma-decimal
                ' culture becomes 3.5.
                sRes = IIf(obj.ToString = "", "NULL", obj.ToString.Replace(",", "."))
            Case "Boolean"
                ' Booleans become the numbers 1 and 0.
                sRes = IIf(obj = True, 1, 0)
            Case "DBNull"
                sRes = "NULL"
        End Select

        Return sRes
    End Function

    Private Sub FillFields()

        ' Each entry holds the control, an empty string, the qualified column name and a numeric
        ' code; locked editors get no entry.
        If Not ucALB.uctNummerExtern.ValueLock Then arlFields.Add(New Object() {ucALB.uctNummerExtern, "", "ANLIEFERBESTAETIGUNG.NUMMER_EXTERN", 3})
        If Not ucALB.uchVertragKV.ValueLock Then arlFields.Add(New Object() {ucALB.uchVertragKV, "", "ANLIEFERBESTAETIGUNG.ID_VERTRAG_KOPF", 19})
        If Not ucALB.uctVertragNrExtKV.ValueLock Then arlFields.Add(New Object() {ucALB.uctVertragNrExtKV, "", "ANLIEFERBESTAETIGUNG.LIEFERANT_VERTRAG_NR", 69})
        If Not ucALB.uchVertragKunde.ValueLock Then arlFields.Add(New Object() {ucALB.uchVertragKunde, "", "ANLIEFERBESTAETIGUNG.ID_VERTRAG_KOPF_KUNDE", 67})
        If Not ucALB.uctVertragNrExtKunde.ValueLock Then arlFields.Add(New Object() {ucALB.uctVertragNrExtKunde, "", "ANLIEFERBESTAETIGUNG.KUNDE_VERTRAG_NR", 70})

        If Not ucALB.uchBM.ValueLock Then arlFields.Add(New Object() {ucALB.uchBM, "", "ANLIEFERBESTAETIGUNG.ID_BEREITSMELDUNG", 52})
        If Not ucALB.uchACLOrg.ValueLock Then arlFields.Add(New Object() {ucALB.uchACLOrg, "", "ANLIEFERBESTAETIGUNG.ID_ACL_ORG", 60})
        If Not ucALB.uchKunde.ValueLock Then arlFields.Add(New Object() {ucALB.uchKunde, "", "ANLIEFERBESTAETIGUNG.ID_ADR_KUNDE", 24})
        If Not ucALB.uchEinkaufer.ValueLock Then arlFields.Add(New Object() {ucALB.uchEinkaufer, "", "ANLIEFERBESTAETIGUNG.ID_ADR_EINKAUFER", 8})
        If Not ucALB.uchLieferant.ValueLock Then arlFields.Add(New Object() {ucALB.uchLieferant, "", "ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERANT", 6})
        If Not ucALB.uchSublieferant.ValueLock Then arlFields.Add(New Object() {ucALB.uchSublieferant, "", "ANLIEFERBESTAETIGUNG.ID_ADR_SUBLIEFERANT", 26})
        If Not ucALB.uchTransporteur.ValueLock Then arlFields.Add(New Object() {ucALB.uchTransporteur, "", "ANLIEFERBESTAETIGUNG.ID_ADR_TRANSPORTER", 9})
        If Not ucALB.uchAbholadresse.ValueLock Then arlFields.Add(New Object() {ucALB.uchAbholadresse, "", "ANLIEFERBESTAETIGUNG.ID_ADR_ABHOLADRESSE", 65})
        If Not ucALB.uchLogistikoordinator.ValueLock Then arlFields.Add(New Object() {ucALB.uchLogistikoordinator, "", "ANLIEFERBESTAETIGUNG.ID_ADR_LOGISTIKKOORDINATOR", 28})
        If Not ucALB.uchLogistikansprechpartner.ValueLock Then arlFields.Add(New Object() {ucALB.uchLogistikansprechpartner, "", "ANLIEFERBESTAETIGUNG.ID_ADR_LOGISTIKANSPRECHPARTNER", 30})
        If Not ucALB.uchLieferadresse.ValueLock Then arlFields.Add(New Object() {ucALB.uchLieferadresse, "", "ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERUNG", 11})

        ' Latitude and longitude are added even when locked, mapped to the Y (STY) and X (STX)
        ' parts of the geo column.
        arlFields.Add(New Object() {ucALB.uctGeoPositionLat, "", "GEO_POSITION.GEO.STY", 61})
        arlFields.Add(New Object() {ucALB.uctGeoPositionLong, "", "GEO_POSITION.GEO.STX", 62})

        If Not ucALB.ucdDatumVon.ValueLock Then arlFields.Add(New Object() {ucALB.ucdDatumVon, "", "ANLIEFERBESTAETIGUNG.DATUM_VON", 4})
        If Not ucALB.ucdDatumBis.ValueLock Then arlFields.Add(New Object() {ucALB.ucdDatumBis, "", "ANLIEFERBESTAETIGUNG.DATUM_BIS", 5})

        ' The time editors can be changed only while their date editor is unlocked.
        ucALB.teDatumVon.Enabled = Not ucALB.ucdDatumVon.ValueLock
        ucALB.teDatumBis.Enabled = Not ucALB.ucdDatumBis.ValueLock

        If Not ucALB.uchTransportmittel.ValueLock Then arlFields.Add(New Object() {ucALB.uchTransportmittel, "", "ANLIEFERBESTAETIGUNG.ID_T_TRANSPORTMITTEL", 37})
        If Not ucALB.uchGKL.ValueLock Then arlFields.Add(New Object() {ucALB.uchGKL, "", "ANLIEFERBESTAETIGUNG.ID_T_GKL", 15})
        If Not ucALB.uchHolzsorte.ValueLock Then arlFields.Add(New Object() {ucALB.uchHolzsorte, "", "ANLIEFERBESTAETIGUNG.ID_T_HOLZSORTE", 16})
        If Not ucALB.uchHolzart.ValueLock Then arlFields.Add(New Object() {ucALB.uchHolzart, "", "ANLIEFERBESTAETIGUNG.ID_T_HOLZART", 17})
        If Not ucALB.ucnMenge.ValueLock Then arlFields.Add(New Object() {ucALB.ucnMenge, "", "ANLIEFERBESTAETIGUNG.MENGE", 13})
        If Not ucALB.uchME.ValueLock Then arlFields.Add(New Object() {ucALB.uchME, "", "ANLIEFERBESTAETIGUNG.ID_T_ME", 14})

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Closes the form without further checks.
        Me.Close()
    End Sub

End Class
