' Builds a registry of the form's input controls so that each control is paired with the caption
' of the tab page it sits on, a TABLE.COLUMN key and an integer ID. Each entry is appended to
' arlFields as a four-element array. FillFields loads the ADR module configuration once and
' resolves most IDs through WfpNGgen.C_Gen.GetGenID with that configuration. Lookup, colour and a
' few other controls carry IDs written directly as literals. Checklist items for categories and
' address groups get IDs counted down from two fixed bases. Every entry keeps the same element
' order: control, caption, column key, ID.
Partial Public Class F_ADR_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Only appends to arlFields and clears nothing itself, so each control appears once only if
    ''' this runs once per form instance. It must run after the tab pages and both checked lists are
    ''' populated, because their captions and item counts are read at call time.
    ''' </summary>
    Private Sub FillFields()
        ' The module configuration is fetched once here and handed to every GetGenID call below,
        ' so the column-to-ID lookups all use the same snapshot. The "ADR" argument stays the same
        ' even for keys of the ADR_FREE, ADR_WB, ADR_ZERT and ADR_BEITRAEGE tables.
        Dim MC As CalbeTra.ModuleConfig = WfpNGgen.C_Gen.FillModuleColumns("ADR", "")
        ' Entry layout is {control, tab caption, "TABLE.COLUMN", ID}. For example, this entry
        ' holds uctMatchCode, the current text of xtpAdresse1, the key "ADR.MATCHCODE" and
        ' whatever ID GetGenID returns for that key. The caption is copied as a string now, so a
        ' later change to the tab text does not reach entries already stored.
        arlFields.Add({uctMatchCode, xtpAdresse1.Text, "ADR.MATCHCODE", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.MATCHCODE")}) '•1•Matchcode
        arlFields.Add({uctKurzbezeichnung, xtpAdresse1.Text, "ADR.KURZBEZEICHNUNG", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.KURZBEZEICHNUNG")}) '•2•Kurzbezeichnung
        arlFields.Add({ucrFirma, xtpAdresse1.Text, "ADR.FIRMA", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.FIRMA")}) '•3•Firma
        arlFields.Add({uctAnrede, xtpAdresse1.Text, "ADR.ANREDE", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.ANREDE")}) '•4•Anrede
        arlFields.Add({uctAkademischerTitel, xtpAdresse1.Text, "ADR.AKADEMISCHER_TITEL", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.AKADEMISCHER_TITEL")}) '•5•Akad.Titel
        arlFields.Add({uctVorName, xtpAdresse1.Text, "ADR.VORNAME", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.VORNAME")}) '•6•Vorname
        arlFields.Add({uctNamenszusatz, xtpAdresse1.Text, "ADR.NAMENSZUSATZ", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.NAMENSZUSATZ")}) '•7•Namenszusatz
        arlFields.Add({uctName, xtpAdresse1.Text, "ADR.NAME", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.NAME")}) '•8•Name
        arlFields.Add({uctOrtteil, xtpAdresse1.Text, "ADR.ORTTEIL", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.ORTTEIL")}) '•9•Ortsteil
        arlFields.Add({uctStrasse, xtpAdresse1.Text, "ADR.STRASSE", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.STRASSE")}) '•10•Straße
        arlFields.Add({uctPostfach, xtpAdresse1.Text, "ADR.POSTFACH", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.POSTFACH")}) '•11•Postfach
        arlFields.Add({uctPLZ, xtpAdresse1.Text, "ADR.PLZ", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.PLZ")}) '•12•PLZ
        arlFields.Add({uctORT, xtpAdresse1.Text, "ADR.ORT", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.ORT")}) '•13•Ort
        ' From here the three lookup controls carry literal IDs instead of a GetGenID result, so
        ' their IDs stay fixed regardless of what the module configuration returns.
        arlFields.Add({uchNationen, xtpAdresse1.Text, "ADR.ID_T_NATIONEN", 13}) '•14•Nationen
        arlFields.Add({uchBundesland, xtpAdresse1.Text, "ADR.ID_T_BUNDESLAND", 14})   '•15•
        arlFields.Add({uchLandkreis, xtpAdresse1.Text, "ADR.ID_T_LANDKREIS", 15})
        arlFields.Add({ucrBemerkung, xtpAdresse1.Text, "ADR.BEMERKUNG", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.BEMERKUNG")}) '•17•Bemerkung
        arlFields.Add({uctTelefon, xtpAdresse1.Text, "ADR.TELEFON", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.TELEFON")})    '•18•Telefon
        arlFields.Add({uctTelefonPrivat, xtpAdresse1.Text, "ADR.TELEFON_PRIVAT", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.TELEFON_PRIVAT")}) '•19•Privattelefon
        arlFields.Add({uctTelefonGesch, xtpAdresse1.Text, "ADR.TELEFON_GESCH", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.TELEFON_GESCH")}) '•20•Geschäftstelefon
        arlFields.Add({uctTelefax, xtpAdresse1.Text, "ADR.TELEFAX", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.TELEFAX")}) '•21•Telefax
        arlFields.Add({uctMobil, xtpAdresse1.Text, "ADR.MOBIL", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.MOBIL")})  '•22•Mobiltelefon
        arlFields.Add({uctMobilPrivat, xtpAdresse1.Text, "ADR.MOBIL_PRIVAT", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.MOBIL_PRIVAT")}) '•23•MobilePrivat
        arlFields.Add({uctMobilGesch, xtpAdresse1.Text, "ADR.MOBIL_GESCH", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.MOBIL_GESCH")}) '•24•MobileGeschäft
        arlFields.Add({uctEmail, xtpAdresse1.Text, "ADR.EMAIL", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.EMAIL")}) '•26•E-Mail
        arlFields.Add({uccIstLogistikKoord, xtpAdresse1.Text, "ADR.IST_LOGISTIKKOORDINATOR", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.IST_LOGISTIKKOORDINATOR")}) '•27•Logistik-Koordinator
        ' The organisation group lookup is also registered with a literal ID, even though it sits
        ' among entries whose IDs come from the configuration.
        arlFields.Add({uchACLOrg, xtpAdresse1.Text, "ADR.ID_ACL_ORG", 32}) '-Benutzergruppe OrgA
        arlFields.Add({uccXRechnungErhalten, xtpAdresse1.Text, "ADR.XRECH_ERHALTEN", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.XRECH_ERHALTEN")}) '•66•XRechnung erhalten
        arlFields.Add({uccBelegErhalten, xtpAdresse1.Text, "ADR.BELEG_ELDAT_ERHALTEN", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.BELEG_ELDAT_ERHALTEN")}) '•69•Verwaltungsbeleg erhalten
        arlFields.Add({uccBMErhalten, xtpAdresse1.Text, "ADR.BM_ELDAT_ERHALTEN", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.BM_ELDAT_ERHALTEN")}) '•70•BauM-Meldung erhalten

        'LIEFERADRESSE
        arlFields.Add({uctStrasse_LI, xtpAdresse2.Text, "ADR.STRASSE_LI", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.STRASSE_LI")}) '•77•Straße (Li)
        ' The second tab's entries use xtpAdresse2's caption; which tab an entry belongs to is
        ' decided only by this second element, not by the column key.
        arlFields.Add({uctPLZ_LI, xtpAdresse2.Text, "ADR.PLZ_LI", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.PLZ_LI")}) '•78•PLZ (Li)
        arlFields.Add({uctORT_LI, xtpAdresse2.Text, "ADR.ORT_LI", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.ORT_LI")}) '•79•ORT (Li)
        ' The delivery-address nation lookup gets a literal ID, unlike the delivery street, PLZ
        ' and place just above it.
        arlFields.Add({uchNationen_LI, xtpAdresse2.Text, "ADR.ID_T_NATIONEN_LI", 54})
        arlFields.Add({uctInternet, xtpAdresse2.Text, "ADR.INTERNET", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.INTERNET")}) '•81•Internet
        arlFields.Add({uctSocialMedia, xtpAdresse2.Text, "ADR.SOCIALMEDIA", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.SOCIALMEDIA")}) '•32•Social Media
        arlFields.Add({uctVOIP, xtpAdresse2.Text, "ADR.VOIP", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.VOIP")}) '•33•VOIP
        arlFields.Add({ucdGeburtsDatum, xtpAdresse2.Text, "ADR.GEBURTSDATUM", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.GEBURTSDATUM")}) '•84•Geburtstag
        ' Both payment-type lookups use literal IDs, which are written out here rather than looked
        ' up by column key.
        arlFields.Add({uchZahlartAusgang, xtpAdresse2.Text, "ADR.ID_T_ZAHLART_AUSGANGSRECH", 300})    '•85•Zahlart Ausgangsrechnung
        arlFields.Add({uchZahlartEingang, xtpAdresse2.Text, "ADR.ID_T_ZAHLART_EINGANGSRECH", 301}) '•86•Zahlart Eingangsrechnung
        arlFields.Add({uccIst_KleinMengen, xtpAdresse2.Text, "ADR.IST_KLEINMENGEN", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.IST_KLEINMENGEN")}) '•87•Kleinmengen
        arlFields.Add({uccUnzulassig, xtpAdresse2.Text, "ADR.UNZULASSIG", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.UNZULASSIG")}) '•89•Unzulässigkeit
        ' The debtor and creditor account lookups carry literal IDs. The FIBU account text fields
        ' that follow resolve theirs through GetGenID.
        arlFields.Add({uchKontoDebitor, xtpAdresse2.Text, "ADR.ID_KONTO_DEBITOR", 67})
        arlFields.Add({uchKontoKreditor, xtpAdresse2.Text, "ADR.ID_KONTO_KREDITOR", 69})
        arlFields.Add({uctFibuDebitorKonto, xtpAdresse2.Text, "ADR.FIBU_DEBITORKONTO", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.FIBU_DEBITORKONTO")}) '•91•FIBU-Debitor-Konto
        arlFields.Add({uctFibuKreditorKonto, xtpAdresse2.Text, "ADR.FIBU_KREDITORKONTO", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.FIBU_KREDITORKONTO")}) '•92•FIBU-Kreditorkonto
        arlFields.Add({ucnSkontoTage1, xtpAdresse2.Text, "ADR.SKONTOTAGE1", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.SKONTOTAGE1")}) '•93•SkontoTage1
        arlFields.Add({ucnSkonto1, xtpAdresse2.Text, "ADR.SKONTO1", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.SKONTO1")}) '•94•Skonto1
        arlFields.Add({ucnSkontoTage2, xtpAdresse2.Text, "ADR.SKONTOTAGE2", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.SKONTOTAGE2")}) '•95•SkontoTage2
        arlFields.Add({ucnSkonto2, xtpAdresse2.Text, "ADR.SKONTO2", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.SKONTO2")}) '•96•Skonto2

        ' The customer-side payment terms end with net days here. The creditor block after it
        ' repeats the same five fields with the _KREDITOR suffix on the column keys.
        arlFields.Add({ucnNettoTage, xtpAdresse2.Text, "ADR.NETTOTAGE", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.NETTOTAGE")}) '•97•Netto Tage
        'Skonto Kreditor
        arlFields.Add({ucnSkontoTage1Kreditor, xtpAdresse2.Text, "ADR.SKONTOTAGE1_KREDITOR", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.SKONTOTAGE1_KREDITOR")}) '•--•Skontotage1 (Kr)
        ' The creditor discount fields share the second tab with the customer discount fields;
        ' only the column key tells the two sets apart.
        arlFields.Add({ucnSkonto1Kreditor, xtpAdresse2.Text, "ADR.SKONTO1_KREDITOR", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.SKONTO1_KREDITOR")}) '•--•Skonto1 (Kr)
        arlFields.Add({ucnSkontoTage2Kreditor, xtpAdresse2.Text, "ADR.SKONTOTAGE2_KREDITOR", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.SKONTOTAGE2_KREDITOR")}) '•--•Skontotage2 (Kr)
        arlFields.Add({ucnSkonto2Kreditor, xtpAdresse2.Text, "ADR.SKONTO2_KREDITOR", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.SKONTO2_KREDITOR")}) '•--•Skonto2 (Kr)
        arlFields.Add({ucnNettoTageKreditor, xtpAdresse2.Text, "ADR.NETTOTAGE_KREDITOR", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.NETTOTAGE_KREDITOR")}) '•--•Netto Tage (Kr)
        ' Tax number and UID number close the text fields of this tab; the VAT, price category,
        ' currency and language lookups after them all carry literal IDs.
        arlFields.Add({uctSteuerNr, xtpAdresse2.Text, "ADR.STEUERNUMMER", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.STEUERNUMMER")}) '•98•Steuernummer
        arlFields.Add({uctUID_Nr, xtpAdresse2.Text, "ADR.UID_NUMMER", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.UID_NUMMER")}) '•99•UID-Nummer
        arlFields.Add({uchMWST, xtpAdresse2.Text, "ADR.ID_T_MWST", 79}) '•100•MWST
        arlFields.Add({uchKatPreise, xtpAdresse2.Text, "ADR.ID_T_KAT_PREISE", 80}) '•101•Kat. Preise
        arlFields.Add({uchWahrung, xtpAdresse2.Text, "ADR.ID_T_WAEHRUNG", 40})
        arlFields.Add({uchLanguage, xtpAdresse2.Text, "ADR.LANGUAGE", 465})
        ' The symbol text box and the two colour pickers are registered with literal IDs. The
        ' first element is held as Object, so entries can mix editor types.
        arlFields.Add({uctSymbol, xtpAdresse2.Text, "ADR.KARTE_SYMBOL", 43}) '•105•Symbol
        arlFields.Add({cpeFarbeText, xtpAdresse2.Text, "ADR.KARTE_FARBE_TEXT", 44}) '•106•Farbe Text
        arlFields.Add({cpeFarbeBackground, xtpAdresse2.Text, "ADR.KARTE_FARBE_HINTERGRUND", 45}) '•107•Farbe Hintergrund
        '***** 3.Seite *****
        'FREI
        arlFields.Add({ucdFreiDatum1, xtpAdresse3.Text, "ADR_FREE.FREIDATUM1", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREIDATUM1")}) '•109•Freidatum1
        ' The free fields on the third tab use the ADR_FREE table prefix in their keys. Their IDs
        ' are still resolved under the "ADR" module, as for every other GetGenID call here.
        arlFields.Add({ucdFreiDatum2, xtpAdresse3.Text, "ADR_FREE.FREIDATUM2", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREIDATUM2")}) '•110•Freidatum2
        arlFields.Add({ucdFreiDatum3, xtpAdresse3.Text, "ADR_FREE.FREIDATUM3", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREIDATUM3")}) '•111•Freidatum3
        arlFields.Add({ucdFreiDatum4, xtpAdresse3.Text, "ADR_FREE.FREIDATUM4", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREIDATUM4")}) '•112•Freidatum4
        arlFields.Add({ucdFreiDatum5, xtpAdresse3.Text, "ADR_FREE.FREIDATUM5", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREIDATUM5")}) '•113•Freidatum5
        ' The numeric, text and bit free fields each resolve their ID through GetGenID with their
        ' own ADR_FREE column key.
        arlFields.Add({ucnFreiNum1, xtpAdresse3.Text, "ADR_FREE.FREINUM1", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREINUM1")}) '•122•Freinum1
        arlFields.Add({ucnFreiNum2, xtpAdresse3.Text, "ADR_FREE.FREINUM2", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREINUM2")}) '•123•Freinum2
        arlFields.Add({ucnFreiNum3, xtpAdresse3.Text, "ADR_FREE.FREINUM3", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREINUM3")}) '•124•Freinum3
        arlFields.Add({ucnFreiNum4, xtpAdresse3.Text, "ADR_FREE.FREINUM4", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREINUM4")}) '•125•Freinum4
        arlFields.Add({ucnFreiNum5, xtpAdresse3.Text, "ADR_FREE.FREINUM5", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREINUM5")}) '•126•Freinum5
        arlFields.Add({ucnFreiNum6, xtpAdresse3.Text, "ADR_FREE.FREINUM6", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREINUM6")}) '•127•Freinum6
        arlFields.Add({ucnFreiNum7, xtpAdresse3.Text, "ADR_FREE.FREINUM7", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREINUM7")}) '•128•Freinum7
        arlFields.Add({ucnFreiNum8, xtpAdresse3.Text, "ADR_FREE.FREINUM8", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREINUM8")}) '•129•Freinum8
        arlFields.Add({ucnFreiNum9, xtpAdresse3.Text, "ADR_FREE.FREINUM9", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREINUM9")}) '•130•Freinum9
        arlFields.Add({ucnFreiNum10, xtpAdresse3.Text, "ADR_FREE.FREINUM10", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREINUM10")}) '•131•Freinum10
        arlFields.Add({uctFreiText1, xtpAdresse3.Text, "ADR_FREE.FREITEXT1", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREITEXT1")}) '•132•Freitext1
        arlFields.Add({uctFreiText2, xtpAdresse3.Text, "ADR_FREE.FREITEXT2", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREITEXT2")}) '•133•Freitext2
        arlFields.Add({uctFreiText3, xtpAdresse3.Text, "ADR_FREE.FREITEXT3", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREITEXT3")}) '•134•Freitext3
        arlFields.Add({uctFreiText4, xtpAdresse3.Text, "ADR_FREE.FREITEXT4", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREITEXT4")}) '•135•Freitext4
        arlFields.Add({uctFreiText5, xtpAdresse3.Text, "ADR_FREE.FREITEXT5", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREITEXT5")}) '•136•Freitext5
        arlFields.Add({uccFreiAuswahl1, xtpAdresse3.Text, "ADR_FREE.FREIBIT1", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREIBIT1")}) '•137•Freiauswahl1
        arlFields.Add({uccFreiAuswahl2, xtpAdresse3.Text, "ADR_FREE.FREIBIT2", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREIBIT2")}) '•138•Freiauswahl2
        arlFields.Add({uccFreiAuswahl3, xtpAdresse3.Text, "ADR_FREE.FREIBIT3", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREIBIT3")}) '•139•Freiauswahl3
        arlFields.Add({uccFreiAuswahl4, xtpAdresse3.Text, "ADR_FREE.FREIBIT4", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREIBIT4")}) '•140•Freiauswahl4
        arlFields.Add({uccFreiAuswahl5, xtpAdresse3.Text, "ADR_FREE.FREIBIT5", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREIBIT5")}) '•141•Freiauswahl5
        ' The five relation-table lookups are given literal IDs rather than GetGenID results.
        arlFields.Add({uchRelTable1, xtpAdresse3.Text, "ADR_FREE.ID_T_RELTABLE1", 304}) '•142•RelTable1
        arlFields.Add({uchRelTable2, xtpAdresse3.Text, "ADR_FREE.ID_T_RELTABLE2", 307}) '•143•RelTable2
        arlFields.Add({uchRelTable3, xtpAdresse3.Text, "ADR_FREE.ID_T_RELTABLE3", 310}) '•144•RelTable3
        arlFields.Add({uchRelTable4, xtpAdresse3.Text, "ADR_FREE.ID_T_RELTABLE4", 313}) '•145•RelTable4
        arlFields.Add({uchRelTable5, xtpAdresse3.Text, "ADR_FREE.ID_T_RELTABLE5", 316}) '•146•RelTable5
        ' The free remark editors map onto FREITEXT6 to FREITEXT10, continuing the numbering after
        ' the five free text boxes above.
        arlFields.Add({ucrFreiBemerkung1, xtpAdresse3.Text, "ADR_FREE.FREITEXT6", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREITEXT6")}) '•147•BeFrei1
        arlFields.Add({ucrFreiBemerkung2, xtpAdresse3.Text, "ADR_FREE.FREITEXT7", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREITEXT7")}) '•148•BeFrei2
        arlFields.Add({ucrFreiBemerkung3, xtpAdresse3.Text, "ADR_FREE.FREITEXT8", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREITEXT8")}) '•149•BeFrei3
        arlFields.Add({ucrFreiBemerkung4, xtpAdresse3.Text, "ADR_FREE.FREITEXT9", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREITEXT9")}) '•150•BeFrei4
        arlFields.Add({ucrFreiBemerkung5, xtpAdresse3.Text, "ADR_FREE.FREITEXT10", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_FREE.FREITEXT10")}) '•151•BeFrei5

        ' Adds one entry per item in the category checklist. If the list is empty, no category
        ' entries are added. The loop bound is read once, so items added afterwards are not
        ' registered.
        For i As Integer = 0 To clbcKategorie.Items.Count - 1
            ' The first element is the list item itself, not a control. The key "ADR_KAT." has
            ' nothing after the dot. IDs count down from 999999 by index: with three items they
            ' are 999999, 999998 and 999997.
            arlFields.Add({clbcKategorie.Items(i), xtpKategorie.Text, "ADR_KAT.", 999999 - i}) '•163•
        Next
        ' Adds one entry per item in the address group checklist, following the same pattern as
        ' the category loop.
        For j As Integer = 0 To clbcAdrGruppe.Items.Count - 1
            ' The caption comes from ColString("360") instead of a tab page's Text. IDs count down
            ' from 888888: with two groups they are 888888 and 888887. The two ID ranges stay
            ' apart as long as the category list has fewer than 111112 items.
            arlFields.Add({clbcAdrGruppe.Items(j), ColString("360"), "ADR_GR.", 888888 - j}) '•170•
        Next

        ' This tab's entries use the ADR_WB table prefix and xtpWaldb's caption. The IDs of its
        ' text, date, numeric and check fields come from GetGenID.
        arlFields.Add({ucdWBdatumEintritt, xtpWaldb.Text, "ADR_WB.DATUM_EINTRITT", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.DATUM_EINTRITT")})     '•200•Eintritt
        arlFields.Add({ucdWBdatumAustritt, xtpWaldb.Text, "ADR_WB.DATUM_AUSTRITT", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.DATUM_AUSTRITT")}) '•201•Austritt
        arlFields.Add({ucnWBfleacheWald, xtpWaldb.Text, "ADR_WB.FLAECHE_WALD", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.FLAECHE_WALD")}) '•202•Waldfläche
        arlFields.Add({ucnWBfleacheGesamt, xtpWaldb.Text, "ADR_WB.FLAECHE_GESAMT", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.FLAECHE_GESAMT")}) '•203•Gesamtfläche
        arlFields.Add({uctWBhausname, xtpWaldb.Text, "ADR_WB.HAUSNAME", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.HAUSNAME")}) '•205•Hausname
        arlFields.Add({uctWBortsverband, xtpWaldb.Text, "ADR_WB.ORTSVERBAND", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.ORTSVERBAND")}) '•206•Ortsverband
        ' The membership type, ownership type, local association and WBFBG address lookups carry
        ' literal IDs.
        arlFields.Add({uchWBmitgliedsart, xtpWaldb.Text, "ADR_WB.ID_T_MITGLIEDSART", 97}) '•204•Mitgliedsart
        arlFields.Add({uctWBaustrittsgrund, xtpWaldb.Text, "ADR_WB.AUSTRITTSGRUND", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.AUSTRITTSGRUND")}) '•208•Austrittsgrund
        arlFields.Add({uchWBeigentumsart, xtpWaldb.Text, "ADR_WB.ID_T_EIGENTUMSART", 99}) '•209•Eigentumsart
        arlFields.Add({uchOrtsverbandWBV, xtpWaldb.Text, "ADR_WB.ID_T_ORTSVERBAND_WBV", 439})
        arlFields.Add({uchWBadrWbFbg, xtpWaldb.Text, "ADR_WB.ID_ADR_WBFBG", 100})
        arlFields.Add({ucrWBbemerkung, xtpWaldb.Text, "ADR_WB.BEMERKUNG", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.BEMERKUNG")}) '•210•Bemerkung
        arlFields.Add({uctWBzusForstamt, xtpWaldb.Text, "ADR_WB.ZUS_FORSTAMT", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.ZUS_FORSTAMT")}) '•211•Forstamt
        arlFields.Add({uctWBzusRevier, xtpWaldb.Text, "ADR_WB.ZUS_REVIER", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.ZUS_REVIER")}) '•212•Revier
        arlFields.Add({uccWBobmann, xtpWaldb.Text, "ADR_WB.OBMANN", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.OBMANN")}) '•213•Obmann
        arlFields.Add({uccWBobmannStv, xtpWaldb.Text, "ADR_WB.OBMANN_STV", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.OBMANN_STV")}) '•214•Obmann-Stv
        arlFields.Add({uccWBvorstand, xtpWaldb.Text, "ADR_WB.VORSTAND", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.VORSTAND")}) '•215•Vorstand
        arlFields.Add({uccWBverteiler1, xtpWaldb.Text, "ADR_WB.VERTEILER1", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.VERTEILER1")}) '•216•Verteiler1
        arlFields.Add({uccWBverteiler2, xtpWaldb.Text, "ADR_WB.VERTEILER2", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.VERTEILER2")}) '•217•Verteiler2
        arlFields.Add({uccWBverteiler3, xtpWaldb.Text, "ADR_WB.VERTEILER3", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.VERTEILER3")}) '•218•Verteiler3
        arlFields.Add({uccForderfahig, xtpWaldb.Text, "ADR_WB.FOERDERFAEHIG", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_WB.FOERDERFAEHIG")}) '•219•Förderfähig
        ' These two check boxes sit on xtpWaldb but map to columns of the ADR table. The table
        ' prefix in the key is independent of the tab caption.
        arlFields.Add({uccIstBankeinBeitrag, xtpWaldb.Text, "ADR.IST_BANKEINZUG_BEITRAG", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.IST_BANKEINZUG_BEITRAG")}) '•220•Bankeinzug
        arlFields.Add({uccIstRechnungBeitrag, xtpWaldb.Text, "ADR.IST_RECHNUNG_BEITRAG", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR.IST_RECHNUNG_BEITRAG")}) '•221•Rechnung

        ' The certificate tab's type lookup uses a literal ID. Its number, percentage and
        ' date-range fields resolve through GetGenID with ADR_ZERT keys.
        arlFields.Add({uchZertArt, xtpZert.Text, "ADR_ZERT.ID_T_ZERT_ART", 138}) '•231•Art
        arlFields.Add({uctZertNr, xtpZert.Text, "ADR_ZERT.NUMMER", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_ZERT.NUMMER")}) '•232•Nr
        arlFields.Add({ucnZertProzent, xtpZert.Text, "ADR_ZERT.PROZENT", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_ZERT.PROZENT")}) '•233•Prozent
        arlFields.Add({ucdZertDatumVon, xtpZert.Text, "ADR_ZERT.DAT_VON", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_ZERT.DAT_VON")}) '•234•Datum von
        arlFields.Add({ucdZertDatumBis, xtpZert.Text, "ADR_ZERT.DAT_BIS", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_ZERT.DAT_BIS")}) '•235•Datum bis

        ' The contributions tab registers its fields with ADR_BEITRAEGE keys. The keys are passed
        ' to GetGenID exactly as written, so a column key must match the module configuration's
        ' spelling for the lookup to find it.
        arlFields.Add({ucnFixBeitrag, xtpBeitrage.Text, "ADR_BEITRAEGE.FIXBEITRAG", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_BEITRAEGE.FIXBEITRAG")}) '•500•Fixbeitrag
        arlFields.Add({ucnFlache, xtpBeitrage.Text, "ADR_BEITRAEGE.FLACHE", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_BEITRAEGE.FLACHE")}) '•501•Fläche
        arlFields.Add({ucnWeitere, xtpBeitrage.Text, "ADR_BEITRAEGE.WEITERE", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_BEITRAEGE.WEITERE")}) '•502•Weitere
        arlFields.Add({uccAngefangene, xtpBeitrage.Text, "ADR_BEITRAEGE.ANGEFANGENE", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_BEITRAEGE.ANGEFANGENE")}) '•503•Angefangene
        arlFields.Add({ucnFlachenBeitrag, xtpBeitrage.Text, "ADR_BEITRAEGE.FLACHENBEIRTRAG", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_BEITRAEGE.FLACHENBEIRTRAG")}) '•504•Flächenbeitrag
        ' The contribution type lookup is the only entry on this tab with a literal ID; the
        ' minimum contribution after it resolves through GetGenID.
        arlFields.Add({uchBeitragTyp, xtpBeitrage.Text, "ADR_BEITRAEGE.ID_T_BEITRAGTYP", 148})
        arlFields.Add({ucnBeitragMin, xtpBeitrage.Text, "ADR_BEITRAEGE.MIN_BEITRAG", WfpNGgen.C_Gen.GetGenID(MC, "ADR", "ADR_BEITRAEGE.MIN_BEITRAG")}) '•505•beitrag min


    End Sub


End Class
