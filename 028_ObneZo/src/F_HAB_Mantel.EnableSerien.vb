' Switches the form between normal entry and a series mode for the rows selected in gvMantel.
' EnableSerien stores the ID_T_HOLZSORTE shared by the selection in Id_HS_Serien. For each
' editable field it then shows the field's check box, unticks it, clears the value and locks the
' field, and it hides uchStkl and ucnKubatur. The ValueChanged handlers clear a field and unlock
' it once its check box is ticked, so in series mode only ticked fields take input.
Partial Public Class F_HAB_Mantel
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Value True enters series mode. False hides every check box and leaves the fields unlocked.
    ''' </summary>
    Private Sub EnableSerien(ByVal Value As Boolean)
        Id_HS_Serien = 0
        If Value = True Then
            Dim ia() As Integer
            ia = gvMantel.GetSelectedRows
            For i = 0 To UBound(ia)
                If i = 0 Then
                    ' For example, two selected rows with IDs 7 and 7 keep "07" from the first
                    ' row. A third row with 9 differs and resets the value to 0, as does an empty
                    ' selection.
                    Id_HS_Serien = "0" & gvMantel.GetRowCellValue(ia(i), "ID_T_HOLZSORTE").ToString 'store first Holzsorte
                ElseIf Id_HS_Serien <> "0" & gvMantel.GetRowCellValue(ia(i), "ID_T_HOLZSORTE").ToString Then 'other selected Holzsorte
                    Id_HS_Serien = 0
                End If
            Next
        End If
        ' Each box is unticked before its field's lock is set, so the lock ends up equal to Value
        ' even if unticking raises the handler below.
        uccHolzsorte.ValueChecked = False
        uccHolzsorte.Visible = Value
        uchHolzsorte.Value = ""
        uchHolzsorte.ValueLock = Value
        uccHolzart.ValueChecked = False
        uccHolzart.Visible = Value
        uchHolzart.Value = ""
        uchHolzart.ValueLock = Value
        uccGkl.ValueChecked = False
        uccGkl.Visible = Value
        uchGkl.Value = ""
        uchGkl.ValueLock = Value
        uchStkl.Visible = Not Value
        ucnKubatur.Visible = Not Value
        uccLaenge.ValueChecked = False
        uccLaenge.Visible = Value
        ucnLaenge.Value = ""
        ucnLaenge.ValueLock = Value
        uccDm.ValueChecked = False
        uccDm.Visible = Value
        ' ucnDm is locked through ReadOnly and TabStop rather than ValueLock, with TabStop kept
        ' opposite to ReadOnly.
        ucnDm.Text = ""
        ucnDm.TabStop = Not Value
        ucnDm.Properties.ReadOnly = Value

        uccRindenkennz.ValueChecked = False
        uccRindenkennz.Visible = Value
        uchRindenkennz.Value = ""
        uchRindenkennz.ValueLock = Value
        uccRindeWert.ValueChecked = False
        uccRindeWert.Visible = Value
        ucnRindeWert.Value = ""
        ucnRindeWert.ValueLock = Value
        uccStk.ValueChecked = False
        uccStk.Visible = Value
        ucnStk.Value = ""
        ucnStk.ValueLock = Value

    End Sub


    ''' <summary>
    ''' Ticking the box clears the field and unlocks it. Unticking clears it and locks it again.
    ''' </summary>
    Private Sub uccHolzsorte_ValueChanged() Handles uccHolzsorte.ValueChanged
        uchHolzsorte.Value = ""
        uchHolzsorte.ValueLock = Not uccHolzsorte.ValueChecked
    End Sub
    Private Sub uccHolzart_ValueChanged() Handles uccHolzart.ValueChanged
        uchHolzart.Value = ""
        uchHolzart.ValueLock = Not uccHolzart.ValueChecked
    End Sub
    Private Sub uccGkl_ValueChanged() Handles uccGkl.ValueChanged
        uchGkl.Value = ""
        uchGkl.ValueLock = Not uccGkl.ValueChecked
    End Sub

    Private Sub uccLaenge_ValueChanged() Handles uccLaenge.ValueChanged
        ucnLaenge.Value = ""
        ucnLaenge.ValueLock = Not uccLaenge.ValueChecked
    End Sub

    Private Sub uccDm_ValueChanged() Handles uccDm.ValueChanged
        ucnDm.Text = ""
        ucnDm.TabStop = uccDm.ValueChecked
        ucnDm.Properties.ReadOnly = Not uccDm.ValueChecked
    End Sub

    Private Sub uccRindenkennz_ValueChanged() Handles uccRindenkennz.ValueChanged
        uchRindenkennz.Value = ""
        uchRindenkennz.ValueLock = Not uccRindenkennz.ValueChecked
    End Sub
    Private Sub uccRindeWert_ValueChanged() Handles uccRindeWert.ValueChanged
        ucnRindeWert.Value = ""
        ucnRindeWert.ValueLock = Not uccRindeWert.ValueChecked
    End Sub

    Private Sub uccStk_ValueChanged() Handles uccStk.ValueChanged
        ucnStk.Value = ""
        ucnStk.ValueLock = Not uccStk.ValueChecked
    End Sub

    Private Sub F_HAB_Mantel_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
