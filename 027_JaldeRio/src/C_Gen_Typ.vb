''' <summary>
''' Zentrale Typ-Konstanten und Typ-Zuordnungen für alle Generatoren.
''' </summary>
Public Class C_Gen_Typ
    'alls NodeTag - treeview/temrtable node
    ' in Tag = Table Name + ID
    ' in Tag = Type
    ' menu tag = HelpContext = Type
    ''' <summary>
    ''' Adressen
    ''' </summary>
    Public Const GenAdr = "ADR"

    ''' <summary>
    ''' Aufträge
    ''' </summary>
    Public Const GenAuftrag = "AUFTRAG"

    ''' <summary>
    ''' Belege
    ''' </summary>
    Public Const GenBeleg = "BELEG"

    ''' <summary>
    ''' Hiebsort
    ''' </summary>
    Public Const GenHAB = "HAB"

    ''' <summary>
    ''' Forst Maßnahmen Plan
    ''' </summary>
    Public Const GenOBRINOPlan = "PLAN_OBRINO"

    ''' <summary>
    ''' Transporte
    ''' </summary>
    Public Const GenBririvoTransport = "TRANS_AUF"

    ''' <summary>
    ''' Bereitstellung
    ''' </summary>
    Public Const GenBririvoBereitstellung = "BER_MEL"

    ''' <summary>
    ''' Anlieferung
    ''' </summary>
    Public Const GenBririvoAnlieferung = "ANLIEFERUNG"

    ''' <summary>
    ''' Lieferschein von Forst
    ''' </summary>
    Public Const GenBririvoLieferschein = "LIEFERSCHEIN"

    ''' <summary>
    ''' Annahmeschein
    ''' </summary>
    Public Const GenBririvoAnnahmeschein = "ANNAHMESCHEIN"

    ''' <summary>
    ''' Maschienenstunden
    ''' </summary>
    Public Const GenMaschienen = "MASCHINENBUCH"

    ''' <summary>
    ''' Rechnungen von Forst
    ''' </summary>
    Public Const GenRechnung = "RECH"

    ''' <summary>
    ''' Matched only in getGeneratorType by the exact tags "STEH", "SIZ", "ANDERUNG_STEH" and
    ''' "ANDERUNG2_STEH". The other tags beginning with STEH ("STEH_TABELLE", "STEHIMPAPR",
    ''' "STEHEXPREC") are exact cases there and resolve to GenTabelle or GenFiles instead.
    ''' </summary>
    Public Const GenSteh = "STEH"

    ''' <summary>
    ''' Katalog
    ''' </summary>
    Public Const GenWarenkatalog = "WAREN"

    ''' <summary>
    ''' Quasatore
    ''' </summary>
    Public Const GenQuasator = "T_QUASATOR"

    ''' <summary>
    ''' Gemakungen
    ''' </summary>
    Public Const GenGemarkung = "T_GEMARKUNG"

    ''' <summary>
    ''' Angebote
    ''' </summary>
    Public Const GenAngebot = "ANGEBOT"

    ''' <summary>
    ''' Verträge
    ''' </summary>
    Public Const GenVertrag = "VERTRAG"

    ''' <summary>
    ''' WaldpflegeVertrag
    ''' </summary>
    Public Const GenWPV = "WPV_KOPF"

    ''' <summary>
    ''' Bereitstellung
    ''' </summary>
    Public Const GenBereitstellung = "BM"

    ''' <summary>
    ''' Förderung
    ''' </summary>
    Public Const GenFoerderung = "FORD"

    ''' <summary>
    ''' User
    ''' </summary>
    Public Const GenUsers = "USERS"

    ''' <summary>
    ''' Zeiterfassung
    ''' </summary>
    Public Const GenZeiterfassung = "ZEIT"

    ''' <summary>
    ''' Kosten Ergebnis
    ''' </summary>
    Public Const GenKLR = "KLR"

    ''' <summary>
    ''' KLR Projekte
    ''' </summary>
    Public Const GenKLRProject = "T_KLR_PROJEKT"

    ''' <summary>
    ''' FBW
    ''' </summary>
    Public Const GenFBWBetrieb = "PLAN_FBW"

    ''' <summary>
    ''' Lager
    ''' </summary>
    Public Const GenLager = "LAGER"

    ''' <summary>
    ''' Holzlager
    ''' </summary>
    Public Const GenHolzLager = "HOLZLAGER"

    ''' <summary>
    ''' EUDR
    ''' </summary>
    Public Const GenEUDR = "EUDR"

    ''' <summary>
    ''' Six send-channel tags of the form VERSAND_MAIL/DRUCK/INTERN with _NO or _YES all collapse to
    ''' this one type.
    ''' </summary>
    Public Const GenVersandMail = "VERSAND_MAIL"

    Public Const GenLosVorgabe = "LOSVO"

    Public Const GenSollStunden = "SOLLSTUNDEN"

    ''' <summary>
    ''' Only the exact tag "CIM" resolves here; "IMPORTCIM" resolves to GenFiles.
    ''' </summary>
    Public Const GenCIM = "CIM"

    Public Const GenKleineKunde = "KK"

    ''' <summary>
    ''' Exact match only, unlike GenGeoFreiObjekt ("FREIOBJEKTE"), which is also reached by prefix.
    ''' </summary>
    Public Const GenGeoFreiObjektTyp = "OBJEKTTYPEN"
    ''' <summary>
    ''' Also reached through the tag "REPORT_CUSTOM".
    ''' </summary>
    Public Const GenReportCust = "REPORT_ADDONS"

    '''<summary>
    ''' Kundendateien
    ''' </summary>
    Public Const GenFiles = "FILE"

    ''' <summary>
    ''' GeoFrei Objekte
    ''' </summary>
    Public Const GenGeoFreiObjekt = "FREIOBJEKTE"

    ''' <summary>
    ''' Tabellen
    ''' </summary>
    Public Const GenTabelle = "TBL"


#Region "getGeneratorTyp"

    ''' <summary>
    ''' Ermittle den Generator-Typ anhand Node-Tag
    ''' </summary>
    ''' <param name="pNodeTag"></param>
    ''' <returns></returns>
    Public Shared Function getGeneratorType(pNodeTag As String) As String
        ' Exact tags are tested first. Only a tag that matches none of them reaches the prefix
        ' checks in Case Else. A Nothing tag matches no exact case and then throws a
        ' NullReferenceException at StartsWith.
        Select Case pNodeTag
            ' Each case lists the constant itself plus its alias tags, so most returned types map
            ' back to themselves. "FILE" and "TBL" are never listed, so passing GenFiles or
            ' GenTabelle back in returns "".
            Case GenAuftrag, "AUFTRAGE"
                Return GenAuftrag

            ' Collects the _HDS tags, the settlement tags and "RECH_HW" under the cutting-site
            ' type. "LAGER_HDS" and "RECH_HDS" are settled here, so they never reach the LAGER or
            ' RECH checks below.
            Case GenHAB, "HIZ", "ABSCHLAG", "LAGER_HDS", "RECH_HDS", "AUFTRAG_HDS", "ANDERUNG_HDS", "BM_HDS", "ANGEBOT_HDS", "ABRECHNUNG", "RECH_HW"
                Return GenHAB

            Case GenOBRINOPlan, "OBRINO", "OBRINO_HOLZEINSCHLAG", "OBRINO_PFLEGE", "OBRINO_PFLANZUNG", "OBRINO_KAEFER", "OBRINO_SONSTIGES"
                Return GenOBRINOPlan

            Case GenBririvoBereitstellung, "TA_BM", "BER_MEL_VORLAGE"
                Return GenBririvoBereitstellung

            Case GenBririvoTransport, "TRANS_AUF_VORLAGE"
                Return GenBririvoTransport

            ' The suffix after "TA_" picks the type: "TA_DC" resolves here, "TA_BM" to
            ' GenBririvoBereitstellung and "TA_VERTRAG" to GenVertrag.
            Case GenBririvoAnlieferung, "ANLIEFERBESTAETIGUNG", "ANLIEFERBESTAETIGUNG_VORLAGE", "TA_DC"
                Return GenBririvoAnlieferung

            Case GenBririvoLieferschein, "LIEFERSCHEIN_VORLAGE", "LFS_RECH_WAREN"
                Return GenBririvoLieferschein

            Case GenBririvoAnnahmeschein, "ANNAHMESCHEIN_VORLAGE"
                Return GenBririvoAnnahmeschein

            Case GenBeleg, "BELEGE", "BIZ"
                Return GenBeleg

            Case GenSteh, "SIZ", "ANDERUNG_STEH", "ANDERUNG2_STEH"
                Return GenSteh

            Case GenWarenkatalog, "WARENKATALOG"
                Return GenWarenkatalog

            Case GenMaschienen
                Return GenMaschienen

            Case GenWPV, "WALDPFLEGEVERTRAGE", "WPV_PLAN_AUSWERTUNG", "WPV_LNW_AUSWERTUNG"
                Return GenWPV

            ' "BM" is a type separate from GenBririvoBereitstellung ("BER_MEL"). "BM_HDS" does not
            ' land here; it resolves to GenHAB.
            Case GenBereitstellung
                Return GenBereitstellung

            Case GenFoerderung, "LEIST_FOERDER"
                Return GenFoerderung

            Case GenUsers, "PERSRECHTE"
                Return GenUsers

            Case GenZeiterfassung, "ZEITERFASSUNG", "ZIZ"
                Return GenZeiterfassung

            Case GenKLR, "KIZ"
                Return GenKLR

            Case GenFBWBetrieb, "FBW_BETRIEB"
                Return GenFBWBetrieb

            Case GenEUDR
                Return GenEUDR

            Case GenVersandMail, "VERSAND_MAIL_NO", "VERSAND_MAIL_YES", "VERSAND_DRUCK_NO", "VERSAND_DRUCK_YES", "VERSAND_INTERN_NO", "VERSAND_INTERN_YES"
                Return GenVersandMail

            Case GenSollStunden
                Return GenSollStunden

            Case GenLosVorgabe, "LOSVORGABE"
                Return GenLosVorgabe
            Case GenKleineKunde, "KLEINKUNDEN"
                Return GenKleineKunde
            Case GenCIM
                Return GenCIM
            Case GenGeoFreiObjektTyp
                Return GenGeoFreiObjektTyp

            Case GenKLRProject
                Return GenKLRProject

            Case GenQuasator
                Return GenQuasator

            Case GenGemarkung
                Return GenGemarkung

            ' This tag does not begin with "ADR", so it is mapped to the address type explicitly;
            ' the prefix test below would miss it.
            Case "MITARBEIT_MONATRAP"
                Return GenAdr

            Case GenReportCust, "REPORT_CUSTOM"
                Return GenReportCust

            ' Import and export tags resolve to the customer-file type.
            Case "STEHIMPAPR", "IMPELDAT", "IMPORTFHP", "IMPORTNGDATEI", "IMPORTWFP", "IMPORTCIM", "IMPORTVERTRAG", "STEHEXPREC"
                Return GenFiles

            ' These table tags are the only way to obtain GenTabelle.
            Case "TABELLE_KLR", "TABELLE_FOERDER", "TABELLE_FBW", "TABELLE_OBRINO", "TABELLE_ELD", "TABELLE", "SP_TABELLE", "STEH_TABELLE"
                'Tabellen-Generator
                Return GenTabelle

            ' Select Case True evaluates the cases in order and returns the first one that is
            ' True. Or does not short-circuit, so every comparison in a case is evaluated each
            ' time.
            Case Else
                'Schlüsselüberprüfung
                Select Case True
                    ' Any tag starting with "ADR" resolves to GenAdr; for example "ADR_17" gives
                    ' "ADR". Because this test runs first, a tag such as "ADRLAGER_GRUPPE" would
                    ' also give "ADR" and never reach the LAGER test.
                    Case pNodeTag.StartsWith(GenAdr) Or pNodeTag = "AIZ"
                        Return GenAdr

                    ' For example "RECHFA_3" gives "RECH", while plain "RECH" and "VIZ" match
                    ' exactly.
                    Case pNodeTag.StartsWith("RECHFA") Or pNodeTag = "VIZ" Or pNodeTag = GenRechnung
                        Return GenRechnung

                    Case pNodeTag.StartsWith("ANGEBOTFA") Or pNodeTag = GenAngebot
                        Return GenAngebot

                    ' Contract tags come in two forms: any tag starting with "HOLZVERTRAGE", or
                    ' one of the fixed contract tags.
                    Case pNodeTag.StartsWith("HOLZVERTRAGE") Or pNodeTag = "VERTRAGFADOC" Or pNodeTag = "KVIZ" Or pNodeTag = "TA_VERTRAG" Or pNodeTag = "VERTRAG_AUSWAHL" Or pNodeTag = GenVertrag
                        Return GenVertrag

                    ' "LAGER_GRUPPE_5" gives "LAGER". "HOLZLAGER_GRUPPE_5" does not start with
                    ' "LAGER_GRUPPE" and falls through to the next case.
                    Case pNodeTag.StartsWith("LAGER_GRUPPE") Or pNodeTag = GenLager
                        Return GenLager

                    Case pNodeTag.StartsWith("HOLZLAGER_GRUPPE") Or pNodeTag = GenHolzLager
                        Return GenHolzLager

                    ' For example "FREIOBJEKTE_12" gives "FREIOBJEKTE".
                    Case pNodeTag.StartsWith(GenGeoFreiObjekt) Or pNodeTag = GenGeoFreiObjekt
                        Return GenGeoFreiObjekt

                    ' An unknown tag yields an empty string, not Nothing, so callers can compare
                    ' the result with "".
                    Case Else
                        Return ""
                End Select
        End Select
    End Function

#End Region

End Class
