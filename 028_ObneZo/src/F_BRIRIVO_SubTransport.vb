' Shows a modal dialog where the user picks a transporter address and a driver address for the IDs
' passed to Run. Run loads form texts and layout, registers a ribbon action, blocks until the
' dialog closes, then copies both chosen IDs into its ByRef arguments only if OK passed the
' required-field check. Both lookup fields fill their lists from a SQL query built from an
' access-filtered FROM/WHERE pair, and can open a separate address search instead.
Imports LanviVo
Imports MidetorLocCore
Imports CalneRio
Public Class F_BRIRIVO_SubTransport
    Dim bolChange As Boolean
    Dim IDs As String
    Public Function Run(ByVal pIds As String, ByRef pIdAdrTransporterByRef As String, ByRef pIdAdrFahrer As String) As Boolean
        IDs = pIds
        C_Loc.LoadFormStrings(Me)
        Dim FC As New C_FormAction(Me)
        FC.InitCustomActionMenu()
        EnableButtons(False)
        C_Position.LoadFormDX(Me)
        ' The lambda reads the IDs field when the action runs, not when it is registered.
        FC.CustomRibbonAction("BRIRIVO_TA", Function() (IDs))
        Me.ShowDialog()
        ' bolChange is set only by OK, so Cancel or closing the window leaves both ByRef arguments
        ' unchanged and returns False.
        If bolChange Then
            pIdAdrTransporterByRef = uchTransporteur.ValueID
            pIdAdrFahrer = uchFahrer.ValueID
        End If

        Return bolChange
    End Function

    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcControls)
        If pValue = True Then
            rc.Focus()
        End If
    End Sub
    Private Sub uchTransporteur_ValueDataSource() Handles uchTransporteur.ValueDataSource
        Dim strFrom, strWhere As String
        Call MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_6_HELP", strFrom, strWhere, C_SharedData.ID_ACL)
        ' The WHERE keyword is appended only when the selection helper returned a non-empty
        ' condition, otherwise the query has no filter.
        C_Comm.uchSQL(uchTransporteur, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strFrom &
                      IIf(strWhere = "", "", " WHERE " & strWhere))
    End Sub
    Private Sub uchTransporteur_ValuePressCtrl() Handles uchTransporteur.ValuePressCtrl
        Dim FA As New F_Adresse_Suchen
        ' The field's ValuePressCtrlOK is set only when the search dialog's Run returns True.
        If FA.Run(uchTransporteur.ValueID, "ADR_JALVEVIA_6_HELP", C_SharedData.ID_ACL) Then uchTransporteur.ValuePressCtrlOK = "ID"
        FA.Dispose()
    End Sub
    Private Sub uchFahrer_ValueDataSource() Handles uchFahrer.ValueDataSource
        Dim strFrom, strWhere As String
        Call MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_7_HELP", strFrom, strWhere, C_SharedData.ID_ACL)
        C_Comm.uchSQL(uchFahrer, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strFrom &
                      IIf(strWhere = "", "", " WHERE " & strWhere))
    End Sub
    Private Sub uchFahrer_ValuePressCtrl() Handles uchFahrer.ValuePressCtrl
        Dim FA As New F_Adresse_Suchen
        If FA.Run(uchFahrer.ValueID, "ADR_JALVEVIA_7_HELP", C_SharedData.ID_ACL) Then uchFahrer.ValuePressCtrlOK = "ID"
        FA.Dispose()
    End Sub
    Private Sub bbiOK_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOK.ItemClick
        ' If a required field in gcControls fails the check, the dialog stays open and bolChange
        ' stays False.
        If C_Layout.RequiredCheckDX("", gcControls) Then
            bolChange = True
            Me.Close()
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Me.Close()
    End Sub
    Private Sub F_BRIRIVO_SubTransport_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, so the layout is saved after both OK and Cancel.
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub F_BRIRIVO_SubTransport_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        gcControls.Focus()
        uchTransporteur.Focus()
    End Sub

End Class
