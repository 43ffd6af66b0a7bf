' Loads one HAB record into this control's editors and carries out the interface members for
' lookups, edit mode, cancelling and closing. RefreshData sets Id_HDS and then calls getRowData.
' It copies each column into its control, derives the water share from the dry share, and fills
' the six unit quantities in cl_Menge. When AllowEnterHoehen allows it, RefreshData also loads the
' height header and its tables into drVarHoehen, dtHoehen and dtHabHoehen. ActionEditCancel
' reloads through the Id_HDS kept from the last RefreshData call.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports LanreTo
Imports C_Layout = JalviVia.C_Layout

Partial Public Class ucHabHDS
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

#Region "VAR"

#End Region

    ''' <summary>
    ''' Id_HDS is set from pIdItem before getRowData runs. It is then replaced by the ID of the row
    ''' that came back. The function returns a new one-row DataTable built from that row.
    ''' </summary>
    Public Function RefreshData(pIdItem As Integer) As DataTable Implements IHabTabControls.RefreshData
        AclID = c_hab.getHabAclID(IdHabKopf)
        Id_HDS = pIdItem
        Dim row = getRowData()
        ' Putting "0" in front turns an empty or DBNull ID into "0", which gives 0. A real ID such
        ' as 42 becomes "042" and still converts to 42.
        Id_HDS = CInt("0" & row.Item("ID").ToString())

        clItemHDS.LoadData(Id_HDS, row)


        ' Each lookup control takes three columns: the key in ValueID, the short text in Value and
        ' the long text in ValueLong. ToString on DBNull gives an empty string, so a missing
        ' lookup shows blank.
        uchHabart.ValueID = row.Item("ID_T_HABART").ToString()
        uchHabart.Value = row.Item("T_HABART_KURZ").ToString()
        uchHabart.ValueLong = row.Item("T_HABART_LANG").ToString()


        uchErfassungsart.ValueID = row.Item("ID_T_ERFASSUNGSART").ToString()
        uchErfassungsart.Value = row.Item("T_ERFASUNG_KURZ").ToString()
        uchErfassungsart.ValueLong = row.Item("T_ERFASUNG_LANG").ToString()
        ' This runs after uchErfassungsart.ValueID is assigned, so it gets the ID just loaded from
        ' the row.
        clItemHDS.LoadErfassungsart(uchErfassungsart.ValueID)


        uctErfassungsgruppe.Value = row.Item("ERFASSUNGSART_GR").ToString()


        ' Tag holds the foreign key and Value holds the visible number. The Polter pair below
        ' works the same way.
        uctLosKopf.Tag = row.Item("ID_LOS_KOPF").ToString()
        uctLosKopf.Value = row.Item("HAB_LK_LOSNR").ToString()


        uctPolter.Tag = row.Item("ID_POLTER").ToString()
        uctPolter.Value = row.Item("POLTER_NUMMER").ToString()


        ucnStammNr.Value = row.Item("NUMMER").ToString()

        uchFarbe.ValueID = row.Item("ID_T_FARBE").ToString()
        uchFarbe.Value = row.Item("T_FARBE_KURZ").ToString()
        uchFarbe.ValueLong = row.Item("T_FARBE_LANG").ToString()

        ' A DBNull flag becomes False. Any other value is assigned as it is and relies on implicit
        ' conversion to Boolean.
        tsRindeProzent.IsOn = If(IsDBNull(row.Item("RINDE_PROZENT")), False, row.Item("RINDE_PROZENT"))
        ucnRindeWert.Value = row.Item("RINDE_WERT").ToString()

        uchKlst.ValueID = row.Item("ID_T_KLST").ToString()
        uchKlst.Value = row.Item("T_KLST_KURZ").ToString()
        uchKlst.ValueLong = row.Item("T_KLST_LANG").ToString()

        uchRindenkennz.ValueID = row.Item("ID_T_RINDENKENNZ").ToString()
        uchRindenkennz.Value = row.Item("T_RINDENKENNZ_KURZ").ToString()
        uchRindenkennz.ValueLong = row.Item("T_RINDENKENNZ_LANG").ToString()

        uchHolzart.ValueID = row.Item("ID_T_HOLZART").ToString()
        uchHolzart.Value = row.Item("T_HOLZART_KURZ").ToString()
        uchHolzart.ValueLong = row.Item("T_HOLZART_LANG").ToString()

        uchHolzsorte.ValueID = row.Item("ID_T_HOLZSORTE").ToString()
        uchHolzsorte.Value = row.Item("T_HOLZSORTE_KURZ").ToString()
        uchHolzsorte.ValueLong = row.Item("T_HOLZSORTE_LANG").ToString()

        uchGkl.ValueID = row.Item("ID_T_GKL").ToString()
        uchGkl.Value = row.Item("T_GKL_KURZ").ToString()
        uchGkl.ValueLong = row.Item("T_GKL_LANG").ToString()

        uchStkl.ValueID = row.Item("ID_T_STKL").ToString()
        uchStkl.Value = row.Item("T_STKL_KURZ").ToString()
        uchStkl.ValueLong = row.Item("T_STKL_LANG").ToString()

        ucnLaenge.Value = row.Item("LAENGE").ToString()
        ucnDm.Value = row.Item("DM").ToString()
        ucnStk.Value = row.Item("STK").ToString()
        ucnUFakt.Value = row.Item("UFAKT").ToString()
        tsUFakt.IsOn = If(IsDBNull(row.Item("MANUEL_KUBATUR_UFAKT")), False, row.Item("MANUEL_KUBATUR_UFAKT"))
        ucnMenge.Value = row.Item("MENGE").ToString()
        ucnKubatur.Value = row.Item("KUBATUR").ToString()

        uchMe.ValueID = row.Item("ID_T_ME").ToString()
        uchMe.Value = row.Item("T_ME_KURZ").ToString()
        uchMe.ValueLong = row.Item("T_ME_LANG").ToString()

        ucnTrocken.Value = row.Item("TROCKEN").ToString()

        ' An empty dry share leaves the water share empty. A dry share above 100 is capped at 100
        ' with water 0. Any other value gives water = 100 - dry. For example, TROCKEN 85 gives
        ' water 15, and TROCKEN 120 becomes 100 with water 0.
        If ucnTrocken.Value = "" Then
            ucnWasserGehalt.Value = ""
        ElseIf ucnTrocken.Value > 100 Then
            ucnTrocken.Value = 100
            ucnWasserGehalt.Value = 0
        Else
            ucnWasserGehalt.Value = 100 - ucnTrocken.Value
        End If

        ucnZopfdurchmesser.Value = row.Item("ZOPFDURCHMESSER").ToString()

        uchNA.ValueID = row.Item("ID_T_NA").ToString()
        uchNA.Value = row.Item("T_NA_KURZ").ToString()
        uchNA.ValueLong = row.Item("T_NA_LANG").ToString()

        uchKalamitat.ValueID = row.Item("ID_T_KALAMITAET").ToString
        uchKalamitat.Value = row.Item("T_KALAMITAET_KURZ").ToString
        uchKalamitat.ValueLong = row.Item("T_KALAMITAET_LANG").ToString

        uchQuasator.ValueID = row.Item("ID_T_QUASATOR").ToString()
        uchQuasator.Value = row.Item("WO_KURZ").ToString()
        uchQuasator.ValueLong = row.Item("WO_LANG").ToString()

        uchGemarkung.ValueID = row.Item("ID_T_GEMARKUNG").ToString()
        uchGemarkung.Value = row.Item("GEMARKUNG_KURZ").ToString()
        uchGemarkung.ValueLong = row.Item("GEMARKUNG_LANG").ToString()

        uctAbfOrtNameHAB.Value = row.Item("ABFRACHTUNGS_ORT").ToString()

        ucnLKW_Brutto.Value = row.Item("LKW_BRUTTO_TO").ToString()
        ucnLKW_Tara.Value = row.Item("LKW_TARA_TO").ToString()
        ucnSchale_Brutto.Value = row.Item("SCHALE_BRUTTO_G").ToString()
        ucnSchale_Netto.Value = row.Item("SCHALE_NETTO_G").ToString()

        ucRTFBemerkungHab.Value = row.Item("BEMERKUNG").ToString()

        uchKostentragerHab.ValueID = row.Item("ID_T_KLR_KOSTENTRAEGER").ToString()
        uchKostentragerHab.Value = row.Item("T_KLR_KOSTENTRAEGER_NUMMER").ToString()
        uchKostentragerHab.ValueLong = row.Item("T_KLR_KOSTENTRAEGER_LANG").ToString()

        uchErlossGruppeHab.ValueID = row.Item("ID_T_KLR_ERLOESGRUPPE").ToString()
        uchErlossGruppeHab.Value = row.Item("T_KLR_ERLOESGRUPPE_NUMMER").ToString()
        uchErlossGruppeHab.ValueLong = row.Item("T_KLR_ERLOESGRUPPE_LANG").ToString()

        uchProjektHab.ValueID = row.Item("ID_T_KLR_PROJEKT").ToString()
        uchProjektHab.Value = row.Item("T_KLR_PROJEKT_NR").ToString()
        uchProjektHab.ValueLong = row.Item("T_KLR_PROJEKT_LANG").ToString()

        uchBetriebsNrHab.ValueID = row.Item("ID_T_KLR_BETRIEBSNR").ToString()
        uchBetriebsNrHab.Value = row.Item("T_KLR_BETRIEBSNR_NR").ToString()
        uchBetriebsNrHab.ValueLong = row.Item("T_KLR_BETRIEBSNR_LANG").ToString()

        uchObrinoMassnahme.ValueID = row.Item("ID_OBRINO_KOPF").ToString()
        uchObrinoMassnahme.Value = row.Item("OBRINO_KOPF_KURZ").ToString()
        uchObrinoMassnahme.ValueLong = row.Item("OBRINO_KOPF_LANG").ToString()

        uchAuftrag_Kopf.ValueID = row.Item("ID_AUFTRAG_KOPF").ToString()
        uchAuftrag_Kopf.Value = row.Item("AUFTRAG_NUMMER").ToString()
        uchAuftrag_Kopf.ValueLong = row.Item("AUFTRAG_NAME").ToString()

        '----------------------------------------------------------------
        uchRelTable1Hab.ValueID = row.Item("ZUS_ID_T_RELTABLE1").ToString()
        uchRelTable1Hab.Value = row.Item("T_RELTABLE1_KURZ").ToString()
        uchRelTable1Hab.ValueLong = row.Item("T_RELTABLE1_LANG").ToString()

        uchRelTable2Hab.ValueID = row.Item("ZUS_ID_T_RELTABLE2").ToString()
        uchRelTable2Hab.Value = row.Item("T_RELTABLE2_KURZ").ToString()
        uchRelTable2Hab.ValueLong = row.Item("T_RELTABLE2_LANG").ToString()

        uchRelTable3Hab.ValueID = row.Item("ZUS_ID_T_RELTABLE3").ToString()
        uchRelTable3Hab.Value = row.Item("T_RELTABLE3_KURZ").ToString()
        uchRelTable3Hab.ValueLong = row.Item("T_RELTABLE3_LANG").ToString()

        uchRelTable4Hab.ValueID = row.Item("ZUS_ID_T_RELTABLE4").ToString()
        uchRelTable4Hab.Value = row.Item("T_RELTABLE4_KURZ").ToString()
        uchRelTable4Hab.ValueLong = row.Item("T_RELTABLE4_LANG").ToString()

        uchRelTable5Hab.ValueID = row.Item("ZUS_ID_T_RELTABLE5").ToString()
        uchRelTable5Hab.Value = row.Item("T_RELTABLE5_KURZ").ToString()
        uchRelTable5Hab.ValueLong = row.Item("T_RELTABLE5_LANG").ToString()

        '----------------------------------------------------------------
        'reiter frei
        uctFreiText1Hab.Value = row.Item("ZUS_FREITEXT1").ToString()
        uctFreiText2Hab.Value = row.Item("ZUS_FREITEXT2").ToString()
        uctFreiText3Hab.Value = row.Item("ZUS_FREITEXT3").ToString()
        uctFreiText4Hab.Value = row.Item("ZUS_FREITEXT4").ToString()
        uctFreiText5Hab.Value = row.Item("ZUS_FREITEXT5").ToString()

        ' Dates are assigned as raw objects without ToString, so a DBNull value reaches the date
        ' control unchanged.
        ucdFreiDatum1Hab.Value = row.Item("ZUS_FREIDATUM1")
        ucdFreiDatum2Hab.Value = row.Item("ZUS_FREIDATUM2")
        ucdFreiDatum3Hab.Value = row.Item("ZUS_FREIDATUM3")
        ucdFreiDatum4Hab.Value = row.Item("ZUS_FREIDATUM4")
        ucdFreiDatum5Hab.Value = row.Item("ZUS_FREIDATUM5")

        ucnFreiNum1Hab.Value = row.Item("ZUS_FREINUM1").ToString()
        ucnFreiNum2Hab.Value = row.Item("ZUS_FREINUM2").ToString()
        ucnFreiNum3Hab.Value = row.Item("ZUS_FREINUM3").ToString()
        ucnFreiNum4Hab.Value = row.Item("ZUS_FREINUM4").ToString()
        ucnFreiNum5Hab.Value = row.Item("ZUS_FREINUM5").ToString()

        ' Each free bit takes False when its column is DBNull, the same null rule as the switches
        ' above.
        uccFreiBit1Hab.ValueChecked = If(IsDBNull(row.Item("ZUS_FREIBIT1")), False, row.Item("ZUS_FREIBIT1"))
        uccFreiBit2Hab.ValueChecked = If(IsDBNull(row.Item("ZUS_FREIBIT2")), False, row.Item("ZUS_FREIBIT2"))
        uccFreiBit3Hab.ValueChecked = If(IsDBNull(row.Item("ZUS_FREIBIT3")), False, row.Item("ZUS_FREIBIT3"))
        uccFreiBit4Hab.ValueChecked = If(IsDBNull(row.Item("ZUS_FREIBIT4")), False, row.Item("ZUS_FREIBIT4"))
        uccFreiBit5Hab.ValueChecked = If(IsDBNull(row.Item("ZUS_FREIBIT5")), False, row.Item("ZUS_FREIBIT5"))
        ' The stem number is required only when the piece-count text is exactly "1". This is set
        ' after ucnStk has been loaded from the row.
        ucnStammNr.ValueRequired = (ucnStk.Value = "1")
        ' Each of the six units gets its quantity formatted to three decimals, its conversion
        ' factor to six decimals, and a manual flag that falls back to False on DBNull.
        cl_Menge.ATTO.Menge = c_format.to_string(row.Item("MENGE_ATTO"), "0.000")
        cl_Menge.ATTO.Manual = If(IsDBNull(row.Item("MANUEL_ATTO_UFAKT")), False, row.Item("MANUEL_ATTO_UFAKT"))
        cl_Menge.ATTO.Ufakt = c_format.to_string(row.Item("UFAKT_ATTO"), "0.000000")
        cl_Menge.RM.Menge = c_format.to_string(row.Item("MENGE_RM"), "0.000")
        cl_Menge.RM.Manual = If(IsDBNull(row.Item("MANUEL_RM_UFAKT")), False, row.Item("MANUEL_RM_UFAKT"))
        cl_Menge.RM.Ufakt = c_format.to_string(row.Item("UFAKT_RM"), "0.000000")
        cl_Menge.SRM.Menge = c_format.to_string(row.Item("MENGE_SRM"), "0.000")
        cl_Menge.SRM.Manual = If(IsDBNull(row.Item("MANUEL_SRM_UFAKT")), False, row.Item("MANUEL_SRM_UFAKT"))
        cl_Menge.SRM.Ufakt = c_format.to_string(row.Item("UFAKT_SRM"), "0.000000")
        cl_Menge.MWH.Menge = c_format.to_string(row.Item("MENGE_MWH"), "0.000")
        cl_Menge.MWH.Manual = If(IsDBNull(row.Item("MANUEL_MWH_UFAKT")), False, row.Item("MANUEL_MWH_UFAKT"))
        cl_Menge.MWH.Ufakt = c_format.to_string(row.Item("UFAKT_MWH"), "0.000000")
        cl_Menge.TRANSP.Menge = c_format.to_string(row.Item("MENGE_TRANSP"), "0.000")
        cl_Menge.TRANSP.Manual = If(IsDBNull(row.Item("MANUEL_TRANSP_UFAKT")), False, row.Item("MANUEL_TRANSP_UFAKT"))
        cl_Menge.TRANSP.Ufakt = c_format.to_string(row.Item("UFAKT_TRANSP"), "0.000000")
        cl_Menge.LUTRO.Menge = c_format.to_string(row.Item("MENGE_LUTRO"), "0.000")
        cl_Menge.LUTRO.Manual = If(IsDBNull(row.Item("MANUEL_LUTRO_UFAKT")), False, row.Item("MANUEL_LUTRO_UFAKT"))
        cl_Menge.LUTRO.Ufakt = c_format.to_string(row.Item("UFAKT_LUTRO"), "0.000000")

        ' Height data is loaded only when AllowEnterHoehen returns True. Otherwise only
        ' drVarHoehen is cleared.
        If AllowEnterHoehen() Then
            ' The query starts from HAB with LEFT JOINs. A HAB row with no height link still
            ' returns one row, with every header column DBNull.
            Dim dt As DataTable = C_Data.Table("SELECT HAB_HOEHEN_KOPF.ID,HAB_HOEHEN_KOPF.LANG_V,HAB_HOEHEN_KOPF.LANG_A_V,HAB_HOEHEN_KOPF.LANG_B_V,HAB_HOEHEN_KOPF.HOEHE_B_V,HAB_HOEHEN_KOPF.LANG_H,HAB_HOEHEN_KOPF.LANG_A_H,HAB_HOEHEN_KOPF.LANG_B_H,HAB_HOEHEN_KOPF.HOEHE_B_H,HAB_HOEHEN_KOPF.VOL_C,HAB_HOEHEN_KOPF.REDFAKTOR ,HAB_HOEHEN_KOPF.SEKT_LANG_V,HAB_HOEHEN_KOPF.SEKT_LANG_H  FROM HAB LEFT JOIN HAB_HOEHEN_HAB ON HAB_HOEHEN_HAB.ID_HAB = HAB.ID LEFT JOIN HAB_HOEHEN_KOPF ON HAB_HOEHEN_KOPF.ID = HAB_HOEHEN_HAB.ID_HAB_HOEHEN_KOPF WHERE HAB.ID = " & Id_HDS)
            ' No rows come back only when no HAB row has ID Id_HDS. In that case the header row
            ' and both height tables are all cleared.
            If dt.Rows.Count = 0 Then
                drVarHoehen = Nothing
                dtHoehen = Nothing
                dtHabHoehen = Nothing
            Else
                drVarHoehen = dt.Rows(0)
            End If
            ' Only the header row in drVarHoehen is kept; the temporary table reference is
            ' dropped.
            dt = Nothing

            If drVarHoehen IsNot Nothing Then
                ' With a DBNull header ID, the "0" prefix makes the filter ID_HAB_HOEHEN_KOPF = 0.
                ' A header ID of 17 becomes 017, which compares as 17. Heights are ordered by
                ' IST_HINTEN and then by ID.
                dtHoehen = C_Data.Table("SELECT HEIGHT,IST_HINTEN FROM HAB_HOEHEN WHERE ID_HAB_HOEHEN_KOPF = 0" & drVarHoehen("ID").ToString & " ORDER BY IST_HINTEN,ID")
                ' Gathers every HAB row linked to the same height header that has a stock class
                ' and either a piece count or a share. This can include rows other than the
                ' current one.
                dtHabHoehen = C_Data.Table("SELECT HAB.ID_T_STKL,HAB_HOEHEN_HAB.STK,HAB_HOEHEN_HAB.ANTEIL,HAB.KUBATUR,HAB.MENGE FROM HAB_HOEHEN_HAB INNER JOIN HAB ON HAB.ID = HAB_HOEHEN_HAB.ID_HAB WHERE HAB.ID_T_STKL IS NOT NULL AND (HAB_HOEHEN_HAB.STK IS NOT NULL OR HAB_HOEHEN_HAB.ANTEIL IS NOT NULL) AND HAB_HOEHEN_HAB.ID_HAB_HOEHEN_KOPF = 0" & drVarHoehen("ID").ToString)
            End If
        Else
            ' dtHoehen and dtHabHoehen are not reset here. They keep whatever an earlier load left
            ' in them.
            Me.drVarHoehen = Nothing
        End If

        ' The quantity info is shown if any one of the six units has a manual factor. All six must
        ' be unflagged to hide it.
        Dim Manuel As Boolean = cl_Menge.ATTO.Manual Or cl_Menge.RM.Manual Or cl_Menge.SRM.Manual Or cl_Menge.MWH.Manual Or cl_Menge.TRANSP.Manual Or cl_Menge.LUTRO.Manual
        MengeManual(Manuel)

        ' Called last, after every control and cl_Menge hold the loaded values.
        RefreshEingabePlicht()
        ' CopyToDataTable builds a new table with the row's schema and a copy of the row. The
        ' caller gets a copy, not the row itself.
        Return New List(Of DataRow)({row}).CopyToDataTable
    End Function

    ''' <summary>
    ''' Shows or hides both the info panel and its layout item on ucCtrlHab2 together.
    ''' </summary>
    Private Sub MengeManual(ByVal bolValue As Boolean)
        ucCtrlHab2.peMengeInfo.Visible = bolValue
        ucCtrlHab2.lcMengeInfo.Visible = bolValue
    End Sub

    ''' <summary>
    ''' Fills only these five lookup controls. Each gets its own table's entries where UNZULASSIG is
    ''' 0 or NULL, ordered by LDNR.
    ''' </summary>
    Public Sub ValueData() Implements IHabTabControls.ValueData
        C_Comm.uchSQL(uchHabart, "SELECT T_HABART.ID, T_HABART.KURZ, T_HABART.LANG FROM T_HABART WHERE ISNULL(T_HABART.UNZULASSIG,0)=0 ORDER BY T_HABART.LDNR")
        C_Comm.uchSQL(uchErfassungsart, "SELECT T_ERFASSUNGSART.ID, T_ERFASSUNGSART.KURZ,T_ERFASSUNGSART.LANG  FROM T_ERFASSUNGSART WHERE ISNULL(T_ERFASSUNGSART.UNZULASSIG,0)=0 ORDER BY T_ERFASSUNGSART.LDNR")
        C_Comm.uchSQL(uchFarbe, "SELECT T_FARBE.ID, T_FARBE.KURZ,T_FARBE.LANG  FROM T_FARBE WHERE ISNULL(T_FARBE.UNZULASSIG,0)=0 ORDER BY T_FARBE.LDNR")
        C_Comm.uchSQL(uchKalamitat, "SELECT T_KALAMITAET.ID, T_KALAMITAET.KURZ,T_KALAMITAET.LANG  FROM T_KALAMITAET WHERE ISNULL(T_KALAMITAET.UNZULASSIG,0)=0 ORDER BY T_KALAMITAET.LDNR")
        C_Comm.uchSQL(uchNA, "SELECT T_NA.ID, T_NA.KURZ,T_NA.LANG  FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0)=0 ORDER BY T_NA.LDNR")
    End Sub

    ''' <summary>
    ''' The argument works in reverse: True means view mode. It clears bolEditMode, disables all six
    ''' group boxes and disables the Polter and Los edit buttons. False enables them all for
    ''' editing.
    ''' </summary>
    Public Sub EnableButtons(ByVal Value As Boolean) Implements IHabTabControls.EnableButtons
        bolEditMode = Not Value
        C_Layout.EnabledGroupBoxDX(Not Value, ucCtrlHab1.gcForm)
        C_Layout.EnabledGroupBoxDX(Not Value, ucCtrlHab2.gcForm)
        C_Layout.EnabledGroupBoxDX(Not Value, ucCtrlHab3.gcForm)
        C_Layout.EnabledGroupBoxDX(Not Value, ucCtrlHab4.gcForm)
        C_Layout.EnabledGroupBoxDX(Not Value, ucCtrlFrei1.gcForm)
        C_Layout.EnabledGroupBoxDX(Not Value, ucCtrlFrei2.gcForm)

        sbPolterEdit.Enabled = Not Value
        sbLosEdit.Enabled = Not Value
    End Sub

    ''' <summary>
    ''' Returns to view mode first, then reloads the record by the current Id_HDS. Any unsaved
    ''' values in the controls are overwritten by the stored row.
    ''' </summary>
    Public Sub ActionEditCancel() Implements IHabTabControls.ActionEditCancel
        EnableButtons(True)
        RefreshData(Id_HDS)
    End Sub

    ''' <summary>
    ''' Returns True unconditionally, so this control never blocks closing.
    ''' </summary>
    Public Function Closing() As Boolean Implements IHabTabControls.Closing
        Return True
    End Function
End Class
