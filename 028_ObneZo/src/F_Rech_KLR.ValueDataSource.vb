' Handles the ribbon commands for the RECH_KLR grid (flagging a row as not permitted, print
' preview, export, detail info, close) and builds the SQL behind the lookup controls used to pick
' an order and its cost-accounting attributes. The order lookup drives the rest: the machine, cost
' bearer, activity, project, revenue group and operation number lookups all filter their link
' tables by AuftragKopfID, which reads the order lookup's ValueID. Where an ACL is needed, it
' comes from C_SharedData when bbiNeu.Tag is "NEW" and otherwise from the focused grid row.
' Changing the order prefills unambiguous cost bearer and activity choices and then revalidates
' the dependent lookups.
Imports C_Layout = LanviVo.C_Layout
Imports LanviVo
Imports LanviVo.c_grid
Imports JalviVia
Imports DorlaVex.C_Data
Imports CalneRio
Imports MidetorNGgen

Partial Public Class F_Rech_KLR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Nothing is deleted: after a Yes answer the focused row gets UNZULASSIG set to 1, with the
    ''' current user in ID_USERS_ANDERUNG and "GETDATE()" passed for DATUM_ANDERUNG. The method then
    ''' sets bolChange and refreshes the grid, passing that ID.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
            Dim ID As Integer = CInt(gvRechKLR.GetFocusedRowCellValue("ID"))
            C_Layout.ExecuteFormatSQL("RECH_KLR", "ID", ID,
                          {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                           {"DATUM_ANDERUNG", "GETDATE()"},
                           {"UNZULASSIG", 1}})
            bolChange = True
            RefreshGrid(ID)
        End If
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcRechKLR, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToText.ItemClick
        Export(gcRechKLR, gvRechKLR, e.Item)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Triggers the existing save and close buttons so that their own handlers run, with save first
    ''' and close second.
    ''' </summary>
    Private Sub bbiSpeichernNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        bbiClose.PerformClick()
    End Sub

    ''' <summary>
    ''' A new record uses the ACL from C_SharedData, while an existing one uses the ACL stored on
    ''' the focused grid row. Only orders with DATUM_ABSCHLIESEN still NULL are offered, and
    ''' C_Selection.ACL appends its condition to that WHERE clause.
    ''' </summary>
    Private Sub uchAuftrag_Kopf_ValueDataSource() Handles uchAuftrag_Kopf.ValueDataSource
        Dim ID_ACL As Integer = 0
        If bbiNeu.Tag = "NEW" Then
            ID_ACL = C_SharedData.ID_ACL
        Else
            ID_ACL = CInt(gvRechKLR.GetFocusedRowCellValue("ID_ACL"))
        End If
        Dim Sql As String = "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME FROM AUFTRAG_KOPF WHERE DATUM_ABSCHLIESEN IS NULL " & C_Selection.ACL("AUFTRAG_KOPF", ID_ACL)

        C_Comm.uchSQL(uchAuftrag_Kopf, Sql)
    End Sub

    Private Sub uchMaschine_ValueDataSource() Handles uchMaschine.ValueDataSource
        ' Lists machines linked to the chosen order, leaving out those with UNZULASSIG not 0. If
        ' no order is chosen, AuftragKopfID returns 0 and that 0 is used as the filter value.
        Dim Sql As String = "Select MASCHINENBUCH.ID, MASCHINENBUCH.NUMMER,MASCHINENBUCH.NAME As LANG " &
            "From MASCHINENBUCH INNER JOIN AUFTRAG_MASCHINENBUCH On AUFTRAG_MASCHINENBUCH.ID_AUFTRAG_KOPF = AUFTRAG_MASCHINENBUCH.ID_AUFTRAG_KOPF And AUFTRAG_MASCHINENBUCH.ID_MASCHINENBUCH = MASCHINENBUCH.ID WHERE MASCHINENBUCH.UNZULASSIG =0 AND AUFTRAG_MASCHINENBUCH.ID_AUFTRAG_KOPF = " & AuftragKopfID() & " ORDER BY MASCHINENBUCH.NUMMER"
        C_Comm.uchSQL(uchMaschine, Sql)
    End Sub

    Private Sub uchKostenTraeger_ValueDataSource() Handles uchKostenTraeger.ValueDataSource
        Dim Sql As String = "Select T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG As KURZ " &
            "From T_KLR_KOSTENTRAEGER INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER On AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = " & AuftragKopfID() & " ORDER BY T_KLR_KOSTENTRAEGER.NUMMER"
        C_Comm.uchSQL(uchKostenTraeger, Sql)
    End Sub

    ''' <summary>
    ''' Picks the ACL in the same way as the order lookup, because the activity list is additionally
    ''' filtered by ACL.
    ''' </summary>
    Private Sub uchTaetigKeit_ValueDataSource() Handles uchTaetigKeit.ValueDataSource
        Dim ID_ACL As Integer = 0
        If bbiNeu.Tag = "NEW" Then
            ID_ACL = C_SharedData.ID_ACL
        Else
            ID_ACL = CInt(gvRechKLR.GetFocusedRowCellValue("ID_ACL"))
        End If
        ' ISNULL(ID_ACL_ORG, acl) = acl keeps activities that have no ID_ACL_ORG or whose
        ' ID_ACL_ORG equals the ACL. For example, with acl 5, rows with NULL or 5 pass and a row
        ' with 7 is dropped.
        Dim Sql As String = "Select T_KLR_TAETIGKEIT.ID, T_KLR_TAETIGKEIT.NUMMER,T_KLR_TAETIGKEIT.LANG As KURZ " &
            "From T_KLR_TAETIGKEIT INNER JOIN AUFTRAG_T_KLR_TAETIGKEIT On AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_TAETIGKEIT.ID_T_KLR_TAETIGKEIT = T_KLR_TAETIGKEIT.ID WHERE AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = " & AuftragKopfID() & " AND ISNULL(T_KLR_TAETIGKEIT.ID_ACL_ORG," & ID_ACL & ") = " & ID_ACL & " ORDER BY T_KLR_TAETIGKEIT.NUMMER"

        C_Comm.uchSQL(uchTaetigKeit, Sql)
    End Sub

    Private Sub uchProjekt_ValueDataSource() Handles uchProjekt.ValueDataSource
        Dim Sql As String = "Select T_KLR_PROJEKT.ID,  T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG As KURZ " &
            "From T_KLR_PROJEKT INNER JOIN AUFTRAG_T_KLR_PROJEKT On AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID WHERE AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = " & AuftragKopfID() & " ORDER BY T_KLR_PROJEKT.NUMMER"
        C_Comm.uchSQL(uchProjekt, Sql)
    End Sub

    Private Sub uchErloesGruppe_ValueDataSource() Handles uchErloesGruppe.ValueDataSource
        Dim Sql As String = "Select T_KLR_ERLOESGRUPPE.ID,  T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG As KURZ " &
            "From T_KLR_ERLOESGRUPPE INNER JOIN AUFTRAG_T_KLR_ERLOESGRUPPE On AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_ERLOESGRUPPE.ID_T_KLR_ERLOESGRUPPE = T_KLR_ERLOESGRUPPE.ID WHERE AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = " & AuftragKopfID() & " ORDER BY T_KLR_ERLOESGRUPPE.NUMMER"
        C_Comm.uchSQL(uchErloesGruppe, Sql)
    End Sub

    Private Sub uchBetriebsNr_ValueDataSource() Handles uchBetriebsNr.ValueDataSource
        Dim Sql As String = "Select T_KLR_BETRIEBSNR.ID,T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG As KURZ " &
            "From T_KLR_BETRIEBSNR INNER JOIN AUFTRAG_T_KLR_BETRIEBSNR On AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID WHERE AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = " & AuftragKopfID() & " ORDER BY T_KLR_BETRIEBSNR.NUMMER"
        C_Comm.uchSQL(uchBetriebsNr, Sql)
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick

        Dim F As New F_DetailInfo
        ' A negative handle means the focus is not on a data row, so the FE-GL-01 message is shown
        ' instead of the detail form.
        If gvRechKLR.FocusedRowHandle >= 0 Then
            Dim ID As String = gvRechKLR.GetDataRow(gvRechKLR.FocusedRowHandle)("ID").ToString
            F.Run(ID, "RECH_KLR")
        Else
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Fehler, "", "")
        End If

    End Sub

    ''' <summary>
    ''' The ACL is resolved here as well so that the activity prefill below applies the same ACL
    ''' filter as the activity lookup.
    ''' </summary>
    Private Sub uchAuftrag_Kopf_ValueChanged() Handles uchAuftrag_Kopf.ValueChanged
        Dim ID_ACL As Integer = 0
        If bbiNeu.Tag = "NEW" Then
            ID_ACL = C_SharedData.ID_ACL
        Else
            ID_ACL = CInt(gvRechKLR.GetFocusedRowCellValue("ID_ACL"))
        End If
        ' Prefilling runs only when an order is selected. A dependent lookup is filled only when
        ' exactly one linked row exists; with zero or several rows its current value is kept.
        If uchAuftrag_Kopf.ValueID <> "" Then
            ' This query has no ORDER BY and keeps the column name LANG without an alias, so the
            ' row is read as ID, NUMMER and LANG.
            Dim tab As DataTable = Table("Select T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG " &
                                     "From T_KLR_KOSTENTRAEGER INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER On AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = " & AuftragKopfID())
            If tab.Rows.Count = 1 Then
                uchKostenTraeger.ValueID = tab.Rows(0)("ID").ToString
                uchKostenTraeger.Value = tab.Rows(0)("NUMMER").ToString
                uchKostenTraeger.ValueLong = tab.Rows(0)("LANG").ToString
            End If
            tab = Nothing
            tab = Table("Select T_KLR_TAETIGKEIT.ID, T_KLR_TAETIGKEIT.NUMMER,T_KLR_TAETIGKEIT.LANG " &
                                     "From T_KLR_TAETIGKEIT INNER JOIN AUFTRAG_T_KLR_TAETIGKEIT On AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_TAETIGKEIT.ID_T_KLR_TAETIGKEIT = T_KLR_TAETIGKEIT.ID WHERE AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = " & AuftragKopfID() & " AND ISNULL(T_KLR_TAETIGKEIT.ID_ACL_ORG," & ID_ACL & ") = " & ID_ACL)
            If tab.Rows.Count = 1 Then
                uchTaetigKeit.ValueID = tab.Rows(0)("ID").ToString
                uchTaetigKeit.Value = tab.Rows(0)("NUMMER").ToString
                uchTaetigKeit.ValueLong = tab.Rows(0)("LANG").ToString
            End If
            tab = Nothing
        End If
        ' These checks run whether or not an order is selected, so the cost bearer, activity and
        ' machine values are checked again after every order change, including when the order is
        ' cleared.
        uchKostenTraeger.ValueCheck()
        uchTaetigKeit.ValueCheck()
        uchMaschine.ValueCheck()
    End Sub

    ''' <summary>
    ''' Returns 0 when ValueID is empty or not numeric, so the SQL built from it always receives a
    ''' numeric literal. For example, "" gives 0 and "123" gives 123.
    ''' </summary>
    Private Function AuftragKopfID() As Long
        Dim id As Long = 0
        If Not Long.TryParse(uchAuftrag_Kopf.ValueID, id) Then
            id = 0
        End If
        Return id
    End Function


End Class
