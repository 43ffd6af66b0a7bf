' Loads one contract header record into this edit control and keeps the dependent UI state in step
' with it. RefreshData reads the header row for IdVertragKopf, copies each column into the
' matching lookup, text, number, date and checkbox controls, builds the execution-place nation
' list, and then calls LockedFields_ES, Locked_Skonto and RefreshHabKopfDoc so that lock and
' required flags, the document grid and the NUTS field match the loaded data. EnableButtons
' switches between view mode (Value True) and edit mode (False), and bbiBearbeiten_ItemClick
' enters edit mode. The ValueDataSource handlers fill lookup lists on demand from the current
' nation or sales organisation. Several methods read uchErfullungsort.ValueID, so it must be set
' before LockedFields_ES or EnableButtons runs.
Imports DevExpress.XtraBars

Imports Microsoft.Data.SqlClient

Imports CalbeTra
Imports ObraBex
Imports ValvaLia
Imports MidetorAI
Imports JalviVia
Imports LanviVo
Imports DorlaVex

Imports LanreTo
Imports CalneRio

Imports System.Drawing
Imports System.Text.Json


Imports GalleZa

Partial Public Class ucVertragKopf_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Separate"

    ''' <summary>
    ''' Does nothing when IdVertragKopf is 0. Otherwise the header procedure must return at least
    ''' one row for this ID, because Rows(0) is read without checking the row count.
    ''' </summary>
    Private Sub RefreshData()
        '--------------------------------------------------------------------
        '--------------------------------------------------------------------

        If IdVertragKopf <> 0 Then

            Dim tbVertragKopf As DataRow = C_Data.Table("midetor_VERTRAG_KOPF_SEL", {C_Data.ParBindInt32("pIdVertragKopf", IdVertragKopf)}).Rows(0)

            ' Nummer
            uctNummer.Value = tbVertragKopf("NUMMER").ToString
            uctVertragNrExt.Value = tbVertragKopf("VERTRAG_NR_EXTERN").ToString

            ' Verkaufsorg
            uchACLorg.ValueID = tbVertragKopf("ID_ACL_ORG").ToString
            ' Each lookup control gets three values: ValueID holds the key, Value the short code
            ' and ValueLong the long text. ToString turns DBNull into an empty string, so an unset
            ' reference shows as blank.
            uchACLorg.Value = tbVertragKopf("ACL_ORG_KURZ").ToString
            uchACLorg.ValueLong = tbVertragKopf("ACL_ORG_LANG").ToString
            ' ACL_EMPTY goes through CBool without a DBNull check, so the query must supply a
            ' non-null value here. When it is true, the sales organisation lookup is locked.
            uchACLorg.ValueLock = CBool(tbVertragKopf("ACL_EMPTY"))

            ' The invoice type key is read from the result column named plain ID, not from an
            ' ID_-prefixed column like the other lookups.
            uchRechnungsart.ValueID = tbVertragKopf("ID").ToString
            uchRechnungsart.Value = tbVertragKopf("RECHNUNGSART_NUMMER").ToString
            uchRechnungsart.ValueLong = tbVertragKopf("LANG").ToString

            ' dtpDatumVertrag
            ucdVertragsdatum.Value = tbVertragKopf("DATUM_VERTRAG")

            ' NETTOTAGE
            ucnNettoTage.Value = tbVertragKopf("NETTOTAGE").ToString
            ' The number field shows the day count. Tag keeps the key of the net-days entry, and
            ' the long text goes to a separate label.
            ucnNettoTage.Tag = tbVertragKopf("ID_T_NETTOTAGE").ToString
            ucnNettoTageLong.Text = tbVertragKopf("NETTOTAGE_LANG").ToString

            ' SKONTOTAGE1/2
            ucnSkontoTage1.Value = tbVertragKopf("SKONTOTAGE1").ToString
            ucnSkontoTage2.Value = tbVertragKopf("SKONTOTAGE2").ToString

            ' SKONTO1/2
            ucnSkonto1.Value = tbVertragKopf("SKONTO1").ToString
            ucnSkonto2.Value = tbVertragKopf("SKONTO2").ToString

            ' DATUM_LIEFER_VON/BIS
            ucdDatumLieferVon.Value = tbVertragKopf("DATUM_LIEFER_VON")
            ' Date columns are passed as the raw field object, not through ToString, so an empty
            ' date reaches the date control as DBNull itself.
            ucdDatumLieferBis.Value = tbVertragKopf("DATUM_LIEFER_BIS")

            ' Lieferart
            uchLieferart.ValueID = tbVertragKopf("ID_T_LIEFERART").ToString
            uchLieferart.Value = tbVertragKopf("LIEFERART_KURZ").ToString
            uchLieferart.ValueLong = tbVertragKopf("LIEFERART_LANG").ToString

            ' uchHabart
            uchHabart.ValueID = tbVertragKopf("ID_T_HABART").ToString
            uchHabart.Value = tbVertragKopf("T_HABART_KURZ").ToString
            uchHabart.ValueLong = tbVertragKopf("T_HABART_LANG").ToString

            ' uchWahrung
            uchWahrung.ValueID = tbVertragKopf("ID_T_WAEHRUNG").ToString
            uchWahrung.Value = tbVertragKopf("T_WAEHRUNG_KURZ").ToString
            uchWahrung.ValueLong = tbVertragKopf("T_WAEHRUNG_LANG").ToString

            ' KURS
            ucnKurs.Value = tbVertragKopf("KURS").ToString

            ' ADR_ANSPP_KU
            uchAdrAnsprechKU.ValueID = tbVertragKopf("ID_ADR_ANSPP_KU").ToString
            uchAdrAnsprechKU.Value = tbVertragKopf("ADR_ANSPP_KU_NR").ToString
            uchAdrAnsprechKU.ValueLong = tbVertragKopf("ADR_ANSPP_KU_KURZ").ToString

            ' ADR_ANSPP_WB
            uchAdrAnsprechWB.ValueID = tbVertragKopf("ID_ADR_ANSPP_WB").ToString
            uchAdrAnsprechWB.Value = tbVertragKopf("ADR_ANSPP_WB_NR").ToString
            uchAdrAnsprechWB.ValueLong = tbVertragKopf("ADR_ANSPP_WB_KURZ").ToString

            ' BEMERKUNG_EXTERN
            ucrBemerkungExtern.Value = tbVertragKopf("BEMERKUNG_EXTERN").ToString

            ' BEMERKUNG_INTERN
            ucrBemerkungIntern.Value = tbVertragKopf("BEMERKUNG_INTERN").ToString

            ' UCHERFULLUNGSORT
            uchErfullungsort.ValueID = tbVertragKopf("ID_T_ERFUELLUNGSORT_TYP").ToString
            uchErfullungsort.Value = tbVertragKopf("T_ERFUELLUNGSORT_TYP_KURZ").ToString
            uchErfullungsort.ValueLong = tbVertragKopf("T_ERFUELLUNGSORT_TYP_LANG").ToString

            ' ADR_ES
            uchAdressES.ValueID = tbVertragKopf("ID_ADR_ES").ToString
            uchAdressES.Value = tbVertragKopf("ADR_ES_NUMMER").ToString
            uchAdressES.ValueLong = tbVertragKopf("ADR_ES_KURZBEZEICHNUNG").ToString

            ' UCHLAGERPLATZES
            uchLagerplatzES.ValueID = tbVertragKopf("ID_ADR_LAGERPLATZ_ES").ToString
            ' The storage place lookup gets only a key and a name; ValueLong is not set here.
            uchLagerplatzES.Value = tbVertragKopf("LAGERNAME").ToString

            ' UCHNATIONEN_ES
            uchNationenES.ValueID = tbVertragKopf("ID_T_NATIONEN_ES").ToString
            uchNationenES.Value = tbVertragKopf("T_NATIONENKURZ_NATIO").ToString
            uchNationenES.ValueLong = tbVertragKopf("T_NATIONENLANG").ToString

            ' UCHBUNDESLAND_ES
            uchBundeslandES.ValueID = tbVertragKopf("ID_T_BUNDESLAND_ES").ToString
            uchBundeslandES.Value = tbVertragKopf("T_BUNDESLANDKURZ").ToString
            uchBundeslandES.ValueLong = tbVertragKopf("T_BUNDESLANDLANG").ToString

            ' PLZRT_ES
            uctPLZES.Value = tbVertragKopf("PLZ_ES").ToString

            ' ORTRT_ES
            uctORTES.Value = tbVertragKopf("ORT_ES").ToString

            ' UCHFISKALVERTRETUNG
            uchFiskalvertretung.ValueID = tbVertragKopf("ID_ADR_FISKALVERTRETUNG").ToString
            uchFiskalvertretung.Value = tbVertragKopf("T_NATIONEN_FIS_KURZ_NATIO").ToString
            ' Value takes the nation code and ValueLong the UID. This matches the column order
            ' (ID, KURZ_NATIO, UID) of the list built in uchFiskalvertretung_ValueDataSource.
            uchFiskalvertretung.ValueLong = tbVertragKopf("ADR_FISKALVERTRETUNG_UID").ToString

            'GeoPositions
            If tbVertragKopf("LATITUDE").ToString = "0" Or tbVertragKopf("LONGITUDE").ToString = "0" Then
                ' A stored coordinate of "0" in either column counts as no position, so both
                ' display fields stay empty.
                uctGeoPositionLatES.Value = ""
                uctGeoPositionLongES.Value = ""
            Else
                uctGeoPositionLatES.Value = ""
                uctGeoPositionLongES.Value = ""
                ' Both fields are cleared first, so an empty or failed conversion leaves them
                ' blank. Conversion only runs when both columns are non-empty; DBNull gives "" and
                ' skips it. The converter is built with the STANDART_SRID option and reads the
                ' row's own SRID as the source system, so SRID must be numeric whenever
                ' coordinates are present.
                If tbVertragKopf("LATITUDE").ToString <> "" And tbVertragKopf("LONGITUDE").ToString <> "" Then
                    Dim Point As GeoPoint = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).ConvertToWGS84(New GeoPoint(tbVertragKopf("LATITUDE"), tbVertragKopf("LONGITUDE")), CInt(tbVertragKopf("SRID").ToString))
                    ' An empty result point keeps the already-cleared fields blank.
                    If Point.IsEmpty = False Then
                        uctGeoPositionLatES.Value = Point.Wgs84_Latit
                        uctGeoPositionLongES.Value = Point.Wgs84_Longit
                    End If
                End If
            End If

            ' LANGUAGE
            Dim lang = C_Uni.getLanguagebyKey(tbVertragKopf("LANGUAGE").ToString)
            ' An unknown or empty language key returns Nothing, and all three language values are
            ' then cleared instead of keeping values from an earlier record.
            If lang IsNot Nothing Then
                uchLanguage.ValueID = lang.ID
                uchLanguage.Value = lang.Name
                uchLanguage.ValueLong = lang.Tag
            Else
                uchLanguage.ValueID = ""
                uchLanguage.Value = ""
                uchLanguage.ValueLong = ""
            End If

            ' These calls run after every execution-place field is filled. LockedFields_ES reads
            ' uchErfullungsort.ValueID set above, so moving them earlier would compute locks from
            ' stale values.
            uctGeoPosition_ValueChanged()
            LockedFields_ES()

            ' Rahmenvertrag
            uctRahmenvertrag.Value = tbVertragKopf("RAHMENVERTRAG").ToString

            '-------- Tab3
            ' ID_T_ME_TRANSPORT
            uchEinheitTransport.ValueID = tbVertragKopf("ID_T_ME_TRANSPORT").ToString
            uchEinheitTransport.Value = tbVertragKopf("T_MEKURZ").ToString
            uchEinheitTransport.ValueLong = tbVertragKopf("T_MELANG").ToString

            ' ID_T_TRANSPORTMITTEL
            uchTransportmittel.ValueID = tbVertragKopf("ID_T_TRANSPORTMITTEL").ToString
            uchTransportmittel.Value = tbVertragKopf("T_TRANSPORTMITTELKURZ").ToString
            uchTransportmittel.ValueLong = tbVertragKopf("T_TRANSPORTMITTELLANG").ToString

            ' ID_HOLZLAGER
            uchLager.ValueID = tbVertragKopf("ID_HOLZLAGER").ToString
            uchLager.Value = tbVertragKopf("HOLZLAGERNUMMER").ToString

            ' ID_AUFTRAG_KOPF
            uchAuftrag.ValueID = tbVertragKopf("ID_AUFTRAG_KOPF").ToString
            uchAuftrag.Value = tbVertragKopf("AUFTRAG_KOPFNUMMER").ToString
            uchAuftrag.ValueLong = tbVertragKopf("AUFTRAG_KOPFNAME").ToString

            '-------- Tab4

            'ErfuellungsNation
            Dim strNationen As String = ""
            ' Collects the nation keys as a comma list for FillNation. For example, rows 3, 7 and
            ' 12 give "3,7,12"; no rows give "".
            Dim tbErfuellungsnationen As DataTable = C_Data.Table("SELECT ID_T_NATIONEN FROM VERTRAG_KOPF_NATIONEN WHERE ID_VERTRAG_KOPF = " & IdVertragKopf)
            For i = 0 To tbErfuellungsnationen.Rows.Count - 1
                strNationen = strNationen & IIf(strNationen = "", "", ",") & tbErfuellungsnationen.Rows(i)("ID_T_NATIONEN").ToString
            Next
            tbErfuellungsnationen = Nothing
            FillNation(strNationen)

            ' Freitexte/Freizahl
            ucdFreiDatum1.Value = tbVertragKopf("FREIDATUM1")
            ucdFreiDatum2.Value = tbVertragKopf("FREIDATUM2")
            ucdFreiDatum3.Value = tbVertragKopf("FREIDATUM3")
            ucdFreiDatum4.Value = tbVertragKopf("FREIDATUM4")
            ucdFreiDatum5.Value = tbVertragKopf("FREIDATUM5")

            uctFreiText1.Value = tbVertragKopf("FREITEXT1").ToString
            uctFreiText2.Value = tbVertragKopf("FREITEXT2").ToString
            uctFreiText3.Value = tbVertragKopf("FREITEXT3").ToString
            uctFreiText4.Value = tbVertragKopf("FREITEXT4").ToString
            uctFreiText5.Value = tbVertragKopf("FREITEXT5").ToString

            ucnFreiNum1.Value = tbVertragKopf("FREINUM1").ToString
            ucnFreiNum2.Value = tbVertragKopf("FREINUM2").ToString
            ucnFreiNum3.Value = tbVertragKopf("FREINUM3").ToString
            ucnFreiNum4.Value = tbVertragKopf("FREINUM4").ToString
            ucnFreiNum5.Value = tbVertragKopf("FREINUM5").ToString

            ' A DBNull flag becomes False before CBool, so empty checkbox columns load as
            ' unchecked instead of failing the conversion.
            uccFreiBit1.ValueChecked = CBool(IIf(IsDBNull(tbVertragKopf("FREIBIT1")), False, tbVertragKopf("FREIBIT1")))
            uccFreiBit2.ValueChecked = CBool(IIf(IsDBNull(tbVertragKopf("FREIBIT2")), False, tbVertragKopf("FREIBIT2")))
            uccFreiBit3.ValueChecked = CBool(IIf(IsDBNull(tbVertragKopf("FREIBIT3")), False, tbVertragKopf("FREIBIT3")))
            uccFreiBit4.ValueChecked = CBool(IIf(IsDBNull(tbVertragKopf("FREIBIT4")), False, tbVertragKopf("FREIBIT4")))
            uccFreiBit5.ValueChecked = CBool(IIf(IsDBNull(tbVertragKopf("FREIBIT5")), False, tbVertragKopf("FREIBIT5")))

            ' uchRelTable1
            uchRelTable1.ValueID = tbVertragKopf("T_RELTABLE1_ID").ToString
            uchRelTable1.Value = tbVertragKopf("T_RELTABLE1_KURZ").ToString
            uchRelTable1.ValueLong = tbVertragKopf("T_RELTABLE1_LANG").ToString

            ' uchRelTable2
            uchRelTable2.ValueID = tbVertragKopf("T_RELTABLE2_ID").ToString
            uchRelTable2.Value = tbVertragKopf("T_RELTABLE2_KURZ").ToString
            uchRelTable2.ValueLong = tbVertragKopf("T_RELTABLE2_LANG").ToString

            ' uchRelTable3
            uchRelTable3.ValueID = tbVertragKopf("T_RELTABLE3_ID").ToString
            uchRelTable3.Value = tbVertragKopf("T_RELTABLE3_KURZ").ToString
            uchRelTable3.ValueLong = tbVertragKopf("T_RELTABLE3_LANG").ToString

            ' uchRelTable4
            uchRelTable4.ValueID = tbVertragKopf("T_RELTABLE4_ID").ToString
            uchRelTable4.Value = tbVertragKopf("T_RELTABLE4_KURZ").ToString
            uchRelTable4.ValueLong = tbVertragKopf("T_RELTABLE4_LANG").ToString

            ' uchRelTable5
            uchRelTable5.ValueID = tbVertragKopf("T_RELTABLE5_ID").ToString
            uchRelTable5.Value = tbVertragKopf("T_RELTABLE5_KURZ").ToString
            uchRelTable5.ValueLong = tbVertragKopf("T_RELTABLE5_LANG").ToString

            ' Locked_Skonto runs after both discount values are loaded. RefreshHabKopfDoc then
            ' reloads the document grid and the NUTS field for the same IdVertragKopf.
            Locked_Skonto()
            RefreshHabKopfDoc()

        End If


    End Sub
    ''' <summary>
    ''' Rebinds the document grid to the current header's documents, ordered by ORDNUNG, and resets
    ''' the column layout on every call. A non-zero SelID refocuses the row with that ID after the
    ''' reload, and the NUTS field is rebuilt at the end.
    ''' </summary>
    Private Sub RefreshHabKopfDoc(Optional SelID As Integer = 0)
        '---------------------------------------------------------------------------
        '---------------------------------------------------------------------------
        gcKopfDoc.DataSource = C_Data.Table("Select VERTRAG_KOPF_DOKUMENTE.ID,VERTRAG_KOPF_DOKUMENTE.DOKUMENT,VERTRAG_KOPF_DOKUMENTE.DOKUMENT_FILE,VERTRAG_KOPF_DOKUMENTE.BEMERKUNG,VERTRAG_KOPF_DOKUMENTE.PDF_DRUCKEN From VERTRAG_KOPF_DOKUMENTE Where VERTRAG_KOPF_DOKUMENTE.ID_VERTRAG_KOPF = @ID ORDER BY VERTRAG_KOPF_DOKUMENTE.ORDNUNG", {C_Data.ParBindInt32("ID", IdVertragKopf)})
        With gvKopfDoc
            ' Only DOKUMENT and PDF_DRUCKEN stay visible; every other column, including ID, is
            ' hidden but stays in the data so rows can still be located by ID. DOKUMENT is
            ' read-only, while PDF_DRUCKEN can be edited whenever EnableButtons makes the view
            ' editable.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "DOKUMENT"
                        .Columns(i).Caption = ColString.Item("1733")
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowEdit = False
                    Case "PDF_DRUCKEN"
                        .Columns(i).Caption = ColString.Item("2610")
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        ' The search starts at row handle 0, the default value of RowHandle, and matches the
        ' display text of the ID column. Integer.MinValue means no match, in which case the focus
        ' is left unchanged.
        If SelID <> 0 Then
            Dim RowHandle As Integer
            RowHandle = gvKopfDoc.LocateByDisplayText(RowHandle, gvKopfDoc.Columns("ID"), SelID)
            If RowHandle <> Integer.MinValue Then gvKopfDoc.FocusedRowHandle = RowHandle
        End If


        ' Both parts are reset and then rebuilt. Value joins the codes with ", " for display and
        ' Tag joins the keys with "," only; for example, codes X and Y with IDs 5 and 9 give Value
        ' "X, Y" and Tag "5,9".
        uctNuts.Value = ""
        uctNuts.Tag = ""
        Dim DTNuts As DataTable = C_Data.Table("SELECT NUTS.CODE,NUTS.ID FROM VERTRAG_KOPF_NUTS INNER JOIN NUTS ON NUTS.ID = VERTRAG_KOPF_NUTS.ID_NUTS WHERE ID_VERTRAG_KOPF = " & IdVertragKopf)
        For i = 0 To DTNuts.Rows.Count - 1
            uctNuts.Value = uctNuts.Value & IIf(uctNuts.Value = "", "", ", ") & DTNuts.Rows(i)("CODE").ToString
            uctNuts.Tag = uctNuts.Tag & IIf(uctNuts.Tag = "", "", ",") & DTNuts.Rows(i)("ID").ToString
        Next
        DTNuts = Nothing

    End Sub
    ''' <summary>
    ''' Value True is view mode: form fields disabled, Edit available unless read-only, Save and
    ''' Cancel off, Close and Next on. False is edit mode with the opposite settings. The three rail
    ''' controls follow the resulting state of the Edit button.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)

        ' The form's group boxes are enabled only in edit mode, hence the negation.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcForm)

        bbiBearbeiten.Enabled = Not bolReadOnly And Value
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value
        bbiWeiter.Enabled = Value
        ucBahnVersand.EnableButtons(bbiBearbeiten.Enabled)
        ucBahnVia.EnableButtons(bbiBearbeiten.Enabled)
        ucBahnEmpfangs.EnableButtons(bbiBearbeiten.Enabled)

        ' The document ribbon group shows only on the header tab with its document sub-tab
        ' selected, and only for a saved header (ID not 0).
        rpgDokumenten.Visible = xtcMain.SelectedTabPage.Name = xtpKopf.Name And xtcVertragData.SelectedTabPage.Name = xtpKopfDoc.Name And IdVertragKopf <> 0
        rpgSpecialAktionen.Visible = xtcMain.SelectedTabPage.Name = xtpKopf.Name

        ' The document buttons that change data follow the same rule as Edit. Opening a document
        ' stays possible in read-only mode.
        bbiDocNeu.Enabled = Not bolReadOnly And Value
        bbiDocOpen.Enabled = Value
        bbiDocLoschen.Enabled = Not bolReadOnly And Value
        bbiDocUp.Enabled = Not bolReadOnly And Value
        bbiDocDown.Enabled = Not bolReadOnly And Value

        ' The coordinates button is enabled only when the selected execution place type is GPS, in
        ' both modes. Prefixing "0" lets CInt parse the key, for example "15" becomes "015", which
        ' is 15.
        bbiKoordinaten.Enabled = False
        If uchErfullungsort.ValueID <> "" Then
            Dim tb As DataTable = C_Data.Table("SELECT TYP FROM T_ERFUELLUNGSORT_TYP WHERE ID = " & CInt("0" & uchErfullungsort.ValueID))
            If tb.Rows.Count > 0 Then bbiKoordinaten.Enabled = tb.Rows(0)(0).ToString = "GPS"
            tb = Nothing
        End If

        ' In edit mode every tab except the current one is disabled, so the user cannot leave the
        ' tab while editing; in view mode all tabs are enabled again.
        For i = 0 To xtcMain.TabPages.Count - 1
            If xtcMain.SelectedTabPageIndex <> i Then
                xtcMain.TabPages(i).PageEnabled = Value
            End If
        Next

        If Value = True Then gcMain.Focus()
        ' Grid cells are editable only in edit mode.
        gvKopfDoc.OptionsBehavior.Editable = Not Value

        ' A new record puts focus on the number field when it is empty, otherwise on the external
        ' number. For an existing record, the number is locked unless some address category of
        ' type TypKatAdr allows entering it (IST_VERTRAGNR_EINGABE = 1); a Nothing TypKatAdr is
        ' queried as "".
        If bolNew Then
            If uctNummer.Value = "" Then
                uctNummer.Focus()
            Else
                uctVertragNrExt.Focus()
            End If
        Else
            uctNummer.ValueLock = C_Data.Table("SELECT ID FROM T_KAT_ADRESS WHERE IST_VERTRAGNR_EINGABE = 1 AND TYP=@TYP", {New SqlParameter("@TYP", If(TypKatAdr, ""))}).Rows.Count = 0
        End If

    End Sub
    ''' <summary>
    ''' Clears the execution-place address and refills it from the address IdAdr; for example, IdAdr
    ''' 42 becomes the condition "ID = 042". If no row comes back, the lookup stays cleared.
    ''' ValueCheck and the change handler then run so that dependent fields follow the new address.
    ''' </summary>
    Private Sub PrefillKunde_ES()
        '---------------------------------------------------------------------------
        '---------------------------------------------------------------------------
        uchAdressES.ValueID = ""
        uchAdressES.Value = ""
        uchAdressES.ValueLong = ""

        Dim dt = C_Data.Table("SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM ADR WHERE ID = 0" & IdAdr)

        If dt.Rows.Count > 0 Then
            uchAdressES.ValueID = dt.Rows(0)("ID").ToString
            uchAdressES.Value = dt.Rows(0)("NUMMER").ToString
            uchAdressES.ValueLong = dt.Rows(0)("KURZBEZEICHNUNG").ToString
        End If
        dt = Nothing

        uchAdressES.ValueCheck()
        uchAdressES_ValueChanged()

    End Sub
    ''' <summary>
    ''' Reads the type code of the selected execution place, then unlocks and requires only the
    ''' fields of that type. ADR or ZUGEORD opens the address; LAGERPLATZ opens the storage place;
    ''' ORT opens postcode and town; GPS opens latitude and longitude; NUTS opens the NUTS field and
    ''' locks nation and state. An empty ValueID becomes ID 0, and if no row comes back, the type
    ''' stays "" and every type-specific field is locked and optional.
    ''' </summary>
    Private Sub LockedFields_ES()
        '---------------------------------------------------------------------------
        '---------------------------------------------------------------------------

        Dim TypErfullungsOrt As String = ""
        Dim dt As DataTable = C_Data.Table("SELECT TYP FROM T_ERFUELLUNGSORT_TYP WHERE ID = " & CInt("0" & uchErfullungsort.ValueID))

        If dt.Rows.Count > 0 Then TypErfullungsOrt = dt.Rows(0)(0).ToString
        dt = Nothing

        uchAdressES.ValueLock = Not (TypErfullungsOrt = "ADR" Or TypErfullungsOrt = "ZUGEORD")
        uchAdressES.ValueRequired = Not uchAdressES.ValueLock

        uchLagerplatzES.ValueLock = TypErfullungsOrt <> "LAGERPLATZ"
        uchLagerplatzES.ValueRequired = Not uchLagerplatzES.ValueLock

        uctPLZES.ValueLock = TypErfullungsOrt <> "ORT"
        uctPLZES.ValueRequired = Not uctPLZES.ValueLock

        uctORTES.ValueLock = TypErfullungsOrt <> "ORT"
        uctORTES.ValueRequired = Not uctORTES.ValueLock

        ' Nation and state are locked only for NUTS. The nation is required whenever any execution
        ' place is selected, whatever its type, and the state is never made required here.
        uchNationenES.ValueLock = TypErfullungsOrt = "NUTS"
        uchNationenES.ValueRequired = uchErfullungsort.ValueID <> ""

        uchBundeslandES.ValueLock = TypErfullungsOrt = "NUTS"

        uctGeoPositionLatES.ValueLock = TypErfullungsOrt <> "GPS"

        uctGeoPositionLatES.ValueRequired = Not uctGeoPositionLatES.ValueLock

        uctGeoPositionLongES.ValueLock = TypErfullungsOrt <> "GPS"
        uctGeoPositionLongES.ValueRequired = Not uctGeoPositionLongES.ValueLock

        uctNuts.ValueLock = TypErfullungsOrt <> "NUTS"

    End Sub
    ''' <summary>
    ''' Delegates to c_vertrag.delete with the given ID string and returns its result. Being Shared,
    ''' it can be called without an instance of the control.
    ''' </summary>
    Public Shared Function Delete(ByVal IDs As String) As Boolean
        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------

        ' Löschen
        If c_vertrag.delete(IDs) Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Lists only the states of the currently selected nation and skips rows marked UNZULASSIG
    ''' (NULL counts as 0). They are sorted by LDNR, and with no nation selected the filter uses ID
    ''' 0.
    ''' </summary>
    Private Sub uchBundesland_ValueDataSource() Handles uchBundeslandES.ValueDataSource
        '---------------------------------------------------------------------------
        '---------------------------------------------------------------------------
        Dim strSQL As String
        strSQL = "SELECT T_BUNDESLAND.ID,T_BUNDESLAND.KURZ,T_BUNDESLAND.LANG " _
            & "FROM T_BUNDESLAND " _
            & "WHERE ISNULL(T_BUNDESLAND.UNZULASSIG,0)=0 AND ID_T_NATIONEN = " & CInt("0" & uchNationenES.ValueID) _
            & " ORDER BY T_BUNDESLAND.LDNR "
        C_Comm.uchSQL(uchBundeslandES, strSQL)
    End Sub
    ''' <summary>
    ''' Finds the address whose fiscal representations fill the list. The query returns the header's
    ''' customer address and then the addresses of ACL levels 4 down to 0 for the ACL row of the
    ''' selected sales organisation, limited to the current header.
    ''' </summary>
    Private Sub uchFiskalvertretung_ValueDataSource() Handles uchFiskalvertretung.ValueDataSource
        '---------------------------------------------------------------------------
        '---------------------------------------------------------------------------

        Dim Fiskalvertretung As Integer
        Dim dt As DataTable = C_Data.Table("SELECT " _
                                           & " VERTRAG_KOPF.ID_ADR_KU, " _
                                           & " ACL4.ID_ADR ," _
                                           & " ACL3.ID_ADR ," _
                                           & " ACL2.ID_ADR," _
                                           & " ACL1.ID_ADR, " _
                                           & " ACL0.ID_ADR  " _
                                           & " FROM ACL" _
                                           & " LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " _
                                           & " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " _
                                           & " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " _
                                           & " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " _
                                           & " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " _
                                           & " LEFT JOIN VERTRAG_KOPF ON " & CInt("0" & uchACLorg.ValueID) & " =ACL.ID " _
                                           & " WHERE VERTRAG_KOPF.ID = 0" & IdVertragKopf)

        ' Scans the columns from last to first, so the first non-empty value wins in the order
        ' ACL0, ACL1, ACL2, ACL3, ACL4, customer. For example, with ACL0 empty and ACL1 holding
        ' 17, the result is 17. If every column is empty, the value stays at its default of 0.
        If dt.Rows.Count > 0 Then
            For r = dt.Columns.Count - 1 To 0 Step -1
                If dt.Rows(0)(r).ToString <> "" Then
                    Fiskalvertretung = CInt(dt.Rows(0)(r).ToString)
                    Exit For
                End If
            Next
        Else
            Fiskalvertretung = 0
        End If

        ' The chosen address is joined after a "0", so 17 becomes "ID_ADR = 017". The column order
        ' (ID, nation code, UID) is what RefreshData writes into Value and ValueLong.
        C_Comm.uchSQL(uchFiskalvertretung, "SELECT ADR_FISKALVERTRETUNG.ID, T_NATIONEN.KURZ_NATIO, UID " _
                               & "FROM ADR_FISKALVERTRETUNG " _
                               & "LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = ID_T_NATIONEN " _
                               & "WHERE ID_ADR = 0" & Fiskalvertretung & " ORDER BY ADR_FISKALVERTRETUNG.LDNR")

    End Sub


    ''' <summary>
    ''' The custom add-on hook runs with "EDIT" before edit mode is switched on. On the header tab,
    ''' focus then moves to the number field.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        '-------------------------------------------------------------------------------------
        '--------------------------------------------------------------------------------

        ExecuteCustomAddon("EDIT")

        EnableButtons(False)

        If xtcMain.SelectedTabPage.Name = xtpKopf.Name Then uctNummer.Focus()

    End Sub

#End Region

End Class
