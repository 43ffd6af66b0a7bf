' Builds a two-column string table of selectable target fields for the import form, where each
' entry pairs a localized caption with an ID key. A standard model stored for the HAB_LOS relation
' decides, field by field, whether an optional field is offered in the "(Habkopf)" group under its
' plain key or in the "(Loskopf)" group under a "Los"-suffixed key. All captions come from one
' batch of localized texts loaded up front, and the list ends with two entries for each address
' category the second query returns. Row order follows call order: an empty row, then Habkopf,
' Loskopf, Polter and Habs entries, then address entries.
Partial Class F_Imp_Kopf_JALVEVIA

    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Shared and reads no form state, so it can be called without a form instance. Each call
    ''' builds and returns a new table.
    ''' </summary>
    Friend Shared Function FillRepositoryItemComboBox2() As DataTable

        ' Stays empty when no standard model exists. No ";name;" search can then match, so every
        ' optional field goes to the Habkopf group and none to the Loskopf group.
        Dim useModel As String = ""

        ' Only the first row is used if more than one model for this relation is flagged as
        ' standard.
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT MODEL FROM MODELS WHERE RELATION = 'HAB_LOS' AND STANDART = 1")

        If dt.Rows.Count > 0 Then
            ' The model text is wrapped in semicolons so the ";name;" searches below match whole
            ' entries only. A model "uchProjekt;uctLagerort" becomes ";uchProjekt;uctLagerort;",
            ' so ";uchProjekt;" and ";uctLagerort;" match. A longer name that only starts with
            ' "uchProjekt" would not match, because no semicolon follows "uchProjekt" inside it.
            useModel = ";" & dt.Rows(0).Item("MODEL").ToString & ";"
        End If
        dt = Nothing
        ' Every text key read through ct.Item further down is in this list. A VB Collection throws
        ' ArgumentException when an absent string key is requested, so any new caption needs its
        ' key added here first.
        Dim ct As Collection = WfpLocCore.C_Loc.LoadColString(0, "331,340,949,950,432,433,434,519,520,435,447,451,455,459,463,467,521,471,475,522,523,524,525,526,527,528,529,530,531,532,533,534,535,536,537,538,539,540,541,543,544,545,546,547,548,549,550,551,552,553,554,555,556,557,558,559,560,561,562,542,1373,563,1374,1375,564,565,479,1037,2077,1546,2096,2093,2181,2255,2256,2257,2258,2966,2957,2958,2959,2960,2259,4533", "")

        ' Both columns are strings, so the ID keys and the captions are stored as plain text.
        Dim dr As DataTable = New DataTable
        dr.Columns.Add("ID", GetType(String))
        dr.Columns.Add("KURZ", GetType(String))

        ' A blank row goes in before any entry, so the table always starts with one row that has
        ' no ID or caption.
        dr.Rows.Add(dr.NewRow)

        ' These five entries are added whatever the model says. Each caption is a localized text
        ' plus a fixed group suffix in parentheses, and the second argument is the field key.
        addRow(dr, CStr(ct.Item("432") & " (Habkopf)"), "uctName")
        addRow(dr, CStr(ct.Item("433") & " (Habkopf)"), "ucdDU")
        addRow(dr, CStr(ct.Item("434") & " (Habkopf)"), "ucdHab")
        addRow(dr, CStr(ct.Item("331") & " (Habkopf)"), "uchFWJ")

        addRow(dr, CStr(ct.Item("435") & " (Habkopf)"), "ucrBemerkungIntern")
        ' InStr returns 0 when the field is not named in the model, and only then is it offered at
        ' Habkopf level. The Loskopf block below tests the same names with <> 0, so each optional
        ' field appears once, in exactly one group. A field added to one block needs its mirror in
        ' the other.
        If InStr(useModel, ";uchWaldbesitzer;") = 0 Then
            addRow(dr, CStr(ct.Item("519") & " (Habkopf)"), "uchWaldbesitzer")
        End If
        If InStr(useModel, ";ucrBemerkung;") = 0 Then
            ' This Habkopf entry takes its text from key 2255, but the Loskopf counterpart uses
            ' 2256. The other paired fields reuse one text key in both groups.
            addRow(dr, CStr(ct.Item("2255") & " (Habkopf)"), "ucrBemerkung")
        End If
        If InStr(useModel, ";uchZugangsart;") = 0 Then
            addRow(dr, CStr(ct.Item("447") & " (Habkopf)"), "uchZugangsart")
        End If
        If InStr(useModel, ";uchLieferartVk;") = 0 Then
            addRow(dr, CStr(ct.Item("451") & " (Habkopf)"), "uchLieferartVk")
        End If
        If InStr(useModel, ";uchLieferartEk;") = 0 Then
            addRow(dr, CStr(ct.Item("455") & " (Habkopf)"), "uchLieferartEk")
        End If
        If InStr(useModel, ";uchEinschlagsart;") = 0 Then
            addRow(dr, CStr(ct.Item("459") & " (Habkopf)"), "uchEinschlagsart")
        End If
        If InStr(useModel, ";uchRueckeart;") = 0 Then
            addRow(dr, CStr(ct.Item("463") & " (Habkopf)"), "uchRueckeart")
        End If
        If InStr(useModel, ";uchAbfuhr;") = 0 Then
            addRow(dr, CStr(ct.Item("467") & " (Habkopf)"), "uchAbfuhr")
        End If
        If InStr(useModel, ";uctLagerort;") = 0 Then
            ' Lagerort keeps its "uct" prefix in the key, as do AbfOrtName and the FreiText
            ' fields. Only the literal key strings tie an entry to its field, so they must be
            ' copied exactly.
            addRow(dr, CStr(ct.Item("521") & " (Habkopf)"), "uctLagerort")
        End If
        If InStr(useModel, ";uchProjekt;") = 0 Then
            addRow(dr, CStr(ct.Item("471") & " (Habkopf)"), "uchProjekt")
        End If
        If InStr(useModel, ";uchObjekt;") = 0 Then
            addRow(dr, CStr(ct.Item("475") & " (Habkopf)"), "uchObjekt")
        End If
        If InStr(useModel, ";uctAbfOrtName;") = 0 Then
            addRow(dr, CStr(ct.Item("2181") & " (Habkopf)"), "uctAbfOrtName")
        End If
        If InStr(useModel, ";uchRelTable1;") = 0 Then
            addRow(dr, CStr(ct.Item("522") & " (Habkopf)"), "uchRelTable1")
        End If
        If InStr(useModel, ";uchRelTable2;") = 0 Then
            addRow(dr, CStr(ct.Item("523") & " (Habkopf)"), "uchRelTable2")
        End If
        If InStr(useModel, ";uchRelTable3;") = 0 Then
            addRow(dr, CStr(ct.Item("524") & " (Habkopf)"), "uchRelTable3")
        End If
        If InStr(useModel, ";uchRelTable4;") = 0 Then
            addRow(dr, CStr(ct.Item("525") & " (Habkopf)"), "uchRelTable4")
        End If
        If InStr(useModel, ";uchRelTable5;") = 0 Then
            addRow(dr, CStr(ct.Item("526") & " (Habkopf)"), "uchRelTable5")
        End If
        If InStr(useModel, ";ucdFreiDatum1;") = 0 Then
            addRow(dr, CStr(ct.Item("527") & " (Habkopf)"), "ucdFreiDatum1")
        End If
        If InStr(useModel, ";ucdFreiDatum2;") = 0 Then
            addRow(dr, CStr(ct.Item("528") & " (Habkopf)"), "ucdFreiDatum2")
        End If
        If InStr(useModel, ";ucdFreiDatum3;") = 0 Then
            addRow(dr, CStr(ct.Item("529") & " (Habkopf)"), "ucdFreiDatum3")
        End If
        If InStr(useModel, ";ucdFreiDatum4;") = 0 Then
            addRow(dr, CStr(ct.Item("530") & " (Habkopf)"), "ucdFreiDatum4")
        End If
        If InStr(useModel, ";ucdFreiDatum5;") = 0 Then
            addRow(dr, CStr(ct.Item("531") & " (Habkopf)"), "ucdFreiDatum5")
        End If
        If InStr(useModel, ";uctFreiText1;") = 0 Then
            addRow(dr, CStr(ct.Item("532") & " (Habkopf)"), "uctFreiText1")
        End If
        If InStr(useModel, ";uctFreiText2;") = 0 Then
            addRow(dr, CStr(ct.Item("533") & " (Habkopf)"), "uctFreiText2")
        End If
        If InStr(useModel, ";uctFreiText3;") = 0 Then
            addRow(dr, CStr(ct.Item("534") & " (Habkopf)"), "uctFreiText3")
        End If
        If InStr(useModel, ";uctFreiText4;") = 0 Then
            addRow(dr, CStr(ct.Item("535") & " (Habkopf)"), "uctFreiText4")
        End If
        If InStr(useModel, ";uctFreiText5;") = 0 Then
            addRow(dr, CStr(ct.Item("536") & " (Habkopf)"), "uctFreiText5")
        End If
        If InStr(useModel, ";ucnFreiNum1;") = 0 Then
            addRow(dr, CStr(ct.Item("537") & " (Habkopf)"), "ucnFreiNum1")
        End If
        If InStr(useModel, ";ucnFreiNum2;") = 0 Then
            addRow(dr, CStr(ct.Item("538") & " (Habkopf)"), "ucnFreiNum2")
        End If
        If InStr(useModel, ";ucnFreiNum3;") = 0 Then
            addRow(dr, CStr(ct.Item("539") & " (Habkopf)"), "ucnFreiNum3")
        End If
        If InStr(useModel, ";ucnFreiNum4;") = 0 Then
            addRow(dr, CStr(ct.Item("540") & " (Habkopf)"), "ucnFreiNum4")
        End If
        If InStr(useModel, ";ucnFreiNum5;") = 0 Then
            addRow(dr, CStr(ct.Item("541") & " (Habkopf)"), "ucnFreiNum5")
        End If
        If InStr(useModel, ";uccFreiBit1;") = 0 Then
            ' The five FreiBit fields use text keys 2966 and 2957–2960, which are not in sequence.
            ' The same five keys are reused for the Loskopf counterparts.
            addRow(dr, CStr(ct.Item("2966") & " (Habkopf)"), "uccFreiBit1")
        End If
        If InStr(useModel, ";uccFreiBit2;") = 0 Then
            addRow(dr, CStr(ct.Item("2957") & " (Habkopf)"), "uccFreiBit2")
        End If
        If InStr(useModel, ";uccFreiBit3;") = 0 Then
            addRow(dr, CStr(ct.Item("2958") & " (Habkopf)"), "uccFreiBit3")
        End If
        If InStr(useModel, ";uccFreiBit4;") = 0 Then
            addRow(dr, CStr(ct.Item("2959") & " (Habkopf)"), "uccFreiBit4")
        End If
        If InStr(useModel, ";uccFreiBit5;") = 0 Then
            addRow(dr, CStr(ct.Item("2960") & " (Habkopf)"), "uccFreiBit5")
        End If
        ' Lot number and lot date are always offered. Each entry after them is the "Los"
        ' counterpart of a field the model names. With useModel ";uchProjekt;", the Habkopf test
        ' for uchProjekt fails and uchProjektLos is added here instead.
        addRow(dr, CStr(ct.Item("542") & " (Loskopf)"), "uctLosNr")
        addRow(dr, CStr(ct.Item("1373") & " (Loskopf)"), "ucdLos")
        ' This block lists fields in a different order from the Habkopf block: Waldbesitzer,
        ' Lagerort, Projekt, Objekt and AbfOrtName come first. Moving a field from one group to
        ' the other therefore also changes where it sits in the list.
        If InStr(useModel, ";uchWaldbesitzer;") <> 0 Then
            addRow(dr, CStr(ct.Item("519") & " (Loskopf)"), "uchWaldbesitzerLos")
        End If
        If InStr(useModel, ";uctLagerort;") <> 0 Then
            addRow(dr, CStr(ct.Item("521") & " (Loskopf)"), "uctLagerortLos")
        End If
        If InStr(useModel, ";uchProjekt;") <> 0 Then
            addRow(dr, CStr(ct.Item("471") & " (Loskopf)"), "uchProjektLos")
        End If
        If InStr(useModel, ";uchObjekt;") <> 0 Then
            addRow(dr, CStr(ct.Item("475") & " (Loskopf)"), "uchObjektLos")
        End If
        If InStr(useModel, ";uctAbfOrtName;") <> 0 Then
            addRow(dr, CStr(ct.Item("2181") & " (Loskopf)"), "uctAbfOrtNameLos")
        End If

        ' Loskopf remark uses text key 2256; see the Habkopf remark above.
        If InStr(useModel, ";ucrBemerkung;") <> 0 Then
            addRow(dr, CStr(ct.Item("2256") & " (Loskopf)"), "ucrBemerkungLos")
        End If

        If InStr(useModel, ";uchZugangsart;") <> 0 Then
            addRow(dr, CStr(ct.Item("447") & " (Loskopf)"), "uchZugangsartLos")
        End If
        If InStr(useModel, ";uchLieferartVk;") <> 0 Then
            addRow(dr, CStr(ct.Item("451") & " (Loskopf)"), "uchLieferartVkLos")
        End If
        If InStr(useModel, ";uchLieferartEk;") <> 0 Then
            addRow(dr, CStr(ct.Item("455") & " (Loskopf)"), "uchLieferartEkLos")
        End If
        If InStr(useModel, ";uchEinschlagsart;") <> 0 Then
            addRow(dr, CStr(ct.Item("459") & " (Loskopf)"), "uchEinschlagsartLos")
        End If
        If InStr(useModel, ";uchRueckeart;") <> 0 Then
            addRow(dr, CStr(ct.Item("463") & " (Loskopf)"), "uchRueckeartLos")
        End If
        If InStr(useModel, ";uchAbfuhr;") <> 0 Then
            addRow(dr, CStr(ct.Item("467") & " (Loskopf)"), "uchAbfuhrLos")
        End If

        If InStr(useModel, ";uchRelTable1;") <> 0 Then
            addRow(dr, CStr(ct.Item("522") & " (Loskopf)"), "uchRelTable1Los")
        End If
        If InStr(useModel, ";uchRelTable2;") <> 0 Then
            addRow(dr, CStr(ct.Item("523") & " (Loskopf)"), "uchRelTable2Los")
        End If
        If InStr(useModel, ";uchRelTable3;") <> 0 Then
            addRow(dr, CStr(ct.Item("524") & " (Loskopf)"), "uchRelTable3Los")
        End If
        If InStr(useModel, ";uchRelTable4;") <> 0 Then
            addRow(dr, CStr(ct.Item("525") & " (Loskopf)"), "uchRelTable4Los")
        End If
        If InStr(useModel, ";uchRelTable5;") <> 0 Then
            addRow(dr, CStr(ct.Item("526") & " (Loskopf)"), "uchRelTable5Los")
        End If
        If InStr(useModel, ";ucdFreiDatum1;") <> 0 Then
            addRow(dr, CStr(ct.Item("527") & " (Loskopf)"), "ucdFreiDatum1Los")
        End If
        If InStr(useModel, ";ucdFreiDatum2;") <> 0 Then
            addRow(dr, CStr(ct.Item("528") & " (Loskopf)"), "ucdFreiDatum2Los")
        End If
        If InStr(useModel, ";ucdFreiDatum3;") <> 0 Then
            addRow(dr, CStr(ct.Item("529") & " (Loskopf)"), "ucdFreiDatum3Los")
        End If
        If InStr(useModel, ";ucdFreiDatum4;") <> 0 Then
            addRow(dr, CStr(ct.Item("530") & " (Loskopf)"), "ucdFreiDatum4Los")
        End If
        If InStr(useModel, ";ucdFreiDatum5;") <> 0 Then
            addRow(dr, CStr(ct.Item("531") & " (Loskopf)"), "ucdFreiDatum5Los")
        End If
        If InStr(useModel, ";uctFreiText1;") <> 0 Then
            addRow(dr, CStr(ct.Item("532") & " (Loskopf)"), "uctFreiText1Los")
        End If
        If InStr(useModel, ";uctFreiText2;") <> 0 Then
            addRow(dr, CStr(ct.Item("533") & " (Loskopf)"), "uctFreiText2Los")
        End If
        If InStr(useModel, ";uctFreiText3;") <> 0 Then
            addRow(dr, CStr(ct.Item("534") & " (Loskopf)"), "uctFreiText3Los")
        End If
        If InStr(useModel, ";uctFreiText4;") <> 0 Then
            addRow(dr, CStr(ct.Item("535") & " (Loskopf)"), "uctFreiText4Los")
        End If
        If InStr(useModel, ";uctFreiText5;") <> 0 Then
            addRow(dr, CStr(ct.Item("536") & " (Loskopf)"), "uctFreiText5Los")
        End If
        If InStr(useModel, ";ucnFreiNum1;") <> 0 Then
            addRow(dr, CStr(ct.Item("537") & " (Loskopf)"), "ucnFreiNum1Los")
        End If
        If InStr(useModel, ";ucnFreiNum2;") <> 0 Then
            addRow(dr, CStr(ct.Item("538") & " (Loskopf)"), "ucnFreiNum2Los")
        End If
        If InStr(useModel, ";ucnFreiNum3;") <> 0 Then
            addRow(dr, CStr(ct.Item("539") & " (Loskopf)"), "ucnFreiNum3Los")
        End If
        If InStr(useModel, ";ucnFreiNum4;") <> 0 Then
            addRow(dr, CStr(ct.Item("540") & " (Loskopf)"), "ucnFreiNum4Los")
        End If
        If InStr(useModel, ";ucnFreiNum5;") <> 0 Then
            addRow(dr, CStr(ct.Item("541") & " (Loskopf)"), "ucnFreiNum5Los")
        End If
        If InStr(useModel, ";uccFreiBit1;") <> 0 Then
            addRow(dr, CStr(ct.Item("2966") & " (Loskopf)"), "uccFreiBit1Los")
        End If
        If InStr(useModel, ";uccFreiBit2;") <> 0 Then
            addRow(dr, CStr(ct.Item("2957") & " (Loskopf)"), "uccFreiBit2Los")
        End If
        If InStr(useModel, ";uccFreiBit3;") <> 0 Then
            addRow(dr, CStr(ct.Item("2958") & " (Loskopf)"), "uccFreiBit3Los")
        End If
        If InStr(useModel, ";uccFreiBit4;") <> 0 Then
            addRow(dr, CStr(ct.Item("2959") & " (Loskopf)"), "uccFreiBit4Los")
        End If
        If InStr(useModel, ";uccFreiBit5;") <> 0 Then
            addRow(dr, CStr(ct.Item("2960") & " (Loskopf)"), "uccFreiBit5Los")
        End If

        ' The Polter entries do not depend on the model and are always added.
        addRow(dr, CStr(ct.Item("563") & " (Polter)"), "uctNummerPol")
        addRow(dr, CStr(ct.Item("1374") & " (Polter)"), "ucdPolter")
        addRow(dr, CStr(ct.Item("1375") & " (Polter)"), "ucrLagerPlatz")

        ' Latitude and longitude are offered as separate entries with their own keys.
        addRow(dr, CStr(ct.Item("564") & " (Polter)"), "uctGeoPositionLat")
        addRow(dr, CStr(ct.Item("565") & " (Polter)"), "uctGeoPositionLong")
        addRow(dr, CStr(ct.Item("479") & " (Polter)"), "uchAbfuhrstatus")
        addRow(dr, CStr(ct.Item("2258") & " (Polter)"), "ucRTFBemerkungPol")
        addRow(dr, CStr(ct.Item("4533") & " (Polter)"), "ucRTFBemPolExtern")

        addRow(dr, CStr(ct.Item("2077") & " (Polter)"), "uchWegeZustand")

        ' Key ucnNL_PID has no Habkopf or Loskopf counterpart. It takes its caption from text key
        ' 2259.
        addRow(dr, CStr(ct.Item("2259") & " (Polter)"), "ucnNL_PID")

        ' The Habs entries are also unconditional.
        addRow(dr, CStr(ct.Item("1546") & " (Habs)"), "uchBetriebsNrHab")
        addRow(dr, CStr(ct.Item("2096") & " (Habs)"), "uchProjektHab")
        addRow(dr, CStr(ct.Item("2093") & " (Habs)"), "uchAuftrag")
        addRow(dr, CStr(ct.Item("2257") & " (Habs)"), "ucRTFBemerkungHab")

        ' The Habs free fields have their own text keys, 543–562, so their captions can differ
        ' from the head fields that share the base name.
        addRow(dr, CStr(ct.Item("543") & " (Habs)"), "uchRelTable1Hab")
        addRow(dr, CStr(ct.Item("544") & " (Habs)"), "uchRelTable2Hab")
        addRow(dr, CStr(ct.Item("545") & " (Habs)"), "uchRelTable3Hab")
        addRow(dr, CStr(ct.Item("546") & " (Habs)"), "uchRelTable4Hab")
        addRow(dr, CStr(ct.Item("547") & " (Habs)"), "uchRelTable5Hab")

        addRow(dr, CStr(ct.Item("548") & " (Habs)"), "ucdFreiDatum1Hab")
        addRow(dr, CStr(ct.Item("549") & " (Habs)"), "ucdFreiDatum2Hab")
        addRow(dr, CStr(ct.Item("550") & " (Habs)"), "ucdFreiDatum3Hab")
        addRow(dr, CStr(ct.Item("551") & " (Habs)"), "ucdFreiDatum4Hab")
        addRow(dr, CStr(ct.Item("552") & " (Habs)"), "ucdFreiDatum5Hab")

        addRow(dr, CStr(ct.Item("553") & " (Habs)"), "uctFreiText1Hab")
        addRow(dr, CStr(ct.Item("554") & " (Habs)"), "uctFreiText2Hab")
        addRow(dr, CStr(ct.Item("555") & " (Habs)"), "uctFreiText3Hab")
        addRow(dr, CStr(ct.Item("556") & " (Habs)"), "uctFreiText4Hab")
        addRow(dr, CStr(ct.Item("557") & " (Habs)"), "uctFreiText5Hab")

        addRow(dr, CStr(ct.Item("558") & " (Habs)"), "ucnFreiNum1Hab")
        addRow(dr, CStr(ct.Item("559") & " (Habs)"), "ucnFreiNum2Hab")
        addRow(dr, CStr(ct.Item("560") & " (Habs)"), "ucnFreiNum3Hab")
        addRow(dr, CStr(ct.Item("561") & " (Habs)"), "ucnFreiNum4Hab")
        addRow(dr, CStr(ct.Item("562") & " (Habs)"), "ucnFreiNum5Hab")

        ' Reads address categories that are not flagged UNZULASSIG and are flagged IST_RECHNUNG,
        ' treating NULL as 0 in both tests, in LDNR order. LANG falls back to KURZ. VERTRAG falls
        ' back to BEZEICHNUNG_VERTRAG, then LANG, then KURZ, so a category with only KURZ gets the
        ' same caption in both entries.
        Dim dt2 As DataTable = DorlaVex.C_Data.Table("SELECT ID,ISNULL(LANG,KURZ) AS LANG,ISNULL(ISNULL(BEZEICHNUNG_VERTRAG,LANG),KURZ) AS VERTRAG,  TYP FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
        ' With no qualifying categories the loop does not run, and the table ends with the Habs
        ' entries.
        For i As Integer = 0 To dt2.Rows.Count - 1
            ' Each category gives two entries sharing the suffix text from key 1037. A category
            ' with TYP 3 yields keys HRD_ADR3 (caption from LANG) and HRD_VRT3 (caption from
            ' VERTRAG), added in that order.
            addRow(dr, CStr(dt2.Rows(i).Item("LANG") & " (" & ct.Item("1037") & ")"), CStr("HRD_ADR" & dt2.Rows(i).Item("TYP")))
            addRow(dr, CStr(dt2.Rows(i).Item("VERTRAG") & " (" & ct.Item("1037") & ")"), CStr("HRD_VRT" & dt2.Rows(i).Item("TYP")))
        Next
        dt2 = Nothing


        ' The method never removes rows. The returned table always holds the blank row and every
        ' unconditional entry, plus one entry per optional field and two per qualifying address
        ' category.
        Return dr

    End Function

End Class
