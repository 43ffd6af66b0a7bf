' Translates DevExpress grid column captions into the current language by looking up each column's
' FieldName and picking a text from one of three string collections. The constructor loads those
' collections once, so it must run before any caption method is used. ColumnCaptionHab,
' ColumnCaptionLos and ColumnCaptionPolter each handle one GridColumn per call and return True
' when they recognise the field, or when it matches one of their accepted prefixes. For
' unrecognised fields, ColumnCaptionHab hides the column, while the other two only remove it from
' the customization form. SetDefaultColumns is independent of the collections and reduces a
' GridView to a given ordered list of visible columns.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports JalviVia.C_GridDX

''' <summary> Columns Caption Polters </summary>
Public Class C_ColumnCaptionHab

    ''' <summary>
    ''' Localized texts loaded with group 0. The caption methods index it with numeric IDs written
    ''' as string keys. A Microsoft.VisualBasic.Collection raises an error for a key it does not
    ''' hold instead of returning Nothing, so each ID used below has to be present in the collection
    ''' it is read from.
    ''' </summary>
    Private ReadOnly ColString0 As Collection
    ''' <summary>
    ''' Localized texts loaded with group 1. Most ColumnCaptionHab and all ColumnCaptionPolter
    ''' captions are read from here.
    ''' </summary>
    Private ReadOnly ColString1 As Collection
    ''' <summary>
    ''' Localized texts loaded with group 2. They are used for TROCKEN and WASSERGEHALT and for the
    ''' " (n)" captions in ColumnCaptionLos and ColumnCaptionPolter. VB identifiers ignore case, so
    ''' Colstring2 and ColString2 would name the same field.
    ''' </summary>
    Private ReadOnly Colstring2 As Collection

    ''' <summary>
    ''' Aufbau der Sp.Überschriften
    ''' </summary>
    Public Sub New()

        ' Group 0 ID list. Some IDs also appear in the group 1 list, for example 576, 567, 573 and
        ' 2259, and the group argument decides which text comes back. ColumnCaptionLos reads "576"
        ' from ColString0 for SUM_HAB_KUBATUR, while ColumnCaptionPolter reads "576" from
        ' ColString1 for the same field name.
        ColString0 = WfpLocCore.C_Loc.LoadColString(0, "317,318,319,320,321,322,324,436,437,438,439,442,447,451,455,459,463,467,471,475,486,490,494,498,502,506,510,514,518,519,521,522,523,524,525,526,527,528,529,530,531,532,533,534,535,536,537,538,539,540,541,542,567,573,576,910,911,912,913,914,950,1373,1772,1825,1826,1827,2095,2141,2181,2259,2806,2807,2957,2958,2959,2960,2966,3586,4575,2256", "") ' Column Caption 1
        ' Group 1 ID list. It covers the Hab captions, the Polter captions (563 onward and the
        ' 28xx/43xx/44xx IDs) and the ZUS_/RELTABLE fields of the Hab grid. The position of an ID
        ' in this string does not affect which field uses it; only the literal key in the Select
        ' Case branches does.
        ColString1 = WfpLocCore.C_Loc.LoadColString(1, "568,572,1461,566,576,571,575,567,569,570,573,574,868,483,507,495,431,487,491,949,503,723,340,515,499,1546,1550,1528,1547,2093,2116,2117,2114,2115,543,544,545,546,547,548,2257,549,550,551,552,558,559,560,561,562,553,554,555,556,557,2961,2962,2963,2964,2965,4416,4542,563,1374,1375,479,564,565,2077,924,2102,2259,2258,4533,2818,2819,2820,4381,4382,4383,4385,4386,4387,4384,2821,2822,2823,4392,4393,2824,2825,2826,4388,4389,2827,2828,2829,4390,4391,2830,2831,2832,4394,4395,4476,4477,4478,4479,4480,4481,5147", "") ' Column Caption 2
        ' Group 2 IDs are used only with a " (n)" suffix, except 1019 and 1020, which caption
        ' TROCKEN and WASSERGEHALT directly.
        Colstring2 = WfpLocCore.C_Loc.LoadColString(2, "1019,1020,489,490,491,494,497,498,501,502, 566,571,728, 950, 2926, 3317", "")
    End Sub

    ''' <summary>
    ''' Grid: bis auf die übergebenen Spalten alles verstecken
    ''' </summary>
    Public Sub SetDefaultColumns(ByVal gv As GridView, ByVal defColumns As List(Of String))
        ' alle Columns verstecken
        Dim i As Integer
        ' Auto width would stretch the columns to fill the view. Turning it off lets the later
        ' BestFitColumns call give each visible column its content width.
        gv.OptionsView.ColumnAutoWidth = False
        ' Every column is hidden first, so the only columns left visible are those made visible
        ' again from defColumns below.
        For i = 0 To gv.Columns.Count - 1
            gv.Columns(i).Visible = False
        Next
        ' die Default Columns sichtbar machen, Reihenfolge einstellen
        For i = 0 To defColumns.Count - 1
            ' wenn KLR_PROJEKT_NR keine Spalte im Grid ist -> NOTHING
            If gv.Columns(defColumns.Item(i)) IsNot Nothing Then
                ' The position in defColumns becomes the visible index. A skipped name does not
                ' shift later entries: with {"A","X","B"} and no column X, A gets index 0 and B
                ' gets index 2.
                gv.Columns(defColumns.Item(i)).VisibleIndex = i
                gv.Columns(defColumns.Item(i)).Visible = True
            End If
        Next
        ' This runs after visibility and order are final, so the sizing applies to the default
        ' columns only. It relies on auto width having been switched off at the top.
        gv.BestFitColumns()
    End Sub


    ''' <summary>
    ''' The Columns Caption auf aktuelle Sprache setzen 
    ''' </summary>
    Public Function ColumnCaptionHab(ByRef grCol As GridColumn) As Boolean
        ' True is the default result. Only the unknown-field branch at the end returns False, so
        ' HRD_ and RK_ columns report True whether or not their caption changed.
        ColumnCaptionHab = True
        ' Field names must match a Case string exactly. Any name not listed falls through to the
        ' prefix checks in Case Else.
        Select Case grCol.FieldName
            Case "DATUM"
                ' Each branch replaces the column's caption with the text stored under the given
                ' key. It does not change visibility.
                grCol.Caption = ColString1("4416") ' = "Datum"
            Case "NUMMER"
                grCol.Caption = ColString1("568") '"Aufnahmenr."
            Case "DM"
                grCol.Caption = ColString1("572") '"Durchmesser (mm)"
            Case "DM_CALC"
                grCol.Caption = ColString1("5147") '  = "Durchm. (berechn.)"
                ' Besides the caption, measurement columns get a numeric format pattern through
                ' gvColumnFormat. DM_CALC uses two decimals, while the volume and quantity columns
                ' below use "0.000".
                JalviVia.C_GridDX.gvColumnFormat(grCol, "0.00") ' Mesgröße vorbereiten
            Case "ERFASSUNGSART_GR"
                grCol.Caption = ColString1("1461") '  = "Vermessung"
            Case "HAB_LK_LOSNR"
                grCol.Caption = ColString1("566") '  = "Losnummer Lk"
            Case "KUBATUR"
                grCol.Caption = ColString1("576") ' = "Hab. Kubatur (fm)"
                JalviVia.C_GridDX.gvColumnFormat(grCol, "0.000") ' Mesgröße vorbereiten
            Case "LAENGE"
                grCol.Caption = ColString1("571") ' = "Hab. Länge (m)"
                ' The number of decimals comes from the LAENGE_DEC app setting and is read again
                ' on each call. StrDup repeats "0" that many times: a setting of 2 gives "0.00",
                ' and a setting of 0 gives the pattern "0.". A negative setting makes StrDup raise
                ' an ArgumentException.
                JalviVia.C_GridDX.gvColumnFormat(grCol, "0." & StrDup(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0")) ' Mesgröße vorbereiten
            Case "MENGE"
                grCol.Caption = ColString1("575") ' = "Einschlagsleistung"
                JalviVia.C_GridDX.gvColumnFormat(grCol, "0.000") ' Mesgröße vorbereiten
            Case "MENGE_RM"
                ' The MENGE_* quantity columns take their captions from ColString0, unlike most
                ' other fields here, and all get the three-decimal pattern.
                grCol.Caption = ColString0("910") '  = "Raummeter Schichtmaß"
                JalviVia.C_GridDX.gvColumnFormat(grCol, "0.000") ' Mesgröße vorbereiten
            Case "MENGE_ATTO"
                grCol.Caption = ColString0("912") '  = "Atro M."
                JalviVia.C_GridDX.gvColumnFormat(grCol, "0.000") ' Mesgröße vorbereiten
            Case "MENGE_SRM"
                grCol.Caption = ColString0("911") '  = "Srm"
                JalviVia.C_GridDX.gvColumnFormat(grCol, "0.000") ' Mesgröße vorbereiten
            Case "MENGE_MWH"
                grCol.Caption = ColString0("914") '  = "Menge (MWh)"
                JalviVia.C_GridDX.gvColumnFormat(grCol, "0.000") ' Mesgröße vorbereiten
            Case "MENGE_TRANSP"
                grCol.Caption = ColString0("3586") '  = "Transporteinheiten (TE)..
                JalviVia.C_GridDX.gvColumnFormat(grCol, "0.000") ' Mesgröße vorbereiten
            Case "MENGE_LUTRO"
                grCol.Caption = ColString0("913") '  = "l-Trophäe (Kubatur)"
                JalviVia.C_GridDX.gvColumnFormat(grCol, "0.000") ' Mesgröße vorbereiten
            Case "POLTER_NUMMER"
                grCol.Caption = ColString1("567") '  = "Poltername"
            Case "RINDE_WERT"
                grCol.Caption = ColString1("569") '  = "Rindenmaß"
            Case "RINDE_PROZENT_GRID"
                grCol.Caption = ColString1("570") '  = "Rinden-Prozent"
            Case "STK"
                grCol.Caption = ColString1("573") ' = "Hab. Stück"
            Case "TROCKEN"
                grCol.Caption = Colstring2("1019") ' = "Trocken"
            Case "UFAKT"
                grCol.Caption = ColString1("574") '  = "Ufakt (m)"
            Case "WASSERGEHALT"
                grCol.Caption = Colstring2("1020") ' = "Wasser"
            Case "ZOPFDURCHMESSER"
                grCol.Caption = ColString1("868") '  = "Zopfdurchmesser"
            Case "T_ERFASUNG_KURZ"
                grCol.Caption = ColString1("483") ' = "Erfassungsart Kurz"
            Case "T_ERFASUNG_LANG"
                grCol.Caption = ColString0("486") ' = "Erfassungsart Lang"
            Case "T_FARBE_KURZ"
                grCol.Caption = ColString1("507") '  = "Farbe Kurz"
            Case "T_FARBE_LANG"
                grCol.Caption = ColString0("510") ' = "Farbe Lang"
            Case "T_GKL_KURZ"
                grCol.Caption = ColString1("495") ' = "GK Klasse Kurz"
            Case "T_GKL_LANG"
                grCol.Caption = ColString0("498") ' = "GK Klasse Lang"
            Case "T_HABART_KURZ"
                grCol.Caption = ColString1("431") '  = "Holzart/Sorte Kurz"
            Case "T_HABART_LANG"
                grCol.Caption = ColString0("442") ' = "Holzart/Sorte Lang"
            Case "T_HOLZART_KURZ"
                grCol.Caption = ColString1("487") ' = "Holzart Kurz"
            Case "T_HOLZART_LANG"
                grCol.Caption = ColString0("490") ' = "Holzart Lang"
            Case "T_HOLZSORTE_KURZ"
                grCol.Caption = ColString1("491") '  = "Holzsorte Kurz"
            Case "T_HOLZSORTE_LANG"
                grCol.Caption = ColString0("494") ' = "Holzsorte Lang"
            Case "T_KALAMITAET_KURZ"
                grCol.Caption = ColString1("949") '  = "Kalamität Kurz"
            Case "T_KLST_KURZ"
                grCol.Caption = ColString1("503") '  = "Klassierung Kurz"
            Case "T_KLST_LANG"
                grCol.Caption = ColString0("506") '  = "Klassierung Lang"
            Case "T_ME_KURZ"
                grCol.Caption = ColString1("723") ' = "Maßeinheit"
            Case "T_ME_LANG"
                grCol.Caption = ColString0("514") ' = "Maßeinheit Lang"
            Case "T_NA_KURZ"
                grCol.Caption = ColString1("340") ' = "Nadelart Kurz"
            Case "T_RINDENKENNZ_KURZ"
                grCol.Caption = ColString1("515") '  = "Rindenkennzeichen Kurz"
            Case "T_RINDENKENNZ_LANG"
                grCol.Caption = ColString0("518") '  = "Rindenkennzeichen Lang"
            Case "T_STKL_KURZ"
                grCol.Caption = ColString1("499") ' = "Stammklassifizierung Kurz"
            Case "T_STKL_LANG"
                grCol.Caption = ColString0("502") '  = "Stammklassifizierung Lang"
            Case "T_QUASATOR_LANG"
                grCol.Caption = ColString0("950") '  = "Herkunft Lang"
            Case "WO_KURZ"
                grCol.Caption = ColString0("2806") '  = "Wertholzklasse Kurz"
            Case "WO_LANG"
                grCol.Caption = ColString0("2807") '  = "Wertholzklasse Lang"
            Case "T_KLR_BETRIEBSNR_NR"
                grCol.Caption = ColString1("1546") ' = "Lk-Betriebsnr."
            Case "T_KLR_BETRIEBSNR_LANG"
                grCol.Caption = ColString0("1772") '  = "Lk_Betr.Bezeichnung"
            Case "T_KLR_PROJEKT_NR"
                grCol.Caption = ColString1("1550") ' = "Projekt"
            Case "T_KLR_PROJEKT_LANG"
                grCol.Caption = ColString0("2141") '  = "Projektbezeichn."
            Case "T_KLR_KOSTENTRAEGER_NUMMER"
                grCol.Caption = ColString1("1528") ' = "Kostenträger_Lang"
            Case "T_KLR_ERLOESGRUPPE_NUMMER"
                grCol.Caption = ColString1("1547") ' = "Erlösgruppe"
            Case "OBRINO_KOPF_KURZ"
                grCol.Caption = ColString1("4542") ' = "Holzherstellungsverfahren"
            Case "AUFTRAG_NUMMER"
                grCol.Caption = ColString1("2093") ' = "Auftragsnummer"
            Case "AUFTRAG_NAME"
                grCol.Caption = ColString0("2095") '  = "Auftragsbezeichnung"
            Case "ABFRACHTUNGS_ORT"
                grCol.Caption = ColString0("4575") '  = "Abfrachtungsort"


            ' The group 0 text for 2259 is used here. ColumnCaptionPolter uses the group 1 text
            ' under the same key for this field.
            Case "NL_POLTER_ID"
                grCol.Caption = ColString0("2259")
            Case "ID"
                ' This caption is a fixed literal and stays the same in every language.
                grCol.Caption = "ID"
            Case "WO1"
                ' WO1 to WO6 map to consecutive IDs 317 to 322. The _LANG variants for WO1 to WO3
                ' use 1825 to 1827.
                grCol.Caption = ColString0("317")
            Case "WO2"
                grCol.Caption = ColString0("318")
            Case "WO3"
                grCol.Caption = ColString0("319")
            Case "WO4"
                grCol.Caption = ColString0("320")
            Case "WO5"
                grCol.Caption = ColString0("321")
            Case "WO6"
                grCol.Caption = ColString0("322")

            Case "WO1_LANG"
                grCol.Caption = ColString0("1825")
            Case "WO2_LANG"
                grCol.Caption = ColString0("1826")
            Case "WO3_LANG"
                grCol.Caption = ColString0("1827")
            Case "ORTSNAME"
                grCol.Caption = ColString0("324")

                ' new
            Case "SCHALE_BRUTTO_G"
                ' These weighing and remark fields read group 1 IDs 2114 to 2117 and 2257.
                grCol.Caption = ColString1("2116")
            Case "SCHALE_NETTO_G"
                grCol.Caption = ColString1("2117")
            Case "LKW_BRUTTO_TO"
                grCol.Caption = ColString1("2114")
            Case "LKW_TARA_TO"
                grCol.Caption = ColString1("2115")
            Case "BEMERKUNG"
                grCol.Caption = ColString1("2257")

            ' The Hab grid captions T_RELTABLE1_KURZ to T_RELTABLE5_KURZ from group 1 IDs 543 to
            ' 547. ColumnCaptionLos uses group 0 IDs 522 to 526 and ColumnCaptionPolter uses group
            ' 1 IDs 2818 onward for the same field names, so the caption depends on which method
            ' is called.
            Case "T_RELTABLE1_KURZ"
                grCol.Caption = ColString1("543") ' = Eigenjagdbezirk
            Case "T_RELTABLE2_KURZ"
                grCol.Caption = ColString1("544") ' = Gemeinschaftsjagdbezirk
            Case "T_RELTABLE3_KURZ"
                grCol.Caption = ColString1("545") ' = Schutzgebiet
            Case "T_RELTABLE4_KURZ"
                grCol.Caption = ColString1("546") ' = Eigentumsart
            Case "T_RELTABLE5_KURZ"
                grCol.Caption = ColString1("547") ' = Schutzwald
            ' The ZUS_ free fields use five consecutive IDs per kind: dates 548 to 552, texts 553
            ' to 557, numbers 558 to 562 and bits 2961 to 2965.
            Case "ZUS_FREIDATUM1"
                grCol.Caption = ColString1("548") ' = Freidatum 1
            Case "ZUS_FREIDATUM2"
                grCol.Caption = ColString1("549") ' = Freidatum 2
            Case "ZUS_FREIDATUM3"
                grCol.Caption = ColString1("550") ' = Freidatum 3
            Case "ZUS_FREIDATUM4"
                grCol.Caption = ColString1("551") ' = Freidatum 4
            Case "ZUS_FREIDATUM5"
                grCol.Caption = ColString1("552") ' = Freidatum 5
            Case "ZUS_FREINUM1"
                grCol.Caption = ColString1("558") ' = Freinummer 1
            Case "ZUS_FREINUM2"
                grCol.Caption = ColString1("559") ' = Freinummer 2
            Case "ZUS_FREINUM3"
                grCol.Caption = ColString1("560") ' = Freinummer 3
            Case "ZUS_FREINUM4"
                grCol.Caption = ColString1("561") ' = Freinummer 4
            Case "ZUS_FREINUM5"
                grCol.Caption = ColString1("562") ' = Freinummer 5
            Case "ZUS_FREITEXT1"
                grCol.Caption = ColString1("553") ' = Freitext 1
            Case "ZUS_FREITEXT2"
                grCol.Caption = ColString1("554") ' = Freitext 2
            Case "ZUS_FREITEXT3"
                grCol.Caption = ColString1("555") ' = Freitext 3
            Case "ZUS_FREITEXT4"
                grCol.Caption = ColString1("556") ' = Freitext 4
            Case "ZUS_FREITEXT5"
                grCol.Caption = ColString1("557") ' = Freitext 5
            Case "ZUS_FREIBIT1"
                grCol.Caption = ColString1("2961") ' = Freibit 1
            Case "ZUS_FREIBIT2"
                grCol.Caption = ColString1("2962") ' = Freibit 2
            Case "ZUS_FREIBIT3"
                grCol.Caption = ColString1("2963") ' = Freibit 3
            Case "ZUS_FREIBIT4"
                grCol.Caption = ColString1("2964") ' = Freibit 4
            Case "ZUS_FREIBIT5"
                grCol.Caption = ColString1("2965") ' = Freibit 5


            Case Else
                ' ########## erweiterte KopfFelder
                If grCol.FieldName.StartsWith("HRD_") Then
                    If Not grCol.CustomizationSearchCaption = "" Then ' leer = nicht gefunden (Suche) -> Invisible
                        grCol.Caption = grCol.CustomizationSearchCaption
                    End If
                ElseIf grCol.FieldName.StartsWith("RK_") Then
                    If Not grCol.CustomizationSearchCaption = "" Then ' leer = nicht gefunden (Suche) -> Invisible
                        grCol.Caption = grCol.CustomizationSearchCaption
                    End If
                Else
                    ' Any other field is hidden and locked against moving. The False result tells
                    ' the caller the column is unknown to this grid.
                    grCol.Visible = False
                    grCol.OptionsColumn.AllowMove = False
                    Return False
                End If
        End Select
    End Function

    ''' <summary>
    ''' The Columns Caption auf aktuelle Sprache setzen 
    ''' </summary>
    Public Function ColumnCaptionLos(ByRef pGridColByRef As GridColumn) As Boolean
        ' No default result is set before this Select Case. Every matched branch reaches the
        ' Return True at the end, and only the Case Else can return False.
        Select Case pGridColByRef.FieldName
            Case "LOSNR"
                pGridColByRef.Caption = ColString0("542") ' "Losnummer"
            Case "DATUM_LOS"
                pGridColByRef.Caption = ColString0("1373") ' "Losdatum"
            Case "ADR_KURZ"
                pGridColByRef.Caption = ColString0("519") ' "Lieferant"
            Case "SUM_HAB_KUBATUR"
                ' The same keys used by ColumnCaptionPolter for these two fields are read from
                ' group 0 here, so the two grids may show different texts.
                pGridColByRef.Caption = ColString0("576") ' "Einschlagsvolumen"
            Case "SUM_HAB_STK"
                pGridColByRef.Caption = ColString0("573") ' "Einschlagsstück"

            Case "T_ZUGANGSART_LANG"
                ' The trailing comments on these lines repeat the field names rather than the
                ' displayed text.
                pGridColByRef.Caption = ColString0("447") ' "T_ZUGANGSART_LANG"
            Case "T_LIEFERART_VK_LANG"
                pGridColByRef.Caption = ColString0("451") '  "T_LIEFERART_VK_LANG"
            Case "T_LIEFERART_EK_LANG"
                pGridColByRef.Caption = ColString0("455") ' "T_LIEFERART_EK_LANG"
            Case "T_EINSCHLAGSART_LANG"
                pGridColByRef.Caption = ColString0("459") ' "T_EINSCHLAGSART_LANG"
            Case "T_RUECKEART_LANG"
                pGridColByRef.Caption = ColString0("463") ' "T_RUECKEART_LANG"
            Case "T_ABFUHR_LANG"
                pGridColByRef.Caption = ColString0("467") ' "T_ABFUHR_LANG"
            Case "LAGERORT"
                pGridColByRef.Caption = ColString0("521") '  "LAGERORT"

            Case "T_PROJEKT_LANG"
                pGridColByRef.Caption = ColString0("471") '  "T_PROJEKT_LANG"
            Case "T_OBJEKT_LANG"
                pGridColByRef.Caption = ColString0("475") ' "T_OBJEKT_LANG"

            ' This uses ID 2181, while ColumnCaptionHab captions the same field name with 4575.
            Case "ABFRACHTUNGS_ORT"
                pGridColByRef.Caption = ColString0("2181") ' "ABFRACHTUNGS_ORT"

            Case "DATUM_FREIGABE"
                ' DATUM_FREIGABE, USERS_FREIG_KURZ, DATUM_GESPERRT and USERS_GESP_KURZ use the
                ' consecutive group 0 IDs 436 to 439.
                pGridColByRef.Caption = ColString0("436") '  "DATUM_FREIGABE"
            Case "USERS_FREIG_KURZ"
                pGridColByRef.Caption = ColString0("437") '  "USERS_FREIG_KURZ"
            Case "DATUM_GESPERRT"
                pGridColByRef.Caption = ColString0("438") ' "DATUM_GESPERRT"
            Case "USERS_GESP_KURZ"
                pGridColByRef.Caption = ColString0("439") ' "USERS_GESP_KURZ"
            Case "T_RELTABLE1_KURZ"
                pGridColByRef.Caption = ColString0("522") ' "Eigenjagd_Kurz"
            Case "T_RELTABLE2_KURZ"
                pGridColByRef.Caption = ColString0("523") ' "Gemeinschaftsjagd_Kurz"
            Case "T_RELTABLE3_KURZ"
                pGridColByRef.Caption = ColString0("524") ' "Schutzgebiet_Kurz"
            Case "T_RELTABLE4_KURZ"
                pGridColByRef.Caption = ColString0("525") ' "Eigentumsart_Kurz"
            Case "T_RELTABLE5_KURZ"
                pGridColByRef.Caption = ColString0("526") ' "Schutzwald_Kurz"
            Case "FREIDATUM1"
                ' The Los free fields use consecutive group 0 IDs: dates 527 to 531, texts 532 to
                ' 536 and numbers 537 to 541.
                pGridColByRef.Caption = ColString0("527") ' "FREIDATUM1"
            Case "FREIDATUM2"
                pGridColByRef.Caption = ColString0("528") ' "FREIDATUM2"
            Case "FREIDATUM3"
                pGridColByRef.Caption = ColString0("529") ' "FREIDATUM3"
            Case "FREIDATUM4"
                pGridColByRef.Caption = ColString0("530") ' "FREIDATUM4"
            Case "FREIDATUM5"
                pGridColByRef.Caption = ColString0("531") ' "FREIDATUM5"
            Case "FREITEXT1"
                pGridColByRef.Caption = ColString0("532") ' "FREITEXT1"
            Case "FREITEXT2"
                pGridColByRef.Caption = ColString0("533") ' "FREITEXT2"
            Case "FREITEXT3"
                pGridColByRef.Caption = ColString0("534") ' "FREITEXT3"
            Case "FREITEXT4"
                pGridColByRef.Caption = ColString0("535") ' "FREITEXT4"
            Case "FREITEXT5"
                pGridColByRef.Caption = ColString0("536") ' "FREITEXT5"
            Case "FREINUM1"
                pGridColByRef.Caption = ColString0("537") ' "FREINUM1"
            Case "FREINUM2"
                pGridColByRef.Caption = ColString0("538") ' "FREINUM2"
            Case "FREINUM3"
                pGridColByRef.Caption = ColString0("539") ' "FREINUM3"
            Case "FREINUM4"
                pGridColByRef.Caption = ColString0("540") ' "FREINUM4"
            Case "FREINUM5"
                pGridColByRef.Caption = ColString0("541") ' "FREINUM5"

            Case "FREIBIT1"
                ' FREIBIT1 reads 2966, while FREIBIT2 to FREIBIT5 read 2957 to 2960. The mapping
                ' is not a simple offset.
                pGridColByRef.Caption = ColString0("2966") ' "Bit 1"
            Case "FREIBIT2"
                pGridColByRef.Caption = ColString0("2957") ' "Bit 2"
            Case "FREIBIT3"
                pGridColByRef.Caption = ColString0("2958") ' "Bit 3"
            Case "FREIBIT4"
                pGridColByRef.Caption = ColString0("2959") ' "Bit 4"
            Case "FREIBIT5"
                pGridColByRef.Caption = ColString0("2960") ' "Bit 5"

            Case "HA_K_N"
                ' The " (n)" suffix is appended after the lookup and is not localized. If key
                ' "489" holds "Kubatur", the caption becomes "Kubatur (n)".
                pGridColByRef.Caption = Colstring2("489") & " (n)" ' "Kubatur/Haens. Lieferung (n)"
            Case "HA_L_N"
                pGridColByRef.Caption = Colstring2("490") & " (n)" ' "Länge/Haens. Lieferung (n)"
            Case "HS_K_N"
                pGridColByRef.Caption = Colstring2("491") & " (n)" ' "Kubatur/Hölzen. Lieferung (n)"
            Case "HS_L_N"
                pGridColByRef.Caption = Colstring2("494") & " (n)" ' "Länge/Hölzen. Lieferung (n)"
            Case "GKL_K_N"
                pGridColByRef.Caption = Colstring2("497") & " (n)" ' "Kubatur/GK-Klasse (n)"
            Case "GKL_L_N"
                pGridColByRef.Caption = Colstring2("498") & " (n)" ' "Länge/GK-Klasse (n)"
            Case "STKL_K_N"
                pGridColByRef.Caption = Colstring2("501") & " (n)" ' "Kubatur Stammklassifikation (n)"
            Case "STKL_L_N"
                pGridColByRef.Caption = Colstring2("502") & " (n)" ' "Länge Stammklassifikation (n)"
            Case "LAENGE_N"
                pGridColByRef.Caption = Colstring2("571") & " (n)" ' "Länge (n)"
            Case "POLTER_N"
                ' Unlike the neighbouring " (n)" captions, POLTER_N takes its base text from group
                ' 0 rather than group 2.
                pGridColByRef.Caption = ColString0("567") & " (n)"
            Case "MENGE_N"
                pGridColByRef.Caption = Colstring2("2926") & " (n)"
            Case "KUNDE_N"
                pGridColByRef.Caption = Colstring2("728") & " (n)"
            Case "RECH_N"
                pGridColByRef.Caption = Colstring2("3317") & " (n)"
            Case "QUASATOR_N"
                pGridColByRef.Caption = Colstring2("950") & " (n)"
            Case "BEMERKUNG"
                ' BEMERKUNG uses group 0 ID 2256 here, while ColumnCaptionPolter uses group 1 ID
                ' 2258 and ColumnCaptionHab uses group 1 ID 2257.
                pGridColByRef.Caption = ColString0("2256")

            Case Else
                ' ########## erweiterte KopfFelder
                If Not (pGridColByRef.FieldName.StartsWith("STK_HABART") OrElse pGridColByRef.FieldName.StartsWith("KUB_HABART")) Then
                    ' An unsupported column is only removed from the column chooser. Its Visible
                    ' state is not changed here, unlike the unknown-field branch of
                    ' ColumnCaptionHab.
                    pGridColByRef.OptionsColumn.ShowInCustomizationForm = False
                    Return False
                End If
        End Select
        ' This is reached by every matched case and by the STK_HABART/KUB_HABART prefixes.
        Return True
    End Function

    ''' <summary>
    ''' Columns Caption Polter auf aktuelle Sprache setzen 
    ''' </summary>
    Public Function ColumnCaptionPolter(ByRef pGridColByRef As GridColumn) As Boolean
        ' The Polter grid reuses several field names from the other grids, such as NUMMER,
        ' BEMERKUNG and FREIDATUM1. Because they resolve to different IDs here, the same field can
        ' carry a different caption in each grid.
        Select Case pGridColByRef.FieldName
            Case "NUMMER"
                pGridColByRef.Caption = ColString1("563") ' = "Polternummer/Nr"
            Case "DATUM_POLTER"
                pGridColByRef.Caption = ColString1("1374") ' = "Poltererstellg.Dat"
            Case "LAGERPLATZ"
                pGridColByRef.Caption = ColString1("1375") ' = "Lagerplatz"
            Case "T_ABFUHRSTATUS_LANG"
                pGridColByRef.Caption = ColString1("479") ' = "Abfuhr Stati..."
            Case "LATITUDE"
                pGridColByRef.Caption = ColString1("564") ' = "Breitengrad"
            Case "LONGITUDE"
                pGridColByRef.Caption = ColString1("565") ' = "Längengrad"
            Case "T_WEGEZUSTAND_LANG"
                pGridColByRef.Caption = ColString1("2077") ' = "Wegezustand"
            Case "T_GEMEINDE_LANG"
                pGridColByRef.Caption = ColString1("924") ' = "Gemeinde"
            Case "IST_HOLZSCHUTZ"
                pGridColByRef.Caption = ColString1("2102") ' = "Holzschutz"
            Case "NL_POLTER_ID"
                ' This reads the group 1 text for 2259. ColumnCaptionHab reads the group 0 text
                ' for the same key and field.
                pGridColByRef.Caption = ColString1("2259") ' = "Verknüpfung zum Naßlagerpoltertyp (intern)"
            Case "BEMERKUNG"
                pGridColByRef.Caption = ColString1("2258") ' = Bemerkung (Info)
            Case "BEMERKUNG_EXTERN"
                pGridColByRef.Caption = ColString1("4533") ' = Bemerkung extern (Info)
            Case "SUM_HAB_KUBATUR"
                pGridColByRef.Caption = ColString1("576") ' = "Volumen"
            Case "SUM_HAB_STK"
                pGridColByRef.Caption = ColString1("573") ' = "Stück (Stk)"
            Case "FREIDATUM1"
                ' The first three free fields of each kind use 28xx IDs, and the fourth and fifth
                ' use 43xx IDs. Both ranges appear in the group 1 list.
                pGridColByRef.Caption = ColString1("2821") ' = "Freidatum 1"
            Case "FREIDATUM2"
                pGridColByRef.Caption = ColString1("2822") ' = "Freidatum 2"
            Case "FREIDATUM3"
                pGridColByRef.Caption = ColString1("2823") ' = "Freidatum 3"
            Case "FREIDATUM4"
                pGridColByRef.Caption = ColString1("4392") ' = "Freidatum 4"
            Case "FREIDATUM5"
                pGridColByRef.Caption = ColString1("4393") ' = "Freidatum 5"
            Case "FREITEXT1"
                pGridColByRef.Caption = ColString1("2824") ' = "Freitext 1"
            Case "FREITEXT2"
                pGridColByRef.Caption = ColString1("2825") ' = "Freitext 2"
            Case "FREITEXT3"
                pGridColByRef.Caption = ColString1("2826") ' = "Freitext 3"
            Case "FREITEXT4"
                pGridColByRef.Caption = ColString1("4388") ' = "Freitext 4"
            Case "FREITEXT5"
                pGridColByRef.Caption = ColString1("4389") ' = "Freitext 5"
            Case "FREINUM1"
                pGridColByRef.Caption = ColString1("2827") ' = "Freinummer 1"
            Case "FREINUM2"
                pGridColByRef.Caption = ColString1("2828") ' = "Freinummer 2"
            Case "FREINUM3"
                pGridColByRef.Caption = ColString1("2829") ' = "Freinummer 3"
            Case "FREINUM4"
                pGridColByRef.Caption = ColString1("4390") ' = "Freinummer 4"
            Case "FREINUM5"
                pGridColByRef.Caption = ColString1("4391") ' = "Freinummer 5"
            Case "FREICHECK1"
                ' Only the Polter grid has FREICHECK fields. They use IDs 2830 to 2832 and 4394 to
                ' 4395.
                pGridColByRef.Caption = ColString1("2830") ' = "Freicheck 1"
            Case "FREICHECK2"
                pGridColByRef.Caption = ColString1("2831") ' = "Freicheck 2"
            Case "FREICHECK3"
                pGridColByRef.Caption = ColString1("2832") ' = "Freicheck 3"
            Case "FREICHECK4"
                pGridColByRef.Caption = ColString1("4394") ' = "Freicheck 4"
            Case "FREICHECK5"
                pGridColByRef.Caption = ColString1("4395") ' = "Freicheck 5"
            Case "T_RELTABLE1_KURZ"
                ' RELTABLE1 to RELTABLE3 use 2818 to 2820 and RELTABLE4 to RELTABLE10 use 4381 to
                ' 4387, so the index in the field name does not map directly onto the ID.
                pGridColByRef.Caption = ColString1("2818") ' = "Eigenjagdbezirk"
            Case "T_RELTABLE2_KURZ"
                pGridColByRef.Caption = ColString1("2819") ' = "Gemeinschaftsjagdbezirk"
            Case "T_RELTABLE3_KURZ"
                pGridColByRef.Caption = ColString1("2820") ' = "Schutzgebiet"
            Case "T_RELTABLE4_KURZ"
                pGridColByRef.Caption = ColString1("4381") ' = "Eigentumsart"
            Case "T_RELTABLE5_KURZ"
                pGridColByRef.Caption = ColString1("4382") ' = "Schutzwald"
            Case "T_RELTABLE6_KURZ"
                pGridColByRef.Caption = ColString1("4383") ' = "Relationstabelle 6"
            Case "T_RELTABLE7_KURZ"
                pGridColByRef.Caption = ColString1("4384") ' = "Relationstabelle 7"
            Case "T_RELTABLE8_KURZ"
                pGridColByRef.Caption = ColString1("4385") ' = "Relationstabelle 8"
            Case "T_RELTABLE9_KURZ"
                pGridColByRef.Caption = ColString1("4386") ' = "Relationstabelle 9"
            Case "T_RELTABLE10_KURZ"
                pGridColByRef.Caption = ColString1("4387") ' = "Relationstabelle 10"
            Case "T_LANDKREIS_LANG"
                ' The regional fields use group 1 IDs 4477 to 4481.
                pGridColByRef.Caption = ColString1("4477") ' = "Landkreis" 
            Case "T_BUNDESLAND_KURZ"
                pGridColByRef.Caption = ColString1("4478") ' = "Bundesland-Kurz"
            Case "T_BUNDESLAND_LANG"
                pGridColByRef.Caption = ColString1("4479") ' = "Bundesland"
            Case "T_NATIONEN_KURZ_INTER"
                pGridColByRef.Caption = ColString1("4480") ' = "Nation"
            Case "T_NATIONEN_LANG"
                pGridColByRef.Caption = ColString1("4481") ' = "Nation langtext"

            Case "HA_K_N"
                ' These branches match the " (n)" captions in ColumnCaptionLos key for key, so the
                ' same field shows the same text in both grids.
                pGridColByRef.Caption = Colstring2("489") & " (n)" ' "Kubatur/Haens. Lieferung (n)"
            Case "HA_L_N"
                pGridColByRef.Caption = Colstring2("490") & " (n)" ' "Länge/Haens. Lieferung (n)"
            Case "HS_K_N"
                pGridColByRef.Caption = Colstring2("491") & " (n)" ' "Kubatur/Hölzen. Lieferung (n)"
            Case "HS_L_N"
                pGridColByRef.Caption = Colstring2("494") & " (n)" ' "Länge/Hölzen. Lieferung (n)"
            Case "GKL_K_N"
                pGridColByRef.Caption = Colstring2("497") & " (n)" ' "Kubatur/GK-Klasse (n)"
            Case "GKL_L_N"
                pGridColByRef.Caption = Colstring2("498") & " (n)" ' "Länge/GK-Klasse (n)"
            Case "STKL_K_N"
                pGridColByRef.Caption = Colstring2("501") & " (n)" ' "Kubatur Stammklassifikation (n)"
            Case "STKL_L_N"
                pGridColByRef.Caption = Colstring2("502") & " (n)" ' "Länge Stammklassifikation (n)"
            Case "LAENGE_N"
                pGridColByRef.Caption = Colstring2("571") & " (n)" ' "Länge (n)"
            Case "LOS_N"
                ' LOS_N reads key "566" from group 2, while ColumnCaptionHab reads "566" from
                ' group 1 for HAB_LK_LOSNR.
                pGridColByRef.Caption = Colstring2("566") & " (n)" ' "Losnr." (n)
            Case Else
                ' ########## erweiterte KopfFelder
                If Not pGridColByRef.FieldName.ToUpper.StartsWith("CUST_COL_", StringComparison.CurrentCultureIgnoreCase) AndAlso Not pGridColByRef.FieldName.StartsWith("STK_HABART") AndAlso Not pGridColByRef.FieldName.StartsWith("KUB_HABART") Then
                    pGridColByRef.OptionsColumn.ShowInCustomizationForm = False
                    Return False
                End If
        End Select
        ' This is reached by every matched case and by the three accepted prefixes. Their captions
        ' are left unchanged.
        Return True
    End Function

End Class
