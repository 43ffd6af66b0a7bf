' Builds the data tables behind the address form's tabs and reports for the current address IdAdr,
' and handles five ribbon buttons that open related dialogs. Each dt function fetches rows through
' C_Data.Table, either from a stored procedure with bound parameters or from inline SQL filtered
' on IdAdr. It then passes chosen columns through AddField, which sets a caption, marks the column
' visible and returns it so more properties can be chained. Captions come from GetCaption, which
' looks them up in the caption table dtS by form and control name, or from ColString2 by numeric
' key. Columns never passed to AddField keep their column name as caption and get no Visible
' entry. Three click handlers run a report-info dialog and rebuild objAdr1 from dt1 when it
' succeeds, while the alert and JALVEVIA handlers run their dialog and only dispose it.
Imports DB = Microsoft.Data
Imports DorlaVex
Imports LanviVo

Partial Public Class F_AdresseDM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Datentabellen aufbauen"


    ''' <summary>
    ''' Loads the journal entries of the address through wfp_ADR_JOURNAL_SEL. Each of the six named
    ''' columns must be in the result, because dt.Columns returns Nothing for an unknown name and
    ''' AddField would then fail when it sets the caption on a null column.
    ''' </summary>
    Private Function dtJournal() As DataTable
        Dim dt As DataTable
        Dim Pars() As DB.SqlClient.SqlParameter

        Dim cmdText As String = "wfp_ADR_JOURNAL_SEL"
        ' NUR_ERINNERUNG is fixed at 0 here, and no caller of this function can pass another
        ' value.
        Pars = {C_Data.ParBindInt32("ID_ADR", IdAdr),
                C_Data.ParBindInt32("NUR_ERINNERUNG", 0)}

        dt = C_Data.Table(cmdText, Pars)

        Dim dc As DataColumn
        ' AddField returns the column, so FormatString is added to it in the same statement. "G"
        ' is the .NET general date pattern, which shows the date together with the long time in
        ' the current culture.
        dc = dt.Columns("TIME_FROM") : AddField(dc, GetCaption("ucAdrTabJournal", "lcTimeFrom")).ExtendedProperties.Add("FormatString", "G")
        dc = dt.Columns("TIME_TO") : AddField(dc, GetCaption("ucAdrTabJournal", "lcTimeTo")).ExtendedProperties.Add("FormatString", "G")
        dc = dt.Columns("BETREFF") : AddField(dc, GetCaption("ucAdrTabJournal", "uctBetreff"))
        ' NOTIZ gets a DevExpress RepositoryItemMemoExEdit under the Repository key, an editor
        ' that opens long multi-line text in a drop-down memo instead of squeezing it into one
        ' cell line.
        dc = dt.Columns("NOTIZ") : AddField(dc, GetCaption("ucAdrTabJournal", "ucrNotiz")).ExtendedProperties.Add("Repository", New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit)
        dc = dt.Columns("KAT_JOURNALKURZ") : AddField(dc, GetCaption("ucAdrTabJournal", "uchKatJournal"))
        dc = dt.Columns("STARTDATE") : AddField(dc, GetCaption("ucAdrTabJournal", "lcErinnTermin"))
        Return dt
    End Function

    ''' <summary>
    ''' Lists the document entries of the address with one inline SELECT, where IdAdr is
    ''' concatenated into the WHERE clause as text. Only DOKUMENT is returned, and it takes the
    ''' caption of the documents page of F_Adresse.
    ''' </summary>
    Private Function dtDokumente() As DataTable
        Dim dt As DataTable
        Dim dc As DataColumn

        dt = C_Data.Table("SELECT" _
                      & " ADR_DOKUMENTE.DOKUMENT" _
                      & " FROM ADR_DOKUMENTE" _
                      & " WHERE ADR_DOKUMENTE.ID_ADR = " & IdAdr)
        dc = dt.Columns("DOKUMENT") : AddField(dc, GetCaption("F_Adresse", "xtpDokumente"))

        Return dt
    End Function

