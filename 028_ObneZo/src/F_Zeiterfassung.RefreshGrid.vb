' Loads time-entry records into the grid with captions and number/date formatting, and can refocus
' a given record. It keeps the latitude and longitude fields' lock and required flags paired, and
' decides whether a geo position is required from configuration and the selected order.
' RefreshEingabePlicht stores the configured required state in uctGeoPositionLat.Tag, and
' RequiredGeoPosition reads it back. RefreshEingabePlicht must therefore run first for the
' configured requirement to take precedence. On closing, the form handles pending changes, saves
' both grid layouts and reports the close to the MDI host.
Imports DevExpress.XtraGrid

Partial Public Class F_Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Rebuilds the grid from the database and restyles its columns. A pSelID of 0 means no record
    ''' is refocused; otherwise the row with that ID is focused and loaded.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        Dim mGridLocate As Integer
        ' The select list is completed by GetFromWhere, which must define every alias used here
        ' (TS, ARB, MSCH, WK, GEO_POS, ADR_ERFASSER, ADR_FREIGABE and the lookup tables). KOSTEN
        ' is MENGE times KOSTEN_SATZ times the wage type's cost factor, with the factor defaulting
        ' to 1, rounded to 2 places; e.g. 7.5 × 40 × 1.25 = 375.00. LATITUDE is the STY coordinate
        ' and LONGITUDE the STX coordinate.
        Dim mSQL As String = "SELECT" &
                   " ZEIT_ERFASSUNG.ID, ZEIT_ERFASSUNG.DATUM_BUCHUNG, ZEIT_ERFASSUNG.DATUM_FREIGABE, ZEIT_ERFASSUNG.ID_ACL, ACL.KURZ AS ACL_KURZ," &
                   " ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF, AUFTRAG_KOPF.NUMMER AS AUFTRAG_KOPFNUMMER, AUFTRAG_KOPF.NAME AS AUFTRAG_KOPFNAME," &
                   " ZEIT_ERFASSUNG.ID_ADR_ARB,ADR.NUMMER AS ADRNUMMER, ADR.KURZBEZEICHNUNG AS ADRKURZBEZEICHNUNG," &
                   " ZEIT_ERFASSUNG.ID_MASCHINENBUCH, MASCHINENBUCH.NUMMER AS MASCHINENBUCHNUMMER, MASCHINENBUCH.NAME AS MASCHINENBUCHNAME," &
                   " ZEIT_ERFASSUNG.ID_WARENKATALOG, WARENKATALOG.NUMMER AS WARENKATALOGNUMMER ,WARENKATALOG.LANG AS WARENKATALOGLANG," &
                   " TS.TAGESUMME," &
                   " ADR_ERFASSER.KURZBEZEICHNUNG AS ADR_ERFASSER_KURZ, ADR_FREIGABE.KURZBEZEICHNUNG AS ADR_FREIGABE_KURZ," &
                   " ZEIT_ERFASSUNG.ID_T_KLR_LOHNARTEN, T_KLR_LOHNARTEN.NUMMER AS T_KLR_LOHNARTENNUMMER, T_KLR_LOHNARTEN.LANG AS T_KLR_LOHNARTENLANG, ISNULL(T_KLR_LOHNARTEN.MASCHINEN,0) as MASCHINEN," &
                   " ZEIT_ERFASSUNG.TIME_START, ZEIT_ERFASSUNG.TIME_STOP," &
                   " ZEIT_ERFASSUNG.NICHT_VERRECHNEN," &
                   " ZEIT_ERFASSUNG.ERFASSUNGSMENGE, ZEIT_ERFASSUNG.MENGE,T_ME.KURZ AS T_MEKURZ," &
                   " ZEIT_ERFASSUNG.ID_T_KLR_STUNDENFAKTOR, T_KLR_STUNDENFAKTOR.KURZ AS T_KLR_STUNDENFAKTORKURZ, T_KLR_STUNDENFAKTOR.LANG AS T_KLR_STUNDENFAKTORLANG," &
                   " ZEIT_ERFASSUNG.ID_T_KLR_KOSTENTRAEGER, T_KLR_KOSTENTRAEGER.NUMMER AS T_KLR_KOSTENTRAEGERNUMMER, T_KLR_KOSTENTRAEGER.LANG AS T_KLR_KOSTENTRAEGERLANG," &
                   " ZEIT_ERFASSUNG.ID_T_KLR_TAETIGKEIT, T_KLR_TAETIGKEIT.NUMMER AS T_KLR_TAETIGKEITNUMMER, T_KLR_TAETIGKEIT.LANG AS T_KLR_TAETIGKEITLANG," &
                   " ZEIT_ERFASSUNG.ID_T_QUASATOR,T_QUASATOR.WO_KURZ,T_QUASATOR.WO_LANG," &
                   " ZEIT_ERFASSUNG.ID_T_KLR_KOSTENART, T_KLR_KOSTENART.NUMMER AS T_KLR_KOSTENARTNUMMER, T_KLR_KOSTENART.LANG AS T_KLR_KOSTENARTLANG," &
                   " ZEIT_ERFASSUNG.ID_T_KLR_PROJEKT, T_KLR_PROJEKT.NUMMER AS T_KLR_PROJEKTNUMMER, T_KLR_PROJEKT.LANG AS T_KLR_PROJEKTLANG," &
                   " ZEIT_ERFASSUNG.ID_T_KLR_ERLOESGRUPPE, T_KLR_ERLOESGRUPPE.NUMMER AS T_KLR_ERLOESGRUPPENUMMER, T_KLR_ERLOESGRUPPE.LANG AS T_KLR_ERLOESGRUPPELANG," &
                   " ZEIT_ERFASSUNG.ID_T_KLR_BETRIEBSNR, T_KLR_BETRIEBSNR.NUMMER AS T_KLR_BETRIEBSNRNUMMER, T_KLR_BETRIEBSNR.LANG AS T_KLR_BETRIEBSNRLANG," &
                   " ZEIT_ERFASSUNG.ID_OBRINO_KOPF,OBRINO_KOPF.NAME OBRINO_KOPFNAME,OBRINO_KOPF.BEMERKUNG OBRINO_KOPFBEMERKUNG," &
                   " ZEIT_ERFASSUNG.KOSTEN_SATZ, ISNULL(ZEIT_ERFASSUNG.GESPERRT,0) AS GESPERRT, " &
                   " ROUND(ZEIT_ERFASSUNG.MENGE*ZEIT_ERFASSUNG.KOSTEN_SATZ*ISNULL(T_KLR_KOSTENFAKTOR.FAKTOR,1),2) AS KOSTEN," &
                   " T_KLR_LOHNARTEN.ID_T_KLR_KOSTENFAKTOR,T_KLR_KOSTENFAKTOR.NUMMER AS T_KLR_KOSTENFAKTORNUMMER,T_KLR_KOSTENFAKTOR.LANG AS T_KLR_KOSTENFAKTORLANG," &
                   " ZEIT_ERFASSUNG.BEMERKUNG," &
                   " ARB.ID_AUFTRAG_KOPF AS EXISTARBEITER, MSCH.ID_AUFTRAG_KOPF AS EXISTSMASCHINE, WK.ID_AUFTRAG_KOPF AS EXISTSWARENKATALOG," &
                   " ZEIT_ERFASSUNG.ID_GEO_POSITION," &
                   " GEO_POS.GEO.STSrid  AS SRID, " &
                   " GEO_POS.GEO.STY As LATITUDE," &
                   " GEO_POS.GEO.STX As LONGITUDE " & GetFromWhere("ZEIT_ERFASSUNG")
        ' The data is bound before the loop below, because the loop styles the view's columns by
        ' FieldName.
        gcArbeitsZeit.DataSource = DorlaVex.C_Data.Table(mSQL)
        With gvArbeitsZeit
            Dim mi As Integer
            ' Each listed field gets the label of its matching input control or a ColString text,
            ' so grid headers match the edit form. Every other field is hidden and cannot be
            ' moved, including ID, the *NUMMER fields, the EXIST* markers and SRID.
            For mi = 0 To .Columns.Count - 1
                Select Case .Columns(mi).FieldName
                    Case "DATUM_BUCHUNG"
                        .Columns(mi).Caption = ucdBuchungsDatum.ValueCaption
                        .Columns(mi).ColumnEdit = JalviVia.C_GridDX.FormatColDate()
                    Case "ACL_KURZ"
                        .Columns(mi).Caption = ColString("90")
                    Case "AUFTRAG_KOPFNUMMER"
                        .Columns(mi).Caption = ColString("1556")
                    Case "AUFTRAG_KOPFNAME"
                        .Columns(mi).Caption = uchAuftrag_Kopf.ValueCaption
                    Case "ADRKURZBEZEICHNUNG"
                        .Columns(mi).Caption = uchArbeiter.ValueCaption
                    Case "MASCHINENBUCHNAME"
                        .Columns(mi).Caption = uchMaschinenbuch.ValueCaption
                    Case "WARENKATALOGNUMMER"
                        .Columns(mi).Caption = ColString("2274")
                    Case "WARENKATALOGLANG"
                        .Columns(mi).Caption = ColString("2273")
                    Case "T_KLR_LOHNARTENLANG"
                        .Columns(mi).Caption = uchLohnarten.ValueCaption
                    Case "MENGE"
                        .Columns(mi).Caption = ucnMenge.ValueCaption
                        .Columns(mi).ColumnEdit = JalviVia.C_GridDX.FormatColNum("0.00")
                    Case "T_MEKURZ"
                        .Columns(mi).Caption = ColString("344")
                    Case "T_KLR_STUNDENFAKTORLANG"
                        .Columns(mi).Caption = uchStundenFaktor.ValueCaption
                    Case "T_KLR_KOSTENTRAEGERLANG"
                        .Columns(mi).Caption = uchKostenTraeger.ValueCaption
                    Case "T_KLR_TAETIGKEITLANG"
                        .Columns(mi).Caption = uchTaetigKeit.ValueCaption
                    Case "T_KLR_KOSTENARTLANG"
                        .Columns(mi).Caption = uchKostenArt.ValueCaption
                    Case "T_KLR_PROJEKTLANG"
                        .Columns(mi).Caption = uchProjekt.ValueCaption
                    Case "T_KLR_ERLOESGRUPPELANG"
                        .Columns(mi).Caption = uchErloesGruppe.ValueCaption
                    Case "T_KLR_BETRIEBSNRLANG"
                        .Columns(mi).Caption = uchBetriebsNr.ValueCaption
                    Case "OBRINO_KOPFNAME"
                        .Columns(mi).Caption = uchObrinoMassnahme.ValueCaption
                    Case "WO_LANG"
                        .Columns(mi).Caption = uchQuasator.ValueCaption
                    Case "KOSTEN_SATZ"
                        .Columns(mi).Caption = ucnKostenSatz.ValueCaption
                        .Columns(mi).ColumnEdit = JalviVia.C_GridDX.FormatColNum("0.00")
                    Case "T_KLR_KOSTENFAKTORLANG"
                        .Columns(mi).Caption = uchKostenFaktor.ValueCaption
                    Case "BEMERKUNG"
                        .Columns(mi).Caption = ucrBemerkung.ValueCaption
                    Case "KOSTEN"
                        .Columns(mi).Caption = ucnKosten.ValueCaption
                        .Columns(mi).ColumnEdit = JalviVia.C_GridDX.FormatColNum("0.00")
                    Case "GESPERRT"
                        .Columns(mi).Caption = uccGESPERRT.ValueCaption
                    Case "NICHT_VERRECHNEN"
                        .Columns(mi).Caption = uccNichtVerrechnen.ValueCaption
                    Case "ADR_ERFASSER_KURZ"
                        .Columns(mi).Caption = uctErfasserWeb.ValueCaption
                    Case "ADR_FREIGABE_KURZ"
                        .Columns(mi).Caption = uctFreigabeWeb.ValueCaption
                    Case "DATUM_FREIGABE"
                        .Columns(mi).Caption = ucdFreigabeDatum.ValueCaption
                    Case "LATITUDE"
                        .Columns(mi).Caption = uctGeoPositionLat.ValueCaption
                    Case "LONGITUDE"
                        .Columns(mi).Caption = uctGeoPositionLong.ValueCaption
                    Case Else
                        .Columns(mi).Visible = False
                        .Columns(mi).OptionsColumn.AllowMove = False
                End Select
            Next
        End With
        ' LocateByDisplayText compares the hidden ID column's display text, starting at row handle
        ' mGridLocate, which is still 0 here. Integer.MinValue means no match, and the current
        ' focus is then left unchanged.
        If pSelID <> 0 Then
            mGridLocate = gvArbeitsZeit.LocateByDisplayText(mGridLocate, gvArbeitsZeit.Columns.Item("ID"), CStr(pSelID))
            If mGridLocate <> Integer.MinValue Then
                gvArbeitsZeit.FocusedRowHandle = mGridLocate
                ' The focused-row handler is called directly with Nothing for both arguments, so
                ' it must work without a sender or event args.
                gvStamm_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the stored mandatory and locked settings for "ZEITERFASSUNG" to the form's controls.
    ''' It then treats latitude and longitude as one unit: if either is locked, both are locked; if
    ''' either is required, both are required. For example, a setting that requires only longitude
    ''' makes both required.
    ''' </summary>
    Private Sub RefreshEingabePlicht()
        LanreTo.C_Controls.RefreshEingabePlicht(Controls, "ZEITERFASSUNG")
        If uctGeoPositionLat.ValueLock Or uctGeoPositionLong.ValueLock Then
            uctGeoPositionLat.ValueLock = True
            uctGeoPositionLong.ValueLock = True
        End If
        If uctGeoPositionLat.ValueRequired Or uctGeoPositionLong.ValueRequired Then
            uctGeoPositionLat.ValueRequired = True
            uctGeoPositionLong.ValueRequired = True
        End If
        ' Keeps the configured, already paired required state so that RequiredGeoPosition can
        ' apply it later on top of the order's own flag.
        uctGeoPositionLat.Tag = uctGeoPositionLat.ValueRequired
    End Sub


    ''' <summary>
    ''' Sets geo position as required when the configuration demands it (read from Tag) or when the
    ''' selected order has IST_GEO_PFLICHT set. If Tag was never filled, the configuration part
    ''' counts as False.
    ''' </summary>
    Private Sub RequiredGeoPosition()
        Dim mGeoPflicht As Boolean = False
        Dim mGeoPflichtEPT As Boolean = uctGeoPositionLat.Tag IsNot Nothing AndAlso CBool(uctGeoPositionLat.Tag)
        ' An empty ValueID means no order is selected, so only the configured flag applies.
        If uchAuftrag_Kopf.ValueID <> "" Then
            ' The one-row derived table M, left-joined to AUFTRAG_KOPF, always returns one row, so
            ' Rows(0) exists. A missing order yields 0 through ISNULL. CLng(Val(...)) turns the ID
            ' into a number, so "0" & 123 becomes the literal 0123. A non-numeric ID becomes 00,
            ' which matches no order.
            mGeoPflicht = DorlaVex.C_Data.Table("SELECT ISNULL(AUFTRAG_KOPF.IST_GEO_PFLICHT,0)  IST_GEO_PFLICHT FROM (SELECT 0" & CLng(Val(uchAuftrag_Kopf.ValueID)) & " AS ID) M LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID= M.ID").Rows(0).Item(0)
        End If
        ' This equals mGeoPflichtEPT OrElse mGeoPflicht. The configured requirement can only add a
        ' requirement, never remove the order's.
        uctGeoPositionLat.ValueRequired = If(mGeoPflichtEPT, True, mGeoPflicht)
        uctGeoPositionLong.ValueRequired = If(mGeoPflichtEPT, True, mGeoPflicht)
    End Sub

    ''' <summary>
    ''' An enabled save button is taken to mean unsaved changes. Yes saves, and if the button is
    ''' still enabled afterwards the save did not finish, so closing is cancelled. No discards the
    ''' changes through Abbrechen and then closes. Cancel keeps the form open.
    ''' </summary>
    Private Sub F_Zeiterfassung_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case CalneRio.C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes : bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No : bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' Reached only when closing goes ahead. It stores the layout of both grids, then reports
        ' the close to the MDI host with the change flag and the current entry ID.
        LanviVo.C_Position.SaveFormDX(Me, {gcArbeitsZeit, gcSummenKontrolle})
        CalbeTra.c_mdi.MDIFormClose(Handle, bolChange, IdZeitErfassung)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Close raises FormClosing, so the unsaved-changes prompt also applies to this button.
        Close()
    End Sub

End Class
