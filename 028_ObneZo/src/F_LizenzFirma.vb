' Shows a modal dialog for editing a company's name, street, postal code, city and remark. Run
' fills the controls from its ByRef arguments and shows the form. It writes the edited values back
' only when OK passed the required-field check.
Imports LanviVo
Imports CalneRio

Public Class F_LizenzFirma

    Dim bolRun As Boolean

    Public Function Run(ByRef Name As String, ByRef Strasse As String, ByRef PLZ As String, ByRef ORT As String, ByRef Bemerkung As String) As Boolean
        Dim ownObject As Object
        ownObject = Me
        MidetorLocCore.C_Loc.LoadFormStrings(ownObject, True)
        ownObject = Me
        Call New C_FormAction(ownObject).InitCustomActionMenu()
        uctFIRMA_NAME.Value = Name
        uctFIRMA_STRASSE.Value = Strasse
        uctFIRMA_PLZ.Value = PLZ
        uctFIRMA_ORT.Value = ORT
        ucrBemerkung.Value = Bemerkung
        ' Cleared before showing, so closing the dialog any way other than OK returns False and
        ' leaves the ByRef arguments untouched.
        bolRun = False

        Me.ShowDialog()
        Run = bolRun

        If bolRun Then
            Name = uctFIRMA_NAME.Value
            Strasse = uctFIRMA_STRASSE.Value
            PLZ = uctFIRMA_PLZ.Value
            ORT = uctFIRMA_ORT.Value
            Bemerkung = ucrBemerkung.Value

        End If
    End Function

    Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click


        ' The dialog closes as accepted only if the required-field check on gcLizenz_Key passes.
        ' Otherwise it stays open.
        If C_Layout.RequiredCheckDX("", gcLizenz_Key) Then
            bolRun = True
            Me.Close()
        End If

    End Sub

    Private Sub F_LizenzFirma_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '** 04.03.2015: Focus Fix
        If uctFIRMA_NAME.Value = "" Then uctFIRMA_NAME.Focus()
    End Sub
End Class