#Region "Beleg Union"
    ''' <summary>
    ''' Reads the combined documents list for the address and the shared ACL id, so the rows may
    ''' differ per ACL for the same address. The option SQLspAdrDokumente can name another
    ''' procedure, and an empty option falls back to wfp_ADR_WFP32_DOCUMENTE_SEL. Any replacement
    ''' still has to return every column captioned below, plus ID whenever it lacks DOC_TABLE.
    ''' </summary>
    Private Function dtBelege() As DataTable
        'Itemlist / Sachverhalte / Rechnungseingang ver-"union"-t
        Dim dt As DataTable
        Dim dc As DataColumn
        Dim cmdText As String = C_Optionen.GetText("SQLspAdrDokumente")
        If cmdText = "" Then
            cmdText = "wfp_ADR_WFP32_DOCUMENTE_SEL"
        End If
        Dim Pars() As DB.SqlClient.SqlParameter
        Pars = {C_Data.ParBindInt32("ID_ADR", IdAdr),
                C_Data.ParBindInt32("ID_ACL_USER", C_SharedData.ID_ACL)}

        dt = C_Data.Table(cmdText, Pars)
        Dim rowIndex As Integer
        ' Results without DOC_TABLE get four string columns, all starting as null. Only DOC_TABLE
        ' is checked, so a result that has DOC_COLUMN, DOC_ID or MODULE but not DOC_TABLE makes
        ' Columns.Add throw a DuplicateNameException.
        If Not dt.Columns.Contains("DOC_TABLE") Then
            dt.Columns.Add("DOC_TABLE", GetType(String))
            dt.Columns.Add("DOC_COLUMN", GetType(String))
            dt.Columns.Add("DOC_ID", GetType(String))
            dt.Columns.Add("MODULE", GetType(String))
            ' A DBNull ID converts to "" and leaves MODULE null for that row. Every row with a
            ' non-empty ID gets MODULE "RECH", following the comment below that keeps payments
            ' from being counted twice.
            For rowIndex = 0 To dt.Rows.Count - 1
                If dt.Rows(rowIndex).Item("ID").ToString <> "" Then
                    'belege sind immer als rechnungsbeleg moduliert (andernfalls Zahlungen doppelt)
                    dt.Rows(rowIndex).Item("MODULE") = "RECH"
                End If
            Next rowIndex
        End If
        ' The numeric keys passed to ColString2 select the captions. Every listed column must
        ' exist in the result of whichever procedure ran.
        dc = dt.Columns("ART") : AddField(dc, ColString2("314"))
        dc = dt.Columns("DATUM") : AddField(dc, ColString2("315"))
        dc = dt.Columns("DOC_NUMMER") : AddField(dc, ColString2("316"))
        dc = dt.Columns("BEMERKUNG") : AddField(dc, ColString2("358"))
        dc = dt.Columns("VERTRAG") : AddField(dc, ColString2("602"))
        dc = dt.Columns("DOC_FILENAME") : AddField(dc, ColString2("612"))
        dc = dt.Columns("BRUTTOZAHLBETRAG") : AddField(dc, ColString2("4154"))
        dc = dt.Columns("NETTOZAHLDATUM") : AddField(dc, ColString2("4155"))
        dc = dt.Columns("ZAHLBETRAG") : AddField(dc, ColString2("603"))
        dc = dt.Columns("ERSTES_ZAHLDATUM") : AddField(dc, ColString2("4156"))
        dc = dt.Columns("LETZTES_ZAHLDATUM") : AddField(dc, ColString2("4157"))
        Return dt
    End Function
