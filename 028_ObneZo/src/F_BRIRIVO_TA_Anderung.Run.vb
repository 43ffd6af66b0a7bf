' Run prepares the form (status count, localized strings, action menu, data, buttons and fields)
' and opens it modally only when ShowFieldChooser returns True; it then returns bolChange.
Partial Public Class F_BRIRIVO_TA_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Function Run() As Boolean
        Run = False
        ' The row count of #tmp_Ander is placed inside the braces of the message key passed to
        ' MeldungText.
        bsiInfo.Caption = MidetorLocCore.C_Loc.MeldungText("IN-HE-08{" & DorlaVex.C_Data.Table("SELECT COUNT(ID) CNT FROM #tmp_Ander ").Rows(0).Item(0) & "}")
        Call MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()
        Call ValueData()
        Call EnableButtons(True)
        Call FillFields()
        Call LockFields(False)
        If ShowFieldChooser() Then
            Call LanviVo.C_Position.LoadFormDX(Me)
            Call Me.ShowDialog()
        End If
        ' Reached even when the dialog was never shown.
        Run = bolChange
    End Function

    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' Both header group boxes are enabled regardless of pValue.
        Call JalviVia.C_Layout.EnabledGroupBoxDX(True, gcKopf1)
        Call JalviVia.C_Layout.EnabledGroupBoxDX(True, gcKopf2)
        bbiClose.Enabled = pValue
        For X As Integer = 0 To rpgSpecialAktionen.ItemLinks.Count - 1 Step 1
            ' Any link that is not a BarButtonItemLink makes CType throw InvalidCastException.
            CType(rpgSpecialAktionen.ItemLinks(X), DevExpress.XtraBars.BarButtonItemLink).Item.Enabled = pValue
        Next X
    End Sub

End Class
