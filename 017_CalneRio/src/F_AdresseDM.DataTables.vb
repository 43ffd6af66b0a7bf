' Builds the data tables behind the address form's field lists: each private function loads one
' record set for the current address and then registers chosen columns with a caption. Every
' function reads the shared IdAdr value, so it must hold the wanted address before any of them
' runs. Eight of them pass IdAdr to a stored procedure through Table as an Int32 parameter named
' ID_ADR. The category function instead builds a SELECT text with IdAdr appended. Each caption
' comes from GetCaption, keyed by a control name taken with NameOf plus a field key, and the
' loaded table is returned through the function name once all its columns are registered.
Imports DorlaVex
Imports DorlaVex.C_Data
Imports DevExpress.XtraPrinting
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars.Commands
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils.Drawing

Partial Public Class F_AdresseDM

#Region "Declares"

#End Region

#Region "Datatabellen"

    ''' <summary>
    ''' Loads the main address rows through wfp_ADR_SEL and registers its columns in the order of
    ''' the numbered sections below. Sections 0 and 1 take captions from ucAdr1, sections 2 to 4
    ''' from ucAdr2, and section 5 from ucAdr3. Columns of the result set not named here get no
    ''' AddField call from this method.
    ''' </summary>
    Private Function dt1() As DataTable
        'Adr erzeugen
        dt1 = Table("wfp_ADR_SEL", _
                    ParBindInt32("ID_ADR", IdAdr))

        '0 Übrige
        Dim col As DataColumn
        ' Columns.Item with a name returns Nothing instead of throwing when the result set has no
        ' such column, so AddField would receive Nothing. The column name strings and caption keys
        ' therefore have to be kept matching the procedure and the controls by hand.
        col = dt1.Columns.Item("NUMMER") : AddField(col, GetCaption(NameOf(ucAdr1), "ucnNummer"))
        col = dt1.Columns.Item("MATCHCODE") : AddField(col, GetCaption(NameOf(ucAdr1), "uctMatchCode"))
        col = dt1.Columns.Item("KURZBEZEICHNUNG") : AddField(col, GetCaption(NameOf(ucAdr1), "uctKurzbezeichnung"))
        col = dt1.Columns.Item("FIRMA") : AddField(col, GetCaption(NameOf(ucAdr1), "ucrFirma"))
        col = dt1.Columns.Item("ANREDE") : AddField(col, GetCaption(NameOf(ucAdr1), "uctAnrede"))
        col = dt1.Columns.Item("AKADEMISCHER_TITEL") : AddField(col, GetCaption(NameOf(ucAdr1), "uctAkademischerTitel"))
        col = dt1.Columns.Item("VORNAME") : AddField(col, GetCaption(NameOf(ucAdr1), "uctVorName"))
        col = dt1.Columns.Item("NAMENSZUSATZ") : AddField(col, GetCaption(NameOf(ucAdr1), "uctNamenszusatz"))
        col = dt1.Columns.Item("NAME") : AddField(col, GetCaption(NameOf(ucAdr1), "uctName"))
        col = dt1.Columns.Item("ORTTEIL") : AddField(col, GetCaption(NameOf(ucAdr1), "uctOrtteil"))
        col = dt1.Columns.Item("STRASSE") : AddField(col, GetCaption(NameOf(ucAdr1), "uctStrasse"))
        col = dt1.Columns.Item("PLZ") : AddField(col, GetCaption(NameOf(ucAdr1), "uctPLZ"))
        col = dt1.Columns.Item("ORT") : AddField(col, GetCaption(NameOf(ucAdr1), "uctORT"))
        ' The T_ prefixed columns pair with uch caption keys, as every T_ column in this file
        ' does. Column name and key differ in form, so neither can be derived from the other.
        col = dt1.Columns.Item("T_NATIONENKURZ_NATIO") : AddField(col, GetCaption(NameOf(ucAdr1), "uchNationen"))
        col = dt1.Columns.Item("T_BUNDESLANDKURZ") : AddField(col, GetCaption(NameOf(ucAdr1), "uchBundesland"))
        col = dt1.Columns.Item("T_LANDKREISNUMMER") : AddField(col, GetCaption(NameOf(ucAdr1), "uchLandkreis"))
        col = dt1.Columns.Item("T_GEMEINDE_NR") : AddField(col, GetCaption(NameOf(ucAdr1), "uchGemeinde"))
        ' UNZULASSIG and T_UNZULASSIG_GRUND_KURZ are registered one after the other, which keeps
        ' the flag and its reason adjacent in registration order.
        col = dt1.Columns.Item("UNZULASSIG") : AddField(col, GetCaption(NameOf(ucAdr1), "uccUnzulassig"))
        col = dt1.Columns.Item("T_UNZULASSIG_GRUND_KURZ") : AddField(col, GetCaption(NameOf(ucAdr1), "uchUnzulassigGrund"))
        col = dt1.Columns.Item("BEMERKUNG") : AddField(col, GetCaption(NameOf(ucAdr1), "ucrBemerkung"))
        '1 Adresse
        col = dt1.Columns.Item("TELEFON") : AddField(col, GetCaption(NameOf(ucAdr1), "uctTelefon"))
        col = dt1.Columns.Item("TELEFON_PRIVAT") : AddField(col, GetCaption(NameOf(ucAdr1), "uctTelefonPrivat"))
        col = dt1.Columns.Item("TELEFON_GESCH") : AddField(col, GetCaption(NameOf(ucAdr1), "uctTelefonGesch"))
        col = dt1.Columns.Item("TELEFAX") : AddField(col, GetCaption(NameOf(ucAdr1), "uctTelefax"))
        col = dt1.Columns.Item("MOBIL") : AddField(col, GetCaption(NameOf(ucAdr1), "uctMobil"))
        col = dt1.Columns.Item("MOBIL_PRIVAT") : AddField(col, GetCaption(NameOf(ucAdr1), "uctMobilPrivat"))
        col = dt1.Columns.Item("MOBIL_GESCH") : AddField(col, GetCaption(NameOf(ucAdr1), "uctMobilGesch"))
        col = dt1.Columns.Item("EMAIL") : AddField(col, GetCaption(NameOf(ucAdr1), "uctEmail"))
        col = dt1.Columns.Item("TECH_EMAIL") : AddField(col, GetCaption(NameOf(ucAdr1), "uctEmailTech"))
        col = dt1.Columns.Item("RECHNUNG_EMAIL") : AddField(col, GetCaption(NameOf(ucAdr1), "uctEmailRech"))
        ' IST_ columns pair with ucc keys, the prefix this file uses for flag captions such as
        ' UNZULASSIG, FREIBIT and OBMANN.
        col = dt1.Columns.Item("IST_LOGISTIKKOORDINATOR") : AddField(col, GetCaption(NameOf(ucAdr1), "uccIstLogistikKoord"))
        col = dt1.Columns.Item("IST_ANLIEFERBESTAETIGUNG") : AddField(col, GetCaption(NameOf(ucAdr1), "uccIstAnlieferung"))
        col = dt1.Columns.Item("ACL_ORGKURZ") : AddField(col, GetCaption(NameOf(ucAdr1), "uchACLOrg"))
        '2 Lieferanschrift
        col = dt1.Columns.Item("STRASSE_LI") : AddField(col, GetCaption(NameOf(ucAdr2), "uctStrasse_LI"))
        ' The _LI columns take their captions from ucAdr2, while STRASSE, PLZ and ORT above use
        ' ucAdr1. Their keys differ from those only by the _LI suffix.
        col = dt1.Columns.Item("PLZ_LI") : AddField(col, GetCaption(NameOf(ucAdr2), "uctPLZ_LI"))
        col = dt1.Columns.Item("ORT_LI") : AddField(col, GetCaption(NameOf(ucAdr2), "uctORT_LI"))
        col = dt1.Columns.Item("T_NATIONEN_LIKURZ_NATIO") : AddField(col, GetCaption(NameOf(ucAdr2), "uchNationen_LI"))
        ' INTERNET, SOCIALMEDIA and VOIP sit under the delivery heading but are columns of the
        ' same row. The numbered headings only group the calls.
        col = dt1.Columns.Item("INTERNET") : AddField(col, GetCaption(NameOf(ucAdr2), "uctInternet"))
        col = dt1.Columns.Item("SOCIALMEDIA") : AddField(col, GetCaption(NameOf(ucAdr2), "uctSocialMedia"))
        col = dt1.Columns.Item("VOIP") : AddField(col, GetCaption(NameOf(ucAdr2), "uctVOIP"))
        '3 Weit2
        col = dt1.Columns.Item("GEBURTSDATUM") : AddField(col, GetCaption(NameOf(ucAdr2), "ucdGeburtsDatum"))
        ' Outgoing and incoming payment kinds are two separate lookup columns with separate keys.
        ' Changing one does not affect the other's caption.
        col = dt1.Columns.Item("T_ZAHLART_AUSGANGSRECH_KURZ") : AddField(col, GetCaption(NameOf(ucAdr2), "uchZahlartAusgang"))
        col = dt1.Columns.Item("T_ZAHLART_EINGANGSRECH_KURZ") : AddField(col, GetCaption(NameOf(ucAdr2), "uchZahlartEingang"))
        col = dt1.Columns.Item("IST_KLEINMENGEN") : AddField(col, GetCaption(NameOf(ucAdr2), "uccIst_KleinMengen"))
        col = dt1.Columns.Item("NL_ID_WEBFIRMA") : AddField(col, GetCaption(NameOf(ucAdr2), "ucnNL_Id_Webfirma"))
        col = dt1.Columns.Item("STEUERNUMMER") : AddField(col, GetCaption(NameOf(ucAdr2), "uctSteuerNr"))
        col = dt1.Columns.Item("UID_NUMMER") : AddField(col, GetCaption(NameOf(ucAdr2), "uctUID_Nr"))
        col = dt1.Columns.Item("DUNS_NUMMER") : AddField(col, GetCaption(NameOf(ucAdr2), "uctDUNS_Nr"))
        col = dt1.Columns.Item("T_MWST_KURZ") : AddField(col, GetCaption(NameOf(ucAdr2), "uchMWST"))
        col = dt1.Columns.Item("T_KAT_PREISE_KURZ") : AddField(col, GetCaption(NameOf(ucAdr2), "uchKatPreise"))
        col = dt1.Columns.Item("T_WAEHRUNG_KURZ") : AddField(col, GetCaption(NameOf(ucAdr2), "uchWahrung"))
        ' LANGUAGE is the one column in this block with an English name, yet its key still follows
        ' the uch lookup pattern.
        col = dt1.Columns.Item("LANGUAGE") : AddField(col, GetCaption(NameOf(ucAdr2), "uchLanguage"))
        '4 Konto
        col = dt1.Columns.Item("FIBU_DEBITORKONTO") : AddField(col, GetCaption(NameOf(ucAdr2), "uctFibuDebitorKonto"))
        col = dt1.Columns.Item("KONTO_DEBITORNUMMER") : AddField(col, GetCaption(NameOf(ucAdr2), "uchKontoDebitor"))
        ' Payment term columns get a composed caption: the text ColString2 returns for 4403, one
        ' space, then the field caption. For example, if ColString2 gives A and GetCaption gives
        ' B, the column is registered as A B. The _KREDITOR terms further down use 4404 instead,
        ' so equal field captions on both sides still yield different full captions.
        col = dt1.Columns.Item("SKONTOTAGE1") : AddField(col, ColString2("4403") & " " & GetCaption(NameOf(ucAdr2), "ucnSkontoTage1"))
        col = dt1.Columns.Item("SKONTO1") : AddField(col, ColString2("4403") & " " & GetCaption(NameOf(ucAdr2), "ucnSkonto1"))
        col = dt1.Columns.Item("SKONTOTAGE2") : AddField(col, ColString2("4403") & " " & GetCaption(NameOf(ucAdr2), "ucnSkontoTage2"))
        col = dt1.Columns.Item("SKONTO2") : AddField(col, ColString2("4403") & " " & GetCaption(NameOf(ucAdr2), "ucnSkonto2"))
        col = dt1.Columns.Item("NETTOTAGE") : AddField(col, ColString2("4403") & " " & GetCaption(NameOf(ucAdr2), "ucnNettoTage"))
        col = dt1.Columns.Item("FIBU_KREDITORKONTO") : AddField(col, GetCaption(NameOf(ucAdr2), "uctFibuKreditorKonto"))
        col = dt1.Columns.Item("KONTO_KREDITORNUMMER") : AddField(col, GetCaption(NameOf(ucAdr2), "uchKontoKreditor"))
        ' The five _KREDITOR terms mirror the five terms above with 4404 as the prefix key. Their
        ' caption keys are the earlier keys with Kreditor appended.
        col = dt1.Columns.Item("SKONTOTAGE1_KREDITOR") : AddField(col, ColString2("4404") & " " & GetCaption(NameOf(ucAdr2), "ucnSkontoTage1Kreditor"))
        col = dt1.Columns.Item("SKONTO1_KREDITOR") : AddField(col, ColString2("4404") & " " & GetCaption(NameOf(ucAdr2), "ucnSkonto1Kreditor"))
        col = dt1.Columns.Item("SKONTOTAGE2_KREDITOR") : AddField(col, ColString2("4404") & " " & GetCaption(NameOf(ucAdr2), "ucnSkontoTage2Kreditor"))
        col = dt1.Columns.Item("SKONTO2_KREDITOR") : AddField(col, ColString2("4404") & " " & GetCaption(NameOf(ucAdr2), "ucnSkonto2Kreditor"))
        col = dt1.Columns.Item("NETTOTAGE_KREDITOR") : AddField(col, ColString2("4404") & " " & GetCaption(NameOf(ucAdr2), "ucnNettoTageKreditor"))
        '5 Benutzer
        col = dt1.Columns.Item("FREIDATUM1") : AddField(col, GetCaption(NameOf(ucAdr3), "ucdFreiDatum1"))
        ' Free fields map number for number onto their caption keys. FREIDATUM, FREIBIT (as
        ' uccFreiAuswahl) and FREITEXT 1 to 5 use the same number as the key, and FREINUM runs 1
        ' to 10 the same way.
        col = dt1.Columns.Item("FREIDATUM2") : AddField(col, GetCaption(NameOf(ucAdr3), "ucdFreiDatum2"))
        col = dt1.Columns.Item("FREIDATUM3") : AddField(col, GetCaption(NameOf(ucAdr3), "ucdFreiDatum3"))
        col = dt1.Columns.Item("FREIDATUM4") : AddField(col, GetCaption(NameOf(ucAdr3), "ucdFreiDatum4"))
        col = dt1.Columns.Item("FREIDATUM5") : AddField(col, GetCaption(NameOf(ucAdr3), "ucdFreiDatum5"))
        col = dt1.Columns.Item("FREIBIT1") : AddField(col, GetCaption(NameOf(ucAdr3), "uccFreiAuswahl1"))
        col = dt1.Columns.Item("FREIBIT2") : AddField(col, GetCaption(NameOf(ucAdr3), "uccFreiAuswahl2"))
        col = dt1.Columns.Item("FREIBIT3") : AddField(col, GetCaption(NameOf(ucAdr3), "uccFreiAuswahl3"))
        col = dt1.Columns.Item("FREIBIT4") : AddField(col, GetCaption(NameOf(ucAdr3), "uccFreiAuswahl4"))
        col = dt1.Columns.Item("FREIBIT5") : AddField(col, GetCaption(NameOf(ucAdr3), "uccFreiAuswahl5"))
        col = dt1.Columns.Item("FREINUM1") : AddField(col, GetCaption(NameOf(ucAdr3), "ucnFreiNum1"))
        col = dt1.Columns.Item("FREINUM2") : AddField(col, GetCaption(NameOf(ucAdr3), "ucnFreiNum2"))
        col = dt1.Columns.Item("FREINUM3") : AddField(col, GetCaption(NameOf(ucAdr3), "ucnFreiNum3"))
        col = dt1.Columns.Item("FREINUM4") : AddField(col, GetCaption(NameOf(ucAdr3), "ucnFreiNum4"))
        col = dt1.Columns.Item("FREINUM5") : AddField(col, GetCaption(NameOf(ucAdr3), "ucnFreiNum5"))
        col = dt1.Columns.Item("FREINUM6") : AddField(col, GetCaption(NameOf(ucAdr3), "ucnFreiNum6"))
        col = dt1.Columns.Item("FREINUM7") : AddField(col, GetCaption(NameOf(ucAdr3), "ucnFreiNum7"))
        col = dt1.Columns.Item("FREINUM8") : AddField(col, GetCaption(NameOf(ucAdr3), "ucnFreiNum8"))
        col = dt1.Columns.Item("FREINUM9") : AddField(col, GetCaption(NameOf(ucAdr3), "ucnFreiNum9"))
        col = dt1.Columns.Item("FREINUM10") : AddField(col, GetCaption(NameOf(ucAdr3), "ucnFreiNum10"))
        col = dt1.Columns.Item("FREITEXT1") : AddField(col, GetCaption(NameOf(ucAdr3), "uctFreiText1"))
        col = dt1.Columns.Item("FREITEXT2") : AddField(col, GetCaption(NameOf(ucAdr3), "uctFreiText2"))
        col = dt1.Columns.Item("FREITEXT3") : AddField(col, GetCaption(NameOf(ucAdr3), "uctFreiText3"))
        col = dt1.Columns.Item("FREITEXT4") : AddField(col, GetCaption(NameOf(ucAdr3), "uctFreiText4"))
        col = dt1.Columns.Item("FREITEXT5") : AddField(col, GetCaption(NameOf(ucAdr3), "uctFreiText5"))
        ' T_RELTABLE1_KURZ to T_RELTABLE5_KURZ map in order onto uchRelTable1 to uchRelTable5.
        col = dt1.Columns.Item("T_RELTABLE1_KURZ") : AddField(col, GetCaption(NameOf(ucAdr3), "uchRelTable1"))
        col = dt1.Columns.Item("T_RELTABLE2_KURZ") : AddField(col, GetCaption(NameOf(ucAdr3), "uchRelTable2"))
        col = dt1.Columns.Item("T_RELTABLE3_KURZ") : AddField(col, GetCaption(NameOf(ucAdr3), "uchRelTable3"))
        col = dt1.Columns.Item("T_RELTABLE4_KURZ") : AddField(col, GetCaption(NameOf(ucAdr3), "uchRelTable4"))
        col = dt1.Columns.Item("T_RELTABLE5_KURZ") : AddField(col, GetCaption(NameOf(ucAdr3), "uchRelTable5"))
        ' FREITEXT6 to FREITEXT10 are captioned as ucrFreiBemerkung1 to 5, so the column number is
        ' the key number plus five. For example, FREITEXT8 gets ucrFreiBemerkung3. A further free
        ' remark column would have to keep that offset.
        col = dt1.Columns.Item("FREITEXT6") : AddField(col, GetCaption(NameOf(ucAdr3), "ucrFreiBemerkung1"))
        col = dt1.Columns.Item("FREITEXT7") : AddField(col, GetCaption(NameOf(ucAdr3), "ucrFreiBemerkung2"))
        col = dt1.Columns.Item("FREITEXT8") : AddField(col, GetCaption(NameOf(ucAdr3), "ucrFreiBemerkung3"))
        col = dt1.Columns.Item("FREITEXT9") : AddField(col, GetCaption(NameOf(ucAdr3), "ucrFreiBemerkung4"))
        col = dt1.Columns.Item("FREITEXT10") : AddField(col, GetCaption(NameOf(ucAdr3), "ucrFreiBemerkung5"))

    End Function

    ''' <summary>
    ''' Loads the contact person rows of the address through wfp_ADR_ANSPRECH_SEL and registers ten
    ''' columns.
    ''' </summary>
    Private Function dtAnspr() As DataTable
        'Ansprechpartner
        dtAnspr = Table("wfp_ADR_ANSPRECH_SEL", _
                         ParBindInt32("ID_ADR", IdAdr))

        ' col is reused for every lookup. Each statement fetches one column and hands it to
        ' AddField at once, so no earlier column is kept.
        Dim col As DataColumn
        ' NUMMER and KURZBEZEICHNUNG reuse the ucAdr1 keys of dt1, so they carry the same captions
        ' as in the main table. The remaining columns take _Ansp keys from ucAdrTabAnsprech.
        col = dtAnspr.Columns.Item("NUMMER") : AddField(col, GetCaption(NameOf(ucAdr1), "ucnNummer"))
        col = dtAnspr.Columns.Item("KURZBEZEICHNUNG") : AddField(col, GetCaption(NameOf(ucAdr1), "uctKurzbezeichnung"))
        col = dtAnspr.Columns.Item("VORNAME") : AddField(col, GetCaption(NameOf(ucAdrTabAnsprech), "uctVorName_Ansp"))
        col = dtAnspr.Columns.Item("NAME") : AddField(col, GetCaption(NameOf(ucAdrTabAnsprech), "uctName_Ansp"))
        col = dtAnspr.Columns.Item("TELEFON") : AddField(col, GetCaption(NameOf(ucAdrTabAnsprech), "uctTelefon_Ansp"))
        col = dtAnspr.Columns.Item("TELEFAX") : AddField(col, GetCaption(NameOf(ucAdrTabAnsprech), "uctTelefax_Ansp"))
        col = dtAnspr.Columns.Item("MOBIL") : AddField(col, GetCaption(NameOf(ucAdrTabAnsprech), "uctMobil_Ansp"))
        col = dtAnspr.Columns.Item("EMAIL") : AddField(col, GetCaption(NameOf(ucAdrTabAnsprech), "uctEmail_Ansp"))
        col = dtAnspr.Columns.Item("BEMERKUNG") : AddField(col, GetCaption(NameOf(ucAdrTabAnsprech), "ucrBemerkung_Ansp"))
        ' Column and key are spelled STANDART here and must match the result set and the control
        ' as they stand.
        col = dtAnspr.Columns.Item("STANDART") : AddField(col, GetCaption(NameOf(ucAdrTabAnsprech), "uccAnsprech_Standart"))

    End Function

    ''' <summary>
    ''' Loads the addresses assigned to this address through wfp_ADR_ZUGEORDADR_SEL. Its nine
    ''' columns are the contact table's first nine, with _Zuadr keys from ucAdrTabZugeordAdr.
    ''' </summary>
    Private Function dtZuadr() As DataTable
        'Zuadr
        dtZuadr = Table("wfp_ADR_ZUGEORDADR_SEL", _
                         ParBindInt32("ID_ADR", IdAdr))

        Dim col As DataColumn
        ' As in the contact table, the two leading columns share their ucAdr1 captions with dt1.
        col = dtZuadr.Columns.Item("NUMMER") : AddField(col, GetCaption(NameOf(ucAdr1), "ucnNummer"))
        col = dtZuadr.Columns.Item("KURZBEZEICHNUNG") : AddField(col, GetCaption(NameOf(ucAdr1), "uctKurzbezeichnung"))
        col = dtZuadr.Columns.Item("VORNAME") : AddField(col, GetCaption(NameOf(ucAdrTabZugeordAdr), "uctVorName_Zuadr"))
        col = dtZuadr.Columns.Item("NAME") : AddField(col, GetCaption(NameOf(ucAdrTabZugeordAdr), "uctName_Zuadr"))
        col = dtZuadr.Columns.Item("TELEFON") : AddField(col, GetCaption(NameOf(ucAdrTabZugeordAdr), "uctTelefon_Zuadr"))
        col = dtZuadr.Columns.Item("TELEFAX") : AddField(col, GetCaption(NameOf(ucAdrTabZugeordAdr), "uctTelefax_Zuadr"))
        col = dtZuadr.Columns.Item("MOBIL") : AddField(col, GetCaption(NameOf(ucAdrTabZugeordAdr), "uctMobil_Zuadr"))
        col = dtZuadr.Columns.Item("EMAIL") : AddField(col, GetCaption(NameOf(ucAdrTabZugeordAdr), "uctEmail_Zuadr"))
        col = dtZuadr.Columns.Item("BEMERKUNG") : AddField(col, GetCaption(NameOf(ucAdrTabZugeordAdr), "ucrBemerkung_Zuadr"))

    End Function

    ''' <summary>
    ''' Loads the bank connections of the address through wfp_ADR_BANK_SEL and registers twelve
    ''' columns, all captioned from ucAdrTabBank.
    ''' </summary>
    Private Function dtBank() As DataTable
        'Bank
        dtBank = Table("wfp_ADR_BANK_SEL", _
                    ParBindInt32("ID_ADR", IdAdr))

        Dim col As DataColumn
        col = dtBank.Columns.Item("T_BLZNUMMER") : AddField(col, GetCaption(NameOf(ucAdrTabBank), "ucnBLZ"))
        col = dtBank.Columns.Item("T_BLZLANG") : AddField(col, GetCaption(NameOf(ucAdrTabBank), "uctBLZName"))
        col = dtBank.Columns.Item("BIC") : AddField(col, GetCaption(NameOf(ucAdrTabBank), "uctBIC"))
        col = dtBank.Columns.Item("KONTO") : AddField(col, GetCaption(NameOf(ucAdrTabBank), "uctKonto"))
        col = dtBank.Columns.Item("IBAN") : AddField(col, GetCaption(NameOf(ucAdrTabBank), "uctIBAN"))
        col = dtBank.Columns.Item("BEMERKUNG") : AddField(col, GetCaption(NameOf(ucAdrTabBank), "ucrBankBemerkung"))
        col = dtBank.Columns.Item("KONTOINHABER") : AddField(col, GetCaption(NameOf(ucAdrTabBank), "uctKontoinhaber"))
        col = dtBank.Columns.Item("MANDAT_NR") : AddField(col, GetCaption(NameOf(ucAdrTabBank), "uctMandatNr"))
        col = dtBank.Columns.Item("GLAUBIGER_ID") : AddField(col, GetCaption(NameOf(ucAdrTabBank), "uctGlaubigerID"))
        ' DAT_VON and DAT_BIS use bank keys. The certificate table has columns of the same names
        ' with its own keys from ucAdrTabZert, so the captions can differ by table.
        col = dtBank.Columns.Item("DAT_VON") : AddField(col, GetCaption(NameOf(ucAdrTabBank), "ucdBankDatVon"))
        col = dtBank.Columns.Item("DAT_BIS") : AddField(col, GetCaption(NameOf(ucAdrTabBank), "ucdBankDatBis"))
        ' UNZULASSIG uses uccBankUnzulassig, not the uccUnzulassig key of the main address, so the
        ' bank flag is labelled on its own.
        col = dtBank.Columns.Item("UNZULASSIG") : AddField(col, GetCaption(NameOf(ucAdrTabBank), "uccBankUnzulassig"))

    End Function

    ''' <summary>
    ''' Loads the category texts of the address as a single LANG column. ADR_KAT rows with ID_ADR
    ''' equal to IdAdr are joined to T_KAT_ADRESS on ID and sorted by LDNR. IdAdr is appended to the
    ''' SQL text directly rather than bound through ParBindInt32. For an address with no ADR_KAT
    ''' rows, the inner join returns no rows.
    ''' </summary>
    Private Function dtKategorie() As DataTable
        'Kategorie
        dtKategorie = Table("SELECT T_KAT_ADRESS.LANG FROM ADR_KAT INNER JOIN T_KAT_ADRESS ON ADR_KAT.ID_T_KAT_ADRESS=T_KAT_ADRESS.ID WHERE ADR_KAT.ID_ADR = " & IdAdr & " ORDER BY T_KAT_ADRESS.LDNR")

        Dim col As DataColumn
        ' The caption comes from the form F_Adresse with key xtpKategorie, not from a user control
        ' as in the other functions.
        col = dtKategorie.Columns.Item("LANG") : AddField(col, GetCaption(NameOf(F_Adresse), "xtpKategorie"))
    End Function

    ''' <summary>
    ''' Loads the rows of wfp_ADR_WB_SEL for the address and registers 23 columns, every caption
    ''' keyed on ucAdrTabWaldb.
    ''' </summary>
    Private Function dtWB() As DataTable
        'Waldbesitzer
        dtWB = Table("wfp_ADR_WB_SEL", _
                    ParBindInt32("ID_ADR", IdAdr))

        Dim col As DataColumn
        ' Entry and exit dates take ucd keys, the prefix this file uses for date captions, as with
        ' GEBURTSDATUM, FREIDATUM and DAT_VON.
        col = dtWB.Columns.Item("DATUM_EINTRITT") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "ucdWBdatumEintritt"))
        col = dtWB.Columns.Item("DATUM_AUSTRITT") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "ucdWBdatumAustritt"))
        ' Key names must be copied exactly as they stand, such as ucnWBfleacheWald, not rebuilt
        ' from the column name.
        col = dtWB.Columns.Item("FLAECHE_WALD") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "ucnWBfleacheWald"))
        col = dtWB.Columns.Item("FLAECHE_GESAMT") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "ucnWBfleacheGesamt"))
        col = dtWB.Columns.Item("HAUSNAME") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uctWBhausname"))
        col = dtWB.Columns.Item("ORTSVERBAND") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uctWBortsverband"))
        ' Membership and ownership kinds, the local association and ADR_WBFBGNR are lookup
        ' captions with uch keys. HAUSNAME and ORTSVERBAND are plain text keys.
        col = dtWB.Columns.Item("T_MITGLIEDSARTKURZ") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uchWBmitgliedsart"))
        col = dtWB.Columns.Item("T_ORTSVERBAND_WBV_KURZ") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uchOrtsverbandWBV"))
        col = dtWB.Columns.Item("AUSTRITTSGRUND") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uctWBaustrittsgrund"))
        col = dtWB.Columns.Item("T_EIGENTUMSARTKURZ") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uchWBeigentumsart"))
        col = dtWB.Columns.Item("ADR_WBFBGNR") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uchWBadrWbFbg"))
        col = dtWB.Columns.Item("BEMERKUNG") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "ucrWBbemerkung"))
        col = dtWB.Columns.Item("ZUS_FORSTAMT") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uctWBzusForstamt"))
        col = dtWB.Columns.Item("ZUS_REVIER") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uctWBzusRevier"))
        ' OBMANN through IST_RECHNUNG_BEITRAG are all flag captions with ucc keys.
        col = dtWB.Columns.Item("OBMANN") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uccWBobmann"))
        col = dtWB.Columns.Item("OBMANN_STV") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uccWBobmannStv"))
        col = dtWB.Columns.Item("VORSTAND") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uccWBvorstand"))
        col = dtWB.Columns.Item("VERTEILER1") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uccWBverteiler1"))
        col = dtWB.Columns.Item("VERTEILER2") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uccWBverteiler2"))
        col = dtWB.Columns.Item("VERTEILER3") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uccWBverteiler3"))
        col = dtWB.Columns.Item("FOERDERFAEHIG") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uccForderfahig"))
        col = dtWB.Columns.Item("IST_BANKEINZUG_BEITRAG") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uccIstBankeinBeitrag"))
        col = dtWB.Columns.Item("IST_RECHNUNG_BEITRAG") : AddField(col, GetCaption(NameOf(ucAdrTabWaldb), "uccIstRechnungBeitrag"))
    End Function

    ''' <summary>
    ''' Loads certificate rows through wfp_ADR_ZERT_SEL and registers seven columns from
    ''' ucAdrTabZert.
    ''' </summary>
    Private Function dtZert() As DataTable
        '9 Zertifizierung
        dtZert = Table("wfp_ADR_ZERT_SEL", _
                      ParBindInt32("ID_ADR", IdAdr))

        Dim col As DataColumn
        col = dtZert.Columns.Item("T_ZERT_ARTKURZ") : AddField(col, GetCaption(NameOf(ucAdrTabZert), "uchZertArt"))
        ' NUMMER here gets the text key uctZertNr, while NUMMER in the address tables uses
        ' ucnNummer. The same column name does not imply the same caption.
        col = dtZert.Columns.Item("NUMMER") : AddField(col, GetCaption(NameOf(ucAdrTabZert), "uctZertNr"))
        col = dtZert.Columns.Item("PROZENT") : AddField(col, GetCaption(NameOf(ucAdrTabZert), "ucnZertProzent"))
        col = dtZert.Columns.Item("DAT_VON") : AddField(col, GetCaption(NameOf(ucAdrTabZert), "ucdZertDatumVon"))
        col = dtZert.Columns.Item("DAT_BIS") : AddField(col, GetCaption(NameOf(ucAdrTabZert), "ucdZertDatumBis"))
        col = dtZert.Columns.Item("DOKUMENT") : AddField(col, GetCaption(NameOf(ucAdrTabZert), "uctZertDokument"))
        col = dtZert.Columns.Item("UNZULASSIG") : AddField(col, GetCaption(NameOf(ucAdrTabZert), "uccZertUnzulassig"))

    End Function

    ''' <summary>
    ''' Loads contribution rows through wfp_ADR_BEITRAEGE_SEL and registers nine columns from
    ''' ucAdrTabBeitrage.
    ''' </summary>
    Private Function dtBeitrag() As DataTable
        '10 Beitreage
        dtBeitrag = Table("wfp_ADR_BEITRAEGE_SEL", _
                         ParBindInt32("ID_ADR", IdAdr))

        Dim col As DataColumn
        col = dtBeitrag.Columns.Item("FIXBEITRAG") : AddField(col, GetCaption(NameOf(ucAdrTabBeitrage), "ucnFixBeitrag"))
        ' FLAECHE_WALD also appears in dtWB but is captioned here from ucnWaldflacheWB, so the two
        ' tables can label it differently.
        col = dtBeitrag.Columns.Item("FLAECHE_WALD") : AddField(col, GetCaption(NameOf(ucAdrTabBeitrage), "ucnWaldflacheWB"))
        col = dtBeitrag.Columns.Item("FLACHE") : AddField(col, GetCaption(NameOf(ucAdrTabBeitrage), "ucnFlache"))
        col = dtBeitrag.Columns.Item("WEITERE") : AddField(col, GetCaption(NameOf(ucAdrTabBeitrage), "ucnWeitere"))
        col = dtBeitrag.Columns.Item("ANGEFANGENE") : AddField(col, GetCaption(NameOf(ucAdrTabBeitrage), "uccAngefangene"))
        col = dtBeitrag.Columns.Item("FLACHENBEIRTRAG") : AddField(col, GetCaption(NameOf(ucAdrTabBeitrage), "ucnFlachenBeitrag"))
        col = dtBeitrag.Columns.Item("BEITRAG_TYPLANG") : AddField(col, GetCaption(NameOf(ucAdrTabBeitrage), "uchBeitragTyp"))
        ' MIN_BEITRAG and SUM_BEITRAG are registered as separate columns. This function computes
        ' nothing from them and only registers what the procedure returns.
        col = dtBeitrag.Columns.Item("MIN_BEITRAG") : AddField(col, GetCaption(NameOf(ucAdrTabBeitrage), "ucnBeitragMin"))
        col = dtBeitrag.Columns.Item("SUM_BEITRAG") : AddField(col, GetCaption(NameOf(ucAdrTabBeitrage), "ucnBeitragCalc"))

    End Function

    ''' <summary>
    ''' Loads fee rows through wfp_ADR_GEBUHREN_FBG_SEL and registers NAME, WERT and KENNZEICHEN
    ''' with keys from ucAdrTabGebuhren.
    ''' </summary>
    Private Function dtGebuhren() As DataTable
        '11 Gebühren
        dtGebuhren = Table("wfp_ADR_GEBUHREN_FBG_SEL", _
                          ParBindInt32("ID_ADR", IdAdr))

        Dim col As DataColumn
        ' NAME here is captioned with the fee key uctGebuhrBezeich, not the person name keys used
        ' by the contact tables.
        col = dtGebuhren.Columns.Item("NAME") : AddField(col, GetCaption(NameOf(ucAdrTabGebuhren), "uctGebuhrBezeich"))
        col = dtGebuhren.Columns.Item("WERT") : AddField(col, GetCaption(NameOf(ucAdrTabGebuhren), "ucnGebuhrWert"))
        col = dtGebuhren.Columns.Item("KENNZEICHEN") : AddField(col, GetCaption(NameOf(ucAdrTabGebuhren), "uctGebuhrKennzeich"))

    End Function

#End Region

End Class