#End Region

    ''' <summary>
    ''' Loads the parcel rows of the address through wfp_ADR_GEMARKUNGEN_SEL. ACL_KURZ, ORTSNAME,
    ''' HEKTAR and UNZULASSIG use the same ColString2 keys as in dtQuasator, so both tables show the
    ''' same headers for these columns.
    ''' </summary>
    Private Function dtGemarkung() As DataTable
        Dim dt As DataTable
        Dim Pars() As DB.SqlClient.SqlParameter
        Dim dc As DataColumn

        Dim cmdText As String = "wfp_ADR_GEMARKUNGEN_SEL"
        Pars = {C_Data.ParBindInt32("ID_ADR", IdAdr)}

        dt = C_Data.Table(cmdText, Pars)

        dc = dt.Columns("WALDBESITZER") : AddField(dc, ColString2("611"))
        ' P2 is the .NET percent format with two decimals, and it multiplies by 100. A stored
        ' 0.125 therefore shows as 12.50 % (symbol placement depends on the culture), so the
        ' procedure must deliver fractions, not whole percentages.
        dc = dt.Columns("ANTEIL_REST") : AddField(dc, ColString2("2930")).ExtendedProperties.Add("FormatString", "P2")
        dc = dt.Columns("ANTEIL_PERCENT") : AddField(dc, ColString2("2931")).ExtendedProperties.Add("FormatString", "P2")
        dc = dt.Columns("ACL_KURZ") : AddField(dc, ColString2("6"))
        dc = dt.Columns("T_NATIONEN_KURZ") : AddField(dc, ColString2("618"))
        dc = dt.Columns("T_BUNDESLAND_KURZ") : AddField(dc, ColString2("616"))
        dc = dt.Columns("T_LANDKREIS_NUMMER") : AddField(dc, ColString2("617"))
        dc = dt.Columns("GEMEINDESCHLUESSEL") : AddField(dc, ColString2("924"))
        dc = dt.Columns("GEMEINDE") : AddField(dc, ColString2("619"))
        dc = dt.Columns("GEMARKUNGSKENNZAHL") : AddField(dc, ColString2("925"))
        dc = dt.Columns("GEMARKUNG") : AddField(dc, ColString2("328"))
        dc = dt.Columns("FLUR") : AddField(dc, ColString2("3177"))
        dc = dt.Columns("ZAEHLER") : AddField(dc, ColString2("922"))
        dc = dt.Columns("NENNER") : AddField(dc, ColString2("923"))
        dc = dt.Columns("FLURSTUECK") : AddField(dc, ColString2("329"))
        dc = dt.Columns("ORTSNAME") : AddField(dc, ColString2("324"))
        dc = dt.Columns("HEKTAR") : AddField(dc, ColString2("325"))
        dc = dt.Columns("UNZULASSIG") : AddField(dc, ColString2("165"))

        Return dt
    End Function

    ''' <summary>
    ''' Follows the same pattern as dtGemarkung with wfp_ADR_T_QUASATOR_SEL and only the IdAdr
    ''' parameter. WO1 to WO6 each get their own caption key.
    ''' </summary>
    Private Function dtQuasator() As DataTable
        Dim dt As DataTable
        Dim Pars() As DB.SqlClient.SqlParameter
        Dim dc As DataColumn

        Dim cmdText As String = "wfp_ADR_T_QUASATOR_SEL"
        Pars = {C_Data.ParBindInt32("ID_ADR", IdAdr)}

        dt = C_Data.Table(cmdText, Pars)

        dc = dt.Columns("ACL_KURZ") : AddField(dc, ColString2("6"))
        dc = dt.Columns("WO1") : AddField(dc, ColString2("317"))
        dc = dt.Columns("WO2") : AddField(dc, ColString2("318"))
        dc = dt.Columns("WO3") : AddField(dc, ColString2("319"))
        dc = dt.Columns("WO4") : AddField(dc, ColString2("320"))
        dc = dt.Columns("WO5") : AddField(dc, ColString2("321"))
        dc = dt.Columns("WO6") : AddField(dc, ColString2("322"))
        dc = dt.Columns("ORTSNAME") : AddField(dc, ColString2("324"))
        dc = dt.Columns("LANG") : AddField(dc, ColString2("323"))
        dc = dt.Columns("HEKTAR") : AddField(dc, ColString2("325"))
        dc = dt.Columns("UNZULASSIG") : AddField(dc, ColString2("165"))

        Return dt
    End Function

    ''' <summary>
    ''' Loads the wage data of the address through wfp_ADR_ARB_LOHN_SEL, passing today's date as
    ''' BuchungsDatum, so the result may depend on the day the table is built.
    ''' </summary>
    Private Function dtLohn() As DataTable
        Dim dt As DataTable
        Dim Pars() As DB.SqlClient.SqlParameter
        Dim cmdText As String = "wfp_ADR_ARB_LOHN_SEL"
        Pars = {C_Data.ParBindInt32("ID_ADR", IdAdr),
                C_Data.ParBindDate("BuchungsDatum", Now.Date)}
        dt = C_Data.Table(cmdText, Pars)
        ' Inside the With block, .Columns refers to dt. All captions are looked up under
        ' ucAdrTabLohn, so a control name with no single matching row in dtS shows up as its own
        ' caption, for example "ucnKostenSatz".
        With dt
            Dim dc As DataColumn
            dc = .Columns("DATUM_EINTRITT") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdLohnEintritt"))
            dc = .Columns("DATUM_AUSTRITT") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdLohnAustritt"))
            dc = .Columns("FREIDATUM1") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdFreiDatumLohn1"))
            dc = .Columns("FREIDATUM2") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdFreiDatumLohn2"))
            dc = .Columns("FREIDATUM3") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdFreiDatumLohn3"))
            dc = .Columns("FREIDATUM4") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdFreiDatumLohn4"))
            dc = .Columns("FREIDATUM5") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdFreiDatumLohn5"))
            dc = .Columns("FREITEXT1") : AddField(dc, GetCaption("ucAdrTabLohn", "uctFreiTextLohn1"))
            dc = .Columns("FREITEXT2") : AddField(dc, GetCaption("ucAdrTabLohn", "uctFreiTextLohn2"))
            dc = .Columns("FREITEXT3") : AddField(dc, GetCaption("ucAdrTabLohn", "uctFreiTextLohn3"))
            dc = .Columns("FREITEXT4") : AddField(dc, GetCaption("ucAdrTabLohn", "uctFreiTextLohn4"))
            dc = .Columns("FREITEXT5") : AddField(dc, GetCaption("ucAdrTabLohn", "uctFreiTextLohn5"))
            dc = .Columns("FREINUM1") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiNumLohn1"))
            dc = .Columns("FREINUM2") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiNumLohn2"))
            dc = .Columns("FREINUM3") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiNumLohn3"))
            dc = .Columns("FREINUM4") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiNumLohn4"))
            dc = .Columns("FREINUM5") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiNumLohn5"))
            dc = .Columns("FREINUM6") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiNumLohn6"))
            dc = .Columns("FREINUM7") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiNumLohn7"))
            dc = .Columns("FREINUM8") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiNumLohn8"))
            dc = .Columns("FREINUM9") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiNumLohn9"))
            dc = .Columns("FREINUM10") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiNumLohn10"))
            dc = .Columns("FREIBIT1") : AddField(dc, GetCaption("ucAdrTabLohn", "uccFreiAuswahlLohn1"))
            dc = .Columns("FREIBIT2") : AddField(dc, GetCaption("ucAdrTabLohn", "uccFreiAuswahlLohn2"))
            dc = .Columns("FREIBIT3") : AddField(dc, GetCaption("ucAdrTabLohn", "uccFreiAuswahlLohn3"))
            dc = .Columns("FREIBIT4") : AddField(dc, GetCaption("ucAdrTabLohn", "uccFreiAuswahlLohn4"))
            dc = .Columns("FREIBIT5") : AddField(dc, GetCaption("ucAdrTabLohn", "uccFreiAuswahlLohn5"))
            dc = .Columns("ACL_ZEITKURZ") : AddField(dc, GetCaption("ucAdrTabLohn", "uchAclZeit"))
            dc = .Columns("KOMMEN_GEHEN") : AddField(dc, GetCaption("ucAdrTabLohn", "uccKommenGehen"))
            dc = .Columns("ADR_ARB_LOHN_FERIENGUT_GUTHABEN") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFerienGutHaben"))
            dc = .Columns("DATUM_FERIEN") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdFerienGutHaben"))
            dc = .Columns("ADR_ARB_LOHN_UEBERZEIT_GUTHABEN") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnUeberzeit"))
            dc = .Columns("DATUM_UEBERZEIT") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdUeberzeit"))
            dc = .Columns("ADR_ARB_LOHN_DIENSTALTGESCHENK_GUTHABEN") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnDienstAltersGeschenk"))
            dc = .Columns("DATUM_DIENSTALTGESCHENK") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdDienstAltersGeschenk"))
            dc = .Columns("ADR_ARB_LOHN_FREI_GUTHABEN_1_GUTHABEN") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiGutHaben1"))
            dc = .Columns("ADR_ARB_LOHN_FREI_GUTHABEN_1_DATUM_FREI_GUTHABEN") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdFreiGutHaben1"))
            dc = .Columns("ADR_ARB_LOHN_FREI_GUTHABEN_2_GUTHABEN") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiGutHaben2"))
            dc = .Columns("ADR_ARB_LOHN_FREI_GUTHABEN_2_DATUM_FREI_GUTHABEN") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdFreiGutHaben2"))
            dc = .Columns("FAKTOR") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnSollStundenFaktor"))
            dc = .Columns("ADR_ARB_LOHN_SOLLSTUNDENFAKTOR_DATUM_VON") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdSollStundenFaktorVon"))
            dc = .Columns("ADR_ARB_LOHN_SOLLSTUNDENFAKTOR_DATUM_BIS") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdSollStundenFaktorBis"))
            dc = .Columns("T_KLR_MITARBEIT_FUNKT_NUMMER") : AddField(dc, GetCaption("ucAdrTabLohn", "uchLohngruppe"))
            dc = .Columns("ADR_ARB_LOHN_LOHNGRUPPE_DATUM_VON") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdLohngruppeVon"))
            dc = .Columns("ADR_ARB_LOHN_LOHNGRUPPE_DATUM_BIS") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdLohngruppeBis"))
            dc = .Columns("ADR_ARB_LOHN_LOHNGRUPPE_KOSTENSATZ") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnKostenSatz"))
            dc = .Columns("WARENKATALOG_NUMMER") : AddField(dc, GetCaption("ucAdrTabLohn", "uchArtikel"))
            dc = .Columns("ADR_ARB_LOHN_FREI_WERT_1_WERT") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiWert1"))
            dc = .Columns("ADR_ARB_LOHN_FREI_WERT_1_DATUM_VON") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdFreiWertVon1"))
            dc = .Columns("ADR_ARB_LOHN_FREI_WERT_1_DATUM_BIS") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdFreiWertBis1"))
            dc = .Columns("ADR_ARB_LOHN_FREI_WERT_2_WERT") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiWert2"))
            dc = .Columns("ADR_ARB_LOHN_FREI_WERT_2_DATUM_VON") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdFreiWertVon2"))
            dc = .Columns("ADR_ARB_LOHN_FREI_WERT_2_DATUM_BIS") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdFreiWertBis2"))
            dc = .Columns("ADR_ARB_LOHN_FREI_WERT_3_WERT") : AddField(dc, GetCaption("ucAdrTabLohn", "ucnFreiWert3"))
            dc = .Columns("ADR_ARB_LOHN_FREI_WERT_3_DATUM_VON") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdFreiWertVon3"))
            dc = .Columns("ADR_ARB_LOHN_FREI_WERT_3_DATUM_BIS") : AddField(dc, GetCaption("ucAdrTabLohn", "ucdFreiWertBis3"))
        End With
        ' The table returns with all fifty-five listed columns captioned and marked visible. Every
        ' one of them must be in the procedure's result, or AddField fails on a null column.
        Return dt
    End Function

    ''' <summary>
    ''' Loads the storage places of the address through wfp_ADR_LAGER_SEL, with captions taken from
    ''' ucAdrTabLagerplatz. LATITUDE and LONGITUDE get only a caption and no format entry.
    ''' </summary>
    Private Function dtLager() As DataTable
        Dim dt As DataTable
        Dim Pars() As DB.SqlClient.SqlParameter
        Dim cmdText As String = "wfp_ADR_LAGER_SEL"
        Pars = {C_Data.ParBindInt32("ID_ADR", IdAdr)}
        dt = C_Data.Table(cmdText, Pars)
        With dt
            Dim dc As DataColumn
            dc = .Columns("LAGERNAME") : AddField(dc, GetCaption("ucAdrTabLagerplatz", "uctLagerName"))
            dc = .Columns("STRASSE") : AddField(dc, GetCaption("ucAdrTabLagerplatz", "uctLagerStrasse"))
            dc = .Columns("PLZ") : AddField(dc, GetCaption("ucAdrTabLagerplatz", "uctLagerPLZ"))
            dc = .Columns("ORT") : AddField(dc, GetCaption("ucAdrTabLagerplatz", "uctLagerOrt"))
            dc = .Columns("T_BUNDESLAND_KURZ") : AddField(dc, GetCaption("ucAdrTabLagerplatz", "uchLagerBundesland"))
            dc = .Columns("TECH_EMAIL") : AddField(dc, GetCaption("ucAdrTabLagerplatz", "uctLagerTechEmail"))
            dc = .Columns("LATITUDE") : AddField(dc, GetCaption("ucAdrTabLagerplatz", "uctLagerGeoPositionLat"))
            dc = .Columns("LONGITUDE") : AddField(dc, GetCaption("ucAdrTabLagerplatz", "uctLagerGeoPositionLng"))
        End With
        Return dt
    End Function

    ''' <summary>
    ''' Reads the extra mail addresses of the address from ADR_FHPMAIL with inline SQL filtered on
    ''' IdAdr. ID is selected but not passed to AddField, so it keeps its SQL name as caption and,
    ''' unlike the six other columns, has no Visible entry.
    ''' </summary>
    Private Function dtFHPmail() As DataTable
        Dim dt As DataTable
        Dim dc As DataColumn
        'dupl.leider weitere Mails über ADR verteilt

        dt = C_Data.Table("SELECT" _
                      & " ADR_FHPMAIL.ID" _
                      & ",ADR_FHPMAIL.TECH_EMAIL" _
                      & ",ADR_FHPMAIL.BEMERKUNG" _
                      & ",ADR_FHPMAIL.FREIBIT1" _
                      & ",ADR_FHPMAIL.FREIBIT2" _
                      & ",ADR_FHPMAIL.FREIBIT3" _
                      & ",ADR_FHPMAIL.UNZULASSIG" _
                      & " FROM ADR_FHPMAIL" _
                      & " WHERE ADR_FHPMAIL.ID_ADR = " & IdAdr)
        dc = dt.Columns("TECH_EMAIL") : AddField(dc, GetCaption("ucAdrTabFHPmail", "uctTechEmail"))
        dc = dt.Columns("BEMERKUNG") : AddField(dc, GetCaption("ucAdrTabFHPmail", "ucrBemerkung"))
        dc = dt.Columns("FREIBIT1") : AddField(dc, GetCaption("ucAdrTabFHPmail", "uccFreiBit1"))
        dc = dt.Columns("FREIBIT2") : AddField(dc, GetCaption("ucAdrTabFHPmail", "uccFreiBit2"))
        dc = dt.Columns("FREIBIT3") : AddField(dc, GetCaption("ucAdrTabFHPmail", "uccFreiBit3"))
        dc = dt.Columns("UNZULASSIG") : AddField(dc, GetCaption("ucAdrTabFHPmail", "uccUnzulassig"))

        Return dt
    End Function

    ''' <summary>
    ''' Loads the funding records of the address with display texts joined in. ADR is joined twice,
    ''' as ADRF for ID_ADR_FOERDERSTELLE and ADRD for ID_ADR_DIENSTLEISTER, and T_MWST is joined
    ''' twice, as T_MWSTD and T_MWSTA, so the aliases keep the joined columns apart. The LEFT JOINs
    ''' keep funding rows whose references are null or unmatched, with null texts in the joined
    ''' columns.
    ''' </summary>
    Private Function dtFoerderung() As DataTable
        Dim dt As DataTable
        Dim dc As DataColumn

        dt = C_Data.Table("SELECT" _
          & " ADR_FOERDER.ID" _
          & ",ADR_FOERDER.ID_ADR_FOERDERSTELLE" _
          & ",ADRF.NUMMER AS ADRFNUMMER" _
          & ",ADRF.KURZBEZEICHNUNG AS ADRFKURZBEZEICHNUNG" _
          & ",ADR_FOERDER.ZUWENDUNGSBESCHEID" _
          & ",ADR_FOERDER.DATUM_VON" _
          & ",ADR_FOERDER.DATUM_BIS" _
          & ",ADR_FOERDER.PROZENT_FOERDERUNG" _
          & ",ADR_FOERDER.FOERDERSUMME" _
          & ",ADR_FOERDER.FREIGABE" _
          & ",ADR_FOERDER.BEMERKUNG" _
          & ",ADR_FOERDER.DOKUMENT" _
          & ",ADR_FOERDER.ID_ADR_DIENSTLEISTER" _
          & ",ADRD.NUMMER AS ADRDNUMMER" _
          & ",ADRD.KURZBEZEICHNUNG AS ADRDKURZBEZEICHNUNG" _
          & ",ADR_FOERDER.DIENSTLEISTER_SATZ" _
          & ",ADR_FOERDER.ID_T_ME_DIENSTLEISTER" _
          & ",T_ME.KURZ T_MEKURZ, T_ME.LANG AS T_MELANG" _
          & ",ADR_FOERDER.ID_T_MWST_DIENSTLEISTER" _
          & ",T_MWSTD.KURZ AS T_MWSTDKURZ,T_MWSTD.LANG AS T_MWSTDLANG" _
          & ",ADR_FOERDER.STANDARD" _
          & ",ADR_FOERDER.PROZENT_ABWICKUNGSENTGELT" _
          & ",ADR_FOERDER.ID_T_MWST_ABWICKLUNGSENTGELT" _
          & ",T_MWSTA.KURZ AS T_MWSTAKURZ,T_MWSTA.LANG AS T_MWSTALANG" _
          & ",ADR_FOERDER.ABWICKLUNGSENTGELT_AUF_NICHT_FOEDERFAEHING" _
          & ",ADR_FOERDER.DATUM_AUSSTELLUNGS" _
          & " FROM ADR_FOERDER" _
          & " LEFT JOIN ADR ADRF ON ADRF.ID = ADR_FOERDER.ID_ADR_FOERDERSTELLE" _
          & " LEFT JOIN ADR ADRD ON ADRD.ID = ADR_FOERDER.ID_ADR_DIENSTLEISTER" _
          & " LEFT JOIN T_ME ON T_ME.ID = ADR_FOERDER.ID_T_ME_DIENSTLEISTER" _
          & " LEFT JOIN T_MWST T_MWSTD ON T_MWSTD.ID = ADR_FOERDER.ID_T_MWST_DIENSTLEISTER" _
          & " LEFT JOIN T_MWST T_MWSTA ON T_MWSTA.ID = ADR_FOERDER.ID_T_MWST_ABWICKLUNGSENTGELT" _
          & " WHERE ADR_FOERDER.ID_ADR = " & IdAdr)
        ' Only seven of the selected columns are captioned and marked visible. The IDs, unit and
        ' VAT texts and the remaining fields stay in the table under their SQL names, with no
        ' Visible entry.
        dc = dt.Columns("ADRFKURZBEZEICHNUNG") : AddField(dc, GetCaption("ucAdrTabFoerderung", "uchFoerderstelle"))
        dc = dt.Columns("ZUWENDUNGSBESCHEID") : AddField(dc, GetCaption("ucAdrTabFoerderung", "uctZuwendungsbescheid"))
        dc = dt.Columns("DATUM_VON") : AddField(dc, GetCaption("ucAdrTabFoerderung", "ucdLaufzeit_Von"))
        dc = dt.Columns("DATUM_BIS") : AddField(dc, GetCaption("ucAdrTabFoerderung", "ucdLaufzeit_Bis"))
        dc = dt.Columns("PROZENT_FOERDERUNG") : AddField(dc, GetCaption("ucAdrTabFoerderung", "ucnProzentFoerderung"))
        dc = dt.Columns("FOERDERSUMME") : AddField(dc, GetCaption("ucAdrTabFoerderung", "ucnFoerdersummeGesamt"))
        dc = dt.Columns("ADRDKURZBEZEICHNUNG") : AddField(dc, GetCaption("ucAdrTabFoerderung", "uchDienstleister"))
        Return dt
    End Function

    ''' <summary>
    ''' Looks up a caption in dtS by form name and control name. An empty Ctrl matches the form's
    ''' own row, the one whose CONTROL is null. Both names are placed inside single quotes in the
    ''' Select filter, so they must not contain a quote character.
    ''' </summary>
    Private Function GetCaption(FormName As String, Ctrl As String) As String
        Dim CaptionRows() As DataRow

        If Ctrl = "" Then
            CaptionRows = dtS.Select("FORM_NAME = '" & FormName & "' AND CONTROL IS NULL")
        Else
            CaptionRows = dtS.Select("FORM_NAME = '" & FormName & "' AND CONTROL = '" & Ctrl & "'")
        End If

        ' UBound is 0 only when exactly one row matches. For example, ("ucAdrTabJournal",
        ' "lcTimeFrom") with one matching row returns that row's KURZ. No match (UBound -1) or two
        ' or more matches return Ctrl itself, here "lcTimeFrom".
        If UBound(CaptionRows) = 0 Then
            GetCaption = CaptionRows(0).Item("KURZ").ToString
        Else
            GetCaption = Ctrl
        End If
    End Function

    ''' <summary>
    ''' Sets the caption, adds Visible = True to the column's ExtendedProperties and returns the
    ''' same column so callers can chain further ExtendedProperties.Add calls.
    ''' ExtendedProperties.Add throws when the key is already present, so a column can pass through
    ''' AddField only once.
    ''' </summary>
    Private Function AddField(ByRef dc As DataColumn, Caption As String) As DataColumn
        With dc
            .Caption = Caption
            .ExtendedProperties.Add("Visible", True)
            AddField = dc
        End With
    End Function

