Imports DevExpress.XtraBars
Imports DorlaVex
Imports LanviVo
Imports CalneRio

Partial Public Class F_BM_SerienAnderung

    ''' <summary>
    ''' The selected notices a series change may touch: none when the form is read-only (FE-G1-25); with
    ''' pOhneRechnung those with invoiced timber dropped (CheckRechnungIDs).
    ''' </summary>
    Private Function SelectedForChange(pOhneRechnung As Boolean) As List(Of Integer)
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Stopp, "", "")
            Return New List(Of Integer)
        End If
        Dim al As List(Of Integer) = GetSelectedIDs()
        Return If(pOhneRechnung AndAlso al.Count > 0, CheckRechnungIDs(al), al)
    End Function

    ''' <summary>
    ''' One customer for all selected notices that have no invoiced timber (CheckRechnungIDs), chosen in the address
    ''' search that c_BM.AuswahlAdr opens for one notice; c_BM.UpdateAdrKunde writes it to each notice and its piles
    ''' (and drops a contract of another customer). The contract is then chosen per notice with bbiVertrag.
    ''' </summary>
    Private Sub bbiKunde_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKunde.ItemClick
        Dim al As List(Of Integer) = SelectedForChange(True)
        If al.Count = 0 Then Exit Sub

        ' The address type of the outgoing invoice category tells customer from supplier, as in c_BM.AuswahlAdr.
        Dim dtTyp As DataTable = C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE ID = @ID", {C_Data.ParBindInt32("ID", IdT_KatAdress)})
        If dtTyp.Rows.Count = 0 Then Exit Sub
        Dim strTyp As String = dtTyp.Rows(0).Item(0).ToString
        Dim idAdr As String = ""
        Using AdrSearch As New F_Adresse_Suchen
            If Not AdrSearch.Run(bolReadOnly, idAdr, "ADR_" & strTyp & "_HELP", Text, C_SharedData.ID_ACL) OrElse CInt("0" & idAdr) = 0 Then Exit Sub
        End Using
        For Each id As Integer In al
            c_BM.UpdateAdrKunde(id, CInt(idAdr))
        Next
        bolChange = True
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' One carrier for all selected notices, from the address search of the header's carrier field (ucKopfBM_edit).
    ''' </summary>
    Private Sub bbiFrachter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiFrachter.ItemClick
        Dim al As List(Of Integer) = SelectedForChange(False)
        If al.Count = 0 Then Exit Sub

        Dim idAdr As String = ""
        Using AdrSearch As New F_Adresse_Suchen
            If Not AdrSearch.Run(idAdr, "ADR_HELP", C_SharedData.ID_ACL) OrElse CInt("0" & idAdr) = 0 Then Exit Sub
        End Using
        For Each id As Integer In al
            C_Data.ExecuteSQL("UPDATE BM_KOPF SET DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = @USR, ID_ADR_TRANS = @ADR WHERE ID = @ID",
                              {C_Data.ParBindInt32("USR", C_SharedData.ID_User), C_Data.ParBindInt32("ADR", CInt(idAdr)), C_Data.ParBindInt32("ID", id)})
        Next
        bolChange = True
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' The contract of each selected notice without invoiced timber, chosen as F_BM does for one (the choice
    ''' depends on the notice's customer); delivery type, HAB type and contact then follow the contract.
    ''' </summary>
    Private Sub bbiVertrag_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVertrag.ItemClick
        Dim al As List(Of Integer) = SelectedForChange(True)
        If al.Count = 0 Then Exit Sub
        For Each id As Integer In al
            If c_BM.AuswahlVertrag(Me, id, "", True) Then
                C_Data.ExecuteSQL("UPDATE BM_KOPF SET BM_KOPF.ID_T_LIEFERART = VERTRAG_KOPF.ID_T_LIEFERART, BM_KOPF.ID_T_HABART = VERTRAG_KOPF.ID_T_HABART, BM_KOPF.ID_ADR_ANSPP = VERTRAG_KOPF.ID_ADR_ANSPP_WB" &
                                  " FROM BM_KOPF LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = BM_KOPF.ID_VERTRAG_KOPF WHERE BM_KOPF.ID = @ID", {C_Data.ParBindInt32("ID", id)})
                bolChange = True
            End If
        Next
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' The header data of all selected unlocked notices without invoiced timber at once, as F_Rech_AutomAbrech does for
    ''' invoices: ucKopfBM_edit with their IDs shows what they share, and the fields set are written to each of them.
    ''' </summary>
    Private Sub bbiKopfdaten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKopfdaten.ItemClick
        Dim al As List(Of Integer) = SelectedForChange(True)
        If al.Count = 0 Then Exit Sub

        ' Hosted as a wizard page: a form around it, which Cancel closes.
        Dim uc As New ucKopfBM_edit(True)
        uc.IDs = New ArrayList(al)
        uc.Run(0, False, True, False)
        ShowUserControlForm(uc, WfpLocCore.C_Loc.LoadColString(0, "697")("697") & StrDup(10, " ") & Text, True)
        If uc.IsChanged Then
            bolChange = True
            RefreshGrid()
        End If
        uc.Dispose()
    End Sub

    ''' <summary>
    ''' Sets "print only the overview map" (F_BM's bciNurUbersicht) on each selected notice.
    ''' </summary>
    Private Sub bbiNurUbersicht_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNurUbersicht.ItemClick
        Dim al As List(Of Integer) = SelectedForChange(False)
        For Each id As Integer In al
            c_BM.SetBitUbersichtskarte(id, True)
        Next
        If al.Count > 0 Then bolChange = True
    End Sub

    Private Sub bbiDruckKunde_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDruckKunde.ItemClick
        DruckSerie(c_BM.ReportTyp.Kunde, bbiDruckKunde)
    End Sub

    Private Sub bbiDruckSpediteur_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDruckSpediteur.ItemClick
        DruckSerie(c_BM.ReportTyp.Spediteur, bbiDruckSpediteur)
    End Sub

    ''' <summary>
    ''' Prints the buyer or carrier document of each selected notice with piles, with the template in the print
    ''' button's Tag (habx), as F_BM prints one: the document is made anew when the notice is unlocked or has none,
    ''' after the custom check; a released notice is locked once its document is made. The documents are then
    ''' shown together in one PDF.
    ''' </summary>
    Private Sub DruckSerie(pTyp As c_BM.ReportTyp, bbiDruck As BarItem)
        Dim al As List(Of Integer) = GetSelectedIDs(False)
        If al.Count = 0 Then Exit Sub
        al = c_BM.EnableDruck(al)
        If al.Count = 0 OrElse Not New LanreTo.C_Dok_File_BM().CheckAllPath Then Exit Sub
        Dim strReportPath As String = ""
        If bbiDruck.Tag <> "" Then
            If Not IO.File.Exists(bbiDruck.Tag) Then
                C_MssgBox.Meldung("FE-GL-25 {" & bbiDruck.Tag & "}{" & bbiDruck.Caption & "}", ucMssgBoxTyp.tcInfo, "", "")
                Exit Sub
            End If
            strReportPath = bbiDruck.Tag
        End If

        For Each id As Integer In al
            Dim r As DataRow = C_Data.Table("SELECT DATUM_FREIGABE, DATUM_GESPERRT FROM BM_KOPF WHERE ID = @ID", {C_Data.ParBindInt32("ID", id)}).Rows(0)
            If Not IsDBNull(r("DATUM_GESPERRT")) AndAlso c_BM.ExistDocument(id, pTyp) Then Continue For
            If c_BM.CustPrufungBeforePrint(id, pTyp) < 0 Then Continue For
            If c_BM.ReportAktualize(Me, id, pTyp, strReportPath) <> "" AndAlso Not IsDBNull(r("DATUM_FREIGABE")) Then
                c_BM.SetBitGesperrt(id, True)
                c_BM.SaveHAB_RECH_DATA(id)
                bolChange = True
            End If
        Next

        Dim PDFFilename As String = c_BM.ExportDokument(al, pTyp)
        If IO.File.Exists(PDFFilename) Then
            Dim f As New F_ViewerPdf
            f.Run(PDFFilename)
            f.Dispose()
        End If
        RefreshGrid()
    End Sub

End Class
