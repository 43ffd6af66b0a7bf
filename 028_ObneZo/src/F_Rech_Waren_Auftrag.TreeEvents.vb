Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports LanviVo
Imports WfpNGgen
Imports DorlaVex

Partial Public Class F_Rech_Waren_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub F_Rech_Waren_Auftrag_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The tree is loaded once the filters prefilled by Run are in place.
        RefreshTree()
    End Sub

    Private Sub F_Rech_Waren_Auftrag_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub bbiAktualisieren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAktualisieren.ItemClick
        RefreshTree()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Closing without a selection returns an empty list.
        alRun = New ArrayList
        Close()
    End Sub

    ''' <summary>
    ''' Returns one entry per article node with checked rows: {TYP, comma-separated source IDs,
    ''' ID_WARENKATALOG}, the form C_Rech.AuftragToWaren reads.
    ''' </summary>
    Private Sub bbiAuswahl_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        alRun = New ArrayList
        For Each nodeTyp As TreeListNode In tlAK.Nodes
            For Each nodeWK As TreeListNode In nodeTyp.Nodes
                Dim strIDs As String = ""
                Dim intTyp As Integer = 0
                Dim intWK As Integer = 0
                For Each nodeDetail As TreeListNode In nodeWK.Nodes
                    If nodeDetail.Checked Then
                        strIDs &= If(strIDs = "", "", ",") & nodeDetail.GetValue("ID_TYP").ToString
                        intTyp = nodeDetail.GetValue("TYP")
                        intWK = nodeDetail.GetValue("ID_WARENKATALOG")
                    End If
                Next
                If strIDs <> "" Then alRun.Add(New Object() {intTyp, strIDs, intWK})
            Next
        Next
        Close()
    End Sub

    Private Sub btsi_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles btsi.CheckedChanged
        btsi.Caption = IIf(btsi.Checked, ColString.Item("2902"), ColString.Item("2901"))
    End Sub

    Private Sub btsi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btsi.ItemClick
        ' The user's choice (one invoice line per source record or grouped) is kept for
        ' C_Rech.AuftragToWaren and the next call of this form.
        C_Data.ExecuteSQL("UPDATE USERS SET AUFTRAG_UBERNAHME = " & IIf(btsi.Checked, 1, 0) & " WHERE ID = " & C_SharedData.ID_User)
    End Sub

    Private Sub tlAK_AfterCheckNode(sender As Object, e As NodeEventArgs) Handles tlAK.AfterCheckNode
        ' A checked group checks all rows below it; a group is checked only when all its rows are.
        SetChildrenChecked(e.Node, e.Node.Checked)
        Dim parentNode As TreeListNode = e.Node.ParentNode
        While parentNode IsNot Nothing
            Dim bolAll As Boolean = True
            For Each child As TreeListNode In parentNode.Nodes
                If Not child.Checked Then bolAll = False
            Next
            parentNode.Checked = bolAll
            parentNode = parentNode.ParentNode
        End While
    End Sub

    Private Sub SetChildrenChecked(pNode As TreeListNode, pChecked As Boolean)
        For Each child As TreeListNode In pNode.Nodes
            child.Checked = pChecked
            SetChildrenChecked(child, pChecked)
        Next
    End Sub

    Private mFontFett As Font

    Private Sub tlAK_NodeCellStyle(sender As Object, e As GetCustomNodeCellStyleEventArgs) Handles tlAK.NodeCellStyle
        ' Kind and article nodes carry the subtotals and are shown in bold.
        If Not e.Node.HasChildren Then Return
        If mFontFett Is Nothing OrElse e.Appearance.Font.Name <> mFontFett.Name OrElse e.Appearance.Font.Size <> mFontFett.Size Then mFontFett = New Font(e.Appearance.Font, FontStyle.Bold)
        e.Appearance.Font = mFontFett
    End Sub

    Private Sub uchAuftrag_Kopf_ValueDataSource() Handles uchAuftrag_Kopf.ValueDataSource
        ' Only orders without a closing date are offered.
        C_Comm.uchSQL(uchAuftrag_Kopf, "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME AS LANG FROM AUFTRAG_KOPF" &
                  " WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " & C_Selection.ACL("AUFTRAG_KOPF", C_SharedData.ID_ACL) &
                  " ORDER BY AUFTRAG_KOPF.NUMMER")
    End Sub

    Private Sub uchAuftrag_Kopf_ValueChanged() Handles uchAuftrag_Kopf.ValueChanged
        ' The project and site lists depend on the chosen order.
        uchBetriebsNr.ValueCheck()
        uchProjekt.ValueCheck()
    End Sub

    Private Sub uchProjekt_ValueDataSource() Handles uchProjekt.ValueDataSource
        C_Comm.uchSQL(uchProjekt, KlrSQL("T_KLR_PROJEKT", "AUFTRAG_T_KLR_PROJEKT", "ID_T_KLR_PROJEKT"))
    End Sub

    Private Sub uchProjekt_ValueChanged() Handles uchProjekt.ValueChanged
        ' The filter applies with the next refresh of the tree.
    End Sub

    Private Sub uchBetriebsNr_ValueDataSource() Handles uchBetriebsNr.ValueDataSource
        C_Comm.uchSQL(uchBetriebsNr, KlrSQL("T_KLR_BETRIEBSNR", "AUFTRAG_T_KLR_BETRIEBSNR", "ID_T_KLR_BETRIEBSNR"))
    End Sub

    Private Sub uchBetriebsNr_ValueChanged() Handles uchBetriebsNr.ValueChanged
        ' The filter applies with the next refresh of the tree.
    End Sub

    ''' <summary>
    ''' Without an order every permitted entry is offered (entries with no ACL always); with an
    ''' order only the entries linked to it, as in F_Rech_Waren.
    ''' </summary>
    Private Function KlrSQL(pTable As String, pRelTable As String, pRelField As String) As String
        If uchAuftrag_Kopf.ValueID = "" Then
            Return "SELECT " & pTable & ".ID, " & pTable & ".NUMMER," & pTable & ".LANG FROM " & pTable &
                   " WHERE " & pTable & ".UNZULASSIG = 0 AND (" & pTable & ".ID_ACL IS NULL OR " & Mid(C_Selection.ACL(pTable, C_SharedData.ID_ACL), 6) & ")" &
                   " ORDER BY " & pTable & ".LDNR"
        End If
        Return "SELECT " & pTable & ".ID, " & pTable & ".NUMMER," & pTable & ".LANG FROM " & pTable &
               " INNER JOIN " & pRelTable & " ON " & pRelTable & "." & pRelField & " = " & pTable & ".ID" &
               " WHERE " & pRelTable & ".ID_AUFTRAG_KOPF = " & CInt(uchAuftrag_Kopf.ValueID) & " AND " & pTable & ".UNZULASSIG = 0" &
               " ORDER BY " & pTable & ".LDNR"
    End Function

    Private Sub uchKunde_ValueDataSource() Handles uchKunde.ValueDataSource
        Dim strSql As String = ""
        Dim strWhere As String = ""
        C_Selection.MainFromWhere("ADR_KUNDE_HELP", strSql, strWhere, C_SharedData.ID_ACL)
        C_Comm.uchSQL(uchKunde, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strSql &
                   IIf(strWhere = "", "", " WHERE " & strWhere))
    End Sub

End Class