#End Region

    ''' <summary>
    ''' Opens F_Adr_BerichtInfo for the address with key ACL_ORG_BERICHTINFO, passing bolReadOnly so
    ''' the dialog can be limited to viewing.
    ''' </summary>
    Private Sub bbiAclBerichtInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAclBerichtInfo.ItemClick

        Dim NewEntry1 As F_Adr_BerichtInfo = New F_Adr_BerichtInfo
        Dim bolOK As Boolean = NewEntry1.Run(bolReadOnly, IdAdr, "ACL_ORG_BERICHTINFO")
        ' The dialog is disposed as soon as Run has returned its result, so nothing below may
        ' touch NewEntry1.
        NewEntry1.Dispose()
        ' Only a True result from Run leads to a new ucAdrVerticalGrid built over dt1 and assigned
        ' to objAdr1; on False the current grid object stays.
        If bolOK Then
            objAdr1 = New ucAdrVerticalGrid(dt1)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as bbiAclBerichtInfo_ItemClick, with key ACL_ORG_BERICHTINFO_KOPF. The three
    ''' report-info handlers differ only in this key.
    ''' </summary>
    Private Sub bbiAclBerichtInfoKopf_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAclBerichtInfoKopf.ItemClick

        Dim NewEntry1 As F_Adr_BerichtInfo = New F_Adr_BerichtInfo
        Dim bolOK As Boolean = NewEntry1.Run(bolReadOnly, IdAdr, "ACL_ORG_BERICHTINFO_KOPF")
        NewEntry1.Dispose()
        If bolOK Then
            objAdr1 = New ucAdrVerticalGrid(dt1)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as bbiAclBerichtInfo_ItemClick, with key ACL_ORG_BERICHTINFO_FUSS. On success
    ''' objAdr1 is rebuilt from dt1 in the same way.
    ''' </summary>
    Private Sub bbiAclBerichtInfoFuss_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAclBerichtInfoFuss.ItemClick

        Dim NewEntry1 As F_Adr_BerichtInfo = New F_Adr_BerichtInfo
        Dim bolOK As Boolean = NewEntry1.Run(bolReadOnly, IdAdr, "ACL_ORG_BERICHTINFO_FUSS")
        NewEntry1.Dispose()
        If bolOK Then
            objAdr1 = New ucAdrVerticalGrid(dt1)
        End If

    End Sub

    ''' <summary>
    ''' Runs F_Alert with the key "ADR" and IdAdr through RunInForm, then disposes it. Nothing is
    ''' rebuilt afterwards, and no result is read.
    ''' </summary>
    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick

        Dim NewEntry1 As F_Alert = New F_Alert
        NewEntry1.RunInForm("ADR", IdAdr)
        NewEntry1.Dispose()

    End Sub

    ''' <summary>
    ''' Runs F_Adr_JALVEVIAVersandprofile for the address with bolReadOnly and Adr_Categorie. Run's
    ''' result is not used and no grid is rebuilt, unlike the report-info handlers.
    ''' </summary>
    Private Sub bbiJALVEVIAVersand_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiJALVEVIAVersand.ItemClick

        Dim frmFHPmail As New F_Adr_JALVEVIAVersandprofile
        frmFHPmail.Run(bolReadOnly, IdAdr, Adr_Categorie)
        frmFHPmail.Dispose()

    End Sub
End Class
