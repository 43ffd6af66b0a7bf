' Keeps one quantity record for each of six units of measure (ATTO, MWH, TRANSP, LUTRO, RM, SRM),
' whose database IDs are loaded once in the constructor. SetValue stores what was entered for one
' unit and fills the other units by getting a conversion factor per unit and dividing the volume
' by it. Recalculate_Kubatur_LutroAttro then ties the ATTO and LUTRO quantities together through
' the dryness percentage. Factors come from the timber calculator and are cached in alMem for the
' object's lifetime. SetNull(True) turns on import mode, in which the entered unit is recomputed
' too and its manual flag is derived by comparison.
Option Explicit On
Imports CalbeTra.c_format
Imports DorlaVex
Public Class c_HAB_UFakt

    Property ATTO As C_ME
    Property MWH As C_ME
    Property TRANSP As C_ME
    Property LUTRO As C_ME
    Property RM As C_ME
    Property SRM As C_ME

    ''' <summary>
    ''' Values are kept as strings, and the _decimal properties convert them with to_decimal for
    ''' arithmetic.
    ''' </summary>
    Public Class C_ME

        Property ID As Integer = 0
        Private _Menge As String = ""
        Property Menge As String
            Get
                ' Fill divides by the factor, so a factor of 0 stores positive infinity as text.
                ' The getter reports that as empty; for example, volume 10 over factor 0 reads
                ' back as "".
                If Double.PositiveInfinity.ToString = _Menge Then
                    Return ""
                Else
                    Return _Menge
                End If
            End Get
            Set(ByVal value As String)
                _Menge = value
            End Set
        End Property
        ReadOnly Property Menge_decimal As Decimal
            Get
                ' Reads through the Menge getter, so an infinite quantity is converted as the
                ' empty string.
                Return to_decimal(Menge)
            End Get
        End Property

        Private _Kubatur As String = ""
        Property Kubatur As String
            Get
                Return _Kubatur
            End Get
            Set(ByVal value As String)
                _Kubatur = value
            End Set
        End Property
        ReadOnly Property Kubatur_decimal As Decimal
            Get
                ' Unlike Menge_decimal, this reads the field directly, with no infinity check.
                Return to_decimal(_Kubatur)
            End Get
        End Property
        Property Ufakt As String
            Get
                Return _UFakt
            End Get
            Set(ByVal value As String)
                _UFakt = value
            End Set
        End Property
        ReadOnly Property Ufakt_decimal As Decimal
            Get
                Return to_decimal(_UFakt)
            End Get
        End Property

        Private _UFakt As String = ""

        ''' <summary>
        ''' When True, Fill leaves this unit's Ufakt and Menge untouched.
        ''' </summary>
        Property Manual As Boolean = False
        ''' <summary>
        ''' Number of decimal places used when Fill rounds Menge; every unit is created with 3.
        ''' </summary>
        Property DecPlace As Integer = 3
    End Class

    ''' <summary>
    ''' Cache of factor lookups. Each entry is a string array with the factor at index 0 and the key
    ''' at 1 to 7: unit, Holzart, Holzsorte, Gkl, Rindenkennz, Laenge and Trocken.
    ''' </summary>
    Private ReadOnly alMem As System.Collections.ArrayList
    Sub New()
        ' The SELECT has no FROM, so it returns exactly one row. Each column is the ID of the T_ME
        ' row flagged for that unit, or NULL if no row is flagged.
        Dim R As DataRow = C_DATA.Table("SELECT " &
                    "(SELECT ID FROM T_ME WHERE ATTO = 1) AS ATTO," &
                    "(SELECT ID FROM T_ME WHERE MWH = 1) AS MWH," &
                    "(SELECT ID FROM T_ME WHERE TRANSP = 1) AS TRANSP," &
                    "(SELECT ID FROM T_ME WHERE LUTRO = 1) AS LUTRO," &
                    "(SELECT ID FROM T_ME WHERE RM = 1) AS RM," &
                    "(SELECT ID FROM T_ME WHERE SRM = 1) AS SRM").Rows(0)

        ' Prefixing "0" turns a NULL (empty text) into ID 0 and leaves a real ID unchanged; for
        ' example, "12" becomes "012" and then 12.
        ATTO = New C_ME With {.ID = CInt("0" & R("ATTO").ToString), .DecPlace = 3}
        MWH = New C_ME With {.ID = CInt("0" & R("MWH").ToString), .DecPlace = 3}
        TRANSP = New C_ME With {.ID = CInt("0" & R("TRANSP").ToString), .DecPlace = 3}
        LUTRO = New C_ME With {.ID = CInt("0" & R("LUTRO").ToString), .DecPlace = 3}
        RM = New C_ME With {.ID = CInt("0" & R("RM").ToString), .DecPlace = 3}
        SRM = New C_ME With {.ID = CInt("0" & R("SRM").ToString), .DecPlace = 3}
        alMem = New Collections.ArrayList
    End Sub

    ''' <summary>
    ''' Import mode, set only by SetNull. In SetValue it sends the entered unit through Fill as
    ''' well, then derives its manual flag by comparing factors.
    ''' </summary>
    Private _Import As Boolean

