' Translates a numeric column id into the SQL select expression for that column, and hands back a
' display format pattern and an aggregate function name through the two ByRef parameters. When
' useNewGenerator is set, Demo_GetColumn is asked first, and any nonempty answer ends the call.
' Otherwise a long Select Case maps fixed ids to plain column references or to expressions
' computed on the server, over many table aliases. Ids with no fixed case fall to three runtime
' lists (AlHabVertrag, AlRech, AlHAB), each filled on first use and searched by ColId. When
' nothing resolves the id, the function result is an empty string.
Imports DevExpress.Utils
Imports LanreTo
Imports JaldeRio

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors
Imports System.Windows.Forms

Namespace WfpNGgen

    Partial Public Class C_Gen_Rech
        Inherits C_GenOld

        ''' <summary>
        ''' Returns the SQL expression for column id pId. pTyp goes to Demo_GetColumn, and it also
        ''' goes to the base class lookup for id 106 inside the computed price cases 114 and 126.
        ''' pAgregate and pInGroupBy reach only Demo_GetColumn. pstrFormatByRef receives a display
        ''' pattern such as dd.MM.yyyy or 0.00. pstrAgregateByRef receives SUM, or stays empty when
        ''' the column has no aggregate. The three results belong together, so a caller that changes
        ''' the expression must keep the matching format and aggregate.
        ''' </summary>
        Public Shared Function GetColumn(pTyp As String, pId As Integer, pAgregate As Boolean, pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String
            ' All three outputs are cleared before any lookup. An id that no branch handles
            ' therefore comes back as empty strings rather than as whatever the caller passed in.
            ' A case that sets only the expression also leaves the format and the aggregate empty.
            GetColumn = ""
            pstrAgregateByRef = ""
            pstrFormatByRef = ""

            ' With the new generator switched on, its answer takes priority. A nonempty result
            ' returns at once, so the Select Case below is never reached for that id. An empty
            ' result falls through to the table below.
            If useNewGenerator Then
                Dim lstr_res As Object = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
                If lstr_res <> "" Then
                    ' CStr turns the Object result into the String return value. Exit Function
                    ' also skips the AllowAusgangRechData call and every case that follows.
                    GetColumn = CStr(lstr_res)
                    Exit Function
                End If
            End If

            ' This flag is evaluated once for every call that reaches the table, even though only
            ' cases 311 and 315 read it. When it is False, those two cases return the SQL literal
            ' NULL in place of a column reference.
            Dim bln_AusgangRechData As Boolean = AllowAusgangRechData()

            ' Each Case assigns the expression and, where the value needs one, a format. Cases
            ' that assign nothing (75, 224, 225, 511, 610, 801 and 900) return an empty string
            ' because of the reset above. Every expression names table aliases, so it only works
            ' inside a query whose FROM clause joins those aliases under exactly these names.
            ' Renaming an alias here without renaming it in the query breaks the SQL.
            Select Case pId
                Case 1 'lCol_ID.ItemIndex
                    ' Format 0 shows the value as a whole number without grouping, e.g. 12345
                    ' shows as 12345. The same pattern is used below for other integer-like
                    ' columns such as HAB.NUMMER, COUNT_ID, STK and KOMMASTELLEN.
                    GetColumn = "RECH_KOPF.ID"
                    pstrFormatByRef = "0"
                Case 2 'lCol_RechNummer.ItemIndex
                    GetColumn = "RECH_KOPF.NUMMER"
                Case 4 'lCol_ACLkurz.ItemIndex
                    ' ACL.KURZ here and ACL.LANG in case 5 form the usual short/long pair. Many
                    ' lookup aliases below come in such pairs under neighbouring ids, so a new
                    ' lookup usually needs two ids.
                    GetColumn = "ACL.KURZ"
                Case 5 'lCol_ACLlang.ItemIndex
                    GetColumn = "ACL.LANG"
                Case 6 'lCol_User.ItemIndex
                    ' Several user aliases read the same KURZ column: USERS, USERS_AND,
                    ' USERS_GESPERRT, USERS_FREIGABE and, at 82, USERS_STORNO. Each is a separate
                    ' join, so each id must use the alias of the join it means, not just any
                    ' USERS_ alias.
                    GetColumn = "USERS.KURZ"
                Case 7 'lCol_Datum.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM"
                    ' dd.MM.yyyy shows a two-digit day, a two-digit month and a four-digit year,
                    ' separated by dots, with no time part. The same pattern recurs for every
                    ' date-only column below.
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 8 'lCol_UserAnderung.ItemIndex
                    GetColumn = "USERS_AND.KURZ"
                Case 9 'lCol_DatumAnderung.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 10 'lCol_DatumGesperrt.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM_GESPERRT"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 11 'lCol_UserGesperrt.ItemIndex
                    GetColumn = "USERS_GESPERRT.KURZ"
                Case 12 'lCol_DatumFreigegeben.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM_FREIGABE"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 13 'lCol_UserFreigegeben.ItemIndex
                    GetColumn = "USERS_FREIGABE.KURZ"
                Case 14 'lCol_DatumRechnungsdatum.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM_RECH"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 15 'lCol_DatumFaelligkeit.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM_NETTO"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 16 'lCol_DatumLieferung.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM_LIEFER"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 17 'lCol_DatumSkonto1.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM_SKONTO1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 18 'lCol_DatumStorno.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM_STORNO"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 19 'lCol_BelegNr.ItemIndex
                    GetColumn = "RECH_KOPF.FREMB_BELEG_NR"
                Case 20 'lCol_TRechnungsartNummer.ItemIndex
                    GetColumn = "T_RECHNUNGSART.NUMMER"
                Case 21 'lCol_TRechnungsartLang.ItemIndex
                    GetColumn = "T_RECHNUNGSART.LANG"
                Case 22 'lCol_ADRkurzbezeichnung.ItemIndex
                    GetColumn = "ADR.KURZBEZEICHNUNG"
                Case 23 'lCol_BemerkungIntern.ItemIndex
                    GetColumn = "RECH_KOPF.BEMERKUNG_INTERN"
                Case 24 'lCol_BemerkungExtern.ItemIndex
                    GetColumn = "RECH_KOPF.BEMERKUNG_EXTERN"
                Case 25 'lCol_NettopreisAbschlag.ItemIndex
                    GetColumn = "RECH_KOPF.NETTOPREIS_ABSCHLAG"
                    pstrFormatByRef = "0.00"
                Case 26 'lCol_KatAdrLang.ItemIndex
                    GetColumn = "T_KAT_ADRESS.LANG"
                Case 27 'lCol_DatumSkonto2.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM_SKONTO2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 28 'lCol_DatumLeistbring.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM_LEISTBRING"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 29 'lCol_BemerkungStorno.ItemIndex
                    GetColumn = "RECH_KOPF.BEMERKUNG_STORNO"
                Case 30 'lCol_FreiDatum1.ItemIndex
                    ' The RECH_KOPF_FREE free fields are split over two id ranges. Numbers 1 to 3
                    ' sit here and at 52 to 54, while numbers 4 and 5 sit at 330 to 337. Ids
                    ' therefore do not follow field order, and a new free field needs its own
                    ' unused id.
                    GetColumn = "RECH_KOPF_FREE.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 31 'lCol__FreiDatum2.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 32 'lCol_FreiDatum3.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 33 'lCol_FreiText1.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREITEXT1"
                Case 34 'lCol_FreiText2.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREITEXT2"
                Case 35 'lCol_FreiText3.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREITEXT3"
                Case 36 'lCol_FreiNum1.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREINUM1"
                    ' Free numeric fields show two decimals, e.g. 3.5 shows as 3.50. Free text
                    ' fields have no format, and free check fields are returned as stored, with no
                    ' text conversion.
                    pstrFormatByRef = "0.00"
                Case 37 'lCol_FreiNum2.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case 38 'lCol_FreiNum3.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case 39 'lCol_ReltableKurz1.ItemIndex
                    ' T_RELTABLE1 to 3 are spread over three id blocks: KURZ at 39 to 41, LANG at
                    ' 46 to 48 and BESCHREIBUNG at 49 to 51. T_RELTABLE4 and 5 follow at 338 to
                    ' 343.
                    GetColumn = "T_RELTABLE1.KURZ"
                Case 40 'lCol_ReltableKurz2.ItemIndex
                    GetColumn = "T_RELTABLE2.KURZ"
                Case 41 'lCol_ReltableKurz3.ItemIndex
                    GetColumn = "T_RELTABLE3.KURZ"
                Case 42 'lcol_RechDat_Month.ItemIndex
                    ' MONTH is computed on the server, so the column holds an integer from 1 to 12
                    ' that can be grouped and sorted as a number. Format 0 shows it without
                    ' decimals. A NULL DATUM_RECH gives NULL.
                    GetColumn = "MONTH(RECH_KOPF.DATUM_RECH)"
                    pstrFormatByRef = "0"
                Case 43 'lcol_RechDat_Year.ItemIndex
                    ' YEAR also returns an integer computed from DATUM_RECH on the server, and
                    ' yields NULL when the date is NULL. Together with case 42 it lets rows be
                    ' grouped by year and month without date formatting.
                    GetColumn = "YEAR(RECH_KOPF.DATUM_RECH)"
                    pstrFormatByRef = "0x"
                Case 44 'lCol_TGeschaefsfallKurz.ItemIndex
                    GetColumn = "T_GESCHAEFTSFALL.KURZ"
                Case 45 'lCol_TGeschaefsfallLang.ItemIndex
                    GetColumn = "T_GESCHAEFTSFALL.LANG"
                Case 46 'lCol_ReltableLang1.ItemIndex
                    GetColumn = "T_RELTABLE1.LANG"
                Case 47 'lCol_ReltableLang2.ItemIndex
                    GetColumn = "T_RELTABLE2.LANG"
                Case 48 'lCol_ReltableLang3.ItemIndex
                    GetColumn = "T_RELTABLE3.LANG"
                Case 49 'lCol_ReltableBeschreibung1.ItemIndex
                    GetColumn = "T_RELTABLE1.BESCHREIBUNG"
                Case 50 'lCol_ReltableBeschreibung2.ItemIndex
                    GetColumn = "T_RELTABLE2.BESCHREIBUNG"
                Case 51 'lCol_ReltableBeschreibung3.ItemIndex
                    GetColumn = "T_RELTABLE3.BESCHREIBUNG"
                Case 52 'lCol_FreiCheck1.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREICHECK1"
                Case 53 'lCol_FreiCheck2.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREICHECK2"
                Case 54 'lCol_FreiCheck3.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREICHECK3"
                Case 55 'lCol_TZahlartKurz.ItemIndex
                    GetColumn = "T_ZAHLART.KURZ"
                Case 56 'lCol_TWAEHRUNG.ItemIndex
                    GetColumn = "T_WAEHRUNG.KURZ"
                Case 57 'lCol_DatumEMail.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM_EMAIL"
                    ' Unlike the dd.MM.yyyy columns, this pattern adds a time part after the date.
                    ' It is used for the sending and mailing timestamps here and in 61 to 63, 321,
                    ' 322 and the LIEFERSCHEIN blocks.
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case 58 'lcol_RechKatAdrKurzbez.ItemIndex (Anschrift)
                    ' Falls back in two steps: BEZEICHNUNG_RECH when it is not NULL, else LANG,
                    ' else KURZ. For example, NULL, 'Alpha', 'A' gives 'Alpha', and NULL, NULL,
                    ' 'A' gives 'A'. The result is NULL only when all three are NULL.
                    GetColumn = "ISNULL(ISNULL(T_KAT_ADRESS.BEZEICHNUNG_RECH,T_KAT_ADRESS.LANG),T_KAT_ADRESS.KURZ)"
                Case 59 'lCol__ADRinsland_DebitorKonto.ItemIndex
                    ' FIBU_DEBITORKONTO and FIBU_KREDITORKONTO in case 60 both read from the same
                    ' ADR alias as case 22. They only have values when the ADR join matches a row.
                    GetColumn = "ADR.FIBU_DEBITORKONTO"
                Case 60 'lCol__ADRausland_KreditorKonto.ItemIndex
                    GetColumn = "ADR.FIBU_KREDITORKONTO"
                Case 61 'lCol_RECH_KOPF_DATUM_MAIL.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM_MAIL"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case 62 'lCOL_RECH_KOPF_DATUM_MAIL_STORNO.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM_MAIL_STORNO"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case 63 'lCOL_RECH_KOPF_DATUM_MAIL_LIEFER.ItemIndex
                    GetColumn = "RECH_KOPF.DATUM_MAIL_LIEFER"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case 64 'lCol_RECH_current_pending_value.ItemIndex
                    ' Picks one gross amount per row and subtracts S.BETRAG from it. With S.S3
                    ' NULL, or with both S.S1 and S.S2 NULL, it is BRUTTOPREIS. With only S.S1
                    ' set, BRUTTOPREIS_SKONTO1 applies when S.S1 < S.S3, else BRUTTOPREIS; S.S2
                    ' alone works the same way with SKONTO2. With both set, the smaller one wins
                    ' if it is also <= S.S3, and ties go to SKONTO1. Example: S1=5, S2=10, S3=7
                    ' gives SKONTO1, while S1=9, S2=10, S3=7 gives BRUTTOPREIS.
                    GetColumn = "ISNULL(CASE WHEN S.S3 IS NULL THEN RECH_KOPF.BRUTTOPREIS WHEN S.S1 IS     NULL AND S.S2 IS     NULL THEN RECH_KOPF.BRUTTOPREIS WHEN S.S1 IS NOT NULL AND S.S2 IS     NULL THEN CASE WHEN S.S1 < S.S3 THEN RECH_KOPF.BRUTTOPREIS_SKONTO1 ELSE RECH_KOPF.BRUTTOPREIS END WHEN S.S1 IS     NULL AND S.S2 IS NOT NULL THEN CASE WHEN S.S2 < S.S3 THEN RECH_KOPF.BRUTTOPREIS_SKONTO2 ELSE RECH_KOPF.BRUTTOPREIS END WHEN S.S1 IS NOT NULL AND S.S2 IS NOT NULL THEN CASE WHEN S.S1 <= S.S2 AND S.S1 <= S.S3 THEN RECH_KOPF.BRUTTOPREIS_SKONTO1 WHEN S.S2 <= S.S1 AND S.S2 <= S.S3 THEN RECH_KOPF.BRUTTOPREIS_SKONTO2 ELSE RECH_KOPF.BRUTTOPREIS END END,0)-ISNULL(S.BETRAG,0)"
                    ' Both ISNULL wrappers turn a missing part into 0, so the result is always a
                    ' number. For example, a chosen amount of 119.00 with S.BETRAG 50.00 gives
                    ' 69.00, and with S.BETRAG NULL it gives 119.00. A single set field is
                    ' compared strictly (<), but when both are set the comparisons use <=.
                    pstrFormatByRef = "0.00"
                Case 65 'lCol_RechnungsDir (Ein- , Ausgangsrechnung)
                    ' The text for both outcomes is fetched by key through colStringUni while the
                    ' expression is built. It is embedded as quoted SQL literals, so the server
                    ' returns display text rather than the bit. Any value other than 1, including
                    ' NULL, takes the ELSE text.
                    GetColumn = "(CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"
                    'Eingangsrechnung, Ausgangsrechnung
                Case 66 'lCol_TNettotage.ItemIndex
                    GetColumn = "T_NETTOTAGE.LANG"
                Case 67 'lCol_Nettotage.ItemIndex
                    GetColumn = "RECH_KOPF.NETTOTAGE"
                Case 68 'lCol_KursBetrag.ItemIndex
                    GetColumn = "RECH_KOPF.KURS"
                    ' KURS shows four decimals, e.g. 1.2 shows as 1.2000. The weight columns at
                    ' 175 to 177 and 470 to 472 use the same four-decimal pattern.
                    pstrFormatByRef = "0.0000"
                Case 69 'lCol_DZ_DATUM_ZAHL.ItemIndex
                    ' DZ is a joined alias whose code is not part of this method. The column only
                    ' has a value when that join matches.
                    GetColumn = "DZ.DATUM_ZAHL"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 70 'lCol_NettoPreisHolz.ItemIndex
                    GetColumn = "RECH_KOPF.NETTOPREIS_HOLZ"
                    pstrFormatByRef = "0.00"
                Case 71 'lCol_NettoPreisWaren.ItemIndex
                    GetColumn = "RECH_KOPF.NETTOPREIS_WAREN"
                    pstrFormatByRef = "0.00"
                Case 72 'lCol_ISTER_VERFUEGT.ItemIndex
                    GetColumn = "RA.ISTER"
                    pstrFormatByRef = "0.00"
                Case 73 'lCol_NOTER_VERFUEGT.ItemIndex
                    GetColumn = "RA.NOTER"
                    pstrFormatByRef = "0.00"
                Case 74 'lCol_RECH_REF_ID.ItemIndex
                    ' RK_REF is a second alias on the header table, distinct from RECH_KOPF. Its
                    ' NUMMER is the number of the row that this header refers to, not the row's
                    ' own number from case 2.
                    GetColumn = "RK_REF.NUMMER"
                ' Id 75 assigns nothing, so it returns an empty expression with empty format and
                ' aggregate. Row ids for RECH_WAREN come from case 100.
                Case 75 'RECH_WAREN.ID
                Case 76 'lCol_KUNDE_WBFBG_NR.ItemIndex
                    GetColumn = "ADR_WBFBG.NUMMER"
                Case 77 'lCol_KUNDE_WBFBG_NAME.ItemIndex
                    GetColumn = "ADR_WBFBG.KURZBEZEICHNUNG"
                Case 78 'lCol_RECH_KOPF_LANGUAGE.ItemIndex
                    GetColumn = "RECH_KOPF.LANGUAGE"
                Case 79
                    ' Cases 79 to 81 have no trailing comment. ADR.NUMMER uses the same ADR alias
                    ' as case 22, while VERTRAG_KOPF and ANGEBOT_KOPF each need their own join.
                    GetColumn = "ADR.NUMMER"
                Case 80
                    GetColumn = "VERTRAG_KOPF.NUMMER"
                Case 81
                    GetColumn = "ANGEBOT_KOPF.NUMMER"
                Case 82 'lCol_UserStorno.ItemIndex
                    GetColumn = "USERS_STORNO.KURZ"
                Case 100 'lCol_ID.ItemIndex
                    ' From 100 on, the ids move to RECH_WAREN and its related aliases. Case 100
                    ' reuses the lCol_ID name from case 1 but returns a different table's ID, and
                    ' unlike case 1 it sets no format.
                    GetColumn = "RECH_WAREN.ID"
                Case 101 'lCol_Nummer.ItemIndex
                    GetColumn = "RECH_WAREN.NUMMER"
                Case 102 'lCol_Kurz.ItemIndex
                    GetColumn = "RECH_WAREN.KURZ"
                Case 103 'lCol_Lang.ItemIndex
                    GetColumn = "RECH_WAREN.LANG"
                Case 104 'lCol_Bezeichnung.ItemIndex
                    GetColumn = "RECH_WAREN.BEZEICHNUNG"
                Case 105 'lCol_Bemerkung.ItemIndex
                    GetColumn = "RECH_WAREN.BEMERKUNG"
                Case 106 'lCol_EinzelPreis.ItemIndex
                    ' Rounds the unit price to two decimals on the server and casts it to
                    ' numeric(14,2). For example, 12.346 becomes 12.35. The cast allows at most 12
                    ' digits before the decimal point.
                    GetColumn = "CAST(ROUND(RECH_WAREN.PREIS_EINH,2) as numeric(14,2))"
                    ' #,##0.00 adds thousands grouping and two decimals, e.g. 1234.5 shows as
                    ' 1,234.50, with the separators depending on the display culture.
                    pstrFormatByRef = "#,##0.00"
                Case 107 'lCol_Menge.ItemIndex
                    GetColumn = "RECH_WAREN.MENGE"
                    pstrFormatByRef = "#,##0.000"
                    ' SUM is returned as the aggregate only for quantity, weight, cost and amount
                    ' columns such as this one. Text, date and lookup columns leave the aggregate
                    ' empty.
                    pstrAgregateByRef = "SUM"
                Case 108 'lCol_WarenKatalogNummer.ItemIndex
                    GetColumn = "WARENKATALOG.NUMMER"
                Case 109 'lCol_WarenKatalogLang.ItemIndex
                    GetColumn = "WARENKATALOG.LANG"
                Case 110 'lCol_T_WAREN_GRNummer.ItemIndex
                    GetColumn = "T_WAREN_GR.NUMMER"
                Case 111 'lCol_T_WAREN_GRKurz.ItemIndex
                    GetColumn = "T_WAREN_GR.LANG"
                Case 112 'lCol_T_MEProzent.ItemIndex
                    GetColumn = "WAREN_T_ME.KURZ"
                Case 113 'lCol_T_MELang.ItemIndex
                    GetColumn = "WAREN_T_ME.LANG"
                Case 114 'lCol_Em.ItemIndex                             'lCol_GesamtpreisNetto
                    ' Line total. The expression that the base class GetColumn returns for id 106
                    ' is multiplied by MENGE, and by 0.01 when WAREN_T_ME.PROZENT = 1. The product
                    ' is rounded to two decimals, reduced by RABATT percent and rounded again.
                    ' Example: price 12.50 and MENGE 3 give 37.50, and RABATT 10 then gives 33.75.
                    ' With PROZENT = 1, price 200 and MENGE 15 give 30.00. A NULL RABATT counts as
                    ' 0.
                    GetColumn = "ROUND(ROUND(" & C_GenOld.GetColumn(pTyp, 106, False, False) & "*RECH_WAREN.MENGE*CASE WHEN WAREN_T_ME.PROZENT = 1 THEN 0.01 ELSE 1 END,2)*(1-ISNULL(RECH_WAREN.RABATT,0)/100),2)"
                    pstrFormatByRef = "#,##0.00"
                    pstrAgregateByRef = "SUM"
                Case 115 'lCol_AUFTRAG_KOPF_NUMMER.ItemIndex
                    GetColumn = "AUFTRAG_KOPF.NUMMER"
                Case 116 'lCol_AUFTRAG_KOPF_NAME.ItemIndex
                    GetColumn = "AUFTRAG_KOPF.NAME"
                Case 117 'lCol_AUFTRAG_KOPF_BESCHREIBUNG.ItemIndex
                    GetColumn = "AUFTRAG_KOPF.BESCHREIBUNG"
                Case 118 'lCol_T_KLR_PROJEKT_NUMMER.ItemIndex
                    GetColumn = "T_KLR_PROJEKT.NUMMER"
                Case 119 'lCol_T_KLR_PROJEKT_KURZ.ItemIndex
                    GetColumn = "T_KLR_PROJEKT.KURZ"
                Case 120 'lCol_T_KLR_PROJEKT_LANG .ItemIndex
                    GetColumn = "T_KLR_PROJEKT.LANG"
                Case 121 'lCol_T_KLR_BETRIEBSNR_NUMMER.ItemIndex
                    GetColumn = "T_KLR_BETRIEBSNR.NUMMER"
                Case 122 'lCol_T_KLR_BETRIEBSNR_KURZ.ItemIndex
                    GetColumn = "T_KLR_BETRIEBSNR.KURZ"
                Case 123 'lCol_T_KLR_BETRIEBSNR_LANG.ItemIndex
                    GetColumn = "T_KLR_BETRIEBSNR.LANG"
                Case 124 'lCol_T_K.ItemIndex
                    GetColumn = "T_MWST.KURZ"
                Case 125 'lCol_RABATT.ItemIndex
                    GetColumn = "RECH_WAREN.RABATT"
                    ' RABATT is shown raw with one decimal, e.g. 7.5 shows as 7.5. Cases 114 and
                    ' 126 read the same field as a percentage, dividing it by 100.
                    pstrFormatByRef = "0.0"
                Case 126 'lCol_GesamtpreisVorRabb.ItemIndex
                    ' The inner product of case 114 before the RABATT step, so the discount never
                    ' changes it. Example: price 12.50 and MENGE 3 give 37.50, whatever RABATT
                    ' holds. Both this case and 114 return SUM and #,##0.00.
                    GetColumn = "ROUND(" & C_GenOld.GetColumn(pTyp, 106, False, False) & "*RECH_WAREN.MENGE*CASE WHEN WAREN_T_ME.PROZENT = 1 THEN 0.01 ELSE 1 END,2)"
                    pstrFormatByRef = "#,##0.00"
                    pstrAgregateByRef = "SUM"
                Case 127 'lCol_Leistbring.ItemIndex
                    GetColumn = "RECH_WAREN.DATUM_LEISTBRING"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 128 'lCol_FreiDatum1.ItemIndex
                    GetColumn = "RECH_WAREN.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 129 'lCol_FreiDatum2.ItemIndex
                    GetColumn = "RECH_WAREN.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 130 'lCol_GEMEINDE.ItemIndex
                    GetColumn = "WAREN_T_GEMARKUNG.GEMARKUNG"
                Case 131 'lCol_QUASATOR_LANG.ItemIndex
                    GetColumn = "WAREN_T_QUASATOR.LANG"
                Case 132 'lCol_ADR_LIEFERANT.ItemIndex
                    GetColumn = "WAREN_ADR_LIEFERANT.KURZBEZEICHNUNG"
                Case 133 'lCol_RECH_TYP.ItemIndex 'SStorno
                    ' RECH_TYP.TYP is returned as stored, with no format and no text lookup.
                    GetColumn = "RECH_TYP.TYP"
                Case 134 'lCol_QUASATOR_WO_KURZ.ItemIndex
                    GetColumn = "WAREN_T_QUASATOR.WO_KURZ"
                Case 135 'lCol_QUASATOR_WO_LANG.ItemIndex
                    GetColumn = "WAREN_T_QUASATOR.WO_LANG"
                Case 136 'lCol_RECH_WAREN_ZAHLUNG.ItemIndex
                    ' ABS drops the sign of WAZR.PREIS, so -40.00 and 40.00 both show as 40.00. A
                    ' NULL stays NULL.
                    GetColumn = "ABS(WAZR.PREIS)"
                    pstrFormatByRef = "#,##0.00"
                Case 137 'lCol_T_KLR_KOSTENTRAEGER_LANG.ItemIndex
                    GetColumn = "T_KLR_KOSTENTRAEGER.LANG"
                Case 138 'lCol_WARENKATALOG_KURZ.ItemIndex
                    GetColumn = "WARENKATALOG.KURZ"
                Case 139 'lCol_WARENKATALOG_WAREN_GR_LANG.ItemIndex
                    GetColumn = "WARENKATALOG_T_WAREN_GR.LANG"
                Case 140 'lCol_WARENKATALOG_BEZEICHNUNG.ItemIndex
                    GetColumn = "WARENKATALOG.BEZEICHNUNG"
                Case 141 'lCol_WARENKATALOG_BEMERKUNG.ItemIndex
                    GetColumn = "WARENKATALOG.BEMERKUNG"
                Case 142 'lCol_WARENKATALOG_T_MWST.ItemIndex
                    GetColumn = "WARENKATALOG_T_MWST.KURZ"
                Case 143 'lCol_WARENKATALOG_FAKTURA.ItemIndex
                    ' WARENKATALOG flags use the same two-key colStringUni pattern as case 65. A
                    ' stored 1 gets the first text, and anything else, including NULL, gets the
                    ' second. Cases 144, 169 to 172 and 189 repeat it for other flag columns.
                    GetColumn = "(CASE WHEN WARENKATALOG.FAKTURA = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"
                    'Ja, Nein
                Case 144 'lCol_WARENKATALOG_UNZULASSIG.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.UNZULASSIG = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"
                    'Ja, Nein
                Case 145 'lCol_WARENKATALOG_ZU_CHF.ItemIndex
                    ' When IST_NETTO = 0, PREIS_EINH_EINKAUF_BRUTTO from PA is divided by
                    ' (WARENKATALOG_T_MWST.PROZENT+100)/100 to give a net figure. Otherwise
                    ' PREIS_EINH_EINKAUF_NETTO is returned as stored, and NULL in IST_NETTO also
                    ' takes that ELSE branch.
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PA.PREIS_EINH_EINKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_EINKAUF_NETTO  END)"
                    pstrFormatByRef = "0.00"
                Case 146 'lCol_WARENKATALOG_ZU_BRUTTO.ItemIndex
                    ' Mirror of case 145. With IST_NETTO = 1, the stored NETTO price is multiplied
                    ' by the same factor; otherwise BRUTTO is returned unchanged. The test value
                    ' is the opposite of case 145, so here a NULL IST_NETTO falls to the stored
                    ' BRUTTO price.
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PA.PREIS_EINH_EINKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_EINKAUF_BRUTTO END)"
                    pstrFormatByRef = "0.00"
                Case 147 'lCol_WARENKATALOG_AB_CHF.ItemIndex
                    ' Cases 147 and 148 apply the same pair of formulas to the VERKAUF prices of
                    ' PA.
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PA.PREIS_EINH_VERKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_VERKAUF_NETTO  END)"
                    pstrFormatByRef = "0.00"
                Case 148 'lCol_WARENKATALOG_AB_BRUTTO.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PA.PREIS_EINH_VERKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_VERKAUF_BRUTTO END)"
                    pstrFormatByRef = "0.00"
                Case 149 'lCol_WARENKATALOG_ZU_CHF_KW.ItemIndex
                    ' Cases 149 to 160 repeat the four formulas of 145 to 148 word for word,
                    ' changing only the alias: PB, then PC, then PD. A change to one formula must
                    ' be copied into all four groups to keep them consistent.
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PB.PREIS_EINH_EINKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_EINKAUF_NETTO  END)"
                    pstrFormatByRef = "0.00"
                Case 150 'lCol_WARENKATALOG_ZU_BRUTTO_KW.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PB.PREIS_EINH_EINKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_EINKAUF_BRUTTO END)"
                    pstrFormatByRef = "0.00"
                Case 151 'lCol_WARENKATALOG_AB_CHF_KW.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PB.PREIS_EINH_VERKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_VERKAUF_NETTO  END)"
                    pstrFormatByRef = "0.00"
                Case 152 'lCol_WARENKATALOG_AB_BRUTTO_KW.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PB.PREIS_EINH_VERKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_VERKAUF_BRUTTO END)"
                    pstrFormatByRef = "0.00"
                Case 153 'lCol_WARENKATALOG_ZU_CHF_HV_JUNG.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PC.PREIS_EINH_EINKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_EINKAUF_NETTO  END)"
                    pstrFormatByRef = "0.00"
                Case 154 'lCol_WARENKATALOG_ZU_BRUTTO_HV_JUNG.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PC.PREIS_EINH_EINKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_EINKAUF_BRUTTO END)"
                    pstrFormatByRef = "0.00"
                Case 155 'lCol_WARENKATALOG_AB_CHF_HV_JUNG.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PC.PREIS_EINH_VERKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_VERKAUF_NETTO  END)"
                    pstrFormatByRef = "0.00"
                Case 156 'lCol_WARENKATALOG_AB_BRUTTO_HV_JUNG.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PC.PREIS_EINH_VERKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_VERKAUF_BRUTTO END)"
                    pstrFormatByRef = "0.00"
                Case 157 'lCol_WARENKATALOG_ZU_CHF_HV_ALT.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PD.PREIS_EINH_EINKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_EINKAUF_NETTO  END)"
                    pstrFormatByRef = "0.00"
                Case 158 'lCol_WARENKATALOG_ZU_BRUTTO_HV_ALT.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PD.PREIS_EINH_EINKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_EINKAUF_BRUTTO END)"
                    pstrFormatByRef = "0.00"
                Case 159 'lCol_WARENKATALOG_AB_CHF_HV_ALT.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PD.PREIS_EINH_VERKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_VERKAUF_NETTO  END)"
                    pstrFormatByRef = "0.00"
                Case 160 'lCol_WARENKATALOG_AB_BRUTTO_HV_ALT.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PD.PREIS_EINH_VERKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_VERKAUF_BRUTTO END)"
                    pstrFormatByRef = "0.00"
                Case 161 'lCol_WARENKATALOG_T_ME.ItemIndex
                    ' Catalogue lookups use their own WARENKATALOG_ aliases, e.g.
                    ' WARENKATALOG_T_ME here against WAREN_T_ME in cases 112 and 113. The two
                    ' names are separate joins and can return different rows.
                    GetColumn = "WARENKATALOG_T_ME.KURZ"
                Case 162 'lCol_WARENKATALOG_FREITEXT1.ItemIndex
                    GetColumn = "WARENKATALOG.FREITEXT1"
                Case 163 'lCol_WARENKATALOG_FREITEXT2.ItemIndex
                    GetColumn = "WARENKATALOG.FREITEXT2"
                Case 164 'lCol_WARENKATALOG_FREITEXT3.ItemIndex
                    GetColumn = "WARENKATALOG.FREITEXT3"
                Case 165 'lCol_WARENKATALOG_FREITEXT4.ItemIndex
                    GetColumn = "WARENKATALOG.FREITEXT4"
                Case 166 'lCol_WARENKATALOG_FREITEXT5.ItemIndex
                    GetColumn = "WARENKATALOG.FREITEXT5"
                Case 167 'lCol_WARENKATALOG_FREINUM1.ItemIndex
                    GetColumn = "WARENKATALOG.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case 168 'lCol_WARENKATALOG_FREINUM2.ItemIndex
                    GetColumn = "WARENKATALOG.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case 169 'lCol_WARENKATALOG_FREIBIT1.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.FREIBIT1 = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"
                    'Ja, Nein
                Case 170 'lCol_WARENKATALOG_FREIBIT2.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.FREIBIT2 = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"
                    'Ja, Nein
                Case 171 'lCol_WARENKATALOG_FREIBIT3.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.FREIBIT3 = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"
                    'Ja, Nein
                Case 172 'lCol_WARENKATALOG_FREIBIT4.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.FREIBIT4 = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"
                    'Ja, Nein
                Case 173 'lCol_WARENKATALOG_FREIDATUM1.ItemIndex
                    GetColumn = "WARENKATALOG.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 174 'lCol_WARENKATALOG_FREIDATUM2.ItemIndex
                    GetColumn = "WARENKATALOG.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 175 'lCol_WARENKATALOG_GEWICHT_BRUTTO.ItemIndex
                    GetColumn = "WARENKATALOG.GEWICHT_BRUTTO"
                    pstrFormatByRef = "0.0000"
                Case 176 'lCol_WARENKATALOG_GEWICHT_TARA.ItemIndex
                    GetColumn = "WARENKATALOG.GEWICHT_TARA"
                    pstrFormatByRef = "0.0000"
                Case 177 'lCol_WARENKATALOG_GEWICHT_NETTO.ItemIndex
                    GetColumn = "WARENKATALOG.GEWICHT_NETTO"
                    pstrFormatByRef = "0.0000"
                Case 178 'lCol_WARENKATALOG_T_KLR_KOSTENTRAEGER_LANG.ItemIndex
                    GetColumn = "WARENKATALOG_T_KLR_KOSTENTRAEGER.LANG"
                Case 179 'lCol_WARENKATALOG_ADR_LIEF_NUMMER.ItemIndex
                    GetColumn = "WARENKATALOG_ADR_LIEF.NUMMER"
                Case 180 'lCol_WARENKATALOG_ADR_LIEF_KURZBEZ.ItemIndex
                    GetColumn = "WARENKATALOG_ADR_LIEF.KURZBEZEICHNUNG"
                Case 181 'lCol_WARENKATALOG_T_KLR_KOSTENART_NUMMER.ItemIndex
                    GetColumn = "WARENKATALOG_T_KLR_KOSTENART.NUMMER"
                Case 182 'lCol_WARENKATALOG_T_KLR_KOSTENART_LANG.ItemIndex
                    GetColumn = "WARENKATALOG_T_KLR_KOSTENART.LANG"
                Case 183 'lCol_WARENKATALOG_T_KLR_ERLOSART_NUMMER.ItemIndex
                    GetColumn = "WARENKATALOG_T_KLR_ERLOSART.NUMMER"
                Case 184 'lCol_WARENKATALOG_T_KLR_ERLOSART_LANG.ItemIndex
                    GetColumn = "WARENKATALOG_T_KLR_ERLOSART.LANG"
                Case 185 'lCol_WARENKATALOG_T_KONTO_ERLOS_NUMMER.ItemIndex
                    GetColumn = "WARENKATALOG_T_KONTO_ERLOS.NUMMER"
                Case 186 'lCol_WARENKATALOG_T_KONTO_ERLOS_LANG.ItemIndex
                    GetColumn = "WARENKATALOG_T_KONTO_ERLOS.LANG"
                Case 187 'lCol_WARENKATALOG_T_KONTO_AUFWAND_NUMMER.ItemIndex
                    GetColumn = "WARENKATALOG_T_KONTO_AUFWAND.NUMMER"
                Case 188 'lCol_WARENKATALOG_T_KONTO_AUFWAND_LANG.ItemIndex
                    GetColumn = "WARENKATALOG_T_KONTO_AUFWAND.LANG"
                Case 189 'lCol_WARENKATALOG_IST_ABSCHLAGSZAHLUNG.ItemIndex
                    GetColumn = "(CASE WHEN WARENKATALOG.IST_ABSCHLAGSZAHLUNG = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"
                    'Ja, Nein
                Case 190
                    ' Cases 190 to 194 carry no trailing comment. They read further catalogue
                    ' aliases, and case 194 shows KOMMASTELLEN as a whole number.
                    GetColumn = "WARENKATALOG_ACL_ORG.KURZ"
                Case 191
                    GetColumn = "WARENKATALOG_ACL_ORG.LANG"
                Case 192
                    GetColumn = "WARENKATALOG_QUASATOR.WO_KURZ"
                Case 193
                    GetColumn = "WARENKATALOG_QUASATOR.WO_LANG"
                Case 194
                    GetColumn = "WARENKATALOG.KOMMASTELLEN"
                    pstrFormatByRef = "0"
                Case 203 'CMSBaum
                    ' From 203 on, the ids read HAB_KOPF, HAB_KOPF_DEF, HAB and their lookup
                    ' aliases. A few ids in this range (204, 208, 239, 241 to 244) have no case
                    ' and fall to Case Else.
                    GetColumn = "HAB_KOPF_ACL.LANG"
                Case 205 '"Datum (HAB)"   
                    GetColumn = "HAB_KOPF.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 206 '"Freigabedatum"
                    GetColumn = "HAB_KOPF_DEF.DATUM_FREIGABE"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 207 '"Sperrdatum"       
                    GetColumn = "HAB_KOPF_DEF.DATUM_GESPERRT"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 209 '"HabArt"
                    GetColumn = "T_HABART.LANG"
                Case 210 '"Auftrag"
                    GetColumn = "HAB_KOPF.NAME"
                Case 211 '"Datum Hab"  
                    GetColumn = "HAB_KOPF.DATUM_DU"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 212 '"Datum Hab (Ende Hauerarbeiten)"
                    GetColumn = "HAB_KOPF.DATUM_HAB"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 213 '"Fwj"
                    GetColumn = "T_FWJ.LANG"
                Case 214 '"Lieferant"
                    GetColumn = "HAB_KOPF_DEF_ADR.KURZBEZEICHNUNG"
                Case 215 '"ZugangsArt"
                    GetColumn = "T_ZUGANGSART.LANG"
                Case 216 '"LieferartVerkauf"
                    GetColumn = "T_LIEFERART_VK.LANG"
                Case 217 '"LieferartEinkauf"
                    GetColumn = "T_LIEFERART_EK.LANG"
                Case 218 '"Einschlagart"
                    GetColumn = "T_EINSCHLAGSART.LANG"
                Case 219 '"RückeArt"
                    GetColumn = "T_RUECKEART.LANG"
                Case 220 '"Abfuhr"
                    GetColumn = "T_ABFUHR.LANG"
                Case 221 '"Lagerort"
                    GetColumn = "HAB_KOPF_DEF.LAGERORT"
                Case 222 '"Projekt"
                    GetColumn = "T_PROJEKT.LANG"
                Case 223 '"Objekt"      
                    GetColumn = "T_OBJEKT.LANG"
                Case 224 '"Kaufvertrag"
                    'Nicht verfügbare spalte im bound field (ColField)
                Case 225
                Case 226 '"AnzBereitsmeld."
                    ' COUNT_ID is shown as a whole number but returns no aggregate, so it is not
                    ' summed the way STK and MENGE are.
                    GetColumn = "HAB_LOS_KOPF_CNT.COUNT_ID"
                    pstrFormatByRef = "0"
                Case 227 '"GUID (HAB)" '  
                    ' Converting the GUID to NVARCHAR(50) returns it as text. The usual text form
                    ' of a GUID has 36 characters, so it fits within 50.
                    GetColumn = "CONVERT(NVARCHAR(50),HAB_KOPF.GUID)"
                Case 228 '"BemerkungIntern"
                    GetColumn = "HAB_KOPF.BEMERKUNG_INTERN"
                Case 229 '"Erfasser (HAB)" 
                    GetColumn = "HAB_KOPF_USERS.KURZ"
                Case 230 '"Anderer (HAB)" 
                    GetColumn = "HAB_KOPF_USERS_AND.KURZ"
                Case 231 '" Änderg (HAB)"
                    GetColumn = "HAB_KOPF.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 232 '"Freigabe (HAB)"  
                    GetColumn = "USERS_FREIG.KURZ"
                Case 233 '"Sperrung (HAB)"  
                    GetColumn = "USERS_GESP.KURZ"
                Case 234 '"Bemerkung"      
                    GetColumn = "HAB_KOPF_DEF.BEMERKUNG"
                Case 235 '"FwjKurz"
                    GetColumn = "T_FWJ.KURZ"
                Case 236 '"ZugangsArtKurz"
                    GetColumn = "T_ZUGANGSART.KURZ"
                Case 237 '"EinschlagartKurz"
                    GetColumn = "T_EINSCHLAGSART.KURZ"
                Case 238 '"AbfuhrKurz" 
                    GetColumn = "T_ABFUHR.KURZ"
                Case 240 '"NUMMER (HAB)"
                    ' HAB.NUMMER, at 240, differs from HAB_KOPF in the ids above, since HAB and
                    ' HAB_KOPF are separate aliases. The users and dates at 245 to 248 likewise
                    ' read HAB rather than HAB_KOPF.
                    GetColumn = "HAB.NUMMER"
                    pstrFormatByRef = "0"
                Case 245 '"Erfasser Aufar." 
                    GetColumn = "USERS_HAB.KURZ"
                Case 246 '"Änderer Aufarb." 
                    GetColumn = "USERS_AND_HAB.KURZ"
                Case 247 '"Datum Hab"       
                    GetColumn = "HAB.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 248 '"  Änderg Auf."
                    GetColumn = "HAB.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 249 '"Losnummer"   
                    GetColumn = "HAB_LOS_KOPF.LOSNR"
                Case 250 '"ErfasserArtKurz"  
                    GetColumn = "T_ERFASSUNGSART.KURZ"
                Case 251 '"ErfasserArt"       
                    GetColumn = "T_ERFASSUNGSART.LANG"
                Case 252 '"Durchforstungsklasse Kurzform"
                    GetColumn = "T_KLST.KURZ"
                Case 253 '"Durchforstungsklasse Langform"
                    GetColumn = "T_KLST.LANG"
                Case 254 '"Farbe Kurzform"
                    GetColumn = "T_FARBE.KURZ"
                Case 255 '"Farbe Langform"
                    GetColumn = "T_FARBE.LANG"
                Case 256 '"Poltball"
                    GetColumn = "POLTER.NUMMER"
                Case 257 '"Holzart Kurzform"
                    GetColumn = "T_HOLZART.KURZ"
                Case 258 '"Holzart Langform"
                    GetColumn = "T_HOLZART.LANG"
                Case 259 '"Holzsorte Kurzform"
                    GetColumn = "T_HOLZSORTE.KURZ"
                Case 260 '"Waldnutzungsart Kurzform"
                    GetColumn = "T_GKL.KURZ"
                Case 261 '"Waldnutzungsart Langform"
                    GetColumn = "T_GKL.LANG"
                Case 262 '"Starkholzklasse Kurzform"
                    GetColumn = "T_STKL.KURZ"
                Case 263 '"Starkholzklasse Langform"
                    GetColumn = "T_STKL.LANG"
                Case 264 '"Länge"            
                    GetColumn = "HAB.LAENGE"
                    ' The number of decimals is read from the LAENGE_DEC application setting on
                    ' every call. StrDup repeats '0' that many times after the point, so a setting
                    ' of 2 yields 0.00 and a setting of 3 yields 0.000.
                    pstrFormatByRef = "0." & StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0")
                Case 265 '"Stärke"            
                    GetColumn = "HAB.DM"
                    pstrFormatByRef = "0"
                Case 266 '"Anzahl Stück"            
                    GetColumn = "HAB.STK"
                    ' STK and MENGE are totalled with SUM, and so is KUBATUR at 271. UFAKT at 270
                    ' has the same three-decimal format but no aggregate.
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0"
                Case 267 '"Menge"          
                    GetColumn = "HAB.MENGE"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.000"
                Case 268 '"Mengeneinheit Kurzform"
                    GetColumn = "HAB_T_ME.KURZ"
                Case 269 '"Mengeneinheit Langform"
                    GetColumn = "HAB_T_ME.LANG"
                Case 270 '"Volumen"          
                    GetColumn = "HAB.UFAKT"
                    pstrFormatByRef = "0.000"
                Case 271 ' HAB.KUBATUR
                    GetColumn = "HAB.KUBATUR"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.000"
                Case 272 '"Rindenkennzahl Kurzform"
                    GetColumn = "T_RINDENKENNZ.KURZ"
                Case 273 '"Rindenkennzahl Langform"
                    GetColumn = "T_RINDENKENNZ.LANG"
                Case 274 '"Rindenwert"          
                    GetColumn = "HAB.RINDE_WERT"
                    pstrFormatByRef = "0.00"
                Case 275 '"Rindenprozent"          
                    GetColumn = "HAB.RINDE_PROZENT"
                Case 276
                    ' Cases 276 and 277 read the KAUFNR alias with no format. NR_WERK and
                    ' NR_INTERN are returned as stored.
                    GetColumn = "KAUFNR.NR_WERK"
                Case 277
                    GetColumn = "KAUFNR.NR_INTERN"
                Case 278 '"Bemerkung"
                    GetColumn = "HAB.BEMERKUNG"
                Case 279 '"Objekt Kurzform"
                    GetColumn = "T_OBJEKT.KURZ"
                Case 280 '"Objekt Langform"
                    ' T_OBJEKT.BEMERKUNG is returned for the long form, while the short form at
                    ' 279 reads T_OBJEKT.KURZ. T_OBJEKT.LANG itself is at 223.
                    GetColumn = "T_OBJEKT.BEMERKUNG"
                Case 281 '"Quasator Kurzform"
                    GetColumn = "HAB_T_QUASATOR.WO_KURZ"
                Case 282 '"Quasator Langform"
                    GetColumn = "HAB_T_QUASATOR.WO_LANG"
                Case 283 '"Auftrag Nummer"
                    GetColumn = "HAB_AUFTRAG.NUMMER"
                Case 284 '"Auftrag Name"
                    GetColumn = "HAB_AUFTRAG.NAME"
                Case 285 '"Baustelle Nummer Kurzform"
                    GetColumn = "HAB_T_KLR_PROJEKT.NUMMER"
                Case 286 '"Baustelle Nummer Langform"
                    GetColumn = "HAB_T_KLR_PROJEKT.LANG"
                Case 287 '"Projekt Nummer Kurzform"
                    GetColumn = "T_PROJEKT.KURZ"
                Case 288 '"LieferartVerkauf Kurzform"
                    GetColumn = "T_LIEFERART_VK.KURZ"
                Case 289 '"LieferartEinkauf Kurzform"
                    GetColumn = "T_LIEFERART_EK.KURZ"
                Case 290 '"NA Kurzform"
                    GetColumn = "HAB_T_NA.KURZ"
                Case 291 '"NA Langform"
                    GetColumn = "HAB_T_NA.LANG"
                Case 292 '"Kalamität Kurzform"
                    GetColumn = "HAB_T_KALAMITAET.KURZ"
                Case 293 '"Kalamität Langform"
                    GetColumn = "HAB_T_KALAMITAET.LANG"
                Case 302 '"ABR"  '"Bereitsmelde Name"
                    ' From 302 on, the ids read BM_KOPF and its BM_ aliases. The free fields at
                    ' 330 to 343 then return to RECH_KOPF_FREE and T_RELTABLE4 and 5.
                    GetColumn = "BM_KOPF.NAME"
                Case 303 '"Original ErfasserACLkurz"
                    GetColumn = "BM_ACL.KURZ"
                Case 304 '"Original ErfasserACLlang"
                    GetColumn = "BM_ACL.LANG"
                Case 305 '"DatumAbfuhr"
                    GetColumn = "BM_KOPF.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 306 '"Erfasser"
                    GetColumn = "BM_USERS.KURZ"
                Case 307 '"DatumAenderung"
                    GetColumn = "BM_KOPF.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 308 '"UserAenderung"
                    GetColumn = "BM_USERS_AND.KURZ"
                Case 309 '"AbfuhrVon"
                    GetColumn = "BM_KOPF.DATUM_ABFUHR_VON"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 310 '"AbfuhrBis"
                    GetColumn = "BM_KOPF.DATUM_ABFUHR_BIS"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 311 '"Kunde"
                    ' When AllowAusgangRechData returned False, this yields the SQL literal NULL
                    ' instead of BM_ADR_KU.KURZBEZEICHNUNG. NULL is still a nonempty expression,
                    ' so the column stays in the result with no value. Case 315 does the same for
                    ' BM_VERTRAG_KOPF.NUMMER.
                    GetColumn = If(bln_AusgangRechData, "BM_ADR_KU.KURZBEZEICHNUNG", "NULL")
                Case 312 '"Transporteur"
                    GetColumn = "BM_ADR_TRANS.KURZBEZEICHNUNG"
                Case 313 '"SpeditionLiefer"
                    GetColumn = "BM_ADR_ANSPP_LIEFER.KURZBEZEICHNUNG"
                Case 314 '"Spedition"
                    GetColumn = "BM_ADR_ANSPP.KURZBEZEICHNUNG"
                Case 315 '"Liefervertrag_Nr"
                    GetColumn = If(bln_AusgangRechData, "BM_VERTRAG_KOPF.NUMMER", "NULL")
                Case 316 '"Lieferart_Kurzform"
                    GetColumn = "BM_T_LIEFERART.LANG"
                Case 317 '"Habart_Langform"
                    GetColumn = "BM_T_HABART.LANG"
                Case 318 '"Bemekung_intern"
                    GetColumn = "BM_KOPF.BEMERKUNG_INTERN"
                Case 319 '"Bemekung_extern"
                    GetColumn = "BM_KOPF.BEMERKUNG_EXTERN"
                Case 320 '"Kaufnummer"
                    GetColumn = "BM_KOPF.KAUFNUMMER"
                Case 321 '"Datum Mail an Kunde"
                    GetColumn = "BM_KOPF.DATUM_EMAIL_KUNDE"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case 322 '"Datum Mail an Spediteur"
                    GetColumn = "BM_KOPF.DATUM_EMAIL_SPEDITEUR"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case 323 '"DatumGesperrt"
                    GetColumn = "BM_KOPF.DATUM_GESPERRT"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 324 '"UserGesperrt"
                    GetColumn = "BM_USERS_GESPERRT.KURZ"
                Case 325 '"DatumFreigegeben"
                    GetColumn = "BM_KOPF.DATUM_FREIGABE"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 326 '"UserFreigegeben"
                    GetColumn = "BM_USERS_FREIGABE.KURZ"
                Case 330 'lCol_FreiDatum4.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 331 'lCol_FreiDatum5.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 332 'lCol_FreiText4.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREITEXT4"
                Case 333 'lCol_FreiText5.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREITEXT5"
                Case 334 'lCol_FreiNum4.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case 335 'lCol_FreiNum5.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREINUM5"
                    pstrFormatByRef = "0.00"
                Case 336 'lCol_FreiCheck4.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREICHECK4"
                Case 337 'lCol_FreiCheck5.ItemIndex
                    GetColumn = "RECH_KOPF_FREE.FREICHECK5"
                Case 338 'lCol_ReltableKurz4.ItemIndex
                    GetColumn = "T_RELTABLE4.KURZ"
                Case 339 'lCol_ReltableLang4.ItemIndex
                    GetColumn = "T_RELTABLE4.LANG"
                Case 340 'lCol_ReltableBeschreibung4.ItemIndex
                    GetColumn = "T_RELTABLE4.BESCHREIBUNG"
                Case 341 'lCol_ReltableKurz5.ItemIndex
                    GetColumn = "T_RELTABLE5.KURZ"
                Case 342 'lCol_ReltableLang5.ItemIndex
                    GetColumn = "T_RELTABLE5.LANG"
                Case 343 'lCol_ReltableBeschreibung5.ItemIndex
                    GetColumn = "T_RELTABLE5.BESCHREIBUNG"
                Case 350
                    ' Cases 350 to 355 read the AUFGABE alias and its two user aliases. The two
                    ' dates have no time part.
                    GetColumn = "AUFGABE.TITEL"
                Case 351
                    GetColumn = "AUFGABE.BESCHREIBUNG"
                Case 352
                    GetColumn = "AUFGABE.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 353
                    GetColumn = "AUFGABE.DATUM_FINISH"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 354
                    GetColumn = "AUFGABE_USER_ERSTELER.KURZ"
                Case 355
                    GetColumn = "AUFGABE_USER.KURZ"
                Case 400
                    ' Cases 400 to 408 read RECH_ABSCHLAG, T_ABSCHLAG_TYP, MWST, RMWST and
                    ' RECH_KOPF amounts. Only RECH_ABSCHLAG.PREIS at 401 is summed.
                    GetColumn = "RECH_ABSCHLAG.BEZEICHNUNG"
                Case 401
                    GetColumn = "RECH_ABSCHLAG.PREIS"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case 402
                    GetColumn = "T_ABSCHLAG_TYP.KURZ"
                Case 403
                    GetColumn = "MWST.PREIS"
                    pstrFormatByRef = "0.00"
                Case 404
                    GetColumn = "RMWST.KURZ"
                Case 405
                    GetColumn = "RECH_KOPF.BRUTTOPREIS"
                    pstrFormatByRef = "0.00"
                Case 406
                    ' Only for rows with no DATUM_STORNO, with IST_ABSCHLAGSZAHLUNG = 1 and with
                    ' DATUM_FREIGABE set, it adds the base class expression for id 114 to
                    ' WAZ.PREIS, treating either NULL as 0. All other rows get NULL. Example:
                    ' 250.00 and -50.00 give 200.00, and 250.00 with WAZ.PREIS NULL gives 250.00.
                    ' The lookup passes "RECH" rather than pTyp.
                    GetColumn = "CASE WHEN RECH_KOPF.DATUM_STORNO IS NULL AND RECH_KOPF.IST_ABSCHLAGSZAHLUNG = 1 AND RECH_KOPF.DATUM_FREIGABE IS NOT NULL THEN ISNULL(" & C_GenOld.GetColumn("RECH", 114, False, False) & ",0)+ISNULL(WAZ.PREIS,0) ELSE NULL END"
                    pstrFormatByRef = "0.00"
                Case 407
                    ' The two results here are fixed text literals inside the SQL and do not go
                    ' through colStringUni. Any value other than 1, including NULL, gives the
                    ' second text.
                    GetColumn = "CASE WHEN RECH_KOPF.IST_ABSCHLAGSZAHLUNG = 1 THEN 'Ja' ELSE 'Nein' END"
                Case 408
                    GetColumn = "AZ.NUMMER"
                Case 409 'lCol_FreiText1_WR.ItemIndex
                    ' Cases 409 to 419 expose the RECH_WAREN free fields. The FREIBIT columns at
                    ' 416 to 419 come back as stored bits, while the WARENKATALOG FREIBIT columns
                    ' at 169 to 172 are turned into text.
                    GetColumn = "RECH_WAREN.FREITEXT1"
                Case 410 'lCol_FreiText2_WR.ItemIndex
                    GetColumn = "RECH_WAREN.FREITEXT2"
                Case 411 'lCol_FreiText3_WR.ItemIndex
                    GetColumn = "RECH_WAREN.FREITEXT3"
                Case 412 'lCol_FreiText4_WR.ItemIndex
                    GetColumn = "RECH_WAREN.FREITEXT4"
                Case 413 'lCol_FreiText5_WR.ItemIndex
                    GetColumn = "RECH_WAREN.FREITEXT5"
                Case 414 'lCol_FreiNum1_WR.ItemIndex
                    GetColumn = "RECH_WAREN.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case 415 'lCol_FreiNum2_WR.ItemIndex
                    GetColumn = "RECH_WAREN.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case 416 'lCol_FreiBit1_WR.ItemIndex
                    GetColumn = "RECH_WAREN.FREIBIT1"
                Case 417 'lCol_FreiBit2_WR.ItemIndex
                    GetColumn = "RECH_WAREN.FREIBIT2"
                Case 418 'lCol_FreiBit3_WR.ItemIndex
                    GetColumn = "RECH_WAREN.FREIBIT3"
                Case 419 'lCol_FreiBit4_WR.ItemIndex
                    GetColumn = "RECH_WAREN.FREIBIT4"
                Case 420 'lCol_ReltableKurz1_HK.ItemIndex
                    ' The _HK aliases at 420 to 429 are separate joins of the RELTABLE lookups and
                    ' are distinct from T_RELTABLE1 to 5 above. Only KURZ and LANG are offered for
                    ' them, with no BESCHREIBUNG.
                    GetColumn = "T_RELTABLE1_HK.KURZ"
                Case 421 'lCol_ReltableLang1_HK.ItemIndex
                    GetColumn = "T_RELTABLE1_HK.LANG"
                Case 422 'lCol_ReltableKurz2_HK.ItemIndex
                    GetColumn = "T_RELTABLE2_HK.KURZ"
                Case 423 'lCol_ReltableLang2_HK.ItemIndex
                    GetColumn = "T_RELTABLE2_HK.LANG"
                Case 424 'lCol_ReltableKurz3_HK.ItemIndex
                    GetColumn = "T_RELTABLE3_HK.KURZ"
                Case 425 'lCol_ReltableLang3_HK.ItemIndex
                    GetColumn = "T_RELTABLE3_HK.LANG"
                Case 426 'lCol_ReltableKurz4_HK.ItemIndex
                    GetColumn = "T_RELTABLE4_HK.KURZ"
                Case 427 'lCol_ReltableLang4_HK.ItemIndex
                    GetColumn = "T_RELTABLE4_HK.LANG"
                Case 428 'lCol_ReltableKurz5_HK.ItemIndex
                    GetColumn = "T_RELTABLE5_HK.KURZ"
                Case 429 'lCol_ReltableLang5_HK.ItemIndex
                    GetColumn = "T_RELTABLE5_HK.LANG"
                Case 430 'lCol_FreiDatum1_HAB.ItemIndex
                    ' Cases 430 to 444 give the HAB_KOPF_DEF free fields. The _HAB reltable
                    ' aliases follow at 445 to 454, and the HAB_ZUSATZ free fields at 455 to 469.
                    GetColumn = "HAB_KOPF_DEF.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 431 'lCol_FreiDatum2_HAB.ItemIndex
                    GetColumn = "HAB_KOPF_DEF.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 432 'lCol_FreiDatum3_HAB.ItemIndex
                    GetColumn = "HAB_KOPF_DEF.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 433 'lCol_FreiDatum4_HAB.ItemIndex
                    GetColumn = "HAB_KOPF_DEF.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 434 'lCol_FreiDatum5_HAB.ItemIndex
                    GetColumn = "HAB_KOPF_DEF.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 435 'lCol_FreiText1_HAB.ItemIndex
                    GetColumn = "HAB_KOPF_DEF.FREITEXT1"
                Case 436 'lCol_FreiText2_HAB.ItemIndex
                    GetColumn = "HAB_KOPF_DEF.FREITEXT2"
                Case 437 'lCol_FreiText3_HAB.ItemIndex
                    GetColumn = "HAB_KOPF_DEF.FREITEXT3"
                Case 438 'lCol_FreiText4_HAB.ItemIndex
                    GetColumn = "HAB_KOPF_DEF.FREITEXT4"
                Case 439 'lCol_FreiText5_HAB.ItemIndex
                    GetColumn = "HAB_KOPF_DEF.FREITEXT5"
                Case 440 'lCol_FreiNum1_HAB.ItemIndex
                    GetColumn = "HAB_KOPF_DEF.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case 441 'lCol_FreiNum2_HAB.ItemIndex
                    GetColumn = "HAB_KOPF_DEF.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case 442 'lCol_FreiNum3_HAB.ItemIndex
                    GetColumn = "HAB_KOPF_DEF.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case 443 'lCol_FreiNum4_HAB.ItemIndex
                    GetColumn = "HAB_KOPF_DEF.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case 444 'lcol_FreiNum5_hab.ItemIndex
                    GetColumn = "HAB_KOPF_DEF.FREINUM5"
                    pstrFormatByRef = "0.00"
                Case 445 'lCol_ReltableKurz1_HAB.ItemIndex
                    GetColumn = "T_RELTABLE1_HAB.KURZ"
                Case 446 'lCol_ReltableLang1_HAB.ItemIndex
                    GetColumn = "T_RELTABLE1_HAB.LANG"
                Case 447 'lCol_ReltableKurz2_HAB.ItemIndex
                    GetColumn = "T_RELTABLE2_HAB.KURZ"
                Case 448 'lCol_ReltableLang2_HAB.ItemIndex
                    GetColumn = "T_RELTABLE2_HAB.LANG"
                Case 449 'lCol_ReltableKurz3_HAB.ItemIndex
                    GetColumn = "T_RELTABLE3_HAB.KURZ"
                Case 450 'lCol_ReltableLang3_HAB.ItemIndex
                    GetColumn = "T_RELTABLE3_HAB.LANG"
                Case 451 'lCol_ReltableKurz4_HAB.ItemIndex
                    GetColumn = "T_RELTABLE4_HAB.KURZ"
                Case 452 'lCol_ReltableLang4_HAB.ItemIndex
                    GetColumn = "T_RELTABLE4_HAB.LANG"
                Case 453 'lCol_ReltableKurz5_HAB.ItemIndex
                    GetColumn = "T_RELTABLE5_HAB.KURZ"
                Case 454 'lCol_ReltableLang5_HAB.ItemIndex
                    GetColumn = "T_RELTABLE5_HAB.LANG"
                Case 455 'lCol_FreiDatum1_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 456 'lCol_FreiDatum2_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 457 'lCol_FreiDatum3_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 458 'lCol_FreiDatum4_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 459 'lCol_FreiDatum5_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 460 'lCol_FreiText1_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREITEXT1"
                Case 461 'lCol_FreiText2_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREITEXT2"
                Case 462 'lCol_FreiText3_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREITEXT3"
                Case 463 'lCol_FreiText4_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREITEXT4"
                Case 464 'lCol_FreiText5_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREITEXT5"
                Case 465 'lCol_FreiNum1_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case 466 'lCol_FreiNum2_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case 467 'lCol_FreiNum3_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case 468 'lCol_FreiNum4_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case 469 'lCol_FreiNum5_HABZUS.ItemIndex
                    GetColumn = "HAB_ZUSATZ.FREINUM5"
                    pstrFormatByRef = "0.00"
                Case 470 'lCol_GEWICHT_BRUTTO_WR.ItemIndex
                    ' RECH_WAREN weights are summed, whereas the catalogue weights at 175 to 177
                    ' have the same four-decimal format but no aggregate.
                    GetColumn = "RECH_WAREN.GEWICHT_BRUTTO"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.0000"
                Case 471 'lCol_GEWICHT_TARA_WR.ItemIndex 
                    GetColumn = "RECH_WAREN.GEWICHT_TARA"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.0000"
                Case 472 'lCol_GEWICHT_NETTO_WR.ItemIndex
                    GetColumn = "RECH_WAREN.GEWICHT_NETTO"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.0000"
                Case 473 'lCol_T_KLR_KOSTENART_NUMMER_WR.ItemIndex
                    ' WAREN_T_KLR_KOSTENART and WAREN_ADR_KUNDE at 473 to 476 are row-level joins
                    ' of RECH_WAREN. They are distinct from the WARENKATALOG_ aliases at 181 and
                    ' 182.
                    GetColumn = "WAREN_T_KLR_KOSTENART.NUMMER"
                Case 474 'lCol_T_KLR_KOSTENART_LANG_WR.ItemIndex
                    GetColumn = "WAREN_T_KLR_KOSTENART.LANG"
                Case 475 'lCol_ADR_NUMMER_WR.ItemIndex
                    GetColumn = "WAREN_ADR_KUNDE.NUMMER"
                Case 476 'lCol_ADR_KURBEZ_WR.ItemIndex
                    GetColumn = "WAREN_ADR_KUNDE.KURZBEZEICHNUNG"
                Case 477 'lCol_SKONTO1
                    GetColumn = "RECH_KOPF.SKONTO1"
                    ' Percentages use one decimal with grouping, e.g. 2 shows as 2.0. The amounts
                    ' at 478 and 480 use two decimals.
                    pstrFormatByRef = "#,##0.0"
                Case 478 'lCol_SKONTO1_PREIS
                    GetColumn = "RECH_KOPF.SKONTO1_PREIS"
                    pstrFormatByRef = "#,##0.00"
                Case 479 'lCol_SKONTO2
                    GetColumn = "RECH_KOPF.SKONTO2"
                    pstrFormatByRef = "#,##0.0"
                Case 480 'lCol_SKONTO2_PREIS
                    GetColumn = "RECH_KOPF.SKONTO2_PREIS"
                    pstrFormatByRef = "#,##0.00"
                Case 481 'lCol_FreiDatum1_POL.ItemIndex
                    ' Cases 481 to 501 cover the POLTER_FREE free fields and the _POL reltable
                    ' aliases. They have three of each kind, where the other blocks have five.
                    GetColumn = "POLTER_FREE.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 482 'lCol_FreiDatum2_POL.ItemIndex
                    GetColumn = "POLTER_FREE.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 483 'lCol_FreiDatum3_POL.ItemIndex
                    GetColumn = "POLTER_FREE.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 484 'lCol_FreiText1_POL.ItemIndex
                    GetColumn = "POLTER_FREE.FREITEXT1"
                Case 485 'lCol_FreiText2_POL.ItemIndex
                    GetColumn = "POLTER_FREE.FREITEXT2"
                Case 486 'lCol_FreiText3_POL.ItemIndex
                    GetColumn = "POLTER_FREE.FREITEXT3"
                Case 487 'lCol_FreiNum1_POL.ItemIndex
                    GetColumn = "POLTER_FREE.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case 488 'lCol_FreiNum2_POL.ItemIndex
                    GetColumn = "POLTER_FREE.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case 489 'lCol_FreiNum3_POL.ItemIndex
                    GetColumn = "POLTER_FREE.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case 490 'lCol_FreiCheck1_POL.ItemIndex
                    GetColumn = "POLTER_FREE.FREICHECK1"
                Case 491 'lCol_FreiCheck2_POL.ItemIndex
                    GetColumn = "POLTER_FREE.FREICHECK2"
                Case 492 'lCol_FreiCheck3_POL.ItemIndex
                    GetColumn = "POLTER_FREE.FREICHECK3"
                Case 493 'lCol_ReltableKurz1_POL.ItemIndex
                    GetColumn = "T_RELTABLE1_POL.KURZ"
                Case 494 'lCol_ReltableLang1_POL.ItemIndex
                    GetColumn = "T_RELTABLE1_POL.LANG"
                Case 495 'lCol_ReltableBeschreibung1_POL.ItemIndex
                    GetColumn = "T_RELTABLE1_POL.BESCHREIBUNG"
                Case 496 'lCol_ReltableKurz2_POL.ItemIndex
                    GetColumn = "T_RELTABLE2_POL.KURZ"
                Case 497 'lCol_ReltableLang2_POL.ItemIndex
                    GetColumn = "T_RELTABLE2_POL.LANG"
                Case 498 'lCol_ReltableBeschreibung2_POL.ItemIndex
                    GetColumn = "T_RELTABLE2_POL.BESCHREIBUNG"
                Case 499 'lCol_ReltableKurz3_POL.ItemIndex
                    GetColumn = "T_RELTABLE3_POL.KURZ"
                Case 500 'lCol_ReltableLang3_POL.ItemIndex
                    GetColumn = "T_RELTABLE3_POL.LANG"
                Case 501 'lCol_ReltableBeschreibung3_POL.ItemIndex
                    GetColumn = "T_RELTABLE3_POL.BESCHREIBUNG"
                ' Id 511 assigns nothing and returns empty strings.
                Case 511
                Case 512 'lCol_Lieferscheinnummer.ItemIndex
                    ' From 512 on, the ids read LIEFERSCHEIN, LIEFERSCHEIN_DETAIL and
                    ' LIEFERSCHEIN_WAREN with their _LK, _LD and _RM_LK aliases. Gaps such as 515,
                    ' 525, 528, 535, 549 and 557 have no case and fall to Case Else.
                    GetColumn = "LIEFERSCHEIN.NUMMER"
                Case 513 'lCol_Ext_Nummer.ItemIndex
                    GetColumn = "LIEFERSCHEIN.NUMMER_EXTERN"
                Case 514 'lCol_Ext_Lieferdatum.ItemIndex
                    GetColumn = "LIEFERSCHEIN.DATUM_LIEFERSCHEIN"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 516 'lCol_Lieferant_LK.ItemIndex
                    GetColumn = "ADR_LIEFERANT_LK.KURZBEZEICHNUNG"
                Case 517 'lCol_Lieferant_LK_Nummer.ItemIndex
                    GetColumn = "ADR_LIEFERANT_LK.NUMMER"

                Case 518 'lCol_Einkaufer_LK.ItemIndex
                    GetColumn = "ADR_EINKAUFER_LK.KURZBEZEICHNUNG"

                Case 519 'lCol_Transporter_LK.ItemIndex
                    GetColumn = "ADR_TRANSPORTER_LK.KURZBEZEICHNUNG"
                Case 520 'lCol_Transporter_LK_Nummer.ItemIndex
                    GetColumn = "ADR_TRANSPORTER_LK.NUMMER"

                Case 521 'lCol_Lieferung_LK.ItemIndex
                    GetColumn = "ADR_LIEFERUNG_LK.KURZBEZEICHNUNG"
                Case 522 'lCol_Lieferung_LK_Nummer.ItemIndex
                    GetColumn = "ADR_LIEFERUNG_LK.NUMMER"

                Case 523 'lCol_Menge_LK.ItemIndex
                    GetColumn = "LIEFERSCHEIN.MENGE"
                    ' LIEFERSCHEIN.MENGE has no aggregate, while the detail and item quantities at
                    ' 531 and 593 are summed.
                    pstrFormatByRef = "0.00"
                Case 524 'lCol_Me_LK.ItemIndex
                    GetColumn = "T_ME_LK.KURZ"

                Case 526 'lCol_Holzsorte_KD.ItemIndex
                    GetColumn = "T_HOLZSORTE_LD.KURZ"

                Case 527 'lCol_Holzart_KD.ItemIndex
                    GetColumn = "T_HOLZART_LD.KURZ"

                Case 529
                    GetColumn = "VERTRAG_KOPF_LK.NUMMER"
                Case 530
                    GetColumn = "T_ME_LD.KURZ"
                Case 531 'lCol_LD.Menge.ItemIndex
                    ' Detail quantities are summed with two decimals. Detail piece counts at 541
                    ' are summed as whole numbers.
                    GetColumn = "LIEFERSCHEIN_DETAIL.MENGE"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case 532 'lCol_TransportMittelLD.ItemIndex
                    GetColumn = "T_TRANSPORTMITTEL_LD.KURZ"
                Case 533 'lCol_TransportMittelLangLD.ItemIndex
                    GetColumn = "T_TRANSPORTMITTEL_LD.LANG"
                Case 534 'lCol_LieferscheinDatumSenden.Visible 
                    GetColumn = "LIEFERSCHEIN.DATUM_SENDEN"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case 536 'lCol_Ordnung
                    GetColumn = "LIEFERSCHEIN_DETAIL.ORDNUNG"
                Case 537 'lCol_LD.Projekt_Nummer
                    GetColumn = "LIEFERSCHEIN_DETAIL.PROJEKT_NUMMER"
                Case 538 'lCol_LD.TransportMittel_Nummer
                    GetColumn = "LIEFERSCHEIN_DETAIL.TRANSPORTMITTEL_NR"
                Case 539 'lCol_LD.Auftrag_Nummer
                    GetColumn = "AUFTRAG_KOPF_LD.NUMMER"
                Case 540 'lCol_LD.Auftrag_Name
                    GetColumn = "AUFTRAG_KOPF_LD.NAME"
                Case 541 'lCol_LD.Stuck
                    GetColumn = "LIEFERSCHEIN_DETAIL.STUCK"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0"
                Case 542 'lCol_LD.Lager
                    GetColumn = "LIEFERSCHEIN_DETAIL.LAGER"
                Case 543 'lCol_LD.Lager_Nummer
                    GetColumn = "LIEFERSCHEIN_DETAIL.LAGER_NR"
                Case 544 'lCol_LD.Bemerkung
                    GetColumn = "LIEFERSCHEIN_DETAIL.BEMERKUNG"
                Case 545 'lCol_LD.Datum
                    GetColumn = "LIEFERSCHEIN_DETAIL.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case 546 'lCol_LD.Datum_Anderung
                    GetColumn = "LIEFERSCHEIN_DETAIL.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case 547 'lCol_LD.User
                    GetColumn = "USERS_LD.KURZ"
                Case 548 'lCol_LD.User_And
                    GetColumn = "USERS_AND_LD.KURZ"
                Case 550 'lCol_CoordinateY.ItemIndex
                    ' Coordinates come from the database scalar functions dbo.GetCoordinate_*
                    ' applied to GEO_POSITION_LK.GEO, once per row. The functions must exist in
                    ' the dbo schema or the whole query fails. The _DMS variants at 552 and 553
                    ' set no format and are returned as the functions produce them.
                    GetColumn = "dbo.GetCoordinate_Y(GEO_POSITION_LK.GEO)"
                    pstrFormatByRef = "0f"
                Case 551 'lCol_CoordinateX.ItemIndex.ItemIndex
                    GetColumn = "dbo.GetCoordinate_X(GEO_POSITION_LK.GEO)"
                    pstrFormatByRef = "0f"
                Case 552 'lCol_CoordinateY_DMS.ItemIndex
                    GetColumn = "dbo.GetCoordinate_Y_DMS(GEO_POSITION_LK.GEO)"
                Case 553 'lCol_CoordinateX_DMS.ItemIndex
                    GetColumn = "dbo.GetCoordinate_X_DMS(GEO_POSITION_LK.GEO)"
                Case 554 'lCol_ID.ItemIndex
                    GetColumn = "BEREITSMELDUNG.NUMMER"

                Case 555 'lCol_TransportAuftragNummer.ItemIndex 
                    GetColumn = "TRANSPORTAUFTRAG.NUMMER"
                Case 556 'lCol_LieferscheinNummerAN.ItemIndex.ItemIndex
                    GetColumn = "LIEFERSCHEIN.NUMMER_AN"
                Case 559 'lCol_LieferscheinNummerDCN.ItemIndex
                    GetColumn = "LIEFERSCHEIN.NUMMER_DCN"
                Case 560 'lCol_Kunde_ADR_NUMMER_LK.ItemIndex
                    GetColumn = "ADR_KUNDE_LK.NUMMER"
                Case 561 'lCol_Kunde_ADR_KURZBEZEICHNUNG_LK.ItemIndex
                    GetColumn = "ADR_KUNDE_LK.KURZBEZEICHNUNG"
                Case 562 'lCol_Kunde_ADR_LAGERPLATZ_LK.ItemIndex
                    GetColumn = "ADR_LAGERPLATZ.LAGERNAME"
                Case 563 'lCol_Revier.ItemIndex.ItemIndex
                    GetColumn = "LIEFERSCHEIN.REVIER"
                Case 564 'lCol_Herkunft.ItemIndex.ItemIndex
                    GetColumn = "LIEFERSCHEIN.HERKUNFT"
                Case 565 'lCol_Belade.ItemIndex.ItemIndex
                    GetColumn = "LIEFERSCHEIN.BELADEPUNKTE"
                Case 566 'lCol_Ist_Snow.ItemIndex.ItemIndex
                    ' Uses the same two-key colStringUni text pattern as case 65. The extra
                    ' trailing space after the parenthesis has no effect in SQL.
                    GetColumn = "(CASE WHEN LIEFERSCHEIN.IST_SNOWCHAINS = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END) " 'True/False -> Ja,Nein
                Case 567 'lCol_Ist_Vorfracht.ItemIndex
                    GetColumn = "(CASE WHEN LIEFERSCHEIN.IST_VORFRACHT = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)" 'True/False -> Ja,Nein
                Case 568 'lCol_Restmenge.ItemIndex
                    GetColumn = "LIEFERSCHEIN.RESTMENGE"
                    pstrFormatByRef = "0.00"
                Case 569 'lCol_Me_Restmenge_LK.ItemIndex
                    GetColumn = "T_ME_RM_LK.KURZ"
                Case 570 'lCol_Bemerkung.ItemIndex.ItemIndex
                    GetColumn = "LIEFERSCHEIN.BEMERKUNG"
                Case 571 'T_LIEFERSCHEIN_STATUS_GER
                    GetColumn = "LIEFERSCHEIN_STATUS.STATUS_GER"
                Case 572 'T_LIEFERSCHEIN_STATUS_DATUM.ItemIndex.ItemIndex
                    ' STATUS_DATUM sets no format pattern, unlike the other date columns here.
                    GetColumn = "LIEFERSCHEIN_STATUS.STATUS_DATUM"
                Case 573 'lCol_User_Storno.ItemIndex.ItemIndex
                    GetColumn = "USERS_STORNO_LK.KURZ"
                Case 574 'lCol_Datum_Storno.ItemIndex.ItemIndex
                    GetColumn = "LIEFERSCHEIN.DATUM_STORNO"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 575 'lCol_Ersteller_ADR_KURZBEZEICHNUNG.LK_.ItemIndex
                    GetColumn = "ADR_ERSTELLER_LK.KURZBEZEICHNUNG"
                Case 576 'lCol_Ersteller_ADR_NUMMER.LK_.ItemIndex
                    GetColumn = "ADR_ERSTELLER_LK.NUMMER"
                Case 577 'lCol_Fahrer_ADR_KURZBEZEICHNUNG.LK_.ItemIndex
                    GetColumn = "ADR_FAHRER_LK.KURZBEZEICHNUNG"
                Case 578 'lCol_Fahrer_ADR_NUMMER.LK_.ItemIndex
                    GetColumn = "ADR_FAHRER_LK.NUMMER"
                Case 579 'lCol_Frachtzahler_ADR_KURZBEZEICHNUNG.LK_.ItemIndex
                    GetColumn = "ADR_FRACHTZAHLER_LK.KURZBEZEICHNUNG"
                Case 580 'lCol_Frachtzahler_ADR_NUMMER.LK_.ItemIndex
                    GetColumn = "ADR_FRACHTZAHLER_LK.NUMMER"
                Case 581 'lCol_Datum.ItemIndex.ItemIndex
                    GetColumn = "LIEFERSCHEIN.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case 582 'lCol_Datum_User_And.ItemIndex.ItemIndex
                    GetColumn = "LIEFERSCHEIN.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case 583 'lCol_User.ItemIndex.ItemIndex
                    GetColumn = "USERS_LK.KURZ"
                Case 584 'lCol_User_And.ItemIndex.ItemIndex
                    GetColumn = "USERS_AND_LK.KURZ"
                Case 585 'lCol_Abholadresse_ADR_NUMMER.ItemIndex.ItemIndex
                    GetColumn = "ADR_ABHOLADRESSE_LK.NUMMER"
                Case 586 'lCol_Abholadresse_ADR_KURZBEZEICHNUNG.ItemIndex.ItemIndex
                    GetColumn = "ADR_ABHOLADRESSE_LK.KURZBEZEICHNUNG"

                Case 590 'lCol_LS_WR_Ordnung.ItemIndex.ItemIndex
                    GetColumn = "LIEFERSCHEIN_WAREN.ORDNUNG"
                Case 591 'lCol_LS_WR_Nummer.ItemIndex.ItemIndex
                    GetColumn = "LIEFERSCHEIN_WAREN.NUMMER"
                Case 592 'lCol_LS_WR_Bezeichnung.ItemIndex.ItemIndex
                    GetColumn = "LIEFERSCHEIN_WAREN.BEZEICHNUNG"
                Case 593 'lCol_LS_WR_Menge.ItemIndex.ItemIndex
                    GetColumn = "LIEFERSCHEIN_WAREN.MENGE"
                    pstrFormatByRef = "0.00"
                    pstrAgregateByRef = "SUM"
                Case 594 'lCol_LS_WR_Menge_T_ME_Kurz.ItemIndex.ItemIndex
                    GetColumn = "LIEFERSCHEIN_WAREN_T_ME.KURZ"

                ' Id 610 assigns nothing and returns empty strings.
                Case 610

                Case 611 '; = "LIEFERSCHEIN.Kunde_KB"
                    ' Display name. Uses Addressname when it is not NULL; otherwise FirstName and
                    ' Surname joined by one space, with NULL parts read as ''. The result is never
                    ' NULL. With all three NULL it is a single space, and with only a first name X
                    ' it is 'X ' with a trailing space. Cases 612 to 622 apply the same pattern to
                    ' the other JALVEVIA_ aliases.
                    GetColumn = "ISNULL(JALVEVIA_KUNDE.Addressname, ISNULL(JALVEVIA_KUNDE.FirstName,'') + ' ' + ISNULL(JALVEVIA_KUNDE.Surname,''))  "
                Case 612 '; = "LIEFERSCHEIN.Einkaufer_KB"
                    GetColumn = "ISNULL(JALVEVIA_EINKAUFER.Addressname, ISNULL(JALVEVIA_EINKAUFER.FirstName,'') + ' ' + ISNULL(JALVEVIA_EINKAUFER.Surname,''))  "
                Case 613 '; = "LIEFERSCHEIN.Lieferant_KB"
                    ' Same fallback as case 611: Addressname, else FirstName and Surname joined by
                    ' a space. These cases differ only in the JALVEVIA_ alias and in trailing
                    ' spaces inside the string, which do not change the result.
                    GetColumn = "ISNULL(JALVEVIA_LIEFERANT.Addressname, ISNULL(JALVEVIA_LIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERANT.Surname,''))"
                Case 614 '; = "LIEFERSCHEIN.Sublieferant_KB"
                    GetColumn = "ISNULL(JALVEVIA_SUBLIEFERANT.Addressname, ISNULL(JALVEVIA_SUBLIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_SUBLIEFERANT.Surname,''))"
                Case 615 '; = "LIEFERSCHEIN.Ersteller_KB"
                    GetColumn = "ISNULL(JALVEVIA_ERSTELLER.Addressname, ISNULL(JALVEVIA_ERSTELLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ERSTELLER.Surname,''))"
                Case 616 '; = "LIEFERSCHEIN.Transporter_KB"
                    GetColumn = "ISNULL(JALVEVIA_TRANSPORTER.Addressname, ISNULL(JALVEVIA_TRANSPORTER.FirstName,'') + ' ' + ISNULL(JALVEVIA_TRANSPORTER.Surname,''))"
                Case 617 '; = "LIEFERSCHEIN.Fahrer_KB"
                    GetColumn = "ISNULL(JALVEVIA_FAHRER.Addressname, ISNULL(JALVEVIA_FAHRER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FAHRER.Surname,''))"
                Case 618 '; = "LIEFERSCHEIN.Abholung_Ziel_KB"
                    GetColumn = "ISNULL(JALVEVIA_ABHOLUNG.Addressname, ISNULL(JALVEVIA_ABHOLUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_ABHOLUNG.Surname,''))"
                Case 619 '; = "LIEFERSCHEIN.Logistikkoordinator_KB"
                    GetColumn = "ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Addressname, ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.FirstName,'') + ' ' + ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Surname,''))"
                Case 620 '; = "LIEFERSCHEIN.Ansprechpartner_KB"
                    GetColumn = "ISNULL(JALVEVIA_ANSPRECHPARTNER.Addressname, ISNULL(JALVEVIA_ANSPRECHPARTNER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ANSPRECHPARTNER.Surname,''))"

                Case 621 '; = "LIEFERSCHEIN.Frachtzahler_KB"
                    GetColumn = "ISNULL(JALVEVIA_FRACHTZAHLER.Addressname, ISNULL(JALVEVIA_FRACHTZAHLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FRACHTZAHLER.Surname,''))"
                Case 622 '; = "LIEFERSCHEIN.Lieferung_KB"
                    GetColumn = "ISNULL(JALVEVIA_LIEFERUNG.Addressname, ISNULL(JALVEVIA_LIEFERUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERUNG.Surname,''))"

                Case 631 'lCol_FreiDatum1_LFS.ItemIndex
                    ' Cases 631 to 650 give the LIEFERSCHEIN_FREE free fields, five of each kind.
                    ' The FREIBIT values are returned as stored bits, as with RECH_WAREN.
                    GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 632 'lCol_FreiDatum2_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 633 'lCol_FreiDatum3_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 634 'lCol_FreiDatum4_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 635 'lCol_FreiDatum5_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 636 'lCol_FreiText1_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREITEXT1"
                Case 637 'lCol_FreiText2_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREITEXT2"
                Case 638 'lCol_FreiText3_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREITEXT3"
                Case 639 'lCol_FreiText4_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREITEXT4"
                Case 640 'lCol_FreiText5_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREITEXT5"
                Case 641 'lCol_FreiNum1_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case 642 'lCol_FreiNum2_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case 643 'lCol_FreiNum3_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case 644 'lCol_FreiNum4_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case 645 'lCol_FreiNum5_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREINUM5"
                    pstrFormatByRef = "0.00"
                Case 646 'lCol_FreiBit1_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREIBIT1"
                Case 647 'lCol_FreiBit2_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREIBIT2"
                Case 648 'lCol_FreiBit3_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREIBIT3"
                Case 649 'lCol_FreiBit4_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREIBIT4"
                Case 650 'lCol_FreiBit5_LFS.ItemIndex
                    GetColumn = "LIEFERSCHEIN_FREE.FREIBIT5"
                Case 651 'lCol_ReltableKurz1_LFS.ItemIndex
                    ' The LFS_T_RELTABLE aliases put their prefix first, unlike the suffix style
                    ' of _POL, _LOS and _HAB. Use the exact alias shown.
                    GetColumn = "LFS_T_RELTABLE1.KURZ"
                Case 652 'lCol_ReltableLang1_LFS.ItemIndex
                    GetColumn = "LFS_T_RELTABLE1.LANG"
                Case 653 'lCol_ReltableBeschreibung1_LFS.ItemIndex
                    GetColumn = "LFS_T_RELTABLE1.BESCHREIBUNG"
                Case 654 'lCol_ReltableKurz2_LFS.ItemIndex
                    GetColumn = "LFS_T_RELTABLE2.KURZ"
                Case 655 'lCol_ReltableLang2_LFS.ItemIndex
                    GetColumn = "LFS_T_RELTABLE2.LANG"
                Case 656 'lCol_ReltableBeschreibung2_LFS.ItemIndex
                    GetColumn = "LFS_T_RELTABLE2.BESCHREIBUNG"
                Case 657 'lCol_ReltableKurz3_LFS.ItemIndex
                    GetColumn = "LFS_T_RELTABLE3.KURZ"
                Case 658 'lCol_ReltableLang3_LFS.ItemIndex
                    GetColumn = "LFS_T_RELTABLE3.LANG"
                Case 659 'lCol_ReltableBeschreibung3_LFS.ItemIndex
                    GetColumn = "LFS_T_RELTABLE3.BESCHREIBUNG"
                Case 660 'lCol_ReltableKurz4_LFS.ItemIndex
                    GetColumn = "LFS_T_RELTABLE4.KURZ"
                Case 661 'lCol_ReltableLang4_LFS.ItemIndex
                    GetColumn = "LFS_T_RELTABLE4.LANG"
                Case 662 'lCol_ReltableBeschreibung4_LFS.ItemIndex
                    GetColumn = "LFS_T_RELTABLE4.BESCHREIBUNG"
                Case 663 'lCol_ReltableKurz5_LFS.ItemIndex
                    GetColumn = "LFS_T_RELTABLE5.KURZ"
                Case 664 'lCol_ReltableLang5_LFS.ItemIndex
                    GetColumn = "LFS_T_RELTABLE5.LANG"
                Case 665 'lCol_ReltableBeschreibung5_LFS.ItemIndex
                    GetColumn = "LFS_T_RELTABLE5.BESCHREIBUNG"

                Case 701 'lCol_ADR_KURZBEZ_Los.ItemIndex
                    ' From 701 on, the ids read HAB_LOS_KOPF and its _LOS aliases. These mirror
                    ' the HAB_KOPF lookups at 213 to 223 but with separate joins.
                    GetColumn = "ADR_LOS.KURZBEZEICHNUNG"
                Case 702 'lCol_ERFASSER_KURZ_Los.ItemIndex
                    GetColumn = "USERS_LOS.KURZ"
                Case 703 'lCol_ANDERER_KURZ_Los.ItemIndex
                    GetColumn = "USERS_AND_LOS.KURZ"
                Case 704 'lCol_Datum_Los.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 705 'lCol_DatumAnderung_Los.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 706 'lCol_T_ZUGANGSART_KURZ_Los.ItemIndex
                    GetColumn = "T_ZUGANGSART_LOS.KURZ"
                Case 707 'lCol_T_ZUGANGSART_LANG_Los.ItemIndex
                    GetColumn = "T_ZUGANGSART_LOS.LANG"
                Case 708 'lCol_T_LIEFERART_VK_KURZ_Los.ItemIndex
                    GetColumn = "T_LIEFERART_VK_LOS.KURZ"
                Case 709 'lCol_T_LIEFERART_VK_LANG_Los.ItemIndex
                    GetColumn = "T_LIEFERART_VK_LOS.LANG"
                Case 710 'lCol_T_LIEFERART_EK_KURZ_Los.ItemIndex
                    GetColumn = "T_LIEFERART_EK_LOS.KURZ"
                Case 711 'lCol_T_LIEFERART_EK_LANG_Los.ItemIndex
                    GetColumn = "T_LIEFERART_EK_LOS.LANG"
                Case 712 'lCol_T_EINSCHLAGSART_KURZ_Los.ItemIndex
                    GetColumn = "T_EINSCHLAGSART_LOS.KURZ"
                Case 713 'lCol_T_EINSCHLAGSART_LANG_Los.ItemIndex
                    GetColumn = "T_EINSCHLAGSART_LOS.LANG"
                Case 714 'lCol_T_RUECKEART_KURZ_Los.ItemIndex
                    GetColumn = "T_RUECKEART_LOS.KURZ"
                Case 715 'lCol_T_RUECKEART_LANG_Los.ItemIndex
                    GetColumn = "T_RUECKEART_LOS.LANG"
                Case 716 'lCol_T_ABFUHR_KURZ_Los.ItemIndex
                    GetColumn = "T_ABFUHR_LOS.KURZ"
                Case 717 'lCol_T_ABFUHR_LANG_Los.ItemIndex
                    GetColumn = "T_ABFUHR_LOS.LANG"
                Case 718 'lCol_LAGERORT_Los.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.LAGERORT"
                Case 719 'lCol_T_PROJEKT_KURZ_Los.ItemIndex
                    GetColumn = "T_PROJEKT_LOS.KURZ"
                Case 720 'lCol_T_PROJEKT_LANG_Los.ItemIndex
                    GetColumn = "T_PROJEKT_LOS.LANG"
                Case 721 'lCol_T_OBJEKT_KURZ_Los.ItemIndex
                    GetColumn = "T_OBJEKT_LOS.KURZ"
                Case 722 'lCol_T_OBJEKT_LANG_Los.ItemIndex
                    GetColumn = "T_OBJEKT_LOS.LANG"
                Case 723 'lCol_DATUM_FREIGABE_Los.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.DATUM_FREIGABE"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 724 'lCol_USER_FREIGABE_Los.ItemIndex
                    GetColumn = "USERS_FREIG_LOS.KURZ"
                Case 725 'lCol_DATUM_GESPERRT_Los.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.DATUM_GESPERRT"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 726 'lCol_USER_GESPERRT_Los.ItemIndex
                    GetColumn = "USERS_GESP_LOS.KURZ"

                Case 727 'lCol_Waldwirtschaftsplan
                    ' The _LOS block takes BEMERKUNG of T_OBJEKT_LOS here, parallel to
                    ' T_OBJEKT.BEMERKUNG at 280.
                    GetColumn = "T_OBJEKT_LOS.BEMERKUNG"

                Case 728 'lCol_DATUM_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.DATUM_LOS"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 729 'lcol_Auftrag_Nummer.ItemIndex
                    ' LEFT keeps the first 100 characters of BEMERKUNG. Shorter text comes back
                    ' whole, and NULL stays NULL.
                    GetColumn = "LEFT(HAB_LOS_KOPF.BEMERKUNG,100)"
                Case 730 'lCol_ABFRACHTUNGS_ORT_Los.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.ABFRACHTUNGS_ORT"
                Case 731 'lCol_ReltableKurz1_LOS.ItemIndex
                    GetColumn = "T_RELTABLE1_LOS.KURZ"
                Case 732 'lCol_ReltableLang1_LOS.ItemIndex
                    GetColumn = "T_RELTABLE1_LOS.LANG"
                Case 733 'lCol_ReltableKurz2_LOS.ItemIndex
                    GetColumn = "T_RELTABLE2_LOS.KURZ"
                Case 734 'lCol_ReltableLang2_LOS.ItemIndex
                    GetColumn = "T_RELTABLE2_LOS.LANG"
                Case 735 'lCol_ReltableKurz3_LOS.ItemIndex
                    GetColumn = "T_RELTABLE3_LOS.KURZ"
                Case 736 'lCol_ReltableLang3_LOS.ItemIndex
                    GetColumn = "T_RELTABLE3_LOS.LANG"
                Case 737 'lCol_ReltableKurz4_LOS.ItemIndex
                    GetColumn = "T_RELTABLE4_LOS.KURZ"
                Case 738 'lCol_ReltableLang4_LOS.ItemIndex
                    GetColumn = "T_RELTABLE4_LOS.LANG"
                Case 739 'lCol_ReltableKurz5_LOS.ItemIndex
                    GetColumn = "T_RELTABLE5_LOS.KURZ"
                Case 740 'lCol_ReltableLang5_LOS.ItemIndex
                    GetColumn = "T_RELTABLE5_LOS.LANG"
                Case 741 'lCol_FreiDatum1_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 742 'lCol_FreiDatum2_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 743 'lCol_FreiDatum3_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 744 'lCol_FreiDatum4_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 745 'lCol_FreiDatum5_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 746 'lCol_FreiText1_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREITEXT1"
                Case 747 'lCol_FreiText2_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREITEXT2"
                Case 748 'lCol_FreiText3_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREITEXT3"
                Case 749 'lCol_FreiText4_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREITEXT4"
                Case 750 'lCol_FreiText5_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREITEXT5"
                Case 751 'lCol_FreiNum1_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case 752 'lCol_FreiNum2_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case 753 'lCol_FreiNum3_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case 754 'lCol_FreiNum4_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case 755 'lCol_FreiNum5_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREINUM5"
                    pstrFormatByRef = "0.00"
                Case 756 'lCol_ReltableBeschreibung1_LOS.ItemIndex
                    GetColumn = "T_RELTABLE1_LOS.BESCHREIBUNG"
                Case 757 'lCol_ReltableBeschreibung2_LOS.ItemIndex
                    GetColumn = "T_RELTABLE2_LOS.BESCHREIBUNG"
                Case 758 'lCol_ReltableBeschreibung3_LOS.ItemIndex
                    GetColumn = "T_RELTABLE3_LOS.BESCHREIBUNG"
                Case 759 'lCol_ReltableBeschreibung4_LOS.ItemIndex
                    GetColumn = "T_RELTABLE4_LOS.BESCHREIBUNG"
                Case 760 'lCol_ReltableBeschreibung5_LOS.ItemIndex
                    GetColumn = "T_RELTABLE5_LOS.BESCHREIBUNG"
                Case 761 'lCol_FreiBit1_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREIBIT1"
                Case 762 'lCol_FreiBit2_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREIBIT2"
                Case 763 'lCol_FreiBit3_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREIBIT3"
                Case 764 'lCol_FreiBit4_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREIBIT4"
                Case 765 'lCol_FreiBit5_LOS.ItemIndex
                    GetColumn = "HAB_LOS_KOPF.FREIBIT5"
                Case 766
                    ' Cases 766 and 767 read the T_KLR_TAETIGKEIT alias. It is different from
                    ' KLR_T_KLR_TAETIGKEIT at 932 and 933.
                    GetColumn = "T_KLR_TAETIGKEIT.NUMMER"
                Case 767
                    GetColumn = "T_KLR_TAETIGKEIT.LANG"

                ' Id 801 assigns nothing. The CIM number comes from case 802.
                Case 801 'lCol_CIMnr

                Case 802 'lCol_CIMNr.ItemIndex
                    ' Cases 802 to 820 read CIM_KOPF and its CIM_ aliases. Free fields follow at
                    ' 840 to 854 and reltables at 856 to 870; id 855 has no case.
                    GetColumn = "CIM_KOPF.NUMMER"
                Case 803 'lCol_CIMerfasserACLkurz.ItemIndex
                    GetColumn = "CIM_ACL.KURZ"
                Case 804 'lCol_CIMerfasserACLlang.ItemIndex
                    GetColumn = "CIM_ACL.LANG"
                Case 805 'lCol_CIMDatum.ItemIndex
                    GetColumn = "CIM_KOPF.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 806 'lCol_CIMerfasser.ItemIndex
                    GetColumn = "CIM_USERS.KURZ"
                Case 807 'lCol_CIMDatumAenderung.ItemIndex
                    GetColumn = "CIM_KOPF.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 808 'lCol_CIMUserAenderung.ItemIndex
                    GetColumn = "CIM_USERS_AND.KURZ"
                Case 809 'lCol_CIMerfasserOrgKurz.ItemIndex
                    GetColumn = "CIM_ACL_ORG.KURZ"
                Case 810 'lCol_CIMDatumAusstellung.ItemIndex
                    GetColumn = "CIM_KOPF.DATUM_AUSSTELLUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 811 'lCol_CIMTransportMittelNr.ItemIndex
                    GetColumn = "CIM_KOPF.TRANSPORTMITTEL_NR"
                Case 812 'lCol_CIMTransportMittelKurz.ItemIndex
                    GetColumn = "CIM_T_TRANSPORTMITTEL.KURZ"
                Case 813 'lCol_CIMTransportMittelLang.ItemIndex
                    GetColumn = "CIM_T_TRANSPORTMITTEL.LANG"
                Case 814 'lCol_CIMBemerkung.ItemIndex
                    GetColumn = "CIM_KOPF.BEMERKUNG"
                Case 815 'lCol_CIMBereitsmeldung.ItemIndex
                    GetColumn = "CIM_BEREITSMELDUNG.NUMMER"
                Case 816 'lCol_CIMAnnahmeschein.ItemIndex
                    GetColumn = "CIM_ANNAHMESCHEIN.NUMMER"
                Case 817 'lCol_CIMGVID.ItemIndex
                    GetColumn = "CIM_KOPF.GV_ID"
                Case 818 'lCol_CIMNHN.ItemIndex
                    GetColumn = "CIM_KOPF.NHM_NR"
                Case 819 'lCol_CIMVersandNr.ItemIndex
                    GetColumn = "CIM_KOPF.VERSAND_NR"
                Case 820 'lCol_CIMKaufvertrag.ItemIndex
                    GetColumn = "CIM_VERTRAG_KOPF.NUMMER"

                Case 840 'lCol_FreiDatum1_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 841 'lCol_FreiDatum2_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 842 'lCol_FreiDatum3_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 843 'lCol_FreiDatum4_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 844 'lCol_FreiDatum5_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 845 'lCol_FreiText1_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREITEXT1"
                Case 846 'lCol_FreiText2_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREITEXT2"
                Case 847 'lCol_FreiText3_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREITEXT3"
                Case 848 'lCol_FreiText4_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREITEXT4"
                Case 849 'lCol_FreiText5_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREITEXT5"
                Case 850 'lCol_FreiNum1_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case 851 'lCol_FreiNum2_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case 852 'lCol_FreiNum3_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case 853 'lCol_FreiNum4_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case 854 'lCol_FreiNum5_CIM.ItemIndex
                    GetColumn = "CIM_KOPF_FREE.FREINUM5"
                    pstrFormatByRef = "0.00"
                Case 856 'lCol_ReltableKurz1_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE1.KURZ"
                Case 857 'lCol_ReltableLang1_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE1.LANG"
                Case 858 'lCol_ReltableBeschreibung1_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE1.BESCHREIBUNG"
                Case 859 'lCol_ReltableKurz2_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE2.KURZ"
                Case 860 'lCol_ReltableLang2_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE2.LANG"
                Case 861 'lCol_ReltableBeschreibung2_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE2.BESCHREIBUNG"
                Case 862 'lCol_ReltableKurz3_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE3.KURZ"
                Case 863 'lCol_ReltableLang3_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE3.LANG"
                Case 864 'lCol_ReltableBeschreibung3_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE3.BESCHREIBUNG"
                Case 865 'lCol_ReltableKurz4_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE4.KURZ"
                Case 866 'lCol_ReltableLang4_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE4.LANG"
                Case 867 'lCol_ReltableBeschreibung4_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE4.BESCHREIBUNG"
                Case 868 'lCol_ReltableKurz5_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE5.KURZ"
                Case 869 'lCol_ReltableLang5_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE5.LANG"
                Case 870 'lCol_ReltableBeschreibung5_CIM.ItemIndex
                    GetColumn = "CIM_T_RELTABLE5.BESCHREIBUNG"
                Case 891 'lCol_Versandbahnhof_Nummer.ItemIndex
                    ' Cases 891 to 893 read station and nation aliases. Case 893 returns the same
                    ' expression as case 904, so the two ids give identical columns.
                    GetColumn = "CIM_T_BAHN_STATION.NUMMER"
                Case 892 'lCol_Versandbahnhof_Name.ItemIndex
                    GetColumn = "CIM_T_BAHN_STATION.LANG"
                Case 893 'lCol_Versandbahnhof_Land.ItemIndex
                    GetColumn = "FB_versandbhf_T_BAHN_NATIONEN.KURZ_NATIO"

                ' Id 900 assigns nothing and returns empty strings.
                Case 900 'lCol origina_fname.ItemIndex
                Case 901
                    ' The FB_ aliases use lower-case column names such as original_filename and
                    ' bhfname. They must match the joined objects exactly as written.
                    GetColumn = "FB_frachtbriefe.original_filename"
                Case 902
                    GetColumn = "FB_empfangsbhf.bhfname"
                Case 903
                    GetColumn = "FB_versandbhf.bhfname"
                Case 904
                    GetColumn = "FB_versandbhf_T_BAHN_NATIONEN.KURZ_NATIO"
                Case 905
                    ' Case 905 returns to RECH_WAREN. The WAREN_RELTABLE1 to 3 aliases at 906 to
                    ' 914 differ from T_RELTABLE1 to 3 at 39 to 51.
                    GetColumn = "RECH_WAREN.BESCHREIBUNG"
                Case 906
                    GetColumn = "WAREN_RELTABLE1.KURZ"
                Case 907
                    GetColumn = "WAREN_RELTABLE1.LANG"
                Case 908
                    GetColumn = "WAREN_RELTABLE1.BESCHREIBUNG"
                Case 909
                    GetColumn = "WAREN_RELTABLE2.KURZ"
                Case 910
                    GetColumn = "WAREN_RELTABLE2.LANG"
                Case 911
                    GetColumn = "WAREN_RELTABLE2.BESCHREIBUNG"
                Case 912
                    GetColumn = "WAREN_RELTABLE3.KURZ"
                Case 913
                    GetColumn = "WAREN_RELTABLE3.LANG"
                Case 914
                    GetColumn = "WAREN_RELTABLE3.BESCHREIBUNG"
                Case 915
                    ' Cases 915 to 919 read T_GEMEINDE and T_GEMEINDE_BUNDESLAND. These are
                    ' separate from WAREN_T_GEMARKUNG at 130.
                    GetColumn = "T_GEMEINDE.NUMMER"
                Case 916
                    GetColumn = "T_GEMEINDE.LANG"
                Case 917
                    GetColumn = "T_GEMEINDE.KURZ"
                Case 918
                    GetColumn = "T_GEMEINDE_BUNDESLAND.KURZ"
                Case 919
                    GetColumn = "T_GEMEINDE_BUNDESLAND.LANG"
                Case 920
                    GetColumn = "KLR_AUFTRAG_KOPF.NUMMER"
                Case 921
                    GetColumn = "KLR_AUFTRAG_KOPF.NAME"
                Case 922
                    GetColumn = "KLR_MASCHINENBUCH.NUMMER"
                Case 923
                    GetColumn = "KLR_MASCHINENBUCH.NAME"
                Case 924
                    ' KOSTEN, ERLOSE and MENGE of RECH_KLR are summed. KUBATUR at 929 has a
                    ' three-decimal format but no aggregate, unlike HAB.KUBATUR at 271.
                    GetColumn = "RECH_KLR.KOSTEN"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case 925
                    GetColumn = "RECH_KLR.ERLOSE"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case 926
                    GetColumn = "RECH_KLR.MENGE"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.000"
                Case 927
                    GetColumn = "KLR_T_ME.KURZ"
                Case 928
                    GetColumn = "KLR_T_ME.LANG"
                Case 929
                    GetColumn = "RECH_KLR.KUBATUR"
                    pstrFormatByRef = "0.000"
                Case 930
                    GetColumn = "KLR_T_KLR_KOSTENTRAEGER.NUMMER"
                Case 931
                    GetColumn = "KLR_T_KLR_KOSTENTRAEGER.LANG"
                Case 932
                    GetColumn = "KLR_T_KLR_TAETIGKEIT.NUMMER"
                Case 933
                    GetColumn = "KLR_T_KLR_TAETIGKEIT.LANG"
                Case 934
                    GetColumn = "KLR_T_KLR_KOSTENART.NUMMER"
                Case 935
                    GetColumn = "KLR_T_KLR_KOSTENART.LANG"
                Case 936
                    GetColumn = "KLR_T_KLR_ERLOSART.NUMMER"
                Case 937
                    GetColumn = "KLR_T_KLR_ERLOSART.LANG"
                Case 938
                    GetColumn = "KLR_T_KLR_PROJEKT.NUMMER"
                Case 939
                    GetColumn = "KLR_T_KLR_PROJEKT.LANG"
                Case 940
                    GetColumn = "KLR_T_KLR_ERLOESGRUPPE.NUMMER"
                Case 941
                    GetColumn = "KLR_T_KLR_ERLOESGRUPPE.LANG"
                Case 942
                    GetColumn = "KLR_T_KLR_BETRIEBSNR.NUMMER"
                Case 943
                    GetColumn = "KLR_T_KLR_BETRIEBSNR.LANG"
                Case 944
                    GetColumn = "RECH_KLR.BEMERKUNG"
                ' Ids with no fixed case are resolved from runtime lists. The ElseIf chain tests
                ' alHabVertrag_ColumnID, then alRech_ColumnID, then alHAB_ColumnID. An id is
                ' searched only in the first list whose threshold it reaches, and an id below all
                ' three returns empty strings.
                Case Else
                    If pId >= alHabVertrag_ColumnID Then
                        ' The list is filled on first use only. If loading leaves it empty, the
                        ' loop below runs zero times and the result stays empty.
                        If AlHabVertrag.Count = 0 Then
                            LoadAlHab_VermVertrag()
                        End If
                        ' The loop has no early exit, so it scans the whole list. If two entries
                        ' share a ColId, the last one's field, aggregate and format are the ones
                        ' returned.
                        For i_idx As Integer = 0 To AlHabVertrag.Count - 1
                            If AlHabVertrag.Item(i_idx).ColId = pId Then
                                ' ColField, ColAgregateTyp and ColFormat are copied from the same
                                ' entry, so the expression, aggregate and format of a list column
                                ' always match each other.
                                GetColumn = AlHabVertrag.Item(i_idx).ColField

                                pstrAgregateByRef = AlHabVertrag.Item(i_idx).ColAgregateTyp
                                pstrFormatByRef = AlHabVertrag.Item(i_idx).ColFormat

                            End If
                        Next
                    ElseIf pId >= alRech_ColumnID Then
                        ' The same lazy fill applies to AlRech. It is loaded through LoadalRech
                        ' with False and an empty string, and searched in full as above.
                        If AlRech.Count = 0 Then
                            LoadalRech(False, "")
                        End If
                        For i_idx As Integer = 0 To AlRech.Count - 1
                            ' As with AlHabVertrag, a later entry with the same ColId overwrites
                            ' an earlier match.
                            If AlRech.Item(i_idx).ColId = pId Then
                                GetColumn = AlRech.Item(i_idx).ColField

                                pstrAgregateByRef = AlRech.Item(i_idx).ColAgregateTyp
                                pstrFormatByRef = AlRech.Item(i_idx).ColFormat

                            End If
                        Next

                    ElseIf pId >= alHAB_ColumnID Then
                        ' AlHAB is the last fallback. It is reached only for ids at or above
                        ' alHAB_ColumnID that failed both earlier threshold tests.
                        If AlHAB.Count = 0 Then
                            LoadAlHab()
                        End If
                        For i_idx As Integer = 0 To AlHAB.Count - 1
                            ' A match copies the entry's field, aggregate and format. With no
                            ' match, the three outputs keep the empty values set at the start.
                            If AlHAB.Item(i_idx).ColId = pId Then
                                GetColumn = AlHAB.Item(i_idx).ColField

                                pstrAgregateByRef = AlHAB.Item(i_idx).ColAgregateTyp
                                pstrFormatByRef = AlHAB.Item(i_idx).ColFormat

                            End If
                        Next
                    End If
            End Select
        End Function

    End Class

End Namespace
