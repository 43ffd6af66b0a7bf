Imports LanviVo
Imports DorlaVex

Partial Public Class ucAdrTabWaldb
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' A save that stops early leaves bbiSpeichern enabled, and then the tab stays open.
        bbiSpeichern.PerformClick()
        If bbiSpeichern.Enabled = False Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
        RaiseEvent OnButtonCancelEditClick()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' With no close handler attached, the hosting form is closed instead.
        If Not OnButtonCloseClickEvent Is Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            Me.ParentForm?.Close()
        End If
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim lForm As New F_Alert
        lForm.RunInForm("ADR", IdAdr)
        lForm.Dispose()
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        ' The forest-owner data is one record per address, so there is no grid row to pass.
        C_Adr.RunAdrInfo(IdAdr, AdrTab, Nothing)
    End Sub

    ''' <summary>
    ''' The associations (FBG) the owner can belong to, as F_ADR_Anderung lists them.
    ''' </summary>
    Private Sub uchWBadrWbFbg_ValueDataSource() Handles uchWBadrWbFbg.ValueDataSource
        Dim strBasicTable, strValueExpression As String
        Call MidetorNGgen.C_Selection.MainFromWhere("ADR_WBFBG_HELP", strBasicTable, strValueExpression, C_SharedData.ID_ACL)
        C_Comm.uchSQL(uchWBadrWbFbg, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG, ADR.VORNAME, ADR.NAME, ADR.STRASSE, ADR.PLZ, ADR.ORT" &
                                     " FROM " & strBasicTable &
                                     IIf(strValueExpression = "", "", " WHERE " & strValueExpression) &
                                     " ORDER BY ADR.NUMMER,ADR.KURZBEZEICHNUNG")
    End Sub

    Private Sub uchWBadrWbFbg_ValuePressCtrl() Handles uchWBadrWbFbg.ValuePressCtrl
        Using frm As New F_Adresse_Suchen
            If frm.Run(uchWBadrWbFbg.ValueID, "ADR_WBFBG_HELP", C_SharedData.ID_ACL) = True Then
                uchWBadrWbFbg.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub

End Class