#Disable Warning CA1822 ' Member als statisch markieren
    Sub SetValue(ByVal pIdME As String,
                 pMenge As String,
                 pKubatur As String,
                 pUfakt As String,
                 ByRef pIsManual As Boolean,
                 pIdHolzart As String,
                 pIdHolzsorte As String,
                 ByVal pIdGkl As String,
                 pIdRindenkennz As String,
                 pLaenge As String,
                 pTrocken As String)
#Enable Warning CA1822 ' Member als statisch markieren
        ' Stores the entered values on the unit whose ID matches. If two units share an ID, such
        ' as 0 for units missing in T_ME, only the first matching Case applies; an unknown ID
        ' matches none.
        Select Case pIdME
            Case ATTO.ID.ToString
                ATTO.Manual = pIsManual
                ATTO.Ufakt = pUfakt
                ATTO.Menge = pMenge
                ATTO.Kubatur = pKubatur
            Case MWH.ID.ToString
                MWH.Manual = pIsManual
                MWH.Ufakt = pUfakt
                MWH.Menge = pMenge
                MWH.Kubatur = pKubatur
            Case TRANSP.ID.ToString
                TRANSP.Manual = pIsManual
                TRANSP.Ufakt = pUfakt
                TRANSP.Menge = pMenge
                TRANSP.Kubatur = pKubatur
            Case LUTRO.ID.ToString
                LUTRO.Manual = pIsManual
                LUTRO.Ufakt = pUfakt
                LUTRO.Menge = pMenge
                LUTRO.Kubatur = pKubatur
            Case RM.ID.ToString
                RM.Manual = pIsManual
                RM.Ufakt = pUfakt
                RM.Menge = pMenge
                RM.Kubatur = pKubatur
            Case SRM.ID.ToString
                SRM.Manual = pIsManual
                SRM.Ufakt = pUfakt
                SRM.Menge = pMenge
                SRM.Kubatur = pKubatur
        End Select
        ' Outside import mode, the entered unit is skipped so its values stay as typed. ATTO is
        ' filled first, and its Menge is then passed to every later call as the ATTO quantity, so
        ' moving this block later would hand on its previous value.
        If pIdME <> ATTO.ID.ToString Or _Import Then
            Fill(ATTO, pKubatur, pIdHolzart, pIdHolzsorte, pIdGkl, pIdRindenkennz, pLaenge, pTrocken, ATTO.Menge, pMenge)
        End If
        If pIdME <> MWH.ID.ToString Or _Import Then
            Fill(MWH, pKubatur, pIdHolzart, pIdHolzsorte, pIdGkl, pIdRindenkennz, pLaenge, pTrocken, ATTO.Menge, pMenge)
        End If
        If pIdME <> TRANSP.ID.ToString Or _Import Then
            Fill(TRANSP, pKubatur, pIdHolzart, pIdHolzsorte, pIdGkl, pIdRindenkennz, pLaenge, pTrocken, ATTO.Menge, pMenge)
        End If
        If pIdME <> LUTRO.ID.ToString Or _Import Then
            Fill(LUTRO, pKubatur, pIdHolzart, pIdHolzsorte, pIdGkl, pIdRindenkennz, pLaenge, pTrocken, ATTO.Menge, pMenge)
        End If
        If pIdME <> RM.ID.ToString Or _Import Then
            Fill(RM, pKubatur, pIdHolzart, pIdHolzsorte, pIdGkl, pIdRindenkennz, pLaenge, pTrocken, ATTO.Menge, pMenge)
        End If
        If pIdME <> SRM.ID.ToString Or _Import Then
            Fill(SRM, pKubatur, pIdHolzart, pIdHolzsorte, pIdGkl, pIdRindenkennz, pLaenge, pTrocken, ATTO.Menge, pMenge)
        End If

        ' Runs after the Fill calls, so its ATTO and LUTRO results replace what Fill computed for
        ' those units.
        Recalculate_Kubatur_LutroAttro(pIdME, pMenge, pTrocken)

        ' The entered unit's Ufakt now holds the factor from Fill and
        ' Recalculate_Kubatur_LutroAttro, and comparing it with the supplied pUfakt (empty counts
        ' as 0) sets Manual. For example, computed 0.65 against supplied 0.7 gives True, while
        ' both empty gives False. The supplied values are then written back and the flag is
        ' returned through pIsManual.
        If _Import Then

            Select Case pIdME
                Case ATTO.ID.ToString
                    ATTO.Manual = Not (CDbl(IIf(ATTO.Ufakt = "", 0, ATTO.Ufakt)) = CDbl(IIf(pUfakt = "", 0, pUfakt)))
                    ATTO.Ufakt = pUfakt
                    ATTO.Menge = pMenge
                    ATTO.Kubatur = pKubatur
                    pIsManual = ATTO.Manual
                Case MWH.ID.ToString
                    MWH.Manual = Not (CDbl(IIf(MWH.Ufakt = "", 0, MWH.Ufakt)) = CDbl(IIf(pUfakt = "", 0, pUfakt)))
                    MWH.Ufakt = pUfakt
                    MWH.Menge = pMenge
                    MWH.Kubatur = pKubatur
                    pIsManual = MWH.Manual
                Case TRANSP.ID.ToString
                    TRANSP.Manual = Not (CDbl(IIf(TRANSP.Ufakt = "", 0, TRANSP.Ufakt)) = CDbl(IIf(pUfakt = "", 0, pUfakt)))
                    TRANSP.Ufakt = pUfakt
                    TRANSP.Menge = pMenge
                    TRANSP.Kubatur = pKubatur
                    pIsManual = TRANSP.Manual
                Case LUTRO.ID.ToString
                    LUTRO.Manual = Not (CDbl(IIf(LUTRO.Ufakt = "", 0, LUTRO.Ufakt)) = CDbl(IIf(pUfakt = "", 0, pUfakt)))
                    LUTRO.Ufakt = pUfakt
                    LUTRO.Menge = pMenge
                    LUTRO.Kubatur = pKubatur
                    pIsManual = LUTRO.Manual
                Case RM.ID.ToString
                    RM.Manual = Not (CDbl(IIf(RM.Ufakt = "", 0, RM.Ufakt)) = CDbl(IIf(pUfakt = "", 0, pUfakt)))
                    RM.Ufakt = pUfakt
                    RM.Menge = pMenge
                    RM.Kubatur = pKubatur
                    pIsManual = RM.Manual
                Case SRM.ID.ToString
                    SRM.Manual = Not (CDbl(IIf(SRM.Ufakt = "", 0, SRM.Ufakt)) = CDbl(IIf(pUfakt = "", 0, pUfakt)))
                    SRM.Ufakt = pUfakt
                    SRM.Menge = pMenge
                    SRM.Kubatur = pKubatur
                    pIsManual = SRM.Manual
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Works like Fill but with the factor fixed at 1, so Menge becomes the volume rounded to
    ''' DecPlace; for example, Kubatur "12.34567" gives 12.346. A manual unit is left unchanged.
    ''' </summary>
    Private Shared Sub FillFM(ByRef clsME As C_ME, Kubatur As String)

        If Not clsME.Manual Then clsME.Ufakt = 1
        If Not clsME.Manual AndAlso Kubatur <> "" AndAlso clsME.Ufakt <> "" Then
            clsME.Menge = Math.Round((CDbl(Kubatur) / CDbl(clsME.Ufakt)), clsME.DecPlace, MidpointRounding.AwayFromZero)
        End If

    End Sub
    ''' <summary>
    ''' Keeps ATTO and LUTRO consistent when one of them was entered, without rounding; pTrocken is
    ''' a percentage, so 80 becomes 0.8. Entering ATTO 10 with Trocken 80 and ATTO factor 2 gives
    ''' ATTO.Kubatur 20, LUTRO.Menge 12.5 and LUTRO factor 20/12.5 = 1.6. Entering LUTRO 12.5 with
    ''' the same values gives ATTO 10 and factor 1.6 back. Any other unit changes nothing here.
    ''' </summary>
    Private Sub Recalculate_Kubatur_LutroAttro(pME As String, pMenge As String, pTrocken As String)
        Dim decTrocken As Decimal = (decimal.Divide(to_decimal(pTrocken), 100))
        Dim decMenge As Decimal = to_decimal(pMenge)

        If pME = ATTO.ID.ToString Then
            If pTrocken <> "" Then
                ATTO.Kubatur = decimal.Multiply(decMenge, ATTO.Ufakt_decimal)
                ATTO.Menge = decMenge
                ' A Trocken of 0 would divide by zero, so the LUTRO quantity is cleared instead.
                If decTrocken <> 0 Then
                    LUTRO.Menge = decimal.Divide(decMenge, decTrocken)
                Else
                    LUTRO.Menge = ""
                End If
                If LUTRO.Menge_decimal > 0 Then
                    LUTRO.Ufakt = CDbl(ATTO.Kubatur) / CDbl(LUTRO.Menge_decimal)
                Else
                    LUTRO.Ufakt = ""
                End If
            Else
                ' Without a dryness value, LUTRO is derived through its own factor from Fill, for
                ' example 20 / 1.6 = 12.5; a factor of 0 or less clears it.
                ATTO.Kubatur = decimal.Multiply(decMenge, ATTO.Ufakt_decimal)
                ATTO.Menge = decMenge
                If LUTRO.Ufakt_decimal > 0 Then
                    LUTRO.Menge = decimal.Divide(ATTO.Kubatur_decimal, LUTRO.Ufakt_decimal)
                Else
                    LUTRO.Menge = ""
                End If
            End If
        ElseIf pME = LUTRO.ID.ToString Then
            LUTRO.Menge = decMenge

            If pTrocken <> "" Then
                ATTO.Menge = decimal.Multiply(decMenge, decTrocken)
                LUTRO.Kubatur = decimal.Multiply(ATTO.Menge_decimal, ATTO.Ufakt_decimal)
                ' Guards the factor division: a LUTRO quantity of 0 leaves the factor empty.
                If decMenge = 0 Then
                    LUTRO.Ufakt = ""
                Else
                    LUTRO.Ufakt = CDbl(LUTRO.Kubatur) / CDbl(decMenge)
                End If
            Else
                ' Without dryness, the path runs through volumes. LUTRO volume is the quantity
                ' times the LUTRO factor, and ATTO quantity is that volume divided by the ATTO
                ' factor; for example, 12.5 × 1.6 = 20, then 20 / 2 = 10.
                LUTRO.Kubatur = decimal.Multiply(decMenge, LUTRO.Ufakt_decimal)
                If ATTO.Ufakt_decimal > 0 Then
                    ATTO.Menge = decimal.Divide(LUTRO.Kubatur_decimal, ATTO.Ufakt_decimal)
                Else
                    ATTO.Menge = ""
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Gets the factor for a non-manual unit and sets Menge to volume / factor, rounded to DecPlace
    ''' with midpoints away from zero. For example, volume 10 and factor 0.75 give 13.333, and
    ''' 2.0005 rounds to 2.001. If the volume or factor is empty, Menge keeps its previous value.
    ''' </summary>
    Private Sub Fill(ByRef pclsME As C_ME, pKubatur As String, pID_Holzart As String, pID_Holzsorte As String, pID_Gkl As String, pID_Rindenkennz As String, pLaenge As String, pTrocken As String, pMenge_Atto As String, pMenge As String)

        If Not pclsME.Manual Then pclsME.Ufakt = GetUFakt(pclsME.ID, pID_Holzart, pID_Holzsorte, pID_Gkl, pID_Rindenkennz, pLaenge, pTrocken, pMenge_Atto, pKubatur, pMenge)

        If Not pclsME.Manual AndAlso pKubatur <> "" AndAlso pclsME.Ufakt <> "" Then
            pclsME.Menge = Math.Round((CDbl(pKubatur) / CDbl(pclsME.Ufakt)), pclsME.DecPlace, MidpointRounding.AwayFromZero)
        End If

    End Sub

    Sub SetNull()
        SetNull(False)
    End Sub

    ''' <summary>
    ''' Resets Menge, Ufakt and Manual of all six units and sets import mode for the following
    ''' SetValue calls; Kubatur and the alMem cache are kept.
    ''' </summary>
    Sub SetNull(bolImport As Boolean)
        _Import = bolImport
        ATTO.Menge = ""
        ATTO.Ufakt = ""
        ATTO.Manual = False

        MWH.Menge = ""
        MWH.Ufakt = ""
        MWH.Manual = False

        TRANSP.Menge = ""
        TRANSP.Ufakt = ""
        TRANSP.Manual = False

        LUTRO.Menge = ""
        LUTRO.Ufakt = ""
        LUTRO.Manual = False

        RM.Menge = ""
        RM.Ufakt = ""
        RM.Manual = False

        SRM.Menge = ""
        SRM.Ufakt = ""
        SRM.Manual = False


    End Sub

    ''' <summary>
    ''' Looks up the factor in alMem by unit, Holzart, Holzsorte, Gkl, Rindenkennz, Laenge and
    ''' Trocken. On a hit the calculator is not called, so the ATTO quantity, volume and quantity
    ''' passed in do not change a cached result.
    ''' </summary>
    Private Function GetUFakt(pID_ME As String, pID_Holzart As String, pID_Holzsorte As String,
                               pID_Gkl As String, pID_Rindenkennz As String, pLaenge As String, pTrocken As String, pMenge_Atto As String, pKubatur As String, pMenge As String) As String

        Dim retval As String
        Dim clsBl As New WfpTimber.TimberCalculator

        For i = 0 To alMem.Count - 1
            If alMem(i)(1) = pID_ME AndAlso
                alMem(i)(2) = pID_Holzart AndAlso
                alMem(i)(3) = pID_Holzsorte AndAlso
                alMem(i)(4) = pID_Gkl AndAlso
                alMem(i)(5) = pID_Rindenkennz AndAlso
                alMem(i)(6) = pLaenge AndAlso
                alMem(i)(7) = pTrocken Then
                Return alMem(i)(0)
            End If
        Next


        Dim strFM_ME_ID As String = ""
        retval = clsBl.GetUfakt(pID_ME, pID_Holzart, pID_Holzsorte, pID_Gkl, pID_Rindenkennz, pLaenge, pTrocken, pMenge_Atto, pKubatur, pMenge, strFM_ME_ID)

        ' When strFM_ME_ID is MWH or TRANSP after the call, the result is not cached, so those
        ' lookups run the calculator every time.
        If strFM_ME_ID <> "MWH" And strFM_ME_ID <> "TRANSP" Then
            alMem.Add(New String() {retval, pID_ME, pID_Holzart, pID_Holzsorte, pID_Gkl, pID_Rindenkennz, pLaenge, pTrocken})
        End If
        Return retval

    End Function

End Class
