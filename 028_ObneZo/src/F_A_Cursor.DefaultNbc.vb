' Fills the field picker of the F_A_Cursor ribbon form by rebuilding two DevExpress
' NavBarControls, nbcFields_Alle and nbcField_Sel, according to a type key. Every item goes
' through AddNBI with three values: a caption from ColString, an item name starting with "nbi",
' and a second identifier such as uchHabart. The CURSOR_HAB and HAB_LOS keys use fixed lists,
' CURSOR_BRIRIVO_LIEFERSCHEIN reads its list from C_BririvoLieferschein.Eingabe_Feld, and
' FOLGE_FELDER_HAB also looks at the Relation member and queries T_ERFASSUNGSART. Only HAB_LOS
' rebuilds the groups; the other keys clear items and leave the groups as they are.
Imports System
Imports DevExpress.XtraEditors.Repository
Imports Wpf.CommGlDx
Imports Wpf.Comm
Imports Wpf.AI
Imports System.Collections
Imports System.Globalization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports Wpf.Glob
Imports Wpf.CommGl
Imports Wpf.GeoCore
Imports Wpf.Gmap
Imports Wpf.DALCore
Imports Wpf.NG
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraRichEdit
Imports Wpf.NGfrm
Imports DevExpress.XtraReports.UI
Imports Wpf.NGrep
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraPdfViewer
Partial Public Class F_A_Cursor
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Default Navbarcontrol initailisieren
    ''' </summary>
    ''' <param name="pTyp"></param>
    ''' <remarks></remarks>
    Private Sub DefaultNbc(ByVal pTyp As String)

        ' The key must match a Case label exactly, including case. Any other value matches no
        ' branch, so both controls keep whatever items and groups they already had.
        Select Case pTyp

            Case "CURSOR_BRIRIVO_LIEFERSCHEIN"

                ' Eingabe_Feld("CURSOR") returns the field list for this case, so the item set is
                ' set by that list and not by this method. Each element must be indexable, with
                ' the caption at index 0 and the bare field name at index 1.
                Dim colBRIRIVO As ArrayList = C_BririvoLieferschein.Eingabe_Feld("CURSOR")

                ' Items are cleared before the loop so that calling this method again does not
                ' duplicate entries. Groups are left in place, so the items land in whatever
                ' groups the control already has.
                nbcFields_Alle.Items.Clear()

                ' The loop is bounded by Count - 1, so an empty list leaves nbcFields_Alle without
                ' items, and the method goes on to clear the selection.
                For i As Integer = 0 To colBRIRIVO.Count - 1

                    ' Elements are indexed late-bound. The bare name is used twice: once with the
                    ' "nbi" prefix as the item name and once as the fourth argument. For example,
                    ' an element whose index 1 holds "Menge" gives the item name "nbiMenge" and
                    ' the fourth argument "Menge".
                    AddNBI(nbcFields_Alle, colBRIRIVO(i)(0), "nbi" & colBRIRIVO(i)(1), colBRIRIVO(i)(1))

                Next

                ' The selection control is cleared last in every branch except HAB_LOS, so the
                ' user always starts from an empty selection after the available list is rebuilt.
                nbcField_Sel.Items.Clear()


            ' This branch uses a fixed list for the HAB cursor. The order of the AddNBI calls is
            ' the order in which the items are added to nbcFields_Alle.
            Case "CURSOR_HAB"

                nbcFields_Alle.Items.Clear()

                ' The numeric strings are keys passed to ColString for the captions. The same key
                ' appears with the same item name in the other HAB branch, so a caption change
                ' through ColString affects both.
                AddNBI(nbcFields_Alle, ColString("431"), "nbiHabart", "uchHabart")
                AddNBI(nbcFields_Alle, ColString("566"), "nbiLosKopf", "uctLosKopf")
                AddNBI(nbcFields_Alle, ColString("483"), "nbiErfassungsart", "uchErfassungsart")
                AddNBI(nbcFields_Alle, ColString("1461"), "nbiErfassungsgruppe", "uctErfassungsgruppe")
                AddNBI(nbcFields_Alle, ColString("503"), "nbiKlst", "uchKlst")
                AddNBI(nbcFields_Alle, ColString("507"), "nbiFarbe", "uchFarbe")
                ' This stem-number entry appears only in this branch. FOLGE_FELDER_HAB does not
                ' offer it.
                AddNBI(nbcFields_Alle, ColString("568"), "nbiNummerHab", "ucnStammNr")
                AddNBI(nbcFields_Alle, ColString("567"), "nbiPolter", "uctPolter")
                AddNBI(nbcFields_Alle, ColString("487"), "nbiHolzart", "uchHolzart")
                AddNBI(nbcFields_Alle, ColString("491"), "nbiHolzsorte", "uchHolzsorte")
                AddNBI(nbcFields_Alle, ColString("495"), "nbiGkl", "uchGkl")
                AddNBI(nbcFields_Alle, ColString("499"), "nbiStkl", "uchStkl")
                AddNBI(nbcFields_Alle, ColString("571"), "nbiLaenge", "ucnLaenge")
                AddNBI(nbcFields_Alle, ColString("572"), "nbiDm", "ucnDm")
                AddNBI(nbcFields_Alle, ColString("573"), "nbiStk", "ucnStk")
                AddNBI(nbcFields_Alle, ColString("867"), "nbiTrocken", "ucnTrocken")
                AddNBI(nbcFields_Alle, ColString("868"), "nbiZopfdurchmesser", "ucnZopfdurchmesser")
                AddNBI(nbcFields_Alle, ColString("575"), "nbiMenge", "ucnMenge")
                AddNBI(nbcFields_Alle, ColString("511"), "nbiMe", "uchMe")
                AddNBI(nbcFields_Alle, ColString("574"), "nbiUFakt", "ucnUFakt")
                AddNBI(nbcFields_Alle, ColString("576"), "nbiKubatur", "ucnKubatur")
                AddNBI(nbcFields_Alle, ColString("515"), "nbiRindenkennz", "uchRindenkennz")
                AddNBI(nbcFields_Alle, ColString("569"), "nbiRindeWert", "ucnRindeWert")
                AddNBI(nbcFields_Alle, ColString("577"), "nbiKaufNr", "uchKaufNr")
                AddNBI(nbcFields_Alle, ColString("340"), "nbiNA", "uchNA")
                AddNBI(nbcFields_Alle, ColString("949"), "nbiKalamitat", "uchKalamitat")
                AddNBI(nbcFields_Alle, ColString("950"), "nbiQuasator", "uchQuasator")
                AddNBI(nbcFields_Alle, ColString("328"), "nbiGemarkung", "uchGemarkung")

                ' This item name contains "uct" inside "nbi" and does not follow the
                ' nbi-plus-field pattern of its neighbours. Any code that looks items up by name
                ' must use it exactly as written.
                AddNBI(nbcFields_Alle, ColString("4575"), "nbiuctAbfOrtNameHAB", "uctAbfOrtNameHAB")

                ' The RelTable, FreiDatum, FreiText, FreiNum and FreiBit blocks each hold five
                ' numbered slots. Their caption keys run in order, 543 to 562 and then 2961 to
                ' 2965, so a new slot needs its own key.
                AddNBI(nbcFields_Alle, ColString("543"), "nbiRelTable1Hab", "uchRelTable1Hab")
                AddNBI(nbcFields_Alle, ColString("544"), "nbiRelTable2Hab", "uchRelTable2Hab")
                AddNBI(nbcFields_Alle, ColString("545"), "nbiRelTable3Hab", "uchRelTable3Hab")
                AddNBI(nbcFields_Alle, ColString("546"), "nbiRelTable4Hab", "uchRelTable4Hab")
                AddNBI(nbcFields_Alle, ColString("547"), "nbiRelTable5Hab", "uchRelTable5Hab")
                AddNBI(nbcFields_Alle, ColString("548"), "nbiFreiDatum1Hab", "ucdFreiDatum1Hab")
                AddNBI(nbcFields_Alle, ColString("549"), "nbiFreiDatum2Hab", "ucdFreiDatum2Hab")
                AddNBI(nbcFields_Alle, ColString("550"), "nbiFreiDatum3Hab", "ucdFreiDatum3Hab")
                AddNBI(nbcFields_Alle, ColString("551"), "nbiFreiDatum4Hab", "ucdFreiDatum4Hab")
                AddNBI(nbcFields_Alle, ColString("552"), "nbiFreiDatum5Hab", "ucdFreiDatum5Hab")
                AddNBI(nbcFields_Alle, ColString("553"), "nbiFreiText1Hab", "uctFreiText1Hab")
                AddNBI(nbcFields_Alle, ColString("554"), "nbiFreiText2Hab", "uctFreiText2Hab")
                AddNBI(nbcFields_Alle, ColString("555"), "nbiFreiText3Hab", "uctFreiText3Hab")
                AddNBI(nbcFields_Alle, ColString("556"), "nbiFreiText4Hab", "uctFreiText4Hab")
                AddNBI(nbcFields_Alle, ColString("557"), "nbiFreiText5Hab", "uctFreiText5Hab")
                AddNBI(nbcFields_Alle, ColString("558"), "nbiFreiNum1Hab", "ucnFreiNum1Hab")
                AddNBI(nbcFields_Alle, ColString("559"), "nbiFreiNum2Hab", "ucnFreiNum2Hab")
                AddNBI(nbcFields_Alle, ColString("560"), "nbiFreiNum3Hab", "ucnFreiNum3Hab")
                AddNBI(nbcFields_Alle, ColString("561"), "nbiFreiNum4Hab", "ucnFreiNum4Hab")
                AddNBI(nbcFields_Alle, ColString("562"), "nbiFreiNum5Hab", "ucnFreiNum5Hab")
                AddNBI(nbcFields_Alle, ColString("2961"), "nbiFreiBit1Hab", "uccFreiBit1Hab")
                AddNBI(nbcFields_Alle, ColString("2962"), "nbiFreiBit2Hab", "uccFreiBit2Hab")
                AddNBI(nbcFields_Alle, ColString("2963"), "nbiFreiBit3Hab", "uccFreiBit3Hab")
                AddNBI(nbcFields_Alle, ColString("2964"), "nbiFreiBit4Hab", "uccFreiBit4Hab")
                AddNBI(nbcFields_Alle, ColString("2965"), "nbiFreiBit5Hab", "uccFreiBit5Hab")
                ' The truck and tray weight fields use keys 2114 to 2117. They are the same four
                ' entries at the end of the FOLGE_FELDER_HAB list.
                AddNBI(nbcFields_Alle, ColString("2114"), "nbiLKW_Brutto", "ucnLKW_Brutto")
                AddNBI(nbcFields_Alle, ColString("2115"), "nbiLKW_Tara", "ucnLKW_Tara")
                AddNBI(nbcFields_Alle, ColString("2116"), "nbiSchale_Brutto", "ucnSchale_Brutto")
                AddNBI(nbcFields_Alle, ColString("2117"), "nbiSchale_Netto", "ucnSchale_Netto")

                ' Clearing the selection after filling the list matches the other non-group
                ' branches. The groups of nbcField_Sel are not touched here.
                nbcField_Sel.Items.Clear()

            ' This branch mostly repeats the CURSOR_HAB list, but it differs in three ways. It
            ' places Erfassungsgruppe before LosKopf, it leaves out nbiNummerHab, and it adds
            ' RindeProzent, BetriebsNr, Projekt, Auftrag, Kostentrager and ErlossGruppe. It also
            ' includes the piece count only under a condition.
            Case "FOLGE_FELDER_HAB"

                nbcFields_Alle.Items.Clear()

                AddNBI(nbcFields_Alle, ColString("431"), "nbiHabart", "uchHabart")
                AddNBI(nbcFields_Alle, ColString("1461"), "nbiErfassungsgruppe", "uctErfassungsgruppe")
                AddNBI(nbcFields_Alle, ColString("566"), "nbiLosKopf", "uctLosKopf")
                AddNBI(nbcFields_Alle, ColString("503"), "nbiKlst", "uchKlst")
                AddNBI(nbcFields_Alle, ColString("507"), "nbiFarbe", "uchFarbe")
                AddNBI(nbcFields_Alle, ColString("567"), "nbiPolter", "uctPolter")
                AddNBI(nbcFields_Alle, ColString("487"), "nbiHolzart", "uchHolzart")
                AddNBI(nbcFields_Alle, ColString("491"), "nbiHolzsorte", "uchHolzsorte")
                AddNBI(nbcFields_Alle, ColString("495"), "nbiGkl", "uchGkl")
                AddNBI(nbcFields_Alle, ColString("499"), "nbiStkl", "uchStkl")
                AddNBI(nbcFields_Alle, ColString("571"), "nbiLaenge", "ucnLaenge")
                AddNBI(nbcFields_Alle, ColString("572"), "nbiDm", "ucnDm")
                ' The id is needed only to decide whether the piece count field is offered in this
                ' branch.
                Dim erfassungsartId As Long
                ' The text after the last underscore of Relation is taken as the id. For "X_17",
                ' InStrRev returns 2 and Mid from position 3 gives "17", so the id is 17. If
                ' Relation has no underscore, InStrRev returns 0 and Mid takes the whole string.
                ' If the text is not a whole number, TryParse fails and erfassungsartId stays 0.
                Long.TryParse(Mid(Relation, InStrRev(Relation, "_") + 1), erfassungsartId)
                ' The id is a Long formatted with the invariant culture, so only digits and an
                ' optional minus sign reach the SQL text. The field is added only when no row of
                ' type EINZEL has this id. When the id is 0 after a failed parse, the query looks
                ' for ID 0.
                If DorlaVex.C_Data.Table("SELECT ID FROM T_ERFASSUNGSART WHERE TYP = 'EINZEL' AND ID = " & erfassungsartId.ToString(CultureInfo.InvariantCulture)).Rows.Count = 0 Then
                    ' When the query finds an EINZEL row, this piece count item is missing from
                    ' the list. The items after it move up by one position.
                    AddNBI(nbcFields_Alle, ColString("573"), "nbiStk", "ucnStk")
                End If

                AddNBI(nbcFields_Alle, ColString("867"), "nbiTrocken", "ucnTrocken")
                AddNBI(nbcFields_Alle, ColString("868"), "nbiZopfdurchmesser", "ucnZopfdurchmesser")
                AddNBI(nbcFields_Alle, ColString("575"), "nbiMenge", "ucnMenge")
                AddNBI(nbcFields_Alle, ColString("511"), "nbiMe", "uchMe")
                AddNBI(nbcFields_Alle, ColString("574"), "nbiUFakt", "ucnUFakt")
                AddNBI(nbcFields_Alle, ColString("576"), "nbiKubatur", "ucnKubatur")
                AddNBI(nbcFields_Alle, ColString("515"), "nbiRindenkennz", "uchRindenkennz")
                AddNBI(nbcFields_Alle, ColString("569"), "nbiRindeWert", "ucnRindeWert")
                ' This entry, with the fourth argument ucbRindeProzent, appears only in this
                ' branch and not in CURSOR_HAB.
                AddNBI(nbcFields_Alle, ColString("570"), "nbiRindeProzent", "ucbRindeProzent")
                AddNBI(nbcFields_Alle, ColString("577"), "nbiKaufNr", "uchKaufNr")
                AddNBI(nbcFields_Alle, ColString("340"), "nbiNA", "uchNA")
                AddNBI(nbcFields_Alle, ColString("949"), "nbiKalamitat", "uchKalamitat")
                AddNBI(nbcFields_Alle, ColString("950"), "nbiQuasator", "uchQuasator")
                AddNBI(nbcFields_Alle, ColString("328"), "nbiGemarkung", "uchGemarkung")

                AddNBI(nbcFields_Alle, ColString("4575"), "nbiuctAbfOrtNameHAB", "uctAbfOrtNameHAB")

                ' These three entries (BetriebsNr, Projekt, Auftrag) are not part of the
                ' CURSOR_HAB list.
                AddNBI(nbcFields_Alle, ColString("1546"), "nbiBetriebsNrHab", "uchBetriebsNrHab")
                AddNBI(nbcFields_Alle, ColString("2096"), "nbiProjektHab", "uchProjektHab")
                AddNBI(nbcFields_Alle, ColString("2093"), "nbiAuftrag", "uchAuftrag")

                AddNBI(nbcFields_Alle, ColString("543"), "nbiRelTable1Hab", "uchRelTable1Hab")
                AddNBI(nbcFields_Alle, ColString("544"), "nbiRelTable2Hab", "uchRelTable2Hab")
                AddNBI(nbcFields_Alle, ColString("545"), "nbiRelTable3Hab", "uchRelTable3Hab")
                AddNBI(nbcFields_Alle, ColString("546"), "nbiRelTable4Hab", "uchRelTable4Hab")
                AddNBI(nbcFields_Alle, ColString("547"), "nbiRelTable5Hab", "uchRelTable5Hab")
                AddNBI(nbcFields_Alle, ColString("548"), "nbiFreiDatum1Hab", "ucdFreiDatum1Hab")
                AddNBI(nbcFields_Alle, ColString("549"), "nbiFreiDatum2Hab", "ucdFreiDatum2Hab")
                AddNBI(nbcFields_Alle, ColString("550"), "nbiFreiDatum3Hab", "ucdFreiDatum3Hab")
                AddNBI(nbcFields_Alle, ColString("551"), "nbiFreiDatum4Hab", "ucdFreiDatum4Hab")
                AddNBI(nbcFields_Alle, ColString("552"), "nbiFreiDatum5Hab", "ucdFreiDatum5Hab")
                AddNBI(nbcFields_Alle, ColString("553"), "nbiFreiText1Hab", "uctFreiText1Hab")
                AddNBI(nbcFields_Alle, ColString("554"), "nbiFreiText2Hab", "uctFreiText2Hab")
                AddNBI(nbcFields_Alle, ColString("555"), "nbiFreiText3Hab", "uctFreiText3Hab")
                AddNBI(nbcFields_Alle, ColString("556"), "nbiFreiText4Hab", "uctFreiText4Hab")
                AddNBI(nbcFields_Alle, ColString("557"), "nbiFreiText5Hab", "uctFreiText5Hab")
                AddNBI(nbcFields_Alle, ColString("558"), "nbiFreiNum1Hab", "ucnFreiNum1Hab")
                AddNBI(nbcFields_Alle, ColString("559"), "nbiFreiNum2Hab", "ucnFreiNum2Hab")
                AddNBI(nbcFields_Alle, ColString("560"), "nbiFreiNum3Hab", "ucnFreiNum3Hab")
                AddNBI(nbcFields_Alle, ColString("561"), "nbiFreiNum4Hab", "ucnFreiNum4Hab")
                AddNBI(nbcFields_Alle, ColString("562"), "nbiFreiNum5Hab", "ucnFreiNum5Hab")
                AddNBI(nbcFields_Alle, ColString("2961"), "nbiFreiBit1Hab", "uccFreiBit1Hab")
                AddNBI(nbcFields_Alle, ColString("2962"), "nbiFreiBit2Hab", "uccFreiBit2Hab")
                AddNBI(nbcFields_Alle, ColString("2963"), "nbiFreiBit3Hab", "uccFreiBit3Hab")
                AddNBI(nbcFields_Alle, ColString("2964"), "nbiFreiBit4Hab", "uccFreiBit4Hab")
                AddNBI(nbcFields_Alle, ColString("2965"), "nbiFreiBit5Hab", "uccFreiBit5Hab")
                AddNBI(nbcFields_Alle, ColString("2114"), "nbiLKW_Brutto", "ucnLKW_Brutto")
                AddNBI(nbcFields_Alle, ColString("2115"), "nbiLKW_Tara", "ucnLKW_Tara")
                AddNBI(nbcFields_Alle, ColString("2116"), "nbiSchale_Brutto", "ucnSchale_Brutto")
                AddNBI(nbcFields_Alle, ColString("2117"), "nbiSchale_Netto", "ucnSchale_Netto")
                ' Kostentrager and ErlossGruppe close the list and exist only in this branch.
                AddNBI(nbcFields_Alle, ColString("1528"), "nbiKostentrager", "uchKostentrager")
                AddNBI(nbcFields_Alle, ColString("1547"), "nbiErlossGruppe", "uchErlossGruppe")

                ' The selection is cleared after the database query. A failing query therefore
                ' leaves nbcFields_Alle partly filled and nbcField_Sel unchanged.
                nbcField_Sel.Items.Clear()

            ' Unlike the other branches, HAB_LOS removes groups as well as items on both controls.
            ' It then creates one new group per control, so items added afterwards land in a known
            ' group.
            Case "HAB_LOS"

                Dim qnbg As New DevExpress.XtraNavBar.NavBarGroup

                ' Groups are cleared before items on both controls. After these four calls,
                ' neither control has any leftover group or item from an earlier call.
                nbcFields_Alle.Groups.Clear()
                nbcField_Sel.Groups.Clear()
                nbcFields_Alle.Items.Clear()
                nbcField_Sel.Items.Clear()

                ' Add returns the added group, so Expanded is set on it directly. The group on
                ' nbcFields_Alle takes its caption from ColString("578") and the group on
                ' nbcField_Sel from ColString("580"). Both start expanded.
                nbcFields_Alle.Groups.Add(New DevExpress.XtraNavBar.NavBarGroup(ColString("578"))).Expanded = True
                nbcField_Sel.Groups.Add(New DevExpress.XtraNavBar.NavBarGroup(ColString("580"))).Expanded = True

                ' The first two entries pass bci identifiers, not uc-style names, as the fourth
                ' argument. The item name nbiGesperrt$ keeps its trailing dollar sign, so lookups
                ' by name must include it.
                AddNBI(nbcFields_Alle, ColString("1038"), "nbiFreigaben", "bciFreigaben")
                AddNBI(nbcFields_Alle, ColString("1039"), "nbiGesperrt$", "bciGesperrt")
                AddNBI(nbcFields_Alle, ColString("519"), "nbiWaldbesitzer", "uchWaldbesitzer")
                AddNBI(nbcFields_Alle, ColString("2255"), "nbiBemerkung", "ucrBemerkung")
                AddNBI(nbcFields_Alle, ColString("447"), "nbiZugangsart", "uchZugangsart")
                AddNBI(nbcFields_Alle, ColString("451"), "nbiLieferartVk", "uchLieferartVk")
                AddNBI(nbcFields_Alle, ColString("455"), "nbiLieferartEk", "uchLieferartEk")
                AddNBI(nbcFields_Alle, ColString("459"), "nbiEinschlagsart", "uchEinschlagsart")
                AddNBI(nbcFields_Alle, ColString("463"), "nbiRueckeart", "uchRueckeart")
                AddNBI(nbcFields_Alle, ColString("467"), "nbiAbfuhr", "uchAbfuhr")
                AddNBI(nbcFields_Alle, ColString("521"), "nbiLagerort", "uctLagerort")
                AddNBI(nbcFields_Alle, ColString("471"), "nbiProjekt", "uchProjekt")
                AddNBI(nbcFields_Alle, ColString("475"), "nbiObjekt", "uchObjekt")

                ' These are the lot-level counterparts of the Hab slots. They use keys 522 to 541
                ' and names without the Hab suffix, so they stay separate from the HAB branches.
                AddNBI(nbcFields_Alle, ColString("2181"), "nbiAbfOrtName", "uctAbfOrtName")
                AddNBI(nbcFields_Alle, ColString("522"), "nbiRelTable1", "uchRelTable1")
                AddNBI(nbcFields_Alle, ColString("523"), "nbiRelTable2", "uchRelTable2")
                AddNBI(nbcFields_Alle, ColString("524"), "nbiRelTable3", "uchRelTable3")
                AddNBI(nbcFields_Alle, ColString("525"), "nbiRelTable4", "uchRelTable4")
                AddNBI(nbcFields_Alle, ColString("526"), "nbiRelTable5", "uchRelTable5")
                AddNBI(nbcFields_Alle, ColString("527"), "nbiFreiDatum1", "ucdFreiDatum1")
                AddNBI(nbcFields_Alle, ColString("528"), "nbiFreiDatum2", "ucdFreiDatum2")
                AddNBI(nbcFields_Alle, ColString("529"), "nbiFreiDatum3", "ucdFreiDatum3")
                AddNBI(nbcFields_Alle, ColString("530"), "nbiFreiDatum4", "ucdFreiDatum4")
                AddNBI(nbcFields_Alle, ColString("531"), "nbiFreiDatum5", "ucdFreiDatum5")
                AddNBI(nbcFields_Alle, ColString("532"), "nbiFreiText1", "uctFreiText1")
                AddNBI(nbcFields_Alle, ColString("533"), "nbiFreiText2", "uctFreiText2")
                AddNBI(nbcFields_Alle, ColString("534"), "nbiFreiText3", "uctFreiText3")
                AddNBI(nbcFields_Alle, ColString("535"), "nbiFreiText4", "uctFreiText4")
                AddNBI(nbcFields_Alle, ColString("536"), "nbiFreiText5", "uctFreiText5")
                AddNBI(nbcFields_Alle, ColString("537"), "nbiFreiNum1", "ucnFreiNum1")
                AddNBI(nbcFields_Alle, ColString("538"), "nbiFreiNum2", "ucnFreiNum2")
                AddNBI(nbcFields_Alle, ColString("539"), "nbiFreiNum3", "ucnFreiNum3")
                AddNBI(nbcFields_Alle, ColString("540"), "nbiFreiNum4", "ucnFreiNum4")
                AddNBI(nbcFields_Alle, ColString("541"), "nbiFreiNum5", "ucnFreiNum5")
                ' These five items reuse the item names nbiFreiBit1Hab to nbiFreiBit5Hab from the
                ' HAB branches, but pass uccFreiBit1 to uccFreiBit5 and keys 2966 and 2957 to
                ' 2960. Code that tells items apart by name cannot tell these from the HAB ones.
                AddNBI(nbcFields_Alle, ColString("2966"), "nbiFreiBit1Hab", "uccFreiBit1")
                AddNBI(nbcFields_Alle, ColString("2957"), "nbiFreiBit2Hab", "uccFreiBit2")
                AddNBI(nbcFields_Alle, ColString("2958"), "nbiFreiBit3Hab", "uccFreiBit3")
                AddNBI(nbcFields_Alle, ColString("2959"), "nbiFreiBit4Hab", "uccFreiBit4")
                AddNBI(nbcFields_Alle, ColString("2960"), "nbiFreiBit5Hab", "uccFreiBit5")


        End Select

    End Sub

End Class
