' Fills a wood quantity form from a data row and keeps, for each unit switch, a conversion factor
' and a converted quantity tied to the volume in ucnKubatur by quantity = Kubatur / factor. With a
' switch off, its two fields are locked and the factor comes from cl_HabDll.GetUfakt, using the
' unit's T_ME ID and the wood attributes on the form. With it on, the user types quantity or
' factor and the ValueChanged handlers derive the other. RefreshErfassung must fill the form
' first, since every lookup and division reads those fields. The Atto factor also refreshes the
' MWH and Transp factors.
Imports DevExpress.XtraEditors
Imports JalviVia.C_Layout
Imports MidetorNGcHAB
Imports DevExpress.XtraBars
Imports LanviVo.C_Position
Imports DorlaVex.C_Data
Imports System.ComponentModel

Partial Public Class F_HAB_Mengen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Form Members"

    ''' <summary>
    ''' Copies the first row of dt into the form, so dt must hold at least one row. Each lookup
    ''' field gets its ID, short text and long text from the matching ID_, _KURZ and _LANG columns.
    ''' Every value is stored as a string, so a DBNull column becomes an empty field.
    ''' </summary>
    Private Sub RefreshErfassung(dt As DataTable)
        With dt.Rows(0)
            'Shape Main
            ucnStammNr.Value = .Item("NUMMER").ToString
            uchHolzart.ValueID = .Item("ID_T_HOLZART").ToString
            uchHolzart.Value = .Item("T_HOLZART_KURZ").ToString
            uchHolzart.ValueLong = .Item("T_HOLZART_LANG").ToString
            uchHolzsorte.ValueID = .Item("ID_T_HOLZSORTE").ToString
            uchHolzsorte.Value = .Item("T_HOLZSORTE_KURZ").ToString
            uchHolzsorte.ValueLong = .Item("T_HOLZSORTE_LANG").ToString
            uchGkl.ValueID = .Item("ID_T_GKL").ToString
            uchGkl.Value = .Item("T_GKL_KURZ").ToString
            uchGkl.ValueLong = .Item("T_GKL_LANG").ToString
            uchMe.ValueID = .Item("ID_T_ME").ToString
            uchMe.Value = .Item("T_ME_KURZ").ToString
            uchMe.ValueLong = .Item("T_ME_LANG").ToString
            uchRindenkennz.ValueID = .Item("ID_T_RINDENKENNZ").ToString
            uchRindenkennz.Value = .Item("T_RINDENKENNZ_KURZ").ToString
            uchRindenkennz.ValueLong = .Item("T_RINDENKENNZ_LANG").ToString
            ucnTrocken.Value = .Item("TROCKEN").ToString
            ' Water content is 100 minus TROCKEN: 85 gives 15, and 100 gives 0. Values above 100
            ' give 0 instead of a negative number. An empty TROCKEN leaves water content empty,
            ' and a non-numeric one makes CDbl throw.
            If ucnTrocken.Value = "" Then
                ucnWasserGehalt.Value = ""
            Else
                If CDbl(ucnTrocken.Value) > 100 Then
                    ucnWasserGehalt.Value = 0
                Else
                    ucnWasserGehalt.Value = 100 - CDbl(ucnTrocken.Value)
                End If
            End If

            ' Kubatur is the dividend of every conversion below, so no switch or factor handler
            ' can produce a quantity until it is filled here.
            ucnKubatur.Value = .Item("KUBATUR").ToString
            ucnMenge.Value = .Item("MENGE").ToString
            ucnLaenge.Value = .Item("LAENGE").ToString

        End With
    End Sub

    ''' <summary>
    ''' Applies bolReadOnly to gcMain and to the six unit switches. gcMain receives the inverted
    ''' flag, so read-only mode disables it. Read-only switches also lose TabStop, so they are
    ''' skipped when tabbing through the form.
    ''' </summary>
    Private Sub EnableButtons()

        EnabledGroupBoxDX(Not bolReadOnly, gcMain)
        tsRM.Properties.ReadOnly = bolReadOnly
        tsSRM.Properties.ReadOnly = bolReadOnly
        tsAtto.Properties.ReadOnly = bolReadOnly
        tsLutro.Properties.ReadOnly = bolReadOnly
        tsMWH.Properties.ReadOnly = bolReadOnly
        tsTransp.Properties.ReadOnly = bolReadOnly

        tsRM.TabStop = Not bolReadOnly
        tsSRM.TabStop = Not bolReadOnly
        tsAtto.TabStop = Not bolReadOnly
        tsLutro.TabStop = Not bolReadOnly
        tsMWH.TabStop = Not bolReadOnly
        tsTransp.TabStop = Not bolReadOnly
    End Sub

