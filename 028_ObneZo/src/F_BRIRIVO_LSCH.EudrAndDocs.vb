' Ribbon handlers for the form's LIEFERSCHEIN record (ID_Lieferschein): they set or clear its
' closed state, open a HAB_KOPF entry linked through its details, and manage the cursor-model
' submenu. The EUDR, batch and document buttons only pass the work on to ucEudrData and
' ucControlsLSCH. The submenu bsiCursorSteuerung holds the current model in its Caption, Tag and
' Name, and Name (a model ID, or 0) is what ucControlsLSCH.RefreshCursorModel receives. bolChange
' is set whenever a handler changes data.
Imports ObneZo.c_hab
Imports DorlaVex
Imports DorlaVex.C_Data
Imports LanviVo

Partial Public Class F_BRIRIVO_LSCH
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The custom check runs first; a negative result cancels the action. Otherwise the code treats
    ''' Checked as the state the user just chose and writes it to the record.
    ''' </summary>
    Private Sub BciAbgeschlossen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciAbgeschlossen.ItemClick
        ' Prüfungen / Skripte aufrufen
        If (C_LogistikJALVEVIA_Comm.CustPrufungOnBitAction(ID_Lieferschein, "LIEFERSCHEIN", "ABGESCHLOSSEN")) < 0 Then
            ' The item's Checked state is flipped back so the ribbon still matches the unchanged
            ' record.
            bciAbgeschlossen.Checked = Not bciAbgeschlossen.Checked
            Exit Sub
        End If
        If bciAbgeschlossen.Checked Then
            ' The closing user comes from C_SharedData and the time from the database server's
            ' GETDATE().
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET ID_USERS_ABGESCHLOSSEN = " & C_SharedData.ID_User & ", DATUM_ABGESCHLOSSEN = GETDATE() WHERE ID = " & ID_Lieferschein)
        Else
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET ID_USERS_ABGESCHLOSSEN = NULL, DATUM_ABGESCHLOSSEN = NULL WHERE ID = " & ID_Lieferschein)
        End If
        ' After either UPDATE, the form is flagged as changed and reloaded so it shows the new
        ' closed state.
        bolChange = True
        RefreshData()
    End Sub

    Private Sub bbiHabOpen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHabOpen.ItemClick
        Dim strSQL As String = ""
        If xtcLieferschein.SelectedTabPage.Name = xtpLieferschein.Name AndAlso xtcKopf.SelectedTabPage.Name = xtpDetail.Name Then
            If ucControlsDetail.GridFocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01")
                Exit Sub
            End If
            ' The "0" prefix keeps the SQL numeric. For example, focused ID 42 gives "= 042",
            ' which the server reads as 42.
            strSQL = " WHERE HAB.ID_LIEFERSCHEIN_DETAIL = 0" & ucControlsDetail.GridFocusedID
        Else
            ' Outside the detail tab, HAB rows for every detail of this LIEFERSCHEIN count.
            strSQL = " WHERE HAB.ID_LIEFERSCHEIN_DETAIL In ( SELECT ID FROM LIEFERSCHEIN_DETAIL WHERE ID_LIEFERSCHEIN =0" & ID_Lieferschein & " ) "
        End If
        Dim strHabID As String = ""
        ' Grouping by ID and NAME yields each linked HAB_KOPF only once, however many HAB rows
        ' point to it.
        strSQL = " SELECT HAB_KOPF.ID , HAB_KOPF.NAME  FROM HAB_KOPF " &
                    " INNER JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID " &
                    strSQL & " GROUP BY HAB_KOPF.ID , HAB_KOPF.NAME  ORDER BY HAB_KOPF.NAME "
        Dim dt As DataTable = Table(strSQL)
        If dt.Rows.Count = 0 Then
            C_MssgBox.Meldung("FE-LG-11{HAB}")
            Exit Sub
        End If
        ' A single match opens directly. Several matches go to the GridHelp picker, which reuses
        ' the same query, and the code reads strHabID as the chosen ID afterwards.
        If dt.Rows.Count = 1 Then
            strHabID = "0" & dt.Rows(0)("ID").ToString
        Else
            If C_Position.GridHelp(Me, bbiHabOpen.Caption, strHabID, strSQL) = False Then
                Exit Sub
            End If
        End If
        dt = Nothing
        ' Prefixing "0" makes an empty selection convert to 0, so nothing opens.
        If CInt("0" & strHabID) > 0 Then
            c_hab.OpenHabForm(Me, CInt(strHabID))
        End If
    End Sub
    Private Sub bbiCursorSteuerung_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCursorSteuerung.ItemClick
        Dim f As New F_A_Cursor
        ' The dialog receives the relation and the current model ID. Only a True result rebuilds
        ' the submenu and refreshes the grid with the ID that LoadCursorModelle left in Name.
        Dim bolOK As Boolean = f.run("CURSOR_BRIRIVO_LIEFERSCHEIN", bsiCursorSteuerung.Name)
        f.Dispose()
        If bolOK Then
            LoadCursorModelle()
            ucControlsLSCH.RefreshCursorModel(CInt(bsiCursorSteuerung.Name))
        End If
    End Sub
    Private Sub LoadCursorModelle()
        ' Old items are disposed with their Model_Changed handler removed before the links are
        ' cleared, so rebuilding does not pile up handlers.
        CalneRio.C_Menu.DisposeItems(bsiCursorSteuerung.ItemLinks, AddressOf Model_Changed)

        bsiCursorSteuerung.ItemLinks.Clear()
        Dim strMODEL_DefID As String = ""
        Dim dt As DataTable = Table("SELECT MODELS.ID FROM  MODELS  WHERE  MODELS.RELATION = 'CURSOR_BRIRIVO_LIEFERSCHEIN' AND MODELS.STANDART = 1")
        If dt.Rows.Count > 0 Then
            strMODEL_DefID = dt.Rows(0)("ID").ToString
        End If
        dt = Nothing

        ' The first entry has Name 0 and an empty Tag. It is the entry chosen when no default
        ' matches.
        Dim bbar As New DevExpress.XtraBars.BarButtonItem(rcLieferschein.Manager, ColString.Item("214"))
        AddHandler bbar.ItemClick, AddressOf Model_Changed
        bbar.Tag = ""
        bbar.Name = 0
        bsiCursorSteuerung.AddItem(bbar)
        '### Cursor Vorlage  ###
        Dim Models As DataRowCollection = Table("wfp_MODELS_REL_SEL", {ParBindInt32("ID_USER", C_SharedData.ID_User),
                                                           ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                                           ParBindNVarCh("RELATION", 70, "CURSOR_BRIRIVO_LIEFERSCHEIN")}).Rows
        For i = 0 To Models.Count - 1
            bbar = New DevExpress.XtraBars.BarButtonItem(rcLieferschein.Manager, Models(i)("NAME").ToString)
            AddHandler bbar.ItemClick, AddressOf Model_Changed
            bbar.Tag = Models(i)("MODEL").ToString
            bbar.Name = Models(i)("ID").ToString
            bsiCursorSteuerung.AddItem(bbar)
        Next
        Models = Nothing
        Dim bolOK As Boolean = False
        ' If the MODELS row flagged STANDART = 1 is among the loaded entries, the submenu takes
        ' its values without calling RefreshCursorModel.
        If strMODEL_DefID <> "" Then
            For i = 0 To bsiCursorSteuerung.ItemLinks.Count - 1
                If bsiCursorSteuerung.ItemLinks(i).Item.Name.ToString = strMODEL_DefID Then
                    bsiCursorSteuerung.Caption = bsiCursorSteuerung.ItemLinks(i).Item.Caption
                    bsiCursorSteuerung.Tag = bsiCursorSteuerung.ItemLinks(i).Item.Tag
                    bsiCursorSteuerung.Name = bsiCursorSteuerung.ItemLinks(i).Item.Name
                    bolOK = True
                    Exit For
                End If
            Next
        End If
        If Not bolOK And bsiCursorSteuerung.ItemLinks.Count > 0 Then
            ' The first link is passed with a Nothing argument, so Model_Changed takes the item
            ' from the link itself.
            Model_Changed(bsiCursorSteuerung.ItemLinks(0), Nothing)
        End If
    End Sub
    ''' <summary>
    ''' The e argument is Nothing only on the direct call from LoadCursorModelle. Then sender is a
    ''' link, and its Item is reached by late binding.
    ''' </summary>
    Private Sub Model_Changed(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If Not e Is Nothing Then
            bsiCursorSteuerung.Caption = e.Item.Caption
            bsiCursorSteuerung.Tag = e.Item.Tag
            bsiCursorSteuerung.Name = e.Item.Name
        Else
            bsiCursorSteuerung.Caption = sender.Item.Caption
            bsiCursorSteuerung.Tag = sender.Item.Tag
            bsiCursorSteuerung.Name = sender.Item.Name
        End If
        ucControlsLSCH.RefreshCursorModel(CInt(bsiCursorSteuerung.Name))
    End Sub
    Private Sub bbiEUDR_Add_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_Add.ItemClick
        If ID_Lieferschein = 0 Then Exit Sub
        ucEudrData.RelationEUDR_Add()
    End Sub

    Private Sub bbiEUDR_Del_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_Del.ItemClick
        ucEudrData.RelationEUDR_Remove()
    End Sub

    Private Sub bbiStapel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStapel.ItemClick
        ' The edit form receives the read-only flag, and only a True result marks the form
        ' changed.
        If ucControlsLSCH.ShowStapelEditForm(bolReadonly) = True Then
            bolChange = True
        End If
    End Sub

    Private Sub bbiEUDR_New_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_New.ItemClick
        ' The read-only check comes before the ID check, so a read-only form shows a message
        ' instead of returning silently.
        If bolReadonly Then
            C_MssgBox.Meldung("FE-G1-25")
            Exit Sub
        End If
        If ID_Lieferschein = 0 Then Exit Sub
        ucEudrData.RelationEUDR_CreateAdd()
    End Sub

    Private Sub bbiDocNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        ucControlsLSCH.OnDocAdd()
    End Sub

    Private Sub bbiDocOpen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        ucControlsLSCH.OnDocOpen()
    End Sub

    Private Sub bbiDocLoschen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        ucControlsLSCH.OnDocDel()
    End Sub

    Private Sub tcBririvoMain_SelectedPageChanged()
        ' EnableButtons(True) runs only while the save button is disabled.
        If Not bbiSpeichern.Enabled Then
            EnableButtons(True)
        End If
    End Sub

End Class
