' Keeps a transport quantity and its conversion factor in step with the cubature. With the switch
' off, both fields are locked, the factor comes from the unit flagged TRANSP = 1 and the quantity
' is derived from it. With the switch on, the entered quantity yields the factor instead.
Imports ObraBex
Imports DorlaVex

Partial Public Class F_HAB_Mengen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub tsTransp_Toggled(sender As Object, e As EventArgs) Handles tsTransp.Toggled
        ucnMengeTransp.ValueLock = Not tsTransp.IsOn
        ucnUFaktTransp.ValueLock = Not tsTransp.IsOn

        Dim str_Sql As String = ""

        ' Only the off state builds a query; when on, the block below is skipped and the fields
        ' just unlock.
        If Not tsTransp.IsOn Then str_Sql &= String.Concat(If(str_Sql <> "", ",", ""), "(SELECT ID FROM T_ME WHERE TRANSP = 1) AS TRANSP")

        If str_Sql <> "" Then
            str_Sql = "SELECT " & str_Sql

            Dim dtb_Transp As DataTable = C_Data.Table(str_Sql)

            If Not tsTransp.IsOn AndAlso Not IsDBNull(dtb_Transp.Rows(0)("TRANSP")) Then
                ucnUFaktTransp.Value = cl_HabDll.GetUfakt(dtb_Transp.Rows(0)("TRANSP").ToString(), uchHolzart.ValueID, uchHolzsorte.ValueID, uchGkl.ValueID, uchRindenkennz.ValueID, ucnLaenge.Value, ucnTrocken.Value, ucnMengeAtto.Value, ucnKubatur.Value, ucnMenge.Value, "")
            End If

            dtb_Transp = Nothing

            If Not tsTransp.IsOn AndAlso ucnKubatur.Value <> "" AndAlso ucnUFaktTransp.Value <> "" Then
                ' For example, cubature 12 and factor 0.8 give 15.000.
                ucnMengeTransp.Value = Math.Round(ucnKubatur.Value / ucnUFaktTransp.Value, 3, MidpointRounding.AwayFromZero)
            Else
                ucnMengeTransp.Value = ""
            End If

            ucnUFaktTransp.Focus()
        End If
    End Sub

    Private Sub ucnMengeTransp_ValueChanged() Handles ucnMengeTransp.ValueChanged
        ' Empty or zero exits early, so the division below never divides by zero.
        If ucnMengeTransp.Value.ToString() = "" OrElse CDbl(ucnMengeTransp.Value) = 0 Then Exit Sub

        '-- wenn Transport --
        If tsTransp.IsOn AndAlso ucnKubatur.Value <> "" AndAlso ucnMengeTransp.Value <> "" Then
            ' Inverse of the off-state formula, to six decimals: 12 / 15 gives 0.8.
            ucnUFaktTransp.Value = Math.Round(ucnKubatur.Value / ucnMengeTransp.Value, 6, MidpointRounding.AwayFromZero)
        ElseIf tsTransp.IsOn Then
            ucnUFaktTransp.Value = ""
        End If
    End Sub
End Class
