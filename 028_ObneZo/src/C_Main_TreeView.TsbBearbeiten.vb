' Opens the editor that belongs to a tree-view node. tsb_Bearbeiten takes the node's tag and the
' selected record ID and routes them, through one large Select Case on the tag, either to a modal
' form it creates and disposes itself or to a c_mdiRun launcher. Before routing, every tag except
' ZEITERFASSUNG is checked with CheckIdsExist, and a missing record ends the call early with True.
' Table tags such as TABELLE or SP_TABELLE use the ID as a second selector, and several fall back
' to looking the ID up in a table list from WfpNGgen.C_Gen, then opening a generic table form with
' that entry's data. Tags that match no exact case are tried by prefix in a fixed order, and CN
' tags may re-enter the method with a node tag found through CUSTOM_MENU.
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.Mvvm.Native
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting.Native
Imports FastMember
Imports WfpAI
Imports DorlaVex
Imports CalneRio
Imports CylaRa

Partial Public Class C_Main_TreeView

    ''' <summary>
    ''' Returns a Boolean whose meaning depends on the path: True when CheckIdsExist fails; the
    ''' form's own Run, RunModal, ShowEmail or RunCn result where a branch stores it; and False
    ''' otherwise. False covers every branch that only calls a launcher or drops Run's return value.
    ''' SelID is ByRef, so the recursive CN call shares the caller's variable. bolNew is read only
    ''' by the PERSRECHTE branch.
    ''' </summary>
    Public Shared Function tsb_Bearbeiten(ByRef MainForm As DevExpress.XtraBars.Ribbon.RibbonForm, tvSelectedNode As String, ByRef SelID As Integer, bolReadOnly As Boolean, Optional bolNew As Boolean = False) As Boolean
        ' Starts False and changes only where a branch assigns a result, so any branch that stores
        ' nothing returns False.
        Dim bolSuccess As Boolean = False
        ' Declared As Object, so calls made through it are bound at run time. The compiler checks
        ' neither the method name nor the argument list, and a mismatch surfaces only as a runtime
        ' exception in that branch. Because VB names are case-insensitive, Run and run, Dispose
        ' and dispose resolve the same way.
        Dim frmTmp As Object = Nothing

        ' ZEITERFASSUNG skips the existence check and goes straight to its launcher. Every other
        ' tag is checked first, including tags that later match no case.
        If tvSelectedNode <> "ZEITERFASSUNG" Then
            ' Gets the tag and the ID. When it reports false, the method returns True before any
            ' form is created; this is the only True that does not come from a form or launcher
            ' result.
            If Not C_Main_TreeView.CheckIdsExist(tvSelectedNode, SelID) Then
                ' TreeView neu laden, da Rekord nicht mehr vorhanden
                Return True
            End If
        End If


        ' Exact tags are listed as cases. Tags with a variable part, such as ADR..., RECHFA... or
        ' CN..., only reach the prefix tests in Case Else.
        Select Case tvSelectedNode

            Case "EUDR"
                ' The form is created, run modally with the ID, the read-only flag and a fixed
                ' False, and disposed right after. Its result is read before disposal.
                Dim frmDef As CalneRio.F_EUDR = New CalneRio.F_EUDR
                bolSuccess = frmDef.RunModal(SelID, bolReadOnly, False)
                frmDef.Dispose()

            Case "LEIST_FOERDER"
                ' Launcher branches like this one hand MainForm and the ID, sometimes with the
                ' flag or the tag, to c_mdiRun and leave bolSuccess untouched, so the method
                ' returns False after them.
                c_mdiRun.RunF_Foerder(MainForm, SelID, bolReadOnly)

            Case "LOSVORGABE"
                c_mdiRun.RunF_Losvorgabe(MainForm, SelID)

            Case "FBW_BETRIEB"
                c_mdiRun.RunF_FBW_Betriebswerk(MainForm, SelID, bolReadOnly)

            ' All five OBRINO tags go to the same call and differ only in the tag passed on.
            Case "OBRINO_HOLZEINSCHLAG", "OBRINO_PFLEGE", "OBRINO_PFLANZUNG", "OBRINO_KAEFER", "OBRINO_SONSTIGES"
                c_mdiRun.RunF_OBRINO_Massnahme(MainForm, SelID, tvSelectedNode)

            Case "BER_MEL"
                ' The tag itself is passed on. The same applies to TRANS_AUF,
                ' ANLIEFERBESTAETIGUNG, LIEFERSCHEIN, ANNAHMESCHEIN and CIM.
                c_mdiRun.RunF_BRIRIVO_BM(MainForm, SelID, tvSelectedNode)

            Case "BER_MEL_VORLAGE"
                ' Each _VORLAGE tag opens its form modally here rather than through c_mdiRun.
                ' Within each pair, it is the branch whose Run result reaches the caller.
                Dim frmDef As ObneZo.F_BRIRIVO_BM_Vorlage = New ObneZo.F_BRIRIVO_BM_Vorlage
                bolSuccess = frmDef.Run(SelID, bolReadOnly)
                frmDef.Dispose()

            Case "TRANS_AUF"
                c_mdiRun.RunF_BRIRIVO_TA(MainForm, SelID, tvSelectedNode)

            Case "TRANS_AUF_VORLAGE"
                Dim frmDef As ObneZo.F_BRIRIVO_TA_Vorlage = New ObneZo.F_BRIRIVO_TA_Vorlage
                bolSuccess = frmDef.Run(SelID, False)
                frmDef.Dispose()

            Case "ANLIEFERBESTAETIGUNG"
                c_mdiRun.RunF_BRIRIVO_Anlieferbestatig(MainForm, SelID, tvSelectedNode)

            Case "ANLIEFERBESTAETIGUNG_VORLAGE"
                Dim frmDef As ObneZo.F_BRIRIVO_Anlieferbestatig_Vorlage = New ObneZo.F_BRIRIVO_Anlieferbestatig_Vorlage
                bolSuccess = frmDef.Run(SelID, False)
                frmDef.Dispose()


            Case "LIEFERSCHEIN"
                c_mdiRun.RunF_BRIRIVO_LSCH(MainForm, SelID, tvSelectedNode)

            Case "LIEFERSCHEIN_VORLAGE"
                Dim frmDef As ObneZo.F_BRIRIVO_LSCH_Vorlage = New ObneZo.F_BRIRIVO_LSCH_Vorlage
                bolSuccess = frmDef.Run(SelID, False)
                frmDef.Dispose()


            Case "ANNAHMESCHEIN"
                c_mdiRun.RunF_BRIRIVO_Annahmeschein(MainForm, SelID, tvSelectedNode)

            Case "ANNAHMESCHEIN_VORLAGE"
                Dim frmDef As ObneZo.F_BRIRIVO_Annahmeschein_Vorlage = New ObneZo.F_BRIRIVO_Annahmeschein_Vorlage
                bolSuccess = frmDef.Run(SelID, False)
                frmDef.Dispose()

            Case "CIM"
                c_mdiRun.RunF_CIM(MainForm, SelID, tvSelectedNode)

            Case "WALDPFLEGEVERTRAGE"
                ' Called through the CalneRio-qualified c_mdiRun, as are the WARENKATALOG and ADR
                ' branches; the other launchers use the unqualified name.
                CalneRio.c_mdiRun.RunF_WPF(MainForm, SelID)

            Case "PERSRECHTE"
                ' The only branch that forwards bolNew. The form receives it ahead of the ID and
                ' the read-only flag.
                frmTmp = New ObneZo.F_BenutzerN

                bolSuccess = frmTmp.Run(bolNew, SelID, bolReadOnly)

                ' The form is disposed only after its result has been read into bolSuccess.
                ' Resetting frmTmp to Nothing follows the same pattern used by the other frmTmp
                ' branches.
                frmTmp.Dispose() : frmTmp = Nothing

            Case "STEH"
                c_mdiRun.RunF_Steh(MainForm, SelID)

            Case "BM"
                c_mdiRun.RunF_BM(MainForm, SelID)

            Case "WARENKATALOG"
                CalneRio.c_mdiRun.RunF_Warenkat(MainForm, SelID, 0)

            Case "SOLLSTUNDEN"
                Dim frmDef As CalneRio.F_KLR_SollStunden = New CalneRio.F_KLR_SollStunden
                ' The read-only state comes from LanviVo.C_Rights.IsNodeReadOnly for this tag, not
                ' from bolReadOnly, so the caller's flag does not reach this form.
                bolSuccess = frmDef.Run(SelID, LanviVo.C_Rights.IsNodeReadOnly(tvSelectedNode))
                frmDef.Dispose()

            Case "ZEITERFASSUNG"
                ' Reached without the CheckIdsExist call at the top, so the launcher can receive
                ' an ID that was never checked.
                c_mdiRun.RunF_Zeiterfassung(MainForm, SelID, bolReadOnly)

            Case "MASCHINENBUCH"
                Dim frmDef As CalneRio.F_Maschinenbuch = New CalneRio.F_Maschinenbuch
                ' Takes the flag first and then the ID, the reverse of the EUDR and PERSRECHTE
                ' forms.
                bolSuccess = frmDef.Run(bolReadOnly, SelID)
                frmDef.Dispose()

            Case "AUFTRAGE"
                c_mdiRun.RunF_Auftrage(MainForm, SelID)

            Case "BELEGE"
                c_mdiRun.RunF_Belege(MainForm, SelID, False)


            ' Empty case: the exact tag FREIOBJEKTE does nothing and returns False. Tags with the
            ' FREIOBJEKTE_ prefix do not match here and are handled in Case Else.
            Case "FREIOBJEKTE"

            Case "OBJEKTTYPEN"
                frmTmp = New CalneRio.F_A_GEO_TYP_OBJECT

                ' The result is stored. This form takes the ID before the read-only flag.
                bolSuccess = frmTmp.Run(SelID, bolReadOnly)

                frmTmp.dispose() : frmTmp = Nothing

            Case "VERSAND_MAIL_NO", "VERSAND_MAIL_YES"
                ' Both mail tags build the same C_VersandMail around MainForm and return
                ' ShowEmail's result for the ID. The NO or YES part of the tag is not passed on.
                Dim frmTemp As New C_VersandMail(MainForm)

                bolSuccess = frmTemp.ShowEmail(SelID)

            ' ZA16 AI Custom Addon
            Case "REPORT_CUSTOM"
                ' Neither the flag nor the result is used, so this branch returns False.
                CylaRa.C_Reports.EditCustomReportAddOn(SelID)

            ' *************************************
            '   Tabellen
            ' *************************************
            Case "TABELLE"

                ' Here the ID picks a fixed form rather than a record. Each listed case opens its
                ' form modally and disposes it, but only case 58 and the generic lookup in Case
                ' Else store a result; every other case returns False. IDs missing from this list,
                ' such as 1, 2, 10 or 11, go to the second Select in Case Else.
                Select Case SelID

                    Case 3                          ' Abschlagstypen
                        frmTmp = New CalneRio.F_A_T_ABSCHLAG
                        ' Run's return value is dropped here and in the similar table cases below.
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 4                          ' Abschlagstypen
                        frmTmp = New CalneRio.F_A_T_ABSCHLAG_TYP
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 5                          ' adresstypen
                        frmTmp = New CalneRio.F_A_T_GR_ADRESS
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 6                          ' adresstypen
                        frmTmp = New CalneRio.F_A_T_GR_ADRESS_BEREICH
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 7                          ' adresstypen
                        frmTmp = New CalneRio.F_A_T_GR_ADRESS_UNTERBEREICH
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 8                          ' Adresskategorien
                        Dim frmDef As CalneRio.F_A_T_KAT_ADRESSE = New CalneRio.F_A_T_KAT_ADRESSE
                        frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 9                              ' BLZ
                        frmTmp = New CalneRio.F_A_T_BLZ
                        ' The BLZ form takes two extra arguments after the flag, 0 and Nothing.
                        frmTmp.Run(bolReadOnly, 0, Nothing)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 12                             ' Bundesländer
                        frmTmp = New CalneRio.F_A_T_BUNDESLAND
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 13                             ' Eigentumsart
                        frmTmp = New CalneRio.F_A_T_EIGENTUMSART
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 15                             ' Einstellungen Relative Positionen
                        frmTmp = New CalneRio.F_A_EINST_REL_POS
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 16                             ' Erfassungsarten
                        frmTmp = New CalneRio.F_A_T_ERFASSUNGSART
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 18                             ' Forstwirtschaftsjahr
                        frmTmp = New CalneRio.F_A_T_FWJ
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 19                             ' Gemeinden
                        Dim frmDef As CalneRio.F_A_T_GEMARKUNG = New CalneRio.F_A_T_GEMARKUNG
                        frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 20                             ' Geo-Typen Relationstabellen
                        frmTmp = New CalneRio.F_A_T_GEO_TYP_RELTABLE
                        ' The lower-case run binds to Run at run time because frmTmp is
                        ' late-bound.
                        frmTmp.run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 21                             ' Geo-Kennlinien
                        frmTmp = New CalneRio.F_A_T_GKL
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 22                             ' Haubarsteller
                        frmTmp = New CalneRio.F_A_T_HABART
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 23                             ' holzarten
                        frmTmp = New CalneRio.F_A_T_HOLZART
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 24                             ' Haubarkeitsstufen
                        frmTmp = New CalneRio.F_A_TSM_HAG_WPV
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 25
                        frmTmp = New CalneRio.F_A_T_HOLZSORTE
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 26
                        frmTmp = New CalneRio.F_A_TSM_HSG_WPV
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 27                             ' Kostenstelle
                        frmTmp = New CalneRio.F_A_T_KLST
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 28                             ' Landkreise
                        Dim frmDef As CalneRio.F_A_T_LANDKREISE = New CalneRio.F_A_T_LANDKREISE
                        frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 29                             ' Liefer-/ Vertragsarten
                        frmTmp = New CalneRio.F_A_T_LIEFERART
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 30                             ' Kategorien für Belege/ Aufträge
                        frmTmp = New CalneRio.F_A_T_KAT_JOURNAL
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 32                             ' Kaufnummern
                        frmTmp = New CalneRio.F_A_KAUFNUMMER
                        ' Takes a trailing 0 after the flag, like the form in case 84.
                        frmTmp.Run(bolReadOnly, 0)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 33                             ' Konten
                        frmTmp = New CalneRio.F_A_T_KONTO
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 34                             ' Massnahmen
                        frmTmp = New CalneRio.F_A_T_MASSNAHME
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 35                             ' Mehrwertsteuersätze
                        frmTmp = New CalneRio.F_A_T_MWST
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 36                             ' Meldungen
                        frmTmp = New CalneRio.F_A_MELDUNGEN
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 37                             ' Messeinheiten
                        frmTmp = New CalneRio.F_A_T_ME
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 40                             ' Nettotage
                        frmTmp = New CalneRio.F_A_T_NETTOTAGE
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 41                             ' NA
                        frmTmp = New CalneRio.F_A_T_NA
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 42
                        frmTmp = New CalneRio.F_A_T_OBJEKT
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing


                    Case 43                             ' Abrechnungs-Kennlinien
                        frmTmp = New CalneRio.F_A_T_ACL
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 46                         ' Relationstabellen
                        frmTmp = New CalneRio.F_A_T_RELTABLE
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 47                         ' Relationstabellen Typen
                        frmTmp = New CalneRio.F_A_T_RELTABLE_TYP
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 48                             ' Rindenkennzeichen
                        frmTmp = New CalneRio.F_A_T_RINDENKENNZ
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing


                    Case 50                             ' Sonstige Text
                        frmTmp = New CalneRio.F_A_T_STKL
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 51                             ' Textbausteine
                        frmTmp = New CalneRio.F_A_T_TEXTBAUSTEIN
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 52                             ' Übersetzungen
                        frmTmp = New CalneRio.F_A_STRINGS
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 53                             ' Tooltips (Fehler und Hinweismeldungen)
                        frmTmp = New CalneRio.F_A_CONTROLS_TOOLTIP
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing


                    Case 54                             ' Wald/ Revierort
                        Dim frmDef As CalneRio.F_A_T_QUASATOR = New CalneRio.F_A_T_QUASATOR
                        frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 55                             ' Warengruppen
                        frmTmp = New CalneRio.F_A_T_WAREN_GR
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing


                    Case 56                             ' Zertifizierungsarten
                        frmTmp = New CalneRio.F_A_T_ZERT_ART
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 58                             ' Zusatztexte
                        Dim frmDef As CalneRio.F_A_T_ZUSTEXTE = New CalneRio.F_A_T_ZUSTEXTE
                        ' The only fixed TABELLE form whose Run result is returned to the caller.
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 59                             ' Klassenübersicht WPV
                        frmTmp = New CalneRio.F_A_TSM_GKLG_WPV
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 60
                        ' A typed local instead of frmTmp, so Run and Dispose are bound at compile
                        ' time. The variable is declared inside the Case and goes out of scope
                        ' with it.
                        Dim frmTemp As New F_RibbCustAddon
                        frmTemp.Run(bolReadOnly)
                        frmTemp.Dispose() : frmTemp = Nothing

                    Case 61                             ' Kalamitäten
                        frmTmp = New CalneRio.F_A_T_KALAMITAET
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 62                             ' Geschäftsfälle
                        frmTmp = New CalneRio.F_A_T_GESCHAEFTSFALL
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 63                             ' Vergleichsmodelle
                        frmTmp = New CalneRio.F_A_MODELS
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 65                             ' NHG
                        frmTmp = New CalneRio.F_A_TSM_NAG
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 66                             ' Haubarkeitsstufen
                        frmTmp = New CalneRio.F_A_TSM_HAG_FORD
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 67                             ' Haubarkeitsstufen
                        frmTmp = New CalneRio.F_A_TSM_HAG_FREE
                        ' The _FREE forms in cases 67, 69 and 71 take a leading 1 before the flag,
                        ' unlike their _FORD and _WPV counterparts.
                        frmTmp.Run(1, bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 68                             ' starkes Holz
                        frmTmp = New CalneRio.F_A_TSM_HSG_FORD
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 69                             ' starkes Holz
                        frmTmp = New CalneRio.F_A_TSM_HSG_FREE
                        frmTmp.Run(1, bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 70                             ' Klassenübersicht für Standardtabellen FÖRDER
                        frmTmp = New CalneRio.F_A_TSM_GKLG_FORD
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 71                             ' Klassenübersicht für freie Tabellen FÖRDER
                        frmTmp = New CalneRio.F_A_TSM_GKLG_FREE
                        frmTmp.Run(1, bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 72                             ' Klassenübersicht für Standardtabellen FÖRDER
                        frmTmp = New CalneRio.F_A_TSM_STKLG_FORD
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 73                             ' Klassenübersicht für freie Tabellen FÖRDER
                        frmTmp = New CalneRio.F_A_TSM_STKLG_FREE_1
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 74                             ' Klassenübersicht für Standardtabellen WPV
                        frmTmp = New CalneRio.F_A_TSM_STKLG_WPV
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing


                    Case 75                         ' Ortsverband / Waldbewirtschaftungsverband
                        frmTmp = New CalneRio.F_A_T_ORTSVERBAND_WBV
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 76                         ' Zahlungsarten
                        frmTmp = New CalneRio.F_A_T_ZAHLART
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 78                         ' Währungen
                        frmTmp = New CalneRio.F_A_T_WAEHRUNG
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 81                         ' GEO Tabellen
                        frmTmp = New CalneRio.F_A_T_GEO_TABELLE
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 82                         ' La,gerbereiche
                        frmTmp = New CalneRio.F_A_T_LAGERBEREICH
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 83                         ' La,gergruppen
                        frmTmp = New CalneRio.F_A_T_LAGERGRUPPE
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 84                         ' La,gerorte
                        frmTmp = New CalneRio.F_A_T_LAGER
                        frmTmp.Run(bolReadOnly, 0)
                        frmTmp.Dispose() : frmTmp = Nothing

                    ' FSC ZAS KLR News
                    Case 85                         ' K.-Kategorie
                        ' Typed variables such as this one are checked at compile time, so a wrong
                        ' Run signature would stop the build instead of failing at run time as in
                        ' the frmTmp branches.
                        Dim frmDef As CalneRio.F_A_T_NEWS_KAT = New CalneRio.F_A_T_NEWS_KAT
                        frmDef.Run(bolReadOnly)
                        frmDef.Dispose()


                    Case 86                         ' Zielgruppen
                        Dim frmDef As CalneRio.F_A_T_NEWS_TARGETS = New CalneRio.F_A_T_NEWS_TARGETS
                        frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 87                         ' Gemeinden zu Wald/ Revierorte
                        frmTmp = New CalneRio.F_A_T_GEMEINDE
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing


                    Case 88                         ' Nationen
                        frmTmp = New CalneRio.F_A_T_NATIONEN
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 92                         ' Transportmittel-Gruppe
                        frmTmp = New CalneRio.F_A_T_TRANSPORTMITTEL_GR
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 93                         ' Transportmittel
                        frmTmp = New CalneRio.F_A_T_TRANSPORTMITTEL
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing


                    Case 94                         ' Holzarten-NH
                        frmTmp = New CalneRio.F_A_T_HOLZART_NH
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 95                         ' Holzlagerbereiche
                        frmTmp = New CalneRio.F_A_T_HOLZLAGERBEREICH
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 96                         ' Holzlagergruppen
                        frmTmp = New CalneRio.F_A_T_HOLZLAGERGRUPPE
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing


                    Case Else
                        ' A second Select on the same ID. Only the IDs listed below reach the
                        ' generic table form. Any other ID not handled above, such as 0 or 97,
                        ' matches nothing and the method returns False.
                        Select Case SelID


                            Case 1, 2, 10, 11, 14, 17, 31, 38, 39, 44, 45, 49, 57, 64, 77, 79, 80, 89, 90, 91    ' Patter
                                Dim lID As Integer
                                ' The table list is fetched anew on every request that reaches
                                ' this path.
                                Dim tmp As List(Of CalbeTra.MyList) = WfpNGgen.C_Gen.GetTabele()
                                ' Prepending "0" and converting back leaves a non-negative ID
                                ' unchanged, e.g. 14 becomes "014" and then 14. Every ID on this
                                ' path is positive, so lID always equals SelID here.
                                lID = CInt("0" & SelID)
                                ' Takes the first entry whose ID equals lID, so if the list holds
                                ' an ID twice, the later entry is never used. Select(Function(t)
                                ' t) passes each element through unchanged.
                                Dim fromArray = tmp.Select(Function(t) t).Where(Function(t) t.ID = lID).FirstOrDefault
                                ' An ID that is in the case list but absent from GetTabele ends
                                ' the call with False before any form is created.
                                If IsNothing(fromArray) Then
                                    Return False
                                End If
                                Dim frmTmp2 = New CalneRio.F_A_T_TableUni
                                ' The entry's Tag and Name go to the generic form. The ID itself
                                ' is not passed.
                                bolSuccess = frmTmp2.Run(bolReadOnly, fromArray.Tag, fromArray.Name)
                                frmTmp2.Dispose() : frmTmp2 = Nothing

                        End Select

                End Select

            ' Uses its own numbering, 1 to 19, separate from the TABELLE IDs. The cases are listed
            ' out of order, which does not matter because Select Case matches by value. Only IDs 8
            ' and 16 store a result, and IDs outside 1 to 19 do nothing.
            Case "SP_TABELLE"

                Select Case SelID

                    Case 1
                        frmTmp = New CalneRio.F_A_TSP_ERFASSART_ME
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 9

                        frmTmp = New CalneRio.F_A_TSP_UFAKT
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 7
                        frmTmp = New CalneRio.F_A_TSP_PLZ_ORT
                        frmTmp.run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 2

                        frmTmp = New CalneRio.F_A_TSP_ERFASSART_RINDENKZ
                        frmTmp.run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 3
                        frmTmp = New CalneRio.F_A_TSP_ERFASSART_HS
                        frmTmp.run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 4
                        frmTmp = New CalneRio.F_A_TSP_HS_HA
                        frmTmp.run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 5
                        frmTmp = New CalneRio.F_A_TSP_HS_GKL
                        frmTmp.run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 6
                        frmTmp = New CalneRio.F_A_TSP_HS_STKL
                        frmTmp.run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 10
                        frmTmp = New CalneRio.F_A_TSP_UFAKT_MWH
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 8
                        Dim frmDef As CalneRio.F_A_TSP_RINDENABZUG = New CalneRio.F_A_TSP_RINDENABZUG
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 11
                        frmTmp = New CalneRio.F_A_TSP_LAENGENSORTE
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 12

                        frmTmp = New CalneRio.F_A_TSP_HS_TABELEN
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing


                    Case 13
                        frmTmp = New CalneRio.F_A_TSP_ERFASSART_TABELEN
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 14
                        frmTmp = New CalneRio.F_A_TSP_T_KAT_ADR_JALVEVIA_ADR
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 15
                        frmTmp = New CalneRio.F_A_TSP_JALVEVIA_HA_HS_ME
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 16
                        Dim frmDef As CalneRio.F_A_TSP_TRANSPORTMITTEL_MENGE = New CalneRio.F_A_TSP_TRANSPORTMITTEL_MENGE
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 17
                        frmTmp = New CalneRio.F_A_TSP_KURS_WAEHRUNG
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 18
                        frmTmp = New CalneRio.F_A_TSP_LIEFERART_KAT_ADR_INC
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 19
                        frmTmp = New CalneRio.F_A_TSP_UFAKT_TRANSP
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                End Select

            ' Handles IDs 1 to 8. Each form gets only the flag and none of their results is
            ' stored, so every STEH_TABELLE request returns False.
            Case "STEH_TABELLE"

                Select Case SelID

                    Case 1
                        frmTmp = New CalneRio.F_A_T_STEH_WUCHSREGION
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing
                    Case 2
                        frmTmp = New CalneRio.F_A_T_STEH_BHD_STUFEN
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 3
                        frmTmp = New CalneRio.F_A_TSP_STEH_WR_HA_TARIFNR
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 4
                        frmTmp = New CalneRio.F_A_TSP_STEH_TARIFTABELLE
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 5
                        frmTmp = New CalneRio.F_A_T_STEH_HS
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 6
                        frmTmp = New CalneRio.F_A_TSP_STEH_HS_VERTEILUNG
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 7
                        frmTmp = New CalneRio.F_A_TSP_STEH_HS_VERT_GR
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 8
                        frmTmp = New CalneRio.F_A_T_VERFAHREN
                        frmTmp.Run(bolReadOnly)
                        ' frmTmp is disposed but not reset here. Nothing reads it afterwards in
                        ' this call.
                        frmTmp.Dispose()

                End Select

            ' No fixed ID list here: any ID goes straight to the lookup in GetTabeleEldatSmart.
            Case "TABELLE_ELD"
                Dim lID As Integer
                Dim tmp As List(Of CalbeTra.MyList) = WfpNGgen.C_Gen.GetTabeleEldatSmart()
                ' Same "0" prefix conversion as in TABELLE; an ID of 0 gives "00", which converts
                ' to 0.
                lID = CInt("0" & SelID)
                Dim fromArray = tmp.Select(Function(t) t).Where(Function(t) t.ID = lID).FirstOrDefault
                ' An ID with no matching entry returns False without opening a form.
                If IsNothing(fromArray) Then
                    Return False
                End If
                Dim frmDef As CalneRio.F_A_T_ELDAT_SMART_EXP = New CalneRio.F_A_T_ELDAT_SMART_EXP
                ' Passes the entry's TagParent and Tag rather than its Name, unlike the generic
                ' table forms.
                bolSuccess = frmDef.Run(bolReadOnly, fromArray.TagParent, fromArray.Tag)
                frmDef.Dispose()

            ' ID 17 has its own form. Every other ID, with no range limit, is looked up in
            ' GetTabelePlanung_FBW.
            Case "TABELLE_FBW"
                Select Case SelID
                    Case 17
                        Dim frmDef As CalneRio.F_A_T_FBW_SCHICHT = New CalneRio.F_A_T_FBW_SCHICHT
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case Else
                        Dim lID As Integer
                        Dim tmp As List(Of CalbeTra.MyList) = WfpNGgen.C_Gen.GetTabelePlanung_FBW()
                        lID = CInt("0" & SelID)
                        Dim fromArray = tmp.Select(Function(t) t).Where(Function(t) t.ID = lID).FirstOrDefault
                        If IsNothing(fromArray) Then
                            Return False
                        End If
                        ' F_A_TABLE_UNI is used here and in TABELLE_OBRINO, while TABELLE uses
                        ' F_A_T_TableUni. Both are called with the flag, the entry's Tag and its
                        ' Name.
                        Dim frmTime = New CalneRio.F_A_TABLE_UNI
                        bolSuccess = frmTime.Run(bolReadOnly, fromArray.Tag, fromArray.Name)
                        frmTime.Dispose() : frmTime = Nothing

                End Select

            ' IDs 4, 5, 16 to 21, 25 and 26 have their own forms. Every other ID is looked up in
            ' the OBRINO planning list and opens the generic form, or returns False when it is not
            ' listed.
            Case "TABELLE_OBRINO"
                Select Case SelID
                    Case 4
                        Dim frmDef As CalneRio.F_A_T_OBRINO_MASSNAHMEN = New CalneRio.F_A_T_OBRINO_MASSNAHMEN
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 5
                        Dim frmDef As CalneRio.F_A_T_OBRINO_MERKMAL = New CalneRio.F_A_T_OBRINO_MERKMAL
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 16
                        Dim frmDef As CalneRio.F_A_T_OBRINO_SCHAEDLING = New CalneRio.F_A_T_OBRINO_SCHAEDLING
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 17
                        Dim frmDef As CalneRio.F_A_T_OBRINO_VERFAHREN = New CalneRio.F_A_T_OBRINO_VERFAHREN
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 18
                        Dim frmDef As CalneRio.F_A_T_OBRINO_WERKZEUG = New CalneRio.F_A_T_OBRINO_WERKZEUG
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 19
                        Dim frmDef As CalneRio.F_A_T_OBRINO_SCHUTZOBJEKT = New CalneRio.F_A_T_OBRINO_SCHUTZOBJEKT
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 20
                        Dim frmDef As CalneRio.F_A_T_OBRINO_GEFAEHRDUNG = New CalneRio.F_A_T_OBRINO_GEFAEHRDUNG
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 21
                        Dim frmDef As CalneRio.F_A_T_OBRINO_FREI_MEHRFACHAUSWAHL = New CalneRio.F_A_T_OBRINO_FREI_MEHRFACHAUSWAHL
                        ' The only OBRINO form that takes an extra argument, a 0 after the flag.
                        bolSuccess = frmDef.Run(bolReadOnly, 0)
                        frmDef.Dispose()

                    Case 25
                        Dim frmDef As CalneRio.F_A_T_OBRINO_AA_DIENSTLEISTUNGSART = New CalneRio.F_A_T_OBRINO_AA_DIENSTLEISTUNGSART
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case 26
                        Dim frmDef As CalneRio.F_A_T_OBRINO_RETTUNGSPUNKTE = New CalneRio.F_A_T_OBRINO_RETTUNGSPUNKTE
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                    Case Else
                        Dim lID As Integer
                        ' Follows the same first-match and False-on-miss rules as the FBW lookup,
                        ' but against GetTabelePlanung_OBRINO.
                        Dim tmp As List(Of CalbeTra.MyList) = WfpNGgen.C_Gen.GetTabelePlanung_OBRINO()
                        lID = CInt("0" & SelID)
                        Dim fromArray = tmp.Select(Function(t) t).Where(Function(t) t.ID = lID).FirstOrDefault
                        If IsNothing(fromArray) Then
                            Return False
                        End If
                        Dim frmTime = New CalneRio.F_A_TABLE_UNI
                        bolSuccess = frmTime.Run(bolReadOnly, fromArray.Tag, fromArray.Name)
                        frmTime.Dispose() : frmTime = Nothing

                End Select

            ' Five fixed forms for IDs 1 to 5, each returning its Run result. Any other ID does
            ' nothing and returns False.
            Case "TABELLE_FOERDER"
                Select Case SelID
                    Case 1
                        Dim frmDef As CalneRio.F_A_T_FOERDER_BEREICH = New CalneRio.F_A_T_FOERDER_BEREICH
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()
                    Case 2
                        Dim frmDef As CalneRio.F_A_T_FOERDER_KATEGORIE = New CalneRio.F_A_T_FOERDER_KATEGORIE
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()
                    Case 3
                        Dim frmDef As CalneRio.F_A_T_FOERDER_LEISTUNGSBEREICH = New CalneRio.F_A_T_FOERDER_LEISTUNGSBEREICH
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()
                    Case 4
                        Dim frmDef As CalneRio.F_A_T_FOERDER_MASSNAHME = New CalneRio.F_A_T_FOERDER_MASSNAHME
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()
                    Case 5
                        Dim frmDef As CalneRio.F_A_T_FOERDER_LEISTUNGEN = New CalneRio.F_A_T_FOERDER_LEISTUNGEN
                        bolSuccess = frmDef.Run(bolReadOnly)
                        frmDef.Dispose()

                End Select

            ' Fixed forms for IDs 1 to 10 and 12 to 15. ID 11 and IDs outside that range do
            ' nothing. No branch stores Run's result, so every KLR table returns False.
            Case "TABELLE_KLR"
                Select Case SelID

                    Case 1
                        frmTmp = New CalneRio.F_A_T_KLR_BEREICH
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 2
                        frmTmp = New CalneRio.F_A_T_KLR_BETRIEBSNR
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 3
                        frmTmp = New CalneRio.F_A_T_KLR_ERLOESGRUPPE
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 4
                        frmTmp = New CalneRio.F_A_T_KLR_ERLOSART
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 5
                        frmTmp = New CalneRio.F_A_T_KLR_GRUPPE
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 6
                        frmTmp = New CalneRio.F_A_T_KLR_KOSTENART
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 7
                        frmTmp = New CalneRio.F_A_T_KLR_KOSTENFAKTOR
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 8
                        frmTmp = New CalneRio.F_A_T_KLR_KOSTENTRAEGER
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 9
                        frmTmp = New CalneRio.F_A_T_KLR_LOHNARTEN
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 10
                        frmTmp = New CalneRio.F_A_T_KLR_MITARBEIT_FUNKT
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 12
                        frmTmp = New CalneRio.F_A_TSM_KLR_SOLLSTUNDEN
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 13
                        frmTmp = New CalneRio.F_A_T_KLR_STUNDENFAKTOR
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 14
                        frmTmp = New CalneRio.F_A_T_KLR_TAETIGKEIT
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                    Case 15
                        frmTmp = New CalneRio.F_A_T_KLR_ZAHLART
                        frmTmp.Run(bolReadOnly)
                        frmTmp.Dispose() : frmTmp = Nothing

                End Select

            ' Prefix tests run in this order and the first match wins. A tag that matches none of
            ' them does nothing and returns False. Left returns the whole string when it is
            ' shorter than the count, so a short tag simply fails the comparison.
            Case Else

                ' Every tag beginning with ADR lands here, so none of the later prefix tests ever
                ' sees such a tag.
                If Left(tvSelectedNode, 3) = "ADR" Then

                    Dim tmp As String = tvSelectedNode
                    ' ADR_ALL is sent to the launcher as plain ADR. Every other ADR tag is passed
                    ' as it is.
                    If tvSelectedNode = "ADR_ALL" Then tmp = "ADR"

                    CalneRio.c_mdiRun.RunF_Adr(MainForm, SelID, tmp)

                ElseIf tvSelectedNode = "HAB_FORM" Then

                    c_mdiRun.RunF_Holz(MainForm, SelID)

                ElseIf tvSelectedNode = "HAB" _
                       OrElse Left(tvSelectedNode, 10) = "HAB_KOMBI_" Then

                    ' Matches the exact tag HAB or any tag starting with the 10 characters
                    ' HAB_KOMBI_. Both open the same form for the ID, and the suffix is not passed
                    ' on.
                    c_hab.OpenHabForm(MainForm, SelID)

                ElseIf Left(tvSelectedNode, 6) = "RECHFA" Then

                    ' The full tag, suffix included, is passed to the launcher.
                    c_mdiRun.RunF_Rech(MainForm, SelID, tvSelectedNode)

                ElseIf Left(tvSelectedNode, 9) = "ANGEBOTFA" Then

                    ' Mid is 1-based and returns an empty string when the start lies past the end,
                    ' so character 10 is skipped. ANGEBOTFA, or ANGEBOTFA plus one character, does
                    ' nothing and returns False. ANGEBOTFA_X gives Mid(...,11) = "X" and opens.
                    If Mid(tvSelectedNode, 11) <> "" Then

                        c_mdiRun.RunF_Angebot(MainForm, SelID, tvSelectedNode)

                    End If


                ElseIf Left(tvSelectedNode, 12) = "HOLZVERTRAGE" Then

                    ' The 12-character prefix is the whole of HOLZVERTRAGE, so both the bare tag
                    ' and any longer tag starting with it go here with the whole tag.
                    c_mdiRun.RunF_Vertrag(MainForm, SelID, tvSelectedNode)

                ElseIf Left(tvSelectedNode, 12) = "FREIOBJEKTE_" Then

                    frmTmp = New CalneRio.F_A_GTO
                    ' Substring(12) strips the 12-character FREIOBJEKTE_ prefix and passes the
                    ' rest first, e.g. FREIOBJEKTE_ABC gives ABC, followed by the flag and the ID.
                    ' The result is stored.
                    bolSuccess = frmTmp.Run(tvSelectedNode.Substring(12), bolReadOnly, SelID)
                    frmTmp.dispose()

                ElseIf tvSelectedNode.StartsWith("CN") Then

                    ' RunCn's result becomes the return value unless the follow-up below replaces
                    ' it. The two trailing arguments are fixed at False.
                    bolSuccess = RunCn(tvSelectedNode, bolReadOnly, SelID, False, False)

                    ' The follow-up runs only for a positive ID, so a zero or negative ID stops
                    ' after RunCn.
                    If SelID > 0 Then

                        ' Looks up the menu entry for this exact tag. Single quotes in the tag are
                        ' doubled so the value stays inside the SQL string literal.
                        Dim conTable As Data.DataTable = C_Data.Table("SELECT ID, FORM_NAME  FROM CUSTOM_MENU WHERE NODE_TAG = '" & tvSelectedNode.Replace("'", "''") & "'")

                        ' The row count is tested first, so Rows(0) is never read from an empty
                        ' table. Only the first row is used, and a missing row or an empty
                        ' FORM_NAME leaves RunCn's result in place.
                        If conTable.Rows.Count > 0 AndAlso Not conTable.Rows(0)("FORM_NAME").ToString = "" Then
                            ' Maps the form name and the ID to a node tag. An empty string means
                            ' no node was found, and RunCn's result stands.
                            Dim infData As String = C_Module.getNodeByFormName(conTable.Rows(0)("FORM_NAME").ToString, SelID)

                            If infData <> "" Then
                                ' Re-enters this method with the found tag and bolNew False. That
                                ' tag therefore passes through CheckIdsExist and the full dispatch
                                ' again, and its result replaces RunCn's.
                                bolSuccess = tsb_Bearbeiten(MainForm, infData, SelID, bolReadOnly, False)
                            End If
                        End If
                        conTable = Nothing

                    End If

                ElseIf Left(tvSelectedNode, 12) = "LAGER_GRUPPE" Then

                    ' Any tag starting with the 12 characters LAGER_GRUPPE opens F_Lager for the
                    ' ID and stores the result; the suffix is not passed on. HOLZLAGER_GRUPPE tags
                    ' never match here because their first 12 characters differ.
                    Dim frmDef As F_Lager = New F_Lager
                    bolSuccess = frmDef.Run(SelID, bolReadOnly)
                    frmDef.Dispose()

                ElseIf Left(tvSelectedNode, 16) = "HOLZLAGER_GRUPPE" Then

                    ' The group number is the text after the 16-character HOLZLAGER_GRUPPE prefix:
                    ' HOLZLAGER_GRUPPE7 gives Mid(...,17) = "7" and then 7. An empty or
                    ' non-numeric tail makes CInt throw an InvalidCastException. The launcher's
                    ' result is not stored, so this branch returns False.
                    c_mdiRun.RunF_HolzLager(MainForm, CInt(Mid(tvSelectedNode, 17)), SelID, bolReadOnly)

                End If

        End Select

        ' Every branch that did not return early ends here and returns whatever it stored, or
        ' False.
        Return bolSuccess

    End Function

End Class
