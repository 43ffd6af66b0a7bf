' Handles the ribbon clicks of the main form that start logistics, address, catalogue and HAB
' actions. Most handlers follow one path. They stop with message FE-G1-25 when rights make the
' node read-only, and collect the IDs of the selected gvMain rows into one comma-separated string.
' They stop with FE-GL-01 when that string is empty, and otherwise hand it to a domain class
' chosen by tlSelNodeKey. A True result from that class leads to RefreshListView, which some
' handlers call with the affected IDs. The selected node key and the grid selection are the state
' all handlers read, and each dialog form created here is disposed once its Run has returned.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports MidetorAI.AI
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports ObraBex
Imports CalneRio
Partial Public Class F_Main_Ribb
    Inherits RibbonForm

    ''' <summary>
    ''' Passes the selection to AnderungHDS with mode 3, using C_Steh for the STEH node and c_hab
    ''' for every other node. No empty-selection check is made here, so an empty string reaches
    ''' AnderungHDS when the grid is hidden or has no selected rows.
    ''' </summary>
    Private Sub bbiHDSDel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHDSDel.ItemClick
        If C_Rights.IsNodeReadOnly(tlSelNodeKey) Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
            Exit Sub
        End If
        Dim selIDs As String = ""

        ' Rows are read only while the list grid is shown; otherwise selIDs stays empty.
        If gcLV.Visible Then
            For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                ' Group rows in a DevExpress grid have negative handles and no data row, so only
                ' non-negative handles are read.
                If gvMain.GetSelectedRows(i) >= 0 Then
                    ' Both strings are padded with ", " so that only whole IDs match. For example,
                    ' with selIDs "112, 5" the search text ", 12, " is not found in ", 112, 5, ",
                    ' whereas a plain search for "12" would have matched inside "112".
                    If InStr($", {selIDs}, ", $", {gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID")}, ") = 0 Then
                        ' The IIf leaves out the separator before the first ID, building strings
                        ' like "7, 12, 40".
                        selIDs = selIDs & IIf(selIDs = "", "", ", ") & gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID")
                    End If
                End If
            Next
        End If

        If tlSelNodeKey = "STEH" Then
            If C_Steh.AnderungHDS(Me, selIDs, 3) Then
                RefreshListView()
            End If
        Else
            If c_hab.AnderungHDS(Me, selIDs, 3) Then
                RefreshListView()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the series-change dialog for the selected catalogue items or addresses. isOpen holds
    ''' the dialog result in the catalogue branch and a lock-failure flag in the address branch.
    ''' </summary>
    Private Sub bbiSelSerienAnder_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSelSerienAnder.ItemClick
        Dim selIDs As String = ""
        Dim isOpen As Boolean = False

        ' For address nodes other than WARENKATALOG, the rights of the ADR_SERVICE node decide,
        ' not those of the selected node itself.
        If tlSelNodeKey <> "WARENKATALOG" AndAlso Strings.Left(tlSelNodeKey, 3) = "ADR" AndAlso C_Rights.IsNodeReadOnly("ADR_SERVICE") Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
            Exit Sub
        End If

        If gcLV.Visible Then
            For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                If gvMain.GetSelectedRows(i) >= 0 Then
                    If InStr($", {selIDs}, ", $", {gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID")}, ") = 0 Then
                        selIDs = selIDs & IIf(selIDs = "", "", ", ") & gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID")
                    End If
                End If
            Next
        End If

        ' From here on an empty selection ends the handler with FE-GL-01, so the dialogs below
        ' always get at least one ID.
        If selIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
            Exit Sub
        End If

        Select Case tlSelNodeKey()
            Case "WARENKATALOG"
                ' If any selected item is already open in its own window, the handler stops
                ' without opening the change dialog.
                For i As Integer = 0 To selIDs.Split(", ").GetUpperBound(0)
                    If c_mdiRun.RunF_Warenkat_isOpen(selIDs.Split(", ")(i)) Then
                        Exit Sub
                    End If
                Next
                Dim fANDwkat = New F_Warenkatalog_Anderung
                ' Run returns whether changes were made; only then is the list refreshed with the
                ' same IDs.
                isOpen = fANDwkat.Run(selIDs)
                fANDwkat.Dispose()
                If isOpen Then
                    RefreshListView(selIDs)
                End If

            Case Else
                For i As Integer = 0 To selIDs.Split(", ").GetUpperBound(0)
                    ' As with the catalogue, an address already open in a window cancels the whole
                    ' series change.
                    If c_mdiRun.RunF_Adr_isOpen(selIDs.Split(", ")(i)) Then
                        Exit Sub
                    End If
                Next
                ' Prüfen ob sperrbar
                For i As Integer = 0 To selIDs.Split(", ").GetUpperBound(0)
                    ' Locks are taken one ID at a time; the first ID that cannot be locked sets
                    ' isOpen and stops the loop, so the dialog opens only when every ID was
                    ' locked.
                    If Not C_Lock.LockOn("ID_ADR", selIDs.Split(", ")(i)) Then
                        isOpen = True
                        Exit For
                    End If
                Next
                If Not isOpen Then
                    Dim fAdrANDg As New F_ADR_Anderung
                    ' The node key is passed without its "_ADR_SERVICE" suffix, so "X_ADR_SERVICE"
                    ' becomes "X".
                    Dim performed As Boolean = fAdrANDg.Run(tlSelNodeKey.Replace("_ADR_SERVICE", ""), selIDs)
                    fAdrANDg.Dispose()
                    If performed Then
                        RefreshListView(selIDs)
                    End If
                End If
                'entsperren
                For i As Integer = 0 To selIDs.Split(", ").GetUpperBound(0)
                    C_Lock.LockOff("ID_ADR", selIDs.Split(", ")(i))
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Series change for HAB records. Both the rights check and the processing apply only to the
    ''' HAB node and to nodes starting with "HAB_KOMBI_". On any other node the handler only reports
    ''' an empty selection.
    ''' </summary>
    Private Sub bbiSelHabSerienAnder_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSelHabSerienAnder.ItemClick
        Dim selIDs As String = ""

        If tlSelNodeKey() = "HAB" OrElse tlSelNodeKey().StartsWith("HAB_KOMBI_") Then
            If C_Rights.IsNodeReadOnly(tlSelNodeKey) Then
                C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
                Exit Sub
            End If
        End If

        If gcLV.Visible Then
            For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                If gvMain.GetSelectedRows(i) >= 0 Then
                    If InStr($", {selIDs}, ", $", {gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID")}, ") = 0 Then
                        selIDs = selIDs & IIf(selIDs = "", "", ", ") & gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID")
                    End If
                End If
            Next
        End If

        If selIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
            Exit Sub
        End If

        ' und verarbeiten....
        If tlSelNodeKey() = "HAB" OrElse tlSelNodeKey().StartsWith("HAB_KOMBI_") Then
            ' The button caption is passed to c_hab.Anderung together with the IDs; a True result
            ' refreshes the list with those IDs.
            If c_hab.Anderung(selIDs, bbiSelHabSerienAnder.Caption) Then
                RefreshListView(selIDs)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by two buttons. The Tag of the clicked BarButtonItem tells the assistant which source
    ''' to use, and the read-only state of the current node is passed in together with the caption.
    ''' </summary>
    Private Sub bbiTransportAuftrag_Assitent_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTAAssistantAusWB.ItemClick, bbiTAAssistantAusRech.ItemClick
        Dim fBririvoTAass As New F_BRIRIVO_TA_Assistant
        If fBririvoTAass.Run(CType(e.Item, DevExpress.XtraBars.BarButtonItem).Tag.ToString, C_Rights.IsNodeReadOnly(tlSelNodeKey), CType(e.Item, DevExpress.XtraBars.BarButtonItem).Caption) Then
            RefreshListView()
        End If
        fBririvoTAass.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the plan-from-plant window through c_mdiRun and passes only the read-only state; no
    ''' refresh follows here.
    ''' </summary>
    Private Sub bbiTAAssistantAusWerk_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTAAssistantAusWerk.ItemClick
        c_mdiRun.RunF_BRIRIVO_TA_PlanWerk(C_Rights.IsNodeReadOnly(tlSelNodeKey))
    End Sub

    ''' <summary>
    ''' Same assistant as above, but with the fixed source "BM" instead of a button Tag.
    ''' </summary>
    Private Sub BbiTAAssistantAusBM_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTAAssistantAusBM.ItemClick
        Dim fBririvoTAass As New F_BRIRIVO_TA_Assistant
        If fBririvoTAass.Run("BM", C_Rights.IsNodeReadOnly(tlSelNodeKey), CType(e.Item, DevExpress.XtraBars.BarButtonItem).Caption) Then
            RefreshListView()
        End If
        fBririvoTAass.Dispose()
    End Sub

    ''' <summary>
    ''' Same assistant with the fixed source "DC".
    ''' </summary>
    Private Sub BbiTAAssistantAusDC_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTAAssistantAusDC.ItemClick
        Dim fBririvoTAass As New F_BRIRIVO_TA_Assistant
        If fBririvoTAass.Run("DC", C_Rights.IsNodeReadOnly(tlSelNodeKey), CType(e.Item, DevExpress.XtraBars.BarButtonItem).Caption) Then
            RefreshListView()
        End If
        fBririvoTAass.Dispose()
    End Sub

    ''' <summary>
    ''' Like the assistant handler, two buttons share this handler and their Tag selects the source
    ''' for the planning form.
    ''' </summary>
    Private Sub bbiTransportAuftrag_Plan_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTAPlanAusWB.ItemClick, bbiTAPlanAusRech.ItemClick
        Dim fBririvoTAplan As New F_BRIRIVO_TA_Plan
        If fBririvoTAplan.Run(CType(e.Item, DevExpress.XtraBars.BarButtonItem).Tag.ToString, C_Rights.IsNodeReadOnly(tlSelNodeKey), CType(e.Item, DevExpress.XtraBars.BarButtonItem).Caption) Then
            RefreshListView()
        End If
        fBririvoTAplan.Dispose()
    End Sub

    ''' <summary>
    ''' Series change for transport orders, delivery confirmations and readiness notices. The
    ''' read-only check uses the selected node.
    ''' </summary>
    Private Sub bbiLogistikSerienAnder_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogistikSerienAnder.ItemClick
        Dim selIDs As String = ""
        If C_Rights.IsNodeReadOnly(tlSelNodeKey) Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
            Exit Sub
        End If

        If gcLV.Visible Then
            For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                If gvMain.GetSelectedRows(i) >= 0 Then
                    If InStr($", {selIDs}, ", $", {gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID")}, ") = 0 Then
                        selIDs = selIDs & IIf(selIDs = "", "", ", ") & gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID")
                    End If
                End If
            Next
        End If

        If selIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
            Exit Sub
        End If
        ' ret stays False for any other node key, so such nodes neither process nor refresh.
        Dim ret As Boolean
        ' und verarbeiten....
        Select Case tlSelNodeKey()
            Case "TRANS_AUF"
                ret = C_BririvoTransport.Anderung(selIDs)
            Case "ANLIEFERBESTAETIGUNG"
                ret = C_BririvoAnlieferbestatig.Anderung(selIDs)
            Case "BER_MEL"
                ret = C_BririvoBereitstellung.Anderung(selIDs)
        End Select
        If ret Then
            RefreshListView(selIDs)
        End If
    End Sub

    Private Sub bbiLfsAbgleich_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLfsAbgleich.ItemClick
        c_mdiRun.RunF_BRIRIVO_Abgleich()
    End Sub

    Private Sub bbiCIMAbgleich_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCIMAbgleich.ItemClick
        c_mdiRun.RunF_CIM_Abgleich()
    End Sub

    Private Sub bbiCIMAbgleichLfs_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCIMAbgleichLfs.ItemClick
        c_mdiRun.RunF_CIM_AbgleichLfs()
    End Sub
    ''' <summary>
    ''' Unlike the handlers above, the selection here comes from GetSelectedIDs instead of the
    ''' inline grid loop.
    ''' </summary>
    Private Sub bbiLfsGroupAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLfsGroupAdd.ItemClick
        Dim selIDs As String = GetSelectedIDs()
        If selIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
            Exit Sub
        End If
        ' und verarbeiten....
        Select Case tlSelNodeKey()
            Case "LIEFERSCHEIN"
                ' On the LIEFERSCHEIN node the IDs go to C_BririvoLieferschein, and on TRANS_AUF
                ' to C_BririvoTransport. Other nodes do nothing.
                If C_BririvoLieferschein.GroupLieferschein_Add(selIDs) Then
                    RefreshListView(selIDs)
                End If

            Case "TRANS_AUF"
                ' The transport grouping also receives the form itself, while the other group
                ' calls in this file receive only the IDs.
                If C_BririvoTransport.GroupTransport_Add(Me, selIDs) Then
                    RefreshListView(selIDs)
                End If

        End Select
    End Sub

    Private Sub bbiLfsGroupDel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLfsGroupDel.ItemClick
        Dim selIDs As String = GetSelectedIDs()
        If selIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
            Exit Sub
        End If
        ' und verarbeiten....
        Select Case tlSelNodeKey()
            Case "LIEFERSCHEIN"
                If C_BririvoLieferschein.GroupLieferschein_Remove(selIDs) Then
                    RefreshListView(selIDs)
                End If

            Case "TRANS_AUF"
                If C_BririvoTransport.GroupTransport_Remove(selIDs) Then
                    RefreshListView(selIDs)
                End If

        End Select
    End Sub

    Private Sub bbiLfsLadungGroupAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLfsLadungGroupAdd.ItemClick
        Dim selIDs As String = GetSelectedIDs()
        If selIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
            Exit Sub
        End If
        ' Runs the same way on every node, with no node-key dispatch.
        If C_BririvoLieferschein.GroupFuhrLieferschein_Add(selIDs) Then
            RefreshListView(selIDs)
        End If
    End Sub
    Private Sub bbiLfsLadungGroupDel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLfsLadungGroupDel.ItemClick
        Dim selIDs As String = GetSelectedIDs()
        If selIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
            Exit Sub
        End If
        If C_BririvoLieferschein.GroupFuhrLieferschein_Remove(selIDs) Then
            RefreshListView(selIDs)
        End If
    End Sub

    Private Sub bbiLfsSubTransport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLfsSubTransport.ItemClick
        Dim selIDs As String = GetSelectedIDs()
        If selIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
            Exit Sub
        End If
        ' An empty return means no sub-transport was created. Otherwise the list is refreshed with
        ' the new ID rather than the selected ones.
        Dim newID As String = C_BririvoTransport.CreateSubTransport(Me, selIDs)
        If Not newID = "" Then
            RefreshListView(newID)
        End If
    End Sub

    ''' <summary>
    ''' Sets the release for readiness notices or delivery confirmations. Other node keys are
    ''' ignored, and a successful call refreshes the list without passing IDs.
    ''' </summary>
    Private Sub bbiLogistikFreigaben_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogistikFreigaben.ItemClick
        Dim selIDs As String = GetSelectedIDs()
        If selIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
            Exit Sub
        End If

        ' und verarbeiten....
        Select Case tlSelNodeKey()
            Case "BER_MEL"
                ' und verarbeiten....
                If C_BririvoBereitstellung.SetFreigabe(selIDs) Then
                    RefreshListView()
                End If
            Case "ANLIEFERBESTAETIGUNG"
                If C_BririvoAnlieferbestatig.SetFreigabe(selIDs) Then
                    RefreshListView()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Calls ChangeACLorg on the same two node types as the release handler, with the same refresh
    ''' pattern.
    ''' </summary>
    Private Sub bbiLogistikAcl_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogistikAcl.ItemClick
        Dim selIDs As String = GetSelectedIDs()
        If selIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
            Exit Sub
        End If

        ' und verarbeiten....
        Select Case tlSelNodeKey()
            Case "BER_MEL"
                ' und verarbeiten....
                If C_BririvoBereitstellung.ChangeACLorg(selIDs) Then
                    RefreshListView()
                End If
            Case "ANLIEFERBESTAETIGUNG"
                If C_BririvoAnlieferbestatig.ChangeACLorg(selIDs) Then
                    RefreshListView()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Creates a new record from a template. On a _VORLAGE node the template is the selected row.
    ''' On the matching normal node it comes from the Tag of the clicked item. After a success the
    ''' list is refreshed and the editor for the new record opens.
    ''' </summary>
    Private Sub bbiLogistikNeuAusVorlage_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogistikNeuAusVorlage.ItemClick
        ' GetSelectedIDs is called here with True, unlike the other handlers in this file.
        Dim selIDs As String = GetSelectedIDs(True)
        Dim ID As Integer = 0
        Dim nodeKey As String = tlSelNodeKey()
        Select Case nodeKey
            ' A selection is required only on template nodes; on the normal nodes the ID comes
            ' from the Tag instead.
            Case "ANLIEFERBESTAETIGUNG_VORLAGE", "TRANS_AUF_VORLAGE", "LIEFERSCHEIN_VORLAGE", "BER_MEL_VORLAGE", "ANNAHMESCHEIN_VORLAGE"
                If selIDs = "" Then
                    C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
                    Exit Sub
                End If
        End Select

        ' und verarbeiten....
        Select Case nodeKey
            Case "BER_MEL", "BER_MEL_VORLAGE"

                If nodeKey = "BER_MEL_VORLAGE" Then
                    ' The leading "0" lets an empty string convert to 0, and "57" becomes "057",
                    ' which is 57.
                    ID = CInt("0" & selIDs)
                Else
                    ' The template ID is taken from the Tag of the menu item the user clicked.
                    ID = e.Item.Tag
                End If

                Dim newID As Integer = C_BririvoBereitstellung.CreateBereitsMeldungFromVorlage(ID)
                ' A positive new ID means the record was created. Exit Sub ends the handler once
                ' the editor has opened, and a failed creation falls through to the end.
                If newID > 0 Then
                    ' The list is refreshed before the editor opens, and the node key is passed on
                    ' to the editor.
                    RefreshListView() : c_mdiRun.RunF_BRIRIVO_BM(Me, newID, nodeKey) : Exit Sub
                End If

            Case "ANLIEFERBESTAETIGUNG", "ANLIEFERBESTAETIGUNG_VORLAGE"

                If tlSelNodeKey() = "ANLIEFERBESTAETIGUNG_VORLAGE" Then
                    ID = CInt("0" & selIDs)
                Else
                    ID = e.Item.Tag
                End If

                Dim newID As Integer = C_BririvoAnlieferbestatig.CreateAnlieferungFromVorlage(ID)

                If newID > 0 Then
                    ' Unlike the BM editor call above, this call and the three below pass an extra
                    ' True.
                    RefreshListView() : c_mdiRun.RunF_BRIRIVO_Anlieferbestatig(Me, newID, nodeKey, True) : Exit Sub
                End If

            Case "TRANS_AUF", "TRANS_AUF_VORLAGE"

                If nodeKey = "TRANS_AUF_VORLAGE" Then
                    ID = CInt("0" & selIDs)
                Else
                    ID = e.Item.Tag
                End If

                Dim newID As Integer = C_BririvoTransport.CreateTransportFromVorlage(ID)

                If newID > 0 Then
                    RefreshListView() : c_mdiRun.RunF_BRIRIVO_TA(Me, newID, nodeKey, True) : Exit Sub
                End If

            Case "LIEFERSCHEIN", "LIEFERSCHEIN_VORLAGE"

                If nodeKey = "LIEFERSCHEIN_VORLAGE" Then
                    ID = CInt("0" & selIDs)
                Else
                    ID = e.Item.Tag
                End If

                Dim newID As Integer = C_BririvoLieferschein.CreateLieferscheinFromVorlage(ID)

                If newID > 0 Then
                    RefreshListView() : c_mdiRun.RunF_BRIRIVO_LSCH(Me, newID, nodeKey, True) : Exit Sub
                End If

            Case "ANNAHMESCHEIN", "ANNAHMESCHEIN_VORLAGE"

                If nodeKey = "ANNAHMESCHEIN_VORLAGE" Then
                    ID = CInt("0" & selIDs)
                Else
                    ID = e.Item.Tag
                End If

                Dim newID As Integer = C_BririvoAnnahmeschein.CreateAnnahmescheinFromVorlage(ID)

                If newID > 0 Then
                    RefreshListView() : c_mdiRun.RunF_BRIRIVO_Annahmeschein(Me, newID, nodeKey, True) : Exit Sub
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Marks the selected records as completed through C_BririvoBereitstellung, whatever node is
    ''' selected.
    ''' </summary>
    Private Sub BbiLogistikAbgeschlossen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogistikAbgeschlossen.ItemClick
        Dim selIDs As String = GetSelectedIDs()
        If selIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK)
            Exit Sub
        End If

        ' und verarbeiten....
        If C_BririvoBereitstellung.SetAbgeschlossen(selIDs) Then
            RefreshListView()
        End If
    End Sub

End Class
