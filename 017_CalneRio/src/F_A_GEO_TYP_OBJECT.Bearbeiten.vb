' Handles the ribbon edit click: it refuses field edits on system objects, otherwise disables
' buttons, clears the new-button tag, focuses the active tab's name input and cross-locks two
' checkboxes.
Imports DevExpress.XtraBars
Imports LanviVo
Imports ObraBex

Partial Public Class F_A_GEO_TYP_OBJECT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        If uccIstSystem.ValueChecked And
           xtcGeoTypObject.SelectedTabPage.Name = xtpField.Name Then
            C_MssgBox.Meldung("FE-GO-01",
                              ucMssgBoxTyp.Error, "", "")
            Return
        End If

        EnableButtons(False)

        bbiNeu.Tag = ""

        Select Case xtcGeoTypObject.SelectedTabPage.Name
            Case xtpKopf.Name
                uctTableNameLogic.Focus()
            Case xtpField.Name
                uctFieldNameLogic.Focus()
        End Select

        ' Each checkbox's lock follows the other's checked state, so checking either one locks its
        ' counterpart.
        uccIst_FK.ValueLock = uccIstTabelle.ValueChecked
        uccIstTabelle.ValueLock = uccIst_FK.ValueChecked

    End Sub

End Class