#End Region

#Region "Form Events"

#Region "File Menue"

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

#End Region

#Region "Form Leave"

    ''' <summary>
    ''' Saves the form through SaveFormDX only while bbiClose is enabled. While bbiClose is
    ''' disabled, every close attempt is cancelled, including the window's own close box, so the
    ''' form cannot be left.
    ''' </summary>
    Private Sub F_HAB_Mengen_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiClose.Enabled = True Then
            SaveFormDX(Me)
        Else
            e.Cancel = True
        End If
    End Sub

#End Region

#Region "Mengen Umrechnung"

    ''' <summary>
    ''' Switch off means the Atto values are calculated: quantity and factor are locked and a factor
    ''' is fetched. Switch on unlocks both for manual entry. strSQL then stays empty, so the rest of
    ''' the handler is skipped and the current values stay as they were.
    ''' </summary>
    Private Sub tsAtto_Toggled(sender As Object, e As EventArgs) Handles tsAtto.Toggled
        ucnMengeAtto.ValueLock = Not tsAtto.IsOn
        ucnUFaktAtto.ValueLock = Not tsAtto.IsOn

        Dim strSQL As String = ""

        'wenn Parameter = 1: mach nichts, sonst neuen Umrechnungsfaktor holen
        strSQL = strSQL & If(tsAtto.IsOn = False, If(strSQL <> "", ",", "") & "(SELECT ID FROM T_ME WHERE ATTO = 1) AS ATTO", "")

        If strSQL <> "" Then
            strSQL = $"SELECT {strSQL}"

            Dim dt As DataTable
            dt = Table(strSQL)

            If tsAtto.IsOn = False Then
                ' When no unit is flagged, the factor keeps its previous value and the quantity
                ' below is recomputed from it. GetUfakt receives the unit ID plus the wood
                ' attributes, length, dryness, Atto quantity, volume and amount shown on the form.
                If IsDBNull(dt.Rows(0).Item("ATTO")) = False Then
                    ucnUFaktAtto.Value = cl_HabDll.GetUfakt(dt.Rows(0).Item("ATTO").ToString,
                                                            uchHolzart.ValueID,
                                                            uchHolzsorte.ValueID, uchGkl.ValueID,
                                                            uchRindenkennz.ValueID, ucnLaenge.Value,
                                                            ucnTrocken.Value, ucnMengeAtto.Value,
                                                            ucnKubatur.Value, ucnMenge.Value, "")
                End If
            End If
            dt = Nothing

            If tsAtto.IsOn = False Then
                If ucnKubatur.Value <> "" AndAlso ucnUFaktAtto.Value <> "" Then
                    ' The quantity is rounded to 3 places, with halves rounded away from zero. For
                    ' example, Kubatur 10 and factor 3 give 3.333, and Kubatur 12.5 and factor 2.5
                    ' give 5. If assigning the factor above runs ucnUFaktAtto_ValueChanged, that
                    ' handler clears this quantity while the switch is off. Computing it here,
                    ' afterwards, is what leaves it filled.
                    ucnMengeAtto.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnUFaktAtto.Value), 3, MidpointRounding.AwayFromZero)
                Else
                    ucnMengeAtto.Value = ""
                End If
            Else
                ucnMengeAtto.Value = ""
            End If

            ' Focus reaches the factor field only on this calculated path.
            ucnUFaktAtto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as tsAtto_Toggled for MWH. The MWH factor also receives ucnMengeAtto.Value, so it
    ''' depends on the current Atto quantity.
    ''' </summary>
    Private Sub tsMWH_Toggled(sender As Object, e As EventArgs) Handles tsMWH.Toggled
        ucnMengeMWH.ValueLock = Not tsMWH.IsOn
        ucnUFaktMWH.ValueLock = Not tsMWH.IsOn

        Dim strSQL As String = ""

        'wenn Parameter = 1: mach nichts, sonst neuen Umrechnungsfaktor holen
        strSQL = strSQL & If(tsMWH.IsOn = False, If(strSQL <> "", ",", "") & "(SELECT ID FROM T_ME WHERE MWH = 1) AS MWH", "")

        If strSQL <> "" Then
            strSQL = $"SELECT {strSQL}"

            Dim dt As DataTable
            dt = Table(strSQL)

            If tsMWH.IsOn = False Then
                If IsDBNull(dt.Rows(0).Item("MWH")) = False Then
                    ucnUFaktMWH.Value = cl_HabDll.GetUfakt(dt.Rows(0).Item("MWH").ToString,
                                                           uchHolzart.ValueID,
                                                           uchHolzsorte.ValueID, uchGkl.ValueID,
                                                           uchRindenkennz.ValueID, ucnLaenge.Value,
                                                           ucnTrocken.Value, ucnMengeAtto.Value,
                                                           ucnKubatur.Value, ucnMenge.Value, "")
                End If
            End If
            dt = Nothing

            If tsMWH.IsOn = False Then
                If ucnKubatur.Value <> "" AndAlso ucnUFaktMWH.Value <> "" Then
                    ' Kubatur 7 and factor 2 give an MWH quantity of 3.5.
                    ucnMengeMWH.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnUFaktMWH.Value), 3, MidpointRounding.AwayFromZero)
                Else
                    ucnMengeMWH.Value = ""
                End If
            Else
                ucnMengeMWH.Value = ""
            End If

            ucnUFaktMWH.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as tsAtto_Toggled for Lutro, using the T_ME row flagged LUTRO = 1.
    ''' </summary>
    Private Sub tsLutro_Toggled(sender As Object, e As EventArgs) Handles tsLutro.Toggled
        ucnMengeLutro.ValueLock = Not tsLutro.IsOn
        ucnUFaktLutro.ValueLock = Not tsLutro.IsOn

        Dim strSQL As String = ""

        'wenn Parameter = 1: mach nichts, sonst neuen Umrechnungsfaktor holen
        strSQL = strSQL & If(tsLutro.IsOn = False, If(strSQL <> "", ",", "") & "(SELECT ID FROM T_ME WHERE LUTRO = 1) AS LUTRO", "")

        If strSQL <> "" Then
            strSQL = $"SELECT {strSQL}"

            Dim dt As DataTable
            dt = Table(strSQL)

            If tsLutro.IsOn = False Then
                If IsDBNull(dt.Rows(0).Item("LUTRO")) = False Then
                    ucnUFaktLutro.Value = cl_HabDll.GetUfakt(dt.Rows(0).Item("LUTRO").ToString,
                                                            uchHolzart.ValueID,
                                                            uchHolzsorte.ValueID, uchGkl.ValueID,
                                                            uchRindenkennz.ValueID, ucnLaenge.Value,
                                                            ucnTrocken.Value, ucnMengeAtto.Value,
                                                            ucnKubatur.Value, ucnMenge.Value, "")
                End If
            End If
            dt = Nothing

            If tsLutro.IsOn = False Then
                If ucnKubatur.Value <> "" AndAlso ucnUFaktLutro.Value <> "" Then
                    ucnMengeLutro.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnUFaktLutro.Value), 3, MidpointRounding.AwayFromZero)
                Else
                    ucnMengeLutro.Value = ""
                End If
            Else
                ucnMengeLutro.Value = ""
            End If

            ucnUFaktLutro.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as tsAtto_Toggled for RM, using the T_ME row flagged RM = 1.
    ''' </summary>
    Private Sub tsRM_Toggled(sender As Object, e As EventArgs) Handles tsRM.Toggled
        ucnMengeRM.ValueLock = Not tsRM.IsOn
        ucnUFaktRM.ValueLock = Not tsRM.IsOn

        Dim strSQL As String = ""

        'wenn Parameter = 1: mach nichts, sonst neuen Umrechnungsfaktor holen
        strSQL = strSQL & If(tsRM.IsOn = False, If(strSQL <> "", ",", "") & "(SELECT ID FROM T_ME WHERE RM = 1) AS RM", "")

        If strSQL <> "" Then
            strSQL = $"SELECT {strSQL}"

            Dim dt As DataTable
            dt = Table(strSQL)

            If tsRM.IsOn = False Then
                If IsDBNull(dt.Rows(0).Item("RM")) = False Then
                    ucnUFaktRM.Value = cl_HabDll.GetUfakt(dt.Rows(0).Item("RM").ToString,
                                                          uchHolzart.ValueID,
                                                          uchHolzsorte.ValueID, uchGkl.ValueID,
                                                          uchRindenkennz.ValueID, ucnLaenge.Value,
                                                          ucnTrocken.Value, ucnMengeAtto.Value,
                                                          ucnKubatur.Value, ucnMenge.Value, "")
                End If
            End If
            dt = Nothing

            If tsRM.IsOn = False Then
                If ucnKubatur.Value <> "" AndAlso ucnUFaktRM.Value <> "" Then
                    ucnMengeRM.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnUFaktRM.Value), 3, MidpointRounding.AwayFromZero)
                Else
                    ucnMengeRM.Value = ""
                End If
            Else
                ucnMengeRM.Value = ""
            End If

            ucnUFaktRM.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as tsAtto_Toggled for SRM, using the T_ME row flagged SRM = 1.
    ''' </summary>
    Private Sub tsSRM_Toggled(sender As Object, e As EventArgs) Handles tsSRM.Toggled
        ucnMengeSRM.ValueLock = Not tsSRM.IsOn
        ucnUFaktSRM.ValueLock = Not tsSRM.IsOn

        Dim strSQL As String = ""

        'wenn Parameter = 1: mach nichts, sonst neuen Umrechnungsfaktor holen
        strSQL = strSQL & If(tsSRM.IsOn = False, If(strSQL <> "", ",", "") & "(SELECT ID FROM T_ME WHERE SRM = 1) AS SRM", "")

        If strSQL <> "" Then
            strSQL = $"SELECT {strSQL}"

            Dim dt As DataTable
            dt = Table(strSQL)

            If tsSRM.IsOn = False Then
                If IsDBNull(dt.Rows(0).Item("SRM")) = False Then
                    ucnUFaktSRM.Value = cl_HabDll.GetUfakt(dt.Rows(0).Item("SRM").ToString,
                                                           uchHolzart.ValueID,
                                                           uchHolzsorte.ValueID, uchGkl.ValueID,
                                                           uchRindenkennz.ValueID, ucnLaenge.Value,
                                                           ucnTrocken.Value, ucnMengeAtto.Value,
                                                           ucnKubatur.Value, ucnMenge.Value, "")
                End If
            End If
            dt = Nothing

            If tsSRM.IsOn = False Then
                If ucnKubatur.Value <> "" AndAlso ucnUFaktSRM.Value <> "" Then
                    ucnMengeSRM.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnUFaktSRM.Value), 3, MidpointRounding.AwayFromZero)
                Else
                    ucnMengeSRM.Value = ""
                End If
            Else
                ucnMengeSRM.Value = ""
            End If

            ucnUFaktSRM.Focus()
        End If
    End Sub

    ''' <summary>
    ''' While the switch is on, a typed quantity sets the factor to Kubatur / quantity, rounded to 6
    ''' places. For example, Kubatur 10 and quantity 4 give 2.5. An empty or zero quantity is
    ''' ignored, which avoids dividing by zero, and AndAlso keeps CDbl from ever seeing an empty
    ''' string.
    ''' </summary>
    Private Sub ucnMengeAtto_ValueChanged() Handles ucnMengeAtto.ValueChanged
        If tsAtto.IsOn = True AndAlso ucnMengeAtto.Value.ToString <> "" AndAlso CDbl(ucnMengeAtto.Value) <> 0 Then
            If ucnKubatur.Value <> "" AndAlso ucnMengeAtto.Value <> "" Then
                ' Six places keep the round trip stable. Quantity 3 on Kubatur 10 gives factor
                ' 3.333333, and 10 / 3.333333 rounded to 3 places is 3.000 again. Recomputing the
                ' quantity from this factor therefore reproduces the typed value.
                ucnUFaktAtto.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnMengeAtto.Value), 6, MidpointRounding.AwayFromZero)
            Else
                ucnUFaktAtto.Value = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same derivation as ucnMengeAtto_ValueChanged for MWH, active only while tsMWH is on.
    ''' </summary>
    Private Sub ucnMengeMWH_ValueChanged() Handles ucnMengeMWH.ValueChanged
        If tsMWH.IsOn = True AndAlso ucnMengeMWH.Value.ToString <> "" AndAlso CDbl(ucnMengeMWH.Value) <> 0 Then
            If ucnKubatur.Value <> "" AndAlso ucnMengeMWH.Value <> "" Then
                ucnUFaktMWH.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnMengeMWH.Value), 6, MidpointRounding.AwayFromZero)
            Else
                ucnUFaktMWH.Value = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same derivation for Lutro, active only while tsLutro is on.
    ''' </summary>
    Private Sub ucnMengeLutro_ValueChanged() Handles ucnMengeLutro.ValueChanged
        If tsLutro.IsOn = True AndAlso ucnMengeLutro.Value.ToString <> "" AndAlso CDbl(ucnMengeLutro.Value) <> 0 Then
            If ucnKubatur.Value <> "" AndAlso ucnMengeLutro.Value <> "" Then
                ucnUFaktLutro.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnMengeLutro.Value), 6, MidpointRounding.AwayFromZero)
            Else
                ucnUFaktLutro.Value = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same derivation for RM, active only while tsRM is on.
    ''' </summary>
    Private Sub ucnMengeRM_ValueChanged() Handles ucnMengeRM.ValueChanged
        If tsRM.IsOn = True AndAlso ucnMengeRM.Value.ToString <> "" AndAlso CDbl(ucnMengeRM.Value) <> 0 Then
            If ucnKubatur.Value <> "" AndAlso ucnMengeRM.Value <> "" Then
                ucnUFaktRM.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnMengeRM.Value), 6, MidpointRounding.AwayFromZero)
            Else
                ucnUFaktRM.Value = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same derivation for SRM, active only while tsSRM is on.
    ''' </summary>
    Private Sub ucnMengeSRM_ValueChanged() Handles ucnMengeSRM.ValueChanged
        If tsSRM.IsOn = True AndAlso ucnMengeSRM.Value.ToString <> "" AndAlso CDbl(ucnMengeSRM.Value) <> 0 Then
            If ucnKubatur.Value <> "" AndAlso ucnMengeSRM.Value <> "" Then
                ucnUFaktSRM.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnMengeSRM.Value), 6, MidpointRounding.AwayFromZero)
            Else
                ucnUFaktSRM.Value = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' A non-zero factor recomputes the Atto quantity while the switch is on and clears it while
    ''' the switch is off. tsAtto_Toggled then refills the quantity after assigning the factor. An
    ''' empty or zero factor leaves the quantity untouched.
    ''' </summary>
    Private Sub ucnUFaktAtto_ValueChanged() Handles ucnUFaktAtto.ValueChanged
        If ucnUFaktAtto.Value.ToString <> "" AndAlso CDbl(ucnUFaktAtto.Value) <> 0 Then
            If tsAtto.IsOn = True Then
                If ucnKubatur.Value <> "" AndAlso ucnUFaktAtto.Value <> "" Then
                    ucnMengeAtto.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnUFaktAtto.Value), 3, MidpointRounding.AwayFromZero)
                Else
                    ucnMengeAtto.Value = ""
                End If
            Else
                ucnMengeAtto.Value = ""
            End If
        End If

        ' This runs on every factor change, including empty or zero. Because GetUfakt receives
        ' ucnMengeAtto.Value, the MWH and Transp factors are fetched again whenever the Atto side
        ' changes. Rows(0) is read directly, so T_ME must contain a row flagged MWH = 1 and one
        ' flagged TRANSP = 1. If several rows are flagged, the first row returned is used.
        ucnUFaktMWH.Value = cl_HabDll.GetUfakt(Table($"SELECT ID AS MWH FROM T_ME WHERE T_ME.MWH = 1").Rows(0).Item("MWH").ToString,
                                               uchHolzart.ValueID, uchHolzsorte.ValueID, uchGkl.ValueID, uchRindenkennz.ValueID,
                                               ucnLaenge.Value,
                                               ucnTrocken.Value,
                                               ucnMengeAtto.Value, ucnKubatur.Value, ucnMenge.Value, "")

        ucnUFaktTransp.Value = cl_HabDll.GetUfakt(Table($"SELECT ID AS TRANSP FROM T_ME WHERE T_ME.TRANSP = 1").Rows(0).Item("TRANSP").ToString,
                                                  uchHolzart.ValueID, uchHolzsorte.ValueID, uchGkl.ValueID, uchRindenkennz.ValueID,
                                                  ucnLaenge.Value,
                                                  ucnTrocken.Value,
                                                  ucnMengeAtto.Value, ucnKubatur.Value, ucnMenge.Value, "")

        ' The MWH quantity is derived here only while tsMWH is off, matching tsMWH_Toggled, and is
        ' cleared while it is on. Assigning ucnUFaktMWH above may run ucnUFaktMWH_ValueChanged,
        ' which clears this quantity while the switch is off. This step therefore has to come
        ' after that assignment.
        If tsMWH.IsOn = False Then
            If ucnKubatur.Value <> "" AndAlso Not ucnUFaktMWH.Value = "" Then
                ucnMengeMWH.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnUFaktMWH.Value), 3, MidpointRounding.AwayFromZero)
            Else
                ucnMengeMWH.Value = ""
            End If
        Else
            ucnMengeMWH.Value = ""
        End If

        ' The Transp quantity follows the same rule against tsTransp and is likewise rounded to 3
        ' places.
        If tsTransp.IsOn = False Then
            If ucnKubatur.Value <> "" AndAlso ucnUFaktTransp.Value <> "" Then
                ucnMengeTransp.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnUFaktTransp.Value), 3, MidpointRounding.AwayFromZero)
            Else
                ucnMengeTransp.Value = ""
            End If
        Else
            ucnMengeTransp.Value = ""
        End If

    End Sub

    ''' <summary>
    ''' Same rule as ucnUFaktAtto_ValueChanged for MWH, but without refreshing other units. When the
    ''' Atto handler assigns this factor with tsMWH off, this handler clears the MWH quantity, and
    ''' the Atto handler recomputes it immediately afterwards.
    ''' </summary>
    Private Sub ucnUFaktMWH_ValueChanged() Handles ucnUFaktMWH.ValueChanged
        If ucnUFaktMWH.Value.ToString <> "" AndAlso CDbl(ucnUFaktMWH.Value) <> 0 Then
            If tsMWH.IsOn = True Then
                If ucnKubatur.Value <> "" AndAlso ucnUFaktMWH.Value <> "" Then
                    ucnMengeMWH.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnUFaktMWH.Value), 3, MidpointRounding.AwayFromZero)
                Else
                    ucnMengeMWH.Value = ""
                End If
            Else
                ucnMengeMWH.Value = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the Lutro quantity from a non-zero factor while tsLutro is on, and clears it
    ''' while tsLutro is off.
    ''' </summary>
    Private Sub ucnUFaktLutro_ValueChanged() Handles ucnUFaktLutro.ValueChanged
        If ucnUFaktLutro.Value.ToString <> "" AndAlso CDbl(ucnUFaktLutro.Value) <> 0 Then
            If tsLutro.IsOn = True Then
                If ucnKubatur.Value <> "" AndAlso ucnUFaktLutro.Value <> "" Then
                    ucnMengeLutro.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnUFaktLutro.Value), 3, MidpointRounding.AwayFromZero)
                Else
                    ucnMengeLutro.Value = ""
                End If
            Else
                ucnMengeLutro.Value = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the RM quantity from a non-zero factor while tsRM is on, and clears it while tsRM
    ''' is off.
    ''' </summary>
    Private Sub ucnUFaktRM_ValueChanged() Handles ucnUFaktRM.ValueChanged
        If ucnUFaktRM.Value.ToString <> "" AndAlso CDbl(ucnUFaktRM.Value) <> 0 Then
            If tsRM.IsOn = True Then
                If ucnKubatur.Value <> "" AndAlso ucnUFaktRM.Value <> "" Then
                    ucnMengeRM.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnUFaktRM.Value), 3, MidpointRounding.AwayFromZero)
                Else
                    ucnMengeRM.Value = ""
                End If
            Else
                ucnMengeRM.Value = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the SRM quantity from a non-zero factor while tsSRM is on, and clears it while
    ''' tsSRM is off.
    ''' </summary>
    Private Sub ucnUFaktSRM_ValueChanged() Handles ucnUFaktSRM.ValueChanged
        If ucnUFaktSRM.Value.ToString <> "" AndAlso CDbl(ucnUFaktSRM.Value) <> 0 Then
            If tsSRM.IsOn = True Then
                If ucnKubatur.Value <> "" AndAlso ucnUFaktSRM.Value <> "" Then
                    ucnMengeSRM.Value = Math.Round(CDbl(ucnKubatur.Value) / CDbl(ucnUFaktSRM.Value), 3, MidpointRounding.AwayFromZero)
                Else
                    ucnMengeSRM.Value = ""
                End If
            Else
                ucnMengeSRM.Value = ""
            End If
        End If
    End Sub

#End Region

#End Region

End Class
