' Keeps the detail panel of F_HAB in step with the focused row of the gvHabdaten grid. On each
' focus change the handler either clears every detail control and the form-level fields, or copies
' the row's columns into lookup, numeric, text, date and check controls. While copying, it derives
' water content, the per-unit quantity object cl_Menge and the Mantel piece total. The heights
' header and its tables (drVarHoehen, dtHoehen, dtHabHoehen) are loaded only when the row's TYP is
' HOEHEN. It finishes by calling the document, certificate and EUDR refreshes and then the button
' and required-field updates.
Imports System.Drawing.Text
Imports System.Security.Claims
Imports DevExpress.Utils.CommandLine
Imports DevExpress.XtraBars.Design
Imports DevExpress.XtraEditors.Mask.Design
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting.NativeBricks
Imports DevExpress.XtraRichEdit.Design
Imports DevExpress.XtraRichEdit.Model.History
Imports WfpAppTemplateWinFormsDX.Classes.Globals
Imports CalbeTra.c_format
Imports DorlaVex
Imports ObneZo.Classes


Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Runs on every focus change in gvHabdaten, including a move to a group row or to no row at
    ''' all. The whole panel is rebuilt from scratch each time rather than updated field by field.
    ''' </summary>
    Private Sub gvHabdaten_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvHabdaten.FocusedRowChanged

        ' Stays 0 when no data row is focused. In that case the heights query below is never
        ' reached, because the Höhen button is hidden in that branch.
        Dim l_id As Integer = 0
        ' These refreshes run before the row is read, with 0 and -1. When a data row is focused
        ' they are called again with its ID, so these arguments only remain in effect when nothing
        ' is focused.
        RefreshHabDoc(0)
        RefreshHabZertificate(-1)
        RefreshHabEUDR(-1)

        Dim dr As DataRow = gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)
        ' A negative handle or a Nothing row (for example a group row) counts as empty. Every
        ' control and form field that the other branch fills is blanked here, so no values from
        ' the previously focused row stay visible.
        If gvHabdaten.FocusedRowHandle < 0 OrElse gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle) Is Nothing Then
            uchHabart.Value = ""
            uchErfassungsart.ValueID = ""
            uchErfassungsart.Value = ""
            uchErfassungsart.ValueLong = ""
            uctErfassungsgruppe.Value = ""
            uctLosKopf.Tag = ""
            uctLosKopf.Value = ""
            uctPolter.Tag = ""
            uctPolter.Value = ""
            ucnStammNr.Value = ""
            uchHolzart.ValueID = ""
            uchHolzart.Value = ""
            uchHolzart.ValueLong = ""
            uchHolzsorte.ValueID = ""
            uchHolzsorte.Value = ""
            uchHolzsorte.ValueLong = ""
            uchGkl.ValueID = ""
            uchGkl.Value = ""
            uchGkl.ValueLong = ""
            uchNA.ValueID = ""
            uchNA.Value = ""
            uchNA.ValueLong = ""
            uchKalamitat.ValueID = ""
            uchKalamitat.Value = ""
            uchKalamitat.ValueLong = ""
            uchQuasator.ValueID = ""
            uchQuasator.Value = ""
            uchQuasator.ValueLong = ""
            uchGemarkung.ValueID = ""
            uchGemarkung.Value = ""
            uchGemarkung.ValueLong = ""
            uctAbfOrtNameHAB.Value = ""
            ucnTrocken.Value = ""
            ucnWasserGehalt.Value = ""
            ucnZopfdurchmesser.Value = ""
            uchStkl.ValueID = ""
            uchStkl.Value = ""
            uchStkl.ValueLong = ""
            ucnRindeWert.Value = ""
            tsRindeProzent.IsOn = False
            ucnLaenge.Value = ""
            ucnDm.Value = ""
            ucnStk.Value = ""
            ' With no row there is no piece count, so the piece number is not marked as required.
            ucnStammNr.ValueRequired = False
            ucnUFakt.Value = ""
            tsUFakt.IsOn = False
            ucnMenge.Value = ""
            uchKlst.ValueID = ""
            uchKlst.Value = ""
            uchKlst.ValueLong = ""
            ucnKubatur.Value = ""
            uchFarbe.ValueID = ""
            uchFarbe.Value = ""
            uchFarbe.ValueLong = ""
            uchMe.ValueID = ""
            uchMe.Value = ""
            uchMe.ValueLong = ""
            uchRindenkennz.ValueID = ""
            uchRindenkennz.Value = ""
            uchRindenkennz.ValueLong = ""
            uchProjektHab.ValueID = ""
            uchProjektHab.Value = ""
            uchProjektHab.ValueLong = ""
            uchKostentragerHab.ValueID = ""
            uchKostentragerHab.Value = ""
            uchKostentragerHab.ValueLong = ""
            uchErlossGruppeHab.ValueID = ""
            uchErlossGruppeHab.Value = ""
            uchErlossGruppeHab.ValueLong = ""
            uchBetriebsNrHab.ValueID = ""
            uchBetriebsNrHab.Value = ""
            uchBetriebsNrHab.ValueLong = ""
            uchObrinoMassnahme.ValueID = ""
            uchObrinoMassnahme.Value = ""
            uchObrinoMassnahme.ValueLong = ""
            uchAuftrag_Kopf.ValueID = ""
            uchAuftrag_Kopf.Value = ""
            uchAuftrag_Kopf.ValueLong = ""
            ucRTFBemerkungHab.Value = ""
            uchRelTable1Hab.ValueID = ""
            uchRelTable1Hab.Value = ""
            uchRelTable1Hab.ValueLong = ""
            uchRelTable2Hab.ValueID = ""
            uchRelTable2Hab.Value = ""
            uchRelTable2Hab.ValueLong = ""
            uchRelTable3Hab.ValueID = ""
            uchRelTable3Hab.Value = ""
            uchRelTable3Hab.ValueLong = ""
            uchRelTable4Hab.ValueID = ""
            uchRelTable4Hab.Value = ""
            uchRelTable4Hab.ValueLong = ""
            uchRelTable5Hab.ValueID = ""
            uchRelTable5Hab.Value = ""
            uchRelTable5Hab.ValueLong = ""

            ucdFreiDatum1Hab.Value = ""
            ucdFreiDatum2Hab.Value = ""
            ucdFreiDatum3Hab.Value = ""
            ucdFreiDatum4Hab.Value = ""
            ucdFreiDatum5Hab.Value = ""
            uctFreiText1Hab.Value = ""
            uctFreiText2Hab.Value = ""
            uctFreiText3Hab.Value = ""
            uctFreiText4Hab.Value = ""
            uctFreiText5Hab.Value = ""
            ucnFreiNum1Hab.Value = ""
            ucnFreiNum2Hab.Value = ""
            ucnFreiNum3Hab.Value = ""
            ucnFreiNum4Hab.Value = ""
            ucnFreiNum5Hab.Value = ""
            uccFreiBit1Hab.ValueChecked = False
            uccFreiBit2Hab.ValueChecked = False
            uccFreiBit3Hab.ValueChecked = False
            uccFreiBit4Hab.ValueChecked = False
            uccFreiBit5Hab.ValueChecked = False


            ucnLKW_Brutto.Value = ""
            ucnLKW_Tara.Value = ""
            ucnSchale_Brutto.Value = ""
            ucnSchale_Netto.Value = ""

            ' Form-level state read from the row is reset alongside the controls, so later code
            ' sees no capture type and no Mantel for an empty selection.
            Erfassungsart_EINZELSTAMM_CALC = False
            Erfassungsart_TYP = ""

            ' cl_Menge is emptied as a whole here, whereas the else branch sets each unit's
            ' quantity, factor and manual flag one by one.
            cl_Menge.SetNull()

            ID_Mantel = ""
            Mantel_GesamntStk = 0

            ' Hiding the button also decides the heights block further down: that block keys on
            ' this visibility, so it is skipped and drVarHoehen is cleared.
            bbiHoehen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        Else
            ' Kept as an integer so the heights query below can filter on HAB.ID.
            l_id = dr.Item("ID")

            ' Each lookup control takes a triple of values: the foreign key as ValueID, the short
            ' text as Value and the long text as ValueLong. ToString turns a DBNull into an empty
            ' string, so a missing reference shows as blank.
            uchHabart.ValueID = dr("ID_T_HABART").ToString
            uchHabart.Value = dr("T_HABART_KURZ").ToString
            uchHabart.ValueLong = dr("T_HABART_LANG").ToString

            uchErfassungsart.ValueID = dr("ID_T_ERFASSUNGSART").ToString
            uchErfassungsart.Value = dr("T_ERFASUNG_KURZ").ToString
            uchErfassungsart.ValueLong = dr("T_ERFASUNG_LANG").ToString

            uctErfassungsgruppe.Value = dr("ERFASSUNGSART_GR").ToString

            uctLosKopf.Tag = dr("ID_LOS_KOPF").ToString
            uctLosKopf.Value = dr("HAB_LK_LOSNR").ToString
            uctPolter.Tag = dr("ID_POLTER").ToString
            uctPolter.Value = dr("POLTER_NUMMER").ToString
            ucnStammNr.Value = dr("NUMMER").ToString
            uchHolzart.ValueID = dr("ID_T_HOLZART").ToString
            uchHolzart.Value = dr("T_HOLZART_KURZ").ToString
            uchHolzart.ValueLong = dr("T_HOLZART_LANG").ToString

            uchHolzsorte.ValueID = dr("ID_T_HOLZSORTE").ToString
            uchHolzsorte.Value = dr("T_HOLZSORTE_KURZ").ToString
            uchHolzsorte.ValueLong = dr("T_HOLZSORTE_LANG").ToString

            uchGkl.ValueID = dr("ID_T_GKL").ToString
            uchGkl.Value = dr("T_GKL_KURZ").ToString
            uchGkl.ValueLong = dr("T_GKL_LANG").ToString

            ' Water content is derived as 100 minus the dry share, not read from the row. For
            ' example, TROCKEN 65 gives 35. A value above 100, such as 120, is capped to 100 with
            ' water content 0. A DBNull dry share becomes "" and leaves water content blank.
            ucnTrocken.Value = dr("TROCKEN").ToString
            If ucnTrocken.Value = "" Then
                ucnWasserGehalt.Value = ""
            Else
                If CDbl(ucnTrocken.Value) > 100 Then
                    ucnTrocken.Value = 100
                    ucnWasserGehalt.Value = 0
                Else
                    ucnWasserGehalt.Value = (100 - CDbl(ucnTrocken.Value))
                End If
            End If

            ucnZopfdurchmesser.Value = dr("ZOPFDURCHMESSER").ToString

            uchStkl.ValueID = dr("ID_T_STKL").ToString
            uchStkl.Value = dr("T_STKL_KURZ").ToString
            uchStkl.ValueLong = dr("T_STKL_LANG").ToString
            uchNA.ValueID = dr("ID_T_NA").ToString
            uchNA.Value = dr("T_NA_KURZ").ToString
            uchNA.ValueLong = dr("T_NA_LANG").ToString

            uchKalamitat.ValueID = dr("ID_T_KALAMITAET").ToString
            uchKalamitat.Value = dr("T_KALAMITAET_KURZ").ToString
            uchKalamitat.ValueLong = dr("T_KALAMITAET_LANG").ToString

            uchQuasator.ValueID = dr("ID_T_QUASATOR").ToString
            uchQuasator.Value = dr("WO_KURZ").ToString
            uchQuasator.ValueLong = dr("WO_LANG").ToString

            uchGemarkung.ValueID = dr("ID_T_GEMARKUNG").ToString
            uchGemarkung.Value = dr("GEMARKUNG_KURZ").ToString
            uchGemarkung.ValueLong = dr("GEMARKUNG_LANG").ToString

            uctAbfOrtNameHAB.Value = dr("ABFRACHTUNGS_ORT").ToString

            ' The column is converted to Boolean directly with no DBNull check, so this column
            ' must hold a value for the row.
            tsRindeProzent.IsOn = dr("RINDE_PROZENT")
            ucnRindeWert.Value = dr("RINDE_WERT").ToString

            ucnLaenge.Value = dr("LAENGE").ToString
            ucnDm.Value = dr("DM").ToString
            ucnStk.Value = dr("STK").ToString

            ' The piece number becomes mandatory only when the stored count reads exactly "1". For
            ' example, STK 1 makes it required and STK 3 does not.
            ucnStammNr.ValueRequired = (ucnStk.Value = "1")

            ucnUFakt.Value = dr("UFAKT").ToString
            ' Like RINDE_PROZENT, this column is assigned to the switch directly, so it must hold
            ' a value.
            tsUFakt.IsOn = dr("MANUEL_KUBATUR_UFAKT")
            ucnMenge.Value = dr("MENGE").ToString
            uchKlst.ValueID = dr("ID_T_KLST").ToString
            uchKlst.Value = dr("T_KLST_KURZ").ToString
            uchKlst.ValueLong = dr("T_KLST_LANG").ToString
            ucnKubatur.Value = dr("KUBATUR").ToString

            uchFarbe.ValueID = dr("ID_T_FARBE").ToString
            uchFarbe.Value = dr("T_FARBE_KURZ").ToString
            uchFarbe.ValueLong = dr("T_FARBE_LANG").ToString

            uchMe.ValueID = dr("ID_T_ME").ToString
            uchMe.Value = dr("T_ME_KURZ").ToString
            uchMe.ValueLong = dr("T_ME_LANG").ToString

            uchRindenkennz.ValueID = dr("ID_T_RINDENKENNZ").ToString
            uchRindenkennz.Value = dr("T_RINDENKENNZ_KURZ").ToString
            uchRindenkennz.ValueLong = dr("T_RINDENKENNZ_LANG").ToString

            uchKostentragerHab.ValueID = dr("ID_T_KLR_KOSTENTRAEGER").ToString
            uchKostentragerHab.Value = dr("T_KLR_KOSTENTRAEGER_NUMMER").ToString
            uchKostentragerHab.ValueLong = dr("T_KLR_KOSTENTRAEGER_LANG").ToString

            uchErlossGruppeHab.ValueID = dr("ID_T_KLR_ERLOESGRUPPE").ToString
            uchErlossGruppeHab.Value = dr("T_KLR_ERLOESGRUPPE_NUMMER").ToString
            uchErlossGruppeHab.ValueLong = dr("T_KLR_ERLOESGRUPPE_LANG").ToString

            uchProjektHab.ValueID = dr("ID_T_KLR_PROJEKT").ToString
            uchProjektHab.Value = dr("T_KLR_PROJEKT_NR").ToString
            uchProjektHab.ValueLong = dr("T_KLR_PROJEKT_LANG").ToString

            uchBetriebsNrHab.ValueID = dr("ID_T_KLR_BETRIEBSNR").ToString
            uchBetriebsNrHab.Value = dr("T_KLR_BETRIEBSNR_NR").ToString
            uchBetriebsNrHab.ValueLong = dr("T_KLR_BETRIEBSNR_LANG").ToString

            uchObrinoMassnahme.ValueID = dr("ID_OBRINO_KOPF").ToString
            uchObrinoMassnahme.Value = dr("OBRINO_KOPF_KURZ").ToString
            uchObrinoMassnahme.ValueLong = dr("OBRINO_KOPF_LANG").ToString
            uchAuftrag_Kopf.ValueID = dr("ID_AUFTRAG_KOPF").ToString
            uchAuftrag_Kopf.Value = dr("AUFTRAG_NUMMER").ToString
            uchAuftrag_Kopf.ValueLong = dr("AUFTRAG_NAME").ToString
            ucRTFBemerkungHab.Value = dr("BEMERKUNG").ToString

            uchRelTable1Hab.ValueID = dr("ZUS_ID_T_RELTABLE1").ToString
            uchRelTable1Hab.Value = dr("T_RELTABLE1_KURZ").ToString
            uchRelTable1Hab.ValueLong = dr("T_RELTABLE1_LANG").ToString

            uchRelTable2Hab.ValueID = dr("ZUS_ID_T_RELTABLE2").ToString
            uchRelTable2Hab.Value = dr("T_RELTABLE2_KURZ").ToString
            uchRelTable2Hab.ValueLong = dr("T_RELTABLE2_LANG").ToString

            uchRelTable3Hab.ValueID = dr("ZUS_ID_T_RELTABLE3").ToString
            uchRelTable3Hab.Value = dr("T_RELTABLE3_KURZ").ToString
            uchRelTable3Hab.ValueLong = dr("T_RELTABLE3_LANG").ToString

            uchRelTable4Hab.ValueID = dr("ZUS_ID_T_RELTABLE4").ToString
            uchRelTable4Hab.Value = dr("T_RELTABLE4_KURZ").ToString
            uchRelTable4Hab.ValueLong = dr("T_RELTABLE4_LANG").ToString

            uchRelTable5Hab.ValueID = dr("ZUS_ID_T_RELTABLE5").ToString
            uchRelTable5Hab.Value = dr("T_RELTABLE5_KURZ").ToString
            uchRelTable5Hab.ValueLong = dr("T_RELTABLE5_LANG").ToString


            ' Unlike the text and numeric fields, the raw column value is handed to the date
            ' controls without ToString. A DBNull therefore reaches the control as-is rather than
            ' as "".
            ucdFreiDatum1Hab.Value = dr("ZUS_FREIDATUM1")
            ucdFreiDatum2Hab.Value = dr("ZUS_FREIDATUM2")
            ucdFreiDatum3Hab.Value = dr("ZUS_FREIDATUM3")
            ucdFreiDatum4Hab.Value = dr("ZUS_FREIDATUM4")
            ucdFreiDatum5Hab.Value = dr("ZUS_FREIDATUM5")
            uctFreiText1Hab.Value = dr("ZUS_FREITEXT1").ToString
            uctFreiText2Hab.Value = dr("ZUS_FREITEXT2").ToString
            uctFreiText3Hab.Value = dr("ZUS_FREITEXT3").ToString
            uctFreiText4Hab.Value = dr("ZUS_FREITEXT4").ToString
            uctFreiText5Hab.Value = dr("ZUS_FREITEXT5").ToString
            ucnFreiNum1Hab.Value = dr("ZUS_FREINUM1").ToString
            ucnFreiNum2Hab.Value = dr("ZUS_FREINUM2").ToString
            ucnFreiNum3Hab.Value = dr("ZUS_FREINUM3").ToString
            ucnFreiNum4Hab.Value = dr("ZUS_FREINUM4").ToString
            ucnFreiNum5Hab.Value = dr("ZUS_FREINUM5").ToString
            ' The check boxes also receive the raw column values, so these columns must convert to
            ' Boolean.
            uccFreiBit1Hab.ValueChecked = dr("ZUS_FREIBIT1")
            uccFreiBit2Hab.ValueChecked = dr("ZUS_FREIBIT2")
            uccFreiBit3Hab.ValueChecked = dr("ZUS_FREIBIT3")
            uccFreiBit4Hab.ValueChecked = dr("ZUS_FREIBIT4")
            uccFreiBit5Hab.ValueChecked = dr("ZUS_FREIBIT5")


            ucnLKW_Brutto.Value = dr("LKW_BRUTTO_TO").ToString
            ucnLKW_Tara.Value = dr("LKW_TARA_TO").ToString
            ucnSchale_Brutto.Value = dr("SCHALE_BRUTTO_G").ToString
            ucnSchale_Netto.Value = dr("SCHALE_NETTO_G").ToString


            ' A DBNull flag is read as False. IIf evaluates both branches, but reading the DBNull
            ' value does not throw; only the chosen result is assigned.
            Erfassungsart_EINZELSTAMM_CALC = IIf(IsDBNull(dr("EINZELSTAMM_CALC")), False, dr("EINZELSTAMM_CALC"))
            Erfassungsart_TYP = dr("TYP").ToString

            ' Each unit (ATTO, RM, SRM, MWH, TRANSP, LUTRO) gets a quantity formatted with the
            ' pattern "0.000", a conversion factor formatted with "0.000000", and a manual flag. A
            ' DBNull manual flag defaults to False.
            cl_Menge.ATTO.Menge = CalbeTra.c_format.to_string(dr("MENGE_ATTO"), "0.000")
            cl_Menge.ATTO.Manual = If(IsDBNull(dr("MANUEL_ATTO_UFAKT")), False, dr("MANUEL_ATTO_UFAKT"))
            cl_Menge.ATTO.Ufakt = CalbeTra.c_format.to_string(dr("UFAKT_ATTO"), "0.000000")
            cl_Menge.RM.Menge = CalbeTra.c_format.to_string(dr("MENGE_RM"), "0.000")
            cl_Menge.RM.Manual = If(IsDBNull(dr("MANUEL_RM_UFAKT")), False, dr("MANUEL_RM_UFAKT"))
            cl_Menge.RM.Ufakt = CalbeTra.c_format.to_string(dr("UFAKT_RM"), "0.000000")
            cl_Menge.SRM.Menge = CalbeTra.c_format.to_string(dr("MENGE_SRM"), "0.000")
            cl_Menge.SRM.Manual = If(IsDBNull(dr("MANUEL_SRM_UFAKT")), False, dr("MANUEL_SRM_UFAKT"))
            cl_Menge.SRM.Ufakt = CalbeTra.c_format.to_string(dr("UFAKT_SRM"), "0.000000")
            cl_Menge.MWH.Menge = CalbeTra.c_format.to_string(dr("MENGE_MWH"), "0.000")
            cl_Menge.MWH.Manual = If(IsDBNull(dr("MANUEL_MWH_UFAKT")), False, dr("MANUEL_MWH_UFAKT"))
            cl_Menge.MWH.Ufakt = CalbeTra.c_format.to_string(dr("UFAKT_MWH"), "0.000000")
            cl_Menge.TRANSP.Menge = CalbeTra.c_format.to_string(dr("MENGE_TRANSP"), "0.000")
            cl_Menge.TRANSP.Manual = If(IsDBNull(dr("MANUEL_TRANSP_UFAKT")), False, dr("MANUEL_TRANSP_UFAKT"))
            cl_Menge.TRANSP.Ufakt = CalbeTra.c_format.to_string(dr("UFAKT_TRANSP"), "0.000000")
            cl_Menge.LUTRO.Menge = CalbeTra.c_format.to_string(dr("MENGE_LUTRO"), "0.000")
            cl_Menge.LUTRO.Manual = If(IsDBNull(dr("MANUEL_LUTRO_UFAKT")), False, dr("MANUEL_LUTRO_UFAKT"))
            cl_Menge.LUTRO.Ufakt = CalbeTra.c_format.to_string(dr("UFAKT_LUTRO"), "0.000000")

            ' A single manually set factor in any unit is enough to switch the form into manual
            ' quantity mode. For example, only RM manual gives True.
            Dim blnManual As Boolean = cl_Menge.ATTO.Manual Or cl_Menge.RM.Manual Or cl_Menge.SRM.Manual Or cl_Menge.MWH.Manual Or cl_Menge.TRANSP.Manual Or cl_Menge.LUTRO.Manual
            MengeManual(blnManual)


            ' The Mantel total adds up STK over all rows of the same HAB header that share this
            ' Mantel ID, not just the focused row. The total stays 0 when the row has no Mantel
            ' ID.
            ID_Mantel = dr("HAB_MANTEL_ID").ToString
            Mantel_GesamntStk = 0
            If ID_Mantel <> "" Then
                Dim wa As DataTable = DorlaVex.C_Data.Table("SELECT SUM(STK) FROM HAB WHERE ID_HAB_KOPF = " & IdHabKopf & " AND HAB_MANTEL_ID = " & ID_Mantel)
                If wa.Rows.Count > 0 Then
                    ' Prefixing "0" lets CInt handle a SUM that returns DBNull, which happens when
                    ' no rows match: "" becomes "0" and gives 0, while "12" becomes "012" and
                    ' gives 12.
                    Mantel_GesamntStk = CInt("0" & wa.Rows(0).Item(0).ToString)
                End If
                wa = Nothing
            End If

            ' The Höhen button appears only for rows whose TYP is HOEHEN. Its visibility is then
            ' what switches the heights loading below on or off.
            bbiHoehen.Visibility = IIf(Not IsDBNull(dr("TYP")) AndAlso dr("TYP").ToString = "HOEHEN", DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

            ' The document refresh gets the plain ID text, while the certificate and EUDR
            ' refreshes get it with a leading "0", so ID 42 is passed as "042".
            RefreshHabDoc(dr("ID").ToString)
            RefreshHabZertificate("0" & dr("ID").ToString)
            RefreshHabEUDR("0" & dr("ID").ToString)

        End If
        ' Only the local reference is dropped; the row itself stays in the grid's data source.
        dr = Nothing


        'Höhen
        If bbiHoehen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            ' The LEFT JOINs return one row for an existing HAB record even when it has no heights
            ' link. In that case every HAB_HOEHEN_KOPF column, including ID, is DBNull. If the
            ' record is linked to several heights headers, only the first returned row is used.
            Dim dt As DataTable = C_Data.Table("SELECT HAB_HOEHEN_KOPF.ID," &
                        "HAB_HOEHEN_KOPF.LANG_V," &
                        "HAB_HOEHEN_KOPF.LANG_A_V," &
                        "HAB_HOEHEN_KOPF.LANG_B_V," &
                        "HAB_HOEHEN_KOPF.HOEHE_B_V," &
                        "HAB_HOEHEN_KOPF.LANG_H," &
                        "HAB_HOEHEN_KOPF.LANG_A_H," &
                        "HAB_HOEHEN_KOPF.LANG_B_H," &
                        "HAB_HOEHEN_KOPF.HOEHE_B_H," &
                        "HAB_HOEHEN_KOPF.VOL_C," &
                        "HAB_HOEHEN_KOPF.REDFAKTOR ," &
                        "HAB_HOEHEN_KOPF.SEKT_LANG_V," &
                        "HAB_HOEHEN_KOPF.SEKT_LANG_H " &
                        " FROM HAB LEFT JOIN HAB_HOEHEN_HAB ON HAB_HOEHEN_HAB.ID_HAB = HAB.ID" &
                        " LEFT JOIN HAB_HOEHEN_KOPF ON HAB_HOEHEN_KOPF.ID = HAB_HOEHEN_HAB.ID_HAB_HOEHEN_KOPF" &
                        " WHERE HAB.ID = " & l_id)
            ' Zero rows only occur when no HAB record with this ID exists. In that case all three
            ' heights variables are cleared together.
            If dt.Rows.Count = 0 Then
                drVarHoehen = Nothing
                dtHoehen = Nothing
                dtHabHoehen = Nothing
            Else
                drVarHoehen = dt.Rows(0)
            End If
            dt = Nothing
            If drVarHoehen IsNot Nothing Then
                ' Prefixing "0" keeps the filter valid when the header ID is DBNull: the query
                ' then asks for ID_HAB_HOEHEN_KOPF = 0. Heights are sorted by IST_HINTEN first and
                ' by ID within each group.
                dtHoehen = C_Data.Table("SELECT HEIGHT,IST_HINTEN FROM HAB_HOEHEN WHERE ID_HAB_HOEHEN_KOPF = 0" & drVarHoehen("ID").ToString & " ORDER BY IST_HINTEN,ID")
                ' Collects every HAB row linked to the same heights header, not just the focused
                ' one, provided it has a Stkl and either a piece count or a share.
                dtHabHoehen = C_Data.Table("SELECT HAB.ID_T_STKL,HAB_HOEHEN_HAB.STK,HAB_HOEHEN_HAB.ANTEIL,HAB.KUBATUR,HAB.MENGE" &
                        " FROM HAB_HOEHEN_HAB INNER JOIN HAB ON HAB.ID = HAB_HOEHEN_HAB.ID_HAB" &
                        " WHERE HAB.ID_T_STKL IS NOT NULL AND (HAB_HOEHEN_HAB.STK IS NOT NULL OR HAB_HOEHEN_HAB.ANTEIL IS NOT NULL)" &
                        " AND HAB_HOEHEN_HAB.ID_HAB_HOEHEN_KOPF = 0" & drVarHoehen("ID").ToString)
            End If
        Else
            ' For rows that are not of type HOEHEN, only drVarHoehen is cleared here; dtHoehen and
            ' dtHabHoehen keep whatever they last held.
            drVarHoehen = Nothing
        End If

        ' Runs in both branches, after every control and form field has been set or cleared for
        ' the newly focused row.
        EnableButtons(True)

        ' Called last, so it runs after the row's values, including ucnStammNr.ValueRequired, have
        ' already been set.
        RefreshEingabePlicht()

    End Sub
End Class
