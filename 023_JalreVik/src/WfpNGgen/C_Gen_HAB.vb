' Turns a numeric report column id into the SQL expression to select, and returns a display format
' and an aggregate type through two ByRef strings. Each call clears the three results, lets
' Demo_GetColumn answer first when useNewGenerator is on, reads the AllowAusgangRechData flag
' once, and then runs one Select Case over the fixed ids. An id without a fixed case goes to Case
' Else. There it is tested against a chain of base ids, from highest to lowest, and the matching
' list of user-defined columns is scanned after its Load method fills it. Those lists persist
' between calls, so their contents decide what such ids return.
Imports DevExpress.Data.Extensions
Imports LanreTo

Namespace WfpNGgen
    Partial Public Class C_Gen_HAB
        Inherits C_GenOld

        ''' <summary>
        ''' Maps a report column id to the SQL expression to select. It also sets the display format
        ''' and the aggregate type through the two ByRef strings. The result and both ByRef strings
        ''' start empty, so an id with no match, or one that ends in Exit Function, returns three
        ''' empty strings. pAgregate and pInGroupBy are only passed on to Demo_GetColumn. pTyp is
        ''' used there and when loading the order columns in Case Else, so the fixed table below
        ''' gives the same answer whatever these are.
        ''' </summary>
        Public Shared Function GetColumn(ByVal pTyp As String, ByVal pId As Integer, ByVal pAgregate As Boolean, ByVal pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String
            ' In VB, assigning to the function name sets the return value without leaving the
            ' function. Every Case below overwrites it, and each Exit Function, or the end of the
            ' Select, returns whatever it holds at that moment. An id that assigns nothing
            ' therefore returns this empty string, and the caller has to treat an empty expression
            ' as "no column" rather than as valid SQL.
            GetColumn = ""
            ' Both strings are ByRef, so these lines write the caller's own variables. Without
            ' this reset, a format or aggregate left over from the caller's previous column would
            ' stay attached to a column that sets neither, such as the plain text lookups. With
            ' the reset, a caller can reuse the same two variables for a whole list of ids.
            pstrAgregateByRef = ""
            pstrFormatByRef = ""
            ' When the new generator is on, it is asked first. Any non-empty expression it returns
            ' is final, along with whatever format and aggregate it wrote. The ByRef strings are
            ' cleared before this call, not after it. So if it returns an empty expression but has
            ' written a format or an aggregate, those values survive for every case below that
            ' does not assign its own.
            If useNewGenerator = True Then
                ' Demo_GetColumn receives the same ByRef strings, so it writes format and
                ' aggregate straight into the caller's variables rather than returning them. Its
                ' result is held as Object, so the comparison with an empty string below is
                ' resolved at run time rather than when the code is compiled.
                Dim strCustomColumn As Object = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)

                ' Only the empty string counts as no answer. A result made of one space is not
                ' empty, so it would be returned as the final expression and skip the fixed table
                ' below entirely.
                If strCustomColumn <> "" Then
                    ' The Object result becomes the String return value here. Exit Function then
                    ' keeps the format and aggregate that Demo_GetColumn wrote, and nothing
                    ' further down can replace them for this id.
                    GetColumn = strCustomColumn
                    Exit Function
                End If
            End If

            ' Read once per call. It decides whether the revenue columns (293, 294, 297, 298, 907
            ' to 922) and the columns 411 and 415 return real values or NULL. Each branch that
            ' tests it must still give a valid SQL expression when it is False, because the column
            ' stays in the query either way.
            Dim bAllowAusgangRechdata As Boolean = AllowAusgangRechData()
            ' Ids are matched exactly, and the order of the Case lines does not matter because no
            ' id appears twice. Ids with no Case, such as 2, 8, 9, 44, 91 or 119, go to Case Else.
            ' There they return empty unless they reach one of the user-defined bases.
            Select Case pId
                ' Case Is = 1 tests one exact value, the same as Case 1. The format "0" shows a
                ' number with no decimal places, so 12 shows as 12 and 12.6 as 13. The other id,
                ' count and whole-number columns below reuse this format.
                Case Is = 1
                    GetColumn = "HAB_KOPF.ID"
                    pstrFormatByRef = "0"

                ' 3 and 4 read the alias ACL, as 403, 404 read BM_ACL and 803, 804 read CIM_ACL.
                ' The expression only names the alias, so the query text built around it must join
                ' the table under exactly that name, or the statement fails when it is run.
                Case Is = 3
                    GetColumn = "ACL.LANG"
                Case Is = 4
                    GetColumn = "ACL.ACL"
                Case Is = 5
                    GetColumn = "HAB_KOPF.DATUM"
                    ' dd.MM.yyyy shows day, month and year only, so any time part stored in the
                    ' column is not displayed. Every plain date column below uses the same format
                    ' unless it sets its own.
                    pstrFormatByRef = "dd.MM.yyyy"
                ' HAB_KOPF_DEF is a separate alias from HAB_KOPF. So 6, 7 and the other
                ' HAB_KOPF_DEF columns need that alias joined even when every other chosen column
                ' comes from HAB_KOPF.
                Case Is = 6
                    GetColumn = "HAB_KOPF_DEF.DATUM_FREIGABE"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 7
                    GetColumn = "HAB_KOPF_DEF.DATUM_GESPERRT"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 10
                    GetColumn = "HAB_KOPF.NAME"
                Case Is = 11
                    GetColumn = "HAB_KOPF.DATUM_DU"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 12
                    GetColumn = "HAB_KOPF.DATUM_HAB"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 13
                    GetColumn = "T_FWJ.LANG"
                Case Is = 14
                    GetColumn = "ADR.KURZBEZEICHNUNG"
                Case Is = 15
                    GetColumn = "T_ZUGANGSART.LANG"
                Case Is = 16
                    GetColumn = "T_LIEFERART_VK.LANG"
                Case Is = 17
                    GetColumn = "T_LIEFERART_EK.LANG"
                Case Is = 18
                    GetColumn = "T_EINSCHLAGSART.LANG"
                Case Is = 19
                    GetColumn = "T_RUECKEART.LANG"
                Case Is = 20
                    GetColumn = "T_ABFUHR.LANG"
                Case Is = 21
                    GetColumn = "HAB_KOPF_DEF.LAGERORT"
                Case Is = 22
                    GetColumn = "T_PROJEKT.LANG"
                Case Is = 23
                    GetColumn = "T_OBJEKT.LANG"
                Case Is = 24
                    GetColumn = "T_OBJEKT.BEMERKUNG"
                Case Is = 25
                    GetColumn = "T_RUECKEART.KURZ"
                ' This count column gets format "0" but no SUM aggregate, unlike STK at 66 and
                ' MENGE at 67. A grouped or total row therefore does not add up the counts of the
                ' rows it covers.
                Case Is = 26
                    GetColumn = "HAB_LOS_KOPF_CNT.COUNT_ID"
                    pstrFormatByRef = "0"

                Case Is = 27
                    ' Converted to text so the value is handled as a string. The 36-character text
                    ' form of a GUID fits in NVARCHAR(50).
                    GetColumn = "CONVERT(NVARCHAR(50),HAB_KOPF.GUID)"

                Case Is = 28
                    ' LEFT keeps the first 100 characters of the note, so longer text is cut short
                    ' in the report. Every LEFT(..., 100) column below has the same limit.
                    GetColumn = "LEFT(HAB_KOPF.BEMERKUNG_INTERN,100)"
                Case Is = 29
                    GetColumn = "USERS.KURZ"
                Case Is = 30
                    GetColumn = "USERS_AND.KURZ"
                Case Is = 31
                    GetColumn = "HAB_KOPF.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 32
                    GetColumn = "USERS_FREIG.KURZ"
                Case Is = 33
                    GetColumn = "USERS_GESP.KURZ"
                Case Is = 34
                    GetColumn = "LEFT(HAB_KOPF_DEF.BEMERKUNG,100)"
                Case Is = 35
                    GetColumn = "T_FWJ.KURZ"
                Case Is = 36
                    GetColumn = "T_ZUGANGSART.KURZ"
                Case Is = 37
                    GetColumn = "T_LIEFERART_VK.KURZ"
                Case Is = 38
                    GetColumn = "T_LIEFERART_EK.KURZ"
                Case Is = 39
                    ' 39 returns HAB.ID with no format, while 1 returns HAB_KOPF.ID with format
                    ' "0". The two ids read different aliases, so they can show different numbers
                    ' on the same row and are formatted differently.
                    GetColumn = "HAB.ID"
                ' The format string "0x" is shared by 40, 79, 261, 265 and 456. Any change to how
                ' these values are displayed has to be made in each of those cases, since nothing
                ' ties them together.
                Case Is = 40
                    GetColumn = "HAB.NUMMER"
                    pstrFormatByRef = "0x"
                Case Is = 41
                    GetColumn = "HAB_KOPF_DEF.DATUM_ABGESCHLOSSEN"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 42
                    GetColumn = "USERS_ABGESCHLOSSEN.KURZ"

                Case Is = 43
                    ' Diameter with bark deducted, rounded to 2 decimals. A RINDE_WERT of 0 or
                    ' NULL leaves DM unchanged. With RINDE_PROZENT = 1 the value is a percentage
                    ' of cross-section area, so the diameter scales with the square root: DM 40 at
                    ' 10 gives 40 · √0.9 ≈ 37.95. Otherwise the value is subtracted directly: DM
                    ' 40 with RINDE_WERT 2 gives 38. A NULL RINDE_PROZENT fails the test and takes
                    ' the subtraction branch.
                    GetColumn = "ROUND(CASE WHEN ISNULL(HAB.RINDE_WERT,0) = 0 THEN HAB.DM WHEN HAB.RINDE_PROZENT = 1 THEN HAB.DM * SQRT(1-HAB.RINDE_WERT/100) ELSE HAB.DM-HAB.RINDE_WERT END,2)"
                    ' Two decimals here match the ROUND(...,2) inside the expression, so the shown
                    ' value equals the computed one. For DM 40 and a 10 percent area deduction,
                    ' 37.947 is rounded by SQL to 37.95 and shown as 37.95.
                    pstrFormatByRef = "0.00"


                Case Is = 45
                    GetColumn = "USERS_HAB.KURZ"
                Case Is = 46
                    GetColumn = "USERS_AND_HAB.KURZ"
                Case Is = 47
                    GetColumn = "HAB.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 48
                    GetColumn = "HAB.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 49
                    GetColumn = "HAB_LOS_KOPF.LOSNR"
                Case Is = 50
                    GetColumn = "T_ERFASSUNGSART.KURZ"
                Case Is = 51
                    GetColumn = "T_ERFASSUNGSART.LANG"
                Case Is = 52
                    GetColumn = "T_KLST.KURZ"
                Case Is = 53
                    GetColumn = "T_KLST.LANG"
                Case Is = 54
                    GetColumn = "T_FARBE.KURZ"
                Case Is = 55
                    GetColumn = "T_FARBE.LANG"
                Case Is = 56
                    GetColumn = "POLTER.NUMMER"
                Case Is = 57
                    GetColumn = "T_HOLZART.KURZ"
                Case Is = 58
                    GetColumn = "T_HOLZART.LANG"
                Case Is = 59
                    GetColumn = "T_HOLZSORTE.KURZ"
                Case Is = 60
                    GetColumn = "T_GKL.KURZ"
                Case Is = 61
                    GetColumn = "T_GKL.LANG"
                Case Is = 62
                    GetColumn = "T_STKL.KURZ"
                Case Is = 63
                    GetColumn = "T_STKL.LANG"
                Case Is = 64
                    GetColumn = "HAB.LAENGE"
                    ' Format with as many decimals as the LAENGE_DEC setting: 2 gives "0.00" and 3
                    ' gives "0.000". The setting is read on every call, so a change applies to the
                    ' next query built. A negative setting makes StrDup throw.
                    pstrFormatByRef = "0." & StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0")

                ' The raw diameter is shown as a whole number, while 43 shows the bark-reduced
                ' diameter with two decimals. A DM of 40.4 shows as 40 here. In 43 it shows as
                ' 40.40 when no bark value is set.
                Case Is = 65
                    GetColumn = "HAB.DM"
                    pstrFormatByRef = "0"
                Case Is = 66
                    GetColumn = "HAB.STK"
                    ' Quantity and count columns carry SUM, so totals and grouped rows add them.
                    ' Columns that set no aggregate keep the empty string from the start of the
                    ' function.
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0"
                ' MENGE carries SUM with three decimals, like the MENGE_ columns 220 to 224 and
                ' 671. A value of 12 shows as 12.000, and rows of 1.5 and 2.25 total 3.750.
                Case Is = 67
                    GetColumn = "HAB.MENGE"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.000"
                Case Is = 68
                    GetColumn = "T_ME.KURZ"
                Case Is = 69
                    GetColumn = "T_ME.LANG"
                ' UFAKT is shown with three decimals, while the factors 225 to 229 and 672 use
                ' six. A factor of 0.6543 therefore shows as 0.654 here and as 0.654300 there.
                Case Is = 70
                    GetColumn = "HAB.UFAKT"
                    pstrFormatByRef = "0.000"
                ' KUBATUR is the base of several derived columns. 234 divides it by its window
                ' total, 259 takes its sum, and 294, 298, 908 and 910 divide prices by it. A
                ' change to what this column holds changes all of those results as well.
                Case Is = 71
                    GetColumn = "HAB.KUBATUR"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.000"
                Case Is = 72
                    GetColumn = "T_RINDENKENNZ.KURZ"
                Case Is = 73
                    GetColumn = "T_RINDENKENNZ.LANG"
                Case Is = 74
                    GetColumn = "HAB.RINDE_WERT"
                    pstrFormatByRef = "0.00"
                ' The flag is returned as stored, with no format. 43 reads it and takes the
                ' area-percentage branch only when it equals 1.
                Case Is = 75
                    GetColumn = "HAB.RINDE_PROZENT"
                Case Is = 76
                    GetColumn = "KAUFNR.NR_WERK"
                Case Is = 77
                    GetColumn = "KAUFNR.NR_INTERN"
                Case Is = 78
                    GetColumn = "LEFT(HAB.BEMERKUNG,100)"
                ' YEAR returns an integer, and NULL for a NULL DATUM_HAB. When this column is
                ' grouped, rows without that date form one group of their own.
                Case Is = 79
                    GetColumn = "YEAR(HAB_KOPF.DATUM_HAB)"
                    pstrFormatByRef = "0x"
                ' MONTH returns 1 to 12 without the year, so grouping on it alone merges the same
                ' month of different years. Grouping on 79 as well keeps those months apart.
                Case Is = 80
                    GetColumn = "MONTH(HAB_KOPF.DATUM_HAB)"
                    pstrFormatByRef = "0"
                Case Is = 81
                    GetColumn = "T_NA.KURZ"
                Case Is = 82
                    GetColumn = "T_NA.LANG"
                Case Is = 83
                    GetColumn = "T_KALAMITAET.KURZ"
                Case Is = 84
                    GetColumn = "T_KALAMITAET.LANG"
                Case Is = 85
                    GetColumn = "T_QUASATOR.LANG"
                Case Is = 86
                    GetColumn = "T_GEMARKUNG.GEMARKUNG"
                Case Is = 87
                    GetColumn = "T_HOLZSORTE.LANG"
                Case Is = 88
                    GetColumn = "TSM_NAG.LANG"
                Case Is = 89
                    ' Returns one of two texts from ColString instead of the flag. The first
                    ' applies when IST_LNH is 1. The second applies for 0 and, through ISNULL,
                    ' also for a NULL flag or a missing wood type. The texts are fetched when the
                    ' expression is built and written into the SQL as literals.
                    GetColumn = "(CASE WHEN ISNULL(T_HOLZART.IST_LNH,0) = 1 THEN '" & ColString("1294") & "' ELSE '" & ColString("1295") & "' END)"

                Case Is = 90
                    GetColumn = "HAB_LOS_KOPF.LOSNR"
                Case Is = 92
                    GetColumn = "ADR_LOS.KURZBEZEICHNUNG"
                Case Is = 93
                    GetColumn = "USERS_LOS.KURZ"
                Case Is = 94
                    GetColumn = "USERS_AND_LOS.KURZ"
                Case Is = 95
                    GetColumn = "HAB_LOS_KOPF.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 96
                    GetColumn = "HAB_LOS_KOPF.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                ' 97 to 118 read the same lookup tables as the HAB_KOPF columns 15 to 25 and 35 to
                ' 38, but through aliases ending in _LOS. Each of those aliases must be joined
                ' separately from the alias without the suffix, even when it points at the same
                ' table.
                Case Is = 97
                    GetColumn = "T_ZUGANGSART_LOS.KURZ"
                Case Is = 98
                    GetColumn = "T_ZUGANGSART_LOS.LANG"
                Case Is = 99
                    GetColumn = "T_LIEFERART_VK_LOS.KURZ"
                Case Is = 100
                    GetColumn = "T_LIEFERART_VK_LOS.LANG"
                Case Is = 101
                    GetColumn = "T_LIEFERART_EK_LOS.KURZ"
                Case Is = 102
                    GetColumn = "T_LIEFERART_EK_LOS.LANG"
                Case Is = 103
                    GetColumn = "T_EINSCHLAGSART_LOS.KURZ"
                Case Is = 104
                    GetColumn = "T_EINSCHLAGSART_LOS.LANG"
                Case Is = 105
                    GetColumn = "T_RUECKEART_LOS.KURZ"
                Case Is = 106
                    GetColumn = "T_RUECKEART_LOS.LANG"
                Case Is = 107
                    GetColumn = "T_ABFUHR_LOS.KURZ"
                Case Is = 108
                    GetColumn = "T_ABFUHR_LOS.LANG"
                Case Is = 109
                    GetColumn = "HAB_LOS_KOPF.LAGERORT"
                Case Is = 110
                    GetColumn = "T_PROJEKT_LOS.KURZ"
                Case Is = 111
                    GetColumn = "T_PROJEKT_LOS.LANG"
                Case Is = 112
                    GetColumn = "T_OBJEKT_LOS.KURZ"
                Case Is = 113
                    GetColumn = "T_OBJEKT_LOS.LANG"
                Case Is = 114
                    GetColumn = "HAB_LOS_KOPF.DATUM_FREIGABE"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 115
                    GetColumn = "USERS_FREIG_LOS.KURZ"
                Case Is = 116
                    GetColumn = "HAB_LOS_KOPF.DATUM_GESPERRT"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 117
                    GetColumn = "USERS_GESP_LOS.KURZ"
                Case Is = 118
                    GetColumn = "T_OBJEKT_LOS.BEMERKUNG"

                Case Is = 120
                    ' Same expression as 56. 90 likewise repeats 49, and 893 and 904 repeat each
                    ' other. Each pair must be changed together if they are to stay alike.
                    GetColumn = "POLTER.NUMMER"
                ' The coordinate functions run inside the SQL, so the statement fails if
                ' dbo.GetCoordinate_Y is missing from the database. The format "0f" is shared by
                ' 121, 122, 540 and 541. In each pair Y comes before X, as in the DMS pairs 257,
                ' 258 and 542, 543.
                Case Is = 121
                    GetColumn = "dbo.GetCoordinate_Y(GEO_POS_POLTER.GEO)"
                    pstrFormatByRef = "0f"
                Case Is = 122
                    GetColumn = "dbo.GetCoordinate_X(GEO_POS_POLTER.GEO)"
                    pstrFormatByRef = "0f"
                Case Is = 123
                    GetColumn = "T_ABFUHRSTATUS.KURZ"
                Case Is = 124
                    GetColumn = "T_ABFUHRSTATUS.LANG"
                Case Is = 125
                    GetColumn = "LEFT(POLTER.BEMERKUNG,100)"
                Case Is = 126
                    GetColumn = "USERS_POLTER.KURZ"
                Case Is = 127
                    GetColumn = "USERS_AND_POLTER.LANG"
                Case Is = 128
                    GetColumn = "POLTER.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 129
                    GetColumn = "POLTER.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                ' 130 to 134 give KURZ of T_RELTABLE1 to 5, 150 to 154 their LANG, and 350 to 354
                ' their BESCHREIBUNG. The fields of one table are therefore 20 and 220 ids apart:
                ' table 3 has 132, 152 and 352.
                Case Is = 130
                    GetColumn = "T_RELTABLE1.KURZ"
                Case Is = 131
                    GetColumn = "T_RELTABLE2.KURZ"
                Case Is = 132
                    GetColumn = "T_RELTABLE3.KURZ"
                Case Is = 133
                    GetColumn = "T_RELTABLE4.KURZ"
                Case Is = 134
                    GetColumn = "T_RELTABLE5.KURZ"
                ' The free fields follow one layout: five dates in dd.MM.yyyy, five texts with no
                ' format, and five numbers with two decimals. 170 to 184, 195 to 209, 330 to 344,
                ' 431 to 445 and 634 to 648 repeat that layout for other tables, each block being
                ' fifteen consecutive ids.
                Case Is = 135
                    GetColumn = "HAB_KOPF_DEF.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 136
                    GetColumn = "HAB_KOPF_DEF.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 137
                    GetColumn = "HAB_KOPF_DEF.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 138
                    GetColumn = "HAB_KOPF_DEF.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 139
                    GetColumn = "HAB_KOPF_DEF.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 140
                    GetColumn = "HAB_KOPF_DEF.FREITEXT1"
                Case Is = 141
                    GetColumn = "HAB_KOPF_DEF.FREITEXT2"
                Case Is = 142
                    GetColumn = "HAB_KOPF_DEF.FREITEXT3"
                Case Is = 143
                    GetColumn = "HAB_KOPF_DEF.FREITEXT4"
                Case Is = 144
                    GetColumn = "HAB_KOPF_DEF.FREITEXT5"
                Case Is = 145
                    GetColumn = "HAB_KOPF_DEF.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case Is = 146
                    GetColumn = "HAB_KOPF_DEF.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case Is = 147
                    GetColumn = "HAB_KOPF_DEF.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case Is = 148
                    GetColumn = "HAB_KOPF_DEF.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case Is = 149
                    GetColumn = "HAB_KOPF_DEF.FREINUM5"
                    pstrFormatByRef = "0.00"
                Case Is = 150
                    GetColumn = "T_RELTABLE1.LANG"
                Case Is = 151
                    GetColumn = "T_RELTABLE2.LANG"
                Case Is = 152
                    GetColumn = "T_RELTABLE3.LANG"
                Case Is = 153
                    GetColumn = "T_RELTABLE4.LANG"
                Case Is = 154
                    GetColumn = "T_RELTABLE5.LANG"
                Case Is = 155
                    GetColumn = "T_HABART.KURZ"
                Case Is = 156
                    GetColumn = "T_HABART.LANG"
                ' 157 and 158 call database functions with HAB.ID, so SQL Server computes each
                ' row's value inside the query. The statement fails if either function is missing.
                ' Neither id sets a format or aggregate.
                Case Is = 157
                    GetColumn = "dbo.cust_f_wfp_GetHabZertifizierung(HAB.ID)"
                Case Is = 158
                    GetColumn = "dbo.cust_f_wfp_GetHabWaldbesitzerInfo(HAB.ID)"
                ' 160 to 169 place KURZ and LANG of each table next to each other, unlike 130 to
                ' 154, where all KURZ ids come first. 185 to 194 and the AUFTRAG_ tables at 320 to
                ' 329 use the same paired order.
                Case Is = 160
                    GetColumn = "T_RELTABLE1_LOS.KURZ"
                Case Is = 161
                    GetColumn = "T_RELTABLE1_LOS.LANG"
                Case Is = 162
                    GetColumn = "T_RELTABLE2_LOS.KURZ"
                Case Is = 163
                    GetColumn = "T_RELTABLE2_LOS.LANG"
                Case Is = 164
                    GetColumn = "T_RELTABLE3_LOS.KURZ"
                Case Is = 165
                    GetColumn = "T_RELTABLE3_LOS.LANG"
                Case Is = 166
                    GetColumn = "T_RELTABLE4_LOS.KURZ"
                Case Is = 167
                    GetColumn = "T_RELTABLE4_LOS.LANG"
                Case Is = 168
                    GetColumn = "T_RELTABLE5_LOS.KURZ"
                Case Is = 169
                    GetColumn = "T_RELTABLE5_LOS.LANG"
                Case Is = 170
                    GetColumn = "HAB_LOS_KOPF.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 171
                    GetColumn = "HAB_LOS_KOPF.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 172
                    GetColumn = "HAB_LOS_KOPF.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 173
                    GetColumn = "HAB_LOS_KOPF.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 174
                    GetColumn = "HAB_LOS_KOPF.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 175
                    GetColumn = "HAB_LOS_KOPF.FREITEXT1"
                Case Is = 176
                    GetColumn = "HAB_LOS_KOPF.FREITEXT2"
                Case Is = 177
                    GetColumn = "HAB_LOS_KOPF.FREITEXT3"
                Case Is = 178
                    GetColumn = "HAB_LOS_KOPF.FREITEXT4"
                Case Is = 179
                    GetColumn = "HAB_LOS_KOPF.FREITEXT5"
                Case Is = 180
                    GetColumn = "HAB_LOS_KOPF.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case Is = 181
                    GetColumn = "HAB_LOS_KOPF.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case Is = 182
                    GetColumn = "HAB_LOS_KOPF.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case Is = 183
                    GetColumn = "HAB_LOS_KOPF.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case Is = 184
                    GetColumn = "HAB_LOS_KOPF.FREINUM5"
                    pstrFormatByRef = "0.00"
                Case Is = 185
                    GetColumn = "T_RELTABLE1_HAB.KURZ"
                Case Is = 186
                    GetColumn = "T_RELTABLE1_HAB.LANG"
                Case Is = 187
                    GetColumn = "T_RELTABLE2_HAB.KURZ"
                Case Is = 188
                    GetColumn = "T_RELTABLE2_HAB.LANG"
                Case Is = 189
                    GetColumn = "T_RELTABLE3_HAB.KURZ"
                Case Is = 190
                    GetColumn = "T_RELTABLE3_HAB.LANG"
                Case Is = 191
                    GetColumn = "T_RELTABLE4_HAB.KURZ"
                Case Is = 192
                    GetColumn = "T_RELTABLE4_HAB.LANG"
                Case Is = 193
                    GetColumn = "T_RELTABLE5_HAB.KURZ"
                Case Is = 194
                    GetColumn = "T_RELTABLE5_HAB.LANG"
                Case Is = 195
                    GetColumn = "HAB_ZUSATZ.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 196
                    GetColumn = "HAB_ZUSATZ.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 197
                    GetColumn = "HAB_ZUSATZ.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 198
                    GetColumn = "HAB_ZUSATZ.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 199
                    GetColumn = "HAB_ZUSATZ.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 200
                    GetColumn = "HAB_ZUSATZ.FREITEXT1"
                Case Is = 201
                    GetColumn = "HAB_ZUSATZ.FREITEXT2"
                Case Is = 202
                    GetColumn = "HAB_ZUSATZ.FREITEXT3"
                Case Is = 203
                    GetColumn = "HAB_ZUSATZ.FREITEXT4"
                Case Is = 204
                    GetColumn = "HAB_ZUSATZ.FREITEXT5"
                Case Is = 205
                    GetColumn = "HAB_ZUSATZ.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case Is = 206
                    GetColumn = "HAB_ZUSATZ.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case Is = 207
                    GetColumn = "HAB_ZUSATZ.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case Is = 208
                    GetColumn = "HAB_ZUSATZ.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case Is = 209
                    GetColumn = "HAB_ZUSATZ.FREINUM5"
                    pstrFormatByRef = "0.00"

                Case Is = 210
                    GetColumn = "HAB_LOS_KOPF.DATUM_LOS"
                    pstrFormatByRef = "dd.MM.yyyy"

                Case Is = 211
                    GetColumn = "POLTER.DATUM_POLTER"
                    pstrFormatByRef = "dd.MM.yyyy"

                Case Is = 212
                    GetColumn = "POLTER.LAGERPLATZ"

                Case Is = 213
                    GetColumn = "HAB.ERFASSUNGSART_GR"

                ' 214 to 219 and 670 return the MANUEL_*_UFAKT columns as stored, with no format
                ' and no aggregate. The factors 225 to 229 and 672, in contrast, get six decimals.
                Case Is = 214
                    GetColumn = "HAB.MANUEL_KUBATUR_UFAKT"

                Case Is = 215
                    GetColumn = "HAB.MANUEL_RM_UFAKT"

                Case Is = 216
                    GetColumn = "HAB.MANUEL_SRM_UFAKT"

                Case Is = 217
                    GetColumn = "HAB.MANUEL_ATTO_UFAKT"

                Case Is = 218
                    GetColumn = "HAB.MANUEL_LUTRO_UFAKT"

                Case Is = 219
                    GetColumn = "HAB.MANUEL_MWH_UFAKT"

                Case Is = 220
                    GetColumn = "HAB.MENGE_RM"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.000"
                Case Is = 221
                    GetColumn = "HAB.MENGE_SRM"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.000"
                Case Is = 222
                    GetColumn = "HAB.MENGE_ATTO"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.000"
                Case Is = 223
                    GetColumn = "HAB.MENGE_LUTRO"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.000"
                Case Is = 224
                    GetColumn = "HAB.MENGE_MWH"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.000"


                Case Is = 225
                    GetColumn = "HAB.UFAKT_RM"
                    ' Conversion factors are shown with six decimals, because their rounding
                    ' carries into every quantity derived from them. The same applies to 225 to
                    ' 229 and 672.
                    pstrFormatByRef = "0.000000"
                Case Is = 226
                    GetColumn = "HAB.UFAKT_SRM"
                    pstrFormatByRef = "0.000000"
                Case Is = 227
                    GetColumn = "HAB.UFAKT_ATTO"
                    pstrFormatByRef = "0.000000"
                Case Is = 228
                    GetColumn = "HAB.UFAKT_LUTRO"
                    pstrFormatByRef = "0.000000"
                Case Is = 229
                    GetColumn = "HAB.UFAKT_MWH"
                    pstrFormatByRef = "0.000000"
                Case Is = 230
                    ' 230 to 233 return the same expressions and formats as 45 to 48. They are
                    ' separate ids, so a change to one set is not carried over to the other.
                    GetColumn = "USERS_HAB.KURZ"
                Case Is = 231
                    GetColumn = "USERS_AND_HAB.KURZ"
                Case Is = 232
                    GetColumn = "HAB.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 233
                    GetColumn = "HAB.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 234
                    ' Share of the row's cubature in the total of every row the query returns, as
                    ' a percentage. SUM(...) OVER() with an empty window spans the whole result,
                    ' not a group. Example: rows of 2, 3 and 5 give 20, 30 and 50. The result is
                    ' NULL when the total is 0, so there is no division by zero. Rows with NULL
                    ' KUBATUR give NULL and add nothing to the total.
                    GetColumn = "CASE WHEN (SUM(HAB.KUBATUR) OVER()) = 0 THEN NULL ELSE HAB.KUBATUR*100/SUM(HAB.KUBATUR) OVER() END"
                    ' Across the whole result the shares add up to 100 whenever the total is not
                    ' 0. Rows of 1, 1 and 2 give 25, 25 and 50.
                    pstrFormatByRef = "0.000"
                    pstrAgregateByRef = "SUM"

                ' Only WO1 to WO3 have a LANG partner, at 241 to 243. WO4 to WO6 come in one form
                ' only, and 365 and 366 read WO_KURZ and WO_LANG of the same alias.
                Case Is = 235
                    GetColumn = "T_QUASATOR.WO1"
                Case Is = 236
                    GetColumn = "T_QUASATOR.WO2"
                Case Is = 237
                    GetColumn = "T_QUASATOR.WO3"
                Case Is = 238
                    GetColumn = "T_QUASATOR.WO4"
                Case Is = 239
                    GetColumn = "T_QUASATOR.WO5"
                Case Is = 240
                    GetColumn = "T_QUASATOR.WO6"
                Case Is = 241
                    GetColumn = "T_QUASATOR.WO1_LANG"
                Case Is = 242
                    GetColumn = "T_QUASATOR.WO2_LANG"
                Case Is = 243
                    GetColumn = "T_QUASATOR.WO3_LANG"

                ' 244 to 247 give the KURZ partners of the LANG columns 18, 20, 22 and 23, which
                ' have no KURZ id in the first block of ids.
                Case Is = 244
                    GetColumn = "T_EINSCHLAGSART.KURZ"
                Case Is = 245
                    GetColumn = "T_ABFUHR.KURZ"
                Case Is = 246
                    GetColumn = "T_PROJEKT.KURZ"
                Case Is = 247
                    GetColumn = "T_OBJEKT.KURZ"

                Case Is = 248
                    GetColumn = "T_HOLZART.KURZ"
                    ' 248 to 256 repeat the expressions of 57, 58, 59, 87, 60, 61, 62, 63 and 64
                    ' in that order, but with aggregate type MINMAX instead of none. 256 sets no
                    ' format, unlike 64.
                    pstrAgregateByRef = "MINMAX"
                Case Is = 249
                    GetColumn = "T_HOLZART.LANG"
                    pstrAgregateByRef = "MINMAX"
                Case Is = 250
                    GetColumn = "T_HOLZSORTE.KURZ"
                    pstrAgregateByRef = "MINMAX"
                Case Is = 251
                    GetColumn = "T_HOLZSORTE.LANG"
                    pstrAgregateByRef = "MINMAX"
                Case Is = 252
                    GetColumn = "T_GKL.KURZ"
                    pstrAgregateByRef = "MINMAX"
                Case Is = 253
                    GetColumn = "T_GKL.LANG"
                    pstrAgregateByRef = "MINMAX"
                Case Is = 254
                    GetColumn = "T_STKL.KURZ"
                    pstrAgregateByRef = "MINMAX"
                Case Is = 255
                    GetColumn = "T_STKL.LANG"
                    pstrAgregateByRef = "MINMAX"
                Case Is = 256
                    GetColumn = "HAB.LAENGE"
                    pstrAgregateByRef = "MINMAX"

                ' The DMS variants set no format, unlike 121 and 122, so the value is passed on
                ' exactly as the database function returns it.
                Case Is = 257
                    GetColumn = "dbo.GetCoordinate_Y_DMS(GEO_POS_POLTER.GEO)"
                Case Is = 258
                    GetColumn = "dbo.GetCoordinate_X_DMS(GEO_POS_POLTER.GEO)"
                ' 259 rebuilds a mean diameter from volume and length. Each row's length is
                ' weighted by STK, or counted once when T_KLST.IST_FSTUCK is 1: LAENGE 5 with STK
                ' 2 adds 10. The outer test also leaves out rows whose T_ERFASSUNGSART.TYP is
                ' 'MANTEL'. If that weighted sum is 0 or NULL, as when every row is 'MANTEL', the
                ' result is the plain average SUM(HAB.DM)/COUNT(HAB.ID).
                Case Is = 259
                    'für FSTK Festlang für Dm-Faktor
                    GetColumn = "(CASE WHEN ISNULL(SUM(HAB.LAENGE*(CASE WHEN T_ERFASSUNGSART.TYP = 'MANTEL' THEN NULL WHEN T_KLST.IST_FSTUCK=1 THEN 1 ELSE HAB.STK END)),0) = 0 THEN SUM(HAB.DM)/COUNT(HAB.ID) ELSE (CASE WHEN ISNULL(SUM(HAB.LAENGE*(CASE WHEN T_KLST.IST_FSTUCK=1 THEN 1 ELSE HAB.STK END)),0) = 0 THEN 0 ELSE 200*SQRT(ISNULL(SUM(HAB.KUBATUR),0)/ 3.1416 /SUM(HAB.LAENGE*(CASE WHEN T_KLST.IST_FSTUCK=1 THEN 1 ELSE HAB.STK END))) END) END)"
                    ' Otherwise the inner weighted sum, which counts 'MANTEL' rows again, is used.
                    ' 200·√(ΣKUBATUR / 3.1416 / Σlength) is the diameter of a cylinder with that
                    ' volume and length, times 100. ΣKUBATUR 1.25664 over Σlength 10 gives
                    ' 200·√0.04 = 40.00. A NULL LAENGE or STK makes that row's product NULL, so
                    ' SUM skips it. The expression contains SUM and COUNT itself, so it only fits
                    ' a query that aggregates its rows.
                    pstrFormatByRef = "0.00"
                    pstrAgregateByRef = "SUM"

                Case Is = 260
                    GetColumn = "LEFT(HAB_LOS_KOPF.BEMERKUNG,100)"
                ' 261, 283 and 262 give the year, quarter and month of HAB_KOPF.DATUM_DU, with the
                ' same formats as the DATUM_HAB trio 79, 284 and 80.
                Case Is = 261
                    GetColumn = "YEAR(HAB_KOPF.DATUM_DU)"
                    pstrFormatByRef = "0x"
                Case Is = 262
                    GetColumn = "MONTH(HAB_KOPF.DATUM_DU)"
                    pstrFormatByRef = "0"
                Case Is = 263
                    GetColumn = "HAB_KOPF_DEF.ABFRACHTUNGS_ORT"
                Case Is = 264
                    GetColumn = "HAB_LOS_KOPF.ABFRACHTUNGS_ORT"
                Case Is = 265
                    GetColumn = "POLTER.NL_POLTER_ID"
                    pstrFormatByRef = "0x"
                Case Is = 266
                    GetColumn = "HAB.LKW_BRUTTO_TO"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.000"

                Case Is = 267
                    GetColumn = "HAB.LKW_TARA_TO"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.000"

                ' The SCHALE weights are summed and shown as whole numbers, unlike the truck
                ' weights 266 and 267, which are summed with three decimals.
                Case Is = 268
                    GetColumn = "HAB.SCHALE_BRUTTO_G"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0"
                Case Is = 269
                    GetColumn = "HAB.SCHALE_NETTO_G"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0"
                ' 387 derives its value from this column, so a change to what TROCKEN holds
                ' changes 387 too. Here the value is shown as stored, with two decimals.
                Case Is = 270
                    GetColumn = "HAB.TROCKEN" 'Trockenmasse
                    pstrFormatByRef = "0.00"

                Case Is = 271
                    GetColumn = "TSM_HAG_FORD.KURZ"
                Case Is = 272
                    GetColumn = "TSM_HAG_FORD.LANG"
                Case Is = 273
                    GetColumn = "TSM_HAG_FREE_1.KURZ"
                Case Is = 274
                    GetColumn = "TSM_HAG_FREE_1.LANG"
                Case Is = 275
                    GetColumn = "TSM_HSG_FORD.KURZ"
                Case Is = 276
                    GetColumn = "TSM_HSG_FORD.LANG"
                Case Is = 277
                    GetColumn = "TSM_HSG_FREE_1.KURZ"
                Case Is = 278
                    GetColumn = "TSM_HSG_FREE_1.LANG"
                Case Is = 279
                    GetColumn = "TSM_GKLG_FORD.KURZ"
                Case Is = 280
                    GetColumn = "TSM_GKLG_FORD.LANG"
                Case Is = 281
                    GetColumn = "TSM_GKLG_FREE_1.KURZ"
                Case Is = 282
                    GetColumn = "TSM_GKLG_FREE_1.LANG"
                Case Is = 283
                    ' DATENAME returns the quarter as text from '1' to '4', not as a number, even
                    ' though a numeric format is set. 284 and 457 return the same kind of value.
                    GetColumn = "DATENAME(Quarter, HAB_KOPF.DATUM_DU)"
                    pstrFormatByRef = "0"
                Case Is = 284
                    GetColumn = "DATENAME(Quarter, HAB_KOPF.DATUM_HAB)"
                    pstrFormatByRef = "0"
                Case Is = 285
                    ' Length per piece: LAENGE × STK divided by STK, which gives LAENGE whenever
                    ' STK is non-zero. Example: LAENGE 4.5 and STK 3 give 13.5 / 3 = 4.5. STK of 0
                    ' or NULL gives 0 instead of a division error. A NULL LAENGE gives 0 through
                    ' the ISNULL around the product.
                    GetColumn = "(CASE WHEN ISNULL(HAB.STK,0) = 0 THEN 0 ELSE ISNULL(HAB.LAENGE*HAB.STK,0)/HAB.STK END)"
                    pstrAgregateByRef = "SUM"
                    ' This is the same LAENGE_DEC format as 64, so both length columns always show
                    ' the same number of decimals. A setting of 0 makes StrDup return an empty
                    ' string, which leaves the format "0.". The setting is read again on each
                    ' call, as at 64.
                    pstrFormatByRef = "0." & StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0")
                Case Is = 286
                    GetColumn = "TSM_STKLG_FORD.KURZ"
                Case Is = 287
                    GetColumn = "TSM_STKLG_FORD.LANG"
                Case Is = 288
                    GetColumn = "TSM_STKLG_FREE_1.KURZ"
                Case Is = 289
                    GetColumn = "TSM_STKLG_FREE_1.LANG"
                Case Is = 290
                    GetColumn = "TSM_STKLG_WPV.KURZ"
                Case Is = 291
                    GetColumn = "TSM_STKLG_WPV.LANG"

                ' Shown as a whole number, like DM at 65, with no aggregate, so totals and groups
                ' do not add it up.
                Case Is = 292
                    GetColumn = "HAB.ZOPFDURCHMESSER"
                    pstrFormatByRef = "0"

                Case Is = 293
                    ' Without permission the expression is always NULL but still names
                    ' ERLOS.PREIS. SQL Server takes a CASE's type from its result branches, so the
                    ' column keeps the type of PREIS, and the query must have ERLOS joined in both
                    ' forms. The SUM over an all-NULL column gives NULL, not 0.
                    GetColumn = IIf(bAllowAusgangRechdata, "ERLOS.PREIS", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"

                Case Is = 294
                    ' Price per unit of cubature. It is NULL when KUBATUR is 0 or NULL, so the
                    ' division never meets a zero. Example: PREIS 1200 and KUBATUR 15 give 80.00.
                    ' In the hidden form the division sits in a branch that 1=1 never reaches, so
                    ' that form cannot divide by zero either.
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.KUBATUR,0) = 0 THEN NULL ELSE ERLOS.PREIS/HAB.KUBATUR END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS/HAB.KUBATUR END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"

                Case Is = 295
                    ' Fixed text from ColString on every row that has a HAB_KOPF, and NULL where
                    ' HAB_KOPF.ID is NULL. The N prefix makes the literal Unicode, so the text
                    ' keeps characters outside the code page.
                    GetColumn = "CASE WHEN HAB_KOPF.ID IS NOT NULL THEN N'" & ColString("3154") & "' ELSE NULL END"

                Case Is = 296
                    ' The expression begins with the DISTINCT keyword, so it only forms valid SQL
                    ' once wrapped in an aggregate call, as in COUNT(distinct
                    ' POLTER_DOKUMENTE.ID). That counts each document once even when joins repeat
                    ' it across rows. The COUNT aggregate type set here must stay with it.
                    GetColumn = "distinct POLTER_DOKUMENTE.ID" 'WFP-5219
                    pstrAgregateByRef = "COUNT"

                ' IIf evaluates both strings before it picks one, and returns an Object that
                ' becomes the String result. Both arguments are constants here, so evaluating both
                ' has no side effect. 297 differs from 293 only in reading PREIS_ABSCHLAG.
                Case Is = 297
                    GetColumn = IIf(bAllowAusgangRechdata, "ERLOS.PREIS_ABSCHLAG", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"

                Case Is = 298
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.KUBATUR,0) = 0 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.KUBATUR END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.KUBATUR END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"

                Case Is = 299
                    GetColumn = "LEFT(POLTER.BEMERKUNG_EXTERN,100)"

                Case Is = 300
                    GetColumn = "T_WEGEZUSTAND.KURZ"
                Case Is = 301
                    GetColumn = "T_WEGEZUSTAND.LANG"
                ' This flag is returned as stored. It is not turned into the two ColString texts
                ' that 89, 556, 557 and 585 use for their flags.
                Case Is = 302
                    GetColumn = "POLTER.IST_HOLZSCHUTZ"

                ' The KLR aliases come in NUMMER and LANG pairs, at 303 to 306 and 367 to 370. 386
                ' adds the KURZ of HAB_T_KLR_BETRIEBSNR.
                Case Is = 303
                    GetColumn = "HAB_T_KLR_BETRIEBSNR.NUMMER"
                Case Is = 304
                    GetColumn = "HAB_T_KLR_BETRIEBSNR.LANG"
                Case Is = 305
                    GetColumn = "HAB_T_KLR_PROJEKT.NUMMER"
                Case Is = 306
                    GetColumn = "HAB_T_KLR_PROJEKT.LANG"

                ' 307 to 349 read AUFTRAG_KOPF, the related AUFTRAG_ aliases and ATWO. 319 has no
                ' Case, so it goes to Case Else like any unknown id.
                Case Is = 307
                    GetColumn = "AUFTRAG_KOPF.NUMMER"
                Case Is = 308
                    GetColumn = "AUFTRAG_KOPF.NAME"
                Case Is = 309
                    GetColumn = "AUFTRAG_ADR_AUFTRAGGEBER.KURZBEZEICHNUNG"
                Case Is = 310
                    GetColumn = "AUFTRAG_ADR_ANSPP.KURZBEZEICHNUNG"
                Case Is = 311
                    GetColumn = "AUFTRAG_KOPF.BESCHREIBUNG"
                Case Is = 312
                    GetColumn = "AUFTRAG_KOPF.INTERTN_NOTIZ"
                Case Is = 313
                    GetColumn = "AUFTRAG_T_NA.KURZ"
                Case Is = 314
                    GetColumn = "AUFTRAG_T_NA.LANG"
                Case Is = 315
                    GetColumn = "AUFTRAG_T_KALAMITAET.KURZ"
                Case Is = 316
                    GetColumn = "AUFTRAG_T_KALAMITAET.LANG"
                Case Is = 317
                    GetColumn = "ATWO.LANG"
                Case Is = 318
                    GetColumn = "AUFTRAG_T_GEMARKUNG.GEMARKUNG"


                Case Is = 320
                    GetColumn = "AUFTRAG_T_RELTABLE1.KURZ"
                Case Is = 321
                    GetColumn = "AUFTRAG_T_RELTABLE1.LANG"
                Case Is = 322
                    GetColumn = "AUFTRAG_T_RELTABLE2.KURZ"
                Case Is = 323
                    GetColumn = "AUFTRAG_T_RELTABLE2.LANG"
                Case Is = 324
                    GetColumn = "AUFTRAG_T_RELTABLE3.KURZ"
                Case Is = 325
                    GetColumn = "AUFTRAG_T_RELTABLE3.LANG"
                Case Is = 326
                    GetColumn = "AUFTRAG_T_RELTABLE4.KURZ"
                Case Is = 327
                    GetColumn = "AUFTRAG_T_RELTABLE4.LANG"
                Case Is = 328
                    GetColumn = "AUFTRAG_T_RELTABLE5.KURZ"
                Case Is = 329
                    GetColumn = "AUFTRAG_T_RELTABLE5.LANG"
                Case Is = 330
                    GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 331
                    GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 332
                    GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 333
                    GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 334
                    GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 335
                    GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT1"
                Case Is = 336
                    GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT2"
                Case Is = 337
                    GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT3"
                Case Is = 338
                    GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT4"
                Case Is = 339
                    GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT5"
                Case Is = 340
                    GetColumn = "AUFTRAG_KOPF_FREE.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case Is = 341
                    GetColumn = "AUFTRAG_KOPF_FREE.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case Is = 342
                    GetColumn = "AUFTRAG_KOPF_FREE.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case Is = 343
                    GetColumn = "AUFTRAG_KOPF_FREE.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case Is = 344
                    GetColumn = "AUFTRAG_KOPF_FREE.FREINUM5"
                    pstrFormatByRef = "0.00"
                Case Is = 345
                    GetColumn = "AUFTRAG_KOPF_ACL_ORG.KURZ"
                Case Is = 346
                    GetColumn = "ATWO.WO_KURZ"
                Case Is = 347
                    GetColumn = "ATWO.WO_LANG"

                Case Is = 348
                    GetColumn = "AUFTRAG_KOPF.DATUM_ABSCHLIESEN"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 349
                    GetColumn = "AUFTRAG_USERS_ABSCHLIESEN.KURZ"

                Case Is = 350
                    GetColumn = "T_RELTABLE1.BESCHREIBUNG"
                Case Is = 351
                    GetColumn = "T_RELTABLE2.BESCHREIBUNG"
                Case Is = 352
                    GetColumn = "T_RELTABLE3.BESCHREIBUNG"
                Case Is = 353
                    GetColumn = "T_RELTABLE4.BESCHREIBUNG"
                Case Is = 354
                    GetColumn = "T_RELTABLE5.BESCHREIBUNG"
                Case Is = 355
                    GetColumn = "T_RELTABLE1_LOS.BESCHREIBUNG"
                Case Is = 356
                    GetColumn = "T_RELTABLE2_LOS.BESCHREIBUNG"
                Case Is = 357
                    GetColumn = "T_RELTABLE3_LOS.BESCHREIBUNG"
                Case Is = 358
                    GetColumn = "T_RELTABLE4_LOS.BESCHREIBUNG"
                Case Is = 359
                    GetColumn = "T_RELTABLE5_LOS.BESCHREIBUNG"
                ' Same four patterns as 293, 294, 297 and 298, but reading ERLOS_KURS instead of
                ' ERLOS. ERLOS_KURS must be joined whether the values are shown or hidden.
                Case Is = 360
                    ' 360 to 364 give the BESCHREIBUNG of the same _HAB tables whose KURZ and LANG
                    ' are 185 to 194, as 355 to 359 do for the _LOS tables at 160 to 169.
                    GetColumn = "T_RELTABLE1_HAB.BESCHREIBUNG"
                Case Is = 361
                    GetColumn = "T_RELTABLE2_HAB.BESCHREIBUNG"
                ' Same pattern as 294 and 298 for the other quantity units. From 911 to 916 PREIS
                ' is divided by MENGE_ATTO, MENGE_LUTRO, MENGE_RM, MENGE_SRM, MENGE_MWH and
                ' MENGE_TRANSP. From 917 to 922 PREIS_ABSCHLAG uses the same divisors in the same
                ' order. Each is NULL when its divisor is 0 or NULL.
                Case Is = 362
                    GetColumn = "T_RELTABLE3_HAB.BESCHREIBUNG"
                Case Is = 363
                    GetColumn = "T_RELTABLE4_HAB.BESCHREIBUNG"
                Case Is = 364
                    GetColumn = "T_RELTABLE5_HAB.BESCHREIBUNG"

                Case Is = 365
                    GetColumn = "T_QUASATOR.WO_KURZ"
                Case Is = 366
                    GetColumn = "T_QUASATOR.WO_LANG"

                ' Cost-unit style pairs again give NUMMER then LANG, matching 303 to 306. Each
                ' HAB_T_KLR_ alias named here must be joined on its own.
                Case Is = 367
                    GetColumn = "HAB_T_KLR_KOSTENTRAEGER.NUMMER"
                Case Is = 368
                    GetColumn = "HAB_T_KLR_KOSTENTRAEGER.LANG"
                Case Is = 369
                    GetColumn = "HAB_T_KLR_ERLOESGRUPPE.NUMMER"
                Case Is = 370
                    GetColumn = "HAB_T_KLR_ERLOESGRUPPE.LANG"
                ' 371 to 385 return the five FREIBIT flags of HAB_KOPF_DEF, HAB_LOS_KOPF and
                ' HAB_ZUSATZ as stored, in that order, with no format and no aggregate.
                Case Is = 371
                    GetColumn = "HAB_KOPF_DEF.FREIBIT1"
                Case Is = 372
                    GetColumn = "HAB_KOPF_DEF.FREIBIT2"
                Case Is = 373
                    GetColumn = "HAB_KOPF_DEF.FREIBIT3"
                Case Is = 374
                    GetColumn = "HAB_KOPF_DEF.FREIBIT4"
                Case Is = 375
                    GetColumn = "HAB_KOPF_DEF.FREIBIT5"
                Case Is = 376
                    GetColumn = "HAB_LOS_KOPF.FREIBIT1"
                Case Is = 377
                    GetColumn = "HAB_LOS_KOPF.FREIBIT2"
                Case Is = 378
                    GetColumn = "HAB_LOS_KOPF.FREIBIT3"
                Case Is = 379
                    GetColumn = "HAB_LOS_KOPF.FREIBIT4"
                Case Is = 380
                    GetColumn = "HAB_LOS_KOPF.FREIBIT5"
                Case Is = 381
                    GetColumn = "HAB_ZUSATZ.FREIBIT1"
                Case Is = 382
                    GetColumn = "HAB_ZUSATZ.FREIBIT2"
                Case Is = 383
                    GetColumn = "HAB_ZUSATZ.FREIBIT3"
                Case Is = 384
                    GetColumn = "HAB_ZUSATZ.FREIBIT4"
                Case Is = 385
                    GetColumn = "HAB_ZUSATZ.FREIBIT5"
                Case Is = 386
                    GetColumn = "HAB_T_KLR_BETRIEBSNR.KURZ"

                Case Is = 387
                    ' Moisture as the complement of dry matter: TROCKEN 62.5 gives 37.5. A NULL
                    ' TROCKEN stays NULL, and values above 100 give 0 instead of a negative value.
                    GetColumn = "CASE WHEN HAB.TROCKEN IS NULL THEN NULL WHEN HAB.TROCKEN > 100 THEN 0 ELSE 100-HAB.TROCKEN END" 'Feuchtigkeitsgehalt
                    ' Both limits traced: TROCKEN 100 gives 0 through the ELSE branch, and 100.5
                    ' gives 0 through the > 100 test, so the two branches meet at 0. A TROCKEN of
                    ' -5 is not caught by either test and gives 105.
                    pstrFormatByRef = "0.00"

                ' This reads ABFRACHTUNGS_ORT from HAB itself, the same column name that 263 and
                ' 264 take from HAB_KOPF_DEF and HAB_LOS_KOPF.
                Case Is = 388
                    GetColumn = "HAB.ABFRACHTUNGS_ORT" 'TG-5027
                ' 389 and 390 read NUMMER from the two aliases VERTRAG_WB_HAB and VERTRAG_WB_LOS,
                ' each of which needs its own join.
                Case Is = 389
                    GetColumn = "VERTRAG_WB_HAB.NUMMER"
                Case Is = 390
                    GetColumn = "VERTRAG_WB_LOS.NUMMER"

                Case Is = 391
                    ' 391, 392, 400, 501, 600, 801, 835 and 900 return an empty expression, format
                    ' and aggregate. Having them here keeps them out of Case Else, where an id at
                    ' or above a user-defined base would be looked up in a list instead.
                    Exit Function
                Case Is = 392
                    Exit Function

                Case Is = 400
                    Exit Function

                ' 402 to 458 read BM_ aliases. 401, 421 to 430, 459 and 460 have no Case and go to
                ' Case Else.
                Case Is = 402
                    GetColumn = "BM_KOPF.NAME"

                Case Is = 403
                    GetColumn = "BM_ACL.KURZ"
                Case Is = 404
                    GetColumn = "BM_ACL.LANG"
                Case Is = 405
                    GetColumn = "BM_KOPF.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 406
                    GetColumn = "BM_USERS.KURZ"
                Case Is = 407
                    GetColumn = "BM_KOPF.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 408
                    GetColumn = "BM_USERS_AND.KURZ"
                Case Is = 409
                    GetColumn = "BM_KOPF.DATUM_ABFUHR_VON"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 410
                    GetColumn = "BM_KOPF.DATUM_ABFUHR_BIS"
                    pstrFormatByRef = "dd.MM.yyyy"

                Case Is = 411
                    ' Without permission this returns a bare NULL rather than the CASE form used
                    ' for the revenue columns. The column therefore has no source type and does
                    ' not reference BM_ADR_KU. 415 does the same with BM_VERTRAG_KOPF.
                    GetColumn = If(bAllowAusgangRechdata = True, "BM_ADR_KU.KURZBEZEICHNUNG", "NULL")
                Case Is = 412
                    GetColumn = "BM_ADR_TRANS.KURZBEZEICHNUNG"
                Case Is = 413
                    GetColumn = "BM_ADR_ANSPP_LIEFER.KURZBEZEICHNUNG"
                Case Is = 414
                    GetColumn = "BM_ADR_ANSPP.KURZBEZEICHNUNG"
                Case Is = 415
                    GetColumn = If(bAllowAusgangRechdata = True, "BM_VERTRAG_KOPF.NUMMER", "NULL")
                Case Is = 416
                    GetColumn = "BM_T_LIEFERART.LANG"
                Case Is = 417
                    GetColumn = "BM_T_HABART.LANG"
                ' The BM_KOPF notes at 418 and 419 are returned in full. They are not cut to 100
                ' characters the way 28, 34 and 78 are.
                Case Is = 418
                    GetColumn = "BM_KOPF.BEMERKUNG_INTERN"
                Case Is = 419
                    GetColumn = "BM_KOPF.BEMERKUNG_EXTERN"
                Case Is = 420
                    GetColumn = "BM_KOPF.KAUFNUMMER"


                ' BM_KOPF_FREE adds FREICHECK1 to 5 at 446 to 450 after the usual dates, texts and
                ' numbers, so its block runs from 431 to 450.
                Case Is = 431
                    GetColumn = "BM_KOPF_FREE.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 432
                    GetColumn = "BM_KOPF_FREE.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 433
                    GetColumn = "BM_KOPF_FREE.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 434
                    GetColumn = "BM_KOPF_FREE.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 435
                    GetColumn = "BM_KOPF_FREE.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 436
                    GetColumn = "BM_KOPF_FREE.FREITEXT1"
                Case Is = 437
                    GetColumn = "BM_KOPF_FREE.FREITEXT2"
                Case Is = 438
                    GetColumn = "BM_KOPF_FREE.FREITEXT3"
                Case Is = 439
                    GetColumn = "BM_KOPF_FREE.FREITEXT4"
                Case Is = 440
                    GetColumn = "BM_KOPF_FREE.FREITEXT5"
                Case Is = 441
                    GetColumn = "BM_KOPF_FREE.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case Is = 442
                    GetColumn = "BM_KOPF_FREE.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case Is = 443
                    GetColumn = "BM_KOPF_FREE.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case Is = 444
                    GetColumn = "BM_KOPF_FREE.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case Is = 445
                    GetColumn = "BM_KOPF_FREE.FREINUM5"
                    pstrFormatByRef = "0.00"
                ' FREICHECK1 to 5 are returned as stored, with no format, like the FREIBIT
                ' columns. POLTER_FREE uses the same field names at 470 to 472, 932 and 933.
                Case Is = 446
                    GetColumn = "BM_KOPF_FREE.FREICHECK1"
                Case Is = 447
                    GetColumn = "BM_KOPF_FREE.FREICHECK2"
                Case Is = 448
                    GetColumn = "BM_KOPF_FREE.FREICHECK3"
                Case Is = 449
                    GetColumn = "BM_KOPF_FREE.FREICHECK4"
                Case Is = 450
                    GetColumn = "BM_KOPF_FREE.FREICHECK5"
                Case Is = 451
                    GetColumn = "BM_T_RELTABLE1.KURZ"
                Case Is = 452
                    GetColumn = "BM_T_RELTABLE2.KURZ"
                Case Is = 453
                    GetColumn = "BM_T_RELTABLE3.KURZ"
                Case Is = 454
                    GetColumn = "BM_T_RELTABLE4.KURZ"
                Case Is = 455
                    GetColumn = "BM_T_RELTABLE5.KURZ"
                ' 456 to 458 give the year, quarter and month of BM_KOPF.DATUM, the same trio that
                ' 79, 284 and 80 give for HAB_KOPF.DATUM_HAB, with the same formats.
                Case Is = 456
                    GetColumn = "YEAR(BM_KOPF.DATUM)"
                    pstrFormatByRef = "0x"
                Case Is = 457
                    GetColumn = "DATENAME(Quarter, BM_KOPF.DATUM)"
                    pstrFormatByRef = "0"
                Case Is = 458
                    GetColumn = "MONTH(BM_KOPF.DATUM)"
                    pstrFormatByRef = "0"

                Case Is = 501
                    Exit Function

                ' 461 to 472 hold fields 1 to 3 of each POLTER_FREE kind. Fields 4 and 5 sit at
                ' 926 to 933, so this table's free fields are split over two id ranges.
                Case Is = 461
                    GetColumn = "POLTER_FREE.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 462
                    GetColumn = "POLTER_FREE.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 463
                    GetColumn = "POLTER_FREE.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 464
                    GetColumn = "POLTER_FREE.FREITEXT1"
                Case Is = 465
                    GetColumn = "POLTER_FREE.FREITEXT2"
                Case Is = 466
                    GetColumn = "POLTER_FREE.FREITEXT3"
                Case Is = 467
                    GetColumn = "POLTER_FREE.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case Is = 468
                    GetColumn = "POLTER_FREE.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case Is = 469
                    GetColumn = "POLTER_FREE.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case Is = 470
                    GetColumn = "POLTER_FREE.FREICHECK1"
                Case Is = 471
                    GetColumn = "POLTER_FREE.FREICHECK2"
                Case Is = 472
                    GetColumn = "POLTER_FREE.FREICHECK3"

                ' 473 to 499 give KURZ, LANG and BESCHREIBUNG of T_RELTABLE1_POL to
                ' T_RELTABLE9_POL as triples, so table n starts at 470 + 3n. Table 1 is at 473 and
                ' table 9 at 497.
                Case Is = 473
                    GetColumn = "T_RELTABLE1_POL.KURZ"
                Case Is = 474
                    GetColumn = "T_RELTABLE1_POL.LANG"
                Case Is = 475
                    GetColumn = "T_RELTABLE1_POL.BESCHREIBUNG"
                Case Is = 476
                    GetColumn = "T_RELTABLE2_POL.KURZ"
                Case Is = 477
                    GetColumn = "T_RELTABLE2_POL.LANG"
                Case Is = 478
                    GetColumn = "T_RELTABLE2_POL.BESCHREIBUNG"
                Case Is = 479
                    GetColumn = "T_RELTABLE3_POL.KURZ"
                Case Is = 480
                    GetColumn = "T_RELTABLE3_POL.LANG"
                Case Is = 481
                    GetColumn = "T_RELTABLE3_POL.BESCHREIBUNG"
                Case Is = 482
                    GetColumn = "T_RELTABLE4_POL.KURZ"
                Case Is = 483
                    GetColumn = "T_RELTABLE4_POL.LANG"
                Case Is = 484
                    GetColumn = "T_RELTABLE4_POL.BESCHREIBUNG"
                Case Is = 485
                    GetColumn = "T_RELTABLE5_POL.KURZ"
                Case Is = 486
                    GetColumn = "T_RELTABLE5_POL.LANG"
                Case Is = 487
                    GetColumn = "T_RELTABLE5_POL.BESCHREIBUNG"
                Case Is = 488
                    GetColumn = "T_RELTABLE6_POL.KURZ"
                Case Is = 489
                    GetColumn = "T_RELTABLE6_POL.LANG"
                Case Is = 490
                    GetColumn = "T_RELTABLE6_POL.BESCHREIBUNG"
                Case Is = 491
                    GetColumn = "T_RELTABLE7_POL.KURZ"
                Case Is = 492
                    GetColumn = "T_RELTABLE7_POL.LANG"
                Case Is = 493
                    GetColumn = "T_RELTABLE7_POL.BESCHREIBUNG"
                Case Is = 494
                    GetColumn = "T_RELTABLE8_POL.KURZ"
                Case Is = 495
                    GetColumn = "T_RELTABLE8_POL.LANG"
                Case Is = 496
                    GetColumn = "T_RELTABLE8_POL.BESCHREIBUNG"
                Case Is = 497
                    GetColumn = "T_RELTABLE9_POL.KURZ"
                Case Is = 498
                    GetColumn = "T_RELTABLE9_POL.LANG"
                Case Is = 499
                    GetColumn = "T_RELTABLE9_POL.BESCHREIBUNG"

                ' 502 to 585 read LIEFERSCHEIN, LIEFERSCHEIN_DETAIL, LIEFERSCHEIN_WAREN and the
                ' aliases around them. 505, 515, 518, 525, 539, 547, 548 and 577 to 579 have no
                ' Case.
                Case Is = 502
                    GetColumn = "LIEFERSCHEIN.NUMMER"
                Case Is = 503
                    GetColumn = "LIEFERSCHEIN.NUMMER_EXTERN"
                Case Is = 504
                    GetColumn = "LIEFERSCHEIN.DATUM_LIEFERSCHEIN"
                    pstrFormatByRef = "dd.MM.yyyy"

                Case Is = 506
                    ' 506 to 512, 550, 551, 565 to 570, 575 and 576 give KURZBEZEICHNUNG and
                    ' mostly NUMMER of address aliases ending in _LK, one alias per role. Each
                    ' alias is a separate join in the query.
                    GetColumn = "ADR_LIEFERANT_LK.KURZBEZEICHNUNG"
                Case Is = 507
                    GetColumn = "ADR_LIEFERANT_LK.NUMMER"
                Case Is = 508
                    GetColumn = "ADR_EINKAUFER_LK.KURZBEZEICHNUNG"
                Case Is = 509
                    GetColumn = "ADR_TRANSPORTER_LK.KURZBEZEICHNUNG"
                Case Is = 510
                    GetColumn = "ADR_TRANSPORTER_LK.NUMMER"
                Case Is = 511
                    GetColumn = "ADR_LIEFERUNG_LK.KURZBEZEICHNUNG"
                Case Is = 512
                    GetColumn = "ADR_LIEFERUNG_LK.NUMMER"

                ' LIEFERSCHEIN.MENGE gets two decimals but no aggregate. LIEFERSCHEIN_DETAIL.MENGE
                ' at 521 and LIEFERSCHEIN_WAREN.MENGE at 583 set SUM, so only those two add up in
                ' totals.
                Case Is = 513
                    GetColumn = "LIEFERSCHEIN.MENGE"
                    pstrFormatByRef = "0.00"
                Case Is = 514
                    GetColumn = "T_ME_LK.KURZ"

                Case Is = 516
                    GetColumn = "T_HOLZSORTE_LD.KURZ"
                Case Is = 517
                    GetColumn = "T_HOLZART_LD.KURZ"

                Case Is = 519
                    GetColumn = "VERTRAG_KOPF_LK.NUMMER"
                Case Is = 520
                    GetColumn = "T_ME_LD.KURZ"
                Case Is = 521
                    GetColumn = "LIEFERSCHEIN_DETAIL.MENGE"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"

                Case Is = 522
                    GetColumn = "T_TRANSPORTMITTEL_LD.KURZ"
                Case Is = 523
                    GetColumn = "T_TRANSPORTMITTEL_LD.LANG"
                ' 524, 535, 536, 571, 572 and 905 extend dd.MM.yyyy with time fields in their
                ' format string. The other date columns use the date-only format.
                Case Is = 524
                    GetColumn = "LIEFERSCHEIN.DATUM_SENDEN"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"

                Case Is = 526
                    GetColumn = "LIEFERSCHEIN_DETAIL.ORDNUNG"
                Case Is = 527
                    GetColumn = "LIEFERSCHEIN_DETAIL.PROJEKT_NUMMER"
                Case Is = 528
                    GetColumn = "LIEFERSCHEIN_DETAIL.TRANSPORTMITTEL_NR"
                Case Is = 529
                    GetColumn = "AUFTRAG_KOPF_LD.NUMMER"
                Case Is = 530
                    GetColumn = "AUFTRAG_KOPF_LD.NAME"
                ' The piece counts of LIEFERSCHEIN_DETAIL are summed and shown as whole numbers,
                ' like HAB.STK at 66.
                Case Is = 531
                    GetColumn = "LIEFERSCHEIN_DETAIL.STUCK"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0"

                Case Is = 532
                    GetColumn = "LIEFERSCHEIN_DETAIL.LAGER"
                Case Is = 533
                    GetColumn = "LIEFERSCHEIN_DETAIL.LAGER_NR"
                Case Is = 534
                    GetColumn = "LIEFERSCHEIN_DETAIL.BEMERKUNG"
                Case Is = 535
                    GetColumn = "LIEFERSCHEIN_DETAIL.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case Is = 536
                    GetColumn = "LIEFERSCHEIN_DETAIL.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case Is = 537
                    GetColumn = "USERS_LD.KURZ"
                Case Is = 538
                    GetColumn = "USERS_AND_LD.KURZ"

                ' 540 to 543 apply the four coordinate functions of 121, 122, 257 and 258 to
                ' GEO_POSITION_LK instead of GEO_POS_POLTER, with the same formats and in the same
                ' Y-then-X order.
                Case Is = 540
                    GetColumn = "dbo.GetCoordinate_Y(GEO_POSITION_LK.GEO)"
                    pstrFormatByRef = "0f"
                Case Is = 541
                    GetColumn = "dbo.GetCoordinate_X(GEO_POSITION_LK.GEO)"
                    pstrFormatByRef = "0f"
                Case Is = 542
                    GetColumn = "dbo.GetCoordinate_Y_DMS(GEO_POSITION_LK.GEO)"
                Case Is = 543
                    GetColumn = "dbo.GetCoordinate_X_DMS(GEO_POSITION_LK.GEO)"

                Case Is = 544
                    GetColumn = "BEREITSMELDUNG.NUMMER"
                Case Is = 545
                    GetColumn = "TRANSPORTAUFTRAG.NUMMER"
                Case Is = 546
                    GetColumn = "LIEFERSCHEIN.NUMMER_AN"


                Case Is = 549
                    GetColumn = "LIEFERSCHEIN.NUMMER_DCN"
                Case Is = 550
                    GetColumn = "ADR_KUNDE_LK.NUMMER"
                Case Is = 551
                    GetColumn = "ADR_KUNDE_LK.KURZBEZEICHNUNG"

                Case Is = 552
                    GetColumn = "ADR_LAGERPLATZ.LAGERNAME"


                Case Is = 553
                    GetColumn = "LIEFERSCHEIN.REVIER"
                Case Is = 554
                    GetColumn = "LIEFERSCHEIN.HERKUNFT"
                Case Is = 555
                    GetColumn = "LIEFERSCHEIN.BELADEPUNKTE"

                Case Is = 556
                    ' Same two texts as 89, but without ISNULL. A NULL IST_SNOWCHAINS fails the
                    ' test and shows the second text, the same as 0. 557 and 585 follow the same
                    ' pattern, and 585 keeps the ISNULL of 89.
                    GetColumn = "(CASE WHEN LIEFERSCHEIN.IST_SNOWCHAINS = 1 THEN '" & ColString("1294") & "' ELSE '" & ColString("1295") & "' END) "
                Case Is = 557
                    GetColumn = "(CASE WHEN LIEFERSCHEIN.IST_VORFRACHT = 1 THEN '" & ColString("1294") & "' ELSE '" & ColString("1295") & "' END)"

                ' RESTMENGE gets two decimals but no SUM, so grouped rows do not add it up.
                Case Is = 558
                    GetColumn = "LIEFERSCHEIN.RESTMENGE"
                    pstrFormatByRef = "0.00"

                Case Is = 559
                    GetColumn = "T_ME_RM_LK.KURZ"

                Case Is = 560
                    GetColumn = "LIEFERSCHEIN.BEMERKUNG"

                Case Is = 561
                    GetColumn = "LIEFERSCHEIN_STATUS.STATUS_GER"
                Case Is = 562
                    GetColumn = "LIEFERSCHEIN_STATUS.STATUS_DATUM"
                Case Is = 563
                    GetColumn = "USERS_STORNO_LK.KURZ"
                Case Is = 564
                    GetColumn = "LIEFERSCHEIN.DATUM_STORNO"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 565
                    GetColumn = "ADR_ERSTELLER_LK.KURZBEZEICHNUNG"
                Case Is = 566
                    GetColumn = "ADR_ERSTELLER_LK.NUMMER"
                Case Is = 567
                    GetColumn = "ADR_FAHRER_LK.KURZBEZEICHNUNG"
                Case Is = 568
                    GetColumn = "ADR_FAHRER_LK.NUMMER"
                Case Is = 569
                    GetColumn = "ADR_FRACHTZAHLER_LK.KURZBEZEICHNUNG"
                Case Is = 570
                    GetColumn = "ADR_FRACHTZAHLER_LK.NUMMER"
                Case Is = 571
                    GetColumn = "LIEFERSCHEIN.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case Is = 572
                    GetColumn = "LIEFERSCHEIN.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case Is = 573
                    GetColumn = "USERS_LK.KURZ"
                Case Is = 574
                    GetColumn = "USERS_AND_LK.KURZ"
                Case Is = 575
                    GetColumn = "ADR_ABHOLADRESSE_LK.NUMMER"
                Case Is = 576
                    GetColumn = "ADR_ABHOLADRESSE_LK.KURZBEZEICHNUNG"

                ' The LIEFERSCHEIN_WAREN columns run from 580 to 584, and only MENGE at 583
                ' carries SUM.
                Case Is = 580
                    GetColumn = "LIEFERSCHEIN_WAREN.ORDNUNG"
                Case Is = 581
                    GetColumn = "LIEFERSCHEIN_WAREN.NUMMER"
                Case Is = 582
                    GetColumn = "LIEFERSCHEIN_WAREN.BEZEICHNUNG"
                Case Is = 583
                    GetColumn = "LIEFERSCHEIN_WAREN.MENGE"
                    pstrFormatByRef = "0.00"
                    pstrAgregateByRef = "SUM"
                Case Is = 584
                    GetColumn = "LIEFERSCHEIN_WAREN_T_ME.KURZ"
                Case Is = 585
                    GetColumn = "(CASE WHEN ISNULL(T_HOLZART_LD.IST_LNH,0) = 1 THEN '" & ColString("1294") & "' ELSE '" & ColString("1295") & "' END)"

                ' 586 to 595 read the OBRINO_ aliases and ADR_EINSATZLEITER. 596 to 599 have no
                ' Case and go to Case Else.
                Case Is = 586
                    GetColumn = "OBRINO_KOPF.NAME"
                Case Is = 587
                    GetColumn = "T_OBRINO_MASSNAHMEN.KURZ"
                Case Is = 588
                    GetColumn = "T_OBRINO_MASSNAHMEN.LANG"

                Case Is = 589
                    GetColumn = "OBRINO_ADR_ANSPP.NUMMER"
                Case Is = 590
                    GetColumn = "OBRINO_ADR_ANSPP.KURZBEZEICHNUNG"

                Case Is = 591
                    GetColumn = "ADR_EINSATZLEITER.NUMMER"
                Case Is = 592
                    GetColumn = "ADR_EINSATZLEITER.KURZBEZEICHNUNG"

                Case Is = 593
                    GetColumn = "OBRINO_KOPF.DATUM_BEGINN"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 594
                    GetColumn = "OBRINO_KOPF.DATUM_ENDE"
                    pstrFormatByRef = "dd.MM.yyyy"

                Case Is = 595
                    GetColumn = "OBRINO_KOPF.BEMERKUNG"

                Case Is = 600
                    Exit Function

                    'nur für WfpOracle
                Case Is = 601
                    ' Shows Addressname when it is not NULL. Otherwise FirstName and Surname are
                    ' joined with one space, each NULL part taken as empty. With only Surname set
                    ' the text starts with a space, and with neither set it is a single space, not
                    ' NULL. The same rule holds for every JALVEVIA_ alias through 612.
                    GetColumn = "ISNULL(JALVEVIA_KUNDE.Addressname, ISNULL(JALVEVIA_KUNDE.FirstName,'') + ' ' + ISNULL(JALVEVIA_KUNDE.Surname,''))  "
                ' The strings for 601 and 602 end in spaces. These become part of the SQL text,
                ' where they are ignored. With Addressname NULL and both FirstName and Surname
                ' set, the result is the two names joined by one space.
                Case Is = 602
                    GetColumn = "ISNULL(JALVEVIA_EINKAUFER.Addressname, ISNULL(JALVEVIA_EINKAUFER.FirstName,'') + ' ' + ISNULL(JALVEVIA_EINKAUFER.Surname,''))  "
                Case Is = 603
                    GetColumn = "ISNULL(JALVEVIA_LIEFERANT.Addressname, ISNULL(JALVEVIA_LIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERANT.Surname,''))"
                Case Is = 604
                    GetColumn = "ISNULL(JALVEVIA_SUBLIEFERANT.Addressname, ISNULL(JALVEVIA_SUBLIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_SUBLIEFERANT.Surname,''))"
                Case Is = 605
                    GetColumn = "ISNULL(JALVEVIA_ERSTELLER.Addressname, ISNULL(JALVEVIA_ERSTELLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ERSTELLER.Surname,''))"
                Case Is = 606
                    GetColumn = "ISNULL(JALVEVIA_TRANSPORTER.Addressname, ISNULL(JALVEVIA_TRANSPORTER.FirstName,'') + ' ' + ISNULL(JALVEVIA_TRANSPORTER.Surname,''))"
                Case Is = 607
                    GetColumn = "ISNULL(JALVEVIA_FAHRER.Addressname, ISNULL(JALVEVIA_FAHRER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FAHRER.Surname,''))"
                Case Is = 608
                    GetColumn = "ISNULL(JALVEVIA_ABHOLUNG.Addressname, ISNULL(JALVEVIA_ABHOLUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_ABHOLUNG.Surname,''))"
                Case Is = 609
                    GetColumn = "ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Addressname, ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.FirstName,'') + ' ' + ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Surname,''))"
                Case Is = 610
                    GetColumn = "ISNULL(JALVEVIA_ANSPRECHPARTNER.Addressname, ISNULL(JALVEVIA_ANSPRECHPARTNER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ANSPRECHPARTNER.Surname,''))"
                Case Is = 611
                    GetColumn = "ISNULL(JALVEVIA_FRACHTZAHLER.Addressname, ISNULL(JALVEVIA_FRACHTZAHLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FRACHTZAHLER.Surname,''))"
                Case Is = 612
                    GetColumn = "ISNULL(JALVEVIA_LIEFERUNG.Addressname, ISNULL(JALVEVIA_LIEFERUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERUNG.Surname,''))"

                ' 631 to 633 read LD_T_TRANSPORTMITTEL_GR1 to 3, and 821 to 823 read the CIM_
                ' counterparts of the same three aliases.
                Case Is = 631
                    GetColumn = "LD_T_TRANSPORTMITTEL_GR1.KURZ"
                Case Is = 632
                    GetColumn = "LD_T_TRANSPORTMITTEL_GR2.KURZ"
                Case Is = 633
                    GetColumn = "LD_T_TRANSPORTMITTEL_GR3.KURZ"

                ' LIEFERSCHEIN_FREE's flags do not follow its fifteen fields. FREIBIT1 to 5 sit
                ' apart, at 675 to 679.
                Case Is = 634
                    GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 635
                    GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 636
                    GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 637
                    GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 638
                    GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 639
                    GetColumn = "LIEFERSCHEIN_FREE.FREITEXT1"
                Case Is = 640
                    GetColumn = "LIEFERSCHEIN_FREE.FREITEXT2"
                Case Is = 641
                    GetColumn = "LIEFERSCHEIN_FREE.FREITEXT3"
                Case Is = 642
                    GetColumn = "LIEFERSCHEIN_FREE.FREITEXT4"
                Case Is = 643
                    GetColumn = "LIEFERSCHEIN_FREE.FREITEXT5"
                Case Is = 644
                    GetColumn = "LIEFERSCHEIN_FREE.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case Is = 645
                    GetColumn = "LIEFERSCHEIN_FREE.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case Is = 646
                    GetColumn = "LIEFERSCHEIN_FREE.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case Is = 647
                    GetColumn = "LIEFERSCHEIN_FREE.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case Is = 648
                    GetColumn = "LIEFERSCHEIN_FREE.FREINUM5"
                    pstrFormatByRef = "0.00"
                ' T_QUASATOR_FREE repeats the free-field layout and adds a FREIBIT block at 665 to
                ' 669, so its ids run from 650 to 669.
                Case Is = 650
                    GetColumn = "T_QUASATOR_FREE.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 651
                    GetColumn = "T_QUASATOR_FREE.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 652
                    GetColumn = "T_QUASATOR_FREE.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 653
                    GetColumn = "T_QUASATOR_FREE.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 654
                    GetColumn = "T_QUASATOR_FREE.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 655
                    GetColumn = "T_QUASATOR_FREE.FREITEXT1"
                Case Is = 656
                    GetColumn = "T_QUASATOR_FREE.FREITEXT2"
                Case Is = 657
                    GetColumn = "T_QUASATOR_FREE.FREITEXT3"
                Case Is = 658
                    GetColumn = "T_QUASATOR_FREE.FREITEXT4"
                Case Is = 659
                    GetColumn = "T_QUASATOR_FREE.FREITEXT5"
                Case Is = 660
                    GetColumn = "T_QUASATOR_FREE.FREINUM1"
                    ' The T_QUASATOR_FREE number fields are shown with four decimals, unlike the
                    ' other FREINUM columns, which use two.
                    pstrFormatByRef = "0.0000"
                Case Is = 661
                    GetColumn = "T_QUASATOR_FREE.FREINUM2"
                    pstrFormatByRef = "0.0000"
                Case Is = 662
                    GetColumn = "T_QUASATOR_FREE.FREINUM3"
                    pstrFormatByRef = "0.0000"
                Case Is = 663
                    GetColumn = "T_QUASATOR_FREE.FREINUM4"
                    pstrFormatByRef = "0.0000"
                Case Is = 664
                    GetColumn = "T_QUASATOR_FREE.FREINUM5"
                    pstrFormatByRef = "0.0000"
                Case Is = 665
                    GetColumn = "T_QUASATOR_FREE.FREIBIT1"
                Case Is = 666
                    GetColumn = "T_QUASATOR_FREE.FREIBIT2"
                Case Is = 667
                    GetColumn = "T_QUASATOR_FREE.FREIBIT3"
                Case Is = 668
                    GetColumn = "T_QUASATOR_FREE.FREIBIT4"
                Case Is = 669
                    GetColumn = "T_QUASATOR_FREE.FREIBIT5"

                ' 670 to 672 add the TRANSP unit in the same three forms as the other units: the
                ' MANUEL factor raw, MENGE with SUM and three decimals, and UFAKT with six
                ' decimals.
                Case Is = 670
                    GetColumn = "HAB.MANUEL_TRANSP_UFAKT"

                Case Is = 671
                    GetColumn = "HAB.MENGE_TRANSP"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.000"

                Case Is = 672
                    GetColumn = "HAB.UFAKT_TRANSP"
                    pstrFormatByRef = "0.000000"

                ' This is the KURZ partner of TSM_NAG.LANG at 88.
                Case Is = 673
                    GetColumn = "TSM_NAG.KURZ"

                Case Is = 675
                    GetColumn = "LIEFERSCHEIN_FREE.FREIBIT1"
                Case Is = 676
                    GetColumn = "LIEFERSCHEIN_FREE.FREIBIT2"
                Case Is = 677
                    GetColumn = "LIEFERSCHEIN_FREE.FREIBIT3"
                Case Is = 678
                    GetColumn = "LIEFERSCHEIN_FREE.FREIBIT4"
                Case Is = 679
                    GetColumn = "LIEFERSCHEIN_FREE.FREIBIT5"

                ' 680 to 694 use KURZ, LANG and BESCHREIBUNG triples for T_RELTABLE1_LKF to 5, so
                ' table n starts at 677 + 3n. Table 1 is at 680 and table 5 at 692.
                Case Is = 680
                    GetColumn = "T_RELTABLE1_LKF.KURZ"
                Case Is = 681
                    GetColumn = "T_RELTABLE1_LKF.LANG"
                Case Is = 682
                    GetColumn = "T_RELTABLE1_LKF.BESCHREIBUNG"
                Case Is = 683
                    GetColumn = "T_RELTABLE2_LKF.KURZ"
                Case Is = 684
                    GetColumn = "T_RELTABLE2_LKF.LANG"
                Case Is = 685
                    GetColumn = "T_RELTABLE2_LKF.BESCHREIBUNG"
                Case Is = 686
                    GetColumn = "T_RELTABLE3_LKF.KURZ"
                Case Is = 687
                    GetColumn = "T_RELTABLE3_LKF.LANG"
                Case Is = 688
                    GetColumn = "T_RELTABLE3_LKF.BESCHREIBUNG"
                Case Is = 689
                    GetColumn = "T_RELTABLE4_LKF.KURZ"
                Case Is = 690
                    GetColumn = "T_RELTABLE4_LKF.LANG"
                Case Is = 691
                    GetColumn = "T_RELTABLE4_LKF.BESCHREIBUNG"
                Case Is = 692
                    GetColumn = "T_RELTABLE5_LKF.KURZ"
                Case Is = 693
                    GetColumn = "T_RELTABLE5_LKF.LANG"
                Case Is = 694
                    GetColumn = "T_RELTABLE5_LKF.BESCHREIBUNG"



                Case Is = 801
                    Exit Function
                ' 802 to 870 read CIM_ aliases. 824 to 834, 836 to 839, 855 and 871 to 890 have no
                ' Case and go to Case Else.
                Case Is = 802
                    GetColumn = "CIM_KOPF.NUMMER"
                Case Is = 803
                    GetColumn = "CIM_ACL.KURZ"
                Case Is = 804
                    GetColumn = "CIM_ACL.LANG"
                Case Is = 805
                    GetColumn = "CIM_KOPF.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 806
                    GetColumn = "CIM_USERS.KURZ"
                Case Is = 807
                    GetColumn = "CIM_KOPF.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 808
                    GetColumn = "CIM_USERS_AND.KURZ"
                Case Is = 809
                    GetColumn = "CIM_ACL_ORG.KURZ"
                Case Is = 810
                    GetColumn = "CIM_KOPF.DATUM_AUSSTELLUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 811
                    GetColumn = "CIM_KOPF.TRANSPORTMITTEL_NR"
                Case Is = 812
                    GetColumn = "CIM_T_TRANSPORTMITTEL.KURZ"
                Case Is = 813
                    GetColumn = "CIM_T_TRANSPORTMITTEL.LANG"
                Case Is = 814
                    GetColumn = "CIM_KOPF.BEMERKUNG"
                Case Is = 815
                    GetColumn = "CIM_BEREITSMELDUNG.NUMMER"
                Case Is = 816
                    GetColumn = "CIM_ANNAHMESCHEIN.NUMMER"
                Case Is = 817
                    GetColumn = "CIM_KOPF.GV_ID"
                Case Is = 818
                    GetColumn = "CIM_KOPF.NHM_NR"
                Case Is = 819
                    GetColumn = "CIM_KOPF.VERSAND_NR"
                Case Is = 820
                    GetColumn = "CIM_VERTRAG_KOPF.NUMMER"

                Case Is = 821
                    GetColumn = "CIM_T_TRANSPORTMITTEL_GR1.KURZ"
                Case Is = 822
                    GetColumn = "CIM_T_TRANSPORTMITTEL_GR2.KURZ"
                Case Is = 823
                    GetColumn = "CIM_T_TRANSPORTMITTEL_GR3.KURZ"

                Case Is = 835
                    Exit Function

                ' CIM_KOPF_FREE uses the usual fifteen fields at 840 to 854. Its relation tables
                ' follow at 856 to 870 as KURZ, LANG and BESCHREIBUNG triples, table n starting at
                ' 853 + 3n.
                Case Is = 840
                    GetColumn = "CIM_KOPF_FREE.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 841
                    GetColumn = "CIM_KOPF_FREE.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 842
                    GetColumn = "CIM_KOPF_FREE.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 843
                    GetColumn = "CIM_KOPF_FREE.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 844
                    GetColumn = "CIM_KOPF_FREE.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 845
                    GetColumn = "CIM_KOPF_FREE.FREITEXT1"
                Case Is = 846
                    GetColumn = "CIM_KOPF_FREE.FREITEXT2"
                Case Is = 847
                    GetColumn = "CIM_KOPF_FREE.FREITEXT3"
                Case Is = 848
                    GetColumn = "CIM_KOPF_FREE.FREITEXT4"
                Case Is = 849
                    GetColumn = "CIM_KOPF_FREE.FREITEXT5"
                Case Is = 850
                    GetColumn = "CIM_KOPF_FREE.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case Is = 851
                    GetColumn = "CIM_KOPF_FREE.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case Is = 852
                    GetColumn = "CIM_KOPF_FREE.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case Is = 853
                    GetColumn = "CIM_KOPF_FREE.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case Is = 854
                    GetColumn = "CIM_KOPF_FREE.FREINUM5"
                    pstrFormatByRef = "0.00"
                Case Is = 856
                    GetColumn = "CIM_T_RELTABLE1.KURZ"
                Case Is = 857
                    GetColumn = "CIM_T_RELTABLE1.LANG"
                Case Is = 858
                    GetColumn = "CIM_T_RELTABLE1.BESCHREIBUNG"
                Case Is = 859
                    GetColumn = "CIM_T_RELTABLE2.KURZ"
                Case Is = 860
                    GetColumn = "CIM_T_RELTABLE2.LANG"
                Case Is = 861
                    GetColumn = "CIM_T_RELTABLE2.BESCHREIBUNG"
                Case Is = 862
                    GetColumn = "CIM_T_RELTABLE3.KURZ"
                Case Is = 863
                    GetColumn = "CIM_T_RELTABLE3.LANG"
                Case Is = 864
                    GetColumn = "CIM_T_RELTABLE3.BESCHREIBUNG"
                Case Is = 865
                    GetColumn = "CIM_T_RELTABLE4.KURZ"
                Case Is = 866
                    GetColumn = "CIM_T_RELTABLE4.LANG"
                Case Is = 867
                    GetColumn = "CIM_T_RELTABLE4.BESCHREIBUNG"
                Case Is = 868
                    GetColumn = "CIM_T_RELTABLE5.KURZ"
                Case Is = 869
                    GetColumn = "CIM_T_RELTABLE5.LANG"
                Case Is = 870
                    GetColumn = "CIM_T_RELTABLE5.BESCHREIBUNG"

                Case Is = 891
                    GetColumn = "CIM_T_BAHN_STATION.NUMMER"
                Case Is = 892
                    GetColumn = "CIM_T_BAHN_STATION.LANG"
                Case Is = 893
                    GetColumn = "FB_versandbhf_T_BAHN_NATIONEN.KURZ_NATIO"

                Case Is = 900
                    Exit Function
                ' 901 to 904 read FB_ aliases, and each alias named must be joined for its id to
                ' run.
                Case Is = 901
                    GetColumn = "FB_frachtbriefe.original_filename"
                Case Is = 902
                    GetColumn = "FB_empfangsbhf.bhfname"
                Case Is = 903
                    GetColumn = "FB_versandbhf.bhfname"
                Case Is = 904
                    GetColumn = "FB_versandbhf_T_BAHN_NATIONEN.KURZ_NATIO"
                Case Is = 905
                    GetColumn = "LIEFERSCHEIN.DATUM_FREIGABE"
                    pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                Case Is = 906
                    GetColumn = "USERS_FREIGABE.KURZ"
                ' bAllowAusgangRechdata was read at the top of this call, so each column is
                ' decided on its own call. A query built from several calls gets one consistent
                ' choice only if AllowAusgangRechData does not change between them. For 908, PREIS
                ' 900 over KUBATUR 12 gives 75.00, and KUBATUR 0 gives NULL.
                Case Is = 907
                    GetColumn = IIf(bAllowAusgangRechdata, "ERLOS_KURS.PREIS", "CASE WHEN 1=1 THEN NULL ELSE ERLOS_KURS.PREIS END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case Is = 908
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.KUBATUR,0) = 0 THEN NULL ELSE ERLOS_KURS.PREIS/HAB.KUBATUR END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS_KURS.PREIS/HAB.KUBATUR END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case Is = 909
                    GetColumn = IIf(bAllowAusgangRechdata, "ERLOS_KURS.PREIS_ABSCHLAG", "CASE WHEN 1=1 THEN NULL ELSE ERLOS_KURS.PREIS_ABSCHLAG END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case Is = 910
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.KUBATUR,0) = 0 THEN NULL ELSE ERLOS_KURS.PREIS_ABSCHLAG/HAB.KUBATUR END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS_KURS.PREIS_ABSCHLAG/HAB.KUBATUR END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                ' PREIS 500 over MENGE_ATTO 4 gives 125.00. SUM adds the per-row ratios, not a
                ' ratio of sums: rows of 100/2 and 100/4 total 50 + 25 = 75, while 200 over a
                ' total quantity of 6 would be 33.33.
                Case Is = 911
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.MENGE_ATTO,0) = 0 THEN NULL ELSE ERLOS.PREIS/HAB.MENGE_ATTO END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS/HAB.MENGE_ATTO END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case Is = 912
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.MENGE_LUTRO,0) = 0 THEN NULL ELSE ERLOS.PREIS/HAB.MENGE_LUTRO END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS/HAB.MENGE_LUTRO END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case Is = 913
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.MENGE_RM,0) = 0 THEN NULL ELSE ERLOS.PREIS/HAB.MENGE_RM END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS/HAB.MENGE_RM END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case Is = 914
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.MENGE_SRM,0) = 0 THEN NULL ELSE ERLOS.PREIS/HAB.MENGE_SRM END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS/HAB.MENGE_SRM END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case Is = 915
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.MENGE_MWH,0) = 0 THEN NULL ELSE ERLOS.PREIS/HAB.MENGE_MWH END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS/HAB.MENGE_MWH END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case Is = 916
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.MENGE_TRANSP,0) = 0 THEN NULL ELSE ERLOS.PREIS/HAB.MENGE_TRANSP END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS/HAB.MENGE_TRANSP END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case Is = 917
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.MENGE_ATTO,0) = 0 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.MENGE_ATTO END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.MENGE_ATTO END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case Is = 918
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.MENGE_LUTRO,0) = 0 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.MENGE_LUTRO END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.MENGE_LUTRO END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case Is = 919
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.MENGE_RM,0) = 0 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.MENGE_RM END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.MENGE_RM END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case Is = 920
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.MENGE_SRM,0) = 0 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.MENGE_SRM END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.MENGE_SRM END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case Is = 921
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.MENGE_MWH,0) = 0 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.MENGE_MWH END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.MENGE_MWH END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"
                Case Is = 922
                    GetColumn = IIf(bAllowAusgangRechdata, "CASE WHEN ISNULL(HAB.MENGE_TRANSP,0) = 0 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.MENGE_TRANSP END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.MENGE_TRANSP END")
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.00"

                ' T_RELTABLE10_POL does not sit at 470 + 3·10 = 500, where the rule of 473 to 499
                ' would put it. Its triple is at 923 to 925, so any id derived from that rule has
                ' to treat table 10 separately.
                Case Is = 923
                    GetColumn = "T_RELTABLE10_POL.KURZ"
                Case Is = 924
                    GetColumn = "T_RELTABLE10_POL.LANG"
                Case Is = 925
                    GetColumn = "T_RELTABLE10_POL.BESCHREIBUNG"
                Case Is = 926
                    GetColumn = "POLTER_FREE.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 927
                    GetColumn = "POLTER_FREE.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case Is = 928
                    GetColumn = "POLTER_FREE.FREITEXT4"
                Case Is = 929
                    GetColumn = "POLTER_FREE.FREITEXT5"
                Case Is = 930
                    GetColumn = "POLTER_FREE.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case Is = 931
                    GetColumn = "POLTER_FREE.FREINUM5"
                    pstrFormatByRef = "0.00"
                Case Is = 932
                    GetColumn = "POLTER_FREE.FREICHECK4"
                Case Is = 933
                    GetColumn = "POLTER_FREE.FREICHECK5"
                ' 934 to 942 read T_GEMEINDE and the aliases T_GEMEINDE_LANDKREIS,
                ' T_GEMEINDE_BUNDESLAND and T_GEMEINDE_NATIONEN. The nation short form comes from
                ' KURZ_INTER, not from the KURZ_NATIO used at 893 and 904.
                Case Is = 934
                    GetColumn = "T_GEMEINDE.NUMMER"
                Case Is = 935
                    GetColumn = "T_GEMEINDE.LANG"
                Case Is = 936
                    GetColumn = "T_GEMEINDE_LANDKREIS.NUMMER"
                Case Is = 937
                    GetColumn = "T_GEMEINDE_LANDKREIS.LANG"
                Case Is = 938
                    GetColumn = "T_GEMEINDE_BUNDESLAND.KURZ"
                Case Is = 939
                    GetColumn = "T_GEMEINDE_BUNDESLAND.LANG"
                Case Is = 940
                    GetColumn = "T_GEMEINDE_NATIONEN.KURZ_INTER"
                Case Is = 941
                    GetColumn = "T_GEMEINDE_NATIONEN.LANG"
                Case Is = 942
                    GetColumn = "T_GEMEINDE.KURZ"
                ' 943 is the highest fixed id. Any larger id reaches Case Else and is matched only
                ' if it is at or above one of the bases there.
                Case Is = 943
                    GetColumn = "ADR_ANSPP_WB.KURZBEZEICHNUNG"

                Case Else
                    ' Ids beyond the fixed table are looked up in lists of user-defined columns.
                    ' The ElseIf chain sends an id to the first branch whose base it reaches. Each
                    ' range is therefore reachable only while the bases are tested from highest to
                    ' lowest, and a new range must be slotted in at its base's place in the chain.
                    ' Ids below every base fall through with all three results empty.
                    If pId >= alHabVertrag_ColumnID Then
                        ' The list is loaded only while it is empty. A list that is still empty
                        ' after loading is loaded again on every lookup of an id in this range.
                        If AlHabVertrag.Count = 0 Then LoadAlHab_VermVertrag()
                        ' Count - 1 is evaluated once when the loop starts. For an empty list it
                        ' is -1, so the body never runs and the id returns no expression.
                        For iDefId As Integer = 0 To AlHabVertrag.Count - 1
                            ' The loop never leaves early, so when two entries share a ColId the
                            ' last one wins. Each match overwrites the expression, the aggregate
                            ' and the format together. Without a match the values cleared at the
                            ' start stay as they are.
                            If AlHabVertrag(iDefId).ColId = pId Then
                                ' ColAgregateTyp and ColFormat are copied as the entry holds them.
                                ' An entry whose ColField is empty therefore still replaces the
                                ' format and aggregate, while returning an empty expression.
                                GetColumn = AlHabVertrag(iDefId).ColField
                                pstrAgregateByRef = AlHabVertrag(iDefId).ColAgregateTyp
                                pstrFormatByRef = AlHabVertrag(iDefId).ColFormat
                            End If
                        Next
                    ElseIf pId >= alRech_ColumnID Then
                        ' Loaded only while AlRech is empty, the same as the other lists except
                        ' AlAuftrag.
                        If AlRech.Count = 0 Then LoadalRech(True, "")
                        ' LoadalRech is given True and an empty string rather than pTyp, so what
                        ' it loads does not depend on the caller's type, unlike LoadAlAuftrag
                        ' below.
                        For iDefId As Integer = 0 To AlRech.Count - 1
                            If AlRech(iDefId).ColId = pId Then
                                GetColumn = AlRech(iDefId).ColField
                                pstrAgregateByRef = AlRech(iDefId).ColAgregateTyp
                                pstrFormatByRef = AlRech(iDefId).ColFormat
                            End If
                        Next

                    ElseIf pId >= alAuftrag_ColumnID Then
                        ' Unlike the other lists, this one is loaded on every lookup in its range
                        ' and is given pTyp. So the expression found here can differ with pTyp.
                        LoadAlAuftrag(pTyp)
                        ' If LoadAlAuftrag leaves AlAuftrag empty, the loop body never runs and
                        ' the id returns no expression.
                        For iDefId As Integer = 0 To AlAuftrag.Count - 1
                            If AlAuftrag(iDefId).ColId = pId Then
                                GetColumn = AlAuftrag(iDefId).ColField
                                pstrAgregateByRef = AlAuftrag(iDefId).ColAgregateTyp
                                pstrFormatByRef = AlAuftrag(iDefId).ColFormat
                            End If
                        Next
                    ElseIf pId >= alHAB_ColumnID Then
                        ' Each branch covers a half-open range. With base B for AlHAB and the next
                        ' higher base N, ids with B <= pId < N land here, because any pId >= N was
                        ' taken by an earlier branch. This holds only while the bases keep that
                        ' order.
                        If AlHAB.Count = 0 Then LoadAlHab()
                        For iDefId As Integer = 0 To AlHAB.Count - 1
                            If AlHAB(iDefId).ColId = pId Then
                                GetColumn = AlHAB(iDefId).ColField
                                pstrAgregateByRef = AlHAB(iDefId).ColAgregateTyp
                                pstrFormatByRef = AlHAB(iDefId).ColFormat
                            End If
                        Next
                    ElseIf pId >= alHABART_ColumnID Then
                        ' AlHABART and AlHabZert are reached only below alHAB_ColumnID, so they
                        ' cover the two lowest ranges of the chain. An id below alHabZert_ColumnID
                        ' matches no branch at all.
                        If AlHABART.Count = 0 Then LoadAlHabart()
                        For iDefId As Integer = 0 To AlHABART.Count - 1
                            If AlHABART(iDefId).ColId = pId Then
                                GetColumn = AlHABART(iDefId).ColField
                                pstrAgregateByRef = AlHABART(iDefId).ColAgregateTyp
                                pstrFormatByRef = AlHABART(iDefId).ColFormat
                            End If
                        Next
                    ElseIf pId >= alHabZert_ColumnID Then
                        ' This Shared function uses the lists, bases and Load methods without an
                        ' instance, so the loaded entries stay between calls and every caller sees
                        ' them. Once a list has entries, this code does not refresh it.
                        If AlHabZert.Count = 0 Then LoadAlHabZert()
                        For iDefId As Integer = 0 To AlHabZert.Count - 1
                            If AlHabZert(iDefId).ColId = pId Then
                                GetColumn = AlHabZert(iDefId).ColField
                                pstrAgregateByRef = AlHabZert(iDefId).ColAgregateTyp
                                pstrFormatByRef = AlHabZert(iDefId).ColFormat
                            End If
                        Next
                    End If
            End Select
        End Function

    End Class
End Namespace
