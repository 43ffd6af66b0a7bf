' Supplies a report generator with the WARENKATALOG table's selectable columns, keyed by ids 1 to
' 70. ComboTypArr registers each id with its label columns. GetColumn maps an id to an SQL select
' expression and a display format, and GetFrom maps the same id to the LEFT JOIN that expression
' needs, appended to a growing FROM text. The three switches share one numbering, so an id added
' to one needs matching entries and aliases in the other two. A shared flag, read once from the
' option DEMO_GENERATOR, sends each method to its Demo_ helper first; GetColumn and GetFrom fall
' back to their own switch when that helper returns an empty string.
Imports LanviVo
Imports MidetorLocCore
Imports LanreTo
Imports JaldeRio

Namespace JalreVik
''' <summary>
''' All members are Shared. For one id, the three methods together describe one column: its label,
''' its select expression and its join.
''' </summary>
Public Class C_Gen_WarenKatalog
    Inherits C_GenOld

    ' ------------------------------------------------------------------------
    ' Auto-migration: route to the new generator when the option DEMO_GENERATOR is 1.
    ' ------------------------------------------------------------------------
    Private Shared useNewGenerator As Boolean
    ''' <summary>
    ''' Holds the texts keyed "1294" and "1295" that GetColumn writes into its CASE expressions as
    ''' the THEN and ELSE literals. It is filled once when the type initializes, so texts changed
    ''' later are not seen by this class.
    ''' </summary>
    Private Shared ReadOnly ColString As Collection = C_Loc.LoadColString(0, "1294, 1295", "")   'MidetorLocCore


    ''' <summary>
    ''' Runs once, before any Shared member is first used, so useNewGenerator stays fixed for the
    ''' life of the process and a later change to DEMO_GENERATOR has no effect here. Only the exact
    ''' value 1 turns routing on; any other number keeps the old switches.
    ''' </summary>
    Shared Sub New()
        useNewGenerator = C_Optionen.GetNumber("DEMO_GENERATOR") = 1
        If useNewGenerator Then
            ' The registry lookup for WAREN is made only when routing is on.
            Dim modCat = GenModuleRegistry.GetModule("WAREN", Nothing) ' load from registry
        End If
    End Sub
    ''' <summary>
    ''' Fills pArrComboByRef with ids 1 to 70, each paired with its label column or columns and with
    ''' BezeichnungColumn. These ids are the pId values that GetColumn and GetFrom accept.
    ''' </summary>
    Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String)

        ' ------------------------------------------------------------------
        ' AUTO-MIGRATION: new generator route
        ' ------------------------------------------------------------------
        If useNewGenerator Then
            ' With routing on, the Demo route alone fills the array; unlike the other two methods,
            ' there is no fallback to the list below.
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "WAREN")
            Return
        End If
        ' ------------------------------------------------------------------

        Dim BezeichnungColumn As StringsColumn = LoadGeneratorColString(pNodeTag, 1, "2514", "")("2514")
        ' Every key read below through ColStringColumns(...) must appear in this list, because a
        ' Dictionary indexer throws KeyNotFoundException for a missing key; a new entry needs its
        ' key added here too.
        Dim ColStringColumns As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2,
                " 60, 61, 62, 63, 90, 165, 262, 344," &
                "3718,3801,3536, " &
                " 680, 681, 682, 683, 684, 686, 687, 688, 689, 690, 691, 692, 693, 695, 726, 759, 760, 823, 824," &
                "950, 1528, 1773, 1774, 1817, 1818, 1819, 1820, 2105,2682,2683,2684,1977," &
                "91,1071,1073,721,2536,2540,1525,1527,1530", "")

        ' Id 1 uses a StringsColumn built from the fixed text ID instead of a loaded label.
        Addlv(pArrComboByRef, CStr(1),
              New StringsColumn("ID"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(2),
              ColStringColumns("680"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(3),
              ColStringColumns("695"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(4),
              ColStringColumns("682"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(5),
              ColStringColumns("90"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(6),
              ColStringColumns("60"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(7),
              ColStringColumns("61"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(8),
              ColStringColumns("62"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(9),
              ColStringColumns("63"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(10),
              ColStringColumns("681"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(11),
              ColStringColumns("683"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(12),
              ColStringColumns("684"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(13),
              ColStringColumns("726"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(14),
              ColStringColumns("2105"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(15),
              ColStringColumns("693"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(16),
              ColStringColumns("165"), BezeichnungColumn, False)
        ' Ids 17 to 32 take a three-part label. Key 1773 goes with the GetColumn expressions that
        ' read the EINKAUF price columns and 1774 with the VERKAUF ones. Key 823 goes with
        ' expressions that return a NETTO value and 824 with BRUTTO. The letter A to D matches the
        ' KURZ that GetFrom's price join filters on.
        Addlv(pArrComboByRef, CStr(17),
              {ColStringColumns("1773"), ColStringColumns("823"), New StringsColumn("A")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(18),
              {ColStringColumns("1773"), ColStringColumns("824"), New StringsColumn("A")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(19),
              {ColStringColumns("1774"), ColStringColumns("823"), New StringsColumn("A")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(20),
              {ColStringColumns("1774"), ColStringColumns("824"), New StringsColumn("A")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(21),
              {ColStringColumns("1773"), ColStringColumns("823"), New StringsColumn("B")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(22),
              {ColStringColumns("1773"), ColStringColumns("824"), New StringsColumn("B")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(23),
              {ColStringColumns("1774"), ColStringColumns("823"), New StringsColumn("B")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(24),
              {ColStringColumns("1774"), ColStringColumns("824"), New StringsColumn("B")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(25),
              {ColStringColumns("1773"), ColStringColumns("823"), New StringsColumn("C")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(26),
              {ColStringColumns("1773"), ColStringColumns("824"), New StringsColumn("C")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(27),
              {ColStringColumns("1774"), ColStringColumns("823"), New StringsColumn("C")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(28),
              {ColStringColumns("1774"), ColStringColumns("824"), New StringsColumn("C")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(29),
              {ColStringColumns("1773"), ColStringColumns("823"), New StringsColumn("D")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(30),
              {ColStringColumns("1773"), ColStringColumns("824"), New StringsColumn("D")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(31),
              {ColStringColumns("1774"), ColStringColumns("823"), New StringsColumn("D")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(32),
              {ColStringColumns("1774"), ColStringColumns("824"), New StringsColumn("D")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(33),
              ColStringColumns("344"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(34),
              ColStringColumns("686"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(35),
              ColStringColumns("687"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(36),
              ColStringColumns("688"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(37),
              ColStringColumns("689"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(38),
              ColStringColumns("690"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(39),
              ColStringColumns("691"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(40),
              ColStringColumns("692"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(41),
              ColStringColumns("1817"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(42),
              ColStringColumns("1818"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(43),
              ColStringColumns("1819"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(44),
              ColStringColumns("1820"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(45),
              ColStringColumns("759"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(46),
              ColStringColumns("760"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(47),
              ColStringColumns("2682"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(48),
              ColStringColumns("2683"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(49),
              ColStringColumns("2684"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(50),
              ColStringColumns("1528"), BezeichnungColumn, False)
        ' In the two-key entries, the second key is 721 where GetColumn reads a NUMMER column (51,
        ' 68) and 1071 where it reads a LANG column (54, 56, 58, 60, 63, 66). The single-key
        ' neighbour reads another column of the same joined table.
        Addlv(pArrComboByRef, CStr(51),
              {ColStringColumns("1073"), ColStringColumns("721")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(52),
              ColStringColumns("1073"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(53),
              ColStringColumns("1527"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(54),
              {ColStringColumns("1527"), ColStringColumns("1071")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(55),
              ColStringColumns("1525"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(56),
              {ColStringColumns("1525"), ColStringColumns("1071")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(57),
              ColStringColumns("2536"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(58),
              {ColStringColumns("2536"), ColStringColumns("1071")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(59),
              ColStringColumns("2540"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(60),
              {ColStringColumns("2540"), ColStringColumns("1071")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(61),
              ColStringColumns("1977"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(62),
              ColStringColumns("91"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(63),
              {ColStringColumns("91"), ColStringColumns("1071")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(64),
              ColStringColumns("950"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(65),
              ColStringColumns("1530"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(66),
              {ColStringColumns("1530"), ColStringColumns("1071")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(67),
              ColStringColumns("3801"), BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(68),
              {ColStringColumns("3536"), ColStringColumns("721")}, BezeichnungColumn, False)
        Addlv(pArrComboByRef, CStr(69),
              ColStringColumns("3536"), BezeichnungColumn, False)
        ' Id 70 is the last entry. GetColumn returns an empty expression and GetFrom adds no join
        ' for any id above it.
        Addlv(pArrComboByRef, CStr(70),
              ColStringColumns("3718"), BezeichnungColumn, False)
    End Sub

    ''' <summary>
    ''' Returns the SQL select expression for pId and passes a display format string back through
    ''' pstrFormatByRef; an id without a case returns an empty string.
    ''' </summary>
    Shared Function GetColumn(pTyp As String, pId As Integer, pAgregate As Boolean, pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String
        Dim pStr As String = ""
        ' Both ByRef outputs are cleared first, so cases that set no format hand back empty
        ' strings instead of whatever the caller passed in.
        pstrAgregateByRef = ""
        pstrFormatByRef = ""

        ' ------------------------------------------------------------------
        ' AUTO-MIGRATION: new generator route (empty result falls back to the old switch)
        ' ------------------------------------------------------------------
        If useNewGenerator Then
            Dim result = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            ' A non-empty Demo result is used and the switch is skipped; an empty one falls
            ' through to the switch.
            If result <> "" Then
                pStr = CStr(result)
                GoTo EndFunc
            End If
        End If
        ' ------------------------------------------------------------------

        Select Case pId
            Case 1
                pStr = "WARENKATALOG.ID"
                ' The .NET format "0" shows the value as a whole number with no decimals.
                pstrFormatByRef = "0"
            Case 2
                pStr = "WARENKATALOG.NUMMER"
            Case 3
                pStr = "WARENKATALOG.KURZ"
            Case 4
                pStr = "WARENKATALOG.LANG"
            Case 5
                pStr = "ACL.LANG"
            Case 6
                pStr = "USERS.KURZ"
            Case 7
                ' USERS is joined twice: plain USERS for ID_USERS (id 6) and alias USERS_AND for
                ' ID_USERS_ANDERUNG (id 7), so both can appear in one query.
                pStr = "USERS_AND.KURZ"
            Case 8
                pStr = "WARENKATALOG.DATUM"
                ' dd.MM.yyyy is a .NET custom format: two-digit day and month and a four-digit
                ' year, separated by dots.
                pstrFormatByRef = "dd.MM.yyyy"
            Case 9
                pStr = "WARENKATALOG.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 10
                pStr = "T_WAREN_GR.LANG"
            Case 11
                pStr = "WARENKATALOG.BEZEICHNUNG"
            Case 12
                pStr = "WARENKATALOG.BEMERKUNG"
            Case 13
                pStr = "T_MWST.KURZ"
            Case 14
                ' Needs both the T_WAREN_GR join of id 10 and the alias T_ME_T_WAREN_GR, which
                ' GetFrom adds together for id 14.
                pStr = "T_ME_T_WAREN_GR.KURZ"
            Case 15
                ' Shows one of two fixed texts instead of the raw flag: FAKTURA = 1 gives the text
                ' keyed 1294, and anything else, NULL included, gives 1295. Apostrophes are
                ' doubled so the SQL literal stays closed; a text A'B is written as 'A''B'.
                pStr = "(CASE WHEN WARENKATALOG.FAKTURA = 1 THEN '" & Replace(CStr(ColString.Item("1294")), "'", "''") & "' ELSE '" & Replace(CStr(ColString.Item("1295")), "'", "''") & "' END)"
            Case 16
                pStr = "(CASE WHEN WARENKATALOG.UNZULASSIG = 1 THEN '" & Replace(CStr(ColString.Item("1294")), "'", "''") & "' ELSE '" & Replace(CStr(ColString.Item("1295")), "'", "''") & "' END)"
            Case 17
                ' Id 17 returns a NETTO value from price row PA. When IST_NETTO is 0, the stored
                ' BRUTTO is divided by (PROZENT+100)/100, so 119.00 at PROZENT 19 gives 119 / 1.19
                ' = 100.00; otherwise the stored NETTO is returned unchanged. PA and T_MWST come
                ' from the joins GetFrom adds for ids 17 to 20.
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PA.PREIS_EINH_EINKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_EINKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 18
                ' Id 18 mirrors 17. When IST_NETTO is 1, the stored NETTO is multiplied by
                ' (PROZENT+100)/100, so 100.00 at PROZENT 19 gives 119.00; any other IST_NETTO
                ' returns the stored BRUTTO.
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PA.PREIS_EINH_EINKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_EINKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"
            Case 19
                ' Ids 19 and 20 repeat 17 and 18 for the VERKAUF columns. Ids 21 to 32 repeat the
                ' same four expressions for aliases PB, PC and PD, and each alias must match the
                ' one GetFrom joins for that id range.
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PA.PREIS_EINH_VERKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_VERKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 20
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PA.PREIS_EINH_VERKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_VERKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"
            Case 21
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PB.PREIS_EINH_EINKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_EINKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 22
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PB.PREIS_EINH_EINKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_EINKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"
            Case 23
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PB.PREIS_EINH_VERKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_VERKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 24
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PB.PREIS_EINH_VERKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_VERKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"
            Case 25
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PC.PREIS_EINH_EINKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_EINKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 26
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PC.PREIS_EINH_EINKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_EINKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"
            Case 27
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PC.PREIS_EINH_VERKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_VERKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 28
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PC.PREIS_EINH_VERKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_VERKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"
            Case 29
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PD.PREIS_EINH_EINKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_EINKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 30
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PD.PREIS_EINH_EINKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_EINKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"
            Case 31
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PD.PREIS_EINH_VERKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_VERKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 32
                pStr = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PD.PREIS_EINH_VERKAUF_NETTO *((T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_VERKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"
            Case 33
                ' Id 33 reads T_ME under its own name, while id 14 reads the same table as
                ' T_ME_T_WAREN_GR, so both can be in one query without an alias clash.
                pStr = "T_ME.KURZ"
            Case 34
                pStr = "WARENKATALOG.FREITEXT1"
            Case 35
                pStr = "WARENKATALOG.FREITEXT2"
            Case 36
                pStr = "WARENKATALOG.FREITEXT3"
            Case 37
                pStr = "WARENKATALOG.FREITEXT4"
            Case 38
                pStr = "WARENKATALOG.FREITEXT5"
            Case 39
                pStr = "WARENKATALOG.FREINUM1"
                ' The .NET format "0.00" always shows two decimals; 3 is shown as 3.00.
                pstrFormatByRef = "0.00"
            Case 40
                pStr = "WARENKATALOG.FREINUM2"
                pstrFormatByRef = "0.00"
            Case 41
                ' Ids 41 to 44 and 61 use the same two-text CASE pattern as id 15, for the FREIBIT
                ' flags and IST_ABSCHLAGSZAHLUNG.
                pStr = "(CASE WHEN WARENKATALOG.FREIBIT1 = 1 THEN '" & Replace(CStr(ColString.Item("1294")), "'", "''") & "' ELSE '" & Replace(CStr(ColString.Item("1295")), "'", "''") & "' END)"
            Case 42
                pStr = "(CASE WHEN WARENKATALOG.FREIBIT2 = 1 THEN '" & Replace(CStr(ColString.Item("1294")), "'", "''") & "' ELSE '" & Replace(CStr(ColString.Item("1295")), "'", "''") & "' END)"
            Case 43
                pStr = "(CASE WHEN WARENKATALOG.FREIBIT3 = 1 THEN '" & Replace(CStr(ColString.Item("1294")), "'", "''") & "' ELSE '" & Replace(CStr(ColString.Item("1295")), "'", "''") & "' END)"
            Case 44
                pStr = "(CASE WHEN WARENKATALOG.FREIBIT4 = 1 THEN '" & Replace(CStr(ColString.Item("1294")), "'", "''") & "' ELSE '" & Replace(CStr(ColString.Item("1295")), "'", "''") & "' END)"
            Case 45
                pStr = "WARENKATALOG.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 46
                pStr = "WARENKATALOG.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 47
                pStr = "WARENKATALOG.GEWICHT_BRUTTO"
                ' The .NET format "0.0000" shows four decimals; 1.5 is shown as 1.5000.
                pstrFormatByRef = "0.0000"
            Case 48
                pStr = "WARENKATALOG.GEWICHT_TARA"
                pstrFormatByRef = "0.0000"
            Case 49
                pStr = "WARENKATALOG.GEWICHT_NETTO"
                pstrFormatByRef = "0.0000"
            Case 50
                pStr = "T_KLR_KOSTENTRAEGER.LANG"
            Case 51
                ' ADR is joined twice under different aliases: ADR_LIEF here and ADR_KU for ids 68
                ' and 69, each on its own foreign key column.
                pStr = "ADR_LIEF.NUMMER"
            Case 52
                pStr = "ADR_LIEF.KURZBEZEICHNUNG"
            Case 53
                pStr = "T_KLR_KOSTENART.NUMMER"
            Case 54
                pStr = "T_KLR_KOSTENART.LANG"
            Case 55
                pStr = "T_KLR_ERLOSART.NUMMER"
            Case 56
                pStr = "T_KLR_ERLOSART.LANG"
            Case 57
                pStr = "T_KONTO_ERLOS.NUMMER"
            Case 58
                pStr = "T_KONTO_ERLOS.LANG"
            Case 59
                pStr = "T_KONTO_AUFWAND.NUMMER"
            Case 60
                pStr = "T_KONTO_AUFWAND.LANG"
            Case 61
                pStr = "(CASE WHEN WARENKATALOG.IST_ABSCHLAGSZAHLUNG = 1 THEN '" & Replace(CStr(ColString.Item("1294")), "'", "''") & "' ELSE '" & Replace(CStr(ColString.Item("1295")), "'", "''") & "' END)"
            Case 62
                pStr = "ACL_ORG.KURZ"
            Case 63
                pStr = "ACL_ORG.LANG"
            Case 64
                pStr = "T_QUASATOR.WO_KURZ"
            Case 65
                pStr = "T_KLR_TAETIGKEIT.NUMMER"
            Case 66
                pStr = "T_KLR_TAETIGKEIT.LANG"
            Case 67
                pStr = "WARENKATALOG.BESCHREIBUNG"
            Case 68
                pStr = "ADR_KU.NUMMER"
            Case 69
                pStr = "ADR_KU.KURZBEZEICHNUNG"
            Case 70
                ' Takes the first non-NULL value of BEZEICHNUNG_RECH, LANG and KURZ; if all three
                ' are NULL, the result is NULL.
                pStr = "ISNULL(ISNULL(T_KAT_ADRESS.BEZEICHNUNG_RECH,T_KAT_ADRESS.LANG),T_KAT_ADRESS.KURZ)"
        End Select

' Reached by the GoTo when the Demo route supplied the expression, bypassing the switch.
EndFunc:

        Return pStr
    End Function

    ''' <summary>
    ''' Returns pStrFrom extended by the LEFT JOIN that pId's GetColumn expression needs, and sets
    ''' pBasicTableByRef to WARENKATALOG. The result can be passed back in as pStrFrom for the next
    ''' id to build up one FROM text.
    ''' </summary>
    Shared Function GetFrom(pTyp As String, pId As Integer, pStrFrom As String, ByRef pBasicTableByRef As String) As String
        Dim pStr As String = ""
        Dim pbSB As Boolean
        Dim pstrJoin As String = ""

        ' Set before the Demo call, so the base table is already WARENKATALOG when that route is
        ' taken.
        pBasicTableByRef = "WARENKATALOG"

        ' ------------------------------------------------------------------
        ' AUTO-MIGRATION: new generator route
        ' ------------------------------------------------------------------
        If useNewGenerator Then
            Dim pResultFrom = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            ' A non-empty Demo result is returned as it is, without the empty-input default or the
            ' duplicate check below.
            If pResultFrom <> "" Then Return pResultFrom
            ' An empty result falls through to the old switch
        End If
        ' ------------------------------------------------------------------
        Select Case pId
            Case 5
                pstrJoin = " LEFT JOIN ACL ON ACL.ID = WARENKATALOG.ID_ACL "
            Case 6
                pstrJoin = " LEFT JOIN USERS ON USERS.ID = WARENKATALOG.ID_USERS"
            Case 7
                pstrJoin = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = WARENKATALOG.ID_USERS_ANDERUNG"
            Case 10
                pstrJoin = " LEFT JOIN T_WAREN_GR ON T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR"
            Case 13
                pstrJoin = " LEFT JOIN T_MWST ON T_MWST.ID = WARENKATALOG.ID_T_MWST"
            Case 14
                ' The join below reads T_WAREN_GR.ID_T_ME, so pStrFrom is first extended through
                ' C_GenOld.GetFrom with id 10, the id whose join here adds T_WAREN_GR. SQL needs
                ' T_WAREN_GR joined before its column is referenced.
                pStrFrom = C_GenOld.GetFrom(pTyp, 10, pStrFrom)
                pstrJoin = " LEFT JOIN T_ME T_ME_T_WAREN_GR  ON T_ME_T_WAREN_GR.ID = T_WAREN_GR.ID_T_ME"
            Case 17, 18, 19, 20
                ' The price expressions for ids 17 to 32 read T_MWST.PROZENT, so the join for id
                ' 13 is requested first, as with id 14.
                pStrFrom = C_GenOld.GetFrom(pTyp, 13, pStrFrom)
                ' Joins only the WARENKATALOG_PREISE rows whose T_KAT_PREISE has KURZ 'A'. Because
                ' it is a LEFT JOIN, an item without such a row still appears, with NULL prices.
                ' All four ids share this exact text, so choosing several of them adds it once.
                pstrJoin = " LEFT JOIN WARENKATALOG_PREISE PA ON PA.ID_WARENKATALOG = WARENKATALOG.ID And PA.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'A')"
            Case 21, 22, 23, 24
                pStrFrom = C_GenOld.GetFrom(pTyp, 13, pStrFrom)
                pstrJoin = " LEFT JOIN WARENKATALOG_PREISE PB ON PB.ID_WARENKATALOG = WARENKATALOG.ID And PB.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'B')"
            Case 25, 26, 27, 28
                pStrFrom = C_GenOld.GetFrom(pTyp, 13, pStrFrom)
                pstrJoin = " LEFT JOIN WARENKATALOG_PREISE PC ON PC.ID_WARENKATALOG = WARENKATALOG.ID And PC.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'C')"
            Case 29, 30, 31, 32
                pStrFrom = C_GenOld.GetFrom(pTyp, 13, pStrFrom)
                pstrJoin = " LEFT JOIN WARENKATALOG_PREISE PD ON PD.ID_WARENKATALOG = WARENKATALOG.ID And PD.ID_T_KAT_PREISE IN (SELECT ID FROM T_KAT_PREISE WHERE KURZ = 'D')"
            Case 33
                pstrJoin = " LEFT JOIN T_ME ON T_ME.ID = WARENKATALOG.ID_T_ME"
            Case 50
                pstrJoin = " LEFT JOIN T_KLR_KOSTENTRAEGER ON T_KLR_KOSTENTRAEGER.ID = WARENKATALOG.ID_T_KLR_KOSTENTRAEGER"
            Case 51, 52
                pstrJoin = " LEFT JOIN ADR ADR_LIEF ON ADR_LIEF.ID = WARENKATALOG.ID_ADR_LIEF "
            Case 53, 54
                pstrJoin = " LEFT JOIN T_KLR_KOSTENART ON T_KLR_KOSTENART.ID = WARENKATALOG.ID_T_KLR_KOSTENART "
            Case 55, 56
                pstrJoin = " LEFT JOIN T_KLR_ERLOSART ON T_KLR_ERLOSART.ID = WARENKATALOG.ID_T_KLR_ERLOSART "
            Case 57, 58
                pstrJoin = " LEFT JOIN T_KONTO T_KONTO_ERLOS ON T_KONTO_ERLOS.ID = WARENKATALOG.ID_T_KONTO_ERLOS "
            Case 59, 60
                pstrJoin = " LEFT JOIN T_KONTO T_KONTO_AUFWAND ON T_KONTO_AUFWAND.ID = WARENKATALOG.ID_T_KONTO_AUFWAND "
            Case 62, 63
                pstrJoin = " LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = WARENKATALOG.ID_ACL_ORG "
            Case 64
                pstrJoin = " LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = WARENKATALOG.ID_T_QUASATOR"
            Case 65, 66
                pstrJoin = " LEFT JOIN T_KLR_TAETIGKEIT ON T_KLR_TAETIGKEIT.ID = WARENKATALOG.ID_T_KLR_TAETIGKEIT"
            Case 68, 69
                pstrJoin = " LEFT JOIN ADR ADR_KU ON ADR_KU.ID = WARENKATALOG.ID_ADR_KU "
            Case 70
                pstrJoin = " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = WARENKATALOG.ID_T_KAT_ADRESS"
            ' Ids 1 to 4 read WARENKATALOG directly and need no join; they, and any id not listed,
            ' leave pstrJoin empty.
            Case 1, 2, 3, 4
        End Select

        ' On the first call pStrFrom is empty, so the text starts from the base table; for
        ' example, id 5 on empty input yields WARENKATALOG followed by the ACL join.
        If pStrFrom = "" Then
            pStrFrom = pBasicTableByRef
        End If

        ' InStr returns 0 only when the exact join text is absent, so a repeated id adds nothing,
        ' and an empty pstrJoin is found at position 1 and also adds nothing. With pbSB True, the
        ' text would also start with FROM.
        If pbSB Then
            pStr = " FROM " & pStrFrom & IIf(InStr(pStrFrom, pstrJoin) = 0, pstrJoin, "")
        Else
            pStr = pStrFrom & IIf(InStr(pStrFrom, pstrJoin) = 0, pstrJoin, "")
        End If
        Return pStr
    End Function

End Class
End Namespace
