' Ribbon handlers for a selection form. AddNBI adds a nav bar item and links it into the control's
' first group. The models button joins the Tags of the items linked in nbcField_Sel's first group,
' passes them with the current model id to a models dialog, then reloads models. Accept sets bolOK
' before closing only when a model is selected, while Close leaves it unset.
Imports LanviVo

Partial Public Class F_A_Cursor
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub AddNBI(ByRef pNbcByRef As DevExpress.XtraNavBar.NavBarControl, ByVal pCaption As String, ByVal pName As String, ByVal pTag As String)
        Dim _NbiFeld As New DevExpress.XtraNavBar.NavBarItem(pCaption)
        _NbiFeld.Name = pName
        _NbiFeld.Tag = pTag

        pNbcByRef.Items.Add(_NbiFeld)
        ' The control must already have a group at index 0.
        pNbcByRef.Groups(0).ItemLinks.Add(_NbiFeld)
    End Sub

    'Selektionen öffnen
    Private Sub bbiModelle_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiModelle.ItemClick
        Dim strSpalten As String = ""
        Dim iMod As Integer
        Dim i As Integer
        For i = 0 To nbcField_Sel.Groups(0).ItemLinks.Count - 1
            ' The separator goes only between entries, so tags A and B give "A;B".
            strSpalten = strSpalten & IIf(strSpalten = "", "", ";") & nbcField_Sel.Groups(0).ItemLinks(i).Item.Tag
        Next

        ' With no model name, iMod stays 0, so LoadModelle receives an empty string.
        If bsiModel_Spalten.Name <> "" Then iMod = bsiModel_Spalten.Id
        Dim Model_F As New CalneRio.F_ModelsDX
        Model_F.Run(Relation, strSpalten, iMod, Nothing)

        LoadModelle(If(iMod = 0, "", iMod))
    End Sub

    'Übernehmen
    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiSpeichern.ItemClick
        If bsiModel_Spalten.Name <> "" AndAlso bsiModel_Spalten.Name > 0 Then
            bolOK = True    'Button [OK] = True
            Me.Close()
        Else
            C_MssgBox.Meldung("in-gl-22", ucMssgBoxTyp.Information, "", "")
        End If

    End Sub

    'Nicht Speichern
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

    End Sub
End Class
