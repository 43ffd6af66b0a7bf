' Builds the two-column string table (ID, KURZ) of selectable fields for a combo box, in a fixed
' display order: an empty first row, then header fields, lot fields, Polter fields, Habs fields
' and three entries for each billing address category. The MODEL text of the standard MODELS row
' for relation HAB_LOS decides, for each optional field, whether it is offered at Habkopf or at
' Loskopf level. Captions come from one localized collection that is loaded up front and looked up
' by numeric string key. Each entry is appended through addRow with the table, a caption and a
' field key. The price rows read the current caption of the uchPreisEinh control, so the form's
' controls must exist before this runs.
Imports System.Windows.Forms
Imports Microsoft.Data.SqlClient
Imports MidetorAI.C_BaseTools

Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Imports ObraBex
Imports MidetorNGgen.A_Globals_Comm

Partial Public Class F_Imp_Kopf_NG_mobile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns a new table on each call and binds it to nothing itself. The row order set below is
    ''' the order the entries appear in, so new fields must be inserted where they should show up.
    ''' </summary>
    Private Function FillRepositoryItemComboBox2() As DataTable

        Dim TabModel As DataTable
        ' Starting as an empty string matters. If no standard model row exists, every ";name;"
        ' search below returns 0, so all optional fields land in the Habkopf group and none in the
        ' Loskopf group.
        Dim c As String = ""
        Dim CL As Collection
        Dim tbRet As DataTable
        Dim sqlText As String

        ' Only the first returned row is used, so if several rows are flagged STANDART = 1,
        ' whichever one the database returns first decides the split.
        sqlText = "SELECT MODEL FROM MODELS WHERE RELATION = 'HAB_LOS' AND STANDART = 1"

        TabModel = DorlaVex.C_Data.Table(sqlText)

        If TabModel.Rows.Count > 0 Then
            ' Wrapping the stored list in semicolons lets each lookup match a whole name with a
            ' delimiter on both sides, assuming the list separates names with semicolons. For
            ' example, "uchProjekt;uchRelTable1" becomes ";uchProjekt;uchRelTable1;", so
            ' ";uchRelTable1;" is found. A value such as "uchRelTable10" alone would not match
            ' ";uchRelTable1;".
            c = ";" & TabModel.Rows(0).Item("MODEL").ToString & ";"
        End If

        ' The variable is reused later for the address category query.
        TabModel = Nothing

        ' Every key read later through CL.Item must be in this list. Looking up a string key that
        ' a VB Collection does not contain raises an error, so a new caption needs its key added
        ' here as well as at its addRow line.
        CL = MidetorLocCore.C_Loc.LoadColString(0, "331,340,431,949,950,432,433,434,435,519,520,447,451,455,459,463,467,521,471," &
                                 "475,507,522,523,524,525,526,527,528,529,530,531,532,533,534,535,536,537,538,539,540,541,543,544,545,546,547,548,549,550,551,552,553,554,555,556,557,558,559,560,561,562,542," &
                                 "1373,563,1374,1375,564,565,479,1037,2077,1546,2096,2093,2181,2255,2256,2257,2258,1528,1547,2102,2818,2819,2820,2821,2822,2823,2824,2825,2826,2827,2828,2829,2830,2831,2832," &
                                 "2966,2957,2958,2959,2960,2259,4533,4381,4382,4383,4384,4385,4386,4387,4388,4389,4390,4391,4392,4393,4394,4395", "")

        tbRet = New DataTable
        ' Both columns are strings, so field keys and captions, including the address TYP suffixes
        ' built below, are stored as text.
        tbRet.Columns.Add("ID", GetType(String))
        tbRet.Columns.Add("KURZ", GetType(String))

        ' Puts an empty row ahead of all fields, so the first combo entry has no caption and no
        ' key.
        tbRet.Rows.Add(tbRet.NewRow)

        'Felder Habkopf
        addRow(tbRet, CL.Item("432") & " (Habkopf)", "uctName")
        ' These header fields, like uctName before them, are added whatever the model says.
        addRow(tbRet, CL.Item("433") & " (Habkopf)", "ucdDU")
        addRow(tbRet, CL.Item("434") & " (Habkopf)", "ucdHab")
        addRow(tbRet, CL.Item("331") & " (Habkopf)", "uchFWJ")
        addRow(tbRet, CL.Item("435") & " (Habkopf)", "ucrBemerkungIntern")
        ' Each optional field follows one rule. It is offered here only when the model does not
        ' name it, and the matching Loskopf line uses the opposite test (<> 0), so the field
        ' appears in exactly one of the two groups. With c = ";uchWaldbesitzer;", this line adds
        ' nothing and the Loskopf line adds "uchWaldbesitzerLos" instead.
        If InStr(c, ";uchWaldbesitzer;") = 0 Then addRow(tbRet, CL.Item("519") & " (Habkopf)", "uchWaldbesitzer")
        ' The caption key here is 2255, while the Loskopf counterpart uses 2256. This field can
        ' therefore be labelled differently per level, unlike the other mirrored fields, which
        ' share one key.
        If InStr(c, ";ucrBemerkung;") = 0 Then addRow(tbRet, CL.Item("2255") & " (Habkopf)", "ucrBemerkung")
        If InStr(c, ";uchZugangsart;") = 0 Then addRow(tbRet, CL.Item("447") & " (Habkopf)", "uchZugangsart")

        If InStr(c, ";uchLieferartVk;") = 0 Then addRow(tbRet, CL.Item("451") & " (Habkopf)", "uchLieferartVk")
        If InStr(c, ";uchLieferartEk;") = 0 Then addRow(tbRet, CL.Item("455") & " (Habkopf)", "uchLieferartEk")

        If InStr(c, ";uchEinschlagsart;") = 0 Then addRow(tbRet, CL.Item("459") & " (Habkopf)", "uchEinschlagsart")
        If InStr(c, ";uchRueckeart;") = 0 Then addRow(tbRet, CL.Item("463") & " (Habkopf)", "uchRueckeart")
        If InStr(c, ";uchAbfuhr;") = 0 Then addRow(tbRet, CL.Item("467") & " (Habkopf)", "uchAbfuhr")
        If InStr(c, ";uctLagerort;") = 0 Then addRow(tbRet, CL.Item("521") & " (Habkopf)", "uctLagerort")
        If InStr(c, ";uchProjekt;") = 0 Then addRow(tbRet, CL.Item("471") & " (Habkopf)", "uchProjekt")
        If InStr(c, ";uchObjekt;") = 0 Then addRow(tbRet, CL.Item("475") & " (Habkopf)", "uchObjekt")
        If InStr(c, ";uctAbfOrtName;") = 0 Then addRow(tbRet, CL.Item("2181") & " (Habkopf)", "uctAbfOrtName")
        ' The trailing semicolon in the search text keeps uchRelTable1 from matching a longer name
        ' that merely begins the same way.
        If InStr(c, ";uchRelTable1;") = 0 Then addRow(tbRet, CL.Item("522") & " (Habkopf)", "uchRelTable1")
        If InStr(c, ";uchRelTable2;") = 0 Then addRow(tbRet, CL.Item("523") & " (Habkopf)", "uchRelTable2")
        If InStr(c, ";uchRelTable3;") = 0 Then addRow(tbRet, CL.Item("524") & " (Habkopf)", "uchRelTable3")
        If InStr(c, ";uchRelTable4;") = 0 Then addRow(tbRet, CL.Item("525") & " (Habkopf)", "uchRelTable4")
        If InStr(c, ";uchRelTable5;") = 0 Then addRow(tbRet, CL.Item("526") & " (Habkopf)", "uchRelTable5")
        If InStr(c, ";ucdFreiDatum1;") = 0 Then addRow(tbRet, CL.Item("527") & " (Habkopf)", "ucdFreiDatum1")
        If InStr(c, ";ucdFreiDatum2;") = 0 Then addRow(tbRet, CL.Item("528") & " (Habkopf)", "ucdFreiDatum2")
        If InStr(c, ";ucdFreiDatum3;") = 0 Then addRow(tbRet, CL.Item("529") & " (Habkopf)", "ucdFreiDatum3")
        If InStr(c, ";ucdFreiDatum4;") = 0 Then addRow(tbRet, CL.Item("530") & " (Habkopf)", "ucdFreiDatum4")
        If InStr(c, ";ucdFreiDatum5;") = 0 Then addRow(tbRet, CL.Item("531") & " (Habkopf)", "ucdFreiDatum5")
        If InStr(c, ";uctFreiText1;") = 0 Then addRow(tbRet, CL.Item("532") & " (Habkopf)", "uctFreiText1")
        If InStr(c, ";uctFreiText2;") = 0 Then addRow(tbRet, CL.Item("533") & " (Habkopf)", "uctFreiText2")
        If InStr(c, ";uctFreiText3;") = 0 Then addRow(tbRet, CL.Item("534") & " (Habkopf)", "uctFreiText3")
        If InStr(c, ";uctFreiText4;") = 0 Then addRow(tbRet, CL.Item("535") & " (Habkopf)", "uctFreiText4")
        If InStr(c, ";uctFreiText5;") = 0 Then addRow(tbRet, CL.Item("536") & " (Habkopf)", "uctFreiText5")
        If InStr(c, ";ucnFreiNum1;") = 0 Then addRow(tbRet, CL.Item("537") & " (Habkopf)", "ucnFreiNum1")
        If InStr(c, ";ucnFreiNum2;") = 0 Then addRow(tbRet, CL.Item("538") & " (Habkopf)", "ucnFreiNum2")
        If InStr(c, ";ucnFreiNum3;") = 0 Then addRow(tbRet, CL.Item("539") & " (Habkopf)", "ucnFreiNum3")
        If InStr(c, ";ucnFreiNum4;") = 0 Then addRow(tbRet, CL.Item("540") & " (Habkopf)", "ucnFreiNum4")
        If InStr(c, ";ucnFreiNum5;") = 0 Then addRow(tbRet, CL.Item("541") & " (Habkopf)", "ucnFreiNum5")
        ' The caption keys for the five FreiBit fields are not in numeric order (2966 comes
        ' first). Each caption belongs to its field key, not to its position.
        If InStr(c, ";uccFreiBit1;") = 0 Then addRow(tbRet, CL.Item("2966") & " (Habkopf)", "uccFreiBit1")
        If InStr(c, ";uccFreiBit2;") = 0 Then addRow(tbRet, CL.Item("2957") & " (Habkopf)", "uccFreiBit2")
        If InStr(c, ";uccFreiBit3;") = 0 Then addRow(tbRet, CL.Item("2958") & " (Habkopf)", "uccFreiBit3")
        If InStr(c, ";uccFreiBit4;") = 0 Then addRow(tbRet, CL.Item("2959") & " (Habkopf)", "uccFreiBit4")
        If InStr(c, ";uccFreiBit5;") = 0 Then addRow(tbRet, CL.Item("2960") & " (Habkopf)", "uccFreiBit5")

        'Felder Loskopf
        addRow(tbRet, CL.Item("542") & " (Loskopf)", "uctLosNr")
        ' Lot number and lot date are always offered. Everything after them in this group appears
        ' only for fields the model names.
        addRow(tbRet, CL.Item("1373") & " (Loskopf)", "ucdLos")
        ' Loskopf keys take the "Los" suffix, so a consumer can tell from the key alone which
        ' level the field belongs to, even though the caption text is the same as at Habkopf.
        If InStr(c, ";uchWaldbesitzer;") <> 0 Then addRow(tbRet, CL.Item("519") & " (Loskopf)", "uchWaldbesitzerLos")
        If InStr(c, ";uctLagerort;") <> 0 Then addRow(tbRet, CL.Item("521") & " (Loskopf)", "uctLagerortLos")
        If InStr(c, ";uchProjekt;") <> 0 Then addRow(tbRet, CL.Item("471") & " (Loskopf)", "uchProjektLos")
        If InStr(c, ";uchObjekt;") <> 0 Then addRow(tbRet, CL.Item("475") & " (Loskopf)", "uchObjektLos")
        If InStr(c, ";uctAbfOrtName;") <> 0 Then addRow(tbRet, CL.Item("2181") & " (Loskopf)", "uctAbfOrtNameLos")
        ' This is the Loskopf caption for ucrBemerkung (key 2256), distinct from the Habkopf one.
        If InStr(c, ";ucrBemerkung;") <> 0 Then addRow(tbRet, CL.Item("2256") & " (Loskopf)", "ucrBemerkungLos")
        If InStr(c, ";uchZugangsart;") <> 0 Then addRow(tbRet, CL.Item("447") & " (Loskopf)", "uchZugangsartLos")

        If InStr(c, ";uchLieferartVk;") <> 0 Then addRow(tbRet, CL.Item("451") & " (Loskopf)", "uchLieferartVkLos")
        If InStr(c, ";uchLieferartEk;") <> 0 Then addRow(tbRet, CL.Item("455") & " (Loskopf)", "uchLieferartEkLos")

        If InStr(c, ";uchEinschlagsart;") <> 0 Then addRow(tbRet, CL.Item("459") & " (Loskopf)", "uchEinschlagsartLos")
        If InStr(c, ";uchRueckeart;") <> 0 Then addRow(tbRet, CL.Item("463") & " (Loskopf)", "uchRueckeartLos")
        If InStr(c, ";uchAbfuhr;") <> 0 Then addRow(tbRet, CL.Item("467") & " (Loskopf)", "uchAbfuhrLos")
        If InStr(c, ";uchRelTable1;") <> 0 Then addRow(tbRet, CL.Item("522") & " (Loskopf)", "uchRelTable1Los")
        If InStr(c, ";uchRelTable2;") <> 0 Then addRow(tbRet, CL.Item("523") & " (Loskopf)", "uchRelTable2Los")
        If InStr(c, ";uchRelTable3;") <> 0 Then addRow(tbRet, CL.Item("524") & " (Loskopf)", "uchRelTable3Los")
        If InStr(c, ";uchRelTable4;") <> 0 Then addRow(tbRet, CL.Item("525") & " (Loskopf)", "uchRelTable4Los")
        If InStr(c, ";uchRelTable5;") <> 0 Then addRow(tbRet, CL.Item("526") & " (Loskopf)", "uchRelTable5Los")
        If InStr(c, ";ucdFreiDatum1;") <> 0 Then addRow(tbRet, CL.Item("527") & " (Loskopf)", "ucdFreiDatum1Los")
        If InStr(c, ";ucdFreiDatum2;") <> 0 Then addRow(tbRet, CL.Item("528") & " (Loskopf)", "ucdFreiDatum2Los")
        If InStr(c, ";ucdFreiDatum3;") <> 0 Then addRow(tbRet, CL.Item("529") & " (Loskopf)", "ucdFreiDatum3Los")
        If InStr(c, ";ucdFreiDatum4;") <> 0 Then addRow(tbRet, CL.Item("530") & " (Loskopf)", "ucdFreiDatum4Los")
        If InStr(c, ";ucdFreiDatum5;") <> 0 Then addRow(tbRet, CL.Item("531") & " (Loskopf)", "ucdFreiDatum5Los")
        If InStr(c, ";uctFreiText1;") <> 0 Then addRow(tbRet, CL.Item("532") & " (Loskopf)", "uctFreiText1Los")
        If InStr(c, ";uctFreiText2;") <> 0 Then addRow(tbRet, CL.Item("533") & " (Loskopf)", "uctFreiText2Los")
        If InStr(c, ";uctFreiText3;") <> 0 Then addRow(tbRet, CL.Item("534") & " (Loskopf)", "uctFreiText3Los")
        If InStr(c, ";uctFreiText4;") <> 0 Then addRow(tbRet, CL.Item("535") & " (Loskopf)", "uctFreiText4Los")
        If InStr(c, ";uctFreiText5;") <> 0 Then addRow(tbRet, CL.Item("536") & " (Loskopf)", "uctFreiText5Los")
        If InStr(c, ";ucnFreiNum1;") <> 0 Then addRow(tbRet, CL.Item("537") & " (Loskopf)", "ucnFreiNum1Los")
        If InStr(c, ";ucnFreiNum2;") <> 0 Then addRow(tbRet, CL.Item("538") & " (Loskopf)", "ucnFreiNum2Los")
        If InStr(c, ";ucnFreiNum3;") <> 0 Then addRow(tbRet, CL.Item("539") & " (Loskopf)", "ucnFreiNum3Los")
        If InStr(c, ";ucnFreiNum4;") <> 0 Then addRow(tbRet, CL.Item("540") & " (Loskopf)", "ucnFreiNum4Los")
        If InStr(c, ";ucnFreiNum5;") <> 0 Then addRow(tbRet, CL.Item("541") & " (Loskopf)", "ucnFreiNum5Los")
        If InStr(c, ";uccFreiBit1;") <> 0 Then addRow(tbRet, CL.Item("2966") & " (Loskopf)", "uccFreiBit1Los")
        If InStr(c, ";uccFreiBit2;") <> 0 Then addRow(tbRet, CL.Item("2957") & " (Loskopf)", "uccFreiBit2Los")
        If InStr(c, ";uccFreiBit3;") <> 0 Then addRow(tbRet, CL.Item("2958") & " (Loskopf)", "uccFreiBit3Los")
        If InStr(c, ";uccFreiBit4;") <> 0 Then addRow(tbRet, CL.Item("2959") & " (Loskopf)", "uccFreiBit4Los")
        If InStr(c, ";uccFreiBit5;") <> 0 Then addRow(tbRet, CL.Item("2960") & " (Loskopf)", "uccFreiBit5Los")

        'Felder Polterkopf
        addRow(tbRet, CL.Item("563") & " (Polter)", "uctNummerPol")
        ' The Polter group ignores the model entirely. Every line here is added unconditionally,
        ' and the keys mix suffixed names (…Pol, …Polter) with unsuffixed ones such as
        ' ucrLagerPlatz and uchAbfuhrstatus.
        addRow(tbRet, CL.Item("1374") & " (Polter)", "ucdPolter")
        addRow(tbRet, CL.Item("1375") & " (Polter)", "ucrLagerPlatz")
        addRow(tbRet, CL.Item("479") & " (Polter)", "uchAbfuhrstatus")
        addRow(tbRet, CL.Item("2258") & " (Polter)", "ucRTFBemerkungPol")
        addRow(tbRet, CL.Item("4533") & " (Polter)", "ucRTFBemPolExtern")
        addRow(tbRet, CL.Item("2077") & " (Polter)", "uchWegeZustand")
        addRow(tbRet, CL.Item("2102") & " (Polter)", "uccHolzschutz")
        addRow(tbRet, CL.Item("2259") & " (Polter)", "ucnNL_PID")
        ' Polter offers ten RelTable fields, whereas Habkopf/Loskopf and Habs offer five each.
        ' Caption keys jump from the 28xx range to the 43xx range after the third.
        addRow(tbRet, CL.Item("2818") & " (Polter)", "uchRelTable1Polter")
        addRow(tbRet, CL.Item("2819") & " (Polter)", "uchRelTable2Polter")
        addRow(tbRet, CL.Item("2820") & " (Polter)", "uchRelTable3Polter")
        addRow(tbRet, CL.Item("4381") & " (Polter)", "uchRelTable4Polter")
        addRow(tbRet, CL.Item("4382") & " (Polter)", "uchRelTable5Polter")
        addRow(tbRet, CL.Item("4383") & " (Polter)", "uchRelTable6Polter")
        addRow(tbRet, CL.Item("4384") & " (Polter)", "uchRelTable7Polter")
        addRow(tbRet, CL.Item("4385") & " (Polter)", "uchRelTable8Polter")
        addRow(tbRet, CL.Item("4386") & " (Polter)", "uchRelTable9Polter")
        addRow(tbRet, CL.Item("4387") & " (Polter)", "uchRelTable10Polter")
        addRow(tbRet, CL.Item("2821") & " (Polter)", "ucdFreiDatum1Polter")
        addRow(tbRet, CL.Item("2822") & " (Polter)", "ucdFreiDatum2Polter")
        addRow(tbRet, CL.Item("2823") & " (Polter)", "ucdFreiDatum3Polter")
        addRow(tbRet, CL.Item("4392") & " (Polter)", "ucdFreiDatum4Polter")
        addRow(tbRet, CL.Item("4393") & " (Polter)", "ucdFreiDatum5Polter")
        addRow(tbRet, CL.Item("2824") & " (Polter)", "uctFreiText1Polter")
        addRow(tbRet, CL.Item("2825") & " (Polter)", "uctFreiText2Polter")
        addRow(tbRet, CL.Item("2826") & " (Polter)", "uctFreiText3Polter")

        ' Entries four and five of each Polter free-field kind take their captions from the 43xx
        ' key range, while entries one to three use 28xx keys.
        addRow(tbRet, CL.Item("4388") & " (Polter)", "uctFreiText4Polter")
        addRow(tbRet, CL.Item("4389") & " (Polter)", "uctFreiText5Polter")

        addRow(tbRet, CL.Item("2827") & " (Polter)", "ucnFreiNum1Polter")
        addRow(tbRet, CL.Item("2828") & " (Polter)", "ucnFreiNum2Polter")
        addRow(tbRet, CL.Item("2829") & " (Polter)", "ucnFreiNum3Polter")

        addRow(tbRet, CL.Item("4390") & " (Polter)", "ucnFreiNum4Polter")
        addRow(tbRet, CL.Item("4391") & " (Polter)", "ucnFreiNum5Polter")

        ' The Polter checkbox keys are spelled uccFreiCheck…, not uccFreiBit… as in the header
        ' groups. Any code matching these keys must use this spelling.
        addRow(tbRet, CL.Item("2830") & " (Polter)", "uccFreiCheck1Polter")
        addRow(tbRet, CL.Item("2831") & " (Polter)", "uccFreiCheck2Polter")
        addRow(tbRet, CL.Item("2832") & " (Polter)", "uccFreiCheck3Polter")
        addRow(tbRet, CL.Item("4394") & " (Polter)", "uccFreiCheck4Polter")
        addRow(tbRet, CL.Item("4395") & " (Polter)", "uccFreiCheck5Polter")

        'Felder Habs
        addRow(tbRet, CL.Item("431") & " (Habs)", "uchHabArt")
        ' Like Polter, the Habs group is added unconditionally and is independent of the model.
        addRow(tbRet, CL.Item("1546") & " (Habs)", "uchBetriebsNrHab")
        addRow(tbRet, CL.Item("2096") & " (Habs)", "uchProjektHab")
        addRow(tbRet, CL.Item("1528") & " (Habs)", "uchKostentragerHab")
        addRow(tbRet, CL.Item("1547") & " (Habs)", "uchErlossGruppeHab")
        addRow(tbRet, CL.Item("2093") & " (Habs)", "uchAuftrag")
        addRow(tbRet, CL.Item("340") & " (Habs)", "uchNA")
        addRow(tbRet, CL.Item("949") & " (Habs)", "uchKalamitat")
        addRow(tbRet, CL.Item("950") & " (Habs)", "uchQuasator")
        addRow(tbRet, CL.Item("507") & " (Habs)", "uchFarbe")
        ' The Habs remark caption uses key 2257 and the Polter remark uses 2258, so each level has
        ' its own label.
        addRow(tbRet, CL.Item("2257") & " (Habs)", "ucRTFBemerkungHab")
        addRow(tbRet, CL.Item("543") & " (Habs)", "uchRelTable1Hab")
        addRow(tbRet, CL.Item("544") & " (Habs)", "uchRelTable2Hab")
        addRow(tbRet, CL.Item("545") & " (Habs)", "uchRelTable3Hab")
        addRow(tbRet, CL.Item("546") & " (Habs)", "uchRelTable4Hab")
        addRow(tbRet, CL.Item("547") & " (Habs)", "uchRelTable5Hab")
        addRow(tbRet, CL.Item("548") & " (Habs)", "ucdFreiDatum1Hab")
        addRow(tbRet, CL.Item("549") & " (Habs)", "ucdFreiDatum2Hab")
        addRow(tbRet, CL.Item("550") & " (Habs)", "ucdFreiDatum3Hab")
        addRow(tbRet, CL.Item("551") & " (Habs)", "ucdFreiDatum4Hab")
        addRow(tbRet, CL.Item("552") & " (Habs)", "ucdFreiDatum5Hab")
        addRow(tbRet, CL.Item("553") & " (Habs)", "uctFreiText1Hab")
        addRow(tbRet, CL.Item("554") & " (Habs)", "uctFreiText2Hab")
        addRow(tbRet, CL.Item("555") & " (Habs)", "uctFreiText3Hab")
        addRow(tbRet, CL.Item("556") & " (Habs)", "uctFreiText4Hab")
        addRow(tbRet, CL.Item("557") & " (Habs)", "uctFreiText5Hab")
        addRow(tbRet, CL.Item("558") & " (Habs)", "ucnFreiNum1Hab")
        addRow(tbRet, CL.Item("559") & " (Habs)", "ucnFreiNum2Hab")
        addRow(tbRet, CL.Item("560") & " (Habs)", "ucnFreiNum3Hab")
        addRow(tbRet, CL.Item("561") & " (Habs)", "ucnFreiNum4Hab")
        addRow(tbRet, CL.Item("562") & " (Habs)", "ucnFreiNum5Hab")

        ' Only categories that are not flagged UNZULASSIG (null counts as 0) and are flagged
        ' IST_RECHNUNG = 1 are listed, ordered by LDNR. LANG falls back to KURZ. VERTRAG falls
        ' back first to LANG and then to KURZ, so both captions have text whenever KURZ does.
        TabModel = DorlaVex.C_Data.Table("Select ID,ISNULL(LANG,KURZ) As LANG,ISNULL(ISNULL(BEZEICHNUNG_VERTRAG,LANG),KURZ) As VERTRAG,  TYP FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)= 0 And ISNULL(IST_RECHNUNG, 0) = 1 ORDER BY LDNR")

        For i = 0 To TabModel.Rows.Count - 1
            ' Each category yields three rows whose keys share a prefix and the category's TYP.
            ' For TYP 3, the keys are HRD_ADR3, HRD_VRT3 and HRD_PRS3. The first two captions
            ' carry the label from key 1037, while the third carries the price unit caption. If
            ' the query returns no rows, no such entries are added.
            addRow(tbRet, TabModel.Rows(i).Item("LANG") & " (" & CL.Item("1037") & ")", "HRD_ADR" & TabModel.Rows(i).Item("TYP"))
            addRow(tbRet, TabModel.Rows(i).Item("VERTRAG") & " (" & CL.Item("1037") & ")", "HRD_VRT" & TabModel.Rows(i).Item("TYP"))
            ' The suffix is whatever uchPreisEinh currently displays, so the caption reflects that
            ' control's state at the moment this method runs and does not change later.
            addRow(tbRet, TabModel.Rows(i).Item("LANG") & " (" & uchPreisEinh.ValueCaption & ")", "HRD_PRS" & TabModel.Rows(i).Item("TYP"))
        Next

        TabModel = Nothing

        ' The caller receives a fresh table built entirely inside this call. Nothing in it is
        ' shared with the queried tables.
        Return tbRet

    End Function

End Class
