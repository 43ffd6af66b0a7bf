' Calculates timber quantities and lookup values: round-wood volume from piece count, diameter,
' length and a bark deduction; a bark deduction interpolated from TSP_RINDENABZUG thresholds; a
' T_STKL entry chosen by diameter range; and a UFAKT value chosen by unit of measure. The volume
' methods are pure arithmetic. The others build SQL text, run it through C_Data.Table and read row
' 0 of each result. CalculateRinde keeps a per-instance cache of calculating Rindenkennz IDs, and
' GetUfakt calls itself with the ATTO unit when the unit is LUTRO.
Imports CalbeTra
Imports DorlaVex

Public Class TimberCalculator
    ''' <summary>
    ''' Per-instance cache of T_RINDENKENNZ IDs with CALCULATION = 1, loaded on first use by
    ''' CalculateRinde. Index 0 holds the sentinel -1, so the list is not empty after loading even
    ''' when the query returns no rows, and the query is not repeated.
    ''' </summary>
    Private alT_RINDENKENNZ As ArrayList = New ArrayList()

    ''' <summary>
    ''' Screens a numeric string before it is spliced into SQL. Null or empty input comes back
    ''' unchanged. Text that parses as a float after commas become dots comes back as the original
    ''' text with its commas kept, so callers still replace them. Anything else becomes the literal
    ''' NULL. Example: "12,5" returns "12,5" and "abc" returns "NULL".
    ''' </summary>
    Private Shared Function SqlNumber(ByVal pValue As String) As String
        If String.IsNullOrEmpty(pValue) Then
            Return pValue
        End If
        Dim tmpValue As Double
        If Double.TryParse(pValue.Replace(",", "."), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, tmpValue) Then
            Return pValue
        End If
        Return "NULL"
    End Function

    ''' <summary>
    ''' One piece is d squared times 3.1416 times length divided by 40000, which is the circular
    ''' cross-section scaled by 1/10000 times length. That value is rounded away from zero to
    ''' pCountDecimal places and then multiplied by the piece count. Returns 0 when count, diameter
    ''' or length is empty; non-numeric text makes the CInt or CDbl conversions throw.
    ''' </summary>
    Public Shared Function CalculateRundKubatur(ByVal pStuck As String, ByVal pDM As String, ByVal pLaenge As String, ByVal pRindeWert As String, ByVal pboolRindeProzent As Boolean, ByVal pCountDecimal As Byte) As Double

        Dim retVal As Double = 0
        If pStuck <> "" And pDM <> "" And pLaenge <> "" Then
            Dim Rinde_Proz As Double                'Rindenabzug in Prozent oder cm
            Dim iStuck As Integer                   'Stückzahl
            Dim dDM As Double                       'Durchmesser
            Dim dLaenge As Double                   'Länge
            Dim Vorrat1Stk As Double                'Vorrat pro Stück

            ' An empty deduction means no bark is deducted in either mode.
            If pRindeWert = "" Then
                Rinde_Proz = 0
            Else
                Rinde_Proz = CDbl(pRindeWert)
            End If

            iStuck = CInt(pStuck)
            ' In percent mode the subtracted term equals the full volume times Rinde_Proz / 100,
            ' so the volume shrinks by that percentage. Example: DM 30, length 4, deduction 10
            ' gives 0.282744 − 0.0282744 = 0.2544696, rounded to 0.254.
            If pboolRindeProzent = True Then
                dDM = CDbl(pDM)
                dLaenge = CDbl(pLaenge)
                Vorrat1Stk = System.Math.Round(((dDM ^ 2 * 3.1416 * dLaenge) / 40000) - ((dDM ^ 2 * 3.1416 * dLaenge) / 4000000) * Rinde_Proz, pCountDecimal, MidpointRounding.AwayFromZero)
            Else
                ' In absolute mode the deduction comes off the diameter before squaring. Example:
                ' DM 30, deduction 2, length 4 gives 28² × 3.1416 × 4 / 40000 = 0.24630144,
                ' rounded to 0.246.
                dDM = CDbl(pDM) - Rinde_Proz    ' Durchmesser reduzieren
                dLaenge = CDbl(pLaenge)         'Original Länge
                Vorrat1Stk = System.Math.Round(((dDM ^ 2 * 3.1416 * dLaenge) / 40000), pCountDecimal, MidpointRounding.AwayFromZero)
            End If
            ' Rounding happens per piece before multiplying. Five pieces of 0.254 give 1.27,
            ' whereas rounding 5 × 0.2544696 would give 1.272.
            retVal = Vorrat1Stk * iStuck
        End If
        Return retVal

    End Function

    ''' <summary>
    ''' Same calculation with the per-piece volume rounded to three decimals.
    ''' </summary>
    Public Shared Function CalculateRundKubatur(ByVal pStuck As String, ByVal pDM As String, ByVal pLaenge As String, ByVal pRindeWert As String, ByVal pboolRindeProzent As Boolean) As Double
        Return CalculateRundKubatur(pStuck, pDM, pLaenge, pRindeWert, pboolRindeProzent, 3)
    End Function

    ''' <summary>
    ''' Derives the bark deduction for one diameter and writes it into pRindeByRef with the pattern
    ''' 0.00. The value is only written when pIdT_Rindenkennz is in the cached calculating list;
    ''' otherwise pRindeByRef keeps what the caller passed. pModusPerc selects a percentage or a
    ''' diameter reduction as the result. pHabDatum drops table rows whose GUELTIG_BIS lies before
    ''' that date.
    ''' </summary>
    Public Sub CalculateRinde(ByVal pIdT_Rindenkennz As String,
                              ByRef pRindeByRef As String,
                              ByVal pIdT_Holzart As String,
                              ByVal pModusPerc As Boolean,
                              ByVal pDM As String,
                              ByVal pHabDatum As String)
        Dim tmpIsCalculate As Boolean = False
        If pIdT_Rindenkennz <> "" Then
            ' The cache is loaded once per instance. The sentinel is added first, so a query with
            ' no rows still leaves Count at 1.
            If alT_RINDENKENNZ.Count = 0 Then
                alT_RINDENKENNZ = New ArrayList From {-1}
                Dim dt As DataTable = C_Data.Table("SELECT ID FROM T_RINDENKENNZ WHERE CALCULATION = 1")
                For i As Integer = 0 To dt.Rows.Count - 1
                    alT_RINDENKENNZ.Add(dt.Rows(i).Item(0))
                Next
                dt = Nothing
            End If

            ' The loop starts at 1 to skip the sentinel. IDs are compared as strings, so the
            ' caller's text must equal the database value's ToString form.
            For i As Integer = 1 To alT_RINDENKENNZ.Count - 1
                If alT_RINDENKENNZ.Item(i).ToString = pIdT_Rindenkennz Then
                    tmpIsCalculate = True
                End If
            Next
        End If

        If tmpIsCalculate = True Then
            ' A missing wood type, an empty diameter or a diameter of zero sets the output to 0
            ' instead of leaving it untouched.
            If pIdT_Holzart <> "" And IIf(pDM = "", 0, pDM) <> 0 And tmpIsCalculate = True Then
                Dim SQL As String
                Dim dt As DataTable

                ' The dot form feeds both the SQL literal and the invariant parse below.
                pDM = Replace(pDM, ",", ".")
                Dim sqlDM As String = SqlNumber(pDM)
                ' R1 and R2 are the lower and upper thresholds of the bracket chosen by KOD, and
                ' V1 and V2 are the RA values at those thresholds. KOD SW1 and SW2 both map to the
                ' first segment SW1..SW2; every later SWk maps to SW(k-1)..SWk. A KOD matching no
                ' WHEN yields NULL, which ISNULL turns into 0.
                SQL = "SELECT ISNULL((CASE A.KOD " +
                              "WHEN 'SW1'  THEN " + "SW1 " +
                              "WHEN 'SW2'  THEN " + "SW1 " +
                              "WHEN 'SW3'  THEN " + "SW2 " +
                              "WHEN 'SW4'  THEN " + "SW3 " +
                              "WHEN 'SW5'  THEN " + "SW4 " +
                              "WHEN 'SW6'  THEN " + "SW5 " +
                              "WHEN 'SW7'  THEN " + "SW6 " +
                              "WHEN 'SW8'  THEN " + "SW7 " +
                              "WHEN 'SW9'  THEN " + "SW8 " +
                              "WHEN 'SW10' THEN " + "SW9 " +
                              "WHEN 'SW11' THEN " + "SW10 " +
                              "WHEN 'SW12' THEN " + "SW11 " +
                              "WHEN 'SW13' THEN " + "SW12 " +
                              "WHEN 'SW14' THEN " + "SW13 " +
                              "WHEN 'SW15' THEN " + "SW14 " +
                              "WHEN 'SW16' THEN " + "SW15 " +
                              "WHEN 'SW17' THEN " + "SW16 " +
                              "WHEN 'SW18' THEN " + "SW17 " +
                              "WHEN 'SW19' THEN " + "SW18 " +
                              "WHEN 'SW20' THEN " + "SW19 " +
                          "END),0) AS R1,"
                SQL = SQL + " ISNULL((CASE A.KOD " +
                              "WHEN 'SW1'  THEN " + "SW2 " +
                              "WHEN 'SW2'  THEN " + "SW2 " +
                              "WHEN 'SW3'  THEN " + "SW3 " +
                              "WHEN 'SW4'  THEN " + "SW4 " +
                              "WHEN 'SW5'  THEN " + "SW5 " +
                              "WHEN 'SW6'  THEN " + "SW6 " +
                              "WHEN 'SW7'  THEN " + "SW7 " +
                              "WHEN 'SW8'  THEN " + "SW8 " +
                              "WHEN 'SW9'  THEN " + "SW9 " +
                              "WHEN 'SW10' THEN " + "SW10 " +
                              "WHEN 'SW11' THEN " + "SW11 " +
                              "WHEN 'SW12' THEN " + "SW12 " +
                              "WHEN 'SW13' THEN " + "SW13 " +
                              "WHEN 'SW14' THEN " + "SW14 " +
                              "WHEN 'SW15' THEN " + "SW15 " +
                              "WHEN 'SW16' THEN " + "SW16 " +
                              "WHEN 'SW17' THEN " + "SW17 " +
                              "WHEN 'SW18' THEN " + "SW18 " +
                              "WHEN 'SW19' THEN " + "SW19 " +
                              "WHEN 'SW20' THEN " + "SW20 " +
                          "END),0) AS R2,"
                SQL = SQL + " ISNULL((CASE A.KOD " +
                              "WHEN 'SW1'  THEN " + "RA1 " +
                              "WHEN 'SW2'  THEN " + "RA1 " +
                              "WHEN 'SW3'  THEN " + "RA2 " +
                              "WHEN 'SW4'  THEN " + "RA3 " +
                              "WHEN 'SW5'  THEN " + "RA4 " +
                              "WHEN 'SW6'  THEN " + "RA5 " +
                              "WHEN 'SW7'  THEN " + "RA6 " +
                              "WHEN 'SW8'  THEN " + "RA7 " +
                              "WHEN 'SW9'  THEN " + "RA8 " +
                              "WHEN 'SW10' THEN " + "RA9 " +
                              "WHEN 'SW11' THEN " + "RA10 " +
                              "WHEN 'SW12' THEN " + "RA11 " +
                              "WHEN 'SW13' THEN " + "RA12 " +
                              "WHEN 'SW14' THEN " + "RA13 " +
                              "WHEN 'SW15' THEN " + "RA14 " +
                              "WHEN 'SW16' THEN " + "RA15 " +
                              "WHEN 'SW17' THEN " + "RA16 " +
                              "WHEN 'SW18' THEN " + "RA17 " +
                              "WHEN 'SW19' THEN " + "RA18 " +
                              "WHEN 'SW20' THEN " + "RA19 " +
                          "END),0) AS V1,"
                SQL = SQL + " ISNULL((CASE A.KOD " +
                              "WHEN 'SW1'  THEN " + "RA2 " +
                              "WHEN 'SW2'  THEN " + "RA2 " +
                              "WHEN 'SW3'  THEN " + "RA3 " +
                              "WHEN 'SW4'  THEN " + "RA4 " +
                              "WHEN 'SW5'  THEN " + "RA5 " +
                              "WHEN 'SW6'  THEN " + "RA6 " +
                              "WHEN 'SW7'  THEN " + "RA7 " +
                              "WHEN 'SW8'  THEN " + "RA8 " +
                              "WHEN 'SW9'  THEN " + "RA9 " +
                              "WHEN 'SW10' THEN " + "RA10 " +
                              "WHEN 'SW11' THEN " + "RA11 " +
                              "WHEN 'SW12' THEN " + "RA12 " +
                              "WHEN 'SW13' THEN " + "RA13 " +
                              "WHEN 'SW14' THEN " + "RA14 " +
                              "WHEN 'SW15' THEN " + "RA15 " +
                              "WHEN 'SW16' THEN " + "RA16 " +
                              "WHEN 'SW17' THEN " + "RA17 " +
                              "WHEN 'SW18' THEN " + "RA18 " +
                              "WHEN 'SW19' THEN " + "RA19 " +
                              "WHEN 'SW20' THEN " + "RA20 " +
                          "END),0) AS V2,"
                ' BERECHNUNGSART decides below whether the interpolated value is converted. NULL
                ' becomes 0, and no conversion applies to 0 in either mode.
                SQL = SQL + "ISNULL(BERECHNUNGSART,0) AS BERECHNUNGSART"
                SQL = SQL + " FROM TSP_RINDENABZUG INNER JOIN "
                ' The derived table A labels each row with KOD, the first threshold column at or
                ' above the diameter. It is SW1 when SW1 >= DM, SWk when SW(k-1) < DM <= SWk, and
                ' SW20 when DM exceeds SW19. GUELTIG_BIS is read with date style 104 (dd.mm.yyyy).
                SQL = SQL + "(SELECT ID,(CASE WHEN                             SW1  >= " + sqlDM + " THEN 'SW1'  ELSE '' END)" +
                                       "+(CASE WHEN SW1  < " + sqlDM + " AND SW2  >= " + sqlDM + " THEN 'SW2'  ELSE '' END)" +
                                       "+(CASE WHEN SW2  < " + sqlDM + " AND SW3  >= " + sqlDM + " THEN 'SW3'  ELSE '' END)" +
                                       "+(CASE WHEN SW3  < " + sqlDM + " AND SW4  >= " + sqlDM + " THEN 'SW4'  ELSE '' END)" +
                                       "+(CASE WHEN SW4  < " + sqlDM + " AND SW5  >= " + sqlDM + " THEN 'SW5'  ELSE '' END)" +
                                       "+(CASE WHEN SW5  < " + sqlDM + " AND SW6  >= " + sqlDM + " THEN 'SW6'  ELSE '' END)" +
                                       "+(CASE WHEN SW6  < " + sqlDM + " AND SW7  >= " + sqlDM + " THEN 'SW7'  ELSE '' END)" +
                                       "+(CASE WHEN SW7  < " + sqlDM + " AND SW8  >= " + sqlDM + " THEN 'SW8'  ELSE '' END)" +
                                       "+(CASE WHEN SW8  < " + sqlDM + " AND SW9  >= " + sqlDM + " THEN 'SW9'  ELSE '' END)" +
                                       "+(CASE WHEN SW9  < " + sqlDM + " AND SW10 >= " + sqlDM + " THEN 'SW10' ELSE '' END)" +
                                       "+(CASE WHEN SW10 < " + sqlDM + " AND SW11 >= " + sqlDM + " THEN 'SW11' ELSE '' END)" +
                                       "+(CASE WHEN SW11 < " + sqlDM + " AND SW12 >= " + sqlDM + " THEN 'SW12' ELSE '' END)" +
                                       "+(CASE WHEN SW12 < " + sqlDM + " AND SW13 >= " + sqlDM + " THEN 'SW13' ELSE '' END)" +
                                       "+(CASE WHEN SW13 < " + sqlDM + " AND SW14 >= " + sqlDM + " THEN 'SW14' ELSE '' END)" +
                                       "+(CASE WHEN SW14 < " + sqlDM + " AND SW15 >= " + sqlDM + " THEN 'SW15' ELSE '' END)" +
                                       "+(CASE WHEN SW15 < " + sqlDM + " AND SW16 >= " + sqlDM + " THEN 'SW16' ELSE '' END)" +
                                       "+(CASE WHEN SW16 < " + sqlDM + " AND SW17 >= " + sqlDM + " THEN 'SW17' ELSE '' END)" +
                                       "+(CASE WHEN SW17 < " + sqlDM + " AND SW18 >= " + sqlDM + " THEN 'SW18' ELSE '' END)" +
                                       "+(CASE WHEN SW18 < " + sqlDM + " AND SW19 >= " + sqlDM + " THEN 'SW19' ELSE '' END)" +
                                       "+(CASE WHEN SW19 < " + sqlDM + "                              THEN 'SW20' ELSE '' END) AS KOD FROM TSP_RINDENABZUG) A ON A.ID = TSP_RINDENABZUG.ID " +
                                       "WHERE TSP_RINDENABZUG.ID_T_HOLZART = " + SqlNumber(pIdT_Holzart) + " AND " +
                                       "(TSP_RINDENABZUG.GUELTIG_BIS is null or convert(date,TSP_RINDENABZUG.GUELTIG_BIS,104) >= " + c_format.TransDate_toSQL(pHabDatum) + ")" +
                              " ORDER BY convert(date,ISNULL(TSP_RINDENABZUG.GUELTIG_BIS,convert(date,'01.01.2050',104)),104), " +
                                       "TSP_RINDENABZUG.ID "


                Dim tmpRindeProzent As Double = 0

                ' Only row 0 is read. Per the ORDER BY, that is the qualifying row whose
                ' GUELTIG_BIS ends soonest; undated rows sort as 01.01.2050, and ties are broken
                ' by ID.
                dt = C_Data.Table(SQL)
                If dt.Rows.Count > 0 Then
                    Dim DM As Double = Double.Parse(pDM, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture)

                    ' Interpolates linearly between (R1, V1) and (R2, V2). When the thresholds are
                    ' equal the division would be by zero, so V1 is used directly. Example: R1 20,
                    ' R2 30, V1 2, V2 4 and DM 25 give 2 + 2 × 5 / 10 = 3.
                    If dt.Rows(0).Item("R2") - dt.Rows(0).Item("R1") = 0 Then
                        tmpRindeProzent = dt.Rows(0).Item("V1")
                    Else
                        tmpRindeProzent = ((dt.Rows(0).Item("V2") - dt.Rows(0).Item("V1")) * (DM - dt.Rows(0).Item("R1"))) / (dt.Rows(0).Item("R2") - dt.Rows(0).Item("R1")) + dt.Rows(0).Item("V1")
                    End If

                    ' The condition reduces to Not (pModusPerc And BERECHNUNGSART = 1), because
                    ' the second operand can only be true when the first already is. So nothing is
                    ' converted when a percentage is wanted and BERECHNUNGSART is 1. Every other
                    ' case goes on to the two checks below, which leave the value as interpolated
                    ' when neither matches.
                    If (Not (pModusPerc And dt.Rows(0).Item("BERECHNUNGSART") = 1)) Or (Not pModusPerc And dt.Rows(0).Item("BERECHNUNGSART") = 2) Then
                        ' Treats the value as a diameter reduction and turns it into the
                        ' percentage of cross-section area removed; the 3.1416/4 factors cancel.
                        ' Example: DM 30 and a reduction of 2 give (900 − 784) / 900 × 100 =
                        ' 12.89.
                        If pModusPerc And (dt.Rows(0).Item("BERECHNUNGSART") = 2 Or dt.Rows(0).Item("BERECHNUNGSART") = 3) Then
                            Dim tmpQA As Double = DM * DM * 3.1416 / 4
                            DM = ((tmpQA - ((DM - tmpRindeProzent) * (DM - tmpRindeProzent) * 3.1416 / 4)) / tmpQA) * 100
                            tmpRindeProzent = DM
                        End If
                        ' Treats the value as a percentage of cross-section area and turns it into
                        ' a diameter reduction. It shrinks the area, recovers that area's diameter
                        ' and subtracts it from DM. Example: DM 30 and 10 give an area factor of
                        ' 0.9, a new diameter of √810 ≈ 28.46, and a reduction of ≈ 1.54.
                        If Not pModusPerc And dt.Rows(0).Item("BERECHNUNGSART") = 1 Then
                            Dim tmpQK As Double = DM * DM * 3.1416 / 4
                            tmpQK = tmpQK - (tmpQK / 100 * tmpRindeProzent)
                            DM = DM - System.Math.Sqrt((4 * tmpQK) / 3.1416)
                            tmpRindeProzent = DM
                        End If
                    End If

                End If
                dt = Nothing
                ' Without a matching table row the result stays 0 and is still written with the
                ' 0.00 pattern.
                pRindeByRef = c_format.to_string(tmpRindeProzent, "0.00")
            Else
                pRindeByRef = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Looks up a T_STKL entry for a diameter and writes its ID and KURZ into the two ByRef
    ''' strings. They are only overwritten when a row is found. Nothing happens when pIdT_Holzsorte
    ''' is empty, pM_DM is not numeric or is zero, or the Holzsorte's CALC_STKL flag is off.
    ''' </summary>
    Public Shared Sub CalculateStkl(ByRef pIdT_STKLByRef As String,
                                    ByRef pSTKLbyRef As String,
                                    ByVal pIdT_Holzsorte As String,
                                    ByVal pM_DM As String,
                                    ByVal pIstRindeProzent As Boolean,
                                    ByVal pRindeWert As String,
                                    ByVal pIdT_Rindenkennz As String)
        If pIdT_Holzsorte <> "" _
            AndAlso Not IIf(IsNumeric(pM_DM), pM_DM, 0) = 0 Then

            Dim SQL As String

            ' One query reads three values: CALC_STKL of the Holzsorte, whether the
            ' STKL_BERECHNUNG_RINDENABZUG option is set, and whether the Rindenkennz has
            ' CALCULATION = 1. The literal 0 is prefixed to the Rindenkennz ID, so an empty ID
            ' still forms the number 0, and 5 becomes 05.
            SQL = "SELECT " +
                     "(SELECT CALC_STKL FROM T_HOLZSORTE WHERE ID = " + SqlNumber(pIdT_Holzsorte) + ") AS CALC_STKL," +
                     "(SELECT COUNT(*) FROM OPTIONEN WHERE PROPERTY='STKL_BERECHNUNG_RINDENABZUG' AND NUMBER_VALUE=1) AS STKL_BERECHNUNG_RINDENABZUG," +
                     "(SELECT COUNT(ID) FROM T_RINDENKENNZ WHERE CALCULATION=1 AND ID = 0" + SqlNumber(pIdT_Rindenkennz) + ") AS CALCULATION"
            Dim dt As DataTable = C_Data.Table(SQL)

            Dim CalcSTKL As Boolean = dt.Rows(0).Item("CALC_STKL")                                                                                              'Flag: STKL berechnen
            Dim calcWithRinde As Boolean = dt.Rows(0).Item("STKL_BERECHNUNG_RINDENABZUG") = 1                                                                    'Flag: Manuell überschriebener STKL auf Basis Rinde berechnen
            Dim IsCalculation As Boolean = dt.Rows(0).Item("CALCULATION") = 1           'Flag: Rindenkennz bebgründet eine Berechnung(Eigenschaft steht in T_RINDENKENNZ)
            If CalcSTKL = True Then
                Dim tmpDM As Double = IIf(IsNumeric(pM_DM), pM_DM, 0)
                ' The diameter is reduced only when the option is off and the Rindenkennz
                ' calculates. A percentage is taken as cross-section area removed, so the diameter
                ' scales by the square root of the remaining share: DM 30 with 10 gives 30 × √0.9
                ' ≈ 28.46. An absolute value is subtracted directly.
                If calcWithRinde = False And IsCalculation = True Then
                    If pIstRindeProzent Then
                        tmpDM = tmpDM * System.Math.Sqrt(1 - CDbl(IIf(IsNumeric(pRindeWert), pRindeWert, 0)) / 100)
                    Else
                        tmpDM = tmpDM - CDbl(IIf(IsNumeric(pRindeWert), pRindeWert, 0))
                    End If
                End If
                ' Assigning the formatted string back to the Double rounds the diameter to two
                ' decimals. Replace below turns a decimal comma into a dot for SQL.
                tmpDM = c_format.to_string(tmpDM, "0.00")

                ' KOPF is a fallback: the highest ID among permitted entries linked to this
                ' Holzsorte whose DM_VON equals the largest DM_VON of all permitted entries. The
                ' LEFT JOIN adds permitted, linked entries whose range contains the diameter.
                ' ISNULL then returns the highest matching ID, or the KOPF ID when none matches.
                SQL = "SELECT ID,KURZ FROM T_STKL WHERE ID IN (SELECT ISNULL(MAX(T_STKL.ID),MAX(KOPF.ID)) AS ID_STKL FROM (" +
                                            "SELECT MAX(ID) AS ID FROM T_STKL WHERE ISNULL(UNZULASSIG,0)=0 AND DM_VON IN (SELECT MAX(DM_VON) FROM T_STKL WHERE ISNULL(UNZULASSIG,0)=0) AND ID IN " +
                                                    "(SELECT ID_T_STKL FROM TSP_HS_STKL WHERE ID_T_HOLZSORTE = " + SqlNumber(pIdT_Holzsorte) + "))" + " KOPF " +
                                            "LEFT JOIN T_STKL ON ISNULL(T_STKL.UNZULASSIG,0)=0 AND T_STKL.ID IN " +
                                                    "(SELECT ID_T_STKL FROM TSP_HS_STKL WHERE ID_T_HOLZSORTE=" + SqlNumber(pIdT_Holzsorte) + ")"
                ' With the option on and a non-calculating Rindenkennz, the unreduced diameter is
                ' matched against the DM_VON_OR and DM_BIS_OR ranges. Every other combination uses
                ' DM_VON and DM_BIS, with the diameter reduced only in the case handled above.
                ' Both bounds are inclusive.
                If calcWithRinde = True And IsCalculation = False Then
                    SQL = SQL +
                                        " AND T_STKL.DM_VON_OR <= " + Replace(tmpDM, ",", ".") +
                                        " AND T_STKL.DM_BIS_OR >= " + Replace(tmpDM, ",", ".")
                Else
                    SQL = SQL +
                                        " AND T_STKL.DM_VON <= " + Replace(tmpDM, ",", ".") +
                                        " AND T_STKL.DM_BIS >= " + Replace(tmpDM, ",", ".")

                End If
                SQL = SQL + ")"

                dt = C_Data.Table(SQL)

                If dt.Rows.Count > 0 Then
                    pIdT_STKLByRef = dt.Rows(0).Item("ID").ToString
                    pSTKLbyRef = dt.Rows(0).Item("KURZ").ToString
                End If
                dt = Nothing

            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns a UFAKT value as text for a unit of measure, chosen by that unit's T_ME flags. MWH
    ''' units call a database function and TRANSP units yield 1. All others look up TSP_UFAKT, and
    ''' LUTRO units are then recomputed from the ATTO unit's factor. pTypByRef becomes MWH or TRANSP
    ''' for those branches and stays empty otherwise; an empty or 0 unit ID returns an empty string.
    ''' </summary>
    Public Function GetUfakt(ByVal pIdT_ME As String, ByVal pIdT_HOLZART As String, ByVal pIdT_HOLZSORTE As String, ByVal pIdT_GKL As String, ByVal pIdT_RINDENKENNZ As String, ByVal pLaenge As String, ByVal pTrocken As String, ByVal pMenge_Atto As String, ByVal pKubatur As String, ByVal pMenge As String, Optional ByRef pTypByRef As String = "") As String
        pTypByRef = ""
        Dim ufaktRet As String = ""
        If Not (pIdT_ME = "" Or pIdT_ME = "0") Then
            ' An ID of 0 counts as unset. It is passed as NULL to the MWH function and adds no
            ' filter to the TSP_UFAKT lookup.
            If pIdT_HOLZART = "0" Then
                pIdT_HOLZART = ""
            End If
            If pIdT_HOLZSORTE = "0" Then
                pIdT_HOLZSORTE = ""
            End If
            If pIdT_GKL = "0" Then
                pIdT_GKL = ""
            End If
            If pIdT_RINDENKENNZ = "0" Then
                pIdT_RINDENKENNZ = ""
            End If

            ' Row 0 is read without a count check, so the unit must exist. MWH is tested before
            ' TRANSP, so a unit with both flags takes the MWH branch.
            Dim dtM As DataTable = C_Data.Table("SELECT MWH, ISNULL(LUTRO,0) LUTRO,TRANSP FROM T_ME WHERE ID = " + SqlNumber(pIdT_ME))
            If (dtM.Rows(0).Item("MWH") = True) Then                            'Massenware
                pTypByRef = "MWH"
                ' Without a dry value, an ATTO quantity and a volume, the MWH and TRANSP branches
                ' return an empty string while still reporting their type.
                If pTrocken <> "" And pMenge_Atto <> "" And pKubatur <> "" Then
                    Dim sqlStrMWH As String = "Select  dbo.cust_f_wfp_TSP_UFAKT_MWH_GET (" + (If(pIdT_HOLZART = "", "NULL", SqlNumber(pIdT_HOLZART))) +
                                                                                   "," + (If(pIdT_HOLZSORTE = "", "NULL", SqlNumber(pIdT_HOLZSORTE))) + "," +
                                                                                   (If(pIdT_GKL = "", "NULL", SqlNumber(pIdT_GKL))) + "," +
                                                                                   SqlNumber(pTrocken).Replace(",", ".") + "," +
                                                                                   (If(pIdT_ME = "", "NULL", SqlNumber(pIdT_ME))) + "," +
                                                                                   SqlNumber(pMenge_Atto).Replace(",", ".") + "," +
                                                                                  SqlNumber(pKubatur).Replace(",", ".") + ") As UFAKT_MWH"

                    Dim dtMWH As DataTable = C_Data.Table(sqlStrMWH)
                    If dtMWH.Rows.Count > 0 Then
                        ufaktRet = dtMWH.Rows(0).Item("UFAKT_MWH").ToString
                    End If
                    dtMWH = Nothing
                End If
            ElseIf (dtM.Rows(0).Item("TRANSP") = True) Then                            'Transportpauschale
                pTypByRef = "TRANSP"
                If pTrocken <> "" And pMenge_Atto <> "" And pKubatur <> "" Then
                    ufaktRet = "1"
                End If
            Else
                Dim sqlStr As String = "SELECT UFAKT FROM TSP_UFAKT "
                Dim sqlFilter As String = ""
                ' Each given attribute filter uses ISNULL(column, value) = value, so a row matches
                ' when its column equals the value or is NULL; NULL columns act as wildcards.
                ' Omitted attributes add no condition.
                sqlFilter = "ID_T_ME = " + SqlNumber(pIdT_ME)
                If pIdT_HOLZART <> "" Then sqlFilter = sqlFilter + (If(sqlFilter = "", "", " And ") + "ISNULL(ID_T_HOLZART," + SqlNumber(pIdT_HOLZART) + ") = " + SqlNumber(pIdT_HOLZART))
                If pIdT_HOLZSORTE <> "" Then sqlFilter = sqlFilter + (If(sqlFilter = "", "", " And ") + "ISNULL(ID_T_HOLZSORTE," + SqlNumber(pIdT_HOLZSORTE) + ") = " + SqlNumber(pIdT_HOLZSORTE))
                If pIdT_GKL <> "" Then sqlFilter = sqlFilter + (If(sqlFilter = "", "", " And ") + "ISNULL(ID_T_GKL," + SqlNumber(pIdT_GKL) + ") = " + SqlNumber(pIdT_GKL))
                If pIdT_RINDENKENNZ <> "" Then sqlFilter = sqlFilter + (If(sqlFilter = "", "", " And ") + "ISNULL(ID_T_RINDENKENNZ," + SqlNumber(pIdT_RINDENKENNZ) + ") = " + SqlNumber(pIdT_RINDENKENNZ))
                ' The length range is inclusive, and a NULL bound leaves that side open.
                If pLaenge <> "" Then sqlFilter = sqlFilter + (If(sqlFilter = "", "", " And ") + "(LAENGE_VON Is NULL Or LAENGE_VON <= " + SqlNumber(pLaenge).Replace(",", ".") + ")")
                If pLaenge <> "" Then sqlFilter = sqlFilter + (If(sqlFilter = "", "", " And ") + "(LAENGE_BIS Is NULL Or LAENGE_BIS >= " + SqlNumber(pLaenge).Replace(",", ".") + ")")

                ' Several rows can match; the row with the lowest ORDNUNG wins. No match gives an
                ' empty string.
                sqlStr = sqlStr + (If(sqlFilter = "", "", "WHERE " + sqlFilter)) + " ORDER BY ORDNUNG ASC"
                Dim dt As DataTable = C_Data.Table(sqlStr)
                ufaktRet = If(dt.Rows.Count = 0, "", dt.Rows(0).Item("UFAKT"))
                dt = Nothing

                If dtM.Rows(0).Item("LUTRO") = True Then  'Bei LUTRO Artikel Ufakt und Fraktion (pMenge) via Brennwert auf TS umrechnen (UFakt um Faktor Frakttion reduzieren)
                    ' Both values must be non-zero because pMenge is a divisor below.
                    If pTrocken <> "" AndAlso
                        pMenge <> "" AndAlso
                        CDec(pTrocken) <> 0 AndAlso
                        CDec(pMenge) <> 0 Then
                        ' The ATTO unit is the first T_ME row with ATTO = 1. The nested call
                        ' computes that unit's factor for the same attributes and quantities.
                        Dim strATTOID As String = C_Data.Table("SELECT T_ME.ID  FROM T_ME WHERE ISNULL(T_ME.ATTO,0)= 1 ").Rows(0).Item(0)
                        Dim strHAID As String = pIdT_HOLZART
                        Dim strHSID As String = pIdT_HOLZSORTE
                        Dim strGKLID As String = pIdT_GKL
                        Dim strRENKKZID As String = pIdT_RINDENKENNZ
                        Dim strLEN As String = pLaenge
                        Dim strtrocken As String = pTrocken
                        Dim strATTO As String = pMenge_Atto
                        Dim strKUB As String = pKubatur
                        Dim strMenge As String = pMenge
                        Dim pOUT As String = ""
                        Dim ufakt_att As String = GetUfakt(strATTOID, strHAID, strHSID, strGKLID, strRENKKZID, strLEN, strtrocken, strATTO, strKUB, strMenge, pOUT)
                        Dim ro_fhg As Decimal = c_format.to_decimal(pTrocken) / 100

                        ' pMenge appears in both numerator and denominator and cancels. The result
                        ' is pTrocken / 100 times the ATTO factor, and it replaces the TSP_UFAKT
                        ' value. Example: pTrocken 40 and an ATTO factor of 2.5 give 0.4 × 2.5 =
                        ' 1.
                        ufaktRet = (c_format.to_decimal(pMenge) * ro_fhg * c_format.to_decimal(ufakt_att)) / c_format.to_decimal(pMenge)
                    End If
                End If

            End If

            dtM = Nothing
        End If
        Return ufaktRet
    End Function


End Class
